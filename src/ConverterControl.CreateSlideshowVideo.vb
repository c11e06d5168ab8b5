' Builds a slideshow video from a slideshow settings file. Settings are read through GetMediaInfo,
' and each listed image is drawn on a canvas of the slideshow size, saved as a PNG in the temp
' folder and added to an ffmpeg concat list. FFmpeg then encodes that list, with optional audio,
' into an MP4 in the temp folder, and the MP4's path is returned. The wait form shows progress per
' image, and its cancel flag is checked after each one. A cancel or any exception returns an empty
' string.
Imports System.Drawing.Imaging
Imports System.IO

Partial Public Class ConverterControl : Inherits System.EventArgs : Implements IDisposable

    ''' <summary>
    ''' Creates Slideshow And Returns Output File
    ''' </summary>
    ''' <param name="InputSlideshowData">Video Converter Pro Slideshow File Path</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreateSlideshowVideo(InputSlideshowData As String) As String

        ' Holds a label for the current step, so the Catch block can log where the failure
        ' happened.
        Dim _CurrentString As String = ""

        Try

            ' Runs first because every PNG, the frame list and the MP4 are written under
            ' TempFolder.
            _CurrentString = "Create_TempFolder()" : Create_TempFolder()

            _CurrentString = "InputImageFiles" : Dim InputSlideshowData_FilePath As String = InputSlideshowData
            ' Val gives 0 for text that doesn't start with a number, so a missing count makes the
            ' image loop run zero times.
            Dim ImageCount As Integer = Val(GetMediaInfo(InputSlideshowData_FilePath, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_COUNT, ""))
            ' This is a field, not a local, and it is read as seconds per image: the -t value
            ' below multiplies it by the image count.
            _Slideshow_Image_Time = Val(GetMediaInfo(InputSlideshowData_FilePath, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_TIME, ""))
            Dim SlideshowWidth As Integer = Val(GetMediaInfo(InputSlideshowData_FilePath, MediaTools.MediaInfoType.SLIDESHOW_WIDTH, ""))
            Dim SlideshowHeight As Integer = Val(GetMediaInfo(InputSlideshowData_FilePath, MediaTools.MediaInfoType.SLIDESHOW_HEIGHT, ""))
            ' A Double keeps fractional rates such as 29.97.
            Dim SlideshowFPS As Double = Val(GetMediaInfo(InputSlideshowData_FilePath, MediaTools.MediaInfoType.SLIDESHOW_FPS, ""))
            Dim SlideshowBackgroundColor As Color
            Dim SlideshowBackgroundImagePath As String
            Dim SlideshowBackgroundImage As Image
            Dim SlideshowBackgroundImageStyle As MediaTools.ImageSizeStyle
            Dim OutVideoFile_ImageList As String

            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ''''''''''''''''' GET IMAGE SETTINGS ''''''''''''''''

            '' Slideshow Background
            _CurrentString = "Get Background Color" : Dim Slideshow_ImageColor() As String = Split(GetMediaInfo(InputSlideshowData_FilePath, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_BACKGROUND_COLOR, ""), ",")
            ' The text is read as alpha, red, green, blue in that order, so "255,0,0,0" gives
            ' opaque black. Fewer than four parts throws, and the error is logged under "Get
            ' Background Color".
            SlideshowBackgroundColor = Color.FromArgb(Val(Slideshow_ImageColor(0)), Val(Slideshow_ImageColor(1)), Val(Slideshow_ImageColor(2)), Val(Slideshow_ImageColor(3)))

            _CurrentString = "Get Background"
            SlideshowBackgroundImage = Nothing
            SlideshowBackgroundImagePath = GetMediaInfo(InputSlideshowData_FilePath, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_BACKGROUND, "")

            _CurrentString = "Get Background Image Path"
            ' An empty value or "0" means no background image, so SlideshowBackgroundImage stays
            ' Nothing.
            If SlideshowBackgroundImagePath <> "" And SlideshowBackgroundImagePath <> "0" Then
                If My.Computer.FileSystem.FileExists(SlideshowBackgroundImagePath) = True Then
                    SlideshowBackgroundImage = GetImage_Path(SlideshowBackgroundImagePath)
                Else
                    ' A value that isn't an existing file is passed with
                    ' Slideshow_BackgroundImages to the other GetImage_Path overload.
                    SlideshowBackgroundImage = GetImage_Path(Slideshow_BackgroundImages, SlideshowBackgroundImagePath)
                End If
            End If

            _CurrentString = "GetSlideshow_ImageStyle"

            ' Set Standard Setting
            SlideshowBackgroundImageStyle = MediaTools.ImageSizeStyle.AutoResize
            ' Most styles are matched against resource strings, while "AutoCropping" is a literal.
            ' Any value that matches nothing keeps AutoResize.
            Dim Slideshow_CurrentImageStyle = GetMediaInfo(InputSlideshowData_FilePath, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_STYLE, "")

            If Slideshow_CurrentImageStyle = My.Resources.GlobalString.MainPanel_VideoConversion_FormatOptions_Size_Resize_Label Then
                SlideshowBackgroundImageStyle = MediaTools.ImageSizeStyle.AutoResize
            ElseIf Slideshow_CurrentImageStyle = "AutoCropping" Then
                SlideshowBackgroundImageStyle = MediaTools.ImageSizeStyle.AutoCropping
            ElseIf Slideshow_CurrentImageStyle = My.Resources.GlobalString.MainPanel_VideoConversion_FormatOptions_Size_StretchImage_CheckBox Then
                SlideshowBackgroundImageStyle = MediaTools.ImageSizeStyle.Stretch
            ElseIf Slideshow_CurrentImageStyle = My.Resources.GlobalString.MainPanel_VideoConversion_FormatOptions_Size_KeepSameImageAspectRatio_CheckBox Then
                ''''''''''''''''''''''''''''''''''''''''''''''''''
                ''''''''''''' MAKE SURE IMAGE SIZE/ASPECT '''''''''''''''
                SlideshowBackgroundImageStyle = MediaTools.ImageSizeStyle.Center
            End If

            _CurrentString = "WaitForm_Extended"

            ' The cancel flag is cleared before the form opens, so a cancel from an earlier run
            ' can't stop this one. ImageCount is passed as the progress maximum.
            WaitForm_PushedCancel = False : WaitForm_Show(My.Forms.FrmMain, ImageCount, True)

            '' Create Temp File
            OutVideoFile_ImageList = Path.Combine(TempFolder, "Slideshow_Images_" + MakeRandomeName(8) + ".txt")

            _CurrentString = "Foreach Image In Slideshow"

            For ImageID As Integer = 1 To ImageCount
                ''''''''''''''''''''''''''''''''''''''''''''''''''
                ''''''''''''' Create Background Image ''''''''''''''''
                ' The loaded image and its resized copy are released once the canvas is drawn.
                Dim LoadedImage As Image = GetImage_Path(GetMediaInfo(InputSlideshowData_FilePath, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_FILE, ImageID))
                ' The image is scaled to the slideshow size using the chosen style.
                Dim ResizedImage As Image = MediaTools.ResizeImage(LoadedImage, New Size(SlideshowWidth, SlideshowHeight), SlideshowBackgroundImageStyle)
                ' The result is placed on a full-size canvas filled with the background colour or
                ' image.
                Dim ActualImage As Image = MediaTools.ExpandImageCanvas(ResizedImage, New Size(SlideshowWidth, SlideshowHeight), SlideshowBackgroundColor, SlideshowBackgroundImage)
                LoadedImage.Dispose()
                ' ExpandImageCanvas may hand back the same object it was given. Disposing it in
                ' that case would break the Save below.
                If ActualImage IsNot ResizedImage Then ResizedImage.Dispose()

                _CurrentString = "Save Image"
                ' The zero-padded index keeps names unique and ordered, e.g. image 3 becomes
                ' slideimage_00003.png.
                Dim SlideImagePath As String = Path.Combine(TempFolder, "slideimage_" + Format(ImageID, "00000") + ".png")
                ActualImage.Save(SlideImagePath, System.Drawing.Imaging.ImageFormat.Png)
                ActualImage.Dispose()

                ''''''''''''''''''''''''''''''''''''''''''''''''''

                _CurrentString = "TextFileOutput.WriteLine"
                ' The list is opened in append mode for each image, so entries pile up in image
                ' order across the loop.
                ' The list is ffmpeg's concat list, so it has no byte-order mark.
                Dim TextFileOutput As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(OutVideoFile_ImageList, True, New System.Text.UTF8Encoding(False))

                ' Each image is listed once per frame, so time times FPS entries are written, e.g.
                ' 5 × 25 = 125. The bound is a Double, so 5 × 29.97 = 149.85 gives 149 entries, and
                ' a zero product gives none. Each entry lasts one frame.
                For FrameID As Double = 1 To _Slideshow_Image_Time * SlideshowFPS
                    ' Each entry is a file line plus a duration line. CInt rounds 1000/FPS, so 25
                    ' fps gives 40ms and 29.97 gives 33ms.
                    TextFileOutput.WriteLine("file '" + SlideImagePath + "'" + Environment.NewLine + "duration " + CInt(1000 / SlideshowFPS).ToString + "ms")
                    _CurrentString = "Get Duration : " + ImageID.ToString + " //" + (_Slideshow_Image_Time * SlideshowFPS).ToString
                Next FrameID

                ' Closing the writer after each image flushes the entries before the next append
                ' and before FFmpeg reads the list.
                TextFileOutput.Close()

                ''''''''''''''''''''''''''''''''''''''''''''''''''
                ''''''''''''''''' UPDATE PROGRESS ''''''''''''''''
                WaitForm_Update(My.Resources.GlobalString.PlayerControl_CreateSlideshowVideo_Processing, "", ImageID)

                ' Lets the wait form repaint and handle a click on its cancel button, which sets
                ' WaitForm_PushedCancel while this loop runs.
                My.Application.DoEvents()

                _CurrentString = "ImageProgress"

                ''''''''''''''''''''''''''''''''''''''''''''''''''
                ''''''''''''''''' CHECK IF USER CANCELLED '''''''''''''''' 
                If WaitForm_PushedCancel = True Then
                    ' Returns an empty string on cancel. PNGs and the list already written stay in
                    ' the temp folder.
                    WaitForm_Hide() : Return ""
                End If

                _CurrentString = "GetActualImage"
            Next ImageID

            ' The wait form is closed before the encode starts.
            MediaTools.WaitForm_Hide()

            ''''''''''''''''''''''''''''''''''''''''''''''''''
            ''''''''''''''''' ENCODE THE FRAMES '''''''''''''''''
            ' FFmpeg joins the frame list into the video, with the music when one is set, cut to
            ' the pictures' length.
            _CurrentString = "Encode Slideshow"
            ' The file name is fixed, and -y below overwrites any earlier output of the same name.
            Dim SlideshowVideoPath As String = Path.Combine(TempFolder, "Output_Video.mp4")
            Dim SlideshowAudioFile As String = GetMediaInfo(InputSlideshowData_FilePath, MediaTools.MediaInfoType.SLIDESHOW_AUDIO_FILE, "")
            Dim SlideshowAudio As String = ""
            ' Audio is added only when the file exists; otherwise the video has no sound track.
            If My.Computer.FileSystem.FileExists(SlideshowAudioFile) Then SlideshowAudio = " -i """ & SlideshowAudioFile & """ -c:a aac"
            ' -safe 0 lets the concat demuxer accept the absolute PNG paths. -t caps the length at
            ' ImageCount × image time, e.g. 10 × 5 = 50 seconds, which also cuts longer music. Str
            ' always writes a dot as the decimal separator, and Trim drops the leading space Str
            ' adds to positive numbers.
            Run_PS2(FFmpeg, " -y -f concat -safe 0 -i """ & OutVideoFile_ImageList & """" & SlideshowAudio & " -t " & (ImageCount * _Slideshow_Image_Time).ToString & " -c:v libx264 -pix_fmt yuv420p -r " & Trim(Str(SlideshowFPS)) & " """ & SlideshowVideoPath & """", ProcessReadLineMethod.ReadLine, False, True)

            ' Only reached when the encode call returns without an exception.
            CreateSlideshowVideo = SlideshowVideoPath

        Catch ex As Exception
            '' WriteLog
            LogsForm_Add(ex.Message + vbCrLf + "At" + _CurrentString + vbCrLf, LogsSection.ErrorMsg)
            ' Closes the wait form in case the exception came from inside the image loop while it
            ' was still open.
            MediaTools.WaitForm_Hide()

            '' Exit Code
            CreateSlideshowVideo = ""
        End Try

    End Function

End Class
