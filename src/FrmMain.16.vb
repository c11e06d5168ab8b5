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
            With Converter
                .Input_FileName = MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SOURCE_MEDIA_PATH, "")
                .Input_FormatType = CType(MediaTools.GetMediaType(Data), ConverterControl.InputTypeName)
                .Input_Length = Val(MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.LENGTH, ""))
                .Input_VideoWidth = CInt(Val(MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.VIDEO_WIDTH, "")))
                .Input_VideoHeight = CInt(Val(MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.VIDEO_HEIGHT, "")))
                .Input_VideoFPS = Val(MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.VIDEO_FPS, ""))
                .Input_AudioChannels = CStr(Val(MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.AUDIO_NCH, "")))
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
                .Output_FileNameAutoRename = (My.Settings.Setting_OutputFileNameAction = "AutoRename")
                .Output_FileName = Path.Combine(My.Settings.History_SaveVideoFolder, FileList.GetTitle(Converter_FileIndex))
                .Output_Merge = MainModule.MergeOutputFiles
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
    ''' list runs the final action.
    ''' </summary>
    Private Sub Converter_Completed(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Try
            If Converter_UserCancelled Then
                Converter_UserCancelled = False
                FileList.SetStatus(Converter_FileIndex, FileListControl.RowStatus.List_Error)
                AllowToAddFile = True
                Form_ElementsStatus()
                Exit Sub
            End If
            If e.Cancelled Or Converter.ErrorResult <> "" Then
                FileList.SetStatus(Converter_FileIndex, FileListControl.RowStatus.List_Error)
            ElseIf Converter.ConvertPassCurrent < Converter.ConvertPassTotal Then
                Converter.ConvertPassCurrent += 1
                Converter.Start()
                Exit Sub
            Else
                FileList.SetStatus(Converter_FileIndex, FileListControl.RowStatus.List_Done)
            End If
            If Converter_FileIndex < FileList.Count() - 1 Then
                Converter_FileIndex += 1
                StartConversion()
                Exit Sub
            End If
            AllowToAddFile = True
            Timer_RowPulse.Enabled = False
            Form_ElementsStatus()
            If Not CreateDiscOutput() Then Exit Sub
            FinalAction("")
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & " (Converter_Completed)", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

End Class
