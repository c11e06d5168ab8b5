Imports System.Reflection
Imports System.Threading

''' <summary>
''' A row's thumbnail opens FrmPlayer, which plays the row with mplayer drawn in its picture
''' box; the player's controls reach mplayer.
''' </summary>
<Collection("Program")>
Public Class PlayerTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own temp folder, named with a fresh GUID in "N" form (32 hex
    ''' digits, no dashes), so runs don't share or overwrite each other's clips.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "player-tests-" & Guid.NewGuid.ToString("N"))

    ''' <summary>
    ''' xUnit makes a new instance for every test, so this constructor and Dispose bracket each
    ''' test: folder created and the list emptied before, players closed, list emptied and folder
    ''' removed after.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Folder)
        ' Without a sound server mplayer's audio drivers are tried in turn; NAS waits seconds for
        ' one on the X display's host unless told there is none.
        Environment.SetEnvironmentVariable("AUDIOSERVER", "none")
        ' Emptying the list first makes the first file a test adds row 0. The lambda returns 0
        ' only because OnUi takes a function with a value.
        OnUi(Function()
                 MainModule.FileList.RemoveAll()
                 Return 0
             End Function)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        OnUi(Function()
                 ' ToList copies the open players first, because closing a form removes it from
                 ' Application.OpenForms, which would change the collection during the loop.
                 For Each Open As FrmPlayer In Application.OpenForms.OfType(Of FrmPlayer).ToList
                     Open.Close()
                 Next
                 MainModule.FileList.RemoveAll()
                 Return 0
             End Function)
        ' The folder is deleted recursively, and only after the players are closed, so no mplayer
        ' is still reading the clips.
        Directory.Delete(Folder, True)
    End Sub

    <Fact>
    Public Sub Play_ThumbnailClickOpensThePlayerWhichPlaysTheRowInsideItsWindow()
        ' An 8-second clip, long enough for the position to pass 2 s before the label check.
        Dim Clip As String = MakeClip("clip one.mp4", 8)
        AddRows(Clip)
        Dim Form As FrmPlayer = OpenFromThumbnail(0)
        Dim Player As PlayerControl = PlayerOf(Form)

        ' GetParameters gives the mplayer command line. The quoted path, -slave (commands read
        ' from stdin) and -wid (draw into a given window) are what embed and drive mplayer.
        Dim Args As String = OnUi(Function() Player.GetParameters())
        Assert.Contains("""" & Clip & """", Args)
        Assert.Contains("-slave", Args)
        ' The canvas handle is converted with ToInt32, which gives the decimal window id expected
        ' after -wid.
        Assert.Contains("-wid " & OnUi(Function() Form.PlayCanvas.Handle.ToInt32), Args)
        ' The position read back from mplayer moves the thumb and the time label.
        Assert.True(WaitFor(Function() Form.TrackBar_Play.Value >= 2, 20), "The position did not advance.")
        ' The label reads elapsed OF total as hh:mm:ss.cc. The seconds digit 2–8 follows from the
        ' wait above (at least 2) and the 8-second length.
        Assert.Matches("^00:00:0[2-8]\.\d\d OF 00:00:08\.\d\d$", OnUi(Function() Form.Label_PlayTime.Text))
        ' The row's saved channels reach mplayer as a filter; its audio track stays on.
        Assert.Equal("0", Ask(Player, "switch_audio"))

        OnUi(Function()
                 Form.Close()
                 Return 0
             End Function)
        ' HasExited is checked right after Close returns, so closing must end mplayer at once, not
        ' later.
        Assert.True(OnUi(Function() Player.HasExited()), "Closing the player left mplayer running.")
    End Sub

    <Fact>
    Public Sub Controls_PauseSeekSpeedAspectVolumeAndMuteReachMplayer()
        AddRows(MakeClip("long.mp4", 30))
        Dim Form As FrmPlayer = OpenFromThumbnail(0)
        Dim Player As PlayerControl = PlayerOf(Form)
        ' Waiting for 1 s of playback ensures a running mplayer is there to answer the pause, seek
        ' and property queries.
        Assert.True(WaitFor(Function() Form.TrackBar_Play.Value >= 1, 20), "The clip did not start.")

        ' The array is built left to right, so the first click must report pause "yes" and the
        ' second "no".
        Assert.Equal({"yes", "no"}, {ClickAndAsk(Form.Button_PlayPause, Player, "pause"), ClickAndAsk(Form.Button_PlayPause, Player, "pause")})
        ' Slide sets the bar to 20 and then runs MouseDown and MouseUp as a drag would. The range
        ' 19–25 allows for landing near 20 and for playback moving on before the query.
        Slide(Form, Form.TrackBar_Play, 20, "TrackBar_Play_MouseDown", "TrackBar_Play_MouseUp")
        ' Val parses the leading number, e.g. "20.4" gives 20.4. An ANS_ERROR line or "" gives 0,
        ' which fails the range.
        Assert.InRange(Val(Ask(Player, "time_pos")), 19.0, 25.0)
        Assert.Equal("1.250000", ClickAndAsk(Form.ToolStripMenuSpeedFast, Player, "speed"))
        ' 16:9 is expected as 1.777800 in mplayer's six-decimal form. Auto then returns to the
        ' clip's own 160x120, i.e. 4:3 = 1.333333.
        Assert.Equal("1.777800", ClickAndAsk(Form.ToolStripMenuAspect169, Player, "aspect"))
        Assert.Equal("1.333333", ClickAndAsk(Form.ToolStripMenuAspectAuto, Player, "aspect"))
        ' Only the Scroll handler is run for the volume bar. Rounding accepts a fractional answer
        ' near 40.
        Slide(Form, Form.TrackBar_Volume, 40, "TrackBar_Volume_Scroll")
        Assert.Equal(40.0, Math.Round(Val(Ask(Player, "volume"))))
        Assert.Equal({"yes", "no"}, {ClickAndAsk(Form.Button_Mute, Player, "mute"), ClickAndAsk(Form.Button_Mute, Player, "mute")})
    End Sub

    <Fact>
    Public Sub AudioAndSubtitleMenus_SwitchMplayersTracks()
        Dim Subtitle As String = Path.Combine(Folder, "words.srt")
        ' One cue spanning the first 20 s keeps a subtitle on screen for the whole clip.
        File.WriteAllText(Subtitle, "1" & vbLf & "00:00:00,000 --> 00:00:20,000" & vbLf & "Hello" & vbLf)
        Dim Clip As String = Path.Combine(Folder, "tracks.mkv")
        ' The -map options take every input's streams: test-pattern video, two sine tones (the
        ' default frequency and 880 Hz) as two audio tracks, and the SRT as a subtitle stream.
        ' Each stream is tagged with its own language.
        Process.Start(New ProcessStartInfo("ffmpeg", $"-v error -y -f lavfi -i testsrc=duration=20:size=160x120:rate=25 -f lavfi -i sine=duration=20 -f lavfi -i sine=f=880:duration=20 -i ""{Subtitle}"" -map 0 -map 1 -map 2 -map 3 -c:s srt -metadata:s:a:0 language=eng -metadata:s:a:1 language=fre -metadata:s:s:0 language=ger ""{Clip}""") With {.UseShellExecute = False}).WaitForExit()
        AddRows(Clip)
        Dim Form As FrmPlayer = OpenFromThumbnail(0)
        Dim Player As PlayerControl = PlayerOf(Form)
        Assert.True(WaitFor(Function() Form.TrackBar_Play.Value >= 1, 20), "The clip did not start.")

        Dim Languages As ToolStripItem() = OnUi(Function() Form.MenuPlayerLanguage.DropDownItems.Cast(Of ToolStripItem).ToArray)
        ' The two audio tracks give two menu items. Each item's Tag holds the id that switch_audio
        ' should report after it is clicked.
        Assert.Equal(2, Languages.Length)
        Click(Languages(1))
        Assert.Equal(CStr(Languages(1).Tag), Ask(Player, "switch_audio"))
        Dim Subtitles As ToolStripItem() = OnUi(Function() Form.MenuPlayerSubtitle.DropDownItems.Cast(Of ToolStripItem).ToArray)
        ' The last item, after the clip's one subtitle, turns subtitles off.
        Click(Subtitles.Last)
        ' A sub value of -1 means no subtitle is shown.
        Assert.Equal("-1", Ask(Player, "sub"))
    End Sub

    <Fact>
    Public Sub PreviousAndNext_PlayTheNeighbouringRows()
        Dim First As String = MakeClip("first.mp4", 20)
        Dim Second As String = MakeClip("second.mp4", 20)
        AddRows(First, Second)
        Dim Form As FrmPlayer = OpenFromThumbnail(0)
        ' On the first row there is no previous row, so Backward is off. After moving to the last
        ' row, Forward is off.
        Assert.False(OnUi(Function() Form.Button_Backward.Enabled))

        Click(Form.Button_Forward)
        ' PlayerOf is read afresh after each click, so the check sees whichever control the form
        ' holds at that moment.
        Assert.Contains("""" & Second & """", OnUi(Function() PlayerOf(Form).GetParameters()))
        Assert.False(OnUi(Function() Form.Button_Forward.Enabled))
        Click(Form.Button_Backward)
        Assert.Contains("""" & First & """", OnUi(Function() PlayerOf(Form).GetParameters()))
        Assert.True(WaitFor(Function() Form.TrackBar_Play.Value >= 1, 20), "The first row did not play again.")
    End Sub

    ''' <summary>
    ''' A row trimmed to start at 3 s: mplayer lands on the keyframe at 0 and reports positions
    ''' below the seek bar's start, and at the trim end the bar is reset; neither may throw, and the
    ''' player starts the list over.
    ''' </summary>
    <Fact>
    Public Sub TrimmedRow_PlaysToItsEndAndStartsOver()
        ' The 8-second clip is trimmed to the span from 3 s to 5 s.
        AddRows(MakeClip("trimmed.mp4", 8))
        SetEdit(0, MediaTools.MediaInfoType.EDIT_TRIM_START, "3")
        SetEdit(0, MediaTools.MediaInfoType.EDIT_TRIM_DURATION, "2")
        Dim Form As FrmPlayer = OpenFromThumbnail(0)
        ' The object in the control's private "ps" field marks the first run. The wait below
        ' passes once the field holds a different object.
        Dim FirstRun As Object = PrivateField(PlayerOf(Form), "ps")
        ' The seek bar's minimum is the trim start.
        Assert.Equal(3, OnUi(Function() Form.TrackBar_Play.MinValue))

        Assert.True(WaitFor(Function() PrivateField(PlayerOf(Form), "ps") IsNot FirstRun, 20), "The player did not start over after the trim end.")
        Assert.Equal(PlayerControl.PlayStatus.Playing, OnUi(Function() PlayerOf(Form).Status))

        ' A trimmed audio row starts at its trim start too.
        Dim Tone As String = Path.Combine(Folder, "tone.mp3")
        Process.Start(New ProcessStartInfo("ffmpeg", "-v error -y -f lavfi -i sine=duration=8 """ & Tone & """") With {.UseShellExecute = False}).WaitForExit()
        ' Closing the form and emptying the list makes the tone row 0 for the second part.
        OnUi(Function()
                 Form.Close()
                 MainModule.FileList.RemoveAll()
                 Return 0
             End Function)
        AddRows(Tone)
        SetEdit(0, MediaTools.MediaInfoType.EDIT_TRIM_START, "3")
        Dim Player As PlayerControl = PlayerOf(OpenFromThumbnail(0))
        ' The spaces around " -ss 3 " make only the exact value 3 match, not 30 or 3.5.
        Assert.Contains(" -ss 3 ", OnUi(Function() Player.GetParameters()))
    End Sub

    <Fact>
    Public Sub DvdTitleRow_PlaysItsTitleFromTheDisc()
        Dim Title As String = Path.Combine(Folder, "t.mpg")
        ' -target ntsc-dvd writes a DVD-ready MPEG stream, and -shortest cuts it at the shorter
        ' input.
        Process.Start(New ProcessStartInfo("ffmpeg", "-v error -y -f lavfi -i testsrc=duration=8:size=320x240:rate=25 -f lavfi -i sine=duration=8 -shortest -target ntsc-dvd """ & Title & """") With {.UseShellExecute = False}).WaitForExit()
        ' dvdauthor runs twice with NTSC set: first to add the file as a title under Folder, then
        ' with -T to write the table of contents.
        For Each Stage As String In {"-t """ & Title & """", "-T"}
            Dim Author As New ProcessStartInfo("dvdauthor", "-o """ & Folder & """ " & Stage) With {.UseShellExecute = False}
            Author.EnvironmentVariables("VIDEO_FORMAT") = "NTSC"
            Process.Start(Author).WaitForExit()
        Next
        AddRows(Path.Combine(Folder, "VIDEO_TS", "VIDEO_TS.IFO"))
        Dim Form As FrmPlayer = OpenFromThumbnail(0)

        Assert.Contains(" dvd://1 ", OnUi(Function() PlayerOf(Form).GetParameters()))
        Assert.True(WaitFor(Function() Form.TrackBar_Play.Value >= 2, 20), "The title did not play.")
    End Sub

    <Fact>
    Public Sub SlideshowRow_PlaysItsImagesAndClosingRemovesTheTemporaryFiles()
        Dim Red As String = Path.Combine(Folder, "red.png")
        Dim Blue As String = Path.Combine(Folder, "blue.png")
        ' One 64x48 bitmap is cleared red, saved, cleared blue and saved again, giving two
        ' distinct pictures. Using disposes both the bitmap and the graphics.
        Using Picture As New Bitmap(64, 48), Paint As Graphics = Graphics.FromImage(Picture)
            Paint.Clear(Color.Red)
            Picture.Save(Red)
            Paint.Clear(Color.Blue)
            Picture.Save(Blue)
        End Using
        AddRows(Red, Blue)
        Dim Form As FrmPlayer = OpenFromThumbnail(0)

        Dim Args As String = OnUi(Function() PlayerOf(Form).GetParameters())
        Assert.StartsWith("mf://@", Args)
        Dim List As String = Args.Substring(6, Args.IndexOf(" -") - 6)
        Assert.Contains(Path.Combine(MainModule.TempFolder, "Slideshow_Image_00002.png"), File.ReadAllText(List))
        Assert.True(WaitFor(Function() Form.TrackBar_Play.Value >= 1, 20), "The slideshow did not play.")

        ' TempFolder is copied before closing, since closing is expected to delete the folder and
        ' reset the value to "".
        Dim Temp As String = MainModule.TempFolder
        OnUi(Function()
                 Form.Close()
                 Return 0
             End Function)
        Assert.False(Directory.Exists(Temp))
        Assert.Equal("", MainModule.TempFolder)
    End Sub

    <Fact>
    Public Sub FullScreen_FillsTheScreenAndEscapeLeavesIt()
        AddRows(MakeClip("full.mp4", 20))
        Dim Form As FrmPlayer = OpenFromThumbnail(0)
        ' The normal bounds are kept so that leaving full screen can be compared with them.
        Dim Normal As Rectangle = OnUi(Function() Form.Bounds)

        Click(Form.MenuPlayerFullScreen)
        ' The form is compared with the bounds of the screen it is on. Polling allows the change
        ' to take a moment.
        Assert.True(WaitFor(Function() Form.Bounds = Screen.FromControl(Form).Bounds, 5), "Full screen did not fill the screen.")
        ' Escape is fed straight into the KeyDown handler by reflection rather than sent as a real
        ' key press.
        Handler(Form, "FrmPlayer_KeyDown", New KeyEventArgs(Keys.Escape))
        Assert.True(WaitFor(Function() Form.Bounds = Normal, 5), "Escape did not give the window its place back.")
    End Sub

    ''' <summary>
    ''' Files added through a row's pickers (paths holding "_", the lists' separator) are listed
    ''' whole before the row's own tracks (named "spa" and "rus", which end like the menus' "A_"/"S_"
    ''' markers), ticked and played (-audiofile, -sub); choosing a track of the row's own starts
    ''' mplayer without them. Values the row doesn't have ("N/A") send nothing.
    ''' </summary>
    <Fact>
    Public Sub AddedAudioAndSubtitle_AreListedTickedAndPlayed_AndMissingValuesSendNothing()
        ' A MakeClip file serves as the added audio. Its name, like the subtitle's, holds "_".
        Dim Music As String = MakeClip("added_music.mp4", 20)
        Dim Words As String = Path.Combine(Folder, "added_words.srt")
        File.WriteAllText(Words, "1" & vbLf & "00:00:00,000 --> 00:00:20,000" & vbLf & "Hello" & vbLf)
        Dim Clip As String = Path.Combine(Folder, "dubbed.mkv")
        ' ffmpeg copies a fresh mp4's streams and the SRT into one mkv, tagging the audio "spa"
        ' and the subtitle "rus".
        Process.Start(New ProcessStartInfo("ffmpeg", $"-v error -y -i ""{MakeClip("dubbed.mp4", 20)}"" -i ""{Words}"" -c copy -c:s srt -metadata:s:a language=spa -metadata:s:s language=rus ""{Clip}""") With {.UseShellExecute = False}).WaitForExit()
        AddRows(Clip)
        SetEdit(0, MediaTools.MediaInfoType.EDIT_AUDIO_ADD, Music)
        SetEdit(0, MediaTools.MediaInfoType.EDIT_SUBTITLE_ADD, Words)
        Dim Form As FrmPlayer = OpenFromThumbnail(0)
        Dim Player As PlayerControl = PlayerOf(Form)

        Dim Languages As ToolStripMenuItem() = OnUi(Function() Form.MenuPlayerLanguage.DropDownItems.Cast(Of ToolStripMenuItem).ToArray)
        Dim Subtitles As ToolStripMenuItem() = OnUi(Function() Form.MenuPlayerSubtitle.DropDownItems.Cast(Of ToolStripMenuItem).ToArray)
        ' Added files come first: the audio's Tag is "" and the subtitle's "<External Subtitle>".
        ' Then come the row's own streams ("0"), and last the "-1" item that turns subtitles off.
        Assert.Equal({"", "0"}, Languages.Select(Function(Item) CStr(Item.Tag)))
        Assert.Equal({"<External Subtitle>", "0", "-1"}, Subtitles.Select(Function(Item) CStr(Item.Tag)))
        Assert.Equal({Music, Words, "spa", "rus"}, {Languages(0).Text, Subtitles(0).Text, Languages(1).Text, Subtitles(1).Text})
        Assert.True(Languages(0).Checked And Subtitles(0).Checked, "What plays is not ticked.")
        Dim Args As String = OnUi(Function() Player.GetParameters())
        ' Each added file reaches mplayer as a quoted path, with -subpos 100 placed before -sub.
        Assert.Contains(" -audiofile """ & Music & """", Args)
        Assert.Contains(" -subpos 100 -sub """ & Words & """", Args)
        Assert.DoesNotContain("N/A", Args)
        Assert.Equal("", OnUi(Function() Player.AudioEqualizer))
        ' A sub_source of 0 means the shown subtitle comes from a file given on the command line.
        Assert.Equal("0", Ask(Player, "sub_source"))
        ' The row's own track and subtitle stream play without the added files.
        Click(Languages(1))
        Click(Subtitles(1))
        ' Picking the row's own tracks restarts mplayer, so the parameters are read again.
        Args = OnUi(Function() Player.GetParameters())
        Assert.DoesNotContain("-audiofile", Args)
        Assert.DoesNotContain("-sub ", Args)
    End Sub

    ' ---- helpers ----

    Private Function MakeClip(Name As String, Seconds As Integer) As String
        Dim Clip As String = Path.Combine(Folder, Name)
        ' This makes test-pattern video at 160x120 and 25 fps with a sine tone, cut by -shortest
        ' to the given seconds. -y overwrites, and -v error keeps ffmpeg quiet.
        Dim Make As Process = Process.Start(New ProcessStartInfo("ffmpeg", $"-v error -y -f lavfi -i testsrc=duration={Seconds}:size=160x120:rate=25 -f lavfi -i sine=duration={Seconds} -shortest ""{Clip}""") With {.UseShellExecute = False})
        ' Waiting for the exit means the clip file is complete before it is added. The exit code
        ' is not checked.
        Make.WaitForExit()
        Return Clip
    End Function

    ''' <summary>
    ''' Adds the files as the program's add buttons do (MediaTools.AddFile): one row per clip, one
    ''' slideshow row for pictures.
    ''' </summary>
    Private Sub AddRows(ParamArray Files() As String)
        OnUi(Function()
                 ' All files go to AddFile in one call, so pictures added together can form one
                 ' slideshow row.
                 MediaTools.AddFile(Files)
                 Return 0
             End Function)
    End Sub

    ''' <summary>
    ''' Stores an edit on a row as the editor does.
    ''' </summary>
    Private Sub SetEdit(Row As Integer, Edit As MediaTools.MediaInfoType, Value As String)
        OnUi(Function()
                 ' The row's data is read, SetMediaInfo returns it with the edit applied, and the
                 ' result is written back. Repeated calls stack, e.g. a trim start and then a
                 ' duration.
                 MainModule.FileList.SetFileData(Row, MediaTools.SetMediaInfo(MainModule.FileList.GetFileData(Row), Edit, Value))
                 Return 0
             End Function)
    End Sub

    ''' <summary>
    ''' Clicks the row's thumbnail as the user does (its Click event), then waits for the player
    ''' that the main window opens to load the row.
    ''' </summary>
    Private Function OpenFromThumbnail(Row As Integer) As FrmPlayer
        OnUi(Function()
                 ' The private thumbnail collection is reached through PrivateField, and its
                 ' "Item" indexer is called by reflection with Row as the index.
                 Dim Thumbnails As Object = PrivateField(MainModule.FileList, "FilePanelScreenShot")
                 Dim Thumbnail As PictureBox = CType(Thumbnails.GetType.GetProperty("Item").GetValue(Thumbnails, {Row}), PictureBox)
                 ' OnClick is protected on Control, so it is invoked by reflection with a
                 ' left-button MouseEventArgs at (8, 8). This raises Click as a user's click
                 ' would.
                 GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Thumbnail, {New MouseEventArgs(MouseButtons.Left, 1, 8, 8, 0)})
                 Return 0
             End Function)
        Dim Form As FrmPlayer = Nothing
        ' Polls for up to 20 s until a player form exists, its Player field is set and the status
        ' is Playing. Form is assigned inside the lambda so the last value found is returned.
        Assert.True(WaitFor(Function()
                                Form = Application.OpenForms.OfType(Of FrmPlayer).FirstOrDefault
                                Return Form IsNot Nothing AndAlso PlayerOf(Form) IsNot Nothing AndAlso PlayerOf(Form).Status = PlayerControl.PlayStatus.Playing
                            End Function, 20), "The player did not open and play.")
        Return Form
    End Function

    Private Function PlayerOf(Form As FrmPlayer) As PlayerControl
        Return CType(PrivateField(Form, "Player"), PlayerControl)
    End Function

    Private Sub Click(Item As Object)
        OnUi(Function()
                 ' Item is Object, so PerformClick is bound at run time. That lets buttons and
                 ' menu items share one helper, which needs Option Strict Off.
                 Item.PerformClick()
                 Return 0
             End Function)
    End Sub

    Private Function ClickAndAsk(Item As Object, Player As PlayerControl, Name As String) As String
        Click(Item)
        Return Ask(Player, Name)
    End Function

    ''' <summary>
    ''' Moves a slider as a drag does, then runs the handlers its mouse events reach.
    ''' </summary>
    Private Sub Slide(Form As FrmPlayer, Bar As MyTrackBar, Value As Integer, ParamArray Handlers() As String)
        OnUi(Function()
                 ' The value is set first, so each handler run afterwards reads the new position.
                 Bar.Value = Value
                 Return 0
             End Function)
        For Each Name As String In Handlers
            ' Handlers run in the given order, e.g. MouseDown before MouseUp, each with the form
            ' as sender and Nothing as arguments.
            Handler(Form, Name, Nothing)
        Next
    End Sub

    Private Sub Handler(Form As FrmPlayer, Name As String, Args As EventArgs)
        ' The private handler is found by name and invoked. Its return value is passed back so
        ' that OnUi has a function value.
        OnUi(Function() GetType(FrmPlayer).GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Form, {Form, Args}))
    End Sub

    ''' <summary>
    ''' Asks the running mplayer for a property, reading its output until the answer comes.
    ''' </summary>
    Private Function Ask(Player As PlayerControl, Name As String) As String
        Return OnUi(Function()
                        ' The pausing_keep_force prefix keeps mplayer's pause state, so the pause
                        ' test's queries neither resume nor pause playback.
                        Player.SendCommand("pausing_keep_force get_property " & Name)
                        ' Up to 5000 lines of unrelated output are skipped. A Nothing line ends
                        ' the search with "".
                        For Each Count As Integer In Enumerable.Range(0, 5000)
                            Dim Line As String = Player.GetProcessOutputLine()
                            If Line Is Nothing Then Return ""
                            ' Name.Length + 5 skips "ANS_" and "=". For example,
                            ' "ANS_speed=1.250000" with the 5-letter name gives a start of 10 and
                            ' returns "1.250000".
                            If Line.StartsWith("ANS_" & Name & "=") Then Return Line.Substring(Name.Length + 5)
                            ' The error line is returned as it is, so any equality check on it
                            ' fails.
                            If Line.StartsWith("ANS_ERROR") Then Return Line
                        Next
                        Return ""
                    End Function)
    End Function

    Private Function WaitFor(Condition As Func(Of Boolean), Seconds As Integer) As Boolean
        ' The condition is run through OnUi every 100 ms until the deadline. It is always tried at
        ' least once, even with 0 seconds.
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do
            If OnUi(Condition) Then Return True
            Thread.Sleep(100)
        Loop While Now < Until
        Return False
    End Function

End Class
