''' <summary>
''' Wait dialog whose Cancel button and Escape key both just set MediaTools.WaitForm_PushedCancel
''' and show a canceling message; the form itself stops nothing.
''' </summary>
Public Class frmWait
    Private Sub Cmd_Cancel_Click(sender As Object, e As EventArgs) Handles Cmd_Cancel.Click
        MediaTools.WaitForm_PushedCancel = True
        MediaTools.WaitForm_Update(My.Resources.GlobalString.frmWait_Cmd_Cancel_Click_CancelingProcess, "", -1L)
    End Sub
    Private Sub FrmWait_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape is ignored while Cmd_Cancel is disabled, so the key never cancels when the button
        ' could not.
        If e.KeyCode = Keys.Escape And Cmd_Cancel.Enabled Then
            MediaTools.WaitForm_PushedCancel = True
            MediaTools.WaitForm_Update(My.Resources.GlobalString.frmWait_Cmd_Cancel_Click_CancelingProcess, "", -1L)
        End If
    End Sub

    Private Sub FrmWait_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The caption is the localized wait text, a space, then Convert_Title.
        Me.Text = My.Resources.GlobalString.frmWait_frmWait_Load_PleaseWait & " " & Convert_Title
        Cmd_Cancel.Text = My.Resources.GlobalString.frmActivate_frmActivateKey_Load_Cancel
    End Sub
End Class
