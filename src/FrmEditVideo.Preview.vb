' Drives the edit form's preview player: one button cycles it between stopped, playing and paused,
' while the play/pause image, the three timers and the trim and seek controls change with it. The
' video canvas is shrunk to fit the base panel at the media's aspect ratio and then centred.
' Brightness, contrast, saturation and deinterlace go straight to the player; from pause, these
' handlers resume playback first and set SomethingIsChanges.
Partial Public Class FrmEditVideo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts on the player's current status, not on the button image, so the image is set again in
    ''' every branch to follow the new state.
    ''' </summary>
    Private Sub PlayButtonAction()
        Try
            Dim IsPaused As PlayerControl.PlayStatus = Player.Status

            Select Case IsPaused
                Case PlayerControl.PlayStatus.Playing
                    Button_PlayPause.Image = My.Resources.edit_player_play
                    Timer_CmdReadLine.Stop()
                    TimerGetPos.Stop()
                    Player.Pause()
                    Timer_TrimPlay.Stop()

                Case PlayerControl.PlayStatus.Paused
                    PlayCanvas.Visible = True
                    Button_PlayPause.Image = My.Resources.edit_player_pause
                    ' Player.Pause is called both to pause and to resume here, so this branch
                    ' resumes playback, and the timers restart with it.
                    Player.Pause()
                    Timer_CmdReadLine.Start()
                    TimerGetPos.Start()
                    Timer_TrimPlay.Start()

                Case PlayerControl.PlayStatus.Stopped
                    PlayCanvas.Visible = True
                    'Procedures Only For Movie.
                    If MediaTools.GetMediaType(MediaData) <> MediaTools.M_MediaType.MediaType_AUDIO Then
                        ' Clears the canvas background for video so frames are not covered; audio
                        ' keeps its background image.
                        PlayCanvas.BackgroundImage = Nothing
                    End If

                    ' Player.Length is passed as seconds to the HH:MM:SS formatter, and the seek
                    ' bar maximum below uses the same value.
                    Label_PlayTime.Text = "OF " & MediaTools.Convert_TimeSecToHHMMSS(Player.Length, False)
                    Button_PlayPause.Image = My.Resources.edit_player_pause

                    Button_Mute.Enabled = True
                    TrackBar_Volume.Enabled = True

                    ' Trimming, the trim spin boxes and the seek bar are enabled only when the
                    ' media reports itself seekable.
                    Trim.Enabled(CBool(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.SEEKABLE, "")))
                    UpDown_TrimStart.Enabled = CBool(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.SEEKABLE, ""))
                    UpDown_TrimEnd.Enabled = CBool(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.SEEKABLE, ""))
                    TrackBar_Play.Enabled = CBool(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.SEEKABLE, ""))

                    TrackBar_Play.MaxValue = CInt(Player.Length())
                    TrackBar_Play.Value = 0
                    Player.Play("", "")

                    ' The timers start after Play, so polling begins only once playback is
                    ' running.
                    TimerGetPos.Start()
                    Timer_CmdReadLine.Start()
                    Timer_TrimPlay.Start()
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The status is logged to show which branch failed.
            LogsForm_Add(ex.Message & " - " & Player.Status.ToString, LogsSection.ErrorMsg)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the missing dimension at the original aspect ratio; pass -1 for the unknown one.
    ''' 1920x1080 with NewHeight 540 gives 540/1080*1920 = 960; NewWidth 800 gives 800/1920*1080 =
    ''' 450. A zero original size makes CLng throw, so the sizes are logged and 0 is returned.
    ''' </summary>
    Private Function Scale_Proportional(ByVal OriginalWidth As Long, ByVal OriginalHeight As Long, ByVal NewWidth As Long, ByVal NewHeight As Long) As Long

        Try
            If NewHeight <> -1 Then
                Return CLng(NewHeight / OriginalHeight * OriginalWidth)
            Else
                Return CLng(NewWidth / OriginalWidth * OriginalHeight)
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message & Chr(9) & OriginalWidth.ToString & " x " & OriginalHeight.ToString & " x " & NewWidth.ToString & " x " & NewHeight.ToString, LogsSection.ErrorMsg)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Shrinks only when the media is at least as large as the canvas in either dimension. Media
    ''' 1920x1080, canvas height 600, panel 800x500: width 1067 is clamped to 800, height becomes
    ''' 450 and fits, so Left = 0 and Top = 25.
    ''' </summary>
    Private Sub MakePlayCanvasCenter()
        Try
            'If Canvas Is Bigger Than Core.
            If MediaWidth >= MainCanvas.Width Or MediaHeight >= MainCanvas.Height Then
                'Calculate Proportional Size
                MainCanvas.Width = Scale_Proportional(MediaWidth, MediaHeight, -1, MainCanvas.Height)
                If MainCanvas.Width > PanelBase.Width Then
                    MainCanvas.Width = PanelBase.Width
                End If
                MainCanvas.Height = Scale_Proportional(MediaWidth, MediaHeight, MainCanvas.Width, -1)
                ' If the height still overflows, it is clamped and the width recomputed from it to
                ' keep the ratio.
                If MainCanvas.Height > PanelBase.Height Then
                    MainCanvas.Height = PanelBase.Height
                    MainCanvas.Width = Scale_Proportional(MediaWidth, MediaHeight, -1, MainCanvas.Height)
                End If
            End If

            'Location.
            MainCanvas.Left = (PanelBase.Width - MainCanvas.Width) \ 2
            ' Integer division; an odd leftover pixel goes below or to the right.
            MainCanvas.Top = (PanelBase.Height - MainCanvas.Height) \ 2

        Catch ex As Exception
            LogsForm_Add(ex.Message & " - MakePlayCanvasCenter", LogsSection.ErrorMsg)
        End Try

    End Sub
    ''' <summary>
    ''' One handler for three track bars; the sender's Name picks which player property gets the
    ''' value. Changes are ignored while stopped or before the form has loaded.
    ''' </summary>
    Private Sub MyTrackBar_AdjustHue_ValueChanged(sender As Object, e As EventArgs) Handles MyTrackBar_AdjustContrast.ValueChanged, MyTrackBar_AdjustBrightness.ValueChanged, MyTrackBar_AdjustSaturation.ValueChanged
        If Player.Status = PlayerControl.PlayStatus.Stopped Or Not FormIsLoaded Then Exit Sub
        If Player.Status = PlayerControl.PlayStatus.Paused Then PlayButtonAction()
        SomethingIsChanges = True
        Dim tsender As Object = sender.Name
        Select Case tsender
            Case "MyTrackBar_AdjustBrightness"
                Player.Brightness = MyTrackBar_AdjustBrightness.Value
            Case "MyTrackBar_AdjustContrast"
                Player.Contrast = MyTrackBar_AdjustContrast.Value
            Case "MyTrackBar_AdjustSaturation"
                Player.Saturation = MyTrackBar_AdjustSaturation.Value
        End Select
    End Sub
    Private Sub Button_Deinterlace_Click(sender As Object, e As EventArgs) Handles Button_Deinterlace.Click
        Try
            If Player.Status <> PlayerControl.PlayStatus.Stopped Then
                If Player.Status = PlayerControl.PlayStatus.Paused Then PlayButtonAction()
                SomethingIsChanges = True
                ' Disabling the button blocks repeat clicks until the player refresh and the
                ' effect bars update are finished.
                sender.Enabled = False
                If Player.Deinterlace = False Then
                    Button_Deinterlace.BackColor = SkinColors.Color_ButtonSelected
                    Player.Deinterlace = True
                Else
                    Button_Deinterlace.BackColor = SkinColors.Color_Button
                    Player.Deinterlace = False
                End If
                Player.Refresh()
                RefreshEffectsTrackBar()
                sender.Enabled = True
            End If

        Catch ex As Exception
        End Try
    End Sub
End Class
