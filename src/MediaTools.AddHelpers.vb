' Helpers for a media module: choosing a thumbnail image for a media entry, turning
' separator-joined audio and subtitle track IDs into separator-joined language names looked up
' through GetMediaInfo, and gathering file paths from a folder tree. Each function catches its own
' exceptions, logs them through MainModule.LogsForm_Add and returns a fallback value instead of
' throwing. AddFolder drives the wait form, showing and updating it while it walks folders and
' hiding it before each return.
Option Strict On
Option Explicit On
Option Infer Off

Imports System.IO
Partial Module MediaTools
    ''' <summary>
    ''' 获取媒体缩略图
    ''' </summary>
    Public Function GetThumbnail(ByVal MediaType As M_MediaType, ByVal Image As Image, ByVal ThumbWidth As Integer, ByVal ThumbHeight As Integer, ByVal ResizeType As ImageSizeStyle) As Image
        ' A supplied image is always scaled to ThumbWidth by ThumbHeight using ResizeType. Only a
        ' Nothing image falls through to the media-type icons, and a type not listed below makes
        ' the function return Nothing.
        Try
            If Image IsNot Nothing Then Return ResizeImage(Image, New Size(ThumbWidth, ThumbHeight), ResizeType)

            ' Video and slideshow share the video icon, and animated GIF and image share the image
            ' icon.
            Select Case MediaType
                Case M_MediaType.MediaType_VIDEO
                    Return My.Resources.row_video_sign
                Case M_MediaType.MediaType_AUDIO
                    Return My.Resources.row_audio_sign
                Case M_MediaType.MediaType_DVD
                    Return My.Resources.row_dvd_sign
                Case M_MediaType.MediaType_AnimatedGIF
                    Return My.Resources.row_image_sign
                Case M_MediaType.MediaType_BD
                    Return My.Resources.row_bluray_sign
                Case M_MediaType.MediaType_SlideShow
                    Return My.Resources.row_video_sign
                Case M_MediaType.MediaType_IMAGE
                    Return My.Resources.row_image_sign
            End Select
        Catch ex As Exception
            ' Any failure, including one inside ResizeImage, is logged and answered with the video
            ' icon.
            MainModule.LogsForm_Add(ex.Message + GetLanguageTextByName("ThumbnailerR9"), MainModule.LogsSection.ErrorMsg)
            Return My.Resources.row_video_sign
        End Try
    End Function
    ''' <summary>
    ''' 将转换媒体信息ID为媒体信息名称列表
    ''' </summary>
    ''' <param name="FileInfoStr">媒体信息包</param>
    Public Function GetAudioNameList(ByVal AudioIDList As String, ByVal FileInfoStr As String) As String
        Try
            ' A limit of -1 keeps every piece, empty ones included, and CompareMethod.Text matches
            ' the separator without regard to case.
            Dim AudioIDs As String() = Split(AudioIDList, EntrySeparator, -1, CompareMethod.Text)
            Dim AudioNameList As String = ""

            For Each AudioID As String In AudioIDs

                ' Worked trace with IDs 1 and 2: if ID 1 has no language, the list becomes
                ' ByDefault. If ID 2 is "eng", the list then becomes ByDefault, separator, "eng".
                ' If ID 2 also has no language, the list ends in a bare separator.
                If AudioNameList <> "" Then AudioNameList += EntrySeparator

                ' GetMediaInfo answers "N/A" for an ID without a language.
                If GetMediaInfo(FileInfoStr, MediaTools.MediaInfoType.AUDIO_ID_LANG, AudioID) <> "N/A" Then
                    AudioNameList += GetMediaInfo(FileInfoStr, MediaTools.MediaInfoType.AUDIO_ID_LANG, AudioID)
                End If
                ' A first ID without a name is ByDefault, so each later ID keeps its slot (a
                ' nameless one an empty slot).
                If AudioNameList = "" Then AudioNameList = ByDefault
            Next
            ' The result has one slot per ID, so slot positions line up with the ID list.
            Return AudioNameList
        Catch ex As Exception
            LogsForm_Add(MediaTools.GetErrorString(ex) + GetLanguageTextByName("GetAudioIDListR1"), MainModule.LogsSection.ErrorMsg)
            ' On failure the caller gets the localized "ClickPlusAddFile" text instead of a name
            ' list.
            Return GetLanguageTextByName("ClickPlusAddFile")
        End Try
    End Function
    ''' <summary>
    ''' 将转换媒体信息ID为媒体信息名称列表
    ''' </summary>
    ''' <param name="FileInfoStr">媒体信息包</param>
    ''' <param name="AddNoneItem">增加“ＮＯＮＥ”项</param>
    Public Function GetSubtitleNameList(ByVal SubtitleIDList As String, ByVal FileInfoStr As String, Optional ByVal AddNoneItem As Boolean = True) As String
        Try
            Dim SubtitleIDs As String() = Split(SubtitleIDList, EntrySeparator, -1, CompareMethod.Text)
            Dim SubtitleNameList As String = ""

            For Each SubtitleID As String In SubtitleIDs
                ' Empty names are not replaced here, so leading nameless subtitles add no
                ' separator. With IDs a, b and c, where a is nameless, b is "eng" and c is "fre",
                ' the result is "eng", separator, "fre", and slots no longer match IDs.
                If SubtitleNameList <> "" Then SubtitleNameList += EntrySeparator
                Dim SubtitleName As String = GetMediaInfo(FileInfoStr, MediaTools.MediaInfoType.SUBTITLE_ID_LANG, SubtitleID)
                If SubtitleName <> "" Then
                    SubtitleNameList += SubtitleName
                End If
            Next
            Return SubtitleNameList
        Catch ex As Exception
            MainModule.LogsForm_Add(MediaTools.GetErrorString(ex) + GetLanguageTextByName("GetSubtitleIDListR1"), MainModule.LogsSection.ErrorMsg)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' 添加文件夹内所有文件
    ''' </summary>
    Public Function AddFolder(ByVal DirName As String, ByVal MaxFileNumber As Long, Optional ByVal FilePattern As String = "*.*") As List(Of String)
        Dim istr As String
        ' The stack gives an iterative depth-first walk, so the last subfolder pushed is scanned
        ' next.
        Dim folderListbuff As New Collections.Generic.Stack(Of String)
        Dim FileListBuff As New List(Of String)     '返回值

        Try
            folderListbuff.Push(DirName)        '初次压入

            Do While (folderListbuff.Count > 0)
                Dim ReturnFolder As String = folderListbuff.Pop       'Remove folder from stack
                ' An exception in one folder, such as access denied, drops that folder's remaining
                ' patterns and all its subfolders, and the walk then continues with the stack.
                Try
                    Dim subFolders() As String            'Enumerate folders
                    Dim PatternSplit As String() = Split(FilePattern, EntrySeparator, -1, CompareMethod.Text)

                    For pj As Integer = 0 To PatternSplit.Length - 1
                        ' The list ends with a separator. Mono refuses the empty pattern after it,
                        ' which would skip the rest of this folder and its subfolders.
                        If PatternSplit(pj) <> "" Then FileListBuff.AddRange(Directory.GetFiles(ReturnFolder, PatternSplit(pj)))
                        ' The limit is checked only after a whole GetFiles batch. With a limit of
                        ' 100, 90 files already found and a pattern matching 30 more, 120 paths
                        ' are returned.
                        If FileListBuff.Count >= MaxFileNumber Then
                            WaitForm_Hide()
                            Return FileListBuff
                        End If
                    Next

                    subFolders = Directory.GetDirectories(ReturnFolder)
                    For pi As Integer = 0 To subFolders.Length - 1        'Push the subdirectories onto the stack for traversal.
                        istr = subFolders(pi)
                        folderListbuff.Push(istr)
                    Next

                    WaitForm_Show(FrmMain, 100, True)
                    ' Rnd()*10 lies in [0,10), and CInt rounds it, so only values in [3.5,4.5)
                    ' give 5. That refreshes the text for about one folder in ten.
                    If CInt(Rnd() * 10) + 1 = 5 Then
                        WaitForm_Update(ReturnFolder, FileListBuff.Count.ToString + GetLanguageTextByName("ConvertTextOk"), -1)
                    End If

                    ' Cancelling discards everything found so far, and the caller receives an
                    ' empty list.
                    If WaitForm_PushedCancel Then
                        WaitForm_Hide()
                        FileListBuff.Clear()
                        Exit Do
                    End If
                Catch ex As Exception
                End Try
                My.Application.DoEvents()      '执行这一句才会刷新进度
            Loop

            WaitForm_Hide()
            Return FileListBuff
        Catch ex As Exception
            ' The outer catch still returns whatever paths were collected before the failure.
            MainModule.LogsForm_Add(ex.Message + GetLanguageTextByName("GetFileR7") + DirName + GetLanguageTextByName("GetFileR9"), MainModule.LogsSection.ErrorMsg)
            WaitForm_Hide()
            Return FileListBuff
        End Try
    End Function


End Module
