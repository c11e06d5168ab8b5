' Stand-in for the Blu-ray muxer (a tsMuxeR-like program; Debian has none): "bluraymux <meta file> <output folder>".
' The meta file names the streams, one track a line ("V_MPEG4/ISO/AVC, "a.m2ts"+"b.m2ts", track=1"); the files
' of the first track are joined by ffmpeg into one MPEG-TS stream, BDMV/STREAM/00000.m2ts, in the Blu-ray folder
' structure (BDMV with PLAYLIST, CLIPINF, STREAM, BACKUP, and CERTIFICATE) under the output folder.
Imports System.IO
Imports System.Text.RegularExpressions

Module BlurayMux
    Function Main(Args As String()) As Integer
        If Args.Length < 2 Then
            Console.Error.WriteLine("usage: bluraymux <meta file> <output folder>")
            Return 2
        End If
        Dim Inputs As New List(Of String)
        For Each Line As String In File.ReadAllLines(Args(0))
            If Line.StartsWith("MUXOPT") OrElse Not Line.Contains("""") Then Continue For
            For Each Name As Match In Regex.Matches(Line, """([^""]+)""")
                Inputs.Add(Name.Groups(1).Value)
            Next
            Exit For
        Next
        If Inputs.Count = 0 Then
            Console.Error.WriteLine("no stream in " & Args(0))
            Return 1
        End If
        Dim Bdmv As String = Path.Combine(Args(1), "BDMV")
        For Each Folder As String In {"PLAYLIST", "CLIPINF", "STREAM", "BACKUP"}
            Directory.CreateDirectory(Path.Combine(Bdmv, Folder))
        Next
        Directory.CreateDirectory(Path.Combine(Args(1), "CERTIFICATE"))
        Dim List As String = Path.GetTempFileName()
        File.WriteAllLines(List, Inputs.Select(Function(Name) "file '" & Path.GetFullPath(Name).Replace("'", "'\''") & "'"))
        Dim Mux As Process = Process.Start(New ProcessStartInfo("ffmpeg", "-y -v error -f concat -safe 0 -i """ & List & """ -map 0 -c copy -f mpegts -mpegts_m2ts_mode 1 """ & Path.Combine(Bdmv, "STREAM", "00000.m2ts") & """") With {.UseShellExecute = False})
        Mux.WaitForExit()
        File.Delete(List)
        Return Mux.ExitCode
    End Function
End Module
