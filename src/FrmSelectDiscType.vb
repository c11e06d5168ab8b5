''' <summary>
''' Modal dialog that asks for a disc type: a button click stores that button's Tag in
''' selectedDiscType and closes with OK, while Escape closes with Cancel and leaves selectedDiscType
''' empty.
''' </summary>
Public Class FrmSelectDiscType
    Public selectedDiscType As String = ""

    Private Sub Button_DVD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DVD.Click, Button_Bluray.Click
        ' Serves both buttons; the Tag supplies "DVD" or "BRD", the names the caller tells them by.
        selectedDiscType = CStr(sender.Tag)
        ' The OK result is how a ShowDialog caller tells a real choice from Escape.
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub FrmSelectDiscType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = My.Resources.GlobalString.frmFormatSetting_FormatSetting_Load_ConvertTo
    End Sub


    Private Sub FrmSelectDiscType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub
End Class
