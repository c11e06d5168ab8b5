' Adds the given media files to the main file list, with one row per video, audio or animated GIF
' file, while still images are gathered into a single slideshow row. Each path is classified by
' its extension through Dictionary_Input_Format. A shared ConverterControl then probes it for a
' raw media-info text, which GetMediaInfo queries key by key, and takes the screenshot used for
' its thumbnail. A wait form shows progress through the loop, and its cancel flag is polled once
' per file. The slideshow row stores its settings and image paths as a line-based text block in
' the row's file data, which each later image reads back and rewrites whole.
Imports System.IO
Imports VideoConverterPro.MainModule

Partial Module MediaTools
#Region "Code"
    ''' <summary>
    ''' HideAddTitle blanks the wait form's text and leaves only the counter. An empty array returns
    ''' at once. An unsupported format, a cancel, a DVD entry or a failed probe stops the rest of
    ''' the batch, while a file that throws only skips itself and the loop moves on.
    ''' </summary>
    Sub AddFile(ByVal FilePathList As String(), Optional ByVal HideAddTitle As Boolean = False)
        ' TaskList counts every path, directories included, while Counter counts only processed
        ' files, so "Counter/TaskList" ends below the total when folders are among the paths.
        Dim TaskList As Integer = FilePathList.Length
        Dim InputType As ConverterControl.InputTypeName
        Dim ExtensionName As String
        Dim MediaData As String
        Dim FileData As FileInfo
        Dim MediaLength As Double
        Dim FrameSize As String, SubtitleID As String, SubtitleList As String, AudioID As String, AudioList As String
        Dim ScreenShot As Image
        Dim LengthText As String
        Dim AudioScreenShot As Image
        Dim GifSize As String
        Dim GifScreenShot As Image
        Dim SlideShowIndex As Integer
        Dim SlideImage As Image
        Dim SlideShowData As String
        Dim ImageCount As Integer
        Dim ImageTime As Double
        Dim SlideShowStyle As String, SlideShowBackground As String, SlideShowBackgroundColor As String, SlideShowAudioFile As String
        Dim SlideShowWidth As String, SlideShowHeight As String, SlideShowFPS As String
        Dim ImageFiles As String
        Dim ImageFileList As String()
        Dim MediaFileInfo As String = ""
        Dim Counter As Long = 0
        ' One converter serves every file in the batch and is disposed after the loop.
        Dim Converter As New ConverterControl
        Dim ScreenShotTime As Double = 0
        If FilePathList.Count() = 0 Then
            Exit Sub
        End If
        For Each FilePath As String In FilePathList
            Dim InputFormat As String
            Try
                ' Directories are passed over silently. A path that cannot be read makes
                ' GetAttributes throw, which lands in the generic catch below.
                If (File.GetAttributes(FilePath) And FileAttributes.Directory) <> FileAttributes.Directory Then
                    InputFormat = ""
                    ' For example, "clip.MP4" gives ".MP4", then "MP4", then "mp4", the lower-case
                    ' key the format dictionary is searched with. A path with no extension gives
                    ' an empty key.
                    ExtensionName = LCase(Replace(Path.GetExtension(FilePath), ".", "", 1, -1, CompareMethod.Text))
                    ' An extension missing from the dictionary leaves no format name, so it falls
                    ' to Case Else and becomes Undefined.
                    Dictionary_Input_Format.TryGetValue(ExtensionName, InputFormat)
                    Select Case InputFormat
                        Case "VIDEO"
                            InputType = ConverterControl.InputTypeName.IsVideo
                        Case "AUDIO"
                            InputType = ConverterControl.InputTypeName.IsAudio
                        Case "IMAGE"
                            ' Only GIFs with more than one frame count as animated. A single-frame
                            ' GIF is treated as a still image and joins the slideshow.
                            If UCaseTxt(Path.GetExtension(FilePath)) = ".GIF" And GIF_FrameCount(FilePath) > 1 Then
                                InputType = ConverterControl.InputTypeName.IsAnimatedGIF
                            Else
                                InputType = ConverterControl.InputTypeName.IsImage
                            End If
                        Case "DVD"
                            ' A DVD entry hands its folder to AddDVD and returns from the whole
                            ' call, so later paths in the list are not added.
                            AddDVD(Path.GetDirectoryName(FilePath))
                            Exit Sub
                        Case Else
                            InputType = ConverterControl.InputTypeName.Undefined
                    End Select
                    ' An unsupported file ends the batch with Exit For: a message box and an error
                    ' log entry are shown, and any remaining paths are left unadded.
                    If InputType = ConverterControl.InputTypeName.Undefined Then
                        WaitForm_Hide()
                        MessageBox.Show(FilePath & vbCrLf & My.Resources.GlobalString.AddFile_ThisIsAnUnsupportedFileFormat, My.Resources.GlobalString.AddFile_NotSupported, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        MainModule.LogsForm_Add("Unsupported file format: " & ExtensionName & " (AddFile)", MainModule.LogsSection.ErrorMsg)
                        Exit For
                    End If
                    ' Counter rises before the form is updated, so the first file shows as 1 of N.
                    Counter = Counter + 1
                    WaitForm_Show(My.Forms.FrmMain, TaskList, True)
                    ' There are three title modes: blank when HideAddTitle is set, the path plus a
                    ' "2/5" style count for several files, and the path alone for a single file.
                    If HideAddTitle Then
                        WaitForm_Update("", "", Counter)
                    ElseIf TaskList <> 1 Then
                        WaitForm_Update(FilePath, Counter.ToString() & "/" & TaskList.ToString() & My.Resources.GlobalString.AddFile_FilesCount, Counter)
                    Else
                        WaitForm_Update(FilePath, "", Counter)
                    End If
                    ' Cancel is checked once per file, after the form update and before probing.
                    ' Rows already added stay in the list.
                    If WaitForm_PushedCancel Then
                        WaitForm_Hide()
                        Exit For
                    End If
                    ' A probe that answers MSG_Error ends the call for this path and all later
                    ' ones.
                    MediaData = Converter.GetMediaInfo_RAW(InputType, FilePath, "")
                    If MediaData = MSG_Error Then
                        Exit Sub
                    End If
                    FileData = New FileInfo(FilePath)
                    ' Val reads only a leading number, so an "N/A" length becomes 0.
                    MediaLength = Val(GetMediaInfo(MediaData, MediaInfoType.LENGTH, Counter.ToString()))
                    Select Case InputType
                        Case ConverterControl.InputTypeName.IsVideo
                            FrameSize = GetMediaInfo(MediaData, MediaInfoType.VIDEO_WIDTH, "") & "x" & GetMediaInfo(MediaData, MediaInfoType.VIDEO_HEIGHT, "")
                            SubtitleID = GetMediaInfo(MediaData, MediaInfoType.SUBTITLE_ID, "")
                            SubtitleList = GetSubtitleNameList(GetMediaInfo(MediaData, MediaInfoType.SUBTITLE_ID, ""), MediaData, True)
                            AudioID = GetMediaInfo(MediaData, MediaInfoType.AUDIO_ID, "")
                            AudioList = GetAudioNameList(GetMediaInfo(MediaData, MediaInfoType.AUDIO_ID, ""), MediaData)
                            ' GetMediaInfo answers "N/A" when there is no subtitle. Without
                            ' subtitles the list is the bare separator, which hides the picker;
                            ' otherwise a trailing separator gives the one extra ID the picker
                            ' looks ahead to.
                            If SubtitleID = "N/A" Then
                                SubtitleID = MSG_Error
                            Else
                                SubtitleID &= EntrySeparator
                            End If
                            ' Clips shorter than 8 seconds are shot at their middle in whole
                            ' seconds, e.g. 5.6 s rounds to 6 and gives 3. A length of 0 shoots at
                            ' 0. Longer clips are always shot at 8 s.
                            If MediaLength < 8 Then
                                ScreenShotTime = CLng(MediaLength) \ 2
                            Else
                                ScreenShotTime = 8
                            End If
                            ' The screenshot is taken from the source path the probe reports
                            ' rather than from FilePath.
                            ScreenShot = Converter.GetScreenShot(ConverterControl.InputTypeName.IsVideo, GetMediaInfo(MediaData, MediaInfoType.SOURCE_MEDIA_PATH, ""), 1, ScreenShotTime, 0)
                            If FrameSize = "N/AxN/A" Then
                                FrameSize = My.Resources.GlobalString.AddMedia_FrameSize_Unknown
                            End If
                            LengthText = GetMediaInfo(MediaData, MediaInfoType.LENGTH_TIME_FORMAT, "")
                            If LengthText = "N/A" Then
                                LengthText = "--:--:--.--"
                            End If
                            ' The row's info line holds the length, frame size and rounded file
                            ' size, joined by pipes. Unknown parts were swapped for placeholders
                            ' just above.
                            MediaFileInfo = LengthText & "|" & FrameSize & "|" & RoundObjectSize(BytesConvert(CStr(FileData.Length)))
                            MainModule.FileList.Add(Path.GetFileName(FilePath), MediaFileInfo, SubtitleList, SubtitleID, AudioList, AudioID,
                                GetThumbnail(CType(InputType, M_MediaType), ScreenShot, MainModule.FileList.ImageWidth, MainModule.FileList.ImageHeight, ImageSizeStyle.AutoCropping), MediaData)
                        Case ConverterControl.InputTypeName.IsAudio
                            ' Audio rows carry two pipe fields, length and size. Unlike video, an
                            ' unknown length is passed on as the probe gives it.
                            MediaFileInfo = GetMediaInfo(MediaData, MediaInfoType.LENGTH_TIME_FORMAT, "") & "|" & RoundObjectSize(BytesConvert(CStr(FileData.Length)))
                            AudioScreenShot = Converter.GetScreenShot(ConverterControl.InputTypeName.IsAudio, FilePath, 1, 0, 0)
                            ' Audio and GIF thumbnails use a fixed 250x250 box with AutoResize
                            ' instead of the list's image size. The bare separators leave the row
                            ' without subtitle and audio pickers.
                            MainModule.FileList.Add(Path.GetFileName(FilePath), MediaFileInfo, EntrySeparator, EntrySeparator, EntrySeparator, EntrySeparator,
                                GetThumbnail(CType(InputType, M_MediaType), AudioScreenShot, 250, 250, ImageSizeStyle.AutoResize), MediaData)
                        Case ConverterControl.InputTypeName.IsImage
                            ' The first row whose file data holds a slideshow image count is the
                            ' slideshow, and -1 means none exists yet.
                            SlideShowIndex = -1
                            For Row As Integer = 0 To MainModule.FileList.Count() - 1
                                If GetMediaInfo(MainModule.FileList.GetFileData(Row), MediaInfoType.SLIDESHOW_IMAGE_COUNT, "") <> "N/A" Then
                                    SlideShowIndex = Row
                                    Exit For
                                End If
                            Next
                            If SlideShowIndex = -1 Then
                                ' A new slideshow starts with this one image and default settings:
                                ' 5 seconds per slide, the AutoResize style name, background off,
                                ' 640x480 at 25 fps, and no extra audio file.
                                MediaData = "IMAGESEQUENCE_" & vbCrLf & "SlideshowImageCount_ 1" & vbCrLf & "AslideTime 5" & vbCrLf & "SlideshowType transition " & ImageSizeStyle.AutoResize.ToString() & vbCrLf & "EnableBackground 0" & vbCrLf & "BackgroundColor 255,0,0,0" & vbCrLf & "ExtraAudioFilename " & vbCrLf & "SlideshowVideoWidth 640" & vbCrLf & "SlideshowVideoHeight 480" & vbCrLf & "SlideshowFramerate 25" & vbCrLf & "SlideshowImage_1 " & FilePath & vbCrLf
                                SlideImage = Image.FromFile(FilePath)
                                ' The fixed 00:00:05.00 length matches the single 5-second slide.
                                MediaFileInfo = "00:00:05.00|1 " & My.Resources.GlobalString.AddFile_Image
                                MainModule.FileList.Add(My.Resources.GlobalString.AddFile_PhotoSlideshow, MediaFileInfo, EntrySeparator, EntrySeparator, EntrySeparator, EntrySeparator,
                                    GetThumbnail(CType(InputType, M_MediaType), SlideImage, MainModule.FileList.ImageWidth, MainModule.FileList.ImageHeight, ImageSizeStyle.AutoCropping), MediaData)
                            Else
                                SlideShowData = MainModule.FileList.GetFileData(SlideShowIndex)
                                ' Every setting of the existing slideshow is read back here so the
                                ' rewritten block keeps it unchanged.
                                ImageCount = CInt(Val(GetMediaInfo(SlideShowData, MediaInfoType.SLIDESHOW_IMAGE_COUNT, "")))
                                ImageTime = Val(GetMediaInfo(SlideShowData, MediaInfoType.SLIDESHOW_IMAGE_TIME, ""))
                                SlideShowStyle = GetMediaInfo(SlideShowData, MediaInfoType.SLIDESHOW_IMAGE_STYLE, "")
                                SlideShowBackground = GetMediaInfo(SlideShowData, MediaInfoType.SLIDESHOW_IMAGE_BACKGROUND, "")
                                SlideShowBackgroundColor = GetMediaInfo(SlideShowData, MediaInfoType.SLIDESHOW_IMAGE_BACKGROUND_COLOR, "")
                                SlideShowAudioFile = GetMediaInfo(SlideShowData, MediaInfoType.SLIDESHOW_AUDIO_FILE, "")
                                SlideShowWidth = GetMediaInfo(SlideShowData, MediaInfoType.SLIDESHOW_WIDTH, "")
                                SlideShowHeight = GetMediaInfo(SlideShowData, MediaInfoType.SLIDESHOW_HEIGHT, "")
                                SlideShowFPS = GetMediaInfo(SlideShowData, MediaInfoType.SLIDESHOW_FPS, "")
                                ImageFiles = ""
                                ' Each stored path is followed by a pipe, and the new path goes
                                ' last. With two images a and b, adding c gives "a|b|c".
                                For Index As Integer = 1 To ImageCount
                                    ImageFiles = ImageFiles & GetMediaInfo(SlideShowData, MediaInfoType.SLIDESHOW_IMAGE_FILE, Index.ToString()) & "|"
                                Next
                                ImageFiles &= FilePath
                                ImageFileList = Split(ImageFiles, "|")
                                ImageFiles = ""
                                ' Split yields ImageCount+1 entries, so 0 To ImageCount covers
                                ' them all with the new path last. Numbering as Index+1 gives
                                ' SlideshowImage_1 to SlideshowImage_3 in the example. An empty
                                ' entry is dropped, but its number is not reused.
                                For Index As Integer = 0 To ImageCount
                                    If ImageFileList(Index) <> "" Then
                                        ImageFiles = ImageFiles & "SlideshowImage_" & (Index + 1).ToString() & " " & ImageFileList(Index) & vbCrLf
                                    End If
                                Next
                                ImageCount = ImageCount + 1
                                MediaData = "IMAGESEQUENCE_" & vbCrLf & "SlideshowImageCount_ " & ImageCount.ToString() & vbCrLf & "AslideTime " & ImageTime.ToString() & vbCrLf & "SlideshowType transition " & SlideShowStyle & vbCrLf & "EnableBackground " & SlideShowBackground & vbCrLf & "BackgroundColor " & SlideShowBackgroundColor & vbCrLf & "ExtraAudioFilename " & SlideShowAudioFile & vbCrLf & "SlideshowVideoWidth " & SlideShowWidth & vbCrLf & "SlideshowVideoHeight " & SlideShowHeight & vbCrLf & "SlideshowFramerate " & SlideShowFPS & vbCrLf & ImageFiles & vbCrLf
                                ' The row's data is replaced whole. Its name and thumbnail stay
                                ' those of the first image.
                                MainModule.FileList.SetFileData(SlideShowIndex, MediaData)
                                ' The shown length is the slide time times the image count, e.g. 5
                                ' s × 3 images = 15 s, followed by the image count.
                                MainModule.FileList.SetInfo(SlideShowIndex, Convert_TimeSecToHHMMSS(ImageTime * ImageCount, False) & "|" & ImageCount.ToString() & My.Resources.GlobalString.AddFile_Images)
                            End If
                        Case ConverterControl.InputTypeName.IsDVD, ConverterControl.InputTypeName.IsBluray, ConverterControl.InputTypeName.IsSlideShow
                            ' These types add no row and only let the UI process pending messages.
                            My.Application.DoEvents()
                        Case ConverterControl.InputTypeName.IsAnimatedGIF
                            GifSize = GetMediaInfo(MediaData, MediaInfoType.VIDEO_WIDTH, "") & "x" & GetMediaInfo(MediaData, MediaInfoType.VIDEO_HEIGHT, "")
                            ' The frame count is read from the file again to fill the first info
                            ' field.
                            MediaFileInfo = GIF_FrameCount(FilePath).ToString() & My.Resources.GlobalString.AddFile_Frames & "|" & GifSize & "|" & RoundObjectSize(BytesConvert(CStr(FileData.Length)))
                            GifScreenShot = Converter.GetScreenShot(ConverterControl.InputTypeName.IsAnimatedGIF, FilePath, 1, 0, 0)
                            MainModule.FileList.Add(Path.GetFileName(FilePath), MediaFileInfo, "N/A", EntrySeparator, EntrySeparator, EntrySeparator,
                                GetThumbnail(CType(InputType, M_MediaType), GifScreenShot, 250, 250, ImageSizeStyle.AutoResize), MediaData)
                    End Select
                End If
            Catch Ex As System.Security.SecurityException
                ' Both catches sit inside the loop, so after the message the next path is still
                ' processed, and the next file's WaitForm_Show brings the form back.
                WaitForm_Hide()
                MessageBox.Show(My.Resources.GlobalString.AddFile_SecurityErrorPleaseContactYourAdministratorForDetails + vbCrLf + "Message:" + Ex.Message + vbCrLf + "Stack trace:" + vbCrLf + Ex.StackTrace, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Catch ex As Exception
                WaitForm_Hide()
                ' The shown name is what follows the last separator (the whole path when it
                ' holds none, as a name given on the command line may).
                MessageBox.Show(My.Resources.GlobalString.AddFile_CannotReadTheFile + FilePath.Substring(FilePath.LastIndexOf(Path.DirectorySeparatorChar) + 1) + " " + "Because of: " + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Next
        ' The form is hidden and the converter disposed when the loop ends normally, on cancel, or
        ' on an unsupported file.
        WaitForm_Hide()
        Converter.Dispose()
    End Sub
#End Region
End Module
