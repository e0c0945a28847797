' Fills a weekly appointment grid for one doctor and builds appointment-count views for the doctor
' reports. DocHolidays reads the doctor's weekly days off and the holiday table relative to the
' date in DtPicker. It leaves its results in ARDayOff, ARHolidays, DayOff and Holidays.
' LoadAppointments queries the week's appointments, places each one in a weekday column by header
' text and in time-slot rows by the times in column 0, then writes and colours those cells. Both
' methods share cmd, Dr and DocID and call State() before running commands, while the report
' buttons recreate the App_OneDoc view before opening frmReport.
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic
Imports System.Object
Imports System.Math
Partial Public Class frmApp
    Inherits System.Windows.Forms.Form

#Region "Private"
#End Region

    ''' <summary>
    ''' Results go to the form's lists and fields rather than to the return value. Both lists are
    ''' cleared first, so repeated calls for another date or doctor do not accumulate entries.
    ''' </summary>
    Private Function DocHolidays(ByVal DoctorId) As Integer
        Dim DayString As String
        Dim VAR, VAR1 As Object
        Dim I As Object
        Dim StartDate, EndDate As Date
        Dim Options As Byte
        Me.ARDayOff.Clear()
        Me.ARHolidays.Clear()
        'Get Doctor DayOff's 
        State()
        If Dr.IsClosed = True Then Dr.Close()

        VAR = "select * from employees where empid=" & DocID

        cmd.CommandText = VAR
        Dr = cmd.ExecuteReader()
        ' Only the first employee row is read. If no row matches, the field access below throws
        ' and the outer Catch skips the whole days-off step.
        Dr.Read()
        Try
            Dim Days As Object
            ' emp_dayoff holds numeric day codes separated by "|". For "0|2" the loop adds
            ' "Saturday" and "Monday" to ARDayOff. A code outside 0 to 6 is added unchanged, and
            ' an entry that cannot be compared with a number throws and is skipped by the inner
            ' Catch.
            Days = Split(Dr("emp_dayoff"), "|")
            DayString = Date.Today.DayOfWeek
            For I = 0 To Days.Length - 1
                Try

                    ' This numbering starts the week on Saturday (0) and ends on Friday (6),
                    ' unlike .NET DayOfWeek, where Sunday is 0.
                    Select Case Days(I)
                        Case 0
                            Days(I) = "Saturday"
                        Case 1
                            Days(I) = "Sunday"
                        Case 2
                            Days(I) = "Monday"
                        Case 3
                            Days(I) = "Tuesday"
                        Case 4
                            Days(I) = "Wednesday"
                        Case 5
                            Days(I) = "Thursday"
                        Case 6
                            Days(I) = "Friday"
                    End Select

                    DayOff = DtPicker.Value.DayOfWeek
                    Me.ARDayOff.Add(Days(I))
                Catch ex As Exception

                End Try

            Next
        Catch ex As Exception
        End Try
        Dr.Close()
        'Get Doctor Holidays 
        If Dr.IsClosed = True Then Dr.Close()
        State()
        ' Every holiday row is read, and the rows are then filtered in code by their ApplyTo list
        ' rather than in the SQL.
        VAR = "select * from Holidays "
        cmd.CommandText = VAR
        Dr = cmd.ExecuteReader()
        Do While Dr.Read
            Options = Dr("options")
            StartDate = Dr("DateFrom")
            EndDate = Dr("DateTo")
            Try
                Dim ApplyTo As Object
                ' ApplyTo is a comma-separated list of doctor ids. Empty entries, such as the one
                ' left by a trailing comma in "3,7,", are skipped, and only entries equal to DocID
                ' reach the option handling. A row that lists the doctor twice is processed twice.
                ApplyTo = Split(Dr("ApplyTo"), ",")
                r = DtPicker.Value.DayOfWeek
                For I = 0 To ApplyTo.Length - 1
                    If ApplyTo(I) = "" Then Continue For
                    If ApplyTo(I) <> DocID Then Continue For
                    ' Options decides how DateFrom and DateTo are matched against the picked date.
                    ' Value 1 compares full dates, 2 compares only the day of the month, and 3
                    ' adds a year check to the day-of-month test; any other value leaves the row
                    ' without effect.
                    Select Case Options
                        Case 1
                            ' When the picked date lies inside the range, Holidays receives its
                            ' weekday and the range is not stored. Otherwise both bounds are
                            ' appended to ARHolidays as a pair.
                            If DtPicker.Value >= StartDate And DtPicker.Value <= EndDate Then

                                Holidays = DtPicker.Value.DayOfWeek
                            Else
                                Me.ARHolidays.Add(StartDate)
                                Me.ARHolidays.Add(EndDate)
                            End If
                        Case 2
                            ' Only day numbers are compared, so a From day of 10 and a To day of
                            ' 15 match a picked day of 12 in any month and year. A range crossing
                            ' a month end, such as day 28 to day 3, never satisfies both tests.
                            ' Both branches store the bounds.
                            If DtPicker.Value.Day >= StartDate.Day And DtPicker.Value.Day <= EndDate.Day Then
                                Holidays = DtPicker.Value.DayOfWeek
                                Me.ARHolidays.Add(StartDate)
                                Me.ARHolidays.Add(EndDate)
                            Else
                                Me.ARHolidays.Add(StartDate)
                                Me.ARHolidays.Add(EndDate)
                            End If
                        Case 3
                            ' Once the day test passes, the picked date counts as a holiday in any
                            ' year other than StartDate's. In StartDate's own year it counts only
                            ' on or after StartDate. The bounds are stored in each of these
                            ' branches, but nothing is stored when the day test fails.
                            If DtPicker.Value.Day >= StartDate.Day And DtPicker.Value.Day <= EndDate.Day Then
                                If DtPicker.Value.Year = StartDate.Year And DtPicker.Value >= StartDate Then
                                    Holidays = DtPicker.Value.DayOfWeek
                                    Me.ARHolidays.Add(StartDate)
                                    Me.ARHolidays.Add(EndDate)
                                ElseIf DtPicker.Value.Year <> StartDate.Year Then
                                    Holidays = DtPicker.Value.DayOfWeek
                                    Me.ARHolidays.Add(StartDate)
                                    Me.ARHolidays.Add(EndDate)
                                Else
                                    Me.ARHolidays.Add(StartDate)
                                    Me.ARHolidays.Add(EndDate)
                                End If
                            End If

                    End Select
                Next
            Catch ex As Exception

            End Try
        Loop

        Dr.Close()


    End Function
    ''' <summary>
    ''' Expects the grid to already hold time labels in column 0 and weekday headers in row 0, with
    ''' Dates(0) and Dates(6) spanning the week being shown.
    ''' </summary>
    Private Sub LoadAppointments()
        Dim I As Integer = Me.grd_Apps.Rows
        Dim Day, Month, Year As Integer
        Dim PD, PM, PY As Integer
        Dim D1M As String

        With Me.grd_Apps

            ' Resets column CLN of every data row to Wheat before the new appointment colours are
            ' applied; header row 0 is left alone.
            For I = 1 To Me.grd_Apps.Rows - 1
                Me.grd_Apps.Row = I
                Me.grd_Apps.Col = CLN
                Me.grd_Apps.CellBackColor = Color.Wheat
            Next
        End With
        Dim OrderBy As String
        OrderBy = " order by   appointments.app_time_from"

        ' Removes any SQLAPP table left in dbs by an earlier load.
        If dbs.Tables.Contains("SQLAPP") = True Then dbs.Tables.Remove("SQLAPP")
        Dim Datt As Date
        Datt = CDate(DtPicker.Value.ToShortDateString)
        Day = Datt.Day
        Month = Datt.Month
        Year = Datt.Year
        PD = 0
        PM = 0
        PY = 0

        ' PD, PM and PY hold the date seven days before the picked one, and in January's first
        ' days the month rolls back to December of the previous year. For day 10 of month 3, the
        ' Else branch gives PD = 3 and PM = 3 with the year unchanged.
        If Month = 1 And Day < 7 Then
            PY = Year - 1
            PM = 12
            Select Case Day
                Case 1
                    PD = 26
                Case 2
                    PD = 27
                Case 3
                    PD = 28
                Case 5
                    PD = 29
                Case 6
                    PD = 31

            End Select
        Else
            PY = Year
            PM = Month
            PD = Day - 7

        End If

        D1M = CStr(PM) & "/" & CStr(PD) & "/" & PY

        Dim Test As Object
        ' Owner is the owner's full name when Pet_Owner_Sp is 0, and only the first name
        ' otherwise. The inner joins drop any appointment that lacks a matching status, doctor,
        ' pet or owner row. Dates are formatted MM/dd/yyyy with the invariant culture because Jet
        ' #...# literals are read month first, whatever the machine's locale.
        Test = "SELECT appointments.app_time, IIf(PATIENT_DETAILS.Pet_Owner_Sp=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner," _
            & " appointments.appId, appointments.app_time_from," _
            & " appointments.app_time_to, appointments.app_status, appointments.app_doctor," _
            & " appointments.app_date_modified, App_Status.Status, EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS Doctor," _
            & " PATIENT_DETAILS.patientId, PATIENT_DETAILS.patient_status, PATIENT_DETAILS.patient_mobile, appointments.Notes," _
            & " Pet_Details.Pet_Name, Pet_Details.Pet_Number, Pet_Details.Pet_ID, Pet_Details.Pet_Owner_Id,App_Status.color" _
            & " FROM (((appointments INNER JOIN App_Status ON appointments.app_status = App_Status.StatusId)" _
            & " INNER JOIN EMPLOYEES ON appointments.app_doctor = EMPLOYEES.empId)" _
            & " INNER JOIN Pet_Details ON appointments.app_Pet_Id = Pet_Details.Pet_ID)" _
            & " INNER JOIN PATIENT_DETAILS ON Pet_Details.Pet_Owner_Id = PATIENT_DETAILS.patientId" _
            & " where app_date_modified between #" & Dates(0).ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and #" & Dates(6).ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) _
            & "# and appointments.app_doctor in (" & All_Doctors & ") and appointments.app_doctor =" & DocID
        Test = Test & OrderBy
        State()
        If Dr.IsClosed = False Then Dr.Close()
        cmd.CommandText = Test
        Dr = cmd.ExecuteReader

        Dim AppID As Integer = 0
        ' A second command on the same connection runs the invoice lookup for each appointment
        ' while Dr is still being read.
        Dim cmd1 As New JetOleDb.OleDbCommand()
        Dim Invoiced As Boolean = False

        cmd1.Connection = cn
        cmd1.CommandType = CommandType.Text
        Do Until Dr.Read = False
            Dim fromTime, ToTime As Date
            ' Formatting with "t" and converting back drops the date part, leaving only the time
            ' of day to compare with the slot labels in column 0.
            fromTime = Format(Dr("app_time_from"), "t")
            ToTime = Format(Dr("app_time_to"), "t")
            Dim WeekDay As String
            ' "dddd" gives the full weekday name in the current culture, and that name must appear
            ' in a header for the appointment to find its column.
            WeekDay = Format(Dr("app_date_modified"), "dddd")
            AppID = CInt(Dr("appId"))
            Dim arr As Object
            Dim j, n As Short
            ' A header may carry extra text after "[", so only the part before it is searched for
            ' the weekday name. The last matching column wins.
            With grd_Apps
                .Row = 0
                For j = 1 To .Cols - 1
                    .Col = j
                    arr = Microsoft.VisualBasic.Split(.Text, "[")
                    If CStr(arr(0)).Contains(WeekDay) Then n = .Col

                Next
            End With

            ' An appointment counts as invoiced when any Invoices row has Inv_Paid_App equal to
            ' its id, and the invoice colour then replaces the status colour.
            cmd1.CommandText = "Select * from Invoices where Inv_Paid_App=" & AppID
            Dim Dr1 As JetOleDb.OleDbDataReader = cmd1.ExecuteReader
            If Dr1.HasRows = True Then
                Dr1.Close()
                Invoiced = True
            Else
                Invoiced = False
                Dr1.Close()
            End If

            grd_Apps.Col = 0
            Try
                ' Each slot row whose time falls from fromTime up to, but not including, ToTime is
                ' filled. For an appointment from 10:00 to 10:30 with 15-minute rows, the 10:00
                ' and 10:15 rows are filled and the 10:30 row is not. A failure such as column 0
                ' text that is not a date abandons only the remaining rows for this appointment.
                For I = 1 To grd_Apps.Rows - 1
                    grd_Apps.Row = I
                    grd_Apps.Col = 0
                    Dim FDat As Date = CDate(grd_Apps.Text)

                    If FDat >= fromTime And FDat < ToTime Then
                        grd_Apps.Col = n
                        ' Chr(13) separates the pet name, owner, mobile and notes within one cell,
                        ' and WordWrap shows them on separate lines. Null notes become a single
                        ' space.
                        grd_Apps.Text = Dr("Pet_Name") & Chr(13) & "Owner:" & Dr("Owner") & Chr(13) & "Mob:" & Dr("patient_mobile") & Chr(13) & _
                                        IIf(IsDBNull(Dr("Notes")), " ", Dr("Notes"))
                        Dim Status As String = Dr("Status")
                        Dim Colo As Integer = Dr("Color")
                        grd_Apps.WordWrap = True
                        If Invoiced = True Then
                            grd_Apps.CellBackColor = HasInvoice
                        Else
                            ' App_Status.color stores an ARGB integer, which Color.FromArgb
                            ' converts directly.
                            grd_Apps.CellBackColor = Color.FromArgb(Colo)
                        End If


                        If grd_Apps.Text <> "Break" Then

                        End If
                        ' Col returns to 0 so the next row's time label is read from the first
                        ' column.
                        grd_Apps.Col = 0
                    End If
                Next
            Catch ex As Exception

            End Try

        Loop

    End Sub
    ''' <summary>
    ''' Handles both the picker's ValueChanged event and the refresh button, so any date change
    ''' reloads through LoadTime.
    ''' </summary>
    Private Sub CmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DtPicker.ValueChanged, CmdRefresh.Click
        LoadTime()
    End Sub
    ''' <summary>
    ''' Setting DtPicker to today raises ValueChanged when the date actually changes, which reloads
    ''' the grid through the handler above.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        DtPicker.Value = Date.Today
        ApplyFormat(DtPicker)
    End Sub

    ''' <summary>
    ''' Single-doctor mode shows the doctor combo and btn1 and hides btn2, and unchecking RDALL
    ''' keeps the two modes exclusive. Both modes keep the date-range controls visible.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RDONEDOC.CheckedChanged
        If RDONEDOC.Checked = True Then
            btn2.Visible = False
            RDALL.Checked = False
            btn1.Visible = True
            Label30.Visible = True
            cmbdoc.Visible = True
            DTFrom.Visible = True
            DtTo.Visible = True
            Label31.Visible = True
            Label32.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' All-doctors mode mirrors the handler above: btn2 is shown while the doctor selector and btn1
    ''' are hidden.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RDALL.CheckedChanged
        If RDALL.Checked = True Then
            RDONEDOC.Checked = False
            btn2.Visible = True
            btn1.Visible = False
            Label30.Visible = False
            cmbdoc.Visible = False
            DTFrom.Visible = True
            DtTo.Visible = True
            Label31.Visible = True
            Label32.Visible = True


        End If
    End Sub

    ''' <summary>
    ''' The view is dropped and recreated so the report reads counts for the current DTFrom to DtTo
    ''' range. If the drop fails, for example because the view does not exist yet, the Catch branch
    ''' creates it and opens the report.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn2.Click
        Me.Cursor = Cursors.WaitCursor
        ReportState()
        Gs_SelectionFormula = ""
        State()
        Try


            Sql = "drop view App_OneDoc "
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            ' App_OneDoc counts appointments per doctor id, status and date within the inclusive
            ' range. D_name holds the doctor's id, not a name.
            Sql = "create view App_OneDoc as SELECT emp.empid as D_name,s.Status,app.app_date_modified, Count(app.app_patientId) AS CountOfapp_patientId From (App_Status as s inner join appointments as app on s.StatusId=app.app_status)inner join EMPLOYEES as emp on app.app_doctor=emp.empId WHERE(app.app_date_modified) >= #" & DTFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) _
                    & " # and (app.app_date_modified) <= #" & DtTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # group by emp.empid,s.Status,app.app_date_modified"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            CrptDateFrom = DTFrom.Value
            CrptDateTo = DtTo.Value
            Gd_Report = ReportsType.GRDoctorApp
            frmReport.Show()
        Catch ex As Exception
            ' Reached when the drop or any later step fails. An exception raised here is not
            ' caught by this handler.
            Sql = "create view App_OneDoc as SELECT emp.empid as D_name,s.Status,app.app_date_modified, Count(app.app_patientId) AS CountOfapp_patientId From (App_Status as s inner join appointments as app on s.StatusId=app.app_status)inner join EMPLOYEES as emp on app.app_doctor=emp.empId WHERE(app.app_date_modified) >= #" & DTFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) _
                    & " # and (app.app_date_modified) <= #" & DtTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # group by emp.empid,s.Status,app.app_date_modified"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            CrptDateFrom = DTFrom.Value
            CrptDateTo = DtTo.Value
            Gd_Report = ReportsType.GRDoctorApp
            frmReport.rptViewer.ShowGotoPageButton = False
            frmReport.Show()
        End Try
        Me.Cursor = Cursors.Default
    End Sub

        ''' <summary>
        ''' Index 0 of cmbdoc is treated as the blank entry and flagged through the error provider.
        ''' With no selection at all (index -1), neither branch runs.
        ''' </summary>
        Private Sub btn1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn1.Click
            ReportState()
            Gs_SelectionFormula = ""
            If cmbdoc.SelectedIndex = 0 Then
                Me.ErrProvider.SetError(cmbdoc, "Cannot leave this Field blank")
            ElseIf cmbdoc.SelectedIndex > 0 Then
                Me.ErrProvider.Clear()
                State()
                Me.Cursor = Cursors.WaitCursor
                Try


                    Sql = "drop view App_OneDoc "
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    ' Builds the same view as the all-doctors report, restricted to the id that
                    ' GetItemData returns for the selected doctor.
                    Sql = "create view App_OneDoc as SELECT emp.empid as D_name,s.Status,app.app_date_modified, Count(app.app_patientId) AS CountOfapp_patientId From (App_Status as s inner join appointments as app on s.StatusId=app.app_status)inner join EMPLOYEES as emp on app.app_doctor=emp.empId WHERE(app.app_date_modified) >= #" & DTFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) _
                            & " # and (app.app_date_modified) <= #" & DtTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and emp.empid = " & GetItemData(cmbdoc, -1) & " group by emp.empid,s.Status,app.app_date_modified"
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    Gs_SelectionFormula = ""
                    ' The report's selection formula filters on that same employee id, while
                    ' CrptDateFrom and CrptDateTo pass the date range to the report.
                    Gs_SelectionFormula = "{EMPLOYEES.empId} = " & GetItemData(cmbdoc, -1)
                    CrptDateFrom = DTFrom.Value
                    CrptDateTo = DtTo.Value
                    Gd_Report = ReportsType.GROneDocApp
                    frmReport.rptViewer.ShowGotoPageButton = False
                    frmReport.Show()
                Catch ex As Exception
                    Sql = "create view App_OneDoc as SELECT emp.empid as D_name,s.Status,app.app_date_modified, Count(app.app_patientId) AS CountOfapp_patientId From (App_Status as s inner join appointments as app on s.StatusId=app.app_status)inner join EMPLOYEES as emp on app.app_doctor=emp.empId WHERE(app.app_date_modified) >= #" & DTFrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) _
                    & " # and (app.app_date_modified) <= #" & DtTo.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & " # and emp.empid = " & GetItemData(cmbdoc, -1) & " group by emp.empid,s.Status,app.app_date_modified"
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                    Gs_SelectionFormula = ""
                    Gs_SelectionFormula = "{EMPLOYEES.empId} = " & GetItemData(cmbdoc, -1)
                    CrptDateFrom = DTFrom.Value
                    CrptDateTo = DtTo.Value
                    Gd_Report = ReportsType.GROneDocApp
                    frmReport.rptViewer.ShowGotoPageButton = False
                    frmReport.Show()
                End Try
                Me.Cursor = Cursors.Default
            End If
    End Sub

End Class
