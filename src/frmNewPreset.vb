''' <summary>
''' A dialog that asks for a preset name: on load it sets localized captions, a timer then keeps OK
''' enabled only while the name is non-blank, and OK, Enter or Cancel return the choice through
''' DialogResult, which closes a form shown modally.
''' </summary>
Public Class frmNewPreset
    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Button_Cancel_Click(sender As Object, e As EventArgs) Handles Button_Cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub FrmNewPreset_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Disposal happens here only for a user-initiated close; any other close reason leaves the
        ' form undisposed.
        If e.CloseReason = CloseReason.UserClosing Then
            Dispose()
        End If
    End Sub

    Private Sub FrmNewPreset_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes without setting a result, so a modal caller receives Cancel.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub FrmNewPreset_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = My.Resources.GlobalString.frmNewFormatSetting_frmNewFormatSetting_Load_NewPreset
        Me.Label_Name.Text = My.Resources.GlobalString.frmNewPreset_frmNewPreset_Load_Name
        Me.Button_OK.Text = My.Resources.GlobalString.frmDVDSelectMenu_frmDVDSelectMenu_Load_OK
        Me.Button_Cancel.Text = My.Resources.GlobalString.frmActivate_frmActivateKey_Load_Cancel
        ' OK stays in its designer state until the first tick updates it.
        Me.Timer_CheckEmptyTxt.Enabled = True
    End Sub

    Private Sub Timer_CheckEmptyTxt_Tick(sender As Object, e As EventArgs) Handles Timer_CheckEmptyTxt.Tick
        ' Trim makes a name of only spaces, such as "   ", count as empty and disable OK.
        If Trim(Me.TextBox_Name.Text) = "" Then
            Me.Button_OK.Enabled = False
        Else : Me.Button_OK.Enabled = True
        End If
    End Sub

    Private Sub TextBox_Name_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox_Name.KeyPress
        ' Enter (character 13) repeats the blank check itself, so it cannot accept a blank name
        ' even before the timer's next tick.
        If e.KeyChar = Chr(13) AndAlso Trim(Me.TextBox_Name.Text) <> "" Then Me.DialogResult = DialogResult.OK
    End Sub
End Class
