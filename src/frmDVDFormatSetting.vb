Imports System.Runtime.InteropServices

''' <summary>
''' The DVD options (the DVD twin of FrmBluraySetting): title, disc size, TV standard, aspect ratio, quality or fit to
''' disc, the menu (none, or one chosen in frmDVDSelectMenu), and the output as a DVD folder, an ISO file or a disc in
''' a recorder. SettingValues comes in as the DVD preset and goes out with these choices in it.
''' </summary>
Partial Public Class frmDVDFormatSetting

#Region "Variables"

    ''' <summary>
    ''' Set True only at the end of a setup run in Activated; until then
    ''' ComboBox_DVDSize_SelectedIndexChanged updates Final_DVDSize but skips the size estimate.
    ''' </summary>
    Private FormIsLoaded As Boolean = False

    ''' <summary>
    ''' Preset text that Activated reads with GetPresetInfo to fill the controls, and that
    ''' Button_Convert_Click rewrites with SetPresetInfo before closing with OK.
    ''' </summary>
    Public SettingValues As String = ""

    ''' <summary>
    ''' Button_Convert_Click stores BURN as MediaTools.DVD, ISO_FILE as "ISO" and DVD_FOLDER as
    ''' "Folder"; Activated maps those strings back to a button.
    ''' </summary>
    Enum DVDOutputType

        BURN

        DVD_FOLDER

        ISO_FILE

    End Enum

    ''' <summary>
    ''' Starts at the 4.7 GB value in MB, the same as list index 1.
    ''' </summary>
    Private Final_DVDSize As Double = 4700
    ''' <summary>
    ''' Changed only by Button_Burn_Click, which Activated also calls to apply the stored output
    ''' type.
    ''' </summary>
    Private Final_DVDOutputType As DVDOutputType = DVDOutputType.DVD_FOLDER
    ''' <summary>
    ''' Margin in MB added to every size estimate (the menu and the disc's own files).
    ''' </summary>
    Private Final_AddExtraFileSizeMB As Double = 20
    ''' <summary>
    ''' The video bitrate in kbps the conversion uses, set by GetTotalDVDSize. Audio takes 192 kbps.
    ''' </summary>
    Private Final_VideoBitrate As Integer = 5000
    ''' <summary>
    ''' In kbps; written as the preset's audio bitrate and subtracted from the fit-to-disc rate, so
    ''' audio and video share the disc.
    ''' </summary>
    Private Const AudioBitrate As Integer = 192

    ''' <summary>
    ''' Sum of every file's duration in whole seconds, built in Activated and used by each size
    ''' estimate.
    ''' </summary>
    Dim TotalMovieTimeInSecond As Long = 0

#End Region

#Region "Form Activated"

    Private Sub frmDVDFormatSetting_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            ' Setup runs once; TotalMovieTimeInSecond is added to and never reset.
            If FormIsLoaded = True Then
                Button_Convert.Enabled = True
                Exit Sub
            End If
            ' Convert stays disabled until setup finishes; on later activations the guard above
            ' re-enables it.
            Button_Convert.Enabled = False

            Dim Title As String = Trim(MediaTools.GetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_DVD_TITLE))
            ' An empty title, or "unknown" in any letter case, is replaced by the default title.
            TextBox_DVDTitle.Text = If(Title = "" Or LCase(Title) = "unknown", MainModule.DVDTemplateDefaultDVDTitle, Title)

            ' The last folder used for a conversion wins; with none saved, the user's Videos
            ' folder is shown.
            If My.Settings.History_SaveVideoFolder <> "" Then
                TextBox_OutputPath.Text = My.Settings.History_SaveVideoFolder
            Else
                TextBox_OutputPath.Text = Environment.GetFolderPath(Environment.SpecialFolder.MyVideos)
            End If

            ' Only recorders IMAPI2 reports as able to write data discs are listed; they are released in FormClosing.
            Dim DiscMaster As New IMAPI2.Interop.MsftDiscMaster2()
            ' When IMAPI2 reports an unsupported environment, no recorder is listed and the
            ' no-recorder branch below applies.
            If DiscMaster.IsSupportedEnvironment Then
                For Each devicePath As String In DiscMaster
                    Dim deviceRecorder As New IMAPI2.Interop.MsftDiscRecorder2()
                    ' InitializeDiscRecorder binds the new COM object to the device path from the
                    ' enumeration before its support is checked.
                    deviceRecorder.InitializeDiscRecorder(devicePath)
                    If New IMAPI2.Interop.MsftDiscFormat2Data().IsRecorderSupported(deviceRecorder) Then
                        ComboBox_Recorder.Items.Add(deviceRecorder)
                    End If
                Next
            End If

            Dim DVDType As String = Trim(MediaTools.GetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_DVD_OUTPUT_TYPE))
            If ComboBox_Recorder.Items.Count > 0 Then
                ' Selecting the first recorder means Convert finds a SelectedItem to take the
                ' drive name from.
                ComboBox_Recorder.SelectedIndex = 0
            Else
                ' With no recorder Burn stays disabled, and a stored disc output falls back to the folder.
                Button_Burn.BackColor = SkinColors.Color_ButtonDisable
                If DVDType = MediaTools.DVD Then DVDType = "Folder"
            End If
            ' Reuses the output button handler to apply the stored type: MediaTools.DVD picks
            ' Burn, "ISO" picks ISO, and anything else, empty included, picks Folder. It runs
            ' after the recorder check, so a stored disc output with no recorder already reads
            ' "Folder" and the Burn error message is not shown.
            Button_Burn_Click(If(DVDType = MediaTools.DVD, Button_Burn, If(DVDType = "ISO", Button_ISO, Button_Folder)), EventArgs.Empty)

            ComboBox_DVDSize.Items.Clear()
            ComboBox_DVDSize.Items.Add(My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Activated_MiniDVD14GB & "")
            ComboBox_DVDSize.Items.Add(My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Activated_StandardDVD47GB & "")
            ComboBox_DVDSize.Items.Add(My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Activated_DoubleLayerDVD85GB & "")
            ' The preset stores the size as text such as "4.7GB"; any value other than "1.4GB" or
            ' "8.5GB" selects 4.7 GB. Setting SelectedIndex raises SelectedIndexChanged, which
            ' sets Final_DVDSize but skips the estimate because FormIsLoaded is still False.
            Select Case Trim(MediaTools.GetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_DVD_DISC_SIZE))
                Case "1.4GB" : ComboBox_DVDSize.SelectedIndex = 0
                Case "8.5GB" : ComboBox_DVDSize.SelectedIndex = 2
                Case Else : ComboBox_DVDSize.SelectedIndex = 1
            End Select

            ' A stored height of 576 selects PAL at index 1, which Convert turns back into 720x576
            ' at 25 fps; any other height selects index 0, NTSC.
            ComboBox_TVStandard.SelectedIndex = If(Val(MediaTools.GetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_VIDEO_HEIGHT)) = 576, 1, 0)
            ComboBox_AspectRatio.SelectedIndex = If(Trim(MediaTools.GetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_VIDEO_ASPECT)) = "16:9", 1, 0)
            ComboBox_Quality.Items.Clear()
            ComboBox_Quality.Items.Add(My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_Standard & "")
            ComboBox_Quality.Items.Add(My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_High & "")
            Dim Quality As String = Trim(MediaTools.GetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_DVD_QUALITY))
            ' A stored "FitToDisc" checks the box and leaves the quality list on Standard, since
            ' only "High" selects index 1.
            ComboBox_Quality.SelectedIndex = If(Quality = "High", 1, 0)
            CheckBox_FitToDisc.Checked = (Quality = "FitToDisc")

            ' The menu chosen last time stays until No Menu is clicked.
            Button_NoMenu.BackColor = If(MainModule.SelectedDVDMenuSource = "", SkinColors.Color_ButtonSelected, SkinColors.Color_Button)
            Button_ChooseMenu.BackColor = If(MainModule.SelectedDVDMenuSource = "", SkinColors.Color_Button, SkinColors.Color_ButtonSelected)

            For J As Integer = 0 To MainModule.FileList.Count - 1
                ' A trim duration of -1 (or none, "N/A") means no trim, so the full length is counted, rounded up.
                If Val(MediaTools.GetMediaInfo(MainModule.FileList.GetFileData(J), MediaTools.MediaInfoType.EDIT_TRIM_DURATION, "")) <= 0 Then
                    ' Each file is rounded up before it is added, so three files of 10.2 seconds
                    ' count as 33 seconds, not 31.
                    TotalMovieTimeInSecond += Math.Ceiling(Val(MediaTools.GetMediaInfo(MainModule.FileList.GetFileData(J), MediaTools.MediaInfoType.LENGTH, "")))
                Else
                    TotalMovieTimeInSecond += Math.Ceiling(Val(MediaTools.GetMediaInfo(MainModule.FileList.GetFileData(J), MediaTools.MediaInfoType.EDIT_TRIM_DURATION, "")))
                End If
            Next
            ' 86399 seconds is 23:59:59; the "h" format shows only the hours within a day, so
            ' longer totals leave the label empty instead of showing a wrong time.
            Label_TotalTime.Text = If(TotalMovieTimeInSecond > 86399, "", TimeSpan.FromSeconds(TotalMovieTimeInSecond).ToString("h\:mm\:ss"))

            ' First estimate, run once every control above holds its stored value; later changes
            ' go through ComboBox_DVDSize_SelectedIndexChanged.
            GetTotalDVDSize(Final_DVDSize, TotalMovieTimeInSecond, Final_AddExtraFileSizeMB)
            FormIsLoaded = True
            Button_Convert.Enabled = True
        Catch ex As Exception
            ' A failure here leaves FormIsLoaded False and Convert disabled, so the next
            ' activation runs the setup again.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(ex.Message + Chr(10), LogsSection.ErrorMsg)
        End Try
    End Sub

#End Region

#Region "Form load, closing, keys"

    ''' <summary>
    ''' Load runs before the first Activated and sets only the skin and the localized captions;
    ''' Activated fills in the values.
    ''' </summary>
    Private Sub frmDVDFormatSetting_Load(sender As Object, e As EventArgs) Handles Me.Load
        SkinColors.SkinColor_Update(Me)
        Me.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_ConvertToDVD
        Label_DVDTitle.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_DVDTitle
        Label_ChooseDVDSize.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_DVDSize
        Label_TVStandard.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_TVStandard
        Label_AspectRatio.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_AspectRatio
        Label_Quality.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_Quality
        CheckBox_FitToDisc.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_FitToDisc
        Button_NoMenu.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_NoMenu
        Button_ChooseMenu.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_ChooseDVDMenu
        Label_Destination.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_Destination
        Label_Output.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_DVDFolder
        Button_Folder.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_Folder
        Button_ISO.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_ISOFile
        Button_Burn.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_Burn
        Button_OpenOutput.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_OpenFolder
        Button_Convert.Text = My.Resources.GlobalString.Button_Convert
    End Sub

    Private Sub frmDVDFormatSetting_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            'release all the com object that hold the drive lock
            For Each deviceRecorder As Object In ComboBox_Recorder.Items
                ' IsComObject skips any item that is not a COM wrapper, so only the IMAPI2
                ' recorder objects are released.
                If Marshal.IsComObject(deviceRecorder) Then Marshal.ReleaseComObject(deviceRecorder)
            Next
        Catch ex As Exception
            LogsForm_Add(String.Concat(ex.Message, Chr(10)), LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Escape closes without setting DialogResult to OK, so SettingValues is not rewritten.
    ''' </summary>
    Private Sub frmDVDFormatSetting_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub ComboBox_Recorder_Format(sender As Object, e As ListControlConvertEventArgs) Handles ComboBox_Recorder.Format
        Try
            ' Items hold the recorder objects themselves: the volume paths and the product id are shown.
            Dim recorder As IMAPI2.Interop.IDiscRecorder2 = CType(e.ListItem, IMAPI2.Interop.IDiscRecorder2)
            ' When a drive has several volume paths, they are joined with commas before the
            ' product id.
            e.Value = String.Format("{0} - {1}", String.Join(",", recorder.VolumePathNames), recorder.ProductId)
        Catch ex As Exception
            LogsForm_Add(String.Concat(ex.Message, Chr(10)), LogsSection.ErrorMsg)
        End Try
    End Sub

#End Region

#Region "Menu"

    ''' <summary>
    ''' Serves both menu buttons: Choose Menu opens the designer, No Menu clears the shared menu
    ''' state, and either way the clicked button is highlighted.
    ''' </summary>
    Private Sub Button_NoMenu_Click(sender As Object, e As EventArgs) Handles Button_NoMenu.Click, Button_ChooseMenu.Click
        If sender Is Button_ChooseMenu Then
            ' The menu designer writes MainModule.SelectedDVDMenuSource and DVDTemplateSnapshot on OK only.
            Dim MenuForm As New frmDVDSelectMenu With {.DVDTitle = TextBox_DVDTitle.Text}
            ' A cancelled designer leaves the highlight and the shared menu state as they were.
            If MenuForm.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Else
            MainModule.SelectedDVDMenuSource = ""
            ' With the source empty, Activated highlights No Menu the next time this form is set
            ' up.
            MainModule.DVDTemplateSnapshot = Nothing
        End If
        Button_NoMenu.BackColor = SkinColors.Color_Button
        Button_ChooseMenu.BackColor = SkinColors.Color_Button
        ' sender is a late-bound Object, so BackColor is resolved at run time on whichever button
        ' was clicked.
        sender.BackColor = SkinColors.Color_ButtonSelected
    End Sub

#End Region

#Region "Button Convert"

    Private Sub Button_Convert_Click(sender As System.Object, e As System.EventArgs) Handles Button_Convert.Click
        Try
            ' GetTotalDVDSize sets this color when the estimate is larger than the chosen disc.
            If Button_Convert.BackColor = SkinColors.Color_ButtonDisable Then
                MessageBox.Show(My.Resources.GlobalString.frmDVDFormatSetting_GetTotalDVDSize_ThereIsNotEnoughSpaceInTheDisc, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' A relative entry goes under the last saved folder, so "MyDVD" under C:\Videos
            ' becomes C:\Videos\MyDVD; Path.Combine returns an absolute path unchanged.
            TextBox_OutputPath.Text = System.IO.Path.Combine(My.Settings.History_SaveVideoFolder, TextBox_OutputPath.Text)
            If Not My.Computer.FileSystem.DirectoryExists(TextBox_OutputPath.Text) Then
                Try
                    ' If the folder cannot be created, the error is reported, the box gets focus
                    ' and the conversion does not start.
                    My.Computer.FileSystem.CreateDirectory(TextBox_OutputPath.Text)
                Catch ex As Exception
                    MessageBox.Show(TextBox_OutputPath.Text + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TextBox_OutputPath.Focus()
                    Exit Sub
                End Try
            End If

            ' AvailableFreeSpace is in bytes, so the floor is about 1 MB.
            If Val(MainModule.GetDriveFreeSize(TextBox_OutputPath.Text, MainModule.ShowDiscSize.Bytes)) < 1000000 Then
                MessageBox.Show(My.Resources.GlobalString.frmDVDFormatSetting_Button_Convert_Click_NotEnoughDiskSpaceAvailable + " " + My.Resources.GlobalString.frmDVDFormatSetting_Button_Convert_Click_YouCanFreeUpSpaceOnTheHardDriveOrChooseAnotherOutputFolder, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' A blank title falls back to the default, as it does in Activated.
            If Trim(TextBox_DVDTitle.Text) = "" Then TextBox_DVDTitle.Text = MainModule.DVDTemplateDefaultDVDTitle

            'Save output folder to register
            My.Settings.History_SaveVideoFolder = TextBox_OutputPath.Text

            Dim PAL As Boolean = (ComboBox_TVStandard.SelectedIndex = 1)
            ' Inverse of the mapping Activated applies to the stored output type, so the choice is
            ' restored next time.
            Dim OutputType As String = If(Final_DVDOutputType = DVDOutputType.BURN, MediaTools.DVD, If(Final_DVDOutputType = DVDOutputType.ISO_FILE, "ISO", "Folder"))
            ' Fit to disc takes precedence over the quality list and is stored as its own quality
            ' value, which Activated reads back into the checkbox.
            Dim Quality As String = If(CheckBox_FitToDisc.Checked, "FitToDisc", If(ComboBox_Quality.SelectedIndex = 1, "High", "Standard"))
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_FORMAT_TYPE, MediaTools.OutputFormat_DVD)
            ' DVD video: MPEG-2 and AC-3 in a DVD program stream (GetFormatInfo's "DVD" entry); after Format Type, whose
            ' line GetPresetInfo would read as the format if it came last.
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_FORMAT, MediaTools.OutputFormat_DVD)
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_VIDEO_CODEC, "mpeg2video")
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_AUDIO_CODEC, "ac3")
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_AUDIO_CHANNELS, "2")
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_AUDIO_SAMPLE_RATE, "48000")
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_AUDIO_BITRATE, AudioBitrate.ToString)
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_DVD_TITLE, TextBox_DVDTitle.Text)
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_DVD_OUTPUT_TYPE, OutputType)
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_DVD_QUALITY, Quality)
            ' 4700 / 1000 formatted with "0.0" gives "4.7GB", and 1400 and 8500 give "1.4GB" and
            ' "8.5GB", the exact strings Activated matches. The invariant culture keeps the dot
            ' where the decimal separator is a comma.
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_DVD_DISC_SIZE, (Final_DVDSize / 1000).ToString("0.0", Globalization.CultureInfo.InvariantCulture) & "GB")
            ' Frame size and rate follow the TV standard: 720x576 at 25 fps for PAL, 720x480 at
            ' 29.97 fps for NTSC.
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_VIDEO_WIDTH, "720")
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_VIDEO_HEIGHT, If(PAL, "576", "480"))
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_VIDEO_FPS, If(PAL, "25", "29.97"))
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_VIDEO_ASPECT, CStr(ComboBox_AspectRatio.SelectedItem))
            ' The rate chosen by the last GetTotalDVDSize call, either fit to disc or from the
            ' quality list.
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_VIDEO_BITRATE, Final_VideoBitrate.ToString)
            ' Whenever a recorder is listed, one is selected, so the drive name is written
            ' whatever the output type; it is the recorder's first volume path.
            If ComboBox_Recorder.SelectedItem IsNot Nothing Then
                SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_DVD_DRIVE_NAME, CStr(CType(ComboBox_Recorder.SelectedItem, IMAPI2.Interop.IDiscRecorder2).VolumePathNames(0)))
            End If

            ' OK tells the caller that SettingValues now holds the choices.
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(ex.Message + " (frmDVDFormatSetting)", LogsSection.ErrorMsg)
        End Try
    End Sub

#End Region

#Region "Output folder"

    ''' <summary>
    ''' One handler for both buttons: Open shows the folder in Explorer, and Browse lets the user
    ''' pick a new one.
    ''' </summary>
    Private Sub Button_OpenOutput_Click(sender As Object, e As EventArgs) Handles Button_OutputBrowse.Click, Button_OpenOutput.Click
        Try
            If sender Is Button_OpenOutput Then
                Process.Start("explorer.exe", TextBox_OutputPath.Text)
            Else
                Dim DialogFolder As New FolderBrowserDialog With {.ShowNewFolderButton = True, .SelectedPath = TextBox_OutputPath.Text,
                    .Description = My.Resources.GlobalString.frmDVDFormatSetting_Button_OpenOutput_Click_PleaseSelectAFolder}
                ' Cancelling the dialog leaves the path unchanged.
                If DialogFolder.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then TextBox_OutputPath.Text = DialogFolder.SelectedPath
            End If
        Catch ex As Exception
            ' sender.name is late-bound, so the log names the button whose action failed.
            LogsForm_Add(ex.Message + " - " & sender.name, LogsSection.ErrorMsg)
        End Try
    End Sub

#End Region

#Region "DVD size and quality"

    ''' <summary>
    ''' Sets the video bitrate (Standard 5000, High 8000 kbps; with fit to disc the rate that fills the disc, from
    ''' 1000 to 8000), then shows the estimate against the disc size, the size bar and the resulting quality.
    ''' </summary>
    Public Sub GetTotalDVDSize(DiscSizeInMB As Double, TotalTimeInSecond As Long, Optional AddExtraSizeInMB As Double = 0)
        Try
            ' MB times 8000 gives kilobits, dividing by seconds gives the total kbps, and audio is
            ' then subtracted. For 4.7 GB with the 20 MB margin and 7200 s: 4680 x 8000 / 7200 =
            ' 5200, minus 192 is 5008 kbps. At 3600 s the result would be 10208, which is capped
            ' to 8000. Zero seconds skips the formula, so there is no division by zero.
            If CheckBox_FitToDisc.Checked And TotalTimeInSecond > 0 Then
                Final_VideoBitrate = CInt(Math.Max(1000, Math.Min(8000, (DiscSizeInMB - AddExtraSizeInMB) * 8000 / TotalTimeInSecond - AudioBitrate)))
            Else
                Final_VideoBitrate = If(ComboBox_Quality.SelectedIndex = 1, 8000, 5000)
            End If
            ' The quality list is disabled while fit to disc sets the rate.
            ComboBox_Quality.Enabled = Not CheckBox_FitToDisc.Checked

            ' kbps times seconds, in MB of 1000 KB as the disc sizes are.
            Dim totalSize As Double = TotalTimeInSecond * (Final_VideoBitrate + AudioBitrate) / 8000 + AddExtraSizeInMB

            ' Disc MB per pixel sets the bar scale. In the fit-to-disc example, 7200 s at 5008 +
            ' 192 kbps gives 7200 x 5200 / 8000 + 20 = 4700 MB. On a 400-pixel panel with a 4.7 GB
            ' disc, each pixel is 11.75 MB, so 2350 MB gives Ceiling(200) - 1 = 199.
            Dim LeftWidth As Long = Math.Ceiling(totalSize / (DiscSizeInMB / Panel_SizeMain.Width)) - 1
            Panel_SizeProgress.Visible = True
            ' Past the full width, the red panel inside the green one shows the excess.
            If LeftWidth >= Panel_SizeMain.Width Then
                Panel_SizeProgressOver.Visible = True
                ' For 7050 MB on that panel LeftWidth is 599, so the red panel is 199 pixels wide
                ' and the green one is held at 398.
                Panel_SizeProgressOver.Width = LeftWidth - Panel_SizeMain.Width
                LeftWidth = Panel_SizeMain.Width - 2
            Else
                Panel_SizeProgressOver.Visible = False
            End If
            Panel_SizeProgress.Width = LeftWidth

            ' Convert's back color is the over-capacity flag Button_Convert_Click checks.
            Button_Convert.BackColor = If(totalSize > DiscSizeInMB, SkinColors.Color_ButtonDisable, SkinColors.Color_Button)

            ' Shows the estimate against the disc, each in GB of 1000 MB, so 4700 MB shows as 4.7.
            Label_DVDSize.Text = (totalSize / 1000).ToString("#0.##") + " " + My.Resources.GlobalString.RoundObjectSize_GB + " X " + (DiscSizeInMB / 1000).ToString("#0.##") + " " + My.Resources.GlobalString.RoundObjectSize_GB
            ' Below 2500 kbps is low, below 4500 medium and below 6500 good, otherwise high;
            ' Standard's 5000 shows good and High's 8000 shows high.
            If Final_VideoBitrate < 2500 Then
                Label_VideoQuality.Text = My.Resources.GlobalString.frmDVDFormatSetting_GetTotalDVDSize_LowQuality
            ElseIf Final_VideoBitrate < 4500 Then
                Label_VideoQuality.Text = My.Resources.GlobalString.frmDVDFormatSetting_GetTotalDVDSize_MediumQuality
            ElseIf Final_VideoBitrate < 6500 Then
                Label_VideoQuality.Text = My.Resources.GlobalString.frmDVDFormatSetting_GetTotalDVDSize_GoodQuality
            Else
                Label_VideoQuality.Text = My.Resources.GlobalString.frmDVDFormatSetting_GetTotalDVDSize_HighQuality
            End If
        Catch ex As Exception
            LogsForm_Add(String.Concat(ex.Message, Chr(10)), LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Shared by the size list, the quality list and the fit-to-disc box, so a change to any of
    ''' them re-runs the estimate.
    ''' </summary>
    Private Sub ComboBox_DVDSize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_DVDSize.SelectedIndexChanged, ComboBox_Quality.SelectedIndexChanged, CheckBox_FitToDisc.CheckedChanged
        ' Index 0 is 1.4 GB, 1 is 4.7 GB and 2 is 8.5 GB, in MB of 1000 per GB.
        Select Case ComboBox_DVDSize.SelectedIndex
            Case 0 : Final_DVDSize = 1400
            Case 1 : Final_DVDSize = 4700
            Case 2 : Final_DVDSize = 8500
        End Select
        ' Any other index, such as -1, keeps the previous size. During setup the estimate is
        ' skipped here and runs once at the end of Activated.
        If FormIsLoaded Then GetTotalDVDSize(Final_DVDSize, TotalMovieTimeInSecond, Final_AddExtraFileSizeMB)
    End Sub

#End Region

#Region "Set output to DVD folder, ISO or disc"

    ''' <summary>
    ''' Serves the three output buttons and is called by Activated with the button for the stored
    ''' type; it shows the recorder list or the folder box and sets Final_DVDOutputType.
    ''' </summary>
    Private Sub Button_Burn_Click(sender As Object, e As EventArgs) Handles Button_Burn.Click, Button_ISO.Click, Button_Folder.Click
        ' The disable color marks a missing recorder, and keeps the earlier choice.
        If sender Is Button_Burn And Button_Burn.BackColor = SkinColors.Color_ButtonDisable Then
            MessageBox.Show(Me, My.Resources.GlobalString.frmBurnDisc_StartUp_CouldNotFindDiscRecorder, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add("Could not find disc writer" & sender.name, LogsSection.ErrorMsg)
            Exit Sub
        End If

        ' Burn shows the recorder list in place of the output folder.
        TextBox_OutputPath.Visible = sender IsNot Button_Burn
        Button_OpenOutput.Visible = sender IsNot Button_Burn
        Button_OutputBrowse.Visible = sender IsNot Button_Burn
        ComboBox_Recorder.Visible = sender Is Button_Burn
        If sender Is Button_Burn Then
            Label_Output.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Activated_DiscRecorder
            Final_DVDOutputType = DVDOutputType.BURN
        ElseIf sender Is Button_ISO Then
            Label_Output.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_ISOFile
            Final_DVDOutputType = DVDOutputType.ISO_FILE
        Else
            Label_Output.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_DVDFolder
            Final_DVDOutputType = DVDOutputType.DVD_FOLDER
        End If

        ' Burn's disable color is kept when the highlights are reset, so the check above still
        ' applies on later clicks.
        If Button_Burn.BackColor <> SkinColors.Color_ButtonDisable Then Button_Burn.BackColor = SkinColors.Color_Button
        Button_ISO.BackColor = SkinColors.Color_Button
        Button_Folder.BackColor = SkinColors.Color_Button
        ' The clicked button is highlighted last, after the others have been reset.
        sender.BackColor = SkinColors.Color_ButtonSelected
    End Sub

#End Region

End Class
