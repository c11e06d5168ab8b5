' Builds an HTML page that embeds one or more video files, and rewrites probe-tool output into the
' labelled lines that MediaTools.GetMediaInfo reads. CreateWebPlayer splits its three
' "°/°"-separated lists in parallel and fills a per-file resource template for each entry. It
' joins those blocks, drops them into an outer page template at [PLAYER_CONTENT], and writes the
' page beside the first file. Translate_FFProbe_Tags maps key=value lines to labels chosen by the
' probe kind, fills a missing start or length with 0, and turns a two-part frame rate into one
' number.
Imports System.IO

Partial Public Class ConverterControl
    Inherits EventArgs

#Region "Web Player Creation"
    ''' <summary>
    ''' Returns an empty string on success, and a localized message plus the exception text on
    ''' failure, after logging it. The three lists are matched by position, so WidthSizeList and
    ''' HeightSizeList need at least as many entries as FileListName. A shorter list throws inside
    ''' the loop and ends in the Catch, after the page file has already been created.
    ''' </summary>
    Public Function CreateWebPlayer(FileListName As String, WidthSizeList As String, HeightSizeList As String, PlayerType As WebPlayerType) As String
        ' Declared outside the Try so the Catch can close it if it was opened before the failure.
        Dim WebFile_Writer As StreamWriter = Nothing
        Try
            Dim FileTable As String() = Split(FileListName, "°/°")
            Dim WidthTable As String() = Split(WidthSizeList, "°/°")
            Dim HeightTable As String() = Split(HeightSizeList, "°/°")
            Dim i As Integer
            Dim ForI As Integer

            ' The page takes the first file's folder and base name, so "clips\a.mp4°/°clips\b.mp4"
            ' writes "clips\a.html"; later files only add content to that one page.
            Dim Web_Player_Path As String = Path.Combine(Path.GetDirectoryName(FileTable(0)), Path.GetFileNameWithoutExtension(FileTable(0)) & ".html")
            ' False replaces any existing page rather than appending to it.
            WebFile_Writer = My.Computer.FileSystem.OpenTextFileWriter(Web_Player_Path, False, System.Text.Encoding.UTF8)

            ' Outer page template shared by both player kinds; its [PLAYER_CONTENT] marker
            ' receives the joined per-file blocks.
            Dim FlashPlayer As String = CStr(My.Resources.ResourceManager.GetObject("P_HTML5_PlayerCode"))
            Dim HTML5Player As String = ""

            Select Case PlayerType

                Case WebPlayerType.HTML5_Player

                    For i = 0 To UBound(FileTable)

                        ' The template is reloaded on each pass because every Replace below works
                        ' on this copy.
                        Dim FinalCode_HTML5_Content As String = CStr(My.Resources.ResourceManager.GetObject("P_HTML5_PlayerContentCode"))
                        Dim VidWidth As Integer = CInt(Val(WidthTable(i)))
                        Dim VidHeight As Integer = CInt(Val(HeightTable(i)))

                        ' Player size is capped at 800x600, and a zero or non-numeric entry falls
                        ' back to the cap: "1920" gives 800, "640" stays 640, and "" gives 800
                        ' because Val returns 0.
                        If VidWidth > 800 Or VidWidth = 0 Then VidWidth = 800
                        If VidHeight > 600 Or VidHeight = 0 Then VidHeight = 600

                        ' Backslashes become forward slashes so the local path can serve as a URL
                        ' in the page.
                        FinalCode_HTML5_Content = Replace(FinalCode_HTML5_Content, "[VIDEO_PATH]", Replace(FileTable(i), "\", "/"))
                        FinalCode_HTML5_Content = Replace(FinalCode_HTML5_Content, "", Replace(FileTable(i), "", ""))
                        FinalCode_HTML5_Content = Replace(FinalCode_HTML5_Content, "", Replace(FileTable(i), "", ""))
                        FinalCode_HTML5_Content = Replace(FinalCode_HTML5_Content, "", Replace(FileTable(i), "", ""))
                        FinalCode_HTML5_Content = Replace(FinalCode_HTML5_Content, "", Replace(FileTable(i), "", ""))
                        FinalCode_HTML5_Content = Replace(FinalCode_HTML5_Content, "", Replace(FileTable(i), "", ""))
                        FinalCode_HTML5_Content = Replace(FinalCode_HTML5_Content, "[VIDEO_FILE]", Path.GetFileName(FileTable(i)))
                        FinalCode_HTML5_Content = Replace(FinalCode_HTML5_Content, "[VIDEO_NAME]", Path.GetFileNameWithoutExtension(FileTable(i)) & "")
                        FinalCode_HTML5_Content = Replace(FinalCode_HTML5_Content, "", Path.GetFileNameWithoutExtension(FileTable(i)) & "")
                        FinalCode_HTML5_Content = Replace(FinalCode_HTML5_Content, "", Path.GetFileNameWithoutExtension(FileTable(i)) & "")
                        ' VIDEO_WIDTH and VIDEO_HEIGHT receive the list text unchanged, while
                        ' PLAYER_WIDTH and PLAYER_HEIGHT get the capped values.
                        FinalCode_HTML5_Content = Replace(FinalCode_HTML5_Content, "[VIDEO_WIDTH]", WidthTable(i).ToString)
                        FinalCode_HTML5_Content = Replace(FinalCode_HTML5_Content, "[VIDEO_HEIGHT]", HeightTable(i).ToString)
                        FinalCode_HTML5_Content = Replace(FinalCode_HTML5_Content, "[PLAYER_WIDTH]", VidWidth.ToString)
                        FinalCode_HTML5_Content = Replace(FinalCode_HTML5_Content, "[PLAYER_HEIGHT]", VidHeight.ToString)
                        ' [INDEX] is the zero-based position in the list, so each block in the
                        ' page can be told apart.
                        FinalCode_HTML5_Content = Replace(FinalCode_HTML5_Content, "[INDEX]", i.ToString)

                        ' Blocks are separated by a line break here, whereas the SWF branch joins
                        ' them directly.
                        HTML5Player = HTML5Player & FinalCode_HTML5_Content & vbNewLine

                    Next

                    ' The accumulated blocks replace the marker in the outer template, and the
                    ' whole page goes out in one write.
                    HTML5Player = Replace(FlashPlayer, "[PLAYER_CONTENT]", HTML5Player) & ""
                    WebFile_Writer.WriteLine(HTML5Player)

                Case WebPlayerType.SWF_Player

                    ' Upper bound of the file list, so the loop runs once per file.
                    Dim SWFFilesListNumbers As Integer = UBound(FileTable, 1)

                    For ForI = 0 To SWFFilesListNumbers

                        Dim SWFPlayerContent As String = CStr(My.Resources.ResourceManager.GetObject("P_SWF_PlayerCode"))
                        Dim SWFWidth As Integer = CInt(Val(WidthTable(ForI)))
                        Dim SWFHeight As Integer = CInt(Val(HeightTable(ForI)))

                        If SWFWidth > 800 Or SWFWidth = 0 Then SWFWidth = 800
                        If SWFHeight > 600 Or SWFHeight = 0 Then SWFHeight = 600

                        ' Here [VIDEO_PATH] keeps the Windows path as given, and the
                        ' slash-converted form goes to [VIDEO_URL].
                        SWFPlayerContent = Replace(SWFPlayerContent, "[VIDEO_PATH]", FileTable(ForI))
                        SWFPlayerContent = Replace(SWFPlayerContent, "[VIDEO_URL]", Replace(FileTable(ForI), "\", "/"))
                        SWFPlayerContent = Replace(SWFPlayerContent, "[VIDEO_FILE]", Path.GetFileName(FileTable(ForI)))
                        SWFPlayerContent = Replace(SWFPlayerContent, "[VIDEO_WIDTH]", WidthTable(ForI).ToString)
                        SWFPlayerContent = Replace(SWFPlayerContent, "[VIDEO_HEIGHT]", HeightTable(ForI).ToString)
                        SWFPlayerContent = Replace(SWFPlayerContent, "[PLAYER_WIDTH]", SWFWidth.ToString)
                        SWFPlayerContent = Replace(SWFPlayerContent, "[PLAYER_HEIGHT]", SWFHeight.ToString)
                        SWFPlayerContent = Replace(SWFPlayerContent, "[INDEX]", ForI.ToString)

                        If UBound(FileTable) <> 0 Then
                            SWFPlayerContent = Replace(SWFPlayerContent, "", "")
                        Else
                            SWFPlayerContent = Replace(SWFPlayerContent, "", "")
                        End If

                        HTML5Player = HTML5Player & SWFPlayerContent & ""

                    Next

                    HTML5Player = Replace(FlashPlayer, "[PLAYER_CONTENT]", HTML5Player) & ""
                    WebFile_Writer.WriteLine(HTML5Player)

                Case WebPlayerType.FLV_Player, WebPlayerType.F4V_Player 'Flash Video

            End Select

            ' Closing flushes the page to disk before success is reported; the empty return means
            ' no error.
            WebFile_Writer.Close()
            Return ""
        Catch ex As Exception
            ' The writer is only closed if OpenTextFileWriter had succeeded; a failure while
            ' splitting or building the path leaves it Nothing.
            If WebFile_Writer IsNot Nothing Then WebFile_Writer.Close()
            LogsForm_Add(ex.Message + vbCrLf, LogsSection.ErrorMsg)
            Return My.Resources.GlobalString.ConverterControl_CreateWebPlayer_CannotCreateWebplayer & "" & ex.Message
        End Try
    End Function

#End Region

#Region "FFProbe Support"

    ''' <summary>
    ''' Returns Data unchanged when it is blank or when any step throws. DataType selects which key
    ''' set is renamed, and an unknown type only gets the line-end and frame-rate steps.
    ''' </summary>
    Private Function Translate_FFProbe_Tags(Data As String, DataType As String) As String
        Try
            Dim Result As String = Data

            If Trim(Result) <> "" Then

                ' The tools end their lines with LF. Each block gets a line end before and after,
                ' so blocks joined one after another keep their lines apart.
                Result = Replace(vbLf & Result & vbLf, vbLf, vbCrLf)

                ' Each probe's "key=value" lines become the lines GetMediaInfo reads.
                Select Case DataType
                    ' Format-level probe output, where codec fields are labelled as audio.
                    Case "Length"
                        Result = Replace(Result, "filename=", "Title: ")
                        Result = Replace(Result, "duration=", "Duration:")
                        Result = Replace(Result, "start_time=", "start:")
                        Result = Replace(Result, "codec_name=", "Audio: ")
                        Result = Replace(Result, "sample_rate=", "Audio rate: ")
                        Result = Replace(Result, "channels=", "Audio channels: ")
                        ' These checks run after the renames so the lookup sees the new labels; a
                        ' start time or duration that is still missing is set to 0 through
                        ' SetMediaInfo.
                        If MediaTools.GetMediaInfo(Result, MediaTools.MediaInfoType.START_TIME, "") = NoneInfoStr Then
                            Result = MediaTools.SetMediaInfo(Result, MediaTools.MediaInfoType.START_TIME, "0")
                        End If
                        If MediaTools.GetMediaInfo(Result, MediaTools.MediaInfoType.LENGTH, "") = NoneInfoStr Then
                            Result = MediaTools.SetMediaInfo(Result, MediaTools.MediaInfoType.LENGTH, "0")
                        End If

                    Case "Video"
                        Result = Replace(Result, "codec_name=", "Video: ")
                        Result = Replace(Result, "width=", "Width: ")
                        Result = Replace(Result, "height=", "Height: ")
                        ' Frame rates often arrive as a fraction such as 30000/1001, which the
                        ' step after the Select reduces to one number.
                        Result = Replace(Result, "r_frame_rate=", "fps: ")
                        Result = Replace(Result, "start_time=", "start:")
                        Result = Replace(Result, "filename=", "Title: ")
                        Result = Replace(Result, "duration=", "Duration:")

                    Case "Audio"
                        Result = Replace(Result, "codec_name=", "Audio: ")
                        Result = Replace(Result, "sample_rate=", "Audio rate: ")
                        Result = Replace(Result, "channels=", "Audio channels: ")
                        Result = Replace(Result, "bit_rate=", "Audio bitrate: ")

                    Case "MPlayer"
                        ' MPlayer's -identify keys. Its stream IDs, languages, DVD titles and
                        ' seekable flag are read under their own keys.
                        Result = Replace(Result, "ID_VIDEO_WIDTH=", "Width: ")
                        Result = Replace(Result, "ID_VIDEO_HEIGHT=", "Height: ")
                        Result = Replace(Result, "ID_START_TIME=", "start:")
                        Result = Replace(Result, "ID_LENGTH=", "Duration:")
                        Result = Replace(Result, "ID_FILENAME=", "Title: ")

                End Select

                ' A frame rate reported as two parts is turned into one number. For example, 30000
                ' and 1001 give about 29.97. GetMediaInfo's "N/A" for a block without one also
                ' holds a "/", so it is left alone.
                If MediaTools.GetMediaInfo(Result, MediaTools.MediaInfoType.VIDEO_FPS, "") <> NoneInfoStr AndAlso InStr(MediaTools.GetMediaInfo(Result, MediaTools.MediaInfoType.VIDEO_FPS, ""), "/", CompareMethod.Text) <> 0 Then
                    ' Split yields the numerator first and then the denominator, so "24/1" gives
                    ' 24.
                    Dim FpsParts As String() = Split(MediaTools.GetMediaInfo(Result, MediaTools.MediaInfoType.VIDEO_FPS, ""), "/", -1, CompareMethod.Text)
                    Dim FpsValue As Double = Val(FpsParts(0)) / Val(FpsParts(1))
                    Result = MediaTools.SetMediaInfo(Result, MediaTools.MediaInfoType.VIDEO_FPS, FpsValue.ToString)
                End If

            End If

            ' Assigning to the function name sets the return value.
            Translate_FFProbe_Tags = Result

        Catch ex As Exception
            Translate_FFProbe_Tags = Data
        End Try
    End Function

#End Region


End Class
