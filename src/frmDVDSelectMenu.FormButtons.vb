' Runs the dialog where the user picks a DVD menu template from a strip of thumbnails, can attach
' a background picture and background music, and confirms or cancels. Load applies the skin and
' localized texts; the first Activated builds the thumbnails and copies
' MainModule.SelectedDVDMenuSource into Current_TemplateSource. Every later edit rewrites that
' working copy through MediaTools.SetDVDMenuDesignTag and redraws with CreateMenuPreview. Only the
' OK path writes the copy back to MainModule, together with a screenshot of Panel_Main. The two
' browse buttons keep their state in Tag ("nothing" or "remove"), and the OK handler reads that
' state.
Partial Public Class frmDVDSelectMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the skin and the localized captions and tooltips; the two text boxes are set again in
    ''' Activated when the form is first shown.
    ''' </summary>
    Private Sub FrmDVDSelectMenu_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        SkinColors.SkinColor_Update(Me)

        Me.Button_BackgroundBrowse.FlatAppearance.BorderSize = 0
        Me.Button_MusicBrowse.FlatAppearance.BorderSize = 0

        Me.Text = My.Resources.GlobalString.frmDVDSelectMenu_frmDVDSelectMenu_Load_DVDMenu
        Me.Button_OK.Text = My.Resources.GlobalString.frmDVDSelectMenu_frmDVDSelectMenu_Load_OK
        Me.Button_Cancel.Text = My.Resources.GlobalString.frmActivate_frmActivateKey_Load_Cancel
        Me.CheckBox_DVDTitle.Text = My.Resources.GlobalString.frmDVDSelectMenu_frmDVDSelectMenu_Load_EnabledDVDTitle
        Me.CheckBox_VideoTitle.Text = My.Resources.GlobalString.frmDVDSelectMenu_frmDVDSelectMenu_Load_EnabledVideoTitle

        Me.ToolTip_DVDMenu.SetToolTip(Me.Button_VideoTitleFont, My.Resources.GlobalString.frmDVDSelectMenu_frmDVDSelectMenu_Load_Font)
        Me.ToolTip_DVDMenu.SetToolTip(Me.Button_VideoTitleColor, My.Resources.GlobalString.frmDVDSelectMenu_frmDVDSelectMenu_Load_FontColor)
        Me.ToolTip_DVDMenu.SetToolTip(Me.Button_DVDTitleFont, My.Resources.GlobalString.frmDVDSelectMenu_frmDVDSelectMenu_Load_Font)
        Me.ToolTip_DVDMenu.SetToolTip(Me.Button_DVDTitleColor, My.Resources.GlobalString.frmDVDSelectMenu_frmDVDSelectMenu_Load_FontColor)
        Me.TextBox_Background.Text = My.Resources.GlobalString.frmDVDSelectMenu_frmDVDSelectMenu_Load_ChangeBackgroundPicture
        Me.TextBox_Music.Text = My.Resources.GlobalString.frmDVDSelectMenu_frmDVDSelectMenu_Load_AddBackgroundMusic
    End Sub

    Private Sub FrmDVDSelectMenu_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' Activated fires each time the form regains focus, for example after a file dialog
        ' closes, so the flag keeps this setup and the thumbnail list from running more than once.
        If Me.FormIsLoaded = False Then
            ' Tag "nothing" means no file is attached; the browse handlers switch it to "remove"
            ' once a file is chosen, and the OK handler checks for that value.
            Me.Button_BackgroundBrowse.Tag = "nothing"
            Me.Button_BackgroundBrowse.Image = My.Resources.Resources.dvd_menu_add
            Me.Button_BackgroundBrowse.BackColor = SkinColors.Color_Button_Add
            Me.TextBox_Background.Text = My.Resources.GlobalString.frmDVDSelectMenu_frmDVDSelectMenu_Load_ChangeBackgroundPicture

            Me.Button_MusicBrowse.Tag = "nothing"
            Me.Button_MusicBrowse.Image = My.Resources.Resources.dvd_menu_add
            Me.Button_MusicBrowse.BackColor = SkinColors.Color_Button_Add
            Me.TextBox_Music.Text = My.Resources.GlobalString.frmDVDSelectMenu_frmDVDSelectMenu_Load_AddBackgroundMusic

            ' Edits go to this working copy, and MainModule.SelectedDVDMenuSource is assigned only
            ' in the OK case, so closing any other way leaves the stored selection as it was.
            Me.Current_TemplateSource = MainModule.SelectedDVDMenuSource

            Me.TotalTitle = MainModule.FileList.Count()

            ' The flow panel places children in the order they are added, so the order of these
            ' calls is the order the user sees.
            Me.AddDVDMenuThumbnail("NOMENU1")
            Me.AddDVDMenuThumbnail("NOMENU2")
            Me.AddDVDMenuThumbnail("NOMENU3")
            Me.AddDVDMenuThumbnail("NOMENU4")
            Me.AddDVDMenuThumbnail("NOMENU5")

            Me.AddDVDMenuThumbnail("WANDERLUST1")
            Me.AddDVDMenuThumbnail("WANDERLUST2")
            Me.AddDVDMenuThumbnail("WANDERLUST3")

            Me.AddDVDMenuThumbnail("MELODY1")
            Me.AddDVDMenuThumbnail("MELODY2")
            Me.AddDVDMenuThumbnail("MELODY3")

            Me.AddDVDMenuThumbnail("AURORA1")
            Me.AddDVDMenuThumbnail("AURORA2")
            Me.AddDVDMenuThumbnail("AURORA3")

            Me.AddDVDMenuThumbnail("BLACKNWHITE")

            Me.Button_DVDTitleFont.Image = My.Resources.Resources.dvd_menu_font
            Me.Button_VideoTitleFont.Image = My.Resources.Resources.dvd_menu_font
            Me.Button_DVDTitleColor.Image = My.Resources.Resources.dvd_menu_color
            Me.Button_VideoTitleColor.Image = My.Resources.Resources.dvd_menu_color

            ' Runs after all thumbnails exist. "NOMENU2" is passed as the fallback for when the
            ' source carries no MenuTemplate tag; with no source held yet the template is read.
            Me.SelectDVDMenuThumbnail(MediaTools.GetDVDMenuDesignTag(Me.Current_TemplateSource, My.Resources.ResourceDVDTag.MenuTemplate, "NOMENU2"), Me.Current_TemplateSource = "")

            ' Only admin mode shows the template creation panel and its button.
            If MainModule.AdminMode Then
                Me.Panel_CreateMenu.Visible = True
                Me.Button_Create.Visible = True
            Else
                Me.Panel_CreateMenu.Visible = False
                Me.Button_Create.Visible = False
            End If

            Me.FormIsLoaded = True
        End If
    End Sub

    Private Sub FrmDVDSelectMenu_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Collection is forced only when the user closes the form, not when the form closes for
        ' other reasons.
        If e.CloseReason = CloseReason.UserClosing Then
            GC.Collect()
        End If
    End Sub

    Private Sub FrmDVDSelectMenu_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Empties the preview panel and the thumbnail strip before the form goes away.
        Me.Panel_Main.Controls.Clear()
        Me.FlowLayoutPanel1.Controls.Clear()
    End Sub

    Private Sub FrmDVDSelectMenu_KeyDown(ByVal sender As Object, ByVal e As Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Shared by OK and Create and split by the sender's Tag string, so a button's Tag must be
    ''' exactly "OK", "Create" or "Screenshot" for anything to happen.
    ''' </summary>
    Private Sub Button_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_OK.Click, Button_Create.Click
        Select Case sender.Tag
            Case "OK"
                ' Hides the label editor before Panel_Main is captured further down.
                Me.HideLabelTextEditor()

                ' The text boxes hold real paths only while the buttons are in the "remove" state,
                ' so the paths are written into the template only then.
                If Me.Button_BackgroundBrowse.Tag = "remove" Then
                    Me.Current_TemplateSource = MediaTools.SetDVDMenuDesignTag(Me.Current_TemplateSource, My.Resources.ResourceDVDTag.BackgroundPicture, Me.TextBox_Background.Text)
                End If
                If Me.Button_MusicBrowse.Tag = "remove" Then
                    Me.Current_TemplateSource = MediaTools.SetDVDMenuDesignTag(Me.Current_TemplateSource, My.Resources.ResourceDVDTag.AudioTrack, Me.TextBox_Music.Text)
                End If
                If MediaTools.GetDVDMenuDesignTag(Me.Current_TemplateSource, "", "") = "" Then
                    Me.Current_TemplateSource = MediaTools.SetDVDMenuDesignTag(Me.Current_TemplateSource, "", "")
                End If

                ' The source is stored first, then the snapshot of the current preview is taken
                ' from Panel_Main.
                MainModule.SelectedDVDMenuSource = Me.Current_TemplateSource
                MainModule.DVDTemplateSnapshot = MediaTools.TakeScreenShot(Me.Panel_Main)

                ' Setting DialogResult on a modal form closes it and hands OK back to the caller.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                GC.Collect()
            Case "Create"
                ' Create returns Cancel, so the caller does not receive a selection from this
                ' path.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
                GC.Collect()
            Case "Screenshot"
                ' The orange border marks the widened state: the first click stores the source in
                ' TextBox_DVDMenuSrc and widens the form from 957 to 1356 pixels, and the next
                ' click turns the border gray and narrows it again.
                If CType(sender.BorderColor, Color) = Color.Orange Then
                    sender.BorderColor = Color.DarkGray
                    Me.Size = New Size(957, 674)
                Else
                    Me.TextBox_DVDMenuSrc.Text = Me.Current_TemplateSource
                    sender.BorderColor = Color.Orange

                    Me.Size = New Size(1356, 674)
                End If
        End Select
    End Sub

    Private Sub Button_BackgroundBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_BackgroundBrowse.Click
        Try
            ' Remove path: clears the picture tag in the template, drops the loaded image,
            ' redraws, then puts the button back into its add state.
            If sender.Tag = "remove" Then
                Me.TextBox_Background.Text = My.Resources.GlobalString.frmDVDSelectMenu_frmDVDSelectMenu_Load_ChangeBackgroundPicture

                Me.Current_TemplateSource = MediaTools.SetDVDMenuDesignTag(Me.Current_TemplateSource, My.Resources.ResourceDVDTag.BackgroundPicture, "")

                Me.UserBackgroundImage = Nothing
                Me.CreateMenuPreview()

                sender.Tag = "nothing"
                sender.BackColor = SkinColors.Color_Button_Add
                sender.Image = My.Resources.Resources.dvd_menu_add
            Else
                Dim f1 As OpenFileDialog = New OpenFileDialog()
                ' The remembered folder is used only while it still exists; otherwise the dialog
                ' keeps its default start folder.
                If My.Computer.FileSystem.DirectoryExists(My.Settings.History_OpenPhotoFolder) Then
                    f1.InitialDirectory = My.Settings.History_OpenPhotoFolder
                End If
                f1.Filter = MediaTools.Photo_Input
                f1.FilterIndex = 1
                f1.FileName = ""
                f1.RestoreDirectory = True
                f1.Multiselect = False
                f1.CheckFileExists = True
                f1.CheckPathExists = True
                f1.ShowReadOnly = False

                If f1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    ' Remembers the chosen folder for the next time a picture is browsed.
                    My.Settings.History_OpenPhotoFolder = System.IO.Path.GetDirectoryName(f1.FileName)

                    Me.TextBox_Background.Text = f1.FileName

                    sender.Tag = "remove"
                    sender.Image = My.Resources.Resources.dvd_menu_remove
                    sender.BackColor = SkinColors.Color_Button_Remove

                    ' The button and template already point at the file before it is read; if
                    ' Image.FromFile throws, the Catch below shows and logs the message with that
                    ' state left as it is.
                    Me.Current_TemplateSource = MediaTools.SetDVDMenuDesignTag(Me.Current_TemplateSource, My.Resources.ResourceDVDTag.BackgroundPicture, Me.TextBox_Background.Text)

                    ' The source image is disposed after use; the preview image is stretched to
                    ' 1024×768 whatever its aspect ratio.
                    Using SourceImage As Image = Image.FromFile(Me.TextBox_Background.Text)
                        Me.UserBackgroundImage = MediaTools.ResizeImage(SourceImage, New Size(1024, 768), MediaTools.ImageSizeStyle.Stretch)
                    End Using
                    Me.CreateMenuPreview()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MainModule.LogsForm_Add(ex.Message + vbNewLine, MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub Button_MusicBrowse_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_MusicBrowse.Click
        Try
            ' Removing music clears only the audio tag; the background image is not touched.
            If sender.Tag = "remove" Then
                sender.Image = My.Resources.Resources.dvd_menu_add
                Me.TextBox_Music.Text = My.Resources.GlobalString.frmDVDSelectMenu_frmDVDSelectMenu_Load_AddBackgroundMusic

                Me.Current_TemplateSource = MediaTools.SetDVDMenuDesignTag(Me.Current_TemplateSource, My.Resources.ResourceDVDTag.AudioTrack, "")

                Me.CreateMenuPreview()

                sender.Tag = "nothing"
                sender.BackColor = SkinColors.Color_Button_Add
            Else
                Dim f1 As OpenFileDialog = New OpenFileDialog()
                If My.Computer.FileSystem.DirectoryExists(My.Settings.History_OpenAudioFolder) Then
                    f1.InitialDirectory = My.Settings.History_OpenAudioFolder
                End If
                f1.Filter = MediaTools.AudioTrack_Input
                f1.FilterIndex = 1
                f1.FileName = ""
                f1.RestoreDirectory = True
                f1.Multiselect = False
                f1.CheckFileExists = True
                f1.CheckPathExists = True
                f1.ShowReadOnly = False

                If f1.ShowDialog() = Windows.Forms.DialogResult.OK Then

                    ' Remembers the chosen folder for the next time audio is browsed.
                    My.Settings.History_OpenAudioFolder = System.IO.Path.GetDirectoryName(f1.FileName)

                    Me.TextBox_Music.Text = f1.FileName

                    sender.Tag = "remove"
                    sender.Image = My.Resources.Resources.dvd_menu_remove
                    sender.BackColor = SkinColors.Color_Button_Remove

                    ' The audio path is written into the template right away, and the preview is
                    ' redrawn with it.
                    Me.Current_TemplateSource = MediaTools.SetDVDMenuDesignTag(Me.Current_TemplateSource, My.Resources.ResourceDVDTag.AudioTrack, Me.TextBox_Music.Text)
                    Me.CreateMenuPreview()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MainModule.LogsForm_Add(ex.Message + vbNewLine, MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Add to Flow Layout Panel a DVD Menu Thumbnail
    ''' </summary>
    ''' <param name="MenuName">A name of DVD Menu.</param>
    ''' <remarks></remarks>
    Private Sub AddDVDMenuThumbnail(ByVal MenuName As String)
        Try
            ' The menu name is a resource key whose string value is the template source; CStr
            ' turns a null value into an empty string, and the tag lookup below then falls back to
            ' its default.
            Dim TemplateSource As String = CStr(My.Resources.Resources.ResourceManager.GetObject(MenuName))

            ' Each thumbnail is 150×102; the 4-pixel padding leaves the docked button 142×94.
            Dim ThumbW As Integer = 150, ThumbH As Integer = 102

            Dim Panel As New Panel
            With Panel
                .Size = New Size(ThumbW, ThumbH)
                .BackColor = Me.FlowLayoutPanel1.BackColor
                .Padding = New Padding(4, 4, 4, 4)
                ' The button's Tag carries the same name, so FlowLayoutPanel1_Childs_MouseDown can
                ' tell which template was clicked.
                .Tag = MenuName
                .Name = MenuName
            End With

            Dim Button As New Button() With {
                .Size = New Size(ThumbW, ThumbH),
                .FlatStyle = FlatStyle.Flat
            }
            With Button
                .FlatAppearance.BorderColor = SkinColors.Color_ButtonBorder
                .Tag = MenuName

                .BackgroundImageLayout = ImageLayout.Stretch

                ' The image key comes from the template's MenuThumbnail tag, falling back to the
                ' black-and-white background key when the tag is absent, and MenuImageRes turns
                ' that key into the image.
                .BackgroundImage = Me.MenuImageRes.GetImage(MediaTools.GetDVDMenuDesignTag(TemplateSource, My.Resources.ResourceDVDTag.MenuThumbnail, My.Resources.ResourceDVDTag.Background_BlackWhite))

                AddHandler .MouseDown, AddressOf FlowLayoutPanel1_Childs_MouseDown
            End With

            Panel.Controls.Add(Button)
            ' Fill docking takes effect inside the padded panel, which gives each thumbnail its
            ' 4-pixel frame.
            Button.Dock = DockStyle.Fill
            Me.FlowLayoutPanel1.Controls.Add(Panel)

            ' The strip is repainted after each thumbnail, so the list appears as it grows.
            Me.FlowLayoutPanel1.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MainModule.LogsForm_Add(ex.Message + vbNewLine, MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub
End Class
