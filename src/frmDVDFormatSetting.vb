''' <summary>
''' PLACEHOLDER, to be completed by the DVD work: only the members FrmMain.10.vb uses (New,
''' SettingValues, ShowDialog, Close), so the output buttons' route builds. It shows an empty
''' dialog; closing it cancels the DVD route.
''' </summary>
Public Class frmDVDFormatSetting
    Inherits Form

    Public SettingValues As String = ""

End Class
