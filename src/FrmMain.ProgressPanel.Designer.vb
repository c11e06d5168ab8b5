Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents Panel_FileList As System.Windows.Forms.Panel
    Friend WithEvents Panel_Out As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Search As System.Windows.Forms.Button
    Friend WithEvents Button_Output9 As System.Windows.Forms.Button
    Friend WithEvents Button_AddURL As System.Windows.Forms.Button
    Friend WithEvents Label_ProgressTimeElapsed As System.Windows.Forms.Label
    Friend WithEvents Label_ProgressMessage As System.Windows.Forms.Label
    Friend WithEvents Panel_TotalProgressMain As System.Windows.Forms.Panel
    Friend WithEvents Panel_TotalProgress As System.Windows.Forms.Panel
    Friend WithEvents Panel_Progress As System.Windows.Forms.Panel
    Friend WithEvents Timer_Elapsed As System.Windows.Forms.Timer
    Friend WithEvents Label_TotalProgressPercent As System.Windows.Forms.Label
    Friend WithEvents Label_FileListTotal As System.Windows.Forms.Label
    Friend WithEvents Button_FileListSetting As System.Windows.Forms.Button
    Friend WithEvents Timer_Progress As System.Windows.Forms.Timer
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConvertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddVideoMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddDVDMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddPhotoMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddURLMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
