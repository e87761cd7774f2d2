' Stand-in for the maker's download server: serves the files below a folder over HTTP on a
' loopback port. The program reaches it through http_proxy, so each request is answered by the
' path of its URL, whatever host the URL names; a file that isn't there gets 404.
' Usage: UpdateServer.exe FOLDER PORT
Module Program

    Sub Main(args As String())
        Dim root As String = Path.GetFullPath(args(0))
        Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(1)))
        listener.Start()
        Do
            Using client As TcpClient = listener.AcceptTcpClient(), stream As NetworkStream = client.GetStream()
                Try
                    Dim reader As New StreamReader(stream)
                    ' The request line names the whole URL ("GET http://host/path HTTP/1.1") or only its path.
                    Dim url As New Uri(New Uri("http://localhost/"), reader.ReadLine().Split(" "c)(1))
                    Do While reader.ReadLine() <> ""
                    Loop
                    Dim file As String = Path.Combine(root, Uri.UnescapeDataString(url.AbsolutePath).TrimStart("/"c))
                    Dim status As String = "200 OK", body As Byte() = {}
                    If IO.File.Exists(file) Then body = IO.File.ReadAllBytes(file) Else status = "404 Not Found"
                    Dim head As Byte() = Text.Encoding.ASCII.GetBytes("HTTP/1.0 " & status & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
                    stream.Write(head, 0, head.Length)
                    stream.Write(body, 0, body.Length)
                Catch ex As Exception
                    Console.Error.WriteLine(ex.Message)
                End Try
            End Using
        Loop
    End Sub

End Module
