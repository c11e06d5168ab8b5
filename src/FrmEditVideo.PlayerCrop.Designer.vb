Partial Class FrmEditVideo
    Inherits System.Windows.Forms.Form

    Friend WithEvents UpDown_CropHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents UpDown_CropWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_X As System.Windows.Forms.Label
    Friend WithEvents Label_Height As System.Windows.Forms.Label
    Friend WithEvents Label_Width As System.Windows.Forms.Label
    Friend WithEvents Button_PlayTrimmed As System.Windows.Forms.Button
    Friend WithEvents Timer_TrimPlay As System.Windows.Forms.Timer
    Friend WithEvents Panel_Player As System.Windows.Forms.Panel
    Friend WithEvents Button_Forward As System.Windows.Forms.Button
    Friend WithEvents Button_Backward As System.Windows.Forms.Button
    Friend WithEvents Button_PlayPause As System.Windows.Forms.Button
    Friend WithEvents TrackBar_Volume As VideoConverterPro.MyTrackBar
    Friend WithEvents Button_Mute As System.Windows.Forms.Button
    Friend WithEvents Panel_Trim As System.Windows.Forms.Panel
    Friend WithEvents Label_PlayTime As System.Windows.Forms.Label
    Friend WithEvents Button_Crop As System.Windows.Forms.Button
    Friend WithEvents Button_Rotation3 As System.Windows.Forms.Button
    Friend WithEvents Button_Rotation2 As System.Windows.Forms.Button
    Friend WithEvents Button_Rotation1 As System.Windows.Forms.Button
    Friend WithEvents Button_CropApplyToAll As System.Windows.Forms.Button

End Class
