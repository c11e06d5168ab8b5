' Keeps the video editor's trim and crop controls in step: the waveform trim handles, the numeric
' fields, the play position and the crop rectangle. Dragging a trim handle starts Timer_SetPos and
' sets TrackPosIsDown, so the trim field handler does not call Trim.SelectPoint back while the
' drag writes the fields; MouseUp stops the timer and clears the flag. Edits made by hand in the
' fields keep start below end and pass the range to Trim.SelectPoint. PlayTrimmed and
' Timer_TrimPlay loop playback between the trim points while PlayOnlyTrimmed is set. The crop
' fields push their values into Crop through SetSize, and CropIsDown keeps Crop_SizeChanged from
' overwriting a field while it is being edited.
Partial Public Class FrmEditVideo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' True while a key or mouse button is held on a crop field. While it is set, Crop_SizeChanged
    ''' leaves the fields alone and the crop ValueChanged handler sends each new value to Crop.
    ''' </summary>
    Private CropIsDown As Boolean
    ''' <summary>
    ''' Written only by PlayTrimmed. While it is True, Timer_TrimPlay keeps playback inside the trim
    ''' range.
    ''' </summary>
    Private PlayOnlyTrimmed As Boolean

#Region "Trim WaveForm Events"

    Private Sub Trim_Left_MouseDown(sender As Object, e As MouseEventArgs)
        ' Paused playback is resumed before the drag begins. Player.Mute is cleared when
        ' Button_Mute.Tag equals its name. The play position then jumps to the trim start.
        If Player.Status = PlayerControl.PlayStatus.Paused Then PlayButtonAction()
        Try
            SomethingIsChanges = True
            If Button_Mute.Tag = "Button_Mute" Then Player.Mute = False
            TrackBar_Play.Value = Trim.GetStart
            Play_TempPos = TrackBar_Play.Value
            ' Timer_SetPos follows the drag until MouseUp stops it. TrackPosIsDown marks the drag
            ' so field changes do not call SelectPoint.
            Timer_SetPos.Start()
            TrackPosIsDown = True
        Catch ex As Exception
            LogsForm_Add(ex.Message & "165|#L_Event#@3|MouseDown@17|#L_FrmEditVideo+TrimLeft#", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub Trim_Left_MouseMove(sender As Object, e As MouseEventArgs)
        Try
            ' The trim start can exceed the field's Maximum, and assigning a NumericUpDown value
            ' above its Maximum throws. It is clamped instead: with Maximum 90 and GetStart 95,
            ' the field shows 90.
            If UpDown_TrimStart.Maximum >= Trim.GetStart Then
                UpDown_TrimStart.Value = Trim.GetStart
            Else
                UpDown_TrimStart.Value = UpDown_TrimStart.Maximum
            End If
            ' The track bar follows the handle even when the field was clamped. A position outside
            ' the bar's range throws, and the catch logs it.
            TrackBar_Play.Value = Trim.GetStart
            Play_TempPos = TrackBar_Play.Value
        Catch exp As Exception
            LogsForm_Add(exp.Message & "50|#L_TrackBar#@82|Value '" & UpDown_TrimStart.Maximum.ToString & "50|#L_TrackBar#@81|' must be between '" & UpDown_TrimStart.Minimum.ToString & "50|#L_TrackBar#@82|Value '" & TrackBar_Play.MinValue.ToString & "50|#L_TrackBar#@82|Value '" & TrackBar_Play.MaxValue.ToString, MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub Trim_Left_MouseUp(sender As Object, e As MouseEventArgs)
        If Button_Mute.Tag = "Button_Mute" Then Player.Mute = False
        Timer_SetPos.Stop()
        TrackPosIsDown = False
    End Sub

    Private Sub Trim_Right_MouseDown(sender As Object, e As MouseEventArgs)
        If Player.Status = PlayerControl.PlayStatus.Paused Then PlayButtonAction()
        Try
            SomethingIsChanges = True
            If Button_Mute.Tag = "Button_Mute" Then Player.Mute = False
            ' The right handle marks the selection's end, which is start plus duration: start 10
            ' and duration 25 put the play position at 35.
            TrackBar_Play.Value = Trim.GetDuration + Trim.GetStart
            Play_TempPos = TrackBar_Play.Value
            Timer_SetPos.Start()
            TrackPosIsDown = True
        Catch ex As Exception
            LogsForm_Add(ex.Message & "165|#L_Event#@3|MouseDown@18|#L_FrmEditVideo+TrimRight#", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub Trim_Right_MouseMove(sender As Object, e As MouseEventArgs)
        Try
            ' The end time is Player.Length minus Trim.GetEnd: length 120 and GetEnd 20 give 100.
            ' Unlike the left handle, a value above Maximum is not clamped; the field just keeps
            ' its old value.
            If UpDown_TrimEnd.Maximum >= Player.Length - Trim.GetEnd Then
                UpDown_TrimEnd.Value = Player.Length - Trim.GetEnd
            End If
            TrackBar_Play.Value = Player.Length - Trim.GetEnd
            Play_TempPos = TrackBar_Play.Value
        Catch exp As Exception
            LogsForm_Add(exp.Message & "50|#L_TrackBar#@82|Value '" & UpDown_TrimEnd.Maximum.ToString & "50|#L_TrackBar#@81|' must be between '" & UpDown_TrimEnd.Minimum.ToString & "50|#L_TrackBar#@82|Value '" & TrackBar_Play.MinValue.ToString & "50|#L_TrackBar#@80|' and '" & TrackBar_Play.MaxValue.ToString, MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub Trim_Right_MouseUp(sender As Object, e As MouseEventArgs)
        If Button_Mute.Tag = "Button_Mute" Then Player.Mute = False
        Timer_SetPos.Stop()
        TrackPosIsDown = False
    End Sub

#End Region

#Region "Trim Ctrl Events"

    Private Sub UpDown_TrimEnd_ValueChanged(sender As Object, e As EventArgs) Handles UpDown_TrimEnd.ValueChanged, UpDown_TrimStart.ValueChanged
        Try
            ' Both trim fields share this handler and are told apart by their Name. Sender is
            ' Object, so this is a late-bound call.
            Dim Mode As Object = sender.Name
            If Mode = "UpDown_TrimStart" Then
                ' Start must stay below end. Otherwise start is forced to end minus 1, which
                ' raises this handler again and then passes the check. With end 40 and a typed
                ' start of 45, start becomes 39, and the second pass updates the text box and the
                ' selection.
                If UpDown_TrimStart.Value < UpDown_TrimEnd.Value Then
                    TextBox_TrimStart.Text = MediaTools.Convert_TimeSecToHHMMSS(UpDown_TrimStart.Value, False)
                    If Not TrackPosIsDown Then
                        ' SelectPoint takes a start and a length: start 10 and end 40 give (10,
                        ' 30). It is skipped during a drag because Trim is already the source of
                        ' the values.
                        Trim.SelectPoint(UpDown_TrimStart.Value, UpDown_TrimEnd.Value - UpDown_TrimStart.Value)
                        SomethingIsChanges = True
                    End If
                Else
                    UpDown_TrimStart.Value = UpDown_TrimEnd.Value - 1
                End If
            ElseIf Mode = "UpDown_TrimEnd" Then
                If UpDown_TrimEnd.Value > UpDown_TrimStart.Value Then
                    TextBox_TrimEnd.Text = MediaTools.Convert_TimeSecToHHMMSS(UpDown_TrimEnd.Value, False)
                    If Not TrackPosIsDown Then
                        ' The length is taken from Trim.GetStart, not from the start field, so the
                        ' selection keeps the start that Trim holds.
                        Trim.SelectPoint(Trim.GetStart, UpDown_TrimEnd.Value - Trim.GetStart)
                        SomethingIsChanges = True
                    End If
                Else
                    ' An end at or below start is pushed to start plus 1, which re-enters this
                    ' handler and then passes the check.
                    UpDown_TrimEnd.Value = UpDown_TrimStart.Value + 1
                End If
            End If
            ' Runs on every pass, including during drags and corrections. Start 10 and end 40 show
            ' a duration of 30 seconds.
            Label_DurationValue.Text = MediaTools.Convert_TimeSecToHHMMSS(UpDown_TrimEnd.Value - UpDown_TrimStart.Value, False)
        Catch ex As Exception
            LogsForm_Add(ex.Message & "37|#L_Event#@9|UpDown_" & sender.Text, MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub Button_ResetTrim_Click(sender As Object, e As EventArgs) Handles Button_ResetTrim.Click
        Try
            SomethingIsChanges = True
            ' Looping is turned off first. TrackPosIsDown is then held True so that the field
            ' resets below do not call SelectPoint again after SelectAll has already selected the
            ' whole range.
            PlayTrimmed(False)
            TrackPosIsDown = True
            Trim.SelectAll()
            UpDown_TrimStart.Value = UpDown_TrimStart.Minimum
            UpDown_TrimEnd.Value = UpDown_TrimEnd.Maximum
            TrackPosIsDown = False
        Catch ex As Exception
            LogsForm_Add(ex.Message & "162|#L_Event#@3|Click@17|#L_FrmEditVideo+ResetTrim#", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub Button_PlayTrimmed_Click(sender As Object, e As EventArgs) Handles Button_PlayTrimmed.Click
        ' The toggle does nothing while the player is stopped. Paused playback is resumed before
        ' looping is switched.
        If Not Player.Status = PlayerControl.PlayStatus.Stopped Then
            If Player.Status = PlayerControl.PlayStatus.Paused Then PlayButtonAction()
            PlayTrimmed(Not PlayOnlyTrimmed)
        End If
    End Sub

    Private Sub Timer_TrimPlay_Tick(sender As Object, e As EventArgs) Handles Timer_TrimPlay.Tick
        ' With looping on, reaching or passing the end field seeks back to the start field; Seek
        ' receives the seconds as a string. With looping off, a stopped player triggers
        ' PlayButtonAction.
        If PlayOnlyTrimmed Then
            If Player.Status = PlayerControl.PlayStatus.Playing Then
                If Player.GetCurrentPos >= UpDown_TrimEnd.Value Then Player.Seek(UpDown_TrimStart.Value.ToString)
            End If
        Else
            If Player.Status = PlayerControl.PlayStatus.Stopped Then PlayButtonAction()
        End If
    End Sub

    Private Sub PlayTrimmed(ByVal OnOff As Boolean)
        Try
            If OnOff Then
                ' The button's BackColor doubles as its on/off state, so a repeated request for
                ' the same state does not swap the image again or re-seek. Turning looping on
                ' seeks to the trim start.
                If Button_PlayTrimmed.BackColor = SkinColors.Color_Button Then
                    Button_PlayTrimmed.Image = Global.VideoConverterPro.My.Resources.trim_pause
                    Button_PlayTrimmed.BackColor = SkinColors.Color_ButtonSelected
                    Player.Seek(UpDown_TrimStart.Value.ToString)
                End If
            Else
                If Button_PlayTrimmed.BackColor = SkinColors.Color_ButtonSelected Then
                    Button_PlayTrimmed.Image = Global.VideoConverterPro.My.Resources.trim_play
                    Button_PlayTrimmed.BackColor = SkinColors.Color_Button
                End If
            End If
            PlayOnlyTrimmed = OnOff
        Catch ex As Exception
            LogsForm_Add(ex.Message & "29|#L_Event#@8|PlayTrim", MainModule.LogsSection.ErrorMsg)
            ' An exception always leaves looping off.
            PlayOnlyTrimmed = False
        End Try
    End Sub

#End Region

#Region "Crop Ctrl Events"

    Private Sub Crop_SizeChanged(sender As Object, e As MouseEventArgs)
        Try
            ' A width or height of -1 or 0 falls into the empty branches, so such sizes never
            ' reach the fields or the reset button.
            If Crop.GetWidth(False) = -1 Or Crop.GetHeight(False) = -1 Then
            ElseIf Crop.GetWidth(False) = 0 Or Crop.GetHeight(False) = 0 Then
            Else
                TempCropTop = Crop.GetTop(False)
                TempCropLeft = Crop.GetLeft(False)
                ' The fields are written only when no crop field is being edited, so the user's
                ' input is not overwritten mid-change.
                If Not CropIsDown Then
                    UpDown_CropWidth.Value = Crop.GetWidth(False)
                    UpDown_CropHeight.Value = Crop.GetHeight(False)
                End If
                ' The reset button is hidden when the crop covers the full media size at the
                ' origin. Otherwise it is shown, unless Crop.IsHide is set, in which case its
                ' visibility is left unchanged.
                If Crop.GetWidth(False) = MediaWidth And Crop.GetHeight(False) = MediaHeight And Crop.GetTop(False) = 0 And Crop.GetLeft(False) = 0 Then
                    Button_CropSizeReset.Visible = False
                Else
                    If Crop.IsHide Then
                    Else
                        Button_CropSizeReset.Visible = True
                    End If
                End If
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message & "27|#L_Event#@8|Crop_SizeChanged" & vbNewLine & "Crop Width : " & UpDown_CropWidth.Value.ToString & "50|#L_TrackBar#@82|Value '" & Crop.GetWidth(False).ToString & "50|#L_TrackBar#@82|Value '" & UpDown_CropHeight.Value.ToString & "50|#L_TrackBar#@82|Value '" & _
                            UpDown_CropHeight.Maximum.ToString & "50|#L_TrackBar#@82|Value '" & UpDown_CropHeight.Minimum.ToString & "50|#L_TrackBar#@80|' and '" & _
                            UpDown_CropWidth.Maximum.ToString & "50|#L_TrackBar#@81|' must be between '" & UpDown_CropWidth.Minimum.ToString & "50|#L_TrackBar#@81|' must be between '" & _
                            Crop.GetHeight(False).ToString, MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub PlayCanvas_DoubleClick(sender As Object, e As EventArgs) Handles PlayCanvas.DoubleClick
        Crop.SetFullSize()
    End Sub

    Private Sub UpDown_CropHeight_KeyDown(sender As Object, e As KeyEventArgs) Handles UpDown_CropHeight.KeyDown, UpDown_CropWidth.KeyDown
        CropIsDown = True
    End Sub

    Private Sub UpDown_CropHeight_KeyUp(sender As Object, e As KeyEventArgs) Handles UpDown_CropHeight.KeyUp, UpDown_CropWidth.KeyUp
        CropIsDown = False
    End Sub

    Private Sub UpDown_CropHeight_LostFocus(sender As Object, e As EventArgs) Handles UpDown_CropHeight.LostFocus, UpDown_CropWidth.LostFocus
        ' Sends both field values to Crop, at its current top and left, whenever a crop field
        ' loses focus, whatever the state of CropIsDown.
        Crop.SetSize(Crop.GetTop(False), Crop.GetLeft(False), UpDown_CropWidth.Value, UpDown_CropHeight.Value, False)
    End Sub

    Private Sub UpDown_CropHeight_MouseDown(sender As Object, e As MouseEventArgs) Handles UpDown_CropHeight.MouseDown, UpDown_CropWidth.MouseDown
        CropIsDown = True
    End Sub

    Private Sub UpDown_CropHeight_MouseUp(sender As Object, e As MouseEventArgs) Handles UpDown_CropHeight.MouseUp, UpDown_CropWidth.MouseUp
        CropIsDown = False
    End Sub

    Private Sub UpDown_CropHeight_MouseWheel(sender As Object, e As MouseEventArgs) Handles UpDown_CropHeight.MouseWheel, UpDown_CropWidth.MouseWheel
        ' A wheel step does not pass through MouseDown, so this handler sends the field values to
        ' Crop directly.
        Crop.SetSize(Crop.GetTop(False), Crop.GetLeft(False), UpDown_CropWidth.Value, UpDown_CropHeight.Value, False)
    End Sub

    Private Sub UpDown_CropWidth_ValueChanged(sender As Object, e As EventArgs) Handles UpDown_CropWidth.ValueChanged, UpDown_CropHeight.ValueChanged
        ' Values only go to Crop while CropIsDown is set. Crop_SizeChanged writes the fields only
        ' while it is clear, so its writes never loop back into SetSize.
        If CropIsDown Then
            Crop.SetSize(Crop.GetTop(False), Crop.GetLeft(False), UpDown_CropWidth.Value, UpDown_CropHeight.Value, False)
        End If
    End Sub

#End Region

End Class
