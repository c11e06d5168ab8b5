' Runs the editable DVD menu preview inside Panel_Main: it places transparent Label and PictureBox
' controls at given positions, swaps hover images on them, pages through the menu, and edits title
' text in place. Clicking a title label moves TextBox_EditLabel over it and loads text from
' DVDTitle or the template's Button_Text tag. Enter, Escape or a click on the panel calls
' HideLabelTextEditor, which writes the edit back into Current_TemplateSource and rebuilds the
' preview with CreateMenuPreview. Controls are found again by their Tag, and KeyPreview stays off
' while the editor is shown.
Imports dvdmenu
Imports VideoConverterPro.MainModule

Partial Public Class frmDVDSelectMenu
    Inherits System.Windows.Forms.Form

#Region "Control Label"
    ''' <summary>
    ''' Adds a title label, or, if a control with this Tag is already in Panel_Main, only moves and
    ''' resizes the first match, so repeated layout passes don't stack duplicates. The 16 extra
    ''' pixels widen the label on the right, where ImageAlign MiddleRight puts the edit image set on
    ''' hover.
    ''' </summary>
    Private Sub AddLabel(ByVal XPoint As Integer, ByVal YPoint As Integer,
                         ByVal Width As Integer, ByVal Height As Integer,
                         ByVal TagName As String)
        Try
            Dim label As New Label() With {.Location = New Point(XPoint, YPoint),
                                           .Size = New Size(Width + 16, Height),
                                           .Tag = TagName, .Name = TagName,
                                           .Font = New Font("Tahoma", 9, FontStyle.Regular), .BackColor = Color.Transparent,
                                           .Text = "", .ForeColor = Color.Black,
                                           .Cursor = Cursors.Hand, .ImageAlign = ContentAlignment.MiddleRight, .Image = Nothing}

            AddHandler label.MouseEnter, AddressOf MenuLabel_MouseEnter
            AddHandler label.MouseClick, AddressOf MenuLabel_MouseClick
            ' When a match is found, the new label and its handlers are dropped without being
            ' added.
            For i = 0 To Panel_Main.Controls.Count - 1 Step 1
                If Panel_Main.Controls(i).Tag = TagName Then
                    Panel_Main.Controls(i).Location = New Point(XPoint, YPoint)
                    Panel_Main.Controls(i).Size = New Size(Width + 16, Height)
                    Exit Sub
                End If
            Next
            Panel_Main.Controls.Add(label)
            Panel_Main.Refresh()
        Catch ex As Exception
            ' Failures go to the log form instead of reaching the caller.
            LogsForm_Add(ex.Message & vbCrLf, LogsSection.ErrorMsg)
        End Try
    End Sub
#End Region

#Region "Control Image"
    ''' <summary>
    ''' Same pattern as AddLabel, except that an existing control with this Tag is left where it is
    ''' rather than moved. The box starts with no image; only hover fills its BackgroundImage.
    ''' </summary>
    Private Sub AddSelectImage(ByVal XPoint As Integer, ByVal YPoint As Integer,
                               ByVal Width As Integer, ByVal Height As Integer,
                               ByVal TagName As String)
        Try
            Dim button As New PictureBox() With {
                .Tag = TagName, .Name = TagName, .BackColor = Color.Transparent,
                .Location = New Point(XPoint, YPoint), .Size = New Size(Width, Height),
                .SizeMode = PictureBoxSizeMode.StretchImage, .Cursor = Cursors.Hand}

            AddHandler button.MouseEnter, AddressOf MenuButton_MouseEnter
            AddHandler button.MouseLeave, AddressOf MenuButton_MouseLeave
            AddHandler button.MouseClick, AddressOf MenuButton_MouseClick
            For i = 0 To Panel_Main.Controls.Count - 1 Step 1
                If Panel_Main.Controls(i).Tag = TagName Then
                    Exit Sub
                End If
            Next
            Panel_Main.Controls.Add(button)
            Panel_Main.Refresh()
        Catch ex As Exception
            LogsForm_Add(ex.Message + " - AddSelectImage" + vbCrLf, LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up an image key in the template for the hovered control and shows the matching
    ''' MenuImageRes image as its background; MouseLeave clears it, so the image appears only while
    ''' the pointer is over the control.
    ''' </summary>
    Private Sub MenuButton_MouseEnter(sender As Object, e As EventArgs)
        Try
            Dim name As String = ""
            Select Case sender.Name
                Case ""
                    name = MediaTools.GetDVDMenuDesignTag(Current_TemplateSource, "", "")
                Case ""
                    name = MediaTools.GetDVDMenuDesignTag(Current_TemplateSource, "Button_Selector", "")
                Case Else
                    name = MediaTools.GetDVDMenuDesignTag(Current_TemplateSource, Replace(sender.Name, "", ""), "")
            End Select
            sender.BackgroundImage = MenuImageRes(name)
        Catch ex As Exception
            LogsForm_Add(ex.Message & vbCrLf, LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub MenuButton_MouseLeave(sender As Object, e As EventArgs)
        sender.BackgroundImage = Nothing
    End Sub

    Private Sub MenuButton_MouseClick(sender As Object, e As EventArgs)
        Try
            ' Closing the editor first saves any pending title edit before the page changes.
            If TextBox_EditLabel.Visible = True Then
                HideLabelTextEditor()
            End If

            Dim name As Object = sender.Name
            Select Case name
                Case "Button_Menu_NextPage"
                    ' The page is clamped to 1..TotalMenuPage; for example, Next on page 3 of 3
                    ' gives 4, which is set back to 3, and the preview is still rebuilt.
                    Current_Page += 1
                    If Current_Page > TotalMenuPage Then
                        Current_Page = TotalMenuPage
                    End If
                    ' The panel is disabled while its controls are rebuilt, and DoEvents lets
                    ' queued messages run before it is enabled again.
                    Panel_Main.Enabled = False
                    CreateMenuPreview()
                    My.Application.DoEvents()
                    Panel_Main.Enabled = True
                Case "Button_Menu_BackPage"
                    Current_Page -= 1
                    If Current_Page < 1 Then
                        Current_Page = 1
                    End If
                    Panel_Main.Enabled = False
                    CreateMenuPreview()
                    My.Application.DoEvents()
                    Panel_Main.Enabled = True
            End Select
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Label Title"
    ''' <summary>
    ''' Marks a label as editable with a semi-transparent red (alpha 100) and the edit icon. Nothing
    ''' is highlighted while the editor is open. Labels have no MouseLeave handler, so the highlight
    ''' stays until HideLabelTextEditor resets it.
    ''' </summary>
    Private Sub MenuLabel_MouseEnter(sender As Object, e As EventArgs)
        If TextBox_EditLabel.Visible = True Then
            Exit Sub
        End If
        Dim label As Label = sender
        label.BackColor = Color.FromArgb(100, 255, 0, 0)
        label.Image = My.Resources.row_edit_title
    End Sub

    Private Sub MenuLabel_MouseClick(sender As Object, e As EventArgs)
        TextBox_EditLabel.HideSelection = False
        TextBox_EditLabel.Height = sender.Height
        TextBox_EditLabel.TextAlign = HorizontalAlignment.Center
        ' Label_DVDMenu_3 becomes TextBox_3 and Label_DVDMenu_Disc becomes TextBox_Disc;
        ' HideLabelTextEditor reads this Tag to decide where the text is saved.
        TextBox_EditLabel.Tag = Replace(sender.Name, "Label_DVDMenu_", "TextBox_")
        If sender.Name = "Label_DVDMenu_Disc" Then
            ' The disc title spans the canvas with a 10-pixel margin on each side, and its font
            ' size is the template size divided by DVDTemplateTitleFontSizeSplit.
            TextBox_EditLabel.Location = New Point(10, sender.Location.Y)
            TextBox_EditLabel.Width = CanvasWidth - 20
            TextBox_EditLabel.Font = SetFont(MediaTools.GetDVDMenuDesignTag(Current_TemplateSource, "TitleFont", ""), CSng(MediaTools.GetDVDMenuDesignTag(Current_TemplateSource, "TitleFontSize", "")) / DVDTemplateTitleFontSizeSplit, MediaTools.GetDVDMenuDesignTag(Current_TemplateSource, "TitleFontStyle", ""))
            TextBox_EditLabel.Text = DVDTitle
        Else
            TextBox_EditLabel.Location = sender.Location
            TextBox_EditLabel.Width = CInt(sender.Width)
            TextBox_EditLabel.Font = SetFont(MediaTools.GetDVDMenuDesignTag(Current_TemplateSource, "TitleFont", ""), CSng(MediaTools.GetDVDMenuDesignTag(Current_TemplateSource, "TitleFontSize", "")) / DVDTemplateVideoTitleFontSizeSplit,
                 MediaTools.GetDVDMenuDesignTag(Current_TemplateSource, "TitleFontStyle", ""))

            Dim each_txt() As String = Split(MediaTools.GetDVDMenuDesignTag(Current_TemplateSource, "Button_Text", ""), ";")
            ' Val gives 0 when the tag is missing or not numeric.
            Dim line_per_page As Integer = Val(MediaTools.GetDVDMenuDesignTag(Current_TemplateSource, "TitlePerPage", ""))
            ' The index is zero-based across all pages, with pages and label numbers starting at
            ' 1. For example, page 2 with TitlePerPage 5 and Label_DVDMenu_3 gives 2*5-5+3-1 = 7,
            ' the eighth entry of Button_Text. HideLabelTextEditor writes back to the slot found by
            ' the same formula.
            Dim start_line As Integer = Current_Page * line_per_page - line_per_page + Val(Replace(sender.Name, "Label_DVDMenu_", "")) - 1
            TextBox_EditLabel.Text = each_txt(start_line)
        End If
        ' With KeyPreview off, the form's own key handling doesn't see keys typed into the editor.
        KeyPreview = False
        TextBox_EditLabel.Visible = True
        TextBox_EditLabel.Focus() 'ให้เลือกเขียนกล่องตามปกติ
        TextBox_EditLabel.SelectionLength = 0 'ตัดอาการคลุมดำตัวหนังสือ
    End Sub

    Private Sub Panel_Main_MouseClick(sender As Object, e As MouseEventArgs) Handles Panel_Main.MouseClick
        HideLabelTextEditor()
    End Sub

    ''' <summary>
    ''' While editing, leaving the panel keeps the editor open; otherwise the call only clears label
    ''' highlights, because the editor Tag is empty.
    ''' </summary>
    Private Sub Panel_Main_MouseLeave(sender As Object, e As EventArgs) Handles Panel_Main.MouseLeave
        If TextBox_EditLabel.Visible = True Then
            Exit Sub
        End If
        HideLabelTextEditor()
    End Sub
#End Region

#Region "Label Text Editing"
    Private Sub TextBox_EditLabel_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox_EditLabel.KeyDown
        ' Escape saves just like Enter; neither key discards the typed text.
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Escape Then
            HideLabelTextEditor()
        End If
    End Sub

    ''' <summary>
    ''' Clears every label highlight, then saves the editor text into DVDTitle or Button_Text
    ''' according to the editor Tag, rebuilds the preview, and closes the editor.
    ''' </summary>
    Private Sub HideLabelTextEditor()
        Try
            Dim total_ctrl = Panel_Main.Controls.Count - 1
            For j = 0 To total_ctrl Step 1
                If InStr(CStr(Panel_Main.Controls(j).Tag), "Label_DVDMenu_") <> 0 Then
                    Dim label As Label = Panel_Main.Controls(j)
                    label.BackColor = Color.Transparent
                    label.Image = Nothing
                    label.Visible = True
                End If
            Next

            Dim edit_tag As Object = TextBox_EditLabel.Tag
            ' The disc title is kept both in DVDTitle, which the editor reads on the next click,
            ' and in the DVDTITLE tag.
            If edit_tag = "TextBox_Disc" Then
                DVDTitle = TextBox_EditLabel.Text()
                Current_TemplateSource = MediaTools.SetDVDMenuDesignTag(Current_TemplateSource, "DVDTITLE", DVDTitle)
                CreateMenuPreview()
            ElseIf edit_tag <> "" Then
                Dim each_txt() As String = Split(MediaTools.GetDVDMenuDesignTag(Current_TemplateSource, "Button_Text", ""), ";")
                Dim label_p_page As Integer = Val(MediaTools.GetDVDMenuDesignTag(Current_TemplateSource, "TitlePerPage", ""))
                ' Same index formula as MenuLabel_MouseClick, so the text returns to the slot it
                ' was read from.
                Dim start_fill As Integer = Current_Page * label_p_page - label_p_page + Val(Replace(TextBox_EditLabel.Tag, "TextBox_", "")) - 1
                ' Titles are stored ";"-joined, so a ";" typed here would split one title into
                ' two and shift every later entry.
                TextBox_EditLabel.Text = Replace(TextBox_EditLabel.Text, ";", "")
                If TextBox_EditLabel.Text = "" Then
                    ' The join below adds a ";" only once the text so far is non-empty, so an
                    ' empty first entry would lose its separator. A single space keeps the entry
                    ' count unchanged.
                    TextBox_EditLabel.Text = Space(1)
                End If
                each_txt(start_fill) = TextBox_EditLabel.Text

                ' Joins the entries back with ";" separators.
                Dim total_items As String = ""
                For i = 0 To UBound(each_txt, 1) Step 1
                    If total_items <> "" Then
                        total_items = total_items & ";"
                    End If
                    total_items = total_items & each_txt(i)
                Next

                Current_TemplateSource = MediaTools.SetDVDMenuDesignTag(Current_TemplateSource, "Button_Text", total_items)
                ' ButtonTextUser receives the same joined text.
                ButtonTextUser = total_items
                CreateMenuPreview()
            End If

            KeyPreview = True
            TextBox_EditLabel.Visible = False
            ' Clearing the Tag keeps a later call from saving this text again.
            TextBox_EditLabel.Tag = ""
            Panel_Main.Refresh()
        Catch ex As Exception
        End Try
    End Sub

#End Region

    Private Sub Button_DVDMenuSet_Click(sender As Object, e As EventArgs) Handles Button_DVDMenuSet.Click
        Try
            ' Applies the template source typed into TextBox_DVDMenuSrc and redraws the preview.
            Current_TemplateSource = TextBox_DVDMenuSrc.Text
            CreateMenuPreview()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TextBox_DVDMenuSrc_TextChanged(sender As Object, e As EventArgs) Handles TextBox_DVDMenuSrc.TextChanged
        ' With Auto checked, each non-empty change to the source text is applied and the preview
        ' is redrawn.
        If TextBox_DVDMenuSrc.Text <> "" And CheckBox_Auto.Checked = True Then
            Current_TemplateSource = TextBox_DVDMenuSrc.Text
            CreateMenuPreview()
        End If
    End Sub

End Class
