''' <summary>
''' Offers the presets of one device type and the output folder. SettingValues comes in as preset
''' text (a device type's last preset, or frmSearch's choice) and goes out as the chosen preset,
''' one "column=value" line per column of the preset table, which GetPresetInfo reads.
''' </summary>
Public Class FrmFormatSetting

    ''' <summary>
    ''' Callers set this before showing the form, since Load reads the device type and the last
    ''' title from it. After OK it holds the chosen preset's columns as text.
    ''' </summary>
    Public SettingValues As String = ""

    Private DataSet As New DataSet
    ''' <summary>
    ''' Rows are kept in the same order as the combo box items, so Button_OK_Click can index this
    ''' array directly with SelectedIndex.
    ''' </summary>
    Private Presets() As DataRow = {}

    Private Sub FrmFormatSetting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim PresetToOpen As String = IO.Path.Combine(My.Application.Info.DirectoryPath & "\" & My.Settings.Preset_Folder_Name & "\", My.Settings.Format_Preset_Name)
            Dim UserPresetToOpen As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & My.Application.Info.CompanyName & "\" & My.Application.Info.ProductName & "\" & My.Settings.Preset_Folder_Name & "\" & My.Settings.Format_User_Preset_Name
            ' The "section" table loaded here is the one filtered below by device type.
            OpenPreset(DataSet, "section", PresetToOpen, UserPresetToOpen)

            Dim DeviceType As String = MediaTools.GetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_DEVICE_TYPE)
            ' Single quotes are doubled so the device type stays one literal in the filter
            ' expression: a value O'X becomes 'O''X'.
            Presets = DataSet.Tables("section").Select("[Device Type] = '" & Replace(DeviceType, "'", "''") & "'")
            For Each Preset As DataRow In Presets
                ComboBox_Preset.Items.Add(Preset("Title:"))
            Next
            ' The last preset of this device type is chosen again; otherwise its first one.
            ComboBox_Preset.SelectedIndex = Math.Max(0, ComboBox_Preset.Items.IndexOf(MediaTools.GetPresetInfo(SettingValues, MediaTools.PresetValue.PRESET_TITLE)))

            ' A device type that matches no case keeps the form's existing title.
            Select Case DeviceType
                Case "PRESET_PHONE" : Me.Text = My.Resources.GlobalString.frmFormatSetting_FormatSetting_Activated_ConvertToPhone
                Case "PRESET_TABLET" : Me.Text = My.Resources.GlobalString.frmFormatSetting_FormatSetting_Activated_ConvertToTablet
                Case "PRESET_TV" : Me.Text = My.Resources.GlobalString.frmFormatSetting_FormatSetting_Activated_ConvertToTV
                Case "PRESET_GAME" : Me.Text = My.Resources.GlobalString.frmFormatSetting_FormatSetting_Activated_ConvertToGame
                Case "PRESET_VIDEO" : Me.Text = My.Resources.GlobalString.frmFormatSetting_FormatSetting_Activated_ConvertToVideo
                Case "PRESET_AUDIO" : Me.Text = My.Resources.GlobalString.frmFormatSetting_FormatSetting_Activated_ConvertToAudio
                Case "PRESET_WEB" : Me.Text = My.Resources.GlobalString.frmFormatSetting_FormatSetting_Activated_ConvertToWeb
                Case "PRESET_3D" : Me.Text = My.Resources.GlobalString.frmFormatSetting_FormatSetting_Activated_ConvertTo3D
            End Select
            Label_ConvertTo.Text = My.Resources.GlobalString.frmFormatSetting_FormatSetting_Load_ConvertTo
            If DeviceType = "PRESET_AUDIO" Then
                CheckBox_Merge.Text = My.Resources.GlobalString.frmFormatSetting_FormatSetting_Activated_MergeAllAudiosIntoOneFile
            Else
                CheckBox_Merge.Text = My.Resources.GlobalString.frmFormatSetting_FormatSetting_Load_MergeAllVideosIntoOneFile
            End If
            CheckBox_WebPage.Text = My.Resources.GlobalString.frmFormatSetting_FormatSetting_Load_InsertVideoToMyWebPage

            ' The web page is offered only for web presets.
            CheckBox_WebPage.Visible = (DeviceType = "PRESET_WEB")
            ' The check boxes start from the app-wide flags that the previous OK stored.
            CheckBox_WebPage.Checked = MainModule.InsertVideoToMyWebPage
            CheckBox_Merge.Checked = MainModule.MergeOutputFiles

            TextBox_OutputFolder.Text = My.Settings.History_SaveVideoFolder
            ' An empty saved folder falls back to the user's Videos folder.
            If TextBox_OutputFolder.Text = "" Then TextBox_OutputFolder.Text = Environment.GetFolderPath(Environment.SpecialFolder.MyVideos)
        Catch ex As Exception
            ' A failure here is only logged and the form still opens, possibly with no presets. OK
            ' then does nothing if no preset is selected.
            LogsForm_Add(ex.Message & " (FrmFormatSetting_Load)", LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub Button_OutputFolder_Click(sender As Object, e As EventArgs) Handles Button_OutputFolder.Click
        ' The browser opens at the folder currently typed. Cancelling leaves the text unchanged.
        Using FolderDialog As New FolderBrowserDialog With {.SelectedPath = TextBox_OutputFolder.Text}
            If FolderDialog.ShowDialog(Me) = DialogResult.OK Then TextBox_OutputFolder.Text = FolderDialog.SelectedPath
        End Using
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' Without a preset or with a blank folder, the dialog stays open and nothing is saved.
        If ComboBox_Preset.SelectedIndex < 0 Or Trim(TextBox_OutputFolder.Text) = "" Then Exit Sub

        Dim Preset As DataRow = Presets(ComboBox_Preset.SelectedIndex)
        Dim SettingName As String = ""
        ' Each column in table order adds one line. A row with Title: X and Device Type PRESET_TV
        ' gives "Title:=X", then "Device Type=PRESET_TV", each followed by a newline.
        For Each Column As DataColumn In Preset.Table.Columns
            SettingName = SettingName & Column.ColumnName & "=" & Preset(Column) & vbNewLine
        Next
        SettingValues = SettingName

        My.Settings.History_SaveVideoFolder = Trim(TextBox_OutputFolder.Text)
        MainModule.MergeOutputFiles = CheckBox_Merge.Checked
        ' A box left checked from an earlier run is stored as False unless the preset type shows
        ' it, which only web presets do.
        MainModule.InsertVideoToMyWebPage = CheckBox_WebPage.Visible And CheckBox_WebPage.Checked
        ' Setting DialogResult closes the modal form, and the caller then reads SettingValues.
        Me.DialogResult = DialogResult.OK
    End Sub

End Class
