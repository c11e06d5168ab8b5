' Shared one-line wrappers, each forwarding a single call to a Windows Forms member, a Visual
' Basic conversion or a file API, with no state kept between calls.
Imports System.Drawing.Drawing2D
Imports System.Threading
Imports System.IO

Partial Public Class FrmPlayer
    Inherits System.Windows.Forms.Form

    Friend Shared Sub SetLabelText(ByVal label As System.Windows.Forms.Label, ByVal text As System.String)

        label.Text = text

    End Sub
    Friend Shared Sub SetPictureBoxSizeMode(ByVal pictureBox As System.Windows.Forms.PictureBox, ByVal sizeMode As System.Windows.Forms.PictureBoxSizeMode)

        pictureBox.SizeMode = sizeMode

    End Sub
    Friend Shared Function ParseDouble(ByVal text As System.String) As System.Double

        ' Val skips spaces and reads leading numeric characters up to the first other character,
        ' so "12.5kb" gives 12.5 and text with no leading number gives 0 rather than an error;
        ' only a period counts as the decimal point.
        Return Val(text)

    End Function
    Friend Shared Function DoubleToString(ByVal value As System.Double) As System.String

        ' CStr formats with the current culture, so a comma-decimal culture yields text that
        ' ParseDouble does not read back whole.
        Return CStr(value)

    End Function
    Friend Shared Sub CloseForm(ByVal form As System.Windows.Forms.Form)

        form.Close()

    End Sub
    Friend Shared Function RoundValue(ByVal value As System.Double) As System.Double

        ' Math.Round rounds halves to even, so 2.5 gives 2 and 3.5 gives 4.
        Return Math.Round(value)

    End Function
    Friend Shared Function GetFileExtension(ByVal fileName As System.String) As System.String

        ' The result keeps the leading period, e.g. "track.mp3" gives ".mp3".
        Return Path.GetExtension(fileName)

    End Function
    Friend Shared Function ConcatStrings(ByVal parts As System.String()) As System.String

        Return String.Concat(parts)

    End Function
    Friend Shared Sub SetToolStripItemVisible(ByVal item As System.Windows.Forms.ToolStripItem, ByVal visible As System.Boolean)

        item.Visible = visible

    End Sub
    Friend Shared Function FileExists(ByVal fileSystem As Microsoft.VisualBasic.MyServices.FileSystemProxy, ByVal fileName As System.String) As System.Boolean

        Return fileSystem.FileExists(fileName)

    End Function
    Friend Shared Function StringToBoolean(ByVal text As System.String) As System.Boolean

        ' CBool accepts "True" or "False" in any case and numeric text, nonzero being True; other
        ' text throws InvalidCastException.
        Return CBool(text)

    End Function
    Friend Shared Sub StartTimer(ByVal timer As System.Windows.Forms.Timer)

        timer.Start()

    End Sub
    Friend Shared Sub RefreshControl(ByVal control As System.Windows.Forms.Control)

        control.Refresh()

    End Sub
    Friend Shared Function IsControlEnabled(ByVal control As System.Windows.Forms.Control) As System.Boolean

        Return control.Enabled

    End Function
    Friend Shared Function GetControlTag(ByVal control As System.Windows.Forms.Control) As System.Object

        Return control.Tag

    End Function
    Friend Shared Function IntegerToString(ByVal value As System.Int32) As System.String

        Return CStr(value)

    End Function

End Class
