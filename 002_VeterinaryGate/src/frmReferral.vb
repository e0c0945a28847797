''' <summary>
''' Where owners heard of the clinic (who referred them).
''' </summary>
Public Class frmReferral

    ' The referral picked in the grid; 0 when none is.
    Private refId As Integer

    'an MDI child before it is first shown (under Mono, one made so in its Load hides Main on closing)
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        If value Then frmLoad(Me)
        MyBase.SetVisibleCore(value)
    End Sub

    Private Sub frmReferral_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Clinic & "- Referrals"
        cmdSave.BackColor = colors.cmd_save
        cmdEdit.BackColor = colors.cmd_edit
        cmdDelete.BackColor = colors.cmd_delete
        cmdClear.BackColor = colors.cmd_clear
        cmdClose.BackColor = colors.cmd_close
        FormValidate(Me)
        clearMe()
    End Sub

    'the opener gets its referral list again
    Private Sub frmReferral_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If frmOpen Then
            If Frm_Enum = FormName.PatientFile Then
                frmPatFile.WindowState = FormWindowState.Normal
                LoadComboAdd(frmPatFile.cmbReferral, "Referral", "select refId as code,ref_name as name from Referral order by ref_name", "-Select-", "-Add New-", 0)
            End If
            frmOpen = False
        End If
    End Sub

    'column 0 holds the id
    Private Sub gridView()
        State()
        cmd.Parameters.Clear()
        ds.Tables.Clear()
        cmd.CommandText = "select refId, ref_name as Referral from Referral order by ref_name"
        ad.SelectCommand = cmd
        ad.Fill(ds, "Referral")
        gridReferral.DataSource = ds.Tables("Referral")
        gridReferral.Columns(0).Visible = False
    End Sub

    Private Sub clearMe()
        refId = 0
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
            MsgBox("Enter the referral name", MsgBoxStyle.Exclamation, Clinic)
            txtName.Focus()
            Return False
        End If
        Return True
    End Function

    Private Sub gridReferral_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridReferral.CellClick
        If e.RowIndex < 0 Then Exit Sub
        refId = gridReferral.Rows(e.RowIndex).Cells(0).Value
        txtName.Text = gridReferral.Rows(e.RowIndex).Cells(1).Value & ""
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        If Not Filled() Then Exit Sub
        Run("insert into Referral (ref_name) values (?)", Trim(txtName.Text))
        MsgBox(msgSuccess, MsgBoxStyle.Information, Clinic)
        clearMe()
    End Sub

    Private Sub cmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEdit.Click
        If refId = 0 OrElse Not Filled() Then Exit Sub
        Run("update Referral set ref_name = ? where refId = ?", Trim(txtName.Text), refId)
        MsgBox(msgEdited, MsgBoxStyle.Information, Clinic)
        clearMe()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If refId = 0 Then Exit Sub
        If MsgBox(msgDeleteCo, MsgBoxStyle.YesNo, Clinic) <> MsgBoxResult.Yes Then Exit Sub
        Run("delete from Referral where refId = ?", refId)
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
