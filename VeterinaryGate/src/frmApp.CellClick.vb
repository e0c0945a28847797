' Drives the weekly appointment grid. BuildGrid lays out a Timing column plus seven day columns,
' starting at the doctor's configured first weekday. It stamps each day header with its date and
' fills the shared Dates array, so grid column c maps to Dates(c - 1). The mouse-up handler reads
' that layout back: it parses the clicked cell's CR-separated text, looks up the pet and any
' matching appointment, and prefills FrmAPP_Info with date, doctor, times, status and notes. Both
' routines share the form-level cmd and Dr reader, which is closed before cmd opens a new reader.
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports MySql.Data.MySqlClient
Imports System.Management

Partial Public Class frmApp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Right button resets cell merging and shows the grid's menu; any other button opens the
    ''' appointment form for the cell at MoveRow/MoveCol, prefilled from that cell and its time row.
    ''' </summary>
    Private Sub grd_Apps_MouseUpEvent(ByVal sender As Object, ByVal e As AxMSFlexGridLib.DMSFlexGridEvents_MouseUpEvent) Handles grd_Apps.MouseUpEvent
        Dim TempCol As Short
        Dim I As Object
        Dim TempTime1 As String
        Dim TempTime2 As String
        Dim TempDate1 As Date
        Dim TempDate2 As Date
        Dim TempSub
        Dim TempAdd
        Dim PatternDate As String
        Dim PatientId As Integer
        Dim PetId As Integer
        Dim Dayname As String
        Dim APPID As Integer
        Dim Status As Byte
        Dim Y As Object
        Dim X As Object
        ' Button value 2 is the right mouse button; the menu opens at the cursor position
        ' converted to grid coordinates.
        If e.button = 2 Then
            grd_Apps.MergeCells = 3
            AppMenu.Show(grd_Apps, grd_Apps.PointToClient(Cursor.Position))
        Else
            With grd_Apps
                ' Merging is set back to mode 3 before the cell text is read; Break and Weekend
                ' cells are filler and never open the form.
                .MergeCells = 3
                If .Text = "Break" Or .Text = "Weekend" Then Exit Sub
            End With

            If cmbDoctor.SelectedIndex = 0 Then
                MsgBox("Please Select Doctor", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Clinic)
                Exit Sub
            End If
            ' MoveRow and MoveCol hold the last hovered cell; row 0 is the day header and column 0
            ' is the Timing column, so neither can hold an appointment.
            If MoveRow = 0 Or MoveCol = 0 Then Exit Sub
            With grd_Apps
                .Col = MoveCol
                .Row = MoveRow
            End With
            ' The last grid row is excluded and opens nothing.
            If grd_Apps.Row = grd_Apps.Rows - 1 Then Exit Sub
            FrmAPP_Info.MdiParent = Main
            FrmAPP_Info.Show()
            PetId = 0
            With grd_Apps
                If Not .Text = "" Then
                    ' Cell text holds up to three lines separated by carriage returns: the pet
                    ' name, then a label and patient name split on a colon, then a label and
                    ' mobile number split on a colon.
                    Dim Val = .Text.Split(Chr(13))
                    Sql = "select Pet_ID,Pet_Owner_Id from PeT_DETAILS  where Pet_Name =?"
                    State()
                    If Not Dr.IsClosed Then
                        Dr.Close()
                    End If
                    cmd.CommandText = Sql
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@Pet_Name", Val(0).ToString.TrimEnd)
                    Dr = cmd.ExecuteReader
                    cmd.Parameters.Clear()
                    ' If several pets share the name, each row overwrites the previous one, so the
                    ' last row read wins for PetId and the owner.
                    Do While Dr.Read
                        PetId = Dr("Pet_ID")
                        FrmAPP_Info.PatientId = Dr("Pet_Owner_Id")
                        PatientId = Dr("Pet_Owner_Id")
                        SelectCombo(FrmAPP_Info.cmbPatient, PetId, "")
                    Loop
                    ' Index 1 after splitting on ':' is the text after the first colon; a line
                    ' without a colon would fail here.
                    Y = Val(1).ToString.Split(":")
                    FrmAPP_Info.Txtpatient.Text = Y(1).ToString.TrimEnd
                    FrmAPP_Info.Panel1.Visible = False
                    X = Val(2).ToString.Split(":")
                    FrmAPP_Info.TxtMobile.Text = X(1).ToString.TrimEnd
                    Dr.Close()
                    ' An occupied cell is treated as an existing booking, so edit, follow-up and
                    ' invoice are enabled and save is disabled.
                    FrmAPP_Info.cmdEdit.Enabled = True
                    FrmAPP_Info.CmdFollow.Enabled = True
                    FrmAPP_Info.CmdInvoice.Enabled = True
                    FormValidate(FrmAPP_Info)
                    FrmAPP_Info.cmdSave.Enabled = False
                End If
            End With
            Dim DTSelected = DtPicker.Value.ToShortDateString
            Dim DY As Date = DTSelected
            Dim StartDay As Integer = DY.Day
            Dim StartMonth As Integer = DY.Month
            Dim StartYear As Integer = DY.Year
            Dim StartDayOfMonth As Integer = 0
            Dim StartMonthOfMonth As Integer = 0
            Dim StartYearOfMonth As Integer = 0

            ' Builds a date seven days before the picker date. For day 15 of a month the result is
            ' day 8 of the same month; in the first six days of January the year and month step
            ' back to December of the prior year.
            If StartMonth = 1 And StartDay < 7 Then
                StartYearOfMonth = StartYear - 1
                StartMonthOfMonth = 12
                Select Case StartDay
                    Case 1
                        StartDayOfMonth = 26
                    Case 2
                        StartDayOfMonth = 27
                    Case 3
                        StartDayOfMonth = 28
                    Case 5
                        StartDayOfMonth = 29
                    Case 6
                        StartDayOfMonth = 31
                End Select
            Else
                StartYearOfMonth = StartYear
                StartMonthOfMonth = StartMonth
                StartDayOfMonth = StartDay - 7
            End If

            PatternDate = StartMonthOfMonth & "/" & StartDayOfMonth & "/" & StartYearOfMonth

            Dayname = Format(DtPicker.Value, "dddd")
            With grd_Apps
                .Row = 0
                ' Finds the header column whose text equals the picker's weekday name; this only
                ' matches a header that still holds the bare day name.
                For I = 1 To .Cols - 1
                    .Col = I
                    If .Text = Dayname Then TempCol = .Col
                Next
            End With
            With grd_Apps
                .Col = MoveCol
                .Row = MoveRow
                ' A cell painted with the HasInvoice colour already has an invoice, so the invoice
                ' button is turned off for it.
                If .CellBackColor = HasInvoice Then
                    FrmAPP_Info.CmdInvoice.Enabled = False
                End If
                ' Grid column MoveCol maps to Dates(MoveCol - 1) because column 0 is the Timing
                ' column.
                FrmAPP_Info.DtPicker.Value = Dates(MoveCol - 1)
                SelectCombo(FrmAPP_Info.cmbDoctor, DocID, "")
            End With
            With grd_Apps
                .Col = 0
                TempTime1 = .Text
                ' The slot end time is read from the next row's Timing cell; if moving past the
                ' last row throws, the sentinel "Last" marks that no next row exists.
                Try
                    .Row = .Row + 1
                    TempTime2 = .Text
                    .Row = .Row - 1
                Catch ex As Exception
                    TempTime2 = "Last"
                End Try

            End With

            FrmAPP_Info.CmbFrom.Text = TempTime1
            ' With no next row, the end time is extrapolated from the slot length. For example,
            ' this row 10:30 and the previous row 10:00 give 30 minutes, so the end becomes 11:00.
            If TempTime2 = "Last" Then
                grd_Apps.Row = grd_Apps.Row - 1
                TempDate1 = CDate(TempTime1)
                TempDate2 = CDate(grd_Apps.Text)
                TempSub = TempDate1 - TempDate2
                TempAdd = TempDate1 + TempSub
                TempTime2 = Format(TempAdd, "HH:mm")
                FrmAPP_Info.CmbTo.Text = TempTime2
                ' Restores the row so the grid cursor is back on the clicked cell.
                grd_Apps.Row = grd_Apps.Row + 1
            Else
                FrmAPP_Info.CmbTo.Text = TempTime2
            End If
            APPID = 0
            If Not PetId = 0 Then
                State()
                If Not Dr.IsClosed Then
                    Dr.Close()
                End If
                ' First tries an appointment starting exactly at this slot's time for this doctor,
                ' pet and column date; the date uses invariant MM/dd/yyyy inside # delimiters.
                cmd.CommandText = "Select * from appointments where  app_doctor=" & DocID & "and app_pet_Id=" & PetId & " and app_date_modified= #" & Dates(MoveCol - 1).ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and app_time_from=#" & TempTime1 & " #"
                Dr = cmd.ExecuteReader
                Do While Dr.Read
                    FrmAPP_Info.AppID = Dr("appId")
                    APPID = Dr("appId")

                    Notes = IIf(IsDBNull(Dr("Notes")), " ", Dr("Notes"))
                    TempTime1 = Format(Dr("app_time_from"), "HH:mm")
                    TempTime2 = Format(Dr("app_time_to"), "HH:mm")
                    Status = Dr("app_status")
                Loop
                ' With no exact match, the query takes appointments starting at or before this
                ' slot in ascending order. The loop leaves the latest of them, which covers a slot
                ' inside a longer appointment that began earlier.
                If APPID = 0 Then
                    State()
                    If Not Dr.IsClosed Then
                        Dr.Close()
                    End If
                    cmd.CommandText = "Select * from appointments where  app_doctor=" & DocID & "and app_pet_Id=" & PetId & " and app_date_modified= #" & Dates(MoveCol - 1).ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and app_time_from<=#" & TempTime1 & " # order by app_time_from"
                    Dr = cmd.ExecuteReader
                    Do While Dr.Read
                        FrmAPP_Info.AppID = Dr("appId")
                        TempTime1 = Format(Dr("app_time_from"), "HH:mm")

                        Notes = IIf(IsDBNull(Dr("Notes")), " ", Dr("Notes"))
                        TempTime2 = Format(Dr("app_time_to"), "HH:mm")
                        Status = Dr("app_status")
                    Loop
                End If

                ' Status stays 0 when no appointment row was read, so the first status entry is
                ' selected.
                FrmAPP_Info.CmbStatus.SelectedIndex = Status
                FrmAPP_Info.TxtNotes.Text = Notes
                Dr.Close()
                ' TXTFORM and TXTTO carry the loaded appointment's times alongside the combo
                ' texts, and ISEDIT marks the form as editing an existing appointment.
                FrmAPP_Info.TXTFORM = TempTime1
                FrmAPP_Info.CmbFrom.Text = TempTime1
                FrmAPP_Info.CmbTo.Text = TempTime2
                FrmAPP_Info.TXTTO = TempTime2
                FrmAPP_Info.ISEDIT = True
            Else
                FrmAPP_Info.ISEDIT = False
            End If
            PnlSearch.Visible = False
            PnlGraph.Visible = False
            PnlPrint.Visible = False
            PnlOptions.Visible = False

            ' A null registration number becomes 0. Either 0 or a stored value equal to 0 disables
            ' invoicing for this patient.
            Sql = "select patient_regno from PATIENT_DETAILS where patientId=" & PatientId
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.Read() Then
                Dim currentServer As String = IIf(IsDBNull(Dr("patient_regno")), 0, Dr("patient_regno"))
                If currentServer = 0 Then FrmAPP_Info.CmdInvoice.Enabled = False
            End If
            Dr.Close()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the grid header for the selected doctor and the week containing the picker date,
    ''' and fills Dates and the From/To pickers to match.
    ''' </summary>
    Private Sub BuildGrid()
        State()
        Dim DaySelected As Short
        Dim TempDayNo As Object
        Dim StartDay As Integer
        Dim CellBack As String
        Dim TempDate
        If Not Dr.IsClosed Then Dr.Close()
        cmd.CommandText = "Select * from EMPLOYEES where empId=" & GetItemData(cmbDoctor, -1)
        Dr = cmd.ExecuteReader
        Dr.Read()
        ' If the employee row is missing or the field cannot be read, the exception is swallowed
        ' and StartDay stays 0, so the week starts on Monday.
        Try
            StartDay = Dr("Emp_StartDay")
        Catch ex As Exception
        End Try
        With grd_Apps
            ' The grid is cut to one column before being set to eight: the Timing column plus
            ' seven days.
            .Rows = 2
            .Cols = 1
            .Rows = 2
            .Cols = 8
            For TempDayNo = 0 To .Cols - 1
                .Row = 0
                .Col = TempDayNo
                If TempDayNo = 0 Then
                    .Text = "Timing"

                Else
                    ' StartDay 0 through 6 maps Monday through Sunday. It advances after each day
                    ' column and wraps from 6 back to 0, so StartDay 5 gives Saturday, Sunday,
                    ' Monday and on.
                    Select Case StartDay
                        Case 0
                            .Text = "Monday"
                        Case 1
                            .Text = "Tuesday"
                        Case 2
                            .Text = "Wednesday"
                        Case 3
                            .Text = "Thursday"
                        Case 4
                            .Text = "Friday"
                        Case 5
                            .Text = "Saturday"
                        Case 6
                            .Text = "Sunday"
                    End Select
                    .CellForeColor = Color.Navy
                End If
                If Not TempDayNo = 0 Then


                    If StartDay = 6 Then
                        StartDay = 0
                    Else
                        StartDay = StartDay + 1
                    End If

                End If

                .WordWrap = True
                .CellAlignment = MSFlexGridLib.AlignmentSettings.flexAlignCenterCenter
            Next
            .AllowUserResizing = 3
        End With

        For TempDayNo = 1 To 7
            grd_Apps.ColWidth(TempDayNo) = 1680
        Next TempDayNo

        Dim SelectedDate As Date = DtPicker.Value
        ' DayOfWeek.ToString gives English day names, which line up with the header texts written
        ' above.
        Dim SelectedDayName As String = SelectedDate.DayOfWeek.ToString
        Dim SelectedIndex As Integer = SelectedDate.DayOfWeek
        CellBack = ""
        With grd_Apps
            .Row = 0
            For DaySelected = 1 To .Cols - 1
                .Col = DaySelected
                ' The matching column becomes ThisCol. Its date goes into Dates(ThisCol - 1), and
                ' the date is appended on a second header line, so row 0 is made taller.
                If .Text = SelectedDayName Then
                    ThisCol = .Col
                    CellBack = .Text

                    Dates(ThisCol - 1) = SelectedDate
                    .Text = .Text & Chr(13) & "[" & Format(DtPicker.Value, DateFormate) & "]"
                    .RowHeight(0) = 500
                End If
            Next DaySelected

        End With
        ' Fills the other six Dates entries by offset from the selected day: entry i gets the
        ' selected date plus (i - (ThisCol - 1)) days. For ThisCol 3, Dates(0) is two days earlier
        ' and Dates(6) four days later.
        Select Case ThisCol - 1
            Case 0
                Dates(0) = Dates(ThisCol - 1).AddDays(0)
                Dates(1) = Dates(ThisCol - 1).AddDays(1)
                Dates(2) = Dates(ThisCol - 1).AddDays(2)
                Dates(3) = Dates(ThisCol - 1).AddDays(3)
                Dates(4) = Dates(ThisCol - 1).AddDays(4)
                Dates(5) = Dates(ThisCol - 1).AddDays(5)
                Dates(6) = Dates(ThisCol - 1).AddDays(6)
            Case 1
                Dates(0) = Dates(ThisCol - 1).AddDays(-1)
                Dates(1) = Dates(ThisCol - 1).AddDays(0)
                Dates(2) = Dates(ThisCol - 1).AddDays(1)
                Dates(3) = Dates(ThisCol - 1).AddDays(2)
                Dates(4) = Dates(ThisCol - 1).AddDays(3)
                Dates(5) = Dates(ThisCol - 1).AddDays(4)
                Dates(6) = Dates(ThisCol - 1).AddDays(5)
            Case 2
                Dates(0) = Dates(ThisCol - 1).AddDays(-2)
                Dates(1) = Dates(ThisCol - 1).AddDays(-1)
                Dates(2) = Dates(ThisCol - 1).AddDays(0)
                Dates(3) = Dates(ThisCol - 1).AddDays(1)
                Dates(4) = Dates(ThisCol - 1).AddDays(2)
                Dates(5) = Dates(ThisCol - 1).AddDays(3)
                Dates(6) = Dates(ThisCol - 1).AddDays(4)

            Case 3
                Dates(0) = Dates(ThisCol - 1).AddDays(-3)
                Dates(1) = Dates(ThisCol - 1).AddDays(-2)
                Dates(2) = Dates(ThisCol - 1).AddDays(-1)
                Dates(3) = Dates(ThisCol - 1).AddDays(0)
                Dates(4) = Dates(ThisCol - 1).AddDays(1)
                Dates(5) = Dates(ThisCol - 1).AddDays(2)
                Dates(6) = Dates(ThisCol - 1).AddDays(3)
            Case 4
                Dates(0) = Dates(ThisCol - 1).AddDays(-4)
                Dates(1) = Dates(ThisCol - 1).AddDays(-3)
                Dates(2) = Dates(ThisCol - 1).AddDays(-2)
                Dates(3) = Dates(ThisCol - 1).AddDays(-1)
                Dates(4) = Dates(ThisCol - 1).AddDays(0)
                Dates(5) = Dates(ThisCol - 1).AddDays(1)
                Dates(6) = Dates(ThisCol - 1).AddDays(2)
            Case 5
                Dates(0) = Dates(ThisCol - 1).AddDays(-5)
                Dates(1) = Dates(ThisCol - 1).AddDays(-4)
                Dates(2) = Dates(ThisCol - 1).AddDays(-3)
                Dates(3) = Dates(ThisCol - 1).AddDays(-2)
                Dates(4) = Dates(ThisCol - 1).AddDays(-1)
                Dates(5) = Dates(ThisCol - 1).AddDays(0)
                Dates(6) = Dates(ThisCol - 1).AddDays(1)
            Case 6
                Dates(0) = Dates(ThisCol - 1).AddDays(-6)
                Dates(1) = Dates(ThisCol - 1).AddDays(-5)
                Dates(2) = Dates(ThisCol - 1).AddDays(-4)
                Dates(3) = Dates(ThisCol - 1).AddDays(-3)
                Dates(4) = Dates(ThisCol - 1).AddDays(-2)
                Dates(5) = Dates(ThisCol - 1).AddDays(-1)
                Dates(6) = Dates(ThisCol - 1).AddDays(0)
        End Select

        With grd_Apps
            .Row = 0
            ' After the header scan, .Col was left on the last column, 7, so this loop covers
            ' every day column. The selected column is skipped because its date was already
            ' appended.
            For StartDay = 1 To .Col
                If StartDay = ThisCol Then
                Else
                    .Col = StartDay
                    .Text = .Text & Chr(13) & "[" & Format(Dates(StartDay - 1), DateFormate) & "]"

                End If
            Next StartDay

        End With
        With grd_Apps
            .Row = 0
            .Col = ThisCol
            ' The selected day's header is highlighted in wheat, and CLN records that column.
            .CellBackColor = Color.Wheat
            CLN = ThisCol
        End With

        ' The From/To pickers span the displayed week, from the first day column to the last.
        DTFrom.Value = Dates(0)
        DtTo.Value = Dates(6)
        grd_Apps.ColWidth(0) = 800

        ThisCol = ThisCol
    End Sub

End Class
