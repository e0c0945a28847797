''' <summary>
''' Checks shared data helpers on a fresh test database: LoadCombo and GetItemData on combo and list
''' boxes, GetRights with AvailableDoc, and the appointment print that fills Pat_App. Rows go in
''' through Run on the program's shared cmd, and the print test reads Pat_App back through the
''' shared ad adapter.
''' </summary>
Public Class DatabaseTests

    ''' <summary>
    ''' State runs before each command is set, in the same order the forms use it.
    ''' </summary>
    Private Shared Sub Run(ByVal sql As String)
        State()
        cmd.CommandText = sql
        cmd.ExecuteNonQuery()
    End Sub

    <Fact>
    Public Sub CombosAndListsCarryTheCodeOfEachRow()
        TestDb.Fresh()
        Run("insert into EMPLOYEES (empId, emp_firstname, emp_lastname, emp_designation) values (2, 'Bea', 'Vet', 1)")
        Dim query As String = "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 order by emp_firstname"
        Dim cmb As New ComboBox
        ' The last argument selects by code: code 2 lands at index 2 behind the -Select- header,
        ' and in the list below, with no header, code 1 lands at index 0.
        LoadCombo(cmb, "EMPLOYEES", query, "-Select-", 2)
        Assert.Equal({"-Select-", "Admin Doctor", "Bea Vet"}, cmb.Items.Cast(Of Object).Select(Function(i) i.ToString))
        Assert.Equal(2, cmb.SelectedIndex)
        ' Without an index GetItemData reads the selected item; with one it reads the item at that
        ' index, here Admin Doctor's code 1.
        Assert.Equal(2.0, GetItemData(cmb))
        Assert.Equal(1.0, GetItemData(cmb, 1))
        Dim lst As New ListBox
        LoadCombo(lst, "EMPLOYEES", query, "", 1)
        Assert.Equal(2, lst.Items.Count)
        Assert.Equal(0, lst.SelectedIndex)
        Assert.Equal(2.0, GetItemData(lst, 1))
    End Sub

    <Fact>
    Public Sub RightsAreReadAndADoctorOffTodayIsLeftOut()
        TestDb.Fresh()
        ' The program's day numbers: Saturday 0, Sunday 1 ... Friday 6.
        Dim today As Integer = (Now.DayOfWeek + 1) Mod 7
        ' Doctor 2's day-off list, '|'-separated, includes today; doctor 3 is off tomorrow only;
        ' Mod 7 keeps both values in 0 to 6.
        Run("insert into EMPLOYEES (empId, emp_firstname, emp_dayoff) values (2, 'Off', '" & (today + 3) Mod 7 & "|" & today & "')")
        Run("insert into EMPLOYEES (empId, emp_firstname, emp_dayoff) values (3, 'On', '" & (today + 1) Mod 7 & "')")
        Run("update emp set All_Doctors = '1,2,3', Right_Delete = 0 where empid = 1")
        GetRights()
        AvailableDoc()
        Assert.Equal("1,2,3", All_Doctors)
        Assert.False(AR_Delete)
        Assert.True(AR_Add)
        ' AvailableDoc leaves out only doctor 2, whose day off is today.
        Assert.Equal("1,3", allEmp)
    End Sub

    <Fact>
    Public Sub AppointmentPrintKeepsTheDatesInRange()
        TestDb.Fresh()
        Run("insert into PATIENT_DETAILS (patientId, patient_firstname, patient_mi, patient_lastname, Pet_Owner_SP, patient_doctor) values (1, 'Jo', 'K', 'Smith', 0, 1)")
        Run("insert into Pet_Details (Pet_ID, Pet_Owner_Id, Pet_Name, Pet_Doctor) values (1, 1, 'Rex', 1)")
        For Each day As String In {"2/28/2024", "3/9/2024", "10/1/2024", "1/5/2025"}
            Run("insert into appointments (app_patientId, app_pet_Id, app_doctor, app_status, app_date_modified) values (1, 1, 1, 1, '" & day & "')")
        Next
        Forms.Main.Show()
        Forms.frmApp.MdiParent = Forms.Main
        Forms.frmApp.Show()
        TestDb.Click(Forms.frmApp.LblGraph) ' opens the print panel
        Forms.frmApp.DTFrom.Value = #3/1/2024#
        Forms.frmApp.DtTo.Value = #12/31/2024#
        Forms.frmApp.CmdPrint.PerformClick()
        ' As text, '10/1/2024' would sort before '3/9/2024'; as dates both are in the range.
        State()
        cmd.CommandText = "select Owner, Doctor, app_date_modified from Pat_App order by app_date_modified"
        Dim found As New DataSet
        ad.SelectCommand = cmd
        ad.Fill(found, "Pat_App")
        Dim dt As DataTable = found.Tables(0)
        ' Only 3/9 and 10/1 fall between 3/1 and 12/31/2024; 2/28 and 1/5/2025 are left out.
        Assert.Equal({#3/9/2024#, #10/1/2024#}, dt.Rows.Cast(Of DataRow).Select(Function(r) CDate(r(2))))
        Assert.Equal("Jo K Smith", dt.Rows(0)("Owner"))
        Assert.Equal("Admin Doctor", dt.Rows(0)("Doctor"))
        CloseMain()
    End Sub
End Class
