' Adds and updates owner and pet records from the patient file form by building SQL text and
' running it through the shared cmd and Dr objects. Saving checks the trial record limit, then
' validates the fields in a fixed order. It then rejects a duplicate animal file number, copies
' the chosen photo, inserts the owner, the pet and one disease row per checked item, and finally
' clears and refreshes the form. Editing validates the owner fields and rewrites only the
' patient_details row picked by the patientId field. Both handlers choose between person and
' company fields from RDPerson.
Imports System.Data.OleDb
Imports VeterinaryGate.MoSch
Partial Public Class frmPatFile
    Inherits Form


    ''' <summary>
    ''' Each check returns early on its first failure, so later steps, and any database write, only
    ''' run once every earlier step has passed.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If ISTrial Then
            ' In trial mode the owner count in patient_details is checked before anything else;
            ' with 10 or more rows the handler stops here whether or not the user chooses to
            ' register.
            State
            Dim Pcnt As Integer
            cmd.CommandText = "Select Count(patientId) from patient_details"
            Pcnt = CInt(cmd.ExecuteScalar())
            If Pcnt >= 10 Then
                Dim r As Boolean
                r = MsgBox("Only 10 Records  allowed in the ttrial version!, Would you like to register your version now?!", MsgBoxStyle.YesNo + MsgBoxStyle.Information, Clinic) = MsgBoxResult.Yes
                If r Then
                    Try
                        System.Diagnostics.Process.Start("http://www.software-vendor.example/VeterinaryGate/Veterinary-Practice-Software.asp")
                    Catch ex As Exception
                        ' A failure to open the registration page only shows a message; the save
                        ' is still abandoned by the Exit Sub below.
                        MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)

                    End Try
                    Exit Sub
                Else
                    Exit Sub
                End If
            End If
        End If
        ' Closes any reader left open on Dr before cmd is used for the queries below.
        If Dr.IsClosed = False Then Dr.Close()
        Dim CountSites As String = ""
        Dim Pet_Disease As String = ""
        ' OwnerType picks the field set for both validation and the insert: 0 for a person, 1 for
        ' a company.
        If RDPerson.Checked = True Then
            OwnerType = 0
        Else
            OwnerType = 1
        End If
        Try
            ' The first empty field gets the Err marker and ends the handler; Err.Clear on the
            ' passing branches removes the marker left by an earlier failed attempt.
            If txtFile.Text = "" Then
                Err.SetError(txtFile, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            If TXTPetName.Text = "" Then
                Err.SetError(TXTPetName, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            ' Index 0 of these combo boxes is taken as "nothing chosen", so a selection at index 0
            ' counts as blank.
            If CmbPetType.SelectedIndex = 0 Then
                Err.SetError(CmbPetType, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
        Catch ex As Exception

        End Try

        ' A person needs a title, first name, last name and mobile number; a company needs only a
        ' name and a contact mobile.
        If OwnerType = 0 Then
            If cmbTitle.SelectedIndex = 0 Then
                Err.SetError(cmbTitle, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            If txtFirstname.Text = "" Then
                Err.SetError(txtFirstname, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If

            If txtLastName.Text = "" Then
                Err.SetError(txtLastName, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            If txtMobile.Text = "" Then
                Err.SetError(txtMobile, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
        Else
            If txtCompanyName.Text = "" Then
                Err.SetError(txtCompanyName, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If

            If TxtContactMob.Text = "" Then
                Err.SetError(TxtContactMob, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If

        End If
        Try

            State()
            Dr.Close()
            ' The file number is trimmed and each single quote is doubled before it goes into the
            ' literal, so O'Neil is sent as O''Neil. Any matching row blocks the save.
            cmd.CommandText = "select Pet_File from Pet_Details where Pet_File='" & Replace(Trim(txtFile.Text), "'", "''") & "'"
            Dr = cmd.ExecuteReader()
            If Dr.Read Then
                MsgBox("The Animal File # already exists", MsgBoxStyle.Information, msgTitle)
                txtFile.Focus()
                Exit Sub
            Else
                Err.Clear()
            End If
            ' The doctor and disease checks come after the duplicate lookup, so a duplicate file
            ' number is reported before these fields are looked at.
            If cmbDoctor.SelectedIndex = 0 Then
                Err.SetError(cmbDoctor, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            If clbDisease.CheckedItems.Count = 0 Then
                Err.SetError(Label23, "Please check one at least")
                Exit Sub
            Else
                Err.Clear()
            End If

            Try
                ' With Path empty, the photo folder is Images\PatPhoto under patpath; otherwise it
                ' is PatPhoto under Path.
                If Path = "" Then
                    If Not System.IO.Directory.Exists(patpath & "Images\PatPhoto") Then
                        System.IO.Directory.CreateDirectory(patpath & "Images\PatPhoto")
                    End If
                Else
                    If Not System.IO.Directory.Exists(Path & "\PatPhoto") Then
                        System.IO.Directory.CreateDirectory(Path & "\PatPhoto")
                    End If

                End If

                ' Copies the chosen photo to ImagePath and overwrites any existing file. Any error
                ' here is swallowed, so the record is still saved when no photo was chosen or the
                ' copy fails.
                System.IO.File.Copy(ofdPatientPhoto.FileName, ImagePath, True)
            Catch ex As Exception

            End Try


            ' If item 0 is checked, Pet_Disease becomes just "0," and the other ticks are ignored.
            ' Otherwise it is a comma-terminated list of item data; with items holding 3 and 7
            ' checked it becomes "3,7,".
            If clbDisease.GetItemChecked(0) Then
                Pet_Disease = "0,"
            Else
                For I = 0 To clbDisease.CheckedItems.Count - 1
                    Pet_Disease &= GetItemData(clbDisease, clbDisease.Items.IndexOf(clbDisease.CheckedItems(I))) & ","
                Next
            End If
            State()
            If OwnerType = 0 Then
                ' A person owner gets patient_status 1 and Pet_Owner_SP 0, and the entry date is
                ' written as text in LocalFormat.
                cmd.CommandText = "insert into patient_details(patient_title,patient_firstname,patient_lastname,patient_mi,patient_phone,patient_fax,patient_mobile,patient_doctor,patient_entrydate,patient_address1,patient_zip,patient_city,patient_state,patient_country,patient_email,patient_reference,patient_medication,patinet_notes,patient_status,Pet_Owner_SP)values('" & GetItemData(cmbTitle) & "','" & Replace(Trim(txtFirstname.Text), "'", "''") & "','" & Replace(Trim(txtLastName.Text), "'", "''") & "','" & Replace(Trim(txtMI.Text), "'", "''") & "','" & Replace(Trim(txtPhone.Text), "'", "''") & "','" & Replace(Trim(txtFax.Text), "'", "''") & "','" & Replace(Trim(txtMobile.Text), "'", "''") & "','" & GetItemData(cmbDoctor) & "','" & Format(dtpEntry.Value, LocalFormat) & "','" & Replace(Trim(txtAddress1.Text), "'", "''") & "','" & Replace(Trim(txtZip.Text), "'", "''") & "','" & Replace(Trim(txtCity.Text), "'", "''") & "','" & Replace(Trim(txtState.Text), "'", "''") & "','" & GetItemData(cmbCountry) & "','" & Replace(Trim(txtEmail.Text), "'", "''") & "','" & GetItemData(cmbReferral) & "','" & Replace(Trim(txtMedication.Text), "'", "''") & "','" & Replace(Trim(txtNotes.Text), "'", "''") & "',1,0)"
            Else
                ' For a company, the company name goes into patient_firstname and the contact
                ' mobile into patient_mobile. Pet_Owner_SP is 1, which marks the row as a company
                ' owner.
                cmd.CommandText = "insert into patient_details(patient_firstname,patient_phone,patient_fax,patient_mobile,patient_doctor,patient_entrydate,patient_address1,patient_zip,patient_city,patient_state,patient_country,patient_email,patient_reference,patient_medication,patinet_notes,patient_status,Patient_Contact_name,Patient_Contact_Email,Pet_Owner_SP)values('" & Replace(Trim(txtCompanyName.Text), "'", "''") & "','" & Replace(Trim(TxtComoanyPhone.Text), "'", "''") & "','" & Replace(Trim(txtCompanyFax.Text), "'", "''") & "','" & Replace(Trim(TxtContactMob.Text), "'", "''") & "','" & GetItemData(cmbDoctor) & "','" & Format(dtpEntry.Value, LocalFormat) & "','" & Replace(Trim(txtAddress.Text), "'", "''") & "','" & Replace(Trim(TxtCompanyZipCode.Text), "'", "''") & "','" & Replace(Trim(txtCompanyCity.Text), "'", "''") & "','" & Replace(Trim(txtCompanyState.Text), "'", "''") & "','" & GetItemData(CmbCoCountry) & "','" & Replace(Trim(txtCompanyEmail.Text), "'", "''") & "','" & GetItemData(cmbReferral) & "','" & Replace(Trim(txtMedication.Text), "'", "''") & "','" & Replace(Trim(txtNotes.Text), "'", "''") & "',1,'" & Replace(txtName.Text, "'", "''") & "','" & Replace(txtcontactmail.Text, "'", "''") & "',1)"
            End If


            cmd.ExecuteNonQuery()
            ' The highest patientId is taken as the owner row just inserted, and it becomes the
            ' pet's Pet_Owner_Id.
            Sql = "Select Max(patientId) from Patient_Details"
            cmd.CommandText = Sql
            Dim PatID As Integer

            PatID = CInt(cmd.ExecuteScalar)
            Dim Disease_id As Integer = 0
            ' Pet_File is stored trimmed, and the duplicate check above compares the same trimmed
            ' text.
            cmd.CommandText = "insert into Pet_Details(Pet_Owner_Id,Pet_Name,Pet_Number,Pet_Ins_Co,Pet_Ins_Number,Pet_Provider,Pet_Doctor,Pet_File,Pet_Disease,Type_Id,Pet_Breed,Pet_Sex,Pet_SilcScreen,Pet_Iamage,Pet_DBO,Pet_Sex_Status)values(" & PatID & ",'" & Replace(Trim(TXTPetName.Text), "'", "''") & "','" & Replace(Trim(TXTPetNumber.Text), "'", "''") & "'," & GetItemData(cmbInsurance) & ",'" & Replace(Trim(txtInsurance.Text), "'", "''") & "'," & GetItemData(cmbGroup) & ",'" & GetItemData(cmbDoctor) & "','" & Replace(Trim(txtFile.Text), "'", "''") & "','" & Pet_Disease & "'," & GetItemData(CmbPetType) & "," & GetItemData(cmbGenitic) & "," & GetItemData(CmbPetSex) & ",'" & Replace(TxtSilcScreen.Text, "'", "''") & "','" & Replace(ImagePath, "'", "''") & "','" & Format(dtpBirth.Value, LocalFormat) & "'," & GetItemData(CmbSexStatus) & ")"
            cmd.ExecuteNonQuery()

            ' The highest Pet_ID is likewise taken as the pet row just inserted.
            Sql = "Select Max(Pet_ID) from Pet_Details"
            cmd.CommandText = Sql
            Dim PatID2 As Integer
            PatID2 = CInt(cmd.ExecuteScalar)

            ' One patient_diseases row is written for every checked item, including item 0 when it
            ' is checked. The new pet's id goes into the patientid column.
            For I = 0 To clbDisease.CheckedItems.Count - 1
                Disease_id = clbDisease.Items.IndexOf(clbDisease.CheckedItems(I))
                Disease_id = GetItemData(clbDisease, Disease_id)
                Sql = "insert into patient_diseases (patientid,diseaseid) values(" & PatID2 & "," & Disease_id & ")"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Next


            ' ImagePath is cleared so the next record does not reuse this photo path.
            ImagePath = ""
            MsgBox(msgSuccess, , msgTitle)
            clearME()
            gridView()
        Catch ex As Exception
            ' Any failure in this block only shows its message; rows inserted before the failing
            ' statement stay in the database.
            MsgBox(ex.Message, MsgBoxStyle.Critical, msgTitle)
        End Try

    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        Dim counter As String = ""
        If RDPerson.Checked = True Then
            OwnerType = 0
        Else
            OwnerType = 1
        End If
        Try
            If txtFile.Text = "" Then
                ' A blank file number is filled from Gfn_GenerateFileNo, and the box stays
                ' editable only when numbering is set to manual.
                txtFile.Enabled = (Gd_Patient_File_No = FileNoType.FileNoManual)
                txtFile.Text = Gfn_GenerateFileNo("pet_details", "Pet_File", Gd_Patient_File_No, Gs_Patient_File_Prefix)

            End If
        Catch ex As Exception
        End Try

        ' These are the same owner checks as in the save handler. The pet name, type, file number
        ' and disease ticks are not checked on edit.
        If OwnerType = 0 Then
            If cmbTitle.SelectedIndex = 0 Then
                Err.SetError(cmbTitle, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            If txtFirstname.Text = "" Then
                Err.SetError(txtFirstname, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If

            If txtLastName.Text = "" Then
                Err.SetError(txtLastName, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
            If txtMobile.Text = "" Then
                Err.SetError(txtMobile, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If
        Else
            If txtCompanyName.Text = "" Then
                Err.SetError(txtCompanyName, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If

            If TxtContactMob.Text = "" Then
                Err.SetError(TxtContactMob, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If

        End If
        Try
            If cmbDoctor.SelectedIndex = 0 Then
                Err.SetError(cmbDoctor, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
            End If

            ' State is called before cmd is used, as in the save handler.
            State()

            If OwnerType = 0 Then
                ' The person branch also writes patient_sex and Patient_Marital, which the insert
                ' does not set. Patient_Marital is placed unquoted, so its item data must be
                ' numeric.
                Sql = "update patient_details set patient_title='" & GetItemData(cmbTitle) & "',patient_firstname='" & Replace(Trim(txtFirstname.Text), "'", "''") & "',patient_lastname='" & Replace(Trim(txtLastName.Text), "'", "''") & "',patient_mi='" & Replace(Trim(txtMI.Text), "'", "''")
                Sql = Sql & "',patient_phone='" & Replace(Trim(txtPhone.Text), "'", "''") & "',patient_fax='" & Replace(Trim(txtFax.Text), "'", "''") & "',patient_mobile='" & Replace(Trim(txtMobile.Text), "'", "''") & "',patient_sex='" & GetItemData(cmbSex) & "',patient_doctor='" & GetItemData(cmbDoctor)
                Sql = Sql & "',patient_address1='" & Replace(Trim(txtAddress1.Text), "'", "''") & "',patient_zip='" & Replace(Trim(txtZip.Text), "'", "''")
                Sql = Sql & "',patient_city='" & Replace(Trim(txtCity.Text), "'", "''") & "',patient_state='" & Replace(Trim(txtState.Text), "'", "''") & "',patient_country='" & GetItemData(cmbCountry)
                Sql = Sql & "',patient_email='" & Replace(Trim(txtEmail.Text), "'", "''") & "',patient_reference='" & GetItemData(cmbReferral)
                Sql = Sql & "',patient_medication='" & Replace(Trim(txtMedication.Text), "'", "''") & "',patinet_notes='" & Replace(Trim(txtNotes.Text), "'", "''") & "',Patient_Marital =" & GetItemData(cmbmarital)
                Sql = Sql & ",patient_status = 1 where patientId=" & patientId
            Else

                ' The company branch leaves the title, last name and middle-initial columns as
                ' they were and refreshes the contact name and email.
                Sql = "update patient_details set patient_firstname='" & Replace(Trim(txtCompanyName.Text), "'", "''")
                Sql = Sql & "',patient_phone='" & Replace(Trim(TxtComoanyPhone.Text), "'", "''") & "',patient_fax='" & Replace(Trim(txtCompanyFax.Text), "'", "''") & "',patient_mobile='" & Replace(Trim(TxtContactMob.Text), "'", "''") & "',patient_doctor='" & GetItemData(cmbDoctor)
                Sql = Sql & "',patient_address1='" & Replace(Trim(txtAddress.Text), "'", "''") & "',patient_zip='" & Replace(Trim(TxtCompanyZipCode.Text), "'", "''")
                Sql = Sql & "',patient_city='" & Replace(Trim(txtCompanyCity.Text), "'", "''") & "',patient_state='" & Replace(Trim(txtCompanyState.Text), "'", "''") & "',patient_country='" & GetItemData(CmbCoCountry)
                Sql = Sql & "',patient_email='" & Replace(Trim(txtCompanyEmail.Text), "'", "''") & "',patient_reference='" & GetItemData(cmbReferral)
                Sql = Sql & "',patient_medication='" & Replace(Trim(txtMedication.Text), "'", "''") & "',patinet_notes='" & Replace(Trim(txtNotes.Text), "'", "''")
                ' The row is picked by the patientId field, so it must hold the owner being
                ' edited. Pet_Details and patient_diseases are not touched here.
                Sql = Sql & "',patient_status = 1,Patient_Contact_name='" & Replace(Trim(txtName.Text), "'", "''") & "',Patient_Contact_Email='" & Replace(Trim(txtcontactmail.Text), "'", "''") & "' where patientId=" & patientId
            End If


            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()


            ' ImagePath is cleared here as well, even though the edit copies no photo.
            ImagePath = ""
            MsgBox(msgEdited, , msgTitle)
            clearME()
            gridView()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, msgTitle)
        End Try


    End Sub

End Class
