' Drives the player window's life cycle, key handling and speed menu. Load resets the loaded flag,
' builds the PlayerControl on PlayCanvas and localises the menu captions. Shown then asks for
' focus, and the first Activated reads the current media file. Closing stops and disposes the
' player after halting the timers, and removes the slide-show temp folder. The flag keeps the file
' read to one per load, and every handler that touches Player relies on Load having created it.
Imports System.Drawing.Drawing2D
Imports System.Linq.Expressions
Imports System.Windows

Partial Public Class FrmPlayer
    Inherits System.Windows.Forms.Form

    Private Sub FrmPlayer_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' False compares equal to 0, so the file is read only on the first activation after Load,
        ' and later activations leave it alone.
        If FormIsLoaded = 0 Then
            ' Lets pending window messages, such as the first paint, run before the file read
            ' starts.
            My.Application.DoEvents()
            FormIsLoaded = True
            ReadFileInfo(MediaFileIndex)
        End If
    End Sub

    ' An X11 window manager does not give the focus to a new window kept out of the taskbar, so
    ' the form asks for it once shown; Activated then loads the file.
    Private Sub FrmPlayer_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Activate()
    End Sub

    Private Sub FrmPlayer_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub FrmPlayer_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Clears the flag so that the next Activated reads the file.
        FormIsLoaded = False

        Button_Mute.Text = ""

        Me.BackColor = SkinColors.Color_Form

        ' Every other handler here calls into Player, so it must exist before any of them run.
        Player = New PlayerControl(PlayCanvas)

        '------------- Menu Top --------------------

        MenuPlayerFullScreen.Text = My.Resources.GlobalString.frmPlayer_frmPlayer_Load_FullScreen
        MenuPlayerSpeed.Text = My.Resources.GlobalString.frmPlayer_frmPlayer_Load_Speed
        MenuPlayerAspectRatio.Text = My.Resources.GlobalString.frmPlayer_frmPlayer_Load_AspectRatio
        MenuPlayerLanguage.Text = My.Resources.GlobalString.frmPlayer_frmPlayer_Load_AudioLanguages
        ViewToolStripMenuFitToWindow.Text = My.Resources.GlobalString.frmPlayer_frmPlayer_Load_FitToWindow
        ToolStripMenuSpeedSlow.Text = My.Resources.GlobalString.frmPlayer_frmPlayer_Load_Slow
        MenuPlayerSubtitle.Text = My.Resources.GlobalString.FileListControl_Add_Subtitles
        MenuPlayerView.Text = My.Resources.GlobalString.frmPlayer_frmPlayer_Load_View
        ToolStripMenuSpeedNormal.Text = My.Resources.GlobalString.frmMain_frmMain_Load_Normal
        ToolStripMenuSpeedFast.Text = My.Resources.GlobalString.frmPlayer_frmPlayer_Load_Fast
        ToolStripMenuAspectPanscan.Text = My.Resources.GlobalString.frmPlayer_frmPlayer_Load_PanScan
        ToolStripMenuAspectAuto.Text = My.Resources.GlobalString.frmPlayer_frmPlayer_Load_Auto
        ViewToolStripMenuActualSize.Text = My.Resources.GlobalString.frmPlayer_frmPlayer_Load_ActualSize

        '-------------------------------------------

    End Sub

    Private Sub FrmPlayer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Try

            ' The player is stopped and the timers are halted before Dispose, so that no tick can
            ' reach a disposed player.
            Player.StopPlayer()

            TimerGetPos.Enabled = False
            Timer_SetPos.Enabled = False
            Timer_CmdReadLine.Enabled = False

            Player.Dispose()

            My.Application.DoEvents()
            ' The temp folder is deleted only when a slide-show file name is set. The path is then
            ' cleared so that later code does not use the deleted folder.
            If Media_SlideShowFileName <> "" Then
                If My.Computer.FileSystem.DirectoryExists(MainModule.TempFolder) Then
                    My.Computer.FileSystem.DeleteDirectory(MainModule.TempFolder, FileIO.DeleteDirectoryOption.DeleteAllContents)
                End If
                MainModule.TempFolder = ""
            End If

        Catch ex As Exception
        End Try

    End Sub

    Private Sub FrmPlayer_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        Try

            Dim key As Keys = e.KeyCode

            If key = Keys.Escape Then
                ' Escape only leaves full screen. It does nothing while the form still has a
                ' border.
                If Me.FormBorderStyle = FormBorderStyle.None Then
                    FullSizeScreen()
                End If
            ElseIf key = Keys.F Then
                ' Only Alt alone counts, so Ctrl+Alt+F is ignored.
                If e.Modifiers = Keys.Alt Then
                    FullSizeScreen()
                End If
            End If

        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & "", MainModule.LogsSection.ErrorMsg)
        End Try

    End Sub

    Private Sub MenuPlayerFullScreen_Click(sender As Object, e As EventArgs) Handles MenuPlayerFullScreen.Click

        FullSizeScreen()

    End Sub

    ''' <summary>
    ''' One handler serves all three speed items. Outside playback it changes neither the check
    ''' marks nor the speed.
    ''' </summary>
    Private Sub ToolStripMenuSpeedSlow_Click(sender As Object, e As EventArgs) Handles ToolStripMenuSpeedSlow.Click, ToolStripMenuSpeedNormal.Click, ToolStripMenuSpeedFast.Click

        If Player.Status = PlayerControl.PlayStatus.Playing Then

            Try

                ' All three marks are cleared and the chosen one is then set, so exactly one item
                ' stays checked.
                ToolStripMenuSpeedSlow.Checked = False
                ToolStripMenuSpeedNormal.Checked = False
                ToolStripMenuSpeedFast.Checked = False

                ' The sender is matched by its Name through a late-bound call on Object.
                Select Case sender.Name
                    Case ToolStripMenuSpeedSlow.Name
                        ToolStripMenuSpeedSlow.Checked = True
                        Player.Speed = PlayerControl.SpeedMode.Low

                    Case ToolStripMenuSpeedNormal.Name
                        ToolStripMenuSpeedNormal.Checked = True
                        Player.Speed = PlayerControl.SpeedMode.Normal

                    Case ToolStripMenuSpeedFast.Name
                        ToolStripMenuSpeedFast.Checked = True
                        Player.Speed = PlayerControl.SpeedMode.Fast
                End Select

            Catch ex As Exception
                MainModule.LogsForm_Add(ex.Message & "", MainModule.LogsSection.ErrorMsg)
            End Try

        End If

    End Sub

End Class
