' Stand-in for the desktop programs the code starts by name (the web browser behind
' Process.Start(url), explorer.exe, cmd with shutdown.exe): it only records what it was asked,
' one line "<name> <arguments>" in the file named by STUBS_LOG (default: stubs.log in the temp
' folder). The wrappers in stubs/bin start it under those names.
Module Recorder
    Function Main(Args As String()) As Integer
        Dim LogFile As String = Environment.GetEnvironmentVariable("STUBS_LOG")
        If String.IsNullOrEmpty(LogFile) Then LogFile = IO.Path.Combine(IO.Path.GetTempPath(), "stubs.log")
        IO.File.AppendAllText(LogFile, String.Join(" ", Args) & Environment.NewLine)
        Return 0
    End Function
End Module
