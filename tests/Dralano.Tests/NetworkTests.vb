Imports Xunit

Public Class NetworkTests
    ''' <summary>
    ''' The content type passed with every request below.
    ''' </summary>
    Private Const Form As String = "application/x-www-form-urlencoded"

    ''' <summary>
    ''' Binding port 0 makes the OS assign a free loopback port; its number is read and the listener
    ''' is stopped so the port can be handed on.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        FreePort = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
    End Function

    <Fact>
    Public Sub BackendStandInRefusesEveryRequest()
        ' The vendor backend stand-in (stubs/Backend) is copied beside the tests.
        Dim port As Integer = FreePort()
        Dim exe As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(NetworkTests).Assembly.Location), "Backend.exe")
        Dim server As Process = Process.Start(New ProcessStartInfo(exe, port.ToString()) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Try
            ' ReadLine blocks until the server prints its first line, so no request is sent before
            ' the server answers.
            server.StandardOutput.ReadLine() ' "listening ..." once it answers
            Dim url As String = "http://127.0.0.1:" & port
            ' Each call's reply is compared as a string: "0" for these two endpoints and "None"
            ' for /startsync.
            Assert.Equal("0", c3498.HttpClientHelper.c1954(url & "/zzget", "o=00", Form, ""))
            Assert.Equal("None", c3498.HttpClientHelper.c1954(url & "/startsync", "o=00&v=w1&f=0", Form, ""))
            Assert.Equal("0", c3498.HttpClientHelper.PostData(url & "/ott", "x=00&v=1", Form, ""))
        Finally
            ' Kill and WaitForExit sit in Finally, so the server process ends even when an
            ' assertion fails.
            server.Kill()
            server.WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub UnreachableServerGivesEmptyReply()
        ' Nothing listens on the port just released, so the connection fails; the helper is
        ' expected to return an empty string rather than throw.
        Assert.Equal("", c3498.HttpClientHelper.c1954("http://127.0.0.1:" & FreePort() & "/getexpdt", "o=00", Form, ""))
    End Sub
End Class
