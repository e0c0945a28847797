''' <summary>
''' The pet groups (providers) and the kind each belongs to. The invoice lists join a group to its
''' kind, so a group needs one.
''' </summary>
Public Class frmGroups

    ' The group picked in the grid; 0 when none is.
    Private groubId As Integer

    'an MDI child before it is first shown (under Mono, one made so in its Load hides Main on closing)
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        If value Then frmLoad(Me)
        MyBase.SetVisibleCore(value)
    End Sub

    Private Sub frmGroups_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Clinic & "- Pet Groups"
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdDelete.BackColor = colors.cmd_delete
        cmdClear.BackColor = colors.cmd_clear
        cmdClose.BackColor = colors.cmd_close
        LoadCombo(cmbCategory, "group_Type", "select cat_id as code,cat_name as name from group_Type order by cat_name", "-Select-", 0)
        FormValidate(Me)
        clearMe()
    End Sub

    'the opener gets its group list again
    Private Sub frmGroups_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If frmOpen Then
            If Frm_Enum = FormName.PatientFile Then
                frmPatFile.WindowState = FormWindowState.Normal
                LoadComboAdd(frmPatFile.cmbGroup, "groubs", "select groub_id as code,groub_name as name from groubs order by groub_name", "-Select-", "-Add New-", 0)
            End If
            frmOpen = False
        End If
    End Sub

    'columns 0 and 3 hold the ids
    Private Sub gridView()
        State()
        cmd.Parameters.Clear()
        ds.Tables.Clear()
        cmd.CommandText = "select groubs.groub_id, groubs.groub_name as [Group], group_Type.cat_name as Kind, groubs.groub_categ from groubs left join group_Type on groubs.groub_categ = group_Type.cat_id order by groubs.groub_name"
        ad.SelectCommand = cmd
        ad.Fill(ds, "groubs")
        gridGroups.DataSource = ds.Tables("groubs")
        gridGroups.Columns(0).Visible = False
        gridGroups.Columns(3).Visible = False
    End Sub

    Private Sub clearMe()
        groubId = 0
        txtName.Text = ""
        cmbCategory.SelectedIndex = 0
        gridView()
        txtName.Focus()
    End Sub

    'run one statement, its values bound to the ? marks in order
    Private Sub Run(ByVal strSql As String, ByVal ParamArray values() As Object)
        State()
        cmd.CommandText = strSql
        cmd.Parameters.Clear()
        For Each value As Object In values
            cmd.Parameters.AddWithValue("?", value)
        Next
        cmd.ExecuteNonQuery()
        cmd.Parameters.Clear()
    End Sub

    Private Function Filled() As Boolean
        If Trim(txtName.Text) = "" Then
            MsgBox("Enter the group name", MsgBoxStyle.Exclamation, Clinic)
            txtName.Focus()
            Return False
        End If
        If cmbCategory.SelectedIndex <= 0 Then
            MsgBox("Select the kind of the group", MsgBoxStyle.Exclamation, Clinic)
            Return False
        End If
        Return True
    End Function

    Private Sub gridGroups_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridGroups.CellClick
        If e.RowIndex < 0 Then Exit Sub
        With gridGroups.Rows(e.RowIndex)
            groubId = .Cells(0).Value
            txtName.Text = .Cells(1).Value & ""
            cmbCategory.SelectedIndex = 0
            If Not IsDBNull(.Cells(3).Value) Then SelectCombo(cmbCategory, .Cells(3).Value)
        End With
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Not Filled() Then Exit Sub
        Run("insert into groubs (groub_name, groub_categ) values (?, ?)", Trim(txtName.Text), CInt(GetItemData(cmbCategory)))
        MsgBox(msgSuccess, MsgBoxStyle.Information, Clinic)
        clearMe()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If groubId = 0 OrElse Not Filled() Then Exit Sub
        Run("update groubs set groub_name = ?, groub_categ = ? where groub_id = ?", Trim(txtName.Text), CInt(GetItemData(cmbCategory)), groubId)
        MsgBox(msgEdited, MsgBoxStyle.Information, Clinic)
        clearMe()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If groubId = 0 Then Exit Sub
        If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, Clinic) <> MsgBoxResult.Yes Then Exit Sub
        Run("delete from groubs where groub_id = ?", groubId)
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
