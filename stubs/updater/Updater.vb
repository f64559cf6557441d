' Stand-in for the program's updater, which DownloadUpdate starts from the working folder before the
' program ends. It fetches nothing: it only shows that it was started, on the console and in
' updater.log beside it.
Module Updater
    Sub Main()
        Dim line = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " updater.exe started"
        Console.WriteLine(line)
        IO.File.AppendAllText("updater.log", line & Environment.NewLine)
    End Sub
End Module
