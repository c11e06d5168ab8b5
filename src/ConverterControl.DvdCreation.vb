' Builds the DVD from title files already in TempFolder. CreateDVDMenu turns the menu picture into
' TempFolder/menu.mpg: it scales the picture, draws a button highlight layer, encodes a short
' video with FFmpeg and pipes that video through spumux to add the buttons. CreateDVDAuthor writes
' a dvdauthor XML script that names menu.mpg and the Video<n>-<ext> titles, then runs the program
' held in DVDAuthor on that script. When TotalMenuButton is above zero, CreateDVDMenu must run
' first, because the script points at its output. Both methods return "" on success or a localized
' message, and log exceptions instead of throwing them.
Imports System.IO
Imports System.Text

Partial Public Class ConverterControl
    Inherits EventArgs
    Implements IDisposable

#Region "DVDAuthor"

    ''' <summary>
    ''' Returns "" only when the script is written and the authoring process exits with 0. A
    ''' non-zero exit gives a message naming DestPath, and an exception is logged with all arguments
    ''' and gives a message carrying ex.Message.
    ''' </summary>
    Public Function CreateDVDAuthor(DestPath As String, TVSystem As String, AspectRatio As String, TotalTitle As Integer, TotalMenuButton As Integer) As String
        Dim Msg As String
        Try
            Msg = ""
            ' The folder must exist before the script writer opens a file in it, or the open
            ' throws DirectoryNotFoundException.
            If Not My.Computer.FileSystem.DirectoryExists(TempFolder) Then
                My.Computer.FileSystem.CreateDirectory(TempFolder)
            End If
            ' The name is fixed, so each call replaces the previous script, and the -x argument
            ' below points at this same file.
            Dim AuthorScriptFilename = Path.Combine(TempFolder, "authorscript.xml")
            Dim aspect = ""
            Dim Format = ""
            Dim tilevel = ""
            Dim aspect2 = ""
            Dim Format2 = ""
            Dim tilevel2 = ""


            ' Passing False overwrites any earlier script. It is written as UTF-8 without a
            ' byte-order mark, the encoding dvdauthor reads, so any path in it stays intact.
            Dim outFile As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(AuthorScriptFilename, False, New System.Text.UTF8Encoding(False))

            tilevel = "end"
            If TotalTitle = 1 Then
                'mean single title not movie
                tilevel = "pgc"
            End If

            ' The vmgm section holds the first menu shown; button n jumps to title n, and titles
            ' call back to it through "call vmgm menu 1".
            outFile.WriteLine("<dvdauthor>")
            outFile.WriteLine("<vmgm>")
            outFile.WriteLine("<menus>")

            Format = TVSystem
            aspect = AspectRatio
            Format2 = TVSystem
            aspect2 = AspectRatio
            tilevel2 = "pgc"

            Dim rversionn As String = ""
            If DVDAuthor = "6" Then
                rversionn = "4.2"
            Else
                rversionn = DVDAuthor
            End If


            ' The values go in unchecked; for example, TVSystem "ntsc" and AspectRatio "16:9" give
            ' <video format="ntsc" aspect="16:9" />.
            outFile.WriteLine("<video format=" _
                              & ControlChars.Quote & Format & ControlChars.Quote & " aspect=" _
                              & ControlChars.Quote & aspect & ControlChars.Quote & " />")
            outFile.WriteLine("<pgc>")
            ' The menu made by CreateDVDMenu: one button a title, the picture held until one is chosen.
            For Button As Integer = 1 To TotalMenuButton
                ' Button names are i.ToString, the same names CreateDVDMenu gives spumux, so each
                ' highlight area maps to its jump; with 3 buttons this writes buttons "1", "2" and
                ' "3".
                outFile.WriteLine("    <button name=" & ControlChars.Quote & Button.ToString & ControlChars.Quote & "> jump title " & Button.ToString & "; </button>")
            Next
            ' With no buttons the menu pgc stays empty and menu.mpg is not referenced, so
            ' CreateDVDMenu need not have run.
            If TotalMenuButton > 0 Then
                outFile.WriteLine("    <vob file=" & ControlChars.Quote & Path.Combine(TempFolder, "menu.mpg") & ControlChars.Quote & " pause=" & ControlChars.Quote & "inf" & ControlChars.Quote & " />")
            End If
            outFile.WriteLine("</pgc>")
            outFile.WriteLine("</menus>")
            outFile.WriteLine("</vmgm>")
            'productionvideo for titles
            outFile.WriteLine("<titleset>")
            outFile.WriteLine("<menus>")
            outFile.WriteLine("<!-- root menu must include pgc -->")
            outFile.WriteLine("<video")
            outFile.WriteLine("aspect=" & ControlChars.Quote & aspect2 & ControlChars.Quote)
            outFile.WriteLine("format=" & ControlChars.Quote & TVSystem & ControlChars.Quote)
            ' When DVDAuthor equals "6", widescreen="nopanscan" is always written; otherwise it is
            ' written only for "16:9", so "4:3" gets no widescreen attribute.
            If DVDAuthor = "6" Then
                outFile.WriteLine("widescreen=" & ControlChars.Quote & "nopanscan" & ControlChars.Quote)
            Else
                If aspect2 = "16:9" Then
                    outFile.WriteLine("widescreen=" & ControlChars.Quote & "nopanscan" & ControlChars.Quote)
                End If
            End If
            ' The video element's attributes are written one per line between "<video" and this
            ' closing "/>".
            outFile.WriteLine("/>")
            tilevel2 = "end"
            If TotalTitle = 1 Then
                tilevel2 = "pgc"
            End If
            outFile.WriteLine("<pgc>")
            outFile.WriteLine("</pgc>")

            outFile.WriteLine("</menus>")
            outFile.WriteLine("<titles>")
            outFile.WriteLine("<video")
            outFile.WriteLine("aspect=" & ControlChars.Quote & aspect2 & ControlChars.Quote)
            outFile.WriteLine("format=" & ControlChars.Quote & TVSystem & ControlChars.Quote)

            ' The same widescreen rule applies to the titles' video element, except that " />"
            ' closes the widescreen line or is written alone.
            If DVDAuthor = "6" Then
                outFile.WriteLine("widescreen=" & ControlChars.Quote & "nopanscan" & ControlChars.Quote & " />")
            Else
                If aspect2 = "16:9" Then
                    outFile.WriteLine("widescreen=" & ControlChars.Quote & "nopanscan" & ControlChars.Quote & " />")
                Else
                    outFile.WriteLine(" />")
                End If
            End If
            Dim i As Integer = 0
            ' The extension comes lowercased from the output format's info, and the name has no
            ' dot; for example, "MPG" gives Video0-mpg, which must match the names the titles were
            ' written under.
            Dim TitleExtention As String = LCase(MediaTools.GetFormatInfo(_Output_Format, "VideoExtention"))
            ' The title files are the ones Start wrote: Video0-<ext> to Video<N-1>-<ext> in TempFolder. The last title
            ' only gets a post command when it is the sole title. With 3 titles, title1 has no
            ' post, title2 calls vmgm menu 1, and title3 has no post. A TotalTitle of 0 leaves the
            ' titles element empty.
            For i = 0 To TotalTitle - 1
                ' Only the first of several titles lands here, and it gets no post command.
                If i = 0 And TotalTitle <> 1 Then
                    outFile.WriteLine("    <pgc>")
                    outFile.WriteLine("        <vob file=" & _
                                      ControlChars.Quote & System.IO.Path.Combine(TempFolder, "Video" & i.ToString & "-" & TitleExtention) & ControlChars.Quote & " /> <!-- chapterrs here -->")
                    outFile.WriteLine("    </pgc>")
                Else
                    ' Middle titles return to the first menu when they end.
                    If i <> TotalTitle - 1 Then
                        outFile.WriteLine("    <pgc>")
                        outFile.WriteLine("        <vob file=" & _
                                          ControlChars.Quote & System.IO.Path.Combine(TempFolder, "Video" & i.ToString & "-" & TitleExtention) & ControlChars.Quote & " /> <!-- chapterrs here -->")
                        outFile.WriteLine("        <post> call vmgm menu 1; </post>")
                        outFile.WriteLine("    </pgc>")
                    Else
                        outFile.WriteLine("    <pgc>")
                        outFile.WriteLine("        <vob file=" & _
                                          ControlChars.Quote & System.IO.Path.Combine(TempFolder, "Video" & i.ToString & "-" & TitleExtention) & ControlChars.Quote & " /> <!-- chapterrs here -->")
                        ' With TotalTitle 1, i = 0 fails the first test and equals TotalTitle - 1,
                        ' so the sole title reaches this branch and gets the call back to the
                        ' menu.
                        If TotalTitle = 1 Then
                            outFile.WriteLine("        <post> call vmgm menu 1; </post>")
                        End If
                        outFile.WriteLine("<!-- to come back to title menu -->")
                        outFile.WriteLine("    </pgc>")
                    End If
                End If
            Next
            outFile.WriteLine(" </titles>")
            outFile.WriteLine("</titleset>")
            outFile.WriteLine("</dvdauthor>")
            ' Closing flushes the writer, so the authoring process reads the whole script rather
            ' than a partly buffered one.
            outFile.Close()
            ' DestPath and the script path are quoted so paths with spaces stay single arguments.
            Run_PS2(DVDAuthor, "-o " & ControlChars.Quote & DestPath & ControlChars.Quote & " -x " & ControlChars.Quote & AuthorScriptFilename & ControlChars.Quote, ConverterControl.ProcessReadLineMethod.ReadLine, False, False)
            ' A failed run is found only through the exit code, not an exception, so it is turned
            ' into the message here.
            If PS2.ExitCode <> 0 Then
                Msg = My.Resources.GlobalString.ConverterControl_CreateDVDAuthor_CannotCreateDVDAuthoring & ": " & DestPath
            End If

        Catch ex As Exception
            ' The arguments are logged with the error so the failing call can be read from the
            ' log.
            LogsForm_Add(ex.Message() & vbCrLf & _
            "Method Name :CreateDVDAuthor " & DestPath & "," & TVSystem & "," & AspectRatio & "," & TotalTitle.ToString & "," & TotalMenuButton.ToString & vbCrLf, LogsSection.ErrorMsg)
            Msg = My.Resources.GlobalString.ConverterControl_CreateDVDAuthor_CannotCreateDVDAuthoring & ": " & ex.Message
        End Try
        Return Msg
    End Function

    ''' <summary>
    ''' Makes TempFolder/menu.mpg for CreateDVDAuthor: the menu picture (with the template's background music, when it
    ''' has one) as DVD video, and spumux's button layer with one button per TitleImage_n rectangle of the template.
    ''' Returns "" on success, or the localized message.
    ''' </summary>
    Public Function CreateDVDMenu(MenuImage As Image, MenuSource As String, TVSystem As String, AspectRatio As String, TotalMenuButton As Integer) As String
        ' Failures inside return the localized message at once; later steps run only if earlier
        ' ones succeeded.
        Try
            If Not My.Computer.FileSystem.DirectoryExists(TempFolder) Then
                My.Computer.FileSystem.CreateDirectory(TempFolder)
            End If
            ' The template is laid out on a 720x480 canvas; PAL frames are 576 lines high.
            Dim FrameHeight As Integer = If(LCase(TVSystem) = "pal", 576, 480)
            Dim Picture As String = Path.Combine(TempFolder, "menu.png")
            Dim Highlight As String = Path.Combine(TempFolder, "menu_highlight.png")
            Dim Script As String = Path.Combine(TempFolder, "menu.xml")
            Dim Video As String = Path.Combine(TempFolder, "menu_video.mpg")
            ' The picture is stretched to exactly 720 by FrameHeight whatever its own size or
            ' proportions.
            Using Frame As New Bitmap(MenuImage, 720, FrameHeight)
                Frame.Save(Picture, Imaging.ImageFormat.Png)
            End Using

            Dim Buttons As New StringBuilder
            ' A new Bitmap starts fully transparent, so only the yellow outlines show. Each
            ' outline is inset 2 pixels so the 4-pixel pen stays inside its button area.
            Using Layer As New Bitmap(720, FrameHeight), g As Graphics = Graphics.FromImage(Layer), Pen As New Pen(Color.Yellow, 4)
                For i As Integer = 1 To TotalMenuButton
                    ' The tag holds x;y;width;height on the 480-line canvas. A missing tag gives a
                    ' zero-size box, Val turns text that is not a number into 0, and fewer than
                    ' four fields throws, which the Catch reports.
                    Dim Box() As String = Split(MediaTools.GetDVDMenuDesignTag(MenuSource, "TitleImage_" & i.ToString, "0;0;0;0"), ";")
                    ' Subpicture lines come in pairs, so the rows are kept even.
                    Dim x0 As Integer = CInt(Val(Box(0))), x1 As Integer = x0 + CInt(Val(Box(2)))
                    ' Only y is scaled, since both systems are 720 wide. PAL with y 100 and height
                    ' 50 gives y0 = 120 and y1 = 180; y 101 gives 121.2, rounded to 121, then
                    ' cleared to 120.
                    Dim y0 As Integer = CInt(Val(Box(1)) * FrameHeight / 480) And Not 1
                    Dim y1 As Integer = CInt((Val(Box(1)) + Val(Box(3))) * FrameHeight / 480) And Not 1
                    g.DrawRectangle(Pen, x0 + 2, y0 + 2, x1 - x0 - 4, y1 - y0 - 4)
                    ' The button rectangles match the outlines drawn on the layer, and the names
                    ' match the button names in CreateDVDAuthor.
                    Buttons.AppendLine("<button name=""" & i.ToString & """ x0=""" & x0.ToString & """ y0=""" & y0.ToString & """ x1=""" & x1.ToString & """ y1=""" & y1.ToString & """ />")
                Next
                Layer.Save(Highlight, Imaging.ImageFormat.Png)
            End Using
            ' The same layer serves as both the highlight and the select image, and force="yes"
            ' makes the subpicture show without being turned on.
            File.WriteAllText(Script, "<subpictures><stream><spu force=""yes"" start=""00:00:00.00"" highlight=""" & Highlight & """ select=""" & Highlight & """>" & vbCrLf & _
                              Buttons.ToString & "</spu></stream></subpictures>" & vbCrLf)

            Dim Music As String = MediaTools.GetDVDMenuDesignTag(MenuSource, My.Resources.ResourceDVDTag.AudioTrack, "")
            ' A missing or empty music path swaps in a silent 48 kHz stereo source, so input 1
            ' always has audio for -map 1:a.
            Dim Sound As String = If(My.Computer.FileSystem.FileExists(Music), " -i " & ControlChars.Quote & Music & ControlChars.Quote, " -f lavfi -i anullsrc=r=48000:cl=stereo")
            ' -loop 1 repeats the still image, and -t 10 cuts the video to ten seconds. TVSystem
            ' lowercased forms the target name, for example "PAL" gives pal-dvd, and -y replaces
            ' any earlier menu_video.mpg.
            Run_PS2(FFmpeg, "-y -loop 1 -i " & ControlChars.Quote & Picture & ControlChars.Quote & Sound & " -map 0:v -map 1:a -t 10 -target " & LCase(TVSystem) & "-dvd -aspect " & AspectRatio & " " & ControlChars.Quote & Video & ControlChars.Quote, ProcessReadLineMethod.ReadLine, False, True)
            If PS2.ExitCode <> 0 Then Return My.Resources.GlobalString.ConverterControl_CreateDVDMenu_CannotCreateDVDMenu & ": " & Video

            ' spumux reads the video on its input and writes the video with the buttons on its output.
            Dim Mux As New Process
            Mux.StartInfo = New ProcessStartInfo(Spumux, "-m dvd " & ControlChars.Quote & Script & ControlChars.Quote) With {
                .UseShellExecute = False, .CreateNoWindow = True,
                .RedirectStandardInput = True, .RedirectStandardOutput = True, .RedirectStandardError = True}
            ' spumux takes the TV system from this variable, given in upper case, for example
            ' "PAL".
            Mux.StartInfo.EnvironmentVariables("VIDEO_FORMAT") = UCase(TVSystem)
            Mux.Start()
            ' Reading stderr and stdout asynchronously before feeding stdin keeps either output
            ' pipe from filling and stalling spumux while input is still being written.
            Dim Log As Task(Of String) = Mux.StandardError.ReadToEndAsync()
            Using Output As FileStream = File.Create(Path.Combine(TempFolder, "menu.mpg"))
                Dim Copy As Task = Mux.StandardOutput.BaseStream.CopyToAsync(Output)
                Using Input As FileStream = File.OpenRead(Video)
                    Input.CopyTo(Mux.StandardInput.BaseStream)
                End Using
                ' Closing stdin marks the end of the video, so spumux finishes and closes stdout;
                ' without it Copy.Wait would never return.
                Mux.StandardInput.Close()
                Copy.Wait()
            End Using
            Mux.WaitForExit()
            ' The log is read only after the process has exited, so Log.Result holds everything
            ' spumux wrote to stderr.
            LogsForm_Add(Log.Result, LogsSection.ConversionLog)
            ' A failure message carries spumux's own error text rather than a file name.
            If Mux.ExitCode <> 0 Then Return My.Resources.GlobalString.ConverterControl_CreateDVDMenu_CannotCreateDVDMenu & ": " & Log.Result
            Return ""
        Catch ex As Exception
            LogsForm_Add(ex.Message & vbCrLf & "Method Name :CreateDVDMenu " & TVSystem & "," & AspectRatio & "," & TotalMenuButton.ToString & vbCrLf, LogsSection.ErrorMsg)
            Return My.Resources.GlobalString.ConverterControl_CreateDVDMenu_CannotCreateDVDMenu & ": " & ex.Message
        End Try
    End Function

#End Region

End Class
