' Keeps the main window's controls in step with the converter and the file list, and handles the
' batch-rename menu, the clear-list button, the rename dropdown and hover recoloring.
' Form_ElementsStatus reads Converter.IsBusy and FileList.Count each time it runs, then switches
' the form between a busy layout and an idle layout. The form only reflects the state as of its
' latest call. The rename handler passes cleaned dialog text to FileList.RenameAll. Each handler
' sends exceptions to LogsForm_Add instead of letting them escape the event.
Imports System.IO
Imports System.Threading
Imports System.Security.Cryptography

Imports BurnLib.OpticalDisc

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Made visible only while the file list is empty (see the end of Form_ElementsStatus), where
    ''' it prompts the user to drag files in.
    ''' </summary>
    Friend WithEvents Panel_DragFile As System.Windows.Forms.Panel
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region "Form Elements"

    ''' <summary>
    ''' One handler serves nine menu items and dispatches on the sender's Name string, reached
    ''' late-bound. There is no Case Else, so an item whose Name matches none of the strings does
    ''' nothing. The first four cases need no input and pass empty strings for both text arguments.
    ''' </summary>
    Private Sub StripMenu_CapitalizeEachWord_Click(ByVal sender As System.Object,
                                                   ByVal e As System.EventArgs) Handles StripMenu_CapitalizeEachWord.Click, StripMenu_SentenceCase.Click, StripMenu_Lowercase.Click, StripMenu_UPPERCASE.Click, StripMenu_Numbers123.Click, StripMenu_AddBeforeName.Click, StripMenu_AddAfterName.Click, StripMenu_Replace.Click, StripMenu_ResetAll.Click
        Try
            Select Case sender.Name
                Case "StripMenu_CapitalizeEachWord"
                    FileList.RenameAll(FileListControl.Rename_All.CapitalizeEachWord, "", "")
                Case "StripMenu_SentenceCase"
                    FileList.RenameAll(FileListControl.Rename_All.SentenceCase, "", "")
                Case "StripMenu_Lowercase"
                    FileList.RenameAll(FileListControl.Rename_All.LowerCase, "", "")
                Case "StripMenu_UPPERCASE"
                    FileList.RenameAll(FileListControl.Rename_All.UpperCase, "", "")
                ' The Numbers, AddBeforeName and AddAfterName cases open the same FrmRename dialog
                ' in a different input style. They apply the rename only when the dialog returns
                ' OK, and only the first text argument is used.
                Case "StripMenu_Numbers123"
                    Dim C_Input As String
                    Dim frmRN As New FrmRename With {.Rename_FormInputStyle = FrmRename.RenameFormInputStyle.RenameToNumber}
                    If (frmRN.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                        C_Input = CleanInput(frmRN.Txt_Input.Text)
                        FileList.RenameAll(FileListControl.Rename_All.Numbers, C_Input, "")
                    End If
                Case "StripMenu_AddBeforeName"
                    Dim C_Input As String
                    Dim frmRN As New FrmRename With {.Rename_FormInputStyle = FrmRename.RenameFormInputStyle.AddBeforeName}
                    If (frmRN.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                        C_Input = CleanInput(frmRN.Txt_Input.Text)
                        FileList.RenameAll(FileListControl.Rename_All.AddBeforeName, C_Input, "")
                    End If
                Case "StripMenu_AddAfterName"
                    Dim C_Input As String
                    Dim frmRN As New FrmRename With {.Rename_FormInputStyle = FrmRename.RenameFormInputStyle.AddAfterName}
                    If (frmRN.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                        C_Input = CleanInput(frmRN.Txt_Input.Text)
                        FileList.RenameAll(FileListControl.Rename_All.AddAfterName, C_Input, "")
                    End If
                ' Replace needs two values, the text to find and its replacement, and both have
                ' double quotes stripped before being passed on.
                Case "StripMenu_Replace"
                    Dim frmRN As New frmReplace
                    Dim C_Input1 As String
                    Dim C_Input2 As String
                    If (frmRN.ShowDialog(Me) = Windows.Forms.DialogResult.OK) Then
                        C_Input1 = CleanInput(frmRN.Txt_Find.Text)
                        C_Input2 = CleanInput(frmRN.Txt_Replace.Text)
                        FileList.RenameAll(FileListControl.Rename_All.Replace, C_Input1, C_Input2)
                    End If
                ' Restores every title to the file-name part of the path that GetMediaInfo returns
                ' for FILENAME_ID. For example, a returned "C:\clips\a.mp4" becomes the title
                ' "a.mp4", with the extension kept. An empty list skips the loop.
                Case "StripMenu_ResetAll"
                    For TitleNumber As Integer = 0 To FileList.Count - 1
                        FileList.SetTitle(TitleNumber, Path.GetFileName(CStr(MediaTools.GetMediaInfo(FileList.GetFileData(TitleNumber), MediaTools.MediaInfoType.FILENAME_ID, ""))))
                    Next
            End Select
        Catch ex As Exception
            ' sender.Text is read late-bound, so the logged message names the menu item whose
            ' action failed.
            LogsForm_Add(ex.Message & " " & sender.Text, LogsSection.ErrorMsg)

        End Try
    End Sub
    ''' <summary>
    ''' Removes every double-quote character, for example turning "My" Clip into My Clip. If StrIn
    ''' is Nothing, Replace throws, the error is logged, and Nothing is returned unchanged.
    ''' </summary>
    Private Function CleanInput(ByVal StrIn As String) As String
        Try
            Return StrIn.Replace("""", "")
        Catch ex As Exception
            LogsForm_Add(ex.Message + " " + StrIn, LogsSection.ErrorMsg)
            Return StrIn
        End Try
    End Function
    Private Sub Button_FileListRemoveAll_Click(ByVal sender As Object, _
                                               ByVal e As System.EventArgs) Handles Button_FileListRemoveAll.Click
        ' Calls RemoveAll only when there is something to remove.
        If FileList.Count > 0 Then
            FileList.RemoveAll()
        End If
    End Sub
    Private Sub Button_FileListSetting_MouseDown(ByVal sender As Object,
                                                 ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button_FileListSetting.MouseDown
        Try
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' The rename dropdown is detached from its menu item so it can be shown on its
                ' own. The point (0, button height) is in the button's coordinates, so the menu
                ' opens just below the button's left edge. Other mouse buttons do nothing.
                StripMenu_RenameAll.DropDown.OwnerItem = Nothing
                StripMenu_RenameAll.DropDown.Show(Button_FileListSetting, New Point(0, Button_FileListSetting.Size.Height))
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message + " (المشكلة في ترتيب الصفوف)", LogsSection.ErrorMsg)
        End Try
    End Sub


    ''' <summary>
    ''' Both branches set visibility and enabled state for the same groups of controls. A control
    ''' added to one branch without being restored in the other keeps its last state after the next
    ''' switch.
    ''' </summary>
    Public Sub Form_ElementsStatus()
        Try
            If Converter.IsBusy Then
                ' In the busy layout the list is locked, and the Convert button becomes a Stop
                ' button that stays enabled so the run can be stopped.
                FileList.Lock(True)
                Button_ConvertMore.Visible = True

                ' ---------- Main Buttons
                Button_Convert.Text = My.Resources.GlobalString.frmMain_Form_ElementsStatus_Stop
                Button_Convert.BackgroundImage = My.Resources.out_stop
                Button_Convert.Refresh()
                Button_Convert.Enabled = True

                ' ---------- Row Pulse
                FileList.PulseColorIndex = 1
                FileList.PulseColorDirection = True
                Timer_RowPulse.Enabled = True

                ' ---------- Out Panel
                Panel_Out.Visible = False
                Panel_Bottom.Visible = True
                ' The panel's Tag stores a CanvasStatus value marking the list as busy. The idle
                ' branch sets it back to List_Idle.
                Panel_FileListMain.Tag = FileListControl.CanvasStatus.List_Busy

                ' ---------- File List
                Label_FileListTotal.Visible = False
                Button_FileListSetting.Visible = False

                ' ---------- Convert Panel
                Button_FileListRemoveAll.Visible = False
                Panel_Progress.Visible = True

                ' ---------- Menu
                For Element_FileList As Integer = 0 To FileToolStripMenuItem.DropDownItems.Count - 1
                    FileToolStripMenuItem.DropDownItems(Element_FileList).Enabled = False
                Next
                For Element_Edit As Integer = 0 To EditToolStripMenuItem.DropDownItems.Count - 1
                    EditToolStripMenuItem.DropDownItems(Element_Edit).Enabled = False
                Next
                ' The bound Count - 4 leaves the last three Convert menu items untouched. With 10
                ' items, indices 0 to 6 are disabled and 7, 8 and 9 keep their state. The idle
                ' loop below uses the same bound.
                For Element_Convert As Integer = 0 To ConvertToolStripMenuItem.DropDownItems.Count - 4
                    ConvertToolStripMenuItem.DropDownItems(Element_Convert).Enabled = False
                Next
                For Element_Help As Integer = 0 To HelpToolStripMenuItem.DropDownItems.Count - 1
                    HelpToolStripMenuItem.DropDownItems(Element_Help).Enabled = False
                Next

                ' ---------- Command Line
                If ActivateToolStripMenuItem.Checked Then
                    ActivateToolStripMenuItem.Enabled = False
                End If

                ' ---------- Main Buttons
                Button_AddFiles.Enabled = False
                Button_AddDVD.Enabled = False
                Button_AddMusic.Enabled = False
                Button_AddPhoto.Enabled = False
                Button_AddURL.Enabled = False
            Else
                ' ---------- Menu
                For Element_FileList As Integer = 0 To FileToolStripMenuItem.DropDownItems.Count - 1
                    FileToolStripMenuItem.DropDownItems(Element_FileList).Enabled = True
                Next
                For Element_Edit As Integer = 0 To EditToolStripMenuItem.DropDownItems.Count - 1
                    EditToolStripMenuItem.DropDownItems(Element_Edit).Enabled = True
                Next
                For Element_Convert As Integer = 0 To ConvertToolStripMenuItem.DropDownItems.Count - 4
                    ConvertToolStripMenuItem.DropDownItems(Element_Convert).Enabled = True
                Next
                For Element_Help As Integer = 0 To HelpToolStripMenuItem.DropDownItems.Count - 1
                    HelpToolStripMenuItem.DropDownItems(Element_Help).Enabled = True
                Next

                ' ---------- Command Line
                If ActivateToolStripMenuItem.Checked Then
                    ActivateToolStripMenuItem.Enabled = True
                End If

                ' ---------- Main Buttons
                Button_AddFiles.Enabled = True
                Button_AddDVD.Enabled = True
                Button_AddMusic.Enabled = True
                Button_AddPhoto.Enabled = True
                Button_AddURL.Enabled = True
                Panel_FileListMain.Tag = FileListControl.CanvasStatus.List_Idle
                Panel_Bottom.Visible = False

                ' ---------- Out Panel
                Panel_Out.Visible = True
                ' Clears any output-button selection left from before.
                OutputButtons("", OutButtonEvent.DeselectAll)

                ' With no items, converting, editing properties and the list buttons are all
                ' disabled. This overrides the Edit items just enabled above.
                If FileList.Count = 0 Then
                    ' ---------- Convert Panel
                    Panel_Convert.Enabled = False

                    ' ---------- Properties
                    PropertiesMenu.Enabled = False

                    ' ---------- File List
                    Button_FileListRemoveAll.Enabled = False
                    Button_FileListSetting.Enabled = False

                    ' ---------- Edit
                    For Element_Edit As Integer = 0 To EditToolStripMenuItem.DropDownItems.Count - 1
                        EditToolStripMenuItem.DropDownItems(Element_Edit).Enabled = False
                    Next
                Else
                    ' ---------- Convert Panel
                    Panel_Convert.Enabled = True

                    ' ---------- Properties
                    PropertiesMenu.Enabled = True

                    ' ---------- File List
                    Button_FileListRemoveAll.Enabled = True
                    Button_FileListSetting.Enabled = True

                    ' ---------- Main Buttons
                    Button_ConvertMore.Visible = False
                    Button_Convert.Text = My.Resources.GlobalString.frmMain_Form_ElementsStatus_Convert
                    Button_Convert.BackgroundImage = My.Resources.out_convert
                    Button_Convert.Enabled = True
                    Button_Convert.Focus()

                    FileList.Lock(False)
                    FileList.ShowMouseHover(-1)

                    ' ---------- Edit
                    For Element_Edit As Integer = 0 To EditToolStripMenuItem.DropDownItems.Count - 1
                        EditToolStripMenuItem.DropDownItems(Element_Edit).Enabled = True
                    Next
                End If

                ' Resets the elapsed time, the progress message and the total progress bar, and
                ' stops the progress timer, so the next run starts from zero.
                ShowElapsedTime(False)
                ShowProgressMessage(My.Resources.GlobalString.frmMain_Form_ElementsStatus_ProgressMessage)
                TotalProgreesbar(0, False)
                Timer_Progress.Enabled = False

                ' ---------- Convert Panel
                Panel_Progress.Visible = False

                ' ---------- File List
                Label_FileListTotal.Visible = True
                Button_FileListSetting.Visible = True
                Button_FileListRemoveAll.Visible = True
            End If

            ' ---------- File List
            If FileList.Count = 1 Then
                Label_FileListTotal.Text = FileList.Count.ToString + " " + My.Resources.GlobalString.frmMain_Form_ElementsStatus_Item
            Else
                Label_FileListTotal.Text = FileList.Count.ToString + " " + My.Resources.GlobalString.frmMain_Form_ElementsStatus_Items
            End If
            Label_FileListTotal.Refresh()

            ' ---------- Training Motion
            If FileList.Count = 0 Then
                Panel_DragFile.Visible = True
            Else
                Panel_DragFile.Visible = False
                TrainingMotion.Hide()
            End If

            ' Lets pending window messages run so the changed controls repaint before control
            ' returns to the caller.
            My.Application.DoEvents()

        Catch ex As Exception
            LogsForm_Add(ex.Message + " (المشكلة في ترتيب البرنامج)", LogsSection.ErrorMsg)
        End Try
    End Sub
    Private Sub FileToolStripMenuItem_MouseEnter(ByVal sender As Object,
                                                 ByVal e As System.EventArgs) Handles FileToolStripMenuItem.MouseEnter, EditToolStripMenuItem.MouseEnter, ConvertToolStripMenuItem.MouseEnter, HelpToolStripMenuItem.MouseEnter, ActivateToolStripMenuItem.MouseEnter
        ' Menu headers turn black while hovered. MouseLeave restores the skin's menu text color.
        sender.ForeColor = Color.Black
    End Sub

    Private Sub FileToolStripMenuItem_MouseLeave(ByVal sender As Object,
                                                 ByVal e As System.EventArgs) Handles FileToolStripMenuItem.MouseLeave, EditToolStripMenuItem.MouseLeave, ConvertToolStripMenuItem.MouseLeave, HelpToolStripMenuItem.MouseLeave, ActivateToolStripMenuItem.MouseLeave
        sender.ForeColor = SkinColors.Color_MenuStripText
    End Sub

    Private Sub Button_AddFiles_MouseEnter(ByVal sender As Object,
                                           ByVal e As System.EventArgs) Handles Button_AddFiles.MouseEnter, Button_AddMusic.MouseEnter, Button_AddDVD.MouseEnter, Button_AddPhoto.MouseEnter, Button_AddURL.MouseEnter

        ' Recolors the icon's skin color to white on hover, and MouseLeave maps white back using
        ' the same argument 50. Each call transforms the current image rather than a stored copy,
        ' so enter and leave must stay paired.
        sender.Image = MediaTools.ReplaceImageColor(CType(sender.Image, Image), SkinColors.Color_ButtonIcon, Color.White, 50)
    End Sub

    Private Sub Button_AddFiles_MouseLeave(ByVal sender As Object,
                                           ByVal e As System.EventArgs) Handles Button_AddFiles.MouseLeave, Button_AddMusic.MouseLeave, Button_AddDVD.MouseLeave, Button_AddPhoto.MouseLeave, Button_AddURL.MouseLeave
        sender.Image = MediaTools.ReplaceImageColor(CType(sender.Image, Image), Color.White, SkinColors.Color_ButtonIcon, 50)
    End Sub

#End Region


End Class
