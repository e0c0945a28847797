' Runs a prescription screen: the doctor and pet lists are limited to the employees in
' Doctors_Ava.allEmp, a grid lists the ten newest matching RX rows, and a row can be picked to
' fill the entry fields, inserted as a new prescription or deleted. Form-level state such as rxId,
' patientId, SepatientId, wCond, Sql and the shared ds, ad and cmd objects is written by one
' handler and read by another. Clicking a grid row sets rxId and patientId, and delete depends on
' them. Each listing done by gridView also replaces the Doctor_Pat_Visit view with the same query.
' Save and delete both end by rebuilding the grid and resetting the form through clearME.
Partial Class PatientPrescription
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets the selection flags, colours the buttons, fills the entry and search combos, and then
    ''' builds both grids.
    ''' </summary>
    Private Sub PatientPrescription_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        count = 0
        SearchOpt = False
        firstaLoadDoc = False
        firstaLoadPat = False
        SelectDoc = False
        SelectPat = False
        MainModule.frmLoad(Me)

        cmdClear.BackColor = colors.cmd_clear
        cmdSearch.BackColor = colors.cmd_search
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdClose.BackColor = colors.cmd_close
        cmdDelete.BackColor = colors.cmd_delete
        cmdPrintPres.BackColor = colors.cmd_print
        cmdPrint.BackColor = colors.cmd_print
        Button1.BackColor = colors.cmd_print
        cmdprintgr.BackColor = colors.cmd_print


        Call MainModule.State()

        ' The entry doctor combo gets both a prompt entry and an add entry, which
        ' cmbDoctor_SelectedIndexChanged reaches at index 1. Designation 2 and the 'None'
        ' placeholder employee are left out.
        Call RMadule.LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' and empId in (" & Doctors_Ava.allEmp & ")order by emp_firstname", "-Select-", "-Add New-", 0)

        Call RMadule.LoadCombo(cmbSeDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' and empId in (" & Doctors_Ava.allEmp & ")  order by emp_firstname", "-Select-", 0)

        ' The "patient" combos hold pets, so their item codes are Pet_ID values, not owner ids.
        Call RMadule.LoadCombo(cmbPatient, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & Doctors_Ava.allEmp & ") order by Pet_Name", "-Select-", 0)

        Call RMadule.LoadCombo(cmbsepet, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & Doctors_Ava.allEmp & ") order by Pet_Name", "-Select-", 0)


        Call MainModule.CL_DateFormat(dtpDate)
        Call MainModule.ApplyFormat(dtpDate)
        Call MainModule.ApplyFormat(Dtfrom)
        Call MainModule.ApplyFormat(Dtto)
        Call gridView()

        Call MainModule.ApplyFormat(dtpDate)
        Call MainModule.ApplyFormat(Dtfrom)
        Call MainModule.ApplyFormat(Dtto)
        Call gridViewDia()

        Call MainModule.ApplyFormat(dtpDate)
        Call MainModule.ApplyFormat(Dtfrom)
        Call MainModule.ApplyFormat(Dtto)
        ' gridView leaves its filter in wCond, so it is emptied again once both grids are loaded.
        wCond = ""
        gridViewDiagnosis.Visible = True

        Call MainModule.FormValidate(Me)


        ' Edit and delete stay off until a grid row is clicked and supplies an rxId.
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
        gridseprod.ReadOnly = True

        Call MainModule.ApplyFormat(dtpDate)
        Call MainModule.ApplyFormat(Dtfrom)
        Call MainModule.ApplyFormat(Dtto)

        cmbpn.SelectedIndex = 1
        cmbrec.SelectedIndex = 1
        ComboBox2.SelectedIndex = 1
        ComboBox1.SelectedIndex = 1

    End Sub

    Private Sub cmbPatient_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPatient.SelectedIndexChanged

    End Sub

    Private Sub cmbDoctor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDoctor.SelectedIndexChanged

        ' Index 1 is the add entry placed by LoadComboAdd. Choosing it closes the other forms and
        ' opens the doctor form instead of picking a doctor.
        If cmbDoctor.SelectedIndex = 1 Then

            RMadule.Frm_Enum = RMadule.FormName.Prescription
            Call MainModule.closeallButNotThis(Me, RMadule.Frm_Enum, True)

            frmDoctorStuff.Show()
        End If

    End Sub

    ''' <summary>
    ''' Puts the form back into new-entry mode. With rxId at 0 delete does nothing, and with
    ''' patientId at 0 save stops at its first check.
    ''' </summary>
    Private Sub clearME()
        rxId = 0
        patientId = 0
        Txtpatient.Text = ""
        PnlPatient.Visible = False
        TxtSePatient.Text = ""
        PnlSePatient.Visible = False

        cmbPatient.SelectedIndex = 0
        cmbDoctor.SelectedIndex = 0
        txtPrescri.Text = ""

        dtpDate.Value = Now

        SearchOpt = False
        SelectDoc = False
        SelectPat = False
        cmbPatient.Enabled = True
        cmbDoctor.Enabled = True
        dtpDate.Enabled = True
        Txtpatient.Enabled = True

        SepatientId = 0
        cmbSeDoctor.SelectedIndex = 0
        cmbsepet.SelectedIndex = 0

        cmbSePat.Enabled = True
        cmbSeDoctor.Enabled = True
        cmdPrint.Enabled = True
        cmdPrintPres.Enabled = True
        wCond = ""

        txtsepat.Text = ""
        picExit.Visible = False
        gridsepat.Visible = False
        pansepat.Visible = False

        txtseproduct.Text = ""
        ' Both search bounds are set to today before the grid is rebuilt below, so the fresh
        ' listing is limited to today's date.
        Dtfrom.Value = Date.Today
        Dtto.Value = Date.Today
        gridseprod.Visible = False
        panseprod.Visible = False
        btnex.Visible = False

        txtseproduct.Text = ""

        Call MainModule.ApplyFormat(dtpDate)
        Call MainModule.ApplyFormat(Dtfrom)
        Call MainModule.ApplyFormat(Dtto)
        Call gridView()

        cmdSave.Enabled = True
        Call MainModule.FormValidate(Me)

        cmdEdit.Enabled = False
        cmdDelete.Enabled = False

        Call MainModule.ApplyFormat(dtpDate)
        Call MainModule.ApplyFormat(Dtfrom)
        Call MainModule.ApplyFormat(Dtto)

    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        Call clearME()
    End Sub

    Sub gridView()

        wCond = ""

        If wCond <> "" Then

            wCond = wCond & " and rx.rx_visited_date >= #" & Dtfrom.Value.ToShortDateString & "# and rx.rx_visited_date <= #" & Dtto.Value.ToShortDateString & "# "

        Else

            ' The date range is always applied, so every later filter is joined with " and ".
            ' Dates go in as #...# literals in month/day/year order, whatever the current culture.
            wCond = " rx.rx_visited_date >= #" & Dtfrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and rx.rx_visited_date <= #" & Dtto.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# "

        End If

        ' Index 0 is the "-Select-" prompt. A chosen doctor adds an exact match and keeps the
        ' allEmp limit, and otherwise only the allEmp limit applies.
        If cmbSeDoctor.SelectedIndex > 0 Then

            If wCond = "" Then
                wCond = "RX.rx_doctor=" & RMadule.GetItemData(cmbSeDoctor, -1)
            Else
                wCond = wCond & " and RX.rx_doctor=" & RMadule.GetItemData(cmbSeDoctor, -1) & " and RX.rx_doctor in (" & Doctors_Ava.allEmp & ")"
            End If

        Else
            If wCond = "" Then
                wCond = "RX.rx_doctor in (" & Doctors_Ava.allEmp & ")"
            Else
                wCond = wCond & " and RX.rx_doctor in (" & Doctors_Ava.allEmp & ")"
            End If

        End If

        ' A chosen search pet limits the rows to that Pet_ID, read from the combo's item data.
        If cmbsepet.SelectedIndex > 0 Then
            If wCond = "" Then


                wCond = "Pet_Details.Pet_ID=" & RMadule.GetItemData(cmbsepet, -1)
            Else
                wCond = wCond & " and Pet_Details.Pet_ID=" & RMadule.GetItemData(cmbsepet, -1)
            End If
        End If

        ' A nonzero SepatientId limits the rows to pets of that owner, and clearME sets it back to
        ' 0.
        If SepatientId <> 0 Then

            If wCond = "" Then
                wCond = "Pet_Details.Pet_Owner_Id=" & SepatientId
            Else
                wCond = wCond & " and Pet_Details.Pet_Owner_Id=" & SepatientId
            End If

        End If
        ' Prefix match on the prescription text. Single quotes are doubled so the text stays
        ' inside the SQL literal: O'Neil becomes O''Neil%.
        If txtseproduct.Text <> "" Then

            If wCond = "" Then
                wCond = "rx.rx_pres like '" & Replace(txtseproduct.Text, "'", "''") & "%'"
            Else
                wCond = wCond & " and rx.rx_pres like '" & Replace(txtseproduct.Text, "'", "''") & "%'"
            End If
        End If

        Call MainModule.State()
        ' Fill adds rows to an existing table of the same name, so the tables are cleared first to
        ' keep earlier results out of the grid.
        ds.Tables.Clear()
        ' Column positions matter because the grid setup and the CellClick handler read them by
        ' index: 0 rxId, 1 Animal, 2 owner, 3 Doctor, 4 rx_doctor, 5 rx_pres, 6 Pet_ID, 7
        ' Pet_Owner_Id, 8 rx_visited_date. The owner shows the full name when pet_owner_sp is 0,
        ' and the first name only otherwise.
        Sql = "SELECT Top 10 RX.rxId, Pet_Details.Pet_Name as [Animal], " _
                                & " IIf(PATIENT_DETAILS.pet_owner_sp=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS owner" _
                                & ",EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS Doctor, RX.rx_doctor, RX.rx_pres, Pet_Details.Pet_ID, Pet_Details.Pet_Owner_Id, RX.rx_visited_date " _
          & "FROM (RX INNER JOIN (Pet_Details INNER JOIN PATIENT_DETAILS ON Pet_Details.Pet_Owner_Id = PATIENT_DETAILS.patientId) ON RX.RX_Pet = Pet_Details.Pet_ID) INNER JOIN EMPLOYEES ON RX.rx_doctor = EMPLOYEES.empId "
        Sql = Sql & " where " & wCond
        ' The query is captured after ORDER BY is added, so the view below holds the same ten
        ' rows that the grid shows.
        Sql = Sql & "  ORDER BY RX.rxId DESC"
        SelectQ = Sql

        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "RX")
        gridPatMed.DataSource = ds.Tables("RX")

        With gridPatMed
            ' Columns holding ids are hidden but stay in the table, so a click can still read
            ' them.
            .Columns(0).Visible = False
            .Columns(4).Visible = False
            .Columns(5).HeaderCell.Value = "Prescription"
            .Columns(6).Visible = False 'Pet ID
            .Columns(7).Visible = False 'Owner ID
            .Columns(8).HeaderCell.Value = "Date"
            .Columns(8).DefaultCellStyle.Format = DateFormate
        End With

        cmdSave.Enabled = True
        cmdEdit.Enabled = False

        Call MainModule.State()
        ' The reader on the shared connection is closed before the command runs the view
        ' statements.
        If Dr.IsClosed = False Then Dr.Close()

        ' The view is dropped before it is created, because the create would fail while a view of
        ' that name exists. This keeps Doctor_Pat_Visit matched to the latest filter.
        Sql = "Drop view Doctor_Pat_Visit"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()


        SelectQ = "create view Doctor_Pat_Visit as " & SelectQ
        cmd.CommandText = SelectQ
        cmd.ExecuteNonQuery()

    End Sub

    ''' <summary>
    ''' Loads the clicked prescription into the entry fields. It locks patient, doctor and date and
    ''' turns on edit and delete.
    ''' </summary>
    Private Sub gridPatMed_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridPatMed.CellClick
        count = 1
        SearchOpt = False
        SelectDoc = False
        SelectPat = False
        cmbSeDoctor.SelectedIndex = 0

        cmdSave.Enabled = False
        cmdEdit.Enabled = True
        cmbPatient.Enabled = False
        cmbDoctor.Enabled = False
        Txtpatient.Enabled = False
        dtpDate.Enabled = False
        Dim picLength As Double
        Try

            With gridPatMed

                Dim index As Short

                index = .CurrentCell.RowIndex
                ' rxId comes from column 0, and patientId takes the owner id from column 7, not
                ' the pet id.
                rxId = CType(.Rows(index).Cells(0).Value.ToString, Integer)
                patientId = CType(.Rows(index).Cells(7).Value, Integer)
                Txtpatient.Text = .Rows(index).Cells(2).Value.ToString

                PnlPatient.Visible = False

                ' A DBNull pet or doctor id becomes 0 before it is matched against the combo's
                ' item codes.
                Call MainModule.SelectCombo(cmbPatient, CInt(Val(IIf(IsDBNull(.Rows(index).Cells(6).Value), 0, .Rows(index).Cells(6).Value))), "")
                Call MainModule.SelectCombo(cmbDoctor, CInt(Val(IIf(IsDBNull(.Rows(index).Cells(4).Value), 0, .Rows(index).Cells(4).Value))), "")
                PatNameLa = cmbPatient.Text
                dtpDate.Value = .Rows(index).Cells(8).Value.ToString

                Call MainModule.ApplyFormat(dtpDate)

                txtPrescri.Text = .Rows(index).Cells(5).Value.ToString

            End With

            picLength = 0

            'check if file exist
            picLength = FileLen(photopath)

            Gs_SelectionFormula = ""
            ' Limits the report to this owner and prescription. With patientId 12 and rxId 40 it
            ' reads {PATIENT_DETAILS.patientId}=12 And {Rx.rxid}=40.
            Gs_SelectionFormula = "{PATIENT_DETAILS.patientId}=" & patientId & " And {Rx.rxid}=" & rxId

        Catch ex As Exception
        End Try
        ' These run after the Try whether or not it threw, so edit and delete are enabled either
        ' way.
        cmdEdit.Enabled = True
        cmdDelete.Enabled = True
        Call MainModule.FormValidate(Me)
        cmdSave.Enabled = False
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click

        ' rxId is 0 until a grid row is clicked and again after clearME, so nothing is deleted
        ' then.
        If rxId = 0 Then Exit Sub

        If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
            Call MainModule.State()

            Sql = "delete from rx where rxId =" & rxId
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            MsgBox(msgDeleted, , msgTitle)

            ' The form is reset before the grid is rebuilt, so the listing uses the cleared search
            ' fields.
            Call clearME()
            Call gridView()
        End If
        Exit Sub

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Without the Access_Pres permission, the save only offers to open the registration page
        ' and then stops.
        If Not MoSch.Access_Pres Then
            If MsgBox("This Module is allowed only in a higher version !, Would you like to register your version now?!", _
                                   MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.vendor.example/register.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            End If
            Exit Sub
        End If

        ' The checks run in order: owner, pet, doctor, then prescription text. Only the first
        ' blank field gets an error mark, and the insert runs only when all four are filled.
        If patientId = 0 Then

            Err.SetError(Txtpatient, "Cannot leave this Field blank")

        Else

            Err.Clear()
            If cmbPatient.SelectedIndex = 0 Then

                Err.SetError(cmbPatient, "Cannot leave this Field blank")

            Else
                Err.Clear()

                If cmbDoctor.SelectedIndex = 0 Then

                    Err.SetError(cmbDoctor, "Cannot leave this Field blank")

                Else
                    Err.Clear()
                    If txtPrescri.Text = "" Then

                        Err.SetError(txtPrescri, "Cannot leave this Field blank")

                    Else
                        Err.Clear()
                        Call MainModule.State()

                        ' rx_patient and RX_Pet both take the selected Pet_ID and RX_Owner takes
                        ' patientId. The date is written with LocalFormat, and the prescription is
                        ' trimmed with its quotes doubled.
                        cmd.CommandText = "insert into rx(rx_patient,rx_doctor,rx_visited_date,rx_pres,RX_Pet,RX_Owner)values('" _
                            & RMadule.GetItemData(cmbPatient, -1) & "','" & RMadule.GetItemData(cmbDoctor, -1) & "','" _
                            & Format(dtpDate.Value, LocalFormat) & "','" & Replace(Trim(txtPrescri.Text), "'", "''") & "'," & RMadule.GetItemData(cmbPatient, -1) & "," & patientId & ")"
                        cmd.ExecuteNonQuery()

                        MsgBox(msgSuccess, , msgTitle)

                        ' The grid is rebuilt with the search filters still set, and then clearME
                        ' resets the form and lists again.
                        Call gridView()
                        Call clearME()

                    End If
                End If
            End If
        End If

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click

        Me.Close()

    End Sub


End Class
