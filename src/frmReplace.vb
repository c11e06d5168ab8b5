' Collects a find string and a replace string and reports the user's choice by setting
' DialogResult to OK or Cancel. Keystrokes for path-reserved characters, spaces and underscores
' are discarded in both boxes, and a timer keeps the Replace button enabled only while both boxes
' hold non-blank text.
Imports System.Windows.Forms
Public Class frmReplace
    Private Sub FrmRename_Replace_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Only a UserClosing close disposes the form here.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Dispose()
        End If
    End Sub
    Private Sub FrmRename_Replace_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub FrmRename_Replace_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ReplaceMenu
        Me.Cmd_Cancel.Text = My.Resources.GlobalString.frmActivate_frmActivateKey_Load_Cancel
        Me.Cmd_Replace.Text = My.Resources.GlobalString.frmMain_frmMain_Load_ReplaceMenu
        Me.Label_Find.Text = My.Resources.GlobalString.frmReplace_frmRename_Replace_Load_FindWhat & ":"
        Me.Label_Replace.Text = My.Resources.GlobalString.frmReplace_frmRename_Replace_Load_ReplaceWith & ":"
        ' Starts the polling that sets the Replace button's state.
        Me.Timer_CheckEmptyTxt.Enabled = True
    End Sub

    Private Sub Cmd_Cancel_Click(sender As Object, e As EventArgs) Handles Cmd_Cancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub Txt_Find_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_Find.KeyPress
        ' CleanInput returns an empty string only for a filtered character, so '?' is swallowed
        ' while 'a' or Backspace passes through.
        If CleanInput(e.KeyChar) = "" Then
            e.Handled = True
        End If
    End Sub

    Private Sub Txt_Replace_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Txt_Replace.KeyPress
        If CleanInput(e.KeyChar) = "" Then
            e.Handled = True
        End If
    End Sub

    Private Sub Cmd_Replace_Click(sender As Object, e As EventArgs) Handles Cmd_Replace.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub Timer_CheckEmptyTxt_Tick(sender As Object, e As EventArgs) Handles Timer_CheckEmptyTxt.Tick
        ' Trim makes whitespace-only text count as empty: Find "a" with Replace " " keeps the
        ' button disabled.
        If Not Trim(Txt_Find.Text) = "" And Not Trim(Txt_Replace.Text) = "" Then
            Cmd_Replace.Enabled = True
        Else
            Cmd_Replace.Enabled = False
        End If
    End Sub

    Private Function CleanInput(ByVal StrIn As String) As String
        ' The class removes \ / : * ? " < > | space and underscore; the doubled quote is one quote
        ' in a VB literal.
        Return System.Text.RegularExpressions.Regex.Replace(StrIn, "[\/:*?"" <>| _]", "")
    End Function
End Class
