Imports System.Net
Imports System.Net.Sockets

Public Class UpdateTests

    <Fact>
    Sub UpdateCheckComparesTheOnlineVersion()
        Dim port As Integer
        ' Binding to port 0 makes the operating system pick a free loopback port, which is
        ' released for the server.
        Using probe As New TcpClient(New IPEndPoint(IPAddress.Loopback, 0))
            port = CType(probe.Client.LocalEndPoint, IPEndPoint).Port
        End Using
        ' The program's requests go through this proxy, and the server answers by URL path,
        ' whatever host the URL names.
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & port)
        Dim folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        ' Served at /downloads/ixtext/ixtext.version.
        Dim versionFile As String = Path.Combine(folder, "downloads", "ixtext", "ixtext.version")
        Directory.CreateDirectory(Path.GetDirectoryName(versionFile))
        Dim info As FileVersionInfo = FileVersionInfo.GetVersionInfo(GetType(Form1).Assembly.Location)
        Dim version As String = info.ProductMajorPart & "." & info.ProductMinorPart & "." & info.ProductBuildPart
        ' One build later, e.g. 1.2.3 becomes 1.2.4.
        Dim newer As String = info.ProductMajorPart & "." & info.ProductMinorPart & "." & (info.ProductBuildPart + 1)

        Using form As Form1 = ShowForm()
            Dim check As Func(Of String) = Function() Answer(Sub() form.ToolStripMenuItem_2_Update.PerformClick())
            ' Nothing listens on the port yet, so the request fails.
            Assert.Equal("The update check failed!", check())

            Using server As Process = Process.Start("mono", "UpdateServer.exe """ & folder & """ " & port)
                Try
                    ' Retries for up to 100 × 100 ms until the server accepts. The probe sends no
                    ' request line, so the server logs an error for that connection and keeps
                    ' listening.
                    For i As Integer = 1 To 100
                        Try
                            Using client As New TcpClient("127.0.0.1", port)
                            End Using
                            Exit For
                        Catch ex As SocketException
                            Threading.Thread.Sleep(100)
                        End Try
                    Next
                    File.WriteAllText(versionFile, version & vbLf)
                    ' An equal version is reported as current.
                    Assert.Equal("The program is up to date!", check())
                    File.WriteAllText(versionFile, newer & vbLf)
                    Dim question As String = check()
                    Assert.Contains("A new version is available!", question)
                    Assert.Contains("Version: " & newer & vbCrLf, question)
                    ' Text that isn't a version makes the check fail.
                    File.WriteAllText(versionFile, "latest" & vbLf)
                    Assert.Equal("The update check failed!", check())
                Finally
                    ' The server loops forever, so it must be killed even when an assertion fails.
                    server.Kill()
                End Try
            End Using
        End Using
        Directory.Delete(folder, True)
    End Sub

End Class
