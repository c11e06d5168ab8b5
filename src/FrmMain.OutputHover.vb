Partial Public Class FrmMain
    Inherits Form

    ''' <summary>
    ''' Each of the ten output buttons shares this handler and passes its Tag, so OutputButtons
    ''' swaps that icon from ButtonIcon to ButtonIconOriginal; a Tag matching no case changes
    ''' nothing.
    ''' </summary>
    Private Sub Button_Output1_MouseEnter(sender As Object, e As EventArgs) Handles Button_Output1.MouseEnter, Button_Output2.MouseEnter, Button_Output3.MouseEnter, Button_Output4.MouseEnter, Button_Output5.MouseEnter, Button_Output6.MouseEnter, Button_Output7.MouseEnter, Button_Output8.MouseEnter, Button_Output9.MouseEnter, Button_Search.MouseEnter
        ' The property is read late-bound from sender, so no cast to a control type is needed.
        OutputButtons(CStr(CallByName(sender, "Tag", CallType.Get)), OutButtonEvent.MouseEnter)
    End Sub

    ''' <summary>
    ''' Leaving swaps the icon back, except for the button whose Tag equals OutSelectedButton, which
    ''' keeps its selection colour until a later Selected or DeselectAll resets it.
    ''' </summary>
    Private Sub Button_Output1_MouseLeave(sender As Object, e As EventArgs) Handles Button_Output1.MouseLeave, Button_Output2.MouseLeave, Button_Output3.MouseLeave, Button_Output4.MouseLeave, Button_Output5.MouseLeave, Button_Output6.MouseLeave, Button_Output7.MouseLeave, Button_Output8.MouseLeave, Button_Output9.MouseLeave, Button_Search.MouseLeave
        OutputButtons(CStr(CallByName(sender, "Tag", CallType.Get)), OutButtonEvent.MouseLeave)
    End Sub
End Class
