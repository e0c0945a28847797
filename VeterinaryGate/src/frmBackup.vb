''' <summary>
''' Lets the user pick a backup file name, starting as VeterinaryGate.bk, through a save dialog and
''' runs BackUP; Timer1, while enabled, fills the progress bar one step per tick and closes the form
''' at 100.
''' </summary>
Public Class frmBackup

    Private Sub frmBackup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Clinic & "- Backup"
        TextBox1.Text = "VeterinaryGate.bk"
        ProgressBar1.Value = 0
    End Sub

    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click
        SaveFileDialog1.FileName = TextBox1.Text
        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then TextBox1.Text = SaveFileDialog1.FileName
    End Sub

    Private Sub cmdBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBackup.Click
        BackUP()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' From 0 it takes 100 ticks; the timer is stopped before closing.
        If ProgressBar1.Value >= 100 Then
            Timer1.Enabled = False
            Me.Close()
        Else
            ProgressBar1.Value += 1
        End If
    End Sub
End Class
