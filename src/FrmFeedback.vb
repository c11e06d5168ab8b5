' Shows a feedback form whose Send button is enabled only while the Like or Dislike box holds
' text. On Send, it downloads a remote settings text, decrypts it and reads it with GetTag. If
' those settings allow it and a stored send counter is low enough, it builds a report of app,
' activation, OS, screen, processor, memory and disk details plus the user's text. The report is
' sent as an escaped query string to the link named in the settings. Whether sending succeeds, is
' skipped or fails, the user is thanked and the form closes.
Imports System.IO
Imports System.Net
Imports System.Management

Public Class FrmFeedback
    Private Sub Timer_CheckEmpty_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_CheckEmpty.Tick
        ' Trim makes whitespace-only input count as empty, so at least one box needs a visible
        ' character.
        If (Trim(TextBox_Like.Text) = "") And (Trim(TextBox_Dislike.Text) = "") Then
            Button_Send.Enabled = False
        Else
            Button_Send.Enabled = True
        End If

    End Sub
    Private Sub Button_Send_Click(sender As System.Object, e As System.EventArgs) Handles Button_Send.Click

        Try
            If Not VideoConverterPro.Activate.CheckInternetConnection Then
                System.Windows.Forms.MessageBox.Show(My.Resources.GlobalString.frmDownload_StartDownload_YouNeedToBeConnectedToTheInternet, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' Holds the raw server response, then the decrypted tag text that GetTag reads.
            Dim wscCode As String

            ' Forces TLS 1.2 for both downloads made by this handler.
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            wscCode = New WebClient().DownloadString(My.Settings.SendEmailSettingLink)

            ' The first 20 characters of the response are passed as the second argument, with the
            ' rest as the first; a 50-character response gives a 20-character key part and 30
            ' characters of ciphertext.
            wscCode = VideoConverterPro.Activate.GetDecryptedString(Strings.Right(wscCode, Len(wscCode) - 20), Strings.Left(wscCode, 20))

            ' The counter allows sends while it is 0 through 10, so at most 11 sends; an empty
            ' setting gives Val 0. The tag must be exactly "True", with case and spacing matching.
            If Val(My.Settings.FeedBack_Time) <= 10 And Trim(wscCode) <> "" And GetTag(wscCode, "SendFeedback", "") = "True" Then

                ' Incremented before the report is built, so a later failed request still uses up
                ' one send.
                My.Settings.FeedBack_Time = Val(My.Settings.FeedBack_Time) + 1

                ' Disables the clicked button so a second click cannot start another send.
                sender.Enabled = False

                Dim _FormCommand As String

                Dim _ProcessorName As String = ""
                Dim _ProcessorSpeed As String = ""
                Dim _InstalledRAM As String = ""
                Dim _HardDisk As String = ""

                Dim ScreenRes As String
                ScreenRes = Screen.PrimaryScreen.Bounds.Width.ToString & "x" & Screen.PrimaryScreen.Bounds.Height.ToString

                Dim ObjMOS As ManagementObjectSearcher
                Try

                    ObjMOS = New ManagementObjectSearcher("select * from Win32_Processor")
                    ' Each processor object overwrites the fields, so with several only the last
                    ' one's values remain.
                    For Each ObjMO As ManagementBaseObject In ObjMOS.Get
                        _ProcessorName = ObjMO("Name").ToString

                        _ProcessorSpeed = ObjMO("MaxClockSpeed").ToString
                        _InstalledRAM = My.Computer.Info.TotalPhysicalMemory.ToString
                        _HardDisk = ObjMO("ProcessorId").ToString
                    Next

                Catch ex As Exception
                    ' On a WMI failure the values keep their empty defaults and the report is
                    ' still sent.
                    LogsForm_Add(ex.Message & ". " & vbNewLine, LogsSection.ErrorMsg)
                End Try

                ' The system folder is empty under Mono: with a separator after it, its root is "/" there.
                _FormCommand = My.Application.Info.ProductName & ". " &
                               "Version: " & My.Application.Info.Version.ToString & ". " & vbNewLine &
                               VideoConverterPro.Activate.IsAppActivated.ToString & ", " &
                               VideoConverterPro.Activate.GetActivationInfo & ". " & vbNewLine &
                               GetOSVersion() & ". " &
                               "OSLanguage: " & Original_OS_Language & ". " & vbNewLine &
                               "Application Language: " & My.Application.Culture.TwoLetterISOLanguageName & " " &
                               GetAntivirus() & ". " &
                               "Firewall: " & GetFirewall() & ", " &
                               ScreenRes & ", " &
                               "ColorQuality: " & Screen.PrimaryScreen.BitsPerPixel.ToString & ". " & vbNewLine &
                               "Name: " & _ProcessorName & ", " &
                               _ProcessorSpeed & ", " &
                               "AmountOfCores: " & Environment.ProcessorCount.ToString & ", " &
                               "MaxClockSpeed: " & ProcessorSpeed() & ", " &
                               "TotalPhysicalMemory: " & _InstalledRAM & ", " &
                               "Capacity: " & MediaTools.RoundObjectSize(MediaTools.BytesConvert(_HardDisk)) & ". " & vbNewLine &
                               "FreeSpace(" & Path.GetPathRoot(Environment.SystemDirectory & Path.DirectorySeparatorChar).ToString &
                               GetDriveFreeSize(Path.GetPathRoot(Environment.SystemDirectory & Path.DirectorySeparatorChar).ToString, ShowDiscSize.ConvertedSize) & ". " & vbNewLine &
                               "Like: " & TextBox_Like.Text & ", " &
                               "Dislike: " & TextBox_Dislike.Text & ", " &
                               "Email: " & TextBox_Email.Text & ", "

                Dim _Link As String

                ' EscapeDataString lets the multi-line report, with its colons, commas and line
                ' breaks, travel as one query value.
                _Link = GetTag(wscCode, "Link", "") & "?FormCommand=" & Uri.EscapeDataString(_FormCommand)

                Call New WebClient().DownloadString(_Link)

            End If

        Catch ex As Exception
            ' Any failure above, including a failed download or decryption, lands here and is only
            ' logged.
            LogsForm_Add(ex.Message & ". " & vbNewLine, LogsSection.ErrorMsg)
        End Try

        ' Shown on every path, including when the settings or counter blocked sending.
        System.Windows.Forms.MessageBox.Show(My.Resources.GlobalString.frmFeedback_Button_Send_Click_ThankYouForTakingTheTimeToSendUsFeedback, "", MessageBoxButtons.OK, MessageBoxIcon.None)

        Me.Close()

    End Sub


    Private Sub FrmFeedback_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' Frees the form's resources once it has closed.
        Me.Dispose()

    End Sub

    Private Sub FrmFeedback_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then

            Me.Close()

        End If

    End Sub


    Private Sub FrmFeedback_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' Starts the polling that keeps Button_Send in step with the two text boxes.
        Timer_CheckEmpty.Enabled = True

        Label_Dislike.Text = My.Resources.GlobalString.frmFeedback_frmFeedback_Load_TellUsWhatYouDidnTLikeOrWhatWentWrong

        Label_Like.Text = My.Resources.GlobalString.frmFeedback_frmFeedback_Load_TellUsWhatYouLiked

        Me.Text = My.Resources.GlobalString.frmFeedback_frmFeedback_Load_Feedback

        Label_Top.Text = My.Resources.GlobalString.frmFeedback_frmFeedback_Load_WeAppreciateYourFeedback

        Label_Email.Text = My.Resources.GlobalString.frmFeedback_frmFeedback_Load_EmailAddressOptional

        Button_Send.Text = My.Resources.GlobalString.frmFeedback_frmFeedback_Load_Send

    End Sub

    ''' <summary>
    ''' Returns the text after "NAME:" on the first CRLF-separated line that contains it, or
    ''' DefaultValue when nothing matches or the value is blank.
    ''' </summary>
    Private Function GetTag(ByVal TagsListData As String, ByVal TagName As String, Optional ByVal DefaultValue As String = "-1") As String
        Dim _Result As String = DefaultValue

        Try
            Dim AllTagsArray As String() = Split(TagsListData, vbCrLf)
            Dim i As Integer = 0
            Dim TagLine As String = ""
            While i < AllTagsArray.Length
                TagLine = AllTagsArray(i)
                ' The tag name is upper-cased, so "SendFeedback" matches only lines containing
                ' "SENDFEEDBACK:".
                If TagLine.Contains(UCase(TagName) & ":") Then
                    ' Replace removes only the tag text and keeps the rest untrimmed, so
                    ' "SENDFEEDBACK: True" yields " True", which the "True" check in
                    ' Button_Send_Click rejects.
                    _Result = TagLine.Replace(UCase(TagName) & ":", "")
                    Exit While
                End If
                i = i + 1
            End While
        Catch ex As Exception
            _Result = Trim(DefaultValue)
        End Try

        ' A value of only spaces falls back to DefaultValue untrimmed, so the default "-1" is
        ' returned as is.
        If Trim(_Result) = "" Then
            _Result = DefaultValue
        End If

        Return _Result
    End Function

End Class
