' Two helpers for media settings text. SetMediaInfo picks a fixed line prefix for a MediaInfoType,
' rewrites each matching line of a CR+LF separated text as prefix plus new value, and appends that
' line when none matched. Any exception in it returns the input unchanged. Convert_TimeSecToHHMMSS
' formats a seconds count as hh:mm:ss, with or without hundredths, and logs failures through
' LogsForm_Add. Neither keeps state between calls.
Option Strict Off
Option Explicit On

Imports System.Collections.Concurrent
Imports DiscUtils
Imports DiscUtils.Iso9660
Imports VideoConverterPro.MainModule

Partial Module MediaTools


    ''' <summary>
    ''' Rewrites every line whose start matches the key GetMediaInfo reads for InfType and leaves the
    ''' other lines as they are; a text without such a line gets one added at its end. A matched line
    ''' is rebuilt as Key & NewValue, which drops any spacing or text it had before.
    ''' </summary>
    Public Function SetMediaInfo(ByVal DataStr As String, ByVal InfType As MediaInfoType, ByVal NewValue As String) As String
        Try
            ' The split is on vbNewLine (CR+LF) only. Text joined by bare LF stays one element, so
            ' only its very first line can match a key.
            Dim Lines() As String = Split(DataStr, vbNewLine) 'MediaInfo original

            ' The loop variable ss is a copy, so assigning to it would not change the array. i
            ' tracks the current index so Lines(i) can be replaced in place.
            Dim i As Integer = 0
            Dim Key As String = ""
            Dim Found As Boolean = False

            For Each ss As String In Lines


                ' The chosen key depends only on InfType, so every pass of the loop yields the
                ' same Key.
                Select Case InfType
                    Case MediaInfoType.VIDEO_FPS
                        Key = "fps: "

                    Case MediaInfoType.SLIDESHOW_IMAGE_COUNT
                        Key = "SlideshowImageCount_ "

                    Case MediaInfoType.SLIDESHOW_IMAGE_FILE



                    Case MediaInfoType.SLIDESHOW_IMAGE_TIME
                        Key = "AslideTime "

                    Case MediaInfoType.SLIDESHOW_IMAGE_STYLE
                        Key = "SlideshowType transition "

                    Case MediaInfoType.SLIDESHOW_IMAGE_BACKGROUND
                        Key = "EnableBackground "

                    Case MediaInfoType.SLIDESHOW_IMAGE_BACKGROUND_COLOR
                        Key = "BackgroundColor "

                    Case MediaInfoType.SLIDESHOW_AUDIO_FILE
                        Key = "ExtraAudioFilename "



                    Case MediaInfoType.EDIT_TRIM_START
                        Key = "trim "

                    Case MediaInfoType.EDIT_TRIM_DURATION
                        Key = "duration "

                    Case MediaInfoType.EDIT_CROP_HEIGHT
                        Key = "H "

                    Case MediaInfoType.EDIT_CROP_WIDTH
                        Key = "crop "

                    Case MediaInfoType.EDIT_CROP_LEFT
                        Key = "X "

                    Case MediaInfoType.EDIT_CROP_TOP
                        Key = "Y "

                    Case MediaInfoType.EDIT_ROTATION
                        Key = "rotate "

                    Case MediaInfoType.EDIT_DEINTERLACE
                        Key = "deinterlace "

                    Case MediaInfoType.EDIT_ASPECT_RATIO
                        Key = "aspect "

                    Case MediaInfoType.EDIT_ADJUST_BRIGHTNESS
                        Key = "brightness "

                    Case MediaInfoType.EDIT_ADJUST_CONTRAST
                        Key = "contrast "

                    Case MediaInfoType.EDIT_ADJUST_SATURATION
                        Key = "saturation "

                    Case MediaInfoType.EDIT_ADJUST_HUE
                        Key = "hue "

                    Case MediaInfoType.EDIT_ADJUST_GAMMA
                        Key = "gamma "

                    Case MediaInfoType.EDIT_VIDEO_FILTER
                        Key = "filter "

                    Case MediaInfoType.EDIT_AUDIO_EQ_PRESET
                        Key = "AfreqEQ "

                    Case MediaInfoType.EDIT_AUDIO_EQ_VALUE
                        Key = "AfreqEQ_Custom "

                    Case MediaInfoType.EDIT_AUDIO_CHANNELS
                        Key = "channels "

                    Case MediaInfoType.EDIT_AUDIO_VOLUME
                        ' This key has no trailing space, unlike most others. Any line beginning
                        ' with these characters matches, whatever follows them.
                        Key = "AvolEnh_Main"

                    Case MediaInfoType.EDIT_AUDIO_ADD
                        Key = "AuddExtra "

                    Case MediaInfoType.EDIT_SUBTITLE_ADD
                        Key = "Asubadd "

                    Case MediaInfoType.EDIT_SUBTITLE_FONT_FILE
                        Key = "ASubfont "

                    Case MediaInfoType.EDIT_SUBTITLE_FONT_NAME
                        Key = "Asubfontname "

                    Case MediaInfoType.EDIT_SUBTITLE_FONT_SIZE
                        Key = "Asubfontsize "

                    Case MediaInfoType.EDIT_SUBTITLE_FONT_POS
                        Key = "Asubfontpos "



                    ' These keys end in a colon with no space. Since the line is rebuilt as Key &
                    ' NewValue, NewValue must carry any separator it needs.
                    Case MediaInfoType.START_TIME
                        Key = "start:"

                    Case MediaInfoType.LENGTH
                        Key = "Duration:"




                    Case MediaInfoType.SLIDESHOW_WIDTH
                        Key = "SlideshowVideoWidth "

                    Case MediaInfoType.SLIDESHOW_HEIGHT
                        Key = "SlideshowVideoHeight "



                    Case MediaInfoType.SLIDESHOW_FPS
                        Key = "SlideshowFramerate "


                End Select

                ' StartsWith is case-sensitive. A type with no key (SLIDESHOW_IMAGE_FILE, whose
                ' line needs a number) changes nothing.
                If Key <> "" AndAlso ss.StartsWith(Key) Then Lines(i) = (Key & NewValue) : Found = True

                i = i + 1

            Next


            ' Example: "fps: 25" with VIDEO_FPS and "30" becomes "fps: 30". An empty DataStr
            ' splits into one empty element, so the result is vbNewLine followed by the new line,
            ' leaving a blank first line. With no key, the text is rejoined unchanged.
            If Key <> "" And Not Found Then Return Microsoft.VisualBasic.Join(Lines, vbNewLine) & vbNewLine & Key & NewValue
            Return Microsoft.VisualBasic.Join(Lines, vbNewLine)

        Catch ex As Exception
            ' Failure gives back the original text, so a caller cannot tell an error apart from a
            ' call that changed nothing.
            Return DataStr
        End Try
    End Function

    ''' <summary>
    ''' hh is the TimeSpan hours component (0–23), so whole days are dropped: 90000 s gives
    ''' "01:00:00". ff keeps hundredths by truncation: 3.456 s gives "00:00:03.45".
    ''' </summary>
    Public Function Convert_TimeSecToHHMMSS(ByVal TimeInSeconds As Double, Optional ByVal HideMilliseconds As Boolean = False) As String
        Dim TS3 As String


        ' TS3 starts out holding the format pattern itself. A negative or NaN input skips the
        ' conversion and returns that pattern text, backslashes included. An OverflowException
        ' from FromSeconds on huge values is caught below and returns the same pattern.
        If HideMilliseconds = False Then
            TS3 = "hh\:mm\:ss\.ff"
        Else
            TS3 = "hh\:mm\:ss"
        End If

        Try

            If TimeInSeconds >= 0 Then
                If HideMilliseconds = False Then
                    Dim t2 As TimeSpan = TimeSpan.FromSeconds(TimeInSeconds)

                    TS3 = t2.ToString("hh\:mm\:ss\.ff")
                Else
                    Dim t3 As TimeSpan = TimeSpan.FromSeconds(TimeInSeconds)

                    TS3 = t3.ToString("hh\:mm\:ss")
                End If
            End If
        Catch ex As Exception
            ' The log entry carries the exception message followed by the seconds value that
            ' caused it.
            LogsForm_Add(ex.Message + "Error sec= " + TimeInSeconds.ToString + "", LogsSection.ErrorMsg)
        End Try

        Return TS3
    End Function
End Module
