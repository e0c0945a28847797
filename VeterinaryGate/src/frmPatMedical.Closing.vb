' Hooks the form's FormClosed event so Normalizeall runs after the window has closed.
Partial Public Class frmPatMedical
    Inherits System.Windows.Forms.Form

    Private Sub frmPatMedical_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Call Normalizeall()
    End Sub
End Class
