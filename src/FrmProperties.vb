''' <summary>
''' Shows the properties of the file-list row picked in MainModule as a two-column list of names and
''' values, and keeps it current while the form is visible. Becoming visible and every Timer_Refresh
''' tick both call ShowInfo, which reads the selected index and its data and rebuilds the list only
''' when they differ from ShownIndex and ShownData. Each line goes through AddLine, which drops
''' "N/A" values and fills empty ones with a not-available text. The copy buttons read the built
''' list and pass text to SetClipboard, which logs any failure.
''' </summary>
Public Class FrmProperties

    ' The row on show and its data. The list is built again only when either has changed, so
    ' the timer keeps the selected line.
    Private ShownIndex As Integer = -1
    ''' <summary>
    ''' VB compares Nothing as equal to "", so a first call with no valid selection (index -1, data
    ''' "") matches these starting values and rebuilds nothing.
    ''' </summary>
    Private ShownData As String = Nothing

    Private Sub FrmProperties_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' This works while the list or a button has focus because KeyPreview is set.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub FrmProperties_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ColumnHeader_Property.Text = My.Resources.GlobalString.frmProperties_AddLine_Property
        ColumnHeader_Value.Text = My.Resources.GlobalString.frmProperties_AddLine_Value
        Button_Copy.Text = My.Resources.GlobalString.frmProperties_frmProperties_Load_Copy
        Button_CopyAll.Text = My.Resources.GlobalString.frmProperties_frmProperties_Load_CopyAll
    End Sub

    ' The callers set FileList_SelectedItemIndex and then show the form, modeless (row info button,
    ' context menu) or modal (File > Properties). Showing a form that is already open does not
    ' reach it again, so while it is visible the timer lets it follow a later choice.
    Private Sub FrmProperties_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged, Timer_Refresh.Tick
        ' Hiding the form stops the timer, so ticks run ShowInfo only while the form is on screen.
        Timer_Refresh.Enabled = Me.Visible
        If Me.Visible Then ShowInfo()
    End Sub

    Private Sub ShowInfo()
        Try
            Dim Index As Integer = MainModule.FileList_SelectedItemIndex
            Dim Data As String = ""
            ' An index outside 0 to Count - 1 leaves Data empty, so GetFileData is asked only for
            ' a row that exists.
            If Index >= 0 AndAlso Index < MainModule.FileList.Count() Then Data = MainModule.FileList.GetFileData(Index)
            If Index = ShownIndex AndAlso Data = ShownData Then Exit Sub
            ' These are stored before the list is built, so a row whose build throws is not tried
            ' again on each tick until its index or data changes.
            ShownIndex = Index
            ShownData = Data

            ' The list is cleared before the empty test, so a row that is gone leaves a blank list
            ' and title instead of stale lines.
            ListView_Properties.Items.Clear()
            If Data = "" Then Me.Text = "" : Exit Sub
            Me.Text = MainModule.FileList.GetTitle(Index)

            Dim MediaType As MediaTools.M_MediaType = MediaTools.GetMediaType(Data)
            ' The original path can hold several paths joined by "|"; the first one is the file.
            Dim FilePath As String = Split(MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.ORIGINAL_MEDIA_PATH, ""), "|")(0)
            ' When the first original path is not on disk, the source path is tried instead.
            If Not IO.File.Exists(FilePath) Then FilePath = MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SOURCE_MEDIA_PATH, "")

            If IO.File.Exists(FilePath) Then
                Dim Info As New IO.FileInfo(FilePath)
                AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_FolderPath, Info.DirectoryName)
                AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_Extention, Info.Extension)
                ' The size shows the rounded text with the exact byte count beside it, grouped by
                ' "N0", for example 1,234,567.
                AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_Size, RoundObjectSize(BytesConvert(CStr(Info.Length))) & " (" & Info.Length.ToString("N0") & ")")
                AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_DateCreated, Info.CreationTime.ToString())
                AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_DateModified, Info.LastWriteTime.ToString())
                AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_Attributes, GetFileAttribute(Info.Attributes))
            Else
                ' A missing file still gets its path shown, with none of the disk details.
                AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_FolderPath, FilePath)
            End If
            ' The enum name loses its prefix, so MediaType_VIDEO shows as VIDEO.
            AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_Type, Replace(MediaType.ToString(), "MediaType_", ""))

            Dim Title As String
            Select Case MediaType
                Case MediaTools.M_MediaType.MediaType_DVD
                    Title = MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.DVD_CURRENT_TITLE, "")
                    AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_DVD, Title)
                    AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_DiscVolume, MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.DVD_VOLUME_ID, ""))
                    ' The length is looked up for the current title, which is passed as the lookup
                    ' argument.
                    AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_Length, MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.DVD_TITLE_LENGTH_TIME_FORMAT, Title))
                Case MediaTools.M_MediaType.MediaType_BD
                    Title = MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.BLURAY_CURRENT_TITLE, "")
                    AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_BluRay, Title)
                    AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_Length, MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.BLURAY_TITLE_LENGTH_TIME_FORMAT, Title))
                Case MediaTools.M_MediaType.MediaType_SlideShow
                    ' A slideshow lasts the time of one image times the number of images.
                    AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_FrameCount, MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_COUNT, ""))
                    ' For example, an image time of 5 and a count of 12 give 60 seconds before
                    ' formatting.
                    AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_Length, Convert_TimeSecToHHMMSS(Val(MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_TIME, "")) * Val(MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_COUNT, "")), False))
                    AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_FrameWidth, MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SLIDESHOW_WIDTH, ""))
                    AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_FrameHeight, MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.SLIDESHOW_HEIGHT, ""))
                Case Else
                    AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_Length, MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.LENGTH_TIME_FORMAT, ""))
            End Select

            ' These lines are added for every type. Those the data does not hold come back as
            ' "N/A", and AddLine leaves them out.
            AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_Video, MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.VIDEO_CODEC, ""))
            AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_FrameWidth, MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.VIDEO_WIDTH, ""))
            AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_FrameHeight, MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.VIDEO_HEIGHT, ""))
            AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_FramesSecond, MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.VIDEO_FPS, ""))
            AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_BitRate, MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.VIDEO_BITRATE, ""))
            AddLine(My.Resources.GlobalString.FileListControl_Add_Audio, MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.AUDIO_CODEC, ""))
            AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_BitRate, MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.AUDIO_BITRATE, ""))
            AddLine(My.Resources.GlobalString.frmProperties_ShowInfo_SampleRate, MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.AUDIO_RATE, ""))
            Dim Channels As String = Trim(MediaTools.GetMediaInfo(Data, MediaTools.MediaInfoType.AUDIO_NCH, ""))
            ' "1" and "2" get their own names, "N/A" is kept so AddLine drops it, and any other
            ' count such as "6" gets the channels word after it.
            Select Case Channels
                Case "1" : Channels = My.Resources.GlobalString.frmProperties_Show_AudioChannels_Name_1ChannelMono
                Case "2" : Channels = My.Resources.GlobalString.frmProperties_Show_AudioChannels_Name_2ChannelsStereo
                Case "N/A"
                Case Else : Channels &= " " & My.Resources.GlobalString.frmProperties_Show_AudioChannels_Name_Channels
            End Select
            AddLine(My.Resources.GlobalString.frmProperties_Show_AudioChannels_Name_Channels, Channels)

            ' A width of -2 makes the value column size itself to fit.
            ColumnHeader_Value.Width = -2
        Catch ex As Exception
            ' Lines added before the exception stay in the list.
            LogsForm_Add(ex.ToString & vbNewLine & "  >FrmProperties.ShowInfo", LogsSection.ErrorMsg)
        End Try
    End Sub

    ' "N/A" is what GetMediaInfo answers for a value the data does not hold; such lines are left out.
    Private Sub AddLine(ByVal PropertyName As String, ByVal Value As String)
        ' Trimming comes first, so a value like " N/A " is also dropped.
        Value = Trim(Value)
        If Value = "N/A" Then Exit Sub
        If Value = "" Then Value = My.Resources.GlobalString.frmProperties_AddLine_NotAvailable
        ' Joining with "" turns a Nothing name or value into an empty string.
        ListView_Properties.Items.Add(PropertyName & "").SubItems.Add(Value & "")
    End Sub

    Private Function GetFileAttribute(ByVal Attributes As IO.FileAttributes) As String
        Dim Names As New List(Of String)
        ' Only these four flags are named. A file with none of them, such as one with only Normal
        ' set, is shown as unknown.
        If (Attributes And IO.FileAttributes.ReadOnly) <> 0 Then Names.Add(My.Resources.GlobalString.frmProperties_GetFileAttribute_ReadOnly)
        If (Attributes And IO.FileAttributes.Hidden) <> 0 Then Names.Add(My.Resources.GlobalString.frmProperties_GetFileAttribute_Hidden)
        If (Attributes And IO.FileAttributes.System) <> 0 Then Names.Add(My.Resources.GlobalString.frmProperties_GetFileAttribute_System)
        If (Attributes And IO.FileAttributes.Archive) <> 0 Then Names.Add(My.Resources.GlobalString.frmProperties_GetFileAttribute_Archive)
        If Names.Count = 0 Then Names.Add(My.Resources.GlobalString.frmProperties_GetFileAttribute_Unknown)
        ' Set flags are joined in this order, for example read-only and archive give "ReadOnly,
        ' Archive" in the current language.
        Return Join(Names.ToArray(), ", ")
    End Function

    Private Sub SetClipboard(ByVal Text As String)
        Try
            ' SetText throws on an empty text.
            If Text <> "" Then My.Computer.Clipboard.SetText(Text)
        Catch ex As Exception
            LogsForm_Add(ex.Message & "  >FrmProperties.SetClipboard", LogsSection.ErrorMsg)
        End Try
    End Sub

    ' Copy takes the value of the selected line.
    Private Sub Button_Copy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Copy.Click
        ' SubItems(1) is the value column; with nothing selected the button does nothing.
        If ListView_Properties.SelectedItems.Count > 0 Then SetClipboard(ListView_Properties.SelectedItems(0).SubItems(1).Text)
    End Sub

    ' Copy all takes the title, then one "property<Tab>value" line for each line of the list.
    Private Sub Button_CopyAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_CopyAll.Click
        Dim Text As String = Me.Text
        For Each Item As ListViewItem In ListView_Properties.Items
            ' Each line starts with a line break, so the title stays alone on the first line.
            Text &= vbCrLf & Item.Text & vbTab & Item.SubItems(1).Text
        Next
        SetClipboard(Text)
    End Sub

    Private Sub Button_Close_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

End Class
