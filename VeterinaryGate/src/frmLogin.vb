''' <summary>
''' Checks the typed user name and password against the EMPLOYEES table. On a match it stores the
''' employee's id and full name, calls GetRights and AvailableDoc, then shows Main and closes
''' itself. Cancel ends the application.
''' </summary>
Public Class frmLogin

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = ClinicTitelADLog & "- Login"
    End Sub

    Private Sub cmdLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLogin.Click
        ' The user name is checked and sent trimmed, but the password is compared exactly as
        ' typed, spaces included.
        If Trim(txtUser.Text) = "" Or txtPassword.Text = "" Then
            MsgBox("Enter your user name and password", MsgBoxStyle.Exclamation, Clinic)
            Exit Sub
        End If
        State()
        cmd.CommandText = "select empId, emp_firstname, emp_lastname from EMPLOYEES where emp_username = ? and emp_password = ?"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", Trim(txtUser.Text))
        cmd.Parameters.AddWithValue("?", txtPassword.Text)
        Dr = cmd.ExecuteReader
        ' Parameters are cleared once the reader is open, so the shared command carries none into
        ' later queries.
        cmd.Parameters.Clear()
        If Not Dr.Read Then
            Dr.Close()
            MsgBox("Wrong user name or password", MsgBoxStyle.Exclamation, Clinic)
            ' Only the password is cleared, so the user name stays for another try.
            txtPassword.Text = ""
            Exit Sub
        End If
        EmpId = Dr("empId")
        Employee = Dr("emp_firstname") & " " & Dr("emp_lastname")
        ' The reader is closed before the later calls, since an open reader on the shared
        ' connection must be closed before another command can run.
        Dr.Close()
        GetRights()
        AvailableDoc()
        Main.Show()
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Application.Exit()
    End Sub
End Class
