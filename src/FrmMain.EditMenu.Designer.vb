Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DuplicateMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectNoneMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RenameMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StripMenu_RenameAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StripMenu_CapitalizeEachWord As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StripMenu_SentenceCase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StripMenu_Lowercase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StripMenu_UPPERCASE As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StripMenu_Numbers123 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Line_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StripMenu_AddBeforeName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StripMenu_AddAfterName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StripMenu_Replace As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Line_2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StripMenu_ResetAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
End Class
