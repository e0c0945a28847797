''' <summary>
''' The insurance companies the owners and animals are insured with.
''' </summary>
Public Class frmInsurance
    Inherits frmLookup

    Public Sub New()
        strCaption = "Insurance Companies" : strNoun = "insurance company" : Label1.Text = "Company name"
        strTable = "Patient_Insurances" : strId = "InsId" : strName = "Ins_name"
        strGrid = "select InsId, Ins_name as Company from Patient_Insurances order by Ins_name"
        Opener = Function() frmPatFile.cmbInsurance
    End Sub
End Class
