''' <summary>
''' Splash form that fills its progress bar one step every 15 ms. At 100 it disposes the timer,
''' hides itself, closes cn, sets appPath to the base directory and shows frmDataSelect.
''' </summary>
Public Class MSGReg
    Private Sub MSGReg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Clinic
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Timer1.Interval = 15
        Me.Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Me.ProgressBar1.Value >= 100 Then
            Me.Timer1.Dispose()
            Me.Hide()
            cn.Close()
            appPath = AppDomain.CurrentDomain.BaseDirectory
            frmDataSelect.Show()
            Return
        Else
            Me.ProgressBar1.Value += 1
        End If
    End Sub
End Class
