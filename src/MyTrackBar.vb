Imports System.Drawing.Drawing2D

' A horizontal slider drawn by hand: the track is SliderColorLow below the thumb and SliderColorHigh
' above it, with ten tick intervals; a non-empty Label adds a header row with the label and the value.
Public Class MyTrackBar
    Inherits Control

    ' The shown value is Value divided by this, e.g. e10 shows 25 as 2.5.
    Public Enum EValueDivisor
        e1 = 1
        e10 = 10
        e100 = 100
        e1000 = 1000
    End Enum

    ''' <summary>
    ''' Scroll is raised only from ScrollTo, that is, by mouse and keyboard input, and always after
    ''' Value has changed. ValueChanged fires on every change, including code that sets Value,
    ''' MinValue or MaxValue.
    ''' </summary>
    Public Event Scroll As ScrollEventHandler
    Public Event ValueChanged As EventHandler
    ''' <summary>
    ''' The fields keep _MinValue &lt;= _Value &lt;= _MaxValue. The bound setters write the bound
    ''' fields directly but move Value through its setter, so ValueChanged still fires.
    ''' </summary>
    Private _Value As Integer = 0
    Private _MinValue As Integer = 0
    Private _MaxValue As Integer = 100
    ''' <summary>
    ''' A left press on the thumb sets Dragging, and so does a press anywhere with JumpToMouse on.
    ''' Any button release clears it. GrabOffset is the press point's distance from the thumb
    ''' centre, so the thumb does not jump to the cursor when a drag starts.
    ''' </summary>
    Private Dragging As Boolean
    Private GrabOffset As Integer
    ''' <summary>
    ''' True while the cursor is over the thumb. Its only use is to choose ColorHover.
    ''' </summary>
    Private Hover As Boolean
    Public Property Label As String = ""
    Public Property ValueDivisor As EValueDivisor = EValueDivisor.e1
    ''' <summary>
    ''' This is passed to Single.ToString. Nothing gives the general format under the current
    ''' culture, such as "2.5".
    ''' </summary>
    Public Property ValueStrFormat As String
    Public Property LabelColor As Color = Color.Black
    Public Property LabelFont As Font = Control.DefaultFont
    Public Property LabelPadding As Padding = New Padding(3)
    Public Property ValueBoxFontColor As Color = Color.Black
    Public Property ColorUp As New ColorPack()
    Public Property ColorDown As New ColorPack()
    Public Property ColorHover As New ColorPack()
    Public Property AButColor As New ColorPack() ' the two step buttons shown when UpDownShow is True
    Public Property SliderColorHigh As New ColorLinearGradient(Color.DarkGray, Color.DarkGray)
    Public Property SliderColorLow As New ColorLinearGradient(Color.DodgerBlue, Color.DodgerBlue)
    ''' <summary>
    ''' This is the thumb's box. Its Height is also the side of each step button and so part of the
    ''' track's left inset.
    ''' </summary>
    Public Property SliderSize As Size = New Size(14, 14)
    Public Property SliderWidthHigh As Single = 4
    Public Property SliderWidthLow As Single = 4
    Public Property TickThickness As Single = 1
    Public Property ShowFocus As Boolean = True
    Public Property UpDownShow As Boolean = False
    Public Property FloatValue As Boolean = False ' while dragging, the value is also drawn above the thumb
    Public Property FloatValueFontColor As Color = Color.Black
    Public Property JumpToMouse As Boolean = False ' a click on the track moves the thumb there, else steps a tenth of the range
    Public Sub New()
        ' UserPaint with AllPaintingInWmPaint and double buffering lets OnPaint draw everything
        ' without flicker. ResizeRedraw is needed because all geometry depends on Width and
        ' Height. Selectable lets Focus take the keyboard.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                 ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor Or ControlStyles.Selectable, True)
    End Sub
    ' A value outside MinValue..MaxValue is refused with an exception.
    Public Property Value As Integer
        Get
            Return _Value
        End Get
        Set(v As Integer)
            If v < _MinValue OrElse v > _MaxValue Then
                Throw New ArgumentOutOfRangeException("Value", "Value '" & v & "' must be between '" & _MinValue & "' and '" & _MaxValue & "'")
            End If
            ' Setting the current value again does nothing: there is no repaint and no
            ' ValueChanged.
            If v <> _Value Then
                _Value = v
                Invalidate()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    ' Changing a bound moves the other bound and Value with it when they would fall outside.
    Public Property MinValue As Integer
        Get
            Return _MinValue
        End Get
        Set(v As Integer)
            ' Example: with Min 0, Max 100 and Value 10, setting MinValue to 150 raises _MaxValue
            ' to 150 and then Value to 150, which raises ValueChanged once.
            _MinValue = v
            If _MaxValue < v Then _MaxValue = v
            If _Value < v Then Value = v
            Invalidate()
        End Set
    End Property
    Public Property MaxValue As Integer
        Get
            Return _MaxValue
        End Get
        Set(v As Integer)
            ' This mirrors MinValue. Lowering the maximum below the minimum pulls the minimum
            ' down, and a Value above the new maximum is set to it.
            _MaxValue = v
            If _MinValue > v Then _MinValue = v
            If _Value > v Then Value = v
            Invalidate()
        End Set
    End Property
    Public Property ValueAdjusted As Single
        Get
            ' The / operator yields a Double, so nothing is truncated: 7 with e100 gives 0.07.
            Return CSng(_Value / ValueDivisor)
        End Get
        Set(v As Single)
            ' CInt rounds to the nearest whole number, with halves going to even. With e10, 2.46
            ' gives 25 and 0.25 gives 2. The result still passes the Value range check and can
            ' throw.
            Value = CInt(v * ValueDivisor)
        End Set
    End Property
    Private Function ValueText() As String
        Return ValueAdjusted.ToString(ValueStrFormat)
    End Function
    Private Function HeaderHeight() As Integer
        ' With no label there is no header row, so the track gets the full height and OnPaint
        ' skips the header text.
        If String.IsNullOrEmpty(Label) Then Return 0
        Return LabelFont.Height + LabelPadding.Vertical
    End Function
    ' The span the thumb's centre moves over, below the header and between the step buttons.
    Private Function TrackRect() As Rectangle
        ' The left inset is the step button width when buttons are shown, plus half the thumb,
        ' plus 1, so the thumb stays inside at either end. With SliderSize 14x14 and buttons this
        ' is 14 + 7 + 1 = 22, so with Width 200 the track spans 22 to 178.
        Dim Left As Integer = If(UpDownShow, SliderSize.Height, 0) + SliderSize.Width \ 2 + 1
        Dim Top As Integer = HeaderHeight()
        ' Math.Max keeps both sizes at least 1, so ValueAt never divides by zero on a tiny
        ' control.
        Return New Rectangle(Left, Top, Math.Max(1, Width - 2 * Left), Math.Max(1, Height - Top))
    End Function
    Private Function PosOf(v As Integer) As Integer
        Dim r As Rectangle = TrackRect()
        ' With equal bounds there is no span to map onto. The thumb sits at the left end, and the
        ' division below is avoided.
        If _MaxValue = _MinValue Then Return r.Left
        ' This is a linear map. With track 22..178 (width 156) and range 0..100, value 50 gives 22
        ' + 78 = 100.
        Return r.Left + CInt(CDbl(v - _MinValue) * r.Width / (_MaxValue - _MinValue))
    End Function
    Private Function ValueAt(x As Integer) As Integer
        Dim r As Rectangle = TrackRect()
        ' This is the inverse of PosOf, multiplied in Double and then clamped. On that track x =
        ' 100 gives 50, and x beyond either end gives the bound.
        Dim v As Integer = _MinValue + CInt(CDbl(x - r.Left) * (_MaxValue - _MinValue) / r.Width)
        Return Math.Max(_MinValue, Math.Min(_MaxValue, v))
    End Function
    Private Function ThumbRect() As Rectangle
        Dim r As Rectangle = TrackRect()
        ' The thumb is centred horizontally on the value's position and vertically in the track
        ' area below the header.
        Return New Rectangle(PosOf(_Value) - SliderSize.Width \ 2, r.Top + (r.Height - SliderSize.Height) \ 2, SliderSize.Width, SliderSize.Height)
    End Function
    ' The down (left) or up (right) step button, as high as the thumb.
    Private Function StepButtonRect(Up As Boolean) As Rectangle
        Dim t As Rectangle = ThumbRect()
        ' Both buttons are squares of side SliderSize.Height at the control's left and right
        ' edges, level with the thumb.
        Return New Rectangle(If(Up, Width - t.Height, 0), t.Top, t.Height, t.Height)
    End Function
    Private Sub ScrollTo(v As Integer, Kind As ScrollEventType)
        ' Clamping lets callers step past the ends. At a bound the step yields the current value,
        ' so nothing changes and no Scroll is raised.
        v = Math.Max(_MinValue, Math.Min(_MaxValue, v))
        If v = _Value Then Return
        Value = v
        RaiseEvent Scroll(Me, New ScrollEventArgs(Kind, v))
    End Sub
    Private Sub FillBar(g As Graphics, Grad As ColorLinearGradient, x1 As Single, x2 As Single, Thick As Single, cy As Single)
        ' An empty span (thumb at an end) or a non-positive thickness draws nothing. This also
        ' keeps LinearGradientBrush from getting a zero-width rectangle, which it rejects.
        If x2 <= x1 OrElse Thick <= 0 Then Return
        Dim rf As New RectangleF(x1, cy - Thick / 2, x2 - x1, Thick)
        Using br As New LinearGradientBrush(rf, Grad.ColorA, Grad.ColorB, LinearGradientMode.Horizontal)
            g.FillRectangle(br, rf)
        End Using
    End Sub
    ' A thumb or step button: a circle shaded from Highlight (top) to Face, outlined in Border.
    Private Sub DrawPack(g As Graphics, Pack As ColorPack, r As Rectangle)
        ' The brush rectangle is at least 1x1 because LinearGradientBrush rejects an empty
        ' rectangle.
        Using br As New LinearGradientBrush(New Rectangle(r.X, r.Y, Math.Max(1, r.Width), Math.Max(1, r.Height)), Pack.Highlight, Pack.Face, LinearGradientMode.Vertical),
              pn As New Pen(Pack.Border)
            g.FillEllipse(br, r)
            g.DrawEllipse(pn, r)
        End Using
    End Sub
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias
        Dim r As Rectangle = TrackRect()
        Dim cy As Single = r.Top + r.Height / 2.0F
        Dim Pos As Integer = PosOf(_Value)
        If HeaderHeight() > 0 Then
            ' The label is drawn at the left and the value right-aligned in the same row, both
            ' inset by LabelPadding.
            TextRenderer.DrawText(g, Label, LabelFont, New Point(LabelPadding.Left, LabelPadding.Top), LabelColor)
            TextRenderer.DrawText(g, ValueText(), LabelFont, New Rectangle(0, LabelPadding.Top, Width - LabelPadding.Right, LabelFont.Height), ValueBoxFontColor, TextFormatFlags.Right)
        End If
        ' Drawing order is low bar, high bar, ticks, step buttons, thumb, floating value, focus
        ' rectangle. Later items cover earlier ones, so the thumb sits on top of the bars.
        FillBar(g, SliderColorLow, r.Left, Pos, SliderWidthLow, cy)
        FillBar(g, SliderColorHigh, Pos, r.Right, SliderWidthHigh, cy)
        ' Ticks start 1 pixel below the thumb and are 3 pixels long. They are skipped when they
        ' would run past the bottom edge.
        Dim TickTop As Single = cy + SliderSize.Height / 2.0F + 1
        If TickThickness > 0 AndAlso TickTop + 3 <= Height Then
            Using pn As New Pen(ColorUp.Border, TickThickness)
                For i As Integer = 0 To 10
                    ' Eleven ticks divide the track evenly whatever MinValue and MaxValue are.
                    Dim x As Single = r.Left + i * r.Width / 10.0F
                    g.DrawLine(pn, x, TickTop, x, TickTop + 3)
                Next
            End Using
        End If
        If UpDownShow Then
            For Each Up As Boolean In {False, True}
                Dim b As Rectangle = StepButtonRect(Up)
                DrawPack(g, AButColor, b)
                TextRenderer.DrawText(g, If(Up, "+", "-"), Font, b, AButColor.Border, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Next
        End If
        Dim t As Rectangle = ThumbRect()
        ' Dragging takes priority over hover, and hover over normal.
        DrawPack(g, If(Dragging, ColorDown, If(Hover, ColorHover, ColorUp)), t)
        If FloatValue AndAlso Dragging Then
            Dim sz As Size = TextRenderer.MeasureText(ValueText(), Font)
            ' The value is centred over the thumb and clamped to the top edge so it stays visible.
            TextRenderer.DrawText(g, ValueText(), Font, New Point(Pos - sz.Width \ 2, Math.Max(0, t.Top - sz.Height)), FloatValueFontColor)
        End If
        If ShowFocus AndAlso Focused Then ControlPaint.DrawFocusRectangle(g, ClientRectangle)
    End Sub
    ' Value is updated before the MouseDown event is raised, so its handlers read the new position.
    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            ' Focus is taken first so that arrow keys work after any click.
            Focus()
            Dim t As Rectangle = ThumbRect()
            ' The order of tests decides what a click hits: step buttons, then the thumb, then the
            ' rest of the track.
            If UpDownShow AndAlso StepButtonRect(False).Contains(e.Location) Then
                ScrollTo(_Value - 1, ScrollEventType.SmallDecrement)
            ElseIf UpDownShow AndAlso StepButtonRect(True).Contains(e.Location) Then
                ScrollTo(_Value + 1, ScrollEventType.SmallIncrement)
            ElseIf t.Contains(e.Location) Then
                Dragging = True
                GrabOffset = e.X - PosOf(_Value)
            ElseIf JumpToMouse Then
                Dragging = True
                GrabOffset = 0
                ' JumpToMouse also starts a drag with zero offset, so further movement keeps the
                ' thumb under the cursor.
                ScrollTo(ValueAt(e.X), ScrollEventType.ThumbPosition)
            Else
                ' Example: range 0..100 steps by 10, and a range under 10 still steps by 1. The
                ' click's side of the thumb picks the direction.
                Dim LargeStep As Integer = Math.Max(1, (_MaxValue - _MinValue) \ 10)
                If e.X < t.Left Then ScrollTo(_Value - LargeStep, ScrollEventType.LargeDecrement) Else ScrollTo(_Value + LargeStep, ScrollEventType.LargeIncrement)
            End If
            Invalidate()
        End If
        MyBase.OnMouseDown(e)
    End Sub
    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        If Dragging Then
            ' Subtracting GrabOffset keeps the grab point under the cursor. A grab 3 px right of
            ' centre keeps the centre 3 px left of the mouse.
            ScrollTo(ValueAt(e.X - GrabOffset), ScrollEventType.ThumbTrack)
            Invalidate()
        ElseIf Hover <> ThumbRect().Contains(e.Location) Then
            Hover = Not Hover
            Invalidate()
        End If
        MyBase.OnMouseMove(e)
    End Sub
    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        ' Any button release ends a drag, and the repaint restores the thumb's normal or hover
        ' colours.
        Dragging = False
        Invalidate()
        MyBase.OnMouseUp(e)
    End Sub
    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        Hover = False
        Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub
    Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
        ' Without this, arrow keys would move focus to another control instead of reaching
        ' OnKeyDown.
        Return keyData = Keys.Left OrElse keyData = Keys.Right OrElse keyData = Keys.Up OrElse keyData = Keys.Down OrElse MyBase.IsInputKey(keyData)
    End Function
    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        ' Left and Down both step by -1, and Right and Up by +1. ScrollTo clamps at the bounds.
        Select Case e.KeyCode
            Case Keys.Left, Keys.Down
                ScrollTo(_Value - 1, ScrollEventType.SmallDecrement)
            Case Keys.Right, Keys.Up
                ScrollTo(_Value + 1, ScrollEventType.SmallIncrement)
        End Select
        MyBase.OnKeyDown(e)
    End Sub
    ' Colours are often changed through ColorUp.Face etc. just before Enabled is set.
    Protected Overrides Sub OnEnabledChanged(e As EventArgs)
        ' OnPaint never reads Enabled, so the disabled look comes only from the colours set
        ' beforehand.
        Invalidate()
        MyBase.OnEnabledChanged(e)
    End Sub
    Protected Overrides Sub OnGotFocus(e As EventArgs)
        ' The repaint shows or removes the focus rectangle when ShowFocus is on.
        Invalidate()
        MyBase.OnGotFocus(e)
    End Sub
    Protected Overrides Sub OnLostFocus(e As EventArgs)
        Invalidate()
        MyBase.OnLostFocus(e)
    End Sub
End Class

' The three colours of a thumb or step button in one state.
Public Class ColorPack
    Public Property Border As Color = Color.DimGray
    Public Property Face As Color = Color.White
    Public Property Highlight As Color = Color.White
End Class

' A left-to-right gradient from ColorA to ColorB (see ColorLinearGradientConverter).
Public Class ColorLinearGradient
    Public Property ColorA As Color = Color.DodgerBlue
    Public Property ColorB As Color = Color.DodgerBlue
    Public Sub New()
    End Sub
    Public Sub New(a As Color, b As Color)
        ColorA = a
        ColorB = b
    End Sub
    ' "A; B", each part written by the Color converter: the form ColorLinearGradientConverter splits and parses.
    Public Overrides Function ToString() As String
        ' The parts are joined with "; " because the Color converter can itself write commas, as
        ' in "255, 0, 0", while named colours come out by name.
        Dim cc As System.ComponentModel.TypeConverter = System.ComponentModel.TypeDescriptor.GetConverter(GetType(Color))
        Return cc.ConvertToString(ColorA) & "; " & cc.ConvertToString(ColorB)
    End Function
End Class
