' Loads one entry of the form's file list into the player and sets the form's buttons and menus to
' match it. ReadFileInfo reads the entry's record string, works out its media type and sets the
' navigation buttons from the entry's position. It then asks Player.Load to accept the record, and
' only on success copies the stored edit settings into the Player and the menus, with each media
' type enabling a different set of menus. Fields come from MediaTools.GetMediaInfo, where "N/A"
' marks a missing field. MediaData, MediaType, MediaTrim_Start and MediaTrim_End are form-level
' state that the rest of the form reads, and the method ends by starting playback.
Imports VideoConverterPro.MainModule
Imports VideoConverterPro.MediaTools

Partial Public Class FrmPlayer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' FileIndex is a zero-based position in FileList. It selects the record and the chosen audio
    ''' and subtitle streams, and it decides which navigation buttons are enabled.
    ''' </summary>
    Private Sub ReadFileInfo(ByVal FileIndex As Integer)
        Try
            Label_Title.Text = FileList.GetTitle(MediaFileIndex)
            ' Every later GetMediaInfo call parses fields out of MediaData, so it must be set
            ' before MediaType is worked out and before any other field is read.
            MediaData = FileList.GetFileData(FileIndex)

            MediaType = GetMediaType(MediaData)
            PlayCanvas.SizeMode = PictureBoxSizeMode.CenterImage

            ' Forward is disabled on the last entry, and backward on the first entry or any
            ' negative index. With three files, index 2 disables only forward and index 0 disables
            ' only backward, while a single file disables both. Each button also swaps to its
            ' greyed image.
            If FileIndex = FileList.Count() - 1 Then
                Button_Forward.Enabled = False
                Button_Forward.BackgroundImage = My.Resources.Resources.edit_player_forward_disabled
            Else
                Button_Forward.Enabled = True
                Button_Forward.BackgroundImage = My.Resources.Resources.edit_player_forward
            End If
            If FileIndex <= 0 Then
                Button_Backward.Enabled = False
                Button_Backward.BackgroundImage = My.Resources.Resources.edit_player_backward_disabled
            Else
                Button_Backward.Enabled = True
                Button_Backward.BackgroundImage = My.Resources.Resources.edit_player_backward
            End If

            ' The trim start defaults to "0" before any type-specific value is applied.
            MediaTrim_Start = "0"
            '---===Calculate Image Slide Time===---
            MediaTrim_End = Val(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_TIME, "")) * Val(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_COUNT, ""))
            ' The slideshow audio file is handed to the player before Load only when the field
            ' exists. For the video-like types, Player.AudioTrack is overwritten again further
            ' down.
            If MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.SLIDESHOW_AUDIO_FILE, "") <> "N/A" Then
                '---===Music Video===---
                Player.AudioTrack = MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.SLIDESHOW_AUDIO_FILE, "")
            End If

            ' When Player.Load accepts the record, all of the settings below are applied. When it
            ' rejects the record, the form closes and none of them are.
            If Player.Load(MediaData) = True Then
                '---===Update Contrl===---
                Select Case MediaType
                    ' This branch covers the video, audio, DVD and Blu-ray types, which share
                    ' trim, crop, picture and audio settings. Still images, slideshows and
                    ' animated GIFs have their own branches further down.
                    Case M_MediaType.MediaType_VIDEO, M_MediaType.MediaType_AUDIO, M_MediaType.MediaType_DVD, M_MediaType.MediaType_BD
                        ' Width and height are kept so the crop test below can tell a full-frame
                        ' crop from a real one.
                        MediaWidth = Val(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.VIDEO_WIDTH, ""))
                        MediaHeight = Val(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.VIDEO_HEIGHT, ""))

                        ' With no saved trim start, video and audio begin at the file's START_TIME
                        ' and discs begin at 0. A negative result is clamped, so "-0.5" becomes
                        ' "0".
                        If MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_TRIM_START, "") = "N/A" Then
                            Select Case MediaType
                                Case M_MediaType.MediaType_VIDEO, M_MediaType.MediaType_AUDIO
                                    MediaTrim_Start = MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.START_TIME, "")
                                Case M_MediaType.MediaType_IMAGE, M_MediaType.MediaType_SlideShow
                                Case M_MediaType.MediaType_DVD
                                    MediaTrim_Start = "0"
                                Case M_MediaType.MediaType_BD
                                    MediaTrim_Start = "0"
                                Case M_MediaType.MediaType_AnimatedGIF
                                    MediaTrim_Start = ""
                            End Select
                            If Val(MediaTrim_Start) < 0 Then
                                MediaTrim_Start = "0"
                            End If
                        Else
                            ' A trim start saved by an edit is used exactly as stored.
                            MediaTrim_Start = MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_TRIM_START, "")
                        End If

                        ' With no saved trim duration, the length comes from the file. For DVD and
                        ' Blu-ray, the current title number is read first and passed as the third
                        ' argument of the length lookup.
                        If MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_TRIM_DURATION, "") = "N/A" Then
                            Select Case MediaType
                                Case M_MediaType.MediaType_VIDEO, M_MediaType.MediaType_AUDIO
                                    MediaTrim_End = MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.LENGTH, "")
                                Case M_MediaType.MediaType_IMAGE, M_MediaType.MediaType_SlideShow
                                Case M_MediaType.MediaType_DVD
                                    MediaTrim_End = MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.DVD_TITLE_LENGTH, MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.DVD_CURRENT_TITLE, ""))
                                Case M_MediaType.MediaType_BD
                                    MediaTrim_End = MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.BLURAY_TITLE_LENGTH, MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.BLURAY_CURRENT_TITLE, ""))
                                Case M_MediaType.MediaType_AnimatedGIF
                                    MediaTrim_End = ""
                            End Select
                        Else
                            MediaTrim_End = MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_TRIM_DURATION, "")
                        End If

                        ' A duration that is zero, negative or not numeric (Val gives 0) shows a
                        ' message. End then terminates the whole application at once, not only
                        ' this form.
                        If Val(MediaTrim_End) <= 0 Then
                            MessageBox.Show(My.Resources.GlobalString.frmEditVideo_ReadFileInfo_TheTimeDurationOfThisFileIsNotCorrect & "" & My.Resources.GlobalString.frmEditVideo_ReadFileInfo_PleaseConvertItFirstThenYouCanEditYourConvertedFile, "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            End
                            Exit Sub
                        End If

                        ' A file with no FILENAME_ID ("N/A") is rejected with the same message and
                        ' also ends the application.
                        If Trim(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.FILENAME_ID, "")) = "N/A" Then
                            MessageBox.Show(My.Resources.GlobalString.frmEditVideo_ReadFileInfo_TheTimeDurationOfThisFileIsNotCorrect & "" & My.Resources.GlobalString.frmEditVideo_ReadFileInfo_PleaseConvertItFirstThenYouCanEditYourConvertedFile, "", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            End
                            Exit Sub
                        End If

                        ' The crop is cleared when it equals the full frame at the origin, so a
                        ' 1280x720 video with a 1280:720 crop at 0,0 gives "". Otherwise the
                        ' string is width:height:left:top, with left before top, for example
                        ' "640:360:100:50".
                        If Val(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_CROP_WIDTH, "")) = MediaWidth And Val(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_CROP_HEIGHT, "")) = MediaHeight _
                        And Val(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_CROP_TOP, "")) = 0 And Val(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_CROP_LEFT, "")) = 0 Then
                            Player.Crop = ""
                        Else
                            Player.Crop = Val(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_CROP_WIDTH, "")) & ":" & Val(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_CROP_HEIGHT, "")) & ":" & Val(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_CROP_LEFT, "")) & ":" & Val(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_CROP_TOP, ""))
                        End If

                        ' Deinterlacing is on only when the saved value is "1".
                        If MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_DEINTERLACE, "") = "1" Then
                            ' Any value other than "1", including "N/A", turns deinterlacing off.
                            Player.Deinterlace = True
                        Else
                            Player.Deinterlace = False
                        End If

                        ' The rotation text is mapped to PlayerControl values. "N/A" or any
                        ' unknown text matches no case and leaves Player.Rotate as it was.
                        Dim Rotation As String = MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_ROTATION, "")
                        Select Case Rotation
                            Case "None"
                                Player.Rotate = PlayerControl.RotationDegree.None
                            Case "90"
                                Player.Rotate = PlayerControl.RotationDegree.Rotate90
                            Case "180"
                                Player.Rotate = PlayerControl.RotationDegree.Rotate180
                            Case "270"
                                Player.Rotate = PlayerControl.RotationDegree.Rotate270
                            Case "Flip"
                                Player.Rotate = PlayerControl.RotationDegree.Flip
                            Case "Mirror"
                                Player.Rotate = PlayerControl.RotationDegree.Mirror
                        End Select

                        '---===Speed Menu Select Value===---
                        ToolStripMenuSpeedSlow.Checked = False
                        ' The speed ticks are reset to normal for each loaded entry, whatever
                        ' speed was chosen before.
                        ToolStripMenuSpeedNormal.Checked = True
                        ToolStripMenuSpeedFast.Checked = False
                        '---===Chk Aspect Ratio===---
                        ToolStripMenuAspect43.Checked = False
                        ' All aspect ticks are cleared first, so at most one is ticked after the
                        ' Select below. An unmatched value leaves none ticked and
                        ' Player.AspectRatio unchanged.
                        ToolStripMenuAspect169.Checked = False
                        ToolStripMenuAspectPanscan.Checked = False
                        ToolStripMenuAspectAuto.Checked = False

                        Dim AspectRatio As String = MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_ASPECT_RATIO, "")
                        Select Case AspectRatio
                            Case "4:3"
                                ToolStripMenuAspect43.Checked = True
                                Player.AspectRatio = PlayerControl.AspectRatioType.Aspect_43
                            Case "16:9"
                                ToolStripMenuAspect169.Checked = True
                                Player.AspectRatio = PlayerControl.AspectRatioType.Aspect_169
                            Case "Auto"
                                ToolStripMenuAspectAuto.Checked = True
                                Player.AspectRatio = PlayerControl.AspectRatioType.Aspect_Auto
                            Case "PanScan"
                                ToolStripMenuAspectPanscan.Checked = True
                                Player.AspectRatio = PlayerControl.AspectRatioType.Aspect_PanScan
                        End Select

                        ' The stored filter name is looked up in Dictionary_FilterValue, and the
                        ' result is written back into Player.VideoFilter through the ByRef
                        ' argument. When the name is absent, TryGetValue yields the default of the
                        ' dictionary's value type.
                        MediaTools.Dictionary_FilterValue.TryGetValue(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER, ""), Player.VideoFilter)

                        ' Each colour adjustment is written only while the player's current value
                        ' lies between -100 and 100. A stored "N/A" becomes 0 through Val.
                        If Player.Brightness <= 100 And Player.Brightness >= -100 Then
                            Player.Brightness = Val(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_ADJUST_BRIGHTNESS, ""))
                        End If
                        If Player.Contrast <= 100 And Player.Contrast >= -100 Then
                            Player.Contrast = Val(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_ADJUST_CONTRAST, ""))
                        End If
                        If Player.Saturation <= 100 And Player.Saturation >= -100 Then
                            Player.Saturation = Val(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_ADJUST_SATURATION, ""))
                        End If

                        ' The channel text is mapped to PlayerControl.ChannelsType. Unknown text
                        ' or "N/A" leaves the channel setting unchanged.
                        Dim AudioChannels As String = MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_AUDIO_CHANNELS, "")
                        Select Case AudioChannels
                            Case "Mono"
                                Player.Channels = PlayerControl.ChannelsType.Mono
                            Case "Stereo"
                                Player.Channels = PlayerControl.ChannelsType.Stereo
                            Case "Karaoke"
                                Player.Channels = PlayerControl.ChannelsType.Karaoke
                            Case "Extra Stereo"
                                Player.Channels = PlayerControl.ChannelsType.ExtraStereo
                        End Select

                        '---===Others Audio Setting===---
                        If MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_AUDIO_EQ_VALUE, "") <> "N/A" Then
                            ' The stored equalizer is split on ":" and rebuilt from exactly its
                            ' first ten parts, so any extra parts are dropped. A value with fewer
                            ' than ten parts raises an index error, which reaches the Catch below.
                            Dim EqValue() As String = Split(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_AUDIO_EQ_VALUE, ""), ":", -1, CompareMethod.Text)
                            Player.AudioEqualizer = EqValue(0) & ":" & EqValue(1) & ":" & EqValue(2) & ":" & EqValue(3) & ":" & EqValue(4) & ":" & EqValue(5) & ":" & EqValue(6) & ":" & EqValue(7) & ":" & EqValue(8) & ":" & EqValue(9)
                        End If

                        ' The added audio file replaces whatever AudioTrack held, including any
                        ' slideshow audio set before Load.
                        Player.AudioTrack = MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_AUDIO_ADD, "")
                        ' The audio stream chosen for this entry in FileList is passed to the
                        ' player.
                        Player.SelectAudio = FileList.SelectedAudio(FileIndex)

                        '---===Update Control Set Audio Track===---
                        ' An added audio file plays (-audiofile), so its entry, the empty ID, is ticked.
                        Media_AudioID = If(Player.AudioTrack <> "", "", FileList.SelectedAudio(FileIndex))

                        '---===Subtitle===---
                        Player.SubtitleFile = MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_SUBTITLE_ADD, "")
                        ' The font file and the size below come straight from the record. Val
                        ' turns a missing size into 0.
                        Player.SubtitleFont = MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_SUBTITLE_FONT_FILE, "")
                        ' A row without a stored position (N/A) keeps mplayer's own place, the bottom (100).
                        Player.SubtitlePos = Val(Replace(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_SUBTITLE_FONT_POS, ""), "N/A", "100"))
                        Player.SubtitleFontSize = Val(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_SUBTITLE_FONT_SIZE, ""))

                        ' An added subtitle file is shown (-sub) and ticked, as an added audio file plays.
                        Media_SubtitleID = If(Player.SubtitleFile <> "", "<External Subtitle>", FileList.SelectedSubtitle(FileIndex))
                        ' The player gets the same subtitle ID that the subtitle menu ticks, so
                        ' what is shown and what is ticked agree.
                        Player.SelectSubtitle = Media_SubtitleID
                        ' The settings button and the general menus are enabled here, then
                        ' narrowed per media type just below.
                        Button_Setting.Enabled = True

                        MenuPlayerSpeed.Enabled = True
                        MenuPlayerAspectRatio.Enabled = True
                        MenuPlayerLanguage.Enabled = True
                        MenuPlayerSubtitle.Enabled = True
                        MenuPlayerView.Enabled = True
                        ToolStripMenuItem1.Enabled = True

                        Select Case MediaType
                            Case M_MediaType.MediaType_VIDEO, M_MediaType.MediaType_DVD, M_MediaType.MediaType_BD
                                ' Video and disc types rebuild the language and subtitle menus for
                                ' the loaded file, keep them enabled and disable the view menu.
                                Create_Audio_Menu(MenuPlayerLanguage)
                                Create_Subtitle_Menu(MenuPlayerSubtitle)
                                MenuPlayerAspectRatio.Enabled = True
                                MenuPlayerLanguage.Enabled = True
                                MenuPlayerSubtitle.Enabled = True
                                MenuPlayerView.Enabled = False
                            Case M_MediaType.MediaType_AUDIO
                                MenuPlayerAspectRatio.Enabled = False
                                MenuPlayerLanguage.Enabled = False
                                MenuPlayerSubtitle.Enabled = False
                                MenuPlayerView.Enabled = False
                                ' Audio has no picture, so the canvas shows the screenshot that
                                ' FileList returns, centred by the SizeMode set earlier.
                                PlayCanvas.Image = FileList.GetScreenShot(MediaFileIndex)
                            Case M_MediaType.MediaType_IMAGE
                        End Select

                    ' Still images turn off the settings button and every player menu.
                    Case M_MediaType.MediaType_IMAGE
                        Button_Setting.Enabled = False
                        MenuPlayerSpeed.Enabled = False
                        MenuPlayerAspectRatio.Enabled = False
                        MenuPlayerLanguage.Enabled = False
                        MenuPlayerSubtitle.Enabled = False
                        MenuPlayerView.Enabled = False
                        ToolStripMenuItem1.Enabled = False

                    ' A slideshow also turns off the settings button and every player menu before
                    ' it is rebuilt as a video.
                    Case M_MediaType.MediaType_SlideShow
                        Button_Setting.Enabled = False
                        MenuPlayerSpeed.Enabled = False
                        MenuPlayerAspectRatio.Enabled = False
                        MenuPlayerLanguage.Enabled = False
                        MenuPlayerSubtitle.Enabled = False
                        MenuPlayerView.Enabled = False
                        ToolStripMenuItem1.Enabled = False

                        ' The position and command timers and the player are stopped before
                        ' CreateSlideshowVideo builds a video from the record. A non-empty
                        ' returned path becomes Player.MediaFile. When that file exists, the audio
                        ' selection is also cleared. An empty path leaves MediaFile untouched.
                        TimerGetPos.Stop()
                        Timer_CmdReadLine.Stop()
                        Timer_SetPos.Stop()
                        Player.StopPlayer()
                        Media_SlideShowFileName = Player.CreateSlideshowVideo(MediaData)
                        If Media_SlideShowFileName <> "" Then
                            If My.Computer.FileSystem.FileExists(Media_SlideShowFileName) Then
                                Player.MediaFile = Media_SlideShowFileName
                                Player.SelectAudio = ""
                            Else
                                Player.MediaFile = Media_SlideShowFileName
                            End If
                        End If

                    Case M_MediaType.MediaType_AnimatedGIF
                        ' Animated GIFs turn off the same controls as still images.
                        Button_Setting.Enabled = False
                        MenuPlayerSpeed.Enabled = False
                        MenuPlayerAspectRatio.Enabled = False
                        MenuPlayerLanguage.Enabled = False
                        MenuPlayerSubtitle.Enabled = False
                        MenuPlayerView.Enabled = False
                        ToolStripMenuItem1.Enabled = False
                End Select

                ' Every type except animated GIF starts through PlayButtonAction. A GIF is started
                ' directly with Player.Play and two empty arguments.
                If MediaType <> M_MediaType.MediaType_AnimatedGIF Then
                    PlayButtonAction()
                Else
                    Player.Play("", "")
                End If
            Else
                ' A record that Player.Load rejects closes the form, so no controls are updated
                ' and nothing plays.
                Me.Close()
                Exit Sub
            End If

        Catch ex As Exception
            '---===Log It===---
            LogsForm_Add(ex.Message & "" & FileList.GetFileData(FileIndex), MainModule.LogsSection.ErrorMsg)
            '---===and Show User===---
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            End
        End Try
    End Sub

End Class
