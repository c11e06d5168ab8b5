' Stand-in for the web servers the program talks to: its home page (the connectivity probe), the
' update file, the feedback service (the encrypted setting file and the receiver of feedback and
' error reports), the offers service behind the new-offer popup, and a site with a video for
' youtube-dl. One HttpListener bound to 127.0.0.1 on the port given as first argument (or
' WEB_STUB_PORT, default 8642) serves the files of its folder (WEB_STUB_ROOT, default web-stub in
' the temp folder), making at start what is missing: the home page index.html, clip.mp4 and
' offers/banner.png (ffmpeg), and update/video_converter_pro.inf naming the version of the program
' given as second argument.
' Every request is recorded as "http <method> <path and query>" in the file named by STUBS_LOG
' (default stubs.log in the temp folder), as stubs/Recorder records the desktop programs.
Imports System.Net
Imports System.Text

Module WebServer
    Private Root As String
    Private Base As String
    Private LogFile As String
    Private ReadOnly LogLock As New Object

    Function Main(Args As String()) As Integer
        Dim Port As String = If(Args.Length > 0, Args(0), Environment.GetEnvironmentVariable("WEB_STUB_PORT"))
        If String.IsNullOrEmpty(Port) Then Port = "8642"
        Root = Environment.GetEnvironmentVariable("WEB_STUB_ROOT")
        If String.IsNullOrEmpty(Root) Then Root = IO.Path.Combine(IO.Path.GetTempPath(), "web-stub")
        LogFile = Environment.GetEnvironmentVariable("STUBS_LOG")
        If String.IsNullOrEmpty(LogFile) Then LogFile = IO.Path.Combine(IO.Path.GetTempPath(), "stubs.log")
        Base = "http://127.0.0.1:" & Port & "/"

        IO.Directory.CreateDirectory(IO.Path.Combine(Root, "update"))
        IO.Directory.CreateDirectory(IO.Path.Combine(Root, "offers"))
        If Not IO.File.Exists(IO.Path.Combine(Root, "index.html")) Then IO.File.WriteAllText(IO.Path.Combine(Root, "index.html"), "<html><body><a href=""clip.mp4"">clip.mp4</a></body></html>")
        MakeWithFfmpeg("clip.mp4", "-f lavfi -i testsrc=duration=3:size=320x240:rate=25 -f lavfi -i sine=duration=3 -shortest")
        MakeWithFfmpeg(IO.Path.Combine("offers", "banner.png"), "-f lavfi -i testsrc=size=480x270 -frames:v 1")
        Dim UpdateFile As String = IO.Path.Combine(Root, "update", "video_converter_pro.inf")
        If Args.Length > 1 AndAlso Not IO.File.Exists(UpdateFile) Then
            ' The program splits the file at a separator it hides, so it reads the whole file as
            ' the version: the file holds the version alone.
            IO.File.WriteAllText(UpdateFile, Reflection.AssemblyName.GetAssemblyName(Args(1)).Version.ToString)
        End If

        Dim Listener As New HttpListener()
        Listener.Prefixes.Add(Base)
        Listener.Start()
        Console.WriteLine("Serving " & Root & " at " & Base)
        Do
            Dim Context As HttpListenerContext = Listener.GetContext()
            Threading.ThreadPool.QueueUserWorkItem(Sub() Answer(Context))
        Loop
    End Function

    Private Sub MakeWithFfmpeg(Name As String, Input As String)
        Dim Target As String = IO.Path.Combine(Root, Name)
        If IO.File.Exists(Target) Then Exit Sub
        Process.Start(New ProcessStartInfo("ffmpeg", "-loglevel error -y " & Input & " """ & Target & """") With {.UseShellExecute = False}).WaitForExit()
    End Sub

    Private Sub Answer(Context As HttpListenerContext)
        Dim Request As HttpListenerRequest = Context.Request
        SyncLock LogLock
            IO.File.AppendAllText(LogFile, "http " & Request.HttpMethod & " " & Request.RawUrl & Environment.NewLine)
        End SyncLock
        Dim PathName As String = Request.Url.AbsolutePath
        Dim Body As Byte() = Nothing
        Select Case PathName
            Case "/feedback/setting.inf"
                ' First 20 characters: the key; the rest: the settings, encrypted with that key.
                Dim Key As String = Guid.NewGuid().ToString("N").Substring(0, 20)
                Body = Encoding.UTF8.GetBytes(Key & New Simple3Des(Key).EncryptData("SENDFEEDBACK:True" & vbCrLf & "LINK:" & Base & "feedback/send"))
            Case "/feedback/send", "/offers/click.php", "/offers/dontshow.php"
                Body = Encoding.UTF8.GetBytes("OK")
            Case "/offers/get.php"
                Body = Encoding.UTF8.GetBytes(Offers())
            Case Else
                Dim LocalPath As String = IO.Path.Combine(Root, Uri.UnescapeDataString(PathName.TrimStart("/"c)))
                If IO.File.Exists(LocalPath) Then
                    Body = IO.File.ReadAllBytes(LocalPath)
                ElseIf IO.Directory.Exists(LocalPath) Then
                    Body = Encoding.UTF8.GetBytes(String.Join(vbLf, IO.Directory.GetFileSystemEntries(LocalPath).Select(Function(Entry) IO.Path.GetFileName(Entry))))
                Else
                    Context.Response.StatusCode = 404
                End If
        End Select
        If Body IsNot Nothing Then
            If PathName.EndsWith(".mp4") Then Context.Response.ContentType = "video/mp4"
            Context.Response.ContentLength64 = Body.Length
            Context.Response.OutputStream.Write(Body, 0, Body.Length)
        End If
        Context.Response.Close()
    End Sub

    ''' <summary>
    ''' One offer, in every language the program may ask for, as "NAME:value" lines.
    ''' </summary>
    Private Function Offers() As String
        Dim Lines As New List(Of String) From {"LINK_0_NAME:Offer"}
        For Each Language As String In Globalization.CultureInfo.GetCultures(Globalization.CultureTypes.NeutralCultures).Select(Function(Culture) UCase(Culture.TwoLetterISOLanguageName)).Distinct()
            Dim Prefix As String = "LINK_0_" & Language & "_"
            Lines.Add(Prefix & "BANNER:" & Base & "offers/banner.png")
            Lines.Add(Prefix & "URL:" & Base & "index.html")
            Lines.Add(Prefix & "DONTSHOW:Do not show again;#000000;True")
            Lines.Add(Prefix & "BUTTON:Open;#FFFFFF;#FF8000")
            Lines.Add(Prefix & "BUTTONCLOSE:Close;#FFFFFF;#808080")
        Next
        Return String.Join(vbLf, Lines)
    End Function
End Module
