''' <summary>
''' The insurance companies the owners and animals are insured with.
''' </summary>
Public Class frmInsurance

    ' The company picked in the grid; 0 when none is.
    Private insId As Integer

    'an MDI child before it is first shown (under Mono, one made so in its Load hides Main on closing)
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        If value Then frmLoad(Me)
        MyBase.SetVisibleCore(value)
    End Sub

    Private Sub frmInsurance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Clinic & "- Insurance Companies"
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdDelete.BackColor = colors.cmd_delete
        cmdClear.BackColor = colors.cmd_clear
        cmdClose.BackColor = colors.cmd_close
        FormValidate(Me)
        clearMe()
    End Sub

    'the opener gets its company list again
    Private Sub frmInsurance_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If frmOpen Then
            If Frm_Enum = FormName.PatientFile Then
                frmPatFile.WindowState = FormWindowState.Normal
                LoadComboAdd(frmPatFile.cmbInsurance, "Patient_Insurances", "select InsId as code,Ins_name as name from Patient_Insurances order by Ins_name", "-Select-", "-Add New-", 0)
            End If
            frmOpen = False
        End If
    End Sub

    'column 0 holds the id
    Private Sub gridView()
        State()
        cmd.Parameters.Clear()
        ds.Tables.Clear()
        cmd.CommandText = "select InsId, Ins_name as Company from Patient_Insurances order by Ins_name"
        ad.SelectCommand = cmd
        ad.Fill(ds, "Patient_Insurances")
        gridInsurance.DataSource = ds.Tables("Patient_Insurances")
        gridInsurance.Columns(0).Visible = False
    End Sub

    Private Sub clearMe()
        insId = 0
        txtName.Text = ""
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
            MsgBox("Enter the insurance company name", MsgBoxStyle.Exclamation, Clinic)
            txtName.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub gridInsurance_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridInsurance.CellClick
        If e.RowIndex < 0 Then Exit Sub
        insId = gridInsurance.Rows(e.RowIndex).Cells(0).Value
        txtName.Text = gridInsurance.Rows(e.RowIndex).Cells(1).Value & ""
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Not Filled() Then Exit Sub
        Run("insert into Patient_Insurances (Ins_name) values (?)", Trim(txtName.Text))
        MsgBox(msgSuccess, MsgBoxStyle.Information, Clinic)
        clearMe()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If insId = 0 OrElse Not Filled() Then Exit Sub
        Run("update Patient_Insurances set Ins_name = ? where InsId = ?", Trim(txtName.Text), insId)
        MsgBox(msgEdited, MsgBoxStyle.Information, Clinic)
        clearMe()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If insId = 0 Then Exit Sub
        If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, Clinic) <> MsgBoxResult.Yes Then Exit Sub
        Run("delete from Patient_Insurances where InsId = ?", insId)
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
