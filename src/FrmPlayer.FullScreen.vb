Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class FrmPlayer
#Region "~~~ VARIABLES ~~~"

    ' STANDARD PLAYER 
    ' The window's place before full screen, given back on leaving it.
    Dim NormalBounds As Rectangle

    ' FILE VARIABLES
#End Region
    ''' <summary>
    ''' Toggles full screen, treating a borderless window as the full-screen state.
    ''' </summary>
    Private Sub FullSizeScreen()
        Try
            If Me.FormBorderStyle = FormBorderStyle.None Then
                Me.FormBorderStyle = FormBorderStyle.FixedSingle
                Button_FullScreen.Image = My.Resources.player_fullscreen
                MenuPlayerFullScreen.Text = My.Resources.GlobalString.frmPlayer_frmPlayer_Load_FullScreen
                Me.WindowState = FormWindowState.Normal
                Me.MinimumSize = Size.Empty
                Me.Bounds = NormalBounds
                ' Only paused non-image media hides the canvas; images stay shown.
                If (Player.Status = PlayerControl.PlayStatus.Paused) And (Not (MediaTools.GetMediaType(FileList.GetFileData(MediaFileIndex)) = MediaTools.M_MediaType.MediaType_IMAGE)) Then
                    PlayCanvas.Visible = False
                End If
            Else
                ' Remove the border before maximizing so the maximized window fills the screen
                ' without a frame. An X11 window manager keeps a window without a sizable border at
                ' its size, so the screen size is also made its minimum.
                NormalBounds = Me.Bounds
                Me.FormBorderStyle = FormBorderStyle.None
                Me.MinimumSize = Screen.FromControl(Me).Bounds.Size
                Me.WindowState = FormWindowState.Maximized
                Button_FullScreen.Image = My.Resources.player_exit_fullscreen
                MenuPlayerFullScreen.Text = My.Resources.GlobalString.frmPlayer_FullSizeScreen_ExitFullScreen
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message & ": ", LogsSection.ErrorMsg)
        End Try
    End Sub

End Class
