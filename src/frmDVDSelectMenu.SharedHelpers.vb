' Shared one-line wrappers on the form class, each forwarding straight to one member of Windows
' Forms, System.IO, System.Drawing or the Visual Basic runtime so callers can reach those members
' through a named helper. The helpers keep no state and do not call one another, so any required
' ordering lies with the caller. The dialog helpers imply a sequence: create a dialog, configure
' it through the setters, show it, then read the chosen file, font or colour back. Late binding,
' comparisons and the Err object go through Microsoft.VisualBasic.CompilerServices, so their
' behaviour follows Visual Basic rules rather than plain .NET ones.
Imports System.Drawing.Drawing2D
Imports System.Net.NetworkInformation
Imports System.IO
Imports System.Math
Imports Microsoft.VisualBasic.CompilerServices

Partial Public Class frmDVDSelectMenu
    Inherits System.Windows.Forms.Form

    Friend Shared Sub CloseForm(form As System.Windows.Forms.Form)
        form.Close()
    End Sub

    ''' <summary>
    ''' The member is looked up by name at run time, so a misspelt memberName or wrong argument
    ''' count fails only when called, not at compile time; copyBack flags mark which arguments
    ''' receive values written back by ByRef parameters.
    ''' </summary>
    Friend Shared Function LateGetMember(instance As Object, type As System.Type, memberName As String, arguments As Object(), argumentNames As String(), typeArguments As System.Type(), copyBack As Boolean()) As Object
        Return NewLateBinding.LateGet(instance, type, memberName, arguments, argumentNames, typeArguments, copyBack)
    End Function

    ''' <summary>
    ''' With textCompare True the comparison ignores case as under Option Compare Text; with False
    ''' it is a binary, case-sensitive comparison.
    ''' </summary>
    Friend Shared Function ObjectEquals(left As Object, right As Object, textCompare As Boolean) As Boolean
        Return Operators.ConditionalCompareObjectEqual(left, right, textCompare)
    End Function

    Friend Shared Function GetControlTag(control As System.Windows.Forms.Control) As Object
        Return control.Tag
    End Function

    Friend Shared Function GetTextBoxText(textBox As System.Windows.Forms.TextBox) As String
        Return textBox.Text
    End Function

    ''' <summary>
    ''' Returns a negative number, zero or a positive number; Visual Basic treats Nothing and an
    ''' empty string as equal here, so CompareStrings(Nothing, "", False) gives 0.
    ''' </summary>
    Friend Shared Function CompareStrings(left As String, right As String, textCompare As Boolean) As Integer
        Return Operators.CompareString(left, right, textCompare)
    End Function

    Friend Shared Sub SetDialogResult(form As System.Windows.Forms.Form, result As System.Windows.Forms.DialogResult)
        form.DialogResult = result
    End Sub

    ''' <summary>
    ''' As with Visual Basic late-bound assignment, the last element of arguments is the value
    ''' assigned and any earlier elements are index arguments.
    ''' </summary>
    Friend Shared Sub LateSetMember(instance As Object, type As System.Type, memberName As String, arguments As Object(), argumentNames As String(), typeArguments As System.Type())
        NewLateBinding.LateSet(instance, type, memberName, arguments, argumentNames, typeArguments)
    End Sub

    ''' <summary>
    ''' The caller owns the returned dialog and is responsible for disposing it after use.
    ''' </summary>
    Friend Shared Function CreateOpenFileDialog() As System.Windows.Forms.OpenFileDialog
        Return New System.Windows.Forms.OpenFileDialog()
    End Function

    Friend Shared Function GetFileSystem(computer As Microsoft.VisualBasic.Devices.ServerComputer) As Microsoft.VisualBasic.MyServices.FileSystemProxy
        Return computer.FileSystem
    End Function

    Friend Shared Function DirectoryExists(fileSystem As Microsoft.VisualBasic.MyServices.FileSystemProxy, directory As String) As Boolean
        Return fileSystem.DirectoryExists(directory)
    End Function

    Friend Shared Sub SetInitialDirectory(dialog As System.Windows.Forms.FileDialog, directory As String)
        dialog.InitialDirectory = directory
    End Sub

    Friend Shared Sub SetFilter(dialog As System.Windows.Forms.FileDialog, filter As String)
        dialog.Filter = filter
    End Sub

    Friend Shared Sub SetFilterIndex(dialog As System.Windows.Forms.FileDialog, index As Integer)
        dialog.FilterIndex = index
    End Sub

    Friend Shared Sub SetFileName(dialog As System.Windows.Forms.FileDialog, fileName As String)
        dialog.FileName = fileName
    End Sub

    Friend Shared Sub SetRestoreDirectory(dialog As System.Windows.Forms.FileDialog, value As Boolean)
        dialog.RestoreDirectory = value
    End Sub

    Friend Shared Sub SetMultiselect(dialog As System.Windows.Forms.OpenFileDialog, value As Boolean)
        dialog.Multiselect = value
    End Sub

    Friend Shared Sub SetCheckPathExists(dialog As System.Windows.Forms.FileDialog, value As Boolean)
        dialog.CheckPathExists = value
    End Sub

    Friend Shared Sub SetCheckFileExists(dialog As System.Windows.Forms.OpenFileDialog, value As Boolean)
        dialog.CheckFileExists = value
    End Sub

    Friend Shared Sub SetReadOnlyChecked(dialog As System.Windows.Forms.OpenFileDialog, value As Boolean)
        dialog.ReadOnlyChecked = value
    End Sub

    ''' <summary>
    ''' Shows the dialog modally and blocks until the user closes it; callers normally act only on
    ''' DialogResult.OK.
    ''' </summary>
    Friend Shared Function ShowCommonDialog(dialog As System.Windows.Forms.CommonDialog) As System.Windows.Forms.DialogResult
        Return dialog.ShowDialog()
    End Function

    Friend Shared Function GetFileName(dialog As System.Windows.Forms.FileDialog) As String
        Return dialog.FileName
    End Function

    ''' <summary>
    ''' For "C:\menus\bg.png" this returns "C:\menus"; for a root such as "C:\" it returns Nothing,
    ''' which later string use must allow for.
    ''' </summary>
    Friend Shared Function GetDirectoryName(path As String) As String
        Return System.IO.Path.GetDirectoryName(path)
    End Function

    ''' <summary>
    ''' Image.FromFile keeps the file locked until the returned image is disposed, and throws when
    ''' the file is missing or is not a readable image format.
    ''' </summary>
    Friend Shared Function LoadImage(fileName As String) As System.Drawing.Image
        Return System.Drawing.Image.FromFile(fileName)
    End Function

    ''' <summary>
    ''' Sets the Visual Basic Err object from the exception; ClearError resets it, so the two are
    ''' used around a handled failure.
    ''' </summary>
    Friend Shared Sub SetError(ex As System.Exception)
        ProjectData.SetProjectError(ex)
    End Sub

    Friend Shared Function GetExceptionMessage(ex As System.Exception) As String
        Return ex.Message
    End Function

    Friend Shared Function ShowMessage(text As String, caption As String, buttons As System.Windows.Forms.MessageBoxButtons, icon As System.Windows.Forms.MessageBoxIcon) As System.Windows.Forms.DialogResult
        Return System.Windows.Forms.MessageBox.Show(text, caption, buttons, icon)
    End Function

    ''' <summary>
    ''' Visual Basic string concatenation treats Nothing as an empty string, so a missing part does
    ''' not throw.
    ''' </summary>
    Friend Shared Function ConcatTwo(first As String, second As String) As String
        Return first & second
    End Function

    Friend Shared Sub ClearError()
        ProjectData.ClearProjectError()
    End Sub

    Friend Shared Function GetResourceObject(resources As System.Resources.ResourceManager, name As String) As Object
        Return resources.GetObject(name)
    End Function

    Friend Shared Function ObjectToString(value As Object) As String
        Return CStr(value)
    End Function

    Friend Shared Function GetElementCount(elements As System.Windows.Forms.Layout.ArrangedElementCollection) As Integer
        Return elements.Count
    End Function

    ''' <summary>
    ''' Indexes are zero-based; an index outside 0 to Count - 1 throws.
    ''' </summary>
    Friend Shared Function GetControlAt(controls As System.Windows.Forms.Control.ControlCollection, index As Integer) As System.Windows.Forms.Control
        Return controls(index)
    End Function

    ''' <summary>
    ''' Accepts "True"/"False" in any case and numeric text such as "0" (False) or "1" (True); other
    ''' text throws InvalidCastException.
    ''' </summary>
    Friend Shared Function StringToBoolean(value As String) As Boolean
        Return CBool(value)
    End Function

    Friend Shared Sub RefreshControl(control As System.Windows.Forms.Control)
        control.Refresh()
    End Sub

    Friend Shared Function GetParentControl(control As System.Windows.Forms.Control) As System.Windows.Forms.Control
        Return control.Parent
    End Function

    Friend Shared Function GetBackColor(control As System.Windows.Forms.Control) As System.Drawing.Color
        Return control.BackColor
    End Function

    Friend Shared Function IsControlVisible(control As System.Windows.Forms.Control) As Boolean
        Return control.Visible
    End Function

    Friend Shared Function GetControlName(control As System.Windows.Forms.Control) As String
        Return control.Name
    End Function

    ''' <summary>
    ''' Removing an item shifts every later control down one index, so a loop removing several
    ''' controls by index must run from the highest index down; removing index 0 of three controls
    ''' moves the old index 1 to 0.
    ''' </summary>
    Friend Shared Sub RemoveControlAt(controls As System.Windows.Forms.Control.ControlCollection, index As Integer)
        controls.RemoveAt(index)
    End Sub

    ''' <summary>
    ''' For "C:\menus\bg.png" this returns "bg".
    ''' </summary>
    Friend Shared Function GetFileNameWithoutExtension(path As String) As String
        Return System.IO.Path.GetFileNameWithoutExtension(path)
    End Function

    ''' <summary>
    ''' A limit of -1 returns every piece; Split("a,b,c", ",", 2, ...) returns {"a", "b,c"} because
    ''' the last piece keeps the remaining text.
    ''' </summary>
    Friend Shared Function SplitText(text As String, delimiter As String, limit As Integer, compare As Microsoft.VisualBasic.CompareMethod) As String()
        Return Split(text, delimiter, limit, compare)
    End Function

    ''' <summary>
    ''' Rank is 1-based, and the result is the highest index, so a three-element array gives 2.
    ''' </summary>
    Friend Shared Function UpperBound(array As System.Array, rank As Integer) As Integer
        Return UBound(array, rank)
    End Function

    Friend Shared Function FileExists(fileSystem As Microsoft.VisualBasic.MyServices.FileSystemProxy, file As String) As Boolean
        Return fileSystem.FileExists(file)
    End Function

    Friend Shared Function ConcatThree(first As String, second As String, third As String) As String
        Return first & second & third
    End Function

    Friend Shared Sub SetControlEnabled(control As System.Windows.Forms.Control, value As Boolean)
        control.Enabled = value
    End Sub

    Friend Shared Function CreatePictureBox() As System.Windows.Forms.PictureBox
        Return New System.Windows.Forms.PictureBox()
    End Function

    ''' <summary>
    ''' Start is 1-based and the result begins at start, dropping earlier characters:
    ''' ReplaceText("abcabc", "a", "x", 3, -1, ...) yields "cxbc". A count of -1 replaces every
    ''' match.
    ''' </summary>
    Friend Shared Function ReplaceText(text As String, find As String, replacement As String, start As Integer, count As Integer, compare As Microsoft.VisualBasic.CompareMethod) As String
        Return Replace(text, find, replacement, start, count, compare)
    End Function

    Friend Shared Function GetMenuImage(images As dvdmenu.Images, name As String) As System.Drawing.Bitmap
        Return images.GetImage(name)
    End Function

    ''' <summary>
    ''' Processes pending window messages, so other event handlers of this form can run before the
    ''' call returns; callers must tolerate that reentry.
    ''' </summary>
    Friend Shared Sub DoApplicationEvents(application As Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase)
        application.DoEvents()
    End Sub

    Friend Shared Sub SetLabelImage(label As System.Windows.Forms.Label, image As System.Drawing.Image)
        label.Image = image
    End Sub

    ''' <summary>
    ''' CInt rounds halves to the nearest even number, so 2.5 becomes 2 and 3.5 becomes 4;
    ''' non-numeric values throw.
    ''' </summary>
    Friend Shared Function ObjectToInteger(value As Object) As Integer
        Return CInt(value)
    End Function

    Friend Shared Sub SetControlHeight(control As System.Windows.Forms.Control, height As Integer)
        control.Height = height
    End Sub

    Friend Shared Sub SetTextAlign(textBox As System.Windows.Forms.TextBox, alignment As System.Windows.Forms.HorizontalAlignment)
        textBox.TextAlign = alignment
    End Sub

    ''' <summary>
    ''' Returns a 1-based position or 0 when not found; FindText("menu.png", ".", ...) gives 5, and
    ''' an empty find string gives 1.
    ''' </summary>
    Friend Shared Function FindText(text As String, find As String, compare As Microsoft.VisualBasic.CompareMethod) As Integer
        Return InStr(text, find, compare)
    End Function

    ''' <summary>
    ''' Val reads the leading number and stops at the first character it cannot use, always with a
    ''' period as the decimal separator: Val("12px") is 12 and Val("abc") is 0, with no exception.
    ''' </summary>
    Friend Shared Function TextValue(text As String) As Double
        Return Val(text)
    End Function

    ''' <summary>
    ''' Math.Round without a mode rounds halves to even: 2.5 gives 2 and 3.5 gives 4.
    ''' </summary>
    Friend Shared Function RoundValue(value As Double) As Double
        Return System.Math.Round(value)
    End Function

    ''' <summary>
    ''' A negative count throws ArgumentException; zero returns an empty string.
    ''' </summary>
    Friend Shared Function Spaces(count As Integer) As String
        Return Space(count)
    End Function

    ''' <summary>
    ''' Returns False when the control cannot take focus, for example when hidden or disabled.
    ''' </summary>
    Friend Shared Function FocusControl(control As System.Windows.Forms.Control) As Boolean
        Return control.Focus()
    End Function

    Friend Shared Function IsChecked(checkBox As System.Windows.Forms.CheckBox) As Boolean
        Return checkBox.Checked
    End Function

    ''' <summary>
    ''' Nothing is returned as an empty string rather than throwing.
    ''' </summary>
    Friend Shared Function TrimText(text As String) As String
        Return Trim(text)
    End Function

    ''' <summary>
    ''' Unlike Val, CSng parses with the current culture's number format and throws
    ''' InvalidCastException on text it cannot read.
    ''' </summary>
    Friend Shared Function StringToSingle(value As String) As Single
        Return CSng(value)
    End Function

    ''' <summary>
    ''' When familyName is not an installed font, GDI+ substitutes a default family instead of
    ''' throwing, so the font's Name can differ from the one requested.
    ''' </summary>
    Friend Shared Function CreateFont(familyName As String, size As Single, style As System.Drawing.FontStyle) As System.Drawing.Font
        Return New System.Drawing.Font(familyName, size, style)
    End Function

    Friend Shared Function CreateFontDialog() As System.Windows.Forms.FontDialog
        Return New System.Windows.Forms.FontDialog()
    End Function

    Friend Shared Sub SetAllowVerticalFonts(dialog As System.Windows.Forms.FontDialog, value As Boolean)
        dialog.AllowVerticalFonts = value
    End Sub

    ''' <summary>
    ''' When True, the dialog rejects a font name typed by the user that does not exist.
    ''' </summary>
    Friend Shared Sub SetFontMustExist(dialog As System.Windows.Forms.FontDialog, value As Boolean)
        dialog.FontMustExist = value
    End Sub

    ''' <summary>
    ''' The text uses the current culture's decimal separator, so it round-trips through
    ''' StringToSingle but not necessarily through TextValue.
    ''' </summary>
    Friend Shared Function SingleToString(value As Single) As String
        Return CStr(value)
    End Function

    Friend Shared Sub SetDialogFont(dialog As System.Windows.Forms.FontDialog, font As System.Drawing.Font)
        dialog.Font = font
    End Sub

    Friend Shared Function ShowDialogWithOwner(dialog As System.Windows.Forms.CommonDialog, owner As System.Windows.Forms.IWin32Window) As System.Windows.Forms.DialogResult
        Return dialog.ShowDialog(owner)
    End Function

    Friend Shared Function GetDialogFont(dialog As System.Windows.Forms.FontDialog) As System.Drawing.Font
        Return dialog.Font
    End Function

    Friend Shared Function GetFontName(font As System.Drawing.Font) As String
        Return font.Name
    End Function

    Friend Shared Function GetFontSize(font As System.Drawing.Font) As Single
        Return font.Size
    End Function

    Friend Shared Function GetFontStyle(font As System.Drawing.Font) As System.Drawing.FontStyle
        Return font.Style
    End Function

    ''' <summary>
    ''' Operands are concatenated by Visual Basic late-bound rules, with Nothing treated as empty
    ''' text; the result is returned as Object.
    ''' </summary>
    Friend Shared Function ConcatObjects(first As Object, second As Object) As Object
        Return first & second
    End Function

    Friend Shared Function CreateColorDialog() As System.Windows.Forms.ColorDialog
        Return New System.Windows.Forms.ColorDialog()
    End Function

    Friend Shared Sub SetAllowFullOpen(dialog As System.Windows.Forms.ColorDialog, value As Boolean)
        dialog.AllowFullOpen = value
    End Sub

    ''' <summary>
    ''' FullOpen opens the custom colour section only when AllowFullOpen is also True.
    ''' </summary>
    Friend Shared Sub SetFullOpen(dialog As System.Windows.Forms.ColorDialog, value As Boolean)
        dialog.FullOpen = value
    End Sub

    Friend Shared Sub SetDialogColor(dialog As System.Windows.Forms.ColorDialog, color As System.Drawing.Color)
        dialog.Color = color
    End Sub

    Friend Shared Function GetDialogColor(dialog As System.Windows.Forms.ColorDialog) As System.Drawing.Color
        Return dialog.Color
    End Function
End Class
