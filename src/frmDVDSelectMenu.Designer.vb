Partial Class frmDVDSelectMenu
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel_Main As System.Windows.Forms.Panel
    Friend WithEvents Button_BackgroundBrowse As System.Windows.Forms.Button
    Friend WithEvents TextBox_EditLabel As System.Windows.Forms.TextBox
    Friend WithEvents Button_Create As System.Windows.Forms.Button
    Friend WithEvents TextBox_DVDMenuSrc As System.Windows.Forms.TextBox
    Friend WithEvents Panel_CreateMenu As System.Windows.Forms.Panel
    Friend WithEvents Button_DVDMenuSet As System.Windows.Forms.Button
    Friend WithEvents TextBox_Background As System.Windows.Forms.TextBox
    Friend WithEvents Panel_Backside As System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Music As System.Windows.Forms.TextBox
    Friend WithEvents Button_MusicBrowse As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Auto As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_DVDTitle As System.Windows.Forms.CheckBox
    Friend WithEvents Button_DVDTitleColor As System.Windows.Forms.Button
    Friend WithEvents Panel_DVDTitle As System.Windows.Forms.Panel
    Friend WithEvents Button_DVDTitleFont As System.Windows.Forms.Button
    Friend WithEvents Panel_VideoTitle As System.Windows.Forms.Panel
    Friend WithEvents Button_VideoTitleFont As System.Windows.Forms.Button
    Friend WithEvents Button_VideoTitleColor As System.Windows.Forms.Button
    Friend WithEvents CheckBox_VideoTitle As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip_DVDMenu As System.Windows.Forms.ToolTip
End Class
