''' <summary>
''' Opening screen that picks the database file: the box starts at DataPath, a path with no file is
''' refused, and an existing one goes into appPath before Connect runs and the login form is shown.
''' </summary>
Public Class frmDataSelect

    Private Sub frmDataSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = ClinicTitelADLog
        TextBox1.Text = DataPath
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        OpenFileDialog1.FileName = TextBox1.Text
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then TextBox1.Text = OpenFileDialog1.FileName
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        ' The check runs before anything is stored, so a refused path leaves appPath as it was.
        If Not System.IO.File.Exists(TextBox1.Text) Then
            MsgBox("The database file was not found, select another file", MsgBoxStyle.Exclamation, Clinic)
            Exit Sub
        End If
        appPath = TextBox1.Text
        Connect()
        insLogin = New frmLogin
        insLogin.Show()
        Me.Hide()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Application.Exit is used rather than closing the form, so every open form, including
        ' hidden ones, ends with it.
        Application.Exit()
    End Sub
End Class
