Public Class FrmTrialReminder

    Private Sub FrmTrialReminder_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Closing with the title-bar button returns Cancel, apart from the three button results.
        If e.CloseReason = CloseReason.UserClosing Then
            If Me.DialogResult = DialogResult.None Then Me.DialogResult = DialogResult.Cancel
            Me.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all three buttons and picks the action by the sender's Name string, so
    ''' these Case values must match the Name set in the designer; an unmatched name does nothing
    ''' and leaves the dialog open.
    ''' </summary>
    Private Sub Button_Activate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_BuyNow.Click, Button_Activate.Click, Button_Continue.Click
        Select Case sender.Name
            Case "Button_Continue"
                Me.DialogResult = DialogResult.OK
                Me.Close()
            Case "Button_Activate"
                ' Retry, rather than OK, is what lets the caller tell Activate apart from
                ' Continue.
                Me.DialogResult = DialogResult.Retry
                Me.Close()
            Case "Button_BuyNow"
                Process.Start(My.Settings.URL_Buy_App)
                ' Buying returns the same result as Continue, so the trial goes on while the
                ' purchase page is open.
                Me.DialogResult = DialogResult.OK
                Me.Close()
        End Select
    End Sub

    Private Sub FrmTrialReminder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = My.Resources.GlobalString.frmTrialReminder_frmTrialReminder_Load_TrialReminder
            Button_Activate.Text = My.Resources.GlobalString.frmMain_frmMain_Load_Activate
            Button_BuyNow.Text = My.Resources.GlobalString.frmActivate_frmActivateKey_Load_BuyNow
            Button_Continue.Text = My.Resources.GlobalString.frmTrialReminder_frmTrialReminder_Load_Continue
            Label_1.Text = My.Resources.GlobalString.frmTrialReminder_frmTrialReminder_Load_ThisIsANonActivatedVersion
            Label_2.Text = My.Resources.GlobalString.frmTrialReminder_frmTrialReminder_Load_AtMost30OfEveryFileWillBeConverted
            Label_3.Text = My.Resources.GlobalString.frmTrialReminder_frmTrialReminder_Load_BenefitsForActivatedUsersInclude & "..."
            Label_MainFeature.Text = My.Resources.GlobalString.frmTrialReminder_frmTrialReminder_Load_MainFeature
            Label_Trial.Text = My.Resources.GlobalString.frmTrialReminder_frmTrialReminder_Load_Trial
            Label_Activated.Text = My.Resources.GlobalString.frmTrialReminder_frmTrialReminder_Load_Activated

            Label_Feature_1.Text = My.Resources.GlobalString.frmTrialReminder_frmTrialReminder_Load_ConvertVideoAudioAndDVDBetweenOver300FormatsAndDevices
            Label_Feature_2.Text = My.Resources.GlobalString.frmTrialReminder_frmTrialReminder_Load_DownloadVideosFrom1000OnlineVideoSites
            Label_Feature_3.Text = My.Resources.GlobalString.frmTrialReminder_frmTrialReminder_Load_RipAndBurnDVD
            Label_Feature_4.Text = My.Resources.GlobalString.frmTrialReminder_frmTrialReminder_Load_MakePhotoSlideshow
            Label_Feature_5.Text = My.Resources.GlobalString.frmTrialReminder_frmTrialReminder_Load_ConvertFileWithHighSpeedConversion
            Label_Feature_6.Text = My.Resources.GlobalString.frmTrialReminder_frmTrialReminder_Load_FreeTechnicalSupport
        Catch ex As Exception
            ' On failure the error is logged and the form still shows, keeping the designer's
            ' texts.
            MainModule.LogsForm_Add(ex.Message & "  FrmTrialReminder", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

End Class
