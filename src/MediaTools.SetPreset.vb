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
    ''' Sets a field in GetPresetInfo's format: one CRLF line, the field's key, "=" and its value. With
    ''' PRESET_DVD_TITLE and "B", the line "DVD Title=A" becomes "DVD Title=B"; a field that has no line yet gets one
    ''' at the end.
    ''' </summary>
    Public Function SetPresetInfo(PresetData As String, InfType As PresetValue, NewValue As String) As String

        Try
            Dim PresetArr() As String = Split(PresetData, vbNewLine)
            Dim i As Integer = 0
            ' This names the same array as PresetArr, so writes through PresetArr are seen here.
            Dim PresetArrAR As String() = PresetArr
            Dim Key As String = ""
            Dim Found As Boolean = False

            Select Case InfType
                Case PresetValue.PRESET_ID : Key = "ID"
                Case PresetValue.PRESET_DEVICE_TYPE : Key = "Device Type"
                Case PresetValue.PRESET_FORMAT_TYPE : Key = "Format Type"
                Case PresetValue.PRESET_FORMAT : Key = "Format"
                Case PresetValue.PRESET_MAKER : Key = "Maker:"
                Case PresetValue.PRESET_TITLE : Key = "Title:"
                Case PresetValue.PRESET_IMAGE : Key = "Image:"
                Case PresetValue.PRESET_REMOVABLE : Key = "Removable:"
                Case PresetValue.PRESET_EDITABLE : Key = "Editable:"
                Case PresetValue.PRESET_FAVORITE : Key = "Favorite:"
                Case PresetValue.PRESET_VIDEO_WIDTH : Key = "Video Width"
                Case PresetValue.PRESET_VIDEO_HEIGHT : Key = "Video Height"
                Case PresetValue.PRESET_VIDEO_FPS : Key = "Video FPS"
                Case PresetValue.PRESET_VIDEO_CODEC : Key = "Video Codec"
                Case PresetValue.PRESET_VIDEO_BITRATE : Key = "Video Bitrate"
                Case PresetValue.PRESET_VIDEO_ASPECT : Key = "Video Aspect"
                Case PresetValue.PRESET_AUDIO_CODEC : Key = "Audio Codec"
                Case PresetValue.PRESET_AUDIO_CHANNELS : Key = "Audio Channels"
                Case PresetValue.PRESET_AUDIO_SAMPLE_RATE : Key = "Audio Sample Rate"
                Case PresetValue.PRESET_AUDIO_BITRATE : Key = "Audio Bitrate"
                Case PresetValue.PRESET_AUDIO_BITSIZE : Key = "Audio Bitsize"
                Case PresetValue.PRESET_DVD_TITLE : Key = "DVD Title"
                Case PresetValue.PRESET_DVD_OUTPUT_TYPE : Key = "DVD Output Type"
                Case PresetValue.PRESET_DVD_QUALITY : Key = "DVD Quality"
                Case PresetValue.PRESET_DVD_DISC_SIZE : Key = "DVD Disc Size"
                Case PresetValue.PRESET_DVD_DRIVE_NAME : Key = "DVD Drive Name"
                Case PresetValue.PRESET_BLURAY_TITLE : Key = "BluRay Title"
                Case PresetValue.PRESET_BLURAY_OUTPUT_TYPE : Key = "BluRay Output Type"
                Case PresetValue.PRESET_BLURAY_DISC_SIZE : Key = "BluRay Disc Size"
                Case PresetValue.PRESET_BLURAY_DRIVE_NAME : Key = "BluRay Drive Name"
            End Select

            While (True)
                If (i >= PresetArrAR.Length) Then
                    Exit While
                Else
                    Dim CurVal As String = PresetArrAR(i)
                    ' Every line starting with the key is replaced; "Format" leaves the "Format Type" lines alone.
                    If CurVal.StartsWith(Key) And Not (Key = "Format" And CurVal.StartsWith("Format Type")) Then
                        PresetArr(i) = Key & "=" & NewValue
                        Found = True
                    End If
                End If
                i += 1
            End While

            If Not Found Then
                Return If(PresetData = "", "", PresetData & vbNewLine) & Key & "=" & NewValue
            End If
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
                    ' Every matching line is read and the last one wins. The tag must start the
                    ' line, so "Button_Text" does not match "Has_Button_Text:".
                    If (CurrentLine.StartsWith(TagName.Trim & ":")) Then
                        ' Replace removes every copy of "Tag:" in the line. The value itself is
                        ' not trimmed.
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
                    ' Every line starting with "Tag:" is rewritten, not only the first. If no line
                    ' matches, no line is added and the text comes back unchanged.
                    If MenuLinesAR(I).StartsWith(TagName.Trim & ":") Then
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
            Using loGIF As Image = Image.FromFile(FileName) ' load an animated gif in to an img object

                ' Frames are counted along the first dimension the image reports.
                Dim foGFD As FrameDimension = New FrameDimension(loGIF.FrameDimensionsList(0)) ' create a frame dimensions object

                GIFCount = loGIF.GetFrameCount(foGFD) ' get the frame count for your frame dimensions object
            End Using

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
            Using loGIF As Image = Image.FromFile(FileName) ' load an animated gif in to an img object

                Dim foGFD As FrameDimension = New FrameDimension(loGIF.FrameDimensionsList(0)) ' create a frame dimensions object

                GIFSize = loGIF.Size()
            End Using

        Catch ex As Exception
            Return New Size(0, 0)
        End Try

        Return GIFSize
    End Function

#End Region

End Module
