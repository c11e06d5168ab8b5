' Routes clicks from the main form's add-media buttons and menus, link buttons, pause, convert and
' properties commands through one handler that branches on the sender's control name. The video,
' audio and photo cases open a multi-select file dialog that starts in the folder last remembered
' for that media kind. The chosen folder is saved back to settings, and the picked paths go to
' MediaTools.AddFile. AllowToAddFile is cleared while a dialog is open and set back both after the
' dialog and in the error handler. A second handler shows the convert drop-down under its button
' with only its last two entries visible, and a third opens the activation dialog.
Imports BurnLib


Imports System.IO

Imports System.Management

Imports System.ComponentModel

Imports System.Drawing.Drawing2D

Partial Public Class FrmMain
	Inherits Form

#Region "Private Variables"

#End Region

#Region "Properties"

#End Region

	''' <summary>
	''' Cases are matched by comparing the sender's Name string, and sender is typed Object, so Name
	''' is resolved at run time. A menu item and its matching button share one case and behave
	''' identically.
	''' </summary>
	Private Sub Buttons_ClickAction(sender As Object, e As EventArgs) Handles AddVideoMenu.Click, Button_AddFiles.Click, AddAudioMenu.Click, Button_AddMusic.Click, AddDVDMenu.Click, Button_AddDVD.Click, AddPhotoMenu.Click, Button_AddPhoto.Click, AddURLMenu.Click, Button_AddURL.Click, AddFolderMenu.Click, Button_GPlus.Click, Button_Twitter.Click, Button_FaceBook.Click, Button_Pause.Click, Button_CompanyLogo.Click, Button_Convert.Click, PropertiesMenu.Click

		Select Case sender.Name
			Case AddVideoMenu.Name, Button_AddFiles.Name
				Try
					TrainingMotion.Hide()

					Dim OpenFileDialog As New OpenFileDialog

					' If the remembered folder no longer exists, the dialog starts in the user's
					' Videos folder instead.
					If My.Computer.FileSystem.DirectoryExists(My.Settings.History_OpenFolder) Then
						OpenFileDialog.InitialDirectory = My.Settings.History_OpenFolder
					Else
						OpenFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyVideos)
					End If

					OpenFileDialog.Filter = MediaTools.Format_Input
					OpenFileDialog.FilterIndex = 1
					OpenFileDialog.FileName = ""
					OpenFileDialog.CheckFileExists = True
					OpenFileDialog.CheckPathExists = True
					OpenFileDialog.Multiselect = True
					OpenFileDialog.RestoreDirectory = True
					OpenFileDialog.ShowReadOnly = False
					OpenFileDialog.Title = My.Resources.GlobalString.frmMain_frmMain_Load_AddVideoMenu

					' Kept false while the modal dialog is open; the two branches below set it
					' true again whether the dialog succeeds or throws.
					AllowToAddFile = False

					If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

						' Only the first selected file's folder is stored. A multi-select dialog
						' picks files from one folder, so this covers the whole selection.
						My.Settings.History_OpenFolder = Path.GetDirectoryName(OpenFileDialog.FileName)

						MediaTools.AddFile(OpenFileDialog.FileNames, False)

					End If

					AllowToAddFile = True

				Catch ex As Exception

					AllowToAddFile = True

					'returns the error message

					MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

					' The log entry joins the error text, a resource string and the sender's name,
					' so the log shows which control failed.
					LogsForm_Add(ex.Message & My.Resources.GlobalString.frmMain_Result_ & sender.Name, LogsSection.ErrorMsg)

				End Try
			Case AddAudioMenu.Name, Button_AddMusic.Name
				Try
					TrainingMotion.Hide()

					Dim OpenFileDialog As New OpenFileDialog

					If My.Computer.FileSystem.DirectoryExists(My.Settings.History_OpenAudioFolder) Then
						OpenFileDialog.InitialDirectory = My.Settings.History_OpenAudioFolder
					Else
						OpenFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyMusic)
					End If

					OpenFileDialog.Filter = MediaTools.Audio_Input
					OpenFileDialog.FilterIndex = 1
					OpenFileDialog.FileName = ""
					OpenFileDialog.CheckFileExists = True
					OpenFileDialog.CheckPathExists = True
					OpenFileDialog.Multiselect = True
					OpenFileDialog.RestoreDirectory = True
					OpenFileDialog.ShowReadOnly = False
					OpenFileDialog.Title = My.Resources.GlobalString.frmMain_frmMain_Load_AddAudioMenu

					AllowToAddFile = False

					If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

						My.Settings.History_OpenAudioFolder = Path.GetDirectoryName(OpenFileDialog.FileName)

						MediaTools.AddFile(OpenFileDialog.FileNames, False)

					End If

					AllowToAddFile = True

				Catch ex As Exception

					AllowToAddFile = True

					'returns the error message

					MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

					LogsForm_Add(ex.Message & My.Resources.GlobalString.frmMain_Result_ & sender.Name, LogsSection.ErrorMsg)

				End Try

			' A sender with this name matches here and does nothing.
			Case "ToolStripMenuItem_VCDSize"

			Case AddDVDMenu.Name, Button_AddDVD.Name
				TrainingMotion.Hide()

				Dim x As New FrmBrowseDisc

				x.Text = My.Resources.GlobalString.frmMain_Buttons_ClickAction_PleaseChooseDVDSource

				If x.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

					' A blank or whitespace-only path is ignored even when the dialog returns OK.
					If Trim(x.SelectedPath) <> "" Then

						MediaTools.AddDVD(x.SelectedPath)

					End If

				End If

			Case AddPhotoMenu.Name, Button_AddPhoto.Name
				Try
					TrainingMotion.Hide()

					Dim OpenFileDialog As New OpenFileDialog

					If My.Computer.FileSystem.DirectoryExists(My.Settings.History_OpenPhotoFolder) Then
						OpenFileDialog.InitialDirectory = My.Settings.History_OpenPhotoFolder
					Else
						OpenFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
					End If

					OpenFileDialog.Filter = MediaTools.Photo_Input
					OpenFileDialog.FilterIndex = 1
					OpenFileDialog.FileName = ""
					OpenFileDialog.CheckFileExists = True
					OpenFileDialog.CheckPathExists = True
					OpenFileDialog.Multiselect = True
					OpenFileDialog.RestoreDirectory = True
					OpenFileDialog.ShowReadOnly = False
					OpenFileDialog.Title = My.Resources.GlobalString.frmMain_frmMain_Load_AddPhotoMenu

					AllowToAddFile = False

					If OpenFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

						My.Settings.History_OpenPhotoFolder = Path.GetDirectoryName(OpenFileDialog.FileName)

						MediaTools.AddFile(OpenFileDialog.FileNames, False)

					End If

					AllowToAddFile = True

				Catch ex As Exception

					AllowToAddFile = True

					'returns the error message

					MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)

					LogsForm_Add(ex.Message & My.Resources.GlobalString.frmMain_Result_ & sender.Name, LogsSection.ErrorMsg)

				End Try

			Case AddURLMenu.Name, Button_AddURL.Name
				TrainingMotion.Hide()

				' Outside admin mode the download window is modal and blocks this form. In admin
				' mode it opens modeless.
				If AdminMode = False Then

					FrmDownload.ShowDialog(Me)

				Else

					FrmDownload.Show()

				End If

			Case AddFolderMenu.Name

				Dim Browse As New FolderBrowserDialog

				Browse.ShowNewFolderButton = False

				' Preselects the same remembered folder that the video dialog uses, and OK
				' overwrites it.
				Browse.SelectedPath = My.Settings.History_OpenFolder

				Browse.Description = My.Resources.GlobalString.frmDVDFormatSetting_Button_OpenOutput_Click_PleaseSelectAFolder

				Try

					AllowToAddFile = False

					If Browse.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

						AllowToAddFile = True

						My.Settings.History_OpenFolder = Browse.SelectedPath

					Else

						AllowToAddFile = True

						' On cancel the handler leaves before any folder scan, with AllowToAddFile
						' already restored.
						Return

					End If

				Catch ex As Exception

					AllowToAddFile = True

					LogsForm_Add(ex.Message & My.Resources.GlobalString.frmMain_Result_ & sender.Name, LogsSection.ErrorMsg)

					Return
				End Try

				' Builds one pattern per known input format key, each followed by the separator
				' AddFolder splits on. For keys avi and mp4 this gives "*.avi_*.mp4_".
				Dim UnauthorizedUploader As String = ""

				For I As Integer = 0 To MediaTools.Dictionary_Input_Format.Count - 1

					UnauthorizedUploader &= "*." & MediaTools.Dictionary_Input_Format.Keys.ElementAtOrDefault(I) & MediaTools.EntrySeparator

				Next

				' When the scan returns an empty list, nothing is passed to AddFile.
				Dim Content As List(Of String) = MediaTools.AddFolder(Browse.SelectedPath, 500L, UnauthorizedUploader)

				If Content.Count > 0 Then
					MediaTools.AddFile(Content.ToArray, False)
				End If

			Case Button_GPlus.Name
				Process.Start(My.Settings.URL_GPlus)

			Case Button_Twitter.Name
				Process.Start(My.Settings.URL_Twitter)

			Case Button_FaceBook.Name
				Process.Start(My.Settings.URL_Facebook)

			Case Button_Pause.Name
				' Flips the pause state, then shows the image for the other action. When paused,
				' the button shows the unpaused image, and the reverse.
				Converter.Paused = Not Converter.Paused

				If Converter.Paused Then

					Button_Pause.Image = My.Resources.out_unpaused

				Else

					Button_Pause.Image = My.Resources.out_pause

				End If

			Case Button_CompanyLogo.Name
				Process.Start(My.Settings.URL_Home)

			Case Button_Convert.Name
				' Does nothing while no conversion is running. The user-cancel flag is set before
				' Cancel is called, so it is already true during the cancel.
				If Converter.IsBusy() Then

					Converter_UserCancelled = True

					Converter.Cancel(False)

					AllowToAddFile = True

				End If

			Case PropertiesMenu.Name
				' Already shown from a row, the window follows the selection by itself; a visible form
				' cannot be shown modally.
				If Not FrmProperties.Visible Then FrmProperties.ShowDialog(Me)

			Case "Button_SourceRefresh"
				' This name is not among the handled controls above; a sender with it only
				' triggers a repaint of the form.
				Me.Refresh()

		End Select

	End Sub

	Private Sub Button_ConvertMore_MouseDown(sender As Object, e As MouseEventArgs) Handles Button_ConvertMore.MouseDown

		Try
			If e.Button = Windows.Forms.MouseButtons.Left Then

				' Hides every entry except the last two. With 7 items DownLimit is 4, so indices
				' 0–4 are hidden and 5–6 stay visible. With fewer than 3 items DownLimit is
				' negative and the loop hides nothing.
				Dim DownLimit As Integer = ConvertToolStripMenuItem.DropDownItems.Count - 3

				Dim I As Integer = 0

				Do While I <= DownLimit

					ConvertToolStripMenuItem.DropDownItems.Item(I).Visible = False

					I += 1

				Loop

				' Detaches the drop-down from its menu item so it can be shown on its own under
				' the button.
				ConvertToolStripMenuItem.DropDown.OwnerItem = Nothing

				' Opens at the button's bottom-left corner, just below it.
				ConvertToolStripMenuItem.DropDown.Show(Button_ConvertMore, New Point(0, Button_ConvertMore.Height))

				' Clears focus from the button after the drop-down opens.
				Me.ActiveControl = Nothing

			End If

		Catch ex As Exception

			LogsForm_Add(ex.Message & My.Resources.Frm_Main_Button_ConvertMore_Click_Event1, LogsSection.ErrorMsg)

		End Try

	End Sub

	Private Sub ActivateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ActivateToolStripMenuItem.Click

		TrainingMotion.Hide()

		' The motion control is hidden first, then activation opens modally over this form.
		FrmActivate.ShowDialog(Me)

	End Sub

End Class
