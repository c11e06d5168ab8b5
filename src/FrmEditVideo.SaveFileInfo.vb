' Writes the edit settings chosen on this form back into one file-list entry and closes down
' playback when the user applies or cancels. SaveFileInfo reads the entry's stored data string and
' rewrites keys in it with MediaTools.SetMediaInfo, one section per group of settings, choosing
' sections by ApplyMode. It stores the string back once at the end and then refreshes the entry's
' edited tag. Trim limits come from MediaData, and MediaType decides which trim rules apply.
' Button_Apply_Click saves with AllSettings only for Apply, then stops the player and all timers
' for both buttons.
Imports System.IO

Partial Public Class FrmEditVideo
    Inherits System.Windows.Forms.Form

    Dim MediaData As String 'Contain the file data of the current MediaFileIndex

    ''' <summary>
    ''' Chooses the trim branches in SaveFileInfo: video and audio, DVD, Blu-ray, or image, which
    ''' writes no trim keys at all.
    ''' </summary>
    Dim MediaType As MediaTools.M_MediaType

    ''' <summary>
    ''' Chooses which sections SaveFileInfo rewrites. AllSettings covers trim and subtitles, which
    ''' no other mode touches, plus the crop, effect and audio sections that each other mode covers
    ''' alone.
    ''' </summary>
    Private Enum ApplyMode
        AllSettings
        CropOnly
        EffectOnly
        AudioOnly
    End Enum

    ''' <summary>
    ''' Each SetMediaInfo call returns a new string that is assigned back to FileData, so edits pile
    ''' up locally and only reach the file list at the end. Keys a mode does not touch keep their
    ''' stored values.
    ''' </summary>
    Private Sub SaveFileInfo(FileIndex As Integer, Mode As ApplyMode)
        Try
            ' Starts from the entry's current data, not from MediaData, so earlier saved edits
            ' outside the chosen mode survive.
            Dim FileData As String = MainModule.FileList.GetFileData(FileIndex)

            If Mode = ApplyMode.AllSettings Then
                Select Case MediaType
                    Case MediaTools.M_MediaType.MediaType_VIDEO, MediaTools.M_MediaType.MediaType_AUDIO
                        ' A trim start at or before the media's own START_TIME means no trim, so
                        ' the key is cleared. Val turns an empty value into 0, so with no start
                        ' time only a start of 0 or less clears it.
                        If CInt(UpDown_TrimStart.Value) <= Val(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.START_TIME, "")) Then
                            FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_TRIM_START, "")
                        Else
                            FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_TRIM_START, UpDown_TrimStart.Value.ToString)
                        End If
                    Case MediaTools.M_MediaType.MediaType_DVD, MediaTools.M_MediaType.MediaType_BD
                        ' Discs have no start-time value to compare against, so only a start of
                        ' exactly 0 clears the key.
                        If UpDown_TrimStart.Value = 0 Then
                            FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_TRIM_START, "")
                        Else
                            FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_TRIM_START, UpDown_TrimStart.Value.ToString)
                        End If
                End Select

                Select Case MediaType
                    Case MediaTools.M_MediaType.MediaType_VIDEO, MediaTools.M_MediaType.MediaType_AUDIO
                        ' The stored value is a duration, not an end point. With start 10 and end
                        ' 70 on a 100-second file, "60" is saved. An end of 100 or more clears the
                        ' key.
                        If CInt(UpDown_TrimEnd.Value) >= Val(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.LENGTH, "")) Then
                            FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_TRIM_DURATION, "")
                        Else
                            FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_TRIM_DURATION, (UpDown_TrimEnd.Value - UpDown_TrimStart.Value).ToString)
                        End If

                    ' Images also skip the trim-start block above, so neither trim key is changed
                    ' for them.
                    Case MediaTools.M_MediaType.MediaType_IMAGE
                        'No changes
                    Case MediaTools.M_MediaType.MediaType_DVD
                        ' The title length is looked up with the current title value as the third
                        ' argument, so the limit is that title's length and not the whole disc's.
                        If CInt(UpDown_TrimEnd.Value) >= Val(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.DVD_TITLE_LENGTH, MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.DVD_CURRENT_TITLE, ""))) Then
                            FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_TRIM_DURATION, "")
                        Else
                            FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_TRIM_DURATION, (UpDown_TrimEnd.Value - UpDown_TrimStart.Value).ToString)
                        End If
                    Case MediaTools.M_MediaType.MediaType_BD
                        ' The comparison is written the other way round from the DVD case but
                        ' gives the same result. An end below the title length saves a duration,
                        ' and an end equal to or past it clears the key.
                        If CInt(UpDown_TrimEnd.Value) < Val(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.BLURAY_TITLE_LENGTH, MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.BLURAY_CURRENT_TITLE, ""))) Then
                            FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_TRIM_DURATION, (UpDown_TrimEnd.Value - UpDown_TrimStart.Value).ToString)
                        Else
                            FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_TRIM_DURATION, "")
                        End If
                End Select
            End If

            If Mode = ApplyMode.AllSettings Or Mode = ApplyMode.CropOnly Then
                ' A crop that starts at 0,0 and covers MediaWidth by MediaHeight is the full
                ' frame. All four crop keys are then cleared together rather than saved, so they
                ' are always either all set or all empty.
                If Not (Crop.GetLeft(False) = 0 And Crop.GetTop(False) = 0 And Crop.GetWidth(False) = MediaWidth And Crop.GetHeight(False) = MediaHeight) Then
                    FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_CROP_LEFT, Crop.GetLeft(False).ToString)
                    FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_CROP_TOP, Crop.GetTop(False).ToString)
                    FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_CROP_WIDTH, Crop.GetWidth(False).ToString)
                    FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_CROP_HEIGHT, Crop.GetHeight(False).ToString)
                Else
                    FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_CROP_LEFT, "")
                    FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_CROP_TOP, "")
                    FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_CROP_WIDTH, "")
                    FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_CROP_HEIGHT, "")
                End If

                ' Aspect ratio and rotation are written in CropOnly mode as well as AllSettings, as
                ' the player reads them: "4:3", "16:9", "PanScan", "Auto" and "None", "90", "180",
                ' "270", "Flip", "Mirror".
                FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_ASPECT_RATIO, Replace(Replace(Replace(Player.AspectRatio.ToString, "Aspect_", ""), "169", "16:9"), "43", "4:3"))
                ' The enum name loses its "Rotate" prefix, so only the rest of the name is stored.
                FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_ROTATION, Replace(Player.Rotate.ToString, "Rotate", ""))
            End If

            If Mode = ApplyMode.AllSettings Or Mode = ApplyMode.EffectOnly Then
                Dim Value As Integer = 0
                ' The chosen effect is the position of the first child whose BackColor equals the
                ' selected-effect colour, so the order of buttons in the panel decides which
                ' Dictionary_FilterValue key each one saves. If none matches, Value stays 0 and the
                ' filter key is cleared.
                Dim i As Integer = FlowLayoutPanel_Effects.Controls.Count - 1
                ' The loop stops at the first match, so if several buttons carry the selected
                ' colour the earliest one wins.
                For x As Integer = 0 To i
                    If FlowLayoutPanel_Effects.Controls.Item(x).BackColor = SkinColors.Color_Button_EffectSelected Then
                        Value = x
                        Exit For
                    End If
                Next

                ' Index 0, the first button, means no filter. Any index above 20 matches no case
                ' and leaves the stored filter as it was.
                Select Case Value
                    Case 0
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "")
                    Case 1
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "Sepia")
                    Case 2
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "Underwater")
                    Case 3
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "Noise")
                    Case 4
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "Stamp")
                    Case 5
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "Cartoon")
                    Case 6
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "MoonLight")
                    Case 7
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "GrayScale")
                    Case 8
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "Blur")
                    Case 9
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "NightVision")
                    Case 10
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "Invert")
                    Case 11
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "Hue")
                    Case 12
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "Retro")
                    Case 13
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "Antique")
                    Case 14
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "Sand")
                    Case 15
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "Fog")
                    Case 16
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "Green")
                    Case 17
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "Blue")
                    Case 18
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "Red")
                    Case 19
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "Yellow")
                    Case 20
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, "Orange")
                End Select

                ' The three adjustment sliders are saved as their raw integer values, with no
                ' scaling.
                FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_ADJUST_BRIGHTNESS, MyTrackBar_AdjustBrightness.Value.ToString)
                FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_ADJUST_CONTRAST, MyTrackBar_AdjustContrast.Value.ToString)
                FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_ADJUST_SATURATION, MyTrackBar_AdjustSaturation.Value.ToString)

                ' Deinterlace is stored as "1" when the player has it on and "0" otherwise, never
                ' as empty.
                If Not Player.Deinterlace Then
                    FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_DEINTERLACE, "0")
                Else
                    FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_DEINTERLACE, "1")
                End If
            End If

            If Mode = ApplyMode.AllSettings Or Mode = ApplyMode.AudioOnly Then
                ' The full path goes into the data string, but the file list's audio combo gets
                ' only the file name.
                If TextBox_AudioFileName.Text <> "" Then
                    FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_AUDIO_ADD, TextBox_AudioFileName.Text)
                    FileList.AddAudioTrack(FileIndex, Path.GetFileName(TextBox_AudioFileName.Text))
                ElseIf FileList.SelectedAudio(FileIndex) <> "" Then
                    ' With no added file, an entry that had an audio selection is reset to combo
                    ' index 0.
                    FileList.AudioComboSelectIndex(FileIndex, 0)
                End If

                FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_AUDIO_EQ_PRESET, ComboBox_EQ_Preset.Text)
                FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_AUDIO_EQ_VALUE, Player.AudioEqualizer.ToString)
                ' The channel mode's enum name is stored with a space added only for ExtraStereo.
                FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_AUDIO_CHANNELS, Replace(Player.Channels.ToString, "ExtraStereo", "Extra Stereo"))

                ' Non-negative slider values are stored as they are, while negative ones are
                ' multiplied by 5, so -4 is saved as "-20".
                If TrackBar_EQ_0.Value >= 0 Then
                    FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_AUDIO_VOLUME, TrackBar_EQ_0.Value.ToString)
                Else
                    FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_AUDIO_VOLUME, (TrackBar_EQ_0.Value * 5).ToString)
                End If
            End If

            If Mode = ApplyMode.AllSettings Then
                ' Unlike the audio case, the subtitle combo is set to index 0 only when its
                ' current selection is empty.
                If TextBox_SubtitleFileName.Text = "" Then
                    If FileList.SelectedSubtitle(FileIndex) = "" Then FileList.SubtitleComboSelectIndex(FileIndex, 0, "")
                Else
                    FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_SUBTITLE_ADD, TextBox_SubtitleFileName.Text)
                    FileList.AddSubtitle(FileIndex, Path.GetFileName(TextBox_SubtitleFileName.Text))
                End If

                FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_SUBTITLE_FONT_FILE, Replace(Replace(Player.SubtitleFont, "file://", ""), """", ""))
                FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_SUBTITLE_FONT_NAME, Replace(ComboBox_Subtitle_FontName.Text, "font://", "", 1, -1, CompareMethod.Text))
                FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_SUBTITLE_FONT_SIZE, CStr(Player.SubtitleFontSize))
                FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_SUBTITLE_FONT_POS, CStr(Player.SubtitlePos))
            End If

            ' This is the only write of FileData. If anything above throws, the data string is not
            ' saved, though audio or subtitle combo changes already made stay.
            FileList.SetFileData(FileIndex, FileData)

            ' The edited flag is recomputed from the newly stored data, so clearing every edit can
            ' switch it off again.
            FileList.EditedTag(FileIndex, MediaTools.IsFileEdited(FileIndex))

        Catch ex As Exception
            ' Any failure is shown, logged as an error and then closes the form through Dispose,
            ' so the form cannot be used after an error.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            MainModule.LogsForm_Add(ex.Message & "", MainModule.LogsSection.ErrorMsg)
            Dispose()
        End Try
    End Sub

#Region "Save Changes before selecting another list item or nothing"

    ''' <summary>
    ''' One handler serves both buttons and tells them apart by the sender's Name, so renaming
    ''' Button_Apply would stop Apply from saving.
    ''' </summary>
    Private Sub Button_Apply_Click(sender As Object, e As EventArgs) Handles Button_Apply.Click, Button_Cancel.Click
        If sender.Name = "Button_Apply" Then
            SaveFileInfo(MediaFileIndex, ApplyMode.AllSettings)
        End If

        ' Everything below runs for Apply and Cancel alike and stops playback whether or not a
        ' save happened.
        PlayCanvas.Visible = False

        ' The trim-play timer is disabled before the player stops, so it cannot act on a stopping
        ' player.
        Timer_TrimPlay.Enabled = False
        Player.StopPlayer()
        Timer_CmdReadLine.Enabled = False

        ' The position timers are disabled last, so nothing keeps polling or setting the position
        ' of the stopped player.
        Timer_SetPos.Enabled = False
        TimerGetPos.Enabled = False
    End Sub

#End Region

End Class
