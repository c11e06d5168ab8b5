' A dialog that gathers Blu-ray output settings into the preset string SettingValues. The first
' activation does the setup, guarded by FormIsLoaded. It reads the title and output type from the
' preset, lists the IMAPI2 disc recorders, and sums the play time of every file in
' MainModule.FileList. GetTotalBluraySize turns that time into a size estimate shown as a bar. The
' Convert button's back colour doubles as an "over capacity" flag, and Burn's back colour doubles
' as a "no recorder" flag, which the click handlers read back. Convert checks the output folder,
' writes fixed codec values and the chosen options into SettingValues, sets DialogResult to OK and
' closes; FormClosing releases the recorder COM objects held in the combobox.
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Partial Public Class FrmBluraySetting

#Region "Variables"

    ''' <summary>
    ''' Activated fires every time the form regains focus, for example after the folder dialog
    ''' closes, so this flag limits the setup to one successful pass.
    ''' </summary>
    Private FormIsLoaded As Boolean = False

    ''' <summary>
    ''' Preset text read through MediaTools.GetPresetInfo during setup and rewritten entry by entry
    ''' through SetPresetInfo on Convert.
    ''' </summary>
    Public SettingValues As String = ""

    ''' <summary>
    ''' Chosen by the three output buttons and mapped back to the preset strings "ISO", "Folder" or
    ''' MediaTools.BluRay when Convert runs.
    ''' </summary>
    Enum BlurayOutputType

        BURN

        BLURAY_FOLDER

        ISO_FILE

    End Enum

    Private Final_BlurayWidth As Integer = 1920
    Private Final_BlurayHeight As Integer = 1080
    ''' <summary>
    ''' Disc capacity in MB: 25000 or 50000, set by the size combobox. Dividing by 1000 gives the
    ''' "25GB"/"50GB" preset text.
    ''' </summary>
    Private Final_BluraySize As Double = 25000
    Private Final_BlurayOutputType As BlurayOutputType = BlurayOutputType.BLURAY_FOLDER
    ''' <summary>
    ''' Added to every size estimate before it is compared with the disc capacity.
    ''' </summary>
    Private Final_AddExtraFileSizeMB As Double = 150

    Dim MenuImageRes As New dvdmenu.Images

    ''' <summary>
    ''' Whole seconds summed over all files during setup and reused by every later size
    ''' recalculation.
    ''' </summary>
    Dim TotalMovieTimeInSecond As Long = 0

#End Region

#Region "Form Activated"

    Private Sub FrmBluraySetting_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        Try

            ' Later activations only re-enable Convert and keep the user's current choices.
            If FormIsLoaded = True Then
                Button_Convert.Enabled = True
                Exit Sub
            End If

            ' Kept disabled until setup finishes at the end of the Try, so Convert cannot run with
            ' half-filled controls.
            Button_Convert.Enabled = False

            ' GetPresetInfo answers "unknown" (or "Unknown" when blank) for a preset without a title.
            If LCase(MediaTools.GetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_BLURAY_TITLE)) = "unknown" Or MediaTools.GetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_BLURAY_TITLE) = "MyBluRay" Then
                TextBox_BlurayTitle.Text = My.Resources.GlobalString.FrmBluraySetting_FrmBluraySetting_Activated_MyBluray
            Else
                TextBox_BlurayTitle.Text = MediaTools.GetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_BLURAY_TITLE)
            End If

            ' Makes sure the preset folder exists under the roaming application-data folder, built
            ' from company, product and the Preset_Folder_Name setting.
            Dim MyVideoSettingFolder As String = String.Concat(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "\", My.Application.Info.CompanyName, "\", My.Application.Info.ProductName, "\", My.Settings.Preset_Folder_Name, "\")

            If My.Computer.FileSystem.DirectoryExists(MyVideoSettingFolder) = False Then
                My.Computer.FileSystem.CreateDirectory(MyVideoSettingFolder)
            End If

            If My.Settings.History_SaveVideoFolder <> "" Then
                TextBox_OutputPath.Text = My.Settings.History_SaveVideoFolder
            Else
                TextBox_OutputPath.Text = Environment.GetFolderPath(Environment.SpecialFolder.MyVideos)
            End If

            ' The output path always ends in a backslash, matching what the browse handler stores.
            If Microsoft.VisualBasic.Right(TextBox_OutputPath.Text, 1) <> "\" Then
                TextBox_OutputPath.Text = TextBox_OutputPath.Text + "\"
            End If

            Dim DiscMaster As IMAPI2.Interop.MsftDiscMaster2 = Nothing

            DiscMaster = New IMAPI2.Interop.MsftDiscMaster2()
            ' Without IMAPI2 support, burning is unavailable. Painting Burn with the disabled
            ' colour is the flag Button_Burn_Click checks, and forcing the type to "Folder" steers
            ' the branch below.
            If DiscMaster.IsSupportedEnvironment = False Then

                ComboBox_Recorder.Visible = False

                Button_Burn.BackColor = SkinColors.Color_ButtonDisable

                SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_BLURAY_OUTPUT_TYPE, "Folder")

            Else

                Dim deviceRecorder As IMAPI2.Interop.MsftDiscRecorder2
                Dim devicePath As String = ""

                ' Enumerating the disc master yields device ID strings. Each one is turned into a
                ' recorder and kept only if a format object accepts it, so the combobox items are
                ' live COM recorders.
                For Each devicePath In DiscMaster

                    deviceRecorder = New IMAPI2.Interop.MsftDiscRecorder2()

                    deviceRecorder.InitializeDiscRecorder(devicePath)

                    If New IMAPI2.Interop.MsftDiscFormat2Data().IsRecorderSupported(deviceRecorder) Then
                        ComboBox_Recorder.Items.Add(deviceRecorder)
                    End If

                Next

                If ComboBox_Recorder.Items.Count > 0 Then

                    ' Selecting the first recorder raises DevicesComboBox_SelectedIndexChanged,
                    ' which checks support again.
                    ComboBox_Recorder.SelectedIndex = 0

                Else

                    ' Same fallback as an unsupported environment: no usable recorder means folder
                    ' output.
                    ComboBox_Recorder.Visible = False

                    Button_Burn.BackColor = SkinColors.Color_ButtonDisable

                    SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_BLURAY_OUTPUT_TYPE, "Folder")

                End If

            End If

            Dim BlurayType As String = MediaTools.GetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_BLURAY_OUTPUT_TYPE)

            ' Only "Disc" and "ISO" are recognised; any other value, including "Unknown", selects
            ' folder output.
            If BlurayType = "Disc" Then

                Button_Burn.BackColor = SkinColors.Color_ButtonSelected
                Final_BlurayOutputType = BlurayOutputType.BURN

                ' Load has already set the folder label, so the disc case overrides it here.
                Label_Output.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Activated_DiscRecorder

                TextBox_OutputPath.Visible = False
                Button_OpenOutput.Visible = False
                Button_OutputBrowse.Visible = False

                ComboBox_Recorder.Visible = True

            ElseIf BlurayType = "ISO" Then

                Button_ISO.BackColor = SkinColors.Color_ButtonSelected
                Final_BlurayOutputType = BlurayOutputType.ISO_FILE

            Else

                Button_Folder.BackColor = SkinColors.Color_ButtonSelected
                Final_BlurayOutputType = BlurayOutputType.BLURAY_FOLDER

            End If

            ' Item order is fixed: index 0 is 25 GB and index 1 is 50 GB, which
            ' ComboBox_BluraySize_SelectedIndexChanged relies on.
            ComboBox_BluraySize.Items.Clear()
            ComboBox_BluraySize.Items.Add(My.Resources.GlobalString.FrmBluraySetting_FrmBluraySetting_Activated_StandardBD25GB & "")
            ComboBox_BluraySize.Items.Add(My.Resources.GlobalString.FrmBluraySetting_FrmBluraySetting_Activated_DoubleLayerBD50GB & "")

            If MediaTools.GetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_BLURAY_DISC_SIZE) = "50GB" Then
                ComboBox_BluraySize.SelectedIndex = 1
            Else
                ComboBox_BluraySize.SelectedIndex = 0
            End If

            For J As Integer = 0 To MainModule.FileList.Count - 1

                ' A trim duration of -1 (or none, "N/A") means no trim, so the full length is counted. Each file is
                ' rounded up, so 10.2 s counts as 11.
                If Val(MediaTools.GetMediaInfo(MainModule.FileList.GetFileData(J), MediaTools.MediaInfoType.EDIT_TRIM_DURATION, "")) <= 0 Then
                    TotalMovieTimeInSecond += Math.Ceiling(Val(MediaTools.GetMediaInfo(MainModule.FileList.GetFileData(J), MediaTools.MediaInfoType.LENGTH, "")))
                Else
                    TotalMovieTimeInSecond += Math.Ceiling(Val(MediaTools.GetMediaInfo(MainModule.FileList.GetFileData(J), MediaTools.MediaInfoType.EDIT_TRIM_DURATION, "")))
                End If

            Next

            Dim TotalDVDTimeTimeSpan As TimeSpan = TimeSpan.FromSeconds(TotalMovieTimeInSecond)

            ' 86400 seconds is one day, and TimeSpan.Hours wraps after 23, so totals of a day or
            ' more leave the label blank instead of showing a wrong time.
            If TotalMovieTimeInSecond > 86399 Then
                Label_TotalTime.Text = ""
            Else
                Label_TotalTime.Text = String.Format("{0:0}:{1:00}:{2:00}", _
                         TotalDVDTimeTimeSpan.Hours, _
                         TotalDVDTimeTimeSpan.Minutes, _
                         TotalDVDTimeTimeSpan.Seconds)
            End If

            ' Final_BluraySize comes from the size handler raised above, so this draws the bar and
            ' sets Convert's colour flag for the real total.
            GetTotalBluraySize(Final_BluraySize, TotalMovieTimeInSecond, Final_AddExtraFileSizeMB)

            FormIsLoaded = True

            Button_Convert.Enabled = True

        Catch ex As Exception

            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(ex.Message + Chr(10), LogsSection.ErrorMsg)

        End Try

    End Sub

#End Region

#Region "Form closed"

    Private Sub FrmBluraySetting_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed

        ' The form disposes itself only when CloseReason is UserClosing; other close reasons leave
        ' disposal to the form's owner.
        If e.CloseReason = CloseReason.UserClosing Then
            MyBase.Dispose()
        End If

    End Sub

#End Region

#Region "Form closing"

    Private Sub FrmBluraySetting_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Dim deviceRecorder As IMAPI2.Interop.MsftDiscRecorder2 = Nothing

        Try

            'release all the com object that hold the drive lock
            For Each deviceRecorder In ComboBox_Recorder.Items
                ' Each recorder added during setup holds a COM reference, which is released here.
                ' Non-COM or empty items are skipped.
                If Not deviceRecorder Is Nothing AndAlso Marshal.IsComObject(deviceRecorder) Then
                    Marshal.ReleaseComObject(deviceRecorder)
                End If
            Next

        Catch ex As Exception

            LogsForm_Add(String.Concat(ex.Message, Chr(10)), LogsSection.ErrorMsg)

        End Try

    End Sub

#End Region

#Region "Form KeyDown"

    Private Sub FrmBluraySetting_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        ' Escape closes the form without running Convert, so SettingValues is not rewritten.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub

#End Region

#Region "Form load"

    Private Sub FrmBluraySetting_Load(sender As Object, e As EventArgs) Handles Me.Load

        SkinColors.SkinColor_Update(Me)

        ' Load runs before the first Activated, so these are the default captions that the setup
        ' may override.
        Me.Text = My.Resources.GlobalString.FrmBluraySetting_FrmBluraySetting_Load_ConvertToBluRay

        Label_Destination.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_Destination
        Label_Output.Text = My.Resources.GlobalString.FrmBluraySetting_FrmBluraySetting_Load_BluRayFolder

        Button_Folder.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_Folder
        Button_OpenOutput.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_OpenFolder

        Label_ChooseBluraySize.Text = My.Resources.GlobalString.FrmBluraySetting_FrmBluraySetting_Load_BluRaySize

        Label_BlurayTitle.Text = My.Resources.GlobalString.FrmBluraySetting_FrmBluraySetting_Load_BluRayTitle

        Button_Convert.Text = My.Resources.GlobalString.Button_Convert

        Button_ISO.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_ISOFile
        Button_Burn.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_Burn

    End Sub

#End Region

#Region "Device Lists"

    Private Sub DevicesComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Recorder.SelectedIndexChanged

        ' SelectedIndex is -1 when nothing is selected, and then there is nothing to check.
        If ComboBox_Recorder.SelectedIndex <> -1 Then

            Dim deviceRecorder As IMAPI2.Interop.MsftDiscRecorder2 = CType(ComboBox_Recorder.Items.Item(ComboBox_Recorder.SelectedIndex), IMAPI2.Interop.MsftDiscRecorder2)

            Dim deviceFormatData As IMAPI2.Interop.IDiscFormat2Data = Nothing

            Try

                ' A new format object is made for each check and released in Finally, so no format
                ' reference outlives the handler. Only COMException is caught here.
                deviceFormatData = New IMAPI2.Interop.MsftDiscFormat2Data()

                If deviceFormatData.IsRecorderSupported(deviceRecorder) = False Then

                    MessageBox.Show(Me, My.Resources.GlobalString.frmBurnDisc_devicesComboBox_SelectedIndexChanged_RecorderNotSupported, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    LogsForm_Add("Record not support", LogsSection.ErrorMsg)

                End If


            Catch ex As COMException

                MessageBox.Show(Me, My.Resources.GlobalString.frmBurnDisc_devicesComboBox_SelectedIndexChanged_ErrorGettingSupportedTypes, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                LogsForm_Add(String.Concat(ex.Message, _
                                                   "Error Getting Supported Types" + Chr(10)), LogsSection.ErrorMsg)

            Finally

                If Not deviceFormatData Is Nothing AndAlso Marshal.IsComObject(deviceFormatData) Then
                    Marshal.ReleaseComObject(deviceFormatData)
                End If

            End Try

        End If

    End Sub

    ''' <summary>
    ''' Supplies the text the combobox shows for each recorder item. If anything throws, e.Value
    ''' keeps the combobox's default text and the error is logged.
    ''' </summary>
    Private Sub DevicesComboBox_Format(sender As Object, e As ListControlConvertEventArgs) Handles ComboBox_Recorder.Format

        Try

            Dim recorder As IMAPI2.Interop.IDiscRecorder2 = CType(e.ListItem, IMAPI2.Interop.IDiscRecorder2)

            Dim displayString As String = String.Empty

            ' GetValue(0) throws when a recorder has no volume paths; the Catch below handles
            ' that.
            Dim deviceName As String = CStr(recorder.VolumePathNames.GetValue(0))

            For Each volumePath As String In recorder.VolumePathNames

                If Not String.IsNullOrEmpty(displayString) Then
                    displayString = displayString + ","
                End If

                displayString = displayString + deviceName

            Next

            ' For a recorder with one volume path E:\ and product ID X, the item reads "E:\ - X".
            e.Value = String.Format("{0} - {1}", displayString, recorder.ProductId)

        Catch ex As Exception

            LogsForm_Add(String.Concat(ex.Message, Chr(10)), LogsSection.ErrorMsg)

        End Try

    End Sub

#End Region

#Region "Button Convert"

    Private Sub Button_Convert_Click(sender As System.Object, e As System.EventArgs) Handles Button_Convert.Click

        Try

            ' GetTotalBluraySize sets this colour when the estimate exceeds the disc, so the
            ' colour is the "does not fit" test.
            If Button_Convert.BackColor = SkinColors.Color_ButtonDisable Then

                MessageBox.Show(My.Resources.GlobalString.frmDVDFormatSetting_GetTotalDVDSize_ThereIsNotEnoughSpaceInTheDisc, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub

            End If

            ' Path.Combine returns the second part unchanged when it is rooted, so an absolute
            ' path stays as typed. A relative name such as "Out\" is placed under the saved
            ' history folder.
            TextBox_OutputPath.Text = System.IO.Path.Combine(My.Settings.History_SaveVideoFolder, TextBox_OutputPath.Text)

            If Not My.Computer.FileSystem.DirectoryExists(TextBox_OutputPath.Text) Then

                Try
                    My.Computer.FileSystem.CreateDirectory(TextBox_OutputPath.Text)
                Catch ex As Exception

                    MessageBox.Show(TextBox_OutputPath.Text + vbCrLf + ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    TextBox_OutputPath.Focus()
                    Exit Sub
                End Try

            End If

            ' UNC paths starting with "\\" skip the free-space check, which goes through a drive
            ' letter.
            If Microsoft.VisualBasic.Left(TextBox_OutputPath.Text, 2) <> "\\" Then

                Dim SpaceMessage As String = My.Resources.GlobalString.frmDVDFormatSetting_Button_Convert_Click_NotEnoughDiskSpaceAvailable + "TOO_SMALL_SPACE" + My.Resources.GlobalString.frmDVDFormatSetting_Button_Convert_Click_YouCanFreeUpSpaceOnTheHardDriveOrChooseAnotherOutputFolder

                ' The inner GetDriveInfo gives the drive of the path, and its Name is the root,
                ' for example "C:\". Under 1,000,000 free bytes stops the conversion.
                If My.Computer.FileSystem.GetDriveInfo(My.Computer.FileSystem.GetDriveInfo(TextBox_OutputPath.Text).Name).AvailableFreeSpace < 1000000 Then

                    MessageBox.Show(SpaceMessage, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Exit Sub

                End If

            End If

            If Trim(TextBox_BlurayTitle.Text) = "" Then

                TextBox_BlurayTitle.Text = My.Resources.GlobalString.FrmBluraySetting_FrmBluraySetting_Activated_MyBluray

            End If

            ' Removes every " MyBluray" with a leading space: "Trip MyBluray" becomes "Trip",
            ' while a title of exactly "MyBluray" is kept.
            TextBox_BlurayTitle.Text = Regex.Replace(TextBox_BlurayTitle.Text, " MyBluray", "")

            'Save output folder to register
            My.Settings.History_SaveVideoFolder = TextBox_OutputPath.Text

            'INFO
            'BluRay Title,
            'BluRay Output Type (ISO: Create ISO File, Folder: Create Bluray Folder, Disc: Burn Bluray)
            'BluRay Disc Size ( 25GB(SINGLE LAYER), 50GB(DOUBLE LAYER BLURAY ) 
            'BluRay Drive Name (the recorder's volume path)

            Dim OutputType As String = If(Final_BlurayOutputType = BlurayOutputType.BURN, MediaTools.BluRay, If(Final_BlurayOutputType = BlurayOutputType.ISO_FILE, "ISO", "Folder"))
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_FORMAT_TYPE, MediaTools.OutputFormat_BluRay)
            ' Blu-ray video: H.264 and AC-3 in MPEG-TS at 1920x1080 (GetFormatInfo's "Bluray" entry), the streams the muxer
            ' is told of; after Format Type, whose line GetPresetInfo would read as the format if it came last.
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_FORMAT, MediaTools.OutputFormat_BluRay)
            ' These codec, size and audio values are fixed on every Convert, whatever the preset
            ' held before.
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_VIDEO_CODEC, "libx264")
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_VIDEO_WIDTH, "1920")
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_VIDEO_HEIGHT, "1080")
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_AUDIO_CODEC, "ac3")
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_AUDIO_CHANNELS, "2")
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_AUDIO_SAMPLE_RATE, "48000")
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_AUDIO_BITRATE, "192")
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_BLURAY_TITLE, TextBox_BlurayTitle.Text)
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_BLURAY_OUTPUT_TYPE, OutputType)
            ' 25000 / 1000 gives "25GB", the same form the "50GB" test in the setup reads back.
            SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_BLURAY_DISC_SIZE, (Final_BluraySize / 1000).ToString & "GB")
            ' With no recorder selected, the drive-name entry in SettingValues is left as it was.
            If ComboBox_Recorder.SelectedItem IsNot Nothing Then
                SettingValues = MediaTools.SetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_BLURAY_DRIVE_NAME, CStr(CType(ComboBox_Recorder.SelectedItem, IMAPI2.Interop.IDiscRecorder2).VolumePathNames(0)))
            End If

            ' Setting DialogResult before Close is how a caller can tell that SettingValues was
            ' updated.
            DialogResult = Windows.Forms.DialogResult.OK

            Me.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MyBase.Dispose()

        End Try

    End Sub

#End Region

#Region "Browse output folder"

    ''' <summary>
    ''' One handler serves both buttons and dispatches on the late-bound sender.Name, so renaming
    ''' either button breaks its case.
    ''' </summary>
    Private Sub Button_OpenOutput_Click(sender As Object, e As EventArgs) Handles Button_OutputBrowse.Click, Button_OpenOutput.Click

        Try

            Select Case sender.Name

                Case "Button_OpenOutput"

                    Process.Start("explorer.exe", TextBox_OutputPath.Text)

                Case "Button_OutputBrowse"

                    Dim DialogFolder As New FolderBrowserDialog
                    DialogFolder.ShowNewFolderButton = True
                    DialogFolder.SelectedPath = TextBox_OutputPath.Text
                    DialogFolder.Description = My.Resources.GlobalString.frmDVDFormatSetting_Button_OpenOutput_Click_PleaseSelectAFolder
                    With DialogFolder
                        Try

                            ' AllowToAddFile is false while the folder dialog is open and set back
                            ' to true after it closes normally.
                            AllowToAddFile = False

                            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                                ' Keeps the trailing-backslash form the setup gives the path.
                                If Microsoft.VisualBasic.Right(.SelectedPath, 1) = "\" Then
                                    TextBox_OutputPath.Text = .SelectedPath
                                Else
                                    TextBox_OutputPath.Text = .SelectedPath + "\"
                                End If
                            End If

                            AllowToAddFile = True

                        Catch ex As Exception
                            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            LogsForm_Add(ex.Message + " - " & sender.name, LogsSection.ErrorMsg)

                        End Try

                    End With

            End Select

        Catch ex As Exception

            LogsForm_Add(ex.Message + " - " & sender.name, LogsSection.ErrorMsg)

        End Try

    End Sub

#End Region

#Region "DVD size"

    ''' <summary>
    ''' Turns a play time into an estimated size in MB, plus AddExtraSizeInMB. It draws that size
    ''' against DiscSizeInMB as a bar across Panel_SizeMain and colours Convert to flag an overflow.
    ''' </summary>
    Public Sub GetTotalBluraySize(DiscSizeInMB As Double, TotalTimeInSecond As Long, Optional AddExtraSizeInMB As Double = 0)

        Try

            Dim AudioBitRate As Integer = 24000
            Dim VideoBitRate As Integer = 256
            ' Example: 3600 seconds gives 3600 × (24000 + 256 × 2) / 8 = 11,030,400; dividing by
            ' 1024 and adding 150 gives 10921.875.
            Dim totalSize As Double = ((TotalTimeInSecond * (AudioBitRate + VideoBitRate * 2))) / 8

            totalSize = totalSize / 1024 + AddExtraSizeInMB

            ' DiscSizeInMB / panel width is MB per pixel. With width 400 and 25000 MB that is
            ' 62.5, so 10921.875 gives Ceiling(174.75) − 1 = 174 pixels.
            Dim LeftWidth As Long = Math.Ceiling(totalSize / (DiscSizeInMB / Panel_SizeMain.Width)) - 1

            Panel_SizeProgress.Visible = True

            ' Example: 30000 MB gives 480 − 1 = 479 pixels, which is at least 400. The overflow
            ' panel then gets 79 pixels and the main bar is capped at 398.
            If LeftWidth >= Panel_SizeMain.Width Then

                Panel_SizeProgressOver.Visible = True

                Dim Over As Long = LeftWidth - Panel_SizeMain.Width

                Panel_SizeProgressOver.Width = Over
                LeftWidth = Panel_SizeMain.Width - 2

            Else
                Panel_SizeProgressOver.Visible = False

            End If

            Panel_SizeProgress.Width = LeftWidth
            ' Reset first so a smaller disc size or a later recalculation clears an earlier "too
            ' large" flag.
            Button_Convert.BackColor = SkinColors.Color_Button

            If totalSize > DiscSizeInMB Then
                Button_Convert.BackColor = SkinColors.Color_ButtonDisable
            End If

            ' With the numbers above, the label reads "10.92 GB X 25 GB".
            Label_BluraySize.Text = (totalSize / 1000).ToString("#0.##") + " " + My.Resources.GlobalString.RoundObjectSize_GB + " X " + (DiscSizeInMB / 1000).ToString("#0.##") + " " + My.Resources.GlobalString.RoundObjectSize_GB

        Catch ex As Exception

            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(String.Concat(ex.Message, Chr(10)), LogsSection.ErrorMsg)

        End Try

    End Sub

#End Region

#Region "Bluray Size"

    Private Sub ComboBox_BluraySize_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_BluraySize.SelectedIndexChanged

        ' A -1 index, after the list is cleared, matches neither case and keeps the previous size.
        Dim Index As Object = sender.SelectedIndex

        Select Case Index
            Case 0
                Final_BluraySize = 25000
            Case 1
                Final_BluraySize = 50000
        End Select

        GetTotalBluraySize(Final_BluraySize, TotalMovieTimeInSecond, Final_AddExtraFileSizeMB)

    End Sub

#End Region

#Region "Set output to bluray disc or ISO"

    ''' <summary>
    ''' One handler serves all three output buttons. It first shows the path controls, and only the
    ''' Burn case swaps them for the recorder list.
    ''' </summary>
    Private Sub Button_Burn_Click(sender As Object, e As EventArgs) Handles Button_Burn.Click, Button_ISO.Click, Button_Folder.Click

        TextBox_OutputPath.Visible = True
        Button_OpenOutput.Visible = True

        Button_OutputBrowse.Visible = True
        ComboBox_Recorder.Visible = False

        Select Case sender.name

            Case "Button_Burn"

                Dim SelectedColor As Color = sender.BackColor

                ' The disabled colour set during setup means no usable recorder, so the handler
                ' exits before changing the output type.
                If SelectedColor = SkinColors.Color_ButtonDisable Then

                    MessageBox.Show(Me, My.Resources.GlobalString.frmBurnDisc_StartUp_CouldNotFindDiscRecorder, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    LogsForm_Add("Could not find disc writer" & sender.name, LogsSection.ErrorMsg)
                    Exit Sub

                End If

                Label_Output.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Activated_DiscRecorder

                TextBox_OutputPath.Visible = False
                Button_OpenOutput.Visible = False
                Button_OutputBrowse.Visible = False
                ComboBox_Recorder.Visible = True

                Final_BlurayOutputType = BlurayOutputType.BURN

            Case "Button_ISO"

                Label_Output.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_ISOFile

                Final_BlurayOutputType = BlurayOutputType.ISO_FILE

            Case "Button_Folder"

                Label_Output.Text = My.Resources.GlobalString.FrmBluraySetting_FrmBluraySetting_Load_BluRayFolder

                Final_BlurayOutputType = BlurayOutputType.BLURAY_FOLDER

        End Select

        ' Keeps Burn's disabled colour, since that colour is the flag the Burn case tests on later
        ' clicks.
        If Button_Burn.BackColor <> SkinColors.Color_ButtonDisable Then
            Button_Burn.BackColor = SkinColors.Color_Button
        End If

        Button_ISO.BackColor = SkinColors.Color_Button
        Button_Folder.BackColor = SkinColors.Color_Button

        ' Painted last so the clicked button stays highlighted after the resets above.
        sender.BackColor = SkinColors.Color_ButtonSelected

    End Sub

#End Region

End Class
