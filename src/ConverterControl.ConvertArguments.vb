Imports System.IO
Imports VideoConverterPro.MediaTools

Partial Public Class ConverterControl
    Inherits System.EventArgs
    Implements IDisposable

    ''' <summary>
    ''' Builds the encoder arguments for the pass in _ConvertPassCurrent. On any exception it shows
    ''' and logs the message and returns an empty string.
    ''' </summary>
    Private Const Quote As String = """"
    Private Const EscapeQuote As String = "\"""
    Private Const PostSync As String = ","
    Private Const PreSync As String = " -itsoffset 0 -i "
    Private Const SequenceSync As String = " -vsync 1"
    Private Const SubtitleEx As String = "subtitles="

    Private Function Get_FFMpegParameter() As String
        Dim _ffmpeg_parameter_str As String = ""
        Dim _Ass As String = "", _Vs As String = "", _Vpre As String = "", _Vpre2 As String = "", _Acc2 As String = "", _Acc3 As String = ""
        Dim _V2p As String = "", _A2p As String = "", _scale As String = "", _Vmotion As String = "", _Sequence_Sync As String = "", _Scd As String = "", _Fff As String = ""
        Dim _Audio_Preset_ChannelPP1 As String = ""
        Dim _Audio_Preset_ChannelPP_List() As String = {"c0=FL", "|c1=FR", "|c2=FC", "|c3=LFE", "|c4=BL", "|c5=BR", "|c6=SL", "|c7=SR"}

        Try
            'Pass 1
            If _ConvertPassCurrent = 1 And _ConvertPassCurrent < _ConvertPassTotal Then
                ' Only pass 1 of several picks a new temp output name: the TempFolder setting,
                ' "vide" and 10 random lowercase characters under the system temp path. A single
                ' pass writes the output file Start chose.
                _Output_FileName = System.IO.Path.Combine(System.IO.Path.GetTempPath(), My.Settings.TempFolder & "vide" & LCase(MakeRandomeName(10)))
                _ConvertPass1_FileName = _Output_FileName
            End If

            'Pass 3
            If _ConvertPassCurrent = 3 Then
                ' Pass 3 keeps whatever name _Output_FileName holds at this point as the pass 2
                ' file.
                _ConvertPass2_FileName = _Output_FileName   'Output_Convert
            End If

            Dim _V_Bitrate_Quality As VideoBitrateQuality = VideoBitrateQuality.VideoQuality_Standard

            ' Both sides must exceed SD for High quality. For example, 1280x720 qualifies, but
            ' 720x576 does not because its width is not above 720.
            If _Output_VideoWidth > 720 And _Output_VideoHeight > 480 Then _V_Bitrate_Quality = VideoBitrateQuality.VideoQuality_High

            ' -1 leaves the bitrate untouched. CLng rounds the FPS, so 29.97 becomes 30. Val
            ' yields 0 when the format info is not numeric.
            If _Output_VideoBitrate <> -1 Then
                _Output_VideoBitrate = Calc_VideoBitrate(_Input_VideoWidth, _Input_VideoHeight, CStr(CLng(_Output_VideoFPS)), _V_Bitrate_Quality, VideoBitrateUnit.UnitShow_kbps, CLng(Val(GetFormatInfo(_Output_Format, "VCodec=" & _Output_VideoCodec))))
            End If

            If _ConvertPassCurrent = 1 Then
                ' On pass 1, the bitrate just computed also becomes the input bitrate.
                _Input_VideoBitrate = _Output_VideoBitrate
            End If

            Dim _rfilter As String = ""
            Dim _rotation As String = ""
            Dim _cropfilter As String = ""
            Dim _afilter_audio_add As String = ""
            Dim _afilter_mix As String = ""
            Dim _afilter As String = ""
            Dim _vfilter1 As String = ""
            Dim _vfilter2 As String = ""
            Dim _vfilter As String = ""
            Dim _srate As String = ""
            Dim _chan As String = ""
            Dim _vrate As String = ""

            Dim _add As String = ""

            Dim _input As String = ""
            Dim _output As String = ""

            Dim _Audio_Volume As Double = 0

            Dim _Vd3dp3 As String = ""
            Dim _Vm2_Bf7 As String = ""
            Dim _Vaspect_Force As String = ""
            Dim _Voversample As String = ""

            Dim _Audio_Normalize_Filter As String = ""
            Dim _Audio_Noise_Reduce_Filter As String = ""

            ' When the key is missing, _rfilter becomes Nothing, which concatenates as empty.
            MediaTools.Dictionary_FilterValue.TryGetValue(_Edit_VideoFilter, _rfilter)

            'Rotation Filter
            Select Case _Edit_Rotation
                ' transpose=1 turns clockwise and transpose=2 counterclockwise. 180 degrees is
                ' both flips. Any other value adds no rotation.
                Case RotationDegree.Rotate90
                    _add = PostSync & "transpose=1"
                Case RotationDegree.Rotate180
                    _add = PostSync & "vflip,hflip"
                Case RotationDegree.Rotate270
                    _add = PostSync & "transpose=2"
                Case RotationDegree.Flip
                    _add = PostSync & "vflip"
                Case RotationDegree.Mirror
                    _add = PostSync & "hflip"
            End Select

            'Aspect Filter: the editor's 4:3, 16:9 or pan-and-scan (the middle 4:3 of a wider picture)
            Select Case _Edit_Aspect_Ratio
                Case AspectRatioType.Aspect_43
                    _Vaspect_Force = PostSync & "setdar=4/3"
                Case AspectRatioType.Aspect_169
                    _Vaspect_Force = PostSync & "setdar=16/9"
                Case AspectRatioType.Aspect_PanScan
                    ' The crop width is the smaller of iw and ih*4/3, written without commas.
                    _Vaspect_Force = PostSync & "crop=(iw+ih*4/3-abs(iw-ih*4/3))/2:ih" & PostSync & "setdar=4/3"
            End Select

            '3D Filter: the picture side by side, or the two sides as red/cyan anaglyph
            Select Case _Output_Format
                Case "3D_SBS"
                    _Vd3dp3 = PostSync & "split[l][r];[l][r]hstack"
                Case "3D_ANAGLYPH"
                    _Vd3dp3 = PostSync & "split[l][r];[l][r]hstack,stereo3d=sbsl:arcd"
            End Select

            'Audio Filter (AFilter)
            If _Edit_Audio_Add <> "0" And
                _Output_FormatType <> "vfw" And
                _Output_Format <> "adoc" And _Output_Format <> "opendivx" Then

                ' The percentage becomes a multiplier, so 50 gives volume=1.5 and -20 gives
                ' volume=0.8. Zero adds no volume filter.
                If _Edit_Audio_Volume <> 0 Then
                    _Audio_Volume = _Edit_Audio_Volume + 100
                    _Audio_Volume /= 100
                Else
                    _Audio_Volume = 0
                End If

                If _Audio_Volume <> 0 Then
                    _afilter_audio_add = "volume="
                    _afilter_audio_add &= _Audio_Volume.ToString
                End If

                ' Channels and equaliser as the editor stores them: Karaoke takes out what both
                ' sides share (the voice), Extra Stereo widens; ten gains in dB joined with ":", for
                ' mplayer's bands 31.25 Hz to 16 kHz.
                Select Case _Edit_Audio_Channels
                    Case "Karaoke"
                        _afilter_audio_add &= PostSync & "stereotools=mlev=0.015625"
                    Case "Extra Stereo"
                        _afilter_audio_add &= PostSync & "extrastereo=6"
                End Select
                Dim _Bands() As String = Split(_Edit_AudioEqualizer, ":")
                For _b As Integer = 0 To UBound(_Bands)
                    If Val(_Bands(_b)) <> 0 Then _afilter_audio_add &= PostSync & "equalizer=f=" & Trim(Str(31.25 * 2 ^ _b)) & ":t=o:w=1:g=" & Trim(Str(Val(_Bands(_b))))
                Next

                _afilter_mix = AddAudioFilter(_Audio_Normalize_Filter & _Audio_Noise_Reduce_Filter & _afilter_audio_add)

                _input = ""
                Select Case _Input_FormatType
                    Case InputTypeName.IsDVD, InputTypeName.IsBluray, InputTypeName.IsVideo
                        _input = ""
                    Case InputTypeName.IsVCD
                        ' Only VCD input gets the pre-input sync.
                        _input = PreSync '[-ss sync -i]
                End Select

                _output = ""
                Select Case _Output_VideoCodec
                    Case "copy" 'audio copy with video copy
                        _output = ""
                    Case Else
                        _output = SequenceSync
                        If _Output_FormatType = "video" Then _output = PostSync
                        If _Output_FormatType = "vfw" Or _Output_Format = "adoc" Or _Output_Format = "opendivx" Then _output = ""
                End Select

            End If

            'Picture Filters: deinterlace and crop (input pixels) first, then the adjustments; a
            'later pass reads a disc title's rip, which MEncoder has cropped
            If _Edit_Deinterlace Then _vfilter1 = PostSync & "yadif"
            If _Edit_Crop_Width > 0 And _Edit_Crop_Height > 0 And _ConvertPassCurrent = 1 Then
                _vfilter1 &= PostSync & "crop=" & _Edit_Crop_Width.ToString & ":" & _Edit_Crop_Height.ToString & ":" & _Edit_Crop_Left.ToString & ":" & _Edit_Crop_Top.ToString
            End If
            ' The editor's -100..100 scales: brightness 10 gives 0.1, contrast 20 gives 1.2.
            If _Edit_Brightness <> 0 Or _Edit_Contrast <> 0 Or _Edit_Saturation <> 0 Then
                _vfilter2 = PostSync & "eq=brightness=" & Trim(Str(_Edit_Brightness / 100)) & ":contrast=" & Trim(Str(1 + _Edit_Contrast / 100)) & ":saturation=" & Trim(Str(1 + _Edit_Saturation / 100))
            End If

            _vfilter = CType(_vfilter1 & _vfilter2, String)

            'Audio Filter Preset, Use For Multichannel and Normalize Output Channels
            If Replace(_Output_AudioCodec, Quote, "") = "aac" Or
               _Output_AudioCodec = "libmp3lame" Or
               _Output_AudioCodec = "mp2" Or
               _Output_AudioCodec = "aacplus" Then
                Dim _Channel_Selected As String

                _Channel_Selected = _Edit_Audio_Channels
                ' An empty value or "2" falls back to the input channel count. One preset entry is
                ' appended per channel, so 6 appends entries 0 to 5.
                If Not IsNumeric(_Channel_Selected) Or _Channel_Selected = "2" Then _Channel_Selected = _Input_AudioChannels 'Don't Resize Channel When input channel <> output channel.
                For _n As Integer = 1 To CInt(_Channel_Selected)
                    _Audio_Preset_ChannelPP1 &= _Audio_Preset_ChannelPP_List(_n - 1)
                Next
            End If

            'SubTitle Filter
            If _Edit_Subtitle_Add <> "" Then
                Dim _Path_To_File As String = ""

                ' For example, C:\subs\a.srt becomes "C:/subs/a.srt", with any embedded quotes
                ' escaped.
                _Path_To_File = Replace(_Edit_Subtitle_Add, "\", "/", 1, -1, CompareMethod.Text)
                _Path_To_File = Replace(_Path_To_File, Quote, EscapeQuote, 1, -1, CompareMethod.Text)
                _Path_To_File = CType(Quote & _Path_To_File & Quote, String)

                ' The subtitles are read at the source's times: the picture's times are shifted by the
                ' trim start the input was seeked to, and back after.
                _Vaspect_Force &= CType(PostSync & "setpts=PTS+" & Trim(Str(Math.Max(_Edit_Trim_Start, 0))) & "/TB" & PostSync & SubtitleEx & _Path_To_File & PostSync & "setpts=PTS-STARTPTS", String)
            End If

            ' The order of this concatenation is the filter order, so rotation runs after the
            ' mapped filter, and the aspect and subtitles apply to the turned picture.
            ' AddVideoFilter joins it with the picture filters above.
            _cropfilter = _rotation & _rfilter & _add & _Vaspect_Force & _Vd3dp3 & _Vm2_Bf7 & _Voversample

            ' A zero dimension means keep the input size.
            If _Output_VideoHeight = 0 Then Output_VideoHeight = Input_VideoHeight
            If _Output_VideoWidth = 0 Then Output_VideoWidth = Input_VideoWidth

            'Input: pass 1 reads the source, trimmed by seeking in it; a later pass reads the
            'previous pass's file
            If _ConvertPassCurrent = 1 Then
                ' Unlicensed copies convert a third of the input, or of a chosen duration, at least
                ' 1 s, as Get_MEncoderParameter does.
                If Activate.App_IsActivated <> Activate.LicenseReportType.Activated Then _Edit_Trim_Duration = Math.Max(CLng(If(_Edit_Trim_Duration > 0, _Edit_Trim_Duration, _Input_Length)) \ 3, 1)
                If _Edit_Trim_Start > 0 Then _Ass = " -ss " & Trim(Str(_Edit_Trim_Start))
                If _Edit_Trim_Duration > 0 Then _Ass &= " -t " & Trim(Str(_Edit_Trim_Duration))
                _Vs = " -i " & Quote & _Input_FileName & Quote
                ' An added audio file (the editor's external audio) is the sound of the output.
                If _Edit_Audio_Add <> "" Then _Vs &= " -i " & Quote & _Edit_Audio_Add & Quote & " -map 0:v:0? -map 1:a:0 -shortest"
            ElseIf _ConvertPassCurrent = 2 Then
                _Vs = " -i " & Quote & _ConvertPass1_FileName & Quote
            Else
                _Vs = " -i " & Quote & _ConvertPass2_FileName & Quote
            End If
            _Ass = " -y" & _Ass

            'Video: codec, bitrate, filters, size and frame rate; none for audio formats
            If _Output_FormatType = "Audio" Then
                _Vpre = " -vn"
            Else
                _Vpre = " -c:v " & _Output_VideoCodec & " -pix_fmt yuv420p"
                If _Output_VideoBitrate > 0 Then _Vpre &= " -b:v " & _Output_VideoBitrate.ToString & "k"
                ' A cropped or turned picture keeps its shape inside the preset's frame size; any other is sized with -s.
                Dim _fit As String = ""
                If _Output_VideoWidth > 0 And _Output_VideoHeight > 0 And (_Edit_Crop_Width > 0 Or _Edit_Rotation = RotationDegree.Rotate90 Or _Edit_Rotation = RotationDegree.Rotate270) Then
                    _fit = PostSync & "scale=" & _Output_VideoWidth.ToString & ":" & _Output_VideoHeight.ToString & ":force_original_aspect_ratio=decrease:force_divisible_by=2"
                End If
                _scale = AddVideoFilter(_vfilter & PostSync & _cropfilter & _fit)
                If _fit = "" And _Output_VideoWidth > 0 And _Output_VideoHeight > 0 Then _scale &= " -s " & _Output_VideoWidth.ToString & "x" & _Output_VideoHeight.ToString
                If _Output_VideoFPS > 0 Then _vrate = " -r " & Trim(Str(_Output_VideoFPS))
            End If
            _Vpre2 = _Vpre

            'Audio: codec, bitrate, sample rate, channels and filters
            If _Output_AudioCodec = "" Then
                _Acc2 = " -an"
            Else
                _Acc2 = " -c:a " & _Output_AudioCodec
                If _Output_AudioBitrate > 0 Then _Acc2 &= " -b:a " & _Output_AudioBitrate.ToString & "k"
                If Val(_Output_AudioSampleRate) > 0 Then _srate = " -ar " & _Output_AudioSampleRate
                If Val(_Output_AudioChannels) > 0 Then _chan = " -ac " & _Output_AudioChannels
                If _Edit_Audio_Channels = "Mono" Then _chan = " -ac 1"
                _afilter = _afilter_mix
            End If
            _Acc3 = _Acc2

            'Output: subtitles are burnt in by the filter, so no subtitle stream; the container
            'is named, as merge and disc files have no extension
            _Scd = " -sn"
            _Fff = " -f " & GetFormatInfo(_Output_Format, "Format") & " " & Quote & _Output_FileName & Quote

            'Create Parameter For ConvertPass
            Select Case _ConvertPassCurrent
                Case 1
                    _ffmpeg_parameter_str &= _Ass & _Vs & _input & _Vpre & _Acc2 & _V2p & _A2p & _scale & _Vmotion & _Vrate & _output & _Srate & _afilter & _Chan & _Scd & _Fff
                Case 2
                    _ffmpeg_parameter_str &= _Ass & _Vs & _input & _Vrate & _Vpre2 & _Acc2 & _A2p & _Vmotion & _V2p & _scale & _Sequence_Sync & _Srate & _afilter & _Chan & _Scd & _Fff
                ' This pass differs from pass 2 only in using _Acc3 in place of _Acc2.
                Case 3
                    _ffmpeg_parameter_str &= _Ass & _Vs & _input & _Vrate & _Vpre2 & _Acc3 & _A2p & _Vmotion & _V2p & _Scale & _Sequence_Sync & _Srate & _afilter & _Chan & _Scd & _Fff
            End Select

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            LogsForm_Add(ex.Message & vbNewLine & _ffmpeg_parameter_str & vbNewLine, LogsSection.ErrorMsg)
            _ffmpeg_parameter_str = ""
        End Try

        Return _ffmpeg_parameter_str
    End Function

End Class
