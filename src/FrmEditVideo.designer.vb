<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEditVideo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel_PlayerCenter = New System.Windows.Forms.Panel()
        Me.PanelBase = New System.Windows.Forms.Panel()
        Me.MainCanvas = New System.Windows.Forms.Panel()
        Me.PlayCanvas = New System.Windows.Forms.PictureBox()
        Me.Panel_Player = New System.Windows.Forms.Panel()
        Me.Button_Backward = New System.Windows.Forms.Button()
        Me.Button_PlayPause = New System.Windows.Forms.Button()
        Me.Button_Forward = New System.Windows.Forms.Button()
        Me.TrackBar_Play = New VideoConverterPro.MyTrackBar()
        Me.Label_PlayTime = New System.Windows.Forms.Label()
        Me.Button_Mute = New System.Windows.Forms.Button()
        Me.TrackBar_Volume = New VideoConverterPro.MyTrackBar()
        Me.Panel_Bottom = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel_TabButtons = New System.Windows.Forms.Panel()
        Me.Panel_FormButton = New System.Windows.Forms.Panel()
        Me.Button_TabSubtitle = New System.Windows.Forms.Button()
        Me.Button_TabAudio = New System.Windows.Forms.Button()
        Me.Button_TabEffect = New System.Windows.Forms.Button()
        Me.Button_TabTrim = New System.Windows.Forms.Button()
        Me.Button_TabAdjust = New System.Windows.Forms.Button()
        Me.Button_Apply = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.Panel_TabAdjust = New System.Windows.Forms.Panel()
        Me.Panel_TabTrim = New System.Windows.Forms.Panel()
        Me.Panel_TabEffect = New System.Windows.Forms.Panel()
        Me.Panel_TabAudio = New System.Windows.Forms.Panel()
        Me.Panel_TabSubtitle = New System.Windows.Forms.Panel()
        Me.Label_Rotation = New System.Windows.Forms.Label()
        Me.Button_Rotation1 = New System.Windows.Forms.Button()
        Me.Button_Rotation2 = New System.Windows.Forms.Button()
        Me.Button_Rotation3 = New System.Windows.Forms.Button()
        Me.Label_AspectRatio = New System.Windows.Forms.Label()
        Me.Button_Aspect169 = New System.Windows.Forms.Button()
        Me.Button_Aspect43 = New System.Windows.Forms.Button()
        Me.Button_AspectPanScan = New System.Windows.Forms.Button()
        Me.Button_Crop = New System.Windows.Forms.Button()
        Me.Button_Deinterlace = New System.Windows.Forms.Button()
        Me.Button_CropApplyToAll = New System.Windows.Forms.Button()
        Me.Button_CropReset = New System.Windows.Forms.Button()
        Me.Label_CropOriginalSize = New System.Windows.Forms.Label()
        Me.Label_Width = New System.Windows.Forms.Label()
        Me.UpDown_CropWidth = New System.Windows.Forms.NumericUpDown()
        Me.Label_X = New System.Windows.Forms.Label()
        Me.Label_Height = New System.Windows.Forms.Label()
        Me.UpDown_CropHeight = New System.Windows.Forms.NumericUpDown()
        Me.Button_CropSizeReset = New System.Windows.Forms.Button()
        Me.Panel_Trim = New System.Windows.Forms.Panel()
        Me.Label_StartTime = New System.Windows.Forms.Label()
        Me.UpDown_TrimStart = New System.Windows.Forms.NumericUpDown()
        Me.TextBox_TrimStart = New System.Windows.Forms.TextBox()
        Me.Label_EndTime = New System.Windows.Forms.Label()
        Me.UpDown_TrimEnd = New System.Windows.Forms.NumericUpDown()
        Me.TextBox_TrimEnd = New System.Windows.Forms.TextBox()
        Me.Label_Duration = New System.Windows.Forms.Label()
        Me.Label_DurationValue = New System.Windows.Forms.Label()
        Me.Button_PlayTrimmed = New System.Windows.Forms.Button()
        Me.Button_ResetTrim = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel_Effects = New System.Windows.Forms.FlowLayoutPanel()
        Me.MyTrackBar_AdjustBrightness = New VideoConverterPro.MyTrackBar()
        Me.MyTrackBar_AdjustContrast = New VideoConverterPro.MyTrackBar()
        Me.MyTrackBar_AdjustSaturation = New VideoConverterPro.MyTrackBar()
        Me.Button_EffectApplyToAll = New System.Windows.Forms.Button()
        Me.Button_EffectReset = New System.Windows.Forms.Button()
        Me.Label_EQ_Preset = New System.Windows.Forms.Label()
        Me.ComboBox_EQ_Preset = New System.Windows.Forms.ComboBox()
        Me.Button_AddEQPreset = New System.Windows.Forms.Button()
        Me.Button_RemoveEQPreset = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TrackBar_EQ_1 = New VideoConverterPro.MyTrackBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TrackBar_EQ_2 = New VideoConverterPro.MyTrackBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TrackBar_EQ_3 = New VideoConverterPro.MyTrackBar()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TrackBar_EQ_4 = New VideoConverterPro.MyTrackBar()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TrackBar_EQ_5 = New VideoConverterPro.MyTrackBar()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TrackBar_EQ_6 = New VideoConverterPro.MyTrackBar()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TrackBar_EQ_7 = New VideoConverterPro.MyTrackBar()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TrackBar_EQ_8 = New VideoConverterPro.MyTrackBar()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TrackBar_EQ_9 = New VideoConverterPro.MyTrackBar()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TrackBar_EQ_10 = New VideoConverterPro.MyTrackBar()
        Me.Label_EQ_Vol = New System.Windows.Forms.Label()
        Me.TrackBar_EQ_0 = New VideoConverterPro.MyTrackBar()
        Me.Button_Audio_Stereo = New System.Windows.Forms.Button()
        Me.Button_Audio_Mono = New System.Windows.Forms.Button()
        Me.Button_Audio_Karaoke = New System.Windows.Forms.Button()
        Me.Button_Audio_ExtraStereo = New System.Windows.Forms.Button()
        Me.Label_AudioFileName = New System.Windows.Forms.Label()
        Me.TextBox_AudioFileName = New System.Windows.Forms.TextBox()
        Me.Button_AudioBrowseFile = New System.Windows.Forms.Button()
        Me.Button_AudioApplyToAll = New System.Windows.Forms.Button()
        Me.Button_AudioReset = New System.Windows.Forms.Button()
        Me.Label_SubtitleFileName = New System.Windows.Forms.Label()
        Me.TextBox_SubtitleFileName = New System.Windows.Forms.TextBox()
        Me.Button_SubtitleBrowseFile = New System.Windows.Forms.Button()
        Me.Label_SubtitleFontName = New System.Windows.Forms.Label()
        Me.ComboBox_Subtitle_FontName = New System.Windows.Forms.ComboBox()
        Me.MyTrackBar_Subtitle_Position = New VideoConverterPro.MyTrackBar()
        Me.MyTrackBar_Subtitle_FontSize = New VideoConverterPro.MyTrackBar()
        Me.Button_SubtitleReset = New System.Windows.Forms.Button()
        Me.TimerGetPos = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_SetPos = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_CmdReadLine = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_TrimPlay = New System.Windows.Forms.Timer(Me.components)
        Me.DataSet = New VideoConverterPro.DataSet()
        CType(Me.UpDown_CropWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDown_CropHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDown_TrimStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UpDown_TrimEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PlayCanvas, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_PlayerCenter.SuspendLayout()
        Me.PanelBase.SuspendLayout()
        Me.MainCanvas.SuspendLayout()
        Me.Panel_Player.SuspendLayout()
        Me.Panel_Bottom.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel_TabButtons.SuspendLayout()
        Me.Panel_FormButton.SuspendLayout()
        Me.Panel_TabAdjust.SuspendLayout()
        Me.Panel_TabTrim.SuspendLayout()
        Me.Panel_TabEffect.SuspendLayout()
        Me.Panel_TabAudio.SuspendLayout()
        Me.Panel_TabSubtitle.SuspendLayout()
        Me.Panel_Trim.SuspendLayout()
        Me.FlowLayoutPanel_Effects.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_PlayerCenter
        '
        Me.Panel_PlayerCenter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_PlayerCenter.Name = "Panel_PlayerCenter"
        Me.Panel_PlayerCenter.Controls.Add(Me.PanelBase)
        '
        'PanelBase
        '
        Me.PanelBase.BackColor = System.Drawing.Color.Black
        Me.PanelBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelBase.Name = "PanelBase"
        Me.PanelBase.Controls.Add(Me.MainCanvas)
        '
        'MainCanvas
        '
        Me.MainCanvas.BackColor = System.Drawing.Color.Black
        Me.MainCanvas.Location = New System.Drawing.Point(0, 0)
        Me.MainCanvas.Size = New System.Drawing.Size(900, 376)
        Me.MainCanvas.Name = "MainCanvas"
        Me.MainCanvas.Controls.Add(Me.PlayCanvas)
        '
        'PlayCanvas
        '
        Me.PlayCanvas.BackColor = System.Drawing.Color.Black
        Me.PlayCanvas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PlayCanvas.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PlayCanvas.Name = "PlayCanvas"
        '
        'Panel_Player
        '
        Me.Panel_Player.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_Player.Size = New System.Drawing.Size(900, 44)
        Me.Panel_Player.Name = "Panel_Player"
        Me.Panel_Player.Controls.Add(Me.Button_Backward)
        Me.Panel_Player.Controls.Add(Me.Button_PlayPause)
        Me.Panel_Player.Controls.Add(Me.Button_Forward)
        Me.Panel_Player.Controls.Add(Me.TrackBar_Play)
        Me.Panel_Player.Controls.Add(Me.Label_PlayTime)
        Me.Panel_Player.Controls.Add(Me.Button_Mute)
        Me.Panel_Player.Controls.Add(Me.TrackBar_Volume)
        '
        'Button_Backward
        '
        Me.Button_Backward.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Backward.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Backward.Location = New System.Drawing.Point(8, 6)
        Me.Button_Backward.Size = New System.Drawing.Size(32, 32)
        Me.Button_Backward.Name = "Button_Backward"
        '
        'Button_PlayPause
        '
        Me.Button_PlayPause.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_PlayPause.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_PlayPause.Location = New System.Drawing.Point(44, 6)
        Me.Button_PlayPause.Size = New System.Drawing.Size(32, 32)
        Me.Button_PlayPause.Name = "Button_PlayPause"
        '
        'Button_Forward
        '
        Me.Button_Forward.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Forward.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Forward.Location = New System.Drawing.Point(80, 6)
        Me.Button_Forward.Size = New System.Drawing.Size(32, 32)
        Me.Button_Forward.Name = "Button_Forward"
        '
        'TrackBar_Play
        '
        Me.TrackBar_Play.JumpToMouse = True
        Me.TrackBar_Play.Location = New System.Drawing.Point(120, 6)
        Me.TrackBar_Play.MaxValue = 100
        Me.TrackBar_Play.MinValue = 0
        Me.TrackBar_Play.Size = New System.Drawing.Size(470, 32)
        Me.TrackBar_Play.Value = 0
        Me.TrackBar_Play.Name = "TrackBar_Play"
        '
        'Label_PlayTime
        '
        Me.Label_PlayTime.AutoSize = True
        Me.Label_PlayTime.Location = New System.Drawing.Point(595, 14)
        Me.Label_PlayTime.Text = "00:00:00:000 / 00:00:00:000"
        Me.Label_PlayTime.Name = "Label_PlayTime"
        '
        'Button_Mute
        '
        Me.Button_Mute.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Mute.Location = New System.Drawing.Point(765, 6)
        Me.Button_Mute.Size = New System.Drawing.Size(32, 32)
        Me.Button_Mute.Name = "Button_Mute"
        '
        'TrackBar_Volume
        '
        Me.TrackBar_Volume.JumpToMouse = True
        Me.TrackBar_Volume.Location = New System.Drawing.Point(800, 6)
        Me.TrackBar_Volume.MaxValue = 100
        Me.TrackBar_Volume.MinValue = 0
        Me.TrackBar_Volume.Size = New System.Drawing.Size(92, 32)
        Me.TrackBar_Volume.Value = 100
        Me.TrackBar_Volume.Name = "TrackBar_Volume"
        '
        'Panel_Bottom
        '
        Me.Panel_Bottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_Bottom.Size = New System.Drawing.Size(900, 300)
        Me.Panel_Bottom.Name = "Panel_Bottom"
        Me.Panel_Bottom.Controls.Add(Me.Panel1)
        Me.Panel_Bottom.Controls.Add(Me.Panel_TabButtons)
        Me.Panel_Bottom.Controls.Add(Me.Panel_FormButton)
        '
        'Panel1
        '
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Controls.Add(Me.Panel_TabAdjust)
        Me.Panel1.Controls.Add(Me.Panel_TabTrim)
        Me.Panel1.Controls.Add(Me.Panel_TabEffect)
        Me.Panel1.Controls.Add(Me.Panel_TabAudio)
        Me.Panel1.Controls.Add(Me.Panel_TabSubtitle)
        '
        'Panel_TabButtons
        '
        Me.Panel_TabButtons.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_TabButtons.Size = New System.Drawing.Size(900, 30)
        Me.Panel_TabButtons.Name = "Panel_TabButtons"
        Me.Panel_TabButtons.Controls.Add(Me.Button_TabSubtitle)
        Me.Panel_TabButtons.Controls.Add(Me.Button_TabAudio)
        Me.Panel_TabButtons.Controls.Add(Me.Button_TabEffect)
        Me.Panel_TabButtons.Controls.Add(Me.Button_TabTrim)
        Me.Panel_TabButtons.Controls.Add(Me.Button_TabAdjust)
        '
        'Panel_FormButton
        '
        Me.Panel_FormButton.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_FormButton.Size = New System.Drawing.Size(900, 40)
        Me.Panel_FormButton.Name = "Panel_FormButton"
        Me.Panel_FormButton.Controls.Add(Me.Button_Apply)
        Me.Panel_FormButton.Controls.Add(Me.Button_Cancel)
        '
        'Button_TabSubtitle
        '
        Me.Button_TabSubtitle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_TabSubtitle.Location = New System.Drawing.Point(296, 0)
        Me.Button_TabSubtitle.Size = New System.Drawing.Size(74, 30)
        Me.Button_TabSubtitle.Name = "Button_TabSubtitle"
        '
        'Button_TabAudio
        '
        Me.Button_TabAudio.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_TabAudio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_TabAudio.Location = New System.Drawing.Point(0, 0)
        Me.Button_TabAudio.Size = New System.Drawing.Size(74, 30)
        Me.Button_TabAudio.Name = "Button_TabAudio"
        '
        'Button_TabEffect
        '
        Me.Button_TabEffect.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_TabEffect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_TabEffect.Location = New System.Drawing.Point(0, 0)
        Me.Button_TabEffect.Size = New System.Drawing.Size(74, 30)
        Me.Button_TabEffect.Name = "Button_TabEffect"
        '
        'Button_TabTrim
        '
        Me.Button_TabTrim.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_TabTrim.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_TabTrim.Location = New System.Drawing.Point(0, 0)
        Me.Button_TabTrim.Size = New System.Drawing.Size(74, 30)
        Me.Button_TabTrim.Name = "Button_TabTrim"
        '
        'Button_TabAdjust
        '
        Me.Button_TabAdjust.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button_TabAdjust.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_TabAdjust.Location = New System.Drawing.Point(0, 0)
        Me.Button_TabAdjust.Size = New System.Drawing.Size(74, 30)
        Me.Button_TabAdjust.Name = "Button_TabAdjust"
        '
        'Button_Apply
        '
        Me.Button_Apply.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Apply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Apply.Location = New System.Drawing.Point(690, 6)
        Me.Button_Apply.Size = New System.Drawing.Size(100, 28)
        Me.Button_Apply.Name = "Button_Apply"
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Cancel.Location = New System.Drawing.Point(795, 6)
        Me.Button_Cancel.Size = New System.Drawing.Size(100, 28)
        Me.Button_Cancel.Name = "Button_Cancel"
        '
        'Panel_TabAdjust
        '
        Me.Panel_TabAdjust.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_TabAdjust.Name = "Panel_TabAdjust"
        Me.Panel_TabAdjust.Controls.Add(Me.Label_Rotation)
        Me.Panel_TabAdjust.Controls.Add(Me.Button_Rotation1)
        Me.Panel_TabAdjust.Controls.Add(Me.Button_Rotation2)
        Me.Panel_TabAdjust.Controls.Add(Me.Button_Rotation3)
        Me.Panel_TabAdjust.Controls.Add(Me.Label_AspectRatio)
        Me.Panel_TabAdjust.Controls.Add(Me.Button_Aspect169)
        Me.Panel_TabAdjust.Controls.Add(Me.Button_Aspect43)
        Me.Panel_TabAdjust.Controls.Add(Me.Button_AspectPanScan)
        Me.Panel_TabAdjust.Controls.Add(Me.Button_Crop)
        Me.Panel_TabAdjust.Controls.Add(Me.Button_Deinterlace)
        Me.Panel_TabAdjust.Controls.Add(Me.Button_CropApplyToAll)
        Me.Panel_TabAdjust.Controls.Add(Me.Button_CropReset)
        Me.Panel_TabAdjust.Controls.Add(Me.Label_CropOriginalSize)
        Me.Panel_TabAdjust.Controls.Add(Me.Label_Width)
        Me.Panel_TabAdjust.Controls.Add(Me.UpDown_CropWidth)
        Me.Panel_TabAdjust.Controls.Add(Me.Label_X)
        Me.Panel_TabAdjust.Controls.Add(Me.Label_Height)
        Me.Panel_TabAdjust.Controls.Add(Me.UpDown_CropHeight)
        Me.Panel_TabAdjust.Controls.Add(Me.Button_CropSizeReset)
        '
        'Panel_TabTrim
        '
        Me.Panel_TabTrim.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_TabTrim.Name = "Panel_TabTrim"
        Me.Panel_TabTrim.Controls.Add(Me.Panel_Trim)
        Me.Panel_TabTrim.Controls.Add(Me.Label_StartTime)
        Me.Panel_TabTrim.Controls.Add(Me.UpDown_TrimStart)
        Me.Panel_TabTrim.Controls.Add(Me.TextBox_TrimStart)
        Me.Panel_TabTrim.Controls.Add(Me.Label_EndTime)
        Me.Panel_TabTrim.Controls.Add(Me.UpDown_TrimEnd)
        Me.Panel_TabTrim.Controls.Add(Me.TextBox_TrimEnd)
        Me.Panel_TabTrim.Controls.Add(Me.Label_Duration)
        Me.Panel_TabTrim.Controls.Add(Me.Label_DurationValue)
        Me.Panel_TabTrim.Controls.Add(Me.Button_PlayTrimmed)
        Me.Panel_TabTrim.Controls.Add(Me.Button_ResetTrim)
        '
        'Panel_TabEffect
        '
        Me.Panel_TabEffect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_TabEffect.Name = "Panel_TabEffect"
        Me.Panel_TabEffect.Controls.Add(Me.FlowLayoutPanel_Effects)
        Me.Panel_TabEffect.Controls.Add(Me.MyTrackBar_AdjustBrightness)
        Me.Panel_TabEffect.Controls.Add(Me.MyTrackBar_AdjustContrast)
        Me.Panel_TabEffect.Controls.Add(Me.MyTrackBar_AdjustSaturation)
        Me.Panel_TabEffect.Controls.Add(Me.Button_EffectApplyToAll)
        Me.Panel_TabEffect.Controls.Add(Me.Button_EffectReset)
        '
        'Panel_TabAudio
        '
        Me.Panel_TabAudio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_TabAudio.Name = "Panel_TabAudio"
        Me.Panel_TabAudio.Controls.Add(Me.Label_EQ_Preset)
        Me.Panel_TabAudio.Controls.Add(Me.ComboBox_EQ_Preset)
        Me.Panel_TabAudio.Controls.Add(Me.Button_AddEQPreset)
        Me.Panel_TabAudio.Controls.Add(Me.Button_RemoveEQPreset)
        Me.Panel_TabAudio.Controls.Add(Me.Label1)
        Me.Panel_TabAudio.Controls.Add(Me.TrackBar_EQ_1)
        Me.Panel_TabAudio.Controls.Add(Me.Label2)
        Me.Panel_TabAudio.Controls.Add(Me.TrackBar_EQ_2)
        Me.Panel_TabAudio.Controls.Add(Me.Label3)
        Me.Panel_TabAudio.Controls.Add(Me.TrackBar_EQ_3)
        Me.Panel_TabAudio.Controls.Add(Me.Label4)
        Me.Panel_TabAudio.Controls.Add(Me.TrackBar_EQ_4)
        Me.Panel_TabAudio.Controls.Add(Me.Label5)
        Me.Panel_TabAudio.Controls.Add(Me.TrackBar_EQ_5)
        Me.Panel_TabAudio.Controls.Add(Me.Label6)
        Me.Panel_TabAudio.Controls.Add(Me.TrackBar_EQ_6)
        Me.Panel_TabAudio.Controls.Add(Me.Label7)
        Me.Panel_TabAudio.Controls.Add(Me.TrackBar_EQ_7)
        Me.Panel_TabAudio.Controls.Add(Me.Label8)
        Me.Panel_TabAudio.Controls.Add(Me.TrackBar_EQ_8)
        Me.Panel_TabAudio.Controls.Add(Me.Label9)
        Me.Panel_TabAudio.Controls.Add(Me.TrackBar_EQ_9)
        Me.Panel_TabAudio.Controls.Add(Me.Label10)
        Me.Panel_TabAudio.Controls.Add(Me.TrackBar_EQ_10)
        Me.Panel_TabAudio.Controls.Add(Me.Label_EQ_Vol)
        Me.Panel_TabAudio.Controls.Add(Me.TrackBar_EQ_0)
        Me.Panel_TabAudio.Controls.Add(Me.Button_Audio_Stereo)
        Me.Panel_TabAudio.Controls.Add(Me.Button_Audio_Mono)
        Me.Panel_TabAudio.Controls.Add(Me.Button_Audio_Karaoke)
        Me.Panel_TabAudio.Controls.Add(Me.Button_Audio_ExtraStereo)
        Me.Panel_TabAudio.Controls.Add(Me.Label_AudioFileName)
        Me.Panel_TabAudio.Controls.Add(Me.TextBox_AudioFileName)
        Me.Panel_TabAudio.Controls.Add(Me.Button_AudioBrowseFile)
        Me.Panel_TabAudio.Controls.Add(Me.Button_AudioApplyToAll)
        Me.Panel_TabAudio.Controls.Add(Me.Button_AudioReset)
        '
        'Panel_TabSubtitle
        '
        Me.Panel_TabSubtitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_TabSubtitle.Name = "Panel_TabSubtitle"
        Me.Panel_TabSubtitle.Controls.Add(Me.Label_SubtitleFileName)
        Me.Panel_TabSubtitle.Controls.Add(Me.TextBox_SubtitleFileName)
        Me.Panel_TabSubtitle.Controls.Add(Me.Button_SubtitleBrowseFile)
        Me.Panel_TabSubtitle.Controls.Add(Me.Label_SubtitleFontName)
        Me.Panel_TabSubtitle.Controls.Add(Me.ComboBox_Subtitle_FontName)
        Me.Panel_TabSubtitle.Controls.Add(Me.MyTrackBar_Subtitle_Position)
        Me.Panel_TabSubtitle.Controls.Add(Me.MyTrackBar_Subtitle_FontSize)
        Me.Panel_TabSubtitle.Controls.Add(Me.Button_SubtitleReset)
        '
        'Label_Rotation
        '
        Me.Label_Rotation.AutoSize = True
        Me.Label_Rotation.Location = New System.Drawing.Point(10, 8)
        Me.Label_Rotation.Name = "Label_Rotation"
        '
        'Button_Rotation1
        '
        Me.Button_Rotation1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Rotation1.Location = New System.Drawing.Point(10, 28)
        Me.Button_Rotation1.Size = New System.Drawing.Size(110, 30)
        Me.Button_Rotation1.Name = "Button_Rotation1"
        '
        'Button_Rotation2
        '
        Me.Button_Rotation2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Rotation2.Location = New System.Drawing.Point(125, 28)
        Me.Button_Rotation2.Size = New System.Drawing.Size(110, 30)
        Me.Button_Rotation2.Name = "Button_Rotation2"
        '
        'Button_Rotation3
        '
        Me.Button_Rotation3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Rotation3.Location = New System.Drawing.Point(240, 28)
        Me.Button_Rotation3.Size = New System.Drawing.Size(110, 30)
        Me.Button_Rotation3.Name = "Button_Rotation3"
        '
        'Label_AspectRatio
        '
        Me.Label_AspectRatio.AutoSize = True
        Me.Label_AspectRatio.Location = New System.Drawing.Point(10, 66)
        Me.Label_AspectRatio.Name = "Label_AspectRatio"
        '
        'Button_Aspect169
        '
        Me.Button_Aspect169.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Aspect169.Location = New System.Drawing.Point(10, 86)
        Me.Button_Aspect169.Size = New System.Drawing.Size(110, 30)
        Me.Button_Aspect169.Name = "Button_Aspect169"
        '
        'Button_Aspect43
        '
        Me.Button_Aspect43.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Aspect43.Location = New System.Drawing.Point(125, 86)
        Me.Button_Aspect43.Size = New System.Drawing.Size(110, 30)
        Me.Button_Aspect43.Name = "Button_Aspect43"
        '
        'Button_AspectPanScan
        '
        Me.Button_AspectPanScan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_AspectPanScan.Location = New System.Drawing.Point(240, 86)
        Me.Button_AspectPanScan.Size = New System.Drawing.Size(110, 30)
        Me.Button_AspectPanScan.Name = "Button_AspectPanScan"
        '
        'Button_Crop
        '
        Me.Button_Crop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Crop.Location = New System.Drawing.Point(10, 130)
        Me.Button_Crop.Size = New System.Drawing.Size(110, 30)
        Me.Button_Crop.Name = "Button_Crop"
        '
        'Button_Deinterlace
        '
        Me.Button_Deinterlace.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Deinterlace.Location = New System.Drawing.Point(125, 130)
        Me.Button_Deinterlace.Size = New System.Drawing.Size(110, 30)
        Me.Button_Deinterlace.Name = "Button_Deinterlace"
        '
        'Button_CropApplyToAll
        '
        Me.Button_CropApplyToAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_CropApplyToAll.Location = New System.Drawing.Point(10, 180)
        Me.Button_CropApplyToAll.Size = New System.Drawing.Size(110, 30)
        Me.Button_CropApplyToAll.Name = "Button_CropApplyToAll"
        '
        'Button_CropReset
        '
        Me.Button_CropReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_CropReset.Location = New System.Drawing.Point(125, 180)
        Me.Button_CropReset.Size = New System.Drawing.Size(110, 30)
        Me.Button_CropReset.Name = "Button_CropReset"
        '
        'Label_CropOriginalSize
        '
        Me.Label_CropOriginalSize.AutoSize = True
        Me.Label_CropOriginalSize.Location = New System.Drawing.Point(380, 8)
        Me.Label_CropOriginalSize.Name = "Label_CropOriginalSize"
        '
        'Label_Width
        '
        Me.Label_Width.AutoSize = True
        Me.Label_Width.Location = New System.Drawing.Point(380, 36)
        Me.Label_Width.Name = "Label_Width"
        '
        'UpDown_CropWidth
        '
        Me.UpDown_CropWidth.Location = New System.Drawing.Point(380, 56)
        Me.UpDown_CropWidth.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.UpDown_CropWidth.Size = New System.Drawing.Size(80, 20)
        Me.UpDown_CropWidth.Name = "UpDown_CropWidth"
        '
        'Label_X
        '
        Me.Label_X.AutoSize = True
        Me.Label_X.Location = New System.Drawing.Point(465, 58)
        Me.Label_X.Text = "x"
        Me.Label_X.Name = "Label_X"
        '
        'Label_Height
        '
        Me.Label_Height.AutoSize = True
        Me.Label_Height.Location = New System.Drawing.Point(485, 36)
        Me.Label_Height.Name = "Label_Height"
        '
        'UpDown_CropHeight
        '
        Me.UpDown_CropHeight.Location = New System.Drawing.Point(485, 56)
        Me.UpDown_CropHeight.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.UpDown_CropHeight.Size = New System.Drawing.Size(80, 20)
        Me.UpDown_CropHeight.Name = "UpDown_CropHeight"
        '
        'Button_CropSizeReset
        '
        Me.Button_CropSizeReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_CropSizeReset.Location = New System.Drawing.Point(570, 54)
        Me.Button_CropSizeReset.Size = New System.Drawing.Size(26, 26)
        Me.Button_CropSizeReset.Name = "Button_CropSizeReset"
        '
        'Panel_Trim
        '
        Me.Panel_Trim.Location = New System.Drawing.Point(10, 8)
        Me.Panel_Trim.Size = New System.Drawing.Size(880, 34)
        Me.Panel_Trim.Name = "Panel_Trim"
        '
        'Label_StartTime
        '
        Me.Label_StartTime.AutoSize = True
        Me.Label_StartTime.Location = New System.Drawing.Point(10, 52)
        Me.Label_StartTime.Name = "Label_StartTime"
        '
        'UpDown_TrimStart
        '
        Me.UpDown_TrimStart.Location = New System.Drawing.Point(10, 72)
        Me.UpDown_TrimStart.Size = New System.Drawing.Size(90, 20)
        Me.UpDown_TrimStart.Name = "UpDown_TrimStart"
        '
        'TextBox_TrimStart
        '
        Me.TextBox_TrimStart.Location = New System.Drawing.Point(105, 72)
        Me.TextBox_TrimStart.ReadOnly = True
        Me.TextBox_TrimStart.Size = New System.Drawing.Size(110, 20)
        Me.TextBox_TrimStart.Name = "TextBox_TrimStart"
        '
        'Label_EndTime
        '
        Me.Label_EndTime.AutoSize = True
        Me.Label_EndTime.Location = New System.Drawing.Point(240, 52)
        Me.Label_EndTime.Name = "Label_EndTime"
        '
        'UpDown_TrimEnd
        '
        Me.UpDown_TrimEnd.Location = New System.Drawing.Point(240, 72)
        Me.UpDown_TrimEnd.Size = New System.Drawing.Size(90, 20)
        Me.UpDown_TrimEnd.Name = "UpDown_TrimEnd"
        '
        'TextBox_TrimEnd
        '
        Me.TextBox_TrimEnd.Location = New System.Drawing.Point(335, 72)
        Me.TextBox_TrimEnd.ReadOnly = True
        Me.TextBox_TrimEnd.Size = New System.Drawing.Size(110, 20)
        Me.TextBox_TrimEnd.Name = "TextBox_TrimEnd"
        '
        'Label_Duration
        '
        Me.Label_Duration.AutoSize = True
        Me.Label_Duration.Location = New System.Drawing.Point(470, 52)
        Me.Label_Duration.Name = "Label_Duration"
        '
        'Label_DurationValue
        '
        Me.Label_DurationValue.AutoSize = True
        Me.Label_DurationValue.Location = New System.Drawing.Point(470, 75)
        Me.Label_DurationValue.Name = "Label_DurationValue"
        '
        'Button_PlayTrimmed
        '
        Me.Button_PlayTrimmed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_PlayTrimmed.Location = New System.Drawing.Point(10, 115)
        Me.Button_PlayTrimmed.Size = New System.Drawing.Size(40, 34)
        Me.Button_PlayTrimmed.Name = "Button_PlayTrimmed"
        '
        'Button_ResetTrim
        '
        Me.Button_ResetTrim.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ResetTrim.Location = New System.Drawing.Point(60, 115)
        Me.Button_ResetTrim.Size = New System.Drawing.Size(110, 34)
        Me.Button_ResetTrim.Name = "Button_ResetTrim"
        '
        'FlowLayoutPanel_Effects
        '
        Me.FlowLayoutPanel_Effects.AutoScroll = True
        Me.FlowLayoutPanel_Effects.Location = New System.Drawing.Point(5, 5)
        Me.FlowLayoutPanel_Effects.Size = New System.Drawing.Size(570, 220)
        Me.FlowLayoutPanel_Effects.Name = "FlowLayoutPanel_Effects"
        '
        'MyTrackBar_AdjustBrightness
        '
        Me.MyTrackBar_AdjustBrightness.Location = New System.Drawing.Point(590, 5)
        Me.MyTrackBar_AdjustBrightness.MaxValue = 100
        Me.MyTrackBar_AdjustBrightness.MinValue = -100
        Me.MyTrackBar_AdjustBrightness.Size = New System.Drawing.Size(300, 45)
        Me.MyTrackBar_AdjustBrightness.Value = 0
        Me.MyTrackBar_AdjustBrightness.Name = "MyTrackBar_AdjustBrightness"
        '
        'MyTrackBar_AdjustContrast
        '
        Me.MyTrackBar_AdjustContrast.Location = New System.Drawing.Point(590, 55)
        Me.MyTrackBar_AdjustContrast.MaxValue = 100
        Me.MyTrackBar_AdjustContrast.MinValue = -100
        Me.MyTrackBar_AdjustContrast.Size = New System.Drawing.Size(300, 45)
        Me.MyTrackBar_AdjustContrast.Value = 0
        Me.MyTrackBar_AdjustContrast.Name = "MyTrackBar_AdjustContrast"
        '
        'MyTrackBar_AdjustSaturation
        '
        Me.MyTrackBar_AdjustSaturation.Location = New System.Drawing.Point(590, 105)
        Me.MyTrackBar_AdjustSaturation.MaxValue = 100
        Me.MyTrackBar_AdjustSaturation.MinValue = -100
        Me.MyTrackBar_AdjustSaturation.Size = New System.Drawing.Size(300, 45)
        Me.MyTrackBar_AdjustSaturation.Value = 0
        Me.MyTrackBar_AdjustSaturation.Name = "MyTrackBar_AdjustSaturation"
        '
        'Button_EffectApplyToAll
        '
        Me.Button_EffectApplyToAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_EffectApplyToAll.Location = New System.Drawing.Point(590, 180)
        Me.Button_EffectApplyToAll.Size = New System.Drawing.Size(140, 30)
        Me.Button_EffectApplyToAll.Name = "Button_EffectApplyToAll"
        '
        'Button_EffectReset
        '
        Me.Button_EffectReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_EffectReset.Location = New System.Drawing.Point(740, 180)
        Me.Button_EffectReset.Size = New System.Drawing.Size(140, 30)
        Me.Button_EffectReset.Name = "Button_EffectReset"
        '
        'Label_EQ_Preset
        '
        Me.Label_EQ_Preset.AutoSize = True
        Me.Label_EQ_Preset.Location = New System.Drawing.Point(10, 10)
        Me.Label_EQ_Preset.Name = "Label_EQ_Preset"
        '
        'ComboBox_EQ_Preset
        '
        Me.ComboBox_EQ_Preset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_EQ_Preset.Location = New System.Drawing.Point(80, 6)
        Me.ComboBox_EQ_Preset.Size = New System.Drawing.Size(160, 21)
        Me.ComboBox_EQ_Preset.Name = "ComboBox_EQ_Preset"
        '
        'Button_AddEQPreset
        '
        Me.Button_AddEQPreset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_AddEQPreset.Location = New System.Drawing.Point(245, 5)
        Me.Button_AddEQPreset.Size = New System.Drawing.Size(26, 24)
        Me.Button_AddEQPreset.Tag = "Add Preset"
        Me.Button_AddEQPreset.Text = "+"
        Me.Button_AddEQPreset.Name = "Button_AddEQPreset"
        '
        'Button_RemoveEQPreset
        '
        Me.Button_RemoveEQPreset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_RemoveEQPreset.Location = New System.Drawing.Point(275, 5)
        Me.Button_RemoveEQPreset.Size = New System.Drawing.Size(26, 24)
        Me.Button_RemoveEQPreset.Tag = "Remove Preset"
        Me.Button_RemoveEQPreset.Text = "-"
        Me.Button_RemoveEQPreset.Name = "Button_RemoveEQPreset"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 46)
        Me.Label1.Text = "31"
        Me.Label1.Name = "Label1"
        '
        'TrackBar_EQ_1
        '
        Me.TrackBar_EQ_1.Location = New System.Drawing.Point(50, 38)
        Me.TrackBar_EQ_1.MaxValue = 12
        Me.TrackBar_EQ_1.MinValue = -12
        Me.TrackBar_EQ_1.Size = New System.Drawing.Size(235, 32)
        Me.TrackBar_EQ_1.Value = 0
        Me.TrackBar_EQ_1.Name = "TrackBar_EQ_1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 82)
        Me.Label2.Text = "62"
        Me.Label2.Name = "Label2"
        '
        'TrackBar_EQ_2
        '
        Me.TrackBar_EQ_2.Location = New System.Drawing.Point(50, 74)
        Me.TrackBar_EQ_2.MaxValue = 12
        Me.TrackBar_EQ_2.MinValue = -12
        Me.TrackBar_EQ_2.Size = New System.Drawing.Size(235, 32)
        Me.TrackBar_EQ_2.Value = 0
        Me.TrackBar_EQ_2.Name = "TrackBar_EQ_2"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 118)
        Me.Label3.Text = "125"
        Me.Label3.Name = "Label3"
        '
        'TrackBar_EQ_3
        '
        Me.TrackBar_EQ_3.Location = New System.Drawing.Point(50, 110)
        Me.TrackBar_EQ_3.MaxValue = 12
        Me.TrackBar_EQ_3.MinValue = -12
        Me.TrackBar_EQ_3.Size = New System.Drawing.Size(235, 32)
        Me.TrackBar_EQ_3.Value = 0
        Me.TrackBar_EQ_3.Name = "TrackBar_EQ_3"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 154)
        Me.Label4.Text = "250"
        Me.Label4.Name = "Label4"
        '
        'TrackBar_EQ_4
        '
        Me.TrackBar_EQ_4.Location = New System.Drawing.Point(50, 146)
        Me.TrackBar_EQ_4.MaxValue = 12
        Me.TrackBar_EQ_4.MinValue = -12
        Me.TrackBar_EQ_4.Size = New System.Drawing.Size(235, 32)
        Me.TrackBar_EQ_4.Value = 0
        Me.TrackBar_EQ_4.Name = "TrackBar_EQ_4"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 190)
        Me.Label5.Text = "500"
        Me.Label5.Name = "Label5"
        '
        'TrackBar_EQ_5
        '
        Me.TrackBar_EQ_5.Location = New System.Drawing.Point(50, 182)
        Me.TrackBar_EQ_5.MaxValue = 12
        Me.TrackBar_EQ_5.MinValue = -12
        Me.TrackBar_EQ_5.Size = New System.Drawing.Size(235, 32)
        Me.TrackBar_EQ_5.Value = 0
        Me.TrackBar_EQ_5.Name = "TrackBar_EQ_5"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(300, 46)
        Me.Label6.Text = "1K"
        Me.Label6.Name = "Label6"
        '
        'TrackBar_EQ_6
        '
        Me.TrackBar_EQ_6.Location = New System.Drawing.Point(340, 38)
        Me.TrackBar_EQ_6.MaxValue = 12
        Me.TrackBar_EQ_6.MinValue = -12
        Me.TrackBar_EQ_6.Size = New System.Drawing.Size(235, 32)
        Me.TrackBar_EQ_6.Value = 0
        Me.TrackBar_EQ_6.Name = "TrackBar_EQ_6"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(300, 82)
        Me.Label7.Text = "2K"
        Me.Label7.Name = "Label7"
        '
        'TrackBar_EQ_7
        '
        Me.TrackBar_EQ_7.Location = New System.Drawing.Point(340, 74)
        Me.TrackBar_EQ_7.MaxValue = 12
        Me.TrackBar_EQ_7.MinValue = -12
        Me.TrackBar_EQ_7.Size = New System.Drawing.Size(235, 32)
        Me.TrackBar_EQ_7.Value = 0
        Me.TrackBar_EQ_7.Name = "TrackBar_EQ_7"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(300, 118)
        Me.Label8.Text = "4K"
        Me.Label8.Name = "Label8"
        '
        'TrackBar_EQ_8
        '
        Me.TrackBar_EQ_8.Location = New System.Drawing.Point(340, 110)
        Me.TrackBar_EQ_8.MaxValue = 12
        Me.TrackBar_EQ_8.MinValue = -12
        Me.TrackBar_EQ_8.Size = New System.Drawing.Size(235, 32)
        Me.TrackBar_EQ_8.Value = 0
        Me.TrackBar_EQ_8.Name = "TrackBar_EQ_8"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(300, 154)
        Me.Label9.Text = "8K"
        Me.Label9.Name = "Label9"
        '
        'TrackBar_EQ_9
        '
        Me.TrackBar_EQ_9.Location = New System.Drawing.Point(340, 146)
        Me.TrackBar_EQ_9.MaxValue = 12
        Me.TrackBar_EQ_9.MinValue = -12
        Me.TrackBar_EQ_9.Size = New System.Drawing.Size(235, 32)
        Me.TrackBar_EQ_9.Value = 0
        Me.TrackBar_EQ_9.Name = "TrackBar_EQ_9"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(300, 190)
        Me.Label10.Text = "16K"
        Me.Label10.Name = "Label10"
        '
        'TrackBar_EQ_10
        '
        Me.TrackBar_EQ_10.Location = New System.Drawing.Point(340, 182)
        Me.TrackBar_EQ_10.MaxValue = 12
        Me.TrackBar_EQ_10.MinValue = -12
        Me.TrackBar_EQ_10.Size = New System.Drawing.Size(235, 32)
        Me.TrackBar_EQ_10.Value = 0
        Me.TrackBar_EQ_10.Name = "TrackBar_EQ_10"
        '
        'Label_EQ_Vol
        '
        Me.Label_EQ_Vol.AutoSize = True
        Me.Label_EQ_Vol.Location = New System.Drawing.Point(600, 44)
        Me.Label_EQ_Vol.Name = "Label_EQ_Vol"
        '
        'TrackBar_EQ_0
        '
        Me.TrackBar_EQ_0.Location = New System.Drawing.Point(640, 36)
        Me.TrackBar_EQ_0.MaxValue = 20
        Me.TrackBar_EQ_0.MinValue = -20
        Me.TrackBar_EQ_0.Size = New System.Drawing.Size(250, 32)
        Me.TrackBar_EQ_0.Value = 0
        Me.TrackBar_EQ_0.Name = "TrackBar_EQ_0"
        '
        'Button_Audio_Stereo
        '
        Me.Button_Audio_Stereo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Audio_Stereo.Location = New System.Drawing.Point(600, 74)
        Me.Button_Audio_Stereo.Size = New System.Drawing.Size(70, 28)
        Me.Button_Audio_Stereo.Name = "Button_Audio_Stereo"
        '
        'Button_Audio_Mono
        '
        Me.Button_Audio_Mono.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Audio_Mono.Location = New System.Drawing.Point(673, 74)
        Me.Button_Audio_Mono.Size = New System.Drawing.Size(70, 28)
        Me.Button_Audio_Mono.Name = "Button_Audio_Mono"
        '
        'Button_Audio_Karaoke
        '
        Me.Button_Audio_Karaoke.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Audio_Karaoke.Location = New System.Drawing.Point(746, 74)
        Me.Button_Audio_Karaoke.Size = New System.Drawing.Size(70, 28)
        Me.Button_Audio_Karaoke.Name = "Button_Audio_Karaoke"
        '
        'Button_Audio_ExtraStereo
        '
        Me.Button_Audio_ExtraStereo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Audio_ExtraStereo.Location = New System.Drawing.Point(819, 74)
        Me.Button_Audio_ExtraStereo.Size = New System.Drawing.Size(70, 28)
        Me.Button_Audio_ExtraStereo.Name = "Button_Audio_ExtraStereo"
        '
        'Label_AudioFileName
        '
        Me.Label_AudioFileName.AutoSize = True
        Me.Label_AudioFileName.Location = New System.Drawing.Point(600, 112)
        Me.Label_AudioFileName.Name = "Label_AudioFileName"
        '
        'TextBox_AudioFileName
        '
        Me.TextBox_AudioFileName.Location = New System.Drawing.Point(600, 130)
        Me.TextBox_AudioFileName.ReadOnly = True
        Me.TextBox_AudioFileName.Size = New System.Drawing.Size(250, 20)
        Me.TextBox_AudioFileName.Name = "TextBox_AudioFileName"
        '
        'Button_AudioBrowseFile
        '
        Me.Button_AudioBrowseFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_AudioBrowseFile.Location = New System.Drawing.Point(855, 128)
        Me.Button_AudioBrowseFile.Size = New System.Drawing.Size(30, 24)
        Me.Button_AudioBrowseFile.Text = "..."
        Me.Button_AudioBrowseFile.Name = "Button_AudioBrowseFile"
        '
        'Button_AudioApplyToAll
        '
        Me.Button_AudioApplyToAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_AudioApplyToAll.Location = New System.Drawing.Point(600, 180)
        Me.Button_AudioApplyToAll.Size = New System.Drawing.Size(140, 30)
        Me.Button_AudioApplyToAll.Name = "Button_AudioApplyToAll"
        '
        'Button_AudioReset
        '
        Me.Button_AudioReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_AudioReset.Location = New System.Drawing.Point(750, 180)
        Me.Button_AudioReset.Size = New System.Drawing.Size(140, 30)
        Me.Button_AudioReset.Name = "Button_AudioReset"
        '
        'Label_SubtitleFileName
        '
        Me.Label_SubtitleFileName.AutoSize = True
        Me.Label_SubtitleFileName.Location = New System.Drawing.Point(10, 10)
        Me.Label_SubtitleFileName.Name = "Label_SubtitleFileName"
        '
        'TextBox_SubtitleFileName
        '
        Me.TextBox_SubtitleFileName.Location = New System.Drawing.Point(10, 30)
        Me.TextBox_SubtitleFileName.ReadOnly = True
        Me.TextBox_SubtitleFileName.Size = New System.Drawing.Size(400, 20)
        Me.TextBox_SubtitleFileName.Name = "TextBox_SubtitleFileName"
        '
        'Button_SubtitleBrowseFile
        '
        Me.Button_SubtitleBrowseFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SubtitleBrowseFile.Location = New System.Drawing.Point(415, 28)
        Me.Button_SubtitleBrowseFile.Size = New System.Drawing.Size(30, 24)
        Me.Button_SubtitleBrowseFile.Text = "..."
        Me.Button_SubtitleBrowseFile.Name = "Button_SubtitleBrowseFile"
        '
        'Label_SubtitleFontName
        '
        Me.Label_SubtitleFontName.AutoSize = True
        Me.Label_SubtitleFontName.Location = New System.Drawing.Point(10, 66)
        Me.Label_SubtitleFontName.Name = "Label_SubtitleFontName"
        '
        'ComboBox_Subtitle_FontName
        '
        Me.ComboBox_Subtitle_FontName.DisplayMember = "Name"
        Me.ComboBox_Subtitle_FontName.Location = New System.Drawing.Point(10, 86)
        Me.ComboBox_Subtitle_FontName.Size = New System.Drawing.Size(250, 21)
        Me.ComboBox_Subtitle_FontName.Name = "ComboBox_Subtitle_FontName"
        '
        'MyTrackBar_Subtitle_Position
        '
        Me.MyTrackBar_Subtitle_Position.Location = New System.Drawing.Point(300, 60)
        Me.MyTrackBar_Subtitle_Position.MaxValue = 100
        Me.MyTrackBar_Subtitle_Position.MinValue = 0
        Me.MyTrackBar_Subtitle_Position.Size = New System.Drawing.Size(280, 45)
        Me.MyTrackBar_Subtitle_Position.Value = 0
        Me.MyTrackBar_Subtitle_Position.Name = "MyTrackBar_Subtitle_Position"
        '
        'MyTrackBar_Subtitle_FontSize
        '
        Me.MyTrackBar_Subtitle_FontSize.Location = New System.Drawing.Point(300, 110)
        Me.MyTrackBar_Subtitle_FontSize.MaxValue = 100
        Me.MyTrackBar_Subtitle_FontSize.MinValue = 0
        Me.MyTrackBar_Subtitle_FontSize.Size = New System.Drawing.Size(280, 45)
        Me.MyTrackBar_Subtitle_FontSize.Value = 0
        Me.MyTrackBar_Subtitle_FontSize.Name = "MyTrackBar_Subtitle_FontSize"
        '
        'Button_SubtitleReset
        '
        Me.Button_SubtitleReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SubtitleReset.Location = New System.Drawing.Point(10, 180)
        Me.Button_SubtitleReset.Size = New System.Drawing.Size(140, 30)
        Me.Button_SubtitleReset.Name = "Button_SubtitleReset"
        '
        'TimerGetPos
        '
        Me.TimerGetPos.Interval = 200
        '
        'Timer_SetPos
        '
        Me.Timer_SetPos.Interval = 300
        '
        'Timer_CmdReadLine
        '
        Me.Timer_CmdReadLine.Interval = 100
        '
        'Timer_TrimPlay
        '
        Me.Timer_TrimPlay.Interval = 500
        '
        'DataSet
        '
        Me.DataSet.DataSetName = "DataSet"
        '
        'FrmEditVideo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(900, 720)
        Me.MinimumSize = New System.Drawing.Size(916, 600)
        Me.Controls.Add(Me.Panel_PlayerCenter)
        Me.Controls.Add(Me.Panel_Player)
        Me.Controls.Add(Me.Panel_Bottom)
        Me.Name = "FrmEditVideo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.UpDown_CropWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDown_CropHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDown_TrimStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UpDown_TrimEnd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PlayCanvas, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_PlayerCenter.ResumeLayout(False)
        Me.PanelBase.ResumeLayout(False)
        Me.MainCanvas.ResumeLayout(False)
        Me.Panel_Player.ResumeLayout(False)
        Me.Panel_Bottom.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel_TabButtons.ResumeLayout(False)
        Me.Panel_FormButton.ResumeLayout(False)
        Me.Panel_TabAdjust.ResumeLayout(False)
        Me.Panel_TabTrim.ResumeLayout(False)
        Me.Panel_TabEffect.ResumeLayout(False)
        Me.Panel_TabAudio.ResumeLayout(False)
        Me.Panel_TabSubtitle.ResumeLayout(False)
        Me.Panel_Trim.ResumeLayout(False)
        Me.FlowLayoutPanel_Effects.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PanelBase As System.Windows.Forms.Panel
    Friend WithEvents MainCanvas As System.Windows.Forms.Panel
    Friend WithEvents PlayCanvas As System.Windows.Forms.PictureBox
    Friend WithEvents TrackBar_Play As VideoConverterPro.MyTrackBar
    Friend WithEvents TimerGetPos As System.Windows.Forms.Timer
    Friend WithEvents Timer_SetPos As System.Windows.Forms.Timer
    Friend WithEvents Panel_PlayerCenter As System.Windows.Forms.Panel
    Friend WithEvents Panel_Bottom As System.Windows.Forms.Panel
    Friend WithEvents Timer_CmdReadLine As System.Windows.Forms.Timer
    Friend WithEvents Button_AspectPanScan As System.Windows.Forms.Button
    Friend WithEvents Button_Aspect43 As System.Windows.Forms.Button
    Friend WithEvents Button_Aspect169 As System.Windows.Forms.Button
    Friend WithEvents Label_CropOriginalSize As System.Windows.Forms.Label
    Friend WithEvents Label_StartTime As System.Windows.Forms.Label
    Friend WithEvents Panel_FormButton As System.Windows.Forms.Panel
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Button_Apply As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel_Effects As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Button_ResetTrim As System.Windows.Forms.Button
    Friend WithEvents UpDown_TrimStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox_TrimStart As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_TrimEnd As System.Windows.Forms.TextBox
    Friend WithEvents UpDown_TrimEnd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_EndTime As System.Windows.Forms.Label
End Class
