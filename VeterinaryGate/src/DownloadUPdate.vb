Public Class DownloadUPdate
    ' Fetches the update file named by UpdateFilePath (the URL that UpdateReady read from vupdate.txt)
    ' and saves it beside the program.
    Private WithEvents Client As New System.Net.WebClient
    Private SavePath As String

    Private Sub DownloadUPdate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim url As New Uri(UpdateFilePath)
        SavePath = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, IO.Path.GetFileName(url.LocalPath))
        Label1.Text = "Downloading " & url.ToString
        Client.DownloadFileAsync(url, SavePath)
    End Sub

    Private Sub Client_DownloadProgressChanged(ByVal sender As Object, ByVal e As System.Net.DownloadProgressChangedEventArgs) Handles Client.DownloadProgressChanged
        ProgressBar1.Value = e.ProgressPercentage
    End Sub

    Private Sub Client_DownloadFileCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles Client.DownloadFileCompleted
        If e.Error Is Nothing Then
            ProgressBar1.Value = 100
            Label1.Text = "The update was downloaded to" & vbCrLf & SavePath
        Else
            IO.File.Delete(SavePath) ' Mono leaves the empty file of a failed download behind.
            Label1.Text = "The update could not be downloaded:" & vbCrLf & e.Error.Message
        End If
    End Sub
End Class
