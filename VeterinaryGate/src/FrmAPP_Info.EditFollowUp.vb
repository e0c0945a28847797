' Handles the appointment form's Edit, Follow-up, Invoice and status-colour buttons. Edit and
' Follow-up follow one path: validate the combo boxes and the mobile field, resolve the doctor id
' from the displayed full name, and scan the appointments on the chosen date first for the same
' animal and then for the same doctor. A clash stops the save; otherwise the code UPDATEs row
' AppID or INSERTs a new row, then clears and closes the form and asks frmApp to refresh its list.
' Every query reuses the shared cmd, Strsql and State() in turn, and each reader is closed before
' the next command text is set.
Partial Public Class FrmAPP_Info
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Row being shown. Both Edit clash queries leave it out so it cannot clash with itself, the
    ''' UPDATE targets it, and the invoice receives it as PaidApp.
    ''' </summary>
    Public AppID As Integer
    ''' <summary>
    ''' Compared with a stored row's start time as short-time text. During an edit, a clashing row
    ''' whose start text equals this value is not reported.
    ''' </summary>
    Public TXTFORM As String
    Public TXTTO As String

    ''' <summary>
    ''' Together with Dt, this stops a follow-up that keeps the same start text on the same date.
    ''' </summary>
    Dim StrFrom As String
    Dim OwnerId As Double
    ''' <summary>
    ''' The Edit loops report a clash only while this is True. When it is False, no row stops the
    ''' update.
    ''' </summary>
    Public ISEDIT As Boolean
    ''' <summary>
    ''' Colour as a packed ARGB Integer. It is shared by the colour dialog, the status lookup and
    ''' the status save, and 0 counts as no colour picked.
    ''' </summary>
    Dim StatusColor As Integer
    ''' <summary>
    ''' Follow-up dates earlier than this are refused, and the picker is reset to today.
    ''' </summary>
    Dim Dt As Date
    ''' <summary>
    ''' Copied into OwnerId and written to app_patientId by both the update and the insert.
    ''' </summary>
    Public PatientId As Integer

    ''' <summary>
    ''' Validates the form, scans the animal's and the doctor's appointments on the picked date for
    ''' overlaps, then rewrites row AppID. Each failed check puts a tooltip and an error on the
    ''' control, focuses it and leaves without saving.
    ''' </summary>
    Private Sub CmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim NewFrom As Object
        Dim NewTo As Object
        Dim StartTimeS As Object
        Dim EndTimeS As Object
        Dim Times() As Date

        Dim StrDoc As String
        ' The doctor is matched on first name, a space and last name, with quotes doubled. If no
        ' employee matches, DocID keeps its earlier value. This path takes the doctor for its
        ' queries from the combo item data; the invoice button later reads DocID.
        StrDoc = Me.cmbDoctor.Text
        If StrDoc <> "" Then
            If Not Dr.IsClosed Then Dr.Close()
            State()
            Strsql = "SELECT EMPLOYEES.empId, EMPLOYEES.emp_firstname+' '+ EMPLOYEES.emp_lastname As fullname" & _
                                " FROM EMPLOYEES where EMPLOYEES.emp_firstname+' '+ EMPLOYEES.emp_lastname='" & Replace(StrDoc, "'", "''") & "'"
            cmd.CommandText = Strsql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                Dr.Read()
                DocID = Dr("empid")
            End If
            Dr.Close()
        End If

        ' Index 0 of each combo is a placeholder row. The order of these checks decides which
        ' control is flagged first.
        If Me.cmbDoctor.SelectedIndex = 0 Then
            Tips.SetToolTip(cmbDoctor, "Please Select Doctor")
            ErrProvider.SetError(cmbDoctor, "Please Select Doctor")
            cmbDoctor.Focus()
            Exit Sub
        Else
            ErrProvider.Clear()
        End If


        If CmbFrom.Text = "-Select-" Then
            Tips.SetToolTip(CmbFrom, "Please Select From Time")
            ErrProvider.SetError(CmbFrom, "Please Select From Time")
            CmbFrom.Focus()
            Exit Sub
        Else
            ErrProvider.Clear()
        End If
        If Me.cmbPatient.SelectedIndex = 0 Then
            Tips.SetToolTip(cmbPatient, "Please Select Animal")
            ErrProvider.SetError(cmbPatient, "Please Select Animal")
            cmbPatient.Focus()
            Exit Sub
        Else
            ErrProvider.Clear()
        End If
        If Trim(TxtMobile.Text) = "" Then
            Tips.SetToolTip(TxtMobile, "Please Enter Owner Mobile")
            ErrProvider.SetError(TxtMobile, "Please Enter Oener Mobile")
            TxtMobile.Focus()
            Exit Sub
        Else
            ErrProvider.Clear()
        End If

        If CmbStatus.SelectedIndex = 0 Then
            Tips.SetToolTip(CmbStatus, "Please Select Status")
            ErrProvider.SetError(CmbStatus, "Please Select Status")
            CmbStatus.Focus()
            Exit Sub
        Else
            ErrProvider.Clear()
        End If

        PatId = GetItemData(cmbPatient, -1)
        OwnerId = PatientId
        ' An animal id of 0 opens PnlPatient instead of saving.
        If PatId = 0 Then
            PnlPatient.Visible = True
            Exit Sub
        End If


        ' CmbFrom's change handler copies its index into CmbTo. Right after a start is picked the
        ' two texts match, so this check makes the user move the end time.
        If CmbFrom.Text = CmbTo.Text Then
            Tips.SetToolTip(CmbTo, "Please Select To Time")
            ErrProvider.SetError(CmbTo, "Please Select To Time")
            CmbFrom.Focus()
            Exit Sub
        Else
            ErrProvider.Clear()
        End If
        ' This compares list positions, which follow time order only if both lists hold the same
        ' times in step. The TimeOfDay test below compares the parsed values.
        If CmbFrom.SelectedIndex > CmbTo.SelectedIndex Then
            Tips.SetToolTip(CmbTo, "Please Select right From:To time")
            ErrProvider.SetError(CmbTo, "Please Select right From:To time")
            CmbFrom.Focus()
            Exit Sub
        Else
            ErrProvider.Clear()

        End If
        Dim DateFrom As DateTime
        Dim DateTo As DateTime
        Dim TimeFrom As TimeSpan
        Dim TimeTo As TimeSpan
        ' Assigning the text converts it to a DateTime with the current culture. Text that is not
        ' a date or time raises an InvalidCastException.
        DateFrom = CmbFrom.Text
        TimeFrom = DateFrom.TimeOfDay

        DateTo = CmbTo.Text
        TimeTo = DateTo.TimeOfDay


        If TimeTo < TimeFrom Then
            Tips.SetToolTip(CmbTo, "Please Select right From:To time")
            ErrProvider.SetError(CmbTo, "Please Select right From:To time")
            CmbFrom.Focus()
            Exit Sub
        Else
            ErrProvider.Clear()

        End If
        State()

        If Not Dr.IsClosed Then Dr.Close()
        ' The # delimiters mark a date literal. It is built month first, the order the database
        ' reads such literals in, whatever the current culture.
        Strsql = "Select * from appointments where app_pet_Id=" & PatId & " and appid <> " & AppID & " and app_date_modified =#" & DtPicker.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
        cmd.CommandText = Strsql
        Dr = cmd.ExecuteReader
        NewFrom = CmbFrom.Text
        NewTo = CmbTo.Text
        ' Four slots: 0 is the new start, 1 the stored start, 2 the stored end and 3 the new end.
        ' Each assignment converts to Date, so the tests compare time values, not text.
        ReDim Times(3)
        Times(0) = NewFrom
        Times(3) = NewTo
        If Dr.HasRows Then
            While Dr.Read()
                ' "t" gives short-time text, which is converted back to Date on entering Times.
                ' Both slots then hold only a time on the same default date. Example: stored
                ' 10:00–11:00 and new 10:30–11:30 give 10:30 < 11:00 and 11:30 > 10:00, which is a
                ' clash.
                StartTimeS = Format(Dr("app_time_from"), "t")
                EndTimeS = Format(Dr("app_time_to"), "t")
                Times(1) = StartTimeS
                Times(2) = EndTimeS
                ' The first test catches any overlap between the new slot and a stored one, for
                ' example 09:15–09:45 inside 09:00–10:00 or 09:30–10:30 across it. The ElseIf, for
                ' a stored slot that lies wholly inside the new one, is already covered by it.
                ' Touching ends are no clash.
                If Times(0) < Times(2) And Times(3) > Times(1) Then
                    If ISEDIT Then
                        ' A stored row whose start text equals TXTFORM does not stop the edit.
                        If StartTimeS <> TXTFORM Then
                            MsgBox("This Animal Has An Appointment with Another Doctor,please select another time", MsgBoxStyle.Critical, Clinic)
                            Exit Sub
                        End If
                    End If

                ElseIf Times(1) >= Times(0) And Times(1) <= Times(3) And Times(2) >= Times(0) And Times(2) <= Times(3) Then
                    If ISEDIT Then
                        If StartTimeS <> TXTFORM Then
                            MsgBox("This Animal Has An Appointment with Another Doctor,please select another time", MsgBoxStyle.Critical, Clinic)
                            Exit Sub
                        End If
                    End If
                End If

            End While
        End If


        Dr.Close()

        State()
        If Not Dr.IsClosed Then Dr.Close()
        ' The doctor scan skips status 3, the index the follow-up path refuses as cancelled, and
        ' skips the row itself. It uses the doctor id from the combo item data, not DocID.
        Strsql = "Select * from appointments where app_doctor=" & GetItemData(cmbDoctor, -1) & " and app_status <> 3 and app_date_modified = #" & DtPicker.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and appId <>" & AppID
        cmd.CommandText = Strsql
        Dr = cmd.ExecuteReader
        NewFrom = CmbFrom.Text
        NewTo = CmbTo.Text
        Times(0) = NewFrom
        Times(3) = NewTo
        If Dr.HasRows Then
            While Dr.Read()
                StartTimeS = Format(Dr("app_time_from"), "t")
                EndTimeS = Format(Dr("app_time_to"), "t")
                Times(1) = StartTimeS
                Times(2) = EndTimeS
                If Times(0) < Times(2) And Times(3) > Times(1) Then
                    If ISEDIT Then
                        If StartTimeS <> TXTFORM Then
                            MsgBox("This Doctor Has An Appointment with Animal ,please select another time", MsgBoxStyle.Critical, Clinic)
                            Exit Sub
                        End If
                    End If

                ElseIf Times(1) >= Times(0) And Times(1) <= Times(3) And Times(2) >= Times(0) And Times(2) <= Times(3) Then
                    If ISEDIT Then
                        If StartTimeS <> TXTFORM Then
                            MsgBox("This Doctor Has An Appointment with Animal ,please select another time", MsgBoxStyle.Critical, Clinic)
                            Exit Sub
                        End If
                    End If
                ElseIf Times(1) < Times(3) Then
                    If Times(1) >= Times(0) Then
                        If ISEDIT Then
                            If StartTimeS <> TXTFORM Then
                                MsgBox("This Doctor Has An Appointment with Animal ,please select another time", MsgBoxStyle.Critical, Clinic)
                                Exit Sub
                            End If
                        End If
                    End If
                    If Times(3) <= Times(2) Then
                        If ISEDIT Then
                            If StartTimeS <> TXTFORM Then
                                MsgBox("This Doctor Has An Appointment with Animal ,please select another time", MsgBoxStyle.Critical, Clinic)
                                Exit Sub
                            End If
                        End If
                    End If

                End If

            End While
        End If
        Dr.Close()
        State()
        ' Every column is rewritten, not only those that changed. The owner comes from OwnerId,
        ' the date is formatted with LocalFormat, and the times are stored as the combo text with
        ' quotes doubled.
        Strsql = "update appointments set app_patientId=" & OwnerId & ",app_doctor=" & GetItemData(cmbDoctor, -1) & ","
        Strsql &= "app_status=" & CmbStatus.SelectedIndex & ",app_date_modified='" & Format(DtPicker.Value, LocalFormat) & "',app_time_from='" & Replace(CmbFrom.Text, "'", "''") & "',app_time_to='" & Replace(CmbTo.Text, "'", "''") & "',Notes='" & Replace(TxtNotes.Text, "'", "''") & "'"
        Strsql &= ",app_pet_id=" & PatId & " where appid = " & AppID
        cmd.CommandText = Strsql
        cmd.ExecuteNonQuery()

        MsgBox("Data Edited Successfully!!!", MsgBoxStyle.Information, Clinic)
        ' After a successful update: the form is cleared, Edit is disabled so a second click
        ' cannot update again, the form closes, and the appointment list is refreshed.
        Clearfrm()

        cmdEdit.Enabled = False
        Me.Close()
        frmApp.Lsub_Refresh()

    End Sub

    ''' <summary>
    ''' Inserts a new appointment for the same animal on a picked date. Unlike Edit, a clash here
    ''' stops the save whatever ISEDIT holds. No AppID is excluded, so the source appointment takes
    ''' part in both scans.
    ''' </summary>
    Private Sub CmdFollow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdFollow.Click
        Dim NewFrom As Object
        Dim NewTo As Object
        Dim StartTimeS As Object
        Dim EndTimeS As Object
        Dim Times() As Date

        Dim StrDoc As String
        ' Refuses a date before Dt and resets the picker to today.
        If DtPicker.Value < Dt Then
            MsgBox("Con not make follow up for previous date", MsgBoxStyle.Critical, Clinic)
            DtPicker.Value = Date.Today
            Exit Sub
        End If

        If CmbFrom.Text = StrFrom And DtPicker.Value = Dt Then
            MsgBox("This Doctor already has an appointment at this time!!,please select another time", MsgBoxStyle.Critical, Clinic)
            CmbFrom.Focus()
            Exit Sub
        End If

        StrDoc = Me.cmbDoctor.Text
        If StrDoc <> "" Then
            If Not Dr.IsClosed Then Dr.Close()
            State()
            Strsql = "SELECT EMPLOYEES.empId, EMPLOYEES.emp_firstname+' '+ EMPLOYEES.emp_lastname As fullname" & _
                                             " FROM EMPLOYEES where EMPLOYEES.emp_firstname+' '+ EMPLOYEES.emp_lastname='" & Replace(StrDoc, "'", "''") & "'"
            cmd.CommandText = Strsql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                Dr.Read()
                DocID = Dr("empid")
            End If
            Dr.Close()
        End If
        If Me.cmbDoctor.SelectedIndex = 0 Then
            Tips.SetToolTip(cmbDoctor, "Please Select Doctor")
            ErrProvider.SetError(cmbDoctor, "Please Select Doctor")
            cmbDoctor.Focus()
            Exit Sub
        End If

        If CmbFrom.SelectedIndex = 0 Then
            Tips.SetToolTip(CmbFrom, "Please Select From Time")
            ErrProvider.SetError(CmbFrom, "Please Select From Time")
            CmbFrom.Focus()
            Exit Sub
        End If
        ' CDate must be able to parse both texts. Equal times are refused as well: a 10:00 start
        ' and a 10:00 end fail because 10:00 <= 10:00.
        If CDate(CmbTo.Text).TimeOfDay <= CDate(CmbFrom.Text).TimeOfDay Then
            Tips.SetToolTip(CmbTo, "Please Select right From:To time")
            ErrProvider.SetError(CmbTo, "Please Select right From:To time")
            CmbFrom.Focus()
            Exit Sub
        End If

        If Me.cmbPatient.SelectedIndex = 0 Then
            Tips.SetToolTip(cmbPatient, "Please Select Animal")
            ErrProvider.SetError(cmbPatient, "Please Select Animal")
            cmbPatient.Focus()
            Exit Sub
        End If
        If Trim(TxtMobile.Text) = "" Then
            Tips.SetToolTip(TxtMobile, "Please Enter Owner Mobile")
            ErrProvider.SetError(TxtMobile, "Please Enter Owner Mobile")
            TxtMobile.Focus()
            Exit Sub
        End If

        If CmbStatus.SelectedIndex = 0 Then
            Tips.SetToolTip(CmbStatus, "Please Select Status")
            ErrProvider.SetError(CmbStatus, "Please Select Status")
            CmbStatus.Focus()
            Exit Sub
        End If
        ' Index 3 is refused with the cancelled message. The doctor scans also leave out this
        ' status value.
        If CmbStatus.SelectedIndex = 3 Then
            Tips.SetToolTip(CmbStatus, "Cannot make Follow for Cancelled Appointment")
            ErrProvider.SetError(CmbStatus, "Cannot make Follow for Cancelled Appointment")
            CmbStatus.Focus()
            Exit Sub
        End If
        PatId = GetItemData(cmbPatient, -1)
        OwnerId = PatientId
        State()
        If Not Dr.IsClosed Then Dr.Close()
        ' All of the animal's rows on that date count, whatever their status.
        Strsql = "Select * from appointments where app_Pet_Id=" & PatId & " and app_date_modified = #" & DtPicker.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
        cmd.CommandText = Strsql
        Dr = cmd.ExecuteReader
        NewFrom = CmbFrom.Text
        NewTo = CmbTo.Text
        ReDim Times(3)
        Times(0) = NewFrom
        Times(3) = NewTo
        If Dr.HasRows Then
            While Dr.Read()
                StartTimeS = Format(Dr("app_time_from"), "t")
                EndTimeS = Format(Dr("app_time_to"), "t")
                Times(1) = StartTimeS
                Times(2) = EndTimeS
                If Times(0) < Times(2) And Times(3) > Times(1) Then
                    MsgBox("This Animal Has An Appointment with Another Doctor,please select another time", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                ElseIf Times(1) >= Times(0) And Times(1) <= Times(3) And Times(2) >= Times(0) And Times(2) <= Times(3) Then
                    MsgBox("This Animal Has An Appointment with Another Doctor,please select another time", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                End If

            End While
        End If
        Dr.Close()
        State()
        ' The ? placeholders are positional, so the AddWithValue calls must follow their order:
        ' doctor first, then date. The date is passed with its time part cleared.
        Strsql = "Select * from appointments where app_doctor=? and app_status <> 3 and app_date_modified = ?"
        cmd.CommandText = Strsql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", DocID)
        cmd.Parameters.AddWithValue("?", DtPicker.Value.Date)
        Dr = cmd.ExecuteReader
        ' Cleared again after execution so that later commands on the shared cmd run with no
        ' leftover parameters.
        cmd.Parameters.Clear()
        If Dr.HasRows Then
            While Dr.Read()
                Times(1) = Format(Dr("app_time_from"), "t")
                Times(2) = Format(Dr("app_time_to"), "t")
                ' Only the overlap test is applied here. Touching slots pass: new 10:30–11:00
                ' after stored 10:00–10:30 gives 10:30 < 10:30, which is False.
                If Times(0) < Times(2) And Times(3) > Times(1) Then
                    MsgBox("This Doctor Has An Appointment with Animal ,please select another time", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                End If
            End While
        End If
        Dr.Close()
        State()

        Strsql = "insert into appointments(app_patientId,app_doctor,app_status,app_date_created,app_date_modified,app_time_from,app_time_to,app_Pet_Id) "
        ' app_date_created is today and app_date_modified is the picked date. Notes are not
        ' written, and the doctor is the DocID found by the name lookup.
        Strsql &= "values(" & OwnerId & "," & DocID & "," & CmbStatus.SelectedIndex & ",'" & Format(Date.Today, LocalFormat) & "','" & Format(DtPicker.Value, LocalFormat) & "','" & Replace(CmbFrom.Text, "'", "''") & "','" & Replace(CmbTo.Text, "'", "''") & "'," & PatId & ")"
        cmd.CommandText = Strsql
        cmd.ExecuteNonQuery()

        MsgBox("Data Saved Successfully!!!", MsgBoxStyle.Information, Clinic)
        Clearfrm()


        Me.Close()
        frmApp.Lsub_Refresh()
    End Sub



    ''' <summary>
    ''' Opens the invoice for this appointment. It does nothing while cmdSave is enabled and refuses
    ''' a status whose text is Cancelled.
    ''' </summary>
    Private Sub CmdInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdInvoice.Click
        If cmdSave.Enabled = True Then Exit Sub
        If CmbStatus.Text = "Cancelled" Then
            MsgBox("Cannot make Invoice for Cancelled Appointments!", MsgBoxStyle.Critical, Clinic)
            Exit Sub
        End If

        ' The invoice form is shown first and then filled. Its patient and doctor are preselected
        ' and locked, and its add button is disabled, so the invoice stays tied to this
        ' appointment.
        frmInvoice.PaidApp = AppID
        frmInvoice.MdiParent = Main
        frmInvoice.Show()
        PatId = GetItemData(cmbPatient, -1)

        frmInvoice.Txtpatient.Text = Txtpatient.Text
        frmInvoice.PnlPatient.Visible = False
        frmInvoice.patientId = PatId
        frmInvoice.Txtpatient.Enabled = False
        SelectCombo(frmInvoice.cmbPatient, PatId, "")
        frmInvoice.cmbPatient.Enabled = False
        frmInvoice.cmdAdd.Enabled = False
        SelectCombo(frmInvoice.cmbDoctor, DocID, "")
        frmInvoice.cmbDoctor.Enabled = False

    End Sub

    Private Sub CmbFrom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbFrom.SelectedIndexChanged

        ' Sets the end time to the same slot as the start. The user must then move it, because
        ' Edit refuses equal texts and Follow-up refuses an end not after the start.
        CmbTo.SelectedIndex = CmbFrom.SelectedIndex
    End Sub

    Private Sub CmbOwner_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbOwner.SelectedIndexChanged

    End Sub

    Private Sub cmdStatus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdStatus.Click
        ' 0 stands for no colour. Only fully transparent black packs to 0; opaque black does not,
        ' because its alpha byte is set.
        If StatusColor = 0 Then
            ErrProvider.SetError(LblColor, "Please Pic a Color")
            Exit Sub
        Else
            ErrProvider.Clear()
        End If
        State()
        If Not Dr.IsClosed Then Dr.Close()
        ' Stores the colour on the App_Status row of the status selected in CmbStatus.
        Sql = "Update App_Status set Color=" & StatusColor & " where StatusId=" & GetItemData(CmbStatus, -1)
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        MsgBox(msgEdited, MsgBoxStyle.Information, Clinic)
    End Sub

    Private Sub CmdColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmdColor.Click
        CDStatus.ShowDialog()
        ' ToArgb packs alpha, red, green and blue into one Integer. FromArgb unpacks it for the
        ' preview label.
        StatusColor = CDStatus.Color.ToArgb

        LblTest.BackColor = Color.FromArgb(StatusColor)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Shows the status-colour panel; Label28 hides it again.
        PnlStatus.Visible = True
    End Sub

    Private Sub Label28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label28.Click
        PnlStatus.Visible = False
    End Sub

    Private Sub CmbStatus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbStatus.SelectedIndexChanged
        ' For a real status, the button caption becomes Edit and its stored colour is loaded into
        ' StatusColor and the preview. For the placeholder, the caption becomes Save.
        If CmbStatus.SelectedIndex <> 0 Then
            cmdStatus.Text = "Edit"
            State()
            If Not Dr.IsClosed Then Dr.Close()
            Sql = "SElect * from App_Status where StatusId=" & GetItemData(CmbStatus, -1)
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                Dr.Read()
                StatusColor = Dr("color")
                LblTest.BackColor = Color.FromArgb(StatusColor)
            End If
            Dr.Close()
        Else
            cmdStatus.Text = "Save"
        End If
        ' The colour panel button is enabled only while a real status is selected.
        If CmbStatus.SelectedIndex = 0 Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If
    End Sub
End Class
