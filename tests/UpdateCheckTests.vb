''' <summary>
''' Runs the update check from the main screen against a local process, started for each test, that
''' replies with the given latest version and prints each request it receives. startUpdateServer
''' must run before the Update click, because it points http_proxy at that process; requests must
''' run after, because it kills the process to read its output. Whether the question gets a queued
''' Yes decides whether any request is sent.
''' </summary>
Public Class UpdateCheckTests
    ''' <summary>Starts the update server stand-in on a free loopback port and points http_proxy at it.</summary>
    Private Function startUpdateServer(latest As String) As Process
        ' Port 0 makes the system pick a free port, and the listener is stopped at once so the
        ' server process can bind that port.
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        Dim port = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        Dim server As New Process
        server.StartInfo = New ProcessStartInfo("mono", """" & Application.StartupPath & "/UpdateServer.exe"" " & port & " " & latest) With {
            .UseShellExecute = False, .RedirectStandardOutput = True}
        server.Start()
        ' Reading one line waits until the server has printed its first line, so the click does
        ' not come before the process is up.
        server.StandardOutput.ReadLine()
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & port & "/")
        Return server
    End Function

    ''' <summary>Stops the server and returns the request lines it printed.</summary>
    Private Function requests(server As Process) As String
        server.Kill()
        ' After Kill, ReadToEnd returns what the process printed after the first line, which was
        ' already read at start-up.
        Return server.StandardOutput.ReadToEnd()
    End Function

    <Fact>
    Public Sub CurrentVersionIsUpToDate()
        If RunInChild(Me) Then Return
        Dim server = startUpdateServer("1.0")
        Answers.Enqueue("Yes")
        Screens.mainForm.updateButton.PerformClick()

        Assert.Equal({"Do you want to check update (Online needed) ?  ", "Your version is up-to-date. No need to update"}, Messages.Skip(1))
        ' The logged request must carry version number 1 and an ip field.
        Assert.Contains("GET http://www.simupdates.example/simsim/update/checkUpdate.php/?versionNumber=1&ip=", requests(server))
    End Sub

    <Fact>
    Public Sub NewerVersionAsksForAnUpdate()
        If RunInChild(Me) Then Return
        Dim server = startUpdateServer("2.0")
        Answers.Enqueue("Yes")
        Screens.mainForm.updateButton.PerformClick()
        requests(server)
        ' Index 2 is the reply that follows the question at index 1.
        Assert.Equal("It seems you need to update your software. ", Messages(2))
    End Sub

    <Fact>
    Public Sub AnsweringNoSendsNoRequest()
        If RunInChild(Me) Then Return
        Dim server = startUpdateServer("1.0")
        Screens.mainForm.updateButton.PerformClick()
        Assert.Equal("Do you want to check update (Online needed) ?  ", Messages.Last)
        ' No answer is queued for the question, and the server must have seen no GET.
        Assert.DoesNotContain("GET", requests(server))
    End Sub
End Class
