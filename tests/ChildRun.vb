''' <summary>
''' Entry point for jobs that end the process (Download update): the test runs this assembly as a
''' child, which opens Form1 in the folder given and clicks what the job clicks.
''' </summary>
Public Module ChildRun
    Public Sub Main(args As String())
        Environment.SetEnvironmentVariable("EHEHE_UPDATE_SERVER", args(1))
        Harness.Run(Sub(h)
                        h.Click(h.Form.UpdateApp)
                        h.Click(h.Form.DownloadUpdate)
                    End Sub, args(0))
    End Sub
End Module
