' Drives the playback display of a video editor from an external player process by polling it on
' three timers. One timer reads the current position to refresh the elapsed/total label and the
' position trackbar, stopping playback once the position passes the length. Another reads process
' output one line per tick and, once the process has exited, stops all three timers and disables
' the trim, volume, mute and position controls. The third seeks the player to Play_TempPos.
Partial Public Class FrmEditVideo
    Inherits System.Windows.Forms.Form

    Friend WithEvents ComboBox_Subtitle_FontName As System.Windows.Forms.ComboBox
    Friend WithEvents Button_SubtitleReset As System.Windows.Forms.Button
    Friend WithEvents Button_SubtitleBrowseFile As System.Windows.Forms.Button
    Friend WithEvents Label_SubtitleFileName As System.Windows.Forms.Label
    Friend WithEvents TextBox_SubtitleFileName As System.Windows.Forms.TextBox
    Friend WithEvents Button_AudioBrowseFile As System.Windows.Forms.Button
    Friend WithEvents Label_AudioFileName As System.Windows.Forms.Label
    Friend WithEvents Panel_TabAdjust As System.Windows.Forms.Panel
    Friend WithEvents Panel_TabTrim As System.Windows.Forms.Panel
    Friend WithEvents Panel_TabEffect As System.Windows.Forms.Panel
    Friend WithEvents Panel_TabAudio As System.Windows.Forms.Panel
    Friend WithEvents Panel_TabSubtitle As System.Windows.Forms.Panel
    Friend WithEvents Button_TabAdjust As System.Windows.Forms.Button
    Friend WithEvents Button_TabTrim As System.Windows.Forms.Button
    Friend WithEvents Button_TabEffect As System.Windows.Forms.Button
    Friend WithEvents Button_TabAudio As System.Windows.Forms.Button
    Friend WithEvents Button_TabSubtitle As System.Windows.Forms.Button
    Friend WithEvents Panel_TabButtons As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

    Private Trim As TrimControl

    Dim Play_TempPos As Double
    Dim TrackPosIsDown As Boolean


    Private Sub TimerGetPos_Tick(sender As Object, e As EventArgs) Handles TimerGetPos.Tick
        Try
            Dim NowPos As Double = Player.GetCurrentPos
            ' Stops playback as soon as the reported position runs past the media length.
            If Player.GetCurrentPos > Player.Length Then Player.StopPlayer()


            Label_PlayTime.Refresh()
            Label_PlayTime.Text = Convert_TimeSecToHHMMSS(NowPos, False) & " / " & Convert_TimeSecToHHMMSS(Player.Length, False)


            ' A zero position leaves the trackbar where it was. CInt rounds half to even, so 12.5
            ' becomes 12 and 12.7 becomes 13.
            If NowPos <> 0 Then
                TrackBar_Play.Value = CInt(NowPos)
            End If


        Catch ex As Exception
            ' Any failure in this tick lands here, including a position outside the trackbar's
            ' range, and resets the display to zero.
            Label_PlayTime.Text = "00:00:00:000 / " & Convert_TimeSecToHHMMSS(Player.Length, False)
            TrackBar_Play.Value = 0

        End Try

    End Sub


    Private Sub Timer_CmdReadLine_Tick(sender As Object, e As EventArgs) Handles Timer_CmdReadLine.Tick
        Try
            ' Only one output line is read per tick.
            Player.GetProcessOutputLine()

            ' Once the process is gone, every timer stops so none keeps polling or seeking a dead
            ' player.
            If Player.HasExited() Then
                Timer_CmdReadLine.Stop()
                Timer_SetPos.Stop()
                TrackPosIsDown = False
                TimerGetPos.Stop()

                Trim.Enabled(False)
                UpDown_TrimStart.Enabled = False
                UpDown_TrimEnd.Enabled = False

                Button_PlayPause.Text = "Play"
                Button_PlayPause.BackgroundImage = My.Resources.edit_player_play
                Player.Status = PlayerControl.PlayStatus.Stopped

                TrackBar_Play.Value = 0
                TrackBar_Play.Enabled = False

                TrackBar_Volume.Enabled = False
                Button_Mute.Enabled = False

                TrackPosIsDown = False
                Label_PlayTime.Text = "00:00:00:000 / " & Convert_TimeSecToHHMMSS(Player.Length, False)
            End If

        Catch

        End Try

    End Sub


    Private Sub Timer_SetPos_Tick(sender As Object, e As EventArgs) Handles Timer_SetPos.Tick

        ' Each tick seeks to the same Play_TempPos again until the timer is stopped.
        Player.Seek(Play_TempPos)

    End Sub

End Class
