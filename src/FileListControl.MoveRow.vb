' Swaps and rearranges rows in a file list built from parallel per-row control collections
' (FilePanelRow, FilePanelTitle, FilePanelAudio and the rest), where each row's controls share one
' index. Move swaps the visible contents of two rows. It marks HostPanelName.Tag as List_Busy for
' the whole swap and turns CanvasIsLock on while combo Text and Tag values are assigned. The
' remove and move-down button handlers exit while CanvasIsLock is True, swap hover images and
' cursors, and send clicks to Remove. Errors in every routine shown are written to
' MainModule.LogsForm_Add rather than passed to the caller.
Partial Public Class FileListControl

#Region "File List Controls Declaration"

#End Region

#Region "Item Re-Arranger"

    ''' <summary>
    ''' Swaps everything row FromIndex shows with row ToIndex in three steps: copy the ToIndex
    ''' values into locals, copy FromIndex into ToIndex, then write the saved values into FromIndex.
    ''' For example, Move(2, 3) leaves row 3 showing what row 2 showed, and the reverse. The guard
    ''' below checks only ToIndex, so callers must pass a FromIndex that is within the row count.
    ''' </summary>
    Sub Move(ByVal FromIndex As Integer, ByVal ToIndex As Integer)

        Dim RowHeight As Integer
        Dim ToRowHeight As Integer
        ' These locals keep the ToIndex row's values while that row is overwritten, so they can
        ' then be written into FromIndex.
        Dim ScreenShot As Image
        Dim ScreenShotContainer As Image
        Dim FileTitle As String
        Dim FileInfo As String
        Dim FileData As String
        Dim FileEditedTag As Boolean
        Dim FileStatus As String
        Dim FileSelect As Boolean
        Dim EditButtonPath As Image

        ' These ComboBoxes are never displayed. They hold copies of the ToIndex subtitle and audio
        ' item lists, Text and Tag.
        Dim SubtitlePanel As ComboBox
        Dim AudioPanel As ComboBox
        ' Temp only holds the current item in the two audio copy loops.
        Dim Temp As MyList

        'check if list is been rearranged then exit

        If HostPanelName.Tag = CanvasStatus.List_Busy Then Exit Sub

        'shows rename textbox if it open

        If Count() > 1 Then ShowRenameBox(-1, False)

        ' Any exception shows a message box, logs both indexes and sets the list back to
        ' List_Idle, so a failed swap does not leave the list marked busy.
        Try

            'lock list

            HostPanelName.Tag = CanvasStatus.List_Busy

            ' move items

            ' --------------------------------------------

            If ToIndex < FilePanelRow.Count And ToIndex >= 0 Then

                RowHeight = FilePanelRow(FromIndex).Height
                ToRowHeight = FilePanelRow(ToIndex).Height

                'store data

                ScreenShot = FilePanelScreenShot(ToIndex).BackgroundImage
                ' The screenshot control's BackgroundImage and Image are saved and swapped
                ' separately.
                ScreenShotContainer = FilePanelScreenShot(ToIndex).Image
                FileTitle = FilePanelTitle(ToIndex).Text
                FileInfo = FilePanelInfo(ToIndex).Text
                FileData = FilePanelData(ToIndex).Text
                FileEditedTag = FilePanelEditedTag(ToIndex).Visible
                FileSelect = FilePanelSelect(ToIndex).Checked
                FileStatus = FilePanelStatus(ToIndex).Text
                EditButtonPath = FilePanelEditButton(ToIndex).Image

                SubtitlePanel = New ComboBox

                AudioPanel = New ComboBox

                'store panel subtitle data

                For Each item As MyList In FilePanelSubtitle(ToIndex).Items

                    ' Each item is rebuilt from Name and ItemData, so the copy holds its own
                    ' MyList objects rather than the ones about to be cleared from the ToIndex
                    ' combo.
                    SubtitlePanel.Items.Add(New MyList(item.Name, item.ItemData))
                Next

                SubtitlePanel.Text = FilePanelSubtitle(ToIndex).Text

                ' This Tag is later written to both the combo and its title control.
                SubtitlePanel.Tag = FilePanelSubtitle(ToIndex).Tag

                'store panel audio data

                For Each item As MyList In FilePanelAudio(ToIndex).Items

                    AudioPanel.Items.Add(New MyList(item.Name, item.ItemData))

                Next

                AudioPanel.Text = FilePanelAudio(ToIndex).Text

                AudioPanel.Tag = FilePanelAudio(ToIndex).Tag

                'move data

                FilePanelData(ToIndex).Text = FilePanelData(FromIndex).Text

                ' From here the ToIndex row takes each value of the FromIndex row.
                FilePanelSelect(ToIndex).Checked = FilePanelSelect(FromIndex).Checked

                FilePanelInfo(ToIndex).Text = FilePanelInfo(FromIndex).Text

                ' The edited flag is the tag's visibility and goes through EditedTag, the same as
                ' when the saved value is put back.
                Me.EditedTag(ToIndex, FilePanelEditedTag(FromIndex).Visible)

                FilePanelEditButton(ToIndex).Image = FilePanelEditButton(FromIndex).Image

                FilePanelStatus(ToIndex).Text = FilePanelStatus(FromIndex).Text

                ' Only image references are reassigned; nothing here disposes an image.
                FilePanelScreenShot(ToIndex).BackgroundImage = FilePanelScreenShot(FromIndex).BackgroundImage

                FilePanelScreenShot(ToIndex).Image = FilePanelScreenShot(FromIndex).Image

                FilePanelTitle(ToIndex).Text = FilePanelTitle(FromIndex).Text

                'move subtitle panel data

                FilePanelSubtitle(ToIndex).Items.Clear()

                ' The ToIndex list is cleared first so items from FromIndex replace its old items
                ' rather than being added to them.
                For Each item As MyList In FilePanelSubtitle(FromIndex).Items

                    FilePanelSubtitle(ToIndex).Items.Add(New MyList(item.Name, item.ItemData))

                Next

                'move audio panel data

                FilePanelAudio(ToIndex).Items.Clear()

                For Each item As MyList In FilePanelAudio(FromIndex).Items

                    ' This works the same way as the subtitle loop, going through Temp.
                    Temp = item

                    FilePanelAudio(ToIndex).Items.Add(New MyList(Temp.Name, Temp.ItemData))

                Next

                ' CanvasIsLock stays True only while the combo Text and Tag values are set, and
                ' goes False again straight afterward. The button handlers in this class exit
                ' early during this window.
                CanvasIsLock = True

                'moving data

                FilePanelSubtitle(ToIndex).Text = FilePanelSubtitle(FromIndex).Text
                FilePanelAudio(ToIndex).Text = FilePanelAudio(FromIndex).Text
                FilePanelSubtitle(ToIndex).Tag = FilePanelSubtitle(FromIndex).Tag
                ' The title control gets the same Tag as its combo, so the two stay matched after
                ' the swap.
                FilePanelSubtitleTitle(ToIndex).Tag = FilePanelSubtitle(FromIndex).Tag
                FilePanelAudio(ToIndex).Tag = FilePanelAudio(FromIndex).Tag
                FilePanelAudioTitle(ToIndex).Tag = FilePanelAudio(FromIndex).Tag

                CanvasIsLock = False

                'swap data

                FilePanelScreenShot(FromIndex).BackgroundImage = ScreenShot
                FilePanelScreenShot(FromIndex).Image = ScreenShotContainer
                FilePanelTitle(FromIndex).Text = FileTitle
                FilePanelInfo(FromIndex).Text = FileInfo
                FilePanelData(FromIndex).Text = FileData
                FilePanelSelect(FromIndex).Checked = FileSelect
                FilePanelStatus(FromIndex).Text = FileStatus
                EditedTag(FromIndex, FileEditedTag)
                FilePanelEditButton(FromIndex).Image = EditButtonPath

                ' As before, the list is cleared so that it ends up holding only the saved items.
                FilePanelSubtitle(FromIndex).Items.Clear()

                For Each item As MyList In SubtitlePanel.Items

                    FilePanelSubtitle(FromIndex).Items.Add(New MyList(item.Name, item.ItemData))

                Next

                'restore audio panel

                FilePanelAudio(FromIndex).Items.Clear()

                For Each item As MyList In AudioPanel.Items

                    Temp = item

                    FilePanelAudio(FromIndex).Items.Add(New MyList(Temp.Name, Temp.ItemData))

                Next

                ' This is the second lock window, around the same Text and Tag assignments for
                ' FromIndex.
                CanvasIsLock = True

                FilePanelSubtitle(FromIndex).Text = SubtitlePanel.Text
                FilePanelAudio(FromIndex).Text = AudioPanel.Text
                FilePanelSubtitle(FromIndex).Tag = SubtitlePanel.Tag
                FilePanelSubtitleTitle(FromIndex).Tag = SubtitlePanel.Tag
                FilePanelAudio(FromIndex).Tag = AudioPanel.Tag
                FilePanelAudioTitle(FromIndex).Tag = AudioPanel.Tag

                CanvasIsLock = False

                'refresh view
                ' --------------------------------------------

                FilePanelRow(FromIndex).Refresh()

                ' Both rows are repainted so the swapped content shows at once.
                FilePanelRow(ToIndex).Refresh()

                'fix row index

                FixRowIndex()

            End If

            'unlock list

            HostPanelName.Tag = CanvasStatus.List_Idle

        Catch ex As Exception

            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)

            ' The log text carries FromIndex and ToIndex so the failed swap can be identified.
            MainModule.LogsForm_Add(ex.Message & Module1.bd(Of String)(1435451212UI) & FromIndex.ToString & Module1.bc(Of String)(1320836378UI) & ToIndex.ToString & Module1.bd(Of String)(1620821310UI), LogsSection.ErrorMsg)

            'unlock list

            HostPanelName.Tag = CanvasStatus.List_Idle

        End Try

    End Sub

#End Region

#Region "File List - Panel"

#Region " - Row Remove Button "

    ''' <summary>
    ''' The handler exits if the list is locked, if it is empty, or if the index read from the
    ''' sender is past the last row. For example, with Count() = 3 an index of 3 exits. Because Or
    ''' does not short-circuit, the CallByName read in the guard runs in every case, and it sits
    ''' outside the Try.
    ''' </summary>
    Private Sub FilePanelRemove_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)

        'check if list is lock or index count invalid

        If CanvasIsLock Or Count() = 0 Or CInt(CallByName(sender, Module1.bc(Of String)(1079628680UI), CallType.Get)) > Count() - 1 Then Exit Sub

        Try

            ' The integer read from the sender through CallByName is used as the row index, both
            ' for the hover highlight and to pick the button whose image changes.
            ShowMouseHover(CInt(CallByName(sender, Module1.bd(Of String)(2154021544UI), CallType.Get)))

            FilePanelRemove(CInt(CallByName(sender, Module1.bf(Of String)(157987604UI), CallType.Get))).Image = My.Resources.row_remove_hover

        Catch ex As Exception

            ' The log records the sender's value and the current Count() alongside the message.
            MainModule.LogsForm_Add(ex.Message & Module1.bf(Of String)(1811557513UI) & CallByName(sender, Module1.bd(Of String)(2154021544UI), CallType.Get) & Module1.bg(Of String)(816203920UI) & Count().ToString & Module1.bg(Of String)(2645543176UI), LogsSection.ErrorMsg)

        End Try

    End Sub

    ''' <summary>
    ''' Puts back the normal image, but only when the sender's index is within FilePanelRemove. For
    ''' example, with 4 buttons, index 4 is skipped.
    ''' </summary>
    Private Sub FilePanelRemove_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)

        'check if list is lock

        If CanvasIsLock Then Exit Sub

        Try

            If FilePanelRemove.Count - 1 >= CInt(CallByName(sender, Module1.bd(Of String)(2154021544UI), CallType.Get)) Then

                FilePanelRemove(CInt(CallByName(sender, Module1.bf(Of String)(157987604UI), CallType.Get))).Image = My.Resources.row_remove

            End If


        Catch ex As Exception

            ' Count() is captured only so the log line can report it.
            Dim index As Integer = Count()

            MainModule.LogsForm_Add(ex.Message & Module1.bf(Of String)(3476393261UI) & CallByName(sender, Module1.bf(Of String)(157987604UI), CallType.Get) & Module1.be(Of String)(2572588393UI) & index.ToString & Module1.bf(Of String)(3052770254UI), LogsSection.ErrorMsg)

        End Try

    End Sub

    Private Sub FilePanelRemove_Click(ByVal sender As Object, ByVal e As EventArgs)

        'check if list is lock

        If CanvasIsLock Then Exit Sub

        Try
            ' Removing the row is left to Remove. Its exceptions are logged here, not shown to the
            ' user.
            Me.Remove(CInt(CallByName(sender, Module1.be(Of String)(2457818055UI), CallType.Get)))
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & " >> FilePanelRemove_Click", LogsSection.ErrorMsg)
        End Try

    End Sub

#End Region

#Region " - Row Down Button "

    ''' <summary>
    ''' With fewer than two rows the button gets the default cursor and keeps its normal image.
    ''' Otherwise the row is highlighted and the button shows the hand cursor and the hover image.
    ''' </summary>
    Private Sub FilePanelMoveDown_MouseEnter(ByVal sender As Object, ByVal e As EventArgs)

        'check if list is lock

        If CanvasIsLock Then Exit Sub

        'check if no items if list

        Try

            If FilePanelRow.Count <= 1 Then

                FilePanelMoveDown(CInt(CallByName(sender, Module1.bd(Of String)(2154021544UI), CallType.Get))).Cursor = Cursors.Default

            Else

                ShowMouseHover(CInt(CallByName(sender, Module1.bc(Of String)(1079628680UI), CallType.Get)))

                FilePanelMoveDown(CInt(CallByName(sender, Module1.bd(Of String)(2154021544UI), CallType.Get))).Cursor = Cursors.Hand

                FilePanelMoveDown(CInt(CallByName(sender, Module1.bf(Of String)(157987604UI), CallType.Get))).Image = My.Resources.row_move_down_hover

            End If

        Catch ex As Exception

            Dim index As Integer = Count()

            MainModule.LogsForm_Add(ex.Message & Module1.bg(Of String)(2785012047UI) & CallByName(sender, Module1.bg(Of String)(1453265650UI), CallType.Get) & Module1.bd(Of String)(2274839350UI) & index.ToString & Module1.bf(Of String)(3052770254UI), LogsSection.ErrorMsg)

        End Try

    End Sub

    ''' <summary>
    ''' Mirrors MouseEnter. With one row or none it sets the default cursor; otherwise it puts back
    ''' the normal image. The hand cursor set on enter is left in place, and the next MouseEnter
    ''' sets the cursor again.
    ''' </summary>
    Private Sub FilePanelMoveDown_MouseLeave(ByVal sender As Object, ByVal e As EventArgs)

        'check if list is lock

        If CanvasIsLock Then Exit Sub

        'check if no items if list

        Try

            If FilePanelRow.Count <= 1 Then

                FilePanelMoveDown(CInt(CallByName(sender, Module1.bf(Of String)(157987604UI), CallType.Get))).Cursor = Cursors.Default

            Else

                FilePanelMoveDown(CInt(CallByName(sender, Module1.bd(Of String)(2154021544UI), CallType.Get))).Image = My.Resources.row_move_down

            End If

        Catch ex As Exception

            Dim index As Integer = Count()

            ' The log uses the sender's value and the Count() captured just above.
            MainModule.LogsForm_Add(ex.Message & Module1.bd(Of String)(1456995056UI) & CallByName(sender, Module1.bg(Of String)(1453265650UI), CallType.Get) & Module1.bd(Of String)(2274839350UI) & index.ToString & Module1.bc(Of String)(1633958674UI), LogsSection.ErrorMsg)

        End Try

    End Sub

#End Region

#End Region

End Class
