' Checks whether the chosen doctor can see patients on the date in DtPicker and, if so, fills
' CmbFrom and CmbTo with that doctor's appointment slots. The doctor handler is raised by the
' doctor combos and the date picker. It reads GetItemData values into the shared PatId and DocID
' fields and rejects the date, by resetting cmbDoctor to item 0, if it is a listed day off or
' falls in a matching Holidays row. It then calls LoadTime, which uses DocID, the shared cmd and
' Dr, and splits the working hours into fixed-length slots outside the break. The patient handler
' refreshes PatId and clears ErrProvider.
Imports MySql.Data.MySqlClient

Partial Public Class FrmAPP_Info
    Inherits System.Windows.Forms.Form

    Dim Strsql As String
    Dim PatId As Double
    ''' <summary>
    ''' Set by the doctor handler and read by LoadTime, which overwrites it with the empid value it
    ''' reads back.
    ''' </summary>
    Dim DocID As Double

    ''' <summary>
    ''' Runs when the doctor, CmbDr or the date changes, so the day-off, holiday and slot checks are
    ''' redone whenever either the doctor or the date moves.
    ''' </summary>
    Private Sub cmbDoctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDoctor.SelectedIndexChanged, DtPicker.ValueChanged, CmbDr.SelectedIndexChanged
        ' Returns at once while LOADING is True, so no query runs while that flag is set.
        If LOADING = True Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim DoctorName As String = cmbDoctor.Text

            PatId = GetItemData(cmbPatient)
            DocID = GetItemData(cmbDoctor)
            ' A zero doctor id on any item other than 1 resets the time combos' text and stops;
            ' item 1 is handled separately below whatever its id.
            If DocID = 0 And cmbDoctor.SelectedIndex <> 1 Then
                CmbFrom.Text = "-Select-"
                CmbTo.Text = "-Select-"
                Me.Cursor = Cursors.Default
                Exit Sub
            End If
            ' Item 1 closes the other forms through closeallButNotThis and opens frmDoctorStuff
            ' instead of checking a doctor; LoadTime still runs afterwards.
            If cmbDoctor.SelectedIndex = 1 Then
                Frm_Enum = FormName.Appointment
                closeallButNotThis(Me, Frm_Enum, True)
                frmDoctorStuff.Show()
            Else
                State()
                If Dr.IsClosed = True Then Dr.Close()
                Strsql = "select * from employees where empid=" & DocID
                cmd.CommandText = Strsql
                Dr = cmd.ExecuteReader

                Dr.Read()
                Dim i, x As Object
                Dim day As String
                Try
                    ' emp_dayoff holds day codes separated by |; a null column makes Split throw,
                    ' and the outer Catch then skips the whole day-off check.
                    x = Split(Dr("emp_dayoff"), "|")
                    day = Date.Today.DayOfWeek
                    For i = 0 To x.Length - 1

                        Try
                            ' Codes run from Saturday (0 Saturday through 6 Friday), unlike .NET's
                            ' DayOfWeek where 0 is Sunday, so each code becomes an English day
                            ' name and is compared with DayOfWeek.ToString() of the picked date. A
                            ' blank or non-numeric code throws on the numeric compare and is
                            ' skipped by the inner Catch.
                            If x(i) = 0 Then
                                x(i) = "Saturday"
                            ElseIf x(i) = 1 Then
                                x(i) = "Sunday"
                            ElseIf x(i) = 2 Then
                                x(i) = "Monday"
                            ElseIf x(i) = 3 Then
                                x(i) = "Tuesday"
                            ElseIf x(i) = 4 Then
                                x(i) = "Wednesday"
                            ElseIf x(i) = 5 Then
                                x(i) = "Thursday"
                            ElseIf x(i) = 6 Then
                                x(i) = "Friday"
                            End If
                            If x(i) = DtPicker.Value.DayOfWeek.ToString() Then
                                MsgBox("That Day Is Day Off For That Doctor", MsgBoxStyle.Information, Clinic)
                                ' Setting SelectedIndex to 0 raises this handler again for item 0;
                                ' the Exit Sub leaves the holiday check and LoadTime unrun for the
                                ' rejected doctor.
                                cmbDoctor.SelectedIndex = 0
                                Me.Cursor = Cursors.Default
                                Exit Sub
                            End If
                        Catch ex As Exception
                        End Try
                    Next
                Catch ex As Exception
                End Try
                Dr.Close()
                State()

                If Dr.IsClosed = True Then Dr.Close()
                Strsql = "select * from Holidays "
                cmd.CommandText = Strsql
                Dr = cmd.ExecuteReader

                Dim y As Object
                Dim Options As Byte
                Dim DateFrom As Date
                Dim DateTo As Date
                ' Each Holidays row lists its doctor ids in ApplyTo, comma separated; blank
                ' entries and other ids are passed over, and a non-numeric entry throws and
                ' abandons the rest of that row.
                While Dr.Read
                    Options = Dr("options")
                    DateFrom = Dr("DateFrom")
                    DateTo = Dr("DateTo")
                    Try
                        y = Split(Dr("ApplyTo"), ",")
                        r = DtPicker.Value.DayOfWeek
                        For i = 0 To y.Length - 1
                            If y(i) = "" Then
                            ElseIf y(i) <> DocID Then
                            Else
                                ' Options sets how DateFrom to DateTo is matched: 1 is an exact
                                ' date range; 2 compares day of month only, so days 10 to 12 block
                                ' the 11th of every month, and a range such as 28 to 3 matches no
                                ' day; 3 is like 2, but in DateFrom's own year it applies only
                                ' from DateFrom onward.
                                Select Case Options
                                    Case 1
                                        If DtPicker.Value >= DateFrom And DtPicker.Value <= DateTo Then
                                            MsgBox("This Doctor Is In Holiday", MsgBoxStyle.Information, Clinic)
                                            cmbDoctor.SelectedIndex = 0
                                        End If
                                        Exit Select
                                    Case 2
                                        If DtPicker.Value.Day >= DateFrom.Day And DtPicker.Value.Day <= DateTo.Day Then
                                            MsgBox("This Doctor Is In Holiday", MsgBoxStyle.Information, Clinic)
                                            cmbDoctor.SelectedIndex = 0
                                        End If
                                        Exit Select
                                    Case 3
                                        If DtPicker.Value.Day >= DateFrom.Day And DtPicker.Value.Day <= DateTo.Day Then
                                            If DtPicker.Value.Year = DateFrom.Year And DtPicker.Value >= DateFrom Then
                                                MsgBox("This Doctor Is In Holiday", MsgBoxStyle.Information, Clinic)
                                                cmbDoctor.SelectedIndex = 0
                                            ElseIf DtPicker.Value.Year <> DateFrom.Year Then
                                                MsgBox("This Doctor Is In Holiday", MsgBoxStyle.Information, Clinic)
                                                cmbDoctor.SelectedIndex = 0
                                            Else
                                            End If
                                        Else
                                        End If
                                        Exit Select
                                End Select
                            End If
                        Next

                    Catch ex As Exception

                    End Try
                End While
                Dr.Close()
                ErrProvider.Clear()
            End If
            ' Also reached after a holiday match, since that branch does not exit; the time combos
            ' are then reset to their first item.
            State()
            Call LoadTime()
            CmbFrom.SelectedIndex = 0
            CmbTo.SelectedIndex = 0

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Clinic)
        End Try
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Builds the slot list for DocID on the date in DtPicker: reads working hours, break and slot
    ''' length from EMPLOYEES, collects that day's appointments whose status is not 3, then steps
    ''' from the start time toward the close time.
    ''' </summary>
    Private Sub LoadTime()
        State()
        Dim Interval As Double
        Dim BreakFrom As DateTime
        Dim BreakTo As DateTime
        Dim AppNumber As Integer
        Dim AppCounter As Integer
        Dim span As TimeSpan
        Dim x As Short
        Dim TimeTo As DateTime
        Dim TimeFrom As DateTime
        Dim StartTime As DateTime
        Dim CloseTime As DateTime
        Dim AmOrPm As Boolean
        Dim Done As Boolean
        Dim MinutesInterval As Integer
        Dim Exist As Boolean
        Dim totalminutes As Double
        Dim slots() As String
        Dim strTime As String
        Dim StrTimeTo As String
        Dim DateTimeFrom As DateTime
        Dim ATimeFrom() As String
        Dim ATimeTo() As String
        Dim Arrays As Integer
        ' An open reader must be closed before cmd runs another command on the connection.
        If Dr.IsClosed = False Then Dr.Close()
        '**************  Creating Temp Table  ********************
        cmd.CommandText = "Drop Table TIMINGS"
        ' TIMINGS is dropped and recreated on each call; if the drop throws, the error surfaces
        ' through the doctor handler's Catch as a message box.
        cmd.ExecuteNonQuery()
        cmd.CommandText = "Create Table TIMINGS (Id Counter,Time_From Time, Time_To Time)"
        cmd.ExecuteNonQuery()

        Strsql = "SELECT EMPLOYEES.empId, EMPLOYEES.emp_firstname, EMPLOYEES.emp_lastname, " & _
       "EMPLOYEES.emp_starttime, EMPLOYEES.emp_closetime, EMPLOYEES.emp_appointment, EMPLOYEES.emp_Break_from, EMPLOYEES.emp_Break_to " & _
       "FROM EMPLOYEES where EMPLOYEES.empId = " & DocID
        cmd.CommandText = Strsql
        Dr = cmd.ExecuteReader()
        Dr.Read()

        ' With no employee row the sub returns before the combos are cleared, so they keep their
        ' earlier items.
        If Dr.HasRows = False Then Exit Sub
        ' Times pass through HH:mm text before becoming DateTime, so all of them share the same
        ' date part and later comparisons look only at time of day.
        StartTime = Format(Dr("emp_starttime"), "HH:mm")
        CloseTime = Format(Dr("emp_closetime"), "HH:mm")
        MinutesInterval = Dr.Item("emp_appointment")
        DocID = Dr("empid")
        BreakFrom = Format(Dr.Item("emp_Break_from"), "HH:mm")
        BreakTo = Format(Dr.Item("emp_Break_to"), "HH:mm")
        ' emp_appointment is a code, not minutes: 0 gives 10, 1 gives 15, 2 gives 20, 3 gives 30
        ' and 4 gives 60; any other value is used as minutes unchanged.
        Select Case MinutesInterval
            Case 0
                MinutesInterval = 10
            Case 1
                MinutesInterval = 15
            Case 2
                MinutesInterval = 20
            Case 3
                MinutesInterval = 30
            Case 4
                MinutesInterval = 60
        End Select
        '********************** Finding The Interval Between The start time and the end time ***************

        span = CloseTime.TimeOfDay - StartTime.TimeOfDay
        totalminutes = span.TotalMinutes
        ' Slot count; for example, 09:00 to 13:00 is 240 minutes, and code 1 (15 minutes) gives 16
        ' slots.
        Interval = totalminutes / MinutesInterval
        CmbFrom.Items.Clear()
        CmbTo.Items.Clear()
        CmbFrom.Items.Add("-Select-")
        CmbTo.Items.Add("-Select-")
        AmOrPm = StartTime.ToShortTimeString.Contains("AM")
        Done = False
        If Dr.IsClosed = False Then Dr.Close()

        Strsql = "SELECT  count(appointments.app_doctor) as Total FROM appointments where  app_status <> 3 And app_doctor= " & DocID & "  And app_date_modified = #" & DtPicker.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
        cmd.CommandText = Strsql
        ' The count sizes the arrays filled below; with no appointments AppNumber is 0, and ReDim
        ' with upper bound -1 gives empty arrays.
        AppNumber = cmd.ExecuteScalar()

        If Dr.IsClosed = False Then Dr.Close()

        Strsql = "SELECT appointments.appId, appointments.app_doctor, appointments.app_time_from, appointments.app_time_to " & _
                 "FROM appointments " & _
        "where app_status <> 3 And app_doctor= " & DocID & "  And app_date_modified = #" & DtPicker.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"

        cmd.CommandText = Strsql
        Dr = cmd.ExecuteReader()


        ' slots holds start and end times alternately, two entries per appointment, while
        ' ATimeFrom and ATimeTo hold the same times in parallel; the reader must return no more
        ' rows than the count did.
        ReDim slots(AppNumber * 2 - 1)
        ReDim ATimeFrom(AppNumber - 1)
        ReDim ATimeTo(AppNumber - 1)

        AppCounter = 0
        Arrays = 0


        While Dr.Read
            slots(AppCounter) = Format(Dr.Item("app_time_from"), "HH:mm")
            AppCounter += 1
            slots(AppCounter) = Format(Dr.Item("app_time_to"), "HH:mm")
            AppCounter += 1
            ATimeFrom(Arrays) = Format(Dr.Item("app_time_from"), "HH:mm")
            ATimeTo(Arrays) = Format(Dr.Item("app_time_to"), "HH:mm")
            Arrays += 1
        End While
        Exist = False
        If Dr.IsClosed = False Then Dr.Close()
        State()
        ' A close time earlier than the start time gives a negative span, so its absolute value is
        ' used as the slot count.
        If Interval < 0 Then Interval = Interval * -1
        TimeFrom = StartTime
        TimeTo = CloseTime
        ' The Double bound is converted to the Short counter, so a fractional count is rounded:
        ' 7.5 slots gives bound 6.5, which rounds to 6, yielding 7 slots.
        For x = 0 To Interval - 1

            TimeFrom = TimeFrom
            ' Each slot ends MinutesInterval after it starts, and the next slot starts where this
            ' one ended.
            TimeTo = TimeFrom.AddMinutes((MinutesInterval))
            strTime = Format(TimeFrom, "HH:mm")
            StrTimeTo = Format(TimeTo, "HH:mm")
            TimeFrom = TimeTo

            DateTimeFrom = CDate(strTime)

            ' Slots whose start lies within the break, both ends included, are left out; with a
            ' 12:00 to 13:00 break and 15-minute slots, the starts 12:00 through 13:00 are dropped
            ' while 11:45 to 12:00 stays.
            If (DateTimeFrom >= BreakFrom And DateTimeFrom <= BreakTo) Then
            Else
                CmbFrom.Items.Add(strTime)
                CmbTo.Items.Add(StrTimeTo)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Handles both a selection change and leaving the combo; ErrProvider is cleared unless item 1
    ''' is selected.
    ''' </summary>
    Private Sub cmbPatient_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPatient.LostFocus, cmbPatient.SelectedIndexChanged
        PatId = GetItemData(cmbPatient)
        If cmbPatient.SelectedIndex <> 1 Then
            ErrProvider.Clear()
        End If

        PatId = GetItemData(cmbPatient)
        If PatId <> 0 Then
            Exit Sub
        End If
    End Sub

End Class
