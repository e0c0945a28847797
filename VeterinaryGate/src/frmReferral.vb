''' <summary>
''' Where owners heard of the clinic (who referred them).
''' </summary>
Public Class frmReferral
    Inherits frmLookup

    Public Sub New()
        strCaption = "Referrals" : strNoun = "referral" : Label1.Text = "Referral name"
        strTable = "Referral" : strId = "refId" : strName = "ref_name"
        strGrid = "select refId, ref_name as Referral from Referral order by ref_name"
        Opener = Function() frmPatFile.cmbReferral
    End Sub
End Class
