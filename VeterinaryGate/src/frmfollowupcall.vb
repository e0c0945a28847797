''' <summary>
''' Manages follow-up call records. It lists the calls for one date, optionally narrowed to one
''' patient and one doctor, and inserts, updates or deletes rows in followup_call. Clicking a grid
''' row loads that call into the entry controls and sets folloid, ptid, docid and patientId, which
''' Save, Edit and Delete then read; ClearFrm sets patientId and folloid back to zero. A patient is
''' picked through a search panel that the text box and two option combos drive. Each grid refresh
''' also rebuilds the reminder_follow view from the same query. Data access goes through the shared
''' cmd, ad, ds and Dr objects, and State() is called before the command is reused.
''' </summary>
Public Class frmfollowupcall
    ''' <summary>
    ''' Ids written by Save and Edit. ptid comes from a patient-search pick or a loaded row; docid
    ''' comes from the doctor combo or the loaded row.
    ''' </summary>
    Dim ptid As Integer
    Dim docid As Integer
    Dim selstr As String
    ''' <summary>
    ''' Key of the follow-up loaded by a grid click. Zero means none is loaded, and Edit and Delete
    ''' then return without doing anything.
    ''' </summary>
    Dim folloid As Integer
    ''' <summary>
    ''' Patient chosen in the search panel or taken from a loaded row. A nonzero value narrows the
    ''' grid to that patient, and Save and Edit require it.
    ''' </summary>
    Dim patientId As Integer

    Private Sub frmfollowupcall_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ApplyFormat(Me.Dtdate)
        Me.cmdClear.BackColor = colors.cmd_clear
        Me.cmdsave.BackColor = colors.cmd_save
        Me.cmdedit.BackColor = colors.cmd_edit
        Me.cmdclose.BackColor = colors.cmd_close
        Me.cmddelete.BackColor = colors.cmd_delete
        Me.cmdprint.BackColor = colors.cmd_print

        ' Both combos get a "-Select-" entry at index 0; gridfollowups treats index 0 as "no
        ' doctor filter".
        Me.cmbdoctor.Items.Clear()
        LoadCombo(Me.CmbOwner, "PATIENT_DETAILS", "SELECT PATIENT_DETAILS.patientId as code, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS name FROM PATIENT_DETAILS where patient_doctor in (" & allEmp & ") order by patient_firstname", "-Select-", 0)
        LoadCombo(Me.cmbdoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' and empId in (" & All_Doctors & ") order by emp_firstname", "-Select-", 0)
        ' The first load runs before the time picker and search options are set, using the date
        ' the picker already holds.
        gridfollowups()

        FormValidate(Me)
        Me.dttime.Value = Date.Now
        Me.dttime.Format = DateTimePickerFormat.Time
        ApplyFormat(Me.Dtdate)
        ' Changing these indexes fires PASESR, but the patient text is empty then, so it only
        ' zeroes patientId and leaves the panel hidden.
        Me.cmbpn.SelectedIndex = 1
        Me.cmbrec.SelectedIndex = 1
    End Sub
    Private Sub gridfollowups()
        State()
        ds.Tables.Clear()
        Dim fil As String = ""

        ' Each condition starts with " and" so it can follow the fixed where clause. With
        ' patientId 12 and doctor value 5 the result is " and followup_call.follow_patientid = 12
        ' and followup_call.follow_doctorid = 5".
        If patientId <> 0 Then fil = " and followup_call.follow_patientid = " & patientId
        If Me.cmbdoctor.SelectedIndex <> 0 Then
            If fil = "" Then
                fil = " and followup_call.follow_doctorid = " & GetItemData(Me.cmbdoctor, -1)
            Else
                fil = fil & " and followup_call.follow_doctorid = " & GetItemData(Me.cmbdoctor, -1)
            End If
        End If

        Dim dat As String = Me.Dtdate.Value.ToShortDateString
        dat = dat & " 00:00:00"

        Sql = "SELECT followup_call.follow_id, IIf(PATIENT_DETAILS.pet_owner_sp=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS provider, followup_call.follow_date, followup_call.follow_time, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_phone, followup_call.follow_Notes FROM (followup_call INNER JOIN EMPLOYEES ON followup_call.follow_doctorid = EMPLOYEES.empId) INNER JOIN PATIENT_DETAILS ON followup_call.follow_patientid = PATIENT_DETAILS.patientId "
        ' The date literal is written MM/dd/yyyy with the invariant culture between # marks, so
        ' the query reads the same whatever the machine's regional settings. Both the call's
        ' doctor and the patient's own doctor must be in All_Doctors.
        Sql = Sql & " where EMPLOYEES.empId in (" & All_Doctors & ") and PATIENT_DETAILS.patient_doctor in (" & All_Doctors & ") and follow_date=#" & Me.Dtdate.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# " & fil

        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ' ds.Tables was cleared above, so Fill builds a fresh table instead of adding rows to the
        ' previous result.
        ad.Fill(ds, "followup_call")
        gridfollowup.DataSource = ds.Tables("followup_call")

        With Me.gridfollowup
            ' Column indexes follow the SELECT order. Column 0 holds follow_id; it is hidden but
            ' gridfollowup_CellClick reads it.
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Owner"
            .Columns(2).HeaderCell.Value = "Doctor"
            .Columns(3).HeaderCell.Value = "Date"
            .Columns(3).DefaultCellStyle.Format = DateFormate
            .Columns(4).HeaderCell.Value = "Follow Up Time"
            .Columns(4).CellTemplate.Style.Format = "t"
            .Columns(5).HeaderCell.Value = "Mobile"
            .Columns(6).HeaderCell.Value = "Phone"
            .Columns(7).HeaderCell.Value = "Notes"
        End With
        State()
        ' An open reader on the connection would block the next command, so it is closed before
        ' the view is dropped and recreated.
        If Not Dr.IsClosed Then Dr.Close()
        Try
            ' On the first run the view may not exist, so a failed drop is ignored and creation
            ' goes ahead.
            cmd.CommandText = "Drop View reminder_follow"
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' The view is rebuilt with the exact query just run, including date, patient and doctor
        ' filters, so it always matches what the grid shows.
        cmd.CommandText = "Create view reminder_follow as " & Sql
        cmd.ExecuteNonQuery()
    End Sub

    Private Sub gridfollowup_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridfollowup.CellClick
        Try
            With Me.gridfollowup
                Dim R As Int16 = .CurrentCell.RowIndex
                ' The key comes from the hidden column 0 so Edit and Delete know which row to
                ' change.
                folloid = .Rows(R).Cells(0).Value.ToString
                ' When the date differs from the picker's, this fires Dtdate_ValueChanged and
                ' reloads the grid.
                Me.Dtdate.Value = .Rows(R).Cells(3).Value
                Me.dttime.Value = .Rows(R).Cells(4).Value.ToString
                Me.txtNotes.Text = .Rows(R).Cells(7).Value.ToString
                Me.Txtpatient.Text = .Rows(R).Cells(1).Value.ToString
            End With
            Me.PnlPatient.Visible = False
            State()
            Dr.Close()
            ' The grid does not carry the patient and doctor ids, so the stored row is read again
            ' to get them.
            cmd.CommandText = "select * from followup_call where follow_id=" & folloid
            Dr = cmd.ExecuteReader
            Dr.Read()
            ptid = Dr("follow_patientid")
            docid = Dr("follow_doctorid")
            ' Copying ptid into patientId makes later grid refreshes, and the blank-patient check
            ' in Edit, use the loaded patient.
            patientId = ptid
            ' Selecting the doctor fires cmbdoctor_SelectedIndexChanged, which updates docid and
            ' refreshes the grid.
            SelectCombo(cmbdoctor, docid, "")
        Catch ex As Exception
        End Try

        FormValidate(Me)
        ' While a loaded row is shown, Save stays disabled; ClearFrm enables it again.
        Me.cmdsave.Enabled = False
        Me.dttime.Format = DateTimePickerFormat.Time
    End Sub

    Private Sub cmbdoctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbdoctor.SelectedIndexChanged
        ' Save and Edit both reject a docid of zero.
        Me.docid = GetItemData(Me.cmbdoctor, -1)
        gridfollowups()
    End Sub

    Private Sub cmdsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdsave.Click
        ' Without Access_Follow the sub only offers the upgrade page and then exits without
        ' saving.
        If Access_Follow = False Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.vendor.example/VeterinaryGate/Veterinary-Practice-Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            End If
            Exit Sub
        End If
        ' patientId is set only by a search pick or a row click, so typed text alone does not pass
        ' this check.
        If Me.patientId = 0 Then
            Err.SetError(Me.Txtpatient, "Cannot leave this Field blank")
            Me.Txtpatient.Focus()
            Exit Sub
        Else
            Err.Clear()
        End If
        ' Dtdate.Value keeps its time of day, so the equality test below compares its date part
        ' only.
        If Me.Dtdate.Value < Date.Today Then
            MsgBox("Cannot enter date befor today", MsgBoxStyle.Information, msgTitle)
            Exit Sub
        End If
        If Me.Dtdate.Value.Date = Date.Today Then
            ' dttime was last set from Date.Now or from a row's time string, so its date part is
            ' today and this comparison checks the time of day.
            If dttime.Value < Date.Now Then
                MsgBox("Cannot enter time befor now", MsgBoxStyle.Information, msgTitle)
                Exit Sub
            End If

        End If
        If Me.docid = 0 Then
            Err.SetError(Me.cmbdoctor, "Cannot leave this Field blank")
            Me.cmbdoctor.Focus()
            Exit Sub
        End If
        State()

        selstr = "insert into followup_call(follow_patientid,follow_doctorid,follow_date,follow_time,follow_notes) "
        ' The insert uses ptid, which the patient pick sets. The date is formatted with
        ' LocalFormat and the time as a short time string. Quotes in the notes are doubled, so
        ' O'Neil is stored as O''Neil.
        selstr = selstr & "values(" & ptid & "," & docid & ",'" & Format(Me.Dtdate.Value, LocalFormat) & "','" & Me.dttime.Value.ToShortTimeString & "','" & Replace(Me.txtNotes.Text, "'", "''") & "')"
        cmd.CommandText = selstr
        cmd.ExecuteNonQuery()
        MsgBox(msgSuccess, MsgBoxStyle.OkOnly, msgTitle)
        State()
        ' The grid is refreshed before clearing; ClearFrm then refreshes it again through its
        ' combo and date changes.
        gridfollowups()
        ClearFrm()

    End Sub

    Private Sub cmdedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit.Click
        If Access_Follow = False Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    System.Diagnostics.Process.Start("http://www.vendor.example/VeterinaryGate/Veterinary-Practice-Software.asp")
                Catch ex As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            End If
            Exit Sub
        End If
        ' With no row loaded, Edit returns silently.
        If Me.folloid = 0 Then Exit Sub
        If patientId = 0 Then
            Err.SetError(Me.Txtpatient, "Cannot leave this Field blank")
            Me.Txtpatient.Focus()
            Exit Sub
        Else
            Err.Clear()
        End If
        If Me.Dtdate.Value < Date.Today Then
            MsgBox("Cannot enter date befor today", MsgBoxStyle.Information, msgTitle)
            Exit Sub
        End If

        If Me.Dtdate.Value = Date.Today Then
            Me.dttime.Format = DateTimePickerFormat.Time
            ' Zero-padded 24-hour "HH:mm" strings sort the same way as the times, so "09:05" <
            ' "14:30" works as a time comparison.
            If Me.dttime.Value.ToString("HH:mm") < Date.Now.ToString("HH:mm") Then
                Err.SetError(Me.dttime, "Cannot enter time befor now")
                MsgBox("Cannot enter time befor now", MsgBoxStyle.Information, msgTitle)
                Exit Sub
            End If

        End If
        If Me.docid = 0 Then
            Err.SetError(Me.cmbdoctor, "Cannot leave this Field blank")
            Me.cmbdoctor.Focus()
            Exit Sub
        End If
        State()
        ' Every editable column is rewritten for the loaded follow_id, including patient and
        ' doctor, which may have changed since the row was loaded.
        Sql = "update followup_call set follow_date='" & Format(Me.Dtdate.Value, LocalFormat) _
        & "',follow_time='" & Me.dttime.Value.ToShortTimeString _
        & "',follow_patientid=" & ptid _
        & ",follow_doctorid =" & docid _
        & ",follow_Notes='" & Replace(Me.txtNotes.Text, "'", "''") & "' where follow_id=" & folloid
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        MsgBox(msgEdited, MsgBoxStyle.OkOnly, msgTitle)
        gridfollowups()
        ClearFrm()
    End Sub

    Private Sub cmddelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmddelete.Click
        If folloid = 0 Then Exit Sub
        ' The delete happens only after the user answers Yes; any other answer leaves the row in
        ' place.
        If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
            State()
            Sql = "delete from followup_call where follow_id=" & folloid
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            MsgBox(msgDeleted, MsgBoxStyle.OkOnly, msgTitle)
            gridfollowups()
            ClearFrm()
            Exit Sub
        Else : Exit Sub
        End If
    End Sub

    Private Sub cmdclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdclose.Click
        Me.Close()
    End Sub
    Private Sub ClearFrm()
        ApplyFormat(Me.Dtdate)
        Me.Txtpatient.Text = ""
        Me.PnlPatient.Visible = False
        ' Zeroing both ids makes Edit and Delete return at once until another row is loaded.
        patientId = 0
        folloid = 0
        ' Moving to the placeholder fires cmbdoctor_SelectedIndexChanged, which resets docid and
        ' reloads the grid without a doctor filter.
        Me.cmbdoctor.SelectedIndex = 0
        ' Date.Today has no time part, which the same-day check in Edit relies on.
        Me.Dtdate.Value = Date.Today
        Me.dttime.Value = Date.Now
        Me.txtNotes.Text = ""
        ' CheckBox1 is only unchecked here; nothing else in this class reads it.
        Me.CheckBox1.Checked = False
        Me.cmdsave.Enabled = True
        FormValidate(Me)
        Me.cmdedit.Enabled = False
        Me.dttime.Value = Date.Now
        Me.dttime.Format = DateTimePickerFormat.Time
        ApplyFormat(Me.Dtdate)
        Err.Clear()
    End Sub
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ClearFrm()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        ReportState()
        ' Any selection formula left over is cleared before the remind_follow report is chosen and
        ' the report form opened.
        Gs_SelectionFormula = ""
        Gs_SelectionFormula = ""
        Gd_Report = ReportsType.remind_follow
        frmReport.Show()
    End Sub

    Private Sub Dtdate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dtdate.ValueChanged
        ' Every date change reloads the grid and rebuilds the reminder_follow view.
        gridfollowups()
    End Sub

    Private Sub CmbOwner_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbOwner.SelectedIndexChanged
        gridfollowups()
    End Sub


    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        ' Closing the panel leaves the typed text and patientId as they are.
        PnlPatient.Visible = False
    End Sub
    Private Sub Txtpatient_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtpatient.TextChanged
        PASESR()
    End Sub
    Private Sub PASESR()
        Dim fil As Boolean = False
        Try
            ' Empty text clears the selected patient and returns before the panel is shown.
            If Trim(Txtpatient.Text) = "" Then
                patientId = 0
                Return
            End If
            ' Text made only of digits switches PatientSearch to its numeric mode; the two option
            ' combos pass their indexes along with it.
            fil = IsNumeric(Trim(Me.Txtpatient.Text))
            Me.grdpatient.DataSource = PatientSearch(fil, cmbpn.SelectedIndex, cmbrec.SelectedIndex, Trim(Me.Txtpatient.Text))
            With Me.grdpatient
                ' Only the owner name (1) and mobile (4) stay visible. Column 0 holds the id that
                ' grdpatient_CellClick reads.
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
        End Try
        ' These lines sit after the Try, so the panel opens even when the search or column setup
        ' threw.
        Me.grdpatient.Visible = True
        Me.PnlPatient.Visible = True
        Me.PictureBox3.Visible = True
    End Sub
    Private Sub subGridPatient(ByVal N As Boolean)
        Dim fil As String = ""
        ' Quotes in the typed text are doubled before it goes into the LIKE patterns.
        Dim srch As String = Replace(Trim(Me.Txtpatient.Text), "'", "''")
        If N Then
            If Trim(Me.Txtpatient.Text) <> "" Then
                If fil = "" Then
                    ' Numeric mode matches the start of the registration number or the mobile, so
                    ' "55" finds "5512" but not "1555".
                    fil = "(PATIENT_DETAILS.patient_regno like '" & srch & "%' or patient_Details.patient_mobile like '" & srch & "%')"
                Else
                    fil = fil & " and (PATIENT_DETAILS.patient_regno like '" & srch & "%' or patient_Details.patient_mobile like '" & srch & "%') "
                End If
            End If
        Else
            If Trim(Me.Txtpatient.Text) <> "" Then
                If fil = "" Then
                    ' Name mode matches the start of the full name, the last name or the first
                    ' name, so "Sm" finds "Smith".
                    fil = "(PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname like '" & srch & "%' or patient_Details.patient_lastname like '" & srch & "%') or Patient_Details.patient_firstname+' '+ patient_Details.patient_lastname like '" & srch & "%' or Patient_Details.patient_firstname like '" & srch & "%' "
                Else
                    fil = fil & " and (PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname like '" & srch & "%' or patient_Details.patient_lastname like '" & srch & "%') or Patient_Details.patient_firstname+' '+ patient_Details.patient_lastname like '" & srch & "%' or Patient_Details.patient_firstname like '" & srch & "%'"
                End If
            End If
        End If
        State()
        ds.Tables.Clear()

        Sql = "SELECT PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, PATIENT_DETAILS.Pet_Owner_SP, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], PATIENT_DETAILS.patient_mobile AS Mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname FROM(PATIENT_DETAILS)"

        If fil <> "" Then
            ' Grouping on every selected column gives one row per patient, with or without a
            ' filter.
            Sql = Sql & " where (" & fil & ") GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"

        Else
            Sql = Sql & " GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"

        End If
        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_DETAILS")
        Me.grdpatient.DataSource = ds.Tables("PATIENT_DETAILS")
        With Me.grdpatient
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Owner Name"
            .Columns(4).HeaderCell.Value = "Mobile"
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
        End With
    End Sub

    Private Sub grdpatient_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdpatient.CellClick
        Try
            Dim R As Int32
            With Me.grdpatient
                .ReadOnly = True
                R = .CurrentCell.RowIndex
                ' The id comes from the hidden column 0; the shown name is copied into the text
                ' box.
                patientId = .Rows(R).Cells(0).Value
                ' Setting the text fires TextChanged and PASESR, which reopens the panel; it is
                ' hidden again on the next line because of this order.
                Me.Txtpatient.Text = .Rows(R).Cells(1).Value.ToString
            End With
            Me.PnlPatient.Visible = False
            ' ptid must follow the pick, since Save and Edit write ptid rather than patientId.
            ptid = Me.patientId
            ' The grid is reloaded at once, narrowed to the picked patient.
            gridfollowups()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbpn_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbpn.SelectedIndexChanged
        ' A changed search option reruns the search on the current text.
        PASESR()
    End Sub

    Private Sub cmbrec_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbrec.SelectedIndexChanged
        PASESR()

    End Sub
End Class
