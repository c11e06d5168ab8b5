' Drives the look of the output preset buttons and the search button by recolouring their icons
' and backgrounds in response to hover, leave, select and deselect-all events. Each icon moves
' between three skin colours: ButtonIcon at rest, ButtonIconOriginal while hovered, and
' ButtonIconSelected when chosen. Every step swaps one colour for another in the icon's current
' image, so the outcome depends on the state the icon is already in, and the reset steps exist to
' bring every icon back to ButtonIcon first. OutSelectedButton is the shared state: Selected
' writes the chosen name, DeselectAll empties it, and MouseLeave reads it to leave the chosen
' button untouched.
Imports DiscUtils.Udf
Imports System.Runtime
Imports System.Runtime.InteropServices.ComTypes

Partial Public Class FrmMain
    Inherits Form

    'Output Buttons
    Private Sub OutputButtons(Name As String, EventName As OutButtonEvent)

        ' Any exception raised while recolouring is caught below and written to the log together
        ' with the button name and event, so a failed repaint never propagates to the caller.
        Try
            ' Name here is the parameter, which hides the form's own Name property inside this
            ' method; it carries a button or menu item identifier, and the event decides which
            ' branch acts on it.
            Select Case EventName
                ' Hover turns the matching icon's ButtonIcon pixels into ButtonIconOriginal; the
                ' stored selection is not consulted, so whether the selected button changes
                ' depends on whether its icon still holds ButtonIcon pixels.
                Case OutButtonEvent.MouseEnter

                    ' Only PRESET_ names and BURN_DVD are matched here, so a MENU_ or
                    ' OutputButtonN_3 name falls through and hovering changes nothing.
                    Select Case Name
                        Case "PRESET_PHONE"
                            ' Each branch assigns the image returned by ReplaceImageColor back to
                            ' the button, so the next event works on this recoloured image and not
                            ' on the image the button started with.
                            Button_Output1.Image = MediaTools.ReplaceImageColor(Button_Output1.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconOriginal, 0)
                        Case "PRESET_TABLET"
                            Button_Output2.Image = MediaTools.ReplaceImageColor(Button_Output2.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconOriginal, 0)
                        Case "PRESET_TV"
                            Button_Output3.Image = MediaTools.ReplaceImageColor(Button_Output3.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconOriginal, 0)
                        Case "PRESET_GAME"
                            Button_Output4.Image = MediaTools.ReplaceImageColor(Button_Output4.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconOriginal, 0)
                        Case "PRESET_VIDEO"
                            Button_Output5.Image = MediaTools.ReplaceImageColor(Button_Output5.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconOriginal, 0)
                        Case "PRESET_AUDIO"
                            Button_Output6.Image = MediaTools.ReplaceImageColor(Button_Output6.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconOriginal, 0)
                        Case "PRESET_WEB"
                            Button_Output7.Image = MediaTools.ReplaceImageColor(Button_Output7.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconOriginal, 0)
                        Case "BURN_DVD"
                            Button_Output8.Image = MediaTools.ReplaceImageColor(Button_Output8.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconOriginal, 0)
                        Case "PRESET_3D"
                            Button_Output9.Image = MediaTools.ReplaceImageColor(Button_Output9.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconOriginal, 0)
                        Case "PRESET_SEARCH"
                            ' Button_Search is outside the Output1 to Output9 numbering but
                            ' follows the same hover rule as the presets.
                            Button_Search.Image = MediaTools.ReplaceImageColor(Button_Search.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconOriginal, 0)
                    End Select

                ' Leaving reverses the hover swap, turning ButtonIconOriginal back into
                ' ButtonIcon, but skips the button whose name equals the stored selection so that
                ' the chosen button keeps its appearance.
                Case OutButtonEvent.MouseLeave

                    Select Case Name
                        Case "PRESET_PHONE"
                            ' This is an exact, case-sensitive string comparison with the name
                            ' stored at selection time, which may be a menu item's MENU_ Tag.
                            If Name <> OutSelectedButton Then
                                ' For example, after Selected with "PRESET_TV", leaving
                                ' Button_Output1 restores its resting icon, while leaving
                                ' Button_Output3 changes nothing because its name matches
                                ' OutSelectedButton.
                                Button_Output1.Image = MediaTools.ReplaceImageColor(Button_Output1.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                            End If
                        Case "PRESET_TABLET"
                            If Name <> OutSelectedButton Then
                                Button_Output2.Image = MediaTools.ReplaceImageColor(Button_Output2.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                            End If
                        Case "PRESET_TV"
                            If Name <> OutSelectedButton Then
                                Button_Output3.Image = MediaTools.ReplaceImageColor(Button_Output3.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                            End If
                        Case "PRESET_GAME"
                            If Name <> OutSelectedButton Then
                                Button_Output4.Image = MediaTools.ReplaceImageColor(Button_Output4.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                            End If
                        Case "PRESET_VIDEO"
                            If Name <> OutSelectedButton Then
                                Button_Output5.Image = MediaTools.ReplaceImageColor(Button_Output5.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                            End If
                        Case "PRESET_AUDIO"
                            If Name <> OutSelectedButton Then
                                Button_Output6.Image = MediaTools.ReplaceImageColor(Button_Output6.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                            End If
                        Case "PRESET_WEB"
                            If Name <> OutSelectedButton Then
                                Button_Output7.Image = MediaTools.ReplaceImageColor(Button_Output7.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                            End If
                        ' BURN_DVD lacks the PRESET_ prefix but is handled exactly like the
                        ' presets, with the same selection check.
                        Case "BURN_DVD"
                            If Name <> OutSelectedButton Then
                                Button_Output8.Image = MediaTools.ReplaceImageColor(Button_Output8.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                            End If
                        Case "PRESET_3D"
                            If Name <> OutSelectedButton Then
                                Button_Output9.Image = MediaTools.ReplaceImageColor(Button_Output9.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                            End If
                        Case "PRESET_SEARCH"
                            If Name <> OutSelectedButton Then
                                ' A name matched by no case, such as a MENU_ Tag, leaves every
                                ' icon unchanged on leave.
                                Button_Search.Image = MediaTools.ReplaceImageColor(Button_Search.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                            End If
                    End Select

                ' Selection is a full reset of backgrounds and icons, then storing the name, then
                ' highlighting one button; the reset must come first, or the previous selection's
                ' background and icon colour would remain beside the new one.
                Case OutButtonEvent.Selected

                    ' The loop walks the panel's Controls collection rather than the named
                    ' buttons, so it resets whatever the panel holds; Button_Search's background
                    ' is reset here only if it is one of those controls.
                    For i As Integer = 0 To TableLayoutPanel_Output.Controls.Count - 1
                        TableLayoutPanel_Output.Controls(i).BackColor = SkinColors.Color_Button
                    Next

                    ' This must run before the highlight below. The clicked button is still
                    ' hovered, so its icon is in ButtonIconOriginal. Swapping it back to
                    ' ButtonIcon first lets the later ButtonIcon to ButtonIconSelected swap find
                    ' those pixels. Without this step, the clicked icon would not take the
                    ' selection colour. An icon left in ButtonIconSelected is also returned to ButtonIcon.
                    Button_Output1.Image = MediaTools.ReplaceImageColor(MediaTools.ReplaceImageColor(Button_Output1.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0), SkinColors.Color_ButtonIconSelected, SkinColors.Color_ButtonIcon, 0)
                    ' The inner call turns hover pixels into ButtonIcon and the outer call turns
                    ' selected pixels into ButtonIcon; the two are nested so the outer call
                    ' receives the image the inner call just produced.
                    Button_Output2.Image = MediaTools.ReplaceImageColor(MediaTools.ReplaceImageColor(Button_Output2.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0), SkinColors.Color_ButtonIconSelected, SkinColors.Color_ButtonIcon, 0)
                    Button_Output3.Image = MediaTools.ReplaceImageColor(MediaTools.ReplaceImageColor(Button_Output3.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0), SkinColors.Color_ButtonIconSelected, SkinColors.Color_ButtonIcon, 0)
                    Button_Output4.Image = MediaTools.ReplaceImageColor(MediaTools.ReplaceImageColor(Button_Output4.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0), SkinColors.Color_ButtonIconSelected, SkinColors.Color_ButtonIcon, 0)
                    Button_Output5.Image = MediaTools.ReplaceImageColor(MediaTools.ReplaceImageColor(Button_Output5.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0), SkinColors.Color_ButtonIconSelected, SkinColors.Color_ButtonIcon, 0)
                    Button_Output6.Image = MediaTools.ReplaceImageColor(MediaTools.ReplaceImageColor(Button_Output6.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0), SkinColors.Color_ButtonIconSelected, SkinColors.Color_ButtonIcon, 0)
                    Button_Output7.Image = MediaTools.ReplaceImageColor(MediaTools.ReplaceImageColor(Button_Output7.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0), SkinColors.Color_ButtonIconSelected, SkinColors.Color_ButtonIcon, 0)
                    Button_Output8.Image = MediaTools.ReplaceImageColor(MediaTools.ReplaceImageColor(Button_Output8.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0), SkinColors.Color_ButtonIconSelected, SkinColors.Color_ButtonIcon, 0)
                    Button_Output9.Image = MediaTools.ReplaceImageColor(MediaTools.ReplaceImageColor(Button_Output9.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0), SkinColors.Color_ButtonIconSelected, SkinColors.Color_ButtonIcon, 0)
                    ' Button_Search is reset as well, so picking a preset after the search button
                    ' clears the search icon's selection colour.
                    Button_Search.Image = MediaTools.ReplaceImageColor(MediaTools.ReplaceImageColor(Button_Search.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0), SkinColors.Color_ButtonIconSelected, SkinColors.Color_ButtonIcon, 0)

                    ' The name is stored as given, even when no case below matches it; the panel
                    ' and icons then stay reset, yet OutSelectedButton still holds the unmatched
                    ' name, and MouseLeave compares against that exact string.
                    OutSelectedButton = Name

                    Select Case Name
                        ' A Convert menu item's Tag highlights the same button as the button's Tag.
                        ' For example, "MENU_TV" recolours Button_Output3.
                        Case "PRESET_PHONE", "MENU_PHONE", "OutputButton1_3"
                            ' The swap looks for ButtonIcon pixels, which the reset above has just
                            ' produced, so the highlight takes effect whether the icon was
                            ' resting, hovered or previously selected.
                            Button_Output1.Image = MediaTools.ReplaceImageColor(Button_Output1.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconSelected, 0)
                            ' This background is set after the panel loop, so it overrides the
                            ' plain colour that the loop gave this one button.
                            Button_Output1.BackColor = SkinColors.Color_ButtonSelected
                        ' For example, Name "OutputButton2_3" lands here like "PRESET_TABLET",
                        ' recolours Button_Output2 and sets its selected background, but
                        ' OutSelectedButton keeps "OutputButton2_3".
                        Case "PRESET_TABLET", "MENU_TABLET", "OutputButton2_3"
                            Button_Output2.Image = MediaTools.ReplaceImageColor(Button_Output2.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconSelected, 0)
                            Button_Output2.BackColor = SkinColors.Color_ButtonSelected
                        Case "PRESET_TV", "MENU_TV", "OutputButton3_3"
                            Button_Output3.Image = MediaTools.ReplaceImageColor(Button_Output3.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconSelected, 0)
                            Button_Output3.BackColor = SkinColors.Color_ButtonSelected
                        Case "PRESET_GAME", "MENU_GAME", "OutputButton4_3"
                            Button_Output4.Image = MediaTools.ReplaceImageColor(Button_Output4.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconSelected, 0)
                            Button_Output4.BackColor = SkinColors.Color_ButtonSelected
                        Case "PRESET_VIDEO", "MENU_VIDEO", "OutputButton5_3"
                            Button_Output5.Image = MediaTools.ReplaceImageColor(Button_Output5.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconSelected, 0)
                            Button_Output5.BackColor = SkinColors.Color_ButtonSelected
                        Case "PRESET_AUDIO", "MENU_AUDIO", "OutputButton6_3"
                            Button_Output6.Image = MediaTools.ReplaceImageColor(Button_Output6.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconSelected, 0)
                            Button_Output6.BackColor = SkinColors.Color_ButtonSelected
                        Case "PRESET_WEB", "MENU_WEB", "OutputButton7_3"
                            Button_Output7.Image = MediaTools.ReplaceImageColor(Button_Output7.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconSelected, 0)
                            Button_Output7.BackColor = SkinColors.Color_ButtonSelected
                        ' The menu alias for this button is MENU_BURN_DVD, following the button's
                        ' own Tag rather than a PRESET_ suffix.
                        Case "BURN_DVD", "MENU_BURN_DVD", "OutputButton8_3"
                            Button_Output8.Image = MediaTools.ReplaceImageColor(Button_Output8.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconSelected, 0)
                            Button_Output8.BackColor = SkinColors.Color_ButtonSelected
                        Case "PRESET_3D", "MENU_3D", "OutputButton9_3"
                            Button_Output9.Image = MediaTools.ReplaceImageColor(Button_Output9.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconSelected, 0)
                            Button_Output9.BackColor = SkinColors.Color_ButtonSelected
                        ' PRESET_SEARCH has no MENU_ or OutputButton alias, so only that exact
                        ' name highlights the search button.
                        Case "PRESET_SEARCH"
                            Button_Search.Image = MediaTools.ReplaceImageColor(Button_Search.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconSelected, 0)
                            Button_Search.BackColor = SkinColors.Color_ButtonSelected
                    End Select

                ' DeselectAll performs the same reset as Selected but highlights nothing, leaving
                ' every button with the plain background and every icon it recolours in
                ' ButtonIcon.
                Case OutButtonEvent.DeselectAll

                    ' As in Selected, the reset covers the panel's controls, not a fixed list of
                    ' buttons.
                    For i As Integer = 0 To TableLayoutPanel_Output.Controls.Count - 1
                        TableLayoutPanel_Output.Controls(i).BackColor = SkinColors.Color_Button
                    Next

                    ' Only icons currently in ButtonIconOriginal or ButtonIconSelected are changed
                    ' here. Any other button already shows ButtonIcon and is left as it is.
                    Button_Output1.Image = MediaTools.ReplaceImageColor(MediaTools.ReplaceImageColor(Button_Output1.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0), SkinColors.Color_ButtonIconSelected, SkinColors.Color_ButtonIcon, 0)
                    Button_Output2.Image = MediaTools.ReplaceImageColor(MediaTools.ReplaceImageColor(Button_Output2.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0), SkinColors.Color_ButtonIconSelected, SkinColors.Color_ButtonIcon, 0)
                    Button_Output3.Image = MediaTools.ReplaceImageColor(MediaTools.ReplaceImageColor(Button_Output3.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0), SkinColors.Color_ButtonIconSelected, SkinColors.Color_ButtonIcon, 0)
                    Button_Output4.Image = MediaTools.ReplaceImageColor(MediaTools.ReplaceImageColor(Button_Output4.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0), SkinColors.Color_ButtonIconSelected, SkinColors.Color_ButtonIcon, 0)
                    Button_Output5.Image = MediaTools.ReplaceImageColor(MediaTools.ReplaceImageColor(Button_Output5.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0), SkinColors.Color_ButtonIconSelected, SkinColors.Color_ButtonIcon, 0)
                    Button_Output6.Image = MediaTools.ReplaceImageColor(MediaTools.ReplaceImageColor(Button_Output6.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0), SkinColors.Color_ButtonIconSelected, SkinColors.Color_ButtonIcon, 0)
                    Button_Output7.Image = MediaTools.ReplaceImageColor(MediaTools.ReplaceImageColor(Button_Output7.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0), SkinColors.Color_ButtonIconSelected, SkinColors.Color_ButtonIcon, 0)
                    Button_Output8.Image = MediaTools.ReplaceImageColor(MediaTools.ReplaceImageColor(Button_Output8.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0), SkinColors.Color_ButtonIconSelected, SkinColors.Color_ButtonIcon, 0)
                    Button_Output9.Image = MediaTools.ReplaceImageColor(MediaTools.ReplaceImageColor(Button_Output9.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0), SkinColors.Color_ButtonIconSelected, SkinColors.Color_ButtonIcon, 0)
                    Button_Search.Image = MediaTools.ReplaceImageColor(MediaTools.ReplaceImageColor(Button_Search.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0), SkinColors.Color_ButtonIconSelected, SkinColors.Color_ButtonIcon, 0)

                    ' With the stored name empty, no button is protected from the MouseLeave
                    ' restore, so each hovered icon returns to ButtonIcon when the pointer leaves
                    ' it.
                    OutSelectedButton = ""

            End Select
        Catch ex As Exception
            'Logs
            LogsForm_Add({ex.Message, "OutputButtons", Name, "EventName", CStr(EventName)}, LogsSection.ErrorMsg)
        End Try

    End Sub

End Class
