Partial Class FrmEditVideo
    Inherits System.Windows.Forms.Form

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
