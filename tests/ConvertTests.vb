Imports System.Reflection
Imports System.Threading

''' <summary>
''' Converting the list with a preset (output buttons, Convert menu, Search), the web
''' page, merging, and a slideshow row; and the rules they rest on.
''' </summary>
<Collection("Program")>
Public Class ConvertTests
    Implements IDisposable

    ''' <summary>
    ''' A folder made unique by a GUID for each test class instance. OutFolder lies inside it but is
    ''' not created here, so ClosingTheTrialReminderConvertsNothing can check that nothing made it.
    ''' </summary>
    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "convert-tests-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly OutFolder As String = Path.Combine(Work, "out")

    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test starts with its own work folder and
    ''' an empty file list on the shared main form.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Work)
        ClearList()
    End Sub

    ''' <summary>
    ''' A conversion left running is stopped through the same handler the Stop test uses. Leftover
    ''' finished dialogs are closed on their own threads, because a visible one would satisfy the
    ''' next test's WaitForFinish at once.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If OnUi(Function() Converter.IsBusy()) Then OnUi(Function() CallPrivate(Main, "Buttons_ClickAction", Main.Button_Convert, EventArgs.Empty))
        For Each Finished In OnUi(Function() Application.OpenForms.OfType(Of FrmFinished).ToArray())
            Finished.Invoke(New Action(AddressOf Finished.Close))
        Next
        ClearList()
    End Sub

    ''' <summary>
    ''' The lambda returns True only so that it can be passed to OnUi as a function.
    ''' </summary>
    Private Shared Sub ClearList()
        OnUi(Function()
                 MainModule.FileList.RemoveAll()
                 Return True
             End Function)
    End Sub

    ''' <summary>
    ''' Read from the main form's private field on every use, not kept.
    ''' </summary>
    Private Shared ReadOnly Property Converter As ConverterControl
        Get
            Return CType(PrivateField(Main, "Converter"), ConverterControl)
        End Get
    End Property

#Region "Helpers"

    ''' <summary>
    ''' Standard error is read and dropped and only standard output is returned, so every ffmpeg
    ''' call here passes its own log level.
    ''' </summary>
    Private Shared Function Run(FileName As String, Arguments As String) As String
        Using P As Process = Process.Start(New ProcessStartInfo(FileName, Arguments) With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
            Dim Output As String = P.StandardOutput.ReadToEnd()
            P.StandardError.ReadToEnd()
            P.WaitForExit()
            Return Output
        End Using
    End Function

    ''' <summary>
    ''' A test pattern with a sine tone, cut by -shortest to Seconds long, at the 320x240 size that
    ''' AddRow's record states.
    ''' </summary>
    Private Function MakeClip(Name As String, Seconds As Integer) As String
        Dim FilePath As String = Path.Combine(Work, Name)
        Run("ffmpeg", "-v error -y -f lavfi -i testsrc=duration=" & Seconds & ":size=320x240:rate=25 -f lavfi -i sine=duration=" & Seconds & " -shortest -c:v libx264 -pix_fmt yuv420p -c:a aac """ & FilePath & """")
        Return FilePath
    End Function

    ''' <summary>
    ''' Without wrappers ffprobe prints one key=value line per entry, so a stream's width line is
    ''' followed directly by its height line, which is what the size checks rely on. Only the
    ''' format's duration is asked for.
    ''' </summary>
    Private Shared Function Probe(FilePath As String) As String
        Return Run("ffprobe", "-v error -show_entries stream=codec_name,width,height:format=duration -of default=noprint_wrappers=1 """ & FilePath & """")
    End Function

    ''' <summary>
    ''' Takes the text after the first "duration=" up to the line feed, and Val reads the leading
    ''' number: "duration=3.000000" gives 3.0. It fails when ffprobe printed no duration.
    ''' </summary>
    Private Shared Function Duration(FilePath As String) As Double
        Return Val(Split(Split(Probe(FilePath), "duration=")(1), vbLf)(0))
    End Function

    ''' <summary>
    ''' Adds a row with the record MediaTools.AddFile makes for a video (GetMediaInfo's markers).
    ''' </summary>
    Private Shared Sub AddRow(FilePath As String, Optional Seconds As Integer = 0)
        ' The record always claims 320x240 and one audio channel, whatever the file holds. This is
        ' how bad.mp4 still reaches the encoder. Seconds defaults to 0 and matters only where a
        ' test checks the trial length.
        AddRecord(Path.GetFileName(FilePath), "Opening '" & FilePath & vbCrLf & "Width: 320" & vbCrLf & "Height: 240" & vbCrLf & "Audio channels: 1" & vbCrLf & "Duration:" & Seconds & vbCrLf)
    End Sub

    ''' <summary>
    ''' MP4 is first marked as a video input format, so the row is treated as video.
    ''' </summary>
    Private Shared Sub AddRecord(Title As String, Record As String)
        OnUi(Function()
                 MediaTools.Dictionary_Input_Format("MP4") = "VIDEO"
                 MainModule.FileList.RowBorderSize = 0
                 MainModule.FileList.Add(Title, "", "", "_", "", "_", New Bitmap(16, 16), Record)
                 Return True
             End Function)
    End Sub

    ''' <summary>
    ''' Polls every 100 ms for the first visible form of type T, reading the open forms on the UI
    ''' thread. It gives Nothing after Seconds, and hidden instances are skipped.
    ''' </summary>
    Private Shared Function WaitFor(Of T As Form)(Optional Seconds As Integer = 30) As T
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do
            Dim Found As T = OnUi(Function() Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible))
            If Found IsNot Nothing Then Return Found
            Thread.Sleep(100)
        Loop Until Now > Until
        Return Nothing
    End Function

    ''' <summary>
    ''' Invoke runs the action on the form's thread and returns only when it ends. Exceptions thrown
    ''' there reach the test thread.
    ''' </summary>
    Private Shared Sub OnForm(Form As Form, Action As Action)
        Form.Invoke(Action)
    End Sub

    ''' <summary>
    ''' Returns quietly on timeout, so each caller asserts the condition again afterwards to report
    ''' a failure.
    ''' </summary>
    Private Shared Sub WaitUntil(Condition As Func(Of Boolean), Optional Seconds As Integer = 20)
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do Until Condition() Or Now > Until
            Thread.Sleep(100)
        Loop
    End Sub

    ''' <summary>
    ''' Clicks an output button or Convert menu item, answers what comes first (Between), then
    ''' FrmFormatSetting (output folder, then what Choose sets) and the trial reminder (Continue,
    ''' or what Answer does).
    ''' </summary>
    Private Sub StartConverting(Click As Action, Optional Choose As Action(Of FrmFormatSetting) = Nothing, Optional Answer As Action(Of FrmTrialReminder) = Nothing, Optional Between As Action = Nothing)
        ' The click is posted, not invoked, so the test thread is not held by the handler and can
        ' go on to find and answer the forms it opens.
        Main.BeginInvoke(Click)
        ' Between handles a form that appears before the format settings, such as the search
        ' window.
        If Between IsNot Nothing Then Between()
        Dim Setting = WaitFor(Of FrmFormatSetting)()
        Assert.NotNull(Setting)
        ' The output folder, merge and web page settings are set the same way for every test
        ' before Choose runs, so Choose can turn any of them back on. OK is clicked in the same
        ' call.
        OnForm(Setting, Sub()
                            Setting.TextBox_OutputFolder.Text = OutFolder
                            Setting.CheckBox_Merge.Checked = False
                            Setting.CheckBox_WebPage.Checked = False
                            If Choose IsNot Nothing Then Choose(Setting)
                            Setting.Button_OK.PerformClick()
                        End Sub)
        ' Continue is clicked unless Answer replaces it.
        Dim Reminder = WaitFor(Of FrmTrialReminder)()
        Assert.NotNull(Reminder)
        OnForm(Reminder, Sub()
                             If Answer Is Nothing Then Reminder.Button_Continue.PerformClick() Else Answer(Reminder)
                         End Sub)
    End Sub

    ''' <summary>
    ''' Allows 90 seconds for the whole job. On failure the message carries the error text of the
    ''' log form.
    ''' </summary>
    Private Shared Function WaitForFinish() As FrmFinished
        Dim Finished = WaitFor(Of FrmFinished)(90)
        Assert.True(Finished IsNot Nothing, "No finished dialog. " & OnUi(Function() Global.VideoConverterPro.My.MyProject.Forms.frmLogs.TextBox_ErrorMsg.Text))
        Return Finished
    End Function

    Private Shared Function RowStatus(Index As Integer) As FileListControl.RowStatus
        Return OnUi(Function() MainModule.FileList.GetStatus(Index))
    End Function

    Private Shared Function StubsLog() As String
        Dim LogFile As String = Environment.GetEnvironmentVariable("STUBS_LOG")
        If String.IsNullOrEmpty(LogFile) Then LogFile = Path.Combine(Path.GetTempPath(), "stubs.log")
        Return If(File.Exists(LogFile), File.ReadAllText(LogFile), "")
    End Function

    ''' <summary>
    ''' Looks up a non-public instance method by name only, so the name must match exactly one such
    ''' method.
    ''' </summary>
    Private Shared Function CallPrivate(Target As Object, Name As String, ParamArray Args() As Object) As Object
        Return Target.GetType.GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, Args)
    End Function

#End Region

#Region "Jobs"

    <Fact>
    Public Sub TheOutputButtonConvertsEveryRowToThePresetAndShowsTheFinishedDialog()
        AddRow(MakeClip("a.mp4", 2))
        AddRow(MakeClip("b.mp4", 1))

        ' Output button 1's preset is expected to give H.264 at 640x360 with AAC, keeping each
        ' input's file name.
        StartConverting(Sub() Main.Button_Output1.PerformClick())
        Dim Finished = WaitForFinish()

        For Each Name As String In {"a.mp4", "b.mp4"}
            Dim Info As String = Probe(Path.Combine(OutFolder, Name))
            Assert.Contains("codec_name=h264", Info)
            Assert.Contains("width=640" & vbLf & "height=360", Info)
            Assert.Contains("codec_name=aac", Info)
        Next
        Assert.Equal(FileListControl.RowStatus.List_Done, RowStatus(0))
        Assert.Equal(FileListControl.RowStatus.List_Done, RowStatus(1))

        ' Open folder shows the output folder with the folder program (the explorer stand-in).
        OnForm(Finished, Sub() Finished.Button_OpenFolder.PerformClick())
        ' The recorder stub appends to the log from its own process, so the log is polled before
        ' the assertion.
        WaitUntil(Function() StubsLog().Contains("explorer.exe " & OutFolder))
        Assert.Contains("explorer.exe " & OutFolder, StubsLog())
    End Sub

    <Fact>
    Public Sub SearchFindsAPresetByDeviceNameAndConvertsWithIt()
        AddRow(MakeClip("a.mp4", 1))
        Dim Found As String() = {}
        Dim Offered As String = ""

        ' The user types part of a device name and clicks the preset found.
        StartConverting(Sub() Main.Button_Search.PerformClick(), Sub(Setting) Offered = CStr(Setting.ComboBox_Preset.SelectedItem), Between:=
            Sub()
                Dim Search = WaitFor(Of frmSearch)()
                Assert.NotNull(Search)
                ' Waits until the search window's private table is loaded before typing. SearchDB
                ' is then called directly, as typing would call it.
                WaitUntil(Function() OnUi(Function() PrivateField(Search, "table") IsNot Nothing))
                OnForm(Search, Sub()
                                   Search.TextBox_Search.Text = "psp"
                                   CallPrivate(Search, "SearchDB")
                                   ' The found buttons' texts are read before the first one is
                                   ' clicked. Search is expected to find PSP alone.
                                   Found = Search.FlowLayoutPanel_Found.Controls.OfType(Of Button).Select(Function(b) b.Text).ToArray()
                                   Search.FlowLayoutPanel_Found.Controls.OfType(Of Button).First.PerformClick()
                               End Sub)
            End Sub)
        WaitForFinish()

        Assert.Equal({"PSP"}, Found)
        Assert.Equal("PSP (MP4 H.264 AAC)", Offered)
        Assert.Contains("width=480" & vbLf & "height=272", Probe(Path.Combine(OutFolder, "a.mp4")))
    End Sub

    <Fact>
    Public Sub AWebPresetWithTheWebPageWritesTheVideosAndAPageThatPlaysThem()
        AddRow(MakeClip("a.mp4", 1))
        AddRow(MakeClip("b.mp4", 1))

        ' The page is expected to be named after the first video, a.html, and to hold a source for
        ' each video.
        StartConverting(Sub() Main.ToWebMenu.PerformClick(), Sub(Setting)
                                                                Setting.ComboBox_Preset.SelectedItem = "Web HTML5 Player"
                                                                Setting.CheckBox_WebPage.Checked = True
                                                            End Sub)
        WaitForFinish()

        Assert.Contains("codec_name=h264", Probe(Path.Combine(OutFolder, "a.mp4")))
        Dim Page As String = File.ReadAllText(Path.Combine(OutFolder, "a.html"))
        Assert.Contains("<video", Page)
        Assert.Contains("src=""a.mp4""", Page)
        Assert.Contains("src=""b.mp4""", Page)
    End Sub

    ''' <summary>
    ''' Not activated, each row gives the trial's third of its length: 6 s and 3 s make 3 s.
    ''' </summary>
    <Fact>
    Public Sub MergeAllIntoOneFileWritesOneFileOfTheRowsTrialShares()
        ' With each row cut to a third, 6 s and 3 s give 2 s + 1 s = 3 s. The merged file takes
        ' the first row's name and is the only file written.
        AddRow(MakeClip("a.mp4", 6), 6)
        AddRow(MakeClip("b.mp4", 3), 3)

        StartConverting(Sub() Main.Button_Output5.PerformClick(), Sub(Setting) Setting.CheckBox_Merge.Checked = True)
        WaitForFinish()

        Dim Files As String() = Directory.GetFiles(OutFolder)
        Assert.Equal({Path.Combine(OutFolder, "a.mp4")}, Files)
        Assert.InRange(Duration(Files(0)), 2.8, 3.3)

        ' A merge that writes nothing (its first file is gone) keeps the other.
        OnUi(Function() Converter.MergeMedia(Path.Combine(Work, "gone.mp4"), Files(0), Path.Combine(OutFolder, "ab.mp4"), True))
        Assert.True(File.Exists(Files(0)))
    End Sub

    <Fact>
    Public Sub ASlideshowRowConvertsToAVideoOfItsPicturesWithItsMusic()
        ' Three pictures 100, 200 and 300 pixels wide at 2 s each make 6 s, and the trial keeps 2
        ' s of it. The 10 s music is longer than that.
        Dim Record As String = "IMAGESEQUENCE_" & vbCrLf & "SlideshowImageCount_ 3" & vbCrLf
        For Picture As Integer = 1 To 3
            Dim PicturePath As String = Path.Combine(Work, "p" & Picture & ".png")
            Run("ffmpeg", "-v error -y -f lavfi -i color=c=red:s=" & (100 * Picture) & "x120 -frames:v 1 """ & PicturePath & """")
            Record &= "SlideshowImage_" & Picture & " " & PicturePath & vbCrLf
        Next
        Dim Music As String = Path.Combine(Work, "music.mp3")
        Run("ffmpeg", "-v error -y -f lavfi -i sine=duration=10 """ & Music & """")
        Record &= "AslideTime 2" & vbCrLf & "EnableBackground 0" & vbCrLf & "BackgroundColor 255,0,0,0" & vbCrLf & "ExtraAudioFilename " & Music & vbCrLf &
            "SlideshowVideoWidth 320" & vbCrLf & "SlideshowVideoHeight 240" & vbCrLf & "SlideshowFramerate 25" & vbCrLf
        ' The row's title is a hidden text, blank here: the video is named after the slideshow's.
        AddRecord("", Record)

        StartConverting(Sub() Main.Button_Output5.PerformClick())
        WaitForFinish()

        ' The title is blank, so the output's name is not known here, and Single checks that
        ' exactly one file was written.
        Dim Output As String = Directory.GetFiles(OutFolder).Single()
        Dim Info As String = Probe(Output)
        Assert.Contains("codec_name=h264", Info)
        Assert.Contains("codec_name=aac", Info)
        ' The trial's third of the pictures' 6 s.
        Assert.InRange(Duration(Output), 1.8, 2.3)
    End Sub

#End Region

#Region "Rules the jobs rest on"

    ''' <summary>
    ''' The command name in parentheses may contain spaces, so the split starts two characters after
    ''' the last ")". Index 0 is then the state field (T when stopped), and index 16 is the nice
    ''' value.
    ''' </summary>
    Private Shared Function ProcessStat(Pid As Integer) As String()
        Dim Stat As String = File.ReadAllText("/proc/" & Pid & "/stat")
        Return Split(Mid(Stat, InStrRev(Stat, ")") + 2), " ")
    End Function

    ''' <summary>
    ''' Pause holds the encoder and resumes it, the priority menu sets its priority, Stop ends it
    ''' and marks the row failed with no file left. (The bottom buttons' handler,
    ''' Buttons_ClickAction, is called here as its clicks would.)
    ''' </summary>
    <Fact>
    Public Sub PausePriorityAndStopActOnTheRunningEncoder()
        ' A 90 s clip at the HD TV preset, so the encoder is still running while it is paused,
        ' reprioritized and stopped.
        AddRow(MakeClip("long.mp4", 90), 90)
        StartConverting(Sub() Main.Button_Output3.PerformClick(), Sub(Setting) Setting.ComboBox_Preset.SelectedItem = "HD TV (MKV H.264 AAC)")
        Dim Encoder As Process = CType(PrivateField(Converter, "PS"), Process)
        WaitUntil(Function() OnUi(Function() Converter.IsBusy()))
        Dim Pid As Integer = OnUi(Function() Encoder.Id)
        Dim Output As String = Path.Combine(OutFolder, "long.mkv")
        ' Waits until the encoder has written data, so an unchanged size one second after Pause
        ' shows that it really stopped.
        WaitUntil(Function() File.Exists(Output) AndAlso New FileInfo(Output).Length > 0)

        OnUi(Function() CallPrivate(Main, "Buttons_ClickAction", Main.Button_Pause, EventArgs.Empty))
        WaitUntil(Function() ProcessStat(Pid)(0) = "T", 5)
        Assert.Equal("T", ProcessStat(Pid)(0))
        Dim Size As Long = New FileInfo(Output).Length
        Thread.Sleep(1000)
        Assert.Equal(Size, New FileInfo(Output).Length)
        ' Asked whether to stop (as when the window closes), No keeps the conversion, still paused.
        Main.BeginInvoke(New Action(Sub() Converter.Cancel(True)))
        Dim Question As Form = Nothing
        WaitUntil(Function()
                      Question = OnUi(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(Form) Form.GetType.Name = "MessageBoxForm" AndAlso Form.Visible))
                      Return Question IsNot Nothing
                  End Function)
        OnForm(Question, Sub() Question.DialogResult = DialogResult.No)
        WaitUntil(Function() Not OnUi(Function() Application.OpenForms.Cast(Of Form).Contains(Question)))
        ' Half a second after the question closes, the encoder must still be stopped: answering No
        ' does not resume it.
        Thread.Sleep(500)
        Assert.Equal("T", ProcessStat(Pid)(0))
        ' A second Pause resumes the encoder.
        OnUi(Function() CallPrivate(Main, "Buttons_ClickAction", Main.Button_Pause, EventArgs.Empty))
        WaitUntil(Function() ProcessStat(Pid)(0) <> "T", 5)
        Assert.NotEqual("T", ProcessStat(Pid)(0))

        OnUi(Function()
                 Main.ConversionPriority_BelowNormal.PerformClick()
                 Return True
             End Function)
        ' The nice value is checked at once, with no wait: Below normal is expected to give 10.
        Assert.Equal("10", ProcessStat(Pid)(16))

        ' While busy, the Convert button's handler stops the job. After it returns, the encoder's
        ' /proc entry must be gone, the row failed, the partial file deleted, and no finished
        ' dialog shown.
        OnUi(Function() CallPrivate(Main, "Buttons_ClickAction", Main.Button_Convert, EventArgs.Empty))
        Assert.False(OnUi(Function() Converter.IsBusy()))
        Assert.False(Directory.Exists("/proc/" & Pid))
        Assert.Equal(FileListControl.RowStatus.List_Error, RowStatus(0))
        Assert.False(File.Exists(Output))
        Assert.Null(WaitFor(Of FrmFinished)(1))
        ' The priority is a setting on the shared main form, so it is reset to keep later encoders
        ' at normal priority.
        OnUi(Function()
                 Main.ConversionPriority_Normal.PerformClick()
                 Return True
             End Function)
    End Sub

    <Fact>
    Public Sub ABadInputEndsInTheErrorMarkAndTheOthersConvert()
        Dim Bad As String = Path.Combine(Work, "bad.mp4")
        ' A text file with a video name. AddRow's record still calls it a video, so only the
        ' encoder finds out it is bad.
        File.WriteAllText(Bad, "not a video")
        AddRow(Bad)
        AddRow(MakeClip("a.mp4", 1))

        StartConverting(Sub() Main.ToAudioMenu.PerformClick())
        WaitForFinish()

        Assert.Equal(FileListControl.RowStatus.List_Error, RowStatus(0))
        Assert.Equal(FileListControl.RowStatus.List_Done, RowStatus(1))
        ' The audio menu is expected to give MP3 with no video stream, hence no width line.
        Dim Info As String = Probe(Path.Combine(OutFolder, "a.mp3"))
        Assert.Contains("codec_name=mp3", Info)
        Assert.DoesNotContain("width=", Info)
    End Sub

    <Fact>
    Public Sub TheShutdownFinalActionRunsTheShutdownCommand()
        AddRow(MakeClip("a.mp4", 1))
        ' The final action persists on the main form, so the finally block sets it back to Do
        ' nothing for later tests.
        OnUi(Function()
                 Main.FinalAction_Shutdown.PerformClick()
                 Return True
             End Function)
        Try
            StartConverting(Sub() Main.Button_Output6.PerformClick())
            ' The shutdown command goes to the recorder stub under the name cmd, so only the log
            ' line shows that it ran.
            WaitUntil(Function() StubsLog().Contains("cmd /C shutdown.exe /s"))
            Assert.Contains("cmd /C shutdown.exe /s", StubsLog())
            Assert.True(OnUi(Function() Main.FinalAction_Shutdown.Checked And Not Main.FinalAction_DoNothing.Checked))
        Finally
            OnUi(Function()
                     Main.FinalAction_DoNothing.PerformClick()
                     Return True
                 End Function)
        End Try
    End Sub

    <Fact>
    Public Sub ClosingTheTrialReminderConvertsNothing()
        AddRow(MakeClip("a.mp4", 1))
        ' Closing the reminder instead of clicking Continue must start nothing: the output folder
        ' is never made, and the program stays not activated.
        StartConverting(Sub() Main.Button_Output1.PerformClick(), Answer:=Sub(Reminder) Reminder.Close())
        Thread.Sleep(500)

        Assert.False(OnUi(Function() Converter.IsBusy()))
        Assert.False(Directory.Exists(OutFolder))
        Assert.Equal(VideoConverterPro.Activate.LicenseReportType.NotActivated, VideoConverterPro.Activate.App_IsActivated)
    End Sub

    <Fact>
    Public Sub ThePresetTextIsReadAndWrittenInOneFormat()
        ' FrmFormatSetting's and frmSearch's "column=value" lines are the preset GetPresetInfo reads.
        Dim Preset As String = "device=iPhone" & vbCrLf & "Device Type=PRESET_PHONE" & vbCrLf & "Title:=iPhone (MP4 H.264 AAC)" & vbCrLf &
            "Format Type=Video" & vbCrLf & "Format=MP4" & vbCrLf & "Video Width=640" & vbCrLf
        ' Keys are matched as written in the preset text. A key missing from it, here the audio
        ' codec, gives "unknown".
        Assert.Equal("PRESET_PHONE", MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_DEVICE_TYPE))
        Assert.Equal("iPhone (MP4 H.264 AAC)", MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_TITLE))
        Assert.Equal("MP4", MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_FORMAT))
        Assert.Equal("640", MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_VIDEO_WIDTH))
        Assert.Equal("unknown", MediaTools.GetPresetInfo(Preset, MediaTools.PresetValue.PRESET_AUDIO_CODEC))

        ' What SetPresetInfo writes, GetPresetInfo reads back; other lines stay.
        Dim Disc As String = MediaTools.SetPresetInfo("BluRay Output Type=ISO" & vbCrLf & "BluRay Disc Size=25GB", MediaTools.PresetValue.PRESET_BLURAY_OUTPUT_TYPE, "Disc")
        Assert.Equal("Disc", MediaTools.GetPresetInfo(Disc, MediaTools.PresetValue.PRESET_BLURAY_OUTPUT_TYPE))
        Assert.Equal("25GB", MediaTools.GetPresetInfo(Disc, MediaTools.PresetValue.PRESET_BLURAY_DISC_SIZE))
    End Sub

    ''' <summary>
    ''' The FFmpeg arguments for a preset and a row's edits: input, trim, codecs, bitrates,
    ''' filters, size, format and output.
    ''' </summary>
    <Fact>
    Public Sub TheArgumentsCarryThePresetAndTheRowsEdits()
        ' The trial keeps a third of the 6 s trim, so -t 2 follows -ss 1.5, both before -i. Crop
        ' applies to the source, then the 90 degree turn, then scaling to 640x360 without
        ' stretching and to even sizes.
        Dim C As New ConverterControl With {.Input_FileName = "/in/clip.mp4", .Input_VideoWidth = 320, .Input_VideoHeight = 240, .Input_AudioChannels = "1", .ConvertPassCurrent = 1, .ConvertPassTotal = 1,
            .Output_FileName = "/out/clip.mp4", .Output_Format = "MP4", .Output_FormatType = "Video", .Output_VideoCodec = "libx264", .Output_VideoWidth = 640, .Output_VideoHeight = 360,
            .Output_VideoFPS = 25, .Output_VideoBitrate = 1000, .Output_AudioCodec = "aac", .Output_AudioBitrate = 128, .Output_AudioSampleRate = "44100", .Output_AudioChannels = "2",
            .Edit_Trim_Start = 1.5, .Edit_Trim_Duration = 6, .Edit_Crop_Width = 200, .Edit_Crop_Height = 100, .Edit_Crop_Left = 10, .Edit_Crop_Top = 20, .Edit_Rotation = ConverterControl.RotationDegree.Rotate90}
        Dim Arguments As String = CStr(CallPrivate(C, "Get_FFMpegParameter"))
        Assert.StartsWith(" -y -ss 1.5 -t 2 -i ""/in/clip.mp4""", Arguments)
        Assert.Contains(" -c:v libx264 -pix_fmt yuv420p -b:v ", Arguments)
        Assert.Contains(" -vf crop=200:100:10:20,transpose=1,scale=640:360:force_original_aspect_ratio=decrease:force_divisible_by=2 ", Arguments)
        Assert.Contains(" -r 25", Arguments)
        Assert.Contains(" -c:a aac -b:a 128k", Arguments)
        Assert.Contains(" -ar 44100", Arguments)
        Assert.Contains(" -ac 2", Arguments)
        Assert.EndsWith(" -f mp4 ""/out/clip.mp4""", Arguments)

        ' An audio format drops the picture; a volume edit becomes an audio filter.
        C.Output_FormatType = "Audio"
        C.Output_Format = "MP3"
        C.Output_AudioCodec = "libmp3lame"
        C.Edit_Audio_Volume = 50
        Arguments = CStr(CallPrivate(C, "Get_FFMpegParameter"))
        Assert.Contains(" -vn -c:a libmp3lame", Arguments)
        Assert.Contains(" -af volume=1.5", Arguments)
        Assert.DoesNotContain("-vf", Arguments)
        Assert.EndsWith(" -f mp3 ""/out/clip.mp4""", Arguments)
    End Sub

    <Fact>
    Public Sub ProgressIsReadFromFFmpegsTimeAgainstTheLengthOrTheTrim()
        ' The FFmpeg path is taken from a fresh control's private field, so lines are parsed as
        ' FFmpeg output. time=5 s of a 10 s input gives 50, and a line without time gives -1.
        Dim C As New ConverterControl With {.ProcessFileName = CStr(PrivateField(New ConverterControl, "FFmpeg")), .Input_Length = 10}
        Dim Percent = Function(Line As String) CInt(CallPrivate(C, "GetProcessPercent", Line))
        Assert.Equal(50, Percent("frame=  125 fps=0.0 q=28.0 size=  256kB time=00:00:05.00 bitrate= 419.4kbits/s speed=10x"))
        Assert.Equal(-1, Percent("Stream mapping:"))
        ' With a 4 s trim, progress is measured against the trim, not the length: 1 s gives 25.
        C.Edit_Trim_Start = 2
        C.Edit_Trim_Duration = 4
        Assert.Equal(25, Percent("size=  12kB time=00:00:01.00 bitrate=1kbits/s"))
    End Sub

    ''' <summary>
    ''' Not activated, a conversion gives a third of its input (of a chosen trim: the arguments
    ''' test above), through MEncoder and FFmpeg alike.
    ''' </summary>
    <Fact>
    Public Sub TheTrialCutsEveryConversionToAThird()
        ' Precondition: not activated. A 90 s DVD gives MEncoder an end position of 30 s, and an
        ' untrimmed file gives FFmpeg -t 30 with no -ss.
        Assert.NotEqual(VideoConverterPro.Activate.LicenseReportType.Activated, VideoConverterPro.Activate.App_IsActivated)
        Dim C As New ConverterControl With {.Input_FileName = "/dvd", .Input_FormatType = ConverterControl.InputTypeName.IsDVD, .Input_Length = 90, .Output_FormatType = "MP3", .Edit_Audio_Selected = "-10"}
        Assert.Contains(" -endpos 00:00:30", CStr(CallPrivate(C, "Get_MEncoderParameter")))
        Dim F As New ConverterControl With {.Input_FileName = "/in/clip.mp4", .Input_Length = 90, .ConvertPassCurrent = 1, .ConvertPassTotal = 1, .Output_Format = "MP4", .Output_FormatType = "Video", .Output_FileName = "/out/clip.mp4"}
        Assert.StartsWith(" -y -t 30 -i ", CStr(CallPrivate(F, "Get_FFMpegParameter")))
    End Sub

    ''' <summary>
    ''' The Flash web page holds one player per video, each naming its file.
    ''' </summary>
    <Fact>
    Public Sub TheFlashPageHoldsAPlayerForEachVideo()
        ' Files, widths and heights are each joined with "°/°", one entry per video. The test
        ' expects an empty return on success, and the page is written next to the first video,
        ' named after it, with its placeholder replaced.
        Dim Videos As String = Path.Combine(Work, "a.flv") & "°/°" & Path.Combine(Work, "b.flv")
        Assert.Equal("", New ConverterControl().CreateWebPlayer(Videos, "320°/°320", "240°/°240", ConverterControl.WebPlayerType.SWF_Player))
        Dim Page As String = File.ReadAllText(Path.Combine(Work, "a.html"))
        Assert.Contains("src=""a.flv""", Page)
        Assert.Contains("src=""b.flv""", Page)
        Assert.DoesNotContain("[PLAYER_CONTENT]", Page)
    End Sub

#End Region

End Class
