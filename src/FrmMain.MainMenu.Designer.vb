Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents PropertiesMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FinalActionToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinalAction_DoNothing As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinalAction_CloseApp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinalAction_PlaySound As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FinalAction_Shutdown As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConversionPriorityToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConversionPriority_Highest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConversionPriority_AboveNormal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConversionPriority_Normal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConversionPriority_BelowNormal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreferencesMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ActivateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FeedbackMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Button_AddMusic As System.Windows.Forms.Button
    Friend WithEvents AddAudioMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContactSupportMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip_Main As System.Windows.Forms.MenuStrip

End Class
