' Builds the MEncoder argument string for a DVD or Blu-ray title and corrects disc start times
' read from media info. Get_MEncoderParameter reads the converter's input, edit and output fields
' and joins them in a fixed order: disc and title selection, codecs and filters, audio and
' subtitle switches, seek and end position, then the output path. It also writes back to shared
' state. It assigns a new random temp file as the output and pass-1 name on each call, it can
' shorten the trim duration, and it records the output frame size.
Imports System.IO

Imports VideoConverterPro.MainModule

Partial Public Class ConverterControl
    Inherits EventArgs

#Region "INPUT-OUTPUT Information"

#End Region


    ''' <summary>
    ''' Returns the media-info string with its start time reset to 0 for disc inputs, and returns
    ''' other input types unchanged.
    ''' </summary>
    Private Function Fix_InputFileDataIssue(ByVal InputFileData As String, ByVal InputType As InputTypeName) As String

        Try
            Dim SetNewData As String = InputFileData

            'ONLY "DVD" AND "BLURAY"
            Select Case InputType
                Case InputTypeName.IsDVD, InputTypeName.IsBluray

                    ' Val turns an empty or non-numeric value into 0. For example, a start of 120
                    ' with a length of 90 resets the start to 0.
                    If (Val(MediaTools.GetMediaInfo(InputFileData, MediaTools.MediaInfoType.START_TIME, "")) > Val(MediaTools.GetMediaInfo(InputFileData, MediaTools.MediaInfoType.LENGTH, ""))) Then
                        SetNewData = MediaTools.SetMediaInfo(InputFileData, MediaTools.MediaInfoType.START_TIME, "0")
                    End If

                    ' This set starts again from InputFileData, so when it runs its result
                    ' replaces the one from the check above.
                    If (MediaTools.GetMediaInfo(InputFileData, MediaTools.MediaInfoType.START_TIME, "") = "0") Then
                        SetNewData = MediaTools.SetMediaInfo(InputFileData, MediaTools.MediaInfoType.START_TIME, "0")
                    End If

            End Select


            Return SetNewData


        Catch ex As Exception
        End Try


        ' Reached only when the Try block throws, so any failure gives back the input unchanged.
        Return InputFileData

    End Function


    Private Function Get_MEncoderParameter() As String

        Dim Command As String = ""
        Dim IOcmd As String
        Dim CropComd As String
        Dim AudioCmd As String
        Dim SubTitleCmd As String
        Dim ScaleCmd As String
        Dim DeinterlaceCmd As String
        Dim TrimCmd As String

        Try

            ' Strips one leading quote, because the disc cases below wrap the name in their own
            ' quotes.
            If (Left(_Input_FileName, 1) = """") Then
                _Input_FileName = Right(_Input_FileName, Len(_Input_FileName) - 1)
            End If


            'SET INPUT OR DVD AND TITLE NUMBER
            Select Case _Input_FormatType
                ' Only DVD and Blu-ray sources put the input and title number on the command line: the title as
                ' dvd://N or br://N, the disc folder or image as its device.
                Case InputTypeName.IsDVD
                    Command &= " dvd://" & _Input_DiscTitle.ToString & " -dvd-device " & Chr(34) & _Input_FileName & Chr(34)

                Case InputTypeName.IsBluray
                    Command &= " br://" & _Input_DiscTitle.ToString & " -bluray-device " & Chr(34) & _Input_FileName & Chr(34)

            End Select

            'TRIM SECTION
            IOcmd = ""
            TrimCmd = ""

            ' A start of -1 adds no seek, 0 gives an explicit "-ss 00:00", and a positive value is
            ' formatted by Convert_TimeSecToHHMMSS.
            If (_Edit_Trim_Start <> -1) Then
                If (_Edit_Trim_Start > 0) Then
                    IOcmd = " -ss " & MediaTools.Convert_TimeSecToHHMMSS(_Edit_Trim_Start, False)
                Else
                    IOcmd = " -ss 00:00"
                End If
            End If

            ' A duration of -1 means no trim was set. When the app is not activated, the end
            ' position becomes a third of the input length, for example 5400 gives 1800 seconds. A
            ' length of 0 or less gives 1 second, and an activated app adds no end position.
            If (_Edit_Trim_Duration = -1) Then

                If (Activate.App_IsActivated <> Activate.LicenseReportType.Activated) Then
                    If (_Input_Length > 0) Then
                        _Edit_Trim_Duration = CLng(_Input_Length) \ 3
                    Else
                        _Edit_Trim_Duration = 1
                    End If
                    TrimCmd = " -endpos " & MediaTools.Convert_TimeSecToHHMMSS(_Edit_Trim_Duration, False)
                End If

            ElseIf (_Edit_Trim_Duration > 0) Then

                If (Activate.App_IsActivated <> Activate.LicenseReportType.Activated) Then
                    ' The field itself is overwritten, so each call divides it again: 120 becomes
                    ' 40, and a second call makes it 13.
                    _Edit_Trim_Duration = CLng(_Edit_Trim_Duration) \ 3
                End If
                TrimCmd = " -endpos " & MediaTools.Convert_TimeSecToHHMMSS(_Edit_Trim_Duration, False)

            Else
                TrimCmd = ""
            End If


            '-SET AUDIO CHANNEL CONT
            AudioCmd = ""

            ' The row's audio picker: the record's no-audio entry ("none"), an added file (-10, from
            ' FileListControl.AddAudioTrack) or a track ID.
            Select Case _Edit_Audio_Selected
                Case "none"
                    AudioCmd = " -nosound"
                Case -10
                    AudioCmd = " -audiofile """ & _Edit_Audio_Add & """"
                Case ""
                    ' No track chosen: MEncoder takes the title's first.
                Case Else
                    AudioCmd = " -aid " & _Edit_Audio_Selected.ToString
            End Select


            'SET OUTPUT FILE NAME
            Select Case Output_FormatType

                Case "MP3"

                    ' For MP3 output, frameno writes no real video, so only audio is encoded. The
                    ' audio choice, seek and end position follow.
                    Command &= " -ovc frameno -oac mp3lame" & AudioCmd & IOcmd & TrimCmd

                    ' The output name is always a random 10-character name in the temp folder, after the TempFolder setting,
                    ' and pass 1 writes to the same file.
                    _Output_FileName = Path.Combine(Path.GetTempPath, My.Settings.TempFolder & LCase(MediaTools.MakeRandomeName(10)) & ".mp3")
                    _ConvertPass1_FileName = _Output_FileName

                Case Else

                    _Output_FileName = Path.Combine(Path.GetTempPath, My.Settings.TempFolder & LCase(MediaTools.MakeRandomeName(10)) & ".avi")
                    _ConvertPass1_FileName = _Output_FileName

                    '-SET SUBTITLE
                    SubTitleCmd = ""

                    ' Entry -30 renders the added subtitle file in MEncoder using the chosen font,
                    ' size and position. An empty value adds no switch.
                    Select Case _Edit_Subtitle_Selected
                        Case -10
                            ' An added file (FileListControl.AddSubtitle's entry): the FFmpeg pass shows it.
                            SubTitleCmd = " -nosub"
                        Case -30
                            SubTitleCmd = " -sub """ & _Edit_Subtitle_Add & """ -subfont-text-scale " & _Edit_Subtitle_FontSize & " -font " & _Edit_Subtitle_Font & " -subpos " & _Edit_Subtitle_Position
                        Case ""
                        Case Else
                            SubTitleCmd = " -sid " & _Edit_Subtitle_Selected.ToString
                    End Select

                    'SET ASPECT RATIO AND ZOOM
                    ScaleCmd = ""

                    ' A width of "0" keeps the source size. Either way, the resulting output size
                    ' is stored through the class's default indexed property at index -1.
                    If (_Output_VideoWidth <> "0") Then
                        ScaleCmd = " -vf-add scale=" & _Output_VideoWidth.ToString & ":" & _Output_VideoHeight.ToString
                        Me(-1, "Output_VideoWidth") = _Output_VideoWidth.ToString
                        Me(-1, "Output_VideoHeight") = _Output_VideoHeight.ToString
                    Else
                        Me(-1, "Output_VideoWidth") = _Input_VideoWidth.ToString
                        Me(-1, "Output_VideoHeight") = _Input_VideoHeight.ToString
                    End If

                    '-SET CROP
                    CropComd = ""

                    ' Cropping is added when any of the four values is non-zero, in the order
                    ' width:height:left:top.
                    If (_Edit_Crop_Height <> 0 Or _Edit_Crop_Width <> 0 Or _Edit_Crop_Top <> 0 Or _Edit_Crop_Left <> 0) Then
                        CropComd = " -vf-add crop=" & _Edit_Crop_Width.ToString & ":" & _Edit_Crop_Height.ToString & ":" & _Edit_Crop_Left.ToString & ":" & _Edit_Crop_Top.ToString
                    End If

                    '-SET DEINTERLACE
                    DeinterlaceCmd = ""

                    ' Each -vf-add appends to the filter chain, so the final command applies crop
                    ' first, then scale, then yadif.
                    If (_Edit_Deinterlace = True) Then
                        DeinterlaceCmd = " -vf-add yadif"
                    End If

                    'ADD ALL STRING TOGETHER
                    Command &= " -ovc lavc" & CropComd & ScaleCmd & DeinterlaceCmd & " -oac mp3lame" & AudioCmd & " -ass" & SubTitleCmd & " -quiet" & IOcmd & TrimCmd

            End Select

            ' The quoted output path always comes last, after every format's switches.
            Command &= " -o """ & Output_FileName & """"

            Return Command

        Catch ex As Exception
            ' On error the message is shown and then logged together with the command built so
            ' far, and the method returns an empty string.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(ex.Message & " | " & Command & " |", LogsSection.ErrorMsg)
        End Try

        Return ""

    End Function

End Class
