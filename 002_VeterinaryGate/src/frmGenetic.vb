''' <summary>
''' The breeds, each of one pet type; the animal file lists the breeds of the type chosen.
''' </summary>
Public Class frmGenetic

    ' The breed picked in the grid; 0 when none is.
    Private geniticId As Integer

    'an MDI child before it is first shown (under Mono, one made so in its Load hides Main on closing)
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        If value Then frmLoad(Me)
        MyBase.SetVisibleCore(value)
    End Sub

    Private Sub frmGenetic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Clinic & "- Breeds"
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdDelete.BackColor = colors.cmd_delete
        cmdClear.BackColor = colors.cmd_clear
        cmdClose.BackColor = colors.cmd_close
        LoadCombo(cmbPetType, "Pet_Type", "select Type_Id as code,Pet_Type as name from Pet_Type order by Pet_Type", "-Select-", 0)
        FormValidate(Me)
        clearMe()
    End Sub

    'the opener gets its breed list again
    Private Sub frmGenetic_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If frmOpen Then
            If Frm_Enum = FormName.PatientFile Then
                frmPatFile.WindowState = FormWindowState.Normal
                LoadComboAdd(frmPatFile.cmbGenitic, "Genitic", "select id as code,Genitic as name from Genitic order by Genitic", "-Select-", "-Add New-", 0)
            End If
            frmOpen = False
        End If
    End Sub

    'columns 0 and 3 hold the ids
    Private Sub gridView()
        State()
        cmd.Parameters.Clear()
        ds.Tables.Clear()
        cmd.CommandText = "select Genitic.id, Genitic.Genitic as Breed, Pet_Type.Pet_Type as [Pet type], Genitic.Type_Id from Genitic left join Pet_Type on Genitic.Type_Id = Pet_Type.Type_Id order by Genitic.Genitic"
        ad.SelectCommand = cmd
        ad.Fill(ds, "Genitic")
        gridGenetic.DataSource = ds.Tables("Genitic")
        gridGenetic.Columns(0).Visible = False
        gridGenetic.Columns(3).Visible = False
    End Sub

    Private Sub clearMe()
        geniticId = 0
        txtName.Text = ""
        cmbPetType.SelectedIndex = 0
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
            MsgBox("Enter the breed name", MsgBoxStyle.Exclamation, Clinic)
            txtName.Focus()
            Return False
        End If
        If cmbPetType.SelectedIndex <= 0 Then
            MsgBox("Select the pet type of the breed", MsgBoxStyle.Exclamation, Clinic)
            Return False
        End If
        Return True
    End Function

    Private Sub gridGenetic_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridGenetic.CellClick
        If e.RowIndex < 0 Then Exit Sub
        With gridGenetic.Rows(e.RowIndex)
            geniticId = .Cells(0).Value
            txtName.Text = .Cells(1).Value & ""
            cmbPetType.SelectedIndex = 0
            If Not IsDBNull(.Cells(3).Value) Then SelectCombo(cmbPetType, .Cells(3).Value)
        End With
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Not Filled() Then Exit Sub
        Run("insert into Genitic (Genitic, Type_Id) values (?, ?)", Trim(txtName.Text), CInt(GetItemData(cmbPetType)))
        MsgBox(msgSuccess, MsgBoxStyle.Information, Clinic)
        clearMe()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If geniticId = 0 OrElse Not Filled() Then Exit Sub
        Run("update Genitic set Genitic = ?, Type_Id = ? where id = ?", Trim(txtName.Text), CInt(GetItemData(cmbPetType)), geniticId)
        MsgBox(msgEdited, MsgBoxStyle.Information, Clinic)
        clearMe()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If geniticId = 0 Then Exit Sub
        If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, Clinic) <> MsgBoxResult.Yes Then Exit Sub
        Run("delete from Genitic where id = ?", geniticId)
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
