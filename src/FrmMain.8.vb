Imports DiscUtils.Udf
Imports System.Runtime
Imports System.Runtime.InteropServices.ComTypes

Partial Public Class FrmMain
    Inherits Form

    'Output Buttons
    Private Sub OutputButtons(Name As String, EventName As OutButtonEvent)

        ' Every case recolours icons by swapping one skin colour for another inside the existing
        ' bitmap, never by reloading it. Each change therefore has to be undone by the opposite
        ' swap. MouseEnter turns ButtonIcon into ButtonIconOriginal, and MouseLeave turns it back.
        ' Any exception stops the remaining steps and is only logged, so some buttons may be left
        ' recoloured.
        Try
            Select Case EventName
                Case OutButtonEvent.MouseEnter

                    ' A name that matches no case is ignored, so hovering an unknown control
                    ' changes nothing.
                    Select Case Name
                        Case "OutputButton1"
                            Button_Output1.Image = MediaTools.ReplaceImageColor(Button_Output1.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconOriginal, 0)
                        Case "OutputButton2"
                            Button_Output2.Image = MediaTools.ReplaceImageColor(Button_Output2.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconOriginal, 0)
                        Case "OutputButton3"
                            Button_Output3.Image = MediaTools.ReplaceImageColor(Button_Output3.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconOriginal, 0)
                        Case "OutputButton4"
                            Button_Output4.Image = MediaTools.ReplaceImageColor(Button_Output4.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconOriginal, 0)
                        Case "OutputButton5"
                            Button_Output5.Image = MediaTools.ReplaceImageColor(Button_Output5.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconOriginal, 0)
                        Case "OutputButton6"
                            Button_Output6.Image = MediaTools.ReplaceImageColor(Button_Output6.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconOriginal, 0)
                        Case "OutputButton7"
                            Button_Output7.Image = MediaTools.ReplaceImageColor(Button_Output7.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconOriginal, 0)
                        Case "OutputButton8"
                            Button_Output8.Image = MediaTools.ReplaceImageColor(Button_Output8.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconOriginal, 0)
                        Case "OutputButton9"
                            Button_Output9.Image = MediaTools.ReplaceImageColor(Button_Output9.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconOriginal, 0)
                        Case "SearchButton"
                            Button_Search.Image = MediaTools.ReplaceImageColor(Button_Search.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconOriginal, 0)
                    End Select

                Case OutButtonEvent.MouseLeave

                    ' Only the button whose name equals OutSelectedButton is skipped. The selected
                    ' icon is drawn in ButtonIconSelected, and leaving it must not swap its
                    ' colours back.
                    Select Case Name
                        Case "OutputButton1"
                            ' This is an exact, case-sensitive string comparison with the name
                            ' stored at selection time. That name keeps any _2 or _3 suffix.
                            If Name <> OutSelectedButton Then
                                Button_Output1.Image = MediaTools.ReplaceImageColor(Button_Output1.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                            End If
                        Case "OutputButton2"
                            If Name <> OutSelectedButton Then
                                Button_Output2.Image = MediaTools.ReplaceImageColor(Button_Output2.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                            End If
                        Case "OutputButton3"
                            If Name <> OutSelectedButton Then
                                Button_Output3.Image = MediaTools.ReplaceImageColor(Button_Output3.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                            End If
                        Case "OutputButton4"
                            If Name <> OutSelectedButton Then
                                Button_Output4.Image = MediaTools.ReplaceImageColor(Button_Output4.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                            End If
                        Case "OutputButton5"
                            If Name <> OutSelectedButton Then
                                Button_Output5.Image = MediaTools.ReplaceImageColor(Button_Output5.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                            End If
                        Case "OutputButton6"
                            If Name <> OutSelectedButton Then
                                Button_Output6.Image = MediaTools.ReplaceImageColor(Button_Output6.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                            End If
                        Case "OutputButton7"
                            If Name <> OutSelectedButton Then
                                Button_Output7.Image = MediaTools.ReplaceImageColor(Button_Output7.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                            End If
                        Case "OutputButton8"
                            If Name <> OutSelectedButton Then
                                Button_Output8.Image = MediaTools.ReplaceImageColor(Button_Output8.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                            End If
                        Case "OutputButton9"
                            If Name <> OutSelectedButton Then
                                Button_Output9.Image = MediaTools.ReplaceImageColor(Button_Output9.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                            End If
                        Case "SearchButton"
                            If Name <> OutSelectedButton Then
                                Button_Search.Image = MediaTools.ReplaceImageColor(Button_Search.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                            End If
                    End Select

                Case OutButtonEvent.Selected

                    ' This clears the background of every control in the output panel, whatever
                    ' their number, so the earlier selection's background is removed before the
                    ' new one is set. An empty panel just skips the loop.
                    For i As Integer = 0 To TableLayoutPanel_Output.Controls.Count - 1
                        TableLayoutPanel_Output.Controls(i).BackColor = SkinColors.Color_Button
                    Next

                    ' This must run before the highlight below. The clicked button is still
                    ' hovered, so its icon is in ButtonIconOriginal. Swapping it back to
                    ' ButtonIcon first lets the later ButtonIcon to ButtonIconSelected swap find
                    ' those pixels. Without this step, the clicked icon would not take the
                    ' selection colour.
                    Button_Output1.Image = MediaTools.ReplaceImageColor(Button_Output1.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                    Button_Output2.Image = MediaTools.ReplaceImageColor(Button_Output2.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                    Button_Output3.Image = MediaTools.ReplaceImageColor(Button_Output3.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                    Button_Output4.Image = MediaTools.ReplaceImageColor(Button_Output4.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                    Button_Output5.Image = MediaTools.ReplaceImageColor(Button_Output5.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                    Button_Output6.Image = MediaTools.ReplaceImageColor(Button_Output6.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                    Button_Output7.Image = MediaTools.ReplaceImageColor(Button_Output7.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                    Button_Output8.Image = MediaTools.ReplaceImageColor(Button_Output8.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                    Button_Output9.Image = MediaTools.ReplaceImageColor(Button_Output9.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                    Button_Search.Image = MediaTools.ReplaceImageColor(Button_Search.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)

                    ' This is stored before the match below and regardless of it. A name with no
                    ' case still becomes the selection, and every button is left in its plain
                    ' state.
                    OutSelectedButton = Name

                    Select Case Name
                        ' The _2 and _3 variants highlight the same physical button as the plain
                        ' name. For example, "OutputButton3_2" recolours Button_Output3.
                        Case "OutputButton1", "OutputButton1_2", "OutputButton1_3"
                            ' The icon swap goes from ButtonIcon to ButtonIconSelected, which
                            ' depends on the reset above having put the icon in ButtonIcon.
                            Button_Output1.Image = MediaTools.ReplaceImageColor(Button_Output1.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconSelected, 0)
                            Button_Output1.BackColor = SkinColors.Color_ButtonSelected
                        Case "OutputButton2", "OutputButton2_2", "OutputButton2_3"
                            Button_Output2.Image = MediaTools.ReplaceImageColor(Button_Output2.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconSelected, 0)
                            Button_Output2.BackColor = SkinColors.Color_ButtonSelected
                        Case "OutputButton3", "OutputButton3_2", "OutputButton3_3"
                            Button_Output3.Image = MediaTools.ReplaceImageColor(Button_Output3.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconSelected, 0)
                            Button_Output3.BackColor = SkinColors.Color_ButtonSelected
                        Case "OutputButton4", "OutputButton4_2", "OutputButton4_3"
                            Button_Output4.Image = MediaTools.ReplaceImageColor(Button_Output4.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconSelected, 0)
                            Button_Output4.BackColor = SkinColors.Color_ButtonSelected
                        Case "OutputButton5", "OutputButton5_2", "OutputButton5_3"
                            Button_Output5.Image = MediaTools.ReplaceImageColor(Button_Output5.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconSelected, 0)
                            Button_Output5.BackColor = SkinColors.Color_ButtonSelected
                        Case "OutputButton6", "OutputButton6_2", "OutputButton6_3"
                            Button_Output6.Image = MediaTools.ReplaceImageColor(Button_Output6.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconSelected, 0)
                            Button_Output6.BackColor = SkinColors.Color_ButtonSelected
                        Case "OutputButton7", "OutputButton7_2", "OutputButton7_3"
                            Button_Output7.Image = MediaTools.ReplaceImageColor(Button_Output7.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconSelected, 0)
                            Button_Output7.BackColor = SkinColors.Color_ButtonSelected
                        Case "OutputButton8", "OutputButton8_2", "OutputButton8_3"
                            Button_Output8.Image = MediaTools.ReplaceImageColor(Button_Output8.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconSelected, 0)
                            Button_Output8.BackColor = SkinColors.Color_ButtonSelected
                        Case "OutputButton9", "OutputButton9_2", "OutputButton9_3"
                            Button_Output9.Image = MediaTools.ReplaceImageColor(Button_Output9.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconSelected, 0)
                            Button_Output9.BackColor = SkinColors.Color_ButtonSelected
                        Case "SearchButton"
                            Button_Search.Image = MediaTools.ReplaceImageColor(Button_Search.Image, SkinColors.Color_ButtonIcon, SkinColors.Color_ButtonIconSelected, 0)
                            Button_Search.BackColor = SkinColors.Color_ButtonSelected
                    End Select

                ' This uses the same reset as selection but highlights nothing. Backgrounds return
                ' to Color_Button and hovered icons return to ButtonIcon.
                Case OutButtonEvent.DeselectAll

                    For i As Integer = 0 To TableLayoutPanel_Output.Controls.Count - 1
                        TableLayoutPanel_Output.Controls(i).BackColor = SkinColors.Color_Button
                    Next

                    ' Only icons currently in ButtonIconOriginal are changed here. A button not
                    ' under the pointer already shows ButtonIcon and is left as it is.
                    Button_Output1.Image = MediaTools.ReplaceImageColor(Button_Output1.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                    Button_Output2.Image = MediaTools.ReplaceImageColor(Button_Output2.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                    Button_Output3.Image = MediaTools.ReplaceImageColor(Button_Output3.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                    Button_Output4.Image = MediaTools.ReplaceImageColor(Button_Output4.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                    Button_Output5.Image = MediaTools.ReplaceImageColor(Button_Output5.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                    Button_Output6.Image = MediaTools.ReplaceImageColor(Button_Output6.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                    Button_Output7.Image = MediaTools.ReplaceImageColor(Button_Output7.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                    Button_Output8.Image = MediaTools.ReplaceImageColor(Button_Output8.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                    Button_Output9.Image = MediaTools.ReplaceImageColor(Button_Output9.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)
                    Button_Search.Image = MediaTools.ReplaceImageColor(Button_Search.Image, SkinColors.Color_ButtonIconOriginal, SkinColors.Color_ButtonIcon, 0)

                    ' Every button name passed in is non-empty, so after this the MouseLeave check
                    ' is true for all buttons and each one reverts its icon on leave.
                    OutSelectedButton = ""

            End Select
        Catch ex As Exception
            'Logs
            LogsForm_Add({ex.Message, "OutputButtons", Name, "EventName", CStr(EventName)}, LogsSection.ErrorMsg)
        End Try

    End Sub

End Class
