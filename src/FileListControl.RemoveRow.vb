' Removes rows from a file list made of parallel per-row control collections, and reads row state
' back. Remove deletes a row by copying each later row's shown content into the row above. It then
' calls Remove once on every collection and renumbers with FixRowIndex, while RemoveAll repeats
' that trimming once per row. Both return at once while HostPanelName.Tag holds List_Busy, set
' that flag while they run and set List_Idle afterwards, so overlapping calls are dropped, not
' queued. Errors are logged through LogsForm_Add instead of being thrown, and FileRow_Changed
' tells listeners the list changed.
Partial Public Class FileListControl

#Region "Variables/Attributes"


#End Region

#Region "Row Remove"

    ''' <summary>
    ''' Deletes a row by shifting content, not by disposing that row's own controls. With 4 rows and
    ''' RowIndex 1, the loop runs for I = 1 and 2, so row 1 takes row 2's content and row 2 takes
    ''' row 3's. When RowIndex is the last index, nothing is copied.
    ''' </summary>
    Public Sub Remove(ByVal RowIndex As Integer)

        If HostPanelName.Tag = CanvasStatus.List_Busy Then Exit Sub

        Try
            HostPanelName.Tag = CanvasStatus.List_Busy

            ShowRenameBox(0, False)

            If RowIndex < FilePanelRow.Count - 1 Then

                For I = RowIndex To FilePanelRow.Count - 1 - 1 Step +1

                    If I + 1 <= FilePanelRow.Count - 1 Then

                        FilePanelScreenShot(I).BackgroundImage = FilePanelScreenShot(I + 1).BackgroundImage
                        FilePanelScreenShot(I).Image = FilePanelScreenShot(I + 1).Image

                        FilePanelTitle(I).Text = FilePanelTitle(I + 1).Text

                        FilePanelInfo(I).Text = FilePanelInfo(I + 1).Text

                        FilePanelData(I).Text = FilePanelData(I + 1).Text
                        ' The selection tick is cleared, not copied, so every row that moves up
                        ' ends unselected.
                        FilePanelSelect(I).Checked = False

                        FilePanelStatus(I).Text = FilePanelStatus(I + 1).Text

                        ' This comes after the screenshot copy because EditedTag paints the marker
                        ' over the row's current screenshot background.
                        EditedTag(I, FilePanelEditedTag(I + 1).Visible)

                        FilePanelEditButton(I).Text = FilePanelEditButton(I + 1).Text

                        'Select Old position
                        Dim newSub = FilePanelSubtitle(I + 1).SelectedIndex
                        'Remove all items
                        FilePanelSubtitle(I).Items.Clear()
                        'Add new items into combobox
                        For Each item In FilePanelSubtitle(I + 1).Items()

                            Dim parsedItem As MyList = item

                            FilePanelSubtitle(I).Items.Add(New MyList(parsedItem.Name, parsedItem.ItemData))

                        Next
                        'Select Old position
                        FilePanelSubtitle(I).SelectedIndex = newSub

                        FilePanelSubtitle(I).Visible = FilePanelSubtitle(I + 1).Visible
                        FilePanelSubtitleTitle(I).Visible = FilePanelSubtitle(I).Visible

                        'Audio Next Srno
                        Dim nextAudioSubSrNo As Integer = FilePanelAudio(I + 1).SelectedIndex()


                        'Audio Fix
                        'Remove All Items
                        FilePanelAudio(I).Items.Clear()
                        'Add new items in combo box
                        For Each item In FilePanelAudio(I + 1).Items()
                            Dim parsedItem As MyList = item
                            FilePanelAudio(I).Items.Add(New MyList(parsedItem.Name, parsedItem.ItemData))
                        Next
                        'Set Item at last Audio index
                        FilePanelAudio(I).SelectedIndex = nextAudioSubSrNo

                        FilePanelAudio(I).Visible = FilePanelAudio(I + 1).Visible
                        FilePanelAudioTitle(I).Visible = FilePanelAudio(I).Visible

                        FilePanelRow(I).Refresh()

                    End If

                Next
            End If

            ' After the shift, one set of controls is surplus. Each per-row collection gets one
            ' Remove call, which keeps them all the same length, and the index-based access above
            ' relies on that.
            FilePanelTitle.Remove()
            FilePanelTitleTextBox.Remove()

            FilePanelSubtitle.Remove()
            FilePanelSubtitleTitle.Remove()

            FilePanelAudio.Remove()
            FilePanelAudioTitle.Remove()

            FilePanelEditButton.Remove()

            FilePanelInfo.Remove()

            FilePanelMoveUp.Remove()
            FilePanelMoveDown.Remove()
            FilePanelRemove.Remove()

            FilePanelData.Remove()
            FilePanelSelect.Remove()

            FilePanelStatus.Remove()

            FilePanelScreenShot.Remove()

            FilePanelEditedTag.Remove()
            FilePanelEditTitle.Remove()

            FilePanelRightSide.Remove()
            FilePanelLeftSide.Remove()
            FilePanelCenterSide.Remove()

            FilePanelRow.Remove()

            ' Rows are renumbered only once every collection has shrunk.
            FixRowIndex()

            CurrentSelectedRow = 0

        Catch ex As Exception
            ' A failure skips the remaining removals, but the code after Try still returns the
            ' list to idle.
            LogsForm_Add(ex.Message & LogRowIndex & RowIndex.ToString() & LogRemoveRow, LogsSection.ErrorMsg)

        End Try

        ' The list returns to idle here whether or not rows are left.
        If Count() > 0 Then
            ' The refresh, the FileRow_Changed event with no mouse arguments and ShowRenameBox(-1,
            ' False) happen only when rows remain.
            HostPanelName.Tag = CanvasStatus.List_Idle
            HostPanelName.Refresh()
            Dim e As MouseEventArgs = Nothing
            RaiseEvent FileRow_Changed(Me, e)
            ShowRenameBox(-1, False)
        Else
            HostPanelName.Tag = CanvasStatus.List_Idle
        End If

    End Sub

    ''' <summary>
    ''' Shows or hides one row's edited marker. When showing, the marker's background is set to the
    ''' row's screenshot background and the row_edited_tag resource is drawn on top, so it sits over
    ''' the thumbnail. Hiding leaves the images unchanged, and failures are logged.
    ''' </summary>
    Public Sub EditedTag(ByVal RowIndex As Integer, ByVal Visibility As Boolean)
        Try
            If Visibility = True Then

                FilePanelEditedTag(RowIndex).Image = Nothing
                FilePanelEditedTag(RowIndex).BackgroundImage = FilePanelScreenShot(RowIndex).BackgroundImage
                FilePanelEditedTag(RowIndex).Image = My.Resources.row_edited_tag
            End If

            FilePanelEditedTag(RowIndex).Visible = Visibility
            FilePanelEditedTag(RowIndex).Refresh()

        Catch ex As Exception
            LogsForm_Add(ex.Message & LogRowIndex & RowIndex.ToString() & LogRemove, LogsSection.ErrorMsg)

        End Try

    End Sub

    'Other way to access EditedTag property
    Public Function IsEdited(ByVal RowIndex As Integer) As Boolean
        ' There is no Try here, so a bad RowIndex throws to the caller, unlike Selected.
        Return FilePanelEditedTag(RowIndex).Visible
    End Function

    ''' <summary>
    ''' Does nothing while busy or when Count is 0 or less, which also covers Count's -1. In those
    ''' cases no FileRow_Changed is raised.
    ''' </summary>
    Public Sub RemoveAll()

        If HostPanelName.Tag = CanvasStatus.List_Busy Then Exit Sub

        If Count() <= 0 Then Exit Sub

        Dim RowCount As Integer

        Try
            HostPanelName.Tag = CanvasStatus.List_Busy

            ' Runs once per row: with 3 rows RowCount takes 2, 1, 0, giving three passes over
            ' every collection.
            RowCount = Count() - 1

            While RowCount >= 0
                FilePanelTitle.Remove()
                FilePanelTitleTextBox.Remove()

                FilePanelSubtitle.Remove()
                FilePanelSubtitleTitle.Remove()
                FilePanelAudio.Remove()

                FilePanelAudioTitle.Remove()

                FilePanelEditButton.Remove()
                FilePanelInfo.Remove()

                FilePanelMoveUp.Remove()
                FilePanelMoveDown.Remove()
                FilePanelRemove.Remove()

                FilePanelData.Remove()

                FilePanelSelect.Remove()

                FilePanelStatus.Remove()

                FilePanelScreenShot.Remove()

                FilePanelEditedTag.Remove()
                FilePanelEditTitle.Remove()

                FilePanelRightSide.Remove()
                FilePanelLeftSide.Remove()
                FilePanelCenterSide.Remove()

                FilePanelRow.Remove()
                RowCount -= 1
            End While

            FixRowIndex()

            CurrentSelectedRow = 0

        Catch ex As Exception
            LogsForm_Add(ex.Message & LogRemoveAll, LogsSection.ErrorMsg)

        End Try

        ' Unlike Remove, the idle flag, refresh and event always follow, even after a logged
        ' failure.
        HostPanelName.Tag = CanvasStatus.List_Idle

        HostPanelName.Refresh()
        RaiseEvent FileRow_Changed(Me, Nothing)

    End Sub

    ''' <summary>
    ''' Sets Enabled on every row panel, and calls ShowRenameBox(-1, False) only with at least two
    ''' rows. If Count fails it returns -1, and the loop runs zero times.
    ''' </summary>
    Public Sub Enabled(ByVal Value As Boolean)
        Try

            If Count() > 1 Then
                ShowRenameBox(-1, False)
            End If

            For I = 0 To Count() - 1

                FilePanelRow(I).Enabled = Value

            Next

        Catch ex As Exception
            LogsForm_Add(ex.Message & LogSelectAll, LogsSection.ErrorMsg)

        End Try

    End Sub

#End Region

#Region "Get Values from CustomPanels"

    ''' <summary>
    ''' FilePanelRow's length stands for all per-row collections. A logged failure gives -1, which
    ''' callers' &gt; 0 checks treat as empty.
    ''' </summary>
    Public Function Count() As Integer
        Try
            Return FilePanelRow.Count

        Catch ex As Exception
            LogsForm_Add(ex.Message & LogSelectNone, LogsSection.ErrorMsg)

        End Try

        Return -1

    End Function

    ''' <summary>
    ''' An invalid RowIndex is logged and reads as unselected.
    ''' </summary>
    Public Function Selected(ByVal RowIndex As Integer) As Boolean

        Try
            Return FilePanelSelect(RowIndex).Checked

        Catch ex As Exception
            LogsForm_Add(ex.Message & LogRowIndex & RowIndex.ToString() & LogSetTitle, LogsSection.ErrorMsg)
            Return False

        End Try
    End Function

#End Region

End Class
