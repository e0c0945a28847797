Imports System.IO

Public Class StartTests

    <Fact>
    Public Sub LoginRefusesAWrongPasswordAndEntersTheAdministrator()
        TestDb.Fresh()
        ' Fresh sets EmpId to 1, so the login globals are cleared here; otherwise the later
        ' asserts could pass without any login.
        EmpId = 0 : emp_patFile = False : allEmp = ""
        Dim frm As New frmLogin
        frm.Show()
        frm.txtUser.Text = "admin"
        frm.txtPassword.Text = "wrong"
        frm.cmdLogin.PerformClick()
        ' DoEvents lets queued window messages run before the failed login is checked.
        Application.DoEvents()
        Assert.Equal(0, EmpId)
        Assert.False(frm.IsDisposed)
        Assert.Contains("Wrong user name or password", Messages)

        frm.txtPassword.Text = "admin"
        frm.cmdLogin.PerformClick()
        ' In the fresh database the admin account with password admin is employee 1.
        Assert.Equal(1, EmpId)
        Assert.True(emp_patFile)
        Assert.Equal("1", allEmp)
        Assert.True(Forms.Main.Visible)
        CloseMain()
    End Sub

    <Fact>
    Public Sub BackupCopiesTheDatabaseFile()
        ' Fresh returns the path of the new database file, which is also appPath.
        Dim file As String = TestDb.Fresh()
        Dim target As String = file & ".bk"
        Forms.frmBackup.Show()
        Forms.frmBackup.TextBox1.Text = target
        BackUP()
        Assert.Equal(IO.File.ReadAllBytes(file), IO.File.ReadAllBytes(target))
    End Sub

    <Fact>
    Public Sub BackupRefusesTheDefaultFileName()
        TestDb.Fresh()
        Forms.frmBackup.Show()
        Forms.frmBackup.TextBox1.Text = "VeterinaryGate.bk"
        BackUP()
        Assert.Contains("Select Backup file path and then Click Crate Backup Button", Messages)
        ' The relative name is looked up in the current working directory.
        Assert.False(IO.File.Exists("VeterinaryGate.bk"))
    End Sub
End Class
