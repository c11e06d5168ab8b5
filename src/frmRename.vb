' Modal dialog that asks for one line of text for a rename: text to add after or before a name, or
' a starting number. The caller sets Rename_FormInputStyle before showing the form. Load picks
' captions by that style, KeyPress filters keystrokes by the same style, and a timer keeps OK
' disabled while the trimmed text is blank. Enter, OK or Cancel end the dialog by setting
' DialogResult.
Imports System.Text.RegularExpressions

Public Class FrmRename
    Public Enum RenameFormInputStyle
        AddAfterName = 0
        AddBeforeName = 1
        RenameToNumber = 2
    End Enum
    ''' <summary>
    ''' Read by both Load and KeyPress, so it must be set before the form loads; if it is never set
    ''' it stays AddAfterName, the enum's zero value.
    ''' </summary>
    Public Rename_FormInputStyle As RenameFormInputStyle
    Private Sub FrmRename_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Only a user close disposes here; other close reasons leave disposal to whoever showed
        ' the form.
        If e.CloseReason = CloseReason.UserClosing Then Dispose()
    End Sub
    Private Sub FrmRename_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
    Private Sub FrmRename_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The two Add styles share the button and label text and differ only in the window
        ' caption.
        Select Case Rename_FormInputStyle
            Case RenameFormInputStyle.AddAfterName
                Me.Text = My.Resources.GlobalString.frmMain_frmMain_Load_AddAfterNameMenu
                Cmd_OK.Text = My.Resources.GlobalString.frmEditSlideShow_frmEditSlideShow_Load_Add
                Label_Title.Text = My.Resources.GlobalString.frmRename_frmRename_Load_Text + ""
            Case RenameFormInputStyle.AddBeforeName
                Me.Text = My.Resources.GlobalString.frmMain_frmMain_Load_AddBeforeNameMenu
                Cmd_OK.Text = My.Resources.GlobalString.frmEditSlideShow_frmEditSlideShow_Load_Add
                Label_Title.Text = My.Resources.GlobalString.frmRename_frmRename_Load_Text + ""
            Case RenameFormInputStyle.RenameToNumber
                Me.Text = My.Resources.GlobalString.frmMain_frmMain_Load_Numbers123Menu
                Cmd_OK.Text = My.Resources.GlobalString.frmMain_frmMain_Load_RenameMenu
                Label_Title.Text = My.Resources.GlobalString.frmRename_frmRename_Load_StartAt + ""
        End Select
        Cmd_Cancel.Text = My.Resources.GlobalString.frmActivate_frmActivateKey_Load_Cancel
        ' Starting the timer here makes the OK button track the input from the first tick.
        Timer_CheckEmptyTxt.Enabled = True

    End Sub

    Private Sub Txt_Input_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Txt_Input.KeyPress
        Try
            Select Case Rename_FormInputStyle
                ' Control characters such as Backspace and Enter still pass, so editing works and
                ' Enter reaches the check below; "7" is accepted and "a" is swallowed.
                Case RenameFormInputStyle.RenameToNumber
                    ' Only numbers allowed
                    If Char.IsDigit(e.KeyChar) = False And Char.IsControl(e.KeyChar) = False Then e.Handled = True
                ' CleanInput returns an empty string only for a backslash, so only that key is
                ' dropped.
                Case Else
                    'Don't allow backslash
                    If CleanInput(CStr(e.KeyChar)) = "" Then e.Handled = True
            End Select
            ' Setting DialogResult closes the modal dialog with OK. This happens only when the
            ' text is not empty.
            If e.KeyChar = vbCr AndAlso Trim(Txt_Input.Text) <> "" Then Me.DialogResult = DialogResult.OK
        Catch ex As System.Exception
            ' The error is logged and not rethrown, so a keystroke never raises out of this
            ' handler.
            LogsForm_Add(ex.Message + "Txt_Input_KeyPress: ", LogsSection.ErrorMsg)
        End Try
    End Sub

    'OK button
    Private Sub Cmd_OK_Click(sender As Object, e As EventArgs) Handles Cmd_OK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Cmd_Cancel_Click(sender As Object, e As EventArgs) Handles Cmd_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub


    ''' <summary>
    ''' Whitespace-only text counts as empty, so "  " keeps OK disabled.
    ''' </summary>
    Private Sub Timer_CheckEmptyTxt_Tick(sender As Object, e As EventArgs) Handles Timer_CheckEmptyTxt.Tick
        If Trim(Txt_Input.Text) = "" Then
            Cmd_OK.Enabled = False
            Exit Sub
        End If
        Cmd_OK.Enabled = True
    End Sub
    ''' <summary>
    ''' This function will replace all backslash in FileName
    ''' </summary>
    ''' <param name="StrIn">path string</param>
    ''' <returns>return without backslash path string</returns>
    ''' <remarks></remarks>
    Private Function CleanInput(ByVal StrIn As String) As String
        ' Replace invalid characters with empty strings.
        Return Regex.Replace(StrIn, "[\\]", "")
    End Function
End Class
