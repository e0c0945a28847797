''' <summary>
''' A list of names kept in one table, each list a form of its own (frmGroups, frmGenetic,
''' frmInsurance, frmReferral) that sets the words, table and queries below in its constructor.
''' A list whose rows each belong to a row of another table (strCatCol set) picks that row in
''' cmbCategory, whose label is Label2.
''' </summary>
Public MustInherit Class frmLookup

    ' The title after the clinic name, and the word for a row in the messages.
    Protected strCaption, strNoun As String
    ' The table, its id and name columns, and the column of the other table's id ("" when none).
    Protected strTable, strId, strName As String, strCatCol As String = ""
    ' The rows for the grid, the id first, the name second and strCatCol last; the rows for cmbCategory.
    Protected strGrid, strCombo As String
    ' The owner file's combo of these rows, filled again on closing when the owner file opened this form.
    Protected Opener As Func(Of ComboBox)

    ' The row picked in the grid; 0 when none is.
    Private intId As Integer

    'an MDI child before it is first shown (under Mono, one made so in its Load hides Main on closing)
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        If value Then frmLoad(Me)
        MyBase.SetVisibleCore(value)
    End Sub

    Private Sub frmLookup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Clinic & "- " & strCaption
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdDelete.BackColor = colors.cmd_delete
        cmdClear.BackColor = colors.cmd_clear
        cmdClose.BackColor = colors.cmd_close
        If strCatCol <> "" Then
            LoadCombo(cmbCategory, strTable, strCombo, "-Select-", 0)
        Else
            ' no combo row: the buttons and the grid move up into its place
            Label2.Visible = False
            cmbCategory.Visible = False
            For Each ctl As Control In New Control() {cmdSave, cmdEdit, cmdDelete, cmdClear, cmdClose, gridList}
                ctl.Top -= 27
            Next
            Height -= 27
        End If
        FormValidate(Me)
        clearMe()
    End Sub

    'the owner file gets its list again
    Private Sub frmLookup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If frmOpen Then
            If Frm_Enum = FormName.PatientFile Then
                frmPatFile.WindowState = FormWindowState.Normal
                LoadComboAdd(Opener(), strTable, "select " & strId & " as code," & strName & " as name from " & strTable & " order by " & strName, "-Select-", "-Add New-", 0)
            End If
            frmOpen = False
        End If
    End Sub

    'column 0 and the last, if strCatCol is set, hold the ids
    Private Sub gridView()
        State()
        cmd.Parameters.Clear()
        ds.Tables.Clear()
        cmd.CommandText = strGrid
        ad.SelectCommand = cmd
        ad.Fill(ds, strTable)
        gridList.DataSource = ds.Tables(strTable)
        gridList.Columns(0).Visible = False
        If strCatCol <> "" Then gridList.Columns(3).Visible = False
    End Sub

    Private Sub clearMe()
        intId = 0
        txtName.Text = ""
        If strCatCol <> "" Then cmbCategory.SelectedIndex = 0
        gridView()
        txtName.Focus()
    End Sub

    Private Function Filled() As Boolean
        If Trim(txtName.Text) = "" Then
            MsgBox("Enter the " & strNoun & " name", MsgBoxStyle.Exclamation, Clinic)
            txtName.Focus()
            Return False
        End If
        If strCatCol <> "" And cmbCategory.SelectedIndex <= 0 Then
            MsgBox("Select the " & LCase(Label2.Text) & " of the " & strNoun, MsgBoxStyle.Exclamation, Clinic)
            Return False
        End If
        Return True
    End Function

    'the values Save and Edit write: the name, the other table's id if any, then any more given
    Private Function Values(ByVal ParamArray more() As Object) As Object()
        Dim lst As New List(Of Object) From {Trim(txtName.Text)}
        If strCatCol <> "" Then lst.Add(CInt(GetItemData(cmbCategory)))
        lst.AddRange(more)
        Return lst.ToArray
    End Function

    Private Sub gridList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridList.CellClick
        If e.RowIndex < 0 Then Exit Sub
        With gridList.Rows(e.RowIndex)
            intId = .Cells(0).Value
            txtName.Text = .Cells(1).Value & ""
            If strCatCol = "" Then Exit Sub
            cmbCategory.SelectedIndex = 0
            If Not IsDBNull(.Cells(3).Value) Then SelectCombo(cmbCategory, .Cells(3).Value)
        End With
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Not Filled() Then Exit Sub
        RunSql("insert into " & strTable & " (" & strName & IIf(strCatCol = "", ") values (?)", ", " & strCatCol & ") values (?, ?)"), Values())
        MsgBox(msgSuccess, MsgBoxStyle.Information, Clinic)
        clearMe()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If intId = 0 OrElse Not Filled() Then Exit Sub
        RunSql("update " & strTable & " set " & strName & " = ?" & IIf(strCatCol = "", "", ", " & strCatCol & " = ?") & " where " & strId & " = ?", Values(intId))
        MsgBox(msgEdited, MsgBoxStyle.Information, Clinic)
        clearMe()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If intId = 0 Then Exit Sub
        If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, Clinic) <> MsgBoxResult.Yes Then Exit Sub
        RunSql("delete from " & strTable & " where " & strId & " = ?", intId)
        MsgBox(msgDeleted, MsgBoxStyle.Information, Clinic)
        clearMe()
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        clearMe()
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub
End Class
