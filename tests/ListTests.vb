Imports System.Reflection
Imports System.Threading

''' <summary>
''' Steps the list tests share: rows are added to the program's own list, and clicks, keys and
''' dialogs are driven on the program's thread.
''' </summary>
Friend Module ListSteps
    Private MediaFolder As String

    ''' <summary>
    ''' A short clip made with ffmpeg once, copied under each name asked for.
    ''' </summary>
    Public Function MediaFile(Name As String) As String
        If MediaFolder Is Nothing Then
            ' One folder kept from run to run: the file dialogs (Mono) start in the folder they
            ' were last closed in, and ask about it when it is gone.
            MediaFolder = Path.Combine(Path.GetTempPath(), "vcp-list-tests")
            Directory.CreateDirectory(MediaFolder)
            Dim Ffmpeg As Process = Process.Start(New ProcessStartInfo("ffmpeg", "-y -loglevel error -f lavfi -i testsrc=duration=3:size=320x240:rate=25 -f lavfi -i sine=duration=3 -shortest """ & Path.Combine(MediaFolder, "clip.mp4") & """") With {.UseShellExecute = False})
            Ffmpeg.WaitForExit()
        End If
        Dim File As String = Path.Combine(MediaFolder, Name)
        If Not IO.File.Exists(File) Then IO.File.Copy(Path.Combine(MediaFolder, "clip.mp4"), File)
        Return File
    End Function

    ''' <summary>
    ''' Closes any dialog left open, empties the list through the list's remove-all button, then
    ''' adds one row per file.
    ''' Each row is added through FileList.Add with a minimal record (title, original and source path, length, frame size,
    ''' codecs), a subtitle list with an "Add..." entry and an audio list ending in "None".
    ''' </summary>
    Public Sub NewList(ParamArray Names As String())
        Dim Files As String() = Names.Select(AddressOf MediaFile).ToArray()
        CloseDialogs()
        OnUi(Function()
                 Main.Button_FileListRemoveAll.PerformClick()
                 For Each File As String In Files
                     Dim Record As String = "Title: " & File & vbCrLf & "Media Path: " & File & vbCrLf & "Opening '" & File & vbCrLf &
                         "Duration:3" & vbCrLf & "Width: 320" & vbCrLf & "Height: 240" & vbCrLf & "Video: h264" & vbCrLf & "Audio: aac"
                     MainModule.FileList.Add(Path.GetFileName(File), "00:00:03|320x240", "English_Add...", "1_add_", "Default_None", "1_none", New Bitmap(32, 24), Record)
                 Next
                 Return 0
             End Function)
    End Sub

    Public Function Titles() As String()
        Return OnUi(Function() Enumerable.Range(0, MainModule.FileList.Count()).Select(Function(I) MainModule.FileList.GetTitle(I)).ToArray())
    End Function

    Public Function SelectedRows() As Integer()
        Return OnUi(Function() Enumerable.Range(0, MainModule.FileList.Count()).Where(Function(I) MainModule.FileList.Selected(I)).ToArray())
    End Function

    ''' <summary>
    ''' One part of a row (FilePanelCenterSide, FilePanelMoveUp…), as the list keeps them.
    ''' </summary>
    Public Function RowPart(Part As String, Row As Integer) As Control
        Dim Parts As Object = PrivateField(MainModule.FileList, Part)
        Return CType(Parts(Row), Control)
    End Function

    ''' <summary>
    ''' Raises a control's own event method (OnClick, OnDoubleClick, OnKeyDown…) as a user's
    ''' action would.
    ''' </summary>
    Public Sub Raise(Target As Control, Method As String, Args As EventArgs)
        GetType(Control).GetMethod(Method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, New Object() {Args})
    End Sub

    Public Function LeftClick() As MouseEventArgs
        Return New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
    End Function

    Public Sub Key(Code As Keys)
        OnUi(Function()
                 Raise(Main, "OnKeyDown", New KeyEventArgs(Code))
                 Return 0
             End Function)
    End Sub

    ''' <summary>
    ''' Starts a step that opens a modal dialog, without waiting for it.
    ''' </summary>
    Public Sub Start(Action As Action)
        Main.BeginInvoke(Action)
    End Sub

    ''' <summary>
    ''' Waits for an open form of type T and answers it on the program's thread (a modal
    ''' dialog's loop still runs the program's queued steps).
    ''' </summary>
    Public Sub Answer(Of T As Form)(Reply As Action(Of T), Optional Kind As String = "")
        Dim Until As Date = Now.AddSeconds(15)
        Dim Dialog As T = Nothing
        Do
            Dialog = OnUi(Function() Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(F) F.Visible AndAlso F.GetType().FullName.Contains(Kind)))
            If Dialog IsNot Nothing Or Now > Until Then Exit Do
            Thread.Sleep(100)
        Loop
        Assert.True(Dialog IsNot Nothing, GetType(T).Name & Kind & " did not open.")
        OnUi(Function()
                 Reply(Dialog)
                 Return 0
             End Function)
    End Sub

    ''' <summary>
    ''' Answers the program's open-file dialog (Mono's CommonDialog+DialogForm) with a file, or
    ''' cancels it when File is Nothing.
    ''' </summary>
    Public Sub AnswerFileDialog(File As String)
        Answer(Of Form)(Sub(Dialog) Reply(Dialog, File), "DialogForm")
    End Sub

    Private Sub Reply(Dialog As Form, File As String)
        Dim Parts As New List(Of Control)
        Dim Open As New Queue(Of Control)({Dialog})
        While Open.Count > 0
            Dim Part As Control = Open.Dequeue()
            Parts.Add(Part)
            For Each Child As Control In Part.Controls : Open.Enqueue(Child) : Next
        End While
        If File Is Nothing Then
            Dialog.Close()
        Else
            Parts.OfType(Of ComboBox)().First(Function(C) C.DropDownStyle = ComboBoxStyle.DropDown).Text = File
            ' Not waited for: the dialog may answer with a message of its own.
            Dim OpenButton As Button = Parts.OfType(Of Button)().First(Function(B) B.Text = "Open")
            Main.BeginInvoke(New Action(AddressOf OpenButton.PerformClick))
        End If
    End Sub

    ''' <summary>
    ''' Closes what a failed step may have left open over the main window.
    ''' </summary>
    Public Sub CloseDialogs()
        OnUi(Function()
                 For Each Dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(F) F IsNot Main AndAlso F.Visible).ToList()
                     Dialog.Close()
                 Next
                 Return 0
             End Function)
    End Sub

    Public Function NoFileDialog() As Boolean
        Return OnUi(Function() Not Application.OpenForms.OfType(Of Form)().Any(Function(F) F.Visible AndAlso F.GetType().FullName.Contains("DialogForm")))
    End Function

    ''' <summary>
    ''' The properties window the program shows (its default instance).
    ''' </summary>
    Public Function PropertiesWindow() As FrmProperties
        Return Application.OpenForms.OfType(Of FrmProperties)().FirstOrDefault()
    End Function

    Public Sub WaitUntil(Condition As Func(Of Boolean), What As String)
        Dim Until As Date = Now.AddSeconds(15)
        Do Until Condition() Or Now > Until
            Thread.Sleep(100)
        Loop
        Assert.True(Condition(), What)
    End Sub
End Module

<Collection("Program")>
Public Class ListTests

    ''' <summary>
    ''' A click selects a row, Down moves the selection, the row's up arrow moves it up and
    ''' Edit > Remove removes it; the list shows the order and the count.
    ''' </summary>
    <Fact>
    Public Sub ManageTheList_SelectMoveAndRemoveTheSelectedRow()
        NewList("Alpha.mp4", "Beta.mp4", "Gamma.mp4")
        Try
            Assert.StartsWith("3", OnUi(Function() Main.Label_FileListTotal.Text))
            OnUi(Function()
                     Raise(RowPart("FilePanelCenterSide", 1), "OnClick", LeftClick())
                     Return 0
                 End Function)
            Assert.Equal({1}, SelectedRows())
            Key(Keys.Down)
            Assert.Equal({2}, SelectedRows())
            OnUi(Function()
                     Raise(RowPart("FilePanelMoveUp", 2), "OnClick", LeftClick())
                     Return 0
                 End Function)
            Assert.Equal({"Alpha.mp4", "Gamma.mp4", "Beta.mp4"}, Titles())
            Assert.Equal({1}, SelectedRows())
            OnUi(Function()
                     Main.RemoveMenuItem.PerformClick()
                     Return 0
                 End Function)
            Assert.Equal({"Alpha.mp4", "Beta.mp4"}, Titles())
            Assert.StartsWith("2", OnUi(Function() Main.Label_FileListTotal.Text))
        Finally
            NewList()
        End Try
    End Sub

    ''' <summary>
    ''' The list's settings button opens the rename-all menu; "Numbers" asks FrmRename for
    ''' the first number and renames every row, keeping its extension.
    ''' </summary>
    <Fact>
    Public Sub RenameAll_NumbersFromTheSettingsButton()
        NewList("first.mp4", "second.avi")
        Try
            Dim Shown As Boolean = OnUi(Function()
                                            Raise(Main.Button_FileListSetting, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                                            Return Main.StripMenu_RenameAll.DropDown.Visible
                                        End Function)
            Assert.True(Shown)
            Start(Sub() Main.StripMenu_Numbers123.PerformClick())
            Answer(Of FrmRename)(Sub(Dialog)
                                     Dialog.Txt_Input.Text = "5"
                                     Dialog.Cmd_OK.PerformClick()
                                 End Sub)
            WaitUntil(Function() Titles()(0) = "5.mp4", "The rows were not numbered.")
            Assert.Equal({"5.mp4", "6.avi"}, Titles())
        Finally
            NewList()
        End Try
    End Sub

    ''' <summary>
    ''' The row's info line opens FrmProperties for that row: its file's folder, type,
    ''' size, length, frame size and tracks; Copy all puts them on the clipboard.
    ''' </summary>
    <Fact>
    Public Sub Properties_ListTheRowsFileAndCopyAll()
        NewList("one.mp4", "Props.mp4")
        Try
            Dim Lines As String() = OnUi(Function()
                                             Raise(RowPart("FilePanelInfo", 1), "OnClick", LeftClick())
                                             Return PropertiesWindow().ListView_Properties.Items.Cast(Of ListViewItem)().Select(Function(I) I.SubItems(1).Text).ToArray()
                                         End Function)
            Dim File As New FileInfo(MediaFile("Props.mp4"))
            Assert.True(OnUi(Function() PropertiesWindow().Visible))
            Assert.Equal("Props.mp4", OnUi(Function() PropertiesWindow().Text))
            Assert.Contains(File.DirectoryName, Lines)
            Assert.Contains(".mp4", Lines)
            Assert.Contains(Lines, Function(L) L.Contains("(" & File.Length.ToString("N0") & ")"))
            Assert.Contains("00:00:03.00", Lines)
            Assert.Contains("320", Lines)
            Assert.Contains("240", Lines)
            Assert.Contains("h264", Lines)
            Assert.Contains("aac", Lines)
            Dim Copied As String = OnUi(Function()
                                            PropertiesWindow().Button_CopyAll.PerformClick()
                                            Return Clipboard.GetText()
                                        End Function)
            Assert.StartsWith("Props.mp4", Copied)
            Assert.Contains(File.DirectoryName, Copied)
            Assert.Contains("h264", Copied)
        Finally
            NewList()
        End Try
    End Sub

    ''' <summary>
    ''' File > Properties shows the selected row modally; while the window is already open from a
    ''' row it is not shown again. (The menu item's handler is called here as its click would.)
    ''' </summary>
    <Fact>
    Public Sub FileProperties_ModalOrAlreadyOpenFromARow()
        NewList("one.mp4", "two.mp4")
        Dim FileMenuClick = Sub() GetType(FrmMain).GetMethod("Buttons_ClickAction", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main, New Object() {Main.PropertiesMenu, EventArgs.Empty})
        Try
            OnUi(Function()
                     Raise(RowPart("FilePanelCenterSide", 0), "OnClick", LeftClick())
                     Return 0
                 End Function)
            Start(FileMenuClick)
            Dim Title As String = Nothing
            Answer(Of FrmProperties)(Sub(Dialog)
                                         Title = Dialog.Text
                                         Dialog.Close()
                                     End Sub)
            Assert.Equal("one.mp4", Title)
            Dim Shown As String = OnUi(Function()
                                           Raise(RowPart("FilePanelInfo", 1), "OnClick", LeftClick())
                                           FileMenuClick()
                                           Return PropertiesWindow().Text
                                       End Function)
            Assert.Equal("two.mp4", Shown)
        Finally
            NewList()
        End Try
    End Sub

    ''' <summary>
    ''' Esc, Up, Down, Home and End move the selection; Ctrl+click adds a row to it; a click on
    ''' the empty list clears it; Edit > Select all / Select none; the remove-all button.
    ''' </summary>
    <Fact>
    Public Sub Selection_FollowsKeysCtrlClickAndTheEditMenu()
        NewList("a.mp4", "b.mp4", "c.mp4", "d.mp4")
        Try
            Key(Keys.End)
            Assert.Equal({3}, SelectedRows())
            Key(Keys.Up)
            Assert.Equal({2}, SelectedRows())
            Key(Keys.Home)
            Assert.Equal({0}, SelectedRows())
            Key(Keys.Up)
            Assert.Equal({0}, SelectedRows())
            Key(Keys.Control Or Keys.ControlKey)
            OnUi(Function()
                     Raise(RowPart("FilePanelLeftSide", 2), "OnClick", LeftClick())
                     Return 0
                 End Function)
            Assert.Equal({0, 2}, SelectedRows())
            OnUi(Function()
                     Main.SelectAllMenuItem.PerformClick()
                     Return 0
                 End Function)
            Assert.Equal({0, 1, 2, 3}, SelectedRows())
            Key(Keys.Escape)
            Assert.Empty(SelectedRows())
            OnUi(Function()
                     Main.SelectAllMenuItem.PerformClick()
                     Return 0
                 End Function)
            Assert.Equal({0, 1, 2, 3}, SelectedRows())
            OnUi(Function()
                     Raise(Main.Panel_FileListMain, "OnClick", LeftClick())
                     Return 0
                 End Function)
            Assert.Empty(SelectedRows())
            OnUi(Function()
                     Main.SelectAllMenuItem.PerformClick()
                     Main.SelectNoneMenuItem.PerformClick()
                     Return 0
                 End Function)
            Assert.Empty(SelectedRows())
            OnUi(Function()
                     Main.RemoveAllMenuItem.PerformClick()
                     Return 0
                 End Function)
            Assert.Empty(Titles())
        Finally
            NewList()
        End Try
    End Sub

    ''' <summary>
    ''' Moving rows swaps everything they show and keep: an edited row stays the only edited one
    ''' (the flag is the tag's visibility), thumbnails go with their rows and survive the status
    ''' marks; the down arrow moves a row down.
    ''' </summary>
    <Fact>
    Public Sub Move_CarriesTheEditedMarkAndThumbnail_StatusKeepsThumbnails()
        NewList("edited.mp4", "plain.mp4", "third.mp4")
        Try
            Dim Result = OnUi(Function()
                                  Dim List As FileListControl = MainModule.FileList
                                  Dim Thumb As Image = List.GetScreenShot(0)
                                  List.EditedTag(0, True)
                                  Raise(RowPart("FilePanelMoveDown", 0), "OnClick", LeftClick())
                                  Dim Moved = New With {.Titles = Titles(), .Edited = {List.IsEdited(0), List.IsEdited(1), List.IsEdited(2)}, .Thumb = List.GetScreenShot(1)}
                                  List.SetStatus(1, FileListControl.RowStatus.List_Done)
                                  Dim AfterDone As Image = List.GetScreenShot(1)
                                  List.SetStatus(1, FileListControl.RowStatus.List_Ready)
                                  Return New With {Moved.Titles, Moved.Edited, .Same = Thumb Is Moved.Thumb, .Done = AfterDone Is Thumb, .Ready = List.GetScreenShot(1) Is Thumb}
                              End Function)
            Assert.Equal({"plain.mp4", "edited.mp4", "third.mp4"}, Result.Titles)
            Assert.Equal({False, True, False}, Result.Edited)
            Assert.True(Result.Same, "The thumbnail did not move with its row.")
            Assert.True(Result.Done, "Marking the row done replaced its thumbnail.")
            Assert.True(Result.Ready, "Resetting the row to ready wiped its thumbnail.")
        Finally
            NewList()
        End Try
    End Sub

    ''' <summary>
    ''' A row's Edit button opens the editor for that row, also when the list holds several rows.
    ''' </summary>
    <Fact>
    Public Sub RowEditButton_OpensTheEditorForItsRowAmongSeveral()
        NewList("first.mp4", "second.mp4")
        Try
            Dim Opened As Boolean = OnUi(Function()
                                             CType(RowPart("FilePanelEditButton", 1), Button).PerformClick()
                                             Return Application.OpenForms.OfType(Of FrmEditVideo)().Any(Function(F) F.Visible)
                                         End Function)
            Assert.True(Opened)
            Assert.Equal(1, MainModule.FileList_SelectedItemIndex)
        Finally
            NewList()
        End Try
    End Sub

    ''' <summary>
    ''' Duplicate (Edit menu and context menu) adds the row's original file again through
    ''' MediaTools.AddFile.
    ''' </summary>
    <Fact>
    Public Sub Duplicate_AddsTheRowsFileAgain()
        NewList("one.mp4", "two.mp4")
        Try
            OnUi(Function()
                     Raise(RowPart("FilePanelCenterSide", 0), "OnClick", LeftClick())
                     Main.DuplicateMenuItem.PerformClick()
                     Return 0
                 End Function)
            WaitUntil(Function() Titles().Length = 3, "Edit > Duplicate added no row.")
            OnUi(Function()
                     Raise(RowPart("FilePanelCenterSide", 1), "OnClick", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                     Main.StripMenu_Duplicate.PerformClick()
                     Return 0
                 End Function)
            WaitUntil(Function() Titles().Length = 4, "Duplicate in the context menu added no row.")
            Assert.Equal({"one.mp4", "two.mp4", "one.mp4", "two.mp4"}, Titles())
        Finally
            NewList()
        End Try
    End Sub

    ''' <summary>
    ''' A right click opens the row's context menu; its items act on that row: Rename opens the
    ''' rename box, Open file location asks explorer.exe to select the file (the stand-in records
    ''' it), Properties shows the row, Remove removes it.
    ''' </summary>
    <Fact>
    Public Sub ContextMenu_ItemsActOnTheRightClickedRow()
        NewList("keep.mp4", "Target.mp4", "last.mp4")
        Dim Log As String = Environment.GetEnvironmentVariable("STUBS_LOG")
        Try
            Dim Shown As Boolean = OnUi(Function()
                                            Raise(RowPart("FilePanelCenterSide", 1), "OnClick", New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0))
                                            Return Main.ContextMenu_FileList.Visible
                                        End Function)
            Assert.True(Shown)
            Dim Renaming As Boolean = OnUi(Function()
                                               Main.StripMenu_Rename.PerformClick()
                                               Return RowPart("FilePanelTitleTextBox", 1).Visible
                                           End Function)
            Assert.True(Renaming)
            OnUi(Function()
                     Main.StripMenu_OpenFileLocation.PerformClick()
                     Return 0
                 End Function)
            WaitUntil(Function() IO.File.Exists(Log) AndAlso IO.File.ReadAllText(Log).Contains("explorer.exe /select," & MediaFile("Target.mp4")), "explorer.exe was not asked to select the file.")
            Dim Title As String = OnUi(Function()
                                           Main.StripMenu_Properties.PerformClick()
                                           Return PropertiesWindow().Text
                                       End Function)
            Assert.Equal("Target.mp4", Title)
            OnUi(Function()
                     PropertiesWindow()?.Close()
                     Main.StripMenu_Remove.PerformClick()
                     Return 0
                 End Function)
            Assert.Equal({"keep.mp4", "last.mp4"}, Titles())
        Finally
            NewList()
        End Try
    End Sub

    ''' <summary>
    ''' The row's remove (X) button takes its row through a hidden member name, so under the string
    ''' stand-in its click fails: the failure is logged, not thrown at the window, where it left the
    ''' mouse captured.
    ''' </summary>
    <Fact>
    Public Sub RowRemoveButton_AFailedClickIsLogged()
        NewList("a.mp4", "b.mp4")
        Try
            Dim Log As String = OnUi(Function()
                                         Raise(RowPart("FilePanelRemove", 0), "OnClick", LeftClick())
                                         Return Global.VideoConverterPro.My.Forms.frmLogs.TextBox_ErrorMsg.Text
                                     End Function)
            Assert.Contains("FilePanelRemove_Click", Log)
        Finally
            NewList()
        End Try
    End Sub

    ''' <summary>
    ''' Inline rename: a double click on the title opens the rename box with the name alone;
    ''' Enter keeps the old extension. Edit > Rename opens it on the selected row.
    ''' </summary>
    <Fact>
    Public Sub InlineRename_DoubleClickTheTitleAndEnter()
        NewList("old name.mp4", "other.mp4")
        Try
            Dim Box As TextBox = OnUi(Function()
                                          Raise(RowPart("FilePanelTitle", 0), "OnDoubleClick", EventArgs.Empty)
                                          Return CType(RowPart("FilePanelTitleTextBox", 0), TextBox)
                                      End Function)
            Assert.True(OnUi(Function() Box.Visible))
            Assert.Equal("old name", OnUi(Function() Box.Text))
            ' Typing keeps letters and digits only; Backspace still deletes.
            Dim Handled As Boolean() = OnUi(Function()
                                                Dim Typed = {New KeyPressEventArgs("-"c), New KeyPressEventArgs(ControlChars.Back)}
                                                For Each Press In Typed
                                                    Raise(Box, "OnKeyPress", Press)
                                                Next
                                                Return Typed.Select(Function(Press) Press.Handled).ToArray
                                            End Function)
            Assert.Equal({True, False}, Handled)
            OnUi(Function()
                     Box.Text = "NewName"
                     Raise(Box, "OnKeyDown", New KeyEventArgs(Keys.Return))
                     Return 0
                 End Function)
            Assert.Equal({"NewName.mp4", "other.mp4"}, Titles())
            Assert.False(OnUi(Function() Box.Visible))
            Dim Renaming As Boolean = OnUi(Function()
                                               Raise(RowPart("FilePanelCenterSide", 1), "OnClick", LeftClick())
                                               Main.RenameMenuItem.PerformClick()
                                               Return RowPart("FilePanelTitleTextBox", 1).Visible
                                           End Function)
            Assert.True(Renaming)
        Finally
            NewList()
        End Try
    End Sub

    ''' <summary>
    ''' Every rename-all item of the Edit menu reaches its mode: case changes, add before/after
    ''' (FrmRename), replace (frmReplace), and reset to the original names.
    ''' </summary>
    <Fact>
    Public Sub RenameAll_EachModeFromTheEditMenu()
        NewList("my CLIP one.mp4", "second TAKE.mp4")
        Try
            Dim Click = Function(Item As ToolStripMenuItem) OnUi(Function()
                                                                      Item.PerformClick()
                                                                      Return Titles()
                                                                  End Function)
            Assert.Equal({"My Clip One.mp4", "Second Take.mp4"}, Click(Main.StripMenu_CapitalizeEachWord))
            Assert.Equal({"MY CLIP ONE.mp4", "SECOND TAKE.mp4"}, Click(Main.StripMenu_UPPERCASE))
            Assert.Equal({"my clip one.mp4", "second take.mp4"}, Click(Main.StripMenu_Lowercase))
            Assert.Equal({"My clip one.mp4", "Second take.mp4"}, Click(Main.StripMenu_SentenceCase))
            For Each Step_ In {New With {.Item = Main.StripMenu_AddBeforeName, .Text = "A-"}, New With {.Item = Main.StripMenu_AddAfterName, .Text = "-Z"}}
                Dim Item As ToolStripMenuItem = Step_.Item
                Start(Sub() Item.PerformClick())
                Dim Text As String = Step_.Text
                Answer(Of FrmRename)(Sub(Dialog)
                                         Dialog.Txt_Input.Text = Text
                                         Dialog.Cmd_OK.PerformClick()
                                     End Sub)
                WaitUntil(Function() Titles()(1).Contains(Text), "Rename all did not add " & Text)
            Next
            Assert.Equal({"A-My clip one-Z.mp4", "A-Second take-Z.mp4"}, Titles())
            Start(Sub() Main.StripMenu_Replace.PerformClick())
            Answer(Of frmReplace)(Sub(Dialog)
                                      Dialog.Txt_Find.Text = "-Z"
                                      Dialog.Txt_Replace.Text = "x"
                                      Dialog.Cmd_Replace.PerformClick()
                                  End Sub)
            WaitUntil(Function() Titles()(0).EndsWith("x.mp4"), "Replace did not rename.")
            Assert.Equal({"A-My clip onex.mp4", "A-Second takex.mp4"}, Titles())
            Assert.Equal({"my CLIP one.mp4", "second TAKE.mp4"}, Click(Main.StripMenu_ResetAll))
        Finally
            NewList()
        End Try
    End Sub

    ''' <summary>
    ''' A video row's combos (a row MediaTools.AddFile makes) offer its tracks, then no audio or no
    ''' subtitle and the add entry, told apart by ItemData (their texts are hidden strings). Another
    ''' track stays chosen; the add entry opens a file dialog, and the chosen file is stored in the
    ''' row's data (MediaTools.SetMediaInfo), listed in its combo and marks the row edited.
    ''' </summary>
    <Fact>
    Public Sub RowCombos_AddAnExternalSubtitleAndAudioTrackToTheRow()
        Dim First As String = MediaFile("first.mp4"), Folder As String = Path.GetDirectoryName(First)
        Dim Clip As String = Path.Combine(Folder, "two-audio.mkv")
        Process.Start(New ProcessStartInfo("ffmpeg", "-y -loglevel error -f lavfi -i testsrc=duration=3:size=320x240:rate=25 -f lavfi -i sine=duration=3 -f lavfi -i sine=f=880:duration=3 -map 0 -map 1 -map 2 """ & Clip & """") With {.UseShellExecute = False}).WaitForExit()
        Dim Subtitle As String = Path.Combine(Folder, "words.srt")
        Dim Music As String = MediaFile("music.mp4")
        IO.File.WriteAllText(Subtitle, "1" & vbCrLf & "00:00:00,000 --> 00:00:01,000" & vbCrLf & "hello" & vbCrLf)
        NewList()
        Dim Combo = Function(Part As String) CType(RowPart(Part, 1), ComboBox)
        Dim Data = Function(Part As String) OnUi(Function() Combo(Part).Items.Cast(Of FileListControl.MyList).Select(Function(I) I.ItemData).ToArray())
        Try
            OnUi(Function()
                     MediaTools.AddFile({First, Clip})
                     Return 0
                 End Function)
            ' The combos sit on the row, above its bottom edge, where a user can reach them.
            Assert.True(OnUi(Function() {"FilePanelSubtitle", "FilePanelAudio"}.All(Function(Part) RowPart(Part, 1).Visible AndAlso RowPart(Part, 1).Bottom <= RowPart(Part, 1).Parent.ClientSize.Height)))
            Assert.Equal({"0", "1", "none", "0x1"}, Data("FilePanelAudio"))
            Assert.Equal({"-1", "0x1"}, Data("FilePanelSubtitle"))
            Start(Sub() Combo("FilePanelAudio").SelectedIndex = 1)
            Thread.Sleep(1000)
            Assert.True(NoFileDialog() And OnUi(Function() Combo("FilePanelAudio").SelectedIndex = 1), "Choosing the second track asked for a file.")

            Start(Sub() Combo("FilePanelSubtitle").SelectedIndex = 1)
            AnswerFileDialog(Subtitle)
            WaitUntil(Function() OnUi(Function() MainModule.FileList.GetFileData(1).Contains(Subtitle)), "The subtitle file was not stored on the row.")
            Start(Sub() Combo("FilePanelAudio").SelectedIndex = 3)
            AnswerFileDialog(Music)
            WaitUntil(Function() OnUi(Function() MainModule.FileList.GetFileData(1).Contains(Music)), "The audio file was not stored on the row.")
            Thread.Sleep(1000)
            Assert.True(NoFileDialog(), "A file dialog stayed open.")
            Assert.Contains("words.srt", OnUi(Function() Combo("FilePanelSubtitle").Items.Cast(Of Object).Select(Function(I) I.ToString()).ToArray()))
            Assert.Contains("music.mp4", OnUi(Function() Combo("FilePanelAudio").Items.Cast(Of Object).Select(Function(I) I.ToString()).ToArray()))
            Assert.True(OnUi(Function() RowPart("FilePanelEditedTag", 1).Visible))
            Assert.DoesNotContain(Music, OnUi(Function() MainModule.FileList.GetFileData(0)))
        Finally
            NewList()
        End Try
    End Sub

End Class
