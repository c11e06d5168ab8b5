' Formats byte counts as readable size text, decides from a file's stored edit settings whether it
' was changed, builds random names from a word table, and centres an image on a filled canvas. The
' four functions share no state. RoundObjectSize, IsFileEdited and ExpandImageCanvas catch their
' own exceptions, log them through LogsForm_Add in the error section, and return a fallback: the
' input text, False, or the original image.
Imports VideoConverterPro.My.Resources
Imports System.Text

Partial Module MediaTools
    ''' <summary>
    ''' Picks the unit band from the raw byte count, then checks Val of the BytesConvert text for
    ''' that band's quotient. A figure of 1000 or more moves the result up one unit, so displayed
    ''' numbers stay below 1000.
    ''' </summary>
    Public Function RoundObjectSize(ByVal ObjectSize As String) As String
        Try
            Dim _Byte As Integer = 1
            Dim _KB As Integer = 1024
            Dim _MB As Integer = 1048576
            Dim _GB As Integer = 1073741824
            Dim _TB As Long = 1099511627776
            Dim _PB As Int64 = 1125899906842624
            ' A non-numeric string makes CDbl throw. The catch then returns the text unchanged.
            Dim _Bytes As Double = CDbl(ObjectSize)

            ' Each band runs from its unit up to one byte below the next unit. A negative count
            ' matches no band, and neither does a count of a petabyte or more, so such text is
            ' returned as given.
            If _Bytes >= 0 AndAlso _Bytes <= _KB - 1 Then
                If Val(BytesConvert(CDec(ObjectSize) / _Byte)) < 1000 Then
                    ObjectSize = Val(ObjectSize) / 1 & My.Resources.GlobalString.RoundObjectSize_Bytes
                Else
                    ObjectSize = BytesConvert(CDec(ObjectSize) / _KB) & " " & My.Resources.GlobalString.RoundObjectSize_KB
                End If
            ElseIf _Bytes >= _KB AndAlso _Bytes <= _MB - 1 Then
                ' For 1,030,000 bytes the KB quotient is about 1005.9, which reaches 1000. The MB
                ' quotient, about 0.98, is formatted instead, with the MB suffix.
                If Val(BytesConvert(CDec(ObjectSize) / _KB)) >= 1000 Then
                    ObjectSize = BytesConvert(CDec(ObjectSize) / _MB) & " " & My.Resources.GlobalString.RoundObjectSize_MB
                Else
                    ObjectSize = BytesConvert(CDec(ObjectSize) / _KB) & " " & My.Resources.GlobalString.RoundObjectSize_KB
                End If
            ElseIf _Bytes >= _MB AndAlso _Bytes <= _GB - 1 Then
                If Val(BytesConvert(CDec(ObjectSize) / _MB)) >= 1000 Then
                    ObjectSize = BytesConvert(CDec(ObjectSize) / _GB) & " " & My.Resources.GlobalString.RoundObjectSize_GB
                Else
                    ObjectSize = BytesConvert(CDec(ObjectSize) / _MB) & " " & My.Resources.GlobalString.RoundObjectSize_MB
                End If
            ElseIf _Bytes >= _GB AndAlso _Bytes <= _TB - 1 Then
                ' The comparison is written the other way round here, but the rule is the same:
                ' below 1000 stays in GB, otherwise TB is used.
                If Val(BytesConvert(CDec(ObjectSize) / _GB)) < 1000 Then
                    ObjectSize = BytesConvert(CDec(ObjectSize) / _GB) & " " & My.Resources.GlobalString.RoundObjectSize_GB
                Else
                    ObjectSize = BytesConvert(CDec(ObjectSize) / _TB) & " " & My.Resources.GlobalString.RoundObjectSize_TB
                End If
            ElseIf _Bytes >= _TB AndAlso _Bytes <= _PB - 1 Then
                If Val(BytesConvert(CDec(ObjectSize) / _TB)) < 1000 Then
                    ObjectSize = BytesConvert(CDec(ObjectSize) / _TB) & " " & My.Resources.GlobalString.RoundObjectSize_TB
                Else
                    ObjectSize = BytesConvert(CDec(ObjectSize) / _PB) & " " & My.Resources.GlobalString.RoundObjectSize_PB
                End If
            End If

            Return ObjectSize
        Catch ex As Exception
            ' Every assignment to ObjectSize is the last step of its branch, so a failure inside
            ' BytesConvert or a division still leaves the caller's original text to return.
            LogsForm_Add(ex.Message & " -> " & ObjectSize.ToString & "!", LogsSection.ErrorMsg)
            Return ObjectSize
        End Try
    End Function

    ''' <summary>
    ''' Each check can only set the flag to True, never back, so the order of checks does not
    ''' matter. Any setting that differs from its default marks the file as edited: what the editor
    ''' writes for an untouched setting, or "N/A" for a key it clears or never writes. An added
    ''' subtitle counts whatever its font, so the font settings need no check of their own. An
    ''' exception gives False.
    ''' </summary>
    Public Function IsFileEdited(ByVal RowIndex As Integer) As Boolean
        Try
            Dim _File As String
            Dim _IsEdited As Boolean = False
            ' Only the file text from the list row is read. Every setting below is looked up from
            ' that text through GetMediaInfo.
            _File = FileList.GetFileData(RowIndex)

            If GetMediaInfo(_File, MediaInfoType.EDIT_TRIM_START, "") <> "N/A" Then _IsEdited = True
            If GetMediaInfo(_File, MediaInfoType.EDIT_TRIM_DURATION, "") <> "N/A" Then _IsEdited = True
            If GetMediaInfo(_File, MediaInfoType.EDIT_ADJUST_BRIGHTNESS, "") <> GlobalString.Default0 Then _IsEdited = True
            If GetMediaInfo(_File, MediaInfoType.EDIT_ADJUST_CONTRAST, "") <> GlobalString.Default0 Then _IsEdited = True
            If GetMediaInfo(_File, MediaInfoType.EDIT_ADJUST_GAMMA, "") <> "N/A" Then _IsEdited = True
            If GetMediaInfo(_File, MediaInfoType.EDIT_ADJUST_HUE, "") <> "N/A" Then _IsEdited = True
            If GetMediaInfo(_File, MediaInfoType.EDIT_ADJUST_SATURATION, "") <> GlobalString.Default0 Then _IsEdited = True
            If GetMediaInfo(_File, MediaInfoType.EDIT_ASPECT_RATIO, "") <> GlobalString.vAspect Then _IsEdited = True
            If GetMediaInfo(_File, MediaInfoType.EDIT_ROTATION, "") <> "None" Then _IsEdited = True
            If GetMediaInfo(_File, MediaInfoType.EDIT_VIDEO_FILTER, "") <> "N/A" Then _IsEdited = True
            If GetMediaInfo(_File, MediaInfoType.EDIT_DEINTERLACE, "") <> "0" Then _IsEdited = True
            If GetMediaInfo(_File, MediaInfoType.EDIT_CROP_HEIGHT, "") <> "N/A" Then _IsEdited = True
            If GetMediaInfo(_File, MediaInfoType.EDIT_CROP_WIDTH, "") <> "N/A" Then _IsEdited = True
            If GetMediaInfo(_File, MediaInfoType.EDIT_CROP_LEFT, "") <> "N/A" Then _IsEdited = True
            If GetMediaInfo(_File, MediaInfoType.EDIT_CROP_TOP, "") <> "N/A" Then _IsEdited = True
            If GetMediaInfo(_File, MediaInfoType.EDIT_AUDIO_CHANNELS, "") <> "Stereo" Then _IsEdited = True
            If GetMediaInfo(_File, MediaInfoType.EDIT_AUDIO_EQ_VALUE, "") <> "N/A" Then _IsEdited = True
            If GetMediaInfo(_File, MediaInfoType.EDIT_AUDIO_VOLUME, "") <> GlobalString.Default0 Then _IsEdited = True
            If GetMediaInfo(_File, MediaInfoType.EDIT_SUBTITLE_ADD, "") <> "N/A" Or GetMediaInfo(_File, MediaInfoType.EDIT_AUDIO_ADD, "") <> "N/A" Then _IsEdited = True
            ' An empty audio selection counts as an edit only when the file reports an audio
            ' format, since a file with no audio track cannot have had one deselected.
            If FileList.SelectedAudio(RowIndex) = "" And GetMediaInfo(_File, MediaInfoType.AUDIO_FORMAT, "") <> "" Then _IsEdited = True
            ' Choosing the no-subtitle entry counts as an edit even when no other setting differs.
            If FileList.SelectedSubtitle(RowIndex) = GlobalString.NoSubtitleItem Then _IsEdited = True

            Return _IsEdited
        Catch ex As Exception
            LogsForm_Add(ex.Message & " (File Index = " & RowIndex.ToString & ")", LogsSection.ErrorMsg)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The length is a count of table entries, not characters. Because most entries are whole
    ''' words, a length of 3 can give something like "bfolderz". A length of zero or less gives an
    ''' empty string.
    ''' </summary>
    Public Function MakeRandomeName(ByVal length As Integer) As String
        Dim newName As New StringBuilder()
        Dim alpha As String() = {"a", "b", "c", "d", "e", "f", "g", "h", "i", "j", "k", "l", "m", "n", "o", "p", "q", "r", "s", "t", "u", "v", "w", "x", "y", "z", "validchar", "movechar1", "currentdir", "oldc", "newc", "junk", "folder", "child", "first", "second", "_AddOnFiles_", "RePatch", "checkitem", "validchar", "suffix", "windir", "_numCPU", "arch", "id", "found", "winPVer", "winver", "winSKU", "value", "path", "drive", "parts", "reply", "itm", "_isNetworkConnected", "_PingLink", "para", "regKey", "_vDiskRand", "_VideoOptions", "_vDiskPath"}
        ' CInt rounds Rnd() times the upper bound to the nearest index, so every index from 0 to
        ' UBound can occur. The first and last entries each get about half the chance of the
        ' others.
        Dim maxRand As Integer = UBound(alpha)
        ' Reseeds from the system timer, so two calls in quick succession can produce the same
        ' sequence.
        Randomize()
        Dim i As Integer = 1
        Do While (i <= length)
            newName.Append(alpha(CInt(Rnd() * maxRand)))
            i += 1
        Loop
        Return newName.ToString
    End Function

    ''' <summary>
    ''' Returns a new bitmap of CanvasSize. It is filled with CanvasColor, optionally overlaid by a
    ''' stretched background, and the image is drawn at its own size with integer-halved offsets. A
    ''' 100x50 image on a 200x200 canvas lands at (50, 75). An image larger than the canvas gets
    ''' negative offsets and is clipped on both sides.
    ''' </summary>
    Public Function ExpandImageCanvas(ByVal image As Image, CanvasSize As Size, CanvasColor As Color, Optional ByVal BackgroundCanvas As Image = Nothing) As Image
        Try
            'Why not initialize Bitmap with CanvasSize: so you can save some decoding time for image resizing
            Dim Canvas As New Bitmap(CanvasSize.Width, CanvasSize.Height)
            Using canvasGraphics As Graphics = Graphics.FromImage(Canvas)
            Using br As New SolidBrush(CanvasColor)
            'Fill canvas
            canvasGraphics.FillRectangle(br, 0, 0, CanvasSize.Width, CanvasSize.Height)
            ' The background is stretched over the whole canvas, so the fill colour shows only
            ' where the background is transparent.
            If BackgroundCanvas IsNot Nothing Then canvasGraphics.DrawImage(BackgroundCanvas, 0, 0, CanvasSize.Width, CanvasSize.Height)
            'center the original image in the new canvas and fill
            'the background (still using our initialized BG color)
            canvasGraphics.DrawImage(image, (CanvasSize.Width - image.Width) \ 2, (CanvasSize.Height - image.Height) \ 2, image.Width, image.Height)
            End Using
            End Using
            Return Canvas
        Catch ex As Exception
            LogsForm_Add(ex.Message & vbNewLine & "Is image Not nothing: " & IsNothing(image).ToString & vbNewLine & "Canvas size: " & CanvasSize.Width.ToString & "x" & CanvasSize.Height.ToString & vbNewLine & "Canvas color: " & CanvasColor.ToString & vbNewLine & "Is BackgroundCanvas not nothing: " & IsNothing(BackgroundCanvas), LogsSection.ErrorMsg)
            ' On failure the caller gets the original image object back rather than a canvas.
            ' Callers therefore cannot assume the result has the requested size.
            Return image
        End Try
    End Function

End Module
