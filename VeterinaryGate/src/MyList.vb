''' <summary>
''' A combo or list item: the text it shows and the code behind it.
''' </summary>
Public Class MyList
    Public text As String
    Public ItemData As Double

    Public Sub New(ByVal strText As String, ByVal dblItemData As Double)
        text = strText
        ItemData = dblItemData
    End Sub

    Public Overrides Function ToString() As String
        Return text
    End Function
End Class
