Option Strict Off
Option Explicit On

Imports System.Collections.Concurrent
Imports DiscUtils
Imports DiscUtils.Iso9660
Imports VideoConverterPro.MainModule

Partial Module MediaTools


    ''' <summary>
    ''' Rewrites every line whose start matches the key for InfType and leaves the other lines as
    ''' they are. A matched line is rebuilt as "Key : NewValue", which drops any spacing or text it
    ''' had before.
    ''' </summary>
    Public Function SetMediaInfo(ByVal DataStr As String, ByVal InfType As MediaInfoType, ByVal NewValue As String) As String
        Try
            ' Only CRLF separates lines here. If the text uses bare LF, it stays one line, and
            ' only its start is tested.
            Dim Lines() As String = Split(DataStr, vbNewLine) 'MediaInfo original

            ' The index is kept by hand because a For Each variable cannot be written back into
            ' the array.
            Dim i As Integer = 0

            For Each ss As String In Lines


                Select Case InfType
                    Case MediaInfoType.VIDEO_FPS

                        ' StartsWith is case-sensitive, so "Frame rate" here and "Frame Rate" for
                        ' SLIDESHOW_FPS match different lines.
                        If ss.StartsWith("Frame rate") Then Lines(i) = ("Frame rate : " & NewValue)

                    Case MediaInfoType.SLIDESHOW_IMAGE_COUNT

                    Case MediaInfoType.SLIDESHOW_IMAGE_FILE



                    Case MediaInfoType.SLIDESHOW_IMAGE_TIME
                        If ss.StartsWith("Image Duration") Then Lines(i) = ("Image Duration : " & NewValue)

                    Case MediaInfoType.SLIDESHOW_IMAGE_STYLE
                        If ss.StartsWith("Image Style") Then Lines(i) = ("Image Style : " & NewValue)

                    Case MediaInfoType.SLIDESHOW_IMAGE_BACKGROUND
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.SLIDESHOW_IMAGE_BACKGROUND_COLOR
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.SLIDESHOW_AUDIO_FILE
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)



                    Case MediaInfoType.EDIT_TRIM_START
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_TRIM_DURATION
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_CROP_HEIGHT
                        If ss.StartsWith("Height") Then Lines(i) = ("Height : " & NewValue)

                    Case MediaInfoType.EDIT_CROP_WIDTH
                        If ss.StartsWith("Width") Then Lines(i) = ("Width : " & NewValue)

                    Case MediaInfoType.EDIT_CROP_LEFT
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_CROP_TOP
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_ROTATION
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_DEINTERLACE
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_ASPECT_RATIO
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_ADJUST_BRIGHTNESS
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_ADJUST_CONTRAST
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_ADJUST_SATURATION
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_ADJUST_HUE
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_ADJUST_GAMMA
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_VIDEO_FILTER
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_AUDIO_EQ_PRESET
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_AUDIO_EQ_VALUE
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_AUDIO_CHANNELS
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_AUDIO_VOLUME
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_AUDIO_ADD
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_SUBTITLE_ADD
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_SUBTITLE_FONT_FILE
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_SUBTITLE_FONT_NAME
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_SUBTITLE_FONT_SIZE
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)

                    Case MediaInfoType.EDIT_SUBTITLE_FONT_POS
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)



                    Case MediaInfoType.START_TIME
                        If ss.StartsWith("Start Time") Then Lines(i) = ("Start Time : " & NewValue)




                    Case MediaInfoType.SLIDESHOW_WIDTH
                        ' The width is written to the "Resolution" line as a whole, so NewValue
                        ' must carry the full resolution text.
                        If ss.StartsWith("Resolution") Then Lines(i) = ("Resolution : " & NewValue)

                    Case MediaInfoType.SLIDESHOW_HEIGHT
                        If ss.StartsWith("") Then Lines(i) = ("" & NewValue)



                    Case MediaInfoType.SLIDESHOW_FPS
                        If ss.StartsWith("Frame Rate") Then Lines(i) = ("Frame Rate : " & NewValue)


                End Select

                i = i + 1

            Next


            ' Rejoining with CRLF turns any LF-only input into CRLF output.
            Return Microsoft.VisualBasic.Join(Lines, vbNewLine)

        Catch ex As Exception
            ' On any failure, the caller gets back the unchanged input.
            Return DataStr
        End Try
    End Function

    ''' <summary>
    ''' "hh" holds only the hours within a day, so whole days are dropped. For example, 90061.5
    ''' seconds gives "01:01:01.50".
    ''' </summary>
    Public Function Convert_TimeSecToHHMMSS(ByVal TimeInSeconds As Double, Optional ByVal ShowMilisecound As Boolean = False) As String
        Dim TS3 As String


        If ShowMilisecound = False Then
            TS3 = "hh\:mm\:ss\.ff"
        Else
            TS3 = "hh\:mm\:ss"
        End If

        Try

            If TimeInSeconds >= 0 Then
                ' "ff" cuts to hundredths without rounding. For example, 3.456 seconds gives
                ' "00:00:03.45".
                If ShowMilisecound = False Then
                    Dim t2 As TimeSpan = TimeSpan.FromSeconds(TimeInSeconds)

                    TS3 = t2.ToString("hh\:mm\:ss\.ff")
                Else
                    Dim t3 As TimeSpan = TimeSpan.FromSeconds(TimeInSeconds)

                    TS3 = t3.ToString("hh\:mm\:ss")
                End If
            End If
        Catch ex As Exception
            ' Very large values or NaN make FromSeconds throw. The error is logged and not raised.
            LogsForm_Add(ex.Message + "Error sec= " + TimeInSeconds.ToString + "", LogsSection.ErrorMsg)
        End Try

        Return TS3
    End Function
End Module
