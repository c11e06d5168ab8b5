''' <summary>
''' Edits the slideshow row selected when the form opened: its images, interval, image size mode,
''' background colour and picture, and music. Apply rewrites the row's record in the layout
''' GetMediaInfo reads (the same keys AddFile writes).
''' </summary>
Public Class FrmEditSlideShow

    ''' <summary>
    ''' The row selected when the form opened. Apply writes back to this index even if the main list
    ''' selection changes while the form is open.
    ''' </summary>
    Dim RowIndex As Integer
    Dim IsSlideShow As Boolean

    Private Sub FrmEditSlideShow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            RowIndex = MainModule.FileList_SelectedItemIndex
            Dim Data As String = MainModule.FileList.GetFileData(RowIndex)
            ' Apply stays disabled on any other row, so a video's record is never overwritten.
            IsSlideShow = (MediaTools.GetMediaType(Data) = MediaTools.M_MediaType.MediaType_SlideShow)

            ' Val turns a missing or non-numeric count into 0, so the loop then adds nothing.
            ' Indices run from 1, matching the SlideshowImage_<n> lines Apply writes. Entries
            ' reading "N/A" are skipped, so the list can hold fewer images than the stored count.
            For i As Integer = 1 To CInt(Val(MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_COUNT)))
                Dim ImageFile As String = MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_FILE, i.ToString)
                If ImageFile <> "N/A" Then ListBox_Images.Items.Add(ImageFile)
            Next

            ' A non-positive or unreadable interval keeps the control's default. Other values are
            ' rounded and clamped to 1..60. For example, 0.4 rounds to 0 and becomes 1, 90 becomes
            ' 60, and 2.5 rounds to even and becomes 2.
            Dim Interval As Double = Val(MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_TIME))
            If Interval > 0 Then NumericUpDown_Interval.Value = CDec(Math.Min(60, Math.Max(1, Math.Round(Interval))))

            ' The combo's items are in the order of MediaTools.ImageSizeStyle; other text is AutoResize.
            Select Case MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_STYLE)
                Case "AutoCropping" : ComboBox_ImageSize.SelectedIndex = MediaTools.ImageSizeStyle.AutoCropping
                Case "Stretch" : ComboBox_ImageSize.SelectedIndex = MediaTools.ImageSizeStyle.Stretch
                Case "Center" : ComboBox_ImageSize.SelectedIndex = MediaTools.ImageSizeStyle.Center
                Case Else : ComboBox_ImageSize.SelectedIndex = MediaTools.ImageSizeStyle.AutoResize
            End Select

            ' "0" means no background picture.
            Dim Background As String = MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_BACKGROUND)
            If Background <> "N/A" And Background <> "0" Then TextBox_BackgroundImage.Text = Background

            Dim Music As String = MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SLIDESHOW_AUDIO_FILE)
            If Music <> "N/A" Then TextBox_Music.Text = Music

            ' "A,R,G,B"; anything else keeps black.
            Dim Argb() As String = Split(MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_BACKGROUND_COLOR), ",")
            ' Val reads each part, so "255,0,128,0" gives opaque green. A part outside 0..255
            ' makes FromArgb throw, and the Catch below logs it.
            If Argb.Length = 4 Then Button_BackgroundColor.BackColor = Color.FromArgb(CInt(Val(Argb(0))), CInt(Val(Argb(1))), CInt(Val(Argb(2))), CInt(Val(Argb(3))))
        Catch ex As Exception
            ' A failure partway leaves the later controls at their defaults. UpdateApplyButton
            ' still runs after the Try, and IsSlideShow stays False if the failure came before it
            ' was set.
            MainModule.LogsForm_Add(ex.Message & " (FrmEditSlideShow_Load)", MainModule.LogsSection.ErrorMsg)
        End Try
        UpdateApplyButton()
    End Sub

    Private Sub UpdateApplyButton()
        ' Every handler that changes the image list calls this. Shuffle keeps the count unchanged
        ' and so does not need to.
        Button_Apply.Enabled = IsSlideShow And ListBox_Images.Items.Count > 0
    End Sub

    Private Sub Button_AddImage_Click(sender As Object, e As EventArgs) Handles Button_AddImage.Click
        Using Dialog As New OpenFileDialog
            Dialog.Filter = MediaTools.Photo_Input
            Dialog.Multiselect = True
            ' New files are appended after the existing ones in the dialog's order. Duplicates are
            ' not filtered.
            If Dialog.ShowDialog(Me) = DialogResult.OK Then ListBox_Images.Items.AddRange(Dialog.FileNames)
        End Using
        UpdateApplyButton()
    End Sub

    Private Sub Button_RemoveImage_Click(sender As Object, e As EventArgs) Handles Button_RemoveImage.Click
        ' From the last selected to the first, so the remaining indices stay valid.
        For Each Index As Integer In ListBox_Images.SelectedIndices.Cast(Of Integer).Reverse.ToArray
            ListBox_Images.Items.RemoveAt(Index)
        Next
        UpdateApplyButton()
    End Sub

    Private Sub Button_Shuffle_Click(sender As Object, e As EventArgs) Handles Button_Shuffle.Click
        Dim Rnd As New Random
        ' OrderBy computes one random key per item and sorts by it, giving a random order of the
        ' same items.
        Dim Items() As Object = ListBox_Images.Items.Cast(Of Object).OrderBy(Function(x) Rnd.Next).ToArray
        ListBox_Images.Items.Clear()
        ListBox_Images.Items.AddRange(Items)
    End Sub

    Private Sub Button_BackgroundColor_Click(sender As Object, e As EventArgs) Handles Button_BackgroundColor.Click
        Using Dialog As New ColorDialog
            ' The button's BackColor is the only place the chosen colour is kept. Apply reads it
            ' from there, and cancelling leaves it as it was.
            Dialog.Color = Button_BackgroundColor.BackColor
            If Dialog.ShowDialog(Me) = DialogResult.OK Then Button_BackgroundColor.BackColor = Dialog.Color
        End Using
    End Sub

    Private Sub Button_BackgroundImage_Click(sender As Object, e As EventArgs) Handles Button_BackgroundImage.Click
        Using Dialog As New OpenFileDialog
            Dialog.Filter = MediaTools.Photo_Input
            If Dialog.ShowDialog(Me) = DialogResult.OK Then TextBox_BackgroundImage.Text = Dialog.FileName
        End Using
    End Sub

    Private Sub Button_Music_Click(sender As Object, e As EventArgs) Handles Button_Music.Click
        Using Dialog As New OpenFileDialog
            Dialog.Filter = MediaTools.Audio_Input
            If Dialog.ShowDialog(Me) = DialogResult.OK Then TextBox_Music.Text = Dialog.FileName
        End Using
    End Sub

    Private Sub Button_Apply_Click(sender As Object, e As EventArgs) Handles Button_Apply.Click
        Try
            ' The current record is read again only to carry over its width, height and frame rate
            ' unchanged.
            Dim Data As String = MainModule.FileList.GetFileData(RowIndex)
            Dim Count As Integer = ListBox_Images.Items.Count
            Dim Back As Color = Button_BackgroundColor.BackColor
            Dim Background As String = Trim(TextBox_BackgroundImage.Text)
            ' A blank path is stored as "0", which Load reads back as no background picture.
            If Background = "" Then Background = "0"

            ' The whole record is rewritten, as AddFile does when it adds an image: the
            ' IMAGESEQUENCE_ marker (GetMediaType), one "key value" line per setting, then one
            ' "SlideshowImage_<n> path" line per image. Size and frame rate are kept as they were.
            Dim NewData As String = "IMAGESEQUENCE_" & vbCrLf &
                "SlideshowImageCount_ " & Count.ToString & vbCrLf &
                "AslideTime " & CInt(NumericUpDown_Interval.Value).ToString & vbCrLf &
                "SlideshowType transition " & CType(ComboBox_ImageSize.SelectedIndex, MediaTools.ImageSizeStyle).ToString & vbCrLf &
                "EnableBackground " & Background & vbCrLf &
                "BackgroundColor " & Back.A & "," & Back.R & "," & Back.G & "," & Back.B & vbCrLf &
                "ExtraAudioFilename " & Trim(TextBox_Music.Text) & vbCrLf &
                "SlideshowVideoWidth " & MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SLIDESHOW_WIDTH) & vbCrLf &
                "SlideshowVideoHeight " & MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SLIDESHOW_HEIGHT) & vbCrLf &
                "SlideshowFramerate " & MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SLIDESHOW_FPS)
            ' Numbering starts at 1 to match the keys Load reads. The list order becomes the
            ' slideshow order.
            For i As Integer = 0 To Count - 1
                NewData &= vbCrLf & "SlideshowImage_" & (i + 1).ToString & " " & ListBox_Images.Items(i).ToString
            Next

            MainModule.FileList.SetFileData(RowIndex, NewData)
            ' The info text shows the total length, interval times image count, then the count.
            ' For example, 5 s and 12 images give 60 seconds formatted, then "|12" and the
            ' resource text.
            MainModule.FileList.SetInfo(RowIndex, MediaTools.Convert_TimeSecToHHMMSS(CInt(NumericUpDown_Interval.Value) * Count, False) & "|" & Count.ToString & My.Resources.GlobalString.AddFile_Images)
            ' This runs last, after the new record and info text have been written for the row.
            MainModule.FileList.EditedTag(RowIndex, MediaTools.IsFileEdited(RowIndex))
        Catch ex As Exception
            ' The error is shown and logged, and the form stays open. If SetFileData already
            ' succeeded, the record keeps its new data.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            MainModule.LogsForm_Add(ex.Message & " (FrmEditSlideShow Apply)", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        ' Closing does not apply anything, so edits made since the last Apply are discarded.
        Me.Close()
    End Sub

End Class
