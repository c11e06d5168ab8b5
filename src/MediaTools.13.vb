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
    ''' Fields are separated by "*". With PRESET_TITLE and "B", "PRESET_ID:3*PRESET_TITLE:A" becomes
    ''' "PRESET_ID:3*PRESET_TITLE:B". If no field has the key, the same fields are joined back
    ''' unchanged.
    ''' </summary>
    Public Function SetPresetInfo(PresetData As String, InfType As PresetValue, NewValue As String) As String

        Try
            Dim PresetArr() As String = Split(PresetData, "*")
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
                            ' Contains matches the key anywhere in a field, so a field whose value
                            ' holds another key's text would also be overwritten. Each matching
                            ' field is replaced.
                            If CurVal.Contains("PRESET_ID:") Then PresetArr(i) = "PRESET_ID:" & NewValue
                        Case PresetValue.PRESET_DEVICE_TYPE
                            If CurVal.Contains("PRESET_DEVICE_TYPE:") Then PresetArr(i) = "PRESET_DEVICE_TYPE:" & NewValue
                        Case PresetValue.PRESET_FORMAT_TYPE
                            If CurVal.Contains("PRESET_FORMAT_TYPE:") Then PresetArr(i) = "PRESET_FORMAT_TYPE:" & NewValue
                        Case PresetValue.PRESET_FORMAT
                            If CurVal.Contains("PRESET_FORMAT:") Then PresetArr(i) = "PRESET_FORMAT:" & NewValue
                        Case PresetValue.PRESET_MAKER
                            If CurVal.Contains("PRESET_MAKER:") Then PresetArr(i) = "PRESET_MAKER:" & NewValue
                        Case PresetValue.PRESET_TITLE
                            If CurVal.Contains("PRESET_TITLE:") Then PresetArr(i) = "PRESET_TITLE:" & NewValue
                        Case PresetValue.PRESET_IMAGE
                            If CurVal.Contains("PRESET_IMAGE:") Then PresetArr(i) = "PRESET_IMAGE:" & NewValue
                        Case PresetValue.PRESET_REMOVABLE
                            If CurVal.Contains("PRESET_REMOVABLE:") Then PresetArr(i) = "PRESET_REMOVABLE:" & NewValue
                        Case PresetValue.PRESET_EDITABLE
                            If CurVal.Contains("PRESET_EDITABLE:") Then PresetArr(i) = "PRESET_EDITABLE:" & NewValue
                        Case PresetValue.PRESET_FAVORITE
                            If CurVal.Contains("PRESET_FAVORITE:") Then PresetArr(i) = "PRESET_FAVORITE:" & NewValue
                        Case PresetValue.PRESET_VIDEO_WIDTH
                            If CurVal.Contains("PRESET_VIDEO_WIDTH:") Then PresetArr(i) = "PRESET_VIDEO_WIDTH:" & NewValue
                        Case PresetValue.PRESET_VIDEO_HEIGHT
                            If CurVal.Contains("PRESET_VIDEO_HEIGHT:") Then PresetArr(i) = "PRESET_VIDEO_HEIGHT:" & NewValue
                        Case PresetValue.PRESET_VIDEO_FPS
                            If CurVal.Contains("PRESET_VIDEO_FPS:") Then PresetArr(i) = "PRESET_VIDEO_FPS:" & NewValue
                        Case PresetValue.PRESET_VIDEO_CODEC
                            If CurVal.Contains("PRESET_VIDEO_CODEC:") Then PresetArr(i) = "PRESET_VIDEO_CODEC:" & NewValue
                        Case PresetValue.PRESET_VIDEO_BITRATE
                            If CurVal.Contains("PRESET_VIDEO_BITRATE:") Then PresetArr(i) = "PRESET_VIDEO_BITRATE:" & NewValue
                        Case PresetValue.PRESET_VIDEO_ASPECT
                            If CurVal.Contains("PRESET_VIDEO_ASPECT:") Then PresetArr(i) = "PRESET_VIDEO_ASPECT:" & NewValue
                        Case PresetValue.PRESET_AUDIO_CODEC
                            If CurVal.Contains("PRESET_AUDIO_CODEC:") Then PresetArr(i) = "PRESET_AUDIO_CODEC:" & NewValue
                        Case PresetValue.PRESET_AUDIO_CHANNELS
                            If CurVal.Contains("PRESET_AUDIO_CHANNELS:") Then PresetArr(i) = "PRESET_AUDIO_CHANNELS:" & NewValue
                        Case PresetValue.PRESET_AUDIO_SAMPLE_RATE
                            If CurVal.Contains("PRESET_AUDIO_SAMPLE_RATE:") Then PresetArr(i) = "PRESET_AUDIO_SAMPLE_RATE:" & NewValue
                        Case PresetValue.PRESET_AUDIO_BITRATE
                            If CurVal.Contains("PRESET_AUDIO_BITRATE:") Then PresetArr(i) = "PRESET_AUDIO_BITRATE:" & NewValue
                        Case PresetValue.PRESET_AUDIO_BITSIZE
                            If CurVal.Contains("PRESET_AUDIO_BITSIZE:") Then PresetArr(i) = "PRESET_AUDIO_BITSIZE:" & NewValue
                        Case PresetValue.PRESET_DVD_TITLE
                            If CurVal.Contains("PRESET_DVD_TITLE:") Then PresetArr(i) = "PRESET_DVD_TITLE:" & NewValue
                        Case PresetValue.PRESET_DVD_OUTPUT_TYPE
                            If CurVal.Contains("PRESET_DVD_OUTPUT_TYPE:") Then PresetArr(i) = "PRESET_DVD_OUTPUT_TYPE:" & NewValue
                        Case PresetValue.PRESET_DVD_QUALITY
                            If CurVal.Contains("PRESET_DVD_QUALITY:") Then PresetArr(i) = "PRESET_DVD_QUALITY:" & NewValue
                        Case PresetValue.PRESET_DVD_DISC_SIZE
                            If CurVal.Contains("PRESET_DVD_DISC_SIZE:") Then PresetArr(i) = "PRESET_DVD_DISC_SIZE:" & NewValue
                        Case PresetValue.PRESET_DVD_DRIVE_NAME
                            If CurVal.Contains("PRESET_DVD_DRIVE_NAME:") Then PresetArr(i) = "PRESET_DVD_DRIVE_NAME:" & NewValue
                        Case PresetValue.PRESET_BLURAY_TITLE
                            If CurVal.Contains("PRESET_BLURAY_TITLE:") Then PresetArr(i) = "PRESET_BLURAY_TITLE:" & NewValue
                        Case PresetValue.PRESET_BLURAY_OUTPUT_TYPE
                            If CurVal.Contains("PRESET_BLURAY_OUTPUT_TYPE:") Then PresetArr(i) = "PRESET_BLURAY_OUTPUT_TYPE:" & NewValue
                        Case PresetValue.PRESET_BLURAY_DISC_SIZE
                            If CurVal.Contains("PRESET_BLURAY_DISC_SIZE:") Then PresetArr(i) = "PRESET_BLURAY_DISC_SIZE:" & NewValue
                        Case PresetValue.PRESET_BLURAY_DRIVE_NAME
                            If CurVal.Contains("PRESET_BLURAY_DRIVE_NAME:") Then PresetArr(i) = "PRESET_BLURAY_DRIVE_NAME:" & NewValue
                    End Select
                End If
                i += 1
            End While

            Return String.Join("*", PresetArr)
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
