' Stand-in for SmartUpdater.exe, the maker's updater, which cannot be had here. It writes the
' command it was started with to SmartUpdater.log beside itself, one line a start, and exits.
Module SmartUpdater
    Sub Main()
        Dim sLogFile As String = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SmartUpdater.log")
        System.IO.File.AppendAllText(sLogFile, String.Join(" ", Environment.GetCommandLineArgs().Skip(1).ToArray()) & Environment.NewLine)
    End Sub
End Module
