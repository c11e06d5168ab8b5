' Lets a designer property grid edit a two-color linear gradient. The converter turns text such as
' "Red; Blue" into a ColorLinearGradient and back into text. It also rebuilds the value from its
' ColorA and ColorB sub-properties when they are edited separately. The editor draws a small
' horizontal gradient swatch with a black border beside the value.
Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.Globalization

Class ColorLinearGradientConverter
    Inherits ExpandableObjectConverter
    Public Overrides Function GetCreateInstanceSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' The keys must match the gradient's property names exactly; a missing key leaves Nothing,
    ''' which converts to an empty Color.
    ''' </summary>
    Public Overrides Function CreateInstance(ByVal context As ITypeDescriptorContext, ByVal propertyValues As System.Collections.IDictionary) As Object
        Dim grad As New ColorLinearGradient()
        grad.ColorA = DirectCast(propertyValues("ColorA"), Color)
        grad.ColorB = DirectCast(propertyValues("ColorB"), Color)
        Return grad
    End Function
    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
        Return If(sourceType Is GetType(String), True, MyBase.CanConvertFrom(context, sourceType))
    End Function
    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object) As Object
        If TypeOf value Is String Then
            Try
                Dim colors As New List(Of Color)()
                Dim i As Integer
                ' The separator is exactly semicolon-space: "Red; Blue" gives two pieces, while
                ' "Red;Blue" stays one piece and ends in an ArgumentException through the count
                ' check or the color conversion.
                Dim ss() As String = Split(CStr(value), "; ")
                Dim s As String
                For i = 0 To ss.Length - 1
                    s = ss(i)
                    colors.Add(DirectCast(TypeDescriptor.GetConverter(GetType(Color)).ConvertFromString(s), Color))
                Next i
                If Not IsNothing(colors) AndAlso colors.Count <> 2 Then
                    Throw New ArgumentException()
                End If
                Return New ColorLinearGradient(colors(0), colors(1))
            Catch ex As Exception
                LogsForm_Add(ex.Message & "", LogsSection.ErrorMsg)
                Throw New ArgumentException(String.Format("Cannot convert ""{0}"" to a valid gradient", CStr(value)))
            End Try
        End If
        ' Any non-string value yields a default gradient instead of being passed to the base
        ' converter.
        Return New ColorLinearGradient()
    End Function
    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        ' Text comes from ColorLinearGradient.ToString, so a round trip through ConvertFrom works
        ' only if that output uses the same "; " separated form.
        Return If(destinationType Is GetType(String) AndAlso TypeOf value Is ColorLinearGradient, (DirectCast(value, ColorLinearGradient)).ToString(), MyBase.ConvertTo(context, culture, value, destinationType))
    End Function
End Class


'CUSTOM EDITOR
Public Class ColorLinearGradientEditor
    Inherits System.Drawing.Design.UITypeEditor
    Public Overrides Function GetPaintValueSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function
    Public Overrides Sub PaintValue(ByVal e As System.Drawing.Design.PaintValueEventArgs)
        e.Graphics.FillRectangle(Brushes.White, e.Bounds)
        ' With no context, a default gradient is painted instead of the value.
        Dim grad As ColorLinearGradient = If(IsNothing(e.Context), New ColorLinearGradient(), DirectCast(e.Value, ColorLinearGradient))
        Using borderPen As New Pen(Color.Black, 1)
            Using br As New System.Drawing.Drawing2D.LinearGradientBrush(e.Bounds, grad.ColorA, grad.ColorB, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
                e.Graphics.FillRectangle(br, e.Bounds)
            End Using
            ' Width-1 and Height-1 keep the one-pixel border inside the bounds, since
            ' DrawRectangle covers one extra pixel on the right and bottom.
            e.Graphics.DrawRectangle(borderPen, e.Bounds.X, e.Bounds.Y, e.Bounds.Width - 1, e.Bounds.Height - 1)
        End Using
    End Sub
End Class
