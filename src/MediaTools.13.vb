Imports System.IO
Imports System.Reflection
Imports System.Drawing.Imaging
Imports BurnLib
Imports DiscUtils
Imports Microsoft.VisualBasic.CompilerServices
Imports System.Management

Partial Module MediaTools

#Region "These Codes require .net Framework 4.5"

    ''' <summary>
    ''' Fields are "key=value" lines, the keys GetPresetInfo reads. With PRESET_TITLE and "B",
    ''' "ID=3" + CRLF + "Title:=A" becomes "ID=3" + CRLF + "Title:=B". If no field has the key, the
    ''' same fields are joined back unchanged.
    ''' </summary>
    Public Function SetPresetInfo(PresetData As String, InfType As PresetValue, NewValue As String) As String

        Try
            Dim PresetArr() As String = Split(PresetData, vbNewLine)
            Dim i As Integer = 0
            ' This names the same array as PresetArr, so writes through PresetArr are seen here.
            Dim PresetArrAR As String() = PresetArr

            While (True)
                If (i >= PresetArrAR.Length) Then
                    Exit While
                Else
                    Dim CurVal As String = PresetArrAR(i)
                    Select Case InfType
                        Case PresetValue.PRESET_ID
                            ' Each field that starts with the key is replaced.
                            If CurVal.StartsWith("ID=") Then PresetArr(i) = "ID=" & NewValue
                        Case PresetValue.PRESET_DEVICE_TYPE
                            If CurVal.StartsWith("Device Type=") Then PresetArr(i) = "Device Type=" & NewValue
                        Case PresetValue.PRESET_FORMAT_TYPE
                            If CurVal.StartsWith("Format Type=") Then PresetArr(i) = "Format Type=" & NewValue
                        Case PresetValue.PRESET_FORMAT
                            If CurVal.StartsWith("Format=") Then PresetArr(i) = "Format=" & NewValue
                        Case PresetValue.PRESET_MAKER
                            If CurVal.StartsWith("Maker:=") Then PresetArr(i) = "Maker:=" & NewValue
                        Case PresetValue.PRESET_TITLE
                            If CurVal.StartsWith("Title:=") Then PresetArr(i) = "Title:=" & NewValue
                        Case PresetValue.PRESET_IMAGE
                            If CurVal.StartsWith("Image:=") Then PresetArr(i) = "Image:=" & NewValue
                        Case PresetValue.PRESET_REMOVABLE
                            If CurVal.StartsWith("Removable:=") Then PresetArr(i) = "Removable:=" & NewValue
                        Case PresetValue.PRESET_EDITABLE
                            If CurVal.StartsWith("Editable:=") Then PresetArr(i) = "Editable:=" & NewValue
                        Case PresetValue.PRESET_FAVORITE
                            If CurVal.StartsWith("Favorite:=") Then PresetArr(i) = "Favorite:=" & NewValue
                        Case PresetValue.PRESET_VIDEO_WIDTH
                            If CurVal.StartsWith("Video Width=") Then PresetArr(i) = "Video Width=" & NewValue
                        Case PresetValue.PRESET_VIDEO_HEIGHT
                            If CurVal.StartsWith("Video Height=") Then PresetArr(i) = "Video Height=" & NewValue
                        Case PresetValue.PRESET_VIDEO_FPS
                            If CurVal.StartsWith("Video FPS=") Then PresetArr(i) = "Video FPS=" & NewValue
                        Case PresetValue.PRESET_VIDEO_CODEC
                            If CurVal.StartsWith("Video Codec=") Then PresetArr(i) = "Video Codec=" & NewValue
                        Case PresetValue.PRESET_VIDEO_BITRATE
                            If CurVal.StartsWith("Video Bitrate=") Then PresetArr(i) = "Video Bitrate=" & NewValue
                        Case PresetValue.PRESET_VIDEO_ASPECT
                            If CurVal.StartsWith("Video Aspect=") Then PresetArr(i) = "Video Aspect=" & NewValue
                        Case PresetValue.PRESET_AUDIO_CODEC
                            If CurVal.StartsWith("Audio Codec=") Then PresetArr(i) = "Audio Codec=" & NewValue
                        Case PresetValue.PRESET_AUDIO_CHANNELS
                            If CurVal.StartsWith("Audio Channels=") Then PresetArr(i) = "Audio Channels=" & NewValue
                        Case PresetValue.PRESET_AUDIO_SAMPLE_RATE
                            If CurVal.StartsWith("Audio Sample Rate=") Then PresetArr(i) = "Audio Sample Rate=" & NewValue
                        Case PresetValue.PRESET_AUDIO_BITRATE
                            If CurVal.StartsWith("Audio Bitrate=") Then PresetArr(i) = "Audio Bitrate=" & NewValue
                        Case PresetValue.PRESET_AUDIO_BITSIZE
                            If CurVal.StartsWith("Audio Bitsize=") Then PresetArr(i) = "Audio Bitsize=" & NewValue
                        Case PresetValue.PRESET_DVD_TITLE
                            If CurVal.StartsWith("DVD Title=") Then PresetArr(i) = "DVD Title=" & NewValue
                        Case PresetValue.PRESET_DVD_OUTPUT_TYPE
                            If CurVal.StartsWith("DVD Output Type=") Then PresetArr(i) = "DVD Output Type=" & NewValue
                        Case PresetValue.PRESET_DVD_QUALITY
                            If CurVal.StartsWith("DVD Quality=") Then PresetArr(i) = "DVD Quality=" & NewValue
                        Case PresetValue.PRESET_DVD_DISC_SIZE
                            If CurVal.StartsWith("DVD Disc Size=") Then PresetArr(i) = "DVD Disc Size=" & NewValue
                        Case PresetValue.PRESET_DVD_DRIVE_NAME
                            If CurVal.StartsWith("DVD Drive Name=") Then PresetArr(i) = "DVD Drive Name=" & NewValue
                        Case PresetValue.PRESET_BLURAY_TITLE
                            If CurVal.StartsWith("BluRay Title=") Then PresetArr(i) = "BluRay Title=" & NewValue
                        Case PresetValue.PRESET_BLURAY_OUTPUT_TYPE
                            If CurVal.StartsWith("BluRay Output Type=") Then PresetArr(i) = "BluRay Output Type=" & NewValue
                        Case PresetValue.PRESET_BLURAY_DISC_SIZE
                            If CurVal.StartsWith("BluRay Disc Size=") Then PresetArr(i) = "BluRay Disc Size=" & NewValue
                        Case PresetValue.PRESET_BLURAY_DRIVE_NAME
                            If CurVal.StartsWith("BluRay Drive Name=") Then PresetArr(i) = "BluRay Drive Name=" & NewValue
                    End Select
                End If
                i += 1
            End While

            Return String.Join(vbNewLine, PresetArr)
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & vbNewLine & "Preset Data : " & PresetData & vbNewLine & "InfType : " & CInt(InfType) & vbNewLine & "NewValue : " & NewValue & vbNewLine, LogsSection.ErrorMsg)
            ' On any failure the input is returned as given, so callers always get usable preset
            ' text.
            Return PresetData
        End Try
    End Function

    ''' <summary>
    ''' Get Tag Value from Tags File .
    ''' </summary>
    Public Function GetDVDMenuDesignTag(MenuSrc As String, TagName As String, Optional DefaultValue As String = "-1") As String
        Dim ReturnedVal As String = DefaultValue
        Try
            Dim MenuLines() As String = Split(MenuSrc, vbNewLine)
            Dim I As Integer = 0

            While (True)
                If (I >= MenuLines.Length) Then
                    Exit While
                Else
                    Dim CurrentLine As String = MenuLines(I)
                    ' Every matching line is read and the last one wins, and the tag matches
                    ' anywhere in a line, not only at its start.
                    If (CurrentLine.Contains(TagName.Trim & ":")) Then
                        ' Replace removes every copy of "Tag:" in the line and keeps any text
                        ' before it, so "x Title:Main" gives "x Main". The value itself is not
                        ' trimmed.
                        ReturnedVal = CurrentLine.Replace(TagName.Trim & ":", "")
                    End If
                End If
                I += 1
            End While
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & vbNewLine & "MenuName : " & MenuSrc & vbNewLine & "TagName : " & TagName & vbNewLine, LogsSection.ErrorMsg)
            ReturnedVal = DefaultValue
        End Try
        ' A blank or all-space value falls back to DefaultValue, so an empty tag cannot be told
        ' apart from a missing one.
        If Trim(ReturnedVal) = "" Then ReturnedVal = DefaultValue
        Return ReturnedVal
    End Function

    ''' <summary>
    ''' Set Tag Value to Tags File .
    ''' </summary>
    Public Function SetDVDMenuDesignTag(MenuSrc As String, TagName As String, NewValue As String) As String
        Try
            ' Lines must be separated by CR LF. Text using bare LF splits into one line, so a
            ' match would replace the entire text.
            Dim MenuLines() As String = Split(MenuSrc, vbNewLine)
            Dim I As Integer = 0
            Dim MenuLinesAR As String() = MenuLines

            While (True)
                If (I >= MenuLinesAR.Length) Then
                    Exit While
                Else
                    ' Every line containing "Tag:" is rewritten, not only the first. If no line
                    ' matches, no line is added and the text comes back unchanged.
                    If MenuLinesAR(I).Contains(TagName.Trim & ":") Then
                        ' The whole line becomes "Tag:NewValue", which drops any other text on
                        ' that line.
                        MenuLines(I) = TagName.Trim & ":" & NewValue
                    End If
                End If
                I += 1
            End While

            Return String.Join(vbNewLine, MenuLines)

        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & vbNewLine & "MenuName : " & MenuSrc & vbNewLine & "TagName : " & TagName & vbNewLine & "NewValue : " & NewValue & vbNewLine, LogsSection.ErrorMsg)
            Return MenuSrc
        End Try
    End Function

    ''' <summary>
    ''' Copies whatever is shown on screen at the control's position, including windows lying over
    ''' it. The caller owns the returned bitmap and should dispose it.
    ''' </summary>
    Public Function TakeScreenShot(Control As Control) As Bitmap

        Try
            ' A zero width or height makes this throw, which leads to Nothing being returned.
            Dim CompleteScreenShot As Bitmap = New Bitmap(Control.Width, Control.Height)
            Dim ScreenShotGraph As Graphics = Graphics.FromImage(CompleteScreenShot)

            ' The Using block disposes only the Graphics. The bitmap must stay alive to be
            ' returned.
            Using ScreenShotGraph
                ScreenShotGraph.CopyFromScreen(Control.PointToScreen(New Point(0, 0)), New Point(0, 0), New Size(Control.Width, Control.Height))
            End Using

            Return CompleteScreenShot
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & vbNewLine & "You Should Choose File To Convert." & Control.Name & vbNewLine, LogsSection.ErrorMsg)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns 0 on any failure, such as a missing or unreadable file. A still image counts 1
    ''' frame.
    ''' </summary>
    Public Function GIF_FrameCount(FileName As String) As Integer
        Dim GIFCount As Integer

        Try
            Dim loGIF As Image = Image.FromFile(FileName) ' load an animated gif in to an img object

            ' Frames are counted along the first dimension the image reports.
            Dim foGFD As FrameDimension = New FrameDimension(loGIF.FrameDimensionsList(0)) ' create a frame dimensions object

            GIFCount = loGIF.GetFrameCount(foGFD) ' get the frame count for your frame dimensions object

        Catch ex As Exception
            Return 0
        End Try

        Return GIFCount
    End Function

    ''' <summary>
    ''' Returns an empty size when the file cannot be loaded, so 0 x 0 means failure.
    ''' </summary>
    Public Function GIF_FrameSize(FileName As String) As Size
        Dim GIFSize As Size

        Try
            Dim loGIF As Image = Image.FromFile(FileName) ' load an animated gif in to an img object

            Dim foGFD As FrameDimension = New FrameDimension(loGIF.FrameDimensionsList(0)) ' create a frame dimensions object

            GIFSize = loGIF.Size()

        Catch ex As Exception
            Return New Size(0, 0)
        End Try

        Return GIFSize
    End Function

#End Region

End Module
