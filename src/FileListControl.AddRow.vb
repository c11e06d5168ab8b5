' Builds one file row inside a scrolling host panel. Each row is a panel split into three parts: a
' thumbnail side; a center with the title, info text and subtitle and audio pickers; and a right
' side with edit, remove and move buttons. Hidden holders for the file's data, status and
' selection are added too. Each kind of control lives in its own list, and a run that finishes
' adds one entry to each list, so index i reaches every part of one row and is stored in each
' control's Tag for the shared handlers. The host panel's Tag is a busy flag that turns away
' overlapping calls, and the row stays hidden until it is complete; then the host scrolls toward
' it and FileRow_Changed is raised.
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class FileListControl

#Region "File Control Add"
    ''' <summary>
    ''' SubtitleList and AudioList hold titles joined by GStrSeparatorItem, and SubtitleListID and
    ''' AudioListID hold matching IDs joined by GStrSeparatorItemID, paired by position. An ID
    ''' string equal to GStrSeparatorItemID alone means the file has no such list. FileData is kept
    ''' in the row and also picks the edit button's icon.
    ''' </summary>
    Public Sub Add(ByVal Title As String, ByVal FileInfo As String, ByVal SubtitleList As String, ByVal SubtitleListID As String, ByVal AudioList As String, ByVal AudioListID As String, ByVal ThumbnailImage As System.Drawing.Image, ByVal FileData As String)

        ' Calls made while the list is busy, such as one reached through the DoEvents below,
        ' return at once: no row is added and no event is raised.
        If Not HostPanelName.Tag = CanvasStatus.List_Busy Then
            Try
                ' The busy flag is cleared again on success at the end of the Try, or in the
                ' Catch, so a failed build does not block later calls.
                HostPanelName.Tag = CanvasStatus.List_Busy

                Dim i As Integer = 0
                ' The limit of -1 keeps every piece, and CompareMethod.Text matches the separator
                ' without regard to case. An empty string still yields one empty title.
                Dim SubtitleListTitleArray() As String = Split(SubtitleList, GStrSeparatorItem, -1, CompareMethod.Text)
                Dim AudioListTitleArray() As String = Split(AudioList, GStrSeparatorItem, -1, CompareMethod.Text)

                'Add new row (panel)
                FilePanelRow.Add()
                'Row Index
                i = FilePanelRow.Count() - 1
                ' Row tops chain from the previous row. For example, with RowDistance 5 and
                ' RowHeight 100, row 0 sits at 5 and row 1 at 5 + 100 + 5 = 110.
                If i = 0 Then
                    FilePanelRow(i).Top = RowDistance
                Else
                    FilePanelRow(i).Top = FilePanelRow(i - 1).Top + RowHeight + RowDistance
                End If
                FilePanelRow(i).Left = RowLeft
                ' While the vertical scroll bar is shown, the row is made 17 px narrower. With a
                ' host width of 600 and RowLeft 10, that gives 563 instead of 580.
                If HostPanelName.VerticalScroll.Visible Then
                    FilePanelRow(i).Width = HostPanelName.Width - (RowLeft * 2) - 17
                Else
                    FilePanelRow(i).Width = HostPanelName.Width - (RowLeft * 2)
                End If
                FilePanelRow(i).Height = RowHeight
                ' Handlers read this Tag to know which index to use in the parallel lists.
                FilePanelRow(i).Tag = i
                FilePanelRow(i).Padding = New Padding(RowBorderSize)
                FilePanelRow(i).BorderStyle = BorderStyle.None
                FilePanelRow(i).Anchor = AnchorStyles.Right Or AnchorStyles.Top Or AnchorStyles.Left
                FilePanelRow(i).BackColor = RowBackColor
                ' The row and its parts stay hidden while they are filled and are shown together
                ' near the end, so a half-built row never appears.
                FilePanelRow(i).Visible = False
                AddHandler FilePanelRow(i).Click, AddressOf FilePanelRow_Click
                AddHandler FilePanelRow(i).MouseEnter, AddressOf Row_MouseEnter
                AddHandler FilePanelRow(i).MouseLeave, AddressOf Row_MouseLeave
                AddHandler FilePanelRow(i).Paint, AddressOf Row_Paint

                'Left Side of Panel
                FilePanelLeftSide.Add()
                FilePanelLeftSide(i).Width = ImageWidth
                FilePanelLeftSide(i).Dock = DockStyle.Left
                FilePanelLeftSide(i).Tag = i
                FilePanelLeftSide(i).BorderStyle = BorderStyle.None
                FilePanelLeftSide(i).BackColor = Color.Black
                AddHandler FilePanelLeftSide(i).Click, AddressOf FilePanelLeftSide_Click
                AddHandler FilePanelLeftSide(i).MouseEnter, AddressOf Row_MouseEnter
                AddHandler FilePanelLeftSide(i).MouseLeave, AddressOf Row_MouseLeave
                FilePanelLeftSide(i).Visible = False
                'Add left side to row
                FilePanelRow(i).Controls.Add(FilePanelLeftSide(i))

                'Right Side of Panel
                FilePanelRightSide.Add()
                FilePanelRightSide(i).Width = 150 'Remove and Combobox Container
                FilePanelRightSide(i).Tag = i
                FilePanelRightSide(i).BorderStyle = BorderStyle.None
                FilePanelRightSide(i).BackColor = Color.Transparent
                FilePanelRightSide(i).Visible = False
                AddHandler FilePanelRightSide(i).Click, AddressOf FilePanelRightSide_Click
                AddHandler FilePanelRightSide(i).MouseEnter, AddressOf Row_MouseEnter
                AddHandler FilePanelRightSide(i).MouseLeave, AddressOf Row_MouseLeave
                'Add right side to row
                FilePanelRow(i).Controls.Add(FilePanelRightSide(i))
                ' Dock is set after the panel joins the row, so the 150 px strip is taken from the
                ' row's right edge.
                FilePanelRightSide(i).Dock = DockStyle.Right

                'Center Side of Panel
                FilePanelCenterSide.Add()
                FilePanelCenterSide(i).BorderStyle = BorderStyle.None
                FilePanelCenterSide(i).Tag = i
                FilePanelCenterSide(i).BackColor = Color.Transparent
                FilePanelCenterSide(i).Visible = False
                ' This Left value is replaced once Fill docking is set below.
                FilePanelCenterSide(i).Left = FilePanelLeftSide(i).Width
                Dim PaddingCenter As New Padding
                PaddingCenter.Left = 7
                FilePanelCenterSide(i).Padding = PaddingCenter
                AddHandler FilePanelCenterSide(i).Click, AddressOf FilePanelCenterSide_Click
                AddHandler FilePanelCenterSide(i).MouseEnter, AddressOf Row_MouseEnter
                AddHandler FilePanelCenterSide(i).MouseLeave, AddressOf Row_MouseLeave
                'Add center side to row
                FilePanelRow(i).Controls.Add(FilePanelCenterSide(i))
                ' BringToFront puts the center panel first in z-order, so WinForms docks it after
                ' the left and right sides and Fill gives it only the space between them.
                FilePanelCenterSide(i).BringToFront()
                FilePanelCenterSide(i).Dock = DockStyle.Fill

                'File thumbnail
                FilePanelScreenShot.Add()
                FilePanelScreenShot(i).Width = ImageWidth
                FilePanelScreenShot(i).Height = ImageHeight
                FilePanelScreenShot(i).Left = ImageLeft
                FilePanelScreenShot(i).Top = ImageTop
                ' The thumbnail is drawn as a zoomed background and Image is cleared, so the
                ' picture keeps its aspect ratio inside the black box.
                FilePanelScreenShot(i).BackgroundImageLayout = ImageLayout.Zoom
                FilePanelScreenShot(i).BackgroundImage = ThumbnailImage
                ' Fill docking replaces the size and position set above with the left side's full
                ' area.
                FilePanelScreenShot(i).Dock = DockStyle.Fill
                AddHandler FilePanelScreenShot(i).Click, AddressOf FilePanelScreenShot_Click
                AddHandler FilePanelScreenShot(i).MouseEnter, AddressOf Row_MouseEnter
                FilePanelScreenShot(i).BorderStyle = BorderStyle.None
                FilePanelScreenShot(i).SizeMode = PictureBoxSizeMode.CenterImage
                FilePanelScreenShot(i).Cursor = Cursors.Hand
                FilePanelScreenShot(i).Tag = i
                FilePanelScreenShot(i).BackColor = Color.Black
                FilePanelScreenShot(i).Image = Nothing
                'Add screenshot to panel left side
                FilePanelLeftSide(i).Controls.Add(FilePanelScreenShot(i))

                'Purple circle - edited icon
                FilePanelEditedTag.Add()
                FilePanelEditedTag(i).Left = 0
                FilePanelEditedTag(i).Top = 0
                FilePanelEditedTag(i).Tag = i
                FilePanelEditedTag(i).BorderStyle = BorderStyle.None
                ' The tag icon is the foreground image and AutoSize fits the box to it, while the
                ' thumbnail sits behind it as the background. The box starts hidden.
                FilePanelEditedTag(i).Image = My.Resources.Resources.row_edited_tag
                FilePanelEditedTag(i).SizeMode = PictureBoxSizeMode.AutoSize
                FilePanelEditedTag(i).BackColor = Color.Transparent
                FilePanelEditedTag(i).BackgroundImageLayout = ImageLayout.Center
                FilePanelEditedTag(i).BackgroundImage = ThumbnailImage
                FilePanelEditedTag(i).Visible = False
                'Add purple circle to left side
                FilePanelLeftSide(i).Controls.Add(FilePanelEditedTag(i))
                ' BringToFront keeps the tag above the docked thumbnail in the left side.
                FilePanelEditedTag(i).BringToFront()
                ' DoEvents processes pending window messages in the middle of the build; because
                ' the host is still marked busy, any Add reached this way returns without doing
                ' anything.
                My.Application.DoEvents()

                'Row title
                FilePanelTitle.Add()
                ' Only the file name is shown, without any folder, and only its extension is
                ' lowercased. For example, "C:\Films\Movie.MKV" shows as "Movie.mkv".
                FilePanelTitle(i).Text = Path.GetFileNameWithoutExtension(Title) & LCase(Path.GetExtension(Title))
                FilePanelTitle(i).Font = New Drawing.Font("Arial", 12, FontStyle.Regular)
                FilePanelTitle(i).ForeColor = RowTitleColor
                Dim PaddingTitle As New Padding
                PaddingTitle.Right = 15
                FilePanelTitle(i).Padding = PaddingTitle
                FilePanelTitle(i).Tag = i
                FilePanelTitle(i).Height = 25
                ' AutoEllipsis cuts long names with "..." rather than wrapping them, and the 15 px
                ' right padding keeps the text clear of the edit icon.
                FilePanelTitle(i).AutoEllipsis = True
                AddHandler FilePanelTitle(i).SizeChanged, AddressOf FilePanelTitle_SizeChanged
                'Add title to panel center side
                FilePanelCenterSide(i).Controls.Add(FilePanelTitle(i))
                ' A double-click on the title and a single click on the edit icon below both go to
                ' FilePanelTitle_Click.
                AddHandler FilePanelTitle(i).DoubleClick, AddressOf FilePanelTitle_Click
                AddHandler FilePanelTitle(i).MouseEnter, AddressOf FilePanelTitle_MouseEnter
                AddHandler FilePanelTitle(i).MouseLeave, AddressOf FilePanelTitle_MouseLeave

                'Text Title edit
                FilePanelEditTitle.Add()
                ' The icon copies the title's current Top and is placed at the center panel's
                ' current width.
                FilePanelEditTitle(i).Top = FilePanelTitle(i).Top
                FilePanelEditTitle(i).Left = FilePanelCenterSide(i).Width
                FilePanelEditTitle(i).Width = 25
                FilePanelEditTitle(i).Height = 24
                FilePanelEditTitle(i).SizeMode = PictureBoxSizeMode.CenterImage
                FilePanelEditTitle(i).BorderStyle = BorderStyle.None
                FilePanelEditTitle(i).Tag = i
                FilePanelEditTitle(i).Image = Nothing
                FilePanelEditTitle(i).Cursor = Cursors.Hand
                FilePanelEditTitle(i).BackColor = Color.Transparent
                FilePanelEditTitle(i).Visible = False
                AddHandler FilePanelEditTitle(i).Click, AddressOf FilePanelTitle_Click
                AddHandler FilePanelEditTitle(i).MouseEnter, AddressOf FilePanelTitle_MouseEnter
                'Add title edit to panel center side
                FilePanelCenterSide(i).Controls.Add(FilePanelEditTitle(i))

                'Text Title edit Textbox
                FilePanelTitleTextBox.Add()
                ' The rename box starts hidden, empty, at the top-left of the center panel and as
                ' wide as that panel. Its key and focus handlers are wired here.
                FilePanelTitleTextBox(i).Left = 0
                FilePanelTitleTextBox(i).Top = 0
                FilePanelTitleTextBox(i).Width = FilePanelCenterSide(i).Width
                FilePanelTitleTextBox(i).Tag = i
                FilePanelTitleTextBox(i).BorderStyle = BorderStyle.FixedSingle
                FilePanelTitleTextBox(i).BackColor = RowTitleTextBox_BackColor
                FilePanelTitleTextBox(i).ForeColor = RowTitleTextBox_ForeColor
                FilePanelTitleTextBox(i).Font = New Drawing.Font("Arial", 12, FontStyle.Regular)
                FilePanelTitleTextBox(i).Visible = False
                FilePanelTitleTextBox(i).Text = ""
                AddHandler FilePanelTitleTextBox(i).KeyDown, AddressOf FilePanelTitleTextBox_KeyDown
                AddHandler FilePanelTitleTextBox(i).KeyPress, AddressOf FilePanelTitleTextBox_KeyPress
                AddHandler FilePanelTitleTextBox(i).LostFocus, AddressOf FilePanelTitleTextBox_LostFocus
                'Add title edit TextBox to panel center side
                FilePanelCenterSide(i).Controls.Add(FilePanelTitleTextBox(i))
                ' Anchoring to both sides makes the box stretch and shrink with the center panel's
                ' width.
                FilePanelTitleTextBox(i).Anchor = AnchorStyles.Left Or AnchorStyles.Right

                'Info row
                FilePanelInfo.Add()
                FilePanelInfo(i).Text = FileInfo
                FilePanelInfo(i).Font = New Drawing.Font("Arial", 8, FontStyle.Regular)
                FilePanelInfo(i).ForeColor = RowInfo
                AddHandler FilePanelInfo(i).Click, AddressOf FilePanelInfo_Click
                AddHandler FilePanelInfo(i).MouseEnter, AddressOf FilePanelInfo_MouseEnter
                AddHandler FilePanelInfo(i).MouseLeave, AddressOf FilePanelInfo_MouseLeave
                ' The info label sizes itself to its text, and the hand cursor shows that it can
                ' be clicked.
                FilePanelInfo(i).AutoSize = True
                FilePanelInfo(i).Tag = i
                Dim PaddingInfo As New Padding
                PaddingInfo.Left = 3
                PaddingInfo.Top = 3
                FilePanelInfo(i).Padding = PaddingInfo
                FilePanelInfo(i).Cursor = Cursors.Hand
                'Add info to panel center side
                FilePanelCenterSide(i).Controls.Add(FilePanelInfo(i))
                ' Info is docked to the top first. The title is docked to the top later and sent
                ' to the back, so WinForms docks the title first and the info line sits just under
                ' it.
                FilePanelInfo(i).Dock = DockStyle.Top

                'Add Subtitle List
                FilePanelSubtitle.Add()
                FilePanelSubtitle(i).Width = 100
                ' The combo's bottom edge sits 10 px above the thumbnail's bottom edge. Its height
                ' is read before its font changes. For example, a thumbnail at top 0 with height
                ' 90 and a combo height of 21 put the combo at top 59. The thumbnail's place is
                ' taken from ImageTop and ImageHeight: while the row is hidden its docked size is
                ' not laid out yet (Mono), and it still fills the list panel.
                FilePanelSubtitle(i).Top = ImageTop + ImageHeight - FilePanelSubtitle(i).Height - 10
                ' The subtitle picker sits 12 px in from the center panel's left edge, inside the
                ' panel's 7 px left padding.
                FilePanelSubtitle(i).Left = 12
                FilePanelSubtitle(i).Font = New Drawing.Font("Arial", 9, FontStyle.Regular)
                FilePanelSubtitle(i).DropDownStyle = ComboBoxStyle.DropDownList
                FilePanelSubtitle(i).Tag = i
                FilePanelSubtitle(i).FlatStyle = FlatStyle.Flat
                FilePanelSubtitle(i).BackColor = RowSubtitle_BackColor
                FilePanelSubtitle(i).ForeColor = RowSubtitle_ForeColor
                ' Rows added while the canvas is locked start with the picker disabled. The audio
                ' picker and edit button follow the same rule.
                FilePanelSubtitle(i).Enabled = Not CanvasIsLock
                FilePanelSubtitle(i).TabStop = False
                FilePanelSubtitle(i).Visible = False
                ' The handler is attached before the items are filled, so setting SelectedIndex
                ' below raises SelectedIndexChanged for this row.
                AddHandler FilePanelSubtitle(i).SelectedIndexChanged, AddressOf FilePanelSubtitle_SelectedIndexChanged
                'Add subtitle to panel center side
                FilePanelCenterSide(i).Controls.Add(FilePanelSubtitle(i))

                'Subtitle list
                If SubtitleListID <> GStrSeparatorItemID Then
                    ' Title i is paired with ID entry i by using the current item count as the
                    ' index. If the ID list runs short, the index throws and the Catch logs the
                    ' error.
                    FilePanelSubtitle(i).Items.Clear()
                    Dim SubtitleListArray() As String = Split(SubtitleListID, GStrSeparatorItemID, -1, CompareMethod.Text)
                    Dim SubtitleSelected As Integer = 0
                    For Each SubtitleTitle As String In SubtitleListTitleArray
                        ' A blank title is dropped while the picker holds fewer than two items.
                        ' After that it is added as "?" with its ID at the same position.
                        If Trim(SubtitleTitle) = "" Then
                            If FilePanelSubtitle(i).Items.Count > 1 Then
                                FilePanelSubtitle(i).Items.Add(New MyList("?", SubtitleListArray(FilePanelSubtitle(i).Items.Count).ToString()))
                            End If
                        Else
                            FilePanelSubtitle(i).Items.Add(New MyList(SubtitleTitle, SubtitleListArray(FilePanelSubtitle(i).Items.Count).ToString()))
                            ' This check runs after the Add, so it reads the ID one place past the
                            ' item just added. If that ID is "*", the next index is chosen. For
                            ' example, after adding item 1, an ID of "*" at entry 2 sets
                            ' SubtitleSelected to 2.
                            If SubtitleListArray(FilePanelSubtitle(i).Items.Count).ToString() = "*" Then
                                SubtitleSelected = FilePanelSubtitle(i).Items.Count
                            End If
                        End If
                    Next
                    'Set subtitle stream
                    If SubtitleSelected <= FilePanelSubtitle(i).Items.Count - 1 Then
                        FilePanelSubtitle(i).SelectedIndex = SubtitleSelected
                    Else
                        FilePanelSubtitle(i).SelectedIndex = 0
                    End If
                End If

                'Subtitle title
                FilePanelSubtitleTitle.Add()
                FilePanelSubtitleTitle(i).Text = My.Resources.GlobalString.FileListControl_Add_Subtitles
                FilePanelSubtitleTitle(i).Font = New Drawing.Font("Arial", 8, FontStyle.Regular)
                ' The caption is placed 16 px above its picker and 2 px to the left of it.
                FilePanelSubtitleTitle(i).Top = FilePanelSubtitle(i).Top - 16
                FilePanelSubtitleTitle(i).Left = FilePanelSubtitle(i).Left - 2
                FilePanelSubtitleTitle(i).ForeColor = RowSubtitleTitle_ForeColor
                FilePanelSubtitleTitle(i).Tag = i
                FilePanelSubtitleTitle(i).AutoSize = True
                'Add subtitle title to panel center side
                FilePanelCenterSide(i).Controls.Add(FilePanelSubtitleTitle(i))

                'Add Audio list
                FilePanelAudio.Add()
                ' With the subtitle picker 100 px wide, the audio picker starts at 135. When there
                ' are no subtitles it is moved to the subtitle's place further down.
                FilePanelAudio(i).Left = FilePanelSubtitle(i).Width + 35
                FilePanelAudio(i).Font = New Drawing.Font("Arial", 9, FontStyle.Regular)
                FilePanelAudio(i).Width = 100
                ' This uses the same bottom-alignment rule as the subtitle picker, applied after
                ' this picker's font has been set.
                FilePanelAudio(i).Top = ImageTop + ImageHeight - FilePanelAudio(i).Height - 10
                FilePanelAudio(i).DropDownStyle = ComboBoxStyle.DropDownList
                FilePanelAudio(i).Tag = i
                FilePanelAudio(i).FlatStyle = FlatStyle.Flat
                FilePanelAudio(i).BackColor = RowAudio_BackColor
                FilePanelAudio(i).ForeColor = RowAudio_ForeColor
                FilePanelAudio(i).Enabled = Not CanvasIsLock
                FilePanelAudio(i).TabStop = False
                FilePanelAudio(i).Visible = False
                AddHandler FilePanelAudio(i).SelectedIndexChanged, AddressOf FilePanelAudio_SelectedIndexChanged
                'Add audio to panel center side
                FilePanelCenterSide(i).Controls.Add(FilePanelAudio(i))

                'Audio list
                If AudioListID <> GStrSeparatorItemID Then
                    ' Unlike subtitles, every audio title is added, blank ones included, so title
                    ' and ID positions always match.
                    FilePanelAudio(i).Items.Clear()
                    Dim AudioListArray() As String = Split(AudioListID, GStrSeparatorItemID, -1, CompareMethod.Text)
                    ' A blank title is kept with its own ID: the record's choices (no audio, add)
                    ' read blank while their texts are hidden strings.
                    For Each AudioTitle As String In AudioListTitleArray
                        FilePanelAudio(i).Items.Add(New MyList(AudioTitle, AudioListArray(FilePanelAudio(i).Items.Count).ToString()))
                    Next
                    ' The first audio item is always selected.
                    FilePanelAudio(i).SelectedIndex = 0
                End If

                'Audio title
                FilePanelAudioTitle.Add()
                FilePanelAudioTitle(i).Text = My.Resources.GlobalString.FileListControl_Add_Audio
                FilePanelAudioTitle(i).Font = New Drawing.Font("Arial", 8, FontStyle.Regular)
                FilePanelAudioTitle(i).Top = FilePanelAudio(i).Top - 16
                FilePanelAudioTitle(i).Left = FilePanelAudio(i).Left - 2
                FilePanelAudioTitle(i).Tag = i
                FilePanelAudioTitle(i).ForeColor = RowAudioTitle_ForeColor
                FilePanelAudioTitle(i).AutoSize = True
                'Add audio title to panel center side
                FilePanelCenterSide(i).Controls.Add(FilePanelAudioTitle(i))

                'Remove Button
                FilePanelRemove.Add()
                FilePanelRemove(i).Width = 40
                FilePanelRemove(i).Height = 30
                FilePanelRemove(i).Top = 4
                ' The remove button sits flush with the right side's right edge: 150 - 40 = 110.
                ' The anchor keeps it there when the panel resizes.
                FilePanelRemove(i).Left = FilePanelRightSide(i).Width - FilePanelRemove(i).Width
                FilePanelRemove(i).Tag = i
                FilePanelRemove(i).SizeMode = PictureBoxSizeMode.CenterImage
                FilePanelRemove(i).Image = Nothing
                FilePanelRemove(i).Cursor = Cursors.Hand
                AddHandler FilePanelRemove(i).Click, AddressOf FilePanelRemove_Click
                AddHandler FilePanelRemove(i).MouseEnter, AddressOf FilePanelRemove_MouseEnter
                AddHandler FilePanelRemove(i).MouseLeave, AddressOf FilePanelRemove_MouseLeave
                'Add remove button to panel right side
                FilePanelRightSide(i).Controls.Add(FilePanelRemove(i))
                FilePanelRemove(i).Anchor = AnchorStyles.Top Or AnchorStyles.Right

                'Move Down Button
                FilePanelMoveDown.Add()
                FilePanelMoveDown(i).Width = 40
                FilePanelMoveDown(i).Height = 30
                ' The move-down button sits 3 px above the bottom of the right side. The bottom
                ' anchor keeps that gap when the row's height changes.
                FilePanelMoveDown(i).Top = FilePanelRightSide(i).Height - FilePanelMoveDown(i).Height - 3
                FilePanelMoveDown(i).Left = FilePanelRightSide(i).Width - FilePanelMoveDown(i).Width
                FilePanelMoveDown(i).Image = Nothing
                FilePanelMoveDown(i).Tag = i
                FilePanelMoveDown(i).SizeMode = PictureBoxSizeMode.CenterImage
                FilePanelMoveDown(i).Cursor = Cursors.Hand
                AddHandler FilePanelMoveDown(i).Click, AddressOf FilePanelMoveDown_Click
                AddHandler FilePanelMoveDown(i).MouseEnter, AddressOf FilePanelMoveDown_MouseEnter
                AddHandler FilePanelMoveDown(i).MouseLeave, AddressOf FilePanelMoveDown_MouseLeave
                'Add move down button to panel right side
                FilePanelRightSide(i).Controls.Add(FilePanelMoveDown(i))
                FilePanelMoveDown(i).Anchor = AnchorStyles.Right Or AnchorStyles.Bottom

                'Move Up Button
                FilePanelMoveUp.Add()
                FilePanelMoveUp(i).Width = 40
                FilePanelMoveUp(i).Height = 30
                ' The move-up button is placed from the move-down button's height, 25 px higher
                ' than that button. With a right-side height of 100, move-down sits at 67 and
                ' move-up at 45, so they overlap by 8 px.
                FilePanelMoveUp(i).Top = FilePanelRightSide(i).Height - FilePanelMoveDown(i).Height - 25
                FilePanelMoveUp(i).Left = FilePanelRightSide(i).Width - FilePanelMoveUp(i).Width
                FilePanelMoveUp(i).Image = Nothing
                FilePanelMoveUp(i).SizeMode = PictureBoxSizeMode.CenterImage
                FilePanelMoveUp(i).Tag = i
                FilePanelMoveUp(i).Cursor = Cursors.Hand
                AddHandler FilePanelMoveUp(i).Click, AddressOf FilePanelMoveUp_Click
                AddHandler FilePanelMoveUp(i).MouseEnter, AddressOf FilePanelMoveUp_MouseEnter
                AddHandler FilePanelMoveUp(i).MouseLeave, AddressOf FilePanelMoveUp_MouseLeave
                'Add move up button to panel right side
                FilePanelRightSide(i).Controls.Add(FilePanelMoveUp(i))
                FilePanelMoveUp(i).Anchor = AnchorStyles.Right Or AnchorStyles.Bottom

                'Edit Button
                FilePanelEditButton.Add()
                ' The 110 px edit button is docked left, which leaves the right 40 px of the 150
                ' px side free for the stacked remove and move buttons.
                FilePanelEditButton(i).Width = 110
                FilePanelEditButton(i).Top = 0
                FilePanelEditButton(i).Cursor = Cursors.Hand
                'Set icon
                Select Case MediaTools.GetMediaType(FileData)
                    Case MediaTools.M_MediaType.MediaType_VIDEO
                        FilePanelEditButton(i).Image = My.Resources.Resources.edit_video
                    Case MediaTools.M_MediaType.MediaType_IMAGE, MediaTools.M_MediaType.MediaType_SlideShow
                        FilePanelEditButton(i).Image = My.Resources.Resources.edit_photo
                    Case MediaTools.M_MediaType.MediaType_DVD, MediaTools.M_MediaType.MediaType_BD
                        FilePanelEditButton(i).Image = My.Resources.Resources.edit_disc
                    Case MediaTools.M_MediaType.MediaType_AUDIO
                        FilePanelEditButton(i).Image = My.Resources.Resources.edit_audio
                End Select
                FilePanelEditButton(i).ImageAlign = ContentAlignment.MiddleCenter
                FilePanelEditButton(i).TextAlign = ContentAlignment.BottomCenter
                ' The image is drawn above the bottom-centered text, and the flat style with no
                ' border takes its hover color from RowEdit_MouseOver.
                FilePanelEditButton(i).Text = My.Resources.GlobalString.frmMain_frmMain_Load_Edit
                FilePanelEditButton(i).Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
                FilePanelEditButton(i).TextImageRelation = TextImageRelation.ImageAboveText
                FilePanelEditButton(i).Enabled = Not CanvasIsLock
                AddHandler FilePanelEditButton(i).Click, AddressOf FilePanelEditButton_Click
                FilePanelEditButton(i).ForeColor = RowEdit_ForeColor
                FilePanelEditButton(i).BackColor = RowEdit_BackColor
                FilePanelEditButton(i).FlatStyle = FlatStyle.Flat
                FilePanelEditButton(i).FlatAppearance.BorderSize = 0
                FilePanelEditButton(i).FlatAppearance.MouseOverBackColor = RowEdit_MouseOver
                FilePanelEditButton(i).Tag = i
                AddHandler FilePanelEditButton(i).MouseEnter, AddressOf FilePanelEditButton_MouseEnter
                'Add edit button to panel right side
                FilePanelRightSide(i).Controls.Add(FilePanelEditButton(i))
                ' Dock is set after the button is added, so it fills the right side's left part
                ' from top to bottom.
                FilePanelEditButton(i).Dock = DockStyle.Left

                'Info row data
                FilePanelData.Add()
                ' This hidden multiline box keeps the file's raw data with its row, where code
                ' using the row's index can read it.
                FilePanelData(i).Width = 150
                FilePanelData(i).Visible = False
                FilePanelData(i).Multiline = True
                FilePanelData(i).Left = 0
                ' The box is placed 5 px above the row's bottom edge and is as tall as a row, so
                ' almost all of it lies below the row's visible area.
                FilePanelData(i).Top = RowHeight - 5
                FilePanelData(i).Height = RowHeight
                FilePanelData(i).Tag = i
                FilePanelData(i).ScrollBars = ScrollBars.Both
                FilePanelData(i).WordWrap = False
                FilePanelData(i).Text = FileData
                FilePanelRow(i).Controls.Add(FilePanelData(i))

                'Status - icon to see video status playing/done/error
                FilePanelStatus.Add()
                ' The status icon is a 13 px square in the row's top-left area, added directly to
                ' the row so it sits above the three sides. It starts hidden.
                FilePanelStatus(i).Width = 13
                FilePanelStatus(i).Height = 13
                FilePanelStatus(i).Top = 10
                FilePanelStatus(i).Left = 0
                FilePanelStatus(i).Tag = i
                FilePanelStatus(i).Text = 0
                FilePanelStatus(i).Visible = False
                'Add status icon to row (over all controls)
                FilePanelRow(i).Controls.Add(FilePanelStatus(i))

                'Select picture
                FilePanelSelect.Add()
                ' The selection box starts unchecked and hidden, in the row's top-left corner.
                FilePanelSelect(i).Width = 13
                FilePanelSelect(i).Height = 13
                FilePanelSelect(i).Top = 0
                FilePanelSelect(i).Left = 0
                FilePanelSelect(i).Tag = i
                FilePanelSelect(i).Checked = False
                FilePanelSelect(i).Visible = False
                'Add checkbox to row
                FilePanelRow(i).Controls.Add(FilePanelSelect(i))

                'Show row
                FilePanelLeftSide(i).Visible = True
                FilePanelRightSide(i).Visible = True
                FilePanelCenterSide(i).Visible = True
                FilePanelRow(i).Visible = True
                FilePanelRow(i).Refresh()

                ' Each picker and its caption are shown only when the file has that kind of list.
                If SubtitleListID = GStrSeparatorItemID Then
                    FilePanelSubtitle(i).Visible = False
                    FilePanelSubtitleTitle(i).Visible = False
                Else
                    FilePanelSubtitle(i).Visible = True
                    FilePanelSubtitleTitle(i).Visible = True
                End If

                If AudioListID = GStrSeparatorItemID Then
                    FilePanelAudio(i).Visible = False
                    FilePanelAudioTitle(i).Visible = False
                Else
                    FilePanelAudio(i).Visible = True
                    FilePanelAudioTitle(i).Visible = True
                End If

                ' When there are no subtitles, the audio picker and its caption move into the
                ' subtitle slot, so no gap is left on the left.
                If SubtitleListID = GStrSeparatorItemID Then
                    FilePanelAudio(i).Left = FilePanelSubtitle(i).Left
                    FilePanelAudioTitle(i).Left = FilePanelSubtitleTitle(i).Left
                End If

                ' Docking the title last and sending it to the back puts it above the info line;
                ' see the docking note on FilePanelInfo.
                FilePanelTitle(i).Dock = DockStyle.Top
                FilePanelTitle(i).SendToBack()

                ' The list is marked idle before the host repaints and scrolls, so later calls to
                ' Add are accepted.
                HostPanelName.Tag = CanvasStatus.List_Idle
                HostPanelName.Refresh()

                'Scroll to last row added
                Dim NewPosition As New Point
                ' The target is the total height of all rows with their gaps. For example, 4 rows
                ' of height 100 with RowDistance 5 give Y = 420, which brings the newest row into
                ' view.
                NewPosition.Y = (FilePanelRow(i).Height() + RowDistance) * FilePanelRow.Count()
                HostPanelName.AutoScrollPosition = NewPosition
            Catch ex As Exception
                ' The exception text is logged with a resource suffix, and the busy flag is
                ' cleared so the list is not left locked. Controls added before the failure stay
                ' in their lists.
                LogsForm_Add(ex.Message & My.Resources.GlobalString.FileListControl_AddDefaultIndex, LogsSection.ErrorMsg)
                HostPanelName.Tag = CanvasStatus.List_Idle
            End Try

            ' This runs even after the Catch has handled a failure. When Count() is above 1, the
            ' rename box is hidden before FileRow_Changed is raised.
            If Count() > 1 Then
                ShowRenameBox(-1, False)
            End If
            ' Handlers of FileRow_Changed receive Nothing as the mouse arguments and must not read
            ' them.
            Dim e As MouseEventArgs = Nothing
            RaiseEvent FileRow_Changed(Me, e)
        End If
    End Sub
#End Region

End Class
