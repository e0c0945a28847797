''' <summary>
''' Drives the owner and animal file form from the main window on a fresh database each time. It
''' covers saving an owner with two animals under generated file numbers, editing an animal in
''' place, and deleting the owner together with rows linked to him. It also covers add-new entries
''' in combos that open list forms whose new rows then appear, and refusal of a nameless owner and
''' of an eleventh owner. Each test ends with CloseMain.
''' </summary>
Public Class PatFileTests

    ' The owner and animal file as the main window's menu opens it, on a fresh database.
    Private Shared Function OpenPatFile() As frmPatFile
        TestDb.Fresh()
        Forms.Main.Show()
        Forms.frmPatFile.MdiParent = Forms.Main
        Forms.frmPatFile.Show()
        ' Pending messages are handled before the test reads fields the form fills as it loads,
        ' such as the P1 file number.
        Application.DoEvents()
        Return Forms.frmPatFile
    End Function

    ' A click on a grid row, through the grid's own CellClick event.
    Private Shared Sub ClickRow(ByVal grid As DataGridView, ByVal row As Integer)
        Application.DoEvents()
        ' Column 1 is used in every grid here, so that column must be visible in each grid this
        ' file clicks.
        grid.CurrentCell = grid.Rows(row).Cells(1)
        GetType(DataGridView).GetMethod("OnCellClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(1, row)})
    End Sub

    Private Shared Sub FillOwner(ByVal f As frmPatFile, ByVal first As String)
        f.cmbTitle.SelectedIndex = 1
        f.txtFirstname.Text = first : f.txtLastName.Text = "SMITH" : f.txtMobile.Text = "5551234"
        f.cmbDoctor.SelectedIndex = 2
    End Sub

    Private Shared Sub FillAnimal(ByVal f As frmPatFile, ByVal name As String)
        f.TXTPetName.Text = name
        f.CmbPetType.SelectedIndex = 1
        f.CmbPetSex.SelectedIndex = 1
        f.clbDisease.SetItemChecked(1, True)
    End Sub

    <Fact>
    Public Sub AnOwnerAndTwoAnimalsAreStoredUnderTheGeneratedFileNumbers()
        Dim f = OpenPatFile()
        Assert.Equal("P1", f.txtFile.Text)
        FillOwner(f, "JOHN") : FillAnimal(f, "REX")
        f.cmdSave.PerformClick()
        ' The saved owner is picked so that CmdAddPet adds the next animal to him. The number
        ' advances to P2 because P1 is taken.
        ClickRow(f.gridPatient, 0)
        f.CmdAddPet.PerformClick()
        Assert.Equal("P2", f.txtFile.Text)
        FillAnimal(f, "TOM")
        f.CmdAddPet.PerformClick()
        Assert.Equal("JOHN SMITH", Scalar("select patient_firstname || ' ' || patient_lastname from PATIENT_DETAILS"))
        ' Rows are ordered by Pet_ID so the joined text follows insert order; both animals carry
        ' owner 1.
        Assert.Equal("P1 REX 1,P2 TOM 1", Scalar("select group_concat(Pet_File || ' ' || Pet_Name || ' ' || Pet_Owner_Id) from (select * from Pet_Details order by Pet_ID)"))
        Assert.Equal(2, f.gridViewPets.Rows.Count)

        ' An animal picked in the owner's list is edited in place.
        ClickRow(f.gridViewPets, 0)
        ' Clicking an animal loads its file number. CmdAddPet then updates that row rather than
        ' adding one, so the count stays at 2.
        Dim file As String = f.txtFile.Text
        f.TXTPetName.Text = "MAX"
        f.CmdAddPet.PerformClick()
        Assert.Equal("MAX 1", Scalar("select Pet_Name || ' ' || Pet_Owner_Id from Pet_Details where Pet_File = '" & file & "'"))
        Assert.Equal(2L, Scalar("select count(*) from Pet_Details"))

        ' The owner is deleted with all that is linked with him, his invoices too.
        Scalar("insert into Invoices (inv_patientid, Inv_PetId) values (1, 1)")
        ClickRow(f.gridPatient, 0)
        Answer = DialogResult.Yes
        f.cmdDelete.PerformClick()
        Assert.Equal(0L, Scalar("select (select count(*) from PATIENT_DETAILS) + (select count(*) from Pet_Details) + (select count(*) from Invoices)"))
        CloseMain()
    End Sub

    <Fact>
    Public Sub AddNewInAComboOpensItsListAndTheNewRowIsOfferedAfterwards()
        Dim f = OpenPatFile()
        ' Index 1 of cmbGroup is the add-new entry, which opens frmGroups.
        f.cmbGroup.SelectedIndex = 1
        Assert.True(Forms.frmGroups.Visible)
        Forms.frmGroups.txtName.Text = "SHELTER"
        Forms.frmGroups.cmbCategory.SelectedIndex = 1
        Forms.frmGroups.cmdSave.PerformClick()
        Forms.frmGroups.Close()
        ' Closing the list form restores this form, and its combo now includes the group saved
        ' there.
        Assert.Equal(FormWindowState.Normal, f.WindowState)
        Assert.Contains("SHELTER", f.cmbGroup.Items.Cast(Of Object).Select(Function(i) i.ToString))
        CloseMain()
    End Sub

    ' A list with no combo (insurance companies) adds, renames and deletes a row through the shared form.
    <Fact>
    Public Sub AListWithoutAComboAddsEditsAndDeletesItsRows()
        Dim f = OpenPatFile()
        f.cmbInsurance.SelectedIndex = 1
        Dim ins = Forms.frmInsurance
        ins.txtName.Text = "ACME" : ins.cmdSave.PerformClick()
        ClickRow(ins.gridList, 0)
        ins.txtName.Text = "ACME PETS" : ins.cmdEdit.PerformClick()
        ' Names are sorted so the joined text is fixed: the renamed row and the seeded insurer.
        Assert.Equal("ACME PETS,Pet Insurance", Scalar("select group_concat(Ins_name) from (select Ins_name from Patient_Insurances order by Ins_name)"))
        ClickRow(ins.gridList, 0)
        Answer = DialogResult.Yes : ins.cmdDelete.PerformClick()
        Assert.Equal(1L, Scalar("select count(*) from Patient_Insurances"))
        ins.Close()
        ' Only the seeded insurer remains, yet the combo holds three items, so it lists entries
        ' besides the table's rows.
        Assert.Equal(3, f.cmbInsurance.Items.Count)
        CloseMain()
    End Sub

    <Fact>
    Public Sub AnOwnerWithoutANameAndAnEleventhOwnerAreRefused()
        Dim f = OpenPatFile()
        FillOwner(f, "") : FillAnimal(f, "REX")
        f.cmdSave.PerformClick()
        Assert.Equal("Cannot leave this Field blank", f.Err.GetError(f.txtFirstname))
        Assert.Equal(0L, Scalar("select count(*) from PATIENT_DETAILS"))

        ' The trial keeps ten owners.
        For i As Integer = 1 To 10
            Scalar("insert into PATIENT_DETAILS (patient_firstname, patient_doctor) values ('OWNER" & i & "', 1)")
        Next
        f.txtFirstname.Text = "JOHN"
        f.cmdSave.PerformClick()
        Application.DoEvents()
        Assert.Contains(Messages, Function(m) m.StartsWith("Only 10 Records"))
        Assert.Equal(10L, Scalar("select count(*) from PATIENT_DETAILS"))
        CloseMain()
    End Sub
End Class
