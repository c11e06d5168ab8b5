' Drives the audio and subtitle controls of the edit form: saving and deleting user equalizer
' presets, choosing an external audio track or subtitle file, and pushing subtitle position, size
' and font into the preview Player. The subtitle slider, font and reset handlers share one
' pattern: return while the player is stopped, resume a paused player through PlayButtonAction,
' then set a Player property and refresh it. Equalizer presets are rows of the dataset table
' cEQ_PresetTable, and DataMod.SavePreset is always called with the filter "[Default Preset] =
' 'No'". Browsing a subtitle file enables the font box and the two subtitle sliders, and resetting
' it disables them again.
Imports VideoConverterPro.MainModule.LogsSection
Imports VideoConverterPro.PlayerControl.PlayStatus
Partial Public Class FrmEditVideo
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Serves both the add and remove buttons and picks the action from the sender's Tag text; a
    ''' Tag matching neither case does nothing, and any exception is only logged.
    ''' </summary>
    Private Sub Button_RemoveEQPreset_Click(sender As Object, e As EventArgs) Handles Button_RemoveEQPreset.Click, Button_AddEQPreset.Click
        Try
            ' Location handed to SavePreset, built under the roaming application-data folder from
            ' the company name, the product name and two settings.
            Dim EQ_UserPresetFolder As String = IO.Path.Combine(
                Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData),
                Application.CompanyName,
                Application.ProductName,
                My.Settings.Preset_Folder_Name, My.Settings.Equalizer_User_Preset_Name)

            Select Case sender.Tag
                Case "Remove Preset"
                    ' Button2 (No) is the default, so pressing Enter does not delete.
                    If MessageBox.Show(My.Resources.GlobalString.FrmEditVideo_Button_RemoveEQPreset_Click_AreYouSureYouWantToDeleteThePreset +
                                       ComboBox_EQ_Preset.Text + "?",
                                       My.Resources.GlobalString.frmEditVideo_Button_RemoveEQPreset_Click_Delete,
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        ' The combo's selected index is used directly as the row index, so this
                        ' relies on the combo list following the table's row order.
                        DataSet.Tables(cEQ_PresetTable).Rows(ComboBox_EQ_Preset.SelectedIndex).Delete()
                        ' The filter "[Default Preset] = 'No'" limits the save to user presets.
                        DataMod.SavePreset(DataSet, DataTables.AudioEQ.TableName,
                                           "[Default Preset] = 'No'", EQ_UserPresetFolder)
                        UpdateEQ_Volumes(ComboBox_EQ_Preset.SelectedIndex, "")
                    End If

                Case "Add Preset"
                    Dim frmNewPreset As New frmNewPreset
                    ' Cancelling the name dialog leaves the table and the saved presets untouched.
                    If frmNewPreset.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        Dim PresetName As String = frmNewPreset.TextBox_Name.Text

                        ' The ten slider positions are stored as text, one per band column; a
                        ' slider at -5 becomes "-5" in column "5" if it is band 5.
                        Dim V1 As String = TrackBar_EQ_1.Value.ToString
                        Dim V2 As String = TrackBar_EQ_2.Value.ToString
                        Dim V3 As String = TrackBar_EQ_3.Value.ToString
                        Dim V4 As String = TrackBar_EQ_4.Value.ToString
                        Dim V5 As String = TrackBar_EQ_5.Value.ToString
                        Dim V6 As String = TrackBar_EQ_6.Value.ToString
                        Dim V7 As String = TrackBar_EQ_7.Value.ToString
                        Dim V8 As String = TrackBar_EQ_8.Value.ToString
                        Dim V9 As String = TrackBar_EQ_9.Value.ToString
                        Dim V10 As String = TrackBar_EQ_10.Value.ToString

                        ' FindStringExact returns the first item named PresetName, ignoring case,
                        ' or -1. That index is also used as the table row index.
                        Dim ExistsRowIndex As Integer = ComboBox_EQ_Preset.FindStringExact(PresetName, 0)
                        If ExistsRowIndex <> -1 Then
                            ' Built-in presets cannot be overwritten: the message is shown and the
                            ' handler returns before anything is deleted or saved.
                            If DataSet.Tables(cEQ_PresetTable).Rows(ExistsRowIndex).Item("Default Preset") = "Yes" Then
                                MessageBox.Show(My.Resources.GlobalString.frmEditVideo_Button_RemoveEQPreset_Click_ThePreset + PresetName +
                                                My.Resources.GlobalString.frmEditVideo_Button_RemoveEQPreset_Click_AlreadyExists, "",
                                                MessageBoxButtons.OK, MessageBoxIcon.Information)
                                Return
                            End If
                            ' Answering anything but Yes returns with the existing preset kept.
                            If MessageBox.Show(My.Resources.GlobalString.frmEditVideo_Button_RemoveEQPreset_Click_ThePreset +
                                                PresetName +
                                               My.Resources.GlobalString.frmEditVideo_Button_RemoveEQPreset_Click_AlreadyExistsReplaceIt,
                                               My.Resources.GlobalString.frmEditVideo_Button_RemoveEQPreset_Click_Confirmation,
                                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> Windows.Forms.DialogResult.Yes Then Return
                            ' The old row is deleted, so the replacement is appended as a new row
                            ' rather than edited in place.
                            DataSet.Tables(cEQ_PresetTable).Rows(ExistsRowIndex).Delete()
                        End If

                        ' NewRow gives a row with the table's schema; it only joins the table when
                        ' AddAudioEQRow adds it.
                        Dim NewDataRow As DataRow = DataSet.Tables(cEQ_PresetTable).NewRow
                        NewDataRow("Default Preset") = "No"
                        NewDataRow("Name") = PresetName
                        NewDataRow("1") = V1
                        NewDataRow("2") = V2
                        NewDataRow("3") = V3
                        NewDataRow("4") = V4
                        NewDataRow("5") = V5
                        NewDataRow("6") = V6
                        NewDataRow("7") = V7
                        NewDataRow("8") = V8
                        NewDataRow("9") = V9
                        NewDataRow("10") = V10

                        DataSet.AudioEQ.AddAudioEQRow(NewDataRow)
                        DataMod.SavePreset(DataSet, DataTables.AudioEQ.TableName,
                                           "[Default Preset] = 'No'", EQ_UserPresetFolder)
                        ' Selects the last combo item on the basis that the new row appears last;
                        ' with 12 items after the add, index 11 is selected.
                        ComboBox_EQ_Preset.SelectedIndex = ComboBox_EQ_Preset.Items.Count - 1

                    Else
                        ' Dialog cancelled: nothing to save.
                        Return

                    End If

            End Select

        Catch ex As Exception
            ' sender is typed Object, so Name is read late-bound.
            LogsForm_Add(ex.Message & ": In the sub 'Button_RemoveEQPreset_Click': " & sender.Name, ErrorMsg)
        End Try
    End Sub


    Private Sub Button_AudioBrowseFile_Click(sender As Object, e As EventArgs) Handles Button_AudioBrowseFile.Click
        Try
            Dim OpenFileDialogBrowse As New OpenFileDialog
            With OpenFileDialogBrowse
                ' Starts in the last audio folder only while that folder still exists.
                If My.Computer.FileSystem.DirectoryExists(My.Settings.History_OpenAudioFolder) Then .InitialDirectory = My.Settings.History_OpenAudioFolder
                .Filter = MediaTools.AudioTrack_Input
                .FilterIndex = 1
                .FileName = ""
                .DereferenceLinks = True
                .Multiselect = False
                .CheckFileExists = True
                .CheckPathExists = True
                .RestoreDirectory = False
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' Remembers the chosen folder for the next browse.
                    My.Settings.History_OpenAudioFolder = IO.Path.GetDirectoryName(.FileName)
                    TextBox_AudioFileName.Text = .FileName
                    ' The picked file becomes the preview's audio track, with track selection set
                    ' to "Auto", and Refresh shows the change.
                    Player.AudioTrack = .FileName
                    Player.SelectAudio = "Auto"
                    Player.Refresh()
                End If
            End With

        Catch ex As Exception
            ' Errors are both shown to the user and logged.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(ex.Message & ": In the sub 'Button_AudioBrowseFile_Click': ", ErrorMsg)

        End Try
    End Sub


    ''' <summary>
    ''' One handler for both subtitle sliders; sender.Name decides which Player property is set.
    ''' </summary>
    Private Sub MyTrackBar_Subtitle_Position_ValueChanged(sender As Object, e As EventArgs) Handles MyTrackBar_Subtitle_Position.ValueChanged, MyTrackBar_Subtitle_FontSize.ValueChanged
        Try
            ' Changes while stopped or before FormIsLoaded are ignored, so values set while the
            ' form loads neither reach the Player nor set SomethingIsChanges.
            If Player.Status = Stopped Or Not FormIsLoaded Then Return

            ' A paused preview is resumed so the new subtitle setting can be seen.
            If Player.Status = Paused Then Call PlayButtonAction()

            SomethingIsChanges = True

            Select Case sender.Name
                Case "MyTrackBar_Subtitle_Position"
                    Player.SubtitlePos = MyTrackBar_Subtitle_Position.Value

                Case "MyTrackBar_Subtitle_FontSize"
                    Player.SubtitleFontSize = MyTrackBar_Subtitle_FontSize.Value

            End Select

        Catch ex As Exception
            LogsForm_Add(ex.Message & ": In the sub 'MyTrackBar_Subtitle_Position_ValueChanged': " & sender.Tag, ErrorMsg)
        End Try
    End Sub


    ''' <summary>
    ''' Owner-draws each font name in its own typeface, which needs every item to be a Font; a
    ''' failing cast or an index of -1 throws and is swallowed by the outer Catch, so that item is
    ''' left with just its background.
    ''' </summary>
    Private Sub ComboBox_Subtitle_FontName_DrawItem(sender As Object, e As DrawItemEventArgs) Handles ComboBox_Subtitle_FontName.DrawItem
        Try
            e.DrawBackground()
            If (e.State And DrawItemState.Focus) <> 0 Then e.DrawFocusRectangle()
            Dim itemText As Brush = Nothing
            ' The brush is disposed in Finally even when DrawString throws.
            Try
                itemText = New SolidBrush(e.ForeColor)
                e.Graphics.DrawString(CType(ComboBox_Subtitle_FontName.Items(e.Index), Font).Name, CType(ComboBox_Subtitle_FontName.Items(e.Index), Font), itemText, e.Bounds)
            Finally
                If itemText IsNot Nothing Then
                    itemText.Dispose()
                End If
                itemText = Nothing
            End Try
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ComboBox_Subtitle_FontName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_Subtitle_FontName.SelectedIndexChanged
        Try
            If Player.Status = Stopped Or Not FormIsLoaded Then Return
            If Player.Status = Paused Then PlayButtonAction()
            Player.SubtitleFont = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "TTF", GetFontFileName(New Font(Replace(ComboBox_Subtitle_FontName.Text, "font://", "", 1, -1, CompareMethod.Text), CSng("1"))))
            ' The label shows the name without the prefix.
            Label_SubtitleFontName.Text = My.Resources.GlobalString.frmEditVideo_ReadFileInfo_FontName + Replace(ComboBox_Subtitle_FontName.Text, "font://", "", 1, -1, CompareMethod.Text)
            Player.Refresh()
        Catch ex As Exception
            LogsForm_Add(ex.Message & ": In the Sub 'ComboBox_Subtitle_FontName_SelectedIndexChanged': ", ErrorMsg)
        End Try
    End Sub


    ''' <summary>
    ''' Finds a font's file name in the machine's font registry, opened read-only: the NT key first,
    ''' then the older Windows key, throwing if neither exists. It first looks for name plus bold
    ''' and italic suffixes plus the TrueType suffix, then falls back to name plus TrueType, and
    ''' returns the stored value or Nothing. Exceptions are not caught here and reach the caller.
    ''' </summary>
    Public Function GetFontFileName(font As Font) As String
        Dim _result As String = Nothing
        Dim fontKey As Microsoft.Win32.RegistryKey = Nothing
        Try
            fontKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(
                "SOFTWARE\Microsoft\Windows NT\CurrentVersion\Fonts", False)
            If fontKey Is Nothing Then
                fontKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Fonts", False)
                If fontKey Is Nothing Then _
                    Throw New ApplicationException(My.Resources.GlobalString.frmEditVideo_GetFontFileName_CanTFindFontRegistryDatabase)
            End If
            Dim sb As New System.Text.StringBuilder(font.Name)
            If font.Bold = True Then sb.Append(My.Resources.GlobalString.frmEditVideo_GetFontFileName_Bold)
            If font.Italic = True Then sb.Append(My.Resources.GlobalString.frmEditVideo_GetFontFileName_Italic)
            sb.Append(My.Resources.GlobalString.frmEditVideo_GetFontFileName_TrueType)
            Dim key As String = sb.ToString
            Dim plainKey As String = font.Name & My.Resources.GlobalString.frmEditVideo_GetFontFileName_TrueType
            ' GetValue returns Nothing when the value name is absent.
            Dim value As Object = fontKey.GetValue(key)
            If value Is Nothing Then
                ' The fallback only differs from the first key when the font is bold or italic, so
                ' a plain font is looked up once.
                If key <> plainKey Then value = fontKey.GetValue(plainKey)
            End If
            If value Is Nothing Then
                _result = Nothing
            Else
                _result = CStr(value)
            End If
        Finally
            ' The registry key is released whether the lookup succeeded or threw.
            If fontKey IsNot Nothing Then
                fontKey.Dispose()
            End If
        End Try
        Return _result
    End Function


    Private Sub Button_SubtitleBrowseFile_Click(sender As Object, e As EventArgs) Handles Button_SubtitleBrowseFile.Click
        Try
            Dim OpenFileDialogBrowse As New OpenFileDialog
            With OpenFileDialogBrowse
                ' Starts in the last subtitle folder only while it still exists.
                If My.Computer.FileSystem.DirectoryExists(My.Settings.History_OpenSubtitleFolder) Then .InitialDirectory = My.Settings.History_OpenSubtitleFolder
                ' The file filter comes from settings, not from MediaTools as the audio browse
                ' does.
                .Filter = My.Settings.Subtitle_Input
                .FilterIndex = 1
                .FileName = ""
                .DereferenceLinks = True
                .Multiselect = False
                .CheckFileExists = True
                .CheckPathExists = True
                .RestoreDirectory = False
                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    My.Settings.History_OpenSubtitleFolder = IO.Path.GetDirectoryName(.FileName)
                    TextBox_SubtitleFileName.Text = .FileName
                    Player.SubtitleFile = .FileName
                    ' "<External Subtitle>" makes the preview show the picked file instead of an
                    ' embedded track.
                    Player.SelectSubtitle = "<External Subtitle>"
                    Player.Refresh()
                    ' The font box and sliders only become usable once an external subtitle is
                    ' loaded.
                    ComboBox_Subtitle_FontName.Enabled = True
                    EnDisTrackBar(MyTrackBar_Subtitle_FontSize, True)
                    EnDisTrackBar(MyTrackBar_Subtitle_Position, True)
                End If
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(ex.Message & ": In the sub 'Button_SubtitleBrowseFile_Click': ", ErrorMsg)

        End Try
    End Sub

    ''' <summary>
    ''' Takes the added subtitle file off the preview, undoing Button_SubtitleBrowseFile_Click.
    ''' </summary>
    Private Sub Button_SubtitleReset_Click(sender As Object, e As EventArgs) Handles Button_SubtitleReset.Click
        ' Unlike the sliders and the font box, this checks only for a stopped player, not
        ' FormIsLoaded.
        If Player.Status = Stopped Then Return
        If Player.Status = Paused Then PlayButtonAction()
        SomethingIsChanges = True
        TextBox_SubtitleFileName.Text = ""
        Player.SubtitleFile = ""
        ' Subtitle selection goes back to "Auto" with no external file set.
        Player.SelectSubtitle = "Auto"
        Player.Refresh()
        ' Disables the controls that the subtitle browse enabled.
        ComboBox_Subtitle_FontName.Enabled = False
        EnDisTrackBar(MyTrackBar_Subtitle_FontSize, False)
        EnDisTrackBar(MyTrackBar_Subtitle_Position, False)
    End Sub


End Class
