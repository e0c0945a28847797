' Looks up pet owners in PATIENT_DETAILS for the medical form. It has two parallel lookups: one
' for the Txtpatient box and grdpatient grid, and one for the TxtSePatient box and GrdSePatient
' grid. Each fills a grid where only the owner name and mobile columns are visible. A row click
' stores the owner id and reloads a pet combo limited to that owner and to the doctors in allEmp.
' The subGridPatient routines build their own query through the shared cmd, ad and ds objects,
' while PASESR1 takes its rows from PatientSearch. Every grid setup hides and renames columns by
' position, so it depends on the SELECT column order.
Partial Public Class frmPatMedical
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' N chooses the match mode: True matches the typed text as a prefix of the registration number
    ''' or mobile, and False matches it against the owner's names. Where starts empty, so the first
    ''' branch of each inner If builds the clause.
    ''' </summary>
    Private Sub subGridPatient(ByVal N As Boolean)
        Dim Where As String = ""
        Dim dg As DataGridView
        Dim mValue() As String
        If N = True Then
            If Trim(Txtpatient.Text) <> "" Then
                If Where = "" Then
                    ' Single quotes are doubled so the text stays inside the SQL literal, and the
                    ' trailing % makes it a prefix match. For example, "O'Ne" becomes
                    ' (PATIENT_DETAILS.patient_regno like 'O''Ne%' or
                    ' patient_Details.patient_mobile like 'O''Ne%').
                    mValue = {"(PATIENT_DETAILS.patient_regno like '", Replace(Trim(Txtpatient.Text), "'", "''"), "%' or patient_Details.patient_mobile like '", _
                              Replace(Trim(Txtpatient.Text), "'", "''"), "%')"}
                    Where = String.Concat(mValue)
                Else
                    mValue = {" and (PATIENT_DETAILS.patient_regno like '", Replace(Trim(Txtpatient.Text), "'", "''"), "%' or patient_Details.patient_mobile like '", _
                              Replace(Trim(Txtpatient.Text), "'", "''"), "%') "}
                    Where = String.Concat(mValue)
                End If
            End If
        Else
            If Trim(Txtpatient.Text) <> "" Then
                If Where = "" Then
                    ' Four prefix tests are ORed together: full name "first last", last name, full
                    ' name again, and first name. The outer "where (...)" added later wraps all of
                    ' them. For "Ann", an owner named Ann Lee, Joe Annis or Annette Roy matches.
                    mValue = {"(PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname like '", _
                              Replace(Trim(Txtpatient.Text), "'", "''"), "%' or patient_Details.patient_lastname like '", _
                              Replace(Trim(Txtpatient.Text), "'", "''"), "%') or Patient_Details.patient_firstname+' '+ patient_Details.patient_lastname like '", _
                              Replace(Trim(Txtpatient.Text), "'", "''"), "%' or Patient_Details.patient_firstname like '", _
                              Replace(Trim(Txtpatient.Text), "'", "''"), "%' "}
                    Where = String.Concat(mValue)
                Else
                    mValue = {" and (PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname like '", _
                              Replace(Trim(Txtpatient.Text), "'", "''"), "%' or patient_Details.patient_lastname like '", _
                              Replace(Trim(Txtpatient.Text), "'", "''"), "%') or Patient_Details.patient_firstname+' '+ patient_Details.patient_lastname like '", _
                              Replace(Trim(Txtpatient.Text), "'", "''"), "%' or Patient_Details.patient_firstname like '", _
                              Replace(Trim(Txtpatient.Text), "'", "''"), "%'"}
                    Where = String.Concat(mValue)
                End If
            End If
        End If
        State()
        ' Clearing the tables first makes Fill create a fresh PATIENT_DETAILS table. Without it,
        ' Fill would add the new rows to the table left by the previous search.
        ds.Tables.Clear()

        ' Column order fixes the grid indices used below: 0 patientId, 1 Owner, 2 Pet_Owner_SP, 3
        ' Owner Type, 4 Mobile, 5 first name, 6 middle initial, 7 last name. With Pet_Owner_SP = 0
        ' and names Ann and Lee, Owner is "Ann Lee" and the type is Person. With any other value,
        ' Owner is only the first name field, for example "Acme", and the type is Company.
        Sql = "SELECT " & _
              "PATIENT_DETAILS.patientId, " & _
              "IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, " & _
              "PATIENT_DETAILS.Pet_Owner_SP, " & _
              "IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], " & _
              "PATIENT_DETAILS.patient_mobile AS Mobile, " & _
              "PATIENT_DETAILS.patient_firstname, " & _
              "PATIENT_DETAILS.patient_mi, " & _
              "PATIENT_DETAILS.patient_lastname " & _
              "FROM(PATIENT_DETAILS)"
        ' The GROUP BY repeats every selected non-aggregate expression, including the IIf, so
        ' identical rows collapse into one. The filter is wrapped in parentheses before the GROUP
        ' BY is appended.
        If Where <> "" Then
            Sql = Sql & " where (" & Where & _
                  ") GROUP BY " & _
                  "PATIENT_DETAILS.patientId, " & _
                  "IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), " & _
                  "PATIENT_DETAILS.Pet_Owner_SP, " & _
                  "PATIENT_DETAILS.patient_mobile, " & _
                  "PATIENT_DETAILS.patient_firstname, " & _
                  "PATIENT_DETAILS.patient_mi, " & _
                  "PATIENT_DETAILS.patient_lastname"
        Else
            Sql = Sql & " GROUP BY " & _
                  "PATIENT_DETAILS.patientId, " & _
                  "IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), " & _
                  "PATIENT_DETAILS.Pet_Owner_SP, " & _
                  "PATIENT_DETAILS.patient_mobile, " & _
                  "PATIENT_DETAILS.patient_firstname, " & _
                  "PATIENT_DETAILS.patient_mi, " & _
                  "PATIENT_DETAILS.patient_lastname"
        End If

        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_DETAILS")
        grdpatient.DataSource = ds.Tables("PATIENT_DETAILS")
        dg = grdpatient
        ' Hiding and renaming go by position, so reordering the SELECT list changes which column
        ' shows. Only column 1 (renamed Owner Name) and column 4 (Mobile) stay visible.
        dg.Columns(0).Visible = False
        dg.Columns(1).HeaderCell.Value = "Owner Name"
        dg.Columns(4).HeaderCell.Value = "Mobile"
        dg.Columns(2).Visible = False
        dg.Columns(3).Visible = False
        dg.Columns(5).Visible = False
        dg.Columns(6).Visible = False
        dg.Columns(7).Visible = False
        dg = Nothing
    End Sub

    ''' <summary>
    ''' Reads the clicked row through CurrentCell. It takes the owner id from hidden column 0 and
    ''' writes the display name from column 1 back into the search box.
    ''' </summary>
    Private Sub grdpatient_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdpatient.CellClick
        Try
            Dim g As DataGridView
            g = grdpatient
            g.ReadOnly = True
            Dim I As Integer = g.CurrentCell.RowIndex
            patientId = CInt(g.Rows(I).Cells(0).Value)
            ' A DBNull owner name turns into an empty string here, while any failure in the lookup
            ' ends in the message box below.
            Txtpatient.Text = g.Rows(I).Cells(1).Value.ToString()
            g = Nothing
            PnlPatient.Visible = False
            ' An id of 0 lists every pet of the doctors in allEmp. Any other id also filters by
            ' Pet_Owner_Id, so only that owner's pets appear, sorted by name.
            If patientId = 0 Then
                LoadCombo(cmbPatient, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & allEmp & ") order by Pet_Name", "-Select-", 0)
            Else
                LoadCombo(cmbPatient, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & allEmp & ") and Pet_Owner_Id = " & patientId & " order by Pet_Name", "-Select-", 0)
            End If
        Catch ex As Exception
            ' Any error in the click handling is reported in a critical message box titled with
            ' Clinic instead of being raised further.
            MsgBox(ex.Message, MsgBoxStyle.Critical, Clinic)
        End Try
    End Sub

    ''' <summary>
    ''' Closing hides only the panel, so SepatientId and the grid contents remain as they were.
    ''' </summary>
    Private Sub PicSeClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicSeClose.Click
        PnlSePatient.Visible = False
    End Sub

    ''' <summary>
    ''' Each text change reruns the search, so the grid follows every keystroke.
    ''' </summary>
    Private Sub TxtSePatient_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtSePatient.TextChanged
        PASESR1()
    End Sub

    ''' <summary>
    ''' Runs the search for the TxtSePatient panel. With empty text it only resets SepatientId and
    ''' returns, so the panel is not shown.
    ''' </summary>
    Private Sub PASESR1()
        Dim IsNum As Boolean = False
        Try
            If Trim(TxtSePatient.Text) = "" Then
                SepatientId = 0
                Return
            Else
                ' IsNumeric picks the search mode passed to PatientSearch: "0412" gives True and
                ' "Ann" gives False. The two combo indices are converted with CByte, so an
                ' unselected combo (index -1) throws, and the Catch reports the error without
                ' showing the panel.
                IsNum = IsNumeric(Trim(TxtSePatient.Text))
                GrdSePatient.DataSource = PatientSearch(IsNum, CByte(ComboBox2.SelectedIndex), CByte(ComboBox1.SelectedIndex), Trim(TxtSePatient.Text))
                With GrdSePatient
                    ' These positions match the layout built in subGridPatient1: id, owner, type
                    ' flag and type text, mobile, then the three name parts, with only owner and
                    ' mobile left visible.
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
            MsgBox(ex.Message, MsgBoxStyle.Critical, Clinic)
            Return
        End Try
        ' These lines sit after the Catch, which returns early, so the panel appears only when the
        ' search above succeeded.
        GrdSePatient.Visible = True
        PnlSePatient.Visible = True
        PicSeClose.Visible = True
    End Sub

    ''' <summary>
    ''' Mirrors subGridPatient for the TxtSePatient box and GrdSePatient grid. It shares the same
    ''' cmd, ad and ds, so running either routine replaces the PATIENT_DETAILS table the other one
    ''' bound.
    ''' </summary>
    Private Sub subGridPatient1(ByVal N As Boolean)
        Dim Where As String = ""
        Dim dg As DataGridView
        Dim mValue() As String
        If N = True Then
            If Trim(TxtSePatient.Text) <> "" Then
                If Where = "" Then
                    mValue = {"(PATIENT_DETAILS.patient_regno like '", Replace(Trim(TxtSePatient.Text), "'", "''"), "%' or patient_Details.patient_mobile like '", _
                              Replace(Trim(TxtSePatient.Text), "'", "''"), "%')"}
                    Where = String.Concat(mValue)
                Else
                    mValue = {" and (PATIENT_DETAILS.patient_regno like '", Replace(Trim(TxtSePatient.Text), "'", "''"), "%' or patient_Details.patient_mobile like '", _
                              Replace(Trim(TxtSePatient.Text), "'", "''"), "%') "}
                    Where = String.Concat(mValue)
                End If
            End If
        Else
            If Trim(TxtSePatient.Text) <> "" Then
                If Where = "" Then
                    mValue = {"(PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname like '", _
                              Replace(Trim(TxtSePatient.Text), "'", "''"), "%' or patient_Details.patient_lastname like '", _
                              Replace(Trim(TxtSePatient.Text), "'", "''"), "%') or Patient_Details.patient_firstname+' '+ patient_Details.patient_lastname like '", _
                              Replace(Trim(TxtSePatient.Text), "'", "''"), "%' or Patient_Details.patient_firstname like '", _
                              Replace(Trim(TxtSePatient.Text), "'", "''"), "%' "}
                    Where = String.Concat(mValue)
                Else
                    mValue = {" and (PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname like '", _
                              Replace(Trim(TxtSePatient.Text), "'", "''"), "%' or patient_Details.patient_lastname like '", _
                              Replace(Trim(TxtSePatient.Text), "'", "''"), "%') or Patient_Details.patient_firstname+' '+ patient_Details.patient_lastname like '", _
                              Replace(Trim(TxtSePatient.Text), "'", "''"), "%' or Patient_Details.patient_firstname like '", _
                              Replace(Trim(TxtSePatient.Text), "'", "''"), "%'"}
                    Where = String.Concat(mValue)
                End If
            End If
        End If
        ' State() runs before the dataset is cleared and refilled, in the same order as in
        ' subGridPatient.
        State()
        ds.Tables.Clear()

        Sql = "SELECT " & _
              "PATIENT_DETAILS.patientId, " & _
              "IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname) AS Owner, " & _
              "PATIENT_DETAILS.Pet_Owner_SP, " & _
              "IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,'Person','Company') AS [Owner Type], " & _
              "PATIENT_DETAILS.patient_mobile AS Mobile, " & _
              "PATIENT_DETAILS.patient_firstname, " & _
              "PATIENT_DETAILS.patient_mi, " & _
              "PATIENT_DETAILS.patient_lastname " & _
              "FROM(PATIENT_DETAILS)"
        If Where <> "" Then
            Sql = Sql & " where (" & Where & _
                  ") GROUP BY " & _
                  "PATIENT_DETAILS.patientId, " & _
                  "IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), " & _
                  "PATIENT_DETAILS.Pet_Owner_SP, " & _
                  "PATIENT_DETAILS.patient_mobile, " & _
                  "PATIENT_DETAILS.patient_firstname, " & _
                  "PATIENT_DETAILS.patient_mi, " & _
                  "PATIENT_DETAILS.patient_lastname"
        Else
            Sql = Sql & " GROUP BY " & _
                  "PATIENT_DETAILS.patientId, " & _
                  "IIf(PATIENT_DETAILS.[Pet_Owner_SP]=0,PATIENT_DETAILS.patient_firstname+' '+PATIENT_DETAILS.patient_lastname,PATIENT_DETAILS.patient_firstname), " & _
                  "PATIENT_DETAILS.Pet_Owner_SP, " & _
                  "PATIENT_DETAILS.patient_mobile, " & _
                  "PATIENT_DETAILS.patient_firstname, " & _
                  "PATIENT_DETAILS.patient_mi, " & _
                  "PATIENT_DETAILS.patient_lastname"
        End If

        cmd.CommandText = Sql
        ad.SelectCommand = cmd
        ad.Fill(ds, "PATIENT_DETAILS")
        GrdSePatient.DataSource = ds.Tables("PATIENT_DETAILS")
        dg = GrdSePatient
        dg.Columns(0).Visible = False
        dg.Columns(1).HeaderCell.Value = "Owner Name"
        dg.Columns(4).HeaderCell.Value = "Mobile"
        dg.Columns(2).Visible = False
        dg.Columns(3).Visible = False
        dg.Columns(5).Visible = False
        dg.Columns(6).Visible = False
        dg.Columns(7).Visible = False
        dg = Nothing
    End Sub

    ''' <summary>
    ''' Same selection steps as the grdpatient handler, but they set SepatientId, hide PnlSePatient
    ''' and fill cmbsepet, so the two lookups keep separate owner ids.
    ''' </summary>
    Private Sub GrdSePatient_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdSePatient.CellClick
        Try
            Dim g As DataGridView
            g = GrdSePatient
            g.ReadOnly = True
            Dim I As Integer = g.CurrentCell.RowIndex
            SepatientId = CInt(g.Rows(I).Cells(0).Value)
            TxtSePatient.Text = g.Rows(I).Cells(1).Value.ToString()
            g = Nothing
            PnlSePatient.Visible = False
            ' A zero owner id falls back to all pets of the allEmp doctors, just as the grdpatient
            ' handler does.
            If SepatientId = 0 Then
                LoadCombo(cmbsepet, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & allEmp & ") order by Pet_Name", "-Select-", 0)
            Else
                LoadCombo(cmbsepet, "PET_DETAILS", "select Pet_ID as code,Pet_Name as name from PET_DETAILS where Pet_Doctor in (" & allEmp & ") and Pet_Owner_Id = " & SepatientId & " order by Pet_Name", "-Select-", 0)
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Clinic)
        End Try
    End Sub

    ''' <summary>
    ''' Changing cmbpn or cmbrec reruns PASESR with the current selections.
    ''' </summary>
    Private Sub cmbpn_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbpn.SelectedIndexChanged
        PASESR()
    End Sub

    Private Sub cmbrec_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbrec.SelectedIndexChanged
        PASESR()
    End Sub

    ''' <summary>
    ''' ComboBox2 and ComboBox1 are the two byte arguments to PatientSearch, so changing either
    ''' reruns PASESR1 with the current TxtSePatient text.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        PASESR1()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        PASESR1()
    End Sub

    Private Sub gridPatMed_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridPatMed.CellContentClick

    End Sub

    Private Sub GrdSePatient_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdSePatient.CellContentClick

    End Sub

    ''' <summary>
    ''' Past 1000 characters, a Backspace keystroke is queued to the focused control and removes the
    ''' character before the caret. Each removal raises TextChanged again, so pasting 1005
    ''' characters leads to five backspaces, down to 1000.
    ''' </summary>
    Private Sub txtPrescri_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrescri.TextChanged
        If txtPrescri.Text.Length > 1000 Then
            SendKeys.Send("{backspace}")
        End If
    End Sub
End Class
