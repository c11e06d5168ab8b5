Partial Class FrmPlayer
    Inherits System.Windows.Forms.Form

End Class
