''' <summary>
''' Loads the current employee's permission flags from the database into public module fields, and
''' copies the database file to a backup path. GetRights depends on shared Sql, cmd, Dr and EmpId
''' being set first, and cmd needs an open connection for ExecuteReader. BackUP reads the target
''' path from frmBackup's TextBox1, starts that form's progress bar and timer, and then copies
''' appPath over the target.
''' </summary>
Module MRights
    ' Rights define
    Public emp_clinicdata, emp_treatment, emp_staff, emp_insurance, emp_insuPrice, emp_expcategory, emp_disease, emp_specialest, _
            emp_referral, emp_supplier, emp_accesrigts, emp_patFile, emp_patMedical, emp_patPhoto, emp_Appointment, emp_Invoices, emp_expenses, _
            emp_ProfitLoss, Emp_FollowUpCalls As Boolean
    Public All_Doctors As String
    Public DoctorsAccess As Object
    Public emp_Search, emp_delete, emp_All, AR_Add, AR_Edit, AR_Search, AR_Delete As Boolean

    ' get rights from db
    Public Sub GetRights()
        ' EmpId is joined into the SQL text, so it must already hold the signed-in employee's id
        ' when this runs.
        Sql = "Select * from emp Rights where empid = " & EmpId
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        ' If no row matches, every right keeps its previous value, which is False on first load.
        If Dr.HasRows = False Then
            Dr.Close()
            Return
        End If
        ' Only the first matching row is used. emp_disease, emp_specialest and Emp_FollowUpCalls
        ' are not set here and keep their earlier values.
        Dr.Read()
        emp_clinicdata = Dr.Item("emp_clinicdata")
        emp_treatment = Dr.Item("emp_treatment")
        emp_staff = Dr.Item("emp_staff")
        emp_insurance = Dr.Item("emp_insurance")
        emp_insuPrice = Dr.Item("emp_insuPrice")
        emp_expcategory = Dr.Item("emp_expcategory")
        emp_referral = Dr.Item("emp_referral")
        emp_supplier = Dr.Item("emp_supplier")
        emp_accesrigts = Dr.Item("emp_accesrigts")
        emp_patFile = Dr.Item("emp_patFile")
        emp_patMedical = Dr.Item("emp_patMedical")
        emp_patPhoto = Dr.Item("emp_patPhoto")
        emp_Appointment = Dr.Item("emp_Appointment")
        emp_Invoices = Dr.Item("emp_Invoices")
        emp_expenses = Dr.Item("emp_expenses")
        emp_ProfitLoss = Dr.Item("emp_ProfitLoss")
        All_Doctors = Dr.Item("All_Doctors")
        emp_Search = Dr.Item("emp_Search")
        emp_delete = Dr.Item("emp_delete")
        emp_All = Dr.Item("emp_All")
        ' The AR_ fields are filled from the columns named Right_Add, Right_Edit, Right_Search and
        ' Right_Delete.
        AR_Add = Dr.Item("Right_Add")
        AR_Edit = Dr.Item("Right_Edit")
        AR_Search = Dr.Item("Right_Search")
        AR_Delete = Dr.Item("Right_Delete")
        ' Closing the reader frees cmd and its connection for the next command.
        Dr.Close()
    End Sub

    Public Sub BackUP()
        ' A blank box or the default file name means no path was chosen, so nothing is copied.
        If frmBackup.TextBox1.Text = "" Or frmBackup.TextBox1.Text = "VeterinaryGate.bk" Then
            MsgBox("Select Backup file path and then Click Crate Backup Button", , Clinic)
            Return
        End If
        frmBackup.ProgressBar1.Value = 100
        frmBackup.Timer1.Interval = 20
        frmBackup.Timer1.Enabled = True

        ' Any existing file is deleted first, and Copy is also given overwrite True.
        If System.IO.File.Exists(frmBackup.TextBox1.Text) Then
            System.IO.File.Delete(frmBackup.TextBox1.Text)
        End If
        System.IO.File.Copy(appPath, frmBackup.TextBox1.Text, True)
        MsgBox("Database Backup Complete", , Clinic)
        frmBackup.Close()
    End Sub
End Module
