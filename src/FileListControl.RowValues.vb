' Handles the clicks, hover, rename keys and value access for each row of the file list, and each
' handler reads its row index from the sender's Tag. Every row's controls are looked up by that
' index, and a row's state is kept in control properties: the status as an integer in a label's
' Text, opaque data and info in their own labels, and the thumbnail in a background image.
' SetStatus also switches the host panel's Tag between idle and busy, and the audio and subtitle
' handlers check that Tag before raising their events. Failures are logged, and the getters then
' fall back to an empty string, Nothing or Ready.
Imports VideoConverterPro.Media
Imports VideoConverterPro.Tools
Partial Public Class FileListControl
#Region "Event Definition"
#End Region
#Region "Host Panel Source"
#End Region
#Region "Canvas Data Source"
#End Region
#Region "Style Control"
#End Region

    ''' <summary>
    ''' Clicking a title passes True to ShowRenameBox for the row in the sender's Tag, and does
    ''' nothing while the canvas is locked.
    ''' </summary>
    Private Sub FilePanelTitle_Click(sender As Object, e As EventArgs)
        If CanvasIsLock = True Then Exit Sub
        ShowRenameBox(CInt(sender.Tag), True)
    End Sub

    Private Sub FilePanelTitle_MouseEnter(sender As Object, e As EventArgs)
        If CanvasIsLock = True Then Exit Sub
        Try
            ShowMouseHover(CInt(sender.Tag))
            ' Refresh runs before the edit icon is made visible, so the icon first appears already
            ' placed after the title text.
            Refresh(CInt(sender.Tag))
            FilePanelEditTitle(CInt(sender.Tag)).Visible = True
            FilePanelEditTitle(CInt(sender.Tag)).BackgroundImage = My.Resources.row_edit_title
        Catch ex As Exception
            LogsForm_Add(ex.Message & " >> FilePanelTitle_MouseEnter Error At Row (" & CInt(sender.Tag) & "), Count=" & Count.ToString & ")", LogsSection.ErrorMsg)
        End Try
    End Sub
    Private Sub FilePanelTitle_MouseLeave(sender As Object, e As EventArgs)
        If CanvasIsLock = True Then Exit Sub
        ' Leaving the title only clears the icon's image; the icon control itself stays visible.
        FilePanelEditTitle(CInt(sender.Tag)).BackgroundImage = Nothing
    End Sub
    Private Sub FilePanelTitle_SizeChanged(sender As Object, e As EventArgs)
        ' Any resize of the title label places its edit icon again; unlike the other handlers,
        ' this one runs even while the canvas is locked.
        Refresh(CInt(sender.Tag))
    End Sub
    ''' <summary>
    ''' Puts the edit icon just after the drawn width of the title text, and pulls it back only when
    ''' its left edge would pass the centre panel. With a title left of 10, a text width of 300, a
    ''' panel width of 250 and an icon width of 20, the left edge becomes 310, which is over 250, so
    ''' it is set to 230.
    ''' </summary>
    Public Sub Refresh(RowIndex As Integer)
        Try
            Dim FilePanelTitleSize As Size = TextRenderer.MeasureText(FilePanelTitle(RowIndex).Text, FilePanelTitle(RowIndex).Font)
            FilePanelEditTitle(RowIndex).Left = FilePanelTitle(RowIndex).Left + FilePanelTitleSize.Width
            If FilePanelEditTitle(RowIndex).Left > FilePanelCenterSide(RowIndex).Width Then
                FilePanelEditTitle(RowIndex).Left = FilePanelCenterSide(RowIndex).Width - FilePanelEditTitle(RowIndex).Width
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message & " >> FilePanelTitle_Refresh Error At Row (" & RowIndex & ")", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Removes every run of characters outside ASCII letters and digits, so "a_b-1" becomes "ab1";
    ''' a string with none of them returns empty.
    ''' </summary>
    Private Function CleanInput(ByVal StrIn As String) As String
        Return System.Text.RegularExpressions.Regex.Replace(StrIn, "[^a-zA-Z0-9]+", "")
    End Function
    ''' <summary>
    ''' e.KeyChar is passed as a one-character string, so a single non-alphanumeric key gives an
    ''' empty result.
    ''' </summary>
    Private Sub FilePanelTitleTextBox_KeyPress(sender As Object, e As KeyPressEventArgs)
        Try
            ' Any typed character outside a-z, A-Z and 0-9 is discarded; Backspace still deletes.
            If CleanInput(e.KeyChar) = String.Empty And e.KeyChar <> ControlChars.Back Then e.Handled = True
        Catch ex As Exception
            LogsForm_Add(ex.Message & " >> FilePanelTitleTextBox_KeyPress Error", LogsSection.ErrorMsg)
        End Try
    End Sub
    Private Sub FilePanelTitleTextBox_KeyDown(sender As Object, e As KeyEventArgs)
        If CanvasIsLock = True Then Exit Sub
        Try
            Select Case e.KeyCode
                Case Keys.Return
                    ' A blank or whitespace-only name is ignored when Return is pressed, and the
                    ' rename box stays open.
                    If Trim(FilePanelTitleTextBox(CInt(sender.Tag)).Text) <> String.Empty Then
                        ' The extension is taken from the current title and kept, so renaming
                        ' "clip.mp4" to "holiday" gives "holiday.mp4"; a title with no extension
                        ' gets none.
                        Dim FileExt As String = IO.Path.GetExtension(FilePanelTitle(CInt(sender.Tag)).Text)
                        FilePanelTitle(CInt(sender.Tag)).Text = FilePanelTitleTextBox(CInt(sender.Tag)).Text & FileExt
                        ShowRenameBox(CInt(sender.Tag), False)
                    End If
            End Select
            e.Handled = False
        Catch ex As Exception
            LogsForm_Add(ex.Message & " >> FilePanelTitleTextBox_KeyDown Error At Row (" & CInt(sender.Tag) & "), Count=" & Count.ToString & ")", LogsSection.ErrorMsg)
        End Try
    End Sub
    Private Sub FilePanelTitleTextBox_LostFocus(sender As Object, e As EventArgs)
    End Sub

    Private Sub FilePanelEditButton_Click(sender As Object, e As EventArgs)
        If CanvasIsLock = True Then Exit Sub
        ' As the other row buttons do, an open rename box is closed first when the list holds
        ' more than one row.
        If Count() > 1 Then ShowRenameBox(-1, False)
        ' The original sender is passed on, so the row index is still in sender.Tag for the
        ' handlers of this event.
        RaiseEvent FileEdit_Click(sender, e)
    End Sub
    Private Sub FilePanelEditButton_MouseEnter(sender As Object, e As EventArgs)
        If CanvasIsLock = True Then Exit Sub
        Try
            ShowMouseHover(CInt(sender.Tag))
        Catch ex As Exception
            LogsForm_Add(ex.Message & " >> FilePanelEditButton_MouseEnter Error At Row (" & CInt(sender.Tag) & "), Count=" & Count.ToString & ")", LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub FilePanelAudio_SelectedIndexChanged(sender As Object, e As EventArgs)
        ' Selection changes are not forwarded while the host Tag holds List_Busy, which SetStatus
        ' sets for a row in progress.
        If CanvasIsLock = True Or HostPanelName.Tag = CanvasStatus.List_Busy Then Exit Sub
        RaiseEvent FileRow_Audio_SelectedIndexChanged(sender, e)
    End Sub
    Private Sub FilePanelSubtitle_SelectedIndexChanged(sender As Object, e As EventArgs)
        If CanvasIsLock = True Or HostPanelName.Tag = CanvasStatus.List_Busy Then Exit Sub
        RaiseEvent FileRow_Subtitles_SelectedIndexChanged(sender, e)
    End Sub


    ''' <summary>
    ''' Besides updating the row, each status also sets the list-wide idle or busy flag in
    ''' HostPanelName.Tag, so the most recent call decides that flag for every row.
    ''' </summary>
    Public Sub SetStatus(ByVal RowIndex As Integer, ByVal Status As RowStatus)
        Try
            Select Case Status
                Case RowStatus.List_Ready
                    ' Ready clears the status image over the thumbnail, which removes any earlier
                    ' progress, done or error image.
                    FilePanelScreenShot(RowIndex).Image = Nothing
                    HostPanelName.Tag = CanvasStatus.List_Idle
                Case RowStatus.List_InProgress
                    ' In progress leaves the thumbnail's status image alone, because Progress
                    ' draws over it on each call.
                    HostPanelName.Tag = CanvasStatus.List_Busy
                Case RowStatus.List_Done
                    ' The done or error image is drawn over the thumbnail, as ShowMouseHover does.
                    FilePanelScreenShot(RowIndex).Image = My.Resources.row_status_done
                    HostPanelName.Tag = CanvasStatus.List_Idle
                Case RowStatus.List_Error
                    FilePanelScreenShot(RowIndex).Image = My.Resources.row_status_error
                    HostPanelName.Tag = CanvasStatus.List_Idle
            End Select
            ' The status is stored as its integer value in the label text, and GetStatus converts
            ' that text back.
            FilePanelStatus(RowIndex).Text = CInt(Status)
        Catch ex As Exception
            LogsForm_Add(ex.Message & " >> SetStatus Error At Row (" & RowIndex & "), Status=" & Status.ToString & ")", LogsSection.ErrorMsg)
        End Try
    End Sub
    Public Function GetStatus(ByVal RowIndex As Integer) As RowStatus
        Try
            ' The label text is converted implicitly to the enum; if the row is missing or the
            ' conversion fails, Ready is returned.
            GetStatus = FilePanelStatus(RowIndex).Text
        Catch ex As Exception
            LogsForm_Add(ex.Message & " >> GetStatus Error At Row (" & RowIndex & ")", LogsSection.ErrorMsg)
            Return RowStatus.List_Ready
        End Try
    End Function

    Public Function GetFileData(ByVal RowIndex As Integer) As String
        Try
            ' Returns the row's data text as stored by SetFileData, or an empty string when the
            ' row cannot be read.
            GetFileData = FilePanelData(RowIndex).Text
        Catch ex As Exception
            LogsForm_Add(ex.Message & " >> GetFileData Error At Row (" & RowIndex & ")", LogsSection.ErrorMsg)
            GetFileData = ""
        End Try
    End Function
    Public Sub SetFileData(ByVal RowIndex As Integer, ByVal NewData As String)
        Try
            FilePanelData(RowIndex).Text = NewData
            ' Update repaints the label at once, so the new text shows even if the caller keeps
            ' the UI thread busy.
            FilePanelData(RowIndex).Update()
        Catch ex As Exception
            LogsForm_Add(ex.Message & " >> SetFileData Error At Row (" & RowIndex & ")", LogsSection.ErrorMsg)
        End Try
    End Sub

    Public Sub SetInfo(ByVal RowIndex As Integer, ByVal NewData As String)
        Try
            FilePanelInfo(RowIndex).Text = NewData
            ' As in SetFileData, Update makes the new info text show immediately.
            FilePanelInfo(RowIndex).Update()
        Catch ex As Exception
            LogsForm_Add(ex.Message & " >> SetInfo Error At Row (" & RowIndex & ")", LogsSection.ErrorMsg)
        End Try
    End Sub


    Public Function GetTitle(ByVal RowIndex As Integer) As String
        Try
            GetTitle = FilePanelTitle(RowIndex).Text
        Catch ex As Exception
            LogsForm_Add(ex.Message & " >> GetTitle Error At Row (" & RowIndex & "), Count=" & Count.ToString & ")", LogsSection.ErrorMsg)
            GetTitle = ""
        End Try
    End Function
    Public Function GetScreenShot(ByVal RowIndex As Integer) As Image
        Try
            ' The thumbnail lives in BackgroundImage while status images go in Image, so the two
            ' are layered and clearing one keeps the other.
            GetScreenShot = FilePanelScreenShot(RowIndex).BackgroundImage
        Catch ex As Exception
            LogsForm_Add(ex.Message & " >> GetThumb Error At Row (" & RowIndex & "), Count=" & Count.ToString & ")", LogsSection.ErrorMsg)
            GetScreenShot = Nothing
        End Try
    End Function
    Public Sub SetScreenShot(ByVal RowIndex As Integer, ByVal Image As Image, ByVal ResizeStyle As ImageSizeStyle)
        Try
            ' Each image is resized to FileList.ImageWidth by FileList.ImageHeight with the given
            ' style before it is stored.
            FilePanelScreenShot(RowIndex).BackgroundImage = ResizeImage(Image, New Size(FileList.ImageWidth, FileList.ImageHeight), ResizeStyle)
        Catch ex As Exception
            LogsForm_Add(ex.Message & " >> SetScreenShot Error At Row (" & RowIndex & ")" & ", Count=" & Count.ToString & ")", LogsSection.ErrorMsg)
        End Try
    End Sub
    Public Sub SetTitle(ByVal RowIndex As Integer, ByVal Title As String)
        Try
            ' As the edit button does, any open rename box is closed first when the list holds
            ' more than one row.
            If Count > 1 Then ShowRenameBox(-1, False)
            FilePanelTitle(RowIndex).Text = Title
        Catch ex As Exception
            LogsForm_Add(ex.Message & " >> SetTitle Error At Row (" & RowIndex & ")" & ", Count=" & Count.ToString & ")", LogsSection.ErrorMsg)
        End Try
    End Sub
    Public Sub Progress(ByVal RowIndex As Integer, Percent As Single)
        ' The progress circle is 30 pixels shorter than the thumbnail and centred with integer
        ' division: with a height of 90 the diameter is 60 and the top is 45 - 30 = 15.
        Dim diameter As Integer = FilePanelScreenShot(RowIndex).Height - 30
        Try
            CircleProgress(FilePanelScreenShot(RowIndex), New Rectangle(FilePanelScreenShot(RowIndex).Width \ 2 - diameter \ 2, _
                                FilePanelScreenShot(RowIndex).Height \ 2 - diameter \ 2, diameter, diameter), _
                                Percent, 10, "Arial", FontStyle.Bold, 14, True, RowProgress_TextColor, RowProgress_Current, RowProgress_Remain)
            ' Each progress update marks the row as in progress, which also sets the list busy and
            ' blocks audio and subtitle changes until another status is set.
            SetStatus(RowIndex, RowStatus.List_InProgress)
        Catch ex As Exception
            LogsForm_Add(ex.Message & " >> Progress Error At Row (" & RowIndex & ")" & ", Count=" & Count.ToString & ")", LogsSection.ErrorMsg)
        End Try
    End Sub

End Class
