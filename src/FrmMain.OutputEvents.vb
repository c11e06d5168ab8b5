' Partial form section holding the kinds of output button events.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Public Enum OutButtonEvent
        MouseEnter = 0
        MouseLeave = 1
        Selected = 2
        DeselectAll = 3
    End Enum

End Class
