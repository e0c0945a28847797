''' <summary>
''' Both handlers are empty, so loading or closing this form runs none of its own code.
''' </summary>
Public Class Web_ACT

    Private Sub Web_ACT_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub Web_ACT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
