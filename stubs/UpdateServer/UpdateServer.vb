''' <summary>
''' Stand-in for the vendor's update server (checkUpdate.php), which cannot be had here. It listens
''' on 127.0.0.1 only, on the port given, and answers the Version button's update check: "upToDate"
''' when the asked versionNumber is at least the latest version given, else a text naming the newer
''' version. The program reaches it through http_proxy, so the request line carries the full
''' address. Each request line is printed.
''' Usage: mono UpdateServer.exe port latestVersion
''' </summary>
Module UpdateServer
    Sub Main(args As String())
        Dim latest As Double = Val(args(1))
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, CInt(args(0)))
        listener.Start()
        Console.WriteLine("Listening on 127.0.0.1:" & args(0) & ", latest version " & latest)
        Do
            Using client = listener.AcceptTcpClient()
                Dim stream = client.GetStream()
                Dim reader As New IO.StreamReader(stream)
                Dim requestLine = reader.ReadLine()
                Dim header = requestLine
                Do While Len(header) > 0
                    header = reader.ReadLine()
                Loop
                Console.WriteLine(requestLine)
                Dim answer = "Bad request"
                Dim parts() = Split(requestLine & "", "versionNumber=")
                If UBound(parts) = 1 Then
                    If Val(Split(parts(1), "&")(0)) >= latest Then
                        answer = "upToDate"
                    Else
                        answer = "Version " & latest & " is available"
                    End If
                End If
                Dim response = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Type: text/plain" & vbCrLf &
                    "Content-Length: " & Len(answer) & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & answer)
                stream.Write(response, 0, response.Length)
            End Using
        Loop
    End Sub
End Module
