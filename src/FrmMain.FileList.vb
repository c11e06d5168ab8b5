' Handles the main form's file list: clicks on a row, its image, info and edit buttons, its
' subtitle picker, and the entries of two menus. Most handlers first store the clicked row's
' index, taken from the sender's Tag, in MainModule.FileList_SelectedItemIndex. The player,
' properties and editor forms are then shown with no index argument, so that stored value is the
' state these handlers leave behind for them. A row's data travels as one string from
' FileList.GetFileData; MediaTools reads or edits it, and FileList.SetFileData writes it back.
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sender is late-bound, so it must expose Items, SelectedIndex and Tag, with Tag holding the
    ''' row index. Only the add entry opens a file dialog; every selection updates the edited mark.
    ''' </summary>
    Private Sub FileList_Row_Subtitles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' The add entry is told by its ItemData ("0x1", from the row's record).
            If sender.Items(sender.SelectedIndex).ItemData = "0x1" Then
                Dim FileData As String

                With New OpenFileDialog
                    ' Starts in the folder a subtitle was last picked from, but only if it still
                    ' exists; otherwise the dialog uses its own default.
                    If My.Computer.FileSystem.DirectoryExists(My.Settings.History_OpenSubtitleFolder) Then
                        .InitialDirectory = My.Settings.History_OpenSubtitleFolder
                    End If
                    .Filter = My.Settings.Subtitle_Input
                    .FilterIndex = 1
                    .FileName = ""
                    .RestoreDirectory = True
                    .Multiselect = False
                    .CheckFileExists = True
                    .CheckPathExists = True
                    .ShowReadOnly = False
                    .Title = My.Resources.GlobalString.frmBrowseDisc_FlowLayoutPanel_Childs_Click_Open

                    ' If everything ok, add
                    AllowToAddFile = False
                    ' AllowToAddFile stays False from here until the selection has been reset
                    ' below.
                    If .ShowDialog() = DialogResult.OK Then
                        ' Remembers the chosen folder for the next time the dialog opens.
                        My.Settings.History_OpenSubtitleFolder = IO.Path.GetDirectoryName(.FileName)
                        ' The row's data string is read, given the subtitle through
                        ' EDIT_SUBTITLE_ADD, and written back before the visible entry is added,
                        ' which shows only the file name and not the full path.
                        FileData = FileList.GetFileData(CInt(sender.Tag))
                        FileData = MediaTools.SetMediaInfo(FileData, MediaTools.MediaInfoType.EDIT_SUBTITLE_ADD, .FileName)
                        FileList.SetFileData(CInt(sender.Tag), FileData)
                        FileList.AddSubtitle(CInt(sender.Tag), IO.Path.GetFileName(.FileName))
                    End If
                End With

                ' Setting the selection back to 0 lets the add entry be picked again and raise this
                ' event again, since the event only fires when the index changes.
                sender.SelectedIndex = 0
                AllowToAddFile = True
            End If

            ' This runs on every subtitle selection, not only the add entry, so the edited mark
            ' follows any change.
            FileList.EditedTag(CInt(sender.Tag), MediaTools.IsFileEdited(CInt(sender.Tag)))

        Catch ex As Exception
            ' This is the only handler in this class that shows the error to the user as well as
            ' logging it.
            MessageBox.Show(ex.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            MainModule.LogsForm_Add(ex.ToString & vbNewLine, LogsSection.ErrorMsg)
        End Try
    End Sub
    Private Sub FileList_Image_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            ' Tag is assigned without conversion; the player is shown afterwards with no index
            ' passed.
            MainModule.FileList_SelectedItemIndex = sender.Tag

            FrmPlayer.Show(Me)

        Catch ex As Exception
            ' The row's Tag is appended to the log so the failing row can be found.
            MainModule.LogsForm_Add(ex.ToString & vbNewLine & "  >" & sender.Tag, LogsSection.ErrorMsg)
        End Try
    End Sub
    ''' <summary>
    ''' The Remove menu item is disabled while the rename box is shown and enabled again when it is
    ''' hidden.
    ''' </summary>
    Private Sub FileList_ShowRenameBox(ByVal ShowStatus As Boolean)
        RemoveMenuItem.Enabled = Not ShowStatus
    End Sub
    Private Sub FileList_Info_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            MainModule.FileList_SelectedItemIndex = sender.Tag

            FrmProperties.Show(Me)
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.ToString & vbNewLine & sender.Tag, LogsSection.ErrorMsg)
        End Try
    End Sub
    Private Sub FileList_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Set selected index. The row's Edit button is a Button, whose click (under Mono) brings
        ' plain EventArgs.
        MainModule.FileList_SelectedItemIndex = sender.Tag

        ' Slideshow rows open the slideshow editor; every other media type opens the video editor.
        ' This handler has no Try, so an error here is not logged.
        Select Case MediaTools.GetMediaType(FileList.GetFileData(CInt(sender.Tag)))
            Case MediaTools.M_MediaType.MediaType_SlideShow
                FrmEditSlideShow.Show(Me)

            Case Else
                ' With AdminMode on, the video editor is shown without an owner, so it is not kept
                ' above this form or minimized with it.
                If AdminMode = False Then
                    FrmEditVideo.Show(Me)
                Else
                    FrmEditVideo.Show()
                End If
        End Select
    End Sub
    Private Sub FileList_Row_Click(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            MainModule.FileList_SelectedItemIndex = sender.Tag

            ' The data string is read once and reused for every type check below; OriginalPath
            ' falls back to "" when the record has no original path.
            Dim From As String = FileList.GetFileData(CInt(MainModule.FileList_SelectedItemIndex))
            Dim OriginalPath As String = MediaTools.GetMediaInfo(From, MediaTools.MediaInfoType.ORIGINAL_MEDIA_PATH, "")
            Dim ClickButton As Windows.Forms.MouseButtons = e.Button

            Select Case ClickButton
                ' A left click only stores the index and logs the row's data.
                Case Windows.Forms.MouseButtons.Left

                Case Windows.Forms.MouseButtons.Right
                    ' Show mode menu
                    If (MediaTools.GetMediaType(From) = MediaTools.M_MediaType.MediaType_SlideShow) Or (MediaTools.GetMediaType(From) = MediaTools.M_MediaType.MediaType_DVD) Or (MediaTools.GetMediaType(From) = MediaTools.M_MediaType.MediaType_BD) Then
                        ContextMenu_FileList.Items("StripMenu_Duplicate").Visible = False
                    Else
                        ContextMenu_FileList.Items("StripMenu_Duplicate").Visible = True
                    End If

                    ' Open File Location is hidden for slideshows and for files whose folder is
                    ' the temp folder under the start-up path. For example, with StartupPath
                    ' "D:\App" and TempFolder "Temp", a file in "D:\App\Temp" hides it. This is a
                    ' plain string compare, so a difference in case or a trailing separator counts
                    ' as a different folder.
                    If (IO.Path.GetDirectoryName(OriginalPath) = IO.Path.Combine(Application.StartupPath, My.Settings.TempFolder)) Or (MediaTools.GetMediaType(From) = MediaTools.M_MediaType.MediaType_SlideShow) Then
                        ContextMenu_FileList.Items("StripMenu_OpenFileLocation").Visible = False
                    Else
                        ContextMenu_FileList.Items("StripMenu_OpenFileLocation").Visible = True
                    End If

                    ' Open context menu
                    ContextMenu_FileList.Show(DirectCast(sender, Control), e.Location)
            End Select

            'Log to logsform
            MainModule.LogsForm_Add(FileList.GetFileData(CInt(MainModule.FileList_SelectedItemIndex)), LogsSection.FileInfo)
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.ToString & vbNewLine, LogsSection.ErrorMsg)
        End Try
    End Sub
    Private Sub FileList_Row_Changed(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Any row change re-evaluates the form's controls.
        Form_ElementsStatus()
    End Sub
    Private Sub Panel_FileListMain_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_FileListMain.Click
        ' Clicking empty panel space makes the same call as the "SelectFinish" menu entry.
        FileList.SelectAll(-1)
    End Sub
    Private Sub Panel_FileListMain_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_FileListMain.MouseLeave
        FileList.ShowMouseHover(-1)
    End Sub
    Private Sub Panel_FileListMain_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel_FileListMain.MouseEnter
        ' The same hover call runs on both enter and leave.
        Panel_FileListMain.Focus()
        FileList.ShowMouseHover(-1)
    End Sub
    ''' <summary>
    ''' Each tick paints row Converter_FileIndex with the pixel at PulseColorIndex in row 0 of
    ''' RowPulseColorImage, then steps the index and turns it around at either end. With a width of
    ''' 10, the index climbs to 9, where 9 &gt;= 9 sets the direction down. It then falls to 1,
    ''' where 1 &lt;= 1 sets it up again. Only pixels 1 to 9 are painted once the index has entered
    ''' that range.
    ''' </summary>
    Private Sub Timer_RowPulse_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_RowPulse.Tick
        Try
            FileList.SetRowBackColor(Converter_FileIndex, FileList.RowPulseColorImage.GetPixel(CInt(FileList.PulseColorIndex), 0))

            If FileList.PulseColorDirection = True Then
                FileList.PulseColorIndex -= 1

            Else
                FileList.PulseColorIndex += 1

            End If

            If FileList.PulseColorIndex >= FileList.RowPulseColorWidth - 1 Then
                FileList.PulseColorDirection = True

            ElseIf FileList.PulseColorIndex <= 1 Then
                FileList.PulseColorDirection = False

            End If

        Catch ex As Exception
            ' The timer is stopped on error so the same failure is not logged on every tick.
            Timer_RowPulse.Enabled = False
            MainModule.LogsForm_Add(ex.ToString & vbNewLine, LogsSection.ErrorMsg)
        End Try
    End Sub
    ''' <summary>
    ''' Shared by all the context-menu items and dispatched on each item's Tag text, not on its
    ''' name. Several Tags do not match the item names, for example "SelectLast" opens the file
    ''' location.
    ''' </summary>
    Private Sub StripMenu_Properties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StripMenu_Duplicate.Click, StripMenu_Play.Click, StripMenu_Edit.Click, StripMenu_Rename.Click, StripMenu_Remove.Click, StripMenu_OpenFileLocation.Click, StripMenu_Properties.Click
        Try
            ' The right click that opened the menu stored its row (FileList_Row_Click). Under Mono
            ' the menu's SourceControl is already cleared when one of its items is clicked.
            Dim Index As String = CStr(FileList_SelectedItemIndex)
            Dim file_path As String

            ' This writes back the value just read, converted to a string.
            FileList_SelectedItemIndex = Index
            Select Case sender.Tag
                Case "Play"
                    FrmPlayer.Show(Me)

                Case "Mode_MenuItem"
                    ' ORIGINAL_MEDIA_PATH can hold several paths joined by "|". Split with a limit
                    ' of -1 returns every part, and AddFile receives them all with False.
                    MediaTools.AddFile(Split(MediaTools.GetMediaInfo(FileList.GetFileData(CInt(Index)), MediaTools.MediaInfoType.ORIGINAL_MEDIA_PATH, ""), "|", -1, CompareMethod.Text), False)

                Case "ShowInfo"
                    FrmProperties.Show(Me)

                Case "SelectLast"
                    file_path = MediaTools.GetMediaInfo(FileList.GetFileData(CInt(Index)), MediaTools.MediaInfoType.ORIGINAL_MEDIA_PATH, "")
                    ' Explorer's /select switch opens the folder with the file highlighted. The
                    ' quotes keep paths that contain spaces together.
                    Process.Start("explorer.exe", "/select,""" & file_path & """")

                Case "NewSlideShow"
                    ' This is a string compare. Only a row without an image count ("N/A") opens the
                    ' video editor; a slideshow row opens the slideshow editor.
                    If (MediaTools.GetMediaInfo(FileList.GetFileData(CInt(Index)), MediaTools.MediaInfoType.SLIDESHOW_IMAGE_COUNT, "") = "N/A") Then
                        FrmEditVideo.Show(Me)
                    Else
                        FrmEditSlideShow.Show(Me)
                    End If

                Case "Remove"
                    FileList.Remove(CInt(Index))

                Case "SelectBoth"
                    ' Opens the rename box for the stored row.
                    FileList.ShowRenameBox(CInt(Index), True)

            End Select
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.ToString & vbNewLine & sender.Tag, LogsSection.ErrorMsg)
        End Try
    End Sub
    ''' <summary>
    ''' Shared by the main menu items and dispatched on Tag. Nothing happens when the list is empty,
    ''' and otherwise the row used is the last one stored by a row click.
    ''' </summary>
    Private Sub PlayMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PlayMenuItem.Click, EditMenuItem.Click, DuplicateMenuItem.Click, RemoveMenuItem.Click, RemoveAllMenuItem.Click, SelectAllMenuItem.Click, SelectNoneMenuItem.Click, RenameMenuItem.Click
        Dim Index As String
        Dim file_path As String
        Try
            If (FileList.Count >= 1) Then
                Index = CStr(MainModule.FileList_SelectedItemIndex)

                Select Case sender.Tag
                    Case "Play"
                        FrmPlayer.Show(Me)

                    Case "NewSlideShow"
                        If (MediaTools.GetMediaInfo(FileList.GetFileData(CInt(Index)), MediaTools.MediaInfoType.SLIDESHOW_IMAGE_COUNT, "") = "N/A") Then
                            FrmEditVideo.Show(Me)
                        Else
                            FrmEditSlideShow.Show(Me)
                        End If

                    Case "SelectFirst"
                        file_path = FileList.GetFileData(CInt(Index))
                        ' Source files are added again only for rows that are not images,
                        ' slideshows, BD or DVD.
                        If Not (MediaTools.GetMediaType(file_path) = MediaTools.M_MediaType.MediaType_IMAGE) And Not (MediaTools.GetMediaType(file_path) = MediaTools.M_MediaType.MediaType_SlideShow) And Not (MediaTools.GetMediaType(file_path) = MediaTools.M_MediaType.MediaType_BD) And Not (MediaTools.GetMediaType(file_path) = MediaTools.M_MediaType.MediaType_DVD) Then
                            MediaTools.AddFile(Split(MediaTools.GetMediaInfo(file_path, MediaTools.MediaInfoType.ORIGINAL_MEDIA_PATH, ""), "|", -1, CompareMethod.Text), False)
                        End If

                    Case "Remove"
                        ' When no row is selected, the last row (Count - 1) is removed; otherwise
                        ' every selected row is removed.
                        If FileList.GetTotalSelected() <= 0 Then
                            FileList.Remove(FileList.Count - 1)
                        Else
                            FileList.RemoveSelected()
                        End If

                    Case "RemoveAll"
                        FileList.RemoveAll()

                    Case "SelectAll"
                        ' Passes 0, where "SelectFinish" and the empty-panel click pass -1.
                        FileList.SelectAll(0)

                    Case "SelectFinish"
                        FileList.SelectAll(-1)

                    Case "SelectBoth"
                        FileList.ShowRenameBox(CInt(Index), True)
                End Select
            End If
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.ToString & vbNewLine & sender.Tag, LogsSection.ErrorMsg)
        End Try
    End Sub
End Class
