''' <summary>
''' The photo box of the owner and animal file. Mono's PictureBox loads its ImageLocation in the
''' background and throws when another one is set before the first has come in, which the form
''' does on every click; this one reads the file at once and shows nothing for a path that holds
''' no picture, such as the "0" the form sets to clear it.
''' </summary>
Public Class PhotoBox
    Inherits PictureBox

    Private strLocation As String = ""

    Public Shadows Property ImageLocation() As String
        Get
            Return strLocation
        End Get
        Set(ByVal value As String)
            strLocation = value
            ' Read from a copy, so the file stays free to be replaced or deleted.
            Image = Nothing
            If System.IO.File.Exists(value) Then Image = Image.FromStream(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(value)))
        End Set
    End Property
End Class
