' Manages the lookup lists on the patient file form. It adds and deletes countries in
' PATIENT_NATIONALITY through two parallel panel/combo pairs, and adds and deletes entries in
' DISEASES through the clbDisease checked list. Every handler reuses the form-level cmd and Dr.
' Each step sets CommandText first, and Parameters is cleared around the parameterised inserts so
' no value carries into the next command. State() runs before each database block, and after a
' change the affected list is cleared where needed and refilled through LoadCombo. A country
' delete first sets patient_nationality to 0 on its patients and only then removes the country
' row.
Partial Public Class frmPatFile
    Inherits System.Windows.Forms.Form

#Region "Country Event"


    ''' <summary>
    ''' Adds the country typed in TextBox2 and reloads cmbCountry. A blank or all-space entry only
    ''' sets an error mark on TextBox2 and writes nothing.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If Trim(TextBox2.Text) = "" Then
            Err.SetError(TextBox2, "Cannot leave this Field blank")
        Else
            Err.Clear()
            State()
            Sql = "Select Max(locationId) From PATIENT_NATIONALITY"
            cmd.CommandText = Sql

            ' The new locationId is the current maximum plus one, so a maximum of 41 gives 42. On
            ' an empty table the scalar comes back as DBNull, Val turns its text into 0, and the
            ' first id is 1.
            Dim id As Integer = Val(cmd.ExecuteScalar.ToString)
            Dim nextId As Integer = id + 1

            State()
            ' Only the Integer id is concatenated into the SQL. The user's text is passed through
            ' the @location parameter.
            Sql = "Insert Into PATIENT_NATIONALITY(locationId,location)Values(" & nextId & ",@location)"
            cmd.CommandText = Sql
            ' cmd is shared by every handler, so Parameters is cleared both before and after the
            ' insert. Otherwise a leftover @location would stay attached to later commands.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@location", TextBox2.Text)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            MsgBox("Data was saved successfully")

            ' The items are cleared before LoadCombo so the reloaded names, ordered by location,
            ' replace the old list instead of being added after it.
            cmbCountry.Items.Clear()
            LoadCombo(cmbCountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-Select-", 0)

            TextBox2.Text = ""
            ' Panel1 is left open so another country can be entered straight away.
            Panel1.Visible = True
        End If
    End Sub

    Private Sub Label78_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label78.Click
        TextBox2.Text = ""
        Panel1.Visible = True
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        TextBox2.Text = ""
    End Sub

    ''' <summary>
    ''' Deletes the country selected in cmbCountry after a Yes/No confirmation. Panel1 is hidden and
    ''' TextBox2 cleared before the question appears. On No the sub exits and the combo is not
    ''' reloaded.
    ''' </summary>
    Private Sub PictureBox3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TextBox2.Text = ""
        Panel1.Visible = False
        If MsgBox("Are you sure you want to delete country " & vbCrLf & "and all data related with it?!", MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then

            State()
            ' Patient ids are first collected into arrPatientId. This lets Dr be closed before the
            ' updates below reuse cmd.
            Dim arrPatientId As New ArrayList
            Sql = "Select patientId From PATIENT_DETAILS Where patient_nationality=" & GetItemData(cmbCountry, -1)
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows = True Then
                While Dr.Read
                    arrPatientId.Add(Dr.Item("patientId"))
                End While
            End If
            Dr.Close()


            ' Each linked patient gets patient_nationality = 0, one UPDATE per id, so no patient
            ' row still holds the locationId about to be deleted.
            Dim patId As Integer = 0
            For Each patId In arrPatientId
                Sql = "update patient_Details set patient_nationality=0 where patientId =" & patId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Next

            State()
            ' The country row is removed only after its patients have been re-pointed.
            Sql = "Delete From PATIENT_NATIONALITY Where locationId =" & GetItemData(cmbCountry, -1)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            MsgBox("Data Was Deleted Successfuly", MsgBoxStyle.OkOnly, msgTitle)
            clearME()
            gridView()
        Else
            Exit Sub
        End If
        cmbCountry.Items.Clear()
        LoadCombo(cmbCountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-Select-", 0)
    End Sub

    ''' <summary>
    ''' Opens Panel3, the second country entry panel that feeds CmbCoCountry, with an empty
    ''' TextBox1.
    ''' </summary>
    Private Sub PictureBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Panel3.Visible = True
        TextBox1.Text = ""
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        TextBox1.Text = ""
    End Sub

    ''' <summary>
    ''' Works the same way as Button5_Click but reads TextBox1 and reloads CmbCoCountry. Both write
    ''' to PATIENT_NATIONALITY, so they draw ids from the same max-plus-one sequence.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If Trim(TextBox1.Text) = "" Then
            Err.SetError(TextBox1, "Cannot leave this Field blank")
        Else
            Err.Clear()
            State()
            Sql = "Select Max(locationId) From PATIENT_NATIONALITY"
            cmd.CommandText = Sql

            Dim id As Integer = Val(cmd.ExecuteScalar.ToString)
            Dim nextId As Integer = id + 1

            State()
            Sql = "Insert Into PATIENT_NATIONALITY(locationId,location)Values(" & nextId & ",@location)"
            cmd.CommandText = Sql
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@location", TextBox1.Text)
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            MsgBox("Data was saved successfully")

            ' Only CmbCoCountry is refreshed here. cmbCountry keeps its current items until one of
            ' its own handlers reloads it.
            CmbCoCountry.Items.Clear()
            LoadCombo(CmbCoCountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-Select-", 0)

            TextBox1.Text = ""
            Panel3.Visible = True
        End If
    End Sub

    Private Sub Label81_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label81.Click
        TextBox1.Text = ""
        Panel3.Visible = True
    End Sub

    ''' <summary>
    ''' Works the same way as PictureBox3_Click but deletes the country selected in CmbCoCountry and
    ''' works on Panel3 and TextBox1.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        TextBox1.Text = ""
        Panel3.Visible = False
        If MsgBox("Are you sure you want to delete country " & vbCrLf & "and all data related with it?!", MsgBoxStyle.YesNo, msgTitle) = MsgBoxResult.Yes Then

            State()
            Dim arrPatientId As New ArrayList
            Sql = "Select patientId From PATIENT_DETAILS Where patient_nationality=" & GetItemData(CmbCoCountry, -1)
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows = True Then
                While Dr.Read
                    arrPatientId.Add(Dr.Item("patientId"))
                End While
            End If
            Dr.Close()


            Dim patId As Integer = 0
            For Each patId In arrPatientId
                Sql = "update patient_Details set patient_nationality=0 where patientId =" & patId
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Next

            State()
            Sql = "Delete From PATIENT_NATIONALITY Where locationId =" & GetItemData(CmbCoCountry, -1)
            cmd.CommandText = Sql
            cmd.ExecuteNonQuery()

            MsgBox("Data Was Deleted Successfuly", MsgBoxStyle.OkOnly, msgTitle)
            clearME()
            gridView()
        Else
            Exit Sub
        End If
        CmbCoCountry.Items.Clear()
        LoadCombo(CmbCoCountry, "PATIENT_NATIONALITY", "select locationId as code,location as name from PATIENT_NATIONALITY order by location", "-Select-", 0)
    End Sub

#End Region

#Region "Disease Event"

    ''' <summary>
    ''' Adds a disease after validation. Blank input sets an error mark, and any apostrophe is
    ''' refused with a message. Both cases return focus to txtdisease.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Trim(txtdisease.Text) = "" Then
            Err.SetError(txtdisease, "Cannot leave this Field blank")
            txtdisease.Focus()
        ElseIf txtdisease.Text.Contains("'") Then
            MsgBox("You Are Not Allowed To Use The Letter <'>", MsgBoxStyle.Critical, Clinic)
            txtdisease.Focus()

        Else

            Dim arr As New ArrayList
            Dim txt As String
            txt = (LCase(Trim(txtdisease.Text)))
            ' For the duplicate check the input is lower-cased and all spaces are removed. For
            ' example, " Skin Rash " becomes "skinrash".
            If txt.Contains(" ") = True Then
                Dim words() As String = txt.Split(" ")
                Dim newword As String = ""
                Dim word As String = ""
                For Each word In words
                    newword &= Trim(LCase(word))
                Next
                txt = ""
                txt = newword

            End If
            ' Every stored disease_name is normalised the same way into arr. The input is then
            ' compared with each one.
            Sql = "Select * from DISEASES"
            cmd.CommandText = Sql
            Dr = cmd.ExecuteReader
            If Dr.HasRows Then
                While Dr.Read
                    If Dr.Item("disease_name").ToString.Contains(" ") Then
                        Dim words() As String = Dr.Item("disease_name").ToString.Split(" ")
                        Dim newword As String = ""
                        Dim word As String = ""
                        For Each word In words
                            newword &= Trim(LCase(word))
                        Next
                        arr.Add(newword)
                    Else
                        ' Names with no space are only trimmed and lower-cased. In practice this
                        ' gives the same form as the split-and-join branch above.
                        arr.Add(Trim(LCase(Dr.Item("disease_name"))))
                    End If
                End While
            End If
            Dr.Close()
            Dim s As String = ""
            ' On the first match the input is cleared and the sub exits before any insert. A
            ' stored "skin rash" therefore blocks "SkinRash".
            For Each s In arr
                If s.Equals(txt) Then
                    MsgBox("This Disease already Exists ", MsgBoxStyle.Information, Clinic)
                    txtdisease.Text = ""
                    Exit Sub
                End If
            Next

            State()
            Sql = "insert into DISEASES(disease_name)values(@diseaseName)"
            cmd.CommandText = Sql
            cmd.Parameters.Clear()
            ' The row stores the trimmed original text with its case and inner spaces. Only the
            ' comparison uses the normalised form.
            cmd.Parameters.AddWithValue("@diseaseName", Trim(txtdisease.Text))
            cmd.ExecuteNonQuery()
            cmd.Parameters.Clear()

            ' Both answers clear the text box. Yes keeps PnlDisease open for the next entry, and
            ' No hides it.
            If MsgBox("Your data saved successfully!, Are you want to add another data?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then
                txtdisease.Text = ""
            Else
                txtdisease.Text = ""
                PnlDisease.Visible = False
            End If
            ' Refills clbDisease with "Select All" passed as the extra entry.
            ' PicDeleteDesease_Click treats a check on index 0 as the delete-all choice.
            LoadCombo(clbDisease, "DISEASES", "select diseaseId as code,disease_name as name from DISEASES order by disease_name", "Select All", 0)

        End If

    End Sub

    ''' <summary>
    ''' Deletes the checked diseases. With nothing checked it only sets an error mark on Label23 and
    ''' returns.
    ''' </summary>
    Private Sub PicDeleteDesease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicDeleteDesease.Click
        If clbDisease.CheckedItems.Count = 0 Then
            Err.SetError(Label23, "Please check one at least to delete")
            Exit Sub
        End If

        Dim Q As Object

        Err.Clear()
        State()

        ' When index 0 is checked, a confirmation deletes every disease except diseaseId 28, plus
        ' its patient_diseases links. Any other checked items then make no difference.
        If clbDisease.GetItemChecked(0) = True Then
            If MsgBox("Are you sure you want to delete all diseases from the database, Attention you may lost your Patient data?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Clinic) = MsgBoxResult.Yes Then

                ' patient_diseases rows are removed before the DISEASES rows in both branches, so
                ' no link is left pointing at a missing disease.
                Sql = "delete from patient_diseases where diseaseid <> 28"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                Sql = "delete from diseases where diseaseId <> 28"
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                MsgBox(msgDeleted, MsgBoxStyle.Information, Clinic)

                LoadCombo(clbDisease, "DISEASES", "select diseaseId as code,disease_name as name from DISEASES order by disease_name", "Select All", 0)
            Else
                Exit Sub
            End If

        Else
            ' Each checked item is mapped back to its position in Items so that GetItemData
            ' returns its id. For example, checking three items where one has id 28 deletes only
            ' the other two.
            For I = 0 To clbDisease.CheckedItems.Count - 1

                Q = GetItemData(clbDisease, clbDisease.Items.IndexOf(clbDisease.CheckedItems.Item(I)))

                If Q = 28 Then
                    Continue For
                End If

                Sql = "delete from patient_diseases where diseaseid = " & Q
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()

                Sql = "delete from DISEASES where diseaseId = " & Q
                cmd.CommandText = Sql
                cmd.ExecuteNonQuery()
            Next

            MsgBox(msgDeleted, MsgBoxStyle.Information, Clinic)

            LoadCombo(clbDisease, "DISEASES", "select diseaseId as code,disease_name as name from DISEASES order by disease_name", "Select All", 0)
        End If

    End Sub

    Private Sub PicAddNewDisease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicAddNewDisease.Click
        PnlDisease.Visible = True
    End Sub

    Private Sub Label82_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label82.Click
        PnlDisease.Visible = False
        txtdisease.Text = ""

    End Sub


#End Region


    ''' <summary>
    ''' Changing either cmbpn or cmbrec runs the same PASESR routine.
    ''' </summary>
    Private Sub cmbpn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbpn.SelectedIndexChanged
        PASESR()
    End Sub

    Private Sub cmbrec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbrec.SelectedIndexChanged
        PASESR()
    End Sub


    Private Sub lAdd_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lAdd.LinkClicked


    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked


    End Sub
End Class
