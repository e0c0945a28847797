''' <summary>
''' Shows a small prompt in the bottom-right corner of the primary screen, with wording and button
''' text chosen by IsUpdateP. One button either confirms the program is current, fetches a download
''' path from a web text file and opens DownloadUPdate inside Main, or opens the product web page.
''' The load and click handlers read the same flags, same_Version and IsUpdateP.
''' </summary>
Public Class UpdateReady
    Private Sub UpdateReady_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When both flags are true the form hides, but the label, button and position setup below
        ' still runs.
        If same_Version And IsUpdateP Then
            Me.Hide()
        End If

        If Not IsUpdateP Then
            Label2.Text = "Get the new update to your" & vbCrLf & "version of " & Clinic & " ! 1 Year" & vbCrLf & "Online Support and Software" & vbCrLf & "Updates Monthly Subscription"
            Button1.Text = "Order Now"
            Label3.Visible = True
        Else
            Label2.Text = "A new update to your version" & vbCrLf & "of " & Clinic & " ! is now available ." & vbCrLf & "Please update your program now."
            Button1.Text = "Update Now"
            Label3.Visible = False
        End If

        ' The form's right and bottom edges meet the working area's edges, so a 1920x1040 area and
        ' a 300x200 form give a location of (1620, 840).
        Me.Location = New Point(Screen.PrimaryScreen.WorkingArea.Width - Me.Width, Screen.PrimaryScreen.WorkingArea.Height - Me.Height)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If same_Version And IsUpdateP Then
            MsgBox("You have the latest update of ClinicGate.", MsgBoxStyle.Information, Clinic)
        ElseIf IsUpdateP Then
            ' The whole response body is stored untrimmed in UpdateFilePath before the download
            ' form is shown.
            Dim GetUpdate As System.Net.HttpWebRequest = System.Net.HttpWebRequest.Create("http://www.vendor.example/latestupdate/vupdate.txt")
            Dim reader As IO.StreamReader = New IO.StreamReader(GetUpdate.GetResponse.GetResponseStream())
            Dim vinf As String = reader.ReadToEnd
            reader.Dispose()
            UpdateFilePath = vinf
            Me.Hide()

            closeall()

            DownloadUPdate.MdiParent = Main
            DownloadUPdate.Show()
        Else
            ' This branch is taken only when IsUpdateP is false.
            Diagnostics.Process.Start("http://www.vendor.example/VeterinaryGate/Veterinary-Practice-Software.asp")

        End If
    End Sub

    Private Sub Label59_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label59.Click
        Me.Close()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
