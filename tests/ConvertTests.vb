Imports System.Reflection
Imports System.Threading

''' <summary>
''' Jobs 16-20: converting the list with a preset (output buttons, Convert menu, Search), the web
''' page, merging, and a slideshow row; and the rules they rest on.
''' </summary>
<Collection("Program")>
Public Class ConvertTests
    Implements IDisposable

    Private ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "convert-tests-" & Guid.NewGuid.ToString("N"))
    Private ReadOnly OutFolder As String = Path.Combine(Work, "out")

    Public Sub New()
        Directory.CreateDirectory(Work)
        ClearList()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Finished In OnUi(Function() Application.OpenForms.OfType(Of FrmFinished).ToArray())
            Finished.Invoke(New Action(AddressOf Finished.Close))
        Next
        ClearList()
    End Sub

    Private Shared Sub ClearList()
        OnUi(Function()
                 MainModule.FileList.RemoveAll()
                 Return True
             End Function)
    End Sub

    Private Shared ReadOnly Property Converter As ConverterControl
        Get
            Return CType(PrivateField(Main, "Converter"), ConverterControl)
        End Get
    End Property

#Region "Helpers"

    Private Shared Function Run(FileName As String, Arguments As String) As String
        Using P As Process = Process.Start(New ProcessStartInfo(FileName, Arguments) With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True})
            Dim Output As String = P.StandardOutput.ReadToEnd()
            P.StandardError.ReadToEnd()
            P.WaitForExit()
            Return Output
        End Using
    End Function

    Private Function MakeClip(Name As String, Seconds As Integer) As String
        Dim FilePath As String = Path.Combine(Work, Name)
        Run("ffmpeg", "-v error -y -f lavfi -i testsrc=duration=" & Seconds & ":size=320x240:rate=25 -f lavfi -i sine=duration=" & Seconds & " -shortest -c:v libx264 -pix_fmt yuv420p -c:a aac """ & FilePath & """")
        Return FilePath
    End Function

    Private Shared Function Probe(FilePath As String) As String
        Return Run("ffprobe", "-v error -show_entries stream=codec_name,width,height:format=duration -of default=noprint_wrappers=1 """ & FilePath & """")
    End Function

    Private Shared Function Duration(FilePath As String) As Double
        Return Val(Split(Split(Probe(FilePath), "duration=")(1), vbLf)(0))
    End Function

    ''' <summary>
    ''' Adds a row with the record MediaTools.AddFile makes for a video (GetMediaInfo's markers).
    ''' </summary>
    Private Shared Sub AddRow(FilePath As String)
        AddRecord(Path.GetFileName(FilePath), "Opening '" & FilePath & vbCrLf & "Width: 320" & vbCrLf & "Height: 240" & vbCrLf & "Audio channels: 1" & vbCrLf)
    End Sub

    Private Shared Sub AddRecord(Title As String, Record As String)
        OnUi(Function()
                 MediaTools.Dictionary_Input_Format("MP4") = "VIDEO"
                 MainModule.FileList.RowBorderSize = 0
                 MainModule.FileList.Add(Title, "", "", ";", "", ";", New Bitmap(16, 16), Record)
                 Return True
             End Function)
    End Sub

    Private Shared Function WaitFor(Of T As Form)(Optional Seconds As Integer = 30) As T
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do
            Dim Found As T = OnUi(Function() Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible))
            If Found IsNot Nothing Then Return Found
            Thread.Sleep(100)
        Loop Until Now > Until
        Return Nothing
    End Function

    Private Shared Sub OnForm(Form As Form, Action As Action)
        Form.Invoke(Action)
    End Sub

    ''' <summary>
    ''' Clicks an output button or Convert menu item, answers FrmFormatSetting (output folder, then
    ''' what Choose sets) and the trial reminder (Continue).
    ''' </summary>
    Private Function StartConverting(Click As Action, Optional Choose As Action(Of FrmFormatSetting) = Nothing) As FrmFormatSetting
        Main.BeginInvoke(Click)
        Dim Setting = WaitFor(Of FrmFormatSetting)()
        Assert.NotNull(Setting)
        OnForm(Setting, Sub()
                            Setting.TextBox_OutputFolder.Text = OutFolder
                            Setting.CheckBox_Merge.Checked = False
                            Setting.CheckBox_WebPage.Checked = False
                            If Choose IsNot Nothing Then Choose(Setting)
                            Setting.Button_OK.PerformClick()
                        End Sub)
        Dim Reminder = WaitFor(Of FrmTrialReminder)()
        Assert.NotNull(Reminder)
        OnForm(Reminder, Sub() Reminder.Button_Continue.PerformClick())
        Return Setting
    End Function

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

    Private Shared Function CallPrivate(Target As Object, Name As String, ParamArray Args() As Object) As Object
        Return Target.GetType.GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, Args)
    End Function

#End Region

#Region "Jobs"

    <Fact>
    Public Sub Job16_TheOutputButtonConvertsEveryRowToThePresetAndShowsTheFinishedDialog()
        AddRow(MakeClip("a.mp4", 2))
        AddRow(MakeClip("b.mp4", 1))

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
        Dim Until As Date = Now.AddSeconds(10)
        Do Until StubsLog().Contains("explorer.exe " & OutFolder) Or Now > Until
            Thread.Sleep(200)
        Loop
        Assert.Contains("explorer.exe " & OutFolder, StubsLog())
    End Sub

    <Fact>
    Public Sub Job17_SearchFindsAPresetByDeviceNameAndConvertsWithIt()
        AddRow(MakeClip("a.mp4", 1))

        Main.BeginInvoke(New Action(Sub() Main.Button_Search.PerformClick()))
        Dim Search = WaitFor(Of frmSearch)()
        Assert.NotNull(Search)
        Dim Until As Date = Now.AddSeconds(10)
        Do Until OnUi(Function() PrivateField(Search, "table") IsNot Nothing) Or Now > Until
            Thread.Sleep(100)
        Loop
        OnForm(Search, Sub()
                           Search.TextBox_Search.Text = "psp"
                           CallPrivate(Search, "SearchDB")
                       End Sub)
        Dim Found = OnUi(Function() Search.FlowLayoutPanel_Found.Controls.OfType(Of Button).Select(Function(b) b.Text).ToArray())
        Assert.Equal({"PSP"}, Found)
        OnForm(Search, Sub() Search.FlowLayoutPanel_Found.Controls.OfType(Of Button).First.PerformClick())

        Dim Setting = WaitFor(Of FrmFormatSetting)()
        Assert.NotNull(Setting)
        Assert.Equal("PSP (MP4 H.264 AAC)", OnUi(Function() CStr(Setting.ComboBox_Preset.SelectedItem)))
        OnForm(Setting, Sub()
                            Setting.TextBox_OutputFolder.Text = OutFolder
                            Setting.Button_OK.PerformClick()
                        End Sub)
        Dim Reminder = WaitFor(Of FrmTrialReminder)()
        OnForm(Reminder, Sub() Reminder.Button_Continue.PerformClick())
        WaitForFinish()

        Assert.Contains("width=480" & vbLf & "height=272", Probe(Path.Combine(OutFolder, "a.mp4")))
    End Sub

    <Fact>
    Public Sub Job18_AWebPresetWithTheWebPageWritesTheVideosAndAPageThatPlaysThem()
        AddRow(MakeClip("a.mp4", 1))
        AddRow(MakeClip("b.mp4", 1))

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

    <Fact>
    Public Sub Job19_MergeAllIntoOneFileWritesOneFileAsLongAsTheRows()
        AddRow(MakeClip("a.mp4", 2))
        AddRow(MakeClip("b.mp4", 1))

        StartConverting(Sub() Main.Button_Output5.PerformClick(), Sub(Setting) Setting.CheckBox_Merge.Checked = True)
        WaitForFinish()

        Dim Files As String() = Directory.GetFiles(OutFolder)
        Assert.Equal({Path.Combine(OutFolder, "a.mp4")}, Files)
        Assert.InRange(Duration(Files(0)), 2.8, 3.3)
    End Sub

    <Fact>
    Public Sub Job20_ASlideshowRowConvertsToAVideoOfItsPicturesWithItsMusic()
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
        AddRecord("Photo slideshow", Record)

        StartConverting(Sub() Main.Button_Output5.PerformClick())
        WaitForFinish()

        Dim Output As String = Path.Combine(OutFolder, "Photo slideshow.mp4")
        Dim Info As String = Probe(Output)
        Assert.Contains("codec_name=h264", Info)
        Assert.Contains("codec_name=aac", Info)
        Assert.InRange(Duration(Output), 5.8, 6.3)
    End Sub

#End Region

End Class
