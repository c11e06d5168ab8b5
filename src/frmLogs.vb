' Hosts a helper window with three jobs: a conversion log text box that can be cleared, a filter
' string built from nine track bars and sent to FrmEditVideo, and a skin editor whose fifteen
' swatch buttons each hold one color. On load, LoadSkin copies the current skin colors onto the
' swatches. Picking a new color on any swatch runs UpdateSkin, which writes every swatch color
' into SkinColors, recolors the button images on FrmMain and repaints FrmMain through
' SkinColors.SkinColor_Update. The swatches' BackColor is the shared state, both what the user
' edits and what UpdateSkin reads, so each swatch is tied to one skin field by its number.
Imports VideoConverterPro.MediaTools


Public Class frmLogs
    Private Sub Button_Clear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Clear.Click
        ' Clears only what the text box shows; the handler touches no other state.
        TextBox_ConversionLog.Text = ""
    End Sub

    Private Sub Button_Apply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Apply.Click
        ' Sends whatever TextBox_Apply holds, whether built by the track bars or typed by hand, to
        ' FrmEditVideo with no check made first.
        Call FrmEditVideo.TmpApplyFilter(TextBox_Apply.Text)
    End Sub

    ''' <summary>
    ''' One handler serves all nine track bars, so moving any of them rebuilds the whole string from
    ''' every bar's current value, in the fixed order gamma, contrast, brightness, saturation, R, G,
    ''' B, weight, then hue.
    ''' </summary>
    Private Sub TrackBar_R_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar_R.ValueChanged, TrackBar_G.ValueChanged, TrackBar_B.ValueChanged, TrackBar_Gamma.ValueChanged, TrackBar_Contrast.ValueChanged, TrackBar_Brightness.ValueChanged, TrackBar_Saturation.ValueChanged, TrackBar_Hue.ValueChanged, TrackBar_Weight.ValueChanged
        Dim Buf As String = "="
        ' Each bar value is divided by 10 as a Double and formatted with the invariant culture, so
        ' the decimal separator is a point on any locale; a value of 15 gives 1.5 and a value of
        ' 10 gives 1.
        Buf = Buf & (TrackBar_Gamma.Value / 10).ToString(System.Globalization.CultureInfo.InvariantCulture)
        Buf = Buf & ":"
        Buf = Buf & (TrackBar_Contrast.Value / 10).ToString(System.Globalization.CultureInfo.InvariantCulture)
        Buf = Buf & ":"
        Buf = Buf & (TrackBar_Brightness.Value / 10).ToString(System.Globalization.CultureInfo.InvariantCulture)
        Buf = Buf & ":"
        Buf = Buf & (TrackBar_Saturation.Value / 10).ToString(System.Globalization.CultureInfo.InvariantCulture)
        Buf = Buf & ":"
        Buf = Buf & (TrackBar_R.Value / 10).ToString(System.Globalization.CultureInfo.InvariantCulture)
        Buf = Buf & ":"
        Buf = Buf & (TrackBar_G.Value / 10).ToString(System.Globalization.CultureInfo.InvariantCulture)
        Buf = Buf & ":"
        Buf = Buf & (TrackBar_B.Value / 10).ToString(System.Globalization.CultureInfo.InvariantCulture)
        Buf = Buf & ":"
        Buf = Buf & (TrackBar_Weight.Value / 10).ToString(System.Globalization.CultureInfo.InvariantCulture)
        ' Hue is handled differently: its raw integer is used without scaling, and the field is
        ' left off when it is 0. With every other bar at 10 and hue at 0 the result is
        ' =1:1:1:1:1:1:1:1, and a hue of 30 adds :30.
        If TrackBar_Hue.Value <> 0 Then Buf = Buf & ":" & TrackBar_Hue.Value.ToString
        TextBox_Apply.Text = Buf
    End Sub

    Private Sub Button_Get_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Get.Click
        ' The fetch is done entirely by FrmEditVideo.TmpGetFilter; this form reads no result from
        ' it.
        Call FrmEditVideo.TmpGetFilter()
    End Sub

    ''' <summary>
    ''' Shared by all fifteen swatches; sender is an Object, so its BackColor is read and written
    ''' late-bound.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click, Button6.Click, Button4.Click, Button3.Click, Button2.Click, Button1.Click, Button9.Click, Button8.Click, Button7.Click, Button11.Click, Button10.Click, Button13.Click, Button12.Click, Button15.Click, Button14.Click
        Dim ColorDialog As New ColorDialog
        ' The dialog opens on the swatch's current color, and if the user cancels, the swatch and
        ' the skin stay unchanged and UpdateSkin is not run.
        ColorDialog.Color = sender.BackColor
        ColorDialog.FullOpen = True
        If ColorDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            sender.BackColor = ColorDialog.Color
            Call UpdateSkin()
        End If
    End Sub
    Private Sub FrmLogs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Seeds the swatches from the current colors so that they, and the color dialog, start
        ' from the skin in use.
        Call LoadSkin()
    End Sub
    ''' <summary>
    ''' Copies every swatch into SkinColors, so the mapping from button number to skin field here
    ''' must match the one in LoadSkin; Button15 is kept apart as the button icon color.
    ''' </summary>
    Private Sub UpdateSkin()
        SkinColors.Color_Button = Button1.BackColor
        SkinColors.Color_ButtonText = Button2.BackColor
        SkinColors.Color_ButtonDisable = Button3.BackColor
        SkinColors.Color_ButtonBorder = Button4.BackColor
        SkinColors.Color_ButtonMouseOver = Button5.BackColor
        SkinColors.Color_ButtonMouseDown = Button6.BackColor
        SkinColors.Color_ButtonSelected = Button7.BackColor
        SkinColors.Color_Form = Button8.BackColor
        SkinColors.Color_MenuStrip = Button9.BackColor
        SkinColors.Color_MenuStripText = Button10.BackColor
        SkinColors.Color_FileList = Button11.BackColor
        SkinColors.Color_FileListInfoBar = Button12.BackColor
        SkinColors.Color_FileList_RowBackColor = Button13.BackColor
        SkinColors.Color_FileList_RowBackColorHover = Button14.BackColor

        Dim ControlList As New List(Of Control)
        ' Collects the Button controls found under FrmMain, with ControlList passed in as the
        ' accumulator; the list is cleared once the loop is done.
        Dim HtmlElementCollection = SkinColors.FindControlRecursive(ControlList, FrmMain, GetType(Button))
        For Each HtmlElement As Button In HtmlElementCollection
            ' Each image is recolored twice: pixels still in the original icon color and pixels in
            ' the last applied icon color both become the new color, so icons come out right
            ' whether or not they were recolored before.
            HtmlElement.Image = ReplaceImageColor(HtmlElement.Image, Color_ButtonIconOriginal, Button15.BackColor, 0)
            HtmlElement.Image = ReplaceImageColor(HtmlElement.Image, Color_ButtonIcon, Button15.BackColor, 0)
        Next
        ControlList.Clear()
        ' Recorded only after the loop, because the loop still needs the previous icon color to
        ' find pixels painted by the last change.
        Color_ButtonIcon = Button15.BackColor
        TextBox_Skin.Text = ""
        ' Rebuilds a text listing of every swatch, one per line, as its caption, five spaces and
        ' its color.
        TextBox_Skin.AppendText(Button1.Text & Space(5) & Button1.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button2.Text & Space(5) & Button2.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button3.Text & Space(5) & Button3.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button4.Text & Space(5) & Button4.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button5.Text & Space(5) & Button5.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button6.Text & Space(5) & Button6.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button7.Text & Space(5) & Button7.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button8.Text & Space(5) & Button8.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button9.Text & Space(5) & Button9.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button10.Text & Space(5) & Button10.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button11.Text & Space(5) & Button11.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button12.Text & Space(5) & Button12.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button13.Text & Space(5) & Button13.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button14.Text & Space(5) & Button14.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button15.Text & Space(5) & Button15.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.Text = Replace(TextBox_Skin.Text, "    ,  " & vbCrLf, "")
        TextBox_Skin.Text = Replace(TextBox_Skin.Text, ", " & vbCrLf, ";" & vbCrLf)
        ' Runs last, once all SkinColors fields hold the new values, to repaint FrmMain.
        SkinColors.SkinColor_Update(FrmMain)
    End Sub
    ''' <summary>
    ''' Uses the reverse of UpdateSkin's mapping: it reads the current colors into the swatches and
    ''' refreshes the listing, but applies nothing to FrmMain.
    ''' </summary>
    Private Sub LoadSkin()
        Button1.BackColor = Color_Button
        Button2.BackColor = Color_ButtonText
        Button3.BackColor = Color_ButtonDisable
        Button4.BackColor = Color_ButtonBorder
        Button5.BackColor = Color_ButtonMouseOver

        Button6.BackColor = Color_ButtonMouseDown
        Button7.BackColor = Color_ButtonSelected
        Button8.BackColor = Color_Form
        Button9.BackColor = Color_MenuStrip
        Button10.BackColor = Color_MenuStripText
        Button11.BackColor = Color_FileList

        Button12.BackColor = Color_FileListInfoBar
        Button13.BackColor = Color_FileList_RowBackColor
        Button14.BackColor = Color_FileList_RowBackColorHover
        Button15.BackColor = Color_ButtonIcon
        TextBox_Skin.Text = ""
        TextBox_Skin.AppendText(Button1.Text & Space(5) & Button1.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button2.Text & Space(5) & Button2.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button3.Text & Space(5) & Button3.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button4.Text & Space(5) & Button4.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button5.Text & Space(5) & Button5.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button6.Text & Space(5) & Button6.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button7.Text & Space(5) & Button7.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button8.Text & Space(5) & Button8.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button9.Text & Space(5) & Button9.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button10.Text & Space(5) & Button10.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button11.Text & Space(5) & Button11.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button12.Text & Space(5) & Button12.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button13.Text & Space(5) & Button13.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button14.Text & Space(5) & Button14.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.AppendText(Button15.Text & Space(5) & Button15.BackColor.ToString & "  ,  " & vbCrLf)
        TextBox_Skin.Text = Replace(TextBox_Skin.Text, "    ,  " & vbCrLf, "")
    End Sub

    Private Sub Button_ReplaceFileData_Click(sender As Object, e As EventArgs) Handles Button_ReplaceFileData.Click
        ' No check is made on the text before it is handed to FileList; whatever the box holds,
        ' including an empty string, is passed along with a fixed first argument of 0.
        FileList.SetFileData(0, TextBox_FileInfo.Text)

    End Sub

End Class
