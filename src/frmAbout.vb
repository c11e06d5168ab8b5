' Shows an about window whose picture fades in over the skin background colour and then reveals
' the policy link and four web buttons. Load scales the resource image to the picture box. The
' first activation starts the fade timer. Each tick raises FadeOpacity and invalidates the box,
' and Paint draws a freshly faded copy of SecondImage made by FadeBitmap. Link and button clicks
' open addresses kept in My.Settings.
Imports System.Drawing.Imaging

Public Class frmAbout
    ''' <summary>
    ''' Set by the timer on a 0 to 1 scale and passed to FadeBitmap as the alpha factor.
    ''' </summary>
    Dim FadeOpacity As Single = 0
    ''' <summary>
    ''' Starts at -30 so that the first 15 ticks (each adding 2) only count up and paint nothing,
    ''' giving a delay before the fade.
    ''' </summary>
    Dim CountNo As Long = -30
    Dim FirstImage As Bitmap
    Dim SecondImage As Bitmap
    Dim FormIsLoaded As Boolean = False

    Private Function FadeBitmap(ByVal bmp As Bitmap, ByVal opacity As Single) As Bitmap
        Try
            Dim bitmapImage As New Bitmap(bmp.Width, bmp.Height, PixelFormat.Format32bppArgb)

            ' Clamps the factor into 0..1, so 1.4 becomes 1 and -0.2 becomes 0.
            opacity = Math.Max(0, Math.Min(opacity, 1))

            Dim attributes As New ImageAttributes()

            Using attributes

                Dim colormatrix As New System.Drawing.Imaging.ColorMatrix()
                ' The other matrix entries stay at identity, so colours are unchanged and only
                ' alpha is multiplied; 0.5 halves every pixel's alpha.
                colormatrix.Matrix33 = opacity

                attributes.SetColorMatrix(colormatrix)

                ' The three points mark the upper-left, upper-right and lower-left corners of the
                ' target, matching the source size so nothing is scaled.
                Dim destinationPoints As PointF() = New PointF() _
                {New Point(0, 0), New Point(bmp.Width, 0), New Point( _
                0, bmp.Height)}


                Using g As Graphics = Graphics.FromImage(bitmapImage)
                    g.DrawImage(bmp, destinationPoints, New RectangleF( _
                        Point.Empty, bmp.Size), GraphicsUnit.Pixel, _
                        attributes)
                End Using

            End Using

            ' The caller owns the returned bitmap and must dispose it, as Paint does with Using.
            Return bitmapImage
        Catch ex As Exception
            LogsForm_Add(ex.Message + ", in: FadeBitmap", LogsSection.ErrorMsg)
            Return Nothing
        End Try
    End Function

    Private Sub PictureBox_About_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PictureBox_About.Paint
        Try
            If FadeOpacity < 100 Then
                If FirstImage IsNot Nothing Then
                    e.Graphics.DrawImageUnscaled(FirstImage, Point.Empty)
                End If
            End If

            If FadeOpacity > 0 Then
                If SecondImage IsNot Nothing Then
                    ' A new faded bitmap is built on every paint and disposed right after drawing.
                    Using resultBitmap As Bitmap = FadeBitmap(SecondImage, FadeOpacity)
                        e.Graphics.DrawImageUnscaled(resultBitmap, Point.Empty)
                    End Using
                End If
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message + ", in: Painting", LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub Timer_Fade_Tick(sender As Object, e As EventArgs) Handles Timer_Fade.Tick
        ' Trace: -30 reaches 0 after 15 ticks; tick 16 gives CountNo 2 and opacity 0.02; tick 65
        ' gives 100 and full opacity.
        CountNo += 2
        If CountNo <= 0 Then Exit Sub
        ' The / operator divides as floating point, so 50 gives 0.5 rather than 0.
        FadeOpacity = CountNo / 100
        PictureBox_About.Invalidate()
        If CountNo >= 100 Then
            Timer_Fade.Enabled = False
            Label_EULA.Visible = True
            Button_FaceBook.Visible = True
            Button_GPlus.Visible = True
            Button_Twitter.Visible = True
            Button_Site.Visible = True
        End If
    End Sub

    Private Sub Label_EULA_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles Label_EULA.LinkClicked
        Process.Start(My.Settings.URL_Policy)
    End Sub

    Private Sub FrmAbout_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        SecondImage.Dispose()
        If e.CloseReason = CloseReason.UserClosing Then
            MyBase.Dispose()
        End If
    End Sub

    Private Sub FrmAbout_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub FrmAbout_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        ' Activated fires on every activation, so the flag makes the fade start only once.
        If Not FormIsLoaded Then
            ' Processes pending messages so the form is drawn before the timer starts.
            My.Application.DoEvents()
            FormIsLoaded = True
            Timer_Fade.Enabled = True
        End If
    End Sub

    Private Sub FrmAbout_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = My.Resources.GlobalString.frmMain_frmMain_Load_About

        Me.BackColor = SkinColors.Color_Button
        PictureBox_About.BackColor = SkinColors.Color_Button

        FirstImage = Nothing
        ' Makes a copy of the resource resized to the picture box, so Paint can draw it unscaled
        ' at the origin.
        SecondImage = New Bitmap(My.Resources.about, PictureBox_About.Size)

        PictureBox_About.Refresh()

        Button_GPlus.BackColor = Color.FromArgb(214, 45, 32)
        Button_Twitter.BackColor = Color.FromArgb(85, 172, 238)
        Button_FaceBook.BackColor = Color.FromArgb(59, 89, 152)

        Button_Site.FlatAppearance.MouseOverBackColor = SkinColors.Color_ButtonMouseOver
        Button_Site.FlatAppearance.MouseDownBackColor = SkinColors.Color_ButtonMouseDown
    End Sub

    Private Sub Button_FaceBook_Click(sender As Object, e As EventArgs) Handles Button_FaceBook.Click, Button_Site.Click, Button_GPlus.Click, Button_Twitter.Click
        ' One handler serves all four buttons and chooses the address by the sender's Name.
        Select Case sender.Name
            Case Button_FaceBook.Name
                Process.Start(My.Settings.URL_Facebook)
            Case Button_Twitter.Name
                Process.Start(My.Settings.URL_Twitter)
            Case Button_GPlus.Name
                Process.Start(My.Settings.URL_GPlus)
            Case Button_Site.Name
                Process.Start(My.Settings.URL_Home)
        End Select
    End Sub
End Class
