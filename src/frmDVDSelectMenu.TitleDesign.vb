' Handles the title part of the DVD menu design form, where checkboxes turn the menu title and
' button text on or off, and buttons open font and colour dialogs. Every handler reads and writes
' named design tags in the shared Current_TemplateSource string through GetDVDMenuDesignTag and
' SetDVDMenuDesignTag, then redraws through SelectDVDMenuThumbnail or CreateMenuPreview. A font is
' kept as three tags (name, size and comma-separated style text), which SetFont turns back into a
' Font, and a colour is kept as "A;R;G;B" text. Errors are passed to LogsForm_Add and not
' rethrown.
Imports System.IO
Imports System.Xml.Serialization
Imports System.Windows.Forms.VisualStyles
Partial Public Class frmDVDSelectMenu
    Inherits System.Windows.Forms.Form

#Region "Design Title"
    Private Sub CheckBox_DVDTitle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_DVDTitle.CheckedChanged, CheckBox_VideoTitle.CheckedChanged
        ' CheckedChanged also fires when Checked is set in code, so until FormIsLoaded is set
        ' these changes are ignored and the template is left untouched.
        If Not FormIsLoaded Then Exit Sub
        If CheckBox_DVDTitle.Checked Then
            ' Each result is assigned back to Current_TemplateSource, which is the state every
            ' handler in this region reads and updates.
            Current_TemplateSource = SetDVDMenuDesignTag(Current_TemplateSource, "Has_Title", "True")
            ' An empty title is replaced by the template default before it is written, so turning
            ' the title on never stores a blank DVDTITLE.
            If DVDTitle = "" Then DVDTitle = DVDTemplateDefaultDVDTitle
            Current_TemplateSource = SetDVDMenuDesignTag(Current_TemplateSource, "DVDTITLE", DVDTitle)
        Else
            Current_TemplateSource = SetDVDMenuDesignTag(Current_TemplateSource, "Has_Title", "False")
        End If
        ' Both tags are rewritten on every call, whichever of the two checkboxes raised the event.
        If CheckBox_VideoTitle.Checked Then
            Current_TemplateSource = SetDVDMenuDesignTag(Current_TemplateSource, "Has_Button_Text", "True")
        Else
            Current_TemplateSource = SetDVDMenuDesignTag(Current_TemplateSource, "Has_Button_Text", "False")
        End If
        ' Re-selects the template named by the menu-template tag, with "NOMENU2" as the fallback,
        ' so the thumbnail reflects the tags just written.
        SelectDVDMenuThumbnail(GetDVDMenuDesignTag(Current_TemplateSource, My.Resources.ResourceDVDTag.MenuTemplate, "NOMENU2"), False)
    End Sub
    Private Function SetFont(ByVal FontName As String, ByVal FontSize As String, ByVal FontStyle As String) As Font
        Try
            ' Create Font
            Dim newFT As Drawing.FontStyle = Drawing.FontStyle.Regular
            ' Font style: regular, bold, italic, underline, striketrought are separated by ,
            Dim FamilyArray() As String = Split(FontStyle, ",")
            ' The first recognised item replaces the Regular start value and later ones are ORed
            ' in, so "Bold, Italic" gives Bold Or Italic. Unknown names are skipped.
            For i = 0 To UBound(FamilyArray)
                Dim Family As String = Trim(FamilyArray(i))
                If Family = "Bold" Then
                    If i = 0 Then
                        newFT = Drawing.FontStyle.Bold
                    Else
                        newFT = newFT Or Drawing.FontStyle.Bold
                    End If
                ElseIf Family = "Italic" Then
                    If i = 0 Then
                        newFT = Drawing.FontStyle.Italic
                    Else
                        newFT = newFT Or Drawing.FontStyle.Italic
                    End If
                ElseIf Family = "Regular" Then
                    If i = 0 Then
                        newFT = Drawing.FontStyle.Regular
                    Else
                        ' Regular is zero, so ORing it in changes nothing.
                        newFT = newFT Or Drawing.FontStyle.Regular
                    End If
                ElseIf Family = "Strikeout" Then
                    If i = 0 Then
                        newFT = Drawing.FontStyle.Strikeout
                    Else
                        newFT = newFT Or Drawing.FontStyle.Strikeout
                    End If
                ElseIf Family = "Underline" Then
                    If i = 0 Then
                        newFT = Drawing.FontStyle.Underline
                    Else
                        newFT = newFT Or Drawing.FontStyle.Underline
                    End If
                End If

            Next

            ' Val reads only the leading number, so "12.5" gives 12.5 and "12pt" gives 12, while
            ' non-numeric text gives 0, which the Font constructor rejects with an exception.
            Dim newfont As New Font(FontName, CSng(Val(FontSize)), newFT)

            Return newfont
        Catch ex As Exception
            LogsForm_Add(ex.Message & "Form_DesigneDVD: Set Font- ", LogsSection.ErrorMsg)
            ' Any failure, such as an unknown font or a size of zero, falls back to a fixed
            ' 10-point regular font so the caller always gets a Font.
            Return New Font("Arial Unicode MS", 10, Drawing.FontStyle.Regular)
        End Try
    End Function
    Private Sub Button_DVDTitleFont_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DVDTitleFont.Click, Button_VideoTitleFont.Click
        Try
            Dim FontDialog As New FontDialog
            FontDialog.AllowVerticalFonts = False
            ' ShowEffects offers strikeout and underline, which come back in Font.Style and are
            ' stored together with the other styles.
            FontDialog.ShowEffects = True
            With FontDialog
                ' sender.name is resolved at run time, so the branch follows the clicked button's
                ' Name, and a sender with any other name does nothing.
                Select Case sender.name
                    Case "Button_DVDTitleFont"
                        ' Set the selected Font
                        .Font = SetFont(GetDVDMenuDesignTag(Current_TemplateSource, "TitleFont", "Arial"), CStr(Val(GetDVDMenuDesignTag(Current_TemplateSource, "TitleFontSize", "10"))), GetDVDMenuDesignTag(Current_TemplateSource, "TitleFontStyle", "Regular"))
                        ' Only OK writes the tags back, so Cancel leaves the template and the
                        ' preview as they were.
                        If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            Current_TemplateSource = SetDVDMenuDesignTag(Current_TemplateSource, "TitleFont", .Font.Name)
                            Current_TemplateSource = SetDVDMenuDesignTag(Current_TemplateSource, "TitleFontSize", CStr(.Font.Size))
                            ' Font.Style.ToString gives text such as "Bold, Italic", the
                            ' comma-separated form that SetFont splits back into style flags.
                            Current_TemplateSource = SetDVDMenuDesignTag(Current_TemplateSource, "TitleFontStyle", .Font.Style.ToString)
                            CreateMenuPreview()
                        End If
                    Case "Button_VideoTitleFont"
                        ' Set the selected Font
                        .Font = SetFont(GetDVDMenuDesignTag(Current_TemplateSource, "TitleFont", "Arial"), CStr(Val(GetDVDMenuDesignTag(Current_TemplateSource, "TitleFontSize", "10"))), GetDVDMenuDesignTag(Current_TemplateSource, "TitleFontStyle", "Regular"))
                        ' Reads and writes the same TitleFont, TitleFontSize and TitleFontStyle
                        ' tags as the branch above.
                        If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            Current_TemplateSource = SetDVDMenuDesignTag(Current_TemplateSource, "TitleFont", .Font.Name)
                            Current_TemplateSource = SetDVDMenuDesignTag(Current_TemplateSource, "TitleFontSize", CStr(.Font.Size))
                            Current_TemplateSource = SetDVDMenuDesignTag(Current_TemplateSource, "TitleFontStyle", .Font.Style.ToString)
                            CreateMenuPreview()
                        End If

                End Select
            End With

        Catch ex As Exception
            LogsForm_Add(ex.Message & "Font Dialog- " & sender.name, LogsSection.ErrorMsg)
        End Try
    End Sub
    Private Sub Button_DVDTitleColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DVDTitleColor.Click, Button_VideoTitleColor.Click
        Try
            Dim ColorDialog As New ColorDialog
            ' FullOpen opens the dialog with the custom colour section already shown.
            ColorDialog.FullOpen = True
            ColorDialog.AllowFullOpen = True

            With ColorDialog
                Select Case sender.name
                    Case "Button_DVDTitleColor"
                        ' Set the selected Color
                        Dim ColorArray() As String = Split(GetDVDMenuDesignTag(Current_TemplateSource, "TitleFontColor", "255;255;255;255"), ";")
                        ' The colour is stored as "A;R;G;B", e.g. "255;255;0;0" for opaque red.
                        ' Fewer than four parts, or a value outside 0 to 255, throws before the
                        ' dialog opens, and the error is only logged.
                        .Color = Color.FromArgb(Val(ColorArray(0)), Val(ColorArray(1)), Val(ColorArray(2)), Val(ColorArray(3)))
                        If ColorDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            ' Stored in the same "A;R;G;B" order it is read in. For example,
                            ' opaque blue is written as "255;0;0;255".
                            Current_TemplateSource = SetDVDMenuDesignTag(Current_TemplateSource, "TitleFontColor", ColorDialog.Color.A & ";" & ColorDialog.Color.R & ";" & ColorDialog.Color.G & ";" & ColorDialog.Color.B)
                            CreateMenuPreview()
                        End If

                    Case "Button_VideoTitleColor"
                        ' Set the selected Color
                        Dim ColorArray() As String = Split(GetDVDMenuDesignTag(Current_TemplateSource, "TextFontColor", "255;255;255;255"), ";")
                        .Color = Color.FromArgb(Val(ColorArray(0)), Val(ColorArray(1)), Val(ColorArray(2)), Val(ColorArray(3)))
                        If ColorDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                            Current_TemplateSource = SetDVDMenuDesignTag(Current_TemplateSource, "TextFontColor", ColorDialog.Color.A & ";" & ColorDialog.Color.R & ";" & ColorDialog.Color.G & ";" & ColorDialog.Color.B)
                            CreateMenuPreview()
                        End If

                End Select
            End With

        Catch ex As Exception
            LogsForm_Add(ex.Message & "Export to File- " & sender.name, LogsSection.ErrorMsg)
        End Try

    End Sub
 
#End Region

End Class
