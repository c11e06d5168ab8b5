' Builds the per-row visuals of the file list: a circular progress image painted into a
' PictureBox, a one-pixel-high gradient strip, and the audio and subtitle combo boxes held in
' FilePanelAudio and FilePanelSubtitle, which share row indexes with FilePanelRow. CanvasIsLock is
' the shared state: Lock sets it from the caller and enables or disables each row's controls,
' while AddAudioTrack and AddSubtitle raise it for the length of their edits and clear it in
' Finally. Every method catches its own exceptions and writes them to the log form, so the
' functions return fallbacks such as "!NULL" or Nothing instead of throwing.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.CloseButton

Partial Public Class FileListControl

    ''' <summary>
    ''' Paints a new bitmap the size of PicBox in layers: a translucent dark wash, the full ring in
    ''' RemainProgressColor, the progress arc in CurrentProgressColor over it, then the percentage
    ''' text centred in rect, which is in bitmap coordinates.
    ''' </summary>
    Private Sub CircleProgress(PicBox As PictureBox, rect As Rectangle, Percentage As Single, Tickness As Single, FontName As String, FontStyle As FontStyle, FontSize As Single, ShowPercentSign As Boolean, FontColor As Brush, CurrentProgressColor As Color, RemainProgressColor As Color)
        Try

            Dim Angle As Single = 3.6 * Percentage  'Percentage * 360 / 100

            ' The bitmap becomes PicBox.Image at the end, so it is not disposed here.
            Dim aBitmap As New Bitmap(PicBox.Width, PicBox.Height)
            Dim g As Graphics = Graphics.FromImage(aBitmap)

            Using CurrentProgressPen As New Pen(CurrentProgressColor, Tickness)
                Using RemainProgressPen As New Pen(RemainProgressColor, Tickness)
                    With g
                        .SmoothingMode = SmoothingMode.AntiAlias
                        ' Alpha 130 of 255 on a fresh transparent bitmap leaves a half-dark layer
                        ' through which the PictureBox background still shows.
                        Using FillBrush As New SolidBrush(Color.FromArgb(130, 0, 0, 0))
                            .FillRectangle(FillBrush, 0, 0, PicBox.Width, PicBox.Height)
                        End Using

                        ' A 360-degree sweep draws the whole ring as the background track, so its
                        ' start angle has no visible effect.
                        .DrawPie(RemainProgressPen, rect, 90, 360)
                        ' GDI+ angles run clockwise from three o'clock, so -90 starts the arc at
                        ' twelve o'clock; for example Percentage 25 gives Angle 90 and the arc
                        ' ends at three o'clock.
                        .DrawPie(CurrentProgressPen, rect, -90, Angle)

                        Using fnt As Font = New Font(FontName, FontSize, FontStyle)
                            ' Single.ToString uses the current culture and keeps any fraction, so
                            ' 33.5 shows as "33.5" with that culture's decimal separator.
                            Dim txt As String = Percentage.ToString
                            If ShowPercentSign Then txt &= "%"
                            Dim sz As SizeF = .MeasureString(txt, fnt)
                            ' Centres the text on rect; for rect 0,0,100,100 and text 30 by 16,
                            ' the point is (35, 42).
                            Dim pt As New Point(rect.Left + rect.Width / 2 - sz.Width / 2, rect.Top + rect.Height / 2 - sz.Height / 2)
                            .DrawString(txt, fnt, FontColor, pt)
                        End Using

                    End With

                End Using
            End Using
            g.Dispose()

            Dim ptBarPos As New Point(10, 10)

            PicBox.Image = aBitmap

        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & BlankLine, LogsSection.ErrorMsg)
        End Try

    End Sub

    ''' <summary>
    ''' The loop runs over FilePanelRow.Count, so the edit button, subtitle and audio lists need at
    ''' least that many entries; a shorter list throws, is logged, and leaves later rows untouched.
    ''' </summary>
    Public Sub [Lock](Value As Boolean)
        Try
            CanvasIsLock = Value
            ' ShowRenameBox is called only when Count() is above zero.
            If Count() > 0 Then ShowRenameBox(-1, False)

            For i As Integer = 0 To FilePanelRow.Count - 1
                FilePanelEditButton.Item(i).Enabled = Not CanvasIsLock
                FilePanelSubtitle.Item(i).Enabled = Not CanvasIsLock
                FilePanelAudio.Item(i).Enabled = Not CanvasIsLock
            Next
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & BlankLine, LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' On failure the row gets RowBackColor instead when the index is in range; an out-of-range
    ''' index is only logged.
    ''' </summary>
    Public Sub SetRowBackColor(RowIndex As Integer, Color As Color)
        Try
            FilePanelRow.Item(RowIndex).BackColor = Color
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & "Can't set background color of row index: " & RowIndex.ToString & " while count is: " & Count.ToString & BlankLine, LogsSection.ErrorMsg)
            If RowIndex >= 0 AndAlso RowIndex < FilePanelRow.Count Then FilePanelRow.Item(RowIndex).BackColor = RowBackColor
        End Try
    End Sub

    ''' <summary>
    ''' Fills a WidthSize by 1 bitmap with a gradient from Color1 on the left to Color2 on the
    ''' right; the caller owns the result. A WidthSize of zero or less makes the Bitmap constructor
    ''' throw, so Nothing is returned.
    ''' </summary>
    Public Function MakePulseColor(WidthSize As Integer, Color1 As Color, Color2 As Color) As Bitmap
        Try
            Dim aBMP As New Bitmap(WidthSize, 1)
            Dim aBrush As LinearGradientBrush = New LinearGradientBrush(New PointF(0, 0), New PointF(aBMP.Width, aBMP.Height), Color1, Color2)

            Dim Graphics As Graphics = Graphics.FromImage(aBMP)
            Graphics.FillRectangle(aBrush, New RectangleF(0, 0, aBMP.Width, aBMP.Height))
            Graphics.Dispose()
            aBrush.Dispose()

            Return aBMP

        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & BlankLine, LogsSection.ErrorMsg)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the ItemData of the selected MyList item, "default" when the combo is disabled, as
    ''' after Lock(True), and "!NULL" when the lookup throws, for example on a bad row or with no
    ''' selection (SelectedIndex -1).
    ''' </summary>
    Public Function SelectedAudio(RowIndex As Integer) As String
        Try
            If FilePanelAudio.Item(RowIndex).Enabled Then Return CType(FilePanelAudio.Item(RowIndex).Items(FilePanelAudio.Item(RowIndex).SelectedIndex), MyList).ItemData
            Return "default"
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & "ComboBox: RowIndex: " & RowIndex.ToString & " Count: " & Count.ToString & BlankLine, LogsSection.ErrorMsg)
            Return "!NULL"
        End Try
    End Function

    Public Sub AudioComboSelectIndex(RowIndex As Integer, ComboItemIndex As Integer)
        Try
            ' Only the upper bound is checked: an index past the end is silently ignored, -1
            ' clears the selection, and anything lower throws and is logged.
            If ComboItemIndex <= FilePanelAudio.Item(RowIndex).Items.Count - 1 Then
                FilePanelAudio.Item(RowIndex).SelectedIndex = ComboItemIndex
            End If
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & "ComboBox: RowIndex: " & RowIndex.ToString & " Count: " & Count.ToString & BlankLine, LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Removes an existing item whose ItemData equals Audio, inserts the new MyList(Name, Audio),
    ''' resizes the drop-down to the longest entry, then selects the new item.
    ''' </summary>
    Public Sub AddAudioTrack(RowIndex As Integer, Name As String)
        Try
            ' The row's combo is changed here, not by the user: its handlers stay out of it.
            CanvasIsLock = True
            Dim TmpIndex As Integer = -1
            Dim InsertIndex As Integer

            Dim calc, Counter1, End1, Counter2, End2, Counter3, End3 As Integer

            End1 = FilePanelAudio.Item(RowIndex).Items.Count - 1
            ' The loop never exits early, so when several items match, only the last one is
            ' removed.
            For Counter1 = 0 To End1
                If CType(FilePanelAudio.Item(RowIndex).Items(Counter1), MyList).ItemData = Audio Then
                    TmpIndex = Counter1
                End If
            Next

            If TmpIndex <> -1 Then
                FilePanelAudio.Item(RowIndex).Items.RemoveAt(TmpIndex)
                FilePanelAudio.Item(RowIndex).Refresh()
            End If

            InsertIndex = 0
            End2 = FilePanelAudio.Item(RowIndex).Items.Count - 1
            ' The first "none" item is the insertion point; without one, InsertIndex stays 0 and
            ' the new track goes to the top.
            For Counter2 = 0 To End2
                If CType(FilePanelAudio.Item(RowIndex).Items(Counter2), MyList).ItemData = "none" Then
                    InsertIndex = Counter2
                    Exit For
                End If
            Next

            FilePanelAudio.Item(RowIndex).Items.Insert(InsertIndex, New MyList(Name, Audio))
            calc = 0

            End3 = FilePanelAudio.Item(RowIndex).Items.Count - 1
            For Counter3 = 0 To End3
                ' Width is based on each item's ToString length in characters.
                calc = Math.Max(calc, Len(FilePanelAudio.Item(RowIndex).Items(Counter3).ToString))
            Next

            If calc > 0 Then
                ' For example, a longest entry of 20 characters in a 9-point font gives 20 * (9 -
                ' 3) = 120 pixels.
                calc = calc * (CInt(FilePanelAudio.Item(RowIndex).Font.Size) - 3)
                If calc > 300 Then calc = 350
                FilePanelAudio.Item(RowIndex).DropDownWidth = calc
            End If

            FilePanelAudio.Item(RowIndex).Refresh()
            FilePanelAudio.Item(RowIndex).SelectedIndex = InsertIndex
        Catch ex As Exception
            ' Unlike the other methods, a failure here also shows a message box before logging.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            MainModule.LogsForm_Add(ex.Message & "Add new AudioTrack: RowIndex: " & RowIndex.ToString & " Count: " & Count.ToString & "Audio Title: " & Name & BlankLine, LogsSection.ErrorMsg)
        Finally
            CanvasIsLock = False
        End Try
    End Sub

    ''' <summary>
    ''' Takes the same steps as AddAudioTrack, but on FilePanelSubtitle and with the insertion point
    ''' taken from the item whose ItemData equals Subtitles.
    ''' </summary>
    Public Sub AddSubtitle(RowIndex As Integer, Name As String)
        Try
            ' The row's combo is changed here, not by the user: its handlers stay out of it.
            CanvasIsLock = True
            Dim TmpIndex As Integer = -1
            Dim InsertIndex As Integer

            Dim calc, Counter1, End1, Counter2, End2, Counter3, End3 As Integer

            End1 = FilePanelSubtitle.Item(RowIndex).Items.Count - 1
            For Counter1 = 0 To End1
                If CType(FilePanelSubtitle.Item(RowIndex).Items(Counter1), MyList).ItemData = Audio Then
                    TmpIndex = Counter1
                End If
            Next

            If TmpIndex <> -1 Then
                FilePanelSubtitle.Item(RowIndex).Items.RemoveAt(TmpIndex)
                FilePanelSubtitle.Item(RowIndex).Refresh()
            End If

            InsertIndex = 0
            End2 = FilePanelSubtitle.Item(RowIndex).Items.Count - 1
            ' The first Subtitles match wins; with none found, the new entry goes to index 0.
            For Counter2 = 0 To End2
                If CType(FilePanelSubtitle.Item(RowIndex).Items(Counter2), MyList).ItemData = Subtitles Then
                    InsertIndex = Counter2
                    Exit For
                End If
            Next

            FilePanelSubtitle.Item(RowIndex).Items.Insert(InsertIndex, New MyList(Name, Audio))

            calc = 0
            End3 = FilePanelSubtitle.Item(RowIndex).Items.Count - 1
            For Counter3 = 0 To End3
                calc = Math.Max(calc, Len(FilePanelSubtitle.Item(RowIndex).Items(Counter3).ToString))
            Next

            If calc > 0 Then
                ' Uses the same width rule as AddAudioTrack: longest text length times the font
                ' size minus 3.
                calc = calc * (CInt(FilePanelSubtitle.Item(RowIndex).Font.Size) - 3)
                If calc > 300 Then calc = 350
                FilePanelSubtitle.Item(RowIndex).DropDownWidth = calc
            End If

            FilePanelSubtitle.Item(RowIndex).Refresh()
            FilePanelSubtitle.Item(RowIndex).SelectedIndex = InsertIndex
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            MainModule.LogsForm_Add(ex.Message & "Add new subtitle: RowIndex: " & RowIndex.ToString & " Count: " & Count.ToString & "Audio Title: " & Name & BlankLine, LogsSection.ErrorMsg)
        Finally
            CanvasIsLock = False
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors SelectedAudio for the subtitle combo, with the same "default" and "!NULL" fallbacks.
    ''' </summary>
    Public Function SelectedSubtitle(RowIndex As Integer) As String
        Try
            If FilePanelSubtitle.Item(RowIndex).Enabled Then Return CType(FilePanelSubtitle.Item(RowIndex).Items(FilePanelSubtitle.Item(RowIndex).SelectedIndex), MyList).ItemData
            Return "default"
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & "ComboBox: RowIndex: " & RowIndex.ToString & " Count: " & Count.ToString & BlankLine, LogsSection.ErrorMsg)
            Return "!NULL"
        End Try
    End Function

End Class
