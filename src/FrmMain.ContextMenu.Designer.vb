Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button_AddFiles As System.Windows.Forms.Button
    Friend WithEvents Button_AddDVD As System.Windows.Forms.Button
    Friend WithEvents Panel_TopMenu As System.Windows.Forms.Panel
    Friend WithEvents Button_GPlus As System.Windows.Forms.Button
    Friend WithEvents Button_Twitter As System.Windows.Forms.Button
    Friend WithEvents Button_FaceBook As System.Windows.Forms.Button
    Friend WithEvents ContextMenu_FileList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents StripMenu_OpenFileLocation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Line1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StripMenu_Edit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Line2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StripMenu_Remove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StripMenu_Rename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Line4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StripMenu_Properties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer_RowPulse As System.Windows.Forms.Timer
    Friend WithEvents TableLayoutPanel_Output As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Output2 As System.Windows.Forms.Button
    Friend WithEvents Button_Output1 As System.Windows.Forms.Button
    Friend WithEvents Button_Output4 As System.Windows.Forms.Button
End Class
