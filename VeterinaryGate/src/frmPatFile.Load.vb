' Prepares the pet-patient file form for entry and search. On load it colours the buttons, formats
' the date pickers and fills the entry and search combo boxes from lookup queries. It then reads
' the setup row to decide how file numbers are produced and shows the next one. Employee and
' patient lists are limited by allEmp, which is pasted into SQL "In (...)" clauses. loadClinicData
' relies on State preparing the shared cmd and Dr objects before the setup query runs, and closing
' the form hands off to Normalizeall.
Partial Public Class frmPatFile
    Inherits System.Windows.Forms.Form

    ' the patientfile form clossing actions
    Private Sub frmPatFile_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs after the form has closed, whatever caused the close.
        Call Normalizeall()
    End Sub

    'declear the String Type Vaiables
    'declear the Integer Type Vaiables

    Private Sub frmPatFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Applay the Configuration file color to the buttons 
        cmdClear.BackColor = colors.cmd_clear
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdClose.BackColor = Color.White
        cmdSearch.BackColor = colors.cmd_search
        cmdPriList.BackColor = colors.cmd_print
        cmdPriPatient.BackColor = colors.cmd_print
        cmdDelete.BackColor = colors.cmd_delete
        cmdgr.BackColor = colors.cmd_print

        Call ApplyFormat(dtpBirth)
        Call ApplyFormat(Dtfrom)
        Call ApplyFormat(Dtto)

        'fill the  combos box with the data source
        Call LoadComboAdd(cmbGroup, "groubs", "select groub_id as code,groub_name as name from groubs order by groub_name", "-Select-", "-Add New-", 0)
        Call LoadCombo(cmbSex, "sex", "select sexid as code,sex as name from sex order by sex", "Select", 0)
        Call LoadCombo(CmbPetSex, "sex", "select sexid as code,sex as name from sex order by sex", "Select", 0)
        Call LoadCombo(CmbSexStatus, "sex_Status", "select Status_Id as code,StatusName as name from sex_Status ", "Select", 0)
        Call LoadCombo(cmbTitle, "TITLES", "select TitleId as code,Title as name from TITLES order by Title", "Select", 0)
        Call LoadCombo(cmbCountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-Select-", 0)
        Call LoadCombo(CmbCoCountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-Select-", 0)
        ' allEmp is concatenated into the text as is, so it must hold a comma-separated list of
        ' employee ids for the In clause.
        Call LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' And EMPLOYEES.emp_firstname<>'None' And empId In (" + allEmp + ")   order by emp_firstname", "-Select-", "-Add New-", 0)
        Call LoadComboAdd(cmbInsurance, "Patient_Insurances", "select InsId as code,Ins_name as name from Patient_Insurances order by Ins_name", "-Select-", "-Add New-", 0)
        Call LoadComboAdd(cmbReferral, "Referral", "select refId as code,ref_name as name from Referral order by ref_name", "-Select-", "-Add New-", 0)
        ' For the disease list the placeholder text is "Select All" rather than "-Select-".
        Call LoadCombo(clbDisease, "DISEASES", "select diseaseId as code,disease_name as name from DISEASES order by disease_name", "Select All", 0)
        Call LoadCombo(cmbmarital, "Marital_status", "select Id as code,Marital as name from Marital_status order by Marital", "-Select-", 0)
        Call LoadCombo(CmbPetType, "Pet_Type", "select Type_Id as code,Pet_Type as name from Pet_Type order by Pet_Type", "-Select-", 0)
        Call LoadCombo(CmbSePetType, "Pet_Type", "select Type_Id as code,Pet_Type as name from Pet_Type order by Pet_Type", "-Select-", 0)
        ' Starts the search state from the whole Patient_Details table with an empty condition.
        SelectQ = "Select * from Patient_Details "
        SCond = ""
        ' All seven firstLoad flags start at 0 on every load.
        firstLoad1 = 0
        firstLoad2 = 0
        firstLoad3 = 0
        firstLoad4 = 0
        firstLoad5 = 0
        firstLoad6 = 0
        firstLoad7 = 0
        'chect all the boxes
        NameS = 0
        ' Each disease item goes through a checked state before the next loop clears it, so every
        ' item ends unchecked.
        For I = 0 To clbDisease.Items.Count - 1
            clbDisease.SetItemChecked(I, True)
        Next I
        ' to delete a uncecked desiese we go back to an object that is checked 
        For I = 0 To clbDisease.Items.Count - 1
            clbDisease.SetItemChecked(I, False)
        Next I
        ' The owner list for graphs is limited to patients whose doctor is in allEmp.
        Call LoadCombo(cmbgrpat, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" + allEmp + ") order by patient_firstname", "-Select-", 0)
        Call LoadComboAdd(cmbGenitic, "Genitic", "select id as code,Genitic as name from Genitic order by Genitic", "-Select-", "-Add New-", 0)


        'Serach fields for view
        Call LoadCombo(cmbSeDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' And EMPLOYEES.emp_firstname<>'None' And empId In (" + allEmp + ") order by emp_firstname", "-Select-", 0)
        Call LoadCombo(cmbSeGroup, "groubs", "select groub_id as code,groub_name as name from groubs order by groub_name", "-Select-", 0)
        Call LoadCombo(cmbSeInsuCo, "Patient_Insurances", "select InsId as code,Ins_name as name from Patient_Insurances order by Ins_name", "-Select-", 0)
        Call LoadCombo(cmbSeSex, "sex", "select sexid as code,sex as name from sex order by sex", "-Select-", 0)
        Call LoadCombo(cmbSeCountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-Select-", 0)


        ' Must run after the combos are filled, because it sets cmbSePatient and cmbGroupBy by
        ' index.
        Call loadClinicData()
        Cmbgraph.SelectedIndex = 0
        'validate the form
        Call FormValidate(Me)
        ' loadClinicData already disabled Edit; Delete is also disabled here, after FormValidate
        ' has run on the form.
        cmdDelete.Enabled = False
        cmdEdit.Enabled = False

        ' check access for Groups information
        If Not Access_Insurance Then
            cmbInsurance.Enabled = False
        End If

        If Not Access_Providers Then
            cmbGroup.Enabled = False
        End If

        GroupBox3.Text = "Animal Photo"
        Label32.Text = "Owner"

        ApplyFormat(dtpBirth)


        ApplyFormat(Dtfrom)
        ApplyFormat(Dtto)
        LoadCmbGroupBy(0)

        ' Index 1 needs at least two items in each of these combos, or the assignment throws.
        cmbpn.SelectedIndex = 1
        cmbrec.SelectedIndex = 1

    End Sub
    Private Sub loadClinicData()
        'read the clinic file no prefix 
        Call State()
        ' Only the first row of setup is read.
        cmd.CommandText = "select * from setup"
        Dr = cmd.ExecuteReader
        ' Read is called before HasRows is checked, so an empty setup table falls to the Else
        ' branch and defaults.
        Dr.Read()
        If Dr.HasRows Then
            ' CInt and CStr throw if these columns hold DBNull.
            Gd_Patient_File_No = CInt(Dr.Item("setup_patient_file_no"))
            Gs_Patient_File_Prefix = CStr(Dr.Item("setup_patient_file_prefix"))
        Else
            'defult values
            Gd_Patient_File_No = FileNoType.FileNoNone
            Gs_Patient_File_Prefix = ""
        End If
        ' The file number can be typed in only when the setup mode is manual; in other modes the
        ' field is read-only.
        txtFile.Enabled = (Gd_Patient_File_No = FileNoType.FileNoManual)
        ' The next number is generated against the Pet_File column of Pet_Details, using the mode
        ' and prefix just read.
        txtFile.Text = CStr(Gfn_GenerateFileNo("Pet_Details", "Pet_File", Gd_Patient_File_No, Gs_Patient_File_Prefix))
        Call ApplyFormat(dtpEntry)
        cmbSePatient.SelectedIndex = 1
        cmbGroupBy.SelectedIndex = 0
        ' Shows the single search text box at width 191 and hides the last-name box, matching
        ' search option 1 selected just above.
        txtSePatient.Width = 191
        txtSePatient.Visible = True
        PatLastName.Visible = False
        Call gridView()
        cmdSave.Enabled = True
        cmdEdit.Enabled = False
        cmdPriList.Enabled = True
        cmdPriPatient.Enabled = False
    End Sub

End Class
