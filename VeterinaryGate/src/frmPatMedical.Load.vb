' Runs a pet medical-record screen: on load it colours the buttons, fills the patient, doctor and
' sex combos from queries limited to the ids in allEmp, and stores in SelectQ a query for each
' patient-doctor pair's latest RX row. Picking a patient fills three boxes: treatments invoiced
' today, the newest prescription and the Pet_Vaccination value. All three lookups share cmd and
' Dr, and each step closes the reader before reusing it. clearME puts the entry and search
' controls, SelectQ and wCond back to their load-time state. mygridview rebinds gridPatMed to per
' patient-doctor visit totals.
Imports System.Data.OleDb

Imports System.Data.DataTable
Imports System.ComponentModel.Design
Imports System.Resources
Imports System.Reflection.Assembly

Imports System.ComponentModel.ProgressChangedEventArgs
Imports System.Data.SqlClient
Imports System
Partial Public Class frmPatMedical
    Inherits System.Windows.Forms.Form

#Region "Global variables"

#End Region

#Region "Form Control"

    Private Sub frmPatMedical_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        count = 0
        
        ' Button1 takes the print colour, the same as cmdPrint.
        cmdClear.BackColor = colors.cmd_clear
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdClose.BackColor = colors.cmd_close
        cmdDelete.BackColor = colors.cmd_delete
        cmdPrint.BackColor = colors.cmd_print
        cmdSearch.BackColor = colors.cmd_search
        Button1.BackColor = colors.cmd_print
        ' The search comparison combo and value box start disabled and blank; clearME sets them
        ' the same way.
        cmbsesex.SelectedIndex = 0
        Cmbvitals.SelectedIndex = 0
        cmblogical.SelectedIndex = 0
        cmblogical.Enabled = False
        txtsevalue.Enabled = False
        txtsevalue.Text = ""
        State()

        ' allEmp is pasted as text into each IN (...) list, so it must hold ids the database can
        ' read as a list.
        LoadCombo(cmbPatient, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & allEmp & ") order by Pet_Name", "-Select-", 0)
        LoadCombo(cmbsepet, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & allEmp & ") order by Pet_Name", "-Select-", 0)
        ' Staff with designation 2 and the placeholder first name 'None' are left out.
        ' cmbDoctor_SelectedIndexChanged treats index 1 as the -Add New- entry, so that item must
        ' stay at index 1.
        LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' and empId in (" & allEmp & ")order by emp_firstname", "-Select-", "-Add New-", 0)
        LoadCombo(cmbSeDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' and empId in (" & allEmp & ")  order by emp_firstname", "-Select-", 0)
        LoadCombo(cmbsesex, "sex", "select sexid as code,sex as name from sex order by sex", "Select", 0)

        CL_DateFormat(dtpDate) : ApplyFormat(dtpDate)

        gridView() : ApplyFormat(dtpDate)
        gridViewDia() : ApplyFormat(dtpDate)

        ' MaxVisit provides rx_patient, rx_doctor, Max_date and Count_visit (the same columns
        ' mygridview's grouping query builds). Joining RX on the pair and Max_date gives each
        ' pair's latest visit row plus its visit count. The left joins keep a MaxVisit row even
        ' when no RX, patient or doctor row matches it.
        SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, MaxVisit.Count_visit,RX.rx_hieghtchk FROM MaxVisit Left Outer JOIN ((RX Left Outer JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) Left Outer JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (RX.rx_visited_date = MaxVisit.Max_date) AND (MaxVisit.rx_patient = RX.rx_patient) And (MaxVisit.rx_doctor = RX.rx_doctor)"
        wCond = ""
        cmbsetxtsearch.SelectedIndex = 0

        FormValidate(Me)
        cmdEdit.Enabled = False : cmdDelete.Enabled = False
        ApplyFormat(dtpDate)
        cmbpn.SelectedIndex = 1
        cmbrec.SelectedIndex = 1
        ComboBox2.SelectedIndex = 1
        ComboBox1.SelectedIndex = 1
    End Sub

    Private Sub cmbPatient_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPatient.SelectedIndexChanged

        ' With no item selected, the form records itself in Frm_Enum, passes that to
        ' closeallButNotThis and opens frmPatFile.
        If cmbPatient.SelectedIndex = -1 Then
            Frm_Enum = FormName.PatientMedical
            closeallButNotThis(Me, Frm_Enum, True)
            frmPatFile.Show()
        Else
            txttreate.Text = ""

            ' The selected item's id is reused by the prescription query; the vaccination query
            ' fetches it again.
            Dim patientId As Integer = CInt(GetItemData(cmbPatient, -1))

            ' Grouping by treatment, name, patient and quantity gives one row per distinct
            ' treatment-quantity pair. The same treatment billed at two quantities today is listed
            ' twice.
            Sql = "SELECT Max(Invoices.inv_id) AS MaxOfinv_id, inv_treatments.inv_treatid, Treatments.treat_name, Invoices.inv_patientid, inv_treatments.inv_qty FROM (inv_treatments INNER JOIN Invoices ON inv_treatments.inv_id = Invoices.inv_id) INNER JOIN Treatments ON inv_treatments.inv_treatid = Treatments.treatId "
            ' Only invoices dated today match. The date is written between # marks as a date
            ' literal, so it is written month-first, the order the database reads such a literal.
            Sql = Sql & " where Invoices.inv_patientid = " & patientId & " and invoices.inv_date=#" & Date.Today.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
            Sql = Sql + " GROUP BY inv_treatments.inv_treatid, Treatments.treat_name, Invoices.inv_patientid, inv_treatments.inv_qty"
            cmd.CommandText = Sql
            State()

            ' cmd and Dr are shared, and an open reader on the connection would stop the next
            ' ExecuteReader.
            If Not Dr.IsClosed Then
                Dr.Close()
            End If
            Dr = cmd.ExecuteReader()

            ' Builds a comma-separated list in which a null name becomes a single space. Rows
            ' "Bath", null, "Nail trim" give "Bath" first, then "Bath,  ", then "Bath,  , Nail
            ' trim".
            While (Dr.Read())
                If txttreate.Text <> "" Then
                    txttreate.Text = txttreate.Text + ", " & IIf(IsDBNull(Dr("treat_name")), " ", Dr("treat_name"))
                Else
                    txttreate.Text = IIf(IsDBNull(Dr("treat_name")), " ", Dr("treat_name"))
                End If
            End While

            Dr.Close()
            'Get lastest prescription
            txtPrescri.Text = ""
            ' Only the row with the highest rxId comes back, so the loop below shows that one
            ' prescription.
            Sql = "SELECT TOP 1 rxId AS MaxOfpres_id,rx_pres from rx"
            Sql = Sql & " where rx_patient= " & patientId
            Sql = Sql + " ORDER BY rxId DESC"
            cmd.CommandText = Sql
            State()

            If Not Dr.IsClosed Then
                Dr.Close()
            End If
            Dr = cmd.ExecuteReader()

            ' TOP 1 returns at most one row, so only the first branch runs. A null rx_pres shows
            ' as a single space, and no row leaves the box empty.
            While (Dr.Read())
                If txtPrescri.Text <> "" Then
                    txtPrescri.Text = txtPrescri.Text + ", " & IIf(IsDBNull(Dr("rx_pres")), " ", Dr("rx_pres"))
                Else
                    txtPrescri.Text = IIf(IsDBNull(Dr("rx_pres")), " ", Dr("rx_pres"))
                End If

            End While
            Dr.Close()

            ' If no Pet_Details row matches, Read returns False and reading the field throws. The
            ' Catch then leaves the box blank.
            Try
                If Not Dr.IsClosed Then
                    Dr.Close()
                End If
                Sql = "select Pet_Vaccination from Pet_Details where Pet_ID=" & GetItemData(cmbPatient, -1)
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader()
                Dr.Read()
                Dim fresult As String = IIf(IsDBNull(Dr("Pet_Vaccination")), "", Dr("Pet_Vaccination"))
                Dr.Close()

                txtblood.Text = fresult
            Catch ex As Exception
                txtblood.Text = ""
            End Try

        End If
     
    End Sub

    Private Sub cmbDoctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDoctor.SelectedIndexChanged

        ' Index 1 is the -Add New- item, which opens frmDoctorStuff instead of choosing a doctor.
        If cmbDoctor.SelectedIndex = 1 Then
            Frm_Enum = FormName.PatientMedical
            closeallButNotThis(Me, Frm_Enum, True)
            frmDoctorStuff.Show()
        End If

    End Sub

    Private Sub clearME()

        rxId = Nothing
        patientId = Nothing

        Txtpatient.Text = ""
        PnlPatient.Visible = False
        cmbPatient.SelectedIndex = 0
        cmbDoctor.SelectedIndex = 0

        Txtpatient.Enabled = True
        cmbPatient.Enabled = True
        cmbDoctor.Enabled = True

        ' The visit date resets to the current date and time and is formatted again, as on load.
        dtpDate.Value = Now()
        dtpDate.Enabled = True
        CL_DateFormat(dtpDate)
        ApplyFormat(dtpDate)
        txtWeight.Text = ""
        txtheight.Text = ""
        txtPulse.Text = ""
        txtRespiration.Text = ""
        txtBPSys.Text = ""
        txtBPDias.Text = ""
        txtTemp.Text = ""
        txtCompla.Text = ""
        txtTest.Text = ""
        txtResults.Text = ""
        cmbDiagnosis.Text = ""
        txtDignosis.Text = ""
        txtPrescri.Text = ""
        txtDignosis.Text = ""
        txttreate.Text = ""
        txtblood.Text = ""
        txtblood.Enabled = True
        rbC.Checked = True
        rbK.Checked = True


        closevisGrid()

        ' The search-mode flags are cleared, so the next search starts with no pet or doctor
        ' chosen.
        SearchOpt = False
        SelectDoc = False
        SelectPat = False
        cmbsepet.SelectedIndex = 0
        SepatientId = Nothing

        TxtSePatient.Text = ""
        PnlSePatient.Visible = False
        cmbSeDoctor.SelectedIndex = 0

        cmbSePat.Enabled = True
        cmbSeDoctor.Enabled = True

        cmdPrint.Enabled = True
        cmdPrintPres.Enabled = True

        ' SelectQ and wCond are restored to exactly what Load set.
        SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, MaxVisit.Count_visit,RX.rx_hieghtchk FROM MaxVisit Left Outer JOIN ((RX Left Outer JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) Left Outer JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (RX.rx_visited_date = MaxVisit.Max_date) AND (MaxVisit.rx_patient = RX.rx_patient) And (MaxVisit.rx_doctor = RX.rx_doctor)"
        wCond = ""

        txtsearchname.Text = ""
        pansepat.Visible = False
        Gridsepat.Visible = False
        picExit.Visible = False

        cmbsesex.SelectedIndex = 0
        Cmbvitals.SelectedIndex = 0
        cmblogical.SelectedIndex = 0
        cmblogical.Enabled = False
        txtsevalue.Enabled = False
        txtsevalue.Text = ""
        ' Clears any error state left in the VB Err object.
        Err.Clear()

        cmbsetxtsearch.SelectedIndex = 0
        txtsearch.Text = ""
        txtsearch.Enabled = False

        cmdSave.Enabled = True

        ' As on load, FormValidate runs first and Edit and Delete are disabled after it; Save is
        ' re-enabled above.
        FormValidate(Me)
        cmdEdit.Enabled = False : cmdDelete.Enabled = False
        Cmbvitals.SelectedIndex = 0
        cmblogical.SelectedIndex = 0
        ApplyFormat(dtpDate)
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click

        ' clearME resets only the controls, so gridView is called to reload the grid.
        clearME()
        gridView()

    End Sub

#End Region

    Public Sub mygridview()
        State()
        ' Clearing the tables first makes Fill build a fresh "RX" table instead of merging rows
        ' into the old one.
        ds.Tables.Clear()
        ' Gives one row per patient-doctor pair. A patient seen by doctor 2 on three dates yields
        ' one row, with Max_date the latest date and Count_visit 3.
        Sql = "SELECT RX.rx_patient, Max(RX.rx_visited_date) AS Max_date, Count(RX.rx_patient) AS Count_visit, RX.rx_doctor FROM(RX)GROUP BY RX.rx_patient, RX.rx_doctor"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        While (Dr.Read())
        End While

        ' The adapter runs the same grouping query again to fill the table that the grid binds to.
        ad.SelectCommand = cmd
        ad.Fill(ds, "RX")
        gridPatMed.DataSource = ds.Tables("RX")

        With gridPatMed

            ' Columns follow the SELECT order: 0 rx_patient and 3 rx_doctor are hidden, 1 is
            ' Max_date and 2 is Count_visit.
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Last Visit"
            .Columns(2).HeaderCell.Value = "Visits"
            .Columns(3).Visible = False
        End With


    End Sub

End Class
