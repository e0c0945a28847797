' Builds and drives an appointment grid whose rows are the time slots of one selected doctor's
' working day. On load the form fills the doctor and pet combos, picks the startup doctor from the
' Setup table or the current employee, and starts the refresh timer. Choosing a doctor puts the
' name in the group title and calls LoadTime, which reads that doctor's hours, slot length and
' break, lays out one grid row per slot, then calls LoadAppointments and MergBreak. The steps
' share form-level state (cmd, the reader Dr, DocID, BreakRow, DayOff), and the code closes Dr
' before cmd runs its next query.
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient


Partial Public Class frmApp
    Inherits System.Windows.Forms.Form

    Private Sub frmApp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' FrmAPP_Info is closed together with this form so it does not outlive it.
        FrmAPP_Info.Close()
    End Sub
    Private Sub MyAppointments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor = Cursors.WaitCursor

        frmLoad(Me)

        Me.Left = 0
        Me.Top = 0

        ' cmbDoctor gets an extra "-Add New-" entry besides "-Select-";
        ' cmbDoctor_SelectedIndexChanged treats index 1 as that entry and LoadTime treats indexes
        ' up to 1 as no doctor.
        LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' And empId In (" + All_Doctors + ")  order by emp_firstname", "-Select-", "-Add New-", 0)
        LoadCombo(cmbdoc, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' And empId In (" + All_Doctors + ")  order by emp_firstname", "-Select-", 0)
        LoadCombo(CmbOptDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2  And EMPLOYEES.emp_firstname<>'None' And empId In (" + All_Doctors + ")  order by emp_firstname", "-Select-", 0)
        LoadCombo(cmbsepet, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" + All_Doctors + ") order by Pet_Name", "-Select-", 0)

        Button1.BackColor = Color.White
        grd_Apps.BackColor = GridColor
        ApplyFormat(DtPicker)
        ApplyFormat(DTFrom)
        ApplyFormat(DtTo)
        CmdPrint.BackColor = cmd_print
        btn1.BackColor = cmd_print
        btn2.BackColor = cmd_print
        State()
        cmd.CommandText = "Select * from Setup"
        Dr = cmd.ExecuteReader
        ' If Setup has several rows, the last one read wins; a null value means no startup doctor.
        While Dr.Read
            StartDoc = IIf(IsDBNull(Dr("Setup_StartUp_Doc_App")), 0, Dr("Setup_StartUp_Doc_App"))
        End While
        Dr.Close()
        ' A startup doctor of 0 means none is configured, so the logged-in employee is preselected
        ' instead.
        If StartDoc <> 0 Then
            SelectCombo(cmbDoctor, StartDoc, "")
            SelectCombo(CmbOptDoctor, StartDoc, "")
        Else
            SelectCombo(cmbDoctor, EmpId, "")
            SelectCombo(CmbOptDoctor, EmpId, "")
        End If
        TMRAPPRefresh.Start()
        RDONEDOC.Checked = True
        Dim aPoint As Point
        ' The appointment group, graph panel and search panel are placed at fixed offsets from
        ' PnlMenue, so moving the menu panel moves them too.
        aPoint.X = PnlMenue.Location.X + 2 ' + width where you want it
        aPoint.Y = PnlMenue.Location.Y + 36 ' + height where you want it
        GRbApp.Location = aPoint
        aPoint.X = PnlMenue.Location.X + 107 ' + width where you want it
        aPoint.Y = PnlMenue.Location.Y + 24 ' + height where you want it
        PnlGraph.Location = aPoint
        aPoint.X = PnlMenue.Location.X + 28 ' + width where you want it
        aPoint.Y = PnlMenue.Location.Y + 24 ' + height where you want it
        PnlSearch.Location = aPoint
        Cursor = Cursors.Default

        cmbpn.SelectedIndex = 1
        cmbrec.SelectedIndex = 1

        ' The grid is placed one pixel right of and one pixel above the group box, which must
        ' already be positioned a few lines earlier.
        aPoint.X = GRbApp.Location.X + 1 ' + width where you want it
        aPoint.Y = GRbApp.Location.Y - 1 ' + height where you want it
        grd_Apps.Location = aPoint


    End Sub
    ''' <summary>
    ''' Rebuilds the slot rows for the doctor in cmbDoctor on the date in DtPicker. With no real
    ''' doctor chosen it leaves a single empty row. Otherwise it marks break rows in BreakRow, then
    ''' lets LoadAppointments fill the grid and MergBreak shade breaks.
    ''' </summary>
    Private Sub LoadTime()
        LoadingNow = True

        Holidays = 0
        DayOff = 0


        BuildGrid()

        ' Define the query

        If cmbDoctor.SelectedIndex <= 1 Then
            With grd_Apps
                .Rows = 2
                .Col = 0
                .Row = 1
                .Text = ""
            End With
        Else


            Dim aPoint As New Point
            Dim EmpMin As Double
            Dim Max As Double
            Dim sMinInt, i As Integer
            Dim EmpStart As TimeSpan
            Dim EmpEnd As TimeSpan
            Dim TimeDiff As TimeSpan
            Dim t As String

            Dim EmpStartTime, EmpFinishTime, BreakStart, BreakEnd, stime, etime As DateTime
            Dim EmpAppDuration, StaffOk, NewApp, AppFinishTime, IncTime As Integer
            Dim D_Doctor, D_Name, DocBreak, DocBreakHr As Object

            BreakRow.Clear()
            DocID = GetItemData(cmbDoctor, -1)
            With grd_Apps
                State()
                ' Create a table
                If Not Dr.IsClosed Then Dr.Close()
                ' TIMINGS is dropped and recreated empty on every load; the Counter type is the
                ' Access autonumber column.
                cmd.CommandText = "Drop Table TIMINGS"
                cmd.ExecuteNonQuery()
                cmd.CommandText = "Create Table TIMINGS (Id Counter,Time_From Time, Time_To Time)"
                cmd.ExecuteNonQuery()
                '----------------------------------------------------------
                D_Doctor = "SELECT EMPLOYEES.empId, EMPLOYEES.emp_firstname, EMPLOYEES.emp_lastname, EMPLOYEES.emp_starttime, EMPLOYEES.emp_closetime, EMPLOYEES.emp_appointment, EMPLOYEES.emp_Break_from, EMPLOYEES.emp_Break_to FROM EMPLOYEES where EMPLOYEES.empId = " & DocID

                cmd.CommandText = D_Doctor
                Dr = cmd.ExecuteReader
                Dr.Read()

                ' With no matching employee the method returns here, leaving the grid as BuildGrid
                ' made it and Dr still open.
                If Dr.HasRows = False Then Exit Sub

                t = ""
                EmpStartTime = Format(Dr("emp_starttime"), "HH:mm")
                EmpFinishTime = Format(Dr("emp_closetime"), "HH:mm")

                EmpAppDuration = Dr("emp_appointment")
                DocBreak = Dr("emp_appointment")
                DocID = Dr("empid")
                ' If reading or converting the break times fails, both stay at their default
                ' midnight, so the break range is empty and no row is marked as a break.
                Try
                    BreakStart = Format(Dr("emp_Break_from"), "HH:mm")
                    BreakEnd = Format(Dr("emp_Break_to"), "HH:mm")
                Catch ex As Exception
                End Try
                ' The stored value is a code for the slot length in minutes; any value other than
                ' 0 to 4 is used as the minute count itself.
                Select Case EmpAppDuration
                    Case 0
                        EmpAppDuration = 10
                    Case 1
                        EmpAppDuration = 15
                    Case 2
                        EmpAppDuration = 20
                    Case 3
                        EmpAppDuration = 30
                    Case 4
                        EmpAppDuration = 60
                End Select

                EmpEnd = EmpFinishTime.TimeOfDay
                EmpStart = EmpStartTime.TimeOfDay

                ' Worked example: 09:00 to 17:00 with code 1 gives 480 minutes / 15 = 32 slots.
                TimeDiff = EmpEnd - EmpStart
                Max = TimeDiff.TotalMinutes
                EmpMin = Max / EmpAppDuration

                IncTime = EmpStart.Hours

                If Not Dr.IsClosed Then Dr.Close()
                ' The doctor's non-cancelled (status 3 excluded) appointments are counted first so
                ' the arrays below can be sized before the second query reads them. Dates go in as
                ' invariant MM/dd/yyyy between # marks, the Access date literal form.
                D_Name = "SELECT  count(appointments.app_doctor) as Total FROM appointments where  app_status <> 3 And app_doctor= " & DocID & _
                "  And app_date_modified = #" & DtPicker.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
                cmd.CommandText = D_Name

                StaffOk = cmd.ExecuteScalar()
                If Not Dr.IsClosed Then Dr.Close()
                D_Name = "SELECT appointments.appId, appointments.app_doctor, appointments.app_time_from, appointments.app_time_to FROM appointments where app_status <> 3 And app_doctor= " & DocID & _
                "  And app_date_modified = #" & DtPicker.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"

                cmd.CommandText = D_Name
                Dr = cmd.ExecuteReader
                ' Apps holds from/to pairs back to back (2 entries per appointment), while ApStart
                ' and ApEnd hold the same times in parallel arrays.
                Dim Apps(StaffOk * 2 - 1) As String
                Dim ApStart(StaffOk - 1) As String
                Dim ApEnd(StaffOk - 1) As String
                sMinInt = 0
                Dim iqApp As Integer = 0
                While Dr.Read
                    Apps(sMinInt) = Format(Dr("app_time_from"), "HH:mm")
                    sMinInt = sMinInt + 1
                    Apps(sMinInt) = Format(Dr("app_time_to"), "HH:mm")
                    sMinInt = sMinInt + 1
                    ApStart(iqApp) = Format(Dr("app_time_from"), "HH:mm")
                    ApEnd(iqApp) = Format(Dr("app_time_to"), "HH:mm")
                    iqApp = iqApp + 1
                End While

                Dim bClosed As Boolean
                bClosed = False
                If Not Dr.IsClosed Then Dr.Close()
                State()

                ' A closing time earlier than the start time gives a negative count, which is
                ' turned positive here.
                If EmpMin < 0 Then EmpMin = EmpMin * -1
                ' Row 0 is the header; for 32 slots Rows becomes 34 and the loop below fills rows
                ' 1 to 33, one more than the slot count.
                .Rows = EmpMin + 2

                .Col = 0

                stime = EmpStartTime
                etime = EmpFinishTime
                Dim k As Short

                For k = 0 To EmpMin
                    .Row = k + 1
                    stime = stime
                    ' Each row covers [stime, stime + slot length); stime then moves to the end so
                    ' the next row starts where this one ends.
                    etime = stime.AddMinutes(EmpAppDuration)

                    t = Format(stime, "HH:mm")

                    bClosed = False
                    NewApp = 0
                    t = Format(stime, "HH:mm")
                    Dim S$ = Format(etime, "HH:mm")
                    stime = etime

                    EmpStartTime = CDate(t)
                    ' A slot counts as a break when its start falls inside [BreakStart, BreakEnd);
                    ' with a 13:00 to 14:00 break and 30-minute slots, the 13:00 and 13:30 rows
                    ' are marked.
                    If EmpStartTime.TimeOfDay >= BreakStart.TimeOfDay And EmpStartTime.TimeOfDay < BreakEnd.TimeOfDay Then
                        BreakRow.Add(k + 1)
                        .Col = 1
                        .CellBackColor = BreakColor
                        .Col = 0
                    End If
                    .Text = t
                Next

                ' MergBreak skips its weekend pass while DayOff is 8.
                DayOff = 8
                Holidays = 8

                Vacations = DocHolidays(DocID)
                .ColAlignment(0) = 3

                ' Break rows must be recorded before MergBreak runs, since MergBreak only reads
                ' BreakRow.
                LoadAppointments()
                MergBreak()

            End With
        End If

    End Sub
    Private Sub cmbDoctor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDoctor.SelectedIndexChanged


        ' Index 1 is the "-Add New-" entry: other forms are closed and the doctor editor opens,
        ' then the code below still runs for that index.
        If cmbDoctor.SelectedIndex = 1 Then
            Frm_Enum = FormName.Appointment
            closeallButNotThis(Me, Frm_Enum, True)
            frmDoctorStuff.Show()
        End If


        DocID = GetItemData(cmbDoctor, -1)
        If DocID = 0 Then
            GRbApp.Text = "Appointments"
            Exit Sub
        End If
        State()
        If Not Dr.IsClosed Then Dr.Close()
        ' The inner join with DEPARTMENTS means a doctor with no matching department returns no
        ' row and the group title keeps its previous text.
        Sql = "SELECT EMPLOYEES.empId, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname As Doctor " & _
        "FROM EMPLOYEES INNER JOIN DEPARTMENTS ON EMPLOYEES.emp_dept = DEPARTMENTS.deptId where EMPLOYEES.empId=" & DocID

        Dim sqlLoadTransDetAdd = Sql + " GROUP BY EMPLOYEES.empId, EMPLOYEES.emp_firstname, EMPLOYEES.emp_lastname, DEPARTMENTS.dept_name"

        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader
        While Dr.Read
            GRbApp.Text = "Dr." & Dr("Doctor")
        End While
        Dr.Close()

        LoadTime()
    End Sub
    ''' <summary>
    ''' Writes "Break" across every non-fixed column of each row in BreakRow and turns on
    ''' column-restricted merging, so consecutive break rows join into one shaded block. It then
    ''' looks for each ARDayOff day in the header row and, unless DayOff is 8, fills that column
    ''' with "Weekend".
    ''' </summary>
    Private Sub MergBreak()
        Dim sDay, sHeader As String
        Dim DayArr, ArrTemp As Object
        Dim iCount, CountR As Integer
        Dim X, XX As Integer
        Dim R As Short
        For CountR = 0 To BreakRow.Count - 1
            X = BreakRow(CountR)
            With grd_Apps
                For XX = 1 To .Cols - 1
                    .TextMatrix(X, XX) = "Break"
                    .MergeCol(XX) = True
                    .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeRestrictColumns
                    .FixedAlignment(1) = 1
                    .Col = XX
                    .Row = X
                    .CellBackColor = BreakColor
                Next
            End With

        Next

        With grd_Apps

            For CountR = 0 To ARDayOff.Count - 1
                .Row = 0
                For X = 1 To .Cols - 1
                    .Col = X
                    ' Header text is compared only up to the first "[", and the last column whose
                    ' header contains the day name wins; if none matches, R keeps its earlier
                    ' value, 0 at first.
                    DayArr = Split(.Text, "[")
                    sHeader = DayArr(0)
                    sDay = ARDayOff(CountR)
                    If sHeader.Contains(sDay) Then R = .Col
                Next

                If DayOff <> 8 Then
                    For X = 0 To .Rows - 1
                        ' In the header row only the colour changes, so the day name stays
                        ' readable.
                        If X = 0 Then
                            .Col = R
                            .CellBackColor = BreakColor
                        Else
                            .TextMatrix(X, R) = "Weekend"
                            .MergeCol(R) = True
                            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeRestrictColumns
                            .FixedAlignment(1) = 1
                            .Col = R
                            .Row = X
                            .CellBackColor = BreakColor
                            .CellAlignment = 3
                        End If
                    Next
                End If

            Next
        End With
    End Sub
    Private Sub cmd_today_Click()
        On Error GoTo Error_Handler
        ' Errors from the refresh are shown as a message; on success the handler label is reached
        ' with Err.Number 0 and nothing is shown.
        DtPicker.Value = Date.Today
        Lsub_Refresh()
Error_Handler:
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Information)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Reloads the doctor list and reselects the startup doctor, or the logged-in employee when
    ''' none is set, then reapplies the date picker format.
    ''' </summary>
    Sub Lsub_Refresh()
        Cursor = Cursors.WaitCursor
        LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' And empId In (" + All_Doctors + ")  order by emp_firstname", "-Select-", "-Add New-", 0)
        If StartDoc <> 0 Then
            SelectCombo(cmbDoctor, StartDoc, "")
        Else
            SelectCombo(cmbDoctor, EmpId, "")
        End If
        ApplyFormat(DtPicker)
        Cursor = Cursors.Default
    End Sub
    Private Sub Timer1_Timer()
        On Error GoTo Error_Handler
        Lsub_Refresh()
Error_Handler:
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Information)
        Exit Sub
    End Sub

    Private Sub grd_Apps_EnterCell(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd_Apps.EnterCell

    End Sub


    Private Sub grd_Apps_MouseDownEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_MouseDownEvent) Handles grd_Apps.MouseDownEvent
        ' A click turns merging off so merged Break and Weekend blocks split back into single
        ' cells.
        With grd_Apps
            .MergeCells = MSFlexGridLib.MergeCellsSettings.flexMergeNever
        End With
    End Sub

    Private Sub grd_Apps_MouseMoveEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_MouseMoveEvent) Handles grd_Apps.MouseMoveEvent
        On Error GoTo Error_Handler
        With grd_Apps
            ' Only non-fixed cells are handled; the header row and time column show no tooltip.
            If (.MouseRow > 0 And .MouseCol > 0) Then
                .Col = .MouseCol
                .Row = .MouseRow
                ' The hovered cell is stored in MoveRow and MoveCol and also becomes the grid's
                ' current cell.
                MoveRow = .Row
                MoveCol = .Col

                AppToolTipe.SetToolTip(grd_Apps, .Text)
            Else
            End If
        End With

Error_Handler:
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Information, Nothing)
        Exit Sub
    End Sub


End Class
