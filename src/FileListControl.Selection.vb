' Manages row selection in the file list: toggling a row's check box, clearing or checking every
' row, moving the selection by keyboard, deleting checked rows and counting them. SelectRow is the
' building block; SelectAll(-1) clears through it, and the key handler calls SelectAll(-1) before
' picking a new row. CurrentSelectedRow is shared state: SelectRow sets it to the toggled index,
' clearing resets it to 0, and the arrow keys read it to find the next row. Exceptions are caught
' and passed to LogsForm_Add rather than rethrown.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Threading

Partial Public Class FileListControl

    ''' <summary>
    ''' Unless MultiSelect is True, every checked row is first unchecked and its back color and
    ''' icons restored. Then row Index is toggled. Index -1 only clears. An index past the last row
    ''' is ignored after the clear, so with rows 0 to 4, SelectRow(7, False) leaves nothing checked
    ''' and CurrentSelectedRow at 0.
    ''' </summary>
    Public Sub SelectRow(ByVal Index As Integer, ByVal MultiSelect As Boolean)
        'If User Have Lock Using "LockCanvas Method" Just Don't Do Anything And Exit
        If HostPanelName.Tag = CanvasStatus.List_Busy Then Exit Sub

        Try
            'Single Select Mode, Deselect Other Rows
            If Not MultiSelect Then
                For SelectedRowIndex As Integer = 0 To FilePanelRow.Count - 1
                    'Deselect MoveUp, MoveDown, Remove Of Every Selected Row
                    If FilePanelSelect(SelectedRowIndex).Checked Then
                        FilePanelSelect(SelectedRowIndex).Checked = False
                        FilePanelRow(SelectedRowIndex).BackColor = RowBackColor
                        FilePanelMoveDown(SelectedRowIndex).Image = Nothing
                        FilePanelMoveUp(SelectedRowIndex).Image = Nothing
                        FilePanelRemove(SelectedRowIndex).Image = My.Resources.row_remove
                        FilePanelRow(SelectedRowIndex).Refresh()
                    End If
                Next

                'no row selected after deselecting all rows
                CurrentSelectedRow = 0
            End If

            If Index = -1 Then Exit Sub

            'Check Passed Index Is Valid
            If Index > FilePanelRow.Count - 1 Then Exit Sub

            'Toggle Selection On Passed Index
            If Not FilePanelSelect(Index).Checked Then
                FilePanelSelect(Index).Checked = True
            Else
                FilePanelSelect(Index).Checked = False
            End If

            FilePanelRow(Index).Refresh()
            FilePanelMoveDown(Index).Image = Nothing
            FilePanelMoveUp(Index).Image = Nothing
            FilePanelRemove(Index).Image = My.Resources.row_remove
            ' This is set to the toggled index even when the toggle just unchecked the row.
            CurrentSelectedRow = Index
        Catch ex As Exception
            LogsForm_Add(ex.Message & " > FileListControl.AddFiles()" & vbCrLf & _
                        "Index = " & Index.ToString & vbCrLf & "MultiSelect = " & MultiSelect.ToString & vbCrLf & _
                        "FilePanel_Rows.Count = " & FilePanelRow.Count.ToString & " (Exception Handler)", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Index -1 clears every row; any other value clears and then checks every row. The rename box
    ''' is hidden first only when the list holds more than one row.
    ''' </summary>
    Public Sub SelectAll(ByVal index As Integer)
        If HostPanelName.Tag = CanvasStatus.List_Busy Then Exit Sub

        'Deselect Current File Name TextBox
        If Count() > 1 Then
            ShowRenameBox(-1, False)
        End If

        Try
            If index = -1 Then
                Call SelectRow(-1, False)
                'to avoid retain checkbox of last selected rows, for setcheck true the row must selected first, not vice versa!
            Else
                'SelectAll
                Call SelectRow(-1, False)
                ' Each call passes MultiSelect True so earlier rows stay checked. Every row is
                ' unchecked after the clear, so the toggle always checks it.
                For RowIndex As Integer = 0 To FilePanelRow.Count - 1
                    SelectRow(RowIndex, True)
                Next
            End If

            ' The loop left CurrentSelectedRow at the last row, so it is reset to 0 here.
            CurrentSelectedRow = 0
        Catch ex As Exception
            LogsForm_Add(ex.Message & " > SelectAllToolStripMenuItem_Click" & vbCrLf & _
                        "Index = " & index.ToString & " (Exception Handler)", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Each key is tested in its own If block. Whether Ctrl is held is stored in MultiSelect.
    ''' Nothing happens while the canvas is locked or the rename title is visible.
    ''' </summary>
    Public Sub WhenKeyPressed(ByVal KeyCode As KeyEventArgs)
        If CanvasIsLock Or RenameTitleVisible Then Exit Sub

        Dim Cindex As Integer
        Dim LastRowIndex As Integer
        Dim Scroll As Point


        Try
            'check multiselect key pressed
            MultiSelect = KeyCode.Control

            'Escape From rename TextBox And Selecting One Item
            If KeyCode.KeyCode = Keys.Escape Then
                ShowRenameBox(-1, False)
                Call SelectAll(-1)
            End If

            'Pres UP Arrow, Lock UP Arrow if Already Selected Index was 0
            If KeyCode.KeyCode = Keys.Up And FilePanelRow.Count > 1 Then
                ' Cindex is read before SelectAll(-1), because SelectAll resets CurrentSelectedRow
                ' to 0.
                Cindex = CurrentSelectedRow
                Call SelectAll(-1)
                ' On row 0 the same row is reselected, so Up stops at the top. From row 3, row 2
                ' is selected.
                If Cindex <= FilePanelRow.Count - 1 And Cindex > 0 Then
                    SelectRow(Cindex - 1, False)
                Else
                    SelectRow(Cindex, False)
                End If
                ' The offset assumes every row has row Cindex's height plus RowDistance. With row
                ' 3, height 40 and RowDistance 5, the Y offset is 45 × 2 = 90.
                Scroll = New Point(0, (FilePanelRow(Cindex).Height + RowDistance) * (Cindex - 1))
                HostPanelName.AutoScrollPosition = Scroll
                HostPanelName.Refresh()
            End If

            'Press Down Arrow Lock Down Arrow if Already Selected Last Rows Index
            If KeyCode.KeyCode = Keys.Down And FilePanelRow.Count > 1 Then
                Cindex = CurrentSelectedRow
                ' On the last row nothing is cleared or reselected, so the current selection
                ' stays.
                If Cindex < FilePanelRow.Count - 1 Then
                    Call SelectAll(-1)
                    SelectRow(Cindex + 1, False)
                End If
                ' The offset targets the row below Cindex, using the same per-row height
                ' assumption as Up.
                Scroll = New Point(0, (FilePanelRow(Cindex).Height + RowDistance) * (Cindex + 1))
                HostPanelName.AutoScrollPosition = Scroll
                HostPanelName.Refresh()
            End If

            'Pres Home Then Jump To first row
            If KeyCode.KeyCode = Keys.Home And FilePanelRow.Count > 1 Then
                Cindex = CurrentSelectedRow
                Call SelectAll(-1)
                SelectRow(0, False)
                Scroll = New Point(0, 0)
                HostPanelName.AutoScrollPosition = Scroll
            End If

            'Press End Then Jump To last row
            If KeyCode.KeyCode = Keys.End And FilePanelRow.Count > 1 Then
                ' LastRowIndex is computed directly rather than taken from CurrentSelectedRow.
                LastRowIndex = FilePanelRow.Count - 1
                Call SelectAll(-1)
                SelectRow(LastRowIndex, False)
                Scroll = New Point(0, (FilePanelRow(LastRowIndex).Height + RowDistance) * (LastRowIndex + 1))
                HostPanelName.AutoScrollPosition = Scroll
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message & " > WhenKeyDown_ThumbForm_List()" & vbCrLf & _
                         "KeyCode = " & KeyCode.ToString & " (Exception Handler)", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Rows are walked from last to first, so removing one does not shift the indices of rows not
    ''' yet checked. Remove receives the row's Tag as an Integer, not hostIndex.
    ''' </summary>
    Public Sub RemoveSelected()
        Try
            Dim LastRow As Integer = FilePanelRow.Count - 1
            Dim CurrentIndex As Integer = CurrentSelectedRow
            Dim hostIndex As Integer = LastRow

            While hostIndex >= 0
                If Selected(hostIndex) = True Then
                    Remove(CInt(FilePanelRow(hostIndex).Tag))
                End If

                hostIndex -= 1
            End While

            'Deselect All Item For New File List
            Call SelectAll(-1)
            'Update Labels
            My.Application.DoEvents()
        Catch ex As Exception
            LogsForm_Add(ex.Message & " > RemoveSelectedItem()", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Counts the rows from 0 to Count() - 1 for which Selected is True. An empty list gives 0. On
    ''' an exception the error is logged and Nothing is returned, which for an Integer is 0.
    ''' </summary>
    Public Function GetTotalSelected() As Integer
        Dim Total As Integer
        Try
            Total = 0
            Dim LastRow As Integer = Count() - 1
            Dim Current As Integer = 0

            While Current <= LastRow
                If Selected(Current) Then Total += 1
                Current += 1
            End While

            Return Total
        Catch ex As Exception
            LogsForm_Add(ex.Message & " > GetTotalSelected()", LogsSection.ErrorMsg)
            Return Nothing
        End Try
    End Function


End Class
