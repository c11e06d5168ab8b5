' Lets the user enter a video page URL, asks a DownloadControl for the list of file names behind
' it, and downloads those items one at a time into a folder under the system temp path.
' StartDownload fetches the list once into PlayList and starts the item at PlayListIndex. The
' Download_Completed handler hands the finished file to MediaTools.AddFile, then either calls
' StartDownload again for the next index or closes the form. FormElementsStatus switches the
' controls between the four FormStatus modes. DownloadIsCancelled and DoNotCloseForm are shared
' with the closing handler so that a closing form skips UI resets and error boxes.
Imports System.Net

Public Class FrmDownload
    ''' <summary>
    ''' Created and wired to its progress, completion and log events in FrmDownload_Load, so every
    ''' other member assumes Load has already run.
    ''' </summary>
    Dim Download As DownloadControl
    ''' <summary>
    ''' Set only when the form is closing; the error paths check it so they do not touch controls or
    ''' show message boxes on a form that is going away.
    ''' </summary>
    Dim DownloadIsCancelled As Boolean = False
    Dim DownloadFileName As String = ""
    ''' <summary>
    ''' Not read anywhere in this form.
    ''' </summary>
    Dim TrialTotalDownload As Integer = 5
    ''' <summary>
    ''' True only in the Updating mode, where FrmDownload_FormClosing cancels any attempt to close
    ''' the form.
    ''' </summary>
    Dim DoNotCloseForm As Boolean = False

    ' Support for playlist download
    Dim PlayList As String
    ''' <summary>
    ''' Zero-based position of the current item in PlayList; it is shown to the user as one-based.
    ''' </summary>
    Dim PlayListIndex As Integer = 0
    Dim PlayListTotal As Integer = 0

    Enum FormStatus
        Idle = 0
        Downloading = 1
        Analyzing = 2
        Updating = 3
    End Enum

    ''' <summary>
    ''' Sets up the controls for one mode. The button's Tag ("Download" or "Cancel") is what
    ''' Button_Download_Click reads to decide what a click means. Any error is swallowed so that a
    ''' mode change never breaks the caller.
    ''' </summary>
    Private Sub FormElementsStatus(ByVal Status As FormStatus)
        Try

            Select Case Status
                Case FormStatus.Idle
                    ' The link-checking timer runs only while idle, so it cannot re-enable the
                    ' button during Analyzing or Updating, where the button is disabled.
                    Timer_CheckLink.Enabled = True
                    Label_Percent.Text = ""
                    Label_Percent.Visible = False
                    ProgressBar_Download.Visible = False
                    Button_Download.Text = My.Resources.GlobalString.frmDownload_frmDownload_Load_Download
                    Button_Download.Tag = "Download"
                    Button_Download.Image = My.Resources.add_url_download
                    Button_Download.Enabled = True
                    TextBox_URL.Enabled = True
                    DoNotCloseForm = False
                Case FormStatus.Downloading
                    Timer_CheckLink.Enabled = False
                    ' A single-item list shows a plain percentage; longer lists also show the item
                    ' number and the list count.
                    If PlayListTotal = 1 Then
                        Label_Percent.Text = My.Resources.GlobalString.frmDownload_FormElementsStatus_Downloading & " 0%"
                    Else
                        Label_Percent.Text = My.Resources.GlobalString.frmDownload_FormElementsStatus_DownloadingPlaylist & " " & PlayListIndex + 1.ToString() & " / " & PlayListTotal.ToString() & " - 0%"
                    End If
                    Label_Percent.Visible = True
                    ProgressBar_Download.Value = 0
                    ProgressBar_Download.Style = ProgressBarStyle.Blocks
                    ProgressBar_Download.Visible = True
                    Button_Download.Text = My.Resources.GlobalString.frmActivate_frmActivateKey_Load_Cancel
                    Button_Download.Tag = "Cancel"
                    Button_Download.Image = My.Resources.add_url_cancel
                    Button_Download.Enabled = True
                    TextBox_URL.Enabled = False
                    DoNotCloseForm = False
                Case FormStatus.Analyzing
                    Timer_CheckLink.Enabled = False
                    Label_Percent.Text = My.Resources.GlobalString.frmDownload_FormElementsStatus_Analyzing
                    Label_Percent.Visible = True
                    ' Marquee style shows activity with no known progress while the item list is
                    ' being fetched.
                    ProgressBar_Download.MarqueeAnimationSpeed = 30
                    ProgressBar_Download.Style = ProgressBarStyle.Marquee
                    ProgressBar_Download.Visible = True
                    Button_Download.Enabled = False
                    TextBox_URL.Enabled = False
                    DoNotCloseForm = False
                Case FormStatus.Updating
                    Timer_CheckLink.Enabled = False
                    Label_Percent.Text = My.Resources.GlobalString.frmDownload_FormElementsStatus_Updating
                    Label_Percent.Visible = True
                    ProgressBar_Download.MarqueeAnimationSpeed = 30
                    ProgressBar_Download.Style = ProgressBarStyle.Marquee
                    ProgressBar_Download.Visible = True
                    Button_Download.Enabled = False
                    TextBox_URL.Enabled = False
                    DoNotCloseForm = True
            End Select
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Makes one request to the home URL to confirm the server can be reached. Only a WebException
    ''' is turned into False; any other exception reaches StartDownload's catch block.
    ''' </summary>
    Private Function CheckInternetConnection() As Boolean
        Try
            ' Sets TLS 1.2 for the whole process, so later web requests from this application use
            ' it too.
            System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            WebRequest.Create(My.Settings.URL_Home).GetResponse().Close()
        Catch ex As WebException
            LogsForm_Add(ex.Message + vbNewLine & "Could not connect to the server", LogsSection.ErrorMsg)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' The same button starts or cancels, depending on the Tag set by FormElementsStatus.
    ''' </summary>
    Private Sub Button_Download_Click(sender As Object, e As EventArgs) Handles Button_Download.Click
        Try
            ' Start download or cancel
            If sender.Tag = "Download" Then
                StartDownload()
            ElseIf sender.Tag = "Cancel" Then
                ' After cancelling, the form closes; FrmDownload_FormClosing then finds the
                ' control no longer busy or cancels it again.
                Download.Cancel(False)
                FormElementsStatus(FormStatus.Idle)
                Me.Close()
            End If
        Catch ex As Exception
            ' Restore all status
            If DownloadIsCancelled = False Then FormElementsStatus(FormStatus.Idle)
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            LogsForm_Add(ex.Message + " Error: Line 153", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' StartAt is 0 when the user starts a download, and the next list index when
    ''' Download_Completed moves on through a playlist.
    ''' </summary>
    Private Sub StartDownload(Optional ByVal StartAt As Integer = 0)
        Try
            ' Sanity check, the download button should be disable if no URL is defined ... just in case
            Dim URL As String
            Dim Extension As String
            Dim result As DialogResult
            Dim PlayListLines() As String
            Dim FileName As String
            Dim TempPath As String

            If CheckInternetConnection() = False Then
                MessageBox.Show(My.Resources.GlobalString.frmDownload_StartDownload_YouNeedToBeConnectedToTheInternet, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            URL = TextBox_URL.Text

            ' Extension is default
            Extension = ""

            ' If URL is not valid
            If URL.Length < 12 Then
                MessageBox.Show(My.Resources.GlobalString.FrmDownload_StartDownload_TheURLIsNotValid,
                                "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' The trial reminder appears only for a user-started download (StartAt = 0), so later
            ' playlist items are not interrupted. OK opens activation and goes on only if
            ' activation then succeeds, Cancel stops the download, and any other result goes on as
            ' a trial.
            If VideoConverterPro.Activate.App_IsActivated <> VideoConverterPro.Activate.LicenseReportType.Activated And StartAt = 0 Then
                result = New FrmTrialReminder().ShowDialog(Me)
                If result = DialogResult.OK Then
                    My.Forms.FrmActivate.ShowDialog(Me)
                    If VideoConverterPro.Activate.IsAppActivated() <> VideoConverterPro.Activate.LicenseReportType.Activated Then
                        Exit Sub
                    End If
                ElseIf result = DialogResult.Cancel Then
                    Exit Sub
                End If
            End If

            If PlayList = "" Then
                ' Get video and/or audio info from web
                FormElementsStatus(FormStatus.Analyzing)
                PlayList = Download.GetInfo(DownloadControl.DownloadInfo.FileName, URL, Extension)
                PlayListLines = Split(PlayList, vbLf)

                ' If the info fail to load, print Error
                If Trim(PlayListLines(0)) = "" Then
                    If Not DownloadIsCancelled Then
                        FormElementsStatus(FormStatus.Idle)
                        MessageBox.Show(My.Resources.GlobalString.frmDownload_StartDownload_FailedToObtainVideoInformation, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        LogsForm_Add("Failed to obtain the video information from: " & URL & ".", LogsSection.ErrorMsg)
                        TextBox_URL.SelectAll()
                        TextBox_URL.Focus()
                        PlayList = ""
                        PlayListTotal = 0
                        PlayListIndex = 0
                    End If
                    Exit Sub
                End If

                ' Count minus one leaves out the element after the last line feed. For example,
                ' "a.mp4" & vbLf & "b.mp4" & vbLf splits into three elements and gives a total of
                ' 2.
                PlayListTotal = PlayListLines.Count() - 1
                PlayListIndex = 0
            End If

            If Not DownloadIsCancelled Then
                Dim PlayListItems() As String = Split(PlayList, vbLf)
                ' On a continuation call this moves to the requested item; on the first call the
                ' index stays at the 0 set above.
                If StartAt <> 0 Then PlayListIndex = StartAt
                ' Removes any carriage return left over from CR+LF line endings, so it does not
                ' end up in the file path.
                FileName = Replace(PlayListItems(PlayListIndex), vbCr, "", 1, -1, CompareMethod.Text)

                If Trim(FileName) <> "" Then
                    ' Add full filename
                    TempPath = System.IO.Path.Combine(System.IO.Path.GetTempPath(), My.Settings.TempFolder)
                    ' Makes sure the temp subfolder exists before the download writes into it.
                    If My.Computer.FileSystem.DirectoryExists(TempPath) = False Then My.Computer.FileSystem.CreateDirectory(TempPath)

                    ' A counter stored as text: Val turns it into a number (Val of an empty string
                    ' is 0, so the first pass stores "1"), adds one, and stores it back as a
                    ' string.
                    My.Settings.DownloadTime = CStr(Val(My.Settings.DownloadTime) + 1)
                    DownloadFileName = System.IO.Path.Combine(TempPath, FileName)

                    ' A single item is started with an empty fourth argument; playlist items get
                    ' their one-based position instead.
                    If PlayListTotal = 1 Then
                        Download.Start(URL, DownloadFileName, Extension, "")
                    Else
                        Download.Start(URL, DownloadFileName, Extension, PlayListIndex + 1.ToString())
                    End If

                    ' Switching to Downloading here also resets the bar to 0 for each new playlist
                    ' item.
                    FormElementsStatus(FormStatus.Downloading)
                End If
            End If

        Catch ex As Exception
            ' Any failure resets the list as well as the UI, so the next attempt fetches fresh
            ' information.
            If Not DownloadIsCancelled Then
                FormElementsStatus(FormStatus.Idle)
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                LogsForm_Add(ex.Message & vbNewLine & "Error: Line 221", LogsSection.ErrorMsg)
                PlayList = ""
                PlayListTotal = 0
                PlayListIndex = 0
            End If
        End Try
    End Sub

    Private Sub FrmDownload_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' While updating, closing is refused. Otherwise the cancelled flag is set before the
            ' download is cancelled, so the handlers that follow skip their UI work.
            If DoNotCloseForm = True Then
                e.Cancel = True
                Exit Sub
            Else
                DownloadIsCancelled = True
                If Download.IsBusy() Then
                    Download.Cancel(False)
                End If
                Timer_CheckLink.Enabled = False
                Me.Dispose()
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message & vbNewLine & "Error: Line 245", LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub FrmDownload_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub FrmDownload_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Download = New DownloadControl

            AddHandler Download.Download_Progress, AddressOf Download_ProgressChanged
            AddHandler Download.Download_Completed, AddressOf Download_Completed
            AddHandler Download.Download_Log, AddressOf Download_Log

            ' If there is a link in the clipboard, use it and hide the example
            If InStr(Clipboard.GetText, "youtu", CompareMethod.Text) <> 0 Or InStr(Clipboard.GetText, "vimeo", CompareMethod.Text) <> 0 Then
                TextBox_URL.Text = Clipboard.GetText
                Label_Example.Visible = False
            End If

            ' Set Ui status
            FormElementsStatus(FormStatus.Idle)

            ' Load current language settings
            Me.Text = My.Resources.GlobalString.frmMain_frmMain_Load_AddURLMenu
            Button_Download.Text = My.Resources.GlobalString.frmDownload_frmDownload_Load_Download
            Label_URL.Text = My.Resources.GlobalString.frmDownload_frmDownload_Load_EnterTheURLOfTheVideoYouWantToDownload

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
            LogsForm_Add(ex.Message & "Error: Line 310", LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub Download_Log(ByVal LogString As String)
        Try
            LogsForm_Add(LogString, LogsSection.DownloadLog)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the DownloadControl's worker finishes. A cancelled run does nothing here, so a
    ''' cancel neither adds a file nor moves on through the list.
    ''' </summary>
    Private Sub Download_Completed(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        Dim VideoFormatNearby() As String
        Dim TempFileName As String

        Try
            If e.Cancelled = False Then
                If PlayListTotal = 1 Then
                    Label_Percent.Text = My.Resources.GlobalString.frmDownload_FormElementsStatus_Downloading & " 100%"
                Else
                    Label_Percent.Text = My.Resources.GlobalString.frmDownload_FormElementsStatus_DownloadingPlaylist & " " & PlayListIndex + 1.ToString() & " / " & PlayListTotal.ToString() & " - 100%"
                End If
                ProgressBar_Download.Value = 100

                ' Add downloaded to the OpenFiles function.
                VideoFormatNearby = Split(".mp4;.webm;.mkv;.m4a;.mp3", ";", -1, CompareMethod.Text)
                For i As Integer = 0 To UBound(VideoFormatNearby) Step +1
                    TempFileName = System.IO.Path.ChangeExtension(DownloadFileName, VideoFormatNearby(i))
                    If My.Computer.FileSystem.FileExists(TempFileName) = False Then Continue For
                    ' The single path is wrapped in the string array that AddFile
                    ' takes.
                    MediaTools.AddFile(New String() {TempFileName}, True)
                    Exit For
                Next

                ' With PlayListTotal = 3, the item at index 2 gives 2 + 1 >= 3, so the form
                ' closes; indexes 0 and 1 go on to the next item.
                If PlayListIndex + 1 >= PlayListTotal Then
                    ' Restore all status
                    FormElementsStatus(FormStatus.Idle)
                    Me.Close()
                Else
                    ' Download the next item of the playlist
                    PlayListIndex += 1
                    ' Passing an index other than zero skips the trial reminder and reuses the
                    ' stored PlayList.
                    StartDownload(PlayListIndex)
                End If
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message & " The download was completed. Error: Line 360", LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub Download_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        Dim Percent As Integer

        Try
            Percent = e.ProgressPercentage()

            ' The value is clamped to 0 through 100, because setting a ProgressBar's Value outside
            ' its Minimum and Maximum throws ArgumentOutOfRangeException.
            If Percent < 0 Then
                Percent = 0
            End If
            If Percent > 100 Then
                Percent = 100
            End If

            ProgressBar_Download.Value = Percent

            If PlayListTotal = 1 Then
                Label_Percent.Text = My.Resources.GlobalString.frmDownload_FormElementsStatus_Downloading + " " + Percent.ToString() + "%"
            Else
                Label_Percent.Text = My.Resources.GlobalString.frmDownload_FormElementsStatus_DownloadingPlaylist & " " & PlayListIndex + 1.ToString() & " / " & PlayListTotal.ToString() & " - " & Percent.ToString() & "%"
            End If

        Catch ex As Exception
            LogsForm_Add(ex.Message & " Error: Line 400", LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub Timer_CheckLink_Tick(sender As Object, e As EventArgs) Handles Timer_CheckLink.Tick
        Try
            ' If the URL box is empty then disable the download button
            If Trim(TextBox_URL.Text) = "" And Button_Download.Enabled = True Then
                Button_Download.Enabled = False
                Label_Example.Visible = True
                Exit Sub
            ElseIf Trim(TextBox_URL.Text) <> "" And Button_Download.Enabled = False Then
                Button_Download.Enabled = True
                Label_Example.Visible = False
                Exit Sub
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message & " Error: Line 444", LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub TextBox_URL_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox_URL.KeyDown
        ' The text box is disabled outside the Idle mode, so Enter can only start a download while
        ' nothing else is running.
        If e.KeyCode = Keys.Enter And Trim(TextBox_URL.Text) <> "" Then
            StartDownload()
        End If
    End Sub
End Class
