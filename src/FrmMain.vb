' Main window of the converter. The first Activated event applies the skin colors, sets the title
' from the license state, turns on the update timer if enabled and checks the save folder. Files
' dragged onto the form or its inner controls go to MediaTools.AddFile, but only in Start mode and
' while no conversion runs. Closing either asks to cancel a running conversion or simply stops the
' converter, then wipes temp files, disposes both components and shows the offer dialog.
Imports System.IO

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Variables"

    'Components from Converter_Context:
    Dim Converter As ConverterControl
    ''' <summary>
    ''' Started on first activation, hidden on every accepted DragEnter and disposed when the form
    ''' closes.
    ''' </summary>
    Dim TrainingMotion As TrainingMotionImage

    'Converter variables:
    Dim Converter_FileIndex As Integer = -1
    Dim Converter_UserCancelled As Boolean = False

    ''' <summary>
    ''' Activated fires each time the window regains focus, so this flag keeps the one-time setup
    ''' from running again.
    ''' </summary>
    Dim FormIsLoaded As Boolean = False

    'Other variables
    Dim ElapsedTime As Long = 0
    Dim TotalProgressPercent As Integer = 0
    Dim OutSelectedButton As String = ""

#End Region

    Public Sub New()
        InitializeComponent()
        ' Drag events don't pass from a control to its parent, so every control a drop can land
        ' on accepts it.
        For Each DropTarget As Control In New Control() {Me, Panel_FileList, Panel_FileListMain, Panel_DragFile, Label_DragInstruction, PictureBox_Training1}
            DropTarget.AllowDrop = True
        Next
    End Sub

#Region "Events"

    Private Sub FrmMain_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            If Not FormIsLoaded Then
                Form_ElementsStatus()
                ' The flag is set before the remaining setup steps, so if any later step throws,
                ' the error is logged and the setup is not retried on the next activation.
                FormIsLoaded = True

                'Change the color resource:
                SkinColors.SkinColor_Update(Me)
                ' Runs after SkinColor_Update so it uses the updated Color_ButtonIcon, and because
                ' it sits inside the one-time block, each icon is recolored only once.
                Button_AddFiles.Image = MediaTools.ReplaceImageColor(Button_AddFiles.Image, Color.White, SkinColors.Color_ButtonIcon, 50)
                Button_AddDVD.Image = MediaTools.ReplaceImageColor(Button_AddDVD.Image, Color.White, SkinColors.Color_ButtonIcon, 50)
                Button_AddMusic.Image = MediaTools.ReplaceImageColor(Button_AddMusic.Image, Color.White, SkinColors.Color_ButtonIcon, 50)

                Button_AddPhoto.Image = MediaTools.ReplaceImageColor(Button_AddPhoto.Image, Color.White, SkinColors.Color_ButtonIcon, 50)
                Button_AddURL.Image = MediaTools.ReplaceImageColor(Button_AddURL.Image, Color.White, SkinColors.Color_ButtonIcon, 50)

                ' The stored license state decides both the title suffix and whether the Activate
                ' menu item shows.
                VideoConverterPro.Activate.App_IsActivated = VideoConverterPro.Activate.IsAppActivated()

                If VideoConverterPro.Activate.App_IsActivated = VideoConverterPro.Activate.LicenseReportType.Activated Then
                    Me.Text = My.Settings.App_Activated_Title
                    ActivateToolStripMenuItem.Visible = False
                Else
                    Me.Text = My.Settings.App_Activated_Title & " - " & My.Resources.GlobalString.AppNonActivated & " "
                    ActivateToolStripMenuItem.Visible = True
                End If

                If AdminMode = True Then
                    Me.Text = Me.Text & "* ADMIN MODE *"
                End If

                ' The setting is stored as text, so only the exact string "True" enables the
                ' timer.
                If My.Settings.Setting_AutomaticallyCheckUpdate = "True" Then
                    Timer_CheckUpdate.Enabled = True
                End If

                ' An empty or missing folder falls back to the user's Videos folder, so the saved
                ' folder always points at an existing directory after this check.
                If My.Settings.History_SaveVideoFolder = "" Or Not My.Computer.FileSystem.DirectoryExists(My.Settings.History_SaveVideoFolder) Then
                    My.Settings.History_SaveVideoFolder = Environment.GetFolderPath(Environment.SpecialFolder.MyVideos)
                End If

                TrainingMotion.Start(-1)
                ' Lets pending window messages run before focus moves to the Add Files button.
                My.Application.DoEvents()
                Button_AddFiles.Select()
            End If
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.ToString & "", LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub FrmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            If Converter.IsBusy Then
                ' Answering No keeps the form open, and Exit Sub skips the temp wipe and disposal
                ' so the running conversion keeps its resources.
                If Converter.Cancel(True) = Windows.Forms.DialogResult.No Then e.Cancel = True : Exit Sub
            Else
                'The program isn't converting. Only close it...
                Converter.Cancel(False)
            End If

            Converter.Clear_Temp(ConverterControl.ClearTempPart.Wipe)
            TrainingMotion.Dispose()
            Converter.Dispose()

            ' Shown modally with this form as owner, so closing waits until the dialog is
            ' dismissed.
            My.Forms.frmNewOffer.ShowDialog(Me)

            If My.Settings.SendReport = "True" Then MainModule.SendReport()

        Catch ex As Exception
            MainModule.LogsForm_Add(ex.ToString & "", LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub ExitMenu_Click(sender As Object, e As EventArgs) Handles ExitMenu.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Raises every time when you drag a file(s) with the mouse. This event is used to add file(s) in the list.
    ''' </summary>
    Private Sub FrmMain_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop, Panel_FileList.DragDrop, Panel_FileListMain.DragDrop, Panel_DragFile.DragDrop, Label_DragInstruction.DragDrop, PictureBox_Training1.DragDrop
        Try
            If AllowToAddFile Then
                ' And does not short-circuit, so Converter.IsBusy is read even when the mode is
                ' not Start.
                If DirectCast(My.Application, MyApplication).Mode = MyApplication.ApplicationMode.Start And Not Converter.IsBusy Then

                    Dim LocalFilePath() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
                    ' Only the first dropped path is tested; if it is a folder, any other dropped
                    ' items are ignored.
                    If (File.GetAttributes(LocalFilePath(0)) And FileAttributes.Directory) = FileAttributes.Directory Then
                        Dim InputFiles As String = ""
                        ' Builds a pattern list such as "*.mp4_*.avi_" from the input format keys,
                        ' each followed by the separator AddFolder splits on.
                        For i = 0 To MediaTools.Dictionary_Input_Format.Count - 1
                            InputFiles &= "*." & MediaTools.Dictionary_Input_Format.Keys(i) & MediaTools.EntrySeparator
                        Next
                        Dim FolderFile As List(Of String) = MediaTools.AddFolder(LocalFilePath(0), 500, InputFiles)
                        ' AddFile is skipped when the folder search finds no matching files.
                        If FolderFile.Count > 0 Then MediaTools.AddFile(FolderFile.ToArray, False)
                    Else
                        MediaTools.AddFile(CType(e.Data.GetData(DataFormats.FileDrop), String()), False)
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Raises every time when you drag a file(s) with the mouse.
    ''' </summary>
    Private Sub FrmMain_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter, Panel_FileList.DragEnter, Panel_FileListMain.DragEnter, Panel_DragFile.DragEnter, Label_DragInstruction.DragEnter, PictureBox_Training1.DragEnter
        Try
            If AllowToAddFile Then
                TrainingMotion.Hide()
                ' Effect is set to Copy only for file drops; any other data keeps the default
                ' effect and is refused. The training image is hidden either way.
                If CType(e.Data, IDataObject).GetDataPresent(DataFormats.FileDrop) Then
                    e.Effect = DragDropEffects.Copy
                End If
            End If
        Catch ex As Exception
            LogsForm_Add(ex.ToString & "", LogsSection.ErrorMsg)
        End Try

    End Sub

    Private Sub FrmMain_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' In admin mode, F12 opens the log window, and BringToFront raises it even if it was
        ' already open.
        If e.KeyCode = Keys.F12 And AdminMode Then
            My.Forms.frmLogs.Show()
            My.Forms.frmLogs.BringToFront()
        End If

        ' Every key, F12 included, is also passed to FileList.
        FileList.WhenKeyPressed(e)
    End Sub

    Private Sub FrmMain_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp

    End Sub

    Private Sub FrmMain_MouseEnter(sender As Object, e As EventArgs) Handles Me.MouseEnter
        FileList.ShowMouseHover(-1)
    End Sub

#End Region

End Class
