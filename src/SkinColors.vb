''' <summary>
''' Applies a fixed color theme to a WinForms control tree. The public module fields hold the
''' palette, and SkinColor_Update reads them when it runs. SkinColor_Update makes one pass over the
''' tree per control type, each time calling FindControlRecursive with a shared list that is cleared
''' before the next pass. If the passed control is named "FrmMain", it goes on to style that
''' window's file-list panels, the FileList row settings and a few individual buttons. Any exception
''' is shown in a message box and logged, and the steps after it are skipped.
''' </summary>
Module SkinColors
    Public Color_Button As Color = Color.FromArgb(255, 45, 51, 68)
    Public Color_ButtonText As Color = Color.White
    Public Color_ButtonDisable As Color = Color.DarkGray
    Public Color_ButtonBorder As Color = Color.FromArgb(255, 75, 86, 112)
    Public Color_ButtonMouseOver As Color = Color.DodgerBlue
    Public Color_ButtonMouseDown As Color = Color.Gold
    Public Color_ButtonSelected As Color = Color.DodgerBlue
    Public Color_ButtonIcon As Color = Color.FromArgb(255, 0, 191, 243)
    Public Color_ButtonIconOriginal As Color = Color.FromArgb(255, 255, 255, 255)
    Public Color_ButtonIconMouseOver As Color = Color.FromArgb(255, 255, 255, 255)
    Public Color_ButtonIconSelected As Color = Color.FromArgb(255, 255, 255, 255)
    Public Button_BorderSize As Integer = 1
    Public Color_Button_Add As Color = Color.DodgerBlue
    Public Color_Button_Remove As Color = Color.Red
    ''' <summary>
    ''' Control.DefaultBackColor and DefaultForeColor are read once, when the module's fields are
    ''' initialized, so a later change to system colors does not reach these two fields.
    ''' </summary>
    Public Color_Button_Format As Color = Control.DefaultBackColor
    Public Color_Button_FormatText As Color = Control.DefaultForeColor
    Public Color_Button_FormatSelected As Color = Color.DodgerBlue
    Public Color_Button_EffectMouseOver As Color = Color.Red
    Public Color_Button_EffectSelected As Color = Color.Red

    Public Color_Form As Color = Color.FromArgb(255, 52, 60, 75)
    Public Color_TabPage As Color = Color.FromArgb(255, 77, 77, 77)
    Public Color_Group As Color = Color.FromArgb(255, 255, 255, 255)
    Public Color_Label As Color = Color.FromArgb(255, 255, 255, 255)
    Public Color_LinkLabel As Color = Color.FromArgb(255, 255, 255, 255)
    Public Color_CheckBox As Color = Color.FromArgb(255, 255, 255, 255)
    Public Color_RadioButton As Color = Color.FromArgb(255, 255, 255, 255)
    Public Color_MenuStrip As Color = Color.FromArgb(255, 30, 30, 30)
    Public Color_MenuStripText As Color = Color.FromArgb(255, 201, 201, 201)
    Public Color_FileList As Color = Color.FromArgb(255, 30, 30, 30)
    Public Color_FileListInfoBar As Color = Color.FromArgb(255, 37, 43, 56)
    Public Color_FlowLayoutPanel As Color = Color.FromArgb(255, 30, 30, 30)

    Public Color_TrainingArrow As Color = Color.Yellow
    Public Color_Slider_HighA As Color = Color.DodgerBlue
    Public Color_Slider_HighB As Color = Color.DodgerBlue
    Public Color_Slider_LowA As Color = Color.DodgerBlue
    Public Color_Slider_LowB As Color = Color.DodgerBlue

    Public Color_FileList_RowBackColor As Color = Color.FromArgb(255, 62, 70, 89)
    Public Color_FileList_RowBackColorHover As Color = Color.FromArgb(255, 71, 81, 103)
    Public Color_FileList_RowSelected As Color = Color.Yellow
    Public Color_FileList_RowTitleColor As Color = Color.White
    Public Color_FileList_RowTitleTextBox_ForeColor As Color = Color.Black
    Public Color_FileList_RowTitleTextBox_BackColor As Color = Color.White
    Public Color_FileList_RowInfo As Color = Color.Yellow
    Public Color_FileList_RowSubtitle_BackColor As Color = Color.White
    Public Color_FileList_RowSubtitle_ForeColor As Color = Color.Black
    Public Color_FileList_RowSubtitleTitle_ForeColor As Color = Color.White
    Public Color_FileList_RowAudio_BackColor As Color = Color.White
    Public Color_FileList_RowAudio_ForeColor As Color = Color.Black
    Public Color_FileList_RowAudioTitle_ForeColor As Color = Color.White
    ''' <summary>
    ''' This field is a Brush, not a Color, because it is handed as-is to
    ''' FileList.RowProgress_TextColor.
    ''' </summary>
    Public Color_FileList_RowProgress_TextColor As Brush = Brushes.White
    Public Color_FileList_RowProgress_Current As Color = Color.White
    Public Color_FileList_RowProgress_Remain As Color = Color.Gray
    Public Color_FileList_RowEdit_BackColor As Color = Color.FromArgb(255, 45, 51, 68)
    ''' <summary>
    ''' Field initializers run in textual order, so Color_ButtonText is already White here. Color is
    ''' a value type, so this copies the value: changing Color_ButtonText later does not change this
    ''' field.
    ''' </summary>
    Public Color_FileList_RowEdit_ForeColor As Color = Color_ButtonText
    Public Color_FileList_RowEdit_MouseOver As Color = Color.DodgerBlue

    ''' <summary>
    ''' Palette fields are read only while this method runs. After changing a field, call it again
    ''' to see the new color. It can be called on any control, but only a control named "FrmMain"
    ''' gets the main-window section.
    ''' </summary>
    Public Sub SkinColor_Update(Form As Control)
        Try
            Dim ControlsAll As New List(Of Control)
            Form.BackColor = Color_Form

            ' FindControlRecursive matches the exact runtime type only. A class derived from
            ' Button is therefore not styled here, and a LinkLabel is not caught by the Label
            ' pass, which is why LinkLabel has its own pass.
            For Each btn As Button In FindControlRecursive(ControlsAll, Form, GetType(Button))
                ' These four buttons are matched by name and keep their designer styling.
                If btn.Name <> "Button_NextStep" And btn.Name <> "Button_PrevStep" And btn.Name <> "Button_Convert" And btn.Name <> "Button_ConvertSetting" Then
                    btn.FlatStyle = FlatStyle.Flat
                    btn.BackColor = Color_Button
                    btn.ForeColor = Color_ButtonText
                    btn.FlatAppearance.BorderColor = Color_ButtonBorder
                    btn.FlatAppearance.BorderSize = Button_BorderSize
                    btn.FlatAppearance.MouseOverBackColor = Color_ButtonMouseOver
                    btn.FlatAppearance.MouseDownBackColor = Color_ButtonMouseDown
                End If
            Next
            ' The finder appends to the list it is given and returns that same list. Without this
            ' Clear, the next typed For Each would also receive the previous pass's Buttons. The
            ' cast would then throw, and the catch block would end the whole update.
            ControlsAll.Clear()
            ' Only MenuStrip controls themselves are recolored. Their ToolStripItems are not in
            ' Controls, so the item colors are left unchanged.
            For Each menustip As MenuStrip In FindControlRecursive(ControlsAll, Form, GetType(MenuStrip))
                menustip.BackColor = Color_MenuStrip
                menustip.ForeColor = Color_MenuStripText
            Next
            ControlsAll.Clear()
            'labels
            For Each lbl As Label In FindControlRecursive(ControlsAll, Form, GetType(Label))
                lbl.ForeColor = Color_Label
            Next
            ControlsAll.Clear()
            'linklabel
            For Each linklbl As LinkLabel In FindControlRecursive(ControlsAll, Form, GetType(LinkLabel))
                linklbl.LinkColor = Color_LinkLabel
            Next
            ControlsAll.Clear()
            'tabpage
            For Each tabpage As TabPage In FindControlRecursive(ControlsAll, Form, GetType(TabPage))
                tabpage.BackColor = Color_TabPage
            Next
            ControlsAll.Clear()
            For Each tabcontrl As TabControl In FindControlRecursive(ControlsAll, Form, GetType(TabControl))
                tabcontrl.BackColor = Color_TabPage
            Next
            ControlsAll.Clear()
            For Each checkbox As CheckBox In FindControlRecursive(ControlsAll, Form, GetType(CheckBox))
                checkbox.ForeColor = Color_CheckBox
            Next
            ControlsAll.Clear()
            For Each groupbx As GroupBox In FindControlRecursive(ControlsAll, Form, GetType(GroupBox))
                groupbx.ForeColor = Color_Group
                groupbx.FlatStyle = FlatStyle.Flat
            Next
            ControlsAll.Clear()
            For Each radioBX As RadioButton In FindControlRecursive(ControlsAll, Form, GetType(RadioButton))
                radioBX.ForeColor = Color_RadioButton
            Next
            ControlsAll.Clear()
            For Each cmbx As ComboBox In FindControlRecursive(ControlsAll, Form, GetType(ComboBox))
                cmbx.FlatStyle = FlatStyle.Flat
            Next
            ControlsAll.Clear()
            For Each textbx As TextBox In FindControlRecursive(ControlsAll, Form, GetType(TextBox))
            Next
            ControlsAll.Clear()
            ' Each track bar gets its label and value-box text in the button text color, and its
            ' high and low sliders get the two-color pairs from the slider fields.
            For Each trk As MyTrackBar In FindControlRecursive(ControlsAll, Form, GetType(MyTrackBar))
                trk.LabelColor = Color_ButtonText
                trk.ValueBoxFontColor = Color_ButtonText
                trk.SliderColorHigh.ColorA = Color_Slider_HighA
                trk.SliderColorHigh.ColorB = Color_Slider_HighB

                trk.SliderColorLow.ColorA = Color_Slider_LowA
                trk.SliderColorLow.ColorB = Color_Slider_LowB
            Next
            ControlsAll.Clear()
            For Each flowpnl As FlowLayoutPanel In FindControlRecursive(ControlsAll, Form, GetType(FlowLayoutPanel))
                flowpnl.BackColor = Color_FlowLayoutPanel
            Next
            ControlsAll.Clear()

            ' Main-window styling runs only when the passed control is named "FrmMain". The values
            ' are written to FrmMain, not to the Form parameter.
            If Form.Name = "FrmMain" Then
                ' With FrmMain refers to the form's default instance. The Form argument only
                ' decides whether this block runs.
                With FrmMain
                    .Panel_FileListMain.BackColor = Color_FileList
                    .Panel_FileListMainInfo.BackColor = Color_FileListInfoBar

                    'Filelist
                    FileList.RowBackColor = Color_FileList_RowBackColor
                    FileList.RowBackColorSelected = Color_FileList_RowSelected
                    ' The row border width is fixed at 1 here and does not come from
                    ' Button_BorderSize.
                    FileList.RowBorderSize = 1
                    FileList.RowBorderColor = Color_ButtonBorder
                    FileList.RowBackColorHover = Color_FileList_RowBackColorHover
                    FileList.RowTitleColor = Color_FileList_RowTitleColor
                    FileList.RowTitleTextBox_ForeColor = Color_FileList_RowTitleTextBox_ForeColor
                    FileList.RowTitleTextBox_BackColor = Color_FileList_RowTitleTextBox_BackColor
                    FileList.RowInfo = Color_FileList_RowInfo
                    FileList.RowSubtitle_BackColor = Color_FileList_RowSubtitle_BackColor
                    FileList.RowSubtitle_ForeColor = Color_FileList_RowSubtitle_ForeColor
                    FileList.RowSubtitleTitle_ForeColor = Color_FileList_RowSubtitleTitle_ForeColor
                    FileList.RowAudio_BackColor = Color_FileList_RowAudio_BackColor
                    FileList.RowAudio_ForeColor = Color_FileList_RowAudio_ForeColor
                    FileList.RowAudioTitle_ForeColor = Color_FileList_RowAudioTitle_ForeColor
                    FileList.RowProgress_TextColor = Color_FileList_RowProgress_TextColor
                    FileList.RowProgress_Current = Color_FileList_RowProgress_Current
                    FileList.RowProgress_Remain = Color_FileList_RowProgress_Remain
                    FileList.RowEdit_BackColor = Color_FileList_RowEdit_BackColor
                    FileList.RowEdit_ForeColor = Color_FileList_RowEdit_ForeColor
                    FileList.RowEdit_MouseOver = Color_FileList_RowEdit_MouseOver
                    'RowPulse
                    FileList.RowPulseColorWidth = 30
                    ' The pulse image is built from RowBackColor, so it must come after
                    ' RowBackColor is assigned above. Otherwise it would blend the previous row
                    ' color instead of the current palette's row color into DarkGreen over 30
                    ' units.
                    FileList.RowPulseColorImage = FileList.MakePulseColor(FileList.RowPulseColorWidth, FileList.RowBackColor, Color.DarkGreen)

                    'Social
                    .Button_GPlus.BackColor = Color.FromArgb(214, 45, 32)
                    .Button_Twitter.BackColor = Color.FromArgb(85, 172, 238)
                    .Button_FaceBook.BackColor = Color.FromArgb(59, 89, 152)
                    .Button_CompanyLogo.BackColor = Color_Form

                    ' The remove-all and settings buttons were given a 1-pixel border by the
                    ' Button pass above. Setting the border to 0 and the back color to Transparent
                    ' afterwards overrides that pass for these two buttons only.
                    .Button_FileListRemoveAll.FlatAppearance.BorderSize = 0
                    .Button_FileListSetting.FlatAppearance.BorderSize = 0
                    .Button_FileListRemoveAll.BackColor = Color.Transparent
                    .Button_FileListSetting.BackColor = Color.Transparent

                    ' White pixels in the training picture are recolored with Color_TrainingArrow.
                    ' The result replaces the control's Image, so the next call starts from the
                    ' recolored image.
                    .PictureBox_Training1.Image = MediaTools.ReplaceImageColor(.PictureBox_Training1.Image, Color.White, Color_TrainingArrow, 50)
                End With
            End If

        Catch ex As Exception
            ' The message box is modal, so the error stays on screen until the user dismisses it.
            ' The same text also goes to the error log section.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MainModule.LogsForm_Add(ex.Message & "", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub
    ''' <summary>
    ''' Does a depth-first, pre-order walk of the control tree: the parent itself is checked before
    ''' its children. Every match is appended to the list that was passed in, and that same list is
    ''' returned. A Nothing parent returns the list unchanged. If an error occurs partway, it is
    ''' logged and the matches collected so far are returned.
    ''' </summary>
    Function FindControlRecursive(list As List(Of Control), parent As Control, ctrlType As Type) As List(Of Control)
        Try
            If parent Is Nothing Then Return list
            ' The Is test compares Type objects by identity, so derived types never match. For
            ' example, searching for Label on a form with one Label and one LinkLabel returns only
            ' the Label.
            If parent.[GetType]() Is ctrlType Then
                list.Add(parent)
            End If

            For Each child As Control In parent.Controls
                ' The return value is ignored here because each recursive call adds to the same
                ' list.
                FindControlRecursive(list, child, ctrlType)
            Next
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & "", MainModule.LogsSection.ErrorMsg)
        End Try
        Return list
    End Function

End Module
