''' <summary>
''' Draws a resizable selection window over a Panel and converts it between pixel positions and a
''' time range. The constructor fills three PictureBox collections on the panel: four border lines,
''' two drag handles and one coloured bar. SelectPixel is the single place that lays all of them out
''' and records the current left, width and right margin in pixels. The handle and bar mouse
''' handlers compute a new left and width from the drag distance and pass it back through
''' SelectPixel. GetStart, GetDuration and GetEnd scale the stored pixels by the total set with
''' SetTotalTime, so SetTotalTime and a selection call must come first for time values to mean
''' anything.
''' </summary>
Public Class TrimControl
    Implements IDisposable

    ''' <summary>
    ''' Order matters: the constructor creates one border line per value in this order, so indexes 0
    ''' to 3 are Top, Left, Bottom and Right in both SelectPixel and ResizePoint_Paint.
    ''' </summary>
    Private Enum SizableLine
        Top
        Left
        Bottom
        Right
    End Enum

    ''' <summary>
    ''' Index 0 of ResizePoint is the left handle and index 1 is the right handle, following this
    ''' order; the mouse handlers compare names against those two indexes.
    ''' </summary>
    Private Enum SizablePoint
        Left
        Right
    End Enum

    ''' <summary>
    ''' Pointer position captured on mouse down, in the coordinates of the pressed handle or bar;
    ''' the drag handlers subtract it from later positions.
    ''' </summary>
    Private Structure XYPoint
        Dim X As Integer
        Dim Y As Integer
    End Structure

    ''' <summary>
    ''' Raised with this object as sender and the original MouseEventArgs as the event data.
    ''' </summary>
    Public Event Trim_Right_MouseDown As EventHandler
    Public Event Trim_Right_MouseUp As EventHandler
    Public Event Trim_Right_MouseMove As EventHandler
    Public Event Trim_Left_MouseDown As EventHandler
    Public Event Trim_Left_MouseUp As EventHandler
    Public Event Trim_Left_MouseMove As EventHandler

    Private MainCanvas As Panel
    ''' <summary>
    ''' Each collection both lists its PictureBoxes and adds them to MainCanvas; ResizeBack holds
    ''' only the bar.
    ''' </summary>
    Private ResizeLine, ResizePoint, ResizeBack As CtrlPictureBox

    ''' <summary>
    ''' One flag serves both handles; it is set on mouse down and cleared on mouse up, and handle
    ''' movement is ignored while it is False.
    ''' </summary>
    Private Trim_MouseDown As Boolean
    ''' <summary>
    ''' The bar's equivalent, changed only while Trim_CanMovable is True.
    ''' </summary>
    Private Trim_Back_MouseDown As Boolean
    Private Trim_XYSelection As XYPoint
    Private Trim_LineSize As Integer
    Private Trim_LineColor As Color
    Private Trim_PointSize As Integer
    Private Trim_PointColor As Color
    Private Trim_PointColor_Selected As Color
    Private Trim_BarColor As Color
    Private Trim_BarTop As Integer
    Private Trim_BarHeight As Integer
    ''' <summary>
    ''' Smallest selection width in pixels, set in the constructor to twice the handle width so that
    ''' both handles fit inside the narrowest selection.
    ''' </summary>
    Private Trim_MinWidth As Integer
    Private Trim_CanMovable As Boolean

    Private Trim_LeftPoint As Bitmap
    Private Trim_RightPoint As Bitmap
    Private Trim_LeftPointSelected As Bitmap
    Private Trim_RightPointSelected As Bitmap
    Private Trim_LeftPointDisabled As Bitmap
    Private Trim_RightPointDisabled As Bitmap

    ''' <summary>
    ''' Selection in canvas pixels, written only by SelectPixel after the constructor zeroes it.
    ''' </summary>
    Private Trim_Current_Left As Integer
    ''' <summary>
    ''' A margin, not a position: the gap between the selection's right edge and the canvas's right
    ''' edge.
    ''' </summary>
    Private Trim_Current_Right As Integer
    Private Trim_Current_Width As Integer
    ''' <summary>
    ''' Total length, in the same time unit that callers pass to SelectPoint and read from GetStart.
    ''' </summary>
    Private Trim_Total_Time As Integer

    ''' <summary>
    ''' Gates only the bar's drag handlers; the two handles resize whatever this flag says.
    ''' </summary>
    Public Sub CanMovable(ByVal Value As Boolean)
        Trim_CanMovable = Value
    End Sub

    ''' <summary>
    ''' Shows the two normal images at once and keeps all six, so that Enabled and the handle mouse
    ''' handlers can swap between the normal, selected and disabled states.
    ''' </summary>
    Public Sub SetTrimImage(ByVal LeftPoint As Bitmap, ByVal RightPoint As Bitmap, _
                            ByVal LeftPointSelected As Bitmap, ByVal RightPointSelected As Bitmap, _
                            ByVal LeftPointDisabled As Bitmap, ByVal RightPointDisabled As Bitmap)
        Try
            ResizePoint(0).Image = LeftPoint
            ResizePoint(0).SizeMode = PictureBoxSizeMode.CenterImage
            ResizePoint(0).Refresh()
            ResizePoint(1).Image = RightPoint
            ResizePoint(1).SizeMode = PictureBoxSizeMode.CenterImage
            ResizePoint(1).Refresh()

            Trim_LeftPoint = LeftPoint
            Trim_RightPoint = RightPoint
            Trim_LeftPointSelected = LeftPointSelected
            Trim_RightPointSelected = RightPointSelected
            Trim_LeftPointDisabled = LeftPointDisabled
            Trim_RightPointDisabled = RightPointDisabled
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(ex.Message & "Unexpected Error", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Disables the handles and the bar but not the border lines, and swaps in the handle images
    ''' stored by SetTrimImage.
    ''' </summary>
    Public Sub Enabled(ByVal Value As Boolean)
        Try
            ResizePoint(0).Enabled = Value
            ResizePoint(1).Enabled = Value
            ResizeBack(0).Enabled = Value
            If Value = False Then
                ResizePoint(0).Image = Trim_LeftPointDisabled
                ResizePoint(1).Image = Trim_RightPointDisabled
            Else
                ResizePoint(0).Image = Trim_LeftPoint
                ResizePoint(1).Image = Trim_RightPoint
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message & "Unexpected Error", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Every pixel-to-time conversion scales by this value. While it is zero, the getters return 0
    ''' and SelectPoint fails inside its Try and selects nothing.
    ''' </summary>
    Public Sub SetTotalTime(ByVal Time As Integer)
        Try
            Trim_Total_Time = Time
        Catch ex As Exception
            LogsForm_Add(ex.Message & "Unexpected Error, Time=" & Time.ToString(), LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the pixel value last stored by SelectPixel; the drag handlers start from it.
    ''' </summary>
    Public Function GetLeft() As Integer
        Dim ret As Integer
        Try
            ret = Trim_Current_Left
        Catch ex As Exception
            ret = 0
            LogsForm_Add(ex.Message & "Unexpected Error, Left=" & Trim_Current_Left.ToString(), LogsSection.ErrorMsg)
        End Try
        Return ret
    End Function

    Public Function GetWidth() As Integer
        Dim ret As Integer
        Try
            ret = Trim_Current_Width
        Catch ex As Exception
            ret = 0
            LogsForm_Add(ex.Message & "Unexpected Error, Width=" & Trim_Current_Width.ToString(), LogsSection.ErrorMsg)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Uses the same scale as a time Left passed to SelectPixel, the canvas width minus the minimum
    ''' width, so the two match. Example: total 60000, canvas 634 and left 150 give 60000 / 600 *
    ''' 150 = 15000. If the canvas is exactly as wide as the minimum, the division is not finite,
    ''' CInt throws and 0 is returned.
    ''' </summary>
    Public Function GetStart() As Integer
        Dim ret As Integer
        Try
            ret = CInt(Math.Round(Trim_Total_Time / (Me.MainCanvas.Width - Trim_MinWidth) * Trim_Current_Left))
        Catch ex As Exception
            ret = 0
            LogsForm_Add(ex.Message & "Unexpected Error", LogsSection.ErrorMsg)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Scales by the full canvas width; for example, total 60000, canvas 634 and width 317 give
    ''' 30000. If the conversion fails, the whole total is returned.
    ''' </summary>
    Public Function GetDuration() As Integer
        Dim ret As Integer
        Try
            ret = CInt(Math.Round(Trim_Total_Time / (Me.MainCanvas.Width) * Trim_Current_Width))
        Catch ex As Exception
            ret = Trim_Total_Time
            LogsForm_Add(ex.Message & "Unexpected Error", LogsSection.ErrorMsg)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Scales the right margin by the full canvas width. Example: total 60000, canvas 634, left 100
    ''' and width 200 leave a margin of 334, which gives 31609.
    ''' </summary>
    Public Function GetEnd() As Integer
        Dim ret As Integer
        Try
            ret = CInt(Math.Round(Trim_Total_Time / (Me.MainCanvas.Width) * Trim_Current_Right))
        Catch ex As Exception
            ret = Trim_Total_Time
            LogsForm_Add(ex.Message & "Unexpected Error", LogsSection.ErrorMsg)
        End Try
        Return ret
    End Function

    ''' <summary>
    ''' Changes only visibility and leaves positions untouched, so the selection reappears where it
    ''' was; Hide below mirrors this.
    ''' </summary>
    Public Sub Show()
        Try
            Dim Loop1 As Integer
            For Loop1 = 0 To ResizeLine.Count - 1
                ResizeLine(Loop1).Visible = True
            Next

            For Loop1 = 0 To ResizeBack.Count - 1
                ResizeBack(Loop1).Visible = True
            Next

            For Loop1 = 0 To ResizePoint.Count - 1
                ResizePoint(Loop1).Visible = True
            Next

            ResizeBack(0).Visible = True
        Catch ex As Exception
            LogsForm_Add(ex.Message & "Unexpected Error", LogsSection.ErrorMsg)
        End Try
    End Sub

    Public Sub Hide()
        Try
            Dim Loop1 As Integer
            For Loop1 = 0 To ResizeLine.Count - 1
                ResizeLine(Loop1).Visible = False
            Next

            For Loop1 = 0 To ResizeBack.Count - 1
                ResizeBack(Loop1).Visible = False
            Next

            For Loop1 = 0 To ResizePoint.Count - 1
                ResizePoint(Loop1).Visible = False
            Next

            ResizeBack(0).Visible = False
        Catch ex As Exception
            LogsForm_Add(ex.Message & "Unexpected Error", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' With left 0 and the full width, GetDuration returns the whole total and GetEnd returns 0.
    ''' </summary>
    Public Sub SelectAll()
        SelectPixel(0, MainCanvas.Width)
    End Sub

    ''' <summary>
    ''' StartTime is scaled by the canvas width minus both handle widths, the GetStart scale, and
    ''' DurationTime by the full width. A duration of zero or less leaves the selection unchanged.
    ''' </summary>
    Public Sub SelectPoint(ByVal StartTime As Integer, ByVal DurationTime As Integer)
        Try
            If DurationTime > 0 Then
                SelectPixel(CInt(Math.Round((MainCanvas.Width - Trim_PointSize * 2) / Trim_Total_Time * StartTime)), CInt(Math.Round(MainCanvas.Width / Trim_Total_Time * DurationTime)))
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message & "Unexpected Error, StartTime=" & StartTime.ToString() & ", DurationTime=" & DurationTime.ToString() & "", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Lays out every overlay control for a selection that starts at Left and spans Width pixels,
    ''' then records the result. All of the selection and drag methods end here.
    ''' </summary>
    Public Sub SelectPixel(ByVal Left As Integer, ByVal Width As Integer, _
                           Optional ByVal CanvasSize As Boolean = True)
        Try
            Dim CanvasHeight As Integer = MainCanvas.Height
            If CanvasSize = False Then
                ' With CanvasSize False, Left and Width arrive as times. Left is scaled as GetStart
                ' reads it back, by the canvas width minus Trim_MinWidth, and Width by the full
                ' width. Example: total 60000, canvas 634, minimum 34 and Left 15000 give 150 pixels.
                Left = CInt(Math.Round(Left / Trim_Total_Time * (MainCanvas.Width - Trim_MinWidth)))
                Width = CInt(Math.Round(Width / Trim_Total_Time * MainCanvas.Width))
            End If
            ' Example: a requested width of 10 becomes 34, the sum of both handle widths.
            If Width < Trim_MinWidth Then
                Width = Trim_MinWidth
            End If
            If Left = 0 And Width = 0 Then
                SelectAll()
                Exit Sub
            End If
            ' Loop1 advances with the enum rather than finding controls by name, so this depends
            ' on ResizeLine holding one control per SizableLine value in the same order.
            Dim Side As SizableLine
            Dim Loop1 As Integer = 0
            For Each Side In [Enum].GetValues(GetType(SizableLine))
                Select Case Side
                    Case SizableLine.Top
                        ResizeLine(Loop1).Top = 0
                        ResizeLine(Loop1).Left = Left
                        ResizeLine(Loop1).Width = Width
                        ResizeLine(Loop1).Height = Trim_LineSize
                    Case SizableLine.Left
                        ResizeLine(Loop1).Top = 0
                        ResizeLine(Loop1).Left = Left
                        ResizeLine(Loop1).Width = Trim_LineSize
                        ResizeLine(Loop1).Height = CanvasHeight
                    Case SizableLine.Bottom
                        ResizeLine(Loop1).Top = CanvasHeight
                        ResizeLine(Loop1).Left = Left
                        ResizeLine(Loop1).Width = Width + Trim_LineSize
                        ResizeLine(Loop1).Height = Trim_LineSize
                    Case SizableLine.Right
                        ResizeLine(Loop1).Top = 0
                        ResizeLine(Loop1).Left = Left + Width
                        ResizeLine(Loop1).Width = Trim_LineSize
                        ResizeLine(Loop1).Height = CanvasHeight
                End Select
                Loop1 += 1
            Next

            ' The values are stored only after the lines are placed, so an exception while laying
            ' the lines out keeps the previous selection values.
            Trim_Current_Left = Left
            Trim_Current_Right = MainCanvas.Width - (Left + Width)
            Trim_Current_Width = Width

            ' The bar spans the selection horizontally but keeps its fixed top and height; it is
            ' the strip the user drags when moving is allowed.
            ResizeBack(0).Left = Left
            ResizeBack(0).Width = Width
            ResizeBack(0).Top = Trim_BarTop
            ResizeBack(0).Height = Trim_BarHeight

            ' Example: left 100 and width 200 put the left handle at 101, just inside the left
            ' line, and the 17-pixel right handle at 283, ending at the right edge, 300.
            Dim Side2 As SizablePoint
            Loop1 = 0
            For Each Side2 In [Enum].GetValues(GetType(SizablePoint))
                ResizePoint(Loop1).Width = Trim_PointSize
                ResizePoint(Loop1).Height = CanvasHeight
                Select Case Side2
                    Case SizablePoint.Left
                        ResizePoint(Loop1).Left = Left + Trim_LineSize
                        ResizePoint(Loop1).Top = 0
                        ResizePoint(Loop1).Cursor = Cursors.SizeWE
                    Case SizablePoint.Right
                        ResizePoint(Loop1).Left = Left + Width - Trim_PointSize
                        ResizePoint(Loop1).Top = 0
                        ResizePoint(Loop1).Cursor = Cursors.SizeWE
                End Select
                Loop1 += 1
            Next

            MainCanvas.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(ex.Message & "Unexpected Error, Left=" & Left.ToString() & ", Width=" & Width.ToString() & ", CanvasSize=" & CanvasSize.ToString & "", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' The selection stays at zero until SelectPixel, SelectAll or SelectPoint is called, and time
    ''' values stay zero until SetTotalTime is called.
    ''' </summary>
    Public Sub New(ByVal MainCanvasControl As Panel)
        Trim_MouseDown = False
        Trim_Back_MouseDown = False
        Trim_LineSize = 1
        Trim_LineColor = Color.Transparent
        Trim_PointSize = 17
        Trim_PointColor = Color.Transparent
        Trim_PointColor_Selected = Color.Transparent
        Trim_BarColor = Color.Tomato
        Trim_BarTop = 2
        Trim_BarHeight = 10
        Trim_MinWidth = Trim_PointSize * 2
        Trim_CanMovable = False

        Trim_Current_Left = 0
        Trim_Current_Right = 0
        Trim_Current_Width = 0
        Trim_Total_Time = 0

        Try
            MainCanvas = MainCanvasControl
            Me.ResizePoint = New CtrlPictureBox(MainCanvas)
            Me.ResizeLine = New CtrlPictureBox(MainCanvas)
            Me.ResizeBack = New CtrlPictureBox(MainCanvas)

            ' Controls are created in enum order and named after their values; SelectPixel depends
            ' on the order and ResizePoint_Paint on the names.
            Dim Side As SizableLine
            Dim Loop1 As Integer = 0
            For Each Side In [Enum].GetValues(GetType(SizableLine))
                ResizeLine.Add()
                Loop1 = ResizeLine.Count - 1
                ResizeLine(Loop1).Name = Side.ToString()
                ResizeLine(Loop1).BackColor = Trim_LineColor
                ' This paint handler is attached only to the border lines.
                AddHandler ResizeLine(Loop1).Paint, AddressOf ResizePoint_Paint
                ResizeLine(Loop1).Visible = True
                MainCanvas.Controls.Add(ResizeLine(Loop1))
            Next
            ' Each handle gets all three mouse handlers, and none of them checks Trim_CanMovable.
            Dim Side2 As SizablePoint
            Loop1 = 0
            For Each Side2 In [Enum].GetValues(GetType(SizablePoint))
                ResizePoint.Add()
                Loop1 = ResizePoint.Count - 1
                ResizePoint(Loop1).Name = Side2.ToString()
                ResizePoint(Loop1).BackColor = Trim_PointColor
                AddHandler ResizePoint(Loop1).MouseDown, AddressOf ResizePoint_MouseDown
                AddHandler ResizePoint(Loop1).MouseMove, AddressOf ResizePoint_MouseMove
                AddHandler ResizePoint(Loop1).MouseUp, AddressOf ResizePoint_MouseUp
                ResizePoint(Loop1).Visible = True
                MainCanvas.Controls.Add(ResizePoint(Loop1))
            Next

            ResizeBack.Add()
            ResizeBack(0).BackColor = Trim_BarColor
            ResizeBack(0).Visible = True
            AddHandler ResizeBack(0).MouseDown, AddressOf ResizeBack_MouseDown
            AddHandler ResizeBack(0).MouseMove, AddressOf ResizeBack_MouseMove
            AddHandler ResizeBack(0).MouseUp, AddressOf ResizeBack_MouseUp
            MainCanvas.Controls.Add(ResizeBack(0))
            ResizeBack(0).Parent = MainCanvas
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(ex.Message & "Unexpected Error", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Records the grab point inside the bar. The press is ignored unless CanMovable allowed
    ''' moving.
    ''' </summary>
    Private Sub ResizeBack_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        If Trim_CanMovable = False Then
            Exit Sub
        End If
        Try
            Trim_XYSelection.X = e.X
            Trim_XYSelection.Y = e.Y
            Trim_Back_MouseDown = True
        Catch ex As Exception
            LogsForm_Add(ex.Message & "Unexpected Error, X=" & e.X.ToString() & ", Y=" & e.Y.ToString() & "", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' The grab point is never updated, because the bar follows each move; e.X minus the grab point
    ''' is therefore the movement since the last layout.
    ''' </summary>
    Private Sub ResizeBack_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        If Trim_CanMovable = False Then
            Exit Sub
        End If
        Try
            If Trim_Back_MouseDown = True Then
                Dim ex, Width As Integer
                ex = GetLeft()
                Width = GetWidth()
                ' Clamps the move so that the width is kept. Example: canvas 634, width 200, left
                ' 400 and a 50-pixel drag would end at 650, so left becomes 434.
                If ex + (e.X - Trim_XYSelection.X) < 0 Then
                    ex = 0
                ElseIf ex + Width + (e.X - Trim_XYSelection.X) > MainCanvas.Width Then
                    ex = MainCanvas.Width - Width
                Else
                    ex = ex + (e.X - Trim_XYSelection.X)
                End If
                SelectPixel(ex, Width)
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message & "Unexpected Error, X=" & e.X.ToString() & ", Y=" & e.Y.ToString() & "", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Ends a bar drag and repaints the canvas.
    ''' </summary>
    Private Sub ResizeBack_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        If Trim_CanMovable = False Then
            Exit Sub
        End If
        Try
            Trim_Back_MouseDown = False
            MainCanvas.Refresh()
        Catch ex As Exception
            LogsForm_Add(ex.Message & "Unexpected Error", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one line in Trim_LineColor, along the left edge for the Left and Right lines and along
    ''' the top edge for Top and Bottom. The lines are told apart by the names the constructor gave
    ''' them.
    ''' </summary>
    Private Sub ResizePoint_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        Try
            Using Line_Color As New Pen(Trim_LineColor, Trim_LineSize)
            Dim Obj As Object
            Obj = sender.Name
            If Obj = ResizeLine(1).Name OrElse Obj = ResizeLine(3).Name Then
                e.Graphics.DrawLine(Line_Color, 0, 0, 0, sender.Height)
            End If
            If Obj = ResizeLine(0).Name OrElse Obj = ResizeLine(2).Name Then
                e.Graphics.DrawLine(Line_Color, 0, 0, sender.Width, 0)
            End If
            End Using
        Catch ex As Exception
            LogsForm_Add(ex.Message & "Cannot Invoke " & sender.Name & "", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Starts a handle drag: stores the grab point, shows the selected image and raises the
    ''' matching Left or Right event.
    ''' </summary>
    Private Sub ResizePoint_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        Try
            Trim_MouseDown = True
            Trim_XYSelection.X = e.X
            Trim_XYSelection.Y = e.Y
            sender.BackColor = Trim_PointColor_Selected
            Dim Name As Object = sender.Name
            If Name = ResizePoint(0).Name Then
                sender.Image = Trim_LeftPointSelected
                RaiseEvent Trim_Left_MouseDown(Me, e)
            ElseIf Name = ResizePoint(1).Name Then
                sender.Image = Trim_RightPointSelected
                RaiseEvent Trim_Right_MouseDown(Me, e)
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message & "Unexpected Error " & sender.Name & "", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' The pressed handle moves with the edge it controls, so e.X minus the grab point is the step
    ''' since the last layout. The MouseMove events fire before SelectPixel runs, so a handler that
    ''' calls GetStart or GetWidth still sees the previous position.
    ''' </summary>
    Private Sub ResizePoint_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        Try
            If Trim_MouseDown = True Then
                Dim ex, Width As Integer
                ex = GetLeft()
                Width = GetWidth()
                Dim CanvasHeight As Integer = MainCanvas.Height

                Dim Name As Object = sender.Name
                If Name = ResizePoint(0).Name Then
                    ' Past the canvas edge, left stops at 0 and the width grows by the old left,
                    ' so the right edge stays in place.
                    If ex + (e.X - Trim_XYSelection.X) < 0 Then
                        Width = Width + ex
                        ex = 0
                    ElseIf Width - (e.X - Trim_XYSelection.X) < Trim_MinWidth Then
                        ex = ex + (ex + Width) - (ex + Trim_MinWidth)
                        Width = Trim_MinWidth
                    Else
                        ex = ex + (e.X - Trim_XYSelection.X)
                        Width = Width - (e.X - Trim_XYSelection.X)
                    End If
                    RaiseEvent Trim_Left_MouseMove(Me, e)
                ElseIf Name = ResizePoint(1).Name Then
                    ' The right handle changes only the width, which stays between the minimum and
                    ' what reaches the canvas's right edge; left is unchanged.
                    If Width + (e.X - Trim_XYSelection.X) < Trim_MinWidth Then
                        Width = Trim_MinWidth
                    ElseIf Width + ex + (e.X - Trim_XYSelection.X) <= MainCanvas.Width Then
                        Width = Width + (e.X - Trim_XYSelection.X)
                    Else
                        Width = MainCanvas.Width - ex
                    End If
                    RaiseEvent Trim_Right_MouseMove(Me, e)
                End If
                SelectPixel(ex, Width)
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message & "Unexpected Error " & sender.Name & "", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the normal image and raises the release event while Trim_MouseDown is still True,
    ''' then ends the drag and repaints.
    ''' </summary>
    Private Sub ResizePoint_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
        Try
            sender.BackColor = Trim_PointColor
            Dim Name As Object = sender.Name
            If Name = ResizePoint(0).Name Then
                sender.Image = Trim_LeftPoint
                RaiseEvent Trim_Left_MouseUp(Me, e)
            ElseIf Name = ResizePoint(1).Name Then
                sender.Image = Trim_RightPoint
                RaiseEvent Trim_Right_MouseUp(Me, e)
            End If
            Trim_MouseDown = False
            MainCanvas.Refresh()
        Catch ex As Exception
            LogsForm_Add(ex.Message & "Unexpected Error " & sender.Name & "", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Disposes the panel passed to the constructor, and with it the overlay controls it contains.
    ''' Later calls, and calls with disposing False, do nothing.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                MainCanvas.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    ''' <summary>
    ''' Keeps an ordered list of PictureBoxes and mirrors each addition and removal in the host
    ''' panel's Controls, so indexes follow creation order.
    ''' </summary>
    Private Class CtrlPictureBox
        Inherits CollectionBase
        ''' <summary>
        ''' An index outside 0 to Count - 1 throws from the underlying list.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Index As Integer) As PictureBox
            Get
                Return CType(List(Index), PictureBox)
            End Get
        End Property

        Private ReadOnly HostForm As Panel

        Public Function Add() As PictureBox
            Dim ctrl As PictureBox
            ctrl = New PictureBox
            List.Add(ctrl)
            HostForm.Controls.Add(ctrl)
            Return ctrl
        End Function

        ''' <summary>
        ''' Removes only the last-added control, from both the panel and the list; an empty
        ''' collection is left alone.
        ''' </summary>
        Public Sub Remove()
            If Count > 0 Then
                HostForm.Controls.Remove(Me(Count - 1))
                List.RemoveAt(Count - 1)
            End If
        End Sub

        Public Sub New(ByVal host As Panel)
            HostForm = host
        End Sub
    End Class
End Class
