' Sets every caption, menu label and tooltip on the main window from the GlobalString resources,
' and handles the per-row audio-track dropdown in the file list. SetFormCtrlText runs its
' assignments in order inside one Try, builds the item-count label from FileList.Count, and picks
' the window title and Activate menu visibility from the license state. The dropdown handler adds
' an audio file to a row: it shows an open dialog, rewrites the row's data string through
' MediaTools, and adds the track name to the row. The two handler paths share the remembered audio
' folder in My.Settings and the MainModule.AllowToAddFile flag.
Imports System.IO
Imports VideoConverterPro.MainModule

Partial Public Class FrmMain
    Inherits Form

    ''' <summary>
    ''' Each GlobalString property is looked up through the resource manager, so the text follows
    ''' the UI culture in effect at the time of the call, and calling this again re-labels the
    ''' controls.
    ''' </summary>
    Private Sub SetFormCtrlText()
        ' All assignments share one Try, so an exception partway through leaves every later
        ' control with its previous text, and nothing is reported.
        Try
            'Set file buttons text
            Button_AddFiles.Text = My.Resources.GlobalString.frmMain_frmMain_Load_AddVideo
            Button_AddMusic.Text = My.Resources.GlobalString.frmMain_frmMain_Load_AddAudio
            Button_AddDVD.Text = My.Resources.GlobalString.frmMain_frmMain_Load_AddDVD
            Button_AddPhoto.Text = My.Resources.GlobalString.frmMain_frmMain_Load_AddPhoto
            Button_AddURL.Text = My.Resources.GlobalString.frmMain_frmMain_Load_AddURL

            'Output buttons
            Button_Output1.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ToPhone
            ' The nine output buttons use the same resource keys as the output top menu items
            ' further down, so each button and its matching menu entry show the same wording.
            Button_Output2.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ToTablet
            Button_Output3.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ToTV
            Button_Output4.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ToGame
            Button_Output5.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ToVideo
            Button_Output6.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ToAudio
            Button_Output7.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ToWeb
            Button_Output8.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ToDVD
            Button_Output9.Text = My.Resources.GlobalString.frmMain_frmMain_Load_To3D

            'Output button
            Button_Search.Text = My.Resources.GlobalString.frmMain_frmMain_Load_Search
            ' Button_Convert and ConvertToolStripMenuItem read the same Convert key.
            Button_Convert.Text = My.Resources.GlobalString.frmMain_frmMain_Load_Convert
            Label_DragInstruction.Text = My.Resources.GlobalString.frmMain_frmMain_Load_DragYourFilesHere

            'Toolbar Menu
            FileToolStripMenuItem.Text = My.Resources.GlobalString.frmMain_frmMain_Load_File
            EditToolStripMenuItem.Text = My.Resources.GlobalString.frmMain_frmMain_Load_Edit
            ConvertToolStripMenuItem.Text = My.Resources.GlobalString.frmMain_frmMain_Load_Convert
            HelpToolStripMenuItem.Text = My.Resources.GlobalString.frmMain_frmMain_Load_Help
            ActivateToolStripMenuItem.Text = My.Resources.GlobalString.frmMain_frmMain_Load_Activate

            'Addfile menu
            AddVideoMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_AddVideoMenu
            AddAudioMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_AddAudioMenu
            AddDVDMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_AddDVDMenu
            AddPhotoMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_AddPhotoMenu
            AddURLMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_AddURLMenu
            AddFolderMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_AddFolderMenu
            PropertiesMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_PropertiesMenu
            ExitMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ExitMenu

            'Set listview suffix text
            If FileList.Count = 1 Then
                ' Only a count of exactly 1 takes the singular key; 0 and every count above one
                ' fall to the plural key, so 5 files give "5 " followed by the Items string.
                Label_FileListTotal.Text = FileList.Count.ToString & " " & My.Resources.GlobalString.frmMain_Form_ElementsStatus_Item
            Else
                Label_FileListTotal.Text = FileList.Count.ToString & " " & My.Resources.GlobalString.frmMain_Form_ElementsStatus_Items
            End If

            'List context menu
            PlayMenuItem.Text = My.Resources.GlobalString.frmMain_frmMain_Load_PlayMenu
            EditMenuItem.Text = My.Resources.GlobalString.frmMain_frmMain_Load_EditMenu
            DuplicateMenuItem.Text = My.Resources.GlobalString.frmMain_frmMain_Load_DuplicateMenu
            RemoveMenuItem.Text = My.Resources.GlobalString.frmMain_frmMain_Load_RemoveMenu
            RemoveAllMenuItem.Text = My.Resources.GlobalString.frmMain_frmMain_Load_RemoveAllMenu
            SelectAllMenuItem.Text = My.Resources.GlobalString.frmMain_frmMain_Load_SelectAllMenu
            SelectNoneMenuItem.Text = My.Resources.GlobalString.frmMain_frmMain_Load_SelectNoneMenu
            RenameMenuItem.Text = My.Resources.GlobalString.frmMain_frmMain_Load_RenameMenu

            'Status menu
            StripMenu_RenameAll.Text = My.Resources.GlobalString.frmMain_frmMain_Load_RenameAllMenu
            StripMenu_CapitalizeEachWord.Text = My.Resources.GlobalString.frmMain_frmMain_Load_CapitalizeEachWordMenu
            StripMenu_SentenceCase.Text = My.Resources.GlobalString.frmMain_frmMain_Load_SentenceCaseMenu
            StripMenu_Lowercase.Text = My.Resources.GlobalString.frmMain_frmMain_Load_LowercaseMenu
            StripMenu_UPPERCASE.Text = My.Resources.GlobalString.frmMain_frmMain_Load_UPPERCASEMenu
            StripMenu_Numbers123.Text = My.Resources.GlobalString.frmMain_frmMain_Load_Numbers123Menu
            StripMenu_AddBeforeName.Text = My.Resources.GlobalString.frmMain_frmMain_Load_AddBeforeNameMenu
            StripMenu_AddAfterName.Text = My.Resources.GlobalString.frmMain_frmMain_Load_AddAfterNameMenu
            StripMenu_Replace.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ReplaceMenu
            StripMenu_ResetAll.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ResetAllChangesMenu

            'Output TopMenu
            ToPhoneMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ToPhone
            ToTabletMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ToTablet
            ToTVMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ToTV
            ToGameMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ToGame
            ToVideoMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ToVideo
            ToAudioMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ToAudio
            To3DMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_To3D
            ToWebMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ToWeb
            ToDVDMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ToDVD
            SearchMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_Search

            ' The final-action and conversion-priority submenus get only their labels here; which
            ' entry is checked is not touched.
            FinalActionToolStripMenuItem.Text = My.Resources.GlobalString.frmMain_frmMain_Load_FinalAction
            FinalAction_DoNothing.Text = My.Resources.GlobalString.frmMain_frmMain_Load_DoNothing
            FinalAction_CloseApp.Text = My.Resources.GlobalString.frmMain_frmMain_Load_CloseApplication
            FinalAction_PlaySound.Text = My.Resources.GlobalString.frmMain_frmMain_Load_PlaySound
            FinalAction_Shutdown.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ShutdownPC

            ConversionPriorityToolStripMenuItem.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ConversionPriority
            ConversionPriority_Highest.Text = My.Resources.GlobalString.frmMain_frmMain_Load_Highest
            ConversionPriority_AboveNormal.Text = My.Resources.GlobalString.frmMain_frmMain_Load_AboveNormal
            ConversionPriority_Normal.Text = My.Resources.GlobalString.frmMain_frmMain_Load_Normal
            ConversionPriority_BelowNormal.Text = My.Resources.GlobalString.frmMain_frmMain_Load_BelowNormal

            'Toolbar menu
            HelpMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_Help
            ContactSupportMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ContactSupport
            EvlaRixMoreProductMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_GetMoreEvlaRixSoftware
            PreferencesMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_Preferences
            FeedbackMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_Feedback
            CheckForUpdatesMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_CheckForUpdates
            AboutMenu.Text = My.Resources.GlobalString.frmMain_frmMain_Load_About
            ' These buttons get tooltips through the shared ToolTip_Main rather than a Text
            ' caption.
            ToolTip_Main.SetToolTip(Button_FaceBook, My.Resources.GlobalString.frmMain_frmMain_Load_Facebook)
            ToolTip_Main.SetToolTip(Button_Twitter, My.Resources.GlobalString.frmMain_frmMain_Load_Twitter)
            ToolTip_Main.SetToolTip(Button_GPlus, My.Resources.GlobalString.frmMain_frmMain_Load_GooglePlus)
            ToolTip_Main.SetToolTip(Button_CompanyLogo, My.Resources.GlobalString.frmMain_frmMain_Load_WwwEvlarixCom)

            'Status menu
            ToolTip_Main.SetToolTip(Button_FileListRemoveAll, My.Resources.GlobalString.frmMain_frmMain_Load_RemoveAllMenu)
            ' The settings button's tooltip reuses the RenameAll key that StripMenu_RenameAll also
            ' shows.
            ToolTip_Main.SetToolTip(Button_FileListSetting, My.Resources.GlobalString.frmMain_frmMain_Load_RenameAllMenu)
            StripMenu_Duplicate.Text = My.Resources.GlobalString.frmMain_frmMain_Load_DuplicateMenu
            StripMenu_Play.Text = My.Resources.GlobalString.frmMain_frmMain_Load_PlayMenu
            StripMenu_Edit.Text = My.Resources.GlobalString.frmMain_frmMain_Load_EditMenu
            ' StripMenu_Rename reads the Rename key, while RenameMenuItem in the list context menu
            ' reads RenameMenu, so the two can differ per language.
            StripMenu_Rename.Text = My.Resources.GlobalString.frmMain_frmMain_Load_Rename
            StripMenu_Remove.Text = My.Resources.GlobalString.frmMain_frmMain_Load_RemoveMenu
            StripMenu_OpenFileLocation.Text = My.Resources.GlobalString.frmMain_frmMain_Load_OpenFileLocation
            StripMenu_Properties.Text = My.Resources.GlobalString.frmMain_frmMain_Load_Properties

            'App title
            If VideoConverterPro.Activate.App_IsActivated = VideoConverterPro.Activate.LicenseReportType.Activated Then
                ' Only the Activated report hides the Activate menu; every other LicenseReportType
                ' value takes the Else branch. Both branches start from App_Activated_Title. The
                ' Else branch appends " - ", the not-activated string and a trailing space.
                Me.Text = My.Settings.App_Activated_Title
                ActivateToolStripMenuItem.Visible = False
            Else
                Me.Text = My.Settings.App_Activated_Title & " - " & My.Resources.GlobalString.AppNonActivated & " "
                ActivateToolStripMenuItem.Visible = True
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Tag holds the row index that GetFileData, SetFileData, AddAudioTrack and EditedTag all take,
    ''' and it is converted with CInt at each use.
    ''' </summary>
    Private Sub FileList_Row_Audio_SelectedIndexChanged(sender As Object, e As EventArgs)
        Try
            ' A new dialog is created only when the add entry is chosen. Other choices reach the
            ' edited-tag refresh directly.
            Dim openFileAudio As OpenFileDialog
            Dim audioTrackSetting As String

            ' sender is typed Object, so Items, SelectedIndex and Tag (the row index) are bound at
            ' run time; any control raising this handler must expose all three. Only the add entry
            ' (ItemData "0x1", from the row's record) opens the dialog; any other choice, a track
            ' or no audio, stays selected and still refreshes the edited tag below.
            If sender.Items(sender.SelectedIndex).ItemData = "0x1" Then

                'Open audio file
                openFileAudio = New OpenFileDialog()

                ' The remembered folder is used only while it still exists; otherwise
                ' InitialDirectory stays unset and the dialog chooses its own start folder.
                If My.Computer.FileSystem.DirectoryExists(My.Settings.History_OpenAudioFolder) Then
                    openFileAudio.InitialDirectory = My.Settings.History_OpenAudioFolder
                End If

                ' The filter string comes from MediaTools, and FilterIndex is 1-based, so the
                ' first filter pair is preselected.
                openFileAudio.Filter = MediaTools.AudioTrack_Input
                openFileAudio.FilterIndex = 1
                openFileAudio.FileName = ""
                openFileAudio.RestoreDirectory = True
                openFileAudio.Multiselect = False
                ' With CheckFileExists and Multiselect off, the dialog returns OK only for one
                ' existing file, so FileName below holds a single path.
                openFileAudio.CheckFileExists = True
                openFileAudio.CheckPathExists = True
                openFileAudio.ShowReadOnly = False
                ' The title reuses a resource key from the disc browsing form.
                openFileAudio.Title = My.Resources.GlobalString.frmBrowseDisc_FlowLayoutPanel_Childs_Click_Open

                ' AllowToAddFile stays False while the dialog is open and through the selection
                ' reset, and is set back to True only after that reset.
                MainModule.AllowToAddFile = False

                ' Cancel skips all data changes, but the selection is still moved back and the
                ' flag restored.
                If openFileAudio.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    'Save last saved folder
                    My.Settings.History_OpenAudioFolder = Path.GetDirectoryName(openFileAudio.FileName)

                    'Add audio filelist data
                    audioTrackSetting = FileList.GetFileData(CInt(sender.Tag))
                    ' This is a read-modify-write of the row's data string. The string is fetched
                    ' by row index, MediaTools.SetMediaInfo returns a new string with the full
                    ' audio path added under EDIT_AUDIO_ADD, and that string is written back.
                    ' AddAudioTrack then lists only the file name, without its folder, in the row.
                    ' For example, C:\Music\a.mp3 is stored in full but shown as a.mp3.
                    audioTrackSetting = MediaTools.SetMediaInfo(audioTrackSetting, MediaTools.MediaInfoType.EDIT_AUDIO_ADD, openFileAudio.FileName)
                    FileList.SetFileData(CInt(sender.Tag), audioTrackSetting)
                    FileList.AddAudioTrack(CInt(sender.Tag), Path.GetFileName(openFileAudio.FileName))
                End If

                ' Moving back to index 0 lets the same entry be picked again later. When index 0
                ' differs from the current one, this assignment raises this handler again, and
                ' that nested call opens no dialog, as item 0 is never the add entry.
                sender.SelectedIndex = 0
                ' The flag is restored only on the add-entry path; other choices never change it.
                MainModule.AllowToAddFile = True
            End If

            ' This runs for every choice, including the nested call raised by the selection reset,
            ' so after an add the edited tag is computed twice. The second pass reads the data
            ' string that was just written back.
            FileList.EditedTag(CInt(sender.Tag), MediaTools.IsFileEdited(CInt(sender.Tag)))
        Catch ex As Exception
            ' Errors are shown with the Hand icon and logged. The handler name is appended
            ' straight after the message with no separator.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            LogsForm_Add(ex.Message & "FileList_Row_Audio_SelectedIndexChanged", LogsSection.ErrorMsg)
        End Try

    End Sub
End Class
