' Manages a form for attaching picture files to a pet's record. The user picks an owner, a pet, a
' doctor and a date, imports pictures as thumbnails, and saves a Rxphotos row; the pictures are
' copied into one folder per doctor and pet under pathpat. Picked file paths travel as the
' comma-joined allPathPhot string. imagecoll maps each file name to its full path, so the list
' view, the print handler and the removal code can find the file again. Clicking a photo-grid row
' loads that record and switches the buttons from save to edit and delete, and ClearME returns the
' form to the new-record state. Three search panels, each opened by typing in a text box, fill the
' owner ids patientids and SepatientId; a grid click that writes back into a search box re-fires
' its change handler, so each click handler hides its panel afterwards.
Imports System
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Drawing
Imports System.IO
Imports System.Drawing.Imaging
Public Class frmnewPatPhoto
    
    ''' <summary>
    ''' Root folder under which the VetGateImages and CGPhoto folders are built. It starts as the
    ''' application's base directory, and the Load handler moves it to the folder above the database
    ''' folder when the database lives elsewhere.
    ''' </summary>
    Dim pathpat As String = System.AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' Id of the Rxphotos row loaded by a photo-grid click. cmdDelete does nothing while it is 0,
    ''' and edit() updates the row with this id.
    ''' </summary>
    Private rxid As Integer
    ''' <summary>
    ''' Owner id that save and edit write as Rxphotos.patientId. It is set by the grdpatient and
    ''' gridsepat clicks or by loading a record. A value of 0, as ClearME sets, makes save and edit
    ''' stop at the owner check.
    ''' </summary>
    Private patientids As Integer
    Private OwnerId As Integer
    ''' <summary>
    ''' Filter text that gridview assembles from the search controls. gridview empties it again
    ''' after filling, so each call starts with no conditions.
    ''' </summary>
    Private wCond As String = ""
    ''' <summary>
    ''' Maps a picture's file name (the key) to its full source path. It is filled on import and
    ''' read by RefreshImage and clearlist1 through the name in the first text line of each list
    ''' item. Keys in a Visual Basic Collection compare without regard to case.
    ''' </summary>
    Dim imagecoll As New Collection
    ''' <summary>
    ''' Comma-joined full paths of the pictures picked in the last import. clearlist1 trims it, and
    ''' save and edit read it to copy each file into the pet's folder.
    ''' </summary>
    Dim allPathPhot As String = ""
    ''' <summary>
    ''' Value taken from the selected grid row. An import puts it in front of allPathPhot only when
    ''' it is non-empty; the import handler and ClearME empty it.
    ''' </summary>
    Dim tmpArrPhoto As String = ""
    ''' <summary>
    ''' Thumbnail list shown as the large images of lvImgs. An item's image index is its position in
    ''' this list, so images and items must be added in the same order.
    ''' </summary>
    Dim Limglst As New ImageList
    Public Sub PrintImage()

    End Sub
    ''' <summary>
    ''' Running image index handed out by GetIndexofImg. ClearList and the import handler reset it
    ''' to 0 before thumbnails are numbered.
    ''' </summary>
    Dim i As Integer = 0
    Dim paientid As Integer
    Dim doctorid As Integer
    Private Path As String
    Private Data As String
    Private Fil As String
    ''' <summary>
    ''' Suffix that encrypt appends to a folder name and that decrypt removes again by renaming.
    ''' </summary>
    Private Ext As String = ".{645FF040-5081-101B-9F08-00AA002F954E}"
    Private FileName As String
    Private unsecfilepath As String
    Private unsecpass As String
    Private unsecget As String
    ''' <summary>
    ''' Owner chosen in the GrdSePatient search panel. gridview filters on Rxphotos.patientId by
    ''' this value when it is not 0.
    ''' </summary>
    Private SepatientId As Integer
    ''' <summary>
    ''' Hands out image indexes for Display, which calls it just before adding each item. Reaching
    ''' the end without Return gives the Integer default of 0. Starting from i = 0: for the first
    ''' item the list holds 0 items, the test fails, and 0 comes back. For the second item 0 &lt; 1,
    ''' so i becomes 1. For the third, 1 &lt; 2 gives 2, so item n gets image n.
    ''' </summary>
    Public Function GetIndexofImg() As Integer
        If (i < lvImgs.Items.Count) Then
            i = i + 1
            Return i
        End If
    End Function

    Public Sub lvImgs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Public Sub ClearProperties()

    End Sub
    ''' <summary>
    ''' Loads each file as a Bitmap into the thumbnail list, which scales it to Limglst.ImageSize. A
    ''' file that cannot be opened is skipped here, and the item loop in Display skips it too, so
    ''' image and item positions stay in step.
    ''' </summary>
    Public Sub showimages(ByVal imgs() As String)
        For Each s In imgs
            Try
                pimg = New Bitmap(s)
                Limglst.Images.Add(pimg)

            Catch ex As Exception
            End Try
        Next
    End Sub
    Public Sub ReleaseResources()
        img.Dispose()
        pimg.Dispose()
    End Sub
    ''' <summary>
    ''' The / operator gives a Double, which is rounded back to Integer with banker's rounding. 1536
    ''' bytes is 1.5 and becomes 2, 2560 bytes is 2.5 and also becomes 2, and 512 bytes or fewer
    ''' becomes 0.
    ''' </summary>
    Public Function ConvertToKB(ByVal bytes As Integer) As Integer
        Return bytes / 1024
    End Function

    ''' <summary>
    ''' Runs for each printed page once imgPD.Print starts a job. HasMorePages is left false, so
    ''' everything goes on a single page.
    ''' </summary>
    Private Sub imgPD_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles imgPD.PrintPage
        RefreshImage(e)
    End Sub
    ''' <summary>
    ''' Draws the picture of every selected list item onto the page, all at the same point (imgX,
    ''' imgY), so several selections overlap. Display builds the item text as the name, CrLf, then
    ''' the size, so the first split part is the imagecoll key that yields the full path. Each
    ''' Bitmap is disposed after drawing so its file is released.
    ''' </summary>
    Public Sub RefreshImage(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        If lvImgs.SelectedItems.Count > 0 Then
            For Each lvt As ListViewItem In lvImgs.SelectedItems
                Dim imgtext() As String = Split(lvt.Text, vbCrLf)
                Dim pictr As Bitmap = New Bitmap(CStr(imagecoll(imgtext(0))))
                e.Graphics.DrawImage(pictr, New Point(imgX, imgY))
                pictr.Dispose()
            Next
        End If

    End Sub
    ''' <summary>
    ''' Empties the thumbnails and the items and resets the index counter. imagecoll, allPathPhot
    ''' and tmpArrPhoto keep their contents, so callers clear those themselves where needed.
    ''' </summary>
    Public Sub ClearList()
        i = 0
        Limglst.Images.Clear()
        lvImgs.Items.Clear()
    End Sub

    ''' <summary>
    ''' Opens imgPath4mlvimgs with the shell's default program; a failure is silently ignored.
    ''' </summary>
    Private Sub lvImgs_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            Process.Start(imgPath4mlvimgs)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmdPrintImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdprint.Click
        ' imgPD_PrintPage draws the selected pictures.
        Try
            imgPD.Print()
        Catch ex As Exception
            ' Print errors, such as no printer being installed, are shown with Clinic as the
            ' caption.
            MsgBox(ex.Message, MsgBoxStyle.Critical, Clinic)
        End Try
    End Sub

    Private Sub frmPatPhoto_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Normalizeall()
    End Sub
    ''' <summary>
    ''' Prepares the form: colours the buttons, fixes pathpat, fills the doctor, pet and search
    ''' combos, then shows the photo grid and clears the fields. The combos must be filled before
    ''' ClearME runs, because ClearME sets each of them to index 0.
    ''' </summary>
    Private Sub frmPatPhoto_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ApplyFormat(dtpDate)
        cmdClear.BackColor = cmd_clear
        cmdSave.BackColor = cmd_save
        cmdEdit.BackColor = cmd_edit
        cmdClose.BackColor = cmd_clear
        cmdDelete.BackColor = cmd_delete
        cmdprint.BackColor = cmd_print
        Button2.BackColor = cmd_search
        cmdedit2.BackColor = cmd_edit
        cmdClearList.BackColor = cmd_delete
        Dim pth As Object
        Dim appnome As Object
        ' When the configured database is not the default one under the application folder,
        ' pathpat moves next to the database. Otherwise pathpat keeps the base directory set at
        ' its declaration.
        If appPath <> System.AppDomain.CurrentDomain.BaseDirectory & "database\VetGate08.mdb" Then

            ' Drops the last two parts of the database path to get the folder above the database
            ' folder. For example, "D:\Clinic\database\VetGate08.mdb" splits into 4 parts, the
            ' loop keeps parts 0 and 1, and pathpat becomes "D:\Clinic\". An empty part, as from a
            ' leading "\\", adds a lone backslash. A "/" (as in paths under Mono) splits like "\".
            appnome = Split(Replace(appPath, "/", "\"), "\")
            Dim pathnome As String = ""
            ' The loop variable is the form field i, so this loop leaves i non-zero. cmdimport
            ' resets it before GetIndexofImg numbers the thumbnails.
            For i = 0 To appnome.Length - 3
                If appnome(i) = "" Then
                    pathnome &= "\"
                Else
                    pathnome &= appnome(i) & "\"
                End If
            Next
            pathnome = pathnome
            pth = ""

            pathpat = pathnome
        End If
        ' Lists doctors whose designation is not 2, whose first name is not "None" and whose ids
        ' appear in allEmp. This combo also gets a "-Add New-" entry, and
        ' cmbdoctor_SelectedIndexChanged reacts to index 1.
        LoadComboAdd(cmbdoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' And empId In (" & allEmp & ")   order by emp_firstname", "-Select-", "-Add New-", 0)
        LoadCombo(cmbsedoctor, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' And empId In (" & allEmp & ")   order by emp_firstname", "-Select-", 0)
        ' cmbPatient and cmbsepet start with every pet of the allowed doctors. The owner grid
        ' clicks later reload them with only that owner's pets.
        LoadCombo(cmbPatient, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & allEmp & ") order by Pet_Name", "-Select-", 0)
        LoadCombo(cmbsepet, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & allEmp & ") order by Pet_Name", "-Select-", 0)
        ApplyFormat(dtpDate)
        gridview()
        ClearME()

        ' Search-mode combos for the two owner searches. Changing them re-runs PASESR or PASESR1,
        ' which return at once while their text boxes are empty.
        cmbpn.SelectedIndex = 1 'last name

        cmbrec.SelectedIndex = 1
        ComboBox3.SelectedIndex = 1
        ComboBox2.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' The close button only clears the fields; the form stays open.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ClearME()
    End Sub

    Private Sub cmbPatient_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPatient.SelectedIndexChanged
        ' Choosing any pet re-enables Save, including the index 0 that ClearME sets.
        cmdSave.Enabled = True
    End Sub

    Private Sub txtSePatient_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSePatient.TextChanged
        ' Any change in these search controls reloads the photo grid.
        gridview()
    End Sub
    Private Sub cmbSePatient_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSePatient.SelectedIndexChanged
        gridview()
    End Sub

    ''' <summary>
    ''' Returns the form to the new-record state. Clearing TextBox1 and txtsepat fires their
    ''' TextChanged handlers, which open their search panels, so each panel is hidden after its box
    ''' is cleared. The buttons end with save enabled and edit, delete and cmdedit2 disabled.
    ''' gridview then reloads the grid with the cleared filters.
    ''' </summary>
    Private Sub ClearME()
        patientids = 0
        Txtpatient.Text = ""
        PnlPatient.Visible = False
        txtNotes.Text = ""
        cmbPatient.SelectedIndex = 0
        cmbdoctor.SelectedIndex = 0
        cmbsedoctor.SelectedIndex = 0
        dtpDate.Value = Now
        txtSePatient.Text = ""
        txtsepat.Text = ""
        SepatientId = 0
        TextBox1.Text = ""
        PnlSePatient.Visible = False
        cmdedit2.Enabled = False
        tmpArrPhoto = ""
        allPathPhot = ""
        panpat.Visible = False
        ' Setting the same empty text again raises no TextChanged, so panpat stays hidden.
        txtsepat.Text = ""
        cmdSave.Enabled = True
        FormValidate(Me)
        cmdEdit.Enabled = False
        cmdDelete.Enabled = False
        Err.Clear()
        ClearList()
        gridview()
        ApplyFormat(dtpDate)
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ClearME()
    End Sub

    ''' <summary>
    ''' Loads the clicked photo-grid row into the fields. The cell indexes follow gridview's column
    ''' order: 0 rxid, 3 owner name, 5 notes, 6 patientId, 7 doctorid, 8 PetID, 9 Photo_dt.
    ''' </summary>
    Private Sub gridPatPhoto_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridPatPhoto.CellClick
        Try
            With gridPatPhoto
                Dim s As Short = .CurrentCell.RowIndex
                rxid = CInt(.Rows(s).Cells(0).Value.ToString)
                ' patientids takes the row's owner, so a later edit writes the same owner unless a
                ' search click changes it.
                patientids = .Rows(s).Cells(6).Value
                Txtpatient.Text = .Rows(s).Cells(3).Value.ToString
                PnlPatient.Visible = False
                dtpDate.Value = CDate(.Rows(s).Cells(9).Value.ToString)
                txtNotes.Text = .Rows(s).Cells(5).Value.ToString
                tmpArrPhoto = .Rows(s).Cells(10).Value.ToString
                ' A null doctor id or pet id is replaced by 0 before Val and SelectCombo.
                SelectCombo(cmbdoctor, Val(IIf(IsDBNull(.Rows(s).Cells(7).Value), 0, .Rows(s).Cells(7).Value)))
                SelectCombo(cmbPatient, Val(IIf(IsDBNull(.Rows(s).Cells(8).Value), 0, .Rows(s).Cells(8).Value)))
            End With
        Catch ex As Exception
            ' A read error is shown, but the lines below still switch the form to edit mode.
            MsgBox(ex.Message)
        End Try
        OwnerId = patientids
        Dim fs As Object = GetItemData(cmbPatient)

        doctorid = GetItemData(cmbdoctor)


        ' Edit mode: cmdEdit, cmdedit2 and cmdDelete need a loaded row. Save stays disabled until
        ' ClearME enables it again.
        cmdEdit.Enabled = True
        cmdedit2.Enabled = True
        cmdDelete.Enabled = True
        FormValidate(Me)
        cmdSave.Enabled = False

        ApplyFormat(dtpDate)
    End Sub

    Private Sub deleteDir()

    End Sub

    ''' <summary>
    ''' Deletes the loaded record only if its picture folder (VetGateImages\'doctor id'\pet name
    ''' under pathpat) is empty. The empty folder is removed first, then the Rxphotos row. A folder
    ''' that still holds files is left alone and opened in the shell so the user can empty it.
    ''' </summary>
    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If rxid = 0 Then Exit Sub
        Try


            If System.IO.Directory.GetFiles(pathpat & "VetGateImages\'" & GetItemData(cmbdoctor) & "'\" & cmbPatient.Text).Length = 0 Then

                System.IO.Directory.Delete(pathpat & "VetGateImages\'" & GetItemData(cmbdoctor) & "'\" & cmbPatient.Text)
                State()
                Sql = "delete from Rxphotos where rxid=" & rxid
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
                MsgBox(msgDeleted, , msgTitle)
                gridview()
                ClearME()
                ClearList()
            Else
                MsgBox("can not delete this folder,must empty the folder", , msgTitle)
                Process.Start(pathpat & "VetGateImages\'" & GetItemData(cmbdoctor) & "'\" & cmbPatient.Text)
            End If
        Catch ex As Exception
            ' Any exception from the folder calls, such as the folder not existing, lands here.
            ' The Rxphotos row is then deleted without touching the disk.
            State()
            Sql = "delete from Rxphotos where rxid=" & rxid
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
            MsgBox(msgDeleted, , msgTitle)
            gridview()
            ClearME()
            ClearList()
        End Try
        ApplyFormat(dtpDate)

    End Sub
    ''' <summary>
    ''' Inserts a new Rxphotos row for the chosen owner, pet, doctor and date. Without Access_XRay
    ''' the user is only offered an external page. The checks run pet, then owner, then doctor, and
    ''' stop at the first blank one with that control marked.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Access_XRay = False Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    Process.Start("http://www.vetsoftware.example/VeterinaryGate/Veterinary-Practice-Software.asp")
                Catch es As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            End If
        Else

            Dim patientid As Object = GetItemData(cmbPatient)

            doctorid = GetItemData(cmbdoctor)
            ' Index 0 means no pet is chosen, the state ClearME sets.
            If cmbPatient.SelectedIndex = 0 Then
                Err.SetError(cmbPatient, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
                ' patientids comes only from a search-grid click or a loaded record. Typing in
                ' Txtpatient alone leaves it at 0.
                If patientids = 0 Then
                    Err.SetError(Txtpatient, "Cannot leave this Field blank")
                    Exit Sub
                Else
                    Err.Clear()
                    If cmbdoctor.SelectedIndex = 0 Then
                        Err.SetError(cmbdoctor, "Cannot leave this Field blank")
                        Exit Sub
                    Else
                        Err.Clear()
                    End If
                    State()
                    Dr.Close()
                    ' One Rxphotos row per pet and doctor: if any row already has this PetID and
                    ' doctorid, nothing is copied or inserted.
                    cmd.CommandText = "select Rxphotos.patientId from Rxphotos where PetID=" & GetItemData(cmbPatient) & " and doctorid=" & GetItemData(cmbdoctor)
                    Dr = cmd.ExecuteReader
                    If Dr.Read Then

                        MsgBox("The Pet already exists", MsgBoxStyle.Information, msgTitle)

                    Else

                        ' The folder name wraps the doctor id in single quotes, as in
                        ' VetGateImages\'7'\Rex under pathpat. cmdDelete and Button1 build the same form.
                        If System.IO.Directory.Exists(pathpat & "VetGateImages\'" & doctorid & "'\" & cmbPatient.Text) = False Then
                            System.IO.Directory.CreateDirectory(pathpat & "VetGateImages\'" & doctorid & "'\" & cmbPatient.Text)
                        End If

                        ' Copies each picked file into the pet's folder under its own name.
                        ' s.Substring(s.LastIndexOf("\")) keeps the leading backslash, so
                        ' "C:\pics\rex.jpg" gives "\rex.jpg" and the target becomes pathpat &
                        ' "VetGateImages\'7'\Rex\rex.jpg". File.Copy does not overwrite, so a file
                        ' already there throws and is skipped. The single empty entry from an
                        ' empty allPathPhot is skipped the same way.
                        Dim ar As Object = Split(allPathPhot, ",")
                        Dim allpath As String = ""
                        For Each s As String In ar
                            Dim paths() As String = Split(s, "\")
                            Dim secondpath As String

                            Try
                                System.IO.File.Copy(s, pathpat & "VetGateImages\'" & doctorid & "'\" & cmbPatient.Text & s.Substring(s.LastIndexOf("\")))
                                secondpath = pathpat & "VetGateImages\'" & doctorid & "'\" & cmbPatient.Text & s.Substring(s.LastIndexOf("\"))
                                s = secondpath
                                If allpath = "" Then
                                    allpath = s
                                Else
                                    allpath += "," & s
                                End If
                            Catch
                            End Try
                        Next

                        ' allPathPhot switches to the copied paths only when at least one copy
                        ' succeeded.
                        If allpath <> "" Then allPathPhot = allpath

                        State()
                        ' The ? placeholders take Notes and photopath in the order the parameters
                        ' are added; the other values are built into the text. The parameters are
                        ' cleared again in Finally, so later queries on the shared command start
                        ' without them.
                        cmd.CommandText = "insert into Rxphotos(patientId,Photo_dt,Notes,photopath,doctorid,PetID)values('" & patientids & "','" & Format(dtpDate.Value, LocalFormat) & "',?,?,'" & GetItemData(cmbdoctor) & "','" & GetItemData(cmbPatient) & "')"
                        cmd.Parameters.Clear()
                        cmd.Parameters.AddWithValue("@Notes", Trim(txtNotes.Text))
                        cmd.Parameters.AddWithValue("@photopath", pathpat & "VetGateImages\" & doctorid & "\" & cmbPatient.Text)
                        Try
                            cmd.ExecuteNonQuery()
                        Finally
                            cmd.Parameters.Clear()
                        End Try
                        MsgBox(msgSuccess, , msgTitle)
                        ' After the insert the form is reset, and the grid reloads in gridview's
                        ' rxid-descending order.
                        ClearME()
                        gridview()
                        ClearList()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs edit() only in edit mode: a grid click enables cmdedit2 and ClearME disables it.
    ''' </summary>
    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        
        If Access_XRay = False Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    Process.Start("http://www.vetsoftware.example/VeterinaryGate/Veterinary-Practice-Software.asp")
                Catch es As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            End If
        Else
            If cmdedit2.Enabled = False Then Exit Sub
            edit()
        End If
    End Sub
    ''' <summary>
    ''' Updates the loaded Rxphotos row (rxid) with the current fields. It first runs the same pet,
    ''' owner and doctor checks as save and copies newly picked files into the pet's folder. Unlike
    ''' save, it does not look for another row with the same pet and doctor. Afterwards the form,
    ''' imagecoll and the thumbnail list are all cleared.
    ''' </summary>
    Sub edit()
        If cmbPatient.SelectedIndex = 0 Then
            Err.SetError(cmbPatient, "Cannot leave this Field blank")
            Exit Sub
        Else
            Err.Clear()
            If patientids = 0 Then
                Err.SetError(Txtpatient, "Cannot leave this Field blank")
                Exit Sub
            Else
                Err.Clear()
                If cmbdoctor.SelectedIndex = 0 Then
                    Err.SetError(cmbdoctor, "Cannot leave this Field blank")
                    Exit Sub
                Else
                    Err.Clear()

                    If System.IO.Directory.Exists(pathpat & "VetGateImages\'" & GetItemData(cmbdoctor) & "'\'" & cmbPatient.Text) = False Then
                        System.IO.Directory.CreateDirectory(pathpat & "VetGateImages\'" & GetItemData(cmbdoctor) & "'\" & cmbPatient.Text)
                    End If
                    Dim ar As Object = Split(allPathPhot, ",")
                    Dim allpath As String = ""
                    For Each s As String In ar
                        Dim paths() As String = Split(s, "\")
                        Dim secondpath As String

                        ' A target file that already exists makes File.Copy throw, and that file
                        ' is skipped.
                        Try
                            System.IO.File.Copy(s, pathpat & "VetGateImages\'" & GetItemData(cmbdoctor) & "'\" & cmbPatient.Text & s.Substring(s.LastIndexOf("\")))
                            secondpath = pathpat & "VetGateImages\'" & GetItemData(cmbdoctor) & "'\" & cmbPatient.Text & s.Substring(s.LastIndexOf("\"))
                            s = secondpath
                            If allpath = "" Then
                                allpath = s
                            Else
                                allpath += "," & s & ","

                            End If
                        Catch
                        End Try
                    Next
                    State()
                    ' As in save, Notes and photopath are bound to the two ? placeholders in
                    ' order, and rxid picks the one row that changes.
                    Sql = "update Rxphotos set patientId='" & patientids & "',Photo_dt='" & Format(dtpDate.Value, LocalFormat) & "',Notes=?,photopath=?,doctorid=" & GetItemData(cmbdoctor) & ",PetID =" & GetItemData(cmbPatient) & "  where rxid=" & rxid
                    cmd.CommandText = Sql
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@Notes", Trim(txtNotes.Text))
                    cmd.Parameters.AddWithValue("@photopath", pathpat & "VetGateImages\" & doctorid & "\" & cmbPatient.Text)
                    Try
                        cmd.ExecuteNonQuery()
                    Finally
                        cmd.Parameters.Clear()
                    End Try
                    MsgBox(msgEdited, , msgTitle)
                    ClearME()
                    ar = ""
                    ' This is the only place imagecoll is emptied; an import adds to it without
                    ' clearing.
                    imagecoll.Clear()
                    gridview()
                    ClearList()
                End If
            End If
        End If
    End Sub
    Public Sub ImportImagesOnCell()

    End Sub
    Private Sub cmdSlide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub tmrSShow_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSShow.Tick
        
    End Sub

   
    Private Sub txtNotes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotes.Leave
        ' The notes are replaced by the result of upper when focus leaves the box.
        txtNotes.Text = upper(txtNotes.Text)
    End Sub

    ''' <summary>
    ''' Opens the chosen pet's picture folder in the shell. Both pet and doctor must be selected,
    ''' because the path is built from the doctor id and the pet name.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If cmbPatient.SelectedIndex = 0 Then
            Err.SetError(cmbPatient, "Cannot leave this Field blank")
            Exit Sub
        Else
            If cmbdoctor.SelectedIndex = 0 Then
                Err.SetError(cmbdoctor, "Cannot leave this Field blank")
                Exit Sub
            Else
                Try


                    Process.Start(pathpat & "VetGateImages\'" & GetItemData(cmbdoctor) & "'\" & cmbPatient.Text)
                Catch ex As Exception
                    MsgBox("Cannot found Images Path.", MsgBoxStyle.Critical, Clinic)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Owner search driven by txtsepat. Empty text filters the already loaded PATIENT_DETAILS view
    ''' to patientId&lt;&gt;0 without querying again. Digits search mobile numbers and any other
    ''' text searches names. The panel is shown even if the search fails.
    ''' </summary>
    Private Sub txtsepat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsepat.TextChanged
        Dim valt As Boolean = False
        Try
            If txtsepat.Text = "" Then
                ds.Tables("PATIENT_DETAILS").DefaultView.RowFilter = "patientId<>0"
            Else
                valt = IsNumeric(Trim(txtsepat.Text))
                subGridResult(valt)

            End If
        Catch ex As Exception


        End Try
        panpat.Visible = True
        gridsepat.Visible = True
        picExit.Visible = True
    End Sub
    ''' <summary>
    ''' Fills gridsepat with owners. Each ? gets "%text%", a contains match, so "Ri" finds both
    ''' "Rita" and "Harris". With one parameter the mobile number is searched, with two the first
    ''' and last names, and both stay within the doctors listed in allEmp. With no text no filter is
    ''' added, and owners come highest registration number first.
    ''' </summary>
    Private Sub subGridResult(ByVal N As Boolean)
        Dim msg As String = ""
        Dim paramCount As Integer = 0
        If N = True Then
            If Trim(txtsepat.Text) <> "" Then
                If msg = "" Then
                    msg = "(patient_Details.patient_mobile like ?) and patient_Details.patient_doctor in (" & allEmp & ")"
                Else
                    msg = " and (patient_Details.patient_mobile like ?) and patient_Details.patient_doctor in (" & allEmp & ")"
                End If
                paramCount = 1
            End If
        Else
            If Trim(txtsepat.Text) <> "" Then
                If msg = "" Then
                    msg = "(PATIENT_DETAILS.patient_firstname like ? or patient_Details.patient_lastname like ?) and patient_Details.patient_doctor in (" & allEmp & ")"
                Else
                    msg = " and (PATIENT_DETAILS.patient_firstname like ? or patient_Details.patient_lastname like ?) and patient_Details.patient_doctor in (" & allEmp & ")"
                End If
                paramCount = 2
            End If
        End If

        State()
        ds.Tables.Clear()
        Sql = "Select Patient_Details.patientId,Titles.Title+PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname as PatientNameo,Patient_Details.patient_mobile,Patient_Details.patient_regno,Patient_Details.patient_firstname,Patient_Details.patient_lastname from Patient_Details Left OUter Join Titles on Patient_Details.patient_title = Titles.TitleId"
        If msg <> "" Then
            Sql += " where (" & msg & ") ORDER BY PATIENT_DETAILS.patient_regno"
        Else
            Sql += " ORDER BY Patient_Details.patient_regno Desc"
        End If
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        ' One positional parameter is added per ?, each with the same wrapped text.
        For k As Integer = 1 To paramCount
            cmd.Parameters.AddWithValue("@p" & k, "%" & Trim(txtsepat.Text) & "%")
        Next
        ad.SelectCommand = cmd
        Try
            ad.Fill(ds, "PATIENT_DETAILS")
        Finally
            cmd.Parameters.Clear()
        End Try

        ' Column 0 keeps patientId hidden for gridsepat_CellClick, and column 1 is the titled full
        ' name.
        gridsepat.DataSource = ds.Tables("PATIENT_DETAILS")
        With gridsepat
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Animal"
            .Columns(2).HeaderCell.Value = "Mobile"
            .Columns(3).Visible = False
            .Columns(4).Visible = False
            .Columns(5).Visible = False

        End With
    End Sub
    ''' <summary>
    ''' Takes the owner from the clicked row. Setting txtsepat.Text re-fires txtsepat_TextChanged,
    ''' which runs the search again and shows the panel, so the panel is hidden after that.
    ''' </summary>
    Private Sub gridsepat_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridsepat.CellClick

        Dim p As Integer

        With gridsepat
            .ReadOnly = True
            p = .CurrentCell.RowIndex
            patientids = .Rows(p).Cells(0).Value
            txtsepat.Text = .Rows(p).Cells(1).Value.ToString
        End With
        panpat.Visible = False
        gridsepat.Visible = False
        picExit.Visible = False

    End Sub
    ''' <summary>
    ''' Reloads the photo grid with the current search doctor, owner and pet.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If cmbdoctor.SelectedIndex = 0 Then
        End If
        gridview()
    End Sub
    ''' <summary>
    ''' Builds an AND filter from the search doctor, the search owner and the search pet, skipping
    ''' any left at index 0 or id 0. Doctor 7 and pet 12 give "Rxphotos.doctorid=7 and
    ''' Rxphotos.PetID=12". It then loads the ten rows with the highest rxid, joined to owner, pet
    ''' and employee; the inner joins leave out a photo row whose owner, pet or doctor row is
    ''' missing.
    ''' </summary>
    Private Sub gridview()
        If cmbsedoctor.SelectedIndex <> 0 Then
            If wCond = "" Then
                wCond = "Rxphotos.doctorid=" & GetItemData(cmbsedoctor)
            Else
                wCond = wCond & " and Rxphotos.doctorid=" & GetItemData(cmbsedoctor)
            End If
        End If


        If SepatientId <> 0 Then
            If wCond = "" Then
                wCond = "Rxphotos.patientId=" & SepatientId
            Else
                wCond = wCond & " and Rxphotos.patientId=" & SepatientId
            End If
        End If
        If cmbsepet.SelectedIndex <> 0 Then
            If wCond = "" Then
                wCond = "Rxphotos.PetID=" & GetItemData(cmbsepet)
            Else
                wCond = wCond & " and Rxphotos.PetID=" & GetItemData(cmbsepet)
            End If
        End If


        State()
        ds.Tables.Clear()
        If wCond <> "" Then
            Sql = "SELECT Top 10 Rxphotos.rxid, Pet_Details.Pet_Name, Pet_Details.Pet_Number,iif( PATIENT_DETAILS.Pet_Owner_SP=0, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname, PATIENT_DETAILS.patient_firstname) as [Owner Name], EMPLOYEES.emp_firstname+' ' + EMPLOYEES.emp_lastname as Doctor, Rxphotos.Notes, Rxphotos.patientId, Rxphotos.doctorid, Rxphotos.PetID, Rxphotos.Photo_dt , Rxphotos.Photo_dt, Rxphotos.photopath, Rxphotos.photonum"
            Sql += " FROM ((Rxphotos INNER JOIN PATIENT_DETAILS ON Rxphotos.patientId = PATIENT_DETAILS.patientId) INNER JOIN Pet_Details ON Rxphotos.PetID = Pet_Details.Pet_ID) INNER JOIN EMPLOYEES ON Rxphotos.doctorid = EMPLOYEES.empId"
            Sql += " where (" & wCond & ") "
        Else
            Sql = "SELECT top 10 Rxphotos.rxid, Pet_Details.Pet_Name, Pet_Details.Pet_Number,iif( PATIENT_DETAILS.Pet_Owner_SP=0, PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname, PATIENT_DETAILS.patient_firstname) as [Owner Name], EMPLOYEES.emp_firstname+ ' ' + EMPLOYEES.emp_lastname as Doctor, Rxphotos.Notes, Rxphotos.patientId, Rxphotos.doctorid, Rxphotos.PetID, Rxphotos.Photo_dt , Rxphotos.Photo_dt, Rxphotos.photopath, Rxphotos.photonum"
            Sql += " FROM ((Rxphotos INNER JOIN PATIENT_DETAILS ON Rxphotos.patientId = PATIENT_DETAILS.patientId) INNER JOIN Pet_Details ON Rxphotos.PetID = Pet_Details.Pet_ID) INNER JOIN EMPLOYEES ON Rxphotos.doctorid = EMPLOYEES.empId"
        End If
        cmd.CommandText = Sql & " Order By Rxphotos.rxid DESC"
        ad.SelectCommand = cmd
        ad.Fill(ds, "Rxphotos")
        gridPatPhoto.DataSource = ds.Tables("Rxphotos")
        ' gridPatPhoto_CellClick reads cells by these column positions, so adding or moving a
        ' selected column shifts them.
        With gridPatPhoto
            .ReadOnly = True
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Animal"
            .Columns(2).HeaderCell.Value = "Tag #"
            .Columns(3).HeaderCell.Value = "Owner Name"
            .Columns(5).HeaderCell.Value = "Notes"
            .Columns(6).Visible = False
            .Columns(7).Visible = False
            .Columns(8).Visible = False
            .Columns(9).HeaderCell.Value = "Date"
            ' Column 9 is the first Photo_dt, displayed with DateFormate.
            .Columns(9).DefaultCellStyle.Format = DateFormate
            .Columns(10).Visible = False
            .Columns(11).Visible = False
            .Columns(12).Visible = False
        End With
        ' Reset so the next call does not add to these conditions.
        wCond = ""

    End Sub
    ''' <summary>
    ''' Lets the user pick several pictures, records their paths and shows them as thumbnails. Each
    ''' import replaces the list and allPathPhot instead of adding to them. imagecoll is not cleared
    ''' here, so a file name kept from an earlier import keeps its earlier path.
    ''' </summary>
    Private Sub cmdimport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdimport.Click
        If Access_XRay = False Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    Process.Start("http://www.vetsoftware.example/VeterinaryGate/Veterinary-Practice-Software.asp")
                Catch es As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            End If
        Else

            ' The previous selection is discarded before the dialog opens, so cancelling leaves an
            ' empty list.
            i = 0
            Limglst.Images.Clear()
            lvImgs.Items.Clear()
            tmpArrPhoto = ""
            allPathPhot = ""
            Dim imgName As String
            Dim op As New OpenFileDialog
            ' The first filter offers jpg, gif and bmp. All Files lets other types through, and
            ' showimages and Display skip them if they cannot be opened as bitmaps.
            op.Filter = "Image Files (*.jpg;*.gif;*.bmp)|*.jpg;*.gif;*.bmp|All Files (*.*)|*.*"
            op.Multiselect = True
            op.Title = "Select Image Files"
            If op.ShowDialog = DialogResult.OK Then
                For Each filePath As String In op.FileNames
                    ' The lines below split the path at "\"; under Mono the dialog gives "/".
                    filePath = Replace(filePath, "/", "\")
                    imgName = ""
                    imgName = filePath.Substring(filePath.LastIndexOf("\"))
                    If allPathPhot = "" Then
                        allPathPhot = filePath
                    Else
                        allPathPhot += "," & filePath
                    End If
                    If tmpArrPhoto <> "" Then allPathPhot = tmpArrPhoto & "," & allPathPhot
                    ' Reversing the split parts puts the file name first: "C:\pics\rex.jpg" gives
                    ' paths(0) = "rex.jpg", which is both the imagecoll key and the name of the
                    ' copy.
                    Dim paths() As String = Split(filePath, "\")
                    Array.Reverse(paths)
                    Try
                        ' A name already used as a key throws, and the empty Catch keeps the first
                        ' path.
                        imagecoll.Add(filePath, paths(0))
                    Catch
                    End Try
                    Try
                        ' When SelectedDirectory exists, each picture is also copied there at
                        ' once. A copy error, such as the file already being there, is shown and
                        ' the loop goes on.
                        If System.IO.Directory.Exists(SelectedDirectory) Then
                            System.IO.File.Copy(filePath, SelectedDirectory & "\" & paths(0))
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical)
                    End Try
                Next
                Display(op.FileNames)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Shows the given files as thumbnails with captions. When either thumbnail size is unset
    ''' (Nothing), 100 by 90 is used and stored back. showimages fills the image list before the
    ''' items are added, so the index each item gets from GetIndexofImg finds its picture.
    ''' </summary>
    Sub Display(ByVal files() As String)
        Cursor.Current = Cursors.WaitCursor

        If thmbNailWidth = Nothing OrElse thmbNailHeight = Nothing Then
            thmbNailWidth = 100
            thmbNailHeight = 90
            Limglst.ImageSize = New Size(thmbNailWidth, thmbNailHeight)
        Else
            Limglst.ImageSize = New Size(thmbNailWidth, thmbNailHeight)
        End If
        ' 32-bit depth replaces the ImageList default of 8 bits, keeping the thumbnails' colours.
        Limglst.ColorDepth = ColorDepth.Depth32Bit
        showimages(files)
        Try
            lvImgs.LargeImageList = Limglst
        Catch
        End Try
        For Each s As String In files
            Try
                Dim img As Bitmap = New Bitmap(s)
                Dim fi As New System.IO.FileInfo(s)
                Dim ckb As New CheckBox
                ' The item text is the file name, a line break and the pixel size, for example
                ' "rex.jpg" CrLf "640 x 480". RefreshImage and clearlist1 take the name back from
                ' the first line.
                lvImgs.Items.Add(fi.Name & vbCrLf & img.Width & " x " & img.Height, GetIndexofImg)
                img.Dispose()
            Catch ex As Exception

            End Try
        Next
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Handles cmdClearList: after a confirmation, removes the selected thumbnails, or all of them
    ''' when none is selected.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClearList.Click
        If cmbdoctor.SelectedIndex = 0 Then
        End If
        clearlist1()
    End Sub
    Private Sub clearlist1()
        ' An empty list asks nothing; only the cmdEdit check below runs.
        If lvImgs.Items.Count > 0 Then
            If lvImgs.SelectedItems.Count > 0 Then
                If MsgBox("Are you sure to Delete Selected Image(s) ?", MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
                    For Each litm As ListViewItem In lvImgs.SelectedItems
                        ' Wrapping the list in commas makes only whole entries match. With
                        ' "C:\a.jpg,C:\b.jpg", removing b.jpg turns ",C:\a.jpg,C:\b.jpg," into
                        ' ",C:\a.jpg,", and the trim leaves "C:\a.jpg". The thumbnail stays in
                        ' Limglst, so the remaining items keep their image indexes.
                        lvImgs.Items.Remove(litm)
                        ' Save copies every path in allPathPhot, so the removed picture leaves it too.
                        allPathPhot = Replace("," & allPathPhot & ",", "," & imagecoll(Split(litm.Text, vbCrLf)(0)) & ",", ",").Trim(","c)
                    Next
                End If
            Else
                If MsgBox("Are you sure to Delete all Images ?", MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then
                    ClearList()
                    tmpArrPhoto = ""
                    allPathPhot = ""
                End If
            End If

        End If
        ' cmdEdit is disabled once the list is empty.
        If lvImgs.Items.Count = 0 Then
            cmdEdit.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Renames the doctor's CGPhoto folder to its own name plus Ext. It also stores a value with
    ''' SaveSetting under application "Folder", section "Lock": the key is the encryption of the
    ''' folder path plus Ext, and the value is the encryption of "1". globalfinal is emptied before
    ''' each encryption call and read right after it. The rename is skipped when the path is
    ''' "C:\WINNT" or the relative name is "desktop", compared without case, and any error is
    ''' swallowed.
    ''' </summary>
    Private Sub encrypt()
        Dim keyName As Object
        Dim key As Object
        Dim password As Object
        Dim winDir As String
        Try
            Path = pathpat & "CGPhoto\'" & GetItemData(cmbdoctor) & "'"
            Data = "CGPhoto\'" & GetItemData(cmbdoctor) & "'"
            Fil = pathpat
            winDir = "C:\WINNT"
            If UCase(Path) <> UCase(winDir) And UCase(Data) <> UCase("desktop") Then
                key = Path & Ext
                password = "1"
                globalfinal = ""
                encryption(password)
                password = globalfinal
                globalfinal = ""
                encryption(key)
                keyName = globalfinal
                SaveSetting("Folder", "Lock", keyName, password)
                FileName = Fil & Data & Ext
                ' This is the Visual Basic file-system Rename, which moves the folder to its
                ' suffixed name.
                Rename(Fil & Data, FileName)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Reverses encrypt. Path here already ends in Ext, the same string encrypt used as the key, so
    ''' the lookup reads the value that encrypt saved. Only when the stored value equals the
    ''' encryption of "1" is the folder renamed back without Ext, after which Path points at
    ''' pathpat.
    ''' </summary>
    Private Sub decrypt()
        Try
            Path = pathpat & "CGPhoto\'" & GetItemData(cmbdoctor) & "'" & Ext
            Data = "CGPhoto\'" & GetItemData(cmbdoctor) & "'"
            Fil = pathpat
            FileName = Fil & Data
            unsecfilepath = Path
            unsecpass = "1"
            globalfinal = ""
            encryption(unsecfilepath)
            unsecfilepath = globalfinal
            globalfinal = ""
            encryption(unsecpass)
            unsecpass = globalfinal
            ' GetSetting returns the given empty default when no value is stored under that key.
            unsecget = GetSetting("Folder", "Lock", unsecfilepath, "")
            If unsecget = unsecpass Then
                Rename(Path, FileName)
                Path = Fil
            End If
        Catch
        End Try
    End Sub
    Private Sub frmnewPatPhoto_MaximumSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MaximumSizeChanged
        If cmbdoctor.SelectedIndex = 0 Then
        End If
    End Sub

    ''' <summary>
    ''' Same steps as decrypt, but for a folder named by the quoted doctor id directly under pathpat
    ''' instead of under CGPhoto.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            Path = pathpat & "'" & GetItemData(cmbdoctor) & "'" & Ext
            Data = "'" & GetItemData(cmbdoctor) & "'"
            Fil = pathpat
            FileName = Fil & Data
            unsecfilepath = Path
            unsecpass = "1"
            globalfinal = ""
            encryption(unsecfilepath)
            unsecfilepath = globalfinal
            globalfinal = ""
            encryption(unsecpass)
            unsecpass = globalfinal
            unsecget = GetSetting("Folder", "Lock", unsecfilepath, "")
            If unsecget = unsecpass Then
                Rename(Path, FileName)
                Path = Fil
            End If
        Catch
        End Try
    End Sub

  
    Private Sub frmnewPatPhoto_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If cmbdoctor.SelectedIndex = 0 Then
        End If
    End Sub

    ''' <summary>
    ''' Closes the txtsepat search panel without choosing, so patientids keeps its value.
    ''' </summary>
    Private Sub picExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExit.Click
        panpat.Visible = False
        picExit.Visible = False
        gridsepat.Visible = False
    End Sub

    ''' <summary>
    ''' Handles cmdedit2 and goes straight to edit(); a click only arrives while a loaded grid row
    ''' has enabled the button.
    ''' </summary>
    Private Sub Button3_Click_2(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdedit2.Click
        If Access_XRay = False Then
            If MsgBox("This Module is allowed only in a higher Version!, Would you like to upgrade your version now?!", MsgBoxStyle.Information + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                Try
                    Process.Start("http://www.vetsoftware.example/VeterinaryGate/Veterinary-Practice-Software.asp")
                Catch es As Exception
                    MsgBox("Error in internet connection!", MsgBoxStyle.Critical, Clinic)
                End Try
            End If
        Else
            edit()
        End If
    End Sub

   
    ''' <summary>
    ''' Index 1, the entry after "-Select-", leads to frmDoctorStuff; closeallButNotThis receives
    ''' this form and its FormName value. The index 0 that ClearME sets does not trigger this.
    ''' </summary>
    Private Sub cmbdoctor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbdoctor.SelectedIndexChanged
        If cmbdoctor.SelectedIndex = 1 Then
            Frm_Enum = FormName.newpatphoto
            closeallButNotThis(Me, Frm_Enum, True)
            frmDoctorStuff.Show()
        End If
    End Sub
    
    Private Sub CmbOwner_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmbOwner.SelectedIndexChanged
    End Sub

    
    Private Sub cmbseowner_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbseowner.SelectedIndexChanged
       
    End Sub

   

   
    ''' <summary>
    ''' Hides the owner search panel without choosing an owner.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        PnlPatient.Visible = False
    End Sub

    ''' <summary>
    ''' Every change to the text reruns the owner search.
    ''' </summary>
    Private Sub Txtpatient_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txtpatient.TextChanged
        PASESR()
    End Sub
    ''' <summary>
    ''' Owner search for the record. Empty text returns before the panel is shown, so clearing the
    ''' box does not open it. Otherwise an all-digit text chooses the numeric search, and
    ''' PatientSearch gets the indexes of the two mode combos and the text. Errors are swallowed and
    ''' the panel still opens.
    ''' </summary>
    Private Sub PASESR()
        Dim P As Object
        Dim ch As Boolean = False
        Dim PId As Object
        Try
            If Trim(Txtpatient.Text) = "" Then
                PId = 0
                P = PId
                Exit Sub
            Else

                ch = IsNumeric(Trim(Txtpatient.Text))

                grdpatient.DataSource = PatientSearch(ch, cmbpn.SelectedIndex, cmbrec.SelectedIndex, Trim(Txtpatient.Text))

                ' Only the owner name (1) and mobile (4) stay visible; hidden column 0 holds the
                ' id that grdpatient_CellClick reads.
                With grdpatient
                    .Columns(0).Visible = False
                    .Columns(1).HeaderCell.Value = "Owner Name"
                    .Columns(4).HeaderCell.Value = "Mobile"
                    .Columns(3).Visible = False
                    .Columns(2).Visible = False
                    .Columns(5).Visible = False
                    .Columns(6).Visible = False
                    .Columns(7).Visible = False
                End With
            End If
        Catch ex As Exception
        End Try
        grdpatient.Visible = True
        PnlPatient.Visible = True
        PictureBox3.Visible = True
    End Sub

    ''' <summary>
    ''' Fills grdpatient with a prefix match: each ? gets "text%", so "055" finds values that start
    ''' with 055. Digits search the registration number or mobile (2 parameters). Other text
    ''' searches the full name, the last name and the first name (4 parameters). With no text every
    ''' owner is listed.
    ''' </summary>
    Private Sub subGridPatient(ByVal N As Boolean)
        Dim msg As String = ""
        Dim paramCount As Integer = 0
        If N = True Then
            If Trim(Txtpatient.Text) <> "" Then
                If msg = "" Then
                    msg = "(PATIENT_DETAILS.patient_regno like ? or patient_Details.patient_mobile like ?)"
                Else
                    msg = " and (PATIENT_DETAILS.patient_regno like ? or patient_Details.patient_mobile like ?) "
                End If
                paramCount = 2
            End If
        Else
            If Trim(Txtpatient.Text) <> "" Then
                If msg = "" Then
                    msg = "(PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname like ? or patient_Details.patient_lastname like ?) or Patient_Details.patient_firstname+' '+ patient_Details.patient_lastname like ? or Patient_Details.patient_firstname like ? "
                Else
                    msg = " and (PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname like ? or patient_Details.patient_lastname like ?) or Patient_Details.patient_firstname+' '+ patient_Details.patient_lastname like ? or Patient_Details.patient_firstname like ?"
                End If
                paramCount = 4
            End If
        End If

        State()
        ds.Tables.Clear()
        Sql = "SELECT PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, PATIENT_DETAILS.Pet_Owner_SP, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], PATIENT_DETAILS.patient_mobile AS Mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname FROM(PATIENT_DETAILS)"
        If msg <> "" Then
            Sql += " where (" & msg & ") GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        Else
            Sql += " GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        End If
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        For k As Integer = 1 To paramCount
            ' The placeholders are positional, so the same value is added once for each ?,
            ' paramCount times.
            cmd.Parameters.AddWithValue("@p" & k, Trim(Txtpatient.Text) & "%")
        Next
        ad.SelectCommand = cmd
        Try
            ad.Fill(ds, "PATIENT_DETAILS")
        Finally
            cmd.Parameters.Clear()
        End Try

        grdpatient.DataSource = ds.Tables("PATIENT_DETAILS")
        With grdpatient
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Owner Name"
            .Columns(4).HeaderCell.Value = "Mobile"
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Takes the owner from the clicked row. Writing Txtpatient re-fires Txtpatient_TextChanged and
    ''' reopens the panel, so the panel is hidden afterwards. The pet combo is then reloaded with
    ''' only that owner's pets, or with every pet when the id is 0.
    ''' </summary>
    Private Sub grdpatient_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdpatient.CellClick
        Dim p As Integer
        Try
            With grdpatient
                .ReadOnly = True
                p = .CurrentCell.RowIndex
                patientids = .Rows(p).Cells(0).Value
                Txtpatient.Text = .Rows(p).Cells(1).Value.ToString
            End With


            PnlPatient.Visible = False
            If patientids = 0 Then
                LoadCombo(cmbPatient, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & allEmp & ") order by Pet_Name", "-Select-", 0)
            Else
                LoadCombo(cmbPatient, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & allEmp & ") and Pet_Owner_Id = " & patientids & " order by Pet_Name", "-Select-", 0)
            End If
        Catch ex As Exception
        End Try
    End Sub

   

    Private Sub PicSeClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSeClose.Click
         PnlSePatient.Visible = False
    End Sub
    ''' <summary>
    ''' Same search as subGridPatient, but it reads TextBox1 and fills GrdSePatient, the owner
    ''' filter for the photo grid.
    ''' </summary>
    Private Sub subGridPatient1(ByVal N As Boolean)
        Dim msg As String = ""
        Dim paramCount As Integer = 0
        If N = True Then
            If Trim(TextBox1.Text) <> "" Then
                If msg = "" Then
                    msg = "(PATIENT_DETAILS.patient_regno like ? or patient_Details.patient_mobile like ?)"
                Else
                    msg = " and (PATIENT_DETAILS.patient_regno like ? or patient_Details.patient_mobile like ?) "
                End If
                paramCount = 2
            End If
        Else
            If Trim(TextBox1.Text) <> "" Then
                If msg = "" Then
                    msg = "(PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname like ? or patient_Details.patient_lastname like ?) or Patient_Details.patient_firstname+' '+ patient_Details.patient_lastname like ? or Patient_Details.patient_firstname like ? "
                Else
                    msg = " and (PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname like ? or patient_Details.patient_lastname like ?) or Patient_Details.patient_firstname+' '+ patient_Details.patient_lastname like ? or Patient_Details.patient_firstname like ?"
                End If
                paramCount = 4
            End If
        End If

        State()
        ds.Tables.Clear()
        Sql = "SELECT PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, PATIENT_DETAILS.Pet_Owner_SP, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], PATIENT_DETAILS.patient_mobile AS Mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname FROM(PATIENT_DETAILS)"
        If msg <> "" Then
            Sql += " where (" & msg & ") GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        Else
            Sql += " GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        End If
        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        For k As Integer = 1 To paramCount
            cmd.Parameters.AddWithValue("@p" & k, Trim(TextBox1.Text) & "%")
        Next
        ad.SelectCommand = cmd
        Try
            ad.Fill(ds, "PATIENT_DETAILS")
        Finally
            cmd.Parameters.Clear()
        End Try

        GrdSePatient.DataSource = ds.Tables("PATIENT_DETAILS")
        With GrdSePatient
            .Columns(0).Visible = False
            .Columns(1).HeaderCell.Value = "Owner Name"
            .Columns(4).HeaderCell.Value = "Mobile"
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
        End With
    End Sub

    ''' <summary>
    ''' Sets the search owner. Writing TextBox1.Text reruns subGridPatient1 and shows the panel, so
    ''' the panel is hidden afterwards. cmbsepet is reloaded with that owner's pets. The photo grid
    ''' uses SepatientId at its next gridview call, such as from Button2.
    ''' </summary>
    Private Sub GrdSePatient_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdSePatient.CellClick
        Dim p As Integer
        Try
            With GrdSePatient
                p = .CurrentCell.RowIndex
                SepatientId = .Rows(p).Cells(0).Value
                TextBox1.Text = .Rows(p).Cells(1).Value.ToString
            End With
            PnlSePatient.Visible = False
            If SepatientId = 0 Then
                LoadCombo(cmbsepet, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & allEmp & ") order by Pet_Name", "-Select-", 0)
            Else
                LoadCombo(cmbsepet, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & allEmp & ") and Pet_Owner_Id = " & SepatientId & " order by Pet_Name", "-Select-", 0)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clearing the box also clears the owner filter (SepatientId becomes 0). The search still
    ''' runs, and with no text it lists every owner.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        Try
            Err.Clear()
         
            If Trim(TextBox1.Text) = "" Then
                SepatientId = 0
            End If

            Dim ch As Boolean = IsNumeric(Trim(TextBox1.Text))
            PnlSePatient.Visible = True
            subGridPatient1(ch)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Counterpart of PASESR for TextBox1: it uses ComboBox3 and ComboBox2 as the search modes and
    ''' fills GrdSePatient.
    ''' </summary>
    Private Sub PASESR1()
        Dim P As Object
        Dim ch As Boolean = False
        Dim PId As Object
        Try
            If Trim(TextBox1.Text) = "" Then
                PId = 0
                P = PId
                Exit Sub
            Else
                ch = IsNumeric(Trim(TextBox1.Text))
                GrdSePatient.DataSource = PatientSearch(ch, ComboBox3.SelectedIndex, ComboBox2.SelectedIndex, Trim(TextBox1.Text))
                With GrdSePatient
                    .Columns(0).Visible = False
                    .Columns(1).HeaderCell.Value = "Owner Name"
                    .Columns(4).HeaderCell.Value = "Mobile"
                    .Columns(3).Visible = False
                    .Columns(2).Visible = False
                    .Columns(5).Visible = False
                    .Columns(6).Visible = False
                    .Columns(7).Visible = False
                End With
            End If
        Catch ex As Exception
        End Try
        GrdSePatient.Visible = True
        PnlSePatient.Visible = True
        PicSeClose.Visible = True
    End Sub
    ''' <summary>
    ''' Changing a search mode reruns the matching search with the text already typed.
    ''' </summary>
    Private Sub cmbpn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbpn.SelectedIndexChanged
         PASESR()
    End Sub
    Private Sub cmbrec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbrec.SelectedIndexChanged
        PASESR()
    End Sub
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        PASESR1()
    End Sub
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        PASESR1()
    End Sub
    
End Class
