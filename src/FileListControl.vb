Partial Public Class FileListControl
    ''' <summary>
    ''' Fixed text fragments for log messages; each one begins with a space so it can be joined
    ''' directly after other text.
    ''' </summary>
    Private Const LogRowIndex As String = " Row index: "
    Private Const LogRemove As String = " (remove)"
    Private Const LogRemoveRow As String = " (remove row)"
    Private Const LogRemoveAll As String = " (remove all)"
    Private Const LogSelectAll As String = " (select all)"
    Private Const LogSelectNone As String = " (select none)"
    Private Const LogSetTitle As String = " (set title)"
    ''' <summary>
    ''' vbCrLf is a carriage return followed by a line feed.
    ''' </summary>
    Private Const BlankLine As String = vbCrLf
    ''' <summary>
    ''' Separators of the title and ID lists a row is added with.
    ''' </summary>
    Private Const GStrSeparatorItem As String = EntrySeparator
    ''' <summary>
    ''' Both separators take the same EntrySeparator value, so title lists and ID lists are divided
    ''' by one separator.
    ''' </summary>
    Private Const GStrSeparatorItemID As String = EntrySeparator
    ''' <summary>
    ''' ItemData of the entries added to a row's audio and subtitle lists from a file, and of the
    ''' no-subtitle entry (the row's record), before which an added subtitle goes.
    ''' </summary>
    Private Const Audio As String = "-10"
    Private Const Subtitles As String = "-1"

    ''' <summary>
    ''' Message fragments grouped in a nested class that is NotInheritable and holds only constants,
    ''' so it never needs an instance.
    ''' </summary>
    Private NotInheritable Class Language
        Public Const DuplicateTitleVideoFilesCurrentlyAddedToList As String = " (duplicate title)"
        Public Const ErrorMovingVideoInVideoListToNewPosition As String = " Moving row "
        Public Const IndexCountOfVideoListAtIndexIs As String = " failed, row count: "
    End Class

    ''' <summary>
    ''' The canvas panel passed to the constructor; every part collection below is created over it.
    ''' </summary>
    Dim HostPanelName As Panel
    Dim FilePanelRow As ThumbListView_Panel
    Dim FilePanelRightSide As ThumbListView_Panel
    Dim FilePanelLeftSide As ThumbListView_Panel
    Dim FilePanelCenterSide As ThumbListView_Panel
    Dim FilePanelTitle As ThumbListView_Label
    Dim FilePanelScreenShot As ThumbListView_PictureBox
    Dim FilePanelEditedTag As ThumbListView_PictureBox
    Dim FilePanelTitleTextBox As ThumbListView_TextBox
    Dim FilePanelSubtitle As ThumbListView_ComboBox
    Dim FilePanelSubtitleTitle As ThumbListView_Label
    Dim FilePanelAudio As ThumbListView_ComboBox
    Dim FilePanelAudioTitle As ThumbListView_Label
    Dim FilePanelEditButton As ThumbListView_Button
    Dim FilePanelInfo As ThumbListView_Label
    Dim FilePanelMoveUp As ThumbListView_PictureBox
    Dim FilePanelMoveDown As ThumbListView_PictureBox
    Dim FilePanelRemove As ThumbListView_PictureBox
    Dim FilePanelData As ThumbListView_TextBox
    Dim FilePanelSelect As ThumbListView_CheckBox
    Dim FilePanelStatus As ThumbListView_Label
    Dim FilePanelEditTitle As ThumbListView_PictureBox
    ''' <summary>
    ''' Row layout in pixels. The constructor reads RowRight and RowTop for the scroll margin, so
    ''' changing them after construction leaves that margin at its first value of 15 by 15.
    ''' </summary>
    Dim RowHeight As Integer = 100
    Dim RowLeft As Integer = 15
    Dim RowRight As Integer = 15
    Dim RowTop As Integer = 15
    Dim RowDistance As Integer = 10
    Dim ImageTop As Integer = 0
    Dim ImageLeft As Integer = 0
    Dim CanvasIsLock As Boolean = False
    Dim MultiSelect As Boolean = False
    Dim CurrentSelectedRow As Integer = 0
    Dim RenameTitleVisible As Boolean = False
    ''' <summary>
    ''' Styling values set by the owner; any Color left unset stays Color.Empty, and RowBorderSize
    ''' starts at 0.
    ''' </summary>
    Public RowBackColor, RowBackColorHover, RowBackColorSelected As Drawing.Color
    Public RowBorderSize As Integer = 0

    Public RowBorderColor As Drawing.Color
    Public RowTitleColor As Drawing.Color

    Public RowTitleTextBox_ForeColor As Drawing.Color
    Public RowTitleTextBox_BackColor As Drawing.Color
    Public RowInfo As Drawing.Color

    Public RowSubtitle_BackColor As Drawing.Color
    Public RowSubtitle_ForeColor As Drawing.Color
    Public RowSubtitleTitle_ForeColor As Drawing.Color

    Public RowAudio_BackColor As Drawing.Color
    Public RowAudio_ForeColor As Drawing.Color
    Public RowAudioTitle_ForeColor As Drawing.Color

    Public RowProgress_TextColor As Brush
    Public RowProgress_Current As Drawing.Color
    Public RowProgress_Remain As Drawing.Color

    Public RowPulseColorWidth As Integer
    Public RowPulseColorImage As Bitmap = Nothing

    Public RowEdit_ForeColor As Drawing.Color
    Public RowEdit_BackColor As Drawing.Color
    Public RowEdit_MouseOver As Drawing.Color
    ''' <summary>
    ''' FileRow_Click carries MouseEventArgs, so the button and position reach the handler;
    ''' FileInfo_ShowRenameBox uses its own delegate type.
    ''' </summary>
    Public Event FileInfo_Click As EventHandler
    Public Event FileImage_Click As EventHandler
    Public Event FileEdit_Click As EventHandler
    Public Event FileRow_Changed As EventHandler
    Public Event FileRow_Click As MouseEventHandler
    Public Event FileRow_Subtitles_SelectedIndexChanged As EventHandler
    Public Event FileRow_Audio_SelectedIndexChanged As EventHandler
    Public Event FileInfo_ShowRenameBox As FileInfo_ShowRenameBoxEventHandler
    Public PulseColorIndex As Single = 1.0
    Public PulseColorDirection As Boolean = False
    ''' <summary>
    ''' The default thumbnail size is 140 by 100, and the height matches the default RowHeight.
    ''' </summary>
    Public ImageWidth As Integer = 140
    Public ImageHeight As Integer = 100
    ''' <summary>
    ''' Turns on the panel's protected DoubleBuffered and keeps the row margins below and beside
    ''' the last row when it scrolls.
    ''' </summary>
    Private Sub MakeDoubleBuffered(Canvas As Panel, MarginRight As Integer, MarginTop As Integer)
        ' DoubleBuffered is protected on Control, so it is set through reflection with the
        ' NonPublic and Instance flags, which also find the protected property inherited by Panel.
        GetType(Panel).GetProperty("DoubleBuffered", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(Canvas, True, Nothing)
        ' The width of AutoScrollMargin comes from MarginRight and the height from MarginTop; with
        ' the constructor's arguments both are 15.
        Canvas.AutoScrollMargin = New Size(MarginRight, MarginTop)
    End Sub

    Public Sub New(CanvasControl As Panel)
        Try
            HostPanelName = CanvasControl
            ' This runs before any part collection is built. Field initialisers have already run
            ' at this point, so RowRight and RowTop hold 15 here.
            MakeDoubleBuffered(CanvasControl, RowRight, RowTop)
            FilePanelRow = New ThumbListView_Panel(CanvasControl)
            FilePanelRightSide = New ThumbListView_Panel(CanvasControl)
            FilePanelCenterSide = New ThumbListView_Panel(CanvasControl)
            FilePanelLeftSide = New ThumbListView_Panel(CanvasControl)
            FilePanelScreenShot = New ThumbListView_PictureBox(CanvasControl)
            FilePanelEditedTag = New ThumbListView_PictureBox(CanvasControl)
            FilePanelTitle = New ThumbListView_Label(CanvasControl)
            FilePanelTitleTextBox = New ThumbListView_TextBox(CanvasControl)
            FilePanelSubtitle = New ThumbListView_ComboBox(CanvasControl)
            FilePanelSubtitleTitle = New ThumbListView_Label(CanvasControl)

            FilePanelAudio = New ThumbListView_ComboBox(CanvasControl)
            FilePanelAudioTitle = New ThumbListView_Label(CanvasControl)

            FilePanelEditButton = New ThumbListView_Button(CanvasControl)
            FilePanelInfo = New ThumbListView_Label(CanvasControl)
            FilePanelMoveUp = New ThumbListView_PictureBox(CanvasControl)
            FilePanelMoveDown = New ThumbListView_PictureBox(CanvasControl)
            FilePanelRemove = New ThumbListView_PictureBox(CanvasControl)
            FilePanelData = New ThumbListView_TextBox(CanvasControl)
            FilePanelSelect = New ThumbListView_CheckBox(CanvasControl)
            FilePanelEditTitle = New ThumbListView_PictureBox(CanvasControl)
            FilePanelStatus = New ThumbListView_Label(CanvasControl)
        Catch ex As Exception
            ' A failure while building the collections is shown and logged as an error, and then
            ' End stops the whole application, so the program never continues with the collections
            ' only partly built.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            LogsForm_Add(ex.Message & bg(Of String)(1124290399UI), LogsSection.ErrorMsg)
            End
        End Try
    End Sub
    Private Sub FixRowIndex()
        Try
            For I As Integer = 0 To FilePanelRow.Count - 1
                FilePanelRow(I).Tag = I.ToString
                FilePanelRightSide(I).Tag = I.ToString
                FilePanelLeftSide(I).Tag = I.ToString
                FilePanelCenterSide(I).Tag = I.ToString
                FilePanelScreenShot(I).Tag = I.ToString
                FilePanelEditedTag(I).Tag = I.ToString
                FilePanelTitle(I).Tag = I.ToString
                FilePanelTitleTextBox(I).Tag = I.ToString
                FilePanelSubtitle(I).Tag = I.ToString
                FilePanelSubtitleTitle(I).Tag = I.ToString
                FilePanelAudio(I).Tag = I.ToString
                FilePanelAudioTitle(I).Tag = I.ToString
                FilePanelEditButton(I).Tag = I.ToString
                FilePanelInfo(I).Tag = I.ToString
                FilePanelMoveUp(I).Tag = I.ToString
                FilePanelMoveDown(I).Tag = I.ToString
                FilePanelRemove(I).Tag = I.ToString
                FilePanelData(I).Tag = I.ToString
                FilePanelSelect(I).Tag = I.ToString
                FilePanelEditTitle(I).Tag = I.ToString
                FilePanelStatus(I).Tag = I.ToString
                ' Repaints the row panel straight away once all its parts carry the new position.
                FilePanelRow(I).Refresh()
            Next
        Catch ex As Exception
            ' Errors are logged and then swallowed, so the caller goes on with Tags renumbered
            ' only up to the row that failed.
            LogsForm_Add(ex.Message & bd(Of String)(2853513366UI), LogsSection.ErrorMsg)
        End Try
    End Sub

End Class
