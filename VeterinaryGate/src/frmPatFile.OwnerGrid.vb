' Loads owner records into gridPatient, copies a clicked owner row into the edit fields, and
' handles a few small input events. gridView builds a WHERE clause from the search controls and
' selects 32 owner columns from PATIENT_DETAILS into the shared dataset ds. It then hides all but
' the display columns and rebuilds OwnerDet_View from the same query. gridPatient_CellClick reads
' cells by fixed position from that result, so the SELECT column order in gridView and the cell
' indices in the click handler must change together. Both methods write patientId and
' Gs_SelectionFormula, which are held outside these methods.
Option Strict Off
Option Explicit On
Imports MySql.Data.MySqlClient
Imports PopupNotifier.Popup
Partial Public Class frmPatFile
	Inherits System.Windows.Forms.Form
	
	
	''' <summary>
	''' Rebuilds the owner grid from the current search filters, replacing any previous contents of
	''' ds, and recreates OwnerDet_View to match.
	''' </summary>
	Public Sub gridView()
		Dim where_clause As String = ""
		Dim localSql As String = ""
		Dim count As Integer
		' The patient filter applies only when the search box has text and patientId is non-zero.
		' where_clause is still empty here, so the first branch is the one taken.
		If Trim(txtSePatient.Text) <> "" Then
			If patientId <> 0 Then
				If where_clause = "" Then
					where_clause = " PATIENT_DETAILS.patientId=" & patientId
				Else
					where_clause = where_clause & " PATIENT_DETAILS.patientId=" & patientId
				End If
				' Gs_SelectionFormula is appended to rather than reset, so any earlier value is
				' kept and joined with "and".
				If Gs_SelectionFormula = "" Then
					Gs_SelectionFormula = " {PATIENT_DETAILS.patientId}=" & patientId
				Else
					Gs_SelectionFormula = Gs_SelectionFormula & " and {PATIENT_DETAILS.patientId}=" & patientId
				End If
			End If
		End If
		
		' Index 0 means no doctor was picked, and the list is then limited to Doctors_Ava.allEmp.
		' A doctor condition is therefore always added, so where_clause is never empty after this
		' block. Example: doctor item data 7 and sex item data 2 give "patient_doctor=7 and
		' patient_sex=2".
		If cmbSeDoctor.SelectedIndex > 0 Then
			If where_clause = "" Then
				where_clause = "patient_doctor=" & GetItemData(cmbSeDoctor)
			Else
				where_clause = where_clause & " and patient_doctor=" & GetItemData(cmbSeDoctor)
			End If
		Else
			If where_clause = "" Then
				where_clause = "patient_doctor In(" & Doctors_Ava.allEmp & ")"
			Else
				where_clause = where_clause & " and patient_doctor In(" & Doctors_Ava.allEmp & ")"
			End If
		End If
		If cmbSeSex.SelectedIndex > 0 Then
			If where_clause = "" Then
				where_clause = "patient_sex=" & GetItemData(cmbSeSex)
			Else
				where_clause = where_clause & " and patient_sex=" & GetItemData(cmbSeSex)
			End If
		End If
		If cmbSeCountry.SelectedIndex > 0 Then
			If where_clause = "" Then
				where_clause = "patient_country=" & GetItemData(cmbSeCountry)
			Else
				where_clause = where_clause & " and patient_country=" & GetItemData(cmbSeCountry)
			End If
		End If
		
		Call State()
		ds.Tables.Clear()
		' In the Basic version, pet rows are counted, and at 50 or more the owner query is capped
		' with TOP 50. Because of the descending patientId order added below, those are the 50
		' highest ids.
		If MyVersion = Version_Type.Basic Then
			If Not Dr.IsClosed Then Dr.Close()
			Sql = "SELECT Count(Pet_Details.Pet_ID) AS COP FROM Pet_Details"
			cmd.CommandText = Sql
			count = cmd.ExecuteScalar
			If Not Dr.IsClosed Then Dr.Close()
			If count >= 50 Then
				' Column positions matter: 0 patientId, 1 Owner, 2 Pet_Owner_SP, 3 Owner Type, 4
				' to 8 mobile, phone, fax, e-mail and city, 9 first name, 13 address, 14 zip, 15
				' sex, 16 country, 20 state, 24 image, 27 marital, 28 to 30 contact fields, 31
				' doctor. For companies, Owner is just patient_firstname.
				Sql = "SELECT top 50 PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, " & "PATIENT_DETAILS.Pet_Owner_SP, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], PATIENT_DETAILS.patient_mobile AS Mobile, " & "PATIENT_DETAILS.patient_phone AS Phone, PATIENT_DETAILS.patient_fax AS Fax, PATIENT_DETAILS.patient_email AS [E-Mail], PATIENT_DETAILS.patient_city AS City, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, " & "PATIENT_DETAILS.patient_lastname, PATIENT_DETAILS.patient_dob, PATIENT_DETAILS.patient_address1, PATIENT_DETAILS.patient_zip, " & "PATIENT_DETAILS.patient_sex, PATIENT_DETAILS.patient_country, PATIENT_DETAILS.patient_title, PATIENT_DETAILS.patient_group, " & "PATIENT_DETAILS.patient_insurance_no, PATIENT_DETAILS.patient_state, PATIENT_DETAILS.patient_genitic, PATIENT_DETAILS.patient_medication, " & "PATIENT_DETAILS.patient_reference, PATIENT_DETAILS.patient_image, PATIENT_DETAILS.patinet_notes, PATIENT_DETAILS.patient_entrydate, PATIENT_DETAILS.Patient_Marital, PATIENT_DETAILS.Patient_Contact_name, PATIENT_DETAILS.Patient_Contact_Mobile, PATIENT_DETAILS.Patient_Contact_Email,PATIENT_DETAILS.patient_doctor " & "FROM(PATIENT_DETAILS)"
			Else
				Sql = "SELECT PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, " & "PATIENT_DETAILS.Pet_Owner_SP, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], PATIENT_DETAILS.patient_mobile AS Mobile, " & "PATIENT_DETAILS.patient_phone AS Phone, PATIENT_DETAILS.patient_fax AS Fax, PATIENT_DETAILS.patient_email AS [E-Mail], PATIENT_DETAILS.patient_city AS City, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, " & "PATIENT_DETAILS.patient_lastname, PATIENT_DETAILS.patient_dob, PATIENT_DETAILS.patient_address1, PATIENT_DETAILS.patient_zip, " & "PATIENT_DETAILS.patient_sex, PATIENT_DETAILS.patient_country, PATIENT_DETAILS.patient_title, PATIENT_DETAILS.patient_group, " & "PATIENT_DETAILS.patient_insurance_no, PATIENT_DETAILS.patient_state, PATIENT_DETAILS.patient_genitic, PATIENT_DETAILS.patient_medication, " & "PATIENT_DETAILS.patient_reference, PATIENT_DETAILS.patient_image, PATIENT_DETAILS.patinet_notes, PATIENT_DETAILS.patient_entrydate, PATIENT_DETAILS.Patient_Marital, PATIENT_DETAILS.Patient_Contact_name, PATIENT_DETAILS.Patient_Contact_Mobile, PATIENT_DETAILS.Patient_Contact_Email,PATIENT_DETAILS.patient_doctor " & "FROM(PATIENT_DETAILS)"
			End If
		Else
			Sql = "SELECT PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, " & "PATIENT_DETAILS.Pet_Owner_SP, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], PATIENT_DETAILS.patient_mobile AS Mobile, " & "PATIENT_DETAILS.patient_phone AS Phone, PATIENT_DETAILS.patient_fax AS Fax, PATIENT_DETAILS.patient_email AS [E-Mail], PATIENT_DETAILS.patient_city AS City, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, " & "PATIENT_DETAILS.patient_lastname, PATIENT_DETAILS.patient_dob, PATIENT_DETAILS.patient_address1, PATIENT_DETAILS.patient_zip, " & "PATIENT_DETAILS.patient_sex, PATIENT_DETAILS.patient_country, PATIENT_DETAILS.patient_title, PATIENT_DETAILS.patient_group, " & "PATIENT_DETAILS.patient_insurance_no, PATIENT_DETAILS.patient_state, PATIENT_DETAILS.patient_genitic, PATIENT_DETAILS.patient_medication, " & "PATIENT_DETAILS.patient_reference, PATIENT_DETAILS.patient_image, PATIENT_DETAILS.patinet_notes, PATIENT_DETAILS.patient_entrydate, PATIENT_DETAILS.Patient_Marital, PATIENT_DETAILS.Patient_Contact_name, PATIENT_DETAILS.Patient_Contact_Mobile, PATIENT_DETAILS.Patient_Contact_Email,PATIENT_DETAILS.patient_doctor " & "FROM(PATIENT_DETAILS)"
		End If
		If Not Dr.IsClosed Then Dr.Close()
		
		' Because of the doctor condition above, this test always passes and the filters are
		' wrapped in one parenthesised group.
		If where_clause <> "" Then
			Sql = Sql & " where (" & where_clause & ") "
		End If
		
		
		' Grouping on patientId together with every selected field returns one row per owner.
		Sql = Sql & "GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, " & "PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_phone, PATIENT_DETAILS.patient_fax, PATIENT_DETAILS.patient_email, " & "PATIENT_DETAILS.patient_city, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, " & "PATIENT_DETAILS.patient_lastname, PATIENT_DETAILS.patient_dob, PATIENT_DETAILS.patient_address1, PATIENT_DETAILS.patient_zip, " & "PATIENT_DETAILS.patient_sex, PATIENT_DETAILS.patient_country, PATIENT_DETAILS.patient_title, PATIENT_DETAILS.patient_group, " & "PATIENT_DETAILS.patient_insurance_no, PATIENT_DETAILS.patient_state, PATIENT_DETAILS.patient_genitic, PATIENT_DETAILS.patient_medication, " & "PATIENT_DETAILS.patient_reference, PATIENT_DETAILS.patient_image, PATIENT_DETAILS.patinet_notes, PATIENT_DETAILS.patient_entrydate, PATIENT_DETAILS.Patient_Marital, PATIENT_DETAILS.patient_sex, PATIENT_DETAILS.Patient_Contact_name, PATIENT_DETAILS.Patient_Contact_Mobile, PATIENT_DETAILS.Patient_Contact_Email,PATIENT_DETAILS.patient_doctor"
		
		' ORDER BY is added only to the command text, not to Sql, because Sql is reused below as
		' the view body.
		cmd.CommandText = Sql & " Order By PATIENT_DETAILS.patientId DESC"
		ad.SelectCommand = cmd
		ad.Fill(ds, "PATIENT_DETAILS")
		gridPatient.DataSource = ds.Tables("PATIENT_DETAILS")
		
		With gridPatient
			' Only Owner, Owner Type, Mobile, Phone, Fax, E-Mail and City (columns 1 and 3 to 8)
			' stay visible. The hidden columns still feed the click handler.
			.Columns.Item(0).Visible = False
			.Columns.Item(2).Visible = False
			.Columns.Item(9).Visible = False
			.Columns.Item(10).Visible = False
			.Columns.Item(11).Visible = False
			.Columns.Item(12).Visible = False
			.Columns.Item(13).Visible = False
			.Columns.Item(14).Visible = False
			.Columns.Item(15).Visible = False
			.Columns.Item(16).Visible = False
			.Columns.Item(17).Visible = False
			.Columns.Item(18).Visible = False
			.Columns.Item(19).Visible = False
			.Columns.Item(20).Visible = False
			.Columns.Item(21).Visible = False
			.Columns.Item(22).Visible = False
			.Columns.Item(23).Visible = False
			.Columns.Item(24).Visible = False
			.Columns.Item(25).Visible = False
			.Columns.Item(26).Visible = False
			.Columns.Item(27).Visible = False
			.Columns.Item(28).Visible = False
			.Columns.Item(29).Visible = False
			.Columns.Item(30).Visible = False
			.Columns.Item(31).Visible = False
		End With
		Call State()
		If Not Dr.IsClosed Then Dr.Close()
		' The drop error is swallowed so that the first run, when the view does not exist yet,
		' still reaches the create step.
		Try
			cmd.CommandText = "Drop view OwnerDet_View"
			cmd.ExecuteNonQuery()
		Catch ex As Exception
		End Try
		' The view stores the current filtered query, so it reflects the last search made in this
		' grid.
		cmd.CommandText = "create view OwnerDet_View as " & Sql
		cmd.ExecuteNonQuery()
	End Sub
	
	''' <summary>
	''' Copies the clicked row into either the person or the company fields, selected by
	''' Pet_Owner_SP. It then switches the form into owner mode and enables the print buttons.
	''' </summary>
	Private Sub gridPatient_CellClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridPatient.CellClick
		cmdPriList.Enabled = True
		cmdPriPatient.Enabled = True
		
		
		Dim i As Short
		Try
			With gridPatient
				i = .CurrentCell.RowIndex
				' If reading the row fails, for example on an empty cell value, the catch block
				' puts the form into new-entry state instead.
				patientId = CInt(.Rows(i).Cells(0).Value.ToString)
				
				' Pet_Owner_SP is 0 for a person and anything else for a company, matching the IIf
				' expressions in the gridView query.
				OwnerType = CByte(.Rows(i).Cells(2).Value)
				If OwnerType = 0 Then
					RDPerson.Checked = True
					RDCompany.Checked = False
					txtFirstname.Text = .Rows(i).Cells(9).Value.ToString
					txtMI.Text = .Rows(i).Cells(10).Value.ToString
					txtLastName.Text = .Rows(i).Cells(11).Value.ToString
					txtMobile.Text = .Rows(i).Cells(4).Value.ToString
					txtPhone.Text = .Rows(i).Cells(5).Value.ToString
					txtFax.Text = .Rows(i).Cells(6).Value.ToString
					txtAddress1.Text = .Rows(i).Cells(13).Value.ToString
					txtZip.Text = .Rows(i).Cells(14).Value.ToString
					txtCity.Text = .Rows(i).Cells(8).Value.ToString
					txtState.Text = .Rows(i).Cells(20).Value.ToString
					txtEmail.Text = .Rows(i).Cells(7).Value.ToString
					' Null lookup values become 0 before Val, so the combo is asked for item 0
					' instead of failing on DBNull.
					SelectCombo(cmbCountry, Val(IIf(IsDBNull(.Rows(i).Cells(16).Value), 0, .Rows(i).Cells(16).Value)), "")
					SelectCombo(Me.cmbmarital, Val(IIf(IsDBNull(.Rows(i).Cells(27).Value), 0, .Rows(i).Cells(27).Value)), "")
					SelectCombo(cmbSex, Val(IIf(IsDBNull(.Rows(i).Cells(15).Value), 0, .Rows(i).Cells(15).Value)), "")
					SelectCombo(cmbTitle, Val(IIf(IsDBNull(.Rows(i).Cells(17).Value), 0, .Rows(i).Cells(17).Value)), "")
				Else
					RDCompany.Checked = True
					RDPerson.Checked = False
					' A company name is stored in the first-name column 9, which is why the query
					' shows only patient_firstname as Owner for companies.
					txtCompanyName.Text = .Rows(i).Cells(9).Value.ToString
					TxtComoanyPhone.Text = .Rows(i).Cells(5).Value.ToString
					txtCompanyFax.Text = .Rows(i).Cells(6).Value.ToString
					txtAddress.Text = .Rows(i).Cells(13).Value.ToString
					TxtCompanyZipCode.Text = .Rows(i).Cells(14).Value.ToString
					txtCompanyCity.Text = .Rows(i).Cells(8).Value.ToString
					txtCompanyState.Text = .Rows(i).Cells(20).Value.ToString
					txtCompanyEmail.Text = .Rows(i).Cells(7).Value.ToString
					SelectCombo(CmbCoCountry, Val(IIf(IsDBNull(.Rows(i).Cells(16).Value), 0, .Rows(i).Cells(16).Value)), "")
					' For the contact fields, a null value is shown as the text "0" rather than
					' left blank.
					txtName.Text = IIf(IsDBNull(.Rows(i).Cells(28).Value), 0, .Rows(i).Cells(28).Value)
					TxtContactMob.Text = IIf(IsDBNull(.Rows(i).Cells(4).Value), 0, .Rows(i).Cells(4).Value)
					txtcontactmail.Text = IIf(IsDBNull(.Rows(i).Cells(30).Value), 0, .Rows(i).Cells(30).Value)
				End If
				SelectCombo(cmbDoctor, Val(IIf(IsDBNull(.Rows(i).Cells(31).Value), 0, .Rows(i).Cells(31).Value)), "")
				SelectCombo(cmbReferral, Val(IIf(IsDBNull(.Rows(i).Cells(23).Value), 0, .Rows(i).Cells(23).Value)), "")
				txtMedication.Text = .Rows(i).Cells(22).Value.ToString
				txtNotes.Text = .Rows(i).Cells(25).Value.ToString
				OwnerDoctor = Val(IIf(IsDBNull(.Rows(i).Cells(31).Value), 0, .Rows(i).Cells(31).Value))
				' The two default photos are stored as relative paths and are made absolute
				' against the application folder. Example: "Images\PatPhoto\man.jpg" becomes
				' BaseDirectory & "\Images\PatPhoto\man.jpg".
				imageCell = (.Rows(i).Cells(24).Value.ToString)
				If imageCell = "Images\PatPhoto\man.jpg" Or imageCell = "Images\PatPhoto\female photo.jpg" Then
					imageCell = System.AppDomain.CurrentDomain.BaseDirectory & "\" & imageCell
				End If
				pbPatient.ImageLocation = 0
				pbPatient.ImageLocation = ""
				pbPatient.ImageLocation = imageCell
				' A stored value of "0" means the owner has no photo, so the picture box is
				' cleared.
				If imageCell = "0" Then
					pbPatient.ImageLocation = ""
				End If
				ImagePath = imageCell
				Try
					cmdPriPatient.Text = "Print Owner"
				Catch ee As Exception
					
				End Try
				' The appended search formula from gridView is replaced with a filter on this one
				' owner only.
				Gs_SelectionFormula = ""
				Gs_SelectionFormula = "{PATIENT_DETAILS.patientId}  = " & patientId
				
				' Leaves pet mode: pet fields are cleared, the pet grid is hidden, and the
				' pet-only controls are disabled, while owner details stay editable.
				ClearPet()
				Me.cmbGenitic.Enabled = True
				Me.txtMedication.Enabled = True
				Me.cmbReferral.Enabled = True
				Me.cmdClosePets.Visible = False
				LblPets.Visible = False
				CmdAddPet.Text = "Add Animal"
				Me.gridViewPets.Visible = False
				Me.gridPatient.Visible = True
				GroupBox2.Enabled = True
				GroupBox1.Enabled = False
				clbDisease.Enabled = False
				dtpBirth.Enabled = False
				GroupBox3.Text = "Animal Photo"
				pbPatient.ImageLocation = imageCell
				OwnerImage = imageCell
				ImagePath = imageCell
				LoadCmbGroupBy(0)
			End With
			' A stored record is now shown, so Edit is enabled and Save is disabled. The catch
			' block does the reverse.
			cmdEdit.Enabled = True
			FormValidate(Me)
			cmdSave.Enabled = False
		Catch ex As Exception
			cmdSave.Enabled = True
			FormValidate(Me)
			cmdEdit.Enabled = False
			Gs_SelectionFormula = ""
			Gs_SelectionFormula = "{PATIENT_DETAILS.patientId}  = " & patientId
		End Try
	End Sub
	
	Private Sub txtPhone_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPhone.TextChanged
		IsNumber(txtPhone)
	End Sub
	
	Private Sub txtFax_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtFax.TextChanged
		IsNumber(txtFax)
	End Sub

	Private Sub txtMobile_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMobile.TextChanged
		IsNumber(txtMobile)
	End Sub
	
	Private Sub txtZip_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtZip.TextChanged
		' Assigning Text moves the caret to the start, so End is sent to put it back. The nested
		' TextChanged call finds the text already upper-case.
		txtZip.Text = UCase(txtZip.Text)
		SendKeys.Send("{End}")
	End Sub
	
	''' <summary>
	''' Opens the default mail client for the company e-mail when RDCompany is checked, otherwise
	''' for the person e-mail. It shows a message instead when that field is empty.
	''' </summary>
	Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
		If RDCompany.Checked = False Then
			If txtEmail.Text <> "" Then
				System.Diagnostics.Process.Start("mailto:" & txtEmail.Text)
			Else
				MsgBox("This Owner has no Email", MsgBoxStyle.Information, msgTitle)
			End If
		Else
			If txtCompanyEmail.Text <> "" Then
				System.Diagnostics.Process.Start("mailto:" & txtCompanyEmail.Text)
			Else
				MsgBox("That Company has no Email", MsgBoxStyle.Information, msgTitle)
			End If
		End If
	End Sub
	
	''' <summary>
	''' Item 0 acts as "select all". Checking or unchecking it sets every other item the same way,
	''' and item 0 is then re-derived from the rest. Example: with items 0 to 3 all checked,
	''' unchecking item 2 leaves 2 of 3 checked, so item 0 is unchecked.
	''' </summary>
	Private Sub clbDisease_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles clbDisease.SelectedIndexChanged
		Dim Counts
		Dim i
		Try
			' The bulk set runs only when item 0 itself is the selected entry. A click on any
			' other item skips straight to the recount.
			If clbDisease.SelectedIndex = 0 And clbDisease.GetItemChecked(0) Then
				For i = 1 To clbDisease.Items.Count - 1
					clbDisease.SetItemChecked(i, True)
				Next 
			ElseIf clbDisease.SelectedIndex = 0 And Not clbDisease.GetItemChecked(0) Then 
				For i = 1 To clbDisease.Items.Count - 1
					clbDisease.SetItemChecked(i, False)
				Next 
			End If
			Counts = 0
			For i = 1 To clbDisease.Items.Count - 1
				If clbDisease.GetItemChecked(i) = True Then
					Counts = Counts + 1
				End If
			Next 
			' Item 0 ends up checked only when every item from 1 upward is checked.
			If clbDisease.Items.Count - 1 = Counts Then
				clbDisease.SetItemChecked(0, True)
			Else
				clbDisease.SetItemChecked(0, False)
			End If
		Catch ex As Exception
		End Try
	End Sub
End Class
