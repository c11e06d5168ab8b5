' Runs the effects panel of the video editor: choosing a colour filter, keeping the adjustment
' sliders in step with the player, resetting the look, and copying effect settings to every file.
' A filter button click zeroes the player's five image values, swaps in the filter string looked
' up from MediaTools.Dictionary_FilterValue, highlights the clicked button, refreshes the player
' and then re-syncs the sliders. RefreshEffectsTrackBar decides for each slider whether the
' player's current value fits its range, and uses EnDisTrackBar to grey it out or restore it. One
' handler serves both the apply-to-all and reset buttons and picks its branch from the sender's
' Name. Filter selection and reset both return at once while the player is stopped, and both call
' PlayButtonAction first while it is paused.
Partial Public Class FrmEditVideo
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Effects"
#Region "FilterButton"
    ''' <summary>
    ''' Enabled, Name and BackColor are read late-bound from the Object sender, so a sender without
    ''' those members raises an exception that the Catch logs.
    ''' </summary>
    Private Sub FilterButton_Click(sender As Object, e As EventArgs)
        Try
            'Nothing to show while stopped, play if paused
            If Player.Status = PlayerControl.PlayStatus.Stopped Then
                Exit Sub
            ElseIf Player.Status = PlayerControl.PlayStatus.Paused Then
                PlayButtonAction()
            End If

            ' The button stays disabled while the filter is switched and is re-enabled only at the
            ' end of the Try.
            sender.Enabled = False

            'Give Lists Color
            Dim max As Integer = FlowLayoutPanel_Effects.Controls.Count - 1
            Dim x As Integer = 0
            ' Clears the highlight from every button in the panel, including the one just clicked,
            ' which is highlighted again after the lookup.
            For x = 0 To max
                FlowLayoutPanel_Effects.Controls(x).BackColor = SkinColors.Color_Button
            Next

            ' This is set before anything is applied, so it stays set even if a later step throws.
            SomethingIsChanges = True

            'reset
            Player.Contrast = 0
            Player.Brightness = 0
            Player.Saturation = 0
            Player.Hue = 0
            Player.Gamma = 0
            ' This call runs while VideoFilter still holds the previous filter, so the sliders are
            ' judged against the old filter with every value now zero. The second call below
            ' judges them again for the new filter.
            RefreshEffectsTrackBar()

            Dim SenderButtonName As Object = sender.Name
            ' Each button, named Btn_<index> when it is created, looks up its effect's key. A Name
            ' not listed here leaves VideoFilter unchanged.
            If SenderButtonName = "Btn_0" Then
                ' Because the property is passed to a ByRef argument, VB writes the result back
                ' into Player.VideoFilter. If the key is absent, TryGetValue yields Nothing and
                ' Nothing is stored.
                MediaTools.Dictionary_FilterValue.TryGetValue("None", Player.VideoFilter)
            ElseIf SenderButtonName = "Btn_1" Then
                MediaTools.Dictionary_FilterValue.TryGetValue("Sepia", Player.VideoFilter)
            ElseIf SenderButtonName = "Btn_2" Then
                MediaTools.Dictionary_FilterValue.TryGetValue("Underwater", Player.VideoFilter)
            ElseIf SenderButtonName = "Btn_3" Then
                MediaTools.Dictionary_FilterValue.TryGetValue("Noise", Player.VideoFilter)
            ElseIf SenderButtonName = "Btn_4" Then
                MediaTools.Dictionary_FilterValue.TryGetValue("Stamp", Player.VideoFilter)
            ElseIf SenderButtonName = "Btn_5" Then
                MediaTools.Dictionary_FilterValue.TryGetValue("Cartoon", Player.VideoFilter)
            ElseIf SenderButtonName = "Btn_6" Then
                MediaTools.Dictionary_FilterValue.TryGetValue("MoonLight", Player.VideoFilter)
            ElseIf SenderButtonName = "Btn_7" Then
                MediaTools.Dictionary_FilterValue.TryGetValue("GrayScale", Player.VideoFilter)
            ElseIf SenderButtonName = "Btn_8" Then
                MediaTools.Dictionary_FilterValue.TryGetValue("Blur", Player.VideoFilter)
            ElseIf SenderButtonName = "Btn_9" Then
                MediaTools.Dictionary_FilterValue.TryGetValue("NightVision", Player.VideoFilter)
            ElseIf SenderButtonName = "Btn_10" Then
                MediaTools.Dictionary_FilterValue.TryGetValue("Invert", Player.VideoFilter)
            ElseIf SenderButtonName = "Btn_11" Then
                MediaTools.Dictionary_FilterValue.TryGetValue("Hue", Player.VideoFilter)
            ElseIf SenderButtonName = "Btn_12" Then
                MediaTools.Dictionary_FilterValue.TryGetValue("Retro", Player.VideoFilter)
            ElseIf SenderButtonName = "Btn_13" Then
                MediaTools.Dictionary_FilterValue.TryGetValue("Antique", Player.VideoFilter)
            ElseIf SenderButtonName = "Btn_14" Then
                MediaTools.Dictionary_FilterValue.TryGetValue("Sand", Player.VideoFilter)
            ElseIf SenderButtonName = "Btn_15" Then
                MediaTools.Dictionary_FilterValue.TryGetValue("Fog", Player.VideoFilter)
            ElseIf SenderButtonName = "Btn_16" Then
                MediaTools.Dictionary_FilterValue.TryGetValue("Green", Player.VideoFilter)
            ElseIf SenderButtonName = "Btn_17" Then
                MediaTools.Dictionary_FilterValue.TryGetValue("Blue", Player.VideoFilter)
            ElseIf SenderButtonName = "Btn_18" Then
                MediaTools.Dictionary_FilterValue.TryGetValue("Red", Player.VideoFilter)
            ElseIf SenderButtonName = "Btn_19" Then
                MediaTools.Dictionary_FilterValue.TryGetValue("Yellow", Player.VideoFilter)
            ElseIf SenderButtonName = "Btn_20" Then
                MediaTools.Dictionary_FilterValue.TryGetValue("Orange", Player.VideoFilter)
            End If

            'Give Lists Color
            sender.BackColor = SkinColors.Color_Button_EffectSelected

            ' The player redraws with the new filter before the sliders are checked against it.
            Player.Refresh()
            RefreshEffectsTrackBar()

            sender.Enabled = True
        Catch ex As Exception
            ' The exception text comes first and the method name is appended after it.
            LogsForm_Add(ex.ToString & "FilterButton_Click: ", LogsSection.ErrorMsg)
        End Try
    End Sub
#End Region

#Region "Adjust TrackBar"
    Private Sub RefreshEffectsTrackBar()
        Try
            ' A VideoFilter of Nothing also compares equal here under VB string comparison. With
            ' no filter, the three values go straight into the sliders without a range check.
            If Player.VideoFilter = "" Then
                MyTrackBar_AdjustContrast.Value = Player.Contrast
                MyTrackBar_AdjustBrightness.Value = Player.Brightness
                MyTrackBar_AdjustSaturation.Value = Player.Saturation
                EnDisTrackBar(MyTrackBar_AdjustContrast, True)
                EnDisTrackBar(MyTrackBar_AdjustBrightness, True)
                EnDisTrackBar(MyTrackBar_AdjustSaturation, True)
            Else
                ' With a filter set, each slider is checked on its own. A value outside MinValue
                ' to MaxValue greys out and disables that slider and leaves its Value as it was;
                ' otherwise the slider is enabled and moved to the value. Hue and Gamma have no
                ' slider here.
                If (Player.Contrast > MyTrackBar_AdjustContrast.MaxValue) Or (Player.Contrast < MyTrackBar_AdjustContrast.MinValue) Then
                    EnDisTrackBar(MyTrackBar_AdjustContrast, False)
                Else
                    EnDisTrackBar(MyTrackBar_AdjustContrast, True)
                    MyTrackBar_AdjustContrast.Value = Player.Contrast
                End If

                If (Player.Brightness > MyTrackBar_AdjustBrightness.MaxValue) Or (Player.Brightness < MyTrackBar_AdjustBrightness.MinValue) Then
                    EnDisTrackBar(MyTrackBar_AdjustBrightness, False)
                Else
                    EnDisTrackBar(MyTrackBar_AdjustBrightness, True)
                    MyTrackBar_AdjustBrightness.Value = Player.Brightness
                End If

                If (Player.Saturation > MyTrackBar_AdjustSaturation.MaxValue) Or (Player.Saturation < MyTrackBar_AdjustSaturation.MinValue) Then
                    EnDisTrackBar(MyTrackBar_AdjustSaturation, False)
                Else
                    EnDisTrackBar(MyTrackBar_AdjustSaturation, True)
                    MyTrackBar_AdjustSaturation.Value = Player.Saturation
                End If
            End If
        Catch ex As Exception
            LogsForm_Add(ex.ToString & "RefreshEffectsTrackBar: ", LogsSection.ErrorMsg)
        End Try
    End Sub
    ''' <summary>
    ''' True restores a white face and the skin's slider colours, while False paints the face and
    ''' both gradients silver. Enabled is set last, after the colours, and any exception here is
    ''' dropped without a log entry.
    ''' </summary>
    Private Sub EnDisTrackBar(ByVal TrackBarName As MyTrackBar, ByVal Value As Boolean)
        Try
            If Value = True Then
                TrackBarName.ColorUp.Face = Color.FromArgb(255, 255, 255, 255)
                TrackBarName.SliderColorHigh.ColorA = SkinColors.Color_Slider_HighA
                TrackBarName.SliderColorHigh.ColorB = SkinColors.Color_Slider_HighB
                TrackBarName.SliderColorLow.ColorA = SkinColors.Color_Slider_LowA
                TrackBarName.SliderColorLow.ColorB = SkinColors.Color_Slider_LowB
            Else
                TrackBarName.ColorUp.Face = Color.Silver
                TrackBarName.SliderColorHigh.ColorA = Color.Silver
                TrackBarName.SliderColorHigh.ColorB = Color.Silver
                TrackBarName.SliderColorLow.ColorA = Color.Silver
                TrackBarName.SliderColorLow.ColorB = Color.Silver
            End If
            TrackBarName.Enabled = Value
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Apply to All"
    ''' <summary>
    ''' Both buttons route here, and the sender's Name picks the branch. A Name that matches neither
    ''' case does nothing.
    ''' </summary>
    Private Sub Button_EffectApplyToAll_Click(sender As Object, e As EventArgs) Handles Button_EffectApplyToAll.Click, Button_EffectReset.Click
        Try
            Select Case sender.Name
                Case "Button_EffectApplyToAll"
                    Button_EffectApplyToAll.Enabled = False

                    'SaveFileInfo
                    Dim max As Integer = FileList.Count - 1
                    Dim x As Integer = 0
                    ' Saves only the effect settings for each index of FileList. With an empty
                    ' list max is -1 and the loop body never runs, and the button stays disabled
                    ' for the whole loop.
                    For x = 0 To max
                        SaveFileInfo(x, ApplyMode.EffectOnly)
                    Next

                    Button_EffectApplyToAll.Enabled = True

                Case "Button_EffectReset"
                    'Nothing to show while stopped, play if paused
                    If Player.Status = PlayerControl.PlayStatus.Stopped Then
                        Exit Sub
                    ElseIf Player.Status = PlayerControl.PlayStatus.Paused Then
                        PlayButtonAction()
                    End If

                    'Reset sliders
                    MyTrackBar_AdjustBrightness.Value = 0
                    ' The sliders are zeroed directly, without RefreshEffectsTrackBar's range
                    ' check or EnDisTrackBar's restyling.
                    MyTrackBar_AdjustContrast.Value = 0
                    MyTrackBar_AdjustSaturation.Value = 0

                    'reset
                    Player.Brightness = 0
                    ' Only these three values are cleared here; Hue and Gamma keep their values,
                    ' unlike in FilterButton_Click.
                    Player.Contrast = 0
                    Player.Saturation = 0

                    'Give Lists Color
                    Dim max2 As Integer = FlowLayoutPanel_Effects.Controls.Count - 1
                    Dim x2 As Integer = 0
                    For x2 = 0 To max2
                        FlowLayoutPanel_Effects.Controls(x2).BackColor = SkinColors.Color_Button
                    Next
                    ' After all highlights are cleared, the first control in the panel is
                    ' highlighted and scrolled into view to match the None filter set below. An
                    ' empty panel makes Controls(0) throw, and the Catch logs it.
                    FlowLayoutPanel_Effects.Controls(0).BackColor = SkinColors.Color_Button_EffectSelected
                    FlowLayoutPanel_Effects.ScrollControlIntoView(FlowLayoutPanel_Effects.Controls(0))

                    ' As in FilterButton_Click, the ByRef property argument receives the looked-up
                    ' value, or Nothing if the key is missing.
                    MediaTools.Dictionary_FilterValue.TryGetValue("None", Player.VideoFilter)

                    Player.Refresh()
            End Select
        Catch ex As Exception
            ' The sender's Name is appended so the log shows which of the two buttons failed.
            LogsForm_Add(ex.ToString & "Button_EffectApplyToAll_Click: " & sender.Name, LogsSection.ErrorMsg)
        End Try
    End Sub
#End Region
#End Region
End Class
