' Handles every output-format choice on the main window, from buttons and menu items alike. It
' reads the sender's Tag to pick a stored per-category preset, or the preset search dialog, or,
' for disc burning, a disc-type dialog followed by a DVD or Blu-ray settings dialog. When the user
' confirms a settings dialog, a license reminder may appear first. The chosen preset then becomes
' OutputFormatSetting_Current and is remembered in its category slot, and the file list and
' converter are reset before StartConversion runs. Where a dialog is cancelled, the output-button
' selection is cleared through OutputButtons with DeselectAll, and any exception is shown and
' logged with the sender's tag.
Imports System.Drawing.Printing
Imports VideoConverterPro.Activate
Imports VideoConverterPro.MediaInfo
Imports VideoConverterPro.MainModule
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.IO.Path
Imports System.Drawing.Drawing2D

Partial Public Class FrmMain
    Inherits Form

    ''' <summary>
    ''' One handler serves the output buttons and their matching menu items, which are told apart
    ''' only by Tag, so a new entry needs a Tag string that a case below recognises; sender.Tag is
    ''' read late-bound, which needs Option Strict off.
    ''' </summary>
    Private Sub Button_Output1_Click(sender As Object, e As EventArgs) Handles Button_Output1.Click, Button_Output2.Click, Button_Output3.Click, Button_Output4.Click, Button_Output5.Click, Button_Output6.Click, Button_Output7.Click, Button_Output8.Click, Button_Output9.Click, Button_Search.Click,
        ToPhoneMenu.Click, ToTabletMenu.Click, ToTVMenu.Click, ToGameMenu.Click, ToVideoMenu.Click, ToAudioMenu.Click, To3DMenu.Click, ToWebMenu.Click, ToDVDMenu.Click, SearchMenu.Click
        Try
            TrainingMotion.Hide()
            ' With no input files nothing can be converted, so the user is told, and
            ' TrainingMotion, hidden just above, is started again with 500 before leaving.
            If FileList.Count() = 0 Then
                MessageBox.Show(My.Resources.GlobalString.frmMain_Button_Output1_Click_PleaseAddInputFilesBeforeConverting, My.Resources.GlobalString.frmMain_Button_Output1_Click_NoInputFiles, MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                TrainingMotion.Start(500)
                Exit Sub
            End If

            ' Only frm carries on past the Select below; the other three dialogs are used only by
            ' the disc-burning case.
            Dim frm As New FrmFormatSetting
            Dim dvdFrm As New frmDVDFormatSetting
            Dim brFrm As New FrmBluraySetting
            Dim discFrm As New FrmSelectDiscType

            ' The search path has no Case in the Select, so after filling frm from the chosen
            ' preset it falls through straight to the settings dialog.
            If sender.Tag = "PRESET_SEARCH" Or sender.Tag = "INPUT" Then
                OutputButtons("PRESET_SEARCH", OutButtonEvent.Selected)
                Dim SearchForm As New frmSearch
                If SearchForm.ShowDialog(Me) <> DialogResult.OK Then
                    SearchForm.Close()
                    OutputButtons("", OutButtonEvent.DeselectAll)
                    Exit Sub
                End If
                Dim searchInput As String = SearchForm.SettingValues
                frm.SettingValues = searchInput
                SearchForm.Close()
                ' The button highlighted is the category read from the chosen preset's
                ' PRESET_DEVICE_TYPE field, not the search button itself.
                OutputButtons(MediaTools.GetPresetInfo(searchInput, MediaTools.PresetValue.PRESET_DEVICE_TYPE), OutButtonEvent.Selected)
            End If

            ' Each category case loads the settings last confirmed for that category, so the
            ' dialog reopens with the user's previous choice; a category's button tag and menu tag
            ' share one case.
            Select Case sender.Tag
                Case "PRESET_PHONE", "MENU_PHONE"
                    frm.SettingValues = OutputFormatSetting_Phone
                    OutputButtons(sender.Tag, OutButtonEvent.Selected)
                Case "PRESET_TABLET", "MENU_TABLET"
                    frm.SettingValues = OutputFormatSetting_Tablet
                    OutputButtons(sender.Tag, OutButtonEvent.Selected)
                Case "PRESET_TV", "MENU_TV"
                    frm.SettingValues = OutputFormatSetting_TV
                    OutputButtons(sender.Tag, OutButtonEvent.Selected)
                Case "PRESET_GAME", "MENU_GAME"
                    frm.SettingValues = OutputFormatSetting_Game
                    OutputButtons(sender.Tag, OutButtonEvent.Selected)
                Case "PRESET_VIDEO", "MENU_VIDEO"
                    frm.SettingValues = OutputFormatSetting_Video
                    OutputButtons(sender.Tag, OutButtonEvent.Selected)
                Case "PRESET_AUDIO", "MENU_AUDIO"
                    frm.SettingValues = OutputFormatSetting_Audio
                    OutputButtons(sender.Tag, OutButtonEvent.Selected)
                Case "PRESET_WEB", "MENU_WEB"
                    frm.SettingValues = OutputFormatSetting_Web
                    OutputButtons(sender.Tag, OutButtonEvent.Selected)
                Case "PRESET_3D", "MENU_3D"
                    frm.SettingValues = OutputFormatSetting_3D
                    OutputButtons(sender.Tag, OutButtonEvent.Selected)
                Case "BURN_DVD", "MENU_BURN_DVD"
                    OutputButtons(sender.Tag, OutButtonEvent.Selected)
                    ' selectedDiscType must be exactly DVD or BRD; any other value, a cancelled
                    ' disc-type dialog, or a cancelled settings dialog reaches the deselect and
                    ' exit below.
                    If discFrm.ShowDialog(Me) = DialogResult.OK Then
                        Dim discType As String = discFrm.selectedDiscType
                        If discType = "DVD" Then
                            dvdFrm.SettingValues = OutputFormatSetting_DVD
                            If dvdFrm.ShowDialog(Me) = DialogResult.OK Then
                                ' In this branch both Activated and ReActivated skip the reminder.
                                ' On the reminder, OK opens the activation dialog and conversion
                                ' continues whatever it returns, Cancel abandons the run, and any
                                ' other result continues without activation.
                                If Not (App_IsActivated = LicenseReportType.Activated) And Not (App_IsActivated = LicenseReportType.ReActivated) Then
                                    Dim reminderResult As DialogResult = New FrmTrialReminder().ShowDialog(Me)
                                    If reminderResult = DialogResult.OK Then
                                        My.Forms.FrmActivate.ShowDialog(Me)
                                    ElseIf reminderResult = DialogResult.Cancel Then
                                        OutputButtons("", OutButtonEvent.DeselectAll)
                                        Exit Sub
                                    End If
                                End If
                                ' The DVD settings become both the current output and the
                                ' remembered DVD preset, so the next burn reopens with them.
                                OutputFormatSetting_Current = dvdFrm.SettingValues
                                OutputFormatSetting_DVD = dvdFrm.SettingValues
                                dvdFrm.Close()
                                ' Every row is marked ready so the whole list is converted again,
                                ' then the converter starts from index 0 with its state and the
                                ' total progress bar reset.
                                For i As Integer = 0 To FileList.Count() - 1
                                    FileList.SetStatus(i, FileListControl.RowStatus.List_Ready)
                                Next
                                FileList.SelectAll(-1)
                                AllowToAddFile = False
                                Converter_FileIndex = 0
                                Converter.ResetAll()
                                TotalProgreesbar(0, False)
                                StartConversion()
                                ShowElapsedTime(True)
                                Cursor.Current = Nothing
                                ' Exit Sub keeps the disc path from also reaching the general
                                ' settings dialog after the Select.
                                Exit Sub
                            End If
                        ElseIf discType = "BRD" Then
                            ' The Blu-ray branch repeats the DVD steps but reads and stores its
                            ' settings in OutputFormatSetting_Bluray.
                            brFrm.SettingValues = OutputFormatSetting_Bluray
                            If brFrm.ShowDialog(Me) = DialogResult.OK Then
                                If Not (App_IsActivated = LicenseReportType.Activated) And Not (App_IsActivated = LicenseReportType.ReActivated) Then
                                    Dim reminderResult As DialogResult = New FrmTrialReminder().ShowDialog(Me)
                                    If reminderResult = DialogResult.OK Then
                                        My.Forms.FrmActivate.ShowDialog(Me)
                                    ElseIf reminderResult = DialogResult.Cancel Then
                                        OutputButtons("", OutButtonEvent.DeselectAll)
                                        Exit Sub
                                    End If
                                End If
                                OutputFormatSetting_Current = brFrm.SettingValues
                                OutputFormatSetting_Bluray = brFrm.SettingValues
                                brFrm.Close()
                                For i As Integer = 0 To FileList.Count() - 1
                                    FileList.SetStatus(i, FileListControl.RowStatus.List_Ready)
                                Next
                                FileList.SelectAll(-1)
                                AllowToAddFile = False
                                Converter_FileIndex = 0
                                Converter.ResetAll()
                                TotalProgreesbar(0, False)
                                StartConversion()
                                ShowElapsedTime(True)
                                Cursor.Current = Nothing
                                Exit Sub
                            End If
                        End If
                    End If
                    ' Reached when the disc-type dialog or the disc settings dialog is not
                    ' confirmed, or the disc type matches neither branch.
                    OutputButtons("", OutButtonEvent.DeselectAll)
                    discFrm.Close()
                    Exit Sub
            End Select

            ' Refresh repaints the main window, including the newly selected output button, before
            ' the modal dialog opens.
            Me.Refresh()
            If frm.ShowDialog(Me) = DialogResult.OK Then
                ' Here only Activated skips the reminder, so a ReActivated state still shows it,
                ' unlike the disc branches; the reminder's results are handled the same way as
                ' there.
                If App_IsActivated <> LicenseReportType.Activated Then
                    Dim reminderResult As DialogResult = New FrmTrialReminder().ShowDialog(Me)
                    If reminderResult = DialogResult.OK Then
                        My.Forms.FrmActivate.ShowDialog(Me)
                    ElseIf reminderResult = DialogResult.Cancel Then
                        OutputButtons("", OutButtonEvent.DeselectAll)
                        Exit Sub
                    End If
                End If
                OutputFormatSetting_Current = frm.SettingValues
                ' The slot to update comes from the preset's own device type rather than the
                ' control clicked, so a preset found by search is stored under its category; for
                ' example, a result whose type is PRESET_TV overwrites OutputFormatSetting_TV. A
                ' type with no case below is kept only in OutputFormatSetting_Current.
                Dim deviceType As String = MediaTools.GetPresetInfo(OutputFormatSetting_Current, MediaTools.PresetValue.PRESET_DEVICE_TYPE)
                Select Case deviceType
                    Case "PRESET_PHONE"
                        OutputFormatSetting_Phone = frm.SettingValues
                    Case "PRESET_TABLET"
                        OutputFormatSetting_Tablet = frm.SettingValues
                    Case "PRESET_TV"
                        OutputFormatSetting_TV = frm.SettingValues
                    Case "PRESET_GAME"
                        OutputFormatSetting_Game = frm.SettingValues
                    Case "PRESET_VIDEO"
                        OutputFormatSetting_Video = frm.SettingValues
                    Case "PRESET_AUDIO"
                        OutputFormatSetting_Audio = frm.SettingValues
                    Case "PRESET_WEB"
                        OutputFormatSetting_Web = frm.SettingValues
                    Case "PRESET_DVD"
                        OutputFormatSetting_DVD = frm.SettingValues
                    Case "PRESET_BLURAY"
                        OutputFormatSetting_Bluray = frm.SettingValues
                End Select
                frm.Close()
                ' Rows are reset to ready only while Converter.IsBusy returns False; the remaining
                ' reset and start steps match the disc path.
                For i As Integer = 0 To FileList.Count() - 1
                    If Not Converter.IsBusy() Then
                        FileList.SetStatus(i, FileListControl.RowStatus.List_Ready)
                    End If
                Next
                FileList.SelectAll(-1)
                AllowToAddFile = False
                Converter_FileIndex = 0
                Converter.ResetAll()
                TotalProgreesbar(0, False)
                StartConversion()
                ShowElapsedTime(True)
                Cursor.Current = Nothing
            Else
                ' Cancelling the settings dialog leaves every stored preset untouched and only
                ' clears the button selection.
                OutputButtons("", OutButtonEvent.DeselectAll)
            End If
        Catch ex As Exception
            ' The full exception text is shown, and the log entry appends the sender's tag so it
            ' records which button or menu item raised it.
            MessageBox.Show(ex.ToString(), "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            LogsForm_Add(ex.ToString() & " - " & sender.Tag, LogsSection.ErrorMsg)
        End Try
    End Sub
End Class
