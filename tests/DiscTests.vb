Imports System.Reflection
Imports System.Threading

''' <summary>
''' DVD and Blu-ray output (jobs 21 and 22): the whole route from the Disc button (disc type, settings, trial reminder,
''' the rows' conversion passes, authoring or muxing, the finished dialog), then the branches of the end of a disc job
''' (menu, folder, ISO file or the recorder stand-in's drive folder), for which the converted titles are made with
''' ffmpeg under the names the converter's Start gives them.
''' </summary>
<Collection("Program")>
Public Class DiscTests
    Implements IDisposable

    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "disc-tests-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly SavedDrive As String = Environment.GetEnvironmentVariable("IMAPI2_STUB_DRIVE")

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Work, "out"))
        Environment.SetEnvironmentVariable("IMAPI2_STUB_DRIVE", Path.Combine(Work, "drive"))
        OnUi(Function()
                 MainModule.FileList.RemoveAll()
                 MainModule.SelectedDVDMenuSource = ""
                 MainModule.DVDTemplateSnapshot = Nothing
                 Global.VideoConverterPro.My.Settings.History_SaveVideoFolder = Path.Combine(Work, "out")
                 Return True
             End Function)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(Function()
                 For Each Finished As FrmFinished In Application.OpenForms.OfType(Of FrmFinished).ToList()
                     Finished.Close()
                 Next
                 MainModule.FileList.RemoveAll()
                 CType(PrivateField(Main, "Converter"), ConverterControl).Clear_Temp(ConverterControl.ClearTempPart.Folder)
                 Return True
             End Function)
        Directory.Delete(Work, True)
        Environment.SetEnvironmentVariable("IMAPI2_STUB_DRIVE", SavedDrive)
    End Sub

#Region "Helpers"

    ''' <summary>
    ''' Runs a program to its end and returns what it printed.
    ''' </summary>
    Private Shared Function Run(Program As String, Arguments As String) As String
        Dim Info As New ProcessStartInfo(Program, Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using P As Process = Process.Start(Info)
            Dim Err = P.StandardError.ReadToEndAsync()
            Dim Out As String = P.StandardOutput.ReadToEnd()
            P.WaitForExit()
            Return Out & Err.Result
        End Using
    End Function

    ''' <summary>
    ''' Two rows in the list, as the add route leaves them: a title and a thumbnail each.
    ''' </summary>
    Private Sub AddTwoRows()
        OnUi(Function()
                 For i As Integer = 1 To 2
                     MainModule.FileList.Add("Clip " & i.ToString, "", "", "", "", "", New Bitmap(160, 120), "")
                 Next
                 Return MainModule.FileList.Count()
             End Function)
    End Sub

    ''' <summary>
    ''' The converter as StartConversion and Start leave it after the last row of a disc job with this preset:
    ''' the titles, 3 seconds each, in its temp folder under Start's names, Video0-&lt;ext&gt; and Video1-&lt;ext&gt;.
    ''' </summary>
    Private Function ConvertedTitles(Preset As String, FfmpegOutput As String) As ConverterControl
        Dim Converter As ConverterControl = CType(OnUi(Function() PrivateField(Main, "Converter")), ConverterControl)
        OnUi(Function()
                 MainModule.OutputFormatSetting_Current = Preset
                 Converter.ResetAll()
                 Converter.Output_FormatType = Trim(MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_FORMAT_TYPE))
                 Converter.Create_TempFolder()
                 Return True
             End Function)
        Dim Extention As String = LCase(MediaTools.GetFormatInfo(Converter.Output_Format, "VideoExtention"))
        For i As Integer = 0 To 1
            Run("ffmpeg", "-v error -y -f lavfi -i testsrc=duration=3:size=320x240:rate=25 -f lavfi -i sine=duration=3 -shortest " & FfmpegOutput & " """ & Path.Combine(MainModule.TempFolder, "Video" & i.ToString & "-" & Extention) & """")
        Next
        Dim Field As FieldInfo = GetType(ConverterControl).GetField(If(Converter.Output_FormatType = "DVD", "_DVD_MovieCount", "_Bluray_MovieCount"), BindingFlags.Instance Or BindingFlags.NonPublic)
        Field.SetValue(Converter, 1)
        Return Converter
    End Function

    ''' <summary>
    ''' Runs a step on the program's thread. A step that does not end (a message box waiting for an answer) is
    ''' failed with the error log, and its message boxes are closed.
    ''' </summary>
    Private Function Within(Of T)(Step_ As Func(Of T)) As T
        Dim Done = Main.BeginInvoke(Step_)
        If Not Done.AsyncWaitHandle.WaitOne(TimeSpan.FromSeconds(60)) Then
            Dim Log As String = OnUi(Function()
                                         For Each Box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                             Box.Close()
                                         Next
                                         Return Global.VideoConverterPro.My.MyProject.Forms.frmLogs.TextBox_ErrorMsg.Text
                                     End Function)
            Assert.Fail("The step did not finish: " & Log)
        End If
        Return CType(Main.EndInvoke(Done), T)
    End Function

    ''' <summary>
    ''' The end-of-list disc step of Converter_Completed.
    ''' </summary>
    Private Function CreateDiscOutput() As Boolean
        Return Within(Function() CBool(GetType(FrmMain).GetMethod("CreateDiscOutput", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main, Nothing)))
    End Function

    ''' <summary>
    ''' Shows the dialog modally over the main window, as its caller does; the result is read when it closes.
    ''' </summary>
    Private Function ShowModal(Dialog As Form) As Func(Of DialogResult)
        Dim Result As DialogResult = DialogResult.None
        Dim Closed As New ManualResetEvent(False)
        Main.BeginInvoke(New Action(Sub()
                                        Result = Dialog.ShowDialog(Main)
                                        Closed.Set()
                                    End Sub))
        Return Function()
                   Assert.True(Closed.WaitOne(TimeSpan.FromSeconds(60)), Dialog.Name & " did not close.")
                   Return Result
               End Function
    End Function

    ''' <summary>
    ''' Waits until the open dialog of this type has run its first activation (its FormIsLoaded field).
    ''' </summary>
    Private Function WaitLoaded(Of T As Form)(Optional HasFormIsLoaded As Boolean = True, Optional Seconds As Integer = 30) As T
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do
            Dim Found As T = OnUi(Function() Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible))
            If Found IsNot Nothing AndAlso (Not HasFormIsLoaded OrElse CBool(OnUi(Function() PrivateField(Found, "FormIsLoaded")))) Then Return Found
            Assert.True(Now < Until, GetType(T).Name & " did not open. " & OnUi(Function() Global.VideoConverterPro.My.MyProject.Forms.frmLogs.TextBox_ErrorMsg.Text))
            Thread.Sleep(100)
        Loop
    End Function

    ''' <summary>
    ''' Clicks a button of an open dialog without waiting for what the click opens.
    ''' </summary>
    Private Shared Sub Click(Button As Button)
        Button.BeginInvoke(New Action(AddressOf Button.PerformClick))
    End Sub

    ''' <summary>
    ''' Two 3-second clips added through the program's add route, as the Add Files button adds them.
    ''' </summary>
    Private Sub AddTwoClips()
        Dim Clips As New List(Of String)
        For i As Integer = 1 To 2
            Clips.Add(Path.Combine(Work, "clip" & i.ToString & ".mp4"))
            Run("ffmpeg", "-v error -y -f lavfi -i testsrc=duration=3:size=320x240:rate=25 -f lavfi -i sine=duration=3 -shortest -c:v libx264 -pix_fmt yuv420p -c:a aac """ & Clips.Last & """")
        Next
        OnUi(Function()
                 MediaTools.AddFile(Clips.ToArray())
                 Return True
             End Function)
        Dim Until As Date = Now.AddSeconds(60)
        Do Until OnUi(Function() MainModule.FileList.Count() = 2 AndAlso MainModule.AllowToAddFile AndAlso MainModule.FileList.GetFileData(1) <> "")
            Assert.True(Now < Until, "The clips were not added.")
            Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>
    ''' The Disc button, answered in the disc type dialog with one of its buttons: the settings dialog it opens, once
    ''' set up.
    ''' </summary>
    Private Function DiscButton(Of T As Form)(Button As Func(Of FrmSelectDiscType, Button)) As T
        Main.BeginInvoke(New Action(AddressOf Main.Button_Output8.PerformClick))
        Click(Button(WaitLoaded(Of FrmSelectDiscType)(False)))
        Return WaitLoaded(Of T)()
    End Function

    ''' <summary>
    ''' Clicks the settings dialog's Convert, continues the trial in its reminder, and waits for the finished dialog
    ''' that ends the job.
    ''' </summary>
    Private Function ConvertAndFinish(Convert As Button) As FrmFinished
        Click(Convert)
        Click(WaitLoaded(Of FrmTrialReminder)(False).Button_Continue)
        Return WaitLoaded(Of FrmFinished)(False, 120)
    End Function

    ''' <summary>
    ''' A DVD of two titles, both the same 3-second video with the sound of these ffmpeg inputs, authored by dvdauthor
    ''' and added through the program's add route: a row per title.
    ''' </summary>
    Private Sub AddDvd(Sound As String)
        Dim Source As String = Path.Combine(Work, "source"), Title As String = Path.Combine(Work, "source", "t.mpg")
        Directory.CreateDirectory(Source)
        Run("ffmpeg", "-v error -y -f lavfi -i testsrc=duration=3:size=320x240:rate=25 " & Sound & " -shortest -target ntsc-dvd """ & Title & """")
        File.WriteAllText(Path.Combine(Source, "dvd.xml"), "<dvdauthor dest=""" & Source & """><vmgm><menus><video format=""ntsc""/></menus></vmgm><titleset><titles><video format=""ntsc""/>" &
                          "<pgc><vob file=""" & Title & """/></pgc><pgc><vob file=""" & Title & """/></pgc></titles></titleset></dvdauthor>")
        Run("dvdauthor", "-x """ & Path.Combine(Source, "dvd.xml") & """")
        OnUi(Function()
                 MediaTools.AddFile({Path.Combine(Source, "VIDEO_TS", "VIDEO_TS.IFO")})
                 Return MainModule.FileList.Count()
             End Function)
        Assert.Equal(2, OnUi(Function() MainModule.FileList.Count()))
    End Sub

#End Region

    <Fact>
    Public Sub Dvd_DiscButtonToFolder_ConvertsTheRowsIntoAVideoTsThatPlays()
        AddTwoClips()
        Dim Settings As frmDVDFormatSetting = DiscButton(Of frmDVDFormatSetting)(Function(Dialog) Dialog.Button_DVD)
        ' Both rows counted, at their whole length.
        Assert.Equal("0:00:06", OnUi(Function() Settings.Label_TotalTime.Text))
        Click(Settings.Button_Folder)
        Dim Finished As FrmFinished = ConvertAndFinish(Settings.Button_Convert)

        Dim Output As String = Global.VideoConverterPro.My.Settings.History_SaveVideoFolder
        Assert.Equal(Output, Finished.ShowPath)
        Assert.Equal(FileListControl.RowStatus.List_Done, OnUi(Function() MainModule.FileList.GetStatus(1)))
        Assert.False(File.Exists(Path.Combine(Output, "VIDEO_TS", "VIDEO_TS.VOB")), "A menu was made though none was chosen.")
        For Title As Integer = 1 To 2
            Dim Played As String = Run("mplayer", "-really-quiet -identify -vo null -ao null -frames 10 -dvd-device """ & Output & """ dvd://" & Title.ToString)
            Assert.Contains("ID_DVD_TITLES=2", Played)
            Assert.Contains("ID_VIDEO_WIDTH=720", Played)
            Assert.Contains("ID_AUDIO_CODEC=ffac3", Played)
            ' Not activated: a third of each row.
            Assert.Contains("ID_LENGTH=1.", Played)
        Next
    End Sub

    <Fact>
    Public Sub Dvd_TitlesOfADvdToAFolder_AreRippedByMEncoderFirstAndCutToTheTrialsThird()
        AddDvd("-f lavfi -i sine=duration=3")

        Dim Rips As Integer = Directory.GetFiles(Path.GetTempPath(), Global.VideoConverterPro.My.Settings.TempFolder & "*.avi").Length
        Dim Settings As frmDVDFormatSetting = DiscButton(Of frmDVDFormatSetting)(Function(Dialog) Dialog.Button_DVD)
        Click(Settings.Button_Folder)
        ConvertAndFinish(Settings.Button_Convert)

        Dim Output As String = Global.VideoConverterPro.My.Settings.History_SaveVideoFolder
        ' The rips are removed once their titles are converted.
        Assert.Equal(Rips, Directory.GetFiles(Path.GetTempPath(), Global.VideoConverterPro.My.Settings.TempFolder & "*.avi").Length)
        For Title As Integer = 1 To 2
            Dim Played As String = Run("mplayer", "-really-quiet -identify -vo null -ao null -frames 10 -dvd-device """ & Output & """ dvd://" & Title.ToString)
            Assert.Contains("ID_DVD_TITLES=2", Played)
            Assert.Contains("ID_AUDIO_CODEC=ffac3", Played)
            ' Not activated: a third of each title.
            Assert.Contains("ID_LENGTH=1.", Played)
        Next
    End Sub

    <Fact>
    Public Sub Dvd_TitlesToADevicePreset_SoundAsTheAudioTrackChosenInTheirRows()
        ' Two AC-3 tracks, 440 Hz then 1000 Hz (aid 128 and 129), the second chosen in both rows: the second row is
        ' converted while the first one's conversion has locked the list.
        ' The picture's left half is red, and the rows are cropped to it.
        AddDvd("-f lavfi -i sine=f=440:duration=3 -f lavfi -i sine=f=1000:duration=3 -map 0 -map 1 -map 2 -vf drawbox=w=iw/2:h=ih:color=red:t=fill")
        OnUi(Function()
                 MainModule.FileList.AudioComboSelectIndex(0, 1)
                 MainModule.FileList.AudioComboSelectIndex(1, 1)
                 For Row As Integer = 0 To 1
                     MainModule.FileList.SetFileData(Row, MediaTools.SetMediaInfo(MediaTools.SetMediaInfo(MainModule.FileList.GetFileData(Row), MediaTools.MediaInfoType.EDIT_CROP_WIDTH, "360"), MediaTools.MediaInfoType.EDIT_CROP_HEIGHT, "480"))
                 Next
                 Return True
             End Function)
        Main.BeginInvoke(New Action(AddressOf Main.Button_Output1.PerformClick))
        ConvertAndFinish(WaitLoaded(Of FrmFormatSetting)(False).Button_OK)

        Dim Outputs As String() = Directory.GetFiles(Path.Combine(Work, "out"))
        Assert.Equal(2, Outputs.Length)
        For Each Output As String In Outputs
            ' A tone of f Hz crosses zero 2f times a second: at 44.1 or 48 kHz, about 0.045 a sample for 1000 Hz, 0.02 for 440.
            Assert.InRange(Val(Split(Run("ffmpeg", "-i """ & Output & """ -af astats -f null -"), "Zero crossings rate:")(1)), 0.03, 0.05)
            ' Cropped once, to the red half: both halves of the output are red.
            Run("ffmpeg", "-v error -y -i """ & Output & """ -vf scale=2:1 -frames:v 1 -f rawvideo -pix_fmt rgb24 """ & Output & ".rgb""")
            Dim Pixels As Byte() = File.ReadAllBytes(Output & ".rgb")
            Assert.True(Pixels(0) > 200 And Pixels(1) < 60 And Pixels(3) > 200 And Pixels(4) < 60, String.Join(",", Pixels))
        Next
    End Sub

    <Fact>
    Public Sub Dvd_FolderOutputWithAMenu_GivesAVideoTsThatPlaysAndHasTheMenu()
        AddTwoRows()
        Dim Settings As frmDVDFormatSetting = OnUi(Function() New frmDVDFormatSetting With {.SettingValues = MainModule.OutputFormatSetting_DVD})
        Dim SettingsResult = ShowModal(Settings)
        WaitLoaded(Of frmDVDFormatSetting)()
        OnUi(Function()
                 Settings.ComboBox_TVStandard.SelectedIndex = 1
                 Settings.Button_Folder.PerformClick()
                 Return True
             End Function)
        Click(Settings.Button_ChooseMenu)

        ' The menu designer: a template chosen by its thumbnail, then OK.
        Dim Menu As frmDVDSelectMenu = WaitLoaded(Of frmDVDSelectMenu)()
        Dim Preview As Boolean = Within(Function()
                                          Dim Thumbnail As Control = Menu.FlowLayoutPanel1.Controls("WANDERLUST2").Controls(0)
                                          GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Thumbnail, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
                                          Return Menu.Panel_Main.Visible
                                      End Function)
        Assert.True(Preview)
        Click(Menu.Button_OK)
        Assert.Equal("WANDERLUST2", OnUi(Function() MediaTools.GetDVDMenuDesignTag(MainModule.SelectedDVDMenuSource, "MenuTemplate", "")))
        Assert.NotNull(MainModule.DVDTemplateSnapshot)

        Click(Settings.Button_Convert)
        Assert.Equal(DialogResult.OK, SettingsResult())
        Dim Preset As String = Settings.SettingValues
        Assert.Equal("Folder", MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_DVD_OUTPUT_TYPE))
        Assert.Equal("576", MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_VIDEO_HEIGHT))

        Dim Converter As ConverterControl = ConvertedTitles(Preset, "-target pal-dvd -aspect 4:3")
        Converter.Output_DestFolder = Global.VideoConverterPro.My.Settings.History_SaveVideoFolder
        Assert.True(CreateDiscOutput())

        Dim VideoTs As String = Path.Combine(Global.VideoConverterPro.My.Settings.History_SaveVideoFolder, "VIDEO_TS")
        Assert.True(File.Exists(Path.Combine(VideoTs, "VIDEO_TS.VOB")), "The disc has no menu.")
        Assert.Contains("dvd_subtitle", Run("ffprobe", "-v error -show_entries stream=codec_name -of csv """ & Path.Combine(VideoTs, "VIDEO_TS.VOB") & """"))
        Dim Played As String = Run("mplayer", "-really-quiet -identify -vo null -ao null -frames 10 -dvd-device """ & Global.VideoConverterPro.My.Settings.History_SaveVideoFolder & """ dvd://2")
        Assert.Contains("ID_DVD_TITLES=2", Played)
        Assert.Contains("ID_LENGTH=3", Played)
    End Sub

    <Fact>
    Public Sub Dvd_IsoOutput_WritesAnIsoFileHoldingTheVideoTs()
        AddTwoRows()
        Dim Preset As String = "Format TypeDVD"
        Preset = MediaTools.SetPresetInfo(Preset, MediaTools.PresetValue.PRESET_DVD_OUTPUT_TYPE, "ISO")
        Preset = MediaTools.SetPresetInfo(Preset, MediaTools.PresetValue.PRESET_DVD_TITLE, "Holiday")
        ConvertedTitles(Preset, "-target ntsc-dvd -aspect 16:9")
        Assert.True(CreateDiscOutput())

        Dim IsoFile As String = Path.Combine(Global.VideoConverterPro.My.Settings.History_SaveVideoFolder, "Holiday.iso")
        Using Iso As FileStream = File.OpenRead(IsoFile), Reader As New DiscUtils.Iso9660.CDReader(Iso, True)
            Assert.True(Reader.FileExists("VIDEO_TS\VIDEO_TS.IFO"))
            Assert.True(Reader.FileExists("VIDEO_TS\VTS_01_1.VOB"))
            Assert.Equal("Holiday", Reader.VolumeLabel)
        End Using
    End Sub

    <Fact>
    Public Sub Dvd_DiscOutput_WritesTheVideoTsToTheRecorder()
        AddTwoRows()
        Dim Preset As String = MediaTools.SetPresetInfo("Format TypeDVD", MediaTools.PresetValue.PRESET_DVD_OUTPUT_TYPE, "Disc")
        ConvertedTitles(Preset, "-target ntsc-dvd")
        Assert.True(CreateDiscOutput())

        Dim Drive As String = Path.Combine(Work, "drive")
        Assert.True(File.Exists(Path.Combine(Drive, "VIDEO_TS", "VIDEO_TS.IFO")))
        Assert.Contains("ID_DVD_TITLES=2", Run("mplayer", "-really-quiet -identify -vo null -ao null -frames 0 -dvd-device """ & Drive & """ dvd://1"))
    End Sub

    <Fact>
    Public Sub Dvd_AuthoringWithoutTheTitles_ReportsTheFailure()
        Dim Converter As ConverterControl = CType(OnUi(Function() PrivateField(Main, "Converter")), ConverterControl)
        Dim Dest As String = Path.Combine(Work, "dvd")
        Dim Message As String = OnUi(Function()
                                         Converter.Create_TempFolder()
                                         Return Converter.CreateDVDAuthor(Dest, "ntsc", "4:3", 2, 0)
                                     End Function)
        Assert.NotEqual("", Message)
        Assert.False(File.Exists(Path.Combine(Dest, "VIDEO_TS", "VIDEO_TS.IFO")))
    End Sub

    <Fact>
    Public Sub Bluray_DiscButtonToFolder_ConvertsTheRowsIntoABdmvFolderWhoseStreamPlays()
        AddTwoClips()
        ' The size stored last time is selected again.
        OnUi(Function()
                 MainModule.OutputFormatSetting_Bluray = "BluRay Disc Size=50GB"
                 Return True
             End Function)
        Dim Settings As FrmBluraySetting = DiscButton(Of FrmBluraySetting)(Function(Dialog) Dialog.Button_Bluray)
        Assert.Equal(1, OnUi(Function() Settings.ComboBox_BluraySize.SelectedIndex))
        Click(Settings.Button_Folder)
        ConvertAndFinish(Settings.Button_Convert)
        Assert.Equal("50GB", MediaTools.GetPresetInfo(MainModule.OutputFormatSetting_Bluray, MediaTools.PresetValue.PRESET_BLURAY_DISC_SIZE))

        Dim Stream As String = Path.Combine(Work, "out", "BDMV", "STREAM", "00000.m2ts")
        Assert.True(Directory.Exists(Path.Combine(Work, "out", "BDMV", "PLAYLIST")))
        Dim Played As String = Run("mplayer", "-really-quiet -identify -vo null -ao null -frames 10 """ & Stream & """")
        Assert.Contains("ID_VIDEO_CODEC=ffh264", Played)
        Assert.Contains("ID_VIDEO_WIDTH=1920", Played)
        Assert.Contains("ID_AUDIO_CODEC=ffac3", Played)
        ' Both titles, one after the other, each the trial's third of its 3 s.
        Assert.InRange(Val(Run("ffprobe", "-v error -show_entries format=duration -of csv=p=0 """ & Stream & """")), 1.9, 2.5)
    End Sub

    <Fact>
    Public Sub Bluray_BurnOutput_WritesTheFolderToTheChosenRecorderAndSaysBurned()
        AddTwoRows()
        Dim Settings As FrmBluraySetting = OnUi(Function() New FrmBluraySetting)
        Dim SettingsResult = ShowModal(Settings)
        WaitLoaded(Of FrmBluraySetting)()
        Click(Settings.Button_Burn)
        Click(Settings.Button_Convert)
        Assert.Equal(DialogResult.OK, SettingsResult())
        Dim Preset As String = Settings.SettingValues
        Dim Drive As String = Path.Combine(Work, "drive") & Path.DirectorySeparatorChar
        Assert.Equal("Disc", MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_BLURAY_OUTPUT_TYPE))
        Assert.Equal(Drive, MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_BLURAY_DRIVE_NAME))

        ConvertedTitles(Preset, "-c:v libx264 -c:a ac3 -f mpegts")
        Assert.True(CreateDiscOutput())
        Assert.True(File.Exists(Path.Combine(Drive, "BDMV", "STREAM", "00000.m2ts")))

        ' The final action that follows: a burned disc has no output folder to open.
        Dim OpenFolder As Boolean = Within(Function()
                                               ' Merging and the web page are earlier conversions' choices that stay set.
                                               MainModule.MergeOutputFiles = False
                                               MainModule.InsertVideoToMyWebPage = False
                                               GetType(FrmMain).GetMethod("FinalAction", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main, {""})
                                               Return Application.OpenForms.OfType(Of FrmFinished).Single().Button_OpenFolder.Visible
                                           End Function)
        Assert.False(OpenFolder)
    End Sub

End Class
