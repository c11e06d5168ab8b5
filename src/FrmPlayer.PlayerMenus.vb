Imports System.Runtime.InteropServices
Partial Public Class FrmPlayer
    Inherits System.Windows.Forms.Form

#Region "AUDIO/SUBTITLE/ASPECT/RESOLUSION/PLAYER"

    Private Sub ToolStripMenuAspect43_Click(sender As Object, e As EventArgs) Handles ToolStripMenuAspect43.Click, ToolStripMenuAspect169.Click, ToolStripMenuAspectPanscan.Click, ToolStripMenuAspectAuto.Click
        ' All four aspect items share this handler, which tells them apart by sender.Name. Unless
        ' the player is playing, neither the checks nor the ratio change.
        If Player.Status <> PlayerControl.PlayStatus.PLAYING Then
            Exit Sub
        End If
        ToolStripMenuAspect43.Checked = False
        ToolStripMenuAspect169.Checked = False
        ToolStripMenuAspectAuto.Checked = False
        ToolStripMenuAspectPanscan.Checked = False
        Select Case sender.Name
            Case ToolStripMenuAspect43.Name
                ToolStripMenuAspect43.Checked = True
                Player.AspectRatio = PlayerControl.AspectRatioType.Aspect_43
            Case ToolStripMenuAspect169.Name
                ToolStripMenuAspect169.Checked = True
                Player.AspectRatio = PlayerControl.AspectRatioType.Aspect_169
            Case ToolStripMenuAspectAuto.Name
                ToolStripMenuAspectAuto.Checked = True
                Player.AspectRatio = PlayerControl.AspectRatioType.Aspect_Auto
            Case ToolStripMenuAspectPanscan.Name
                ToolStripMenuAspectPanscan.Checked = True
                Player.AspectRatio = PlayerControl.AspectRatioType.Aspect_PanScan
        End Select
    End Sub

    Private Sub MenuPlayerSubtitle_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuPlayerSubtitle.DropDownItemClicked
        ' Track changes are ignored unless the player is playing, and the checks stay as they
        ' were.
        If Player.Status <> PlayerControl.PlayStatus.PLAYING Then
            Exit Sub
        End If
        Try
            If CType(e.ClickedItem, ToolStripMenuItem).Checked = True Then
                Exit Sub
            End If
            Dim I, Num As Integer
            Num = MenuPlayerSubtitle.DropDownItems.Count - 1
            For I = 0 To Num
                If MenuPlayerSubtitle.DropDownItems(I).Tag <> "" Then
                    CType(MenuPlayerSubtitle.DropDownItems(I), ToolStripMenuItem).Checked = False
                End If
            Next
            CType(e.ClickedItem, ToolStripMenuItem).Checked = True
            Player.SelectSubtitle = CType(CType(e.ClickedItem, ToolStripMenuItem).Tag, String)
            ' The "No" and "Internal" choices force a refresh, and so does any choice on a row with an
            ' added subtitle file: mplayer is started again with -sub for the file, without it for
            ' a stream (whose IDs hold only without -sub) or none.
            If Player.SelectSubtitle = "No" Or Player.SelectSubtitle = "Internal" Or MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_SUBTITLE_ADD, "") <> "N/A" Then
                Player.Refresh()
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message & vbNewLine & ex.StackTrace, LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub MenuPlayerLanguage_DropDownItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuPlayerLanguage.DropDownItemClicked
        If Player.Status <> PlayerControl.PlayStatus.PLAYING Then
            Exit Sub
        End If
        Try
            ' Clicking the item that is already checked does nothing, so the same track is not
            ' selected again.
            If CType(e.ClickedItem, ToolStripMenuItem).Checked = True Then
                Exit Sub
            End If
            Dim I, Num As Integer
            Dim PrevAudio As String
            Num = MenuPlayerLanguage.DropDownItems.Count - 1
            For I = 0 To Num
                CType(MenuPlayerLanguage.DropDownItems(I), ToolStripMenuItem).Checked = False
            Next
            CType(e.ClickedItem, ToolStripMenuItem).Checked = True
            ' The old value is kept because the refresh condition depends on both the previous and
            ' the new track.
            PrevAudio = Player.SelectAudio
            Player.SelectAudio = CType(CType(e.ClickedItem, ToolStripMenuItem).Tag, String)
            ' The added audio file (the empty ID) plays through -audiofile, a track of the row's own
            ' without it.
            Dim EditAudio As String = MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_AUDIO_ADD, "")
            If EditAudio <> "N/A" Then Player.AudioTrack = If(Player.SelectAudio = "", EditAudio, "")
            ' A refresh happens when audio is switched to or from "No" or "-1", and on any choice on
            ' a row with an added audio file. Otherwise a change between two real tracks is left to
            ' the SelectAudio setter.
            If Player.SelectAudio = "No" Or PrevAudio = "No" Or Player.SelectAudio = "-1" Or PrevAudio = "-1" Or EditAudio <> "N/A" Then
                Player.Refresh()
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message & vbNewLine & ex.StackTrace, LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub ViewToolStripMenuActualSize_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ViewToolStripMenuActualSize.Click, ViewToolStripMenuFitToWindow.Click
        Try
            ViewToolStripMenuActualSize.Checked = False
            ViewToolStripMenuFitToWindow.Checked = False
            Select Case sender.Name
                Case ViewToolStripMenuActualSize.Name
                    ViewToolStripMenuActualSize.Checked = True
                    Player.SetImageSizeMode(PlayerControl.ImageSize.ActualSize)
                Case ViewToolStripMenuFitToWindow.Name
                    ViewToolStripMenuFitToWindow.Checked = True
                    Player.SetImageSizeMode(PlayerControl.ImageSize.FitToWindow)
            End Select
        Catch ex As Exception
            LogsForm_Add(ex.Message & vbNewLine & ex.StackTrace, LogsSection.ErrorMsg)
        End Try
    End Sub

    Public Sub Create_Audio_Menu(ByVal LanguageMenu As ToolStripMenuItem)
        Try
            Dim MediaAudioID As String
            MediaAudioID = MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.AUDIO_ID, "")
            Dim MediaAudioTEXT As String
            Dim EditAudio As String
            ' A "_" of the added file's own (the lists' separator) stands as vbNullChar until its
            ' item is made, so the split below leaves the name whole.
            EditAudio = Replace(CStr(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_AUDIO_ADD, "")), "_", vbNullChar)
            ' When an added audio track exists, each "A_" marker becomes a bare separator. The
            ' split then yields an empty ID at that slot, and that empty ID is the tag of the
            ' added track's item. CompareMethod.Text makes the match case-insensitive. A marker is
            ' a whole entry ("_A_" once a "_" is put in front), not the end of a name like "spa".
            If EditAudio <> "N/A" Then
                MediaAudioID = Mid(Replace("_" & MediaAudioID, "_A_", "__", 1, -1, CompareMethod.Text), 2)
            End If
            MediaAudioTEXT = MediaTools.GetAudioNameList(MediaAudioID, MediaData)
            ' The added track's name is put where the "A_" marker stands, or at the front (with an
            ' empty ID before the others) if there is none. This keeps the names aligned with the
            ' IDs after the split.
            If EditAudio <> "N/A" Then
                If InStr("_" & MediaAudioTEXT, "_A_", CompareMethod.Text) = 0 Then
                    MediaAudioTEXT = CStr(EditAudio) & "_" & MediaAudioTEXT
                    MediaAudioID = "_" & MediaAudioID
                Else
                    MediaAudioTEXT = Mid(Replace("_" & MediaAudioTEXT, "_A_", "__" & CStr(EditAudio) & "_", 1, -1, CompareMethod.Text), 2)
                End If
            End If

            Dim FileAudioID() As String
            Dim FileAudioTEXT() As String
            Dim AudioTEXT As String
            FileAudioID = Split(MediaAudioID, "_", -1, CompareMethod.Text)
            FileAudioTEXT = Split(MediaAudioTEXT, "_", -1, CompareMethod.Text)
            ' The menu stays hidden while it is rebuilt and is shown again only if at least one
            ' item was added.
            LanguageMenu.Visible = False
            LanguageMenu.DropDownItems.Clear()

            For Each AudioTEXT In FileAudioTEXT
                ' The ID is looked up at the index equal to the number of items added so far, not
                ' at the text's own position. Text and ID lists must therefore line up one to one.
                ' An entry whose ID is "0x1" adds no item, so it is not shown. If the names
                ' outnumber the IDs, the lookup throws, and the catch below shows and logs the
                ' error.
                If AudioTEXT <> "" And FileAudioID(LanguageMenu.DropDownItems.Count) <> "0x1" Then
                    LanguageMenu.DropDownItems.Add(Replace(AudioTEXT, vbNullChar, "_"))
                    LanguageMenu.DropDownItems(LanguageMenu.DropDownItems.Count - 1).Tag = FileAudioID(LanguageMenu.DropDownItems.Count - 1)
                    ' With no saved audio ID, the first item is checked and Player.SelectAudio is
                    ' left unchanged.
                    If Media_AudioID = "" Then
                        CType(LanguageMenu.DropDownItems(0), ToolStripMenuItem).Checked = True
                    ElseIf Media_AudioID = FileAudioID(LanguageMenu.DropDownItems.Count - 1) Then
                        CType(LanguageMenu.DropDownItems(LanguageMenu.DropDownItems.Count - 1), ToolStripMenuItem).Checked = True
                        Player.SelectAudio = Media_AudioID
                    End If
                End If
            Next
            If LanguageMenu.DropDownItems.Count > 0 Then
                LanguageMenu.Visible = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            LogsForm_Add(ex.Message & vbNewLine & ex.StackTrace, LogsSection.ErrorMsg)
        End Try
    End Sub
    Public Sub Create_Subtitle_Menu(ByVal SubtitleMenu As ToolStripMenuItem)
        Try
            Dim SubtitleTEXT As String
            Dim MediaSubtitleID As String
            Dim MediaSubtitleTEXT As String
            Dim EditSubtitle As String
            MediaSubtitleID = MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.SUBTITLE_ID, "")
            ' The added file's own "_" stands as vbNullChar, as in the audio menu.
            EditSubtitle = Replace(MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.EDIT_SUBTITLE_ADD, ""), "_", vbNullChar)
            ' This follows the same slot rule as the audio menu, using the "S_" marker for an
            ' added subtitle, a whole entry too. At the front, the added file's ID is the player's
            ' own value for it.
            If EditSubtitle <> "N/A" Then
                MediaSubtitleID = Mid(Replace("_" & MediaSubtitleID, "_S_", "__", 1, -1, CompareMethod.Text), 2)
            End If
            MediaSubtitleTEXT = MediaTools.GetSubtitleNameList(MediaSubtitleID, MediaData, True)
            If EditSubtitle <> "N/A" Then
                If InStr("_" & MediaSubtitleTEXT, "_S_", CompareMethod.Text) = 0 Then
                    MediaSubtitleTEXT = CStr(EditSubtitle) & "_" & MediaSubtitleTEXT
                    MediaSubtitleID = "<External Subtitle>_" & MediaSubtitleID
                Else
                    MediaSubtitleTEXT = Mid(Replace("_" & MediaSubtitleTEXT, "_S_", "__" & CStr(EditSubtitle) & "_", 1, -1, CompareMethod.Text), 2)
                End If
            End If

            Dim FileSubTitleID() As String
            Dim FileSubTitleTEXT() As String
            ' A trailing "_" gives the ID array one extra empty element, so the index lookup below
            ' stays in range for one more name. For example, "3_4" becomes {"3", "4", ""}.
            FileSubTitleID = Split(MediaSubtitleID & "_", "_", -1, CompareMethod.Text)
            FileSubTitleTEXT = Split(MediaSubtitleTEXT, "_", -1, CompareMethod.Text)
            SubtitleMenu.Visible = False
            SubtitleMenu.DropDownItems.Clear()
            For Each SubtitleTEXT In FileSubTitleTEXT
                If SubtitleTEXT <> "" And FileSubTitleID(SubtitleMenu.DropDownItems.Count) <> "0x1" Then
                    SubtitleMenu.DropDownItems.Add(Replace(SubtitleTEXT, vbNullChar, "_"))
                    SubtitleMenu.DropDownItems(SubtitleMenu.DropDownItems.Count - 1).Tag = FileSubTitleID(SubtitleMenu.DropDownItems.Count - 1)
                    ' There is no default subtitle. If the saved ID matches no item, nothing is
                    ' checked.
                    If Media_SubtitleID = FileSubTitleID(SubtitleMenu.DropDownItems.Count - 1) Then
                        CType(SubtitleMenu.DropDownItems(SubtitleMenu.DropDownItems.Count - 1), ToolStripMenuItem).Checked = True
                        Player.SelectSubtitle = Media_SubtitleID
                    End If
                End If
            Next
            If SubtitleMenu.DropDownItems.Count > 0 Then
                SubtitleMenu.Visible = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            LogsForm_Add(ex.Message & vbNewLine & ex.StackTrace, LogsSection.ErrorMsg)
        End Try
    End Sub

#End Region

#Region "PLAYER CONTROL FUNCTION"
    Private Sub Button_FullScreen_Click(sender As Object, e As EventArgs) Handles Button_FullScreen.Click
        FullSizeScreen()
    End Sub
    Private Sub Button_Setting_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Button_Setting.MouseDown
        Try
            ContextMenuPlayer.Show(Button_Setting, New Point(0, Button_Setting.Top + Button_Setting.Height))
        Catch
        End Try
    End Sub
    Private Sub Button_PlayPause_Click(sender As Object, e As EventArgs) Handles Button_PlayPause.Click, Button_Backward.Click, Button_Forward.Click
        Try
            ' Both timers are stopped before any branch runs, and nothing here restarts them.
            Timer_CmdReadLine.Stop()
            Timer_SetPos.Stop()
            Select Case sender.Name
                Case Button_PlayPause.Name
                    ' For animated GIFs the play/pause button does nothing.
                    If MediaType <> MediaTools.M_MediaType.MediaType_AnimatedGIF Then
                        PlayButtonAction()
                    End If
                Case Button_Backward.Name
                    ' The button is disabled before the player stops and the next file loads, so a
                    ' second click cannot step twice during the switch.
                    Button_Backward.Enabled = False
                    Player.StopPlayer()
                    MediaFileIndex -= 1
                    ReadFileInfo(MediaFileIndex)
                Case Button_Forward.Name
                    Button_Forward.Enabled = False
                    Player.StopPlayer()
                    MediaFileIndex += 1
                    ReadFileInfo(MediaFileIndex)
            End Select
        Catch ex As Exception
            LogsForm_Add(ex.Message & vbNewLine & ex.StackTrace, LogsSection.ErrorMsg)
        End Try
    End Sub


#End Region

End Class
