Partial Public Class FrmAPP_Info
    Inherits Form

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'patient
        If MoSch.IsTrial Then
            State()
            cmd.CommandText = "Select Count(patientId) from patient_details"
            Dim Num As Integer = cmd.ExecuteScalar
            If Num >= 10 Then
                If MsgBox("Only 10 Records  allowed in the trial version!, Would you like to register your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                    Try
                        Process.Start("http://www.vendor.example/VeterinaryGate/Veterinary-Practice-Software.asp")
                    Catch ex As Exception
                        MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                    End Try
                    Exit Sub
                Else
                    Exit Sub
                End If
            End If
        End If
        If cmbDoctor.SelectedIndex = 0 Then
            ErrProvider.SetError(cmbDoctor, "Please Select Doctpr for the new Patient!")
            Exit Sub
        End If
        If cmbTitle.SelectedIndex = 0 Then
            ErrProvider.SetError(cmbTitle, "Please Select Patient Title")
            Exit Sub
        End If
        If Trim(TXTFirst.Text) = "" Then
            ErrProvider.SetError(TXTFirst, "Please Enter Patient First Name")
            Tips.SetToolTip(TXTFirst, "Please Enter Patient First Name")
            TXTFirst.Focus()
            Exit Sub
        End If
        If Trim(TXTLast.Text) = "" Then
            ErrProvider.SetError(TXTLast, "Please Enter Patient last Name")
            Tips.SetToolTip(TXTLast, "Please Enter Patient last Name")
            TXTLast.Focus()
            Exit Sub
        End If
        If Trim(TXTMob.Text) = "" Then
            ErrProvider.SetError(TXTMob, "Please Enter Patient Mobile")
            Tips.SetToolTip(TXTMob, "Please Enter Patient Mobile")
            TXTMob.Focus()
            Exit Sub
        End If
        If Not Dr.IsClosed Then Dr.Close()
        cmd.CommandText = "Select * from Patient_Details where Patient_Details.patient_firstname+' '+Patient_Details.patient_lastname = '" & Replace(Trim(Txtpatient.Text), "'", "''") & "' or Patient_Details.patient_firstname+' '+Patient_Details.patient_lastname = '" & Replace(Trim(Txtpatient.Text), "'", "''") & "'"
        Dr = cmd.ExecuteReader
        If Not Dr.Read Then
            PatientId = 0
        Else
            PatId = Dr.Item("PatientId")
            PatientId = Dr.Item("PatientId")
        End If
        Dr.Close()
        Dim Check As Integer = PatientId
        State()
        If Check = 0 Then
            'insert into the patienttable
            cmd.CommandText = "insert into patient_details(patient_title,patient_firstname,patient_lastname,patient_mi,patient_mobile,patient_doctor,Patient_Status)" & _
            "values('" & GetItemData(cmbTitle, -1) & "','" & Replace(Trim(TXTFirst.Text), "'", "''") & "','" & _
            Replace(Trim(TXTLast.Text), "'", "''") & "','" & _
            Replace(Trim(TXTMed.Text), "'", "''") & "','" & _
            Replace(Trim(TXTMob.Text), "'", "''") & "','" & _
            GetItemData(cmbDoctor, -1) & "',0)"
            cmd.ExecuteNonQuery()
        Else
            cmd.CommandText = "Update patient_details set patient_title='" & GetItemData(cmbTitle, -1) & _
            "',patient_firstname='" & Replace(Trim(TXTFirst.Text), "'", "''") & _
            "',patient_lastname='" & Replace(Trim(TXTLast.Text), "'", "''") & _
            "',patient_mi='" & Replace(Trim(TXTMed.Text), "'", "''") & _
            "',patient_mobile='" & Replace(Trim(TXTMob.Text), "'", "''") & "',patient_doctor='" & _
            GetItemData(cmbDoctor, -1) & "',Patient_Status=0 where patientId=" & Check
            cmd.ExecuteNonQuery()
        End If


        cmbPatient.Text = Trim(TXTFirst.Text) & " " & Trim(TXTMed.Text) & " " & Trim(TXTLast.Text)
        TxtMobile.Text = Trim(TXTMob.Text)
        PnlPatient.Visible = False


        Dim BKK As String = Trim(TXTFirst.Text) & " " & Trim(TXTLast.Text)
        Sql = "select patientId from PATIENT_DETAILS  where Patient_Details.patient_firstname+' '+Patient_Details.patient_lastname ='" & Replace(BKK, "'", "''") & "' order by patientId desc"
        cmd.CommandText = Sql
        Dr = cmd.ExecuteReader()
        Dr.Read()
        Dim PtID As Integer = Dr("patientId")
        If Check <> 0 Then PtID = Check
        Dr.Close()

        'Insert into PET Table
        Dim Dr_id As Integer = CInt(GetItemData(CmbDr, -1))
        Dim Dr_name As String = CmbDr.Text
        Sql = "insert into Pet_Details (Pet_Owner_Id,Pet_Name,Pet_Doctor)" & _
        "values(" & PtID & ",'" & Replace(TXTPetName.Text, "'", "''") & "'," & Dr_id & ")"
        cmd.CommandText = Sql
        cmd.ExecuteNonQuery()
        LoadComboAdd(cmbDoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' And empId In (" & All_Doctors & ")  order by emp_firstname", "-Select-", "-Add New-", 0)
        LoadComboAdd(cmbPatient, "PATIENT_DETAILS", "select patientId as code,patient_firstname+' '+patient_mi+' '+patient_lastname as name from PATIENT_DETAILS where patient_doctor in (" & All_Doctors & ")order by patient_firstname", "-Select-", "", 0)
        LoadComboAdd(cmbPatient, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & All_Doctors & ") order by Pet_Name", "-Select-", "-Add New-", 0)
        cmbDoctor.Text = Dr_name
        Txtpatient.Text = BKK
        cmbPatient.Text = TXTPetName.Text
        TxtMobile.Text = Trim(TXTMob.Text)
        CmbFrom.Text = x_datefrom
        CmbTo.Text = x_dateto
        PnlPatient.Visible = False
        x_datefrom = ""
        x_dateto = ""
        PnlPatient.Visible = False
        Label19.Visible = True
        Txtpatient.Visible = True
        Label2.Visible = True
        cmbPatient.Visible = True
        Label4.Visible = True
        TxtMobile.Visible = True
        Label1.Visible = True
        cmbDoctor.Visible = True
        Label8.Visible = True
        CmbStatus.Visible = True
        Label5.Visible = True
        Label7.Visible = True
        Label6.Visible = True
        Label3.Visible = True
        DtPicker.Visible = True
        CmbFrom.Visible = True
        CmbTo.Visible = True
        TxtNotes.Visible = True
        Label18.Visible = True
        Label17.Visible = True
        Label16.Visible = True
        Label9.Visible = True
        Button1.Visible = True
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Frm_Enum = FormName.Appointment
        closeallButNotThis(Me, Frm_Enum, True)
        frmPatFile.Show()
        frmPatFile.TXTPetName.Text = TXTPetName.Text
        frmPatFile.TXTPetNumber.Text = TXTPetNumber.Text
        frmPatFile.txtFirstname.Text = TXTFirst.Text
        frmPatFile.txtLastName.Text = TXTLast.Text
        frmPatFile.txtMI.Text = TXTMed.Text
        frmPatFile.txtMobile.Text = TXTMob.Text
        SelectCombo(frmPatFile.cmbDoctor, DocID, "")
        SelectCombo(frmPatFile.cmbTitle, GetItemData(cmbTitle, -1), "")
        frmPatFile.patientId = PatId
        PnlPatient.Visible = False
        frmPatFile.cmdSave.Enabled = False
        frmPatFile.cmdEdit.Enabled = True
    End Sub

    Private Sub CmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Dim s, e1 As Object
        If CmbStatus.Text = "Cancelled" Then
            MsgBox("Cannot make status " & CmbStatus.Text & " without making it Booked or Waiting!", MsgBoxStyle.Critical, Clinic)
            ErrProvider.SetError(CmbStatus, "Please Select True Status")
            CmbStatus.Focus()
            Exit Sub
        End If
        ErrProvider.Clear()
        If cmbDoctor.SelectedIndex = 0 Or cmbDoctor.SelectedIndex = 1 Then
            Tips.SetToolTip(cmbDoctor, "Please Select Doctor")
            ErrProvider.SetError(cmbDoctor, "Please Select Doctor")
            cmbDoctor.Focus()
            Exit Sub
        End If
        ErrProvider.Clear()
        If CmbFrom.SelectedIndex = 0 Or CmbFrom.SelectedIndex = -1 Then
            Tips.SetToolTip(CmbFrom, "Please Select From Time")
            ErrProvider.SetError(CmbFrom, "Please Select From Time")
            CmbFrom.Focus()
            Exit Sub
        End If
        ErrProvider.Clear()
        If cmbPatient.SelectedIndex = 0 Then
            Tips.SetToolTip(cmbPatient, "Please Select Animal")
            ErrProvider.SetError(cmbPatient, "Please Select Animal")
            cmbPatient.Focus()
            Exit Sub
        End If
        ErrProvider.Clear()
        Dim chk As Integer = 0
        If Trim(TxtMobile.Text) = "" Then
            Tips.SetToolTip(TxtMobile, "Please Enter Owner Mobile")
            ErrProvider.SetError(TxtMobile, "Please Enter Owner Mobile")
            TxtMobile.Focus()
            Exit Sub
        End If
        ErrProvider.Clear()
        If CmbStatus.SelectedIndex = 0 Then
            Tips.SetToolTip(CmbStatus, "Please Select Status")
            ErrProvider.SetError(CmbStatus, "Please Select Status")
            CmbStatus.Focus()
            Exit Sub
        End If
        ErrProvider.Clear()
        If CmbFrom.Text = CmbTo.Text Then
            Tips.SetToolTip(CmbTo, "Please Select To Time")
            ErrProvider.SetError(CmbTo, "Please Select To Time")
            CmbFrom.Focus()
            Exit Sub
        End If
        ErrProvider.Clear()
        If CmbFrom.SelectedIndex > CmbTo.SelectedIndex Then
            Tips.SetToolTip(CmbTo, "Please Select right From:To time")
            ErrProvider.SetError(CmbTo, "Please Select right From:To time")
            CmbFrom.Focus()
            Exit Sub
        End If
        ErrProvider.Clear()
        If CDate(CmbTo.Text).TimeOfDay < CDate(CmbFrom.Text).TimeOfDay Then
            Tips.SetToolTip(CmbTo, "Please Select right From:To time")
            ErrProvider.SetError(CmbTo, "Please Select right From:To time")
            CmbFrom.Focus()
            Exit Sub
        End If
        ErrProvider.Clear()
        PatId = GetItemData(cmbPatient, -1)
        OwnerId = PatientId
        DocID = GetItemData(cmbDoctor, -1)
        State()
        If Not Dr.IsClosed Then Dr.Close()
        If CmbStatus.Text = "Booked" Then
            Sql = "Select * from appointments where app_pet_Id = " & GetItemData(cmbPatient, -1) & " and app_status = 2 and app_date_modified =#" & DtPicker.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and app_time_from >= #" & CDate(CmbFrom.Text).ToString("HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) & "#"
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                MsgBox("This Animal is waiting now and cannot make a booked Appointment ,Try again later!", MsgBoxStyle.Information, Clinic)
                Dr.Close()
                Exit Sub
            End If
            Dr.Close()
        End If
        State()
        If Not Dr.IsClosed Then Dr.Close()
        Strsql = "Select * from appointments where app_pet_Id=" & PatId & " and app_status <> 3 and app_date_modified = #" & DtPicker.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
        cmd.CommandText = Strsql
        Dr = cmd.ExecuteReader
        s = CmbFrom.Text
        e1 = CmbTo.Text
        Dim arr(3) As Date
        arr(0) = s
        arr(3) = e1
        If Dr.HasRows Then
            While Dr.Read()
                Dim Min, Max As Object
                Min = Format(Dr("app_time_from"), "t")
                Max = Format(Dr("app_time_to"), "t")
                arr(1) = Min
                arr(2) = Max
                If arr(0) < arr(2) And arr(3) > arr(1) Then
                    MsgBox("This Animal Has An Appointment with Another Doctor,please select another time", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                End If

                If arr(1) >= arr(0) And arr(1) <= arr(3) And arr(2) >= arr(0) And arr(2) <= arr(3) Then
                    MsgBox("This Animal Has An Appointment with Another Doctor,please select another time", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                End If
            End While
        End If
        Dr.Close()

        State()
        If Not Dr.IsClosed Then Dr.Close()
        Strsql = "Select * from appointments where app_doctor=" & GetItemData(cmbDoctor, -1) & " and app_status <> 3 and app_date_modified = #" & DtPicker.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
        cmd.CommandText = Strsql
        Dr = cmd.ExecuteReader
        s = CmbFrom.Text
        e1 = CmbTo.Text
        arr(0) = s
        arr(3) = e1
        If Dr.HasRows Then
            While Dr.Read()
                Dim Min, Max As Object
                Min = Format(Dr("app_time_from"), "t")
                Max = Format(Dr("app_time_to"), "t")
                arr(1) = Min
                arr(2) = Max
                If arr(0) >= arr(1) And arr(0) <= arr(2) And arr(3) >= arr(1) And arr(3) <= arr(2) Then
                    MsgBox("This Doctor Has An Appointment with Animal,please select another time", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                End If
                If arr(1) >= arr(0) And arr(1) <= arr(3) And arr(2) >= arr(0) And arr(2) <= arr(3) Then
                    MsgBox("This Doctor Has An Appointment with Another Animal,please select another time", MsgBoxStyle.Critical, Clinic)
                    Exit Sub
                End If
                If arr(1) < arr(3) Then
                    If arr(1) >= arr(0) Then
                        MsgBox("This Doctor Has An Appointment with Another Animal,please select another time", MsgBoxStyle.Critical, Clinic)
                        Exit Sub
                    End If
                    If arr(2) > arr(0) Then
                        MsgBox("This Doctor Has An Appointment with Another Animal,please select another time", MsgBoxStyle.Critical, Clinic)
                        Exit Sub
                    End If
                End If

            End While
        End If
        Dr.Close()

        Strsql = "insert into appointments(app_patientId,app_doctor,app_status,app_date_created,app_date_modified,app_time_from,app_time_to,Notes,app_pet_Id) "
        Strsql += "values(" & OwnerId & "," & _
        DocID & "," & CmbStatus.SelectedIndex() & ",?,?,?,?,?," & PatId & ")"

        cmd.CommandText = Strsql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@app_date_created", Format(Today, LocalFormat))
        cmd.Parameters.AddWithValue("@app_date_modified", Format(DtPicker.Value, LocalFormat))
        cmd.Parameters.AddWithValue("@app_time_from", CmbFrom.Text)
        cmd.Parameters.AddWithValue("@app_time_to", CmbTo.Text)
        cmd.Parameters.AddWithValue("@Notes", TxtNotes.Text)
        Try
            cmd.ExecuteNonQuery()
        Finally
            cmd.Parameters.Clear()
        End Try
        MsgBox("Data Saved Successfully!!!", MsgBoxStyle.Information, Clinic)
        Close()
        frmApp.Lsub_Refresh()
    End Sub

    Private Sub CmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdClear.Click
        Clearfrm()
    End Sub
    Private Sub Clearfrm()
        DtPicker.Value = Today
        cmbDoctor.SelectedIndex = 0
        CmbFrom.Text = ""
        CmbTo.Text = ""
        CmbFrom.Items.Clear()
        CmbTo.Items.Clear()
        cmbPatient.SelectedIndex = 0
        CmbStatus.SelectedIndex = 0
        TxtMobile.Text = ""
        CmdInvoice.Enabled = False
        cmdSave.Enabled = True
        FormValidate(Me)
        cmdEdit.Enabled = False
        CmdFollow.Enabled = False
        State()
        If Not Dr.IsClosed Then Dr.Close()

        cmd.CommandText = "Drop Table TIMINGS"
        cmd.ExecuteNonQuery()

        cmd.CommandText = "Create Table TIMINGS (Id Counter,Time_From Time, Time_To Time)"
        cmd.ExecuteNonQuery()
        If dbs.Tables.Contains("Timings") Then
            dbs.Tables.Remove("Timings")
        End If
    End Sub

End Class
