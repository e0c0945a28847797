' Provides owner lookup and quick pet registration for the form. Typing in Txtpatient or TextBox1
' calls PatientSearch with the trimmed text, a flag for whether the text is numeric, and two combo
' indexes. The result is bound to a grid whose popup panel stays visible only when rows come back.
' Clicking a grdpatient row copies that owner back into the form, reloads the pet combo for the
' owner, and fills in the mobile and title. PnlPatient registers a new pet through Button2_Click,
' prepared by LoadGroup, ClearGroup and loadClinicData; NewPatID decides whether an owner row is
' inserted first. Every query runs on the shared cmd after State(), and Dr is reused across
' handlers.
Imports MySql.Data.MySqlClient
Imports System.Data.OleDb
Imports System.Data.DataRow
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FrmAPP_Info
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The search runs first so that RowCount reflects the new text. For blank text or no matches
    ''' this hides the popup again, even though PASESR shows it after any successful search.
    ''' </summary>
    Private Sub Txtpatient_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Txtpatient.TextChanged
        PASESR()

        If grdpatient.RowCount = 0 Or Trim(Txtpatient.Text) = "" Then
            Panel1.Visible = False
        Else
            Panel1.Visible = True

        End If
    End Sub
    ''' <summary>
    ''' Blank input resets PatientId and PatId to 0 and returns without rebinding, so the grid keeps
    ''' its previous rows. Text such as "0551" makes N True, and N is passed to PatientSearch with
    ''' the two combo indexes. The column settings expect at least eight columns, and only columns 1
    ''' and 4 stay visible.
    ''' </summary>
    Private Sub PASESR()
        Dim N As Boolean = False
        Try
            If Trim(Txtpatient.Text) = "" Then
                PatientId = 0
                PatId = PatientId
                Exit Sub
            End If
            N = IsNumeric(Trim(Txtpatient.Text))
            
            grdpatient.DataSource = PatientSearch(N, cmbpn.SelectedIndex, cmbrec.SelectedIndex, Trim(Txtpatient.Text))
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
        Catch ex As Exception
            ' Any failure, including a result with fewer than eight columns, unbinds the grid,
            ' hides the popup and reports the message. Exit Sub skips the lines below that would
            ' show the panel again.
            grdpatient.DataSource = Nothing
            Panel1.Visible = False
            MsgBox(ex.Message, vbInformation, msgTitle)
            Exit Sub
        End Try
        ' These lines run after every successful search, even one with zero rows;
        ' Txtpatient_TextChanged then hides the panel in that case.
        grdpatient.Visible = True
        Panel1.Visible = True
        PictureBox3.Visible = True
    End Sub
    ''' <summary>
    ''' Builds a LIKE filter from the text box. Pattern wraps the trimmed text in %, so "55" matches
    ''' any registration number or mobile containing 55. PatternCount records how many ?
    ''' placeholders the chosen filter holds: 2 for numeric text, 4 for names. The parameter loop
    ''' then adds exactly that many values.
    ''' </summary>
    Private Sub subGridPatient(ByVal N As Boolean)
        Dim Str As String = ""
        Dim Pattern As String = "%" & Trim(Txtpatient.Text) & "%"
        Dim PatternCount As Integer = 0
        If N = True Then
            If Trim(Txtpatient.Text) <> "" Then
                If Str = "" Then
                    Str = "(PATIENT_DETAILS.patient_regno like ? or patient_Details.patient_mobile like ?)"
                Else
                    Str = " and (PATIENT_DETAILS.patient_regno like ? or patient_Details.patient_mobile like ?) "

                End If
                PatternCount = 2
            End If
        Else
            If Trim(Txtpatient.Text) <> "" Then
                If Str = "" Then
                    ' Matches "first last" or the last name, then ORs the full name and the first
                    ' name outside the inner parentheses. The parentheses added around Str when
                    ' the WHERE is appended keep all four alternatives together.
                    Str = "(PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname like ? or patient_Details.patient_lastname like ?) or Patient_Details.patient_firstname+' '+ patient_Details.patient_lastname like ? or Patient_Details.patient_firstname like ? "

                Else
                    Str = " and (PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname like ? or patient_Details.patient_lastname like ?) or Patient_Details.patient_firstname+' '+ patient_Details.patient_lastname like ? or Patient_Details.patient_firstname like ?"

                End If
                PatternCount = 4
            End If
        End If
        State()
        ' Clearing the tables stops Fill from appending the new rows to the previous search's
        ' table.
        ds.Tables.Clear()

        ' For persons (Pet_Owner_SP = 0), Owner is "first last"; otherwise it is the first-name
        ' field, which Button2_Click fills with the company name. The column order is id, Owner,
        ' Pet_Owner_SP, Owner Type, Mobile, first, mi, last, and the grid settings below rely on
        ' it.
        Sql = "SELECT PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, PATIENT_DETAILS.Pet_Owner_SP, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], PATIENT_DETAILS.patient_mobile AS Mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname FROM(PATIENT_DETAILS)"

        If Str <> "" Then
            ' The GROUP BY repeats the selected expressions so that identical owner rows collapse
            ' into one.
            Sql = Sql + " where (" + Str + ") GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        Else
            Sql = Sql + " GROUP BY PATIENT_DETAILS.patientId, IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), PATIENT_DETAILS.Pet_Owner_SP, PATIENT_DETAILS.patient_mobile, PATIENT_DETAILS.patient_firstname, PATIENT_DETAILS.patient_mi, PATIENT_DETAILS.patient_lastname"
        End If

        cmd.CommandText = Sql
        cmd.Parameters.Clear()
        ' The placeholders are positional and every one takes the same Pattern. Parameters are
        ' cleared after Fill so later statements on the shared cmd start without them.
        For I As Integer = 1 To PatternCount
            cmd.Parameters.AddWithValue("?", Pattern)
        Next
        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_DETAILS")
        cmd.Parameters.Clear()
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
    ''' The row comes from CurrentCell, not e.RowIndex. Cells(0) holds the owner id and Cells(1) the
    ''' display name.
    ''' </summary>
    Private Sub grdpatient_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdpatient.CellClick
        Try
            With grdpatient
                .ReadOnly = True
                Dim ICurrentRow As Integer
                ICurrentRow = .CurrentCell.RowIndex
                PatientId = .Rows(ICurrentRow).Cells(0).Value

                ' Assigning the name raises Txtpatient_TextChanged, which searches again and may
                ' show Panel1. That is why Panel1 is hidden only after this assignment.
                Txtpatient.Text = .Rows(ICurrentRow).Cells(1).Value.ToString
            End With
            Panel1.Visible = False
            ' An id of 0 lists every pet of the doctors in MRights.All_Doctors. Otherwise the list
            ' is narrowed to pets whose Pet_Owner_Id is this owner.
            If PatientId = 0 Then
                LoadCombo(cmbPatient, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" + MRights.All_Doctors + ") order by Pet_Name", "-Select-", 0)
            Else
                LoadCombo(cmbPatient, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" + MRights.All_Doctors + ") and Pet_Owner_Id = " & PatientId & " order by Pet_Name", "-Select-", 0)
            End If
            
            State()
            Strsql = "select * from PATIENT_DETAILS where patientid = " & PatientId
            cmd.CommandText = Strsql
            ' If no owner row is found, the mobile and title keep their previous values. The empty
            ' Catch below ends the handler silently on any error, such as a null mobile, leaving
            ' the fields filled so far as they are.
            Dr = cmd.ExecuteReader
            Dr.Read()
            If Not Dr.HasRows Then Exit Sub
            TxtMobile.Text = Dr.Item("patient_mobile")
            SelectCombo(cmbTitle, CInt(Dr.Item("patient_title")), "")
            
        Catch : End Try
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        Panel1.Visible = False
    End Sub
    Private Sub cmbpn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbpn.SelectedIndexChanged
        PASESR()
    End Sub
    Private Sub cmbrec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbrec.SelectedIndexChanged
        PASESR()
    End Sub
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Checking reg shows the main entry controls and hides the registration panel. Unchecking does
    ''' the reverse, and first copies CmbFrom and CmbTo text into x_datefrom and x_dateto before
    ''' those combos are hidden.
    ''' </summary>
    Private Sub reg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles reg.CheckedChanged
        If reg.Checked = True Then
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


        Else
            PnlPatient.Visible = True
            x_datefrom = CmbFrom.Text
            x_dateto = CmbTo.Text
            Label19.Visible = False
            Txtpatient.Visible = False
            Label2.Visible = False
            cmbPatient.Visible = False
            Label4.Visible = False
            TxtMobile.Visible = False
            Label1.Visible = False
            cmbDoctor.Visible = False
            Label8.Visible = False
            CmbStatus.Visible = False
            Label5.Visible = False
            Label7.Visible = False
            Label6.Visible = False
            Label3.Visible = False
            DtPicker.Visible = False
            CmbFrom.Visible = False
            CmbTo.Visible = False
            TxtNotes.Visible = False
            Label18.Visible = False
            Label17.Visible = False
            Label16.Visible = False
            Label9.Visible = False
            Button1.Visible = False
        End If
    End Sub

    Private Sub grdpatient_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdpatient.CellContentClick

    End Sub

    ''' <summary>
    ''' Only the newly checked button acts; the partner button's handler performs the opposite swap.
    ''' </summary>
    Private Sub RDPerson_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RDPerson.CheckedChanged
        If RDPerson.Checked = True Then
            GrPerson.Visible = True
            GrCompany.Visible = False
        End If
    End Sub

    Private Sub RDCompany_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RDCompany.CheckedChanged
        If RDCompany.Checked = True Then
            GrPerson.Visible = False
            GrCompany.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Runs in this order: validate the doctor, reject a duplicate file number, then insert the pet
    ''' and its patient_diseases row. A new owner row is inserted before the pet when NewPatID is 0.
    ''' Ids of new rows are read back with Max queries right after each insert.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        If GetNullData() = False Then
            Exit Sub
        End If
        Dim PatientId As Integer
        Dim OwnerSp As Integer
        Dim xGroup As String
        Dim PetId As Integer
        Dim DrId As Integer
        State()
        ' Closes the reader left open by an earlier query, such as the one in loadClinicData or
        ' grdpatient_CellClick, before cmd is reused.
        Dr.Close()
        cmd.CommandText = "select Pet_File from Pet_Details where Pet_File=?"
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("?", Trim(txtFile.Text))
        Dr = cmd.ExecuteReader
        cmd.Parameters.Clear()
        ' A match means the file number is taken; the reader stays open here and is closed at the
        ' start of the next save.
        If Dr.Read Then
            MsgBox("The Animal File # already exists", vbInformation, msgTitle)
            txtFile.Focus()
            Exit Sub
        End If
        Err.Clear()
        ' With NewPatID 0 a new owner row is created from the person or company fields. A non-zero
        ' value attaches the pet to that existing owner.
        If NewPatID = 0 Then
            If RDPerson.Checked = True Then
                OwnerSp = 0
            Else
                OwnerSp = 1
            End If

            If Not Dr.IsClosed Then Dr.Close()
            cmd.Parameters.Clear()
            ' A person row stores title, first name, last name and mobile. A company row stores
            ' its name in patient_firstname with Pet_Owner_SP 1, matching how the search SELECT
            ' builds Owner. The entry date is written as text in LocalFormat.
            If OwnerSp = 0 Then
                cmd.CommandText = "insert into patient_details(patient_title,patient_firstname,patient_lastname,patient_mobile,patient_doctor,patient_entrydate,patient_status,Pet_Owner_SP)" _
            & "values('" & GetItemData(cmbTitle, -1) & "',?,?,?,'" & GetItemData(CmbDr, -1) & "','" & Format(Now, LocalFormat) & "',1,0)"
                cmd.Parameters.AddWithValue("?", Trim(TXTFirst.Text))
                cmd.Parameters.AddWithValue("?", Trim(TXTLast.Text))
                cmd.Parameters.AddWithValue("?", Trim(TXTMob.Text))

            Else
                cmd.CommandText = "insert into patient_details(patient_firstname,patient_mobile,patient_doctor,patient_entrydate,Pet_Owner_SP)" _
                            & "values(?,?,'" & GetItemData(CmbDr, -1) & "','" & Format(Now, LocalFormat) & "',1)"
                cmd.Parameters.AddWithValue("?", Trim(txtCompanyName.Text))
                cmd.Parameters.AddWithValue("?", Trim(TXTCompanymb.Text))


            End If

            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            ' The new owner's id is read back as the largest patientId. It is used both as
            ' Pet_Owner_Id and as Owner_Id in patient_diseases.
            Sql = "Select Max(patientId) from Patient_Details"
            cmd.CommandText = Sql
            PatientId = cmd.ExecuteScalar()
            xGroup = "28" & ","

            cmd.CommandText = "insert into Pet_Details(Pet_Owner_Id,Pet_Name,Pet_Doctor,Pet_File,Pet_Disease,Type_Id,Pet_Sex)" _
                            & "values(" & PatientId & ",?,'" & GetItemData(CmbDr, -1) & "',?,'" & xGroup & "'," _
                            & GetItemData(CmbPetType, -1) & "," & GetItemData(CmbPetSex, -1) & ")"
            cmd.Parameters.AddWithValue("?", Trim(TXTPetName.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtFile.Text))

            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            Sql = "Select Max(Pet_ID) from Pet_Details"
            cmd.CommandText = Sql
            PetId = cmd.ExecuteScalar()
            ' The patientid column of patient_diseases receives the new pet id, paired with the
            ' owner id.
            Sql = "insert into patient_diseases (patientid,diseaseid,Owner_Id) values(" & PetId & "," & 23 & "," & PatientId & ")"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        Else
            ' This branch makes the same pet and patient_diseases inserts for an existing owner,
            ' using NewPatID in place of a fresh owner id. The new pet id is read into DrId.
            If Not Dr.IsClosed Then Dr.Close()
            xGroup = "28" & ","

            cmd.CommandText = "insert into Pet_Details(Pet_Owner_Id,Pet_Name,Pet_Doctor,Pet_File,Pet_Disease,Type_Id,Pet_Sex)" _
                            & "values(" & NewPatID & ",?,'" & GetItemData(CmbDr, -1) & "',?,'" & xGroup & "'," _
                            & GetItemData(CmbPetType, -1) & "," & GetItemData(CmbPetSex, -1) & ")"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("?", Trim(TXTPetName.Text))
            cmd.Parameters.AddWithValue("?", Trim(txtFile.Text))

            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()
            Sql = "Select Max(Pet_ID) from Pet_Details"
            cmd.CommandText = Sql
            DrId = cmd.ExecuteScalar()
            Sql = "insert into patient_diseases (patientid,diseaseid,Owner_Id) values(" & DrId & "," & 23 & "," & NewPatID & ")"
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()
        End If

        ' Resetting NewPatID means the next save creates a new owner unless the value is set
        ' again. The panel closes only on success.
        NewPatID = 0
        MsgBox(msgSuccess, vbOKOnly, msgTitle)
        PnlPatient.Visible = False
    End Sub

    ''' <summary>
    ''' Returns the registration panel to its starting state: owner groups are disabled and the
    ''' owner search box is enabled. CmbDr defaults to the doctor chosen in cmbDoctor. If reading or
    ''' converting that value throws, the Catch falls back to the placeholder at index 0.
    ''' </summary>
    Private Sub ClearGroup()
        TextBox1.Enabled = True
        txtFile.Text = ""
        TXTPetName.Text = ""
        CmbPetType.SelectedIndex = 0
        CmbPetSex.SelectedIndex = 0
        RDPerson.Checked = True
        RDCompany.Checked = False
        cmbTitle.SelectedIndex = 0
        CmbDr.SelectedIndex = 0
        TXTFirst.Text = ""
        TXTLast.Text = ""
        TXTMob.Text = ""
        txtCompanyName.Text = ""
        TXTCompanymb.Text = ""
        GroupBox4.Enabled = False
        GroupBox5.Enabled = False
        Try
            SelectCombo(CmbDr, CInt(GetItemData(cmbDoctor, -1)), "")
        Catch
            CmbDr.SelectedIndex = 0
        End Try
        NewPatID = 0
    End Sub

    ''' <summary>
    ''' Loads the file-number settings and fills four combos, each with a placeholder at index 0
    ''' that ClearGroup and GetNullData depend on. The doctor list excludes designation 2 and the
    ''' name 'None', and is limited to Doctors_Ava.allEmp.
    ''' </summary>
    Private Sub LoadGroup()
        loadClinicData()
        LoadCombo(CmbPetSex, "sex", "select sexid as code,sex as name from sex order by sex", "Select", 0)
        LoadCombo(cmbTitle, "TITLES", "select TitleId as code,Title as name from TITLES order by Title", "Select", 0)
        LoadCombo(CmbDr, "EMPLOYEES", "select empId as code,emp_firstname+' '+emp_lastname as name from EMPLOYEES where emp_designation<>2 And EMPLOYEES.emp_firstname<>'None' And EMPLOYEES.emp_firstname<>'None' And empId In (" & Doctors_Ava.allEmp & ")   order by emp_firstname", "-Select-", 0)
        LoadCombo(CmbPetType, "Pet_Type", "select Type_Id as code,Pet_Type as name from Pet_Type order by Pet_Type", "-Select-", 0)
    End Sub

    ''' <summary>
    ''' Opens the registration panel over the others. loadClinicData runs again after ClearGroup
    ''' because ClearGroup blanks txtFile, and this call regenerates it.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        PnlPatient.Visible = True
        Panel1.Visible = False
        PnlStatus.Visible = False
        LoadGroup()
        ClearGroup()
        loadClinicData()
        Try
            SelectCombo(CmbDr, CInt(GetItemData(cmbDoctor, -1)), "")
        Catch
            CmbDr.SelectedIndex = 0
        End Try

    End Sub

    ''' <summary>
    ''' Same reset as Button5_Click without changing panel visibility. The final loadClinicData
    ''' refills the file number that ClearGroup cleared.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        LoadGroup()
        ClearGroup()
        loadClinicData()
    End Sub

    ''' <summary>
    ''' Only the doctor is required, and index 0 is the placeholder. The tooltip and error marker
    ''' are not removed on a later successful check.
    ''' </summary>
    Private Function GetNullData() As Boolean
        If CmbDr.SelectedIndex = 0 Then
            Tips.SetToolTip(CmbDr, "Please Select Doctor")
            ErrProvider.SetError(CmbDr, "Please Select Doctor")
            CmbDr.Focus()
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Reads the first setup row. Without one, numbering falls back to FileNoNone with an empty
    ''' prefix. txtFile is editable only in manual mode; its text always comes from
    ''' Gfn_GenerateFileNo for Pet_Details.Pet_File with that mode and prefix.
    ''' </summary>
    Private Sub loadClinicData()
        State()
        cmd.CommandText = "select * from setup"

        Dr = cmd.ExecuteReader
        Dr.Read()
        If Dr.HasRows Then
            Gd_Patient_File_No = CInt(Dr("setup_patient_file_no"))
            Gs_Patient_File_Prefix = Dr("setup_patient_file_prefix")
        Else
            Gd_Patient_File_No = FileNoType.FileNoNone
            Gs_Patient_File_Prefix = ""
        End If

        txtFile.Enabled = (Gd_Patient_File_No = FileNoType.FileNoManual)
        txtFile.Text = Gfn_GenerateFileNo("Pet_Details", "Pet_File", Gd_Patient_File_No, Gs_Patient_File_Prefix)
    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub
    ''' <summary>
    ''' Uses the same search as PASESR for the registration panel's owner box. Errors are swallowed,
    ''' and panel visibility is left to TextBox1_TextChanged.
    ''' </summary>
    Private Sub LoadOwners()
        Dim N As Boolean = False
        Try
            If Trim(TextBox1.Text) = "" Then
                PatientId = 0
                PatId = PatientId
                Exit Sub
            End If
            N = IsNumeric(Trim(TextBox1.Text))

            DataGridView1.DataSource = PatientSearch(N, ComboBox2.SelectedIndex, ComboBox1.SelectedIndex, Trim(TextBox1.Text))
            With DataGridView1
                .Columns(0).Visible = False
                .Columns(1).HeaderCell.Value = "Owner Name"
                .Columns(4).HeaderCell.Value = "Mobile"
                .Columns(3).Visible = False
                .Columns(2).Visible = False
                .Columns(5).Visible = False
                .Columns(6).Visible = False
                .Columns(7).Visible = False
            End With
        Catch ex As Exception
        End Try
    End Sub
    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        LoadOwners()
        ' Panel2 is brought to the front only when there are matches for non-blank text.
        If DataGridView1.RowCount = 0 Or Trim(TextBox1.Text) = "" Then
            Panel2.Visible = False
        Else
            Panel2.BringToFront()
            Panel2.Visible = True

        End If
    End Sub

    ''' <summary>
    ''' Switches the panel to new-owner entry: the owner groups are enabled and the owner search box
    ''' is disabled. Clearing TextBox1 raises TextChanged, which finds blank text, sets PatientId to
    ''' 0 and hides Panel2. loadClinicData then regenerates the file number that was just blanked.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        Panel2.Visible = False
        TextBox1.Enabled = False
        GroupBox5.Enabled = True
        GroupBox4.Enabled = True
        TextBox1.Text = ""
        NewPatID = 0
        txtFile.Text = ""
        TXTPetName.Text = ""
        CmbPetType.SelectedIndex = 0
        CmbPetSex.SelectedIndex = 0
        RDPerson.Checked = True
        RDCompany.Checked = False
        cmbTitle.SelectedIndex = 0
        Try
            SelectCombo(CmbDr, CInt(GetItemData(cmbDoctor, -1)), "")
        Catch
            CmbDr.SelectedIndex = 0
        End Try

        TXTFirst.Text = ""
        TXTLast.Text = ""
        TXTMob.Text = ""
        txtCompanyName.Text = ""
        TXTCompanymb.Text = ""
        loadClinicData()
    End Sub

    ''' <summary>
    ''' Closes the owner popup without changing any selection.
    ''' </summary>
    Private Sub Label37_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label37.Click
        Panel2.Visible = False
    End Sub
End Class
