' Probes one media source (a video or audio file, a DVD or Blu-ray folder, an image or an animated
' GIF) and returns a block of identify-style text lines, the same form this method reads back with
' MediaTools.GetMediaInfo. Files are probed with MPlayer and FFProbe, and their outputs are passed
' through Translate_FFProbe_Tags and joined. Discs are read with an MPlayer executable alone. An
' SWF video whose probe comes back incomplete is first re-encoded by FFmpeg to a temporary MP4,
' and that MP4 is probed instead. Every probe path meets at the NoMedia label. After that, empty
' text, missing files, DRM, and short or unreadable titles become sentinel strings, usually with a
' message box. A source that passes gets a header with its path and a font path, plus the extra
' audio and subtitle picker choices.
Imports System.IO

Partial Public Class ConverterControl
    Inherits EventArgs
    Implements IDisposable

    ''' <summary>
    ''' Quote and separator pieces are spliced around paths when command lines are built. CmdLineSep
    ''' also acts as a result marker: raw text equal to a lone bar counts as empty at NoMedia.
    ''' </summary>
    Private Const QuoteChar As String = """"
    Private Const CmdLineEnd As String = """"
    Private Const CmdLineSep As String = "|"
    ''' <summary>
    ''' -identify prints ID_ lines, -vo null and -ao null suppress the output devices, and -frames 0
    ''' stops before playback, so the run only reports metadata. The trailing quote opens the path,
    ''' and CmdLineEnd or AudioArgs_End closes it.
    ''' </summary>
    Private Const VideoArgs_Start As String = " -identify -vo null -ao null -frames 0 """
    Private Const AudioArgs_Start As String = " -identify -vo null -ao null -frames 0 """
    Private Const AudioArgs_End As String = """"
    Private Const DvdArgs_Start As String = " -identify -vo null -ao null -dvd-device """
    Private Const DvdArgs_Mid As String = """ dvd://"
    Private Const DvdQuoteReplace As String = ""
    Private Const BlurayArgs_Start As String = " -identify -vo null -ao null -bluray-device """
    Private Const BlurayArgs_Mid As String = """ bd://"
    Private Const BlurayPathFind As String = """"
    Private Const BlurayPathReplace As String = ""
    Private Const FramesZeroArg As String = " -frames 0"
    ''' <summary>
    ''' FFProbe's "key=value" lines, which Translate_FFProbe_Tags turns into GetMediaInfo's lines.
    ''' </summary>
    Private Const VideoProbe_Start As String = "-v error -select_streams v:0 -show_entries stream=codec_name,width,height,r_frame_rate:format=filename,duration,start_time -of default=noprint_wrappers=1 """
    ''' <summary>
    ''' Selects every audio stream. AudioProbe_Start below reads only the first one (a:0) plus
    ''' format fields, and is used for audio files.
    ''' </summary>
    Private Const AudioStreamProbe_Start As String = "-v error -select_streams a -show_entries stream=codec_name,sample_rate,channels,bit_rate -of default=noprint_wrappers=1 """
    Private Const AudioProbe_Start As String = "-v error -select_streams a:0 -show_entries stream=codec_name,sample_rate,channels:format=filename,duration,start_time -of default=noprint_wrappers=1 """
    ''' <summary>
    ''' Lists the codec of every subtitle stream, and SubtitleProbe_End closes the quoted path.
    ''' </summary>
    Private Const SubtitleProbe_Start As String = "-v error -select_streams s -show_entries stream=codec_name -of default=noprint_wrappers=1 """
    Private Const SubtitleProbe_End As String = """"
    ''' <summary>
    ''' The re-probe of the temporary MP4 after the FFmpeg pre-pass uses the same arguments as the
    ''' first-pass probes.
    ''' </summary>
    Private Const TempVideoProbe_Start As String = VideoProbe_Start
    Private Const TempAudioProbe_Start As String = AudioStreamProbe_Start
    Private Const TempSubtitleProbe_Start As String = SubtitleProbe_Start
    Private Const TempSubtitleProbe_End As String = SubtitleProbe_End
    ''' <summary>
    ''' These tags are handed to Translate_FFProbe_Tags along with each probe's text. An audio
    ''' file's main probe uses Length, and the temporary MP4 reuses Video.
    ''' </summary>
    Private Const AudioFileTag As String = "Length"
    Private Const VideoTag As String = "Video"
    Private Const AudioTag As String = "Audio"
    Private Const SubtitleTag As String = "Subtitle"
    Private Const TempVideoTag As String = "Video"
    Private Const MPlayerTag As String = "MPlayer"
    ''' <summary>
    ''' The lower-case form is compared against LCase of the extension, so an SWF in any letter case
    ''' reaches the pre-pass.
    ''' </summary>
    Private Const Convert_Ext As String = ".SWF"
    Private Const Convert_ExtLower As String = ".swf"
    ''' <summary>
    ''' A video with exactly this extension (case-sensitive) skips MPlayer and FFProbe, so its raw
    ''' text starts empty.
    ''' </summary>
    Private Const NoMPlayer_Ext As String = ".nomplayer"
    Private Const TempConvert_Ext As String = ".mp4"
    ''' <summary>
    ''' -y lets FFmpeg overwrite an existing temporary file, and -r placed before -i sets the frame
    ''' rate applied to the input.
    ''' </summary>
    Private Const FFmpegArgs_Fps As String = " -y -r "
    Private Const FFmpegArgs_Input As String = " -i """
    Private Const FFmpegArgs_Output As String = """ """
    Private Const FFmpegArgs_End As String = """"
    ''' <summary>
    ''' These names share the literal N/A, which GetMediaInfo results are compared against. Val
    ''' reads N/A as 0, so the numeric tests below treat it like zero.
    ''' </summary>
    Private Const NoneInfoStr As String = "N/A"
    Private Const DefaultErrorStr As String = "N/A"
    Private Const NoTrackIdStr As String = "N/A"
    Private Const DvdNoStartTimeStr As String = "N/A"
    Private Const BlurayNoStartTimeStr As String = "N/A"
    ''' <summary>
    ''' A DRM_Protected value of Yes marks protection, and a video whose format reads drms is
    ''' treated as protected too.
    ''' </summary>
    Private Const DRM_Tag As String = "Yes"
    Private Const DvdDRM_Tag As String = "Yes"
    Private Const ProtectedMp4_ext As String = "drms"
    ''' <summary>
    ''' Sentinel results: the error message text for most failures, and SHORT_TITLE for a DVD title
    ''' whose length value is 1 or less.
    ''' </summary>
    Private Const ErrorInfoCannotFindTrackInfoStr As String = MediaTools.MSG_Error
    Private Const ErrorInfoShortTitleStr As String = "SHORT_TITLE"
    ''' <summary>
    ''' The font stays empty unless arial.ttf exists in the system fonts folder. FontFileName starts
    ''' with a backslash because it is joined by plain concatenation.
    ''' </summary>
    Private Const DefaultFontPath As String = ""
    Private Const FontFileName As String = "\arial.ttf"
    ''' <summary>
    ''' The lines GetMediaInfo reads as SOURCE_MEDIA_PATH and ORIGINAL_MEDIA_PATH.
    ''' </summary>
    Private Const InfoTag_Input As String = "Opening '"
    ''' <summary>
    ''' The header repeats the path after Opening ' and after Media Path:, then adds the ASubfont
    ''' line. The raw probe text follows, framed by InfoTag_Raw and InfoTag_RawEnd.
    ''' </summary>
    Private Const InfoTag_Name As String = vbCrLf & "Media Path: "
    Private Const InfoTag_Font As String = vbCrLf & "ASubfont "
    Private Const InfoTag_FontEnd As String = vbCrLf
    Private Const InfoTag_Raw As String = ""
    Private Const InfoTag_RawEnd As String = vbCrLf
    Private Const InfoTag_NoAudioTrack As String = ""
    ''' <summary>
    ''' The choices a video row's pickers offer after its own tracks, as MPlayer's ID and language
    ''' lines: no audio ("none", before which FileListControl.AddAudioTrack puts an added track), no
    ''' subtitle ("-1", MPlayer's sub_select for none) and add a file ("0x1", left out of the
    ''' player's menus).
    ''' </summary>
    Private Const InfoTag_AudioStart As String = "ID_AUDIO_ID=none" & vbCrLf & "ID_AID_none_LANG="
    ''' <summary>
    ''' A video's choices are joined as InfoTag_AudioStart, the no-audio text, this separator, the
    ''' add-audio text and InfoTag_AudioEnd. That gives ID_AUDIO_ID=none, ID_AID_none_LANG= plus
    ''' no-audio text, ID_AUDIO_ID=0x1, and ID_AID_0x1_LANG= plus add-audio text, each on its own
    ''' line.
    ''' </summary>
    Private Const InfoTag_AudioSep As String = vbCrLf & InfoTag_AddAudioStart
    Private Const InfoTag_AudioEnd As String = vbCrLf
    Private Const InfoTag_AddAudioStart As String = "ID_AUDIO_ID=0x1" & vbCrLf & "ID_AID_0x1_LANG="
    Private Const InfoTag_SubtitleStart As String = "ID_SUBTITLE_ID=-1" & vbCrLf & "ID_SID_-1_LANG="
    Private Const InfoTag_SubtitleSep As String = vbCrLf & "ID_SUBTITLE_ID=0x1" & vbCrLf & "ID_SID_0x1_LANG="
    Private Const InfoTag_ItemEnd As String = vbCrLf
    ''' <summary>
    ''' For example, a 320 by 240 GIF with 15 frames gives Width/Height: 320x240, Frames: 15 and
    ''' Path: plus the file, one per line.
    ''' </summary>
    Private Const GifInfo_Start As String = "Width/Height: "
    Private Const GifInfo_Frames As String = vbCrLf & "Frames: "
    Private Const GifInfo_Path As String = vbCrLf & "Path: "
    Private Const GifInfo_End As String = vbCrLf
    ''' <summary>
    ''' LogLeadIn and LogsForm_NoLength open a quote that QuoteChar closes after the raw text. The
    ''' empty lead-outs add nothing.
    ''' </summary>
    Private Const LogLeadIn As String = "Can not open: """
    Private Const LogsForm_IsItDVD As String = "DVD with DRM: "
    Private Const LogsForm_IsItBluray As String = "No Blu-ray titles in: "
    Private Const LogsForm_NoLength As String = "Blu-ray title without length: """
    Private Const LogsForm_NoStartTime As String = "Blu-ray title without start time: "
    Private Const LogsForm_LeadOut As String = ""
    Private Const LogsForm_PathLeadOut As String = ""

    Public Function GetMediaInfo_RAW(ByVal InputType As ConverterControl.InputTypeName, ByVal PathStr As String, Optional ByVal ExParam As String = "") As String
        Dim the_MediaInfo As String = "" : Dim the_InfoText As String = "" : Dim FontPathStr As String = ""
        Dim FFP_Video As String : Dim FFP_Audio As String : Dim FFp_Subtitle As String : Dim FilePathStr_tmp As String
        Dim Video_fps As Double
        Dim Add_Video As String : Dim Add_Audio As String : Dim Add_Subtitle As String : Dim AudioFile_Probe As String : Dim AudioFile_SubProbe As String

        Dim the_RawData As String = ""

        Select Case InputType
            Case ConverterControl.InputTypeName.IsDVD
                ' Quotes are removed from the folder so the added ones stay balanced. The MPlayer
                ' text is still run through Translate_FFProbe_Tags.
                the_RawData = Translate_FFProbe_Tags(Run_PS2(MPlayer, DvdArgs_Start & Replace(PathStr, QuoteChar, DvdQuoteReplace, 1, -1, CompareMethod.Text) & DvdArgs_Mid & ExParam & FramesZeroArg, ConverterControl.ProcessReadLineMethod.ReadToEnd, False, True), MPlayerTag)

            Case ConverterControl.InputTypeName.IsAudio
                the_RawData = Run_PS2(MPlayer, AudioArgs_Start & PathStr & AudioArgs_End, ConverterControl.ProcessReadLineMethod.ReadToEnd, False, False)
                If MediaTools.WaitForm_PushedCancel Then GoTo NoMedia '->
                ' Not <= 0 means MPlayer already found a positive length. This jump is then the
                ' success path: its output is kept and FFProbe is skipped.
                If Not Val(MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.LENGTH, "")) <= 0 Then GoTo NoMedia '->

                ' Otherwise the MPlayer text is dropped. The file is probed for its first audio
                ' stream and its subtitle streams, and each result is translated under its own tag
                ' and joined.
                the_RawData = ""
                AudioFile_Probe = Run_PS2(FFProbe, AudioProbe_Start & PathStr & CmdLineEnd, ConverterControl.ProcessReadLineMethod.ReadToEnd, False, False)
                If MediaTools.WaitForm_PushedCancel Then GoTo NoMedia '->
                If MediaTools.WaitForm_PushedCancel Then GoTo NoMedia '->

                AudioFile_SubProbe = Run_PS2(FFProbe, SubtitleProbe_Start & PathStr & AudioArgs_End, ConverterControl.ProcessReadLineMethod.ReadToEnd, False, False)
                AudioFile_Probe = Translate_FFProbe_Tags(AudioFile_Probe, AudioFileTag)
                AudioFile_SubProbe = Translate_FFProbe_Tags(AudioFile_SubProbe, SubtitleTag)
                the_RawData &= AudioFile_Probe
                the_RawData &= AudioFile_SubProbe

            Case ConverterControl.InputTypeName.IsBluray
                ' Blu-ray output is kept untranslated, unlike the DVD case.
                the_RawData = Run_PS2(MPlayerBD, BlurayArgs_Start & Replace(PathStr, BlurayPathFind, BlurayPathReplace, 1, -1, CompareMethod.Text) & BlurayArgs_Mid & ExParam & FramesZeroArg, ConverterControl.ProcessReadLineMethod.ReadToEnd, False, True)

            Case ConverterControl.InputTypeName.IsVideo
                ' The MPlayer identify text comes first, then the FFProbe video, audio and
                ' subtitle text, joined in that order.
                If Path.GetExtension(PathStr) <> NoMPlayer_Ext Then
                    the_RawData = Translate_FFProbe_Tags(Run_PS2(MPlayer, VideoArgs_Start & PathStr & CmdLineEnd, ConverterControl.ProcessReadLineMethod.ReadToEnd, False, False), MPlayerTag)

                    FFP_Video = Run_PS2(FFProbe, VideoProbe_Start & PathStr & CmdLineEnd, ConverterControl.ProcessReadLineMethod.ReadToEnd, False, False)
                    If MediaTools.WaitForm_PushedCancel Then GoTo NoMedia '->
                    FFP_Audio = Run_PS2(FFProbe, AudioStreamProbe_Start & PathStr & CmdLineEnd, ConverterControl.ProcessReadLineMethod.ReadToEnd, False, False)
                    If MediaTools.WaitForm_PushedCancel Then GoTo NoMedia '->
                    FFp_Subtitle = Run_PS2(FFProbe, SubtitleProbe_Start & PathStr & SubtitleProbe_End, ConverterControl.ProcessReadLineMethod.ReadToEnd, False, False)
                    If MediaTools.WaitForm_PushedCancel Then GoTo NoMedia '->

                    FFP_Video = Translate_FFProbe_Tags(FFP_Video, VideoTag)
                    FFP_Audio = Translate_FFProbe_Tags(FFP_Audio, AudioTag)
                    FFp_Subtitle = Translate_FFProbe_Tags(FFp_Subtitle, SubtitleTag)
                    the_RawData &= FFP_Video
                    the_RawData &= FFP_Audio
                    the_RawData &= FFp_Subtitle
                End If

                ' A result without a positive width and height is discarded, so the checks below
                ' treat the source as unreadable.
                If Val(MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.VIDEO_WIDTH, "")) <= 0 Or Val(MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.VIDEO_HEIGHT, "")) <= 0 Then
                    the_RawData = ""
                End If

                If MediaTools.WaitForm_PushedCancel Then GoTo NoMedia '->
                ' If width, height and length are all positive, the probe is complete and this
                ' jump skips the pre-pass. Otherwise only an SWF continues; any other file reaches
                ' NoMedia with whatever was kept, which is empty if width or height failed.
                If Not (Val(MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.VIDEO_WIDTH, "")) <= 0 Or Val(MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.VIDEO_HEIGHT, "")) <= 0 Or Val(MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.LENGTH_TIME_FORMAT, "")) <= 0) Then GoTo NoMedia '->

                '*** FFMPEG Pre-Pass
                If Not (Path.GetExtension(PathStr) = Convert_Ext Or LCase(Path.GetExtension(PathStr)) = Convert_ExtLower) Then GoTo NoMedia '->

                ' The MP4 takes the source's base name: clip.swf becomes clip.mp4 in the
                ' TempFolder setting under the user temp path.
                FilePathStr_tmp = Path.Combine(Path.GetTempPath(), My.Settings.TempFolder, Path.GetFileNameWithoutExtension(PathStr) & TempConvert_Ext)
                ' The frame rate comes from the probe when it is positive, otherwise 12. After a
                ' discarded probe, Val of the empty text is 0, so 12 is used.
                Video_fps = Val(MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.VIDEO_FPS, ""))
                If Not Video_fps > 0 Then Video_fps = 12

                ' The FFmpeg output is not read. Success is judged only by whether the temporary
                ' file exists afterwards.
                Run_PS2(FFmpeg, FFmpegArgs_Fps & Video_fps.ToString() & FFmpegArgs_Input & PathStr & FFmpegArgs_Output & FilePathStr_tmp & FFmpegArgs_End, ConverterControl.ProcessReadLineMethod.ReadToEnd, False, True)
                If MediaTools.WaitForm_PushedCancel Then GoTo NoMedia '->
                If Not My.Computer.FileSystem.FileExists(FilePathStr_tmp) Then GoTo NoMedia '->

                ' The earlier text is replaced by probes of the MP4. PathStr switches to the MP4,
                ' so the existence check, the DRM check and the header all refer to it.
                the_RawData = ""
                Add_Video = Run_PS2(FFProbe, TempVideoProbe_Start & FilePathStr_tmp & SubtitleProbe_End, ConverterControl.ProcessReadLineMethod.ReadToEnd, False, False)
                Add_Audio = Run_PS2(FFProbe, TempAudioProbe_Start & FilePathStr_tmp & CmdLineEnd, ConverterControl.ProcessReadLineMethod.ReadToEnd, False, False)
                If MediaTools.WaitForm_PushedCancel Then GoTo NoMedia '->
                Add_Subtitle = Run_PS2(FFProbe, TempSubtitleProbe_Start & FilePathStr_tmp & TempSubtitleProbe_End, ConverterControl.ProcessReadLineMethod.ReadToEnd, False, False)

                Add_Video = Translate_FFProbe_Tags(Add_Video, TempVideoTag)
                Add_Audio = Translate_FFProbe_Tags(Add_Audio, AudioTag)
                Add_Subtitle = Translate_FFProbe_Tags(Add_Subtitle, SubtitleTag)

                the_RawData &= Add_Video
                the_RawData &= Add_Audio
                the_RawData &= Add_Subtitle
                PathStr = FilePathStr_tmp

            Case ConverterControl.InputTypeName.IsImage
                Try
                    ' Loading the file shows it is a readable picture, after which only its path
                    ' is kept as the result. Any load exception leaves the text empty.
                    Using the_Image As System.Drawing.Image = System.Drawing.Image.FromFile(PathStr, True)
                        CType(the_Image, System.Drawing.Bitmap).Dispose()
                    End Using
                    the_RawData = PathStr
                Catch ex As Exception
                    the_RawData = ""
                End Try

            Case ConverterControl.InputTypeName.IsAnimatedGIF
                the_RawData = ""
                ' The GIF text is built from its frame size and frame count without running any
                ' external tool.
                the_RawData = the_RawData & GifInfo_Start & MediaTools.GIF_FrameSize(PathStr).Width.ToString() & "x" & MediaTools.GIF_FrameSize(PathStr).Height.ToString() & GifInfo_Frames & MediaTools.GIF_FrameCount(PathStr).ToString() & GifInfo_Path & PathStr & GifInfo_End

        End Select

' Every case ends here, whether by jump or by leaving the Select. Both successes and failures pass
' through, and only empty text or a lone bar stops the method at this point.
NoMedia:

        ' A cancel on the wait form also lands here with whatever text was gathered so far, so it
        ' only fails the call when that text is empty.
        If the_RawData = CmdLineSep Or the_RawData = "" Then
            MediaTools.WaitForm_Hide()

            ' The message is chosen by the enum's numeric value: 0 to 2 show the corrupt-file text
            ' with the path, 3 and 4 the unreadable-disc text. Any other value shows nothing but
            ' still returns the error text.
            Select Case InputType
                Case 0 To 2
                    MessageBox.Show(My.Resources.GlobalString.ConverterControl_GetMediaInfo_RAW_TheFileIsCorruptAndCannotBeOpened & Space(1) & PathStr, My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Case 3 To 4
                    MessageBox.Show(My.Application.Info.ProductName & My.Resources.GlobalString.ConverterControl_GetMediaInfo_RAW_CannotReadTheDisc, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End Select

            the_MediaInfo = ErrorInfoCannotFindTrackInfoStr
            Return the_MediaInfo
        End If

        Select Case InputType
            Case ConverterControl.InputTypeName.Undefined
                MessageBox.Show(My.Resources.GlobalString.ConverterControl_GetMediaInfo_RAW_CanNotOpenThisFile & Space(1) & PathStr, My.Application.Info.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Hand)
                MainModule.LogsForm_Add(LogLeadIn & the_RawData & QuoteChar, MainModule.LogsSection.ErrorMsg)
                the_MediaInfo = CmdLineSep
                Return the_MediaInfo

            Case ConverterControl.InputTypeName.IsVideo
                ' PathStr may now be the temporary MP4 from the pre-pass.
                If Not My.Computer.FileSystem.FileExists(PathStr) Then
                    MediaTools.WaitForm_Hide()
                    MessageBox.Show(My.Resources.GlobalString.ConverterControl_GetMediaInfo_RAW_TheFileOrFolderDoesNotExist & Space(1) & PathStr, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    the_MediaInfo = NoneInfoStr
                    Return the_MediaInfo
                End If

                If MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.DRM_Protected, "") = DRM_Tag Or MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.VIDEO_FORMAT, "") = ProtectedMp4_ext Then
                    MediaTools.WaitForm_Hide()
                    MessageBox.Show(Path.GetFileName(PathStr) & Space(5) & My.Resources.GlobalString.ConverterControl_GetMediaInfo_RAW_ThisFileHasBeenEncumberedWithDRMEncryptionItWillNotPlayEditOrConvertInThisProgram, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    the_MediaInfo = ErrorInfoCannotFindTrackInfoStr
                    Return the_MediaInfo
                End If

            Case ConverterControl.InputTypeName.IsAudio
                If Not My.Computer.FileSystem.FileExists(PathStr) Then
                    MediaTools.WaitForm_Hide()
                    MessageBox.Show(My.Resources.GlobalString.ConverterControl_GetMediaInfo_RAW_TheFileOrFolderDoesNotExist & Space(5) & PathStr, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    the_MediaInfo = NoneInfoStr
                    Return the_MediaInfo
                End If

                ' An audio file without a positive length returns an empty string rather than the
                ' error text.
                If Not Val(MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.LENGTH, "")) > 0 Then
                    MediaTools.WaitForm_Hide()
                    MessageBox.Show(Path.GetFileName(PathStr) & Space(1) & My.Resources.GlobalString.ConverterControl_GetMediaInfo_RAW_TheFileCouldnTBeOpenedBecauseItIsnTInTheCorrectFormat, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    the_MediaInfo = ""
                    Return the_MediaInfo
                End If

                If MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.DRM_Protected, "") = DRM_Tag Then
                    MediaTools.WaitForm_Hide()
                    MessageBox.Show(Path.GetFileName(PathStr) & Space(1) & My.Resources.GlobalString.ConverterControl_GetMediaInfo_RAW_ThisFileHasBeenEncumberedWithDRMEncryptionItWillNotPlayEditOrConvertInThisProgram, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    the_MediaInfo = ErrorInfoCannotFindTrackInfoStr
                    Return the_MediaInfo
                End If

            ' Images need no further checks.
            Case ConverterControl.InputTypeName.IsImage

            Case ConverterControl.InputTypeName.IsDVD
                ' A title count of N/A is reported as no valid DVD folder.
                If MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.DVD_TOTAL_TITLES, "") = DefaultErrorStr Then
                    MediaTools.WaitForm_Hide()
                    MessageBox.Show(My.Resources.GlobalString.ConverterControl_GetMediaInfo_RAW_AValidDVDFolderCouldNotBeFound, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    the_MediaInfo = ErrorInfoCannotFindTrackInfoStr
                    Return the_MediaInfo
                End If

                If MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.DRM_Protected, "") = DvdDRM_Tag Then
                    MediaTools.WaitForm_Hide()
                    MessageBox.Show(PathStr & Space(1) & My.Resources.GlobalString.ConverterControl_GetMediaInfo_RAW_ThisDVDHasBeenEncumberedWithDRMEncryptionItWillNotPlayEditOrConvertInThisProgram, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    MainModule.LogsForm_Add(LogsForm_IsItDVD & the_RawData & LogsForm_LeadOut, MainModule.LogsSection.ErrorMsg)
                    the_MediaInfo = ErrorInfoCannotFindTrackInfoStr
                    Return the_MediaInfo
                End If

                ' The title's length is looked up using the current title number read from the
                ' same text. A value of 1 or less, including N/A (read as 0), returns SHORT_TITLE
                ' without any message.
                If Val(MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.DVD_TITLE_LENGTH, MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.DVD_CURRENT_TITLE, ""))) <= 1 Then
                    the_MediaInfo = ErrorInfoShortTitleStr
                    Return the_MediaInfo
                End If

                ' A DVD without a start time fails silently with the error text.
                If MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.START_TIME, "") = DvdNoStartTimeStr Then
                    the_MediaInfo = ErrorInfoCannotFindTrackInfoStr
                    Return the_MediaInfo
                End If

            Case ConverterControl.InputTypeName.IsBluray
                If MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.BLURAY_TOTAL_TITLES, "") = NoTrackIdStr Then
                    MediaTools.WaitForm_Hide()
                    MessageBox.Show(My.Resources.GlobalString.ConverterControl_GetMediaInfo_RAW_AValidBlurayFolderCouldNotBeFound, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    MainModule.LogsForm_Add(LogsForm_IsItBluray & PathStr & LogsForm_PathLeadOut, MainModule.LogsSection.ErrorMsg)
                    the_MediaInfo = ErrorInfoCannotFindTrackInfoStr
                    Return the_MediaInfo
                End If

                ' A missing length or start time is only logged here and returns N/A, with no
                ' message box.
                If Val(MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.LENGTH, "")) <= 0 Then
                    MainModule.LogsForm_Add(LogsForm_NoLength & the_RawData & QuoteChar, MainModule.LogsSection.ErrorMsg)
                    the_MediaInfo = DefaultErrorStr
                    Return the_MediaInfo
                End If

                If MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.START_TIME, "") = BlurayNoStartTimeStr Then
                    MainModule.LogsForm_Add(LogsForm_NoStartTime & the_RawData & LogsForm_LeadOut, MainModule.LogsSection.ErrorMsg)
                    the_MediaInfo = DefaultErrorStr
                    Return the_MediaInfo
                End If

                ' An empty start time, as opposed to N/A, is reported to the user as DRM
                ' protection.
                If MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.START_TIME, "") = "" Then
                    MediaTools.WaitForm_Hide()
                    MessageBox.Show(PathStr & Space(1) & My.Resources.GlobalString.ConverterControl_GetMediaInfo_RAW_ThisBlurayHasBeenEncumberedWithDRMEncryptionItWillNotPlayEditOrConvertInThisProgram, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    the_MediaInfo = ErrorInfoCannotFindTrackInfoStr
                    Return the_MediaInfo
                End If
        End Select

#Region "Video and Audio"
        ' Every input that passed the checks reaches this point, images and GIFs included despite
        ' the region name.
        the_RawData = Fix_InputFileDataIssue(the_RawData, InputType)
        the_InfoText = ""
        FontPathStr = DefaultFontPath
        If My.Computer.FileSystem.FileExists(Environment.GetFolderPath(Environment.SpecialFolder.Fonts) & FontFileName) Then
            FontPathStr = Environment.GetFolderPath(Environment.SpecialFolder.Fonts) & FontFileName
        End If

        ' For example, C:\a.avi with the font found gives Opening 'C:\a.avi, Media Path: C:\a.avi,
        ' and ASubfont plus the font path on separate lines, then the raw text and a line break.
        the_InfoText = InfoTag_Input & PathStr & InfoTag_Name & PathStr & InfoTag_Font & FontPathStr & InfoTag_FontEnd
        the_InfoText = the_InfoText & InfoTag_Raw & the_RawData & InfoTag_RawEnd

        If MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.AUDIO_ID, "") = NoTrackIdStr AndAlso MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.AUDIO_ID_LANG, MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.AUDIO_ID, "")) = NoneInfoStr Then
            the_InfoText &= InfoTag_NoAudioTrack
        End If

        ' Only sources whose video format is not N/A get the no-audio choice. The others get just
        ' the add-audio line.
        If MediaTools.GetMediaInfo(the_RawData, MediaTools.MediaInfoType.VIDEO_FORMAT, "") <> NoneInfoStr Then
            the_InfoText = the_InfoText & InfoTag_AudioStart & My.Resources.GlobalString.ConverterControl_GetMediaInfo_RAW_NoAudio & InfoTag_AudioSep & My.Resources.GlobalString.ConverterControl_GetMediaInfo_RAW_AddAudio & InfoTag_AudioEnd
        Else
            the_InfoText = the_InfoText & InfoTag_AddAudioStart & My.Resources.GlobalString.ConverterControl_GetMediaInfo_RAW_AddAudio & InfoTag_ItemEnd
        End If

        ' Every successful result ends with ID_SUBTITLE_ID=-1 and ID_SID_-1_LANG= plus the
        ' no-subtitle text, then the same pair for 0x1 with the add-subtitle text.
        the_InfoText = the_InfoText & InfoTag_SubtitleStart & My.Resources.GlobalString.ConverterControl_GetMediaInfo_RAW_NoSubtitle & InfoTag_SubtitleSep & My.Resources.GlobalString.ConverterControl_GetMediaInfo_RAW_AddSubtitle & InfoTag_ItemEnd
#End Region

        the_MediaInfo = the_InfoText
        Return the_MediaInfo

    End Function

End Class
