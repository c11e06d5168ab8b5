' Declares Friend WithEvents fields on the main form for the help and target-format menu items,
' their separators, a logo button and a shared tooltip. WithEvents makes any Handles clause in
' this class bind to whichever instance a field currently holds, so the fields must be assigned
' before their events can fire.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assigning a new object to any WithEvents field detaches Handles-bound handlers from the old
    ''' object and attaches them to the new one.
    ''' </summary>
    Friend WithEvents ExitMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button_CompanyLogo As System.Windows.Forms.Button
    ''' <summary>
    ''' One ToolTip component can supply tip text for many controls on the form.
    ''' </summary>
    Friend WithEvents ToolTip_Main As System.Windows.Forms.ToolTip
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EvlaRixMoreProductMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdatesMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenuSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToPhoneMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToTabletMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToTVMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToGameMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToVideoMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToAudioMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents To3DMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToWebMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToDVDMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SearchMenu As System.Windows.Forms.ToolStripMenuItem
End Class
