' Handles the audio and crop parts of the video edit form: equalizer sliders, a volume slider,
' channel-mode buttons, equalizer presets, an audio reset, an apply-to-all action, and whether the
' crop overlay and its size controls are shown. Each audio handler does nothing while the player
' is stopped. When the player is paused, it starts playback first, then pushes the new setting
' straight to Player and sets SomethingIsChanges. Preset choice and reset load band values through
' UpdateEQ_Volumes. Its slider assignments in turn raise TrackBar_EQ_ValueChanged, so the player's
' equalizer is rebuilt once for each band that changes. Failures are written to the log rather
' than raised.
Imports System.Management
Imports System.Math
Imports Microsoft.VisualBasic.DateAndTime

Partial Public Class FrmEditVideo
    Inherits System.Windows.Forms.Form

#Region "Defines"

    Private Player As PlayerControl
    Private Crop As CropControl

    ''' <summary>
    ''' Set to True by the equalizer, volume, reset and channel handlers here; nothing in this part
    ''' sets it back to False.
    ''' </summary>
    Private SomethingIsChanges As Boolean


    ''' <summary>
    ''' Full frame size of the loaded media; ShowCropControler compares the crop against it,
    ''' together with a 0,0 origin, to tell whether the crop differs from the whole frame.
    ''' </summary>
    Private MediaWidth As Integer
    Private MediaHeight As Integer

#End Region

    Friend WithEvents TextBox_AudioFileName As TextBox


#Region "Crop Controls..."

    ''' <summary>
    ''' Status True shows the crop overlay with its size labels and up-down boxes and hides the
    ''' deinterlace button; False does the reverse.
    ''' </summary>
    Private Sub ShowCropControler(Status As Boolean)

        Try
            If Status Then
                Crop.Show()
            Else
                Crop.Hide()
            End If


            Label_Width.Visible = Status
            Label_Height.Visible = Status
            Label_X.Visible = Status
            Label_CropOriginalSize.Visible = Status

            UpDown_CropWidth.Visible = Status
            UpDown_CropHeight.Visible = Status


            ' The reset button appears only when Status is True and the crop is not the full frame
            ' at 0,0. For example, with 1920x1080 media a 1920x1080 crop at left 0, top 0 keeps it
            ' hidden, while a 1280x720 crop shows it. All four getters are called each time, since
            ' And does not short-circuit.
            If (Crop.GetWidth(False) = MediaWidth) And (Crop.GetHeight(False) = MediaHeight) And (Crop.GetTop(False) = 0) And (Crop.GetLeft(False) = 0) Then
                Button_CropSizeReset.Visible = False
            Else
                Button_CropSizeReset.Visible = Status
            End If
            Button_Deinterlace.Visible = Not Status

        Catch ex As Exception
            LogsForm_Add(ex.Message & " --> ShowCropControler", LogsSection.ErrorMsg)
        End Try

    End Sub

#End Region


    Private Sub TrackBar_EQ_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar_EQ_1.ValueChanged, TrackBar_EQ_8.ValueChanged, TrackBar_EQ_7.ValueChanged, TrackBar_EQ_4.ValueChanged, TrackBar_EQ_0.ValueChanged, TrackBar_EQ_2.ValueChanged, TrackBar_EQ_3.ValueChanged, TrackBar_EQ_5.ValueChanged, TrackBar_EQ_6.ValueChanged, TrackBar_EQ_9.ValueChanged, TrackBar_EQ_10.ValueChanged

        ' Changes made while stopped reach no player, so they are not applied; a paused player is
        ' set playing so the change can be heard.
        If Player.Status <> PlayerControl.PlayStatus.Stopped Then
            If Player.Status = PlayerControl.PlayStatus.Paused Then
                PlayButtonAction()
            End If

            Try

                SomethingIsChanges = True

                If sender.Name = "TrackBar_EQ_0" Then

                    ' TrackBar_EQ_0 is the volume: negative positions are scaled by five and
                    ' positive ones pass as they are, so -4 sends -20 and 3 sends 3.
                    If TrackBar_EQ_0.Value < 0 Then
                        Player.VolumeFilter = TrackBar_EQ_0.Value * 5
                    Else
                        Player.VolumeFilter = TrackBar_EQ_0.Value
                    End If

                Else

                    ' Ten values in band order 1 to 10, joined with colons as the player's equalizer
                    ' takes them, always sent together. For example "0:2:4:0:0:0:0:-2:0:0".
                    ' TrackBar_EQ_0 is left out.
                    Player.AudioEqualizer = TrackBar_EQ_1.Value.ToString & ":" &
                                            TrackBar_EQ_2.Value.ToString & ":" &
                                            TrackBar_EQ_3.Value.ToString & ":" &
                                            TrackBar_EQ_4.Value.ToString & ":" &
                                            TrackBar_EQ_5.Value.ToString & ":" &
                                            TrackBar_EQ_6.Value.ToString & ":" &
                                            TrackBar_EQ_7.Value.ToString & ":" &
                                            TrackBar_EQ_8.Value.ToString & ":" &
                                            TrackBar_EQ_9.Value.ToString & ":" &
                                            TrackBar_EQ_10.Value.ToString

                End If

            Catch ex As Exception
                LogsForm_Add(ex.Message & " --> " & sender.Name, LogsSection.ErrorMsg)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Shared by the reset and apply-to-all buttons, told apart by the sender's name; both are
    ''' ignored while the player is stopped.
    ''' </summary>
    Private Sub Button_AudioReset_Click(sender As Object, e As EventArgs) Handles Button_AudioReset.Click, Button_AudioApplyToAll.Click

        If Player.Status <> PlayerControl.PlayStatus.Stopped Then
            If Player.Status = PlayerControl.PlayStatus.Paused Then
                PlayButtonAction()
            End If

            Try

                Select Case sender.Name
                    Case "Button_AudioReset"

                        SomethingIsChanges = True

                        ' If the index changes, the preset handler loads row 0 itself. The
                        ' UpdateEQ_Volumes call below still loads it when the index was already 0,
                        ' where no change event fires.
                        ComboBox_EQ_Preset.SelectedIndex = 0

                        ' Resetting the volume slider raises its ValueChanged only if it was not
                        ' already 0, and that handler then sends 0 to the player's volume filter.
                        TrackBar_EQ_0.Value = 0

                        UpdateEQ_Volumes(0)

                        Button_Audio_Stereo.BackColor = SkinColors.Color_ButtonSelected
                        Button_Audio_Mono.BackColor = SkinColors.Color_Button
                        Button_Audio_Karaoke.BackColor = SkinColors.Color_Button
                        Button_Audio_ExtraStereo.BackColor = SkinColors.Color_Button

                        Player.Channels = PlayerControl.ChannelsType.Stereo

                        TextBox_AudioFileName.Text = ""

                        ' No added audio file: the source's own track plays again.
                        Player.AudioTrack = ""
                        Player.SelectAudio = "First"

                        Player.Refresh()
                    Case Button_AudioApplyToAll.Name
                        ' The button stays disabled while each file index from 0 to FileList.Count
                        ' - 1 is saved in audio-only mode, so it cannot be clicked again mid-run.
                        ' An empty list leaves CounterMax at -1 and the loop does not run.
                        Button_AudioApplyToAll.Enabled = False
                        Dim CounterMax As Integer = FileList.Count - 1
                        Dim Counter As Integer = 0
                        Do Until Counter > CounterMax
                            SaveFileInfo(Counter, ApplyMode.AudioOnly)

                            Counter += 1
                        Loop
                        Button_AudioApplyToAll.Enabled = True
                End Select

            Catch ex As Exception
                LogsForm_Add(ex.Message & "  -->  " & sender.Name, LogsSection.ErrorMsg)
            End Try
        End If

    End Sub

    Private Sub Button_Audio_Stereo_Click(sender As Object, e As EventArgs) Handles Button_Audio_Stereo.Click, Button_Audio_Mono.Click, Button_Audio_Karaoke.Click, Button_Audio_ExtraStereo.Click

        If Player.Status <> PlayerControl.PlayStatus.Stopped Then
            If Player.Status = PlayerControl.PlayStatus.Paused Then
                PlayButtonAction()
            End If

            ' All four mode buttons go back to the plain colour and the clicked one is highlighted
            ' at the end, so exactly one shows as selected.
            Button_Audio_Stereo.BackColor = SkinColors.Color_Button
            Button_Audio_Mono.BackColor = SkinColors.Color_Button
            Button_Audio_Karaoke.BackColor = SkinColors.Color_Button
            Button_Audio_ExtraStereo.BackColor = SkinColors.Color_Button

            SomethingIsChanges = True

            Select Case sender.Name
                Case Button_Audio_Stereo.Name
                    Player.Channels = PlayerControl.ChannelsType.Stereo
                Case Button_Audio_ExtraStereo.Name
                    Player.Channels = PlayerControl.ChannelsType.ExtraStereo
                Case Button_Audio_Karaoke.Name
                    Player.Channels = PlayerControl.ChannelsType.Karaoke
                Case Button_Audio_Mono.Name
                    Player.Channels = PlayerControl.ChannelsType.Mono
            End Select

            sender.BackColor = SkinColors.Color_ButtonSelected
        End If
    End Sub


#Region "Equlizer..."

    ''' <summary>
    ''' Loads the chosen preset's bands. It then blocks removal of the row whose second column is
    ''' "Custom" and allows removal for every other row.
    ''' </summary>
    Private Sub ComboBox_EQ_Preset_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_EQ_Preset.SelectedIndexChanged

        UpdateEQ_Volumes(ComboBox_EQ_Preset.SelectedIndex)

        Try
            If DataSet.Tables("Preset_EQ").Rows(ComboBox_EQ_Preset.SelectedIndex).Item(1) = "Custom" Then
                Button_RemoveEQPreset.Enabled = False
                Button_RemoveEQPreset.BackColor = SkinColors.Color_ButtonDisable
            Else
                Button_RemoveEQPreset.Enabled = True
                Button_RemoveEQPreset.BackColor = SkinColors.Color_Button_Remove
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message & "  -->  ", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' An empty Values string loads preset row Index. "N/A" (nothing stored) leaves every band as
    ''' it is. Any other string is read as ten colon-separated numbers.
    ''' </summary>
    Private Sub UpdateEQ_Volumes(Index As Integer, Optional Values As String = "")
        ' Each slider assignment raises TrackBar_EQ_ValueChanged when it changes the value, so
        ' while the player runs, the equalizer string is resent for each band that moves.
        Try
            If Values = "" Then
                TrackBar_EQ_1.Value = DataSet.AudioEQ(Index).EQ1
                TrackBar_EQ_2.Value = DataSet.AudioEQ(Index).EQ2
                TrackBar_EQ_3.Value = DataSet.AudioEQ(Index).EQ3
                TrackBar_EQ_4.Value = DataSet.AudioEQ(Index).EQ4
                TrackBar_EQ_5.Value = DataSet.AudioEQ(Index).EQ5
                TrackBar_EQ_6.Value = DataSet.AudioEQ(Index).EQ6
                TrackBar_EQ_7.Value = DataSet.AudioEQ(Index).EQ7
                TrackBar_EQ_8.Value = DataSet.AudioEQ(Index).EQ8
                TrackBar_EQ_9.Value = DataSet.AudioEQ(Index).EQ9
                TrackBar_EQ_10.Value = DataSet.AudioEQ(Index).EQ10
            ElseIf Values <> "N/A" Then

                ' A limit of -1 keeps every field. Fewer than ten fields, or a number outside a
                ' slider's range, throws part way through; the error is logged, and bands already
                ' set keep their new values.
                Dim Volumes() As String = Split(Values, ":", -1, CompareMethod.Text)

                ' Val reads the leading number and gives 0 for text it cannot read; CInt then
                ' rounds to even, so "2.5" sets 2 and "x" sets 0.
                TrackBar_EQ_1.Value = CInt(Val(Volumes(0)))
                TrackBar_EQ_2.Value = CInt(Val(Volumes(1)))
                TrackBar_EQ_3.Value = CInt(Val(Volumes(2)))
                TrackBar_EQ_4.Value = CInt(Val(Volumes(3)))
                TrackBar_EQ_5.Value = CInt(Val(Volumes(4)))
                TrackBar_EQ_6.Value = CInt(Val(Volumes(5)))
                TrackBar_EQ_7.Value = CInt(Val(Volumes(6)))
                TrackBar_EQ_8.Value = CInt(Val(Volumes(7)))
                TrackBar_EQ_9.Value = CInt(Val(Volumes(8)))
                TrackBar_EQ_10.Value = CInt(Val(Volumes(9)))
            End If

        Catch ex As Exception
            LogsForm_Add(ex.Message & "  -->  ", LogsSection.ErrorMsg)
        End Try
    End Sub

#End Region

End Class
