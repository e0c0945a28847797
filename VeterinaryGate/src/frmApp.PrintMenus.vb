' Drives the appointment screen's side menus. A print panel turns the chosen date range, doctor
' and pet into a query, saves it as the database view Pat_App and opens the report form. A graph
' panel reuses the same controls, a search panel sits beside them, and an options panel stores the
' startup doctor and resizes the appointment grid. A right-click menu on the appointment grid
' replays a grid click and can delete the appointment that click opened. Typing an owner name or
' number fills a patient grid, and picking an owner loads that owner's pets into the pet combo the
' print query reads. State is called before each use of the shared command cmd here.
Imports System.Management
Partial Public Class frmApp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the report's row source from two choices: a pet in cmbsepet and a doctor in cmbdoc,
    ''' where 0 means none chosen. Four branches pick the WHERE clause, and every branch also limits
    ''' app_doctor to All_Doctors. For example, pet 0 and doctor 5 takes the third branch and keeps
    ''' only rows with app_doctor=5 within the dates. The SQL is then stored as view Pat_App before
    ''' the report type, dates and frmReport are set up.
    ''' </summary>
    Private Sub CmdPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CmdPrint.Click
        Cursor = Cursors.WaitCursor
        ReportState()
        Dim lmo As Integer = GetItemData(cmbsepet, -1)
        Dim Doc As Integer = GetItemData(cmbdoc, -1)

        Dim Filter As Object

        ' With neither chosen, only the date range and the doctor list restrict the rows.
        If lmo = 0 And Doc = 0 Then
            ' The dates go in as # literals written month first, the order the database reads
            ' them in, whatever the machine's format. Both ends are inclusive on app_date_modified.
            Filter = "SELECT appointments.app_time, iif( PATIENT_DETAILS.Pet_Owner_Sp=0, PATIENT_DETAILS.patient_firstname+' '+ PATIENT_DETAILS.patient_mi+' '+ PATIENT_DETAILS.patient_lastname, PATIENT_DETAILS.patient_firstname) AS Owner, PeT_DETAILS.Pet_Name, PeT_DETAILS.Pet_Number, appointments.appId, appointments.app_time_from, appointments.app_time_to, appointments.app_status, appointments.app_doctor, appointments.app_date_modified, App_Status.Status, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS Doctor, appointments.Notes FROM (((appointments INNER JOIN App_Status ON appointments.app_status = App_Status.StatusId) INNER JOIN EMPLOYEES ON appointments.app_doctor = EMPLOYEES.empId) INNER JOIN Pet_Details ON appointments.app_Pet_Id = Pet_Details.Pet_ID) INNER JOIN PATIENT_DETAILS ON Pet_Details.Pet_Owner_Id = PATIENT_DETAILS.patientId where  (appointments.app_date_modified) >= #" & DTFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and (appointments.app_date_modified) <= #" & DtTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # And app_doctor in (" & All_Doctors & ") "
        ElseIf Doc = 0 And lmo <> 0 Then
            ' With a pet but no doctor, the selected value is matched against
            ' appointments.app_patientId.
            Filter = "SELECT appointments.app_time, iif( PATIENT_DETAILS.Pet_Owner_Sp=0, PATIENT_DETAILS.patient_firstname+' '+ PATIENT_DETAILS.patient_mi+' '+ PATIENT_DETAILS.patient_lastname, PATIENT_DETAILS.patient_firstname) AS Owner, PeT_DETAILS.Pet_Name, PeT_DETAILS.Pet_Number, appointments.appId, appointments.app_time_from, appointments.app_time_to, appointments.app_status, appointments.app_doctor, appointments.app_date_modified, App_Status.Status, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS Doctor, appointments.Notes FROM (((appointments INNER JOIN App_Status ON appointments.app_status = App_Status.StatusId) INNER JOIN EMPLOYEES ON appointments.app_doctor = EMPLOYEES.empId) INNER JOIN Pet_Details ON appointments.app_Pet_Id = Pet_Details.Pet_ID) INNER JOIN PATIENT_DETAILS ON Pet_Details.Pet_Owner_Id = PATIENT_DETAILS.patientId where appointments.app_patientId=" & lmo & "  And (appointments.app_date_modified) >= #" & DTFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and (appointments.app_date_modified) <= #" & DtTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #  And app_doctor in (" & All_Doctors & ") "
        ElseIf Doc <> 0 And lmo = 0 Then
            ' With a doctor but no pet, app_doctor must equal the chosen doctor.
            Filter = "SELECT appointments.app_time, iif( PATIENT_DETAILS.Pet_Owner_Sp=0, PATIENT_DETAILS.patient_firstname+' '+ PATIENT_DETAILS.patient_mi+' '+ PATIENT_DETAILS.patient_lastname, PATIENT_DETAILS.patient_firstname) AS Owner, PeT_DETAILS.Pet_Name, PeT_DETAILS.Pet_Number, appointments.appId, appointments.app_time_from, appointments.app_time_to, appointments.app_status, appointments.app_doctor, appointments.app_date_modified, App_Status.Status, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS Doctor, appointments.Notes FROM (((appointments INNER JOIN App_Status ON appointments.app_status = App_Status.StatusId) INNER JOIN EMPLOYEES ON appointments.app_doctor = EMPLOYEES.empId) INNER JOIN Pet_Details ON appointments.app_Pet_Id = Pet_Details.Pet_ID) INNER JOIN PATIENT_DETAILS ON Pet_Details.Pet_Owner_Id = PATIENT_DETAILS.patientId where appointments.app_doctor=" & Doc & "  And (appointments.app_date_modified) >= #" & DTFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and (appointments.app_date_modified) <= #" & DtTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #  And app_doctor in (" & All_Doctors & ") "
        Else
            ' With both chosen, app_doctor and app_Pet_Id must both match.
            Filter = "SELECT appointments.app_time, iif( PATIENT_DETAILS.Pet_Owner_Sp=0, PATIENT_DETAILS.patient_firstname+' '+ PATIENT_DETAILS.patient_mi+' '+ PATIENT_DETAILS.patient_lastname, PATIENT_DETAILS.patient_firstname) AS Owner, PeT_DETAILS.Pet_Name, PeT_DETAILS.Pet_Number, appointments.appId, appointments.app_time_from, appointments.app_time_to, appointments.app_status, appointments.app_doctor, appointments.app_date_modified, App_Status.Status, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS Doctor, appointments.Notes FROM (((appointments INNER JOIN App_Status ON appointments.app_status = App_Status.StatusId) INNER JOIN EMPLOYEES ON appointments.app_doctor = EMPLOYEES.empId) INNER JOIN Pet_Details ON appointments.app_Pet_Id = Pet_Details.Pet_ID) INNER JOIN PATIENT_DETAILS ON Pet_Details.Pet_Owner_Id = PATIENT_DETAILS.patientId where appointments.app_doctor=" & Doc & "  And (appointments.app_date_modified) >= #" & DTFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and (appointments.app_date_modified) <= #" & DtTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " #  And app_doctor in (" & All_Doctors & ") and app_Pet_Id =" & lmo
        End If
        State()
        ' Pat_App is replaced rather than altered. The drop has to run before the create because
        ' both use the same view name, and the drop expects the view to exist already.
        Sql = "drop view Pat_App "
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        Sql = "create view Pat_App as " & Filter
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        ReportState()
        ' Cleared so a selection formula from an earlier report is not carried into this one; the
        ' view already holds the filter.
        Gs_SelectionFormula = ""
        ' The group checkbox chooses between the two appointment report types.
        If ChkGroup.Checked Then
            Gd_Report = ReportsType.AppointmentAll
        Else
            Gd_Report = ReportsType.Appointment
        End If
        ' The picked dates are handed over in the shared CrptDate fields before frmReport is
        ' shown.
        CrptDateFrom = DTFrom.Value
        CrptDateTo = DtTo.Value
        frmReport.Show()
        Cursor = Cursors.Default

    End Sub
    ' The grid's right-click menu. New and Edit open the cell as a left click does; Delete removes
    ' the appointment that the cell opens.
    Friend AppMenu As New ContextMenuStrip
    ''' <summary>
    ''' Each item is created by adding a text entry to AppMenu, so AppMenu must stay declared above
    ''' these fields. The order of these three lines sets the order of the menu.
    ''' </summary>
    Friend WithEvents NewAppointmentToolStripMenuItem As ToolStripItem = AppMenu.Items.Add("New Appointment")
    Friend WithEvents EditToolStripMenuItem As ToolStripItem = AppMenu.Items.Add("Edit")
    Friend WithEvents DeleteToolStripMenuItem As ToolStripItem = AppMenu.Items.Add("Delete")
    Private Sub NewAppointmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NewAppointmentToolStripMenuItem.Click
        grd_Apps_MouseUpEvent(grd_Apps, New AxMSFlexGridLib.DMSFlexGridEvents_MouseUpEvent(1))
    End Sub
    Private Sub EditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditToolStripMenuItem.Click
        grd_Apps_MouseUpEvent(grd_Apps, New AxMSFlexGridLib.DMSFlexGridEvents_MouseUpEvent(1))
    End Sub
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        ' The replayed click opens FrmAPP_Info for the current grid cell. The form's ISEDIT flag
        ' and AppID then decide whether anything is deleted and which row goes.
        grd_Apps_MouseUpEvent(grd_Apps, New AxMSFlexGridLib.DMSFlexGridEvents_MouseUpEvent(1))
        If FrmAPP_Info.ISEDIT AndAlso MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
            State()
            ' The ? placeholder is filled by position, so the parameter's name does not matter.
            ' The parameters are cleared afterwards because cmd is shared with other queries.
            cmd.CommandText = "delete from appointments where appId=?"
            cmd.Parameters.AddWithValue("@appId", FrmAPP_Info.AppID)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
        End If
        ' Runs on both the Yes and the No path, closing the form the replayed click opened;
        ' LoadTime is then called either way.
        FrmAPP_Info.Close()
        LoadTime()
    End Sub
    Private Sub TMRAPPRefresh_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TMRAPPRefresh.Tick
        Lsub_Refresh()
    End Sub
    Private Sub CmdClosePrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClosePrint.Click
        PnlPrint.Visible = False
    End Sub
    Private Sub CmdCloseGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCloseGraph.Click
        PnlGraph.Visible = False
    End Sub
    Private Sub PnlCloseSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PnlCloseSearch.Click
        PnlSearch.Visible = False
    End Sub
    ''' <summary>
    ''' Each menu label opens its own panel and hides the other three. The panel is placed 24 units
    ''' below PnlMenue at a fixed X offset: 28 here, 78 for print and 107 for graph.
    ''' </summary>
    Private Sub TSMSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblSearach.Click
        PnlSearch.Visible = True
        PnlGraph.Visible = False
        PnlPrint.Visible = False
        PnlOptions.Visible = False
        Dim MyPoint As New Point
        MyPoint.X = PnlMenue.Location.X + 28
        MyPoint.Y = PnlMenue.Location.Y + 24
        PnlSearch.Location = MyPoint

    End Sub
    Private Sub TSMPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblPrint.Click
        PnlSearch.Visible = False
        PnlGraph.Visible = False
        PnlPrint.Visible = True
        PnlOptions.Visible = False

        Dim MyPoint As New Point
        MyPoint.X = PnlMenue.Location.X + 78
        MyPoint.Y = PnlMenue.Location.Y + 24
        PnlPrint.Location = MyPoint
    End Sub
    Private Sub TSMGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblGraph.Click
        PnlSearch.Visible = False
        PnlGraph.Visible = True
        PnlPrint.Visible = False
        PnlOptions.Visible = False

        Dim MyPoint As New Point
        MyPoint.X = PnlMenue.Location.X + 107
        MyPoint.Y = PnlMenue.Location.Y + 24
        PnlGraph.Location = MyPoint
        ' Forces print mode. If RDPrint was not already checked, this fires
        ' RDPrint_CheckedChanged, which resets the visible controls; btn1 is hidden afterwards in
        ' either case.
        RDPrint.Checked = True
        btn1.Visible = False
        ' Preselects in cmbdoc the doctor currently chosen in cmbDoctor.
        SelectCombo(cmbdoc, GetItemData(cmbDoctor, -1), "")
    End Sub
    ''' <summary>
    ''' The hover and leave handlers give each menu label a highlighted look: Aquamarine with a
    ''' border while the pointer is over it, Lavender without one after it leaves.
    ''' </summary>
    Private Sub LblSearach_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblSearach.MouseHover
        LblSearach.BackColor = Color.Aquamarine
        LblSearach.BorderStyle = BorderStyle.FixedSingle
    End Sub
    Private Sub LblPrint_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblPrint.MouseHover
        LblPrint.BackColor = Color.Aquamarine
        LblPrint.BorderStyle = BorderStyle.FixedSingle
    End Sub
    Private Sub LblGraph_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblGraph.MouseHover
        LblGraph.BackColor = Color.Aquamarine
        LblGraph.BorderStyle = BorderStyle.FixedSingle
    End Sub
    Private Sub LblSearach_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblSearach.MouseLeave
        LblSearach.BackColor = Color.Lavender
        LblSearach.BorderStyle = BorderStyle.None
    End Sub
    Private Sub LblPrint_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblPrint.MouseLeave
        LblPrint.BackColor = Color.Lavender
        LblPrint.BorderStyle = BorderStyle.None
    End Sub
    Private Sub LblGraph_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblGraph.MouseLeave
        LblGraph.BackColor = Color.Lavender
        LblGraph.BorderStyle = BorderStyle.None
    End Sub
    Private Sub LblOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblOptions.Click
        PnlSearch.Visible = False
        PnlGraph.Visible = False
        PnlPrint.Visible = False
        PnlOptions.Visible = True
        Dim MyPoint As New Point
        MyPoint.X = PnlMenue.Location.X + 164
        MyPoint.Y = PnlMenue.Location.Y + 24
        PnlSearch.Location = MyPoint
        ' CellHeight and CellWidth report on the current cell, so Row and Col are set first. Row
        ' 1, column 0 gives the row height, and row 1, column 1 gives the column width, so the
        ' grid needs at least two rows and two columns.
        With grd_Apps
            .Col = 0
            .Row = 1
            TxtCellHight.Text = .CellHeight
            .Col = 1
            .Row = 1
            TxtCellWidth.Text = .CellWidth
        End With
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOptCancel.Click
        PnlOptions.Visible = False
    End Sub
    Private Sub LblOpions_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblOptions.MouseHover
        LblOptions.BackColor = Color.Aquamarine
        LblOptions.BorderStyle = BorderStyle.FixedSingle
    End Sub
    Private Sub LblOpions_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblOptions.MouseLeave
        LblOptions.BackColor = Color.Lavender
        LblOptions.BorderStyle = BorderStyle.None
    End Sub
    Private Sub CmdOptOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOptOk.Click
        State()
        If Not Dr.IsClosed Then Dr.Close()
        ' Saves the doctor chosen in CmbOptDoctor as the startup doctor in Setup. This runs before
        ' the size checks below and whatever their outcome.
        cmd.CommandText = "Update Setup set Setup_StartUp_Doc_App=" & GetItemData(CmbOptDoctor, -1)
        cmd.ExecuteNonQuery()
        ' 225 and 1665 are the default row height and column width; CmdOptDefault_Click uses the
        ' same pair.
        Dim Cell_Height_Prev As Integer = 225
        Dim Cell_width_Prev As Integer = 1665
        Dim Cell_Height As Integer
        ' A blank box counts as 0. Any other text is converted to Integer implicitly, so it must
        ' be numeric.
        If Trim(TxtCellHight.Text) = "" Then Cell_Height = 0 Else Cell_Height = TxtCellHight.Text
        Dim Cell_width As Integer
        If Trim(TxtCellWidth.Text) = "" Then Cell_width = 0 Else Cell_width = TxtCellWidth.Text
        ' There are three outcomes. If both values are 0, or both equal the defaults, the panel
        ' closes and the grid is left alone. Anything else resizes every row and column from index
        ' 1, leaving row 0 and column 0 unchanged, and the panel stays open. For example, 300 and
        ' 1665 sets every row to 300 and every column to 1665, while 0 and 2000 sets row heights
        ' to 0.
        If Cell_Height = 0 And Cell_width = 0 Then
            PnlOptions.Visible = False
        ElseIf Cell_Height = Cell_Height_Prev And Cell_width = Cell_width_Prev Then
            PnlOptions.Visible = False
        Else
            With grd_Apps
                Dim I As Object
                For I = 1 To .Rows - 1
                    .RowHeight(I) = Cell_Height
                Next
                For I = 1 To .Cols - 1
                    .ColWidth(I) = Cell_width
                Next
            End With
        End If
    End Sub
    ''' <summary>
    ''' Puts 225 and 1665 back into the boxes and applies them to every row and column from index 1,
    ''' using the same loop CmdOptOk_Click runs.
    ''' </summary>
    Private Sub CmdOptDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOptDefault.Click
        Dim Cell_Height_Prev As Integer = 225
        Dim Cell_width_Prev As Integer = 1665
        TxtCellHight.Text = Cell_Height_Prev.ToString
        TxtCellWidth.Text = Cell_width_Prev.ToString
        Dim Cell_Height As Integer
        If Trim(TxtCellHight.Text) = "" Then Cell_Height = 0 Else Cell_Height = TxtCellHight.Text
        Dim Cell_width As Integer
        If Trim(TxtCellHight.Text) = "" Then Cell_width = 0 Else Cell_width = TxtCellWidth.Text
        With grd_Apps
            Dim I As Object
            For I = 1 To .Rows - 1
                .RowHeight(I) = Cell_Height
            Next
            For I = 1 To .Cols - 1
                .ColWidth(I) = Cell_width
            Next
        End With

    End Sub
    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        PnlOptions.Visible = False
    End Sub
    ''' <summary>
    ''' CheckedChanged fires both when RDPrint is checked and when another option clears it, so this
    ''' switches the print group between two layouts. Print mode shows the group checkbox, the print
    ''' button and the owner and pet search. Graph mode hides those, shows btn1 and the one-doctor
    ''' or all choice, and preselects one doctor. The date pickers and the doctor combo stay visible
    ''' in both modes.
    ''' </summary>
    Private Sub RDPrint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RDPrint.CheckedChanged
        If RDPrint.Checked Then
            btn1.Visible = False
            ' Graph mode does not touch btn2, so it stays as print mode left it.
            btn2.Visible = False
            RDONEDOC.Visible = False
            RDALL.Visible = False
            DTFrom.Visible = True
            DtTo.Visible = True
            cmbdoc.Visible = True
            ChkGroup.Visible = True
            CmdPrint.Visible = True
            cmbsepet.Visible = True
            Txtpatient.Visible = True
            lblowner.Visible = True
            lblpet.Visible = True
            GrbPrint.Text = "Print"
        Else
            btn1.Visible = True
            RDONEDOC.Visible = True
            RDALL.Visible = True
            RDONEDOC.Checked = True
            DTFrom.Visible = True
            DtTo.Visible = True
            cmbdoc.Visible = True
            ChkGroup.Visible = False
            CmdPrint.Visible = False
            cmbsepet.Visible = False
            Txtpatient.Visible = False
            lblowner.Visible = False
            lblpet.Visible = False
            GrbPrint.Text = "Graph Print"
        End If
    End Sub
    Private Sub cmbseowner_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbseowner.SelectedIndexChanged

    End Sub
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        PnlPatient.Visible = False
    End Sub
    Private Sub Txtpatient_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txtpatient.TextChanged
        PASESR()
    End Sub
    ''' <summary>
    ''' Reruns the owner search whenever the text or either option combo changes. Numeric text is
    ''' passed as a number search and anything else as a name search, together with both combos'
    ''' indexes. Columns 0, 2, 3, 5, 6 and 7 are hidden, leaving owner name and mobile, so the
    ''' result must have at least eight columns.
    ''' </summary>
    Private Sub PASESR()
        Dim N As Boolean = False
        Try
            ' A blank box returns here, before the panel is shown, so clearing the text leaves the
            ' patient panel as it was.
            If Trim(Txtpatient.Text) = "" Then
                Return
            End If
            N = IsNumeric(Trim(Txtpatient.Text))
            grdpatient.DataSource = PatientSearch(N, cmbpn.SelectedIndex, cmbrec.SelectedIndex, Trim(Txtpatient.Text))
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
        Catch ex As Exception
        End Try
        ' Errors from the search or the column setup are swallowed above, and the panel is still
        ' shown, holding whatever the grid last had.
        grdpatient.Visible = True
        PnlPatient.Visible = True
        PictureBox3.Visible = True
    End Sub
    ''' <summary>
    ''' Builds the owner query directly. Numeric text matches the registration number or mobile;
    ''' other text matches the full name, last name or first name. Each is a contains match because
    ''' SearchText wraps the text in %: "ann" becomes "%ann%" and matches "Joanna". The WHERE clause
    ''' is added only for non-blank text; otherwise every owner is listed.
    ''' </summary>
    Private Sub subGridPatient(ByVal N As Boolean)
        Dim Filter As String = ""
        Dim SearchText As String = "%" & Trim(Txtpatient.Text) & "%"
        Dim ParamCount As Integer = 0

        If N Then
            If Trim(Txtpatient.Text) <> "" Then
                If Filter = "" Then
                    Filter = "(PATIENT_DETAILS.patient_regno like ? or patient_Details.patient_mobile like ?)"
                Else
                    Filter = " and (PATIENT_DETAILS.patient_regno like ? or patient_Details.patient_mobile like ?) "
                End If
                ' ParamCount must equal the number of ? in Filter, since every placeholder
                ' receives the same SearchText by position: two here and four for names.
                ParamCount = 2
            End If
        Else
            If Trim(Txtpatient.Text) <> "" Then
                If Filter = "" Then
                    Filter = "(PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname like ? or patient_Details.patient_lastname like ?) or Patient_Details.patient_firstname+' '+ patient_Details.patient_lastname like ? or Patient_Details.patient_firstname like ? "
                Else
                    Filter = " and (PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname like ? or patient_Details.patient_lastname like ?) or Patient_Details.patient_firstname+' '+ patient_Details.patient_lastname like ? or Patient_Details.patient_firstname like ?"
                End If
                ParamCount = 4
            End If
        End If
        State()
        ' Clearing first makes Fill build PATIENT_DETAILS afresh instead of appending rows to the
        ' previous result.
        ds.Tables.Clear()
        ' Owner shows first and last name when Pet_Owner_SP is 0, reported as Person, and only the
        ' first name otherwise, reported as Company. GROUP BY over the owner's columns collapses
        ' duplicate rows into one.
        Sql = "SELECT PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, PATIENT_DETAILS.Pet_Owner_SP, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], PATIENT_DETAILS.patient_mobile AS Mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname FROM(PATIENT_DETAILS)"
        If Filter <> "" Then
            Sql = Sql & " where (" & Filter & ") GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        Else
            Sql = Sql & " GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        End If
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        For P As Integer = 1 To ParamCount
            cmd.Parameters.AddWithValue("?", SearchText)
        Next
        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_DETAILS")
        cmd.Parameters.Clear()
        grdpatient.DataSource = ds.Tables("PATIENT_DETAILS")
        With grdpatient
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
    ''' <summary>
    ''' Picking an owner: column 0 holds the owner id and column 1 the name copied into the search
    ''' box. Any error in this handler is swallowed, leaving the pet combo unchanged.
    ''' </summary>
    Private Sub grdpatient_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdpatient.CellClick
        Dim ro As Integer

        Dim Visit_ID As Object
        Try

            With grdpatient
                .ReadOnly = True
                ro = .CurrentCell.RowIndex
                Visit_ID = .Rows(ro).Cells(0).Value
                Txtpatient.Text = .Rows(ro).Cells(1).Value.ToString
            End With
            ' Writing the name into Txtpatient fires TextChanged, which reruns PASESR and shows
            ' the panel again. That is why the panel is hidden only after the text is set.
            PnlPatient.Visible = False
            ' Reloads cmbsepet, the pet list CmdPrint_Click reads, with this owner's pets among
            ' All_Doctors. An id of 0 lists all of those doctors' pets.
            If Visit_ID = 0 Then
                LoadCombo(cmbsepet, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & All_Doctors & ") order by Pet_Name", "-Select-", 0)
            Else
                LoadCombo(cmbsepet, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & All_Doctors & ") and Pet_Owner_Id = " & Visit_ID & " order by Pet_Name", "-Select-", 0)
            End If
        Catch ex As Exception
        End Try

    End Sub
    Private Sub cmbpn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbpn.SelectedIndexChanged
        PASESR()
    End Sub
    Private Sub cmbrec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbrec.SelectedIndexChanged
        PASESR()
    End Sub
    Private Sub grd_Apps_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grd_Apps.Enter
    End Sub
    Private Sub GRbApp_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GRbApp.Enter
    End Sub
    ''' <summary>
    ''' Keeps grd_Apps filling the group box, less 10 units of width and 40 of height; an 800 by 600
    ''' box gives a 790 by 560 grid.
    ''' </summary>
    Private Sub GRbApp_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRbApp.Resize
        Dim w As Integer = Me.GRbApp.Size.Width - 10
        Dim H As Integer = Me.GRbApp.Size.Height - 40
        grd_Apps.Width = w
        grd_Apps.Height = H
    End Sub
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
End Class
