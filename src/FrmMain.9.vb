Partial Public Class FrmMain
    Inherits Form

    Private Sub Button_Output1_MouseEnter(sender As Object, e As EventArgs)
        ' The property is read late-bound from sender, so no cast to a control type is needed.
        OutputButtons(CStr(CallByName(sender, "", CallType.Get)), OutButtonEvent.MouseEnter)
    End Sub

    Private Sub Button_Output1_MouseLeave(sender As Object, e As EventArgs)
        OutputButtons(CStr(CallByName(sender, "", CallType.Get)), OutButtonEvent.MouseLeave)
    End Sub
End Class
