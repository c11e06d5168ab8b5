Imports System.IO

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the converter up for row Converter_FileIndex with OutputFormatSetting_Current and the
    ''' row's stored edits, marks the row in progress and starts the first pass.
    ''' </summary>
    Private Sub StartConversion()
        Try
            Dim Data As String = FileList.GetFileData(Converter_FileIndex)
            Dim Preset As String = OutputFormatSetting_Current
            ' A stored edit, or "" when the row has none ("N/A").
            Dim Edit = Function(InfoType As MediaTools.MediaInfoType) Replace(MediaTools.GetMediaInfo(Data, InfoType, ""), "N/A", "")
            With Converter
                .Input_FileName = MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SOURCE_MEDIA_PATH, "")
                .Input_FormatType = CType(MediaTools.GetMediaType(Data), ConverterControl.InputTypeName)
                .Input_Length = Val(MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.LENGTH, ""))
                .Input_VideoWidth = CInt(Val(MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.VIDEO_WIDTH, "")))
                .Input_VideoHeight = CInt(Val(MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.VIDEO_HEIGHT, "")))
                .Input_VideoFPS = Val(MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.VIDEO_FPS, ""))
                .Input_AudioChannels = CStr(Val(MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.AUDIO_NCH, "")))
                ' A disc row's title number, for MEncoder's dvd://N or br://N.
                .Input_DiscTitle = CInt(Val(MediaTools.GetMediaInfo(Data, If(.Input_FormatType = ConverterControl.InputTypeName.IsBluray, MediaTools.MediaInfoType.BLURAY_CURRENT_TITLE, MediaTools.MediaInfoType.DVD_CURRENT_TITLE), "")))
                ' A slideshow's pictures are made into a video first, which is then converted.
                If .Input_FormatType = ConverterControl.InputTypeName.IsSlideShow Then
                    .Input_FileName = .CreateSlideshowVideo(Data)
                    .Input_Length = Val(Edit(MediaTools.MediaInfoType.SLIDESHOW_IMAGE_COUNT)) * Val(Edit(MediaTools.MediaInfoType.SLIDESHOW_IMAGE_TIME))
                End If
                ' A disc title is ripped by MEncoder first, then converted by FFmpeg.
                .ConvertPassCurrent = 1
                If .Input_FormatType = ConverterControl.InputTypeName.IsDVD Or .Input_FormatType = ConverterControl.InputTypeName.IsBluray Then
                    .ConvertPassTotal = 2
                Else
                    .ConvertPassTotal = 1
                End If

                .Output_Format = Trim(MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_FORMAT))
                .Output_FormatType = Trim(MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_FORMAT_TYPE))
                .Output_FormatTitle = Trim(MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_TITLE))
                .Output_VideoCodec = Trim(MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_VIDEO_CODEC))
                .Output_VideoWidth = CInt(Val(MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_VIDEO_WIDTH)))
                .Output_VideoHeight = CInt(Val(MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_VIDEO_HEIGHT)))
                .Output_VideoFPS = Val(MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_VIDEO_FPS))
                .Output_VideoBitrate = CLng(Val(MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_VIDEO_BITRATE)))
                .Output_AudioCodec = Trim(MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_AUDIO_CODEC))
                .Output_AudioChannels = Trim(MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_AUDIO_CHANNELS))
                .Output_AudioSampleRate = Trim(MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_AUDIO_SAMPLE_RATE))
                .Output_AudioBitrate = CInt(Val(MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_AUDIO_BITRATE)))
                .Output_FileNameAutoRename = (My.Settings.Setting_OutputFileNameAction <> "Overwrite")
                ' A row without a title (a slideshow's is a hidden text) is named after its input file.
                .Output_FileName = Path.Combine(My.Settings.History_SaveVideoFolder, If(FileList.GetTitle(Converter_FileIndex) = "", Path.GetFileName(.Input_FileName), FileList.GetTitle(Converter_FileIndex)))
                .Output_Merge = MainModule.MergeOutputFiles

                ' The row's edits (FrmEditVideo stores them under GetMediaInfo's markers).
                .Edit_Trim_Start = If(Edit(MediaTools.MediaInfoType.EDIT_TRIM_START) = "", -1, Val(Edit(MediaTools.MediaInfoType.EDIT_TRIM_START)))
                .Edit_Trim_Duration = If(Edit(MediaTools.MediaInfoType.EDIT_TRIM_DURATION) = "", -1, Val(Edit(MediaTools.MediaInfoType.EDIT_TRIM_DURATION)))
                .Edit_Crop_Width = CInt(Val(Edit(MediaTools.MediaInfoType.EDIT_CROP_WIDTH)))
                .Edit_Crop_Height = CInt(Val(Edit(MediaTools.MediaInfoType.EDIT_CROP_HEIGHT)))
                .Edit_Crop_Left = CInt(Val(Edit(MediaTools.MediaInfoType.EDIT_CROP_LEFT)))
                .Edit_Crop_Top = CInt(Val(Edit(MediaTools.MediaInfoType.EDIT_CROP_TOP)))
                Dim Rotation As ConverterControl.RotationDegree = ConverterControl.RotationDegree.None
                ' Stored as the player reads it: "90", "180", "270", "Flip", "Mirror" or "None".
                [Enum].TryParse(If(IsNumeric(Edit(MediaTools.MediaInfoType.EDIT_ROTATION)), "Rotate", "") & Edit(MediaTools.MediaInfoType.EDIT_ROTATION), Rotation)
                .Edit_Rotation = Rotation
                Dim Aspect As ConverterControl.AspectRatioType = ConverterControl.AspectRatioType.Aspect_Auto
                ' Stored as "4:3", "16:9", "PanScan" or "Auto".
                If Not [Enum].TryParse("Aspect_" & Replace(Edit(MediaTools.MediaInfoType.EDIT_ASPECT_RATIO), ":", ""), Aspect) Then Aspect = ConverterControl.AspectRatioType.Aspect_Auto
                .Edit_Aspect_Ratio = Aspect
                .Edit_Deinterlace = GetBoolean(Edit(MediaTools.MediaInfoType.EDIT_DEINTERLACE))
                .Edit_Brightness = Val(Edit(MediaTools.MediaInfoType.EDIT_ADJUST_BRIGHTNESS))
                .Edit_Contrast = Val(Edit(MediaTools.MediaInfoType.EDIT_ADJUST_CONTRAST))
                .Edit_Saturation = Val(Edit(MediaTools.MediaInfoType.EDIT_ADJUST_SATURATION))
                .Edit_VideoFilter = Edit(MediaTools.MediaInfoType.EDIT_VIDEO_FILTER)
                .Edit_AudioEqualizer = Edit(MediaTools.MediaInfoType.EDIT_AUDIO_EQ_VALUE)
                .Edit_Audio_Channels = Edit(MediaTools.MediaInfoType.EDIT_AUDIO_CHANNELS)
                .Edit_Audio_Volume = CInt(Val(Edit(MediaTools.MediaInfoType.EDIT_AUDIO_VOLUME)))
                .Edit_Audio_Add = Edit(MediaTools.MediaInfoType.EDIT_AUDIO_ADD)
                .Edit_Subtitle_Add = Edit(MediaTools.MediaInfoType.EDIT_SUBTITLE_ADD)
                .Edit_Subtitle_Font = Edit(MediaTools.MediaInfoType.EDIT_SUBTITLE_FONT_FILE)
                .Edit_Subtitle_FontSize = Edit(MediaTools.MediaInfoType.EDIT_SUBTITLE_FONT_SIZE)
                .Edit_Subtitle_Position = Edit(MediaTools.MediaInfoType.EDIT_SUBTITLE_FONT_POS)
                ' The row's audio and subtitle pickers (MEncoder's track and subtitle for a disc title), read
                ' unlocked (Form_ElementsStatus below locks them again): from the second row on the list is locked, and a
                ' locked picker answers "default".
                FileList.Lock(False)
                .Edit_Audio_Selected = FileList.SelectedAudio(Converter_FileIndex)
                .Edit_Subtitle_Selected = FileList.SelectedSubtitle(Converter_FileIndex)
            End With
            FileList.SetStatus(Converter_FileIndex, FileListControl.RowStatus.List_InProgress)
            FileList.SelectRow(Converter_FileIndex, False)
            If Not Converter.Start() Then
                FileList.SetStatus(Converter_FileIndex, FileListControl.RowStatus.List_Error)
                AllowToAddFile = True
            End If
            Form_ElementsStatus()
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & " (StartConversion)", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Marks the row done or failed, runs the next pass or the next row, and at the end of the
    ''' list merges the files or writes the web page when asked, then runs the final action.
    ''' </summary>
    Private Sub Converter_Completed(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            If Converter_UserCancelled Then
                ' Stop: the row is marked failed, its partial file removed, and the list stops.
                Converter_UserCancelled = False
                FileList.SetStatus(Converter_FileIndex, FileListControl.RowStatus.List_Error)
                Converter.Clear_Temp(ConverterControl.ClearTempPart.UnSuccessful)
                AllowToAddFile = True
                Timer_RowPulse.Enabled = False
                Form_ElementsStatus()
                Exit Sub
            End If
            If e.Cancelled Or Converter.ErrorResult <> "" Then
                FileList.SetStatus(Converter_FileIndex, FileListControl.RowStatus.List_Error)
                Converter.Clear_Temp(ConverterControl.ClearTempPart.UnSuccessful)
            ElseIf Converter.ConvertPassCurrent < Converter.ConvertPassTotal Then
                ' The next pass reads this pass's file and writes under the row's title again.
                Converter.ConvertPassCurrent += 1
                Converter.Output_FileName = Path.Combine(My.Settings.History_SaveVideoFolder, FileList.GetTitle(Converter_FileIndex))
                Converter.Start()
                Exit Sub
            Else
                FileList.SetStatus(Converter_FileIndex, FileListControl.RowStatus.List_Done)
                Converter(-1, "OutputFile") = Converter.Output_FileName
                ' The earlier passes' files (a disc title's MEncoder rip) are not needed any more.
                Converter.Clear_Temp(ConverterControl.ClearTempPart.File)
            End If
            If Converter_FileIndex < FileList.Count() - 1 Then
                Converter_FileIndex += 1
                StartConversion()
                Exit Sub
            End If
            AllowToAddFile = True
            Timer_RowPulse.Enabled = False

            Dim FinalFile As String = ""
            Dim Extension As String = "." & LCase(MediaTools.GetFormatInfo(Converter.Output_Format, "VideoExtention"))
            If MainModule.MergeOutputFiles And FileList.Count > 1 And Converter(0, "OutputFile") <> "" Then
                ' The files are joined in list order into one file named after the first row.
                FinalFile = Converter.GetOutputFileName(Path.Combine(Converter.Output_DestFolder, Path.GetFileNameWithoutExtension(FileList.GetTitle(0)) & Extension))
                Dim Merged As String = Converter(0, "OutputFile")
                Dim FileID As Integer = 1
                Do While Converter(FileID, "OutputFile") <> ""
                    Dim MergeResult As String = Converter.MergeMedia(Merged, Converter(FileID, "OutputFile"), FinalFile, True)
                    If MergeResult <> "" Then MessageBox.Show(MergeResult, "", MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Do
                    Merged = FinalFile
                    FileID += 1
                Loop
            End If

            If MainModule.InsertVideoToMyWebPage And (Converter.Output_FormatTitle = OutputFormatTitle_Webserver_HTML5 Or Converter.Output_FormatTitle = OutputFormatTitle_Webserver_FlashPlayer) Then
                ' One page next to the first video plays every converted video.
                Dim Files As New List(Of String)
                If FinalFile <> "" Then Files.Add(FinalFile)
                Do While FinalFile = "" And Converter(Files.Count, "OutputFile") <> ""
                    Files.Add(Converter(Files.Count, "OutputFile"))
                Loop
                Dim Widths As String = String.Join("°/°", Enumerable.Repeat(Converter.Output_VideoWidth.ToString, Files.Count))
                Dim Heights As String = String.Join("°/°", Enumerable.Repeat(Converter.Output_VideoHeight.ToString, Files.Count))
                Dim PageResult As String = Converter.CreateWebPlayer(String.Join("°/°", Files), Widths, Heights, If(Converter.Output_FormatTitle = OutputFormatTitle_Webserver_HTML5, ConverterControl.WebPlayerType.HTML5_Player, ConverterControl.WebPlayerType.SWF_Player))
                If PageResult <> "" Then MessageBox.Show(PageResult, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

            Form_ElementsStatus()
            If Not CreateDiscOutput() Then Exit Sub
            FinalAction(FinalFile)
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & " (Converter_Completed)", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

End Class
