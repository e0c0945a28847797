' Lets the user pick a patient photo and work out the path it will be stored under, reset the
' whole owner and animal screen, open other forms from link entries in combos, delete an owner or
' animal with its linked rows, and search or print lists. Owner or animal mode is read from
' Label32.Text ("Owner") when searching and printing, and from gridViewPets.Visible when deleting.
' Deleting an owner and pressing Clear both end in clearME, which puts the fields, search filters,
' SelectQ and patientId back to their starting values. Each delete is run on the shared cmd, and
' rows are read through the shared Dr.
Partial Public Class frmPatFile
    Inherits System.Windows.Forms.Form

    Private Sub cmdUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpload.Click
        ClearI = 0
        ' Cancelling the dialog leaves the current photo and ImagePath as they were.
        If ofdPatientPhoto.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
        Dim X As Object
        Dim i1 As String
        Try
            Path = ""
            ' Paths are split at "\" below, so the dialog's "/" are turned into "\" first.
            ImagePath = Replace(ofdPatientPhoto.FileName, "/", "\")
            ' An empty FileName also ends here, so no photo or path is applied without a chosen
            ' file.
            If ImagePath = "" Then Exit Sub
            ' imgname keeps its leading "\": "C:\pics\dog.jpg" gives "\dog.jpg", which is why the
            ' Else branch appends it with no separator. A name with no "\" makes LastIndexOf
            ' return -1, Substring throws, and the Catch ends the handler.
            imgname = ImagePath.Substring(ImagePath.LastIndexOf("\"))
            ' The preview loads the chosen file from where it is; this method only computes
            ' ImagePath and copies no file.
            pbPatient.ImageLocation = ofdPatientPhoto.FileName
            ' When appPath is not the default database under the program folder, the Images folder
            ' is taken from the folder two levels above the database file; otherwise it sits under
            ' patpath.
            If appPath <> AppDomain.CurrentDomain.BaseDirectory & "database\VetGate08.mdb" Then
                X = Split(Replace(appPath, "/", "\"), "\")
                ' Stopping at Length - 3 drops the last two segments.
                ' "D:\Vet\database\VetGate08.mdb" splits into D:, Vet, database, VetGate08.mdb, so
                ' the loop runs for I = 0 and 1, builds "D:\Vet\", and "Images" is added to that.
                For I = 0 To X.Length - 3
                    ' Empty segments come from doubled separators, and each one is kept as a "\".
                    ' "\\srv\Vet\db\x.mdb" splits into "", "", srv, Vet, db, x.mdb and builds
                    ' "\\srv\Vet\", so the share path keeps its leading "\\".
                    If X(I) = "" Then
                        Path = Path & "\"
                    Else
                        Path = Path & X(I) & "\"
                    End If
                Next
                X = Split(ImagePath, "\")
                ImagePath = ""
                ' The last segment is the bare file name, so "D:\Vet\" with dog.jpg gives
                ' "D:\Vet\Images\PatPhoto\dog.jpg".
                i1 = X(X.Length - 1)
                Path = Path & "Images"
                ImagePath = Path & "\PatPhoto\" & i1
            Else
                ImagePath = patpath & "Images\PatPhoto" & imgname
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        clearME()
    End Sub

    Private Sub clearME()
        ClearPet()
        LoadCmbGroupBy(0)
        CmbPetType.SelectedIndex = 0
        CmbSePetType.SelectedIndex = 0
        CmbBreed.SelectedIndex = 0
        cmdPriPatient.Text = "Print Owner"
        ChkPets.Visible = False
        ChkPets.Checked = False
        Label32.Text = "Owner"
        GroupBox3.Text = "Animal Photo"
        cmbGenitic.Enabled = True
        txtMedication.Enabled = True
        cmbReferral.Enabled = True
        cmdClosePets.Visible = False
        LblPets.Visible = False
        CmdAddPet.Text = "Add Animal"
        gridViewPets.Visible = False
        gridPatient.Visible = True
        GroupBox2.Enabled = True
        GroupBox1.Enabled = True
        clbDisease.Enabled = True
        dtpBirth.Enabled = True
        OwnerType = 0
        ApplyFormat(dtpBirth)
        ApplyFormat(Dtfrom)
        ApplyFormat(Dtto)
        cmbTitle.SelectedIndex = 0
        TXTPetName.Text = ""
        TXTPetNumber.Text = ""
        txtFirstname.Text = ""
        txtMI.Text = ""
        txtLastName.Text = ""
        txtFile.Text = ""
        txtemployeer.Text = ""
        txtoccupation.Text = ""
        cmbmarital.SelectedIndex = 0
        cmbSex.SelectedIndex = 0
        dtpBirth.Value = Now
        dtpEntry.Value = Now
        cmbDoctor.SelectedIndex = 0
        cmbInsurance.SelectedIndex = 0
        txtInsurance.Text = ""
        cmbGroup.SelectedIndex = 0
        txtPhone.Text = ""
        txtFax.Text = ""
        txtMedication.Text = ""
        txtMobile.Text = ""
        txtEmail.Text = ""
        cmbGenitic.SelectedIndex = 0
        txtAddress1.Text = ""
        txtAddress2.Text = ""
        txtCity.Text = ""
        ' Unchecks every disease item, so a cleared form carries no disease from the record shown
        ' before.
        For I = 0 To clbDisease.Items.Count - 1
            clbDisease.SetItemChecked(I, False)
        Next
        txtState.Text = ""
        txtZip.Text = ""
        cmbCountry.SelectedIndex = 0
        cmbReferral.SelectedIndex = 0
        pbPatient.ImageLocation = 0
        pbPatient.ImageLocation = ""
        ImagePath = 0
        imgname = ""
        txtNotes.Text = ""
        txtSePatient.Text = ""
        txtSePatient.Width = 191
        PatLastName.Text = ""
        ' The patient search combo resets to its second entry, not the first.
        cmbSePatient.SelectedIndex = 1
        cmbSeDoctor.SelectedIndex = 0
        cmbSeSex.SelectedIndex = 0
        cmbSeGroup.SelectedIndex = 0
        cmbSeInsuCo.SelectedIndex = 0
        cmbSeCountry.SelectedIndex = 0
        cmbGroupBy.SelectedIndex = 0
        cmdPriList.Enabled = True
        cmdPriPatient.Enabled = False
        gridResult.Visible = False
        pPoss.Visible = False
        SCond = ""
        NameS = 0
        Gs_SelectionFormula = ""
        SCond = ""
        ' Resets the base query to all of Patient_Details with no condition, so the next search
        ' starts unfiltered.
        SelectQ = "Select * from Patient_Details "
        txtSePatient.Text = ""
        PatLastName.Text = ""
        cmbSePatient.SelectedIndex = 1
        cmbSeDoctor.SelectedIndex = 0
        cmbSeGroup.SelectedIndex = 0
        cmbSeInsuCo.SelectedIndex = 0
        cmbSeSex.SelectedIndex = 0
        cmbSeCountry.SelectedIndex = 0
        cmbGroupBy.SelectedIndex = 0
        groupType = 0
        NoName = 0
        loadClinicData()
        Err.Clear()
        Cmbgraph.SelectedIndex = 0
        Dtfrom.Value = Date.Today
        Dtto.Value = Date.Today
        cmdSave.Enabled = True
        FormValidate(Me)
        cmdDelete.Enabled = False
        cmdEdit.Enabled = False
        ' With patientId back at 0, cmdDelete_Click exits at once until another record is loaded.
        patientId = 0
        TxtComoanyPhone.Text = ""
        txtCompanyCity.Text = ""
        txtCompanyEmail.Text = ""
        txtCompanyFax.Text = ""
        txtCompanyName.Text = ""
        txtCompanyState.Text = ""
        TxtCompanyZipCode.Text = ""
        txtAddress.Text = ""
        txtName.Text = ""
        txtcontactmail.Text = ""
        TxtContactMob.Text = ""
        CmbCoCountry.SelectedIndex = 0
        ' Without insurance or provider access these combos are disabled; this method never
        ' re-enables them.
        If Not Access_Insurance Then
            cmbInsurance.Enabled = False
        End If
        If Not Access_Providers Then
            cmbGroup.Enabled = False
        End If
        ApplyFormat(dtpBirth)
        ApplyFormat(Dtfrom)
        ApplyFormat(Dtto)
    End Sub

    Private Sub cmbGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Index 1 works as a link entry: every other form is closed and the groups form is shown.
        If cmbGroup.SelectedIndex = 1 Then
            closeall()
            frmGroups.Show()
        End If
    End Sub

    Private Sub cmbDoctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDoctor.SelectedIndexChanged
        ' Unlike the group, insurance and referral combos, this closes the other forms through
        ' closeallButNotThis with this form's enum, passing this form and True.
        If cmbDoctor.SelectedIndex = 1 Then
            Frm_Enum = FormName.PatientFile
            closeallButNotThis(Me, Frm_Enum, True)
            frmDoctorStuff.Show()
        End If
    End Sub

    Private Sub cmbInsurance_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cmbInsurance.SelectedIndex = 1 Then
            closeall()
            frmInsurance.Show()
        End If
    End Sub

    Private Sub cmbReferral_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cmbReferral.SelectedIndex = 1 Then
            closeall()
            frmReferral.Show()
        End If
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If patientId = 0 Then
            Exit Sub
        End If
        ' A visible pets grid means animal mode, and only the selected PetId is deleted; otherwise
        ' the owner and everything linked to patientId is deleted.
        If Not gridViewPets.Visible Then
            Dim mes As String = "Are you sure Of deleting Selected Owner with all data that linked with?"
            If MsgBox(mes, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
                ' Child tables are emptied before Patient_Details, so no appointment, disease, Rx,
                ' photo or dispense row is left pointing at a deleted owner.
                State()
                Sql = "delete * from appointments where app_patientId =" & patientId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                State()
                Sql = "delete * from patient_diseases where patientid =" & patientId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                State()
                Sql = "delete * from Rx where rx_patient =" & patientId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                State()
                Sql = "delete from RXPhotos where patientId=" & patientId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                State()
                Sql = "delete * from dispense where Patient_Id=" & patientId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                ' Invoice ids are read into X first and Dr is closed before any delete, because an
                ' OleDb connection cannot run another command while a reader on it is open.
                Dim n As Integer
                Dim X As New ArrayList
                Dim X1 As Object
                n = 0
                State()
                Sql = "Select inv_id from invoices where inv_patientId = " & patientId
                cmd.CommandText = Sql
                Dr = cmd.ExecuteReader
                If Dr.HasRows Then
                    While Dr.Read
                        X.Add(CInt(Dr("inv_id")))
                    End While
                End If
                Dr.Close()
                n = 0
                ' For each invoice its amounts, payments and treatments are deleted, and the
                ' invoice rows themselves go afterwards in a single parameterised RunSql call.
                While n < X.Count
                    X1 = "Delete * from Inv_amounts where inv_id = " & X.Item(n)
                    cmd.CommandText = X1
                    cmd.ExecuteNonQuery()

                    X1 = "Delete * from inv_payments where inv_id = " & X.Item(n)
                    cmd.CommandText = X1
                    cmd.ExecuteNonQuery()

                    X1 = "Delete * from inv_treatments where inv_id = " & X.Item(n)
                    cmd.CommandText = X1
                    cmd.ExecuteNonQuery()
                    n += 1
                End While

                RunSql("delete * from invoices where inv_patientId = ?", patientId)

                State()
                Sql = "delete from Patient_Details where patientId=" & patientId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                ' The image file named by imageCell is removed only if it exists, so a missing
                ' file does not raise an error.
                If System.IO.File.Exists(imageCell) Then
                    System.IO.File.Delete(imageCell)
                End If

                'Delete All Petes under this owner

                State()
                If Not Dr.IsClosed Then Dr.Close()
                ' Pet ids are collected before the Pet_Details rows are deleted, because they can
                ' no longer be queried afterwards.
                Sql = "Select * from Pet_Details where Pet_Owner_Id =" & patientId
                cmd.CommandText = Sql

                Dim Pets As New ArrayList
                Dr = cmd.ExecuteReader

                While Dr.Read
                    Pets.Add(Dr("Pet_ID"))
                End While
                Dr.Close()

                Sql = "delete * from Pet_Details where Pet_Owner_Id =" & patientId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                State()

                For I = 0 To Pets.Count - 1
                    ' Animal diseases share patient_diseases with owners and are keyed by the pet
                    ' id in the patientid column.
                    Sql = "delete * from patient_diseases where patientid =" & Pets(I)
                    cmd.CommandText = Sql
                    cmd.ExecuteNonQuery()
                Next
                MsgBox("Data Was Deleted Successfuly", MsgBoxStyle.OkOnly, msgTitle)
                ' clearME resets the form and gridView reloads the owner list, so the deleted
                ' owner no longer shows.
                clearME()
                gridView()
            Else
                Exit Sub
            End If
            cmdSave.Enabled = True
            cmdEdit.Enabled = False
        Else

            Dim mes As String = "Are you sure Of deleting Selected Animal with all data that linked with?"
            If MsgBox(mes, MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
                State()
                Sql = "delete * from Pet_Details where Pet_ID =" & PetId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                State()
                ' As for owners, the animal's diseases are matched by PetId in the patientid
                ' column.
                Sql = "delete * from patient_diseases where patientid =" & PetId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                ' The pet list is reloaded before the pet fields are cleared.
                ViewPets(0)
                ClearPet()
            End If
        End If

    End Sub

    Private Sub cmdSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSearch.Click
        cmdPriList.Enabled = True
        cmdPriPatient.Enabled = False
        ' The search runs in the mode shown by Label32: the owner grid for "Owner", the pet list
        ' for anything else.
        If Label32.Text = "Owner" Then
            gridView()
        Else
            ViewPets(0)
        End If
        clickS = False
    End Sub

    Private Sub cmdPriList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPriList.Click
        ReportState()
        Gs_SelectionFormula = ""
        Me.Cursor = Cursors.WaitCursor

        ' The grid is refreshed before the report type is set, so the report is opened right after
        ' the list is reloaded with the current filters.
        If (Label32.Text = "Owner") Then
            gridView()
            ' cmbGroupBy index picks the report: 0 to 4 in owner mode, 0 to 7 in animal mode. Any
            ' other index leaves Gd_Report as it was, and frmReport still opens.
            If cmbGroupBy.SelectedIndex = 0 Then
                Gd_Report = ReportsType.PatientFile
            ElseIf cmbGroupBy.SelectedIndex = 1 Then
                Gd_Report = ReportsType.OwnerType
            ElseIf cmbGroupBy.SelectedIndex = 2 Then
                Gd_Report = ReportsType.Patient_DoctorView
            ElseIf cmbGroupBy.SelectedIndex = 3 Then
                Gd_Report = ReportsType.Patient_City
            ElseIf cmbGroupBy.SelectedIndex = 4 Then
                Gd_Report = ReportsType.Patient_Country

            End If
        Else
            ViewPets(0)
            If cmbGroupBy.SelectedIndex = 0 Then
                Gd_Report = ReportsType.PetFile
            ElseIf cmbGroupBy.SelectedIndex = 1 Then
                Gd_Report = ReportsType.Pet_Owner
            ElseIf cmbGroupBy.SelectedIndex = 2 Then
                Gd_Report = ReportsType.Pet_Doctor
            ElseIf cmbGroupBy.SelectedIndex = 3 Then
                Gd_Report = ReportsType.Pet_Insurance
            ElseIf cmbGroupBy.SelectedIndex = 4 Then
                Gd_Report = ReportsType.Pet_Provider
            ElseIf cmbGroupBy.SelectedIndex = 5 Then
                Gd_Report = ReportsType.Pet_Breed
            ElseIf cmbGroupBy.SelectedIndex = 6 Then
                Gd_Report = ReportsType.Pet_Type
            ElseIf cmbGroupBy.SelectedIndex = 7 Then
                Gd_Report = ReportsType.Pet_Sex
            End If
        End If
        frmReport.Show()
        Me.Cursor = Cursors.Default
    End Sub

End Class
