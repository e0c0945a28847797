' Runs the patient file form's owner and animal search, puts a picked search result into the form,
' and refreshes the calling form's combos when this form closes. Label32's text sets the mode:
' "Owner" means owner search and owner row handling, and any other text means animals.
' cmdClosePets_Click sets it back to "Owner". Typing in txtSePatient runs PASESR, which fills
' gridResult and shows it with pPoss and Label29. A row click writes the chosen ids into shared
' fields, puts the row's name into the search box and hides the grid again.
Imports VeterinaryGate.RMadule

Partial Public Class frmPatFile
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only while frmOpen is set. The form named by Frm_Enum is restored to normal size, and
    ''' its patient combos are cleared and reloaded from the database so rows saved here appear in
    ''' them. The medical and prescription forms also get their doctor combo reloaded.
    ''' </summary>
    Private Sub frmPatFile_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If frmOpen Then
            If Frm_Enum = FormName.PatientMedical Then
                frmPatMedical.WindowState = FormWindowState.Normal
                ' Each combo is emptied before its reload, so the reload starts from an empty
                ' list.
                frmPatMedical.cmbPatient.Items.Clear()
                frmPatMedical.cmbSePat.Items.Clear()
                frmPatMedical.cmbSeDoctor.Items.Clear()

                ' Patients are limited to doctors whose ids are in allEmp, which is pasted into IN
                ' (...), so it must hold at least one id. The name column joins first name, middle
                ' initial and last name with spaces: ANN, B and LEE give "ANN B LEE". Only the
                ' combos loaded through LoadComboAdd get the extra "-Add New-" entry.
                LoadComboAdd(frmPatMedical.cmbPatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", "-Add New-", 0)
                LoadCombo(frmPatMedical.cmbSePat, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", 0)

                ' Doctors exclude emp_designation 2 and anyone whose first name is 'None', and
                ' they are limited to allEmp as well.
                LoadCombo(frmPatMedical.cmbSeDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' and empId in (" & allEmp & ")  order by emp_firstname", "-Select-", 0)
                frmPatMedical.gridView()
                frmPatMedical.gridViewDia()
            ElseIf Frm_Enum = FormName.Prescription Then
                PatientPrescription.WindowState = FormWindowState.Normal
                PatientPrescription.cmbPatient.Items.Clear()
                PatientPrescription.cmbSePat.Items.Clear()
                PatientPrescription.cmbSeDoctor.Items.Clear()

                LoadComboAdd(PatientPrescription.cmbPatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ") order by patient_firstname", "-Select-", "-Add New-", 0)
                LoadCombo(PatientPrescription.cmbSePat, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", 0)

                LoadCombo(PatientPrescription.cmbSeDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' and empId in (" & allEmp & ")  order by emp_firstname", "-Select-", 0)
                PatientPrescription.gridView()
                PatientPrescription.gridViewDia()
            ElseIf Frm_Enum = FormName.newpatphoto Then
                frmnewPatPhoto.WindowState = FormWindowState.Normal
                frmnewPatPhoto.cmbPatient.Items.Clear()
                LoadComboAdd(frmnewPatPhoto.cmbPatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", "-Add New-", 0)
            ElseIf Frm_Enum = FormName.Appointment Then
                ' The appointment form only has its cmbsepet patient list reloaded.
                frmApp.WindowState = FormWindowState.Normal
                frmApp.cmbsepet.Items.Clear()
                LoadCombo(frmApp.cmbsepet, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", 0)
                frmApp.cmbsepet.Items.Clear()
                LoadCombo(frmApp.cmbsepet, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", 0)
            ElseIf Frm_Enum = FormName.Invoice Then
                ' The invoice form gets both a patient combo with "-Add New-" and a plain search
                ' combo.
                frmInvoice.WindowState = FormWindowState.Normal
                frmInvoice.cmbPatient.Items.Clear()
                LoadComboAdd(frmInvoice.cmbPatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", "-Add New-", 0)
                frmInvoice.cmbsepet.Items.Clear()
                LoadCombo(frmInvoice.cmbsepet, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & allEmp & ")order by patient_firstname", "-Select-", 0)
            End If

            ' Cleared so that a later close, when this form was not opened from another, leaves
            ' the other forms untouched.
            frmOpen = False
        End If
    End Sub
    Private Sub txtSePatient_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSePatient.TextChanged
        PASESR()
    End Sub
    ''' <summary>
    ''' Searches with the trimmed text of txtSePatient through PatientSearch for owners or
    ''' PatientSearch1 for animals. Both get whether the text is numeric and the selected indexes of
    ''' cmbpn and cmbrec. It then hides the id and helper columns, labels the rest, and shows the
    ''' grid.
    ''' </summary>
    Private Sub PASESR()
        Dim N As Boolean = False
        If Trim(Label32.Text) = "Owner" Then
            ' Empty owner text resets patientId to 0 and returns before the grid is touched, so
            ' clearing the box drops the selected owner.
            If Trim(txtSePatient.Text) = "" Then
                patientId = 0
                Exit Sub
            End If
            Try
                ' N tells the search whether the text is numeric: "0551" gives True and "Rex"
                ' gives False.
                N = IsNumeric(Trim(txtSePatient.Text))
                gridResult.DataSource = PatientSearch(N, cmbpn.SelectedIndex, cmbrec.SelectedIndex, Trim(txtSePatient.Text))

                With gridResult
                    ' gridResult_CellClick reads cells 0, 1, 2, 5 and 7 by position, so the owner
                    ' result must keep this column order. Only the name (1) and mobile (4) stay
                    ' visible.
                    .Columns(0).Visible = False
                    .Columns(1).HeaderCell.Value = "Owner Name"
                    .Columns(4).HeaderCell.Value = "Mobile"
                    .Columns(3).Visible = False
                    .Columns(2).Visible = False
                    .Columns(5).Visible = False
                    .Columns(6).Visible = False
                    .Columns(7).Visible = False
                End With
            Catch ex As Exception
                ' A failed owner search shows its message and returns, so the grid is not made
                ' visible.
                MsgBox(ex.Message, MsgBoxStyle.Critical, msgTitle)
                Exit Sub
            End Try
        Else
            ' Empty text in animal mode just returns, and unlike owner mode SEPetId and SEOwnerId
            ' keep their last values.
            If Trim(txtSePatient.Text) = "" Then
                Exit Sub
            End If
            N = IsNumeric(Trim(txtSePatient.Text))
            ' This branch has no Try, so a failing animal search throws out to
            ' txtSePatient_TextChanged.
            gridResult.DataSource = PatientSearch1(N, cmbpn.SelectedIndex, cmbrec.SelectedIndex, Trim(txtSePatient.Text))
            With gridResult
                ' Columns 0 and 1 hold the pet id and owner id, which the row click reads back.
                ' They are hidden and only name, tag and microchip show.
                .Columns(0).Visible = False
                .Columns(1).Visible = False
                .Columns(2).HeaderCell.Value = "Animal Name"
                .Columns(3).HeaderCell.Value = "Tag #"
                .Columns(4).HeaderCell.Value = " Microchip #"
            End With

        End If
        ' Reached after a search in either mode, so the results, their panel and Label29 appear
        ' together.
        gridResult.Visible = True
        pPoss.Visible = True
        Label29.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the search SQL here instead of calling the search helpers. It fills gridResult with
    ''' the same column layout PASESR uses. A filter is added only when the box has text and
    ''' cmbSePatient is at index 3; otherwise every row is listed.
    ''' </summary>
    Private Sub subGridResult(ByVal N As Boolean)
        Dim str As String = ""
        N = False
        If Trim(Label32.Text) = "Owner" Then
            If Trim(txtSePatient.Text) <> "" Then
                If cmbSePatient.SelectedIndex = 3 Then
                    If str = "" Then
                        ' Matches owners whose first or last name starts with the typed text, with
                        ' single quotes doubled for the SQL literal. Typing O'Neil gives like
                        ' 'O''Neil%'.
                        str = "(PATIENT_DETAILS.patient_firstname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%' or patient_Details.patient_lastname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                    Else
                        str = " and (PATIENT_DETAILS.patient_firstname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%' or patient_Details.patient_lastname like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%') and patient_Details.patient_doctor in (" & allEmp & ")"
                    End If
                End If
            End If
            State()
            ds.Tables.Clear()
            ' For Pet_Owner_SP 0 the Owner column joins first and last name and Owner Type reads
            ' Person; otherwise it is the first name alone and Company. So 0, ANN, LEE gives "ANN
            ' LEE" and "Person".
            Sql = "SELECT PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, PATIENT_DETAILS.Pet_Owner_SP, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], PATIENT_DETAILS.patient_mobile AS Mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname FROM(PATIENT_DETAILS)"
            If str <> "" Then
                ' The GROUP BY lists every selected expression, so it merges only rows that are
                ' identical in all of them. Any filter is wrapped in parentheses before it.
                Sql = Sql & " where (" & str & ")" & " GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
            Else
                Sql = Sql & " GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
            End If
            cmd.CommandText = Sql
            ad.SelectCommand = cmd
            ad.Fill(ds, "PATIENT_DETAILS")
            gridResult.DataSource = ds.Tables("PATIENT_DETAILS")
            With gridResult
                .Columns(0).Visible = False
                .Columns(1).HeaderCell.Value = "Owner Name"
                .Columns(4).HeaderCell.Value = "Mobile"
                .Columns(2).Visible = False
                .Columns(3).Visible = False
                .Columns(5).Visible = False
                .Columns(6).Visible = False
                .Columns(7).Visible = False
            End With
        Else
            If Trim(txtSePatient.Text) <> "" Then
                If cmbSePatient.SelectedIndex = 3 Then
                    If str = "" Then
                        ' Animals match when their name, tag or microchip value starts with the
                        ' text, limited to doctors in allEmp.
                        str = "(PeT_DETAILS.Pet_Name like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%' or PeT_DETAILS.Pet_Number like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%' or PeT_DETAILS.Pet_SilcScreen like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%') and PeT_DETAILS.Pet_Doctor in (" & allEmp & ")"
                    Else
                        str = " and (PeT_DETAILS.Pet_Name like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%' or PeT_DETAILS.Pet_Number like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%' or PeT_DETAILS.Pet_SilcScreen like '" & Replace(Trim(txtSePatient.Text), "'", "''") & "%') and PeT_DETAILS.Pet_Doctor in (" & allEmp & ")"
                    End If
                End If
            End If
            State()
            ds.Tables.Clear()
            Sql = "Select PeT_DETAILS.Pet_ID,PeT_DETAILS.Pet_Owner_Id,PeT_DETAILS.Pet_Name,PeT_DETAILS.Pet_Number, PeT_DETAILS.Pet_SilcScreen from PeT_DETAILS "
            If str <> "" Then
                ' Rows come sorted by Pet_File from highest to lowest, with or without a filter.
                Sql = Sql & " where (" & str & ") ORDER BY PeT_DETAILS.Pet_File Desc"
            Else
                Sql = Sql & " ORDER BY PeT_DETAILS.Pet_File Desc"
            End If
            cmd.CommandText = Sql
            ad.SelectCommand = cmd
            ad.Fill(ds, "PET_DETAILS")
            gridResult.DataSource = ds.Tables("PET_DETAILS")
            With gridResult
                .Columns(0).Visible = False
                .Columns(1).Visible = False
                .Columns(2).HeaderCell.Value = "Animal Name"
                .Columns(3).HeaderCell.Value = "Tag #"
                .Columns(4).HeaderCell.Value = " Microchip #"

            End With
        End If
    End Sub
    ''' <summary>
    ''' Copies the clicked row into shared selection state and hides the result grid. In owner mode
    ''' this means patientId, the search box and PatLastName; in animal mode it means SEPetId,
    ''' SEOwnerId and the search box. Any exception while reading the row ends the handler silently,
    ''' and the grid stays shown.
    ''' </summary>
    Private Sub gridResult_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridResult.CellClick
        Dim Pet_Owner_Sp As Byte
        Dim I As Int16
        Try
            With gridResult
                ' Read-only so a click selects a row rather than starting an edit.
                .ReadOnly = True
                If Label32.Text = "Owner" Then
                    ' The row comes from CurrentCell, so a click on any column of a row picks the
                    ' same record.
                    I = .CurrentCell.RowIndex
                    patientId = .Rows.Item(I).Cells(0).Value.ToString
                    clickS = True
                    ' Cell 2 holds the owner type flag, and only 0 takes the person branch.
                    Pet_Owner_Sp = .Rows.Item(I).Cells(2).Value
                    If Pet_Owner_Sp = 0 Then
                        ' Pet_Owner_SP 0 marks a person; the search box gets only the first name
                        ' (cell 5) and the last name goes into its own enabled field.
                        ' Read before the search box is set: its TextChanged searches again and
                        ' refills this grid.
                        PatLastName.Text = IIf(IsDBNull(.Rows.Item(I).Cells(7).Value.ToString), "", .Rows.Item(I).Cells(7).Value.ToString)
                        txtSePatient.Text = .Rows.Item(I).Cells(5).Value.ToString
                        cmbSePatient.SelectedIndex = 0
                        PatLastName.Enabled = True
                    Else
                        PatLastName.Text = IIf(IsDBNull(.Rows.Item(I).Cells(7).Value.ToString), "", .Rows.Item(I).Cells(7).Value.ToString)
                        txtSePatient.Text = .Rows.Item(I).Cells(1).Value.ToString
                        cmbSePatient.SelectedIndex = 1
                        PatLastName.Enabled = False
                    End If
                Else
                    I = .CurrentCell.RowIndex
                    ' Cells 0 and 1 are the two hidden animal columns, the pet id and its owner's
                    ' id.
                    SEPetId = .Rows.Item(I).Cells(0).Value.ToString
                    SEOwnerId = .Rows.Item(I).Cells(1).Value.ToString
                    clickS = True
                    txtSePatient.Text = .Rows.Item(I).Cells(2).Value.ToString
                End If
            End With
            ' Hidden after the text is set, because that text change runs PASESR again and makes
            ' the grid and panel visible.
            gridResult.Visible = False
            pPoss.Visible = False
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Each of these Leave handlers replaces its field's text with what upper returns for it, once
    ''' focus moves away.
    ''' </summary>
    Private Sub txtFirstname_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFirstname.Leave
        txtFirstname.Text = upper(txtFirstname.Text)
    End Sub

    Private Sub txtMI_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMI.Leave
        txtMI.Text = upper(txtMI.Text)
    End Sub

    Private Sub txtLastName_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLastName.Leave
        txtLastName.Text = upper(txtLastName.Text)
    End Sub

    Private Sub txtAddress1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddress1.Leave
        txtAddress1.Text = upper(txtAddress1.Text)
    End Sub

    Private Sub txtState_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtState.Leave
        txtState.Text = upper(txtState.Text)
    End Sub

    Private Sub txtCity_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCity.Leave
        txtCity.Text = upper(txtCity.Text)
    End Sub

    Private Sub txtEmail_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmail.Leave
        txtEmail.Text = upper(txtEmail.Text)
    End Sub

    Private Sub txtMedication_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMedication.Leave
        txtMedication.Text = upper(txtMedication.Text)
    End Sub

    Private Sub txtNotes_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNotes.Leave
        txtNotes.Text = upper(txtNotes.Text)
    End Sub
    ''' <summary>
    ''' Only the shown photo location is blanked and ClearI is set to 1. ImagePath and the photo
    ''' dialog keep their values.
    ''' </summary>
    Private Sub cmdClearPh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearPh.Click
        Try
            pbPatient.ImageLocation = ""
            ClearI = 1
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Label29 works as the close control for the search results and hides the panel and grid
    ''' together.
    ''' </summary>
    Private Sub Label29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label29.Click
        pPoss.Visible = False
        gridResult.Visible = False
    End Sub

    ''' <summary>
    ''' Index 1 of this combo acts as a command that opens the insurance editor, not as a value.
    ''' Frm_Enum is set to PatientFile before the other forms are closed and the editor is shown.
    ''' This form's FormClosing reads the same shared value.
    ''' </summary>
    Private Sub cmbInsurance_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbInsurance.SelectedIndexChanged
        If cmbInsurance.SelectedIndex = 1 Then
            Frm_Enum = FormName.PatientFile
            closeallButNotThis(Me, Frm_Enum, True)
            frmInsurance.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the insurance combo: index 1 opens the referral editor.
    ''' </summary>
    Private Sub cmbReferral_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReferral.SelectedIndexChanged
        If cmbReferral.SelectedIndex = 1 Then
            Frm_Enum = FormName.PatientFile
            closeallButNotThis(Me, Frm_Enum, True)
            frmReferral.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same pattern: index 1 opens the groups editor.
    ''' </summary>
    Private Sub cmbGroup_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGroup.SelectedIndexChanged
        If cmbGroup.SelectedIndex = 1 Then
            Frm_Enum = FormName.PatientFile
            closeallButNotThis(Me, Frm_Enum, True)
            frmGroups.Show()
        End If
    End Sub

    Private Sub cmbGenitic_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbGenitic.SelectedIndexChanged
        If cmbGenitic.SelectedIndex = 1 Then
            Frm_Enum = FormName.PatientFile
            closeallButNotThis(Me, Frm_Enum, True)
            frmGenetic.Show()

            ' Show does not wait, so CmbPetType is reloaded at once while frmGenetic is still
            ' open.
            LoadCombo(CmbPetType, "Pet_Type", "select Type_Id as code,Pet_Type as name from Pet_Type order by Pet_Type", "-Select-", 0)
        Else

        End If
    End Sub

    ''' <summary>
    ''' Picks the graph report from Cmbgraph's index and limits it by patient entry date. Index 1 is
    ''' disease, 2 city, 3 groups, 4 provider and 5 sex. Then it opens the report viewer with its
    ''' group tree button hidden.
    ''' </summary>
    Private Sub cmdgr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdgr.Click
        ReportState()
        Gs_SelectionFormula = ""
        ' Index 0 or the text "-select-" flags the combo through Err and stops. An index above 5
        ' matches no branch and goes on without setting Gd_Report here.
        If Cmbgraph.SelectedIndex = 0 Or Cmbgraph.Text = "-select-" Then
            Err.SetError(Cmbgraph, "Select Patient Graph")
            Exit Sub
        ElseIf Cmbgraph.SelectedIndex = 1 Then
            Gd_Report = ReportsType.GRDisease
        ElseIf Cmbgraph.SelectedIndex = 3 Then
            Gd_Report = ReportsType.GRPatientGroups
        ElseIf Cmbgraph.SelectedIndex = 4 Then
            Gd_Report = ReportsType.GrProviderpat
        ElseIf Cmbgraph.SelectedIndex = 5 Then
            Gd_Report = ReportsType.GRSex
        ElseIf Cmbgraph.SelectedIndex = 2 Then
            Gd_Report = ReportsType.Grpat_City
        End If

        ' Only the date part of each picker goes into the formula, written in the current
        ' culture's short date format between # marks. Both ends use inclusive comparisons.
        Gs_SelectionFormula = "{PATIENT_DETAILS.patient_entrydate} >=#" & Dtfrom.Value.ToShortDateString & "# and {PATIENT_DETAILS.patient_entrydate} <= #" & Dtto.Value.ToShortDateString & "#"
        frmReport.rptViewer.ShowGroupTreeButton = False
        frmReport.Show()
    End Sub

    Private Sub Cmbgraph_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmbgraph.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both radio buttons when the choice switches, so each acts only when
    ''' it becomes checked. This keeps exactly one group box visible.
    ''' </summary>
    Private Sub RDPerson_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RDPerson.CheckedChanged
        If RDPerson.Checked Then
            GrbPerson.Visible = True
            GrbCompany.Visible = False
        End If
    End Sub

    Private Sub RDCompany_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RDCompany.CheckedChanged
        If RDCompany.Checked Then
            GrbPerson.Visible = False
            GrbCompany.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Leaves animal editing and returns the form to owner mode. Setting Label32 to "Owner"
    ''' switches search and row click handling, and the pets grid gives way to the patient grid.
    ''' Button captions revert and the animal inputs are cleared and disabled.
    ''' </summary>
    Private Sub cmdClosePets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClosePets.Click
        ChkPets.Visible = False
        ChkPets.Checked = False
        Label32.Text = "Owner"
        cmbGenitic.Enabled = True
        txtMedication.Enabled = True
        cmbReferral.Enabled = True
        gridViewPets.Visible = False
        gridPatient.Visible = True
        GroupBox2.Enabled = True
        GroupBox1.Enabled = False
        cmdEdit.Enabled = True
        cmdClosePets.Visible = False
        LblPets.Visible = False
        CmdAddPet.Text = "Add Animal"
        cmdPriPatient.Text = "Print Owner"
        ClearPet()
        clbDisease.Enabled = False
        dtpBirth.Enabled = False
        ' Set after ClearPet, which blanks pbPatient, so the owner's saved photo is what stays
        ' shown.
        pbPatient.ImageLocation = OwnerImage
        SelectCombo(cmbDoctor, OwnerDoctor, "")
        GroupBox3.Text = "Animal Photo"
        LoadCmbGroupBy(0)
    End Sub
    ''' <summary>
    ''' Resets every animal input to its default. Each combo set to index 0 must hold at least one
    ''' item, or the assignment throws.
    ''' </summary>
    Private Sub ClearPet()
        CmbPetSex.SelectedIndex = 0
        CmbPetType.SelectedIndex = 0
        TXTPetName.Text = ""
        TXTPetNumber.Text = ""
        txtFile.Text = ""
        txtInsurance.Text = ""
        ' Index 0 opens no editor, since the combo handlers act only on index 1.
        cmbInsurance.SelectedIndex = 0
        cmbGroup.SelectedIndex = 0

        ' Unchecks every disease, and an empty list skips the loop.
        For I = 0 To clbDisease.Items.Count - 1
            clbDisease.SetItemChecked(I, False)
        Next
        TxtSilcScreen.Text = ""
        ' Today carries no time part, so the birth date starts at midnight of the current day.
        dtpBirth.Value = Today
        ApplyFormat(dtpBirth)
        pbPatient.ImageLocation = CStr(0)
        pbPatient.ImageLocation = ""


        ImagePath = CStr(0)
        imgname = ""
        ' Save copies the dialog's file to ImagePath, so a photo picked for the last animal must
        ' not be taken again for the next.
        ofdPatientPhoto.FileName = ""
    End Sub
End Class
