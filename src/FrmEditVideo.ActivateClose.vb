' When the form is first activated, it loads equalizer presets into a combo box, builds a panel of
' 21 effect buttons that share one click handler, and reads the settings of the current media
' file. Two flags make that load run once, and they let it run again if the preset load fails. If
' anything throws during the load, the error is shown and logged and the form is disposed. When
' the user closes the form, it stops the player and timers, saves the file's settings, and asks
' about saving only if changes were flagged.
Imports BurnLib

Partial Public Class FrmEditVideo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' FormIsLoaded turns true only after a complete load. FormIsLoading blocks a second entry
    ''' while a load is still running.
    ''' </summary>
    Dim FormIsLoaded, FormIsLoading As Boolean

    ''' <summary>
    ''' Activated fires every time the form regains focus, so the two flags are checked first to
    ''' keep the loading body to one successful run.
    ''' </summary>
    Private Sub FrmEditVideo_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        If FormIsLoaded = False And FormIsLoading = False Then
            FormIsLoading = True
            Try
                ' DoEvents processes pending messages, such as painting, before the slow load. It
                ' can raise Activated again, which is why FormIsLoading is set before this call.
                Application.DoEvents()

                ' The per-user preset folder is roaming AppData\company\product\preset folder,
                ' built with a trailing backslash.
                Dim PresetUserPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & My.Application.Info.CompanyName & "\" & My.Application.Info.ProductName & "\" & My.Settings.Preset_Folder_Name & "\"

                ' My.Computer.FileSystem.CreateDirectory also creates any missing parent folders,
                ' so a first run with no company folder still works.
                If My.Computer.FileSystem.DirectoryExists(PresetUserPath) = False Then
                    My.Computer.FileSystem.CreateDirectory(PresetUserPath)
                End If

                ' The default equalizer preset file sits in the preset folder beside the
                ' executable, not under AppData.
                Dim EQ_DefaultPresetFile As String = IO.Path.Combine(My.Application.Info.DirectoryPath & "\" & My.Settings.Preset_Folder_Name & "\", My.Settings.Equalizer_Preset_Name)
                Dim EQ_UserPresetFile As String = ""

                ' In admin mode the user preset argument stays an empty string, so only the
                ' default file's path reaches OpenPreset.
                If AdminMode = False Then
                    EQ_UserPresetFile = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & My.Application.Info.CompanyName & "\" & My.Application.Info.ProductName & "\" & My.Settings.Preset_Folder_Name & "\" & My.Settings.Equalizer_User_Preset_Name
                End If

                ' On failure only FormIsLoading is cleared. FormIsLoaded stays false, so the next
                ' activation retries the whole load. Until then the combo box is not bound and no
                ' effect buttons exist.
                If Not DataMod.OpenPreset(DataSet, cEQ_PresetTable, EQ_DefaultPresetFile, EQ_UserPresetFile) Then
                    FormIsLoading = False
                    Exit Sub
                End If

                '-------------------------------------------------------------------------------------------------------------
                ComboBox_EQ_Preset.DataSource = DataSet.Tables(cEQ_PresetTable)
                ' The combo box lists the rows of the preset table and shows the preset-name
                ' column as each item's text.
                ComboBox_EQ_Preset.DisplayMember = cEQ_PresetName

                '-------------------------------------------------------------------------------------------------------------
                For i = 0 To 20

                    ' Each pass creates one button, and index i picks its image and caption. The
                    ' FlowLayoutPanel places controls in the order they are added, so this If
                    ' chain fixes the on-screen order: 0 is Original first, 20 is Orange last.
                    Dim Btn As Button = New Button

                    ' Every button has a fixed size of 102 by 87. Its image is aligned top-center
                    ' and its caption bottom-center below.
                    Btn.Size = New Size(102, 87)
                    Btn.FlatStyle = FlatStyle.Flat

                    If i = 0 Then
                        Btn.Image = My.Resources.effect_original
                        Btn.Text = My.Resources.GlobalString.frmEditVideo_frmEditVideo_Activated_Original
                    ElseIf i = 1 Then
                        Btn.Image = My.Resources.effect_sepia
                        Btn.Text = My.Resources.GlobalString.frmEditVideo_frmEditVideo_Activated_Sepia
                    ElseIf i = 2 Then
                        Btn.Image = My.Resources.effect_underwater
                        Btn.Text = My.Resources.GlobalString.frmEditVideo_frmEditVideo_Activated_Underwater
                    ElseIf i = 3 Then
                        Btn.Image = My.Resources.effect_noise
                        Btn.Text = My.Resources.GlobalString.frmEditVideo_frmEditVideo_Activated_Noise
                    ElseIf i = 4 Then
                        Btn.Image = My.Resources.effect_stamp
                        Btn.Text = My.Resources.GlobalString.frmEditVideo_frmEditVideo_Activated_Stamp
                    ElseIf i = 5 Then
                        Btn.Image = My.Resources.effect_cartoon
                        Btn.Text = My.Resources.GlobalString.frmEditVideo_frmEditVideo_Activated_Cartoon
                    ElseIf i = 6 Then
                        Btn.Image = My.Resources.effect_moonlight
                        Btn.Text = My.Resources.GlobalString.frmEditVideo_frmEditVideo_Activated_MoonLight
                    ElseIf i = 7 Then
                        Btn.Image = My.Resources.effect_grayscale
                        Btn.Text = My.Resources.GlobalString.frmEditVideo_frmEditVideo_Activated_GrayScale
                    ElseIf i = 8 Then
                        Btn.Image = My.Resources.effect_blur
                        Btn.Text = My.Resources.GlobalString.frmEditVideo_frmEditVideo_Activated_Blur
                    ElseIf i = 9 Then
                        Btn.Image = My.Resources.effect_nightvision
                        Btn.Text = My.Resources.GlobalString.frmEditVideo_frmEditVideo_Activated_NightVision
                    ElseIf i = 10 Then
                        Btn.Image = My.Resources.effect_invert
                        Btn.Text = My.Resources.GlobalString.frmEditVideo_frmEditVideo_Activated_Invert
                    ElseIf i = 11 Then
                        Btn.Image = My.Resources.effect_hue
                        Btn.Text = My.Resources.GlobalString.frmEditVideo_frmEditVideo_Activated_Hue
                    ElseIf i = 12 Then
                        Btn.Image = My.Resources.effect_retro
                        Btn.Text = My.Resources.GlobalString.frmEditVideo_frmEditVideo_Activated_Retro
                    ElseIf i = 13 Then
                        Btn.Image = My.Resources.effect_antique
                        Btn.Text = My.Resources.GlobalString.frmEditVideo_frmEditVideo_Activated_Antique
                    ElseIf i = 14 Then
                        Btn.Image = My.Resources.effect_sand
                        Btn.Text = My.Resources.GlobalString.frmEditVideo_frmEditVideo_Activated_Sand
                    ElseIf i = 15 Then
                        Btn.Image = My.Resources.effect_fog
                        Btn.Text = My.Resources.GlobalString.frmEditVideo_frmEditVideo_Activated_Fog
                    ElseIf i = 16 Then
                        Btn.Image = My.Resources.effect_green
                        Btn.Text = My.Resources.GlobalString.frmEditVideo_frmEditVideo_Activated_Green
                    ElseIf i = 17 Then
                        Btn.Image = My.Resources.effect_blue
                        Btn.Text = My.Resources.GlobalString.frmEditVideo_frmEditVideo_Activated_Blue
                    ElseIf i = 18 Then
                        Btn.Image = My.Resources.effect_red
                        Btn.Text = My.Resources.GlobalString.frmEditVideo_frmEditVideo_Activated_Red
                    ElseIf i = 19 Then
                        Btn.Image = My.Resources.effect_yellow
                        Btn.Text = My.Resources.GlobalString.frmEditVideo_frmEditVideo_Activated_Yellow
                    ElseIf i = 20 Then
                        Btn.Image = My.Resources.effect_orange
                        Btn.Text = My.Resources.GlobalString.frmEditVideo_frmEditVideo_Activated_Orange
                    End If

                    ' Colors come from the current skin, so the dynamically created buttons match
                    ' the rest of the themed UI.
                    Btn.BackColor = SkinColors.Color_Button
                    Btn.ForeColor = SkinColors.Color_ButtonText

                    Btn.FlatAppearance.BorderColor = SkinColors.Color_ButtonBorder
                    Btn.FlatAppearance.MouseDownBackColor = SkinColors.Color_ButtonMouseDown
                    Btn.FlatAppearance.MouseOverBackColor = SkinColors.Color_Button_EffectMouseOver

                    Btn.ImageAlign = ContentAlignment.TopCenter
                    Btn.TextAlign = ContentAlignment.BottomCenter
                    ' Each button gets its own Font instance rather than a shared one.
                    Btn.Font = New Font("Segoe UI", 9)

                    ' The name carries the loop index, for example Btn_0 for Original and Btn_20
                    ' for Orange. It is the only value set on each button that records which
                    ' effect it is, apart from its image and text.
                    Btn.Name = "Btn_" & i.ToString

                    FlowLayoutPanel_Effects.Controls.Add(Btn)

                    ' All 21 buttons are wired to the same handler, so the sender argument is what
                    ' tells the clicks apart.
                    AddHandler Btn.Click, AddressOf FilterButton_Click
                Next

                '-------------------------------------------------------------------------------------------------------------
                ReadFileInfo(MediaFileIndex)

                '-------------------------------------------------------------------------------------------------------------
                SomethingIsChanges = False

                '-------------------------------------------------------------------------------------------------------------
                FormIsLoaded = True

                ' FormIsLoading is cleared last. With FormIsLoaded now true, every later
                ' activation skips the whole body.
                FormIsLoading = False

            Catch ex As Exception
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                LogsForm_Add(ex.Message & vbNewLine, LogsSection.ErrorMsg)
                ' The form is disposed after any load error. FormIsLoading stays true here, but
                ' the form is gone anyway.
                Me.Dispose()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' This handler is empty, so all cleanup happens in FormClosing.
    ''' </summary>
    Private Sub FrmEditVideo_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    ''' <summary>
    ''' e.Cancel is never set here, so the form closes whatever happens inside this handler.
    ''' </summary>
    Private Sub FrmEditVideo_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Only user-initiated closes stop playback, save settings and prompt. Other close
            ' reasons, such as application shutdown, skip this block entirely.
            If e.CloseReason = CloseReason.UserClosing Then
                ' Stop player
                Player.StopPlayer()

                ' Hide
                PlayCanvas.Visible = False

                ' Stop timers
                Timer_SetPos.Enabled = False
                ' All four timers are disabled so that none of them ticks against the stopped
                ' player or the hidden canvas.
                TimerGetPos.Enabled = False
                Timer_TrimPlay.Enabled = False
                Timer_CmdReadLine.Enabled = False

                ' Save file info
                SaveFileInfo(MediaFileIndex, ApplyMode.AllSettings)

                ' Save changes before quit
                Dim LoadSaveChanges As Integer = -1

                ' LoadSaveChanges starts at -1, which matches no DialogResult value. So when
                ' nothing changed, no prompt appears and the Yes branch below is not entered.
                If SomethingIsChanges = True Then
                    ' The dialog offers only Yes or No, with Yes as the default, so the user
                    ' cannot cancel the close from here.
                    LoadSaveChanges = MessageBox.Show(My.Resources.GlobalString.frmEditSlideShow_frmEditSlideShow_FormClosing_DoYouWantToSaveChanges, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                End If

                ' Save
                If LoadSaveChanges = DialogResult.Yes Then
                End If
            End If
        Catch Exp As Exception
            ' Errors during closing are only logged, with no message box, so the close still goes
            ' ahead.
            LogsForm_Add(Exp.Message & vbNewLine, LogsSection.ErrorMsg)
        End Try

    End Sub
End Class
