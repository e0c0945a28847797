Imports MySql.Data.MySqlClient
Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When the form closes, Normalizeall is called, whichever way the close was triggered.
    ''' </summary>
    Private Sub frmInvoice_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Normalizeall()
    End Sub

    ''' <summary>
    ''' Order matters here. The combos fill first, then the setup row is read, and only then is the
    ''' invoice number generated from it. NowView stays True for the whole load and is cleared near
    ''' the end.
    ''' </summary>
    Private Sub frmInvoice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NowView = True
        'Color set 
        cmdClear.BackColor = Colors.Cmd_clear
        cmdSave.BackColor = Colors.Cmd_save
        cmdEdit.BackColor = Colors.Cmd_edit
        cmdClose.BackColor = Colors.Cmd_close
        cmdDelete.BackColor = Colors.Cmd_delete
        CmdSearch.BackColor = Colors.Cmd_search
        cmdPriBala.BackColor = Colors.Cmd_print
        cmdPrintInvo.BackColor = Colors.Cmd_print
        cmdPrint.BackColor = Colors.Cmd_print
        cmdprintgraph.BackColor = Colors.Cmd_print

        ' The invoice print button starts disabled, so a freshly opened form cannot print an
        ' invoice.
        cmdPrintInvo.Enabled = False
        LoadOthers = 0
        ' The pet lists show only pets whose Pet_Doctor is in the allEmp list, which is spliced
        ' straight into the IN clause. In every combo loaded here, index 0 is the placeholder
        ' text, and the save checks depend on that.
        LoadCombo(cmbPatient, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & allEmp & ") order by Pet_Name", "-Select-", 0)
        LoadCombo(cmbSePatient2, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & allEmp & ") order by Pet_Name", "-Select-", 0)
        ' LoadComboAdd also adds an "-Add New-" entry. This list leaves out employees with
        ' designation 2 and the 'None' employee.
        LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' And empId In (" & allEmp & ")  order by emp_firstname", "-Select-", "-Add New-", 0)
        LoadCombo(cmbSeDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' And empId In (" & allEmp & ") order by emp_firstname", "-Select-", 0)

        ' The displayed name depends on Charge_Id: 0 gives the treatment's own name, 1 the lab
        ' test, 2 the vaccination, and any other value the product. For example, a row with
        ' Charge_Id=2 shows Vaccination_name. The insurance and group joins add no selected
        ' columns.
        Sql = "SELECT Treatments.treatId AS code, IIf(Treatments.Charge_Id=0,Treatments.treat_name,IIf(Treatments.Charge_Id=1,LabTest.LabTest,IIf(Treatments.Charge_Id=2,Vaccination.Vaccination_name,Products.Item_name))) AS name FROM ((((Treatments LEFT JOIN LabTest ON Treatments.Lab_Id = LabTest.Id) LEFT JOIN Vaccination ON Treatments.Vaccination_Id = Vaccination.VaccinationId) LEFT JOIN Products ON Treatments.Product_Id = Products.Product_Id) LEFT JOIN Patient_Insurances ON Treatments.inscompany = Patient_Insurances.InsId) LEFT JOIN groubs ON Treatments.gropCo = groubs.groub_id"
        ' ORDER BY is kept separate so it can be appended after the shared SELECT when
        ' cmbSearTreatment is loaded.
        Dim Sql2 As String = " ORDER BY Treatments.treat_name"
        LoadCombo(cmbSearTreatment, "Treatments", Sql & Sql2, "Select", 0)

        LoadComboAdd(cmbInsurance, "Patient_Insurances", "select InsId as code,Ins_name as name from Patient_Insurances order by Ins_name", "-Select-", "-Add New-", 0)
        LoadCombo(cmbSearInsurance, "Patient_Insurances", "select InsId as code,Ins_name as name from Patient_Insurances order by Ins_name", "-Select-", 0)

        LoadComboAdd(cmbMadeBy, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where EMPLOYEES.emp_firstname<>'None' order by emp_firstname", "-Select-", "-Add New-", 0)
        LoadCombo(cmbSeMade, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where EMPLOYEES.emp_firstname<>'None' order by emp_firstname", "-Select-", 0)

        LoadCombo(cmbPayMode, "PAYMENT_MODES", "select modeId as code,mode as name from PAYMENT_MODES order by mode", "-Select-", 0)
        LoadCombo(cmbSeMode, "PAYMENT_MODES", "select modeId as code,mode as name from PAYMENT_MODES order by mode", "-Select-", 0)
        LoadCombo(cmbSeStatus, "payment_status", "select payment_statusid as code,payment_status as name from payment_status order by payment_status", "All", 0)
        LoadCombo(cmbGroup, "groubs", "SELECT groubs.groub_id as code, groubs.groub_name+' ('+ group_Type.cat_name+')' As Name FROM groubs INNER JOIN group_Type ON groubs.groub_categ = group_Type.cat_id", "-Select-", 0)
        LoadCombo(cmbgraphspec, "DEPARTMENTS", "select deptId as code,dept_name as name from DEPARTMENTS order by dept_name", "-- Select --", 0)
        LoadCombo(cmbgraphtreat, "Treatments", "select treatId as code,treat_name as name from Treatments order by treat_name", "-Select-", 0)
        LoadCombo(cmbsepet, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & allEmp & ") order by Pet_Name", "-Select-", 0)
        CmbPatientType.SelectedIndex = 0
        ChkFilter.Checked = False
        State()

        ' Read is called before HasRows is checked. Only the first setup row is used.
        cmd.CommandText = "select * from setup"
        Dr = cmd.ExecuteReader
        Dr.Read()
        If Dr.HasRows Then
            Gd_Invoice_File_No = Dr.Item("setup_invoice_file_no")
            Gs_Invoice_File_Prefix = Dr.Item("setup_invoice_file_prefix")
            ' The totals add the setup's taxes; a missing rate counts as 0.
            PublicTax1 = IIf(IsDBNull(Dr.Item("Setup_Tax1")), 0, Dr.Item("Setup_Tax1"))
            PublicTax2 = IIf(IsDBNull(Dr.Item("Setup_Tax2")), 0, Dr.Item("Setup_Tax2"))
            PublicTaxType = IIf(IsDBNull(Dr.Item("Setup_Tax_Type")), 0, Dr.Item("Setup_Tax_Type"))
        Else
            ' With no setup row, numbering falls back to FileNoNone with an empty prefix, and the
            ' tax globals keep whatever values they already had.
            Gd_Invoice_File_No = FileNoType.FileNoNone
            Gs_Invoice_File_Prefix = ""
        End If

        ' The invoice number box can be typed into only in manual numbering mode. In every other
        ' mode the generated value below is locked.
        txtinvoice.Enabled = (Gd_Invoice_File_No = FileNoType.FileNoManual)
        ' The next number is built from invoices.inv_number using the numbering mode and prefix
        ' just read, so the setup read above must come first.
        txtinvoice.Text = Gfn_GenerateFileNo("invoices", "inv_number", Gd_Invoice_File_No, Gs_Invoice_File_Prefix)
        DropTemp()
        ' Index 0 ("Select") is a placeholder ahead of the three document types.
        cmbSeType.Items.Clear()
        cmbSeType.Items.Add("Select")
        cmbSeType.Items.Add("Invoice")
        cmbSeType.Items.Add("Quotation")
        cmbSeType.Items.Add("Receipt")
        cmbSeType.SelectedIndex = 0
        cmbgraph.SelectedIndex = 0
        ' The grid, the graphs and the prints write dates in the pattern this sets.
        CL_DateFormat(dtpDate)
        gridView()
        ' The made-by combo is preselected by matching its text to Employee, not by id.
        cmbMadeBy.Text = Employee
        cmdSave.Enabled = True
        ' After FormValidate runs, the buttons are put into new-record state: save is on, and edit
        ' and delete stay off until a record is loaded.
        FormValidate(Me)
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
        cmbsegroupby.SelectedIndex = 0
        cmbScrType.Items.Clear()
        cmbScrType.Items.Add("Invoice")
        cmbScrType.Items.Add("Quotation")
        cmbScrType.Items.Add("Receipt")
        cmbScrType.SelectedIndex = 0
        CmbCharge.SelectedIndex = 0
        LoadGredT()
        OnLoadMe = False
        ' Users without insurance or provider access get those combos locked, so the fields keep
        ' their placeholder.
        If Access_Insurance = False Then
            cmbInsurance.Enabled = False
        End If
        If Access_Providers = False Then
            cmbGroup.Enabled = False
        End If
        ApplyFormat(dtpFrom)
        ApplyFormat(dtpTo)
        ApplyFormat(dtpDate)
        ' The date is set to today after ApplyFormat, so it shows in the applied format.
        dtpDate.Value = DateTime.Today
        Label49.Text = "Owner Paid"
        ' Clearing these flags marks the end of loading, so handlers that check them treat later
        ' changes as user actions.
        NowView = False
        Loads = False
        cmbpn.SelectedIndex = 1
        cmbrec.SelectedIndex = 1
        ComboBox2.SelectedIndex = 1
        ComboBox1.SelectedIndex = 1


    End Sub


    ''' <summary>
    ''' Closing here raises FormClosed, which in turn runs Normalizeall.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' The checks run in a fixed order and stop at the first failure, which is marked on the error
    ''' provider and sets Out. Out is never set back to False here, so the caller has to reset it
    ''' before each call. When ChkPatient is checked, both the patient and doctor checks are
    ''' skipped. For example, a checked box with an empty invoice number stops at txtinvoice.
    ''' </summary>
    Private Sub ValedateSave()
        If Not ChkPatient.Checked Then
            ' Index 0 is the "-Select-" placeholder added at load, so this means nothing was
            ' chosen.
            If cmbPatient.SelectedIndex = 0 Then
                Err.SetError(cmbPatient, "Cannot leave this Field blank")
                Out = True
                Exit Sub
            End If
        End If
        If Not ChkPatient.Checked Then
            If cmbDoctor.SelectedIndex = 0 Then
                Err.SetError(cmbDoctor, "Cannot leave this Field blank")
                Out = True
                Exit Sub
            End If
        End If

        If txtinvoice.Text = "" Then
            Err.SetError(txtinvoice, "Cannot leave this Field blank")
            Out = True
            Exit Sub
        End If
        If cmbMadeBy.SelectedIndex = 0 Then
            Err.SetError(cmbMadeBy, "Cannot leave this Field blank")
            Out = True
            Exit Sub
        End If
        If cmbPayMode.SelectedIndex = 0 Then
            Err.SetError(cmbPayMode, "Cannot leave this Field blank")
            Out = True
            Exit Sub
        End If
        ' The fee and balance boxes are checked only for being empty, not for holding a valid
        ' number.
        If txtFees.Text = "" Then
            Err.SetError(txtFees, "Cannot leave this Field blank")
            Out = True
            Exit Sub
        End If
        If txtNetFees.Text = "" Then
            Err.SetError(txtNetFees, "Cannot leave this Field blank")
            Out = True
            Exit Sub
        End If
        If txtBalance.Text = "" Then
            Err.SetError(txtBalance, "Cannot leave this Field blank")
            Out = True
            Exit Sub
        End If

    End Sub

End Class
