' Handles mouse interaction for the rows of a file list: hover highlighting, the move-up and
' move-down arrows, border painting, and forwarding clicks as events. Each handler finds its row
' by reading the sender's Tag through late-bound CallByName. Every child control must therefore
' carry its row index in Tag, and the parallel arrays (FilePanelRow, FilePanelSelect,
' FilePanelMoveUp and the others) must share that indexing. Most handlers do nothing while
' CanvasIsLock is set. Failures are written to the log with the row and count instead of being
' thrown. Enter, leave and arrow-hover events all go through ShowMouseHover, which redraws the
' state of every row.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Drawing

Partial Public Class FileListControl

    'Default Variabile And const

    Private Sub FilePanelMoveDown_Click(sender As Object, e As EventArgs)
        If Not CanvasIsLock Then
            Try
                ' The selection is reset, the row is moved, and the selection is then applied to
                ' the row's new index. For example, a click on row 2 calls Move(2, 3) and then
                ' selects row 3. Val turns a non-numeric Tag into 0.
                SelectAll(-1)
                Move(CInt(Val(CallByName(sender, "Tag", CallType.Get))), CInt(Val(CallByName(sender, "Tag", CallType.Get)) + 1))
                SelectRow(CInt(Val(CallByName(sender, "Tag", CallType.Get)) + 1), False)
            Catch ex As Exception
                MainModule.LogsForm_Add(ex.Message & " >> FilePanelMoveDown_Click Error At Row (" & CallByName(sender, "Tag", CallType.Get) & "), Count=" & Count().ToString & ")", MainModule.LogsSection.ErrorMsg)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' With only one row the arrows are not offered, so the cursor goes back to the default.
    ''' Otherwise ShowMouseHover runs first because it sets this arrow to its normal image; setting
    ''' the hover image afterwards makes the hover image stay.
    ''' </summary>
    Private Sub FilePanelMoveUp_MouseEnter(sender As Object, e As EventArgs)
        If Not CanvasIsLock Then
            Try
                If FilePanelRow.Count > 1 Then
                    ShowMouseHover(CInt(CallByName(sender, "Tag", CallType.Get)))
                    FilePanelMoveUp(CInt(CallByName(sender, "Tag", CallType.Get))).Image = My.Resources.row_move_up_hover
                Else
                    FilePanelMoveUp(CInt(CallByName(sender, "Tag", CallType.Get))).Cursor = Cursors.Default
                End If
            Catch ex As Exception
                MainModule.LogsForm_Add(ex.Message & " >> FilePanelMoveUp_MouseEnter Error At Row (" & CallByName(sender, "Tag", CallType.Get) & "), Count=" & Count().ToString & ")", MainModule.LogsSection.ErrorMsg)
            End Try
        End If
    End Sub

    Private Sub FilePanelMoveUp_MouseLeave(sender As Object, e As EventArgs)
        If Not CanvasIsLock Then
            Try
                If FilePanelRow.Count > 1 Then
                    ' Leaving puts back the normal arrow image rather than clearing it, because
                    ' the pointer may still be inside the hovered row.
                    FilePanelMoveUp(CInt(CallByName(sender, "Tag", CallType.Get))).Image = My.Resources.row_move_up
                Else
                    FilePanelMoveUp(CInt(CallByName(sender, "Tag", CallType.Get))).Cursor = Cursors.Default
                End If
            Catch ex As Exception
                MainModule.LogsForm_Add(ex.Message & " >> FilePanelMoveUp_MouseLeave Error At Row (" & CallByName(sender, "Tag", CallType.Get) & "), Count=" & Count().ToString & ")", MainModule.LogsSection.ErrorMsg)
            End Try
        End If
    End Sub

    Private Sub FilePanelMoveUp_Click(sender As Object, e As EventArgs)
        If Not CanvasIsLock Then
            Try
                SelectAll(-1)
                ' This mirrors the move-down handler. A click on row 2 calls Move(2, 1) and then
                ' selects row 1.
                Move(CInt(Val(CallByName(sender, "Tag", CallType.Get))), CInt(Val(CallByName(sender, "Tag", CallType.Get)) - 1))
                SelectRow(CInt(Val(CallByName(sender, "Tag", CallType.Get)) - 1), False)
            Catch ex As Exception
                MainModule.LogsForm_Add(ex.Message & " >> FilePanelMoveUp_Click Error At Row (" & CallByName(sender, "Tag", CallType.Get) & "), Count=" & Count().ToString & ")", MainModule.LogsSection.ErrorMsg)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Resets every row except RowIndex to its idle look and then highlights RowIndex. Passing -1
    ''' highlights nothing, which clears hover from all rows. Nothing happens while the list is
    ''' locked, busy or empty, or when the index is past the last row.
    ''' </summary>
    Public Sub ShowMouseHover(RowIndex As Integer)
        Dim i As Integer
        Dim StatusText As String
        If Not CBool(CanvasIsLock Or HostPanelName.Tag = CanvasStatus.List_Busy Or Count() = 0) Then
            If RowIndex > Count() - 1 Then Exit Sub
            Dim LastIndex As Integer
            Try
                LastIndex = FilePanelRow.Count - 1
                For i = 0 To LastIndex
                    If RowIndex <> i Then
                        ' Checked rows keep their back color, so the selection highlight survives
                        ' the reset.
                        If Not FilePanelSelect(i).Checked Then
                            FilePanelRow(i).BackColor = RowBackColor
                        End If
                        StatusText = FilePanelStatus(i).Text
                        ' The idle screenshot icon follows the row's status text: "2" shows the
                        ' done icon, "3" shows the error icon, and "0" and "1" show none. Any
                        ' other text leaves the current image as it is.
                        Select Case StatusText
                            Case CStr(0)
                                FilePanelScreenShot(i).Image = Nothing
                            Case CStr(2)
                                FilePanelScreenShot(i).Image = My.Resources.row_status_done
                            Case CStr(3)
                                FilePanelScreenShot(i).Image = My.Resources.row_status_error
                            Case CStr(1)
                                FilePanelScreenShot(i).Image = Nothing
                        End Select
                        FilePanelMoveDown(i).Image = Nothing
                        FilePanelMoveUp(i).Image = Nothing
                        ' Non-hovered rows keep the remove icon; their arrows and edit icon are
                        ' hidden.
                        FilePanelRemove(i).Image = My.Resources.row_remove
                        FilePanelEditTitle(i).Image = Nothing
                    End If
                Next
                If RowIndex <> -1 Then
                    FilePanelRow(RowIndex).BackColor = RowBackColorHover
                    ' The hovered row shows the play sign whatever its status. Its arrows become
                    ' visible and clickable only when there are at least two rows to reorder.
                    FilePanelScreenShot(RowIndex).Image = My.Resources.row_play_sign
                    FilePanelRemove(RowIndex).Image = My.Resources.row_remove
                    If FilePanelRow.Count > 1 Then
                        FilePanelMoveUp(RowIndex).Image = My.Resources.row_move_up
                        FilePanelMoveDown(RowIndex).Image = My.Resources.row_move_down
                        FilePanelMoveUp(RowIndex).Cursor = Cursors.Hand
                        FilePanelMoveDown(RowIndex).Cursor = Cursors.Hand
                    End If
                End If
            Catch ex As Exception
                MainModule.LogsForm_Add(ex.Message & " >> ShowMouseHover Error At Row (" & RowIndex.ToString & ")", MainModule.LogsSection.ErrorMsg)
            End Try
        End If
    End Sub

    Private Sub Row_MouseEnter(sender As Object, e As EventArgs)
        If Not CBool(CanvasIsLock Or HostPanelName.Tag = CanvasStatus.List_Busy) Then
            ' Val is used here, so a Tag that is empty or non-numeric resolves to row 0 instead of
            ' raising an error.
            ShowMouseHover(CInt(Val(CallByName(sender, "Tag", CallType.Get))))
        End If
    End Sub

    Private Sub Row_MouseLeave(sender As Object, e As EventArgs)
        ' MouseLeave also fires when the pointer moves onto a child control inside the row.
        ' Testing the mouse position against the row's client rectangle keeps the hover in that
        ' case and clears it with -1 only when the pointer has really left.
        If Not (CanvasIsLock Or Val(CallByName(sender, "Tag", CallType.Get)) > Count() - 1 Or Count() = 0) Then
            Dim RowRectangle As Rectangle
            Try
                RowRectangle = FilePanelRow(CInt(Val(CallByName(sender, "Tag", CallType.Get)))).ClientRectangle
                If RowRectangle.Contains(FilePanelRow(CInt(Val(CallByName(sender, "Tag", CallType.Get)))).PointToClient(Control.MousePosition)) Then
                    ShowMouseHover(CInt(Val(CallByName(sender, "Tag", CallType.Get))))
                Else
                    ShowMouseHover(-1)
                End If
            Catch ex As Exception
                MainModule.LogsForm_Add(ex.Message & " >> Row_MouseLeave Error At Row (" & CallByName(sender, "Tag", CallType.Get) & "), Count=" & Count().ToString & ")", MainModule.LogsSection.ErrorMsg)
            End Try
        End If
    End Sub

    Public Sub Row_Paint(sender As Object, e As PaintEventArgs)
        Try
            ' A border is drawn only when its size is positive and the list is idle.
            If CBool(RowBorderSize > 0 And HostPanelName.Tag = CanvasStatus.List_Idle) Then
                If Not FilePanelSelect(CInt(CallByName(sender, "Tag", CallType.Get))).Checked Then
                    Using BorderBrush As New SolidBrush(RowBorderColor)
                        ' The pen is centered on the rectangle edge, so it is inset by half its
                        ' width to keep the whole stroke inside the row. With size 4 on a 200x40
                        ' row, the rectangle is drawn at (2,2) with size 196x36.
                        CallByName(e.Graphics, "DrawRectangle", CallType.Method, New Pen(BorderBrush, RowBorderSize), RowBorderSize \ 2, RowBorderSize \ 2, CallByName(sender, "Width", CallType.Get) - RowBorderSize, CallByName(sender, "Height", CallType.Get) - RowBorderSize)
                    End Using
                Else
                    Using SelectedBrush As New SolidBrush(RowBackColorSelected)
                        ' Checked rows are outlined in the selected color instead of the normal
                        ' border color.
                        CallByName(e.Graphics, "DrawRectangle", CallType.Method, New Pen(SelectedBrush, RowBorderSize), RowBorderSize \ 2, RowBorderSize \ 2, CallByName(sender, "Width", CallType.Get) - RowBorderSize, CallByName(sender, "Height", CallType.Get) - RowBorderSize)
                    End Using
                End If
            End If
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & " >> Row_Paint Error At Row (" & CallByName(sender, "Tag", CallType.Get) & "), Count=" & Count().ToString & ")", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub FilePanelInfo_Click(sender As Object, e As EventArgs)
        If Not CanvasIsLock Then
            ' When there is more than one row, any open rename box is closed before the info click
            ' is passed on.
            If Count() > 1 Then
                ShowRenameBox(-1, False)
            End If
            RaiseEvent FileInfo_Click(sender, e)
        End If
    End Sub

    Private Sub FilePanelInfo_MouseEnter(sender As Object, e As EventArgs)
        If CanvasIsLock Then Exit Sub
    End Sub

    Private Sub FilePanelInfo_MouseLeave(sender As Object, e As EventArgs)
        If Not CanvasIsLock Then
            ' Leaving puts the info text back to its normal RowInfo color.
            FilePanelInfo(CInt(CallByName(sender, "Tag", CallType.Get))).ForeColor = RowInfo
        End If
    End Sub

    Private Sub FilePanelRow_Click(sender As Object, e As MouseEventArgs)
        If Not CanvasIsLock Then
            Try
                ' A visible title text box means a rename is in progress. The title label is shown
                ' again and ShowRenameBox is called for this row before the row is selected.
                If FilePanelTitleTextBox(CInt(CallByName(sender, "Tag", CallType.Get))).Visible Then
                    RenameTitleVisible = True
                    FilePanelTitle(CInt(CallByName(sender, "Tag", CallType.Get))).Visible = True
                    ShowRenameBox(CInt(CallByName(sender, "Tag", CallType.Get)), False)
                End If
                SelectRow(CInt(CallByName(sender, "Tag", CallType.Get)), MultiSelect)
                ' MultiSelect applies to one click only. It is reset afterwards, so the next click
                ' is a single selection unless the flag is set again.
                MultiSelect = False
                RaiseEvent FileRow_Click(sender, e)
            Catch ex As Exception
                MainModule.LogsForm_Add(ex.Message & " >> FilePanelRow_Click Error At Row (" & CallByName(sender, "Tag", CallType.Get) & "), Count=" & Count().ToString & ")", MainModule.LogsSection.ErrorMsg)
            End Try
        End If
    End Sub

    Private Sub FilePanelLeftSide_Click(sender As Object, e As EventArgs)
        ' The side panels forward to the row handler, so a click anywhere on the row selects it
        ' the same way.
        FilePanelRow_Click(sender, e)
    End Sub

    Private Sub FilePanelRightSide_Click(sender As Object, e As EventArgs)
        FilePanelRow_Click(sender, e)
    End Sub

    Private Sub FilePanelCenterSide_Click(sender As Object, e As EventArgs)
        FilePanelRow_Click(sender, e)
    End Sub

    Private Sub FilePanelScreenShot_Click(sender As Object, e As EventArgs)
        If Not CanvasIsLock Then
            ' This works like the info click: any open rename box is closed when there are several
            ' rows, and then the image event is raised.
            If Count() > 1 Then
                ShowRenameBox(-1, False)
            End If
            RaiseEvent FileImage_Click(sender, e)
        End If
    End Sub

End Class
