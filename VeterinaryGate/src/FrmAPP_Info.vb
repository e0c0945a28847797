' Loading this appointment form resets shared selection state and fills its lookup combos from SQL
' queries limited to the doctor ids in All_Doctors. It also colours and enables the command
' buttons and picks default selections. Queries go through LoadComboAdd and LoadCombo, and the
' cached SQLAPP table in dbs is dropped before the combos are refilled. LOADING is True while the
' load runs and False once it finishes.
Imports System.Data.SqlClient

Partial Public Class FrmAPP_Info
    Inherits System.Windows.Forms.Form

    Friend WithEvents TXTPetNumber As System.Windows.Forms.TextBox
    Friend WithEvents CmbDr As System.Windows.Forms.ComboBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents TXTPetName As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents CmbPetSex As System.Windows.Forms.ComboBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents CmbPetType As System.Windows.Forms.ComboBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RDCompany As System.Windows.Forms.RadioButton
    Friend WithEvents RDPerson As System.Windows.Forms.RadioButton
    Friend WithEvents GrCompany As System.Windows.Forms.GroupBox
    Friend WithEvents GrPerson As System.Windows.Forms.GroupBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents txtCompanyName As System.Windows.Forms.TextBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TXTCompanymb As System.Windows.Forms.TextBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button

    ''' <summary>
    ''' Public flag that is True from the start of APP_Info_Load until its last line and False
    ''' afterwards.
    ''' </summary>
    Public LOADING As Boolean
    Private Sub FrmAPP_Info_Deactivate(sender As Object, e As System.EventArgs)
        ' Keeps the form above other windows by setting TopMost when it loses activation.
        Me.TopMost = True
    End Sub
    Private Sub APP_Info_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        reg.Checked = True
        LOADING = True
        Me.MdiParent = Main
        ' Clears the shared record variables rec, frec, r and the selection formula, so each
        ' opening of the form starts without an earlier selection.
        rec = Nothing
        frec = Nothing
        r = 0
        Gs_SelectionFormula = ""
        ApplyFormat(DtPicker)
        Try
            ' Appends ",0" to Doctors_Ava.allEmp only once: "3,5" becomes "3,5,0", and on a later
            ' load the Contains check exits the Try and leaves it unchanged.
            If Doctors_Ava.allEmp.Contains(",0") Then Exit Try
            Doctors_Ava.allEmp += ",0"
        Catch ex As Exception
        End Try
        CmdClear.BackColor = colors.cmd_clear
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        ' Removes the SQLAPP table from the shared dbs DataSet, so any code that needs it must
        ' rebuild it.
        If dbs.Tables.Contains("SQLAPP") Then dbs.Tables.Remove("SQLAPP")
        cmbDoctor.Items.Clear()
        cmbPatient.Items.Clear()
        ' Lists doctors from All_Doctors, leaving out designation 2 and first name 'None'. Each
        ' entry is an id/full-name pair, with "-Select-" and "-Add New-" entries passed in.
        LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' And empId In (" & All_Doctors & ")  order by emp_firstname", "-Select-", "-Add New-", 0)
        ' Both of the next two calls target cmbPatient: patients with an empty add-new text, then
        ' pets with "-Add New-". Both are filtered by the same All_Doctors list.
        LoadComboAdd(cmbPatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & All_Doctors & ")order by patient_firstname", "-Select-", "", 0)
        LoadComboAdd(cmbPatient, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & All_Doctors & ") order by Pet_Name", "-Select-", "-Add New-", 0)
        LoadCombo(cmbTitle, "TITLES", "select TitleId as code,Title as name from TITLES order by Title", "Select", 0)
        LoadCombo(CmbStatus, "App_Status", "Select StatusId as code,Status as name from App_Status", "--Select-", 0)
        ' Selects the first status item so the status combo never starts empty.
        CmbStatus.SelectedItem = CmbStatus.Items(0)
        DtPicker.Value = Date.Today
        CmdClear.Enabled = True
        cmdSave.Enabled = True
        FormValidate(Me)
        ' These follow FormValidate(Me), so edit, follow-up and invoice stay disabled whatever
        ' that call set.
        cmdEdit.Enabled = False
        CmdFollow.Enabled = False
        CmdInvoice.Enabled = False
        ApplyFormat(DtPicker)
        ' Index 1 requires at least two items in each of these combos; fewer would throw
        ' ArgumentOutOfRangeException.
        cmbpn.SelectedIndex = 1
        cmbrec.SelectedIndex = 1
        ComboBox1.SelectedIndex = 1
        ComboBox2.SelectedIndex = 1
        LOADING = False
    End Sub
End Class
