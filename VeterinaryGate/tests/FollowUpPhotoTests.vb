Imports System.IO
Imports System.Reflection

''' <summary>
''' Follow-up calls (frmfollowupcall) and pet photos (frmnewPatPhoto), opened from the main window's
''' menu and driven through their own buttons, grids and the file dialog.
''' </summary>
Public Class FollowUpPhotoTests

    ' What a mouse click on a grid row runs.
    Private Shared Sub ClickRow(ByVal frm As Form, ByVal grid As DataGridView, ByVal row As Integer)
        grid.CurrentCell = grid.Rows(row).Cells(1)
        frm.GetType.GetMethod(grid.Name & "_CellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {grid, New DataGridViewCellEventArgs(1, row)})
    End Sub

    ' The owner JOHN SMITH with his pet REX, both of the administrator doctor, and the owner chosen
    ' in the form's owner search.
    Private Shared Sub ChooseOwner(ByVal frm As Form, ByVal txt As TextBox, ByVal grid As DataGridView)
        Scalar("insert into PATIENT_DETAILS (patient_firstname, patient_lastname, patient_mobile, Pet_Owner_SP, patient_doctor) values ('JOHN', 'SMITH', '5551234', 0, 1)")
        Scalar("insert into Pet_Details (Pet_Owner_Id, Pet_Name, Pet_Number, Pet_Doctor) values (1, 'REX', 'T1', 1)")
        txt.Text = "smi"
        ClickRow(frm, grid, 0)
    End Sub

    Private Shared Function OpenFollowUp() As frmfollowupcall
        TestDb.Fresh()
        Forms.Main.Show()
        Forms.Main.mnuFollowUp.PerformClick()
        Assert.True(Forms.frmfollowupcall.Visible)
        Return Forms.frmfollowupcall
    End Function

    <Fact>
    Public Sub AFollowUpCallIsFoundForItsDoctorAndDateEditedPrintedAndDeleted()
        Dim f As frmfollowupcall = OpenFollowUp()
        ChooseOwner(f, f.Txtpatient, f.grdpatient)
        SelectCombo(f.cmbdoctor, 1)
        f.Dtdate.Value = Date.Today.AddDays(1)
        f.txtNotes.Text = "ask about Rex's leg"
        f.cmdsave.PerformClick()
        Assert.Contains(msgSuccess, Messages)

        f.Dtdate.Value = Date.Today.AddDays(1)
        SelectCombo(f.cmbdoctor, 1)
        Assert.Equal("JOHN SMITH", f.gridfollowup.Rows.Cast(Of DataGridViewRow).Single.Cells(1).Value)
        f.Dtdate.Value = Date.Today.AddDays(2)
        Assert.Equal(0, f.gridfollowup.Rows.Count)

        f.Dtdate.Value = Date.Today.AddDays(1)
        ClickRow(f, f.gridfollowup, 0)
        f.txtNotes.Text = "call again"
        f.cmdedit.PerformClick()
        Assert.Equal("call again", Scalar("select follow_notes from followup_call"))

        f.cmdprint.PerformClick()
        Assert.Contains("Report: crpt_remind_follow.rpt", Forms.frmReport.rptViewer.ShownLines)

        f.Dtdate.Value = Date.Today.AddDays(1)
        ClickRow(f, f.gridfollowup, 0)
        TestDb.Answer = DialogResult.Yes
        f.cmddelete.PerformClick()
        Assert.Equal(0L, Scalar("select count(*) from followup_call"))
        CloseMain()
    End Sub

    <Fact>
    Public Sub AFollowUpCallWithoutOwnerOrForAPastDayIsRefused()
        Dim f As frmfollowupcall = OpenFollowUp()
        f.cmdsave.PerformClick()
        Assert.Equal("Cannot leave this Field blank", f.Err.GetError(f.Txtpatient))

        ChooseOwner(f, f.Txtpatient, f.grdpatient)
        SelectCombo(f.cmbdoctor, 1)
        f.Dtdate.Value = Date.Today.AddDays(-1)
        f.cmdsave.PerformClick()
        Assert.Contains("Cannot enter date befor today", Messages)
        ' Today with the picker still at the time it was opened, and an hour already gone.
        f.Dtdate.Value = Date.Now
        f.dttime.Value = Date.Now.AddHours(-1)
        f.cmdsave.PerformClick()
        Assert.Contains("Cannot enter time befor now", Messages)
        ' A call without a doctor would be stored where no list shows it.
        f.Dtdate.Value = Date.Today.AddDays(1)
        f.cmbdoctor.SelectedIndex = 0
        f.cmdsave.PerformClick()
        Assert.Equal("Cannot leave this Field blank", f.Err.GetError(f.cmbdoctor))
        Assert.Equal(0L, Scalar("select count(*) from followup_call"))
        CloseMain()
    End Sub

    ' The database in <dir>\Database as the program keeps it, so the photo folder is
    ' <dir>\VetGateImages; two small pictures a.png and b.png in <dir>; the photo form open with
    ' the owner, REX and the doctor chosen.
    Private Shared Function OpenPhotos(ByRef dir As String) As frmnewPatPhoto
        Dim db As String = TestDb.Fresh()
        dir = Path.GetDirectoryName(db)
        Directory.CreateDirectory(Path.Combine(dir, "Database"))
        appPath = Path.Combine(dir, "Database", "VetGate08.mdb")
        File.Move(db, appPath)
        Connect()
        For Each name As String In {"a", "b"}
            Using bmp As New Drawing.Bitmap(32, 24)
                bmp.Save(Path.Combine(dir, name & ".png"), Drawing.Imaging.ImageFormat.Png)
            End Using
        Next
        Forms.Main.Show()
        Forms.Main.mnuPhoto.PerformClick()
        Dim f As frmnewPatPhoto = Forms.frmnewPatPhoto
        ChooseOwner(f, f.Txtpatient, f.grdpatient)
        f.cmbPatient.SelectedIndex = 1
        SelectCombo(f.cmbdoctor, 1)
        Return f
    End Function

    Private Shared Function All(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(All(c)))
    End Function

    ' Import Photo, with the given files typed into its file dialog and Open pressed.
    Private Shared Sub Import(ByVal f As frmnewPatPhoto, ByVal dir As String, ByVal ParamArray names() As String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim dlg As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Text = "Select Image Files")
                               If dlg Is Nothing Then Return
                               t.Stop()
                               Dim box As Control = All(dlg).First(Function(c) c.GetType Is GetType(ComboBox) AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown)
                               box.Text = String.Join(" ", names.Select(Function(n) """" & Path.Combine(dir, n) & """"))
                               dlg.AcceptButton.PerformClick()
                           End Sub
        t.Start()
        f.cmdimport.PerformClick()
    End Sub

    ' The folder of REX's pictures taken by doctor 1.
    Private Shared Function Folder(ByVal dir As String) As String
        Return Path.Combine(dir, "VetGateImages", "'1'", "REX")
    End Function

    Private Shared Function FilesIn(ByVal dir As String) As String()
        Return Directory.GetFiles(Folder(dir)).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n).ToArray
    End Function

    <Fact>
    Public Sub TwoImportedPicturesAreListedAndCopiedIntoThePetsFolderUnderOneRecord()
        Dim dir As String = Nothing
        Dim f As frmnewPatPhoto = OpenPhotos(dir)
        Import(f, dir, "a.png", "b.png")
        Assert.Equal({"a.png" & vbCrLf & "32 x 24", "b.png" & vbCrLf & "32 x 24"}, f.lvImgs.Items.Cast(Of ListViewItem).Select(Function(i) i.Text))
        f.cmdSave.PerformClick()
        Assert.Equal(1L, Scalar("select count(*) from Rxphotos where patientId = 1 and PetID = 1 and doctorid = 1"))
        Assert.Equal({"a.png", "b.png"}, FilesIn(dir))

        ' Once its folder is emptied, the record is deleted with the folder.
        For Each file As String In Directory.GetFiles(Folder(dir))
            IO.File.Delete(file)
        Next
        ClickRow(f, f.gridPatPhoto, 0)
        f.cmdDelete.PerformClick()
        Assert.Equal(0L, Scalar("select count(*) from Rxphotos"))
        Assert.False(Directory.Exists(Folder(dir)))

        ' A second record for a pet and doctor that have one is refused; TOM's id is not his owner's.
        Scalar("insert into Pet_Details (Pet_Owner_Id, Pet_Name, Pet_Doctor) values (1, 'TOM', 1)")
        For i As Integer = 1 To 2
            f.Txtpatient.Text = "smi"
            ClickRow(f, f.grdpatient, 0)
            f.cmbPatient.SelectedIndex = f.cmbPatient.FindStringExact("TOM")
            SelectCombo(f.cmbdoctor, 1)
            f.cmdSave.PerformClick()
        Next
        Assert.Contains("The Pet already exists", Messages)
        Assert.Equal(1L, Scalar("select count(*) from Rxphotos where PetID = 2"))
        CloseMain()
    End Sub

    <Fact>
    Public Sub APictureDeletedFromTheListIsNotCopiedAndInsertPhotoAddsItLater()
        Dim dir As String = Nothing
        Dim f As frmnewPatPhoto = OpenPhotos(dir)
        Import(f, dir, "a.png", "b.png")
        f.lvImgs.Items(1).Selected = True
        TestDb.Answer = DialogResult.Yes
        f.cmdClearList.PerformClick()
        Assert.Equal(1, f.lvImgs.Items.Count)
        f.cmdSave.PerformClick()
        Assert.Equal({"a.png"}, FilesIn(dir))

        ClickRow(f, f.gridPatPhoto, 0)
        Import(f, dir, "b.png")
        f.cmdEdit.PerformClick()
        Assert.Equal({"a.png", "b.png"}, FilesIn(dir))
        Assert.Equal(1L, Scalar("select count(*) from Rxphotos"))
        CloseMain()
    End Sub
End Class
