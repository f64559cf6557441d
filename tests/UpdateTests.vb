Imports System.Net

''' <summary>The update tab against a local server that serves stubs/update-server.</summary>
Public Class UpdateTests
    ''' <summary>Serves LogUpdate.txt from stubs/update-server and the given version on 127.0.0.1.</summary>
    Private Shared Function Serve(version As String) As HttpListener
        ' Next excludes the upper bound, so the port falls in 20000 to 39999; nothing retries if
        ' the port is taken.
        Dim port = New Random().Next(20000, 40000)
        Dim server As New HttpListener()
        server.Prefixes.Add($"http://127.0.0.1:{port}/")
        server.Start()
        ' One request is answered at a time: "version.txt" returns the given version, and any
        ' other path is read from stubs/update-server. Exceptions are swallowed, including the one
        ' GetContext raises once the server stops, so the loop ends when IsListening turns false.
        Dim loop_ As New Threading.Thread(Sub()
                                              While server.IsListening
                                                  Try
                                                      Dim c = server.GetContext()
                                                      Dim name = c.Request.Url.AbsolutePath.TrimStart("/"c)
                                                      Dim body = If(name = "version.txt", version, File.ReadAllText(Path.Combine(Harness.Repo, "stubs", "update-server", name)))
                                                      Dim bytes = Text.Encoding.UTF8.GetBytes(body)
                                                      c.Response.OutputStream.Write(bytes, 0, bytes.Length)
                                                      c.Response.Close()
                                                  Catch
                                                  End Try
                                              End While
                                          End Sub) With {.IsBackground = True}
        loop_.Start()
        ' The prefix, ending in "/", is published through EHEHE_UPDATE_SERVER for the code under
        ' test.
        Environment.SetEnvironmentVariable("EHEHE_UPDATE_SERVER", server.Prefixes.First())
        Return server
    End Function

    ''' <summary>
    ''' The log text from the server must show at start. A matching version reports no update and
    ''' keeps DownloadUpdate hidden, and a stopped server reports a connection problem. A second
    ''' server serving 2.4 must report the newer version and show the download button.
    ''' </summary>
    <Fact>
    Public Sub LogShowsAtStartAndCheckTellsSameOtherOrUnreachable()
        Dim server = Serve("2.3")
        Try
            Harness.Run(Sub(h)
                            Dim f = h.Form
                            Assert.StartsWith("Versi 2.3" & vbCrLf & "- SKTL", f.TextBox1.Text)
                            h.Click(f.UpdateApp)
                            Assert.Equal("Aplikasi anda versi 2.3 dan Versi Terbaru tidak ada update!", f.VersionCheck.Text)
                            Assert.False(f.DownloadUpdate.Visible)
                            server.Stop()
                            h.Click(f.UpdateApp)
                            Assert.Equal("Tolong periksa internet anda", f.VersionCheck.Text)
                        End Sub)
            server = Serve("2.4")
            Harness.Run(Sub(h)
                            h.Click(h.Form.UpdateApp)
                            Assert.Equal("Kamu menggunakan Aplikasi 2.3 dan Tersedia Update terbaru 2.4", h.Form.VersionCheck.Text)
                            Assert.True(h.Form.DownloadUpdate.Visible)
                        End Sub)
        Finally
            server.Close()
            Environment.SetEnvironmentVariable("EHEHE_UPDATE_SERVER", "http://127.0.0.1:9/")
        End Try
    End Sub

    <Fact>
    Public Sub DownloadUpdateStartsTheUpdaterAndEndsTheProgram()
        Dim folder = Harness.NewFolder()
        Dim server = Serve("2.4")
        Try
            ' The program runs under mono as a separate process with the folder and server prefix,
            ' so ending the program does not end the test run.
            Dim info As New ProcessStartInfo("mono", $"""{Path.Combine(Harness.Bin, "Ehehe.Tests.exe")}"" ""{folder}"" {server.Prefixes.First()}") With {.UseShellExecute = False}
            Assert.Equal(0, Harness.RunCommand(info))
            ' Polls up to 100 times at 100 ms, about 10 seconds, and stops as soon as updater.log
            ' exists; if it never appears, the read below throws.
            For i = 1 To 100
                If File.Exists(Path.Combine(folder, "updater.log")) Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.Contains("updater.exe started", File.ReadAllText(Path.Combine(folder, "updater.log")))
        Finally
            server.Close()
            Environment.SetEnvironmentVariable("EHEHE_UPDATE_SERVER", "http://127.0.0.1:9/")
        End Try
    End Sub
End Class
