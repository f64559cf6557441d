' Stand-in for the members of System.Diagnostics.Process that the program calls, compiled in only
' where there is no Windows (see README). Mono 6.8's shell-execute finds xdg-open and then gives up,
' so Process.Start of a URL or a document throws; such a name goes to xdg-open, as Mono means to do,
' an existing file by its full path (xdg-open takes "C:\..." for a URL). A program such as
' updater.exe starts as before; everything else is handed on to the framework's Process.
Namespace Global.System.Diagnostics
    Friend NotInheritable Class Process
        Private Shared ReadOnly Framework As Type = GetType(ProcessStartInfo).Assembly.GetType("System.Diagnostics.Process")
        Private ReadOnly real As Object

        Private Sub New(real As Object)
            Me.real = real
        End Sub

        Public Shared Function Start(fileName As String) As Process
            Dim p As Object = Activator.CreateInstance(Framework)
            p.StartInfo.FileName = fileName
            Try
                p.Start()
            Catch ex As ComponentModel.Win32Exception When Not fileName.EndsWith(".exe", StringComparison.OrdinalIgnoreCase)
                If IO.File.Exists(fileName) Then fileName = IO.Path.GetFullPath(fileName)
                p.StartInfo = New ProcessStartInfo("xdg-open", """" & fileName & """") With {.UseShellExecute = False}
                p.Start()
            End Try
            Return New Process(p)
        End Function

        Public Shared Function GetProcessesByName(processName As String) As Process()
            Dim found As Object() = Framework.GetMethod("GetProcessesByName", {GetType(String)}).Invoke(Nothing, {processName})
            Return found.Select(Function(p) New Process(p)).ToArray()
        End Function

        Public Sub Kill()
            real.Kill()
        End Sub
    End Class
End Namespace
