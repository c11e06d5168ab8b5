Partial Class FrmPlayer
    Inherits System.Windows.Forms.Form

    'NOTE: 以下程序段是 Windows 窗体设计器所必需的。
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPlayer))
        Dim colorPack1 As VideoConverterPro.ColorPack = New VideoConverterPro.ColorPack()
        Dim colorPack2 As VideoConverterPro.ColorPack = New VideoConverterPro.ColorPack()
        Dim colorPack3 As VideoConverterPro.ColorPack = New VideoConverterPro.ColorPack()
        Dim colorLinearGradient1 As VideoConverterPro.ColorLinearGradient = New VideoConverterPro.ColorLinearGradient()
        Dim colorPack4 As VideoConverterPro.ColorPack = New VideoConverterPro.ColorPack()
        Dim colorPack5 As VideoConverterPro.ColorPack = New VideoConverterPro.ColorPack()
        Dim colorPack6 As VideoConverterPro.ColorPack = New VideoConverterPro.ColorPack()
        Dim colorPack7 As VideoConverterPro.ColorPack = New VideoConverterPro.ColorPack()
        Dim colorLinearGradient2 As VideoConverterPro.ColorLinearGradient = New VideoConverterPro.ColorLinearGradient()
        Me.Timer_CmdReadLine = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuPlayer = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.MenuPlayerFullScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuPlayerSpeed = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSpeedSlow = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSpeedNormal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuSpeedFast = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuPlayerAspectRatio = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuAspect43 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuAspect169 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuAspectPanscan = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuAspectAuto = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuPlayerLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuPlayerSubtitle = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuPlayerView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuActualSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuFitToWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Top = New System.Windows.Forms.Panel()
        Me.Label_Title = New System.Windows.Forms.Label()
        Me.Button_Setting = New System.Windows.Forms.Button()
        Me.Button_FullScreen = New System.Windows.Forms.Button()
        Me.PictureBox_EditedTag = New System.Windows.Forms.PictureBox()
        Me.TimerGetPos = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_SetPos = New System.Windows.Forms.Timer(Me.components)
        Me.Panel_Center = New System.Windows.Forms.Panel()
        Me.PlayCanvas = New System.Windows.Forms.PictureBox()
        Me.Panel_Bottom = New System.Windows.Forms.Panel()
        Me.Panel_PlayerCenter = New System.Windows.Forms.Panel()
        Me.TrackBar_Play = New VideoConverterPro.MyTrackBar()
        Me.Panel_Player = New System.Windows.Forms.Panel()
        Me.Label_PlayTime = New System.Windows.Forms.Label()
        Me.TrackBar_Volume = New VideoConverterPro.MyTrackBar()
        Me.Button_Mute = New System.Windows.Forms.Button()
        Me.Button_Forward = New System.Windows.Forms.Button()
        Me.Button_PlayPause = New System.Windows.Forms.Button()
        Me.Button_Backward = New System.Windows.Forms.Button()
        Me.ContextMenuPlayer.SuspendLayout()
        Me.Panel_Top.SuspendLayout()
        CType(Me.PictureBox_EditedTag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Center.SuspendLayout()
        CType(Me.PlayCanvas, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Bottom.SuspendLayout()
        Me.Panel_PlayerCenter.SuspendLayout()
        Me.Panel_Player.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuPlayer
        '
        resources.ApplyResources(Me.ContextMenuPlayer, "ContextMenuPlayer")
        Me.ContextMenuPlayer.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuPlayerFullScreen, Me.ToolStripMenuItem1, Me.MenuPlayerSpeed, Me.MenuPlayerAspectRatio, Me.MenuPlayerLanguage, Me.MenuPlayerSubtitle, Me.MenuPlayerView})
        Me.ContextMenuPlayer.Name = "ContextMenuPlayer"
        '
        'MenuPlayerFullScreen
        '
        Me.MenuPlayerFullScreen.Name = "MenuPlayerFullScreen"
        resources.ApplyResources(Me.MenuPlayerFullScreen, "MenuPlayerFullScreen")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'MenuPlayerSpeed
        '
        Me.MenuPlayerSpeed.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuSpeedSlow, Me.ToolStripMenuSpeedNormal, Me.ToolStripMenuSpeedFast})
        Me.MenuPlayerSpeed.Name = "MenuPlayerSpeed"
        resources.ApplyResources(Me.MenuPlayerSpeed, "MenuPlayerSpeed")
        '
        'ToolStripMenuSpeedSlow
        '
        Me.ToolStripMenuSpeedSlow.Name = "ToolStripMenuSpeedSlow"
        resources.ApplyResources(Me.ToolStripMenuSpeedSlow, "ToolStripMenuSpeedSlow")
        '
        'ToolStripMenuSpeedNormal
        '
        Me.ToolStripMenuSpeedNormal.Checked = True
        Me.ToolStripMenuSpeedNormal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuSpeedNormal.Name = "ToolStripMenuSpeedNormal"
        resources.ApplyResources(Me.ToolStripMenuSpeedNormal, "ToolStripMenuSpeedNormal")
        '
        'ToolStripMenuSpeedFast
        '
        Me.ToolStripMenuSpeedFast.Name = "ToolStripMenuSpeedFast"
        resources.ApplyResources(Me.ToolStripMenuSpeedFast, "ToolStripMenuSpeedFast")
        '
        'MenuPlayerAspectRatio
        '
        Me.MenuPlayerAspectRatio.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuAspect43, Me.ToolStripMenuAspect169, Me.ToolStripMenuAspectPanscan, Me.ToolStripMenuAspectAuto})
        Me.MenuPlayerAspectRatio.Name = "MenuPlayerAspectRatio"
        resources.ApplyResources(Me.MenuPlayerAspectRatio, "MenuPlayerAspectRatio")
        '
        'ToolStripMenuAspect43
        '
        Me.ToolStripMenuAspect43.Name = "ToolStripMenuAspect43"
        resources.ApplyResources(Me.ToolStripMenuAspect43, "ToolStripMenuAspect43")
        '
        'ToolStripMenuAspect169
        '
        Me.ToolStripMenuAspect169.Name = "ToolStripMenuAspect169"
        resources.ApplyResources(Me.ToolStripMenuAspect169, "ToolStripMenuAspect169")
        '
        'ToolStripMenuAspectPanscan
        '
        Me.ToolStripMenuAspectPanscan.Name = "ToolStripMenuAspectPanscan"
        resources.ApplyResources(Me.ToolStripMenuAspectPanscan, "ToolStripMenuAspectPanscan")
        '
        'ToolStripMenuAspectAuto
        '
        Me.ToolStripMenuAspectAuto.Checked = True
        Me.ToolStripMenuAspectAuto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuAspectAuto.Name = "ToolStripMenuAspectAuto"
        resources.ApplyResources(Me.ToolStripMenuAspectAuto, "ToolStripMenuAspectAuto")
        '
        'MenuPlayerLanguage
        '
        Me.MenuPlayerLanguage.Name = "MenuPlayerLanguage"
        resources.ApplyResources(Me.MenuPlayerLanguage, "MenuPlayerLanguage")
        '
        'MenuPlayerSubtitle
        '
        Me.MenuPlayerSubtitle.Name = "MenuPlayerSubtitle"
        resources.ApplyResources(Me.MenuPlayerSubtitle, "MenuPlayerSubtitle")
        '
        'MenuPlayerView
        '
        Me.MenuPlayerView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewToolStripMenuActualSize, Me.ViewToolStripMenuFitToWindow})
        Me.MenuPlayerView.Name = "MenuPlayerView"
        resources.ApplyResources(Me.MenuPlayerView, "MenuPlayerView")
        '
        'ViewToolStripMenuActualSize
        '
        Me.ViewToolStripMenuActualSize.Name = "ViewToolStripMenuActualSize"
        resources.ApplyResources(Me.ViewToolStripMenuActualSize, "ViewToolStripMenuActualSize")
        '
        'ViewToolStripMenuFitToWindow
        '
        Me.ViewToolStripMenuFitToWindow.Checked = True
        Me.ViewToolStripMenuFitToWindow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ViewToolStripMenuFitToWindow.Name = "ViewToolStripMenuFitToWindow"
        resources.ApplyResources(Me.ViewToolStripMenuFitToWindow, "ViewToolStripMenuFitToWindow")
        '
        'Timer_CmdReadLine
        '
        Me.Timer_CmdReadLine.Interval = 1
        '
        'Panel_Top
        '
        Me.Panel_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.Panel_Top.Controls.Add(Me.Label_Title)
        Me.Panel_Top.Controls.Add(Me.PictureBox_EditedTag)
        Me.Panel_Top.Controls.Add(Me.Button_Setting)
        Me.Panel_Top.Controls.Add(Me.Button_FullScreen)
        resources.ApplyResources(Me.Panel_Top, "Panel_Top")
        Me.Panel_Top.Name = "Panel_Top"
        '
        'Label_Title
        '
        Me.Label_Title.AutoEllipsis = True
        Me.Label_Title.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label_Title, "Label_Title")
        Me.Label_Title.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.UseCompatibleTextRendering = True
        '
        'Button_Setting
        '
        resources.ApplyResources(Me.Button_Setting, "Button_Setting")
        Me.Button_Setting.FlatAppearance.BorderSize = 0
        Me.Button_Setting.Image = Global.VideoConverterPro.My.Resources.Resources.player_setting
        Me.Button_Setting.Name = "Button_Setting"
        Me.Button_Setting.UseVisualStyleBackColor = True
        '
        'Button_FullScreen
        '
        resources.ApplyResources(Me.Button_FullScreen, "Button_FullScreen")
        Me.Button_FullScreen.FlatAppearance.BorderSize = 0
        Me.Button_FullScreen.Image = Global.VideoConverterPro.My.Resources.Resources.player_fullscreen
        Me.Button_FullScreen.Name = "Button_FullScreen"
        Me.Button_FullScreen.UseVisualStyleBackColor = True
        '
        'PictureBox_EditedTag
        '
        resources.ApplyResources(Me.PictureBox_EditedTag, "PictureBox_EditedTag")
        Me.PictureBox_EditedTag.Image = Global.VideoConverterPro.My.Resources.Resources.row_edited_tag
        Me.PictureBox_EditedTag.Name = "PictureBox_EditedTag"
        Me.PictureBox_EditedTag.TabStop = False
        '
        'Timer_SetPos
        '
        Me.Timer_SetPos.Interval = 50
        '
        'Panel_Center
        '
        resources.ApplyResources(Me.Panel_Center, "Panel_Center")
        Me.Panel_Center.Controls.Add(Me.PlayCanvas)
        Me.Panel_Center.Name = "Panel_Center"
        '
        'PlayCanvas
        '
        Me.PlayCanvas.BackColor = System.Drawing.Color.Black
        Me.PlayCanvas.ContextMenuStrip = Me.ContextMenuPlayer
        resources.ApplyResources(Me.PlayCanvas, "PlayCanvas")
        Me.PlayCanvas.Name = "PlayCanvas"
        Me.PlayCanvas.TabStop = False
        '
        'Panel_Bottom
        '
        Me.Panel_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(46, Byte), Integer))
        Me.Panel_Bottom.Controls.Add(Me.Panel_PlayerCenter)
        resources.ApplyResources(Me.Panel_Bottom, "Panel_Bottom")
        Me.Panel_Bottom.Name = "Panel_Bottom"
        '
        'Panel_PlayerCenter
        '
        Me.Panel_PlayerCenter.Controls.Add(Me.TrackBar_Play)
        Me.Panel_PlayerCenter.Controls.Add(Me.Panel_Player)
        resources.ApplyResources(Me.Panel_PlayerCenter, "Panel_PlayerCenter")
        Me.Panel_PlayerCenter.Name = "Panel_PlayerCenter"
        '
        'TrackBar_Play
        '
        Me.TrackBar_Play.BackColor = System.Drawing.Color.Transparent
        colorPack1.Border = System.Drawing.Color.DimGray
        colorPack1.Face = System.Drawing.Color.Yellow
        colorPack1.Highlight = System.Drawing.Color.Yellow
        Me.TrackBar_Play.ColorDown = colorPack1
        colorPack2.Border = System.Drawing.Color.DimGray
        colorPack2.Face = System.Drawing.Color.Yellow
        colorPack2.Highlight = System.Drawing.Color.Yellow
        Me.TrackBar_Play.ColorHover = colorPack2
        colorPack3.Border = System.Drawing.Color.DimGray
        colorPack3.Face = System.Drawing.Color.White
        colorPack3.Highlight = System.Drawing.Color.White
        Me.TrackBar_Play.ColorUp = colorPack3
        Me.TrackBar_Play.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.TrackBar_Play, "TrackBar_Play")
        Me.TrackBar_Play.FloatValue = False
        Me.TrackBar_Play.FloatValueFontColor = System.Drawing.Color.Lavender
        Me.TrackBar_Play.JumpToMouse = True
        Me.TrackBar_Play.Label = ""
        Me.TrackBar_Play.LabelColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TrackBar_Play.LabelFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TrackBar_Play.LabelPadding = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.TrackBar_Play.MaxValue = 100
        Me.TrackBar_Play.Name = "TrackBar_Play"
        Me.TrackBar_Play.ShowFocus = False
        colorLinearGradient1.ColorA = System.Drawing.Color.DodgerBlue
        colorLinearGradient1.ColorB = System.Drawing.Color.DodgerBlue
        Me.TrackBar_Play.SliderColorLow = colorLinearGradient1
        Me.TrackBar_Play.SliderSize = New System.Drawing.Size(18, 18)
        Me.TrackBar_Play.SliderWidthHigh = 8.0!
        Me.TrackBar_Play.SliderWidthLow = 8.0!
        Me.TrackBar_Play.TickThickness = 1.0!
        Me.TrackBar_Play.UpDownShow = False
        Me.TrackBar_Play.Value = 0
        Me.TrackBar_Play.ValueAdjusted = 0.0!
        Me.TrackBar_Play.ValueDivisor = VideoConverterPro.MyTrackBar.EValueDivisor.e1
        Me.TrackBar_Play.ValueStrFormat = Nothing
        '
        'Panel_Player
        '
        Me.Panel_Player.Controls.Add(Me.Label_PlayTime)
        Me.Panel_Player.Controls.Add(Me.TrackBar_Volume)
        Me.Panel_Player.Controls.Add(Me.Button_Mute)
        Me.Panel_Player.Controls.Add(Me.Button_Forward)
        Me.Panel_Player.Controls.Add(Me.Button_PlayPause)
        Me.Panel_Player.Controls.Add(Me.Button_Backward)
        resources.ApplyResources(Me.Panel_Player, "Panel_Player")
        Me.Panel_Player.Name = "Panel_Player"
        '
        'Label_PlayTime
        '
        Me.Label_PlayTime.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label_PlayTime, "Label_PlayTime")
        Me.Label_PlayTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Label_PlayTime.Name = "Label_PlayTime"
        Me.Label_PlayTime.UseCompatibleTextRendering = True
        '
        'TrackBar_Volume
        '
        colorPack4.Border = System.Drawing.Color.White
        colorPack4.Face = System.Drawing.Color.White
        colorPack4.Highlight = System.Drawing.Color.White
        Me.TrackBar_Volume.AButColor = colorPack4
        Me.TrackBar_Volume.BackColor = System.Drawing.Color.Transparent
        colorPack5.Border = System.Drawing.Color.White
        colorPack5.Face = System.Drawing.Color.White
        colorPack5.Highlight = System.Drawing.Color.White
        Me.TrackBar_Volume.ColorDown = colorPack5
        colorPack6.Border = System.Drawing.Color.White
        colorPack6.Face = System.Drawing.Color.White
        colorPack6.Highlight = System.Drawing.Color.White
        Me.TrackBar_Volume.ColorHover = colorPack6
        colorPack7.Border = System.Drawing.Color.DimGray
        colorPack7.Face = System.Drawing.Color.White
        colorPack7.Highlight = System.Drawing.Color.White
        Me.TrackBar_Volume.ColorUp = colorPack7
        Me.TrackBar_Volume.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TrackBar_Volume, "TrackBar_Volume")
        Me.TrackBar_Volume.FloatValue = False
        Me.TrackBar_Volume.FloatValueFontColor = System.Drawing.Color.Lavender
        Me.TrackBar_Volume.JumpToMouse = True
        Me.TrackBar_Volume.Label = ""
        Me.TrackBar_Volume.MaxValue = 100
        Me.TrackBar_Volume.Name = "TrackBar_Volume"
        Me.TrackBar_Volume.ShowFocus = False
        colorLinearGradient2.ColorA = System.Drawing.Color.DodgerBlue
        colorLinearGradient2.ColorB = System.Drawing.Color.DodgerBlue
        Me.TrackBar_Volume.SliderColorLow = colorLinearGradient2
        Me.TrackBar_Volume.SliderSize = New System.Drawing.Size(15, 15)
        Me.TrackBar_Volume.SliderWidthHigh = 5.0!
        Me.TrackBar_Volume.SliderWidthLow = 5.0!
        Me.TrackBar_Volume.TickThickness = 1.0!
        Me.TrackBar_Volume.UpDownShow = False
        Me.TrackBar_Volume.Value = 100
        Me.TrackBar_Volume.ValueAdjusted = 100.0!
        Me.TrackBar_Volume.ValueDivisor = VideoConverterPro.MyTrackBar.EValueDivisor.e1
        Me.TrackBar_Volume.ValueStrFormat = Nothing
        '
        'Button_Mute
        '
        resources.ApplyResources(Me.Button_Mute, "Button_Mute")
        Me.Button_Mute.FlatAppearance.BorderSize = 0
        Me.Button_Mute.Image = Global.VideoConverterPro.My.Resources.Resources.player_vol_on
        Me.Button_Mute.Name = "Button_Mute"
        Me.Button_Mute.Tag = "mute"
        Me.Button_Mute.UseVisualStyleBackColor = True
        '
        'Button_Forward
        '
        resources.ApplyResources(Me.Button_Forward, "Button_Forward")
        Me.Button_Forward.FlatAppearance.BorderSize = 0
        Me.Button_Forward.Image = Global.VideoConverterPro.My.Resources.Resources.player_forward
        Me.Button_Forward.Name = "Button_Forward"
        Me.Button_Forward.UseVisualStyleBackColor = True
        '
        'Button_PlayPause
        '
        resources.ApplyResources(Me.Button_PlayPause, "Button_PlayPause")
        Me.Button_PlayPause.FlatAppearance.BorderSize = 0
        Me.Button_PlayPause.Image = Global.VideoConverterPro.My.Resources.Resources.player_play
        Me.Button_PlayPause.Name = "Button_PlayPause"
        Me.Button_PlayPause.UseVisualStyleBackColor = True
        '
        'Button_Backward
        '
        resources.ApplyResources(Me.Button_Backward, "Button_Backward")
        Me.Button_Backward.FlatAppearance.BorderSize = 0
        Me.Button_Backward.Image = Global.VideoConverterPro.My.Resources.Resources.player_backward
        Me.Button_Backward.Name = "Button_Backward"
        Me.Button_Backward.UseVisualStyleBackColor = True
        '
        'FrmPlayer
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.Controls.Add(Me.Panel_Center)
        Me.Controls.Add(Me.Panel_Bottom)
        Me.Controls.Add(Me.Panel_Top)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPlayer"
        Me.ShowInTaskbar = False
        Me.ContextMenuPlayer.ResumeLayout(False)
        Me.Panel_Top.ResumeLayout(False)
        Me.Panel_Top.PerformLayout()
        CType(Me.PictureBox_EditedTag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Center.ResumeLayout(False)
        CType(Me.PlayCanvas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Bottom.ResumeLayout(False)
        Me.Panel_PlayerCenter.ResumeLayout(False)
        Me.Panel_Player.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PlayCanvas As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Top As System.Windows.Forms.Panel
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents PictureBox_EditedTag As System.Windows.Forms.PictureBox
    Friend WithEvents Button_Setting As System.Windows.Forms.Button
    Friend WithEvents Panel_Bottom As System.Windows.Forms.Panel
    Friend WithEvents Panel_PlayerCenter As System.Windows.Forms.Panel
    Friend WithEvents Panel_Player As System.Windows.Forms.Panel
    Friend WithEvents TrackBar_Play As VideoConverterPro.MyTrackBar
    Friend WithEvents Timer_CmdReadLine As System.Windows.Forms.Timer
    Friend WithEvents TimerGetPos As System.Windows.Forms.Timer
    Friend WithEvents Timer_SetPos As System.Windows.Forms.Timer
    Friend WithEvents ContextMenuPlayer As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents MenuPlayerFullScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPlayerSpeed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPlayerAspectRatio As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPlayerLanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPlayerSubtitle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button_FullScreen As System.Windows.Forms.Button
    Friend WithEvents Label_PlayTime As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuAspectAuto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuAspect169 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuAspectPanscan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuAspect43 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPlayerView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSpeedNormal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSpeedSlow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuSpeedFast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuActualSize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuFitToWindow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel_Center As System.Windows.Forms.Panel
    Friend WithEvents TrackBar_Volume As VideoConverterPro.MyTrackBar
    Friend WithEvents Button_Mute As System.Windows.Forms.Button
    Friend WithEvents Button_PlayPause As System.Windows.Forms.Button
    Friend WithEvents Button_Backward As System.Windows.Forms.Button
    Friend WithEvents Button_Forward As System.Windows.Forms.Button
End Class
