Imports BurnLib
Imports dvdmenu
Imports System.Xml.XPath

Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Partial Public Class frmDVDSelectMenu
    Inherits System.Windows.Forms.Form


    Private Sub SelectDVDMenuThumbnail(ByVal MenuName As String, ByVal DontReadMenuSource As Boolean)
        Try
            'Deselect all disabled menu
            Call DeselectAllMenuThumbnail()

            'Set main panel hidden
            Panel_Main.Visible = False

            'Clear preview controls editors
            Call ClearPreviewControls()

            ' If there are no thumbnails or none matches, Panel_Main stays hidden.
            Dim LOS_Items As Integer = FlowLayoutPanel1.Controls.Count - 1
            For i As Integer = 0 To LOS_Items
                ' Every child is expected to be a Panel whose Tag holds a menu name. Because of
                ' Exit For, only the first match is selected.
                Dim CurrentControl As Panel = FlowLayoutPanel1.Controls(i)
                If CurrentControl.Tag = MenuName Then
                    'Select menu thumbnail
                    CurrentControl.BackColor = Color.Crimson

                    '-chr(4) for current page
                    Current_Page = 1

                    ' When True, the template is reloaded from resources. When False, the
                    ' Current_TemplateSource already held is reused as it stands.
                    If DontReadMenuSource = True Then
                        Current_TemplateSource = CStr(My.Resources.ResourceManager.GetObject(MenuName))

                        '-chr(1) for DVD Title
                        Current_TemplateSource = MediaTools.SetDVDMenuDesignTag(Current_TemplateSource, "DVDTITLE", DVDTitle)

                        '-Get chr(9) user defined text
                        If MediaTools.GetDVDMenuDesignTag(Current_TemplateSource, "BTUSER", "false") = "true" Then
                            ' If the template accepts user button text, the text kept from earlier
                            ' is written into it. Otherwise the template's own text becomes the
                            ' kept text, so it can carry over to the next template.
                            Current_TemplateSource = MediaTools.SetDVDMenuDesignTag(Current_TemplateSource, "BT1", ButtonTextUser)
                        Else
                            ButtonTextUser = MediaTools.GetDVDMenuDesignTag(Current_TemplateSource, "BT1", "")
                        End If
                    End If

                    'Set checkboxes for DVD title and Video Title
                    CheckBox_DVDTitle.Checked = CBool(MediaTools.GetDVDMenuDesignTag(Current_TemplateSource, "Has_Title", "true"))
                    CheckBox_VideoTitle.Checked = CBool(MediaTools.GetDVDMenuDesignTag(Current_TemplateSource, "Has_Button_Text", "true"))

                    'Create current menu preview
                    Call CreateMenuPreview()

                    'Set main panel visible
                    Panel_Main.Visible = True

                    Exit For
                End If
            Next i

            FlowLayoutPanel1.Refresh()
        Catch Ex As Exception
            ' Errors are only logged. If one occurs after the panel was hidden, it stays hidden.
            MainModule.LogsForm_Add(Ex.StackTrace & " (SelectDVDMenuThumbnail)", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub FlowLayoutPanel1_Childs_MouseDown(sender As Object, e As MouseEventArgs)
        Try
            Dim PanelSender As Control = CType(sender, Control)
            ' The Crimson back color doubles as the selection state, so clicking the thumbnail
            ' that is already selected does nothing and the loaded template is not reloaded.
            If PanelSender.BackColor <> Color.Crimson Then
                Call SelectDVDMenuThumbnail(CStr(PanelSender.Tag), True)
            End If
        Catch Ex As Exception
            MainModule.LogsForm_Add(Ex.StackTrace & " (FlowLayoutPanel1_Childs_MouseDown)", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

    '-Deselect all disabled menu
    Private Sub DeselectAllMenuThumbnail()
        Try
            Dim LOS_Items As Integer = FlowLayoutPanel1.Controls.Count - 1
            For i As Integer = 0 To LOS_Items
                CType(FlowLayoutPanel1.Controls(i), Panel).BackColor = FlowLayoutPanel1.BackColor
            Next i
            'Refresh menu thumbnails
            FlowLayoutPanel1.Refresh()

            If TextBox_EditLabel.Visible = True Then
                Call HideLabelTextEditor()
            End If
        Catch Ex As Exception
            MainModule.LogsForm_Add(Ex.StackTrace & " (DeselectAllMenuThumbnail)", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub ClearPreviewControls()
        Try
            'Remove previous preview controls
            Dim LOS_Items As Integer = Panel_Main.Controls.Count - 1
            ' Walk backwards, because RemoveAt shifts the later controls down and a forward loop
            ' would skip every control after a removed one. Only the control named
            ' "*PictureBox_ShapeBorder*" and the title editor are kept.
            For i As Integer = LOS_Items To 0 Step -1
                If Panel_Main.Controls.Item(i).Name <> "*PictureBox_ShapeBorder*" And Panel_Main.Controls.Item(i) IsNot TextBox_EditLabel Then
                    Panel_Main.Controls.RemoveAt(i)
                End If
            Next i
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.StackTrace & " (ClearPreviewControls)", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

End Class
