Imports System.IO

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh clinic database from VetGate08.sql in a temporary folder, opened as the program opens it,
''' and a catcher for the program's message boxes so that no test waits for a click.
''' </summary>
Module TestDb
    Public Messages As New List(Of String)
    ' The button a question box gets (Yes for a delete); None closes it as the close box does.
    Public Answer As DialogResult
    ' The program's own form instances (Main, frmBackup, ...), as its code names them.
    Public ReadOnly Forms As VeterinaryGate.My.MyProject.MyForms = VeterinaryGate.My.MyProject.Forms
    Private WithEvents Closer As New Timer With {.Interval = 50}

    Public Function Fresh() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), "vgtest" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        Dim file As String = Path.Combine(dir, "VetGate08.mdb")
        Dim p As New ProcessStartInfo("sqlite3", """" & file & """") With {.UseShellExecute = False, .RedirectStandardInput = True}
        Using proc As Process = Process.Start(p)
            proc.StandardInput.Write(IO.File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Database", "VetGate08.sql")))
            proc.StandardInput.Close()
            proc.WaitForExit()
        End Using
        appPath = file
        Connect()
        State()
        EmpId = 1
        GetRights()
        AvailableDoc()
        Messages.Clear()
        Answer = DialogResult.None
        Closer.Start()
        Return file
    End Function

    ' The end of a test: the forms it opened are closed and the main window is put away. Closing
    ' the main window would end the application (Main_FormClosed), and with it every later test.
    Public Sub CloseMain()
        closeall()
        ReportState()
        Forms.Main.Hide()
    End Sub

    ' Each message box that opens is noted and closed.
    Private Sub Closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Closer.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray
            If frm.GetType.Name = "MessageBoxForm" Then
                Messages.Add(frm.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm))
                If Answer = DialogResult.None Then frm.Close() Else frm.DialogResult = Answer
            End If
        Next
    End Sub

    ' A click on a label or other control that has no PerformClick, as the mouse gives it.
    Public Sub Click(ByVal ctl As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctl, {EventArgs.Empty})
    End Sub

    Public Function Scalar(ByVal sql As String) As Object
        State()
        cmd.CommandText = sql
        Return cmd.ExecuteScalar
    End Function
End Module
