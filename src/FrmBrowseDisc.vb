' Shows a picker of large buttons, one tile per CD-ROM type drive plus a "browse folder" tile and
' an "ISO file" tile, and reports the user's choice through SelectedPath and DialogResult. On load
' the form counts the optical drives, builds the tiles through MakeDriveList and AddItem, and
' centers itself when there is more than one drive. Each tile carries an action string in its Tag,
' and one click handler dispatches on that string. Folder and ISO choices also store their
' location in My.Settings, so the next dialog opens where the user last was.
Imports System.IO

Public Class FrmBrowseDisc
    ''' <summary>
    ''' Stays empty until a tile sets it. A drive tile stores the drive root, such as "E:\" (under Mono
    ''' the mount point, such as "/media/cdrom").
    ''' </summary>
    Public SelectedPath As String = ""

    ''' <summary>
    ''' Disposing releases the tiles and their recolored images once the user closes the form;
    ''' SelectedPath is a plain field, so it can still be read afterwards.
    ''' </summary>
    Private Sub FrmBrowseDisc_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If e.CloseReason = CloseReason.UserClosing Then Dispose()
    End Sub

    ''' <summary>
    ''' Escape cancels without touching SelectedPath, so a caller checking DialogResult sees Cancel
    ''' and an unchanged path.
    ''' </summary>
    Private Sub FrmBrowseDisc_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            DialogResult = DialogResult.Cancel
            Close()
        End If
    End Sub

    Private Sub FrmBrowseDisc_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            ' Drives of CD-ROM type are counted whether or not they hold media; empty drives still
            ' get a tile, shown with the "no disc" image.
            Dim ValidDiscFound = From driveinfo As DriveInfo In DriveInfo.GetDrives() Where driveinfo.DriveType = IO.DriveType.CDRom Select driveinfo
            MakeDriveList(ValidDiscFound.Count)
            If ValidDiscFound.Count > 1 Then
                Height = 473
                Height = 273
                CenterForm(Me)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MainModule.LogsForm_Add(ex.Message + vbCrLf + "Error in FrmBrowseDisc_Load routine", MainModule.LogsSection.ErrorMsg)

            DialogResult = DialogResult.Cancel
            Close()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Centers frm on the parent's client area when a parent is given, otherwise on the working
    ''' area of the screen that holds frm's top-left corner. Example: a working area starting at
    ''' Left 0 and 1920 wide with a 400-wide form gives PosX = 0 + (1520 \ 2) = 760; integer
    ''' division drops any odd pixel.
    ''' </summary>
    Private Sub CenterForm(ByVal frm As Form, Optional ByVal parent As Form = Nothing)
        Try
            Dim ScreenPos As System.Drawing.Rectangle
            If Not parent Is Nothing Then
                ScreenPos = parent.RectangleToScreen(parent.ClientRectangle)
            Else
                ScreenPos = Screen.FromPoint(frm.Location).WorkingArea
            End If
            Dim PosX As Integer = ScreenPos.Left + ((ScreenPos.Width - frm.Width) \ 2)
            Dim PosY As Integer = ScreenPos.Top + ((ScreenPos.Height - frm.Height) \ 2)
            frm.Location = New Point(PosX, PosY)
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message + vbCrLf + "Error in CenterForm routine", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' TotalDrive comes from the caller's count and the drive query is run again here, so the two
    ''' must agree. With zero drives LastDriveIndex is -1, the loop is skipped, and only the two
    ''' browse tiles appear.
    ''' </summary>
    Private Sub MakeDriveList(ByVal TotalDrive As Integer)
        Try
            Dim ValidDiscFound = From driveinfo As DriveInfo In DriveInfo.GetDrives() Where driveinfo.DriveType = IO.DriveType.CDRom Select driveinfo
            Dim DriveTitrle As String = ""
            Dim LastDriveIndex As Integer = TotalDrive - 1
            Dim DriveIndex As Integer = 0
            Do While DriveIndex <= LastDriveIndex
                ' A drive that is not ready gets the Tag "NoDisc", which the click handler
                ' ignores, so an empty tray cannot be chosen.
                If ValidDiscFound(DriveIndex).IsReady = False Then
                    DriveTitrle = "(" + ValidDiscFound(DriveIndex).Name.TrimEnd("\"c) + ") " + My.Resources.GlobalString.frmBrowseDisc_MakeDriveList_NoDisc
                    AddItem(MediaTools.ReplaceImageColor(My.Resources.form_disc_nodisc, Color.Black, Color.DarkGray, 50), DriveTitrle, "NoDisc", Color.Transparent)
                Else
                    ' Name.TrimEnd strips the trailing backslash for the caption only, so "E:\" is
                    ' shown as "(E:)", while the Tag keeps the full root for use as the returned
                    ' path.
                    DriveTitrle = "(" + ValidDiscFound(DriveIndex).Name.TrimEnd("\"c) + ") " + ValidDiscFound(DriveIndex).VolumeLabel
                    AddItem(MediaTools.ReplaceImageColor(My.Resources.form_disc, Color.Black, SkinColors.Color_ButtonIcon, 50), DriveTitrle, ValidDiscFound(DriveIndex).Name, Color.Transparent)

                End If
                DriveIndex += 1
            Loop

            ' These two tiles are always added after the drive tiles, so they end the flow layout.
            AddItem(MediaTools.ReplaceImageColor(My.Resources.form_folder, Color.Black, SkinColors.Color_ButtonIcon, 50), My.Resources.GlobalString.frmBrowseDisc_MakeDriveList_Browse, "BrowseFolder", Color.Transparent)
            AddItem(MediaTools.ReplaceImageColor(My.Resources.form_iso_file, Color.Black, SkinColors.Color_ButtonIcon, 50), My.Resources.GlobalString.frmBrowseDisc_MakeDriveList_ISOFile, "BrowseDisc", Color.Transparent)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MainModule.LogsForm_Add(ex.Message + vbCrLf + "Error in MakeDriveList routine", MainModule.LogsSection.ErrorMsg)

            DialogResult = DialogResult.Cancel
            Close()
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Builds one flat, borderless 140 by 105 button with the image at the top and the label at the
    ''' bottom, tagged with ItemID, and wires it to the shared click handler.
    ''' </summary>
    Private Sub AddItem(ByVal Image As System.Drawing.Image, ByVal Label As String, ByVal ItemID As String, ByVal BackColor As Drawing.Color)
        Try
            Dim newFound As New Button
            With newFound
                .Size = New Size(140, 105)
                .Tag = ItemID
                .FlatAppearance.BorderSize = 0
                .FlatStyle = FlatStyle.Flat
                .ImageAlign = ContentAlignment.TopCenter
                .Image = Image
                .TextAlign = ContentAlignment.BottomCenter
                .TextImageRelation = TextImageRelation.Overlay
                .Padding = New Padding(0, 10, 0, 0)
                ' Long labels are cut to 18 characters plus "...", so a 25-character label shows
                ' as 21 characters.
                If Len(Label) > 18 Then
                    Label = Strings.Left(Label, 18) + "..."
                End If
                .Text = Label
                .BackColor = BackColor
                AddHandler .Click, AddressOf FlowLayoutPanel_Childs_Click
                FlowLayoutPanel_Found.Controls.Add(newFound)
                ' Refreshing the panel and pumping events lets each tile paint as soon as it is
                ' added, instead of all at once when the load finishes.
                FlowLayoutPanel_Found.Refresh()
            End With
            My.Application.DoEvents()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MainModule.LogsForm_Add(ex.Message + vbCrLf + "Error in AddItem routine", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked tile's Tag: the two browse actions open dialogs, "NoDisc" does
    ''' nothing, and any other Tag is a drive root that becomes SelectedPath directly.
    ''' </summary>
    Private Sub FlowLayoutPanel_Childs_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim ActionName = sender.Tag
            If ActionName = "BrowseFolder" Then
                Dim FolderBrowseDialog As New FolderBrowserDialog
                FolderBrowseDialog.ShowNewFolderButton = False
                ' The folder dialog starts in the user's Videos folder unless the remembered
                ' folder still exists.
                FolderBrowseDialog.SelectedPath = Environment.GetFolderPath(System.Environment.SpecialFolder.MyVideos)
                If My.Computer.FileSystem.DirectoryExists(My.Settings.History_OpenDisc) Then FolderBrowseDialog.SelectedPath = My.Settings.History_OpenDisc
                FolderBrowseDialog.Description = My.Resources.GlobalString.frmBrowseDisc_FlowLayoutPanel_Childs_Click_ChooseDVDFolder

                Try
                    AllowToAddFile = False
                    If FolderBrowseDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        SelectedPath = FolderBrowseDialog.SelectedPath
                        My.Settings.History_OpenDisc = FolderBrowseDialog.SelectedPath
                    End If
                    AllowToAddFile = True
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    MainModule.LogsForm_Add(ex.Message + vbCrLf + "Error in DVD/BRD Create from AddNew for Loop routine", MainModule.LogsSection.ErrorMsg)
                End Try

                DialogResult = Windows.Forms.DialogResult.OK
                Close()
            ElseIf ActionName = "BrowseDisc" Then
                Dim BrowsePicture As New System.Windows.Forms.OpenFileDialog
                ' The ISO dialog starts in the folder of the last ISO chosen, if that folder still
                ' exists, otherwise in Videos.
                If My.Computer.FileSystem.DirectoryExists(My.Settings.History_OpenFolder) Then
                    BrowsePicture.InitialDirectory = My.Settings.History_OpenFolder
                Else
                    BrowsePicture.InitialDirectory = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyVideos)
                End If
                BrowsePicture.Filter = "ISO (*.iso)|*.iso"
                BrowsePicture.FilterIndex = 1
                BrowsePicture.FileName = ""
                BrowsePicture.RestoreDirectory = True
                BrowsePicture.Multiselect = False
                BrowsePicture.CheckPathExists = True
                BrowsePicture.CheckFileExists = True
                BrowsePicture.ReadOnlyChecked = False
                BrowsePicture.Title = My.Resources.GlobalString.frmBrowseDisc_FlowLayoutPanel_Childs_Click_Open
                If BrowsePicture.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The file's folder is remembered, not the file, so the next ISO dialog opens
                    ' beside it.
                    My.Settings.History_OpenFolder = System.IO.Path.GetDirectoryName(BrowsePicture.FileName)
                    SelectedPath = Trim(BrowsePicture.FileName)
                    DialogResult = Windows.Forms.DialogResult.OK
                    Close()
                End If
            ElseIf ActionName = "NoDisc" Then
                Exit Sub
            Else
                SelectedPath = sender.Tag
            End If
            ' Reached by the drive branch and, after their own handling, by both browse branches;
            ' "NoDisc" leaves earlier and sets no result.
            DialogResult = Windows.Forms.DialogResult.OK

        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message + vbCrLf + "Error in Flowlayoutpanel_Childs_Click routine", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

End Class
