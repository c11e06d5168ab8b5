' Loads one entry of FileList into the edit form and restores its saved edit settings. The entry's
' media info string is read into MediaData; the file is loaded into Player; and trim, crop,
' aspect, rotation, effect, colour, equaliser, audio and subtitle values are copied into the
' form's controls and into Player. After that, the code decides which tabs stay enabled based on
' the audio and video formats. Player.Load must succeed before Player.Length() is used to size the
' trim controls. The form fields MediaData, MediaWidth, MediaHeight, MediaType, MediaTrim_Start
' and MediaTrim_End are shared with the rest of the partial class. If any step throws, the error
' is shown and logged, and the form is disposed.
Imports System.IO

Partial Public Class FrmEditVideo
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Called with an index into FileList. The same index drives the title, the navigation buttons
    ''' and the SelectedAudio/SelectedSubtitle lookups, so it must be within 0 to FileList.Count() -
    ''' 1.
    ''' </summary>
    Private Sub ReadFileInfo(ByVal FileIndex As Integer)

        Try
            ' MediaData is assigned first because every later GetMediaInfo call in this method
            ' reads from it.
            MediaData = FileList.GetFileData(FileIndex)

            ' Val returns 0 for a string that does not start with a number, so a missing width or
            ' height becomes 0 rather than an error.
            MediaWidth = Val(GetMediaInfo(MediaData, MediaInfoType.VIDEO_WIDTH))
            MediaHeight = Val(GetMediaInfo(MediaData, MediaInfoType.VIDEO_HEIGHT))

            MediaType = GetMediaType(MediaData)

            Me.Text = FileList.GetTitle(FileIndex)

            'RESET BUTTONS
            Button_Aspect169.BackColor = SkinColors.Color_Button
            ' Every toggle button goes back to the unselected colour before the saved settings are
            ' applied, so highlights from the previously shown file do not carry over when the
            ' user moves between files.
            Button_Aspect43.BackColor = SkinColors.Color_Button
            Button_AspectPanScan.BackColor = SkinColors.Color_Button
            Button_Rotation1.BackColor = SkinColors.Color_Button
            Button_Rotation2.BackColor = SkinColors.Color_Button
            Button_Rotation3.BackColor = SkinColors.Color_Button
            Button_Deinterlace.BackColor = SkinColors.Color_Button
            Button_Audio_Stereo.BackColor = SkinColors.Color_Button
            Button_Audio_Mono.BackColor = SkinColors.Color_Button
            Button_Audio_Karaoke.BackColor = SkinColors.Color_Button
            Button_Audio_ExtraStereo.BackColor = SkinColors.Color_Button
            Button_Crop.BackColor = SkinColors.Color_Button
            Button_EffectReset.BackColor = SkinColors.Color_Button
            Button_CropApplyToAll.BackColor = SkinColors.Color_Button
            Button_ResetTrim.BackColor = SkinColors.Color_Button
            Button_CropReset.BackColor = SkinColors.Color_Button
            Button_AudioReset.BackColor = SkinColors.Color_Button
            Button_SubtitleReset.BackColor = SkinColors.Color_Button

            ' At index 0 there is no previous file, so the backward button is disabled and shows
            ' its disabled image.
            If FileIndex <= 0 Then
                Button_Backward.Enabled = False
                Button_Backward.Image = My.Resources.edit_player_backward_disabled
            Else
                Button_Backward.Enabled = True
                Button_Backward.Image = My.Resources.edit_player_backward
            End If

            Button_EffectApplyToAll.BackColor = SkinColors.Color_Button
            Button_AudioApplyToAll.BackColor = SkinColors.Color_Button
            Button_PlayTrimmed.BackColor = SkinColors.Color_Button

            ' The last index disables forward. A list holding a single file therefore disables
            ' both navigation buttons.
            If FileIndex = FileList.Count() - 1 Then
                Button_Forward.Enabled = False
                Button_Forward.Image = My.Resources.edit_player_forward_disabled
            Else
                Button_Forward.Enabled = True
                Button_Forward.Image = My.Resources.edit_player_forward
            End If

            '###########################################################################################
            '########################    TAB 1 - EDITOR
            '###########################################################################################

            'TAB EDITOR - CONTROLE PLAYER'S
            If Player.Load(MediaData) = False Then
                ' If the player cannot load the media, the form closes and none of the later setup
                ' runs.
                Me.Close()
                Exit Sub
            End If

            MakePlayCanvasCenter()

            'TAB EDITOR - CONTROLE TRIM
            Trim.SetTotalTime(TimeToSeconds(Player.Length()))

            ' Trimming is enabled only when the stored SEEKABLE flag is true.
            Trim.Enabled(GetBoolean(GetMediaInfo(MediaData, MediaInfoType.SEEKABLE)))

            Trim.CanMovable(False)

            ' Both spin boxes get their ranges before their values are set further down. A
            ' NumericUpDown throws if its Value is outside Minimum..Maximum.
            UpDown_TrimEnd.Maximum = Player.Length()
            UpDown_TrimEnd.Minimum = 0

            UpDown_TrimStart.Maximum = Player.Length()
            UpDown_TrimStart.Minimum = 0

            ' "N/A" means no trim was saved, so a default start is chosen by media type. For
            ' images MediaTrim_Start is not assigned and keeps whatever value the field already
            ' holds.
            If GetMediaInfo(MediaData, MediaInfoType.EDIT_TRIM_START) = "N/A" Then
                Select Case MediaType
                    Case M_MediaType.MediaType_VIDEO, M_MediaType.MediaType_AUDIO
                        MediaTrim_Start = GetMediaInfo(MediaData, MediaInfoType.START_TIME)

                    Case M_MediaType.MediaType_IMAGE

                    Case M_MediaType.MediaType_DVD
                        MediaTrim_Start = "00:00:00"

                    Case M_MediaType.MediaType_BD
                        MediaTrim_Start = "0.0"

                End Select

                ' Val of a value such as "00:00:00" is 0, because Val stops reading at the colon.
                ' Only a start that parses as negative is replaced.
                If Val(MediaTrim_Start) < 0 Then MediaTrim_Start = "00:00:00"
            Else
                MediaTrim_Start = GetMediaInfo(MediaData, MediaInfoType.EDIT_TRIM_START)
            End If

            ' The saved value is a duration, not an end point. When it is absent, the full length
            ' is used as the duration.
            If GetMediaInfo(MediaData, MediaInfoType.EDIT_TRIM_DURATION) = "N/A" Then
                'MEANS NOT SEEKABLE MEDIA
                Select Case MediaType
                    Case M_MediaType.MediaType_VIDEO, M_MediaType.MediaType_AUDIO
                        MediaTrim_End = GetMediaInfo(MediaData, MediaInfoType.LENGTH)

                    Case M_MediaType.MediaType_IMAGE

                    Case M_MediaType.MediaType_DVD
                        ' The title length is looked up for the disc's current title, which is
                        ' passed as the extra argument.
                        MediaTrim_End = GetMediaInfo(MediaData, MediaInfoType.DVD_TITLE_LENGTH, GetMediaInfo(MediaData, MediaInfoType.DVD_CURRENT_TITLE))

                    Case M_MediaType.MediaType_BD
                        MediaTrim_End = GetMediaInfo(MediaData, MediaInfoType.BLURAY_TITLE_LENGTH, GetMediaInfo(MediaData, MediaInfoType.BLURAY_CURRENT_TITLE))

                End Select
            Else
                MediaTrim_End = GetMediaInfo(MediaData, MediaInfoType.EDIT_TRIM_DURATION)
            End If

            ' The end position is start plus duration when that sum lies in 0 up to, but not
            ' including, Player.Length(). Otherwise it is clamped to the full length. For example,
            ' start 10 and duration 30 with length 100 give 40, while duration 95 gives 105, so
            ' the end becomes 100.
            If Val(MediaTrim_End) + Val(MediaTrim_Start) < Player.Length() And Val(MediaTrim_End) + Val(MediaTrim_Start) >= 0 Then
                UpDown_TrimEnd.Value = Val(MediaTrim_End) + Val(MediaTrim_Start)
            Else
                UpDown_TrimEnd.Value = Player.Length()
            End If

            UpDown_TrimStart.Value = Val(MediaTrim_Start)
            ' SelectPoint receives a start and a length. With start 10 and end 40 the trim bar
            ' selects 30 from position 10.
            Trim.SelectPoint(UpDown_TrimStart.Value, UpDown_TrimEnd.Value - UpDown_TrimStart.Value)

            ' Both maxima come from Player.Length(), so they are both 0 only when the player
            ' reports a zero length. Such files cannot be trimmed, and the form is disposed.
            If UpDown_TrimStart.Maximum = 0 And UpDown_TrimEnd.Maximum = 0 Then
                MessageBox.Show(My.Resources.GlobalString.frmEditVideo_ReadFileInfo_TheTimeDurationOfThisFileIsNotCorrect & Chr(10) & Chr(10) & My.Resources.GlobalString.frmEditVideo_ReadFileInfo_PleaseConvertItFirstThenYouCanEditYourConvertedFile, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Dispose()
                Exit Sub
            End If

            ' Path.GetExtension keeps the dot and the comparison is case-sensitive, so only a
            ' lowercase ".vob" extension triggers this message.
            If Path.GetExtension(GetMediaInfo(MediaData, MediaInfoType.FILENAME_ID)) = ".vob" Then
                MessageBox.Show(My.Resources.GlobalString.frmEditVideo_ReadFileInfo_TheTimeDurationOfThisFileIsNotCorrect & Chr(10) & Chr(10) & My.Resources.GlobalString.frmEditVideo_ReadFileInfo_PleaseConvertItFirstThenYouCanEditYourConvertedFile, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Dispose()
                Exit Sub
            End If

            'Select crop
            Crop.FrameSizeLimitation(CropFrameMinWidth, CropFrameMinHeight, PlayCanvas.Width, PlayCanvas.Height)
            Crop.MediaSizeLimitation(CropMediaMinWidth, CropMediaMinHeight, MediaWidth, MediaHeight)
            Label_CropOriginalSize.Text = My.Resources.GlobalString.frmEditVideo_ReadFileInfo_OriginalSize & ": " & MediaWidth & "x" & MediaHeight

            ' Moves the canvas to the back of the z-order among its sibling controls.
            PlayCanvas.SendToBack()

            ' The crop spin boxes allow 20 pixels up to the media dimension. A media size read as
            ' 0 would make the maximum lower than the minimum.
            UpDown_CropWidth.Maximum = MediaWidth
            UpDown_CropWidth.Minimum = 20
            UpDown_CropHeight.Maximum = MediaHeight
            UpDown_CropHeight.Minimum = 20

            ' The saved crop is passed in top, left, width, height order. A missing value becomes
            ' 0 through Val.
            Crop.SetSize(Val(GetMediaInfo(MediaData, MediaInfoType.EDIT_CROP_TOP)), Val(GetMediaInfo(MediaData, MediaInfoType.EDIT_CROP_LEFT)), Val(GetMediaInfo(MediaData, MediaInfoType.EDIT_CROP_WIDTH)), Val(GetMediaInfo(MediaData, MediaInfoType.EDIT_CROP_HEIGHT)), False)

            ShowCropControler(False)

            ' A saved crop width of 0 means no crop is applied. A non-zero width hides the play
            ' canvas and marks the crop button as active.
            If Val(GetMediaInfo(MediaData, MediaInfoType.EDIT_CROP_WIDTH)) = 0 Then
                Button_Crop.BackColor = SkinColors.Color_Button
            Else
                PlayCanvas.Visible = False
                Button_Crop.BackColor = SkinColors.Color_ButtonSelected
            End If

            If GetMediaInfo(MediaData, MediaInfoType.EDIT_DEINTERLACE) = "1" Then
                Button_Deinterlace.BackColor = SkinColors.Color_ButtonSelected
            Else
                Button_Deinterlace.BackColor = SkinColors.Color_Button
            End If

            'Select rotation and ratio
            Select Case GetMediaInfo(MediaData, MediaInfoType.EDIT_ASPECT_RATIO)
                Case "4:3"
                    Button_Aspect43.BackColor = SkinColors.Color_ButtonSelected
                Case "16:9"
                    Button_Aspect169.BackColor = SkinColors.Color_ButtonSelected
                Case "PanScan"
                    Button_AspectPanScan.BackColor = SkinColors.Color_ButtonSelected
            End Select

            ' The three angles share one button, whose caption is changed to show which angle is
            ' saved. "Mirror" and "Flip" each have their own button.
            Select Case GetMediaInfo(MediaData, MediaInfoType.EDIT_ROTATION)
                Case "Mirror"
                    Button_Rotation1.BackColor = SkinColors.Color_ButtonSelected
                Case "Flip"
                    Button_Rotation2.BackColor = SkinColors.Color_ButtonSelected
                Case "90"
                    Button_Rotation3.BackColor = SkinColors.Color_ButtonSelected
                    Button_Rotation3.Text = "90°"
                Case "180"
                    Button_Rotation3.BackColor = SkinColors.Color_ButtonSelected
                    Button_Rotation3.Text = "180°"
                Case "270"
                    Button_Rotation3.BackColor = SkinColors.Color_ButtonSelected
                    Button_Rotation3.Text = "270°"
            End Select

            'TAB EDITOR - CONTROLE EFFECTS
            'Shows effect select status in effects flowlayoutpanel
            For EffectIndex As Integer = 0 To FlowLayoutPanel_Effects.Controls.Count - 1
                FlowLayoutPanel_Effects.Controls(EffectIndex).BackColor = SkinColors.Color_Button
            Next

            ' Each filter name maps to a fixed child position in the panel, so the panel's
            ' controls must stay in this order. "N/A" highlights the first tile, and an unknown
            ' name highlights none.
            Select Case GetMediaInfo(MediaData, MediaInfoType.EDIT_VIDEO_FILTER)
                Case "N/A"
                    FlowLayoutPanel_Effects.Controls(0).BackColor = SkinColors.Color_Button_EffectSelected

                Case "Sepia"
                    FlowLayoutPanel_Effects.Controls(1).BackColor = SkinColors.Color_Button_EffectSelected

                Case "Underwater"
                    FlowLayoutPanel_Effects.Controls(2).BackColor = SkinColors.Color_Button_EffectSelected

                Case "Noise"
                    FlowLayoutPanel_Effects.Controls(3).BackColor = SkinColors.Color_Button_EffectSelected

                Case "Stamp"
                    FlowLayoutPanel_Effects.Controls(4).BackColor = SkinColors.Color_Button_EffectSelected

                Case "Cartoon"
                    FlowLayoutPanel_Effects.Controls(5).BackColor = SkinColors.Color_Button_EffectSelected

                Case "MoonLight"
                    FlowLayoutPanel_Effects.Controls(6).BackColor = SkinColors.Color_Button_EffectSelected

                Case "GrayScale"
                    FlowLayoutPanel_Effects.Controls(7).BackColor = SkinColors.Color_Button_EffectSelected

                Case "Blur"
                    FlowLayoutPanel_Effects.Controls(8).BackColor = SkinColors.Color_Button_EffectSelected

                Case "NightVision"
                    FlowLayoutPanel_Effects.Controls(9).BackColor = SkinColors.Color_Button_EffectSelected

                Case "Invert"
                    FlowLayoutPanel_Effects.Controls(10).BackColor = SkinColors.Color_Button_EffectSelected

                Case "Hue"
                    FlowLayoutPanel_Effects.Controls(11).BackColor = SkinColors.Color_Button_EffectSelected

                Case "Retro"
                    FlowLayoutPanel_Effects.Controls(12).BackColor = SkinColors.Color_Button_EffectSelected

                Case "Antique"
                    FlowLayoutPanel_Effects.Controls(13).BackColor = SkinColors.Color_Button_EffectSelected

                Case "Sand"
                    FlowLayoutPanel_Effects.Controls(14).BackColor = SkinColors.Color_Button_EffectSelected

                Case "Fog"
                    FlowLayoutPanel_Effects.Controls(15).BackColor = SkinColors.Color_Button_EffectSelected

                Case "Green"
                    FlowLayoutPanel_Effects.Controls(16).BackColor = SkinColors.Color_Button_EffectSelected

                Case "Blue"
                    FlowLayoutPanel_Effects.Controls(17).BackColor = SkinColors.Color_Button_EffectSelected

                Case "Red"
                    FlowLayoutPanel_Effects.Controls(18).BackColor = SkinColors.Color_Button_EffectSelected

                Case "Yellow"
                    FlowLayoutPanel_Effects.Controls(19).BackColor = SkinColors.Color_Button_EffectSelected

                Case "Orange"
                    FlowLayoutPanel_Effects.Controls(20).BackColor = SkinColors.Color_Button_EffectSelected

            End Select

            ' Scrolls the panel so that the highlighted effect tile is visible. If no tile is
            ' highlighted, nothing scrolls.
            For EffectIndex As Integer = 0 To FlowLayoutPanel_Effects.Controls.Count - 1
                If FlowLayoutPanel_Effects.Controls(EffectIndex).BackColor = SkinColors.Color_Button_EffectSelected Then
                    FlowLayoutPanel_Effects.ScrollControlIntoView(FlowLayoutPanel_Effects.Controls(EffectIndex))
                End If
            Next

            'TAB EDITOR - COLOR
            MyTrackBar_AdjustBrightness.Value = Val(GetMediaInfo(MediaData, MediaInfoType.EDIT_ADJUST_BRIGHTNESS))
            MyTrackBar_AdjustContrast.Value = Val(GetMediaInfo(MediaData, MediaInfoType.EDIT_ADJUST_CONTRAST))
            MyTrackBar_AdjustSaturation.Value = Val(GetMediaInfo(MediaData, MediaInfoType.EDIT_ADJUST_SATURATION))

            'TAB EDITOR - EQUALIZER AUDIO
            Dim EQ_Index As Integer

            ' An empty saved preset selects the first entry. FindString matches the first item
            ' whose text starts with the saved name, ignoring case, and returns -1 when nothing
            ' matches.
            If GetMediaInfo(MediaData, MediaInfoType.EDIT_AUDIO_EQ_PRESET) = "" Then
                ComboBox_EQ_Preset.SelectedIndex = 0
            Else
                EQ_Index = ComboBox_EQ_Preset.FindString(GetMediaInfo(MediaData, MediaInfoType.EDIT_AUDIO_EQ_PRESET))

                If EQ_Index < 0 Then
                    'NO EQ FOUND - SELECT NONE
                    EQ_Index = 0
                End If

                ComboBox_EQ_Preset.SelectedIndex = EQ_Index
            End If

            ' The combo's selected index is used directly as a row index into the preset table, so
            ' the combo items must be in the same order as the table rows. The "Custom" preset
            ' cannot be removed.
            If Me.DataSet.Tables(cEQ_PresetTable).Rows(ComboBox_EQ_Preset.SelectedIndex)(cEQ_PresetName) = "Custom" Then
                Button_RemoveEQPreset.Enabled = False
                Button_RemoveEQPreset.BackColor = SkinColors.Color_ButtonDisable
            Else
                Button_RemoveEQPreset.Enabled = True
                Button_RemoveEQPreset.BackColor = SkinColors.Color_Button_Remove
            End If

            ' The saved equaliser value string is handed over as stored, together with 0 as the
            ' first argument.
            UpdateEQ_Volumes(0, GetMediaInfo(MediaData, MediaInfoType.EDIT_AUDIO_EQ_VALUE))

            'Update EQ Trackbar and label number
            ' Cuts were saved five times larger, as the player takes them.
            If Val(GetMediaInfo(MediaData, MediaInfoType.EDIT_AUDIO_VOLUME)) >= 0 Then
                TrackBar_EQ_0.Value = Val(GetMediaInfo(MediaData, MediaInfoType.EDIT_AUDIO_VOLUME))
            Else
                TrackBar_EQ_0.Value = Val(GetMediaInfo(MediaData, MediaInfoType.EDIT_AUDIO_VOLUME)) / 5
            End If

            'Select audio channels 
            Dim Channels As String = GetMediaInfo(MediaData, MediaInfoType.EDIT_AUDIO_CHANNELS)
            Select Case Channels
                Case "Stereo"
                    Button_Audio_Stereo.BackColor = SkinColors.Color_ButtonSelected
                Case "Mono"
                    Button_Audio_Mono.BackColor = SkinColors.Color_ButtonSelected
                Case "Extra Stereo"
                    Button_Audio_ExtraStereo.BackColor = SkinColors.Color_ButtonSelected
                Case "Karaoke"
                    Button_Audio_Karaoke.BackColor = SkinColors.Color_ButtonSelected
            End Select

            Player.SelectAudio = FileList.SelectedAudio(FileIndex)

            ' The added-audio path is shown only when one was saved and FileList has no selected
            ' audio track for this index. Player.AudioTrack then receives the text box value,
            ' which is empty in the other cases.
            If GetMediaInfo(MediaData, MediaInfoType.EDIT_AUDIO_ADD) = "N/A" Then
                'NO AUDIO FOUND - SELECT NONE
                TextBox_AudioFileName.Text = ""
            ElseIf FileList.SelectedAudio(FileIndex) <> "" Then
                TextBox_AudioFileName.Text = ""
            Else
                TextBox_AudioFileName.Text = GetMediaInfo(MediaData, MediaInfoType.EDIT_AUDIO_ADD)
            End If
            Player.AudioTrack = TextBox_AudioFileName.Text

            'TAB EDITOR - SUBTITLE
            Player.SubtitleFile = GetMediaInfo(MediaData, MediaInfoType.EDIT_SUBTITLE_ADD)
            Player.SubtitleFont = GetMediaInfo(MediaData, MediaInfoType.EDIT_SUBTITLE_FONT_FILE)
            Player.SelectSubtitle = FileList.SelectedSubtitle(FileIndex)

            ' The trackbars are set first and Player reads its position and font size back from
            ' them, so the player gets the value the trackbar actually holds.
            MyTrackBar_Subtitle_Position.Value = Val(GetMediaInfo(MediaData, MediaInfoType.EDIT_SUBTITLE_FONT_POS))

            MyTrackBar_Subtitle_FontSize.Value = Val(GetMediaInfo(MediaData, MediaInfoType.EDIT_SUBTITLE_FONT_SIZE))

            Player.SubtitlePos = MyTrackBar_Subtitle_Position.Value
            Player.SubtitleFontSize = MyTrackBar_Subtitle_FontSize.Value

            'FONTS ARE LOADED ONLY ONCE; each file still selects its own saved font below
            If ComboBox_Subtitle_FontName.Items.Count >= 1 Then GoTo jump5

            Dim xi As Integer = 0
            Dim p_Ff As Font
            Dim p_Ff_N As FontFamily()
            Dim p_Ff_F As FontFamily
            ' The combo is owner-drawn with fixed 20-pixel rows, and its items are Font objects
            ' rather than strings.
            ComboBox_Subtitle_FontName.DrawMode = DrawMode.OwnerDrawFixed
            ComboBox_Subtitle_FontName.Font = New Font("Tahoma", 9)
            ComboBox_Subtitle_FontName.ItemHeight = 20
            p_Ff = New Font("Arial", 12, FontStyle.Regular)
            Dim p_Ff_InstalledFonts As New System.Drawing.Text.InstalledFontCollection()
            p_Ff_N = p_Ff_InstalledFonts.Families

            Dim i As Integer

            ' Each installed family is tried separately. Its exception is swallowed, so one
            ' unusable family does not stop the list from being built.
            For i = 0 To p_Ff_N.Length
                If i >= p_Ff_N.Length Then Exit For
                p_Ff_F = p_Ff_N(i)

                Try
                    ' A family is listed only when GetFontFileName returns a non-blank result for
                    ' it.
                    If Strings.Trim(GetFontFileName(New Font(p_Ff_F.Name, "16"))) <> "" Then
                        ' The later checks overwrite the earlier ones, so the last available style
                        ' wins. For example, a family with Regular and Bold is added in Bold, and
                        ' any family offering Italic is added in Italic.
                        If p_Ff_F.IsStyleAvailable(FontStyle.Regular) Then p_Ff = New Font(p_Ff_F.Name, 12, FontStyle.Regular)
                        If p_Ff_F.IsStyleAvailable(FontStyle.Bold) Then p_Ff = New Font(p_Ff_F.Name, 12, FontStyle.Bold)
                        If p_Ff_F.IsStyleAvailable(FontStyle.Italic) Then p_Ff = New Font(p_Ff_F.Name, 12, FontStyle.Italic)
                        ComboBox_Subtitle_FontName.Items.Add(p_Ff)
                    End If
                Catch ex As Exception
                End Try

            Next i

            ComboBox_Subtitle_FontName.DropDownStyle = ComboBoxStyle.DropDownList

jump5:
            ' Selects the saved font by its leading name. If no item matches, the first font is
            ' selected instead.
            xi = ComboBox_Subtitle_FontName.FindString(GetMediaInfo(MediaData, MediaInfoType.EDIT_SUBTITLE_FONT_NAME))
            If xi >= 0 Then GoTo yes ' AFTER LOAD ALL FONTS, SET SELECTED FONT
            xi = 0
yes:
            ComboBox_Subtitle_FontName.SelectedIndex = xi ' SELECT THE FONT

            Label_SubtitleFontName.Text = My.Resources.GlobalString.frmEditVideo_ReadFileInfo_FontName & ": " & Replace(ComboBox_Subtitle_FontName.Text, "font://", "", 1, -1, CompareMethod.Text) & ""

            ' The font name, position and size controls are shown only for DVD and Blu-ray media
            ' and are hidden for all other types.
            If Not (MediaType = M_MediaType.MediaType_DVD Or MediaType = M_MediaType.MediaType_BD) Then GoTo jump3

            Label_SubtitleFontName.Visible = True
            ComboBox_Subtitle_FontName.Visible = True
            MyTrackBar_Subtitle_Position.Visible = True
            MyTrackBar_Subtitle_FontSize.Visible = True

            GoTo jump4

jump3:
            Label_SubtitleFontName.Visible = False
            ComboBox_Subtitle_FontName.Visible = False
            MyTrackBar_Subtitle_Position.Visible = False
            MyTrackBar_Subtitle_FontSize.Visible = False

jump4:

            ' Unlike the audio case, the saved subtitle path is shown only when FileList does have
            ' a selected subtitle for this index.
            If GetMediaInfo(MediaData, MediaInfoType.EDIT_SUBTITLE_ADD) = "N/A" Then
                TextBox_SubtitleFileName.Text = ""
            ElseIf FileList.SelectedSubtitle(FileIndex) = "" Then
                TextBox_SubtitleFileName.Text = ""
            Else
                TextBox_SubtitleFileName.Text = GetMediaInfo(MediaData, MediaInfoType.EDIT_SUBTITLE_ADD)
            End If

            ' An empty subtitle box disables the font and placement controls, because they have no
            ' effect without a subtitle.
            If TextBox_SubtitleFileName.Text = "" Then 'MEANS NO SUBTITLE USING NOW
                ComboBox_Subtitle_FontName.Enabled = False
                EnDisTrackBar(MyTrackBar_Subtitle_FontSize, False)
                EnDisTrackBar(MyTrackBar_Subtitle_Position, False)
            Else
                ComboBox_Subtitle_FontName.Enabled = True
                EnDisTrackBar(MyTrackBar_Subtitle_FontSize, True)
                EnDisTrackBar(MyTrackBar_Subtitle_Position, True)
            End If

            Tab_Select("Subtitle")

            PlayCanvas.Image = FileList.GetScreenShot(MediaFileIndex)

            ' Playback starts automatically for every media type except audio.
            If GetMediaType(MediaData) <> M_MediaType.MediaType_AUDIO Then PlayButtonAction()

            Button_TabTrim.Dock = DockStyle.Left
            Button_TabAudio.Dock = DockStyle.Left

            ' All tabs are enabled first, and the branches below then disable the ones that do not
            ' apply to this file.
            Tab_EnDis("Adjust", True)
            Tab_EnDis("Subtitle", True)
            Tab_EnDis("Audio", True)
            Tab_EnDis("Thumbnail", True)
            Tab_EnDis("Other", True)
            Button_TabTrim.Dock = DockStyle.None

            ' An unknown audio format with no selected audio track leaves only trimming and
            ' adjustment available, and moves the subtitle tab button to x = 296.
            If GetMediaInfo(MediaData, MediaInfoType.AUDIO_FORMAT) = "UNK" And FileList.SelectedAudio(FileIndex) = "" Then
                Tab_EnDis("Trim", True)
                Button_TabSubtitle.Left = 296

                Tab_EnDis("Subtitle", False)
                Tab_EnDis("Audio", False)
                Tab_EnDis("Other", False)
            ElseIf GetMediaInfo(MediaData, MediaInfoType.VIDEO_FORMAT) = "" Then
                Tab_EnDis("Adjust", False)
                Button_TabSubtitle.Left = Button_TabAudio.Left
                Tab_Select("Audio")
            Else
                Tab_EnDis("MoreOptions", False)
                Button_TabTrim.Dock = DockStyle.Left
                Button_TabAudio.Dock = DockStyle.Left
            End If

            ' The Audio tab stays enabled only when the audio format is known and FileList has a
            ' selected audio track.
            If GetMediaInfo(MediaData, MediaInfoType.AUDIO_FORMAT) = "UNK" Or FileList.SelectedAudio(FileIndex) = "" Then
                Tab_EnDis("Audio", False)
            Else
                TextBox_AudioFileName.Enabled = True
                Label_AudioFileName.Enabled = True
                Button_AudioBrowseFile.Enabled = True
            End If

            ' With no usable fonts in the list, the Subtitle and MoreOptions tabs are disabled.
            If ComboBox_Subtitle_FontName.Items.Count > 0 Then
                Button_TabAudio.Dock = DockStyle.None
                Button_TabSubtitle.Left = 296
            Else
                Tab_EnDis("Subtitle", False)
                Tab_EnDis("MoreOptions", False)
            End If

            ' The Trim tab is selected last, so it replaces any tab chosen by the earlier
            ' Tab_Select calls.
            Tab_Select("Trim")

        Catch ex As Exception
            ' Any failure during loading is shown to the user, logged together with the raw
            ' MediaData, and ends in the form being disposed.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(ex.Message & " - " & MediaData, LogsSection.ErrorMsg)
            Me.Dispose()
        End Try
    End Sub


End Class
