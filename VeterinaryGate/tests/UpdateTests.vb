''' <summary>
''' Checks the updates window unpaid and paid, and the registration message. The paid case runs an
''' UpdateServer.Server on a free loopback port and points the default web proxy at it, so the
''' request to the vendor address is answered locally. Its Finally block puts back IsUpdateP, the
''' proxy and the server, and closes the windows even when an assertion fails.
''' </summary>
Public Class UpdateTests

    ' Runs Application.DoEvents until done says yes or ten seconds have passed.
    Private Shared Sub PumpUntil(ByVal done As Func(Of Boolean))
        ' The loop ends at the deadline even if done never turns true; the caller's next
        ' assertions then fail instead of hanging.
        Dim stopAt As Date = Now.AddSeconds(10)
        Do Until done() Or Now > stopAt
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    <Fact>
    Public Sub UnpaidUpdatesOfferTheOrder()
        TestDb.Fresh()
        Forms.Main.Show()
        Forms.Main.mnuUpdates.PerformClick()
        Assert.Equal("Order Now", Forms.UpdateReady.Button1.Text)
        Assert.True(Forms.UpdateReady.Label3.Visible)
        CloseMain()
    End Sub

    <Fact>
    Public Sub PaidUpdateIsReadAndDownloaded()
        TestDb.Fresh()
        ' Port 0 lets the system choose a free port; the listener is stopped at once so the server
        ' can bind that port.
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Dim site As New UpdateServer.Server(port)
        site.Start()
        Dim oldProxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:" & port)
        ' IsUpdateP is what turns Button1 from "Order Now", seen in the unpaid test, into "Update
        ' Now".
        IsUpdateP = True
        Try
            Forms.Main.Show()
            Forms.UpdateReady.MdiParent = Forms.Main
            Forms.UpdateReady.Show()
            Assert.Equal("Update Now", Forms.UpdateReady.Button1.Text)
            Forms.UpdateReady.Button1.PerformClick()
            Assert.Equal("http://www.vendor.example/latestupdate/" & UpdateServer.Server.UpdateFileName, UpdateFilePath)
            ' The download finishes while messages are pumped, so the test waits for the label's
            ' completion text.
            PumpUntil(Function() Forms.DownloadUPdate.Label1.Text.StartsWith("The update was downloaded"))
            ' The downloaded file lands beside the test binaries and is removed once its bytes
            ' match the payload.
            Dim saved As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, UpdateServer.Server.UpdateFileName)
            Assert.Equal(UpdateServer.Server.Payload, IO.File.ReadAllBytes(saved))
            IO.File.Delete(saved)
        Finally
            IsUpdateP = False
            Net.WebRequest.DefaultWebProxy = oldProxy
            site.Stop()
            CloseMain()
        End Try
    End Sub

    <Fact>
    Public Sub RegistrationMessageEndsAtTheDatabaseChoice()
        TestDb.Fresh()
        Forms.MSGReg.Show()
        ' MSGReg is left to hide itself; the asserts then expect appPath reset to the base folder,
        ' the connection closed and the database choice shown.
        PumpUntil(Function() Not Forms.MSGReg.Visible)
        Assert.Equal(AppDomain.CurrentDomain.BaseDirectory, appPath)
        Assert.Equal(ConnectionState.Closed, cn.State)
        Assert.True(Forms.frmDataSelect.Visible)
        Forms.frmDataSelect.Close()
        Forms.MSGReg.Close()
    End Sub
End Class
