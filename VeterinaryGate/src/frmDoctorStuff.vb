''' <summary>
''' The doctors and the other staff (designation 2). The appointment book reads a doctor's hours,
''' break, slot length (code 0 to 4: 10, 15, 20, 30, 60 minutes), first day of the week (0 Monday
''' to 6 Sunday) and days off (0 Saturday to 6 Friday, joined by "|"); its heading joins the
''' department. The lists show only the employees in All_Doctors, so a new one is added there for
''' the signed-in employee.
''' </summary>
Public Class frmDoctorStuff

    ' The employee picked in the grid; 0 when none is.
    Private staffId As Integer

    'an MDI child before it is first shown (under Mono, one made so in its Load hides Main on closing)
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        ' frmLoad runs before the base call and only when the form is being shown, never when it
        ' is hidden.
        If value Then frmLoad(Me)
        MyBase.SetVisibleCore(value)
    End Sub

    Private Sub frmDoctorStuff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Clinic & "- Doctors and Staff"
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdDelete.BackColor = colors.cmd_delete
        cmdClear.BackColor = colors.cmd_clear
        cmdClose.BackColor = colors.cmd_close
        ' Index 0 of the department list is the -Select- entry; clearMe selects it and Filled
        ' rejects it as no choice.
        LoadCombo(cmbDept, "DEPARTMENTS", "select deptId as code,dept_name as name from DEPARTMENTS order by dept_name", "-Select-", 0)
        FormValidate(Me)
        clearMe()
    End Sub

    'the opener gets its doctor list again
    Private Sub frmDoctorStuff_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' With frmOpen false nothing is refreshed; the flag is reset at the end, so each true
        ' setting gives one refresh.
        If Not frmOpen Then Exit Sub
        Select Case Frm_Enum
            Case FormName.PatientFile
                frmPatFile.WindowState = FormWindowState.Normal
                ' Each opener lists doctors only: designation 2 and a first name of None are left
                ' out; the patient file, medical and photo lists are limited to allEmp, the
                ' appointment lists to All_Doctors.
                LoadComboAdd(frmPatFile.cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' And EMPLOYEES.emp_firstname<>'None' And empId In (" + allEmp + ")   order by emp_firstname", "-Select-", "-Add New-", 0)
            Case FormName.Appointment
                ' Both appointment screens open this one as Appointment; the opener is the one left open.
                For Each frm As Form In Main.MdiChildren
                    ' Every open instance of either appointment type is restored and refilled, not
                    ' just the first.
                    If TypeOf frm Is frmApp Then
                        frm.WindowState = FormWindowState.Normal
                        LoadComboAdd(CType(frm, frmApp).cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' And empId In (" + All_Doctors + ")  order by emp_firstname", "-Select-", "-Add New-", 0)
                    ElseIf TypeOf frm Is FrmAPP_Info Then
                        frm.WindowState = FormWindowState.Normal
                        LoadComboAdd(CType(frm, FrmAPP_Info).cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' And empId In (" & All_Doctors & ")  order by emp_firstname", "-Select-", "-Add New-", 0)
                    End If
                Next
            Case FormName.PatientMedical
                frmPatMedical.WindowState = FormWindowState.Normal
                LoadComboAdd(frmPatMedical.cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' and empId in (" & allEmp & ")order by emp_firstname", "-Select-", "-Add New-", 0)
            Case FormName.Prescription
                PatientPrescription.WindowState = FormWindowState.Normal
                LoadComboAdd(PatientPrescription.cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' and empId in (" & Doctors_Ava.allEmp & ")order by emp_firstname", "-Select-", "-Add New-", 0)
            Case FormName.newpatphoto
                frmnewPatPhoto.WindowState = FormWindowState.Normal
                LoadComboAdd(frmnewPatPhoto.cmbdoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' And empId In (" & allEmp & ")   order by emp_firstname", "-Select-", "-Add New-", 0)
        End Select
        frmOpen = False
    End Sub

    'column 0 holds the id
    Private Sub gridView()
        State()
        cmd.Parameters.Clear()
        ' Clearing the tables first makes the refill replace the grid rows rather than add to
        ' them.
        ds.Tables.Clear()
        ' Designation 2 shows as Staff and any other value as Doctor; the left join keeps
        ' employees with no department, shown with an empty Department.
        cmd.CommandText = "select EMPLOYEES.empId, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname as Name, IIf(EMPLOYEES.emp_designation=2,'Staff','Doctor') as Designation, DEPARTMENTS.dept_name as Department from EMPLOYEES left join DEPARTMENTS on EMPLOYEES.emp_dept = DEPARTMENTS.deptId order by EMPLOYEES.emp_firstname"
        ad.SelectCommand = cmd
        ad.Fill(ds, "EMPLOYEES")
        gridDoctors.DataSource = ds.Tables("EMPLOYEES")
        gridDoctors.Columns(0).Visible = False
    End Sub

    Private Sub clearMe()
        ' staffId 0 makes Edit and Delete do nothing until a row is clicked again.
        staffId = 0
        txtFirstName.Text = ""
        txtLastName.Text = ""
        ' Index 0 is stored as designation 1 and index 1 as 2, since Fields adds 1.
        cmbDesignation.SelectedIndex = 0
        cmbDept.SelectedIndex = 0
        ' Index 3 is the 30-minute slot in the 0 to 4 code.
        cmbSlot.SelectedIndex = 3
        cmbStartDay.SelectedIndex = 0
        SetTime(dtpStart, "08:00")
        SetTime(dtpClose, "20:00")
        SetTime(dtpBreakFrom, "13:00")
        SetTime(dtpBreakTo, "13:30")
        For i As Integer = 0 To clbDayOff.Items.Count - 1
            clbDayOff.SetItemChecked(i, False)
        Next
        gridView()
        txtFirstName.Focus()
    End Sub

    Private Sub SetTime(ByVal dtp As DateTimePicker, ByVal value As Object)
        ' The date part is always today, so times compare by time of day only; a non-date such as
        ' DBNull leaves midnight. Example: 13:30 gives today at 13:30.
        dtp.Value = Today
        If IsDate(value) Then dtp.Value = Today + CDate(value).TimeOfDay
    End Sub

    Private Function Filled() As Boolean
        If Trim(txtFirstName.Text) = "" Then
            MsgBox("Enter the first name", MsgBoxStyle.Exclamation, Clinic)
            txtFirstName.Focus()
            Return False
        End If
        ' Department index 0 is -Select-; slot and start day just need an item, so a -1 from Code
        ' is caught here.
        If cmbDept.SelectedIndex <= 0 Or cmbSlot.SelectedIndex < 0 Or cmbStartDay.SelectedIndex < 0 Then
            MsgBox("Select the department, the slot length and the first day of the week", MsgBoxStyle.Exclamation, Clinic)
            Return False
        End If
        ' After SetTime both pickers carry the same date, so 08:00 to 20:00 passes and equal times
        ' fail.
        If dtpClose.Value <= dtpStart.Value Then
            MsgBox("The closing time must be after the starting time", MsgBoxStyle.Exclamation, Clinic)
            Return False
        End If
        Return True
    End Function

    'the values of the columns Save and Edit write, in their order, then any more given
    Private Function Fields(ByVal ParamArray more() As Object) As Object()
        ' Checked day indexes are joined by |, e.g. items 0 and 5 give 0|5; none checked gives an
        ' empty string.
        Dim days As String = ""
        For Each i As Integer In clbDayOff.CheckedIndices
            days &= IIf(days = "", "", "|") & i
        Next
        ' The order must match the placeholders in both the insert and the update.
        Return New Object() {Trim(txtFirstName.Text), Trim(txtLastName.Text), cmbDesignation.SelectedIndex + 1, CInt(GetItemData(cmbDept)), days, _
            Format(dtpStart.Value, "HH:mm"), Format(dtpClose.Value, "HH:mm"), cmbSlot.SelectedIndex, _
            Format(dtpBreakFrom.Value, "HH:mm"), Format(dtpBreakTo.Value, "HH:mm"), cmbStartDay.SelectedIndex}.Concat(more).ToArray
    End Function

    Private Sub gridDoctors_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridDoctors.CellClick
        ' A click on the header row has index -1 and is ignored.
        If e.RowIndex < 0 Then Exit Sub
        staffId = gridDoctors.Rows(e.RowIndex).Cells(0).Value
        State()
        cmd.CommandText = "select * from EMPLOYEES where empId = ?"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", staffId)
        Dr = cmd.ExecuteReader
        ' Parameters are cleared as soon as the reader opens, so the shared cmd carries no stale
        ' value into its next use.
        cmd.Parameters.Clear()
        Dr.Read()
        txtFirstName.Text = Dr("emp_firstname") & ""
        txtLastName.Text = Dr("emp_lastname") & ""
        ' A stored 2 selects Staff; any other value, including null, selects Doctor.
        cmbDesignation.SelectedIndex = IIf(Dr("emp_designation") & "" = "2", 1, 0)
        ' Resetting first keeps a null department from showing the previous employee's choice.
        cmbDept.SelectedIndex = 0
        If Not IsDBNull(Dr("emp_dept")) Then SelectCombo(cmbDept, Dr("emp_dept"))
        ' An out-of-range or null slot gives -1, showing no choice, which Filled then rejects
        ' until one is picked.
        cmbSlot.SelectedIndex = Code(Dr("emp_appointment"), 4)
        cmbStartDay.SelectedIndex = Code(Dr("Emp_StartDay"), 6)
        SetTime(dtpStart, Dr("emp_starttime"))
        SetTime(dtpClose, Dr("emp_closetime"))
        SetTime(dtpBreakFrom, Dr("emp_Break_from"))
        SetTime(dtpBreakTo, Dr("emp_Break_to"))
        ' 0|5 splits into 0 and 5, checking those two items; an empty value checks none.
        Dim days() As String = Split(Dr("emp_dayoff") & "", "|")
        For i As Integer = 0 To clbDayOff.Items.Count - 1
            clbDayOff.SetItemChecked(i, Array.IndexOf(days, CStr(i)) >= 0)
        Next
        Dr.Close()
    End Sub

    'a stored code from 0 to intMax, or -1 (nothing chosen)
    Private Function Code(ByVal value As Object, ByVal intMax As Integer) As Integer
        ' AndAlso stops the comparisons for non-numeric values such as null; a stored 3 with
        ' intMax 4 returns 3, a stored 7 returns -1.
        If IsNumeric(value) AndAlso value >= 0 AndAlso value <= intMax Then Return value
        Return -1
    End Function

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Not Filled() Then Exit Sub
        ' Fields() supplies the eleven values in the order of this column list.
        RunSql("insert into EMPLOYEES (emp_firstname, emp_lastname, emp_designation, emp_dept, emp_dayoff, emp_starttime, emp_closetime, emp_appointment, emp_Break_from, emp_Break_to, Emp_StartDay) values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", Fields())
        State()
        ' The new employee's id is taken as the highest empId, read straight after the insert.
        cmd.CommandText = "select max(empId) from EMPLOYEES"
        ' The id is appended to the comma list: empty gives 7, and 3,5 gives 3,5,7.
        All_Doctors = IIf(All_Doctors = "", "", All_Doctors & ",") & cmd.ExecuteScalar
        ' The list is kept on the signed-in employee's emp row; Edit and Delete leave it as it is.
        RunSql("update emp set All_Doctors = ? where empid = ?", All_Doctors, EmpId)
        ' allEmp, the doctors at work today, is worked out again from All_Doctors.
        AvailableDoc()
        MsgBox(msgSuccess, MsgBoxStyle.Information, Clinic)
        clearMe()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If staffId = 0 OrElse Not Filled() Then Exit Sub
        ' Fields(staffId) adds the id as the twelfth value, for the where clause.
        RunSql("update EMPLOYEES set emp_firstname = ?, emp_lastname = ?, emp_designation = ?, emp_dept = ?, emp_dayoff = ?, emp_starttime = ?, emp_closetime = ?, emp_appointment = ?, emp_Break_from = ?, emp_Break_to = ?, Emp_StartDay = ? where empId = ?", Fields(staffId))
        MsgBox(msgEdited, MsgBoxStyle.Information, Clinic)
        clearMe()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If staffId = 0 Then Exit Sub
        ' Only a Yes answer deletes; anything else leaves the row.
        If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, Clinic) <> MsgBoxResult.Yes Then Exit Sub
        RunSql("delete from EMPLOYEES where empId = ?", staffId)
        MsgBox(msgDeleted, MsgBoxStyle.Information, Clinic)
        clearMe()
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        clearMe()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Closing runs FormClosing, which refreshes the opener's doctor list when frmOpen is set.
        Me.Close()
    End Sub
End Class
