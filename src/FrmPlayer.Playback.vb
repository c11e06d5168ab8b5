' Plays the current media file within its trimmed range and keeps the form's controls in step with
' the external player. One button moves the player between playing, paused and stopped. While
' playing, TimerGetPos moves the time label and slider along with the player position.
' Timer_CmdReadLine reads the player's process output, stops playback past the trim end, and
' resets the form and loads another file once the process exits. Dragging the slider sets
' TrackPosIsDown so the position timer leaves it alone, while Timer_SetPos keeps seeking to
' Play_TempPos. Button_Mute.Tag holds "mute" while sound is on and "unmute" while muted.
Partial Public Class FrmPlayer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts according to Player.Status. Player.Pause is called both to pause and to resume, with
    ''' the two timers stopped or started around it.
    ''' </summary>
    Private Sub PlayButtonAction()
        Try
            Select Case Player.Status
                Case PlayerControl.PlayStatus.Playing
                    Button_PlayPause.Image = My.Resources.edit_player_play
                    Timer_CmdReadLine.Stop()
                    TimerGetPos.Stop()
                    Player.Pause()

                Case PlayerControl.PlayStatus.Paused
                    PlayCanvas.Visible = True
                    Button_PlayPause.Image = My.Resources.edit_player_pause
                    Player.Pause()
                    Timer_CmdReadLine.Start()
                    TimerGetPos.Start()

                Case PlayerControl.PlayStatus.Stopped
                    PlayCanvas.Visible = True
                    ' The trim end used throughout is MediaTrim_End plus MediaTrim_Start, so
                    ' MediaTrim_End works as a length counted from the start.
                    Label_PlayTime.Text = "OF " & MediaTools.Convert_TimeSecToHHMMSS(CDbl(MediaTrim_End) + CDbl(MediaTrim_Start), False)
                    PictureBox_EditedTag.Visible = MainModule.FileList.IsEdited(MediaFileIndex)
                    Button_PlayPause.Image = My.Resources.edit_player_pause
                    Button_Mute.Enabled = True
                    TrackBar_Volume.Enabled = True
                    ' Seeking by slider is allowed only when the media info reports the file as
                    ' seekable.
                    TrackBar_Play.Enabled = GetBoolean(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.SEEKABLE, ""))
                    TrackBar_Play.MaxValue = CInt(Player.Length)
                    TrackBar_Play.MinValue = 0
                    TrackBar_Play.Value = 0
                    ' The slider is narrowed to the trim range. For example, start 10 and end 30
                    ' give a range of 10 to 40, with the thumb placed at 10.
                    TrackBar_Play.MaxValue = CInt(CDbl(MediaTrim_End) + CDbl(MediaTrim_Start))
                    TrackBar_Play.MinValue = CInt(CDbl(MediaTrim_Start))
                    TrackBar_Play.Value = TrackBar_Play.MinValue
                    ' Playback starts at the trim start. A seek to the same point follows once the
                    ' timers are running.
                    Player.Play(MediaTrim_Start, "")
                    Timer_CmdReadLine.Start()
                    TimerGetPos.Start()
                    Player.Seek(MediaTrim_Start)

            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            MainModule.LogsForm_Add(ex.Message & vbTab & "(::PlayButtonAction)", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub PlayCanvas_DoubleClick(sender As Object, e As EventArgs) Handles PlayCanvas.DoubleClick
        Me.FullSizeScreen()
    End Sub

    Private Sub TimerGetPos_Tick(sender As Object, e As EventArgs) Handles TimerGetPos.Tick
        Try
            Dim lengthCurrentPos As Double = Player.GetCurrentPos

            ' A position of 0 leaves the label and slider as they are.
            If lengthCurrentPos <> 0 Then
                Me.Label_PlayTime.Text = MediaTools.Convert_TimeSecToHHMMSS(lengthCurrentPos, False) & " OF " & MediaTools.Convert_TimeSecToHHMMSS(CDbl(MediaTrim_End) + CDbl(MediaTrim_Start), False)
                Me.Label_PlayTime.Refresh()

                ' While the user holds the slider, the slider is not moved, so it does not jump
                ' under the mouse.
                If Not TrackPosIsDown = True Then
                    Me.TrackBar_Play.Value = lengthCurrentPos
                End If
            End If

            If Player.GetCurrentPos > Player.Length Then
                Player.StopPlayer()
            End If
        Catch ex As Exception
            ' Any failure reading the position resets the label to the total length and moves the
            ' slider back to its minimum.
            Me.Label_PlayTime.Text = "OF " & MediaTools.Convert_TimeSecToHHMMSS(Player.Length, False)
            Me.TrackBar_Play.Value = Me.TrackBar_Play.MinValue
        End Try
    End Sub

    Private Sub Timer_CmdReadLine_Tick(sender As Object, e As EventArgs) Handles Timer_CmdReadLine.Tick
        Try
            If Not (Player.HasExited()) Then
                Player.GetProcessOutputLine()

                ' Uses the same end point as the time label, so playback stops once the position
                ' reaches start plus end.
                If Not Me.Player.GetCurrentPos < CDbl(Me.MediaTrim_End) + CDbl(Me.MediaTrim_Start) Then
                    Player.StopPlayer()
                End If
            Else
                ' The player process has ended, so all timers stop and the controls return to the
                ' stopped state before another file is loaded.
                TimerGetPos.Stop()
                Timer_CmdReadLine.Stop()
                Timer_SetPos.Stop()
                TrackPosIsDown = False
                Button_PlayPause.Image = My.Resources.player_play

                TrackBar_Play.Value = TrackBar_Play.MinValue
                TrackBar_Play.Enabled = False
                TrackBar_Volume.Enabled = False
                Button_Mute.Enabled = False
                TrackPosIsDown = False
                Label_PlayTime.Text = "OF " & MediaTools.Convert_TimeSecToHHMMSS(CDbl(MediaTrim_End) + CDbl(MediaTrim_Start), False)
                Player.Status = PlayerControl.PlayStatus.Stopped

                ' With Button_Forward disabled, loading wraps to the first file. Otherwise the
                ' next index is loaded, and in both cases Button_Forward is disabled first.
                If Not Button_Forward.Enabled Then
                    Button_Forward.Enabled = False
                    MediaFileIndex = 0
                    ReadFileInfo(MediaFileIndex)
                Else
                    Button_Forward.Enabled = False
                    MediaFileIndex += 1
                    ReadFileInfo(MediaFileIndex)
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Timer_SetPos_Tick(sender As Object, e As EventArgs) Handles Timer_SetPos.Tick
        ' Runs only between slider MouseDown and MouseUp, seeking again and again to the last
        ' scrolled value.
        Player.Seek(Play_TempPos)
    End Sub

    Private Sub TrackBar_Play_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TrackBar_Play.MouseDown
        Try
            ' Has no effect when stopped. A paused player is resumed first, then seeked to the
            ' slider value, and repeated seeking begins.
            If Not Player.Status = PlayerControl.PlayStatus.Stopped Then
                If Player.Status = PlayerControl.PlayStatus.Paused Then
                    PlayButtonAction()
                End If

                If Button_Mute.Tag = "mute" Then
                    Player.Mute = False
                End If

                Player.Seek(TrackBar_Play.Value)
                Timer_SetPos.Start()
                TrackPosIsDown = True
            End If
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & vbTab & "(::Slider_Play_MouseDown)", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub TrackBar_Play_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles TrackBar_Play.MouseUp
        Try
            If Button_Mute.Tag = "mute" Then
                Player.Mute = False
            End If

            ' Ends the repeated seeking and hands the slider back to TimerGetPos.
            Timer_SetPos.Stop()
            TrackPosIsDown = False
        Catch ex As Exception

        End Try
    End Sub

    Private Sub TrackBar_Play_Scroll(sender As Object, e As ScrollEventArgs) Handles TrackBar_Play.Scroll
        ' Stored for Timer_SetPos, which seeks to it on each tick while the mouse is down.
        Play_TempPos = Me.TrackBar_Play.Value
    End Sub

    Private Sub TrackBar_Volume_Scroll(sender As Object, e As ScrollEventArgs) Handles TrackBar_Volume.Scroll
        Try
            ' Volume changes are ignored while stopped. A paused player is resumed first.
            If Not Player.Status = PlayerControl.PlayStatus.Stopped Then
                If Player.Status = PlayerControl.PlayStatus.Paused Then PlayButtonAction()

                Player.Volume = Me.TrackBar_Volume.Value

                ' Moving the volume while muted switches the button back to its sound-on state.
                If Button_Mute.Tag = "unmute" Then
                    Button_Mute.Tag = "mute"
                    Button_Mute.Image = My.Resources.player_vol_on
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub Button_Mute_Click(sender As Object, e As EventArgs) Handles Button_Mute.Click
        ' Has no effect when stopped. The tag decides the direction, and a paused player is
        ' resumed first.
        If Not Player.Status = PlayerControl.PlayStatus.Stopped Then
            If Player.Status = PlayerControl.PlayStatus.Paused Then PlayButtonAction()

            '____mute / unmute
            If Button_Mute.Tag = "mute" Then
                Button_Mute.Tag = "unmute"
                Button_Mute.Image = My.Resources.player_vol_off

                Player.Mute = True
            Else
                Button_Mute.Tag = "mute"
                Button_Mute.Image = My.Resources.player_vol_on

                ' Unmuting at volume 0 raises the slider to its maximum, so sound is heard after
                ' unmuting.
                If TrackBar_Volume.Value = 0 Then
                    TrackBar_Volume.Value = TrackBar_Volume.MaxValue
                End If

                Player.Mute = False
                Player.Volume = TrackBar_Volume.Value
            End If
        End If
    End Sub
End Class
