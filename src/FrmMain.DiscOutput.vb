Imports System.IO

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The end of a disc job, once every row is converted: the DVD is authored from the titles (with the menu chosen in
    ''' frmDVDSelectMenu, when there is one) or the Blu-ray folder is muxed, then it is kept as the folder, written to
    ''' an ISO file in the output folder, or burned to the chosen recorder, as the preset's output type says. Returns
    ''' False, after telling the user, when a step failed; other output returns True at once.
    ''' </summary>
    Private Function CreateDiscOutput() As Boolean
        Dim Preset As String = MainModule.OutputFormatSetting_Current
        Dim Msg As String = ""
        Try
            Dim OutputType, Title, DriveName As String
            ' ISO and disc output are made in the temp folder first, from an empty folder.
            Dim DiscFolder As String = Path.Combine(MainModule.TempFolder, "DISC")
            If Directory.Exists(DiscFolder) Then Directory.Delete(DiscFolder, True)
            If Converter.Output_FormatType = MediaTools.OutputFormat_DVD Then
                OutputType = Trim(MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_DVD_OUTPUT_TYPE))
                Title = Trim(MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_DVD_TITLE))
                DriveName = Trim(MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_DVD_DRIVE_NAME))
                If OutputType = "Folder" Then DiscFolder = Converter.Output_DestFolder.TrimEnd("\"c, "/"c)
                Dim TVSystem As String = If(Val(MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_VIDEO_HEIGHT)) = 576, "pal", "ntsc")
                Dim Aspect As String = If(Trim(MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_VIDEO_ASPECT)) = "16:9", "16:9", "4:3")
                ' The menu has a button for each title on its page.
                Dim Buttons As Integer = 0
                If MainModule.SelectedDVDMenuSource <> "" And MainModule.DVDTemplateSnapshot IsNot Nothing Then
                    Buttons = Math.Min(FileList.Count(), CInt(Val(MediaTools.GetDVDMenuDesignTag(MainModule.SelectedDVDMenuSource, "TitlePerPage", "0"))))
                    Msg = Converter.CreateDVDMenu(MainModule.DVDTemplateSnapshot, MainModule.SelectedDVDMenuSource, TVSystem, Aspect, Buttons)
                End If
                If Msg = "" Then Msg = Converter.CreateDVDAuthor(DiscFolder, TVSystem, Aspect, FileList.Count(), Buttons)
            ElseIf Converter.Output_FormatType = MediaTools.OutputFormat_BluRay Then
                OutputType = Trim(MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_BLURAY_OUTPUT_TYPE))
                Title = Trim(MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_BLURAY_TITLE))
                DriveName = Trim(MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_BLURAY_DRIVE_NAME))
                If OutputType = "Folder" Then DiscFolder = Converter.Output_DestFolder.TrimEnd("\"c, "/"c)
                Msg = Converter.CreateBlurayMuxing(DiscFolder)
            Else
                Return True
            End If

            ' GetPresetInfo answers "unknown" for a preset without a title.
            If LCase(Title) = "unknown" Then Title = ""
            If Msg = "" And OutputType = "ISO" Then
                Dim IsoFile As String = Path.Combine(My.Settings.History_SaveVideoFolder, If(Title = "", Converter.Output_FormatType, Title) & ".iso")
                Msg = Converter.CreateISO(DiscFolder, Title, Converter.GetOutputFileName(IsoFile))
            ElseIf Msg = "" And OutputType = MediaTools.DVD Then
                Msg = BurnFolder(DiscFolder, DriveName)
            End If
        Catch ex As Exception
            Msg = ex.Message
        End Try
        If Msg = "" Then Return True
        MainModule.LogsForm_Add(Msg & " (CreateDiscOutput)", MainModule.LogsSection.ErrorMsg)
        MessageBox.Show(Msg, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function

    ''' <summary>
    ''' Burns the folder's files onto the disc in the recorder whose volume path is DriveName (the first recorder when
    ''' none is named), through IMAPI2: a file system image of the folder written by the data-disc format.
    ''' </summary>
    Private Function BurnFolder(Folder As String, DriveName As String) As String
        For Each RecorderId As String In New IMAPI2.Interop.MsftDiscMaster2()
            Dim Recorder As New IMAPI2.Interop.MsftDiscRecorder2()
            Recorder.InitializeDiscRecorder(RecorderId)
            If DriveName = "" Or LCase(DriveName) = "unknown" Or Array.IndexOf(Recorder.VolumePathNames, DriveName) >= 0 Then
                Dim Image As New IMAPI2.Interop.MsftFileSystemImage()
                Image.Root.AddTree(Folder, False)
                Dim Format As New IMAPI2.Interop.MsftDiscFormat2Data() With {.Recorder = Recorder, .ClientName = My.Application.Info.ProductName}
                Format.Write(Image.CreateResultImage().ImageStream)
                Return ""
            End If
        Next
        Return My.Resources.GlobalString.frmBurnDisc_StartUp_CouldNotFindDiscRecorder & " " & DriveName
    End Function

End Class
