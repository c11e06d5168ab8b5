Imports System.Reflection
Imports System.Threading

''' <summary>
''' Add from URL, preferences, activation, trial reminder, updates, feedback,
''' about and links, closing; against the web stand-in that tests/run.sh starts.
''' </summary>
<Collection("Program")>
Public Class ServicesTests
    ''' <summary>
    ''' Base address of the local web server that the tests point the program at; clip and error
    ''' URLs are built by appending a file name, as in Site &amp; "clip.mp4".
    ''' </summary>
    Private Shared ReadOnly Site As String = "http://127.0.0.1:8642/"
    ''' <summary>
    ''' The program's shared settings object, so values the forms store are read here directly, with
    ''' no reload.
    ''' </summary>
    Private Shared ReadOnly Settings As Global.VideoConverterPro.My.MySettings = Global.VideoConverterPro.My.MySettings.Default

    ' --- Jobs ---

    <Fact>
    Public Sub AddUrl_DownloadsTheServedClipIntoTheTempFolderAndHandsItToTheList()
        ' FileList belongs to the program's thread, so it is emptied there. Clear returns a
        ' Boolean only because OnUi takes a Func.
        OnUi(Function() Clear())
        ' The downloader's file name for clip.mp4. Deleting it first means the File.Exists check
        ' below can only pass for this run's download; File.Delete does nothing when the file is
        ' missing.
        Dim Target As String = Path.Combine(Path.GetTempPath(), Settings.TempFolder, "clip [clip].mp4")
        File.Delete(Target)
        Dim Download As FrmDownload = OpenDownload(Site & "clip.mp4")
        Click(Download.Button_Download)
        ' The program is not activated, so a trial reminder comes before every download; Continue
        ' lets the download go on.
        Click(WaitForForm(Of FrmTrialReminder)().Button_Continue)
        ' The dialog closes once the clip is handed to the list (MediaTools.AddFile); a message
        ' the list shows on the way is answered.
        WaitUntil(Function()
                      ' The condition is polled every 100 ms for up to 60 seconds, and any message
                      ' box is answered on each pass so the dialog can finish closing.
                      If FindMessageBox() IsNot Nothing Then CloseMessageBox()
                      Return Download.IsDisposed
                  End Function, 60)
        Assert.True(File.Exists(Target))
        ' Comparing lengths with the served file under WEB_STUB_ROOT shows that the whole clip
        ' arrived, not just a created file.
        Assert.Equal(New FileInfo(Path.Combine(Environment.GetEnvironmentVariable("WEB_STUB_ROOT"), "clip.mp4")).Length, New FileInfo(Target).Length)
        ' The clip is a row, and the wait window shown while it was added is gone.
        Assert.Equal(1, OnUi(Function() MainModule.FileList.Count))
        ' Checks visibility, not presence, because a hidden wait form may remain in OpenForms.
        Assert.False(OnUi(Function() Application.OpenForms.OfType(Of frmWait).Any(Function(Form) Form.Visible)))
    End Sub

    <Fact>
    Public Sub Preferences_OkStoresAndAppliesTheChoices_DefaultResetsThem()
        ' Remembers the stored language (Nothing when absent) so that Finally can put the registry
        ' back as it was.
        Dim Before As Object = My.Computer.Registry.GetValue(Settings.RegistryPath, "Language", Nothing)
        Try
            Dim Preferences As FrmPreferences = OpenFromMenu(Of FrmPreferences)(Main.PreferencesMenu)
            OnForm(Preferences, Sub()
                                    ' Index 6 is the entry that the assertions below expect to
                                    ' store "Deutsch (German)" and switch the culture to de-DE.
                                    Preferences.ComboBox_Languages.SelectedIndex = 6
                                    Preferences.Chk_CheckUpdates.Checked = False
                                    Preferences.RadioButton_Overwrite.Checked = True
                                    Preferences.Chk_SendReport.Checked = False
                                End Sub)
            Click(Preferences.Button_OK)
            WaitUntil(Function() Preferences.IsDisposed)
            Assert.Equal("Deutsch (German)", My.Computer.Registry.GetValue(Settings.RegistryPath, "Language", Nothing))
            ' Both the culture and the UI culture are read on the program's thread, e.g. "de-DE
            ' de-DE".
            Assert.Equal("de-DE de-DE", UiCulture())
            Assert.Equal({"False", "Overwrite", "False"}, {Settings.Setting_AutomaticallyCheckUpdate, Settings.Setting_OutputFileNameAction, Settings.SendReport})
            ' The program ends: what it saves, the settings of its next start read, untouched ones too.
            GetType(Global.VideoConverterPro.My.MySettings).GetMethod("AutoSaveSettings", BindingFlags.Static Or BindingFlags.NonPublic).Invoke(Nothing, {Nothing, EventArgs.Empty})
            ' A fresh MySettings reads what was persisted, as the next start would. FeedBack_Time,
            ' which this test never set, must still come back as "0".
            Dim Restarted As New Global.VideoConverterPro.My.MySettings()
            Assert.Equal({"False", "Overwrite", "False", "0"}, {Restarted.Setting_AutomaticallyCheckUpdate, Restarted.Setting_OutputFileNameAction, Restarted.SendReport, Restarted.FeedBack_Time})

            ' Reopening must show the stored language again, at index 6.
            Preferences = OpenFromMenu(Of FrmPreferences)(Main.PreferencesMenu)
            Assert.Equal(6, OnForm(Preferences, Function() Preferences.ComboBox_Languages.SelectedIndex))
            ' Default resets the three choices to True, Rename and True. Index 3 is then picked so
            ' that OK switches the cultures to en-US.
            Click(Preferences.Button_Default)
            OnForm(Preferences, Sub() Preferences.ComboBox_Languages.SelectedIndex = 3)
            Click(Preferences.Button_OK)
            WaitUntil(Function() Preferences.IsDisposed)
            Assert.Equal("en-US en-US", UiCulture())
            Assert.Equal({"True", "Rename", "True"}, {Settings.Setting_AutomaticallyCheckUpdate, Settings.Setting_OutputFileNameAction, Settings.SendReport})
        Finally
            ' RegistryPath starts with "HKEY_CURRENT_USER\". Mid is 1-based, so Len + 1 drops that
            ' prefix, and TrimEnd removes a trailing backslash to give the subkey name. ?. skips a
            ' missing key, and DeleteValue with False ignores a missing value.
            If Before Is Nothing Then
                Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Mid(Settings.RegistryPath, Len("HKEY_CURRENT_USER\") + 1).TrimEnd("\"c), True)?.DeleteValue("Language", False)
            Else
                My.Computer.Registry.SetValue(Settings.RegistryPath, "Language", Before)
            End If
        End Try
    End Sub

    <Fact>
    Public Sub Activate_RefusesTheKeyAndTheProgramStaysNotActivated()
        ' Mark is the log length before the clicks, so later searches only see entries written by
        ' this test.
        Dim Activation As FrmActivate = OpenFromMenu(Of FrmActivate)(Main.ActivateToolStripMenuItem)
        Dim Mark As Integer = StubsLog().Length
        Click(Activation.Button_BuyNow)
        ' Buy Now must hand the buy address to the browser.
        WaitForBrowser(Mark, Settings.URL_Buy_App)
        OnForm(Activation, Sub() Activation.TextBox_Code.Text = "ABCDE-12345-FGHIJ")
        Click(Activation.Button_Activate)
        ' The refusal message for the made-up key is answered.
        CloseMessageBox()
        ' After a refusal the form re-enables Activate and shows the code box again; Cancel waits
        ' for that state.
        WaitUntil(Function() OnForm(Activation, Function() Activation.Button_Activate.Enabled And Activation.TextBox_Code.Visible))
        Click(Activation.Button_Cancel)
        WaitUntil(Function() Activation.IsDisposed)
        ' Both the cached state and a fresh check of the stored licence must remain NotActivated.
        Assert.Equal(VideoConverterPro.Activate.LicenseReportType.NotActivated, VideoConverterPro.Activate.App_IsActivated)
        Assert.Equal(VideoConverterPro.Activate.LicenseReportType.NotActivated, VideoConverterPro.Activate.IsAppActivated())
        ' The Activate menu stays offered while not activated.
        Assert.True(OnUi(Function() Main.ActivateToolStripMenuItem.Visible))
    End Sub

    <Fact>
    Public Sub TrialReminder_ActivateOpensActivationCloseCancelsBuyNowOpensTheBuyPageAndGoesOn_BeforeADownload()
        OnUi(Function() Clear())
        ' Deleting the earlier clip means the final GET check cannot be satisfied by a leftover
        ' file.
        File.Delete(Path.Combine(Path.GetTempPath(), Settings.TempFolder, "clip [clip].mp4"))
        Dim Mark As Integer = StubsLog().Length
        Dim Download As FrmDownload = OpenDownload(Site & "clip.mp4")
        Try
            Click(Download.Button_Download)
            ' Activate on the reminder opens the activation form, and cancelling it must leave the
            ' download unstarted, with the button Tag still "Download".
            Click(WaitForForm(Of FrmTrialReminder)().Button_Activate)
            Dim Activation As FrmActivate = WaitForForm(Of FrmActivate)()
            Click(Activation.Button_Cancel)
            WaitUntil(Function() Activation.IsDisposed)
            ' Still not activated: nothing is downloaded.
            Assert.Equal("Download", OnForm(Download, Function() Download.Button_Download.Tag))

            Click(Download.Button_Download)
            Dim Reminder As FrmTrialReminder = WaitForForm(Of FrmTrialReminder)()
            ' Close is posted only once the reminder is the active window, the same rule Click
            ' follows. Closing the window this way must cancel, like the Activate path did.
            WaitUntil(Function() OnUi(Function() Form.ActiveForm Is Reminder))
            Post(Reminder, Sub() Reminder.Close())
            WaitUntil(Function() OnUi(Function() Not Reminder.Visible))
            Assert.Equal("Download", OnForm(Download, Function() Download.Button_Download.Tag))
            ' No request for the clip since Mark proves neither cancelled path reached the server.
            Assert.DoesNotContain("http GET /clip.mp4", StubsLog().Substring(Mark))

            Click(Download.Button_Download)
            ' Buy Now both opens the buy page and lets the download proceed, which the GET check
            ' below confirms.
            Click(WaitForForm(Of FrmTrialReminder)().Button_BuyNow)
            WaitForBrowser(Mark, Settings.URL_Buy_App)
            WaitUntil(Function()
                          If FindMessageBox() IsNot Nothing Then CloseMessageBox()
                          Return Download.IsDisposed
                      End Function, 60)
            Assert.Contains("http GET /clip.mp4", StubsLog().Substring(Mark))
        Finally
            ' Only a dialog still open after a failure needs closing here.
            If Not Download.IsDisposed Then CloseForm(Download)
        End Try
    End Sub

    <Fact>
    Public Sub CheckForUpdates_SaysUpToDateForThisVersion_OffersANewerOne()
        Dim Version As String = GetType(FrmMain).Assembly.GetName().Version.ToString
        Try
            ' The update check reads this version from the served .inf file.
            WriteUpdateFile(Version)
            Click(Main.CheckForUpdatesMenu)
            ' An equal version yields a one-button (OK) message.
            Assert.Equal(1, CloseMessageBox())
            WriteUpdateFile("9" & Version)
            Click(Main.CheckForUpdatesMenu)
            ' Yes/No: download the newer version?
            Assert.Equal(2, CloseMessageBox(DialogResult.No))
        Finally
            ' Restores the current version so other tests do not meet an update offer.
            WriteUpdateFile(Version)
        End Try
    End Sub

    <Fact>
    Public Sub Feedback_SendsTheTextToTheFeedbackServerAndThanksTheUser()
        ' A GUID makes the text unique, so the log match can only come from this send.
        Dim Text As String = "liked-" & Guid.NewGuid().ToString("N")
        Dim Feedback As FrmFeedback = OpenFromMenu(Of FrmFeedback)(Main.FeedbackMenu)
        OnForm(Feedback, Sub() Feedback.TextBox_Like.Text = Text)
        ' Send is enabled only once there is text, so the test waits for it.
        WaitUntil(Function() OnForm(Feedback, Function() Feedback.Button_Send.Enabled))
        Click(Feedback.Button_Send)
        CloseMessageBox()
        WaitUntil(Function() Feedback.IsDisposed)
        Assert.Contains("http GET /feedback/send?FormCommand=", StubsLog())
        ' The text arrives URL-encoded after "Like: ", where %3A is the colon and %20 the space.
        Assert.Contains("Like%3A%20" & Text, StubsLog())
    End Sub

    <Fact>
    Public Sub About_ShowsItsArtworkThenItsLinks_EscapeCloses()
        Dim About As frmAbout = OpenFromMenu(Of frmAbout)(Main.AboutMenu)
        ' The links show only after the artwork; the wait allows 20 seconds for that.
        WaitUntil(Function() OnForm(About, Function() About.Button_Site.Visible And About.Button_FaceBook.Visible And About.Label_EULA.Visible), 20)
        Assert.NotNull(PrivateField(About, "SecondImage"))
        Dim Mark As Integer = StubsLog().Length
        ' The private link handler is invoked through reflection with an empty link, posted so the
        ' browser launch does not block the test thread.
        Post(About, Sub() About.GetType.GetMethod("Label_EULA_LinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(About, {About.Label_EULA, New LinkLabelLinkClickedEventArgs(Nothing)}))
        WaitForBrowser(Mark, Settings.URL_Policy)
        ' Links and addresses are paired by index.
        ClickLinks({About.Button_FaceBook, About.Button_Twitter, About.Button_GPlus, About.Button_Site}, {Settings.URL_Facebook, Settings.URL_Twitter, Settings.URL_GPlus, Settings.URL_Home})
        ' Escape goes through the key handler only once About is the active window again after the
        ' browser launches.
        WaitUntil(Function() OnUi(Function() Form.ActiveForm Is About))
        Post(About, Sub() About.GetType.GetMethod("FrmAbout_KeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(About, {About, New KeyEventArgs(Keys.Escape)}))
        WaitUntil(Function() About.IsDisposed)
    End Sub

    <Fact>
    Public Sub Links_HelpMenuSocialAndLogoButtonsOpenTheirPagesInTheBrowser()
        ' Seven controls and seven addresses are paired by index. Menu items are not Controls, so
        ' Click posts them to Main.
        ClickLinks({Main.HelpMenu, Main.ContactSupportMenu, Main.EvlaRixMoreProductMenu, Main.Button_FaceBook, Main.Button_Twitter, Main.Button_GPlus, Main.Button_CompanyLogo},
                   {Settings.URL_Help, Settings.URL_Support, Settings.URL_MoreProduct, Settings.URL_Facebook, Settings.URL_Twitter, Settings.URL_GPlus, Settings.URL_Home})
    End Sub

    <Fact>
    Public Sub Close_WipesTheTempFilesShowsTheOfferAndSendsTheReport()
        ' The originals are kept so that Finally can hand them back to the main form.
        Dim Converter As Object = OnUi(Function() PrivateField(Main, "Converter"))
        Dim Training As Object = OnUi(Function() PrivateField(Main, "TrainingMotion"))
        ' A file under StartupPath's temp folder, which the closing handler must delete (asserted
        ' below).
        Dim Leftover As String = Path.Combine(Application.StartupPath, Settings.TempFolder, "run", "leftover.tmp")
        Directory.CreateDirectory(Path.GetDirectoryName(Leftover))
        File.WriteAllText(Leftover, "")
        Dim Mark As Integer = StubsLog().Length
        Try
            ' The closing handler disposes these: it gets stand-ins of its own, the rest of the
            ' tests keep the originals.
            OnUi(Function() SetField(Main, "Converter", New ConverterControl()))
            OnUi(Function() SetField(Main, "TrainingMotion", New TrainingMotionImage(Main.PictureBox_Training1, TrainingMotionImage.DirectionType.DownUp, 10, 6000, 40)))
            ' An error entry is logged whose text must appear in the report that closing sends.
            MainModule.LogsForm_Add("closing-report-check", LogsSection.ErrorMsg)
            ' The handler is called directly rather than through Close, so the main form stays
            ' open for later tests. BeginInvoke is used because the handler shows a modal offer.
            Main.BeginInvoke(Sub() Main.GetType.GetMethod("FrmMain_FormClosing", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main, {Main, New FormClosingEventArgs(CloseReason.UserClosing, False)}))
            Dim Offer As frmNewOffer = WaitForForm(Of frmNewOffer)()
            ' The ad image is shown once it has been fetched from offers/get.php.
            WaitUntil(Function() OnForm(Offer, Function() Offer.PictureBox_Ads.Image IsNot Nothing))
            Assert.False(File.Exists(Leftover))
            Click(Offer.Button_Close)
            ' The report is sent after the offer closes, so the test waits for the marker to
            ' appear in the log.
            WaitUntil(Function() StubsLog().Substring(Mark).Contains("closing-report-check"))
            Assert.Contains("http GET /offers/get.php", StubsLog().Substring(Mark))
            Assert.Contains("http GET /offers/dontshow.php", StubsLog().Substring(Mark))
        Finally
            ' Restored in Finally, so later tests get the original objects even after a failure.
            OnUi(Function() SetField(Main, "Converter", Converter))
            OnUi(Function() SetField(Main, "TrainingMotion", Training))
        End Try
    End Sub

    ' --- Faults the jobs rest on ---

    <Fact>
    Public Sub IsAppActivated_RefusesNoValueAnEmptyOneAndValuesThatDoNotCheckOut()
        ' Same subkey derivation as in the preferences test: the HKEY_CURRENT_USER prefix and
        ' trailing backslash are stripped.
        Dim Key As String = Mid(Settings.RegistryPath, Len("HKEY_CURRENT_USER\") + 1).TrimEnd("\"c)
        Try
            ' Each value is stored as the key's default (unnamed) value, and every one of them
            ' must check as NotActivated.
            For Each Stored As String In {Nothing, "", "not base64 at all", VideoConverterPro.Activate.GetEncryptedString("ABC-123", ""), VideoConverterPro.Activate.GetEncryptedString("", "")}
                Using RegKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Key)
                    ' Nothing stands for no stored value at all, so it is deleted rather than
                    ' written.
                    If Stored Is Nothing Then RegKey.DeleteValue("", False) Else RegKey.SetValue("", Stored)
                End Using
                Assert.Equal(VideoConverterPro.Activate.LicenseReportType.NotActivated, VideoConverterPro.Activate.IsAppActivated())
            Next
            ' An empty key passes the (hidden, here empty) prefix check and still activates nothing.
            Assert.False(OnUi(Function() VideoConverterPro.Activate.UserActivate("", "")))
            ' UserActivate returning False must also leave the stored licence failing the check.
            Assert.Equal(VideoConverterPro.Activate.LicenseReportType.NotActivated, VideoConverterPro.Activate.IsAppActivated())
        Finally
            ' Removes whatever this test wrote, so later tests start without a stored licence.
            Using RegKey = Microsoft.Win32.Registry.CurrentUser.CreateSubKey(Key)
                RegKey.DeleteValue("", False)
            End Using
        End Try
    End Sub

    <Fact>
    Public Sub Download_ReadsThePercentOfYoutubeDlProgressLines()
        Using Control As New DownloadControl()
            ' GetProcessPercent is private, so it is reached through reflection.
            Dim Percent As MethodInfo = GetType(DownloadControl).GetMethod("GetProcessPercent", BindingFlags.Instance Or BindingFlags.NonPublic)
            ' Per these cases: a download line without a percentage gives 0, 45.2% is cut to 45,
            ' 100.0% gives 100, and a non-download line gives -1.
            Assert.Equal(0, Percent.Invoke(Control, {"[download] Destination: clip [clip].mp4"}))
            Assert.Equal(45, Percent.Invoke(Control, {"[download]  45.2% of   45.08KiB at  Unknown B/s ETA Unknown"}))
            Assert.Equal(100, Percent.Invoke(Control, {"[download] 100.0% of   45.08KiB at  Unknown B/s ETA Unknown"}))
            Assert.Equal(-1, Percent.Invoke(Control, {"[generic] clip: Downloading webpage"}))
        End Using
    End Sub

    <Fact>
    Public Sub AddUrl_AUrlThatServesNothingEndsWithTheFailureMessageAndNoRow()
        OnUi(Function() Clear())
        ' Nothing is served at this path, so the download must fail.
        Dim Download As FrmDownload = OpenDownload(Site & "nothing-here.mp4")
        Try
            Click(Download.Button_Download)
            Click(WaitForForm(Of FrmTrialReminder)().Button_Continue)
            ' The failure message is answered; afterwards the button Tag must be "Download" again
            ' and the list must stay empty.
            CloseMessageBox()
            Assert.Equal("Download", OnForm(Download, Function() Download.Button_Download.Tag))
            Assert.Equal(0, OnUi(Function() MainModule.FileList.Count))
        Finally
            ' CloseForm waits until the dialog is active and then disposed.
            CloseForm(Download)
        End Try
    End Sub

    <Fact>
    Public Sub AutomaticUpdateCheck_IsOnByDefaultAndItsTimerOffersTheNewerVersion()
        ' The declared default, not the current value, which other tests change.
        Assert.Equal("True", CType(Settings.Properties("Setting_AutomaticallyCheckUpdate").DefaultValue, String))
        Dim Version As String = GetType(FrmMain).Assembly.GetName().Version.ToString
        Try
            WriteUpdateFile("9" & Version)
            ' Enabling the timer on the program's thread starts the check without going through
            ' the preferences.
            Main.Invoke(New Action(Sub() Main.Timer_CheckUpdate.Enabled = True))
            Assert.Equal(2, CloseMessageBox(DialogResult.No))
            ' After the check the timer has switched itself off, so the offer is not repeated.
            Assert.False(OnUi(Function() Main.Timer_CheckUpdate.Enabled))
        Finally
            WriteUpdateFile(Version)
        End Try
    End Sub

    ' --- Helpers ---

    Private Shared Function Clear() As Boolean
        MainModule.FileList.RemoveAll()
        Return True
    End Function

    Private Shared Function OpenDownload(URL As String) As FrmDownload
        ' Download is enabled only once the URL box holds text, so OpenDownload waits for that
        ' before returning.
        Click(Main.Button_AddURL)
        Dim Download As FrmDownload = WaitForForm(Of FrmDownload)()
        OnForm(Download, Sub() Download.TextBox_URL.Text = URL)
        WaitUntil(Function() OnForm(Download, Function() Download.Button_Download.Enabled))
        Return Download
    End Function

    Private Shared Function OpenFromMenu(Of T As Form)(Item As ToolStripMenuItem) As T
        ' Clicking the item opens the form, and OpenFromMenu then waits for it to be visible.
        Click(Item)
        Return WaitForForm(Of T)()
    End Function

    ''' <summary>
    ''' Clicks on the control's thread without waiting, as the click may open a modal dialog; the
    ''' click runs in that thread's own context (its culture), as a user's click does.
    ''' </summary>
    Private Shared Sub Click(Target As Object)
        ' Controls post to their own form. Anything else, such as a ToolStripMenuItem, is posted
        ' to Main.
        Dim Owner As Form = If(TypeOf Target Is Control, CType(Target, Control).FindForm(), Main)
        ' A dialog takes clicks once it runs as the active window.
        WaitUntil(Function() OnUi(Function() Form.ActiveForm Is Owner))
        ' Target is late-bound, so one call serves both Button and ToolStripItem, which each have
        ' PerformClick.
        Post(Owner, Sub() Target.PerformClick())
    End Sub

    Private Shared Sub CloseForm(Form As Form)
        ' Like Click, waits for the form to be active before posting Close, then waits until it is
        ' disposed.
        WaitUntil(Function() OnUi(Function() Form.ActiveForm Is Form))
        Post(Form, Sub() Form.Close())
        WaitUntil(Function() Form.IsDisposed)
    End Sub

    ''' <summary>
    ''' Runs a step on the form's thread without waiting (a step that closes a modal dialog).
    ''' </summary>
    Private Shared Sub Post(Form As Form, Step_ As Action)
        ' Suppressing flow keeps the test thread's context, including its culture, out of the
        ' posted step.
        Using ExecutionContext.SuppressFlow()
            Form.BeginInvoke(Step_)
        End Using
    End Sub

    Private Shared Function UiCulture() As String
        Dim Name As String = Nothing
        Using ExecutionContext.SuppressFlow()
            ' Suppressed flow here keeps the test thread's culture from being reported as the
            ' program's.
            Main.Invoke(New Action(Sub() Name = Thread.CurrentThread.CurrentCulture.Name & " " & Thread.CurrentThread.CurrentUICulture.Name))
        End Using
        Return Name
    End Function

    Private Shared Function OnForm(Of TResult)(Form As Form, Step_ As Func(Of TResult)) As TResult
        ' Invoke blocks until the step has run on the form's thread and returns the step's result.
        Return CType(Form.Invoke(Step_), TResult)
    End Function

    Private Shared Sub OnForm(Form As Form, Step_ As Action)
        Form.Invoke(Step_)
    End Sub

    Private Shared Function WaitForForm(Of T As Form)() As T
        Dim Found As T = Nothing
        WaitUntil(Function()
                      ' Hidden or disposed forms of the same type are skipped.
                      Found = OnUi(Function() Application.OpenForms.OfType(Of T).FirstOrDefault(Function(Form) Form.Visible AndAlso Not Form.IsDisposed))
                      Return Found IsNot Nothing
                  End Function)
        Return Found
    End Function

    Private Shared Function FindMessageBox() As Form
        ' Message boxes are recognised by the runtime type name of their form.
        Return OnUi(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(Form) Form.GetType.Name = "MessageBoxForm" AndAlso Form.Visible))
    End Function

    ''' <summary>
    ''' Waits for a message box, answers it and returns how many buttons it offered.
    ''' </summary>
    Private Shared Function CloseMessageBox(Optional Answer As DialogResult = DialogResult.OK) As Integer
        Dim Box As Form = Nothing
        WaitUntil(Function()
                      Box = FindMessageBox()
                      Return Box IsNot Nothing
                  End Function)
        ' The buttons are counted before answering, because the box closes once DialogResult is
        ' set.
        Dim Buttons As Integer = OnForm(Box, Function() Box.Controls.OfType(Of Button).Count)
        ' Setting DialogResult on a modal form closes it.
        OnForm(Box, Sub() Box.DialogResult = Answer)
        ' The box counts as gone only when it has left OpenForms.
        WaitUntil(Function() Not OnUi(Function() Application.OpenForms.Cast(Of Form).Contains(Box)))
        Return Buttons
    End Function

    Private Shared Sub WaitUntil(Condition As Func(Of Boolean), Optional Seconds As Integer = 15)
        ' The deadline is Seconds from now, 15 unless a caller passes more.
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do Until Condition()
            ' A timeout lists every open form, marking disabled ones, to show which dialog was
            ' blocking.
            If Now > Until Then Assert.Fail("Timed out waiting; open: " & OnUi(Function() String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(Form) Form.GetType.Name & If(Form.Enabled, "", " (disabled)")))))
            Thread.Sleep(100)
        Loop
    End Sub

    Private Shared Function StubsLog() As String
        Dim LogFile As String = Environment.GetEnvironmentVariable("STUBS_LOG")
        ' A missing log reads as empty, so Substring(Mark) with Mark 0 still works.
        If Not File.Exists(LogFile) Then Return ""
        ' FileShare.ReadWrite lets the log be read while the server still has it open for writing.
        Using Reader As New StreamReader(New FileStream(LogFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Return Reader.ReadToEnd()
        End Using
    End Function

    ''' <summary>
    ''' Waits until the browser stand-in has recorded the address since the log's length Mark.
    ''' </summary>
    Private Shared Sub WaitForBrowser(Mark As Integer, Address As String)
        ' The NewLine terminator means the address must end the log line, so a longer URL that
        ' starts with it does not match.
        WaitUntil(Function() StubsLog().Substring(Mark).Contains("xdg-open " & Address & Environment.NewLine))
    End Sub

    ''' <summary>
    ''' Clicks each link in turn and waits for the browser to get its address (browsers started
    ''' at once would write the log at once).
    ''' </summary>
    Private Shared Sub ClickLinks(Links As Object(), Addresses As String())
        ' Each link gets its own Mark, and its address must be seen before the next link is
        ' clicked.
        For I As Integer = 0 To Links.Length - 1
            Dim Mark As Integer = StubsLog().Length
            Click(Links(I))
            WaitForBrowser(Mark, Addresses(I))
        Next
    End Sub

    Private Shared Sub WriteUpdateFile(Version As String)
        ' This is the file the update check reads, under WEB_STUB_ROOT's update folder.
        File.WriteAllText(Path.Combine(Environment.GetEnvironmentVariable("WEB_STUB_ROOT"), "update", "video_converter_pro.inf"), Version)
    End Sub

    Private Shared Function SetField(Target As Object, Name As String, Value As Object) As Boolean
        ' Returns True only so that it can run inside OnUi, which takes a Func.
        Target.GetType.GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Target, Value)
        Return True
    End Function
End Class
