' Prints reports and runs the patient and diagnosis lookups for the medical form. Each print
' handler builds a filter string in the shared Gs_SelectionFormula in {table.field}=value form,
' sets Gd_Report to a ReportsType value and then calls frmReport.Show, so the formula and report
' type must be set before Show. Lookups put SQL text on the shared cmd, bind the rows to a grid
' and then relabel or hide columns by position, so the column order of each query matters. The
' shared SelectQ, Cond, wCond, count and the SelectPat/SelectDoc flags carry state between
' handlers, and the handlers put them back to their base values after use. Other handlers add and
' delete ICD9 diagnosis rows, uppercase text boxes when focus leaves them and run IsNumber on the
' vital-sign boxes.
Partial Public Class frmPatMedical
    Inherits System.Windows.Forms.Form

#Region "Class Level Declarations "
#End Region

    ''' <summary>
    ''' Picks one of two reports. When count is 1 it opens the single Prescription report and clears
    ''' count. Otherwise a patient or doctor flag must be set: the Doctor_Pat_Visit view is rebuilt
    ''' from SelectQ plus Cond and the DocPresDiffPatnt report is opened. Both of these paths end by
    ''' resetting the combos, the flags, SelectQ and Cond, so the next filter starts again from the
    ''' base query.
    ''' </summary>
    Private Sub cmdPrintPres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPres.Click


        ' Called before the report type and formula are set, as in cmdPrint_Click and
        ' Button1_Click.
        ReportState()

        If count = 1 Then
            Gd_Report = ReportsType.Prescription
            frmReport.Show()
            ' With count back at 0, the next click goes to the filtered branch unless other code
            ' sets count to 1 again.
            count = 0


        Else
            Gs_SelectionFormula = ""
            If SelectPat = True Or SelectDoc = True Then

                ' The view is dropped first because create view cannot reuse a name that already
                ' exists; no error from either statement is caught here.
                Sql = "Drop view Doctor_Pat_Visit"
                cmd.CommandText = Sql

                cmd.ExecuteNonQuery()


                ' Cond is appended right after SelectQ. The reset value of SelectQ ends inside its
                ' Where clause with a trailing space, so Cond must be empty or continue that
                ' clause.
                SelectQ1 = "create view Doctor_Pat_Visit as " & SelectQ & Cond
                cmd.CommandText = SelectQ1
                cmd.ExecuteNonQuery()
                ' The patient filter wins: if both flags are set, the ElseIf means only rx_patient
                ' is added. The formula was cleared above, so the first branch is the one taken;
                ' if GetItemData returns 12, the formula becomes
                ' "{Doctor_Pat_Visit.rx_patient}=12".
                If SelectPat = True Then
                    If Gs_SelectionFormula = "" Then
                        Gs_SelectionFormula = "{Doctor_Pat_Visit.rx_patient}=" & GetItemData(cmbSePat, -1)
                    Else
                        Gs_SelectionFormula = Gs_SelectionFormula & " and {Doctor_Pat_Visit.rx_patient}=" & GetItemData(cmbSePat, -1)

                    End If
                ElseIf SelectDoc = True Then

                    If Gs_SelectionFormula = "" Then
                        Gs_SelectionFormula = "{Doctor_Pat_Visit.rx_doctor}=" & GetItemData(cmbSeDoctor, -1)
                    Else
                        Gs_SelectionFormula = Gs_SelectionFormula & " and {Doctor_Pat_Visit.rx_doctor}=" & GetItemData(cmbSeDoctor, -1)

                    End If

                End If

                Gd_Report = ReportsType.DocPresDiffPatnt
                frmReport.Show()
                cmbSePat.Enabled = True
                cmbSePat.SelectedIndex = 0
                cmbSeDoctor.Enabled = True
                cmbSeDoctor.SelectedIndex = 0
                SelectPat = False
                SelectDoc = False
                ' Puts back the base query, which pairs each RX row with the MaxVisit row that has
                ' the same patient and doctor and whose Max_date equals the visit date.
                SelectQ = "SELECT RX.rxid,RX.rx_patient,RX.rx_doctor,MaxVisit.Max_date from RX,MaxVisit Where RX.rx_patient = MaxVisit.rx_patient and RX.rx_doctor = MaxVisit.rx_doctor and MaxVisit.Max_date = RX.rx_visited_date "
                Cond = ""

            ElseIf SelectDoc = False And SelectPat = False Then
                MsgBox("Please Select Doctor ,Animal from The Above Boxes ", MsgBoxStyle.Information, Clinic)
                cmbSePat.Focus()
                cmbSePat.Enabled = True
                cmbSePat.SelectedIndex = 0
                cmbSeDoctor.Enabled = True
                cmbSeDoctor.SelectedIndex = 0
                SelectPat = False
                SelectDoc = False
                SelectQ = "SELECT RX.rxid,RX.rx_patient,RX.rx_doctor,MaxVisit.Max_date from RX,MaxVisit Where RX.rx_patient = MaxVisit.rx_patient and RX.rx_doctor = MaxVisit.rx_doctor and MaxVisit.Max_date = RX.rx_visited_date "
                Cond = ""
            Else

            End If
        End If

    End Sub

    ''' <summary>
    ''' Filters on rx.rx_pet, using the owner name typed in txtsearchname, and on rx.rx_doctor,
    ''' using the doctor combo, joined with " and ". If there is any filter it opens
    ''' DoctorPatientMedReportttt; otherwise it prompts and puts back SelectQ and wCond.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ReportState()

        ' gridView runs before the formula is built.
        gridView()
        Gs_SelectionFormula = ""

        Dim Pat As Integer

        If txtsearchname.Text <> "" Then
            cmbsepet.Text = txtsearchname.Text
            ' The formula was just cleared, so this first branch is always the one taken.
            If Gs_SelectionFormula = "" Then
                ' The match is exact against first name, a space and last name. Doubled quotes
                ' keep a name such as O'Neil inside the SQL literal.
                Sql = "select patientId from PATIENT_DETAILS where PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname ='" & Replace(txtsearchname.Text, "'", "''") & "'"
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                ' If more than one patient matches, only the first row is used. If none matches,
                ' Pat stays 0, so the formula becomes "{rx.rx_pet}=0" and the report still opens.
                If Dr.Read() Then
                    Pat = Dr.Item("patientId")
                End If
                ' The reader is closed before cmd is used again.
                Dr.Close()
                Gs_SelectionFormula = "{rx.rx_pet}=" & Pat
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and {rx.rx_pet}=" & Pat

            End If
        End If

        ' Index 0 counts as no doctor chosen.
        If cmbSeDoctor.SelectedIndex > 0 Then
            If Gs_SelectionFormula = "" Then
                Gs_SelectionFormula = "{rx.rx_doctor}=" & GetItemData(cmbSeDoctor, -1)
            Else
                ' Example: patientId 7 and a doctor value of 3 give "{rx.rx_pet}=7 and
                ' {rx.rx_doctor}=3".
                Gs_SelectionFormula = Gs_SelectionFormula & " and {rx.rx_doctor}=" & GetItemData(cmbSeDoctor, -1)
            End If
        End If

        If Gs_SelectionFormula <> "" Then

            Gd_Report = ReportsType.DoctorPatientMedReportttt
            frmReport.Show()
            cmbSeDoctor.SelectedIndex = 0
            ' Clearing the text fires txtsearchname_TextChanged, which shows the search panel
            ' again. The hide on the next line comes after it, so the panel ends up hidden.
            txtsearchname.Text = ""
            pansepat.Visible = False
        Else
            MsgBox("Please Select Doctor or  Animal ", MsgBoxStyle.Information, Clinic)
            cmbSeDoctor.SelectedIndex = 0
            ' Puts back the full visit query, which joins MaxVisit to RX, PATIENT_DETAILS and
            ' EMPLOYEES on patient, doctor and latest visit date. wCond is then emptied.
            SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.Pet_Name AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, MaxVisit.Count_visit FROM MaxVisit Left Outer JOIN ((RX Left Outer JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) Left Outer JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (RX.rx_visited_date = MaxVisit.Max_date) AND (MaxVisit.rx_patient = RX.rx_patient) And (MaxVisit.rx_doctor = RX.rx_doctor)"
            wCond = ""
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A value of 0 for cmbPatient counts as no animal chosen, and the handler stops before any
        ' report state is touched.
        If GetItemData(cmbPatient, -1) = 0 Then
            MsgBox("Select Animal First!!!", MsgBoxStyle.Information, Clinic)
            Return
        End If

        ReportState()
        Gs_SelectionFormula = ""
        ' The weight report is filtered to the chosen animal only, for example "{rx.rx_pet} = 5".
        Gs_SelectionFormula = "{rx.rx_pet} = " & GetItemData(cmbPatient, -1)
        Gd_Report = ReportsType.GRWeight
        frmReport.Show()

    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        ' Index 0 of Cmbvitals skips all checks. Index 4 skips the cmblogical check, to match
        ' Cmbvitals_SelectedIndexChanged disabling cmblogical for that choice. Any other index
        ' needs cmblogical past index 0, or an error mark is shown and the search stops.
        If Cmbvitals.SelectedIndex <> 0 Then
            If Cmbvitals.SelectedIndex <> 4 Then
                If cmblogical.SelectedIndex = 0 Then
                    Me.Err.SetError(cmblogical, "Cannot leave this Field blank")
                    Return

                Else
                    ' Removes an error mark left from an earlier failed check.
                    Err.Clear()

                End If
            Else

            End If

        End If

        ' wCond and count are cleared only after gridView has run, so conditions from this search
        ' do not carry into the next one.
        gridView()
        wCond = ""
        count = 0

    End Sub

    ''' <summary>
    ''' Each Leave handler like this one passes the box text through upper and writes the result
    ''' back when focus leaves.
    ''' </summary>
    Private Sub txtCompla_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCompla.Leave
        txtCompla.Text = upper(txtCompla.Text)
    End Sub

    Private Sub txtResults_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtResults.Leave
        txtResults.Text = upper(txtResults.Text)
    End Sub

    Private Sub txtPrescri_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrescri.Leave
        txtPrescri.Text = upper(txtPrescri.Text)
    End Sub
    Private Sub txtTest_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTest.Leave
        txtTest.Text = upper(txtTest.Text)
    End Sub

    Private Sub txtsearchname_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsearchname.TextChanged

        ' Trimmed numeric text searches by mobile number; any other text searches by name.
        Dim isNum As Boolean = IsNumeric(Trim(txtsearchname.Text))
        ' The panel is shown on every change, including when the text is cleared. subGridResult
        ' then runs its unfiltered query.
        pansepat.Visible = True
        Gridsepat.Visible = True
        picExit.Visible = True

        subGridResult(isNum)
    End Sub

    ''' <summary>
    ''' N chooses a mobile-number prefix match or a pet-name/last-name prefix match. The chosen
    ''' condition is built in C, the rows are queried into the PATIENT_DETAILS table and bound to
    ''' Gridsepat, and the columns are then relabelled by position.
    ''' </summary>
    Private Sub subGridResult(ByVal N As Boolean)

        Dim C As String = ""
        If N = True Then
            If Trim(txtsearchname.Text) <> "" Then
                ' C starts empty, so the first branch is the one that always runs.
                If C = "" Then
                    ' Prefix match: text "055" becomes like '055%'. allEmp is placed as-is inside
                    ' in (...), so it must already be a list the database accepts there.
                    C = "(patient_Details.patient_mobile like '" & Replace(Trim(txtsearchname.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                Else
                    C = " and (patient_Details.patient_mobile like '" & Replace(Trim(txtsearchname.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"

                End If

            End If

        Else
            If Trim(txtsearchname.Text) <> "" Then
                If C = "" Then
                    ' The same prefix is tried against Pet_Name or patient_lastname. Either one
                    ' matching is enough, but the doctor must still be in allEmp.
                    C = "(PATIENT_DETAILS.Pet_Name like '" & Replace(Trim(txtsearchname.Text), "'", "''") & "%' or patient_Details.patient_lastname like '" & Replace(Trim(txtsearchname.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                Else
                    C = " and (PATIENT_DETAILS.Pet_Name like '" & Replace(Trim(txtsearchname.Text), "'", "''") & "%' or patient_Details.patient_lastname like '" & Replace(Trim(txtsearchname.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"


                End If

            End If

        End If

        State()
        ' The tables are cleared before Fill, so each search shows only its own rows and does not
        ' add to the previous result.
        ds.Tables.Clear()

        Sql = "SELECT Patient_Details.patient_regno, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname AS PatientName, Employees.emp_firstname+' '+Employees.emp_lastname AS EmployeesName, Patient_Details.patient_phone, Patient_Details.patient_mobile, Patient_Nationality.location, Patient_insurances.Ins_name, Patient_Details.patient_title FROM ((Patient_Details LEFT JOIN Employees ON Patient_Details.patient_doctor = Employees.empId) LEFT JOIN Patient_Nationality ON Patient_Details.patient_nationality = Patient_Nationality.locationId) LEFT JOIN Patient_insurances ON Patient_Details.patient_insurance = Patient_insurances.InsId"
        ' A filtered search returns eight columns, ending with patient_title. Empty text returns
        ' seven columns, with the middle initial added to the name. Both shapes have columns 0 to
        ' 6, which the block below uses.
        If C <> "" Then

            Sql = Sql & " where (" & C & ") ORDER BY PATIENT_DETAILS.patient_regno"

        Else
            Sql = "Select Patient_Details.patient_regno,Patient_Details.patient_firstname + ' '+Patient_Details.patient_mi+' ' +Patient_Details.patient_lastname as PatientName,Employees.emp_firstname+' '+Employees.emp_lastname as EmployeesName ,Patient_Details.patient_phone,Patient_Details.patient_mobile,Patient_Nationality.Location,Patient_Insurances.Ins_name from ((Patient_Details Left Outer Join Employees on Patient_Details.patient_doctor = Employees.empId )Left Outer Join Patient_Nationality on Patient_Details.patient_nationality = Patient_Nationality.LocationId)Left Outer Join Patient_insurances on patient_Details.patient_insurance = patient_Insurances.InsId ORDER BY PATIENT_DETAILS.patient_regno"


        End If


        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_DETAILS")


        Gridsepat.DataSource = (ds.Tables("PATIENT_DETAILS"))
        With Gridsepat
            ' Column 0 is patient_regno and is hidden. Columns 5 and 6 (location and insurance)
            ' are hidden too. Column 2 keeps its EmployeesName header.
            .Columns(0).Visible = False

            .Columns(1).HeaderCell.Value = "Owner Name"
            .Columns(3).HeaderCell.Value = "Owner Phone"
            .Columns(4).HeaderCell.Value = "Owner Mobile"
            .Columns(5).Visible = False
            .Columns(6).Visible = False
        End With
    End Sub

    Private Sub Gridsepat_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Gridsepat.CellClick
        ' This local count hides the count used by cmdPrintPres_Click and cmdSearch_Click, so
        ' setting it here does not change theirs.
        Dim count As Integer = Gridsepat.CurrentCell.RowIndex
        ' Cell 0 is patient_regno in subGridResult's queries, so patientId gets the registration
        ' number of the clicked row.
        patientId = Gridsepat.Rows(count).Cells(0).Value
        ' Setting the text fires txtsearchname_TextChanged, which shows the panel and runs the
        ' search again. The hides below come after it, so the panel closes.
        txtsearchname.Text = Gridsepat.Rows(count).Cells(1).Value.ToString()
        pansepat.Visible = False
        Gridsepat.Visible = False
        picExit.Visible = False
    End Sub

    Private Sub picExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExit.Click
        pansepat.Visible = False
        Gridsepat.Visible = False
        picExit.Visible = False
    End Sub


    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Each click toggles the diagnosis panel.
        If PnlDiag.Visible = False Then
            PnlDiag.Visible = True
        Else
            PnlDiag.Visible = False
        End If
    End Sub


    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        PnlDiag.Visible = False
    End Sub

    Private Sub PicSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSave.Click
        ' Both fields are required. The code check leaves at once, and the description check ends
        ' the handler through the If chain.
        If Trim(txtdcode.Text) = "" Then
            Err.SetError(txtdcode, "Cannot leave this Field blank")
            Exit Sub
        ElseIf Trim(txtdisg.Text) = "" Then
            Err.SetError(txtdisg, "Cannot leave this Field blank")
        Else
            ' Four spaces follow the code inside the literal, so code 250 is stored as '250    '.
            ' The new row is marked valid 'Y'.
            Sql = "Insert Into ICD9 (code,description,valid) values('" & Replace(txtdcode.Text, "'", "''") & "    ','" & Replace(txtdisg.Text, "'", "''") & "','Y')"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            MsgBox(msgSuccess, MsgBoxStyle.Information, Clinic)
            ' The new description is shown in the diagnosis combo text.
            cmbDiagnosis.Text = txtdisg.Text
            PnlDiag.Visible = False
            txtdcode.Text = ""
            txtdisg.Text = ""

        End If

    End Sub

    Private Sub txtblood_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtblood.TextChanged

    End Sub

    Private Sub Cmbvitals_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmbvitals.SelectedIndexChanged
        ' Only choice 4 disables cmblogical, which is why cmdSearch_Click does not check it for
        ' that index. txtsevalue stays enabled for every choice.
        If Cmbvitals.SelectedIndex <> 4 Then
            cmblogical.Enabled = True
            txtsevalue.Enabled = True

        Else
            cmblogical.Enabled = False
            txtsevalue.Enabled = True
        End If
    End Sub

    Private Sub txtsevalue_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsevalue.Leave
        txtsevalue.Text = upper(txtsevalue.Text)
    End Sub

    Private Sub txtWeight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWeight.TextChanged
        ' Each vital-sign box runs IsNumber on itself after every change, the same as the handlers
        ' below.
        IsNumber(txtWeight)
    End Sub

    Private Sub txtTemp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTemp.TextChanged
        IsNumber(txtTemp)
    End Sub

    Private Sub txtheight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtheight.TextChanged
        IsNumber(txtheight)
    End Sub

    Private Sub txtBPDias_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBPDias.TextChanged
        IsNumber(txtBPDias)
    End Sub

    Private Sub txtRespiration_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRespiration.TextChanged
        IsNumber(txtRespiration)
    End Sub

    Private Sub txtBPSys_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBPSys.TextChanged
        IsNumber(txtBPSys)
    End Sub

    Private Sub txtPulse_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPulse.TextChanged
        IsNumber(txtPulse)
    End Sub

    Private Sub cmbsetxtsearch_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsetxtsearch.SelectedIndexChanged
        ' The search text box is enabled only when a field other than index 0 is chosen.
        If cmbsetxtsearch.SelectedIndex <> 0 Then
            txtsearch.Enabled = True

        Else
            txtsearch.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Works like cmdPrint_Click, but it filters rx.rx_patient using the value of cmbSePat and does
    ''' not call ReportState. It has no Handles clause.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        gridView()
        Gs_SelectionFormula = ""
        If txtsearchname.Text <> "" Then
            ' The typed name is copied into cmbSePat so that GetItemData reads the value for that
            ' entry.
            cmbSePat.Text = txtsearchname.Text
            If Gs_SelectionFormula = "" Then
                Gs_SelectionFormula = "{rx.rx_patient}=" & GetItemData(cmbSePat, -1)
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and {rx.rx_patient}=" & GetItemData(cmbSePat, -1)

            End If
        End If

        If cmbSeDoctor.SelectedIndex > 0 Then
            If Gs_SelectionFormula = "" Then
                Gs_SelectionFormula = "{rx.rx_doctor}=" & GetItemData(cmbSeDoctor, -1)
            Else
                Gs_SelectionFormula = Gs_SelectionFormula & " and {rx.rx_doctor}=" & GetItemData(cmbSeDoctor, -1)

            End If
        End If

        If Gs_SelectionFormula <> "" Then

            Gd_Report = ReportsType.DoctorPatientMedReportttt
            frmReport.Show()
            cmbSeDoctor.SelectedIndex = 0

        Else
            MsgBox("Please Select Doctor or  Patient ", MsgBoxStyle.Information, Clinic)
            cmbSeDoctor.SelectedIndex = 0
            SelectQ = "SELECT RX.rxId, PATIENT_DETAILS.Pet_name AS patname, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS doctor, RX.rx_patient, RX.rx_doctor, RX.rx_visited_date, RX.rx_weight, RX.rx_height, RX.rx_pulse, RX.rx_respiration, RX.rx_systolic, RX.rx_diastolic, RX.rx_temperator, RX.rx_tempchk, RX.rx_complaints, RX.rx_tests, RX.rx_results, RX.rx_diagnosis, RX.rx_diagnosistxt, RX.rx_pres, RX.rx_weightch, MaxVisit.Count_visit FROM MaxVisit Left Outer JOIN ((RX Left Outer JOIN PATIENT_DETAILS ON RX.rx_patient = PATIENT_DETAILS.patientId) Left Outer JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId) ON (RX.rx_visited_date = MaxVisit.Max_date) AND (MaxVisit.rx_patient = RX.rx_patient) And (MaxVisit.rx_doctor = RX.rx_doctor)"
            wCond = ""
        End If

    End Sub

    ''' <summary>
    ''' Does the same as PicSave_Click and then calls gridViewDia, so the diagnosis list shows the
    ''' new row.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If Trim(txtdcode.Text) = "" Then
            Err.SetError(txtdcode, "Cannot leave this Field blank")
            Exit Sub
        ElseIf Trim(txtdisg.Text) = "" Then
            Err.SetError(txtdisg, "Cannot leave this Field blank")
        Else
            Sql = "Insert Into ICD9 (code,description,valid) values('" & Replace(txtdcode.Text, "'", "''") & "    ','" & Replace(txtdisg.Text, "'", "''") & "','Y')"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            MsgBox(msgSuccess, MsgBoxStyle.Information, Clinic)
            cmbDiagnosis.Text = txtdisg.Text
            PnlDiag.Visible = False
            txtdcode.Text = ""
            txtdisg.Text = ""
            gridViewDia()

        End If
    End Sub

    Private Sub PicDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicDelete.Click

        If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo + MsgBoxStyle.Question, Clinic) = MsgBoxResult.Yes Then

            ' Deletes the ICD9 row whose ID equals icd9ID. It runs only after a Yes, and icd9ID is
            ' written into the SQL as a number.
            Sql = "Delete From ICD9 where ID =" & icd9ID
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            MsgBox(msgDeleted, MsgBoxStyle.Information, Clinic)
            cmbDiagnosis.Text = txtdisg.Text
            PnlDiag.Visible = False
            txtdcode.Text = ""
            txtdisg.Text = ""
            txtDignosis.Text = ""
            ' The diagnosis list is refreshed after the delete so the removed row no longer shows.
            gridViewDia()

        Else

        End If

    End Sub

    Private Sub CmbOwner_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbOwner.SelectedIndexChanged

    End Sub

    Private Sub cmbseowner_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbseowner.SelectedIndexChanged

    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        PnlPatient.Visible = False
    End Sub

    Private Sub Txtpatient_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txtpatient.TextChanged
        ' Every change to the text runs the owner search again.
        PASESR()


    End Sub
    ''' <summary>
    ''' Runs PatientSearch with a numeric flag, the cmbpn and cmbrec indexes and the trimmed text.
    ''' It binds the result to grdpatient and shows the panel, leaving only columns 1 and 4 visible.
    ''' </summary>
    Private Sub PASESR()
        Dim isNum As Boolean = False
        Try
            If Trim(Txtpatient.Text) = "" Then
                ' Blank text resets patientId to 0 and leaves the panel as it was, neither showing
                ' nor hiding it.
                patientId = 0
                Exit Sub
            Else
                ' Text such as "0551" counts as numeric; "Rex" does not.
                isNum = IsNumeric(Trim(Txtpatient.Text))
                grdpatient.DataSource = PatientSearch(isNum, cmbpn.SelectedIndex, cmbrec.SelectedIndex, Trim(Txtpatient.Text))

                ' This block expects at least eight columns. With fewer, the indexing throws, and
                ' the Catch tells the error and leaves before the panel is shown.
                With grdpatient
                    .Columns(0).Visible = False
                    .Columns(1).HeaderCell.Value = "Owner Name"
                    .Columns(4).HeaderCell.Value = "Mobile"

                    .Columns(3).Visible = False
                    .Columns(2).Visible = False
                    .Columns(5).Visible = False
                    .Columns(6).Visible = False
                    .Columns(7).Visible = False

                End With

            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Clinic)
            Exit Sub
        End Try

        ' This runs only after a successful search.
        grdpatient.Visible = True
        PnlPatient.Visible = True
        Label29.Visible = True
    End Sub

End Class
