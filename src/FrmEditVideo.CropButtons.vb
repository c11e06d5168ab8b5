' Handles the aspect, mirror/flip/rotation and crop buttons of the video editing form. Each choice
' is written into Player, and the chosen button is shown by its highlight colour. The aspect and
' rotation handlers, and CropButtonAction, do nothing while the player is stopped and call
' PlayButtonAction first when it is paused. Crop editing is a toggle in CropButtonAction. Opening
' the crop controller clears rotation and forces automatic aspect, keeping the old aspect in
' KeepAspectRatioBeforeCrop. Closing it writes the rectangle into Player.Crop and restores that
' aspect.
Partial Public Class FrmEditVideo
    Inherits System.Windows.Forms.Form

#Region "Player Defenitions"

#End Region

#Region "Variables"

    ''' <summary>
    ''' Aspect ratio in use when the crop controller was opened. CropButtonAction stores it on open
    ''' and restores it on close, because the player is held at automatic aspect while the rectangle
    ''' is edited.
    ''' </summary>
    Private KeepAspectRatioBeforeCrop As PlayerControl.AspectRatioType

#End Region

#Region "Player Buttons"

    ''' <summary>
    ''' Shared handler for the three aspect buttons, each acting as a toggle. Clicking the button
    ''' for the ratio already active returns to Aspect_Auto with no highlight; any other click sets
    ''' that ratio and highlights only its button. For example, with 4:3 active, clicking 16:9
    ''' resets all three colours, highlights 16:9 and sets Aspect_169.
    ''' </summary>
    Private Sub Button_Aspect_Click(sender As System.Object, e As System.EventArgs) Handles Button_Aspect169.Click, Button_Aspect43.Click, Button_AspectPanScan.Click
        Try
            If Player.Status = PlayerControl.PlayStatus.Stopped Then Exit Sub

            If Player.Status = PlayerControl.PlayStatus.Paused Then PlayButtonAction()

            SomethingIsChanges = True

            ' All three are reset first so that at most one stays highlighted after the Select
            ' Case.
            Button_Aspect169.BackColor = SkinColors.Color_Button
            Button_Aspect43.BackColor = SkinColors.Color_Button
            Button_AspectPanScan.BackColor = SkinColors.Color_Button

            ' An open crop controller is closed first so that CropButtonAction commits the crop
            ' and restores the saved aspect. Without this, a later close would restore
            ' KeepAspectRatioBeforeCrop over the ratio chosen here.
            If Not Crop.IsHide() Then CropButtonAction()

            ' The clicked button stays disabled while the player settings change and is enabled
            ' again at the end of the Try.
            sender.Enabled = False

            ' Dispatch is by control Name, so a renamed designer button matches no case and the
            ' click changes nothing.
            Select Case sender.Name
                Case "Button_Aspect169"
                    If Player.AspectRatio = PlayerControl.AspectRatioType.Aspect_169 Then
                        Player.AspectRatio = PlayerControl.AspectRatioType.Aspect_Auto
                    Else
                        Button_Aspect169.BackColor = SkinColors.Color_ButtonSelected
                        Player.AspectRatio = PlayerControl.AspectRatioType.Aspect_169
                    End If

                Case "Button_Aspect43"
                    If Player.AspectRatio = PlayerControl.AspectRatioType.Aspect_43 Then
                        Player.AspectRatio = PlayerControl.AspectRatioType.Aspect_Auto
                    Else
                        Button_Aspect43.BackColor = SkinColors.Color_ButtonSelected
                        Player.AspectRatio = PlayerControl.AspectRatioType.Aspect_43
                    End If

                Case "Button_AspectPanScan"
                    If Player.AspectRatio = PlayerControl.AspectRatioType.Aspect_PanScan Then
                        Player.AspectRatio = PlayerControl.AspectRatioType.Aspect_Auto
                    Else
                        Button_AspectPanScan.BackColor = SkinColors.Color_ButtonSelected
                        Player.AspectRatio = PlayerControl.AspectRatioType.Aspect_PanScan
                    End If
            End Select

            sender.Enabled = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(ex.Message & " - " & sender.Name, LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Shared handler for the mirror, flip and step-rotation buttons, all writing the single
    ''' Player.Rotate value. Mirror and Flip toggle against None, so choosing one replaces whatever
    ''' rotation was set.
    ''' </summary>
    Private Sub Button_Rotation1_Click(sender As System.Object, e As System.EventArgs) Handles Button_Rotation1.Click, Button_Rotation2.Click, Button_Rotation3.Click
        Try
            If Player.Status = PlayerControl.PlayStatus.Stopped Then Exit Sub

            If Player.Status = PlayerControl.PlayStatus.Paused Then PlayButtonAction()

            SomethingIsChanges = True

            Button_Rotation1.BackColor = SkinColors.Color_Button
            Button_Rotation2.BackColor = SkinColors.Color_Button
            Button_Rotation3.BackColor = SkinColors.Color_Button

            If Not Crop.IsHide() Then CropButtonAction()

            sender.Enabled = False

            Select Case sender.Name
                Case "Button_Rotation1"
                    If Player.Rotate = PlayerControl.RotationDegree.Mirror Then
                        Player.Rotate = PlayerControl.RotationDegree.None
                    Else
                        Player.Rotate = PlayerControl.RotationDegree.Mirror
                        Button_Rotation1.BackColor = SkinColors.Color_ButtonSelected
                    End If

                Case "Button_Rotation2"
                    If Player.Rotate = PlayerControl.RotationDegree.Flip Then
                        Player.Rotate = PlayerControl.RotationDegree.None
                    Else
                        Player.Rotate = PlayerControl.RotationDegree.Flip
                        Button_Rotation2.BackColor = SkinColors.Color_ButtonSelected
                    End If

                Case "Button_Rotation3"
                    ' Rotation3 cycles through its states and shows the angle on its text. From
                    ' None, Mirror or Flip, Case Else lands on Rotate90 ("90°"). Three more clicks
                    ' go to 180, then 270, then None with "0°" and no highlight.
                    Select Case Player.Rotate
                        Case PlayerControl.RotationDegree.Rotate90
                            Player.Rotate = PlayerControl.RotationDegree.Rotate180
                            Button_Rotation3.BackColor = SkinColors.Color_ButtonSelected
                            sender.Text = "180°"
                        Case PlayerControl.RotationDegree.Rotate180
                            Player.Rotate = PlayerControl.RotationDegree.Rotate270
                            Button_Rotation3.BackColor = SkinColors.Color_ButtonSelected
                            sender.Text = "270°"
                        Case PlayerControl.RotationDegree.Rotate270
                            Player.Rotate = PlayerControl.RotationDegree.None
                            sender.Text = "0°"
                        Case Else
                            Player.Rotate = PlayerControl.RotationDegree.Rotate90
                            Button_Rotation3.BackColor = SkinColors.Color_ButtonSelected
                            sender.Text = "90°"
                    End Select
            End Select

            ' Unlike the aspect handler, this one calls Refresh explicitly after changing Rotate.
            Player.Refresh()

            RefreshEffectsTrackBar()

            sender.Enabled = True

        Catch ex As Exception
            LogsForm_Add(ex.Message & " - " & sender.Name, LogsSection.ErrorMsg)
        End Try
    End Sub

#End Region

#Region "Crop Buttons"

    ''' <summary>
    ''' Shared handler for four crop-panel buttons. SomethingIsChanges is set before dispatch, even
    ''' when a CropReset on a stopped player exits at once.
    ''' </summary>
    Private Sub Button_CropReset_Click(sender As System.Object, e As System.EventArgs) Handles Button_CropSizeReset.Click, Button_CropReset.Click, Button_CropApplyToAll.Click, Button_Crop.Click
        Try
            SomethingIsChanges = True

            sender.Enabled = False

            Select Case sender.Name
                Case "Button_CropSizeReset"
                    ' Only the controller rectangle returns to full size here. Player.Crop is
                    ' unchanged until the controller is next closed through CropButtonAction.
                    Crop.SetFullSize()

                ' Full reset: hides the controller, clears the crop, turns deinterlacing off, sets
                ' aspect to auto and rotation to none, and restores every related button. Unlike
                ' the size reset, it needs a running player, and it re-enables its own button
                ' before the early exit.
                Case "Button_CropReset"
                    If Player.Status = PlayerControl.PlayStatus.Stopped Then
                        sender.Enabled = True
                        Exit Sub
                    End If

                    If Player.Status = PlayerControl.PlayStatus.Paused Then PlayButtonAction()

                    ShowCropControler(False)

                    Player.Crop = ""
                    ' Leaving the controller at full size means a later CropButtonAction close
                    ' sees a full rectangle at the origin and commits no crop.
                    Crop.SetFullSize()

                    Button_Crop.BackColor = SkinColors.Color_Button
                    Button_Deinterlace.BackColor = SkinColors.Color_Button

                    Player.Deinterlace = False

                    Button_Aspect169.BackColor = SkinColors.Color_Button
                    Button_Aspect43.BackColor = SkinColors.Color_Button
                    Button_AspectPanScan.BackColor = SkinColors.Color_Button
                    Button_Rotation1.BackColor = SkinColors.Color_Button
                    Button_Rotation2.BackColor = SkinColors.Color_Button
                    Button_Rotation3.BackColor = SkinColors.Color_Button
                    Button_Rotation3.Text = "0°"

                    Player.AspectRatio = PlayerControl.AspectRatioType.Aspect_Auto
                    Player.Rotate = PlayerControl.RotationDegree.None
                    Player.Refresh()

                Case "Button_CropApplyToAll"
                    ' The loaded media's resolution is the reference. Every entry in FileList must
                    ' match it in both width and height before anything is saved. For example, a
                    ' 1920x1080 reference with one 1280x720 file shows the warning and applies
                    ' nothing.
                    Dim FileVideoWidth As Integer = MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.VIDEO_WIDTH, "")
                    Dim FileVideoHeight As Integer = MediaTools.GetMediaInfo(MediaData, MediaTools.MediaInfoType.VIDEO_HEIGHT, "")

                    For i As Integer = 0 To FileList.Count() - 1
                        Dim FilePath As String = FileList.GetFileData(i)

                        If Not (CInt(MediaTools.GetMediaInfo(FilePath, MediaTools.MediaInfoType.VIDEO_WIDTH, "")) = FileVideoWidth) Or Not (CInt(MediaTools.GetMediaInfo(FilePath, MediaTools.MediaInfoType.VIDEO_HEIGHT, "")) = FileVideoHeight) Then
                            MessageBox.Show(My.Resources.GlobalString.frmEditVideo_Button_CropReset_Click_TheResolutionOfTheSourceFileIsNotSameAsOtherFilesInTheListAndCannotBeUsedToApplyToAll, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            sender.Enabled = True
                            Exit Sub
                        End If
                    Next

                    ' This second pass runs only after every file passed the check. It saves each
                    ' index with ApplyMode.CropOnly, with the apply button disabled for the
                    ' duration.
                    Button_CropApplyToAll.Enabled = False
                    For i As Integer = 0 To FileList.Count() - 1
                        SaveFileInfo(i, ApplyMode.CropOnly)
                    Next
                    Button_CropApplyToAll.Enabled = True

                Case "Button_Crop"
                    ' Toggles the crop controller open or closed, then refreshes the effects track
                    ' bar.
                    CropButtonAction()
                    RefreshEffectsTrackBar()
            End Select

            sender.Enabled = True

        Catch ex As Exception
            ' Re-enabled here as well, so a failed click does not leave the button disabled.
            sender.Enabled = True
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(ex.Message & " - " & sender.Name, LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the crop controller and does nothing while the player is stopped. On open it clears
    ''' rotation, saves the aspect and forces auto, and removes any active crop so the whole frame
    ''' is visible. On close it commits a non-full rectangle as "width:height:left:top", then
    ''' restores the saved aspect.
    ''' </summary>
    Private Sub CropButtonAction()
        Try
            If Player.Status = PlayerControl.PlayStatus.Stopped Then Exit Sub

            If Player.Status = PlayerControl.PlayStatus.Paused Then PlayButtonAction()

            If Crop.IsHide() Then
                ShowCropControler(True)
                Button_Crop.BackColor = SkinColors.Color_ButtonSelected

                ' Rotation is cleared and the three rotation buttons reset on open, so the
                ' rectangle is edited on an unrotated picture.
                If Player.Rotate <> PlayerControl.RotationDegree.None Then
                    Player.Rotate = PlayerControl.RotationDegree.None
                    Player.Refresh()
                    Button_Rotation3.Text = "0°"
                    Button_Rotation3.BackColor = SkinColors.Color_Button
                    Button_Rotation2.BackColor = SkinColors.Color_Button
                    Button_Rotation1.BackColor = SkinColors.Color_Button
                End If

                KeepAspectRatioBeforeCrop = Player.AspectRatio
                Player.AspectRatio = PlayerControl.AspectRatioType.Aspect_Auto

                ' The rectangle differs from the full media frame, so the active crop is removed
                ' for editing. For example, a 1920x1080 source with a 1920x800 rectangle at top
                ' 140 clears Player.Crop so the whole frame shows.
                If Not (Crop.GetWidth(False) = MediaWidth) Or Not (Crop.GetHeight(False) = MediaHeight) Or Crop.GetTop(False) <> 0 Or Crop.GetLeft(False) <> 0 Then
                    Player.Crop = ""
                    Player.Refresh()
                End If
            Else
                ' A full-size rectangle at the origin means nothing to crop, so the controller is
                ' just hidden and the button unhighlighted.
                If Crop.GetWidth(False) = MediaWidth And Crop.GetHeight(False) = MediaHeight And Crop.GetTop(False) = 0 And Crop.GetLeft(False) = 0 Then
                    ShowCropControler(False)
                    Button_Crop.BackColor = SkinColors.Color_Button
                Else
                    ' The canvas is hidden while the crop is applied and refreshed, and shown
                    ' again only after the controller is hidden.
                    PlayCanvas.Visible = False
                    ' Values are taken unrotated (GetX(False)) in the order width, height, left,
                    ' top. The example above gives "1920:800:0:140".
                    Player.Crop = Crop.GetWidth(False).ToString & ":" & Crop.GetHeight(False).ToString & ":" & Crop.GetLeft(False).ToString & ":" & Crop.GetTop(False).ToString
                    Player.Refresh()
                    ShowCropControler(False)
                    Button_Crop.BackColor = SkinColors.Color_ButtonSelected
                    PlayCanvas.Visible = True
                End If

                If Player.Rotate <> PlayerControl.RotationDegree.None Then
                    Player.Rotate = PlayerControl.RotationDegree.None
                    Player.Refresh()
                End If

                ' The aspect saved on open comes back only now, after the crop has been decided.
                Player.AspectRatio = KeepAspectRatioBeforeCrop

                ' The same crop string is written again after the aspect restore, so both take
                ' effect together in the refresh. A full-size rectangle sets nothing here.
                If Not (Crop.GetWidth(False) = MediaWidth) Or Not (Crop.GetHeight(False) = MediaHeight) Or Crop.GetTop(False) <> 0 Or Crop.GetLeft(False) <> 0 Then
                    Player.Crop = Crop.GetWidth(False).ToString & ":" & Crop.GetHeight(False).ToString & ":" & Crop.GetLeft(False).ToString & ":" & Crop.GetTop(False).ToString
                    Player.Refresh()
                End If
            End If

        Catch ex As Exception
            ' Failures here are only logged with a "(Crop)" tag; no message box is shown.
            LogsForm_Add(ex.Message & " (Crop)", LogsSection.ErrorMsg)
        End Try
    End Sub

#End Region

End Class
