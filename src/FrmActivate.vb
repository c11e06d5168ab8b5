' Shows a localized activation dialog that passes the trimmed code to UserActivate and, on
' success, switches to a completed layout and updates the main form's title and menu. One click
' handler serves Activate, Buy Now and Cancel by branching on the sender's Name, and Enter in the
' code box also starts activation. Inputs stay disabled during the check and are re-enabled only
' on failure.
Imports BurnLib

Public Class FrmActivate

    Private Sub FrmActivateKey_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Only a user-initiated close disposes the form; other close reasons leave it undisposed.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Dispose()
        End If
    End Sub

    Private Sub FrmActivateKey_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SkinColors.SkinColor_Update(Me)

        Me.Text = My.Resources.GlobalString.frmActivate_frmActivateKey_Load_Activation

        Me.Button_Activate.Text = My.Resources.GlobalString.frmMain_frmMain_Load_Activate
        Me.Label_Thankyou.Text = My.Resources.GlobalString.frmActivate_frmActivateKey_Load_ThankYouForChoosingAEvlaRixApplication
        Me.Label_Activate.Text = My.Resources.GlobalString.frmActivate_frmActivateKey_Load_PleaseEnterYourActivationCode
        Me.Label_ActivationCompleted.Text = My.Resources.GlobalString.frmActivate_frmActivateKey_Load_ActivationCompletedSuccessfully
        Me.Button_BuyNow.Text = My.Resources.GlobalString.frmActivate_frmActivateKey_Load_BuyNow
        Me.Button_Cancel.Text = My.Resources.GlobalString.frmActivate_frmActivateKey_Load_Cancel
    End Sub

    Private Sub Button_Activate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Activate.Click, Button_BuyNow.Click, Button_Cancel.Click
        ' The strings must match the designer control names exactly, since sender is Object and
        ' Name is resolved late-bound.
        If sender.Name = "Button_Activate" Then
            ActivateApp()
        ElseIf sender.Name = "Button_BuyNow" Then
            Process.Start(My.Settings.URL_Buy_App)
        ElseIf sender.Name = "Button_Cancel" Then
            Me.Close()
        End If
    End Sub

    Private Sub ActivateApp()

        ' Disabling every input first stops a second activation from Enter or a click while the
        ' check runs.
        Me.TextBox_Code.Enabled = False
        Me.Button_Activate.Enabled = False
        Me.Button_Cancel.Enabled = False
        Me.Button_BuyNow.Enabled = False

        ' Lets the disabled state repaint before UserActivate is called.
        My.Application.DoEvents()
        ' Trim removes only the ends: "  AB 12 " becomes "AB 12".
        If UserActivate("", Trim(Me.TextBox_Code.Text)) Then

            Me.Label_Activate.Visible = False
            Me.TextBox_Code.Visible = False
            Me.Label_ActivationCompleted.Visible = True
            Me.Label_Thankyou.Visible = True
            ' Cancel becomes Finish and is the only control left enabled, so it closes the dialog.
            Me.Button_Cancel.Text = My.Resources.GlobalString.frmActivate_ActivateApp_Finish
            Me.Button_Cancel.Enabled = True
            Me.Button_Activate.Visible = False
            Me.Button_BuyNow.Visible = False

            Me.PictureBox_Logo.Image = My.Resources.activated

            FrmMain.Text = My.Settings.App_Activated_Title
            FrmMain.ActivateToolStripMenuItem.Visible = False

            Beep()
            Me.Button_Cancel.Focus()

        Else
            ' A failed attempt just restores the inputs; this method shows no message.
            Me.TextBox_Code.Enabled = True

            Me.Button_Activate.Enabled = True
            Me.Button_Cancel.Enabled = True
            Me.Button_BuyNow.Enabled = True

        End If

    End Sub

    Private Sub TextBox_Code_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox_Code.KeyDown
        If e.KeyCode = Keys.Enter Then
            ActivateApp()
        End If
    End Sub
    Private Sub TextBox_Code_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox_Code.KeyPress
        ' Blocks typed spaces only; pasted text can still contain them.
        If e.KeyChar = Chr(Keys.Space) Then
            e.Handled = True
        End If
    End Sub
End Class
