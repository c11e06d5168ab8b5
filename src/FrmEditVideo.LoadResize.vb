' Sets up the video edit dialog on load and keeps its preview, crop frame and trim bar in step
' when the form is resized. The Load handler skins and localises the controls, creates the player,
' crop and trim helpers around the form's canvases and trim panel, wires their events to handlers
' of this class, and picks the opening tab from the current file's media type. The SizeChanged
' handler uses the Crop and Trim objects built in Load, so it depends on Load having run. It does
' nothing until FormIsLoaded is True, which Load itself never sets, and then reapplies the crop
' limits, crop size and trim selection from the form's fields and up-down controls.
Partial Public Class FrmEditVideo
    Inherits System.Windows.Forms.Form

#Region "EditVideo: Init"

    ''' <summary>
    ''' These minimum-size fields have no As clause, so they are typed Object. The frame pair is
    ''' passed to Crop.FrameSizeLimitation on every resize.
    ''' </summary>
    Dim CropFrameMinWidth 'Crop Frame Minimum Width
    Dim CropFrameMinHeight 'Crop Frame Minimum Height

    ''' <summary>
    ''' The media pair is passed with MediaWidth and MediaHeight to Crop.MediaSizeLimitation on
    ''' every resize.
    ''' </summary>
    Dim CropMediaMinWidth 'Crop Media Minimum Width
    Dim CropMediaMinHeight 'Crop Media Minimum Height

    ''' <summary>
    ''' This field and TempCropLeft are passed to Crop.SetSize on resize as the crop frame's top and
    ''' left, with the width and height taken from the crop up-down controls.
    ''' </summary>
    Dim TempCropTop As Integer
    Dim TempCropLeft As Integer

    ''' <summary>
    ''' Any exception stops the remaining setup at the step that failed. It is then shown and
    ''' logged, and the form stays open with the controls that were already configured.
    ''' </summary>
    Private Sub FrmEdit_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        'Init all controls
        FormIsLoaded = False
        ' Both flags are cleared here, so the resize handler stays idle while the controls are
        ' being built.
        FormIsLoading = False

        ' All setup is in one Try, so skinning runs first and later color assignments override the
        ' skin's defaults for the controls named below.
        Try
            'Apply color to skin controls
            SkinColors.SkinColor_Update(Me)

            'Button colors and borders
            Button_CropSizeReset.BackColor = SkinColors.Color_Button_Remove
            ' The reset button keeps the same color on hover, so it shows no hover highlight.
            Button_CropSizeReset.FlatAppearance.MouseOverBackColor = SkinColors.Color_Button_Remove
            Button_CropSizeReset.FlatAppearance.BorderSize = 0
            FlowLayoutPanel_Effects.BackColor = Color.Transparent
            Button_Forward.FlatAppearance.BorderSize = 0
            Button_Backward.FlatAppearance.BorderSize = 0
            Button_PlayPause.FlatAppearance.BorderSize = 0
            Button_Mute.FlatAppearance.BorderSize = 0
            Button_AddEQPreset.FlatAppearance.BorderSize = 0
            Button_RemoveEQPreset.FlatAppearance.BorderSize = 0

            'Make buttons transparent
            Button_Forward.BackColor = Color.Transparent
            Button_Backward.BackColor = Color.Transparent
            Button_PlayPause.BackColor = Color.Transparent
            Button_Mute.BackColor = Color.Transparent
            Button_AddEQPreset.BackColor = Color.Transparent
            Button_RemoveEQPreset.BackColor = Color.Transparent
            ' These assignments come after the transparent ones, so the add and remove preset
            ' buttons end up with the skin's add and remove colors rather than transparent.
            Button_AddEQPreset.BackColor = SkinColors.Color_Button_Add
            Button_RemoveEQPreset.BackColor = SkinColors.Color_Button_Remove
            ' Only the remove preset button gets a hover color. The add button keeps the default
            ' flat hover behaviour.
            Button_RemoveEQPreset.FlatAppearance.MouseOverBackColor = SkinColors.Color_Button_Remove

            'Tabs without border
            Button_TabAdjust.FlatAppearance.BorderSize = 0
            Button_TabAudio.FlatAppearance.BorderSize = 0
            Button_TabEffect.FlatAppearance.BorderSize = 0
            Button_TabSubtitle.FlatAppearance.BorderSize = 0
            Button_TabTrim.FlatAppearance.BorderSize = 0

            'Set Text
            'Main
            Button_TabAdjust.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Adjust
            Button_TabTrim.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Trim
            Button_TabEffect.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Effect
            ' The Audio tab reuses the file list's audio string rather than a string specific to
            ' this form.
            Button_TabAudio.Text = My.Resources.GlobalString.FileListControl_Add_Audio
            Button_TabSubtitle.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Subtitle

            'Panel tab
            'Crop
            Button_Rotation1.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_FlipHorizontal
            Button_Rotation2.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_FlipVertical
            Button_Rotation3.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Rotate
            Button_Aspect169.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_169
            Button_Aspect43.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_43
            Button_AspectPanScan.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_PanScan
            Button_Crop.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Crop
            Button_Deinterlace.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Deinterlace
            Button_CropApplyToAll.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_ApplyToAll
            Button_CropReset.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Reset
            Button_Apply.Text = My.Resources.GlobalString.frmEditSlideShow_frmEditSlideShow_Load_Apply
            Button_Cancel.Text = My.Resources.GlobalString.frmActivate_frmActivateKey_Load_Cancel
            Button_ResetTrim.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Reset
            'Effect
            Button_EffectApplyToAll.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_ApplyToAll
            Button_EffectReset.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Reset
            'Audio
            Button_Audio_Stereo.Text = My.Resources.GlobalString.frmDVDFormatSetting_GetTotalDVDSize_Stereo
            Button_Audio_Mono.Text = My.Resources.GlobalString.frmDVDFormatSetting_GetTotalDVDSize_Mono
            Button_Audio_Karaoke.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Karaoke
            Button_Audio_ExtraStereo.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_ExtraStereo
            Button_AudioApplyToAll.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_ApplyToAll
            Button_AudioReset.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Reset
            'Subtitle
            Button_SubtitleReset.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Reset
            'Labels
            Label_Rotation.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Rotation
            Label_AspectRatio.Text = My.Resources.GlobalString.frmDVDFormatSetting_frmDVDFormatSetting_Load_AspectRatio
            Label_Width.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Width
            Label_Height.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Height
            Label_StartTime.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_StartTime
            Label_EndTime.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_EndTime
            Label_Duration.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Duration
            Label_AudioFileName.Text = My.Resources.GlobalString.FileListControl_Add_Audio
            Label_EQ_Preset.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Preset
            Label_EQ_Vol.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Volume
            Label_SubtitleFileName.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Subtitle
            Label_SubtitleFontName.Text = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_FontName
            'Track bars
            MyTrackBar_AdjustBrightness.Label = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Brightness
            MyTrackBar_AdjustContrast.Label = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Contrast
            MyTrackBar_AdjustSaturation.Label = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Saturation
            MyTrackBar_Subtitle_Position.Label = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_Position
            MyTrackBar_Subtitle_FontSize.Label = My.Resources.GlobalString.frmEditVideo_frmEdit_Load_FontSize

            'Assign Player control
            Player = New PlayerControl(PlayCanvas)

            'Assign Crop control
            Crop = New CropControl(MainCanvas, PlayCanvas)

            'Assign Crop SizeChanged
            AddHandler Crop.CropSizeChanged, New EventHandler(AddressOf Crop_SizeChanged)
            ' The crop frame starts hidden. Creating it here is required before the resize handler
            ' calls its limit and size methods.
            Crop.Hide()

            'Assign Trim control
            Trim = New TrimControl(Panel_Trim)
            ' The images are given in pairs for the left and right handles: normal, then selected,
            ' then disabled.
            Trim.SetTrimImage(My.Resources.trim_left, My.Resources.trim_right, My.Resources.trim_left_selected, My.Resources.trim_right_selected, My.Resources.trim_left_disabled, My.Resources.trim_right_disabled)
            ' The down, move and up events of each handle are forwarded to this form's handlers,
            ' which together handle a drag of that trim handle.
            AddHandler Trim.Trim_Left_MouseDown, AddressOf Trim_Left_MouseDown
            AddHandler Trim.Trim_Left_MouseMove, AddressOf Trim_Left_MouseMove
            AddHandler Trim.Trim_Left_MouseUp, AddressOf Trim_Left_MouseUp
            AddHandler Trim.Trim_Right_MouseDown, AddressOf Trim_Right_MouseDown
            AddHandler Trim.Trim_Right_MouseMove, AddressOf Trim_Right_MouseMove
            AddHandler Trim.Trim_Right_MouseUp, AddressOf Trim_Right_MouseUp
            ' The trim bar starts hidden like the crop frame. The resize handler still calls
            ' SelectPoint on it.
            Trim.Hide()

            'HideSomeControl
            '------------------------------------
            '------- Main Panel Bottom Tabs -----
            '------------------------------------

            'If multiple files
            If FileList.Count > 1 Then
                'Crop
                Button_CropApplyToAll.Visible = True
                'Effect
                Button_EffectApplyToAll.Visible = True
                'Audio
                Button_AudioApplyToAll.Visible = True
            Else
                'Crop
                Button_CropApplyToAll.Visible = False
                'Effect
                Button_EffectApplyToAll.Visible = False
                'Audio
                Button_AudioApplyToAll.Visible = False
            End If

            ' The mute button starts in its sound-on state.
            Button_Mute.Tag = "Button_Mute"

            'Select the first tab: Audio if file is audio, else Trim
            If MediaTools.GetMediaType(FileList.GetFileData(MediaFileIndex)) <> MediaTools.M_MediaType.MediaType_AUDIO Then
                ' Any media type other than audio, not just video, opens on the Trim tab.
                Tab_Select("Trim")
            Else
                ' Audio-only files open on the Audio tab.
                Tab_Select("Audio")
            End If

        Catch ex As Exception
            ' Load errors are shown to the user with a stop icon as well as logged.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            LogsForm_Add(ex.Message & " (FrmEdit_Load)", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' The resize work reads the current up-down values, so after a resize the crop and trim
    ''' displays match whatever the user last entered.
    ''' </summary>
    Private Sub FrmEditVideo_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            ' This guard keeps resize events raised during construction and loading from reaching
            ' Crop and Trim before they are built and the form is ready.
            If FormIsLoaded = True Then
                'Force to resize the image
                MakePlayCanvasCenter()
                ' The canvas is recentred first, so the limit and size calls below work against
                ' the canvas after the resize.
                Crop.MediaSizeLimitation(CropMediaMinWidth, CropMediaMinHeight, MediaWidth, MediaHeight)
                ' The crop frame is rebuilt from the saved top and left and the width and height
                ' entered in the up-down controls.
                Crop.SetSize(TempCropTop, TempCropLeft, UpDown_CropWidth.Value, UpDown_CropHeight.Value, False)
                ' SelectPoint takes a start and a length, not an end. For example, a start of 10
                ' and an end of 25 select 15 from position 10.
                Trim.SelectPoint(UpDown_TrimStart.Value, UpDown_TrimEnd.Value - UpDown_TrimStart.Value)
                ' The frame limit uses the play canvas size after recentring, so the crop frame
                ' can't exceed the resized preview.
                Crop.FrameSizeLimitation(CropFrameMinWidth, CropFrameMinHeight, PlayCanvas.Width, PlayCanvas.Height) 'Limit the frame size
            End If
        Catch ex As Exception
            ' Resize errors are only logged, not shown, unlike load errors, because a resize can
            ' raise this event many times in a row.
            LogsForm_Add(ex.Message & " (FrmEditVideo_SizeChanged)", LogsSection.ErrorMsg)
        End Try
    End Sub

#End Region
End Class
