' Runs the editor's player controls and its tab strip. Play/pause, Backward and Forward share one
' handler that branches on the sender's Name. Stepping saves the current file with SaveFileInfo,
' moves MediaFileIndex, then loads the new file with ReadFileInfo. The seek bar's MouseDown starts
' Timer_SetPos and sets TrackPosIsDown, and MouseUp clears both. Mute state is kept in
' Button_Mute.Tag as "Button_Mute" (sound on) or "Button_Mute_S" (muted), which the seek and
' volume handlers also read.
Partial Public Class FrmEditVideo
    Inherits System.Windows.Forms.Form

#Region " Player Controled Variables "
#End Region

    ''' <summary>
    ''' Index into FileList of the file being edited. It is read once from the main list's selection
    ''' when the form is created, and after that only the Backward and Forward buttons move it.
    ''' </summary>
    Dim MediaFileIndex As Integer = CInt(MainModule.FileList_SelectedItemIndex)
    ''' <summary>
    ''' Trim bounds start as zero timestamps in hh:mm:ss text form.
    ''' </summary>
    Dim MediaTrim_Start As String = "00:00:00"
    Dim MediaTrim_End As String = "00:00:00"
    ''' <summary>
    ''' Table and column names paired with the DataTables set below.
    ''' </summary>
    Private Const cEQ_PresetTable As String = "Preset_EQ"
    Private Const cEQ_PresetName As String = "Name"
    Private ReadOnly DataTables As New DataSet

    ''' <summary>
    ''' The logs window's filter tab: previews mplayer's eq2 with the given "=..." parameters,
    ''' and reads the filter back.
    ''' </summary>
    Public Sub TmpApplyFilter(Filter As String)
        ' "eq2" is prefixed to Filter, so Filter should start with its parameters, for example
        ' "=1.2:1.0" gives "eq2=1.2:1.0".
        Player.VideoFilter = "eq2" & Filter
        Player.Refresh()
    End Sub

    Public Sub TmpGetFilter()
        ' Start 1 and count 1 remove only the first "eq2", so "eq2=1.2:1.0" becomes "=1.2:1.0",
        ' the same form TmpApplyFilter accepts.
        frmLogs.TextBox_Apply.Text = Replace(Player.VideoFilter, "eq2", "", 1, 1)
    End Sub

    Private Sub Button_PlayPause_Click(sender As Object, e As EventArgs) Handles Button_PlayPause.Click, Button_Backward.Click, Button_Forward.Click
        Try
            ' When the player is stopped, trimmed playback is turned off and the three timers are
            ' disabled before any button acts, so none of them keeps running into the new action.
            If Player.Status = PlayerControl.PlayStatus.Stopped Then
                PlayTrimmed(False)
                Timer_CmdReadLine.Enabled = False
                Timer_SetPos.Enabled = False
                Timer_TrimPlay.Enabled = False
            End If

            ' Names are read late-bound from sender, so only the three buttons wired in Handles
            ' reach a branch.
            Select Case sender.Name
                Case "Button_PlayPause"
                    PlayButtonAction()
                Case "Button_Backward"
                    Button_Backward.Enabled = False
                    Player.StopPlayer()

                    ' Settings are saved before the index changes, so the edits go to the file
                    ' being left.
                    SaveFileInfo(MediaFileIndex, ApplyMode.AllSettings)

                    MediaFileIndex -= 1

                    ' If the new file is a slideshow, image or unknown type, one more step is
                    ' taken in the same direction, or the index steps back at the list's start.
                    ' Example: from index 1, Backward lands on 0, and if 0 is an image, 0 >= 1
                    ' fails and the index returns to 1.
                    Dim M_Type = MediaTools.GetMediaType(FileList.GetFileData(MediaFileIndex))
                    If M_Type = MediaTools.M_MediaType.MediaType_SlideShow Or M_Type = MediaTools.M_MediaType.MediaType_IMAGE Or M_Type = MediaTools.M_MediaType.MediaType_Unkown Then
                        If MediaFileIndex >= 1 Then
                            MediaFileIndex -= 1
                        Else
                            MediaFileIndex += 1
                        End If
                    End If

                    ReadFileInfo(MediaFileIndex)
                    ' The flag is cleared because ReadFileInfo has just loaded the file's saved
                    ' state.
                    SomethingIsChanges = False
                Case "Button_Forward"
                    Button_Forward.Enabled = False
                    Player.StopPlayer()

                    SaveFileInfo(MediaFileIndex, ApplyMode.AllSettings)

                    MediaFileIndex += 1

                    Dim M_Type = MediaTools.GetMediaType(FileList.GetFileData(MediaFileIndex))
                    If M_Type = MediaTools.M_MediaType.MediaType_SlideShow Or M_Type = MediaTools.M_MediaType.MediaType_IMAGE Or M_Type = MediaTools.M_MediaType.MediaType_Unkown Then
                        ' Example: with Count 5 and the index now 4 (the last file), 4 > 4 fails,
                        ' so a non-video last file sends the index back to 3.
                        If FileList.Count - 1 > MediaFileIndex Then
                            MediaFileIndex += 1
                        Else
                            MediaFileIndex -= 1
                        End If
                    End If

                    ReadFileInfo(MediaFileIndex)
                    SomethingIsChanges = False
            End Select
        Catch ex As Exception
            LogsForm_Add(ex.ToString & "Play_Button Error: " & sender.Name, LogsSection.ErrorMsg)
        End Try
    End Sub
    Private Sub TrackBar_Play_MouseDown(sender As Object, e As MouseEventArgs) Handles TrackBar_Play.MouseDown
        Try
#Region " Control Player "
            ' Seeking needs a loaded file. A paused player is first passed to PlayButtonAction,
            ' the same call the play/pause button uses.
            If Player.Status = PlayerControl.PlayStatus.Stopped Then
                Exit Sub
            ElseIf Player.Status = PlayerControl.PlayStatus.Paused Then
                PlayButtonAction()
            End If
#End Region

            PlayTrimmed(False)

            ' Sound is muted during the drag only when the user has not muted it. MouseUp unmutes
            ' under the same Tag test, so a user's mute survives seeking.
            If Button_Mute.Tag = "Button_Mute" Then
                Player.Mute = True
            End If

            Player.Seek(CInt(TrackBar_Play.Value))

            ' The seek timer follows the drag until MouseUp stops it.
            Timer_SetPos.Start()

            ' Shared flag that marks a drag in progress; MouseUp clears it.
            TrackPosIsDown = True
        Catch ex As Exception
            LogsForm_Add(ex.ToString & "TrackBar_Play_MouseDown Error: ", LogsSection.ErrorMsg)
        End Try
    End Sub
    Private Sub TrackBar_Play_MouseUp(sender As Object, e As MouseEventArgs) Handles TrackBar_Play.MouseUp
        Try
            If Button_Mute.Tag = "Button_Mute" Then
                Player.Mute = False
            End If

            Timer_SetPos.Stop()
            TrackPosIsDown = False
        Catch ex As Exception
            LogsForm_Add(ex.ToString & "TrackBar_Play_MouseUp Error: ", LogsSection.ErrorMsg)
        End Try
    End Sub
    Private Sub TrackBar_Play_Scroll(sender As Object, e As ScrollEventArgs) Handles TrackBar_Play.Scroll
        ' Only records the dragged position as a Double; Player.Seek is called from MouseDown, not
        ' here.
        Play_TempPos = CDbl(TrackBar_Play.Value)
    End Sub
    Private Sub TrackBar_Volume_Scroll(sender As Object, e As ScrollEventArgs) Handles TrackBar_Volume.Scroll
        Try
#Region " Control Player "
            If Player.Status = PlayerControl.PlayStatus.Stopped Then
                Exit Sub
            ElseIf Player.Status = PlayerControl.PlayStatus.Paused Then
                PlayButtonAction()
            End If
#End Region

            ' Moving the volume slider returns the mute button to its sound-on tag and icon.
            ' Player.Mute is not changed here.
            Player.Volume = TrackBar_Volume.Value

            If Button_Mute.Tag = "Button_Mute_S" Then
                Button_Mute.Tag = "Button_Mute"
                Button_Mute.Image = My.Resources.edit_player_vol_on
            End If
        Catch ex As Exception
            LogsForm_Add(ex.ToString & "TrackBar_Volume_Scroll Error: ", LogsSection.ErrorMsg)
        End Try
    End Sub
    Private Sub Button_Mute_Click(sender As Object, e As EventArgs) Handles Button_Mute.Click
        If Player.Status = PlayerControl.PlayStatus.Stopped Then
            Exit Sub
        End If

        If Player.Status = PlayerControl.PlayStatus.Paused Then
            PlayButtonAction()
        End If

        ' Tag toggles between the muted and sound-on states, and the icon and Player.Mute follow
        ' it.
        If Button_Mute.Tag = "Button_Mute" Then
            Button_Mute.Tag = "Button_Mute_S"
            Button_Mute.Image = My.Resources.edit_player_vol_off
            Player.Mute = True
        Else
            Button_Mute.Tag = "Button_Mute"
            Button_Mute.Image = My.Resources.edit_player_vol_on

            ' Unmuting at volume 0 raises the slider to its maximum first, so the unmute can be
            ' heard.
            If TrackBar_Volume.Value = 0 Then
                TrackBar_Volume.Value = TrackBar_Volume.MaxValue
            End If

            Player.Mute = False
            Player.Volume = TrackBar_Volume.Value
        End If
    End Sub
#Region " Tabs Manager "
    Private Sub Button_TabAdjust_Click(sender As Object, e As EventArgs) Handles Button_TabAdjust.Click, Button_TabTrim.Click, Button_TabEffect.Click, Button_TabAudio.Click, Button_TabSubtitle.Click
        Try
            ' Each button passes a tab name, and Tab_Select compares it in lower case. Any
            ' exception is swallowed.
            Select Case sender.Name
                Case "Button_TabAdjust"
                    Tab_Select("Adjust")
                Case "Button_TabTrim"
                    Tab_Select("Trim")
                Case "Button_TabEffect"
                    Tab_Select("Effect")
                Case "Button_TabAudio"
                    Tab_Select("Audio")
                Case "Button_TabSubtitle"
                    Tab_Select("Subtitle")
            End Select
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Tab_Select(ByVal TabName As String)
        Try
            ' Every panel is hidden and every button reset to the normal colour, then only the
            ' chosen tab is shown and highlighted.
            Panel_TabAdjust.Visible = False
            Panel_TabTrim.Visible = False
            Panel_TabEffect.Visible = False
            Panel_TabAudio.Visible = False
            Panel_TabSubtitle.Visible = False

            Button_TabAdjust.BackColor = SkinColors.Color_Button
            Button_TabTrim.BackColor = SkinColors.Color_Button
            Button_TabEffect.BackColor = SkinColors.Color_Button
            Button_TabAudio.BackColor = SkinColors.Color_Button
            Button_TabSubtitle.BackColor = SkinColors.Color_Button

            ' The Trim overlay is hidden on every switch and shown again only for the trim tab.
            ' CropButtonAction runs only while Crop is showing.
            Trim.Hide()

            If Not Crop.IsHide() Then
                CropButtonAction()
            End If

            Dim TabName_T As String = TabName.ToLower
            Select Case TabName_T
                Case "adjust"
                    Panel_TabAdjust.Visible = True
                    Button_TabAdjust.BackColor = SkinColors.Color_ButtonSelected

                    ' Every tab except trim turns trimmed playback off.
                    PlayTrimmed(False)
                Case "trim"
                    Panel_TabTrim.Visible = True
                    Button_TabTrim.BackColor = SkinColors.Color_ButtonSelected

                    Trim.Show()
                Case "effect"
                    Panel_TabEffect.Visible = True
                    Button_TabEffect.BackColor = SkinColors.Color_ButtonSelected

                    PlayTrimmed(False)
                Case "audio"
                    Panel_TabAudio.Visible = True
                    Button_TabAudio.BackColor = SkinColors.Color_ButtonSelected

                    PlayTrimmed(False)
                Case "subtitle"
                    Panel_TabSubtitle.Visible = True
                    Button_TabSubtitle.BackColor = SkinColors.Color_ButtonSelected

                    PlayTrimmed(False)
            End Select

        Catch ex As Exception
        End Try
    End Sub
    Private Sub Tab_EnDis(ByVal TabName As String, ByVal Status As Boolean)
        Try
            ' Disables the panel and hides its tab button but leaves the panel's visibility alone.
            ' An unmatched name changes nothing.
            Select Case TabName.ToLower
                Case "adjust"
                    Panel_TabAdjust.Enabled = Status
                    Button_TabAdjust.Visible = Status
                Case "trim"
                    Panel_TabTrim.Enabled = Status
                    Button_TabTrim.Visible = Status
                Case "effect"
                    Panel_TabEffect.Enabled = Status
                    Button_TabEffect.Visible = Status
                Case "audio"
                    Panel_TabAudio.Enabled = Status
                    Button_TabAudio.Visible = Status
                Case "subtitle"
                    Panel_TabSubtitle.Enabled = Status
                    Button_TabSubtitle.Visible = Status
            End Select

        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
