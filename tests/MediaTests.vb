Imports System.Threading

''' <summary>
''' Adding media (jobs 2-8) and editing a slideshow row (job 15), through the program's own
''' buttons, menus, dialogs and handlers, with media made here by ffmpeg and dvdauthor.
''' </summary>
<Collection("Program")>
Public Class MediaTests
    Implements IDisposable, IClassFixture(Of MadeMedia)

    ''' <summary>Each test leaves an empty list and no dialog behind.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs on the program's thread and closes every open form other than FrmMain before
        ' emptying the list, so the next test starts with the main window alone. ToArray takes a
        ' copy first, because closing a form changes Application.OpenForms while it is being
        ' walked.
        Act(Sub()
                 For Each Dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) Not TypeOf f Is FrmMain).ToArray
                     Dialog.Close()
                 Next
                 MainModule.FileList.RemoveAll()
        End Sub)
    End Sub

#Region "Media made at run time"

    ''' <summary>
    ''' The process id keeps two runs at once from sharing files. The folder is shared by all tests
    ''' in the class, so a file made by one test is reused by the next, and MadeMedia deletes this
    ''' same path at the end.
    ''' </summary>
    Friend Shared ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "media-tests-" & Process.GetCurrentProcess.Id.ToString)

    ''' <summary>
    ''' Environment is a single NAME=VALUE pair that is split at "=" into a name and a value. It is
    ''' set only when given, as the DVD steps do with VIDEO_FORMAT=PAL.
    ''' </summary>
    Private Shared Sub Run(Program As String, Arguments As String, Optional Environment As String = "")
        Dim Info As New ProcessStartInfo(Program, Arguments) With {.UseShellExecute = False, .RedirectStandardError = True, .RedirectStandardOutput = True}
        If Environment <> "" Then Info.EnvironmentVariables(Split(Environment, "=")(0)) = Split(Environment, "=")(1)
        Using P As Process = Process.Start(Info)
            ' Both redirected streams are read to their end and dropped before the wait. The exit
            ' code is not read, so the calling test only sees whether the output file exists.
            P.StandardOutput.ReadToEnd()
            P.StandardError.ReadToEnd()
            P.WaitForExit()
        End Using
    End Sub

    ''' <summary>
    ''' Makes Name in the media folder with ffmpeg (its inputs and options before the output)
    ''' unless it exists, and returns its path.
    ''' </summary>
    Private Shared Function Made(Name As String, FFmpegArguments As String) As String
        ' Example: Made("song.mp3", "-f lavfi -i sine=duration=5") runs ffmpeg -v error -y -f
        ' lavfi -i sine=duration=5 followed by the quoted path in Folder. An existing file is
        ' returned untouched, so each name is made only once per run.
        Dim Target As String = Path.Combine(Folder, Name)
        If Not File.Exists(Target) Then
            ' Creates the media folder on first use. Every name passed here has no subfolder, so
            ' this is Folder itself.
            Directory.CreateDirectory(Path.GetDirectoryName(Target))
            Run("ffmpeg", "-v error -y " & FFmpegArguments & " """ & Target & """")
        End If
        Return Target
    End Function

    Private Shared Function Clip(Name As String) As String
        ' Four seconds of 320x240 test pattern at 25 fps with a sine tone, cut by -t 4. These give
        ' the 00:00:04.00 and 320x240 that the video tests read back. Different names give
        ' separate files, and reusing a name reuses the file.
        Return Made(Name, "-f lavfi -i testsrc=duration=4:size=320x240:rate=25 -f lavfi -i sine=duration=4 -t 4")
    End Function

    ''' <summary>A clip with two audio tracks (eng, fre) and a subtitle track (ger).</summary>
    Private Shared Function TwoTrackClip() As String
        ' The subtitle file is written on every call, but the clip is made only once, because Made
        ' skips an existing file.
        Dim Subtitle As String = Path.Combine(Folder, "two.srt")
        Directory.CreateDirectory(Folder)
        File.WriteAllText(Subtitle, "1" & vbLf & "00:00:00,000 --> 00:00:03,000" & vbLf & "Hello" & vbLf)
        ' The four -map options keep the video, both tones (the second at 880 Hz) and the
        ' subtitle. The per-stream language tags are what the tests later read as eng, fre and
        ' ger.
        Return Made("two-tracks.mkv", "-f lavfi -i testsrc=duration=4:size=320x240:rate=25 -f lavfi -i sine=duration=4 -f lavfi -i sine=f=880:duration=4 -i """ & Subtitle & """ -map 0 -map 1 -map 2 -map 3 -c:s srt -metadata:s:a:0 language=eng -metadata:s:a:1 language=fre -metadata:s:s:0 language=ger -t 4")
    End Function

    Private Shared Function Song() As String
        ' Five seconds of mono tone, which the tests read as 00:00:05.0 and one channel.
        Return Made("song.mp3", "-f lavfi -i sine=duration=5")
    End Function

    Private Shared Function Photo(Name As String, Colour As String) As String
        ' A single 200x150 frame of one colour, with the file extension choosing the format.
        ' Because the picture is solid, the centre pixel of a thumbnail shows which photo it came
        ' from.
        Return Made(Name, "-f lavfi -i color=c=" & Colour & ":s=200x150 -frames:v 1")
    End Function

    ''' <summary>A DVD folder (VIDEO_TS) with two titles of 5 s and 4 s.</summary>
    Private Shared Function Dvd() As String
        Dim Target As String = Path.Combine(Folder, "dvd")
        ' VIDEO_TS is the sign that the folder was already made, so an existing disc folder is
        ' reused as it is.
        If Not Directory.Exists(Path.Combine(Target, "VIDEO_TS")) Then
            ' The -target pal-dvd option makes DVD-ready MPEG files. The first title uses testsrc
            ' and lasts 5 s, the second uses testsrc2 and lasts 4 s.
            Dim Title1 As String = Made("title1.mpg", "-f lavfi -i testsrc=duration=5:size=720x576:rate=25 -f lavfi -i sine=duration=5 -target pal-dvd -t 5")
            Dim Title2 As String = Made("title2.mpg", "-f lavfi -i testsrc2=duration=4:size=720x576:rate=25 -f lavfi -i sine=duration=4 -target pal-dvd -t 4")
            ' Each -t call adds one title to the folder in call order, so title 1 is 5 s and title
            ' 2 is 4 s. The final -T call writes the table of contents, and it must come after
            ' both titles.
            Run("dvdauthor", "-o """ & Target & """ -t """ & Title1 & """", "VIDEO_FORMAT=PAL")
            Run("dvdauthor", "-o """ & Target & """ -t """ & Title2 & """", "VIDEO_FORMAT=PAL")
            Run("dvdauthor", "-o """ & Target & """ -T", "VIDEO_FORMAT=PAL")
        End If
        Return Target
    End Function

    ''' <summary>A folder holding Top, a subfolder holding Inner, and a text file that is no media.</summary>
    Private Shared Function Tree(Name As String, Top As String, Inner As String) As String
        ' The same Name gives the same folder each time, and the copies overwrite. Top goes in the
        ' root, Inner goes in "inner", and notes.txt sits beside them. A search of the tree should
        ' therefore give two rows and pass over the text file.
        Dim Root As String = Path.Combine(Folder, Name)
        Directory.CreateDirectory(Path.Combine(Root, "inner"))
        File.Copy(Top, Path.Combine(Root, Path.GetFileName(Top)), True)
        File.Copy(Inner, Path.Combine(Root, "inner", Path.GetFileName(Inner)), True)
        File.WriteAllText(Path.Combine(Root, "notes.txt"), "not media")
        Return Root
    End Function

#End Region

#Region "Looking at the program"

    ''' <summary>
    ''' A snapshot of one list row taken on the program's thread. The tests read it afterwards
    ''' without touching the controls again.
    ''' </summary>
    Private Class Row
        Public Title, Info, Data As String
        Public Thumbnail As Image
        ''' <summary>Names in the row's audio and subtitle pickers; Nothing when the picker is hidden.</summary>
        Public Audio, Subtitles As String()
    End Class

    ''' <summary>
    ''' Combos is late-bound and indexed by row number. Returning Nothing for a hidden picker lets a
    ''' test tell a hidden picker apart from one with no items.
    ''' </summary>
    Private Shared Function Picker(Combos As Object, Index As Integer) As String()
        Dim Combo As ComboBox = Combos(Index)
        If Not Combo.Visible Then Return Nothing
        Return Combo.Items.Cast(Of Object).Select(Function(x) x.ToString).ToArray
    End Function

    Private Shared Function Rows() As List(Of Row)
        ' Reads every row within a single OnUi call, so the list cannot change between rows. The
        ' info, audio and subtitle values come from the panel arrays that PrivateField returns,
        ' each indexed by the row number.
        Return OnUi(Function()
                        Dim List As New List(Of Row)
                        Dim Fl As FileListControl = MainModule.FileList
                        For i As Integer = 0 To Fl.Count - 1
                            List.Add(New Row With {.Title = Fl.GetTitle(i), .Info = PrivateField(Fl, "FilePanelInfo")(i).Text, .Data = Fl.GetFileData(i),
                                     .Thumbnail = Fl.GetScreenShot(i), .Audio = Picker(PrivateField(Fl, "FilePanelAudio"), i), .Subtitles = Picker(PrivateField(Fl, "FilePanelSubtitle"), i)})
                        Next
                        Return List
                    End Function)
    End Function

    ''' <summary>True when the picture has more than one colour: a frame, not the blank placeholder.</summary>
    Private Shared Function HasPicture(Picture As Image) As Boolean
        If Picture Is Nothing Then Return False
        ' The copy is made on the program's thread so that GetPixel works on a plain Bitmap.
        ' Sampling every 7th pixel each way on a 200x150 image reads 29 × 22 = 638 points. A
        ' one-colour image leaves one entry in the set and gives False.
        Return OnUi(Function()
                        Dim Copy As New Bitmap(Picture)
                        Dim Colours As New HashSet(Of Integer)
                        For x As Integer = 0 To Copy.Width - 1 Step 7
                            For y As Integer = 0 To Copy.Height - 1 Step 7
                                Colours.Add(Copy.GetPixel(x, y).ToArgb)
                            Next
                        Next
                        Return Colours.Count > 1
                    End Function)
    End Function

    Private Shared Sub WaitUntil(Condition As Func(Of Boolean), Optional Seconds As Integer = 60)
        ' Polls every 200 ms, so the default 60 s allows about 300 checks. On timeout, the message
        ' lists the row titles and each open window's type and text, which shows where the program
        ' stopped.
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do Until Condition()
            If Now > Until Then Throw New TimeoutException("The program did not get there in time. Rows: " & String.Join(", ", Rows.Select(Function(r) r.Title)) &
                                                           "; windows: " & OnUi(Function() String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(f) f.GetType.Name & " " & f.Text))))
            Thread.Sleep(200)
        Loop
    End Sub

    ''' <summary>Waits until the list holds Count rows and adding is allowed again.</summary>
    Private Shared Function RowsWhenAdded(Count As Integer) As List(Of Row)
        ' Three conditions must all hold: the row count is reached, adding is allowed again, and
        ' the last row has its data. A half-second pause follows before the snapshot, which gives
        ' late panel updates time to land.
        WaitUntil(Function() OnUi(Function() MainModule.FileList.Count = Count AndAlso MainModule.AllowToAddFile AndAlso Not MainModule.FileList.GetFileData(Count - 1) = ""))
        Thread.Sleep(500)
        Return Rows()
    End Function

    ''' <summary>Empties the list through the program's own remove-all.</summary>
    Private Shared Sub ClearList()
        ' The job tests call this before they start, so rows left by an earlier step are not
        ' counted.
        Act(Sub() MainModule.FileList.RemoveAll())
    End Sub

#End Region

#Region "Driving dialogs"

    ''' <summary>Runs a step on the program's thread.</summary>
    Private Shared Sub Act(Step_ As Action)
        ' OnUi takes a function, so the step is wrapped in one that returns 0. Because OnUi
        ' returns a value, Act waits until the step has run.
        OnUi(Function()
                 Step_()
                 Return 0
             End Function)
    End Sub

    ''' <summary>Starts a step on the program's thread without waiting for it: it opens a modal dialog.</summary>
    Private Shared Sub Later(Step_ As Action)
        ' BeginInvoke queues the step and returns at once. Act would block the test thread until
        ' the modal dialog closed, and that dialog must be answered from this same thread.
        Main.BeginInvoke(Step_)
    End Sub

    ''' <summary>
    ''' Each poll looks at the open forms on the program's thread and keeps the first match. The
    ''' limit here is 30 s, not the default 60 s.
    ''' </summary>
    Private Shared Function WaitForForm(Match As Func(Of Form, Boolean)) As Form
        Dim Found As Form = Nothing
        WaitUntil(Function()
                      Found = OnUi(Function() Application.OpenForms.Cast(Of Form).FirstOrDefault(Match))
                      Return Found IsNot Nothing
                  End Function, 30)
        Return Found
    End Function

    ''' <summary>FrmBrowseDisc once its tiles are up and its Load has ended.</summary>
    Private Shared Function OpenedPicker() As Form
        ' The picker counts as up once its first control holds at least two children. A further
        ' second then lets its Load finish before a tile is clicked.
        Dim Picker As Form = WaitForForm(Function(f) TypeOf f Is FrmBrowseDisc AndAlso f.Controls(0).Controls.Count >= 2)
        Thread.Sleep(1000)
        Return Picker
    End Function

    Private Shared Function ButtonOf(Dialog As Form, Text As String) As Button
        ' Only direct children of the dialog are searched, and the text must match exactly. First
        ' throws when no such button exists, so the test fails at that step.
        Return Dialog.Controls.OfType(Of Button).First(Function(b) b.Text = Text)
    End Function

    ''' <summary>Answers the file dialog with the given files, as a user typing their names.</summary>
    Private Shared Sub ChooseFiles(ParamArray Files() As String)
        ' The file dialog is recognised as a DialogForm that has a combo box. Its editable
        ' (DropDown) combo receives the names, each in double quotes and separated by spaces, such
        ' as "a.mp4" "b.mkv". Open is then clicked as a user would.
        Dim Dialog As Form = WaitForForm(Function(f) f.GetType.Name = "DialogForm" AndAlso f.Controls.OfType(Of ComboBox).Any)
        Thread.Sleep(1000)
        Act(Sub()
                 Dialog.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = Join(Files.Select(Function(f) """" & f & """").ToArray, " ")
                 ButtonOf(Dialog, "Open").PerformClick()
        End Sub)
    End Sub

    ''' <summary>Answers the folder dialog with the folder it opened on.</summary>
    Private Shared Sub ConfirmFolder()
        ' OK is clicked without choosing anything, so the folder used is the one the dialog opened
        ' on. The tests set that folder beforehand through a History_ setting.
        Dim Dialog As Form = WaitForForm(Function(f) f.GetType.Name = "DialogForm" AndAlso f.Text = "Browse For Folder")
        Thread.Sleep(500)
        Act(Sub() ButtonOf(Dialog, "OK").PerformClick())
    End Sub

    ''' <summary>Closes the next message box and returns its text.</summary>
    Private Shared Function CloseMessage() As String
        ' Joins the text of every child control with the private msgbox_text value, so a Contains
        ' check finds a file name in either place. The box is closed on the program's thread after
        ' its text is read.
        Dim Box As Form = WaitForForm(Function(f) f.GetType.Name = "MessageBoxForm")
        Return OnUi(Function()
                        Dim Text As String = String.Join(" ", Box.Controls.Cast(Of Control).Select(Function(c) c.Text)) & " " & CStr(PrivateField(Box, "msgbox_text"))
                        Box.Close()
                        Return Text
                    End Function)
    End Function

#End Region

#Region "Jobs"

    ''' <summary>
    ''' The add-files button opens a modal dialog, so it is clicked through Later and answered from
    ''' the test thread by ChooseFiles. Rows appear in the order the names were typed.
    ''' </summary>
    <Fact>
    Public Sub AddVideo_ButtonOpensTheDialogAndEachChosenClipBecomesARow()
        Dim Plain As String = Clip("plain.mp4"), Tracks As String = TwoTrackClip()
        ClearList()
        Later(Sub() Main.Button_AddFiles.PerformClick())
        ChooseFiles(Plain, Tracks)
        Dim Added = RowsWhenAdded(2)
        Assert.Equal({"plain.mp4", "two-tracks.mkv"}, Added.Select(Function(r) r.Title).ToArray)
        For Each R As Row In Added
            ' Info begins with the length and then the frame size, separated by "|". Both clips
            ' are 4 s at 320x240.
            Assert.StartsWith("00:00:04.00|320x240|", R.Info)
            Assert.True(HasPicture(R.Thumbnail), R.Title & " has no thumbnail")
        Next
        ' After the tracks, the record's choices (no audio / no subtitle, add), whose texts are hidden.
        Assert.Equal({"eng", "fre", "", ""}, Added(1).Audio)
        Assert.Equal({"ger", "N/A", "N/A"}, Added(1).Subtitles)
        ' The plain clip has no subtitle track, so only the two N/A choices remain.
        Assert.Equal({"N/A", "N/A"}, Added(0).Subtitles)
    End Sub

    ''' <summary>
    ''' The length is checked twice: the shown text to one decimal, and the stored value, parsed by
    ''' Val, within 4.9 to 5.2 s. The thumbnail is only required to exist.
    ''' </summary>
    <Fact>
    Public Sub AddMusic_MenuItemAddsAnAudioRowWithItsLength()
        Dim Music As String = Song()
        ClearList()
        Later(Sub() Main.AddAudioMenu.PerformClick())
        ChooseFiles(Music)
        Dim Added = RowsWhenAdded(1)
        Assert.Equal("song.mp3", Added(0).Title)
        Assert.StartsWith("00:00:05.0", Added(0).Info)
        Assert.Equal(MediaTools.M_MediaType.MediaType_AUDIO, MediaTools.GetMediaType(Added(0).Data))
        Assert.InRange(Val(MediaTools.GetMediaInfo(Added(0).Data, MediaTools.MediaInfoType.LENGTH)), 4.9, 5.2)
        Assert.NotNull(Added(0).Thumbnail)
    End Sub

    <Fact>
    Public Sub AddPhoto_ButtonPutsTheChosenPhotosIntoOneSlideshowRow()
        Dim Photos() As String = {Photo("red.jpg", "red"), Photo("green.png", "green"), Photo("blue.bmp", "blue")}
        ClearList()
        ' Mono's file dialog can hang on Open while it still makes thumbnails of the pictures it
        ' lists, so it opens on a folder without any.
        Dim Empty As String = Directory.CreateDirectory(Path.Combine(Folder, "empty")).FullName
        ' The setting is changed on the program's thread before the click that opens the dialog
        ' reads it.
        Act(Sub() Global.VideoConverterPro.My.Settings.History_OpenPhotoFolder = Empty)
        Later(Sub() Main.Button_AddPhoto.PerformClick())
        ChooseFiles(Photos)
        Dim Added = RowsWhenAdded(1)
        Assert.Single(Added)
        Dim Data As String = Added(0).Data
        Assert.Equal(MediaTools.M_MediaType.MediaType_SlideShow, MediaTools.GetMediaType(Data))
        ' Three files in three formats make one row, with the images numbered from 1 in the order
        ' they were chosen.
        Assert.Equal("3", MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_COUNT))
        Assert.Equal(Photos, {1, 2, 3}.Select(Function(n) MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_FILE, n.ToString)).ToArray)
        ' The shown length is the image count times the interval: 3 × 5 s = 15 s here, and 2 × 2 s
        ' = 4 s in the slideshow editing test.
        Assert.StartsWith("00:00:15.00|3", Added(0).Info)
        ' The first photo is the row's thumbnail.
        Dim Centre As Color = OnUi(Function() New Bitmap(Added(0).Thumbnail).GetPixel(Added(0).Thumbnail.Width \ 2, Added(0).Thumbnail.Height \ 2))
        ' The limits allow for JPEG drift from pure red while still telling red apart from green
        ' and blue.
        Assert.True(Centre.R > 200 And Centre.G < 60 And Centre.B < 60, Centre.ToString)
    End Sub

    <Fact>
    Public Sub AddFolder_MenuAddsTheSupportedFilesFoundInTheChosenFolder()
        ' one.mp4 sits at the top and song.mp3 in "inner", so both levels of the tree must be
        ' searched. OrderBy keeps the check independent of the order in which the search finds
        ' files.
        Dim Chosen As String = Tree("chosen", Clip("one.mp4"), Song())
        ClearList()
        Act(Sub() Global.VideoConverterPro.My.Settings.History_OpenFolder = Chosen)
        Later(Sub() Main.AddFolderMenu.PerformClick())
        ConfirmFolder()
        Dim Added = RowsWhenAdded(2)
        Assert.Equal({"one.mp4", "song.mp3"}, Added.Select(Function(r) r.Title).OrderBy(Function(t) t).ToArray)
    End Sub

    <Fact>
    Public Sub DropFiles_OnTheListAddsARowForEachFile()
        Dim Dropped() As String = {Clip("dropped.mp4"), Song()}
        ' Drop clears the list and then calls the panel's protected OnDragDrop, which raises
        ' DragDrop as a real drop of these paths would. It runs through Later so the test thread
        ' is not held while the handler works.
        Dim Drop = Sub(Paths() As String)
                       ClearList()
                       Later(Sub()
                                 Dim Target As Control = Main.Panel_DragFile
                                 Assert.True(Target.AllowDrop)
                                 Dim Data As New DataObject(DataFormats.FileDrop, Paths)
                                 GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Target, {New DragEventArgs(Data, 0, 10, 10, DragDropEffects.Copy, DragDropEffects.Copy)})
                             End Sub)
                   End Sub
        Drop(Dropped)
        Dim Added = RowsWhenAdded(2)
        Assert.Equal({"dropped.mp4", "song.mp3"}, Added.Select(Function(r) r.Title).ToArray)

        ' A dropped folder is searched for media, a read-only one too.
        Dim Shelf As String = Directory.CreateDirectory(Path.Combine(Folder, "shelf")).FullName
        File.Copy(Clip("shelved.mp4"), Path.Combine(Shelf, "shelved.mp4"), True)
        ' The folder is marked read-only before the drop and restored to a plain directory once
        ' the row is checked.
        File.SetAttributes(Shelf, FileAttributes.Directory Or FileAttributes.ReadOnly)
        Drop({Shelf})
        Assert.Equal("shelved.mp4", RowsWhenAdded(1).Single.Title)
        File.SetAttributes(Shelf, FileAttributes.Directory)
    End Sub

    <Fact>
    Public Sub CommandLine_FilesNamedAtStartBecomeRows()
        Dim Named As String = Clip("named.mp4"), Music As String = Song()
        Dim Shelf As String = Directory.CreateDirectory(Path.Combine(Folder, "named-shelf")).FullName
        File.SetAttributes(Shelf, FileAttributes.Directory Or FileAttributes.ReadOnly)
        ClearList()
        ' What FrmMain_Load does with the program's arguments; a name of no file among them is
        ' refused with a message, a folder (read-only here) is passed over, and the files after
        ' them are still added.
        Act(Sub()
                 ' The bad name and the folder sit between two real files, so the test also checks
                 ' that the list goes on past them.
                 MainModule.CommandList.AddRange({Named, "nothere.mp4", Shelf, Music})
                 Main.Timer_CommandLine.Enabled = True
        End Sub)
        ' The refusal message is modal and comes before the later file is added, so it must be
        ' closed before waiting for the rows.
        Assert.Contains("nothere.mp4", CloseMessage())
        Dim Added = RowsWhenAdded(2)
        Assert.Equal({"named.mp4", "song.mp3"}, Added.Select(Function(r) r.Title).ToArray)
        ' Main must be enabled again and CommandList must be empty, so handling the command line
        ' leaves nothing queued.
        Assert.True(OnUi(Function() Main.Enabled))
        Assert.Empty(MainModule.CommandList)
        File.SetAttributes(Shelf, FileAttributes.Directory)
    End Sub

    <Fact>
    Public Sub AddDvd_BrowseFolderTileAddsARowPerTitle()
        Dim Disc As String = Dvd()
        ClearList()
        ' The folder dialog that the BrowseFolder tile opens starts at History_OpenDisc, so
        ' confirming it picks the disc folder.
        Act(Sub() Global.VideoConverterPro.My.Settings.History_OpenDisc = Disc)
        Later(Sub() Main.Button_AddDVD.PerformClick())
        Dim Picker As Form = OpenedPicker()
        ' The tile is found by its Tag. Clicking it opens a modal folder dialog, hence Later.
        Later(Sub() CType(Picker.Controls(0).Controls.Cast(Of Control).First(Function(c) CStr(c.Tag) = "BrowseFolder"), Button).PerformClick())
        ConfirmFolder()
        Dim Added = RowsWhenAdded(2)
        ' One row per title, in title order: 5 s then 4 s, as dvdauthor built them. Each title
        ' ends with its number.
        Assert.StartsWith("00:00:05.00", Added(0).Info)
        Assert.StartsWith("00:00:04.00", Added(1).Info)
        For Each R As Row In Added
            Assert.EndsWith((Added.IndexOf(R) + 1).ToString, R.Title)
            Assert.Equal(MediaTools.M_MediaType.MediaType_DVD, MediaTools.GetMediaType(R.Data))
            Assert.True(HasPicture(R.Thumbnail), R.Title & " has no thumbnail")
        Next
    End Sub

    <Fact>
    Public Sub EditSlideshow_EditButtonOpensTheEditorAndApplyStoresItOnTheRow()
        Dim Photos() As String = {Photo("a.jpg", "yellow"), Photo("b.jpg", "purple"), Photo("c.jpg", "white")}
        Dim Music As String = Song()
        ClearList()
        ' Three photo paths given to AddFile make one slideshow row, as the add-photo test shows,
        ' and its edit button is row 0's.
        Act(Sub() MediaTools.AddFile(Photos))
        ' Under Mono a mouse click on a button raises Click with plain EventArgs, as PerformClick does.
        Later(Sub() CType(PrivateField(MainModule.FileList, "FilePanelEditButton")(0), Button).PerformClick())
        Dim Editor As FrmEditSlideShow = WaitForForm(Function(f) TypeOf f Is FrmEditSlideShow)
        Dim Data As String = OnUi(Function()
                                      ' Removing index 1 drops b.jpg, so c.jpg becomes image 2.
                                      ' All the edits, Apply and the read of the row's data happen
                                      ' in one call on the program's thread.
                                      Editor.ListBox_Images.SelectedIndex = 1
                                      Editor.Button_RemoveImage.PerformClick()
                                      Editor.NumericUpDown_Interval.Value = 2
                                      Editor.TextBox_Music.Text = Music
                                      Editor.Button_Apply.PerformClick()
                                      Editor.Close()
                                      Return MainModule.FileList.GetFileData(0)
                                  End Function)
        Assert.Equal("2", MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_COUNT))
        Assert.Equal(Photos(2), MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_FILE, "2"))
        Assert.Equal("2", MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_TIME))
        Assert.Equal(Music, MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SLIDESHOW_AUDIO_FILE))
        Assert.StartsWith("00:00:04.00|2", Rows()(0).Info)
    End Sub

#End Region

#Region "Rules the jobs rest on"

    <Fact>
    Public Sub MediaRecord_ProbeLinesReadBackAsSecondsTracksAndPaths()
        Dim Tracks As String = TwoTrackClip(), Music As String = Song()
        ' GetMediaInfo_RAW probes the file into a record, and the rest of the test reads that
        ' record back through GetMediaInfo.
        Dim Video As String = OnUi(Function() New ConverterControl().GetMediaInfo_RAW(ConverterControl.InputTypeName.IsVideo, Tracks))
        Dim Read = Function(Type As MediaTools.MediaInfoType) MediaTools.GetMediaInfo(Video, Type)
        Assert.InRange(Val(Read(MediaTools.MediaInfoType.LENGTH)), 3.9, 4.1)
        Assert.Equal("00:00:04.00", Read(MediaTools.MediaInfoType.LENGTH_TIME_FORMAT))
        ' Under an interface language with a decimal comma (Preferences) the length reads the same.
        Dim Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' The culture is switched on this thread for the one read and then restored.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Assert.Equal("00:00:04.00", Read(MediaTools.MediaInfoType.LENGTH_TIME_FORMAT))
        Threading.Thread.CurrentThread.CurrentCulture = Culture
        Assert.Equal(0, Val(Read(MediaTools.MediaInfoType.START_TIME)))
        Assert.Equal({"320", "240", "25"}, {Read(MediaTools.MediaInfoType.VIDEO_WIDTH), Read(MediaTools.MediaInfoType.VIDEO_HEIGHT), Read(MediaTools.MediaInfoType.VIDEO_FPS)})
        ' The tracks, then the choices: no audio, no subtitle (MPlayer's -1) and add a file.
        Assert.Equal("0_1_none_0x1", Read(MediaTools.MediaInfoType.AUDIO_ID))
        Assert.Equal("eng_fre__", MediaTools.GetAudioNameList(Read(MediaTools.MediaInfoType.AUDIO_ID), Video))
        Assert.Equal("0_-1_0x1", Read(MediaTools.MediaInfoType.SUBTITLE_ID))
        Assert.Equal("ger", MediaTools.GetMediaInfo(Video, MediaTools.MediaInfoType.SUBTITLE_ID_LANG, "0"))
        Assert.Equal({Tracks, Tracks, Tracks}, {Read(MediaTools.MediaInfoType.SOURCE_MEDIA_PATH), Read(MediaTools.MediaInfoType.ORIGINAL_MEDIA_PATH), Read(MediaTools.MediaInfoType.FILENAME_ID)})
        ' The tone is mono, so one channel. DVD_TOTAL_TITLES is N/A for a file that is not a disc.
        Assert.Equal({"1", "1"}, {Read(MediaTools.MediaInfoType.AUDIO_NCH), Read(MediaTools.MediaInfoType.SEEKABLE)})
        Assert.Equal("N/A", Read(MediaTools.MediaInfoType.DVD_TOTAL_TITLES))
        Dim Audio As String = OnUi(Function() New ConverterControl().GetMediaInfo_RAW(ConverterControl.InputTypeName.IsAudio, Music))
        Assert.InRange(Val(MediaTools.GetMediaInfo(Audio, MediaTools.MediaInfoType.LENGTH)), 5, 5.1)
        Assert.Equal("1", MediaTools.GetMediaInfo(Audio, MediaTools.MediaInfoType.AUDIO_NCH))
        Assert.Equal(MediaTools.M_MediaType.MediaType_AUDIO, MediaTools.GetMediaType(Audio))
    End Sub

    <Fact>
    Public Sub SetMediaInfo_WritesTheLineGetMediaInfoReadsAndAddsAMissingOne()
        ' All EDIT_ and SLIDESHOW_ types except SLIDESHOW_IMAGE_FILE, which is read with an image
        ' number elsewhere, plus three probe fields.
        Dim Types() As MediaTools.MediaInfoType = [Enum].GetValues(GetType(MediaTools.MediaInfoType)).Cast(Of MediaTools.MediaInfoType).Where(Function(t) t.ToString.StartsWith("EDIT_") Or (t.ToString.StartsWith("SLIDESHOW_") And t <> MediaTools.MediaInfoType.SLIDESHOW_IMAGE_FILE)).
            Concat({MediaTools.MediaInfoType.START_TIME, MediaTools.MediaInfoType.LENGTH, MediaTools.MediaInfoType.VIDEO_FPS}).ToArray
        Dim Record As String = "Opening '/a/b.mp4" & vbCrLf & "Duration:10" & vbCrLf & "trim 2"
        For Each Type As MediaTools.MediaInfoType In Types
            ' Each value is "7" plus the type's name, such as "7LENGTH", so every type gets a
            ' distinct value that cannot come from another line.
            Record = MediaTools.SetMediaInfo(Record, Type, "7" & Type.ToString)
        Next
        For Each Type As MediaTools.MediaInfoType In Types
            Assert.Equal("7" & Type.ToString, MediaTools.GetMediaInfo(Record, Type))
        Next
        Assert.Equal("/a/b.mp4", MediaTools.GetMediaInfo(Record, MediaTools.MediaInfoType.SOURCE_MEDIA_PATH))
        ' Exactly one Duration: line and one trim line remain, so setting these types left the
        ' starting lines unduplicated, and the Opening line still yields the path.
        Assert.Single(Split(Record, vbCrLf).Where(Function(l) l.StartsWith("Duration:")))
        Assert.Single(Split(Record, vbCrLf).Where(Function(l) l.StartsWith("trim ")))
    End Sub

    <Fact>
    Public Sub SetupDataDictionary_FillsTheTablesAddFileLooksUp()
        Dim Upper As String = Path.Combine(Folder, "UPPER.MP4")
        File.Copy(Clip("plain.mp4"), Upper, True)
        ' The keys are looked up in mixed case (MP4, mkv, Mp3, JPG, ifo), so the format table must
        ' ignore case. The zu key is checked, and the error log must not mention
        ' Setup_DataDictionary.
        Dim Tables = OnUi(Function()
                              MediaTools.Setup_DataDictionary()
                              Return New With {.Kinds = {"MP4", "mkv", "Mp3", "JPG", "ifo"}.Select(Function(x) MediaTools.Dictionary_Input_Format(x)).ToArray,
                                               .LastLanguage = MediaTools.Dictionary_LngCultureName.ContainsKey("zu"),
                                               .Log = Global.VideoConverterPro.My.Forms.frmLogs.TextBox_ErrorMsg.Text}
                          End Function)
        Assert.Equal({"VIDEO", "VIDEO", "AUDIO", "IMAGE", "DVD"}, Tables.Kinds)
        Assert.True(Tables.LastLanguage)
        Assert.DoesNotContain("Setup_DataDictionary", Tables.Log)
        ' The record is built by hand, with only an Opening line naming an upper-case .MP4 path.
        Assert.Equal(MediaTools.M_MediaType.MediaType_VIDEO, MediaTools.GetMediaType("Opening '" & Upper))
    End Sub

    <Fact>
    Public Sub AddFile_RefusesAnUnsupportedFileWithAMessageAndAddsNoRow()
        ' The list is not cleared here, so this relies on the previous test's Dispose leaving it
        ' empty.
        Dim Notes As String = Path.Combine(Folder, "notes.txt")
        Directory.CreateDirectory(Folder)
        File.WriteAllText(Notes, "not media")
        ' AddFile shows a modal message for the text file, hence Later, and the message must name
        ' the full path.
        Later(Sub() MediaTools.AddFile({Notes}))
        Assert.Contains(Notes, CloseMessage())
        Thread.Sleep(500)
        Assert.Equal(0, OnUi(Function() MainModule.FileList.Count))
    End Sub

    <Fact>
    Public Sub DropFolder_AddsTheSupportedFilesFoundInItsTree()
        ' A clip at the top and a photo in "inner". Dropped on the list's main panel, the clip
        ' comes first and the photo becomes a slideshow row.
        Dim Dropped As String = Tree("dropped", Clip("first.mp4"), Photo("red.jpg", "red"))
        Later(Sub() GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main.Panel_FileListMain, {New DragEventArgs(New DataObject(DataFormats.FileDrop, {Dropped}), 0, 10, 10, DragDropEffects.Copy, DragDropEffects.Copy)}))
        Dim Added = RowsWhenAdded(2)
        Assert.Equal("first.mp4", Added(0).Title)
        Assert.Equal(MediaTools.M_MediaType.MediaType_SlideShow, MediaTools.GetMediaType(Added(1).Data))
    End Sub

    <Fact>
    Public Sub AddDvd_IsoFileTileAddsTheTitlesAndAFolderWithoutADvdIsRefused()
        Dim Image As String = Path.Combine(Folder, "disc.iso")
        ' The image is made once from the DVD folder with volume label MYDVD, and the rows are
        ' titled with that label plus the title number.
        If Not File.Exists(Image) Then Run("genisoimage", "-quiet -dvd-video -V MYDVD -o """ & Image & """ """ & Dvd() & """")
        Later(Sub() Main.AddDVDMenu.PerformClick())
        Dim Picker As Form = OpenedPicker()
        Later(Sub() CType(Picker.Controls(0).Controls.Cast(Of Control).First(Function(c) CStr(c.Tag) = "BrowseDisc"), Button).PerformClick())
        ChooseFiles(Image)
        Dim Added = RowsWhenAdded(2)
        Assert.Equal({"MYDVD 1", "MYDVD 2"}, Added.Select(Function(r) r.Title).ToArray)
        ' Folder holds no VIDEO_TS, so AddDVD shows a message. After it is closed, the list still
        ' holds only the two disc rows.
        Later(Sub() MediaTools.AddDVD(Folder))
        CloseMessage()
        Thread.Sleep(1000)
        Assert.Equal(2, OnUi(Function() MainModule.FileList.Count))
    End Sub

#End Region

End Class

''' <summary>Deletes the media made for MediaTests once they have run.</summary>
Public Class MadeMedia
    Implements IDisposable

    ''' <summary>
    ''' As a class fixture it is disposed once, after every test in MediaTests, and removes the
    ''' whole media folder with all its contents.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(MediaTests.Folder) Then Directory.Delete(MediaTests.Folder, True)
    End Sub
End Class
