' Handles the animal side of the owner form: listing animals in gridViewPets, loading a clicked
' row into the animal fields, and adding or editing an animal with its condition list. ViewPets
' builds a filter from the search controls, fills the shared DataSet table "PeT_DETAILS" and
' stores the same query as the view PetDet_View. gridViewPets_CellClick reads that table's columns
' by position, so the SELECT column order and the cell indexes must change together.
' CmdAddPet_Click uses its own caption as its mode, which CellClick or its own first click sets,
' and after saving it calls CmdPets_Click to reload the list. Small handlers maintain the Pet_Type
' list and reload the breed and sex status combos when the type or sex changes.
Imports System.Data.OleDb
Imports System.IO
Partial Public Class frmPatFile
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Fills the animal fields from the clicked row and puts CmdAddPet in edit mode. Any error,
    ''' such as a click with no current cell or an unexpected cell value, is swallowed by the outer
    ''' Try and leaves the fields partly filled.
    ''' </summary>
    Private Sub gridViewPets_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridViewPets.CellClick
        cmdEdit.Enabled = False
        CmdAddPet.Text = "Edit Animal"
        GroupBox1.Enabled = True
        clbDisease.Enabled = True
        dtpBirth.Enabled = True
        cmdPriPatient.Enabled = True
        Try
            Dim CurRow As Short
            With gridViewPets
                CurRow = .CurrentCell.RowIndex
                ' Cell indexes follow the SELECT order in ViewPets: 0 is Pet_ID, 10 to 12 the
                ' insurance, provider and doctor ids, 13 the photo path, 14 the condition list, 15
                ' the birth date, 16 to 18 the type, breed and sex ids, and 23 the sex status id.
                PetId = .Rows(CurRow).Cells(0).Value
                txtFile.Text = .Rows(CurRow).Cells(1).Value.ToString
                TXTPetName.Text = .Rows(CurRow).Cells(2).Value.ToString
                TXTPetNumber.Text = .Rows(CurRow).Cells(3).Value.ToString
                TxtSilcScreen.Text = .Rows(CurRow).Cells(4).Value.ToString
                txtInsurance.Text = .Rows(CurRow).Cells(7).Value.ToString
                ' A null id becomes 0, which is passed to SelectCombo in place of a real id. The
                ' other combos below are set the same way.
                SelectCombo(cmbDoctor, Val(IIf(IsDBNull(.Rows(CurRow).Cells(12).Value), 0, .Rows(CurRow).Cells(12).Value)), "")
                SelectCombo(cmbInsurance, Val(IIf(IsDBNull(.Rows(CurRow).Cells(10).Value), 0, .Rows(CurRow).Cells(10).Value)), "")
                SelectCombo(cmbGroup, Val(IIf(IsDBNull(.Rows(CurRow).Cells(11).Value), 0, .Rows(CurRow).Cells(11).Value)), "")
                SelectCombo(CmbPetType, Val(IIf(IsDBNull(.Rows(CurRow).Cells(16).Value), 0, .Rows(CurRow).Cells(16).Value)), "")
                SelectCombo(cmbGenitic, Val(IIf(IsDBNull(.Rows(CurRow).Cells(17).Value), 0, .Rows(CurRow).Cells(17).Value)), "")
                SelectCombo(CmbPetSex, Val(IIf(IsDBNull(.Rows(CurRow).Cells(18).Value), 0, .Rows(CurRow).Cells(18).Value)), "")
                SelectCombo(CmbSexStatus, Val(IIf(IsDBNull(.Rows(CurRow).Cells(23).Value), 0, .Rows(CurRow).Cells(23).Value)), "")
                ' A null photo becomes the number 0, so imageCell then reads "0" and the picture
                ' is cleared further down. The two stock photos are stored as paths relative to
                ' the program folder, so the base directory is put in front of them.
                imageCell = IIf(IsDBNull(.Rows(CurRow).Cells(13).Value), 0, .Rows(CurRow).Cells(13).Value)
                If imageCell = "Images\PatPhoto\man.jpg" Or imageCell = "Images\PatPhoto\female photo.jpg" Then
                    imageCell = AppDomain.CurrentDomain.BaseDirectory & "\" & imageCell
                End If

                pbPatient.ImageLocation = 0
                pbPatient.ImageLocation = ""
                pbPatient.ImageLocation = imageCell

                If imageCell = "0" Then pbPatient.ImageLocation = ""

                ' CmdAddPet_Click writes ImagePath back as Pet_Iamage, so an edit without a new
                ' photo keeps this one.
                ImagePath = imageCell
                Dim strDisease As String
                ' A null list becomes a single space, so the split gives one blank element. That
                ' element checks nothing at once, and the loop below skips it.
                strDisease = IIf(IsDBNull(.Rows(CurRow).Cells(14).Value), " ", .Rows(CurRow).Cells(14).Value)
                Dim ValArr As Object
                Dim blnVal As Boolean
                Try
                    ValArr = Split(strDisease, ",")
                    blnVal = True
                    ' The list is stored as "0," when the first item was checked, so a leading 0
                    ' checks every item and anything else starts with all of them unchecked. For
                    ' example, "3,7," unchecks all and then checks 3 and 7.
                    If Trim(ValArr(0)) <> "" AndAlso ValArr(0) = 0 Then
                        blnVal = True
                    Else
                        blnVal = False
                    End If
                    For I = 0 To clbDisease.Items.Count - 1

                        clbDisease.SetItemChecked(I, blnVal)
                    Next
                    Dim chval As Integer
                    For I = 0 To UBound(ValArr)
                        Try
                            ' Elements that are not whole numbers, such as the empty one after the
                            ' trailing comma of "3,7,", fail this conversion and jump to the label
                            ' at the end of the loop.
                            chval = ValArr(I)
                        Catch ex2 As Exception
                            GoTo 0
                        End Try
                        CheckItem(clbDisease, True, ValArr(I), "")
0:
                    Next
                Catch ex As Exception
                End Try


                ' A missing birth date shows today's date.
                dtpBirth.Value = IIf(IsDBNull(.Rows(CurRow).Cells(15).Value), Now(), .Rows(CurRow).Cells(15).Value)
                ApplyFormat(dtpBirth)
                GroupBox3.Text = "Animal Photo"
                If Not imageCell = "0" Then pbPatient.ImageLocation = imageCell
                cmdPriPatient.Text = "Print Animal"
                ' Switches the Group By choices to the ones for the animal list.
                LoadCmbGroupBy(1)

            End With

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Lists animals in gridViewPets. First = 0 limits them to birth dates between Dtfrom and Dtto,
    ''' and any other value drops that limit. The search combos treat index 0 as no choice.
    ''' </summary>
    Private Sub ViewPets(Optional ByVal First As Byte = 0)

        cmdClosePets.Visible = True
        LblPets.Visible = True
        gridViewPets.Visible = True
        gridPatient.Visible = False
        GroupBox2.Enabled = False
        cmbGenitic.Enabled = True
        txtMedication.Enabled = False
        cmbReferral.Enabled = False
        cmdEdit.Enabled = False
        wCond = ""
        Dim S As String
        S = ""
        ' Dates go in as #MM/dd/yyyy# with the invariant culture, the date literal form Access SQL
        ' reads, so the user's regional date format does not change the filter.
        If First = 0 Then wCond = " Pet_Details.Pet_DBO >=#" & Dtfrom.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "# and Pet_Details.Pet_DBO <=#" & Dtto.Value.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) & "#"
        ' The animal id filter needs both some text in the search box and a loaded owner.
        ' CmdPets_Click empties the box, so its list is not narrowed this way.
        If Not Trim(txtSePatient.Text) = "" Then
            If Not patientId = 0 Then
                If wCond = "" Then
                    wCond = " PET_DETAILS.Pet_ID=" & SEPetId
                Else
                    wCond = wCond & " and PET_DETAILS.Pet_ID=" & SEPetId
                End If
            End If
        End If
        If cmbSeDoctor.SelectedIndex > 0 Then
            If wCond = "" Then
                wCond = "PET_DETAILS.Pet_Doctor=" & GetItemData(cmbSeDoctor, -1)
            Else
                wCond = wCond & " and PET_DETAILS.Pet_Doctor=" & GetItemData(cmbSeDoctor, -1)
            End If

        Else
            ' With no doctor chosen, the list is still limited to the doctors in allEmp, so wCond
            ' is never empty after this block.
            If wCond = "" Then
                wCond = "PET_DETAILS.Pet_Doctor In(" & allEmp & ")"
            Else
                wCond = wCond & " and PET_DETAILS.Pet_Doctor In(" & allEmp & ")"

            End If
        End If
        If cmbSeGroup.SelectedIndex > 0 Then
            If wCond = "" Then
                wCond = "PET_DETAILS.Pet_Provider=" & GetItemData(cmbSeGroup, -1)
            Else
                wCond = wCond & " and PET_DETAILS.Pet_Provider=" & GetItemData(cmbSeGroup, -1)
            End If
        End If
        If cmbSeInsuCo.SelectedIndex > 0 Then
            If wCond = "" Then
                wCond = "PET_DETAILS.Pet_Ins_Co=" & GetItemData(cmbSeInsuCo, -1)
            Else
                wCond = wCond & " and PET_DETAILS.Pet_Ins_Co=" & GetItemData(cmbSeInsuCo, -1)
            End If
        End If
        If CmbSePetType.SelectedIndex > 0 Then
            If wCond = "" Then
                wCond = "PET_DETAILS.Type_Id=" & GetItemData(CmbSePetType, -1)
            Else
                wCond = wCond & " and PET_DETAILS.Type_Id=" & GetItemData(CmbSePetType, -1)
            End If
        End If

        If CmbBreed.SelectedIndex > 0 Then
            If wCond = "" Then
                wCond = "PET_DETAILS.Pet_Breed=" & GetItemData(CmbBreed, -1)
            Else
                wCond = wCond & " and PET_DETAILS.Pet_Breed=" & GetItemData(CmbBreed, -1)
            End If
        End If
        If cmbSeSex.SelectedIndex > 0 Then
            If wCond = "" Then
                wCond = "PET_DETAILS.Pet_Sex=" & GetItemData(cmbSeSex, -1)
            Else
                wCond = wCond & " and PET_DETAILS.Pet_Sex=" & GetItemData(cmbSeSex, -1)

            End If
        End If
        State()

        ' Every table in the shared DataSet is dropped, not only the animal table.
        ds.Tables.Clear()

        ' When unchecked, only the loaded owner's animals are shown; when checked, animals of all
        ' owners that pass the filter are shown. The INNER JOINs leave out any animal whose owner,
        ' doctor, sex or type row is missing, while insurance, provider, breed and sex status may
        ' be missing and come back null.
        If ChkPets.Checked = False Then
            Sql = "SELECT Pet_Details.Pet_ID, Pet_Details.Pet_File AS [File #], Pet_Details.Pet_Name AS Animal, Pet_Details.Pet_Number AS [Tag #], Pet_Details.Pet_SilcScreen AS [Microchip  #], EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS Doctor, Patient_Insurances.Ins_name AS [Insurance Co], Pet_Details.Pet_Ins_Number AS [Insurance#], groubs.groub_name AS Provider, Pet_Details.Pet_Owner_Id, Pet_Details.Pet_Ins_Co, Pet_Details.Pet_Provider, Pet_Details.Pet_Doctor, Pet_Details.Pet_Iamage, Pet_Details.Pet_Disease, Pet_Details.Pet_DBO AS [Birth Date], Pet_Details.Type_Id, Pet_Details.Pet_Breed, Pet_Details.Pet_Sex, SEX.Sex, Sex_Status.StatusName, Pet_Type.Pet_Type, Genitic.Genitic, Pet_Details.Pet_Sex_Status FROM (((((((Pet_Details INNER JOIN PATIENT_DETAILS ON Pet_Details.Pet_Owner_Id = PATIENT_DETAILS.patientId) LEFT JOIN Patient_Insurances ON Pet_Details.Pet_Ins_Co = Patient_Insurances.InsId) LEFT JOIN groubs ON Pet_Details.Pet_Provider = groubs.groub_id) INNER JOIN EMPLOYEES ON Pet_Details.Pet_Doctor = EMPLOYEES.empId) INNER JOIN SEX ON Pet_Details.Pet_Sex = SEX.SexId) LEFT JOIN Genitic ON Pet_Details.Pet_Breed = Genitic.Id) INNER JOIN Pet_Type ON Pet_Details.Type_Id = Pet_Type.Type_Id) LEFT JOIN Sex_Status ON Pet_Details.Pet_Sex_Status = Sex_Status.Status_Id where  Pet_Details.Pet_Owner_Id=" & patientId
            If Not wCond = "" Then Sql = Sql & " and  (" & wCond & ")  "
            If RDPerson.Checked Then
                ' OwnerType is 0 when the person name goes in the heading and 1 when the company
                ' name does.
                OwnerType = 0

                LblPets.Text = "All Animals For : " & txtFirstname.Text & " " & txtMI.Text & " " & txtLastName.Text

            Else
                OwnerType = 1
                LblPets.Text = "All Animals For : " & Trim(txtCompanyName.Text)
            End If
        Else
            Sql = "SELECT Pet_Details.Pet_ID, Pet_Details.Pet_File AS [File #], Pet_Details.Pet_Name AS Animal, Pet_Details.Pet_Number AS [Tag #], Pet_Details.Pet_SilcScreen AS [Microchip  #], EMPLOYEES.emp_firstname+' '+EMPLOYEES.emp_lastname AS Doctor, Patient_Insurances.Ins_name AS [Insurance Co], Pet_Details.Pet_Ins_Number AS [Insurance#], groubs.groub_name AS Provider, Pet_Details.Pet_Owner_Id, Pet_Details.Pet_Ins_Co, Pet_Details.Pet_Provider, Pet_Details.Pet_Doctor, Pet_Details.Pet_Iamage, Pet_Details.Pet_Disease, Pet_Details.Pet_DBO AS [Birth Date], Pet_Details.Type_Id, Pet_Details.Pet_Breed, Pet_Details.Pet_Sex, SEX.Sex, Sex_Status.StatusName, Pet_Type.Pet_Type, Genitic.Genitic, Pet_Details.Pet_Sex_Status FROM (((((((Pet_Details INNER JOIN PATIENT_DETAILS ON Pet_Details.Pet_Owner_Id = PATIENT_DETAILS.patientId) LEFT JOIN Patient_Insurances ON Pet_Details.Pet_Ins_Co = Patient_Insurances.InsId) LEFT JOIN groubs ON Pet_Details.Pet_Provider = groubs.groub_id) INNER JOIN EMPLOYEES ON Pet_Details.Pet_Doctor = EMPLOYEES.empId) INNER JOIN SEX ON Pet_Details.Pet_Sex = SEX.SexId) LEFT JOIN Genitic ON Pet_Details.Pet_Breed = Genitic.Id) INNER JOIN Pet_Type ON Pet_Details.Type_Id = Pet_Type.Type_Id) LEFT JOIN Sex_Status ON Pet_Details.Pet_Sex_Status = Sex_Status.Status_Id"
            If Not wCond = "" Then Sql = Sql & " where  (" & wCond & ")  "
            LblPets.Text = "All Animals Search Results"
        End If
        If ds.Tables.Contains("PeT_DETAILS") Then
            ds.Tables.Remove("PeT_DETAILS")
        End If
        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "PeT_DETAILS")
        gridViewPets.DataSource = ds.Tables("PeT_DETAILS")
        Dim CurGrid As DataGridView
        CurGrid = gridViewPets
        ' Ids and raw fields used by gridViewPets_CellClick are hidden but stay in the table.
        ' Hiding a column keeps the indexes, while removing one from the SELECT shifts every index
        ' after it.
        CurGrid.Columns(0).Visible = False
        CurGrid.Columns(9).Visible = False
        CurGrid.Columns(10).Visible = False
        CurGrid.Columns(11).Visible = False
        CurGrid.Columns(12).Visible = False
        CurGrid.Columns(13).Visible = False
        CurGrid.Columns(14).Visible = False
        CurGrid.Columns(15).DefaultCellStyle.Format = DateFormate
        CurGrid.Columns(16).Visible = False
        CurGrid.Columns(17).Visible = False
        CurGrid.Columns(18).Visible = False
        CurGrid.Columns(19).HeaderCell.Value = "Sex"
        CurGrid.Columns(20).HeaderCell.Value = "Sex Status"
        CurGrid.Columns(21).HeaderCell.Value = "Animal Type"
        CurGrid.Columns(22).HeaderCell.Value = "Breed"
        CurGrid.Columns(23).Visible = False
        State()
        ' The shared reader is closed before cmd is used again below.
        If Not Dr.IsClosed Then Dr.Close()
        ' The drop fails when the view does not exist yet, and that error is ignored. The create
        ' after it is not inside a Try, so its errors reach the caller.
        Try
            cmd.CommandText = "Drop view PetDet_View"
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        ' PetDet_View holds the exact query of the list on screen, filters included.
        cmd.CommandText = "create view PetDet_View as " & Sql
        cmd.ExecuteNonQuery()

    End Sub
    ''' <summary>
    ''' Type 0 fills the owner grouping choices and any other value fills the animal ones. In both
    ''' cases "None" is first and selected.
    ''' </summary>
    Private Sub LoadCmbGroupBy(ByVal Type As Byte)
        cmbGroupBy.Items.Clear()
        cmbGroupBy.Items.Add("None")
        If Type = 0 Then
            cmbGroupBy.Items.Add("Owner Type")
            cmbGroupBy.Items.Add("Doctor")
            cmbGroupBy.Items.Add("City")
            cmbGroupBy.Items.Add("Country")
        Else
            cmbGroupBy.Items.Add("Owner")
            cmbGroupBy.Items.Add("Doctor")
            cmbGroupBy.Items.Add("Insurance")
            cmbGroupBy.Items.Add("Provider")
            cmbGroupBy.Items.Add("Breed")
            cmbGroupBy.Items.Add("Animal Type")
            cmbGroupBy.Items.Add("Animal Sex")
        End If
        cmbGroupBy.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Opens Panel2 with an empty box for typing a new animal type, which cmdAdd_Click saves.
    ''' </summary>
    Private Sub PicAddNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicAddNew.Click
        nCurr.Text = ""
        Panel2.Visible = True
    End Sub

    Private Sub PicDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicDelete.Click
        ' Index 0 is the "-Select-" entry, so there is no type to delete.
        If CmbPetType.SelectedIndex = 0 Then Exit Sub
        State()
        If Not Dr.IsClosed Then Dr.Close()
        nCurr.Text = ""
        Panel2.Visible = False
        If MsgBox(msgDeleteCo, MsgBoxStyle.OkCancel, Clinic) = MsgBoxResult.Ok Then
            Sql = "Delete * from Pet_Type where Type_Id = " & GetItemData(CmbPetType, -1)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            ' After the delete, the combo is rebuilt from the table.
            CmbPetType.Items.Clear()
            LoadCombo(CmbPetType, "Pet_Type", "select Type_Id as code,Pet_Type as name from Pet_Type order by Pet_Type", "-Select-", 0)
        Else
            Exit Sub
        End If
    End Sub

    Private Sub Label72_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label72.Click
        Panel2.Visible = False
    End Sub

    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        ' An empty or blank name is refused, and the error icon is placed on CmbPetType.
        If Trim(nCurr.Text).Equals("") Then
            Err.SetError(CmbPetType, "Cannot leave Payment Blank !")
            Exit Sub
        Else
            Err.Clear()
        End If
        State()
        If Not Dr.IsClosed Then Dr.Close()

        ' The name goes in as a positional OleDb parameter, so quotes in it do not break the
        ' statement.
        Sql = "Insert into Pet_Type(Pet_Type) values(?)"
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@PetType", Trim(nCurr.Text))
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        MsgBox(msgSuccess, MsgBoxStyle.Information, Clinic)
        CmbPetType.Focus()
        CmbPetType.Items.Clear()
        ' The list is reloaded so the new type appears in its sorted place.
        LoadCombo(CmbPetType, "Pet_Type", "select Type_Id as code,Pet_Type as name from Pet_Type order by Pet_Type", "-Select-", 0)
        nCurr.Text = ""
        Panel2.Visible = False
    End Sub

    Private Sub Label71_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label71.Click

    End Sub


    ''' <summary>
    ''' Limits the breed choices to the chosen animal type, or shows every breed when the
    ''' placeholder is selected. The search breed combo is handled the same way below.
    ''' </summary>
    Private Sub CmbPetType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbPetType.SelectedIndexChanged
        If CmbPetType.SelectedIndex = 0 Then
            LoadComboAdd(cmbGenitic, "Genitic", "select id as code,Genitic as name from Genitic order by Genitic", "-Select-", "-Add New-", 0)
        Else
            LoadComboAdd(cmbGenitic, "Genitic", "select id as code,Genitic as name from Genitic where Type_Id =" & GetItemData(CmbPetType, -1) & " order by Genitic", "-Select-", "-Add New-", 0)
        End If
    End Sub

    Private Sub CmbSePetType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbSePetType.SelectedIndexChanged
        If CmbSePetType.SelectedIndex = 0 Then
            LoadComboAdd(CmbBreed, "Genitic", "select id as code,Genitic as name from Genitic order by Genitic", "-Select-", "-Add New-", 0)
        Else
            LoadComboAdd(CmbBreed, "Genitic", "select id as code,Genitic as name from Genitic where Type_Id =" & GetItemData(CmbSePetType, -1) & " order by Genitic", "-Select-", "-Add New-", 0)
        End If
    End Sub

    ''' <summary>
    ''' Limits the sex status choices to those stored for the chosen sex.
    ''' </summary>
    Private Sub CmbPetSex_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbPetSex.SelectedIndexChanged
        If CmbPetSex.SelectedIndex = 0 Then
            LoadCombo(CmbSexStatus, "sex_Status", "select Status_Id as code,StatusName as name from sex_Status ", "Select", 0)
        Else
            LoadCombo(CmbSexStatus, "sex_Status", "select Status_Id as code,StatusName as name from sex_Status where SexId=" & GetItemData(CmbPetSex, -1), "Select", 0)
        End If
    End Sub

    ''' <summary>
    ''' Shows Panel1 with TextBox2 emptied.
    ''' </summary>
    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Panel1.Visible = True
        TextBox2.Text = ""
    End Sub

    ''' <summary>
    ''' Lists the animals of the owner on screen. Label32 reading "Animal" turns the search and the
    ''' printing to animals, and ChkPets lets the search look through all animals.
    ''' </summary>
    Private Sub CmdPets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdPets.Click
        Label32.Text = "Animal"
        ' The owner's name left in the search box would filter the list by SEPetId. In animal
        ' mode clearing it keeps patientId.
        txtSePatient.Text = ""
        ' The condition and birth date fields stay disabled until a row is clicked, and
        ' gridViewPets_CellClick enables them again.
        PatLastName.Visible = False
        ChkPets.Visible = True
        ClearPet()
        clbDisease.Enabled = False
        dtpBirth.Enabled = False
        cmdPriList.Enabled = True
        cmdPriPatient.Enabled = False
        ' First = 1 lists them whatever their birth date.
        ViewPets(1)
        LoadCmbGroupBy(1)
    End Sub

    ''' <summary>
    ''' With an owner on screen the first click opens the animal fields for a new animal with the
    ''' next file number, and the next click stores it for that owner. After an animal is picked in
    ''' the animal list the button reads "Edit Animal" and stores the changes to that animal.
    ''' </summary>
    Private Sub CmdAddPet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdAddPet.Click
        ' The caption is the mode: gridViewPets_CellClick sets "Edit Animal", the first click
        ' below sets "Save Animal", and the end of this method sets "Add Animal".
        Dim EditPet As Boolean = (CmdAddPet.Text = "Edit Animal")
        ' A new owner's first animal is saved with the owner by cmdSave.
        If patientId = 0 And Not EditPet Then Exit Sub
        ' The flag for the mode in use must be True, or nothing happens.
        If Not IIf(EditPet, AR_Edit, AR_Add) Then Exit Sub
        ' A disabled GroupBox1 means the fields are not open yet, so this click only opens them.
        ' After a row click they are already enabled, so an edit goes straight on to saving.
        If Not GroupBox1.Enabled Then
            ClearPet()
            GroupBox1.Enabled = True
            clbDisease.Enabled = True
            dtpBirth.Enabled = True
            ' The file number can be typed only when numbering is manual; otherwise the generated
            ' number stands.
            txtFile.Enabled = (Gd_Patient_File_No = FileNoType.FileNoManual)
            txtFile.Text = Gfn_GenerateFileNo("Pet_Details", "Pet_File", Gd_Patient_File_No, Gs_Patient_File_Prefix)
            CmdAddPet.Text = "Save Animal"
            TXTPetName.Focus()
            Exit Sub
        End If
        ' The same fields are required as on Save.
        If txtFile.Text = "" Then
            Err.SetError(txtFile, "Cannot leave this Field blank")
            Exit Sub
        ElseIf TXTPetName.Text = "" Then
            Err.SetError(TXTPetName, "Cannot leave this Field blank")
            Exit Sub
        ElseIf CmbPetType.SelectedIndex = 0 Then
            Err.SetError(CmbPetType, "Cannot leave this Field blank")
            Exit Sub
        ElseIf cmbDoctor.SelectedIndex = 0 Then
            Err.SetError(cmbDoctor, "Cannot leave this Field blank")
            Exit Sub
        ElseIf clbDisease.CheckedItems.Count = 0 Then
            Err.SetError(Label23, "Please check one at least")
            Exit Sub
        End If
        Err.Clear()
        State()
        ' The file number must be unique among the other animals. The edited animal is left out by
        ' its own id, and a new one uses 0. For example, editing animal 12 whose file number only
        ' it holds gives a count of 0 and goes on.
        cmd.CommandText = "select count(*) from Pet_Details where Pet_File = ? and Pet_ID <> ?"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", Trim(txtFile.Text))
        cmd.Parameters.AddWithValue("?", IIf(EditPet, PetId, 0))
        If CInt(cmd.ExecuteScalar) > 0 Then
            cmd.Parameters.Clear()
            MsgBox("The Animal File # already exists", MsgBoxStyle.Information, msgTitle)
            txtFile.Focus()
            Exit Sub
        End If
        ' A photo picked by Upload is copied to the place cmdUpload worked out, as on Save.
        If ofdPatientPhoto.FileName <> "" And pbPatient.ImageLocation = ofdPatientPhoto.FileName Then
            System.IO.Directory.CreateDirectory(ImagePath.Substring(0, ImagePath.LastIndexOf("\")))
            System.IO.File.Copy(ofdPatientPhoto.FileName, ImagePath, True)
        End If
        ' Pet_Disease is written as on Save: "0," when the first item is checked.
        Dim Pet_Disease As String = ""
        ' A checked first item overrides the rest. Otherwise each checked item's data is joined
        ' with a trailing comma, so items with data 3 and 7 give "3,7,", which
        ' gridViewPets_CellClick splits back.
        If clbDisease.GetItemChecked(0) Then
            Pet_Disease = "0,"
        Else
            For I = 0 To clbDisease.CheckedItems.Count - 1
                Pet_Disease &= GetItemData(clbDisease, clbDisease.Items.IndexOf(clbDisease.CheckedItems(I))) & ","
            Next
        End If
        Dim Cols As String = "Pet_Name,Pet_Number,Pet_Ins_Co,Pet_Ins_Number,Pet_Provider,Pet_Doctor,Pet_File,Pet_Disease,Type_Id,Pet_Breed,Pet_Sex,Pet_SilcScreen,Pet_Iamage,Pet_DBO,Pet_Sex_Status"
        ' An edited animal keeps its owner; a new one goes to the owner on screen.
        If EditPet Then
            ' Replace turns each comma into "=?," and one more "=?" closes the last column, giving
            ' Pet_Name=?,...,Pet_Sex_Status=? followed by the id condition. The insert has 15
            ' column marks plus one for the owner.
            cmd.CommandText = "update Pet_Details set " & Replace(Cols, ",", "=?,") & "=? where Pet_ID=?"
        Else
            cmd.CommandText = "insert into Pet_Details(" & Cols & ",Pet_Owner_Id)values(?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
        End If
        cmd.Parameters.Clear()
        ' OleDb matches "?" marks by position, not by name, so these values must stay in the order
        ' of Cols. The 16th value is the animal id for the where clause on edit and the owner id
        ' on insert.
        For Each Value As Object In New Object() {Trim(TXTPetName.Text), Trim(TXTPetNumber.Text), GetItemData(cmbInsurance), Trim(txtInsurance.Text), GetItemData(cmbGroup), _
                GetItemData(cmbDoctor), Trim(txtFile.Text), Pet_Disease, GetItemData(CmbPetType), GetItemData(cmbGenitic), GetItemData(CmbPetSex), TxtSilcScreen.Text, _
                ImagePath, Format(dtpBirth.Value, LocalFormat), GetItemData(CmbSexStatus), IIf(EditPet, PetId, patientId)}
            cmd.Parameters.AddWithValue("?", Value)
        Next
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
        If Not EditPet Then
            ' The new animal's id is taken as the highest Pet_ID in the table.
            cmd.CommandText = "Select Max(Pet_ID) from Pet_Details"
            PetId = CInt(cmd.ExecuteScalar)
        End If
        ' The condition rows are keyed by the animal's id, as on Save.
        cmd.CommandText = "delete from patient_diseases where patientid = ?"
        cmd.Parameters.AddWithValue("?", PetId)
        cmd.ExecuteNonQuery()
        cmd.CommandText = "insert into patient_diseases (patientid,diseaseid) values(?,?)"
        For I = 0 To clbDisease.CheckedItems.Count - 1
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", PetId)
            cmd.Parameters.AddWithValue("?", GetItemData(clbDisease, clbDisease.Items.IndexOf(clbDisease.CheckedItems(I))))
            cmd.ExecuteNonQuery()
        Next
        cmd.Parameters.Clear()
        MsgBox(IIf(EditPet, msgEdited, msgSuccess), , msgTitle)
        ' Back to the owner's animal list, with the fields closed until the next click.
        GroupBox1.Enabled = False
        CmdAddPet.Text = "Add Animal"
        ' CmdPets_Click clears the fields and reloads the list, so the saved animal appears with
        ' its new values.
        CmdPets_Click(sender, e)
    End Sub
End Class
