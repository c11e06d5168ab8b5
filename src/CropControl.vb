''' <summary>
''' Places an adjustable crop rectangle over a picture box. Four thin PictureBoxes draw its edges,
''' nine small squares act as drag handles, and one transparent box covering the inside lets the
''' whole frame be dragged. Every drag reads the current frame through the Get methods with True,
''' works out a new top, left, width and height clamped to the frame min and max, and passes them to
''' SetSize. SetSize moves all the controls, stores the Crop_Current_* values and raises
''' CropSizeChanged. FrameSizeLimitation and MediaSizeLimitation need to run before the frame is
''' sized or read in media units. Handles are told apart by control Name, which comes from the
''' SizablePoint member names, and by list index, which follows the enum order.
''' </summary>
Public Class CropControl
    Implements IDisposable

#Region "Crop Control Events"
    ''' <summary>
    ''' Raised at the end of every SetSize that completes, with Nothing as the event arguments.
    ''' </summary>
    Public Event CropSizeChanged As EventHandler
    ''' <summary>
    ''' CropMouseDown and CropMouseUp are raised by both the drag-area handlers and the handle
    ''' handlers, with the clicked PictureBox as sender.
    ''' </summary>
    Public Event CropMouseDown As EventHandler
    Public Event CropMouseUp As EventHandler
#End Region

#Region "Crop Controls"
    ''' <summary>
    ''' Panel that hosts the lines and handles, so their Top and Left are in its coordinates;
    ''' Dispose disposes it, so this object owns the panel it is given.
    ''' </summary>
    Private MainCanvas As Panel
    ''' <summary>
    ''' Picture box the frame covers. Its size is the canvas side of every canvas-to-media
    ''' conversion, and it becomes the parent of the drag area.
    ''' </summary>
    Private PlayCanvas As PictureBox

    ''' <summary>
    ''' Four edge lines, one per SizableLine member, stored in enum order.
    ''' </summary>
    Private ResizeLine As CtrlPictureBox
    ''' <summary>
    ''' Nine handles, one per SizablePoint member, so ResizePoint(i) is the i-th enum value; SetSize
    ''' relies on this when it walks the enum with a running index.
    ''' </summary>
    Private ResizePoint As CtrlPictureBox
    ''' <summary>
    ''' Holds a single transparent PictureBox that covers the inside of the frame and moves it when
    ''' dragged.
    ''' </summary>
    Private ResizeBack As CtrlPictureBox
#End Region

#Region "Crop Canvas Variables"
    ''' <summary>
    ''' True between a handle's MouseDown and MouseUp; ResizePoint_MouseMove does nothing while it
    ''' is False.
    ''' </summary>
    Dim Crop_MouseDown As Boolean = False
    ''' <summary>
    ''' The same flag for dragging the whole frame through the ResizeBack box.
    ''' </summary>
    Dim Crop_Back_MouseDown As Boolean = False

    ''' <summary>
    ''' Mouse position at MouseDown, relative to the pressed control. That control moves with the
    ''' frame, so on each MouseMove e.X minus this value is the shift since the last SetSize, not
    ''' the shift since the press.
    ''' </summary>
    Dim Crop_XYSelection As XYPoint

    ''' <summary>
    ''' Side of each square handle in pixels; right and bottom handles are inset by this amount so
    ''' the whole square stays inside the frame.
    ''' </summary>
    Dim Crop_PointSize As Integer = 10
    ''' <summary>
    ''' Thickness of the edge lines in pixels, which is also how far the top and left handles are
    ''' inset from the frame edge.
    ''' </summary>
    Dim Crop_LineSize As Integer = 1

    Dim Crop_PointColor As Color = Color.White
    Dim Crop_PointColor_Selected As Color = Color.Yellow
    Dim Crop_LineColor As Color = Color.Gray

    'Crop_FrameMinWidth and Crop_FrameMinHeight is the minimum size for crop frame
    Dim Crop_FrameMinWidth As Integer = 0
    Dim Crop_FrameMinHeight As Integer = 0

    'Crop_FrameMaxWidth and Crop_FrameMaxHeight is for locking crop area
    Dim Crop_FrameMaxWidth As Integer = 0
    Dim Crop_FrameMaxHeight As Integer = 0

    'current-info for Crop area to checkbox actions 
    Dim Crop_Current_Top As Integer = 0
    Dim Crop_Current_Left As Integer = 0
    ''' <summary>
    ''' Right and Bottom hold the margins to the canvas edges rather than coordinates; all six
    ''' values are canvas pixels and are written only by SetSize.
    ''' </summary>
    Dim Crop_Current_Right As Integer = 0
    Dim Crop_Current_Bottom As Integer = 0
    Dim Crop_Current_Width As Integer = 0
    Dim Crop_Current_Height As Integer = 0

    'current-info for Video to translate the right dimension (output) 
    Dim Crop_Media_Width As Integer = 0
    ''' <summary>
    ''' Filled from the MaxWidth and MaxHeight arguments of MediaSizeLimitation and used as the
    ''' media side of every conversion.
    ''' </summary>
    Dim Crop_Media_Height As Integer = 0
    Dim Crop_Media_MinWidth As Integer = 0
    Dim Crop_Media_MinHeight As Integer = 0
#End Region

    ''' <summary>
    ''' The member order fixes each handle's index. The member names become control Names that
    ''' ResizePoint_MouseMove matches as strings, so renaming a member also means changing its Case
    ''' string.
    ''' </summary>
    Private Enum SizablePoint
        LeftUp
        LeftMiddle
        LeftBottom
        RightUp
        RightMiddle
        RightBottom
        UpMiddle
        BottomMiddle
        Center
    End Enum

    ''' <summary>
    ''' The member order fixes which ResizeLine index is which edge, both in the constructor and in
    ''' SetSize.
    ''' </summary>
    Private Enum SizableLine
        Top
        Left
        Bottom
        Right
    End Enum

    Private Structure XYPoint
        Public X As Integer
        Public Y As Integer
    End Structure

    ''' <summary>
    ''' Typed list of PictureBoxes that also keeps each one in the host panel's Controls, so adding
    ''' or removing updates both places at once.
    ''' </summary>
    Private Class CtrlPictureBox
        Inherits CollectionBase

        Private ReadOnly HostForm As Panel

        ''' <summary>
        ''' Creates a PictureBox, records it and places it on the host panel; callers reach it
        ''' afterwards as the last index, Count - 1.
        ''' </summary>
        Public Function Add() As PictureBox
            Dim NewPictureBox As PictureBox = New PictureBox
            List.Add(NewPictureBox)
            HostForm.Controls.Add(NewPictureBox)
            Return NewPictureBox
        End Function

        Default Public ReadOnly Property Item(Index As Integer) As PictureBox
            Get
                Return CType(List.Item(Index), PictureBox)
            End Get
        End Property

        ''' <summary>
        ''' Removes only the most recently added box, from both the panel and the list; on an empty
        ''' list nothing happens.
        ''' </summary>
        Public Sub Remove()
            If Count() > 0 Then
                HostForm.Controls.Remove(Item(Count() - 1))
                List.RemoveAt(Count() - 1)
            End If
        End Sub
        Public Sub New(host As Panel)
            HostForm = host
        End Sub
    End Class

    ''' <summary>
    ''' Builds the lines first, then the handles, then the drag area, each group in enum order. No
    ''' positions are set here, so FrameSizeLimitation, MediaSizeLimitation and SetSize or
    ''' SetFullSize have to run before the frame is usable. Any exception is shown in a message box
    ''' and logged, and the groups built so far stay as they are.
    ''' </summary>
    Public Sub New(ByVal MainCanvasControl As Panel, ByVal PlayCanvasControl As PictureBox)
        Try
            MainCanvas = MainCanvasControl
            PlayCanvas = PlayCanvasControl

            ResizePoint = New CtrlPictureBox(MainCanvas)
            ResizeLine = New CtrlPictureBox(MainCanvas)
            ResizeBack = New CtrlPictureBox(MainCanvas)
            Dim x As Integer = 0

            ' The loop variable has the same name as the enum type; its ToString gives the member
            ' name, for example "Top", which becomes the control Name.
            For Each SizableLine As SizableLine In [Enum].GetValues(GetType(SizableLine))
                ResizeLine.Add()
                x = ResizeLine.Count() - 1
                ResizeLine(x).Name = SizableLine.ToString
                ResizeLine(x).BackColor = Crop_LineColor
                ' Each line also draws the red dashed outline from ResizePoint_Paint on top of its
                ' gray back color.
                AddHandler ResizeLine(x).Paint, AddressOf ResizePoint_Paint
                ResizeLine(x).Visible = True
                MainCanvas.Controls.Add(ResizeLine(x))
            Next

            x = 0

            ' The Names set in this loop are the exact strings that ResizePoint_MouseMove switches
            ' on.
            For Each SizablePoint As SizablePoint In [Enum].GetValues(GetType(SizablePoint))
                ResizePoint.Add()
                x = ResizePoint.Count() - 1
                ResizePoint(x).Name = SizablePoint.ToString
                ResizePoint(x).BackColor = Crop_PointColor
                ResizePoint(x).BorderStyle = BorderStyle.FixedSingle
                ' All nine handles share the same three handlers; the handlers tell them apart
                ' only by sender.Name.
                AddHandler ResizePoint(x).MouseDown, AddressOf ResizePoint_MouseDown
                AddHandler ResizePoint(x).MouseMove, AddressOf ResizePoint_MouseMove
                AddHandler ResizePoint(x).MouseUp, AddressOf ResizePoint_MouseUp
                ResizePoint(x).Visible = True
                MainCanvas.Controls.Add(ResizePoint(x))
            Next

            ResizeBack.Add()
            ResizeBack(0).BackColor = Color.Transparent
            ResizeBack(0).Visible = True

            AddHandler ResizeBack(0).MouseDown, AddressOf ResizeBack_MouseDown
            AddHandler ResizeBack(0).MouseMove, AddressOf ResizeBack_MouseMove
            AddHandler ResizeBack(0).MouseUp, AddressOf ResizeBack_MouseUp

            MainCanvas.Controls.Add(ResizeBack(0))
            ' After reparenting, the drag area's Top and Left are measured in PlayCanvas rather
            ' than in MainCanvas, and its Transparent back color shows PlayCanvas through it.
            ResizeBack(0).Parent = PlayCanvas
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            LogsForm_Add(ex.Message & "-CropControl", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Checks only the first handle. Show and Hide switch all the controls together, so that one
    ''' handle stands for all of them.
    ''' </summary>
    Public Function IsHide() As Boolean
        Return Not ResizePoint(0).Visible
    End Function

    Private Sub ResizeBack_MouseDown(sender As Object, e As MouseEventArgs)
        Try
            ' Press point inside the drag area; ResizeBack_MouseMove measures its shift from here.
            Crop_XYSelection.X = e.X
            Crop_XYSelection.Y = e.Y

            ' The drag area stays visible and keeps the mouse capture until MouseUp. Both MouseUp
            ' handlers make it visible again.
            ResizeBack(0).Capture = True

            Crop_Back_MouseDown = True

            RaiseEvent CropMouseDown(sender, e)
        Catch ex As Exception
            LogsForm_Add(ex.Message & "-" & e.X.ToString & "-" & e.Y.ToString & "-ResizeBack_MouseDown", LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub ResizeBack_MouseMove(sender As Object, e As MouseEventArgs)
        Try
            ' Moves the frame without resizing it, keeping left between 0 and max width minus
            ' width, and top between 0 and max height minus height. Example: left 500, width 200,
            ' max 640 and a drag of +10 gives 710, which is over 640, so left becomes 440.
            If Crop_Back_MouseDown Then
                ' TOP 
                Dim NewTop As Integer = GetTop(True)

                ' Left 
                Dim NewLeft As Integer = GetLeft(True)

                ' Width 
                Dim NewWidth As Integer = GetWidth(True)

                ' Height 
                Dim NewHeight As Integer = GetHeight(True)

                'Set Left
                If (NewLeft + (e.X - Crop_XYSelection.X)) < 0 Then
                    NewLeft = 0
                ElseIf NewLeft + NewWidth + (e.X - Crop_XYSelection.X) <= Crop_FrameMaxWidth Then
                    NewLeft = NewLeft + (e.X - Crop_XYSelection.X)
                Else
                    NewLeft = Crop_FrameMaxWidth - NewWidth
                End If

                'Set Top
                If (NewTop + (e.Y - Crop_XYSelection.Y)) < 0 Then
                    NewTop = 0
                ElseIf NewTop + NewHeight + (e.Y - Crop_XYSelection.Y) > Crop_FrameMaxHeight Then
                    NewTop = Crop_FrameMaxHeight - NewHeight
                Else
                    NewTop = NewTop + (e.Y - Crop_XYSelection.Y)
                End If

                ' SetSize also moves the drag area under the mouse, so the pointer keeps its
                ' offset inside it and the next delta is again measured from Crop_XYSelection.
                SetSize(NewTop, NewLeft, NewWidth, NewHeight)
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message & "-" & e.X.ToString & "-" & e.Y.ToString & "-ResizeBack_MouseMove", LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub ResizeBack_MouseUp(sender As Object, e As MouseEventArgs)
        Try
            ' Clearing the flag stops any further moves until the next MouseDown.
            Crop_Back_MouseDown = False

            ResizeBack(0).Visible = True

            ' Repaints the panel and its child controls at their final positions.
            MainCanvas.Refresh()

            RaiseEvent CropMouseUp(sender, e)
        Catch ex As Exception
            LogsForm_Add(ex.Message & "-ResizeBack_MouseUp", LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub ResizePoint_MouseDown(sender As Object, e As MouseEventArgs)
        Try
            ' The drag area is hidden while a handle is being dragged, and ResizePoint_MouseUp
            ' shows it again.
            ResizeBack(0).Visible = False

            Crop_MouseDown = True
            Crop_XYSelection.X = e.X
            Crop_XYSelection.Y = e.Y

            ' sender is typed as Object, so this call and the sender.Name lookups below are
            ' late-bound and need Option Strict Off.
            sender.BackColor = Crop_PointColor_Selected

            RaiseEvent CropMouseDown(sender, e)
        Catch ex As Exception
            LogsForm_Add(ex.Message & "-ResizePoint_MouseDown", LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub ResizePoint_MouseMove(sender As Object, e As MouseEventArgs)
        Try
            ' Movement without a pressed handle is ignored.
            If Crop_MouseDown Then
                ' TOP 
                Dim NewTop As Integer = GetTop(True)

                ' Left 
                Dim NewLeft As Integer = GetLeft(True)

                ' Width 
                Dim NewWidth As Integer = GetWidth(True)

                ' Height 
                Dim NewHeight As Integer = GetHeight(True)

                ' Each case moves only the edges its handle touches. A left or top edge keeps the
                ' opposite edge fixed, whether it stops at the minimum size or at 0. A right or
                ' bottom edge changes only width or height, and it stops at the minimum or at the
                ' max minus left or top.
                Select Case sender.Name
                    Case "LeftUp"
                        'Set Left
                        If NewWidth - (e.X - Crop_XYSelection.X) < Crop_FrameMinWidth Then
                            ' Keeps the right edge fixed at the minimum width. Example: left 100,
                            ' width 50, min 40 and dx +20 gives 50 - 20 = 30, which is under 40,
                            ' so left becomes 100 + 50 - 40 = 110 and width 40, leaving the right
                            ' edge at 150.
                            NewLeft = NewLeft + (NewLeft + NewWidth) - (NewLeft + Crop_FrameMinWidth)
                            NewWidth = Crop_FrameMinWidth
                        ElseIf NewLeft + (e.X - Crop_XYSelection.X) < 0 Then
                            ' Stops the left edge at 0 and keeps the right edge where it was.
                            ' Example: left 10, width 50 and dx -30 gives width 60 and left 0, so
                            ' the right edge stays at 60.
                            NewWidth = NewWidth + NewLeft
                            NewLeft = 0
                        Else
                            NewLeft = NewLeft + (e.X - Crop_XYSelection.X)
                            NewWidth = NewWidth - (e.X - Crop_XYSelection.X)
                        End If

                        'Set Top
                        If NewHeight - (e.Y - Crop_XYSelection.Y) < Crop_FrameMinHeight Then
                            ' The same rule on the vertical axis, so the bottom edge stays fixed
                            ' while the top edge moves.
                            NewTop = NewTop + (NewTop + NewHeight) - (NewTop + Crop_FrameMinHeight)
                            NewHeight = Crop_FrameMinHeight
                        ElseIf NewTop + (e.Y - Crop_XYSelection.Y) < 0 Then
                            NewHeight = NewHeight + NewTop
                            NewTop = 0
                        Else
                            NewTop = NewTop + (e.Y - Crop_XYSelection.Y)
                            NewHeight = NewHeight - (e.Y - Crop_XYSelection.Y)
                        End If

                    Case "LeftMiddle"
                        'Set Left
                        If NewWidth - (e.X - Crop_XYSelection.X) < Crop_FrameMinWidth Then
                            NewLeft = NewLeft + (NewLeft + NewWidth) - (NewLeft + Crop_FrameMinWidth)
                            NewWidth = Crop_FrameMinWidth
                        ElseIf NewLeft + (e.X - Crop_XYSelection.X) < 0 Then
                            NewWidth = NewWidth + NewLeft
                            NewLeft = 0
                        Else
                            NewLeft = NewLeft + (e.X - Crop_XYSelection.X)
                            NewWidth = NewWidth - (e.X - Crop_XYSelection.X)
                        End If

                    Case "LeftBottom"
                        'Set Bottom
                        If NewHeight + (e.Y - Crop_XYSelection.Y) < Crop_FrameMinHeight Then
                            NewHeight = Crop_FrameMinHeight
                        ElseIf NewHeight + NewTop + (e.Y - Crop_XYSelection.Y) > Crop_FrameMaxHeight Then
                            NewHeight = Crop_FrameMaxHeight - NewTop
                        Else
                            NewHeight = NewHeight + (e.Y - Crop_XYSelection.Y)
                        End If

                        'Set Left
                        If NewWidth - (e.X - Crop_XYSelection.X) < Crop_FrameMinWidth Then
                            NewLeft = NewLeft + (NewLeft + NewWidth) - (NewLeft + Crop_FrameMinWidth)
                            NewWidth = Crop_FrameMinWidth
                        ElseIf NewLeft + (e.X - Crop_XYSelection.X) < 0 Then
                            NewWidth = NewWidth + NewLeft
                            NewLeft = 0
                        Else
                            NewLeft = NewLeft + (e.X - Crop_XYSelection.X)
                            NewWidth = NewWidth - (e.X - Crop_XYSelection.X)
                        End If

                    Case "RightUp"
                        'Set Width
                        If NewWidth + (e.X - Crop_XYSelection.X) < Crop_FrameMinWidth Then
                            ' Example for the right edge: left 500, width 100, max 640 and dx +60
                            ' gives 660, which is over 640, so width becomes 640 - 500 = 140.
                            NewWidth = Crop_FrameMinWidth
                        ElseIf NewWidth + NewLeft + (e.X - Crop_XYSelection.X) > Crop_FrameMaxWidth Then
                            NewWidth = Crop_FrameMaxWidth - NewLeft
                        Else
                            NewWidth = NewWidth + (e.X - Crop_XYSelection.X)
                        End If

                        'Set Top
                        If NewHeight - (e.Y - Crop_XYSelection.Y) < Crop_FrameMinHeight Then
                            NewTop = NewTop + (NewTop + NewHeight) - (NewTop + Crop_FrameMinHeight)
                            NewHeight = Crop_FrameMinHeight
                        ElseIf NewTop + (e.Y - Crop_XYSelection.Y) < 0 Then
                            NewHeight = NewHeight + NewTop
                            NewTop = 0
                        Else
                            NewTop = NewTop + (e.Y - Crop_XYSelection.Y)
                            NewHeight = NewHeight - (e.Y - Crop_XYSelection.Y)
                        End If

                    Case "RightMiddle"
                        'Set Width
                        If NewWidth + (e.X - Crop_XYSelection.X) < Crop_FrameMinWidth Then
                            NewWidth = Crop_FrameMinWidth
                        ElseIf NewWidth + NewLeft + (e.X - Crop_XYSelection.X) > Crop_FrameMaxWidth Then
                            NewWidth = Crop_FrameMaxWidth - NewLeft
                        Else
                            NewWidth = NewWidth + (e.X - Crop_XYSelection.X)
                        End If

                    Case "RightBottom"
                        'Set Width
                        If NewWidth + (e.X - Crop_XYSelection.X) < Crop_FrameMinWidth Then
                            NewWidth = Crop_FrameMinWidth
                        ElseIf NewWidth + NewLeft + (e.X - Crop_XYSelection.X) > Crop_FrameMaxWidth Then
                            NewWidth = Crop_FrameMaxWidth - NewLeft
                        Else
                            NewWidth = NewWidth + (e.X - Crop_XYSelection.X)
                        End If

                        'Set Bottom
                        If NewHeight + (e.Y - Crop_XYSelection.Y) < Crop_FrameMinHeight Then
                            NewHeight = Crop_FrameMinHeight
                        ElseIf NewHeight + NewTop + (e.Y - Crop_XYSelection.Y) > Crop_FrameMaxHeight Then
                            NewHeight = Crop_FrameMaxHeight - NewTop
                        Else
                            NewHeight = NewHeight + (e.Y - Crop_XYSelection.Y)
                        End If

                    Case "UpMiddle"
                        'Set Top
                        If NewHeight - (e.Y - Crop_XYSelection.Y) < Crop_FrameMinHeight Then
                            NewTop = NewTop + (NewTop + NewHeight) - (NewTop + Crop_FrameMinHeight)
                            NewHeight = Crop_FrameMinHeight
                        ElseIf NewTop + (e.Y - Crop_XYSelection.Y) < 0 Then
                            NewHeight = NewHeight + NewTop
                            NewTop = 0
                        Else
                            NewTop = NewTop + (e.Y - Crop_XYSelection.Y)
                            NewHeight = NewHeight - (e.Y - Crop_XYSelection.Y)
                        End If

                    Case "BottomMiddle"
                        'Set Bottom
                        If NewHeight + (e.Y - Crop_XYSelection.Y) < Crop_FrameMinHeight Then
                            NewHeight = Crop_FrameMinHeight
                        ElseIf NewHeight + NewTop + (e.Y - Crop_XYSelection.Y) > Crop_FrameMaxHeight Then
                            NewHeight = Crop_FrameMaxHeight - NewTop
                        Else
                            NewHeight = NewHeight + (e.Y - Crop_XYSelection.Y)
                        End If

                    ' Moves the whole frame the same way as ResizeBack_MouseMove, with the same 0
                    ' and max limits and no change to its size.
                    Case "Center"
                        'Set Left
                        If NewLeft + (e.X - Crop_XYSelection.X) < 0 Then
                            NewLeft = 0
                        ElseIf NewLeft + NewWidth + (e.X - Crop_XYSelection.X) > Crop_FrameMaxWidth Then
                            NewLeft = Crop_FrameMaxWidth - NewWidth
                        Else
                            NewLeft = NewLeft + (e.X - Crop_XYSelection.X)
                        End If

                        'Set Top
                        If NewTop + (e.Y - Crop_XYSelection.Y) < 0 Then
                            NewTop = 0
                        ElseIf NewTop + NewHeight + (e.Y - Crop_XYSelection.Y) > Crop_FrameMaxHeight Then
                            NewTop = Crop_FrameMaxHeight - NewHeight
                        Else
                            NewTop = NewTop + (e.Y - Crop_XYSelection.Y)
                        End If

                        SetSize(NewTop, NewLeft, NewWidth, NewHeight)

                End Select

                ' Applies the new rectangle; the dragged handle moves with it, so the next
                ' MouseMove delta is measured from its new place.
                SetSize(NewTop, NewLeft, NewWidth, NewHeight)

            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message & "-" & sender.Name & "-ResizePoint_MouseMove", LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub ResizePoint_MouseUp(sender As Object, e As MouseEventArgs)
        Try
            ' Restores the normal handle color after the yellow used while it was pressed.
            sender.BackColor = Crop_PointColor
            Crop_MouseDown = False

            MainCanvas.Refresh()
            ' Brings back the drag area that ResizePoint_MouseDown hid.
            ResizeBack(0).Visible = True

            RaiseEvent CropMouseUp(sender, e)
        Catch ex As Exception
            LogsForm_Add(ex.Message & "-ResizePoint_MouseUp", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Places every line, handle and the drag area for one rectangle. With CanvasSize True the
    ''' values are canvas pixels; with False they are media pixels, scaled by the PlayCanvas size
    ''' over the Crop_Media size. Width and height are clamped, but top and left are used as given,
    ''' and the stored results feed every Get method.
    ''' </summary>
    Public Sub SetSize(ByVal Top As Integer,
                          ByVal Left As Integer,
                          ByVal Width As Integer,
                          ByVal Height As Integer,
                          Optional CanvasSize As Boolean = True)
        Try
            ' All four values at zero stand for the whole canvas.
            If Top = 0 And Left = 0 And Height = 0 And Width = 0 Then
                Call SetFullSize()
                Exit Sub
            End If

            If Not CanvasSize Then
                ' Example: media width 1920, canvas width 640 and width 960 gives 960 / 1920 * 640
                ' = 320 canvas pixels.
                Width = CInt(Width / Crop_Media_Width * PlayCanvas.Width)
                Left = CInt(Left / Crop_Media_Width * PlayCanvas.Width)
                Height = CInt(Height / Crop_Media_Height * PlayCanvas.Height)
                Top = CInt(Top / Crop_Media_Height * PlayCanvas.Height)
            End If

            'Set default values withins frame min/max size
            If Width < Crop_FrameMinWidth Then
                Width = Crop_FrameMinWidth
            End If

            ' Example: left 600, width 100 and max 640 gives width 40, which puts the right edge
            ' exactly at 640.
            If Width + Left > Crop_FrameMaxWidth Then
                Width = Crop_FrameMaxWidth - Left
            End If

            If Height < Crop_FrameMinHeight Then
                Height = Crop_FrameMinHeight
            End If

            If Height + Top > Crop_FrameMaxHeight Then
                Height = Crop_FrameMaxHeight - Top
            End If

            Dim Index As Integer = 0
            ' Index walks the enum in the order the constructor added the lines, so
            ' ResizeLine(Index) is the edge named in the Select.
            For Each SizableLine As SizableLine In [Enum].GetValues(GetType(SizableLine))
                Select Case SizableLine
                    Case SizableLine.Top
                        ResizeLine(Index).Top = Top
                        ResizeLine(Index).Left = Left
                        ResizeLine(Index).Width = Width
                        ResizeLine(Index).Height = Crop_LineSize
                    Case SizableLine.Left
                        ResizeLine(Index).Top = Top
                        ResizeLine(Index).Left = Left
                        ResizeLine(Index).Width = Crop_LineSize
                        ResizeLine(Index).Height = Height
                    Case SizableLine.Bottom
                        ResizeLine(Index).Top = Top + Height
                        ResizeLine(Index).Left = Left
                        ' The bottom line is one line-thickness wider so that it reaches the
                        ' corner below the right line.
                        ResizeLine(Index).Width = Width + Crop_LineSize
                        ResizeLine(Index).Height = Crop_LineSize
                    Case SizableLine.Right
                        ResizeLine(Index).Top = Top
                        ResizeLine(Index).Left = Left + Width
                        ResizeLine(Index).Width = Crop_LineSize
                        ResizeLine(Index).Height = Height
                End Select
                Index += 1
            Next

            Crop_Current_Top = Top
            Crop_Current_Left = Left
            ' Example: canvas width 640, left 100 and width 200 gives a right margin of 340.
            Crop_Current_Right = PlayCanvas.Width - (Left + Width)
            Crop_Current_Bottom = PlayCanvas.Height - (Top + Height)
            Crop_Current_Width = Width
            Crop_Current_Height = Height

            ' Uses the same numbers as the lines, but these are measured in PlayCanvas because it
            ' is the drag area's parent.
            ResizeBack(0).Top = Crop_Current_Top
            ResizeBack(0).Left = Crop_Current_Left
            ResizeBack(0).Width = Crop_Current_Width
            ResizeBack(0).Height = Crop_Current_Height

            Index = 0
            For Each SizablePoint As SizablePoint In [Enum].GetValues(GetType(SizablePoint))
                Select Case SizablePoint
                    Case SizablePoint.LeftUp
                        ResizePoint(Index).Top = Top + Crop_LineSize
                        ResizePoint(Index).Left = Left + Crop_LineSize
                    Case SizablePoint.LeftMiddle
                        ' Middle handles subtract PointSize / 2.5, which is 4 for size 10 rather
                        ' than half the size. Example: top 0 and height 100 gives 50 - 4 = 46.
                        ResizePoint(Index).Top = CInt(Top + (Height / 2) - (Crop_PointSize / 2.5))
                        ResizePoint(Index).Left = Left + Crop_LineSize
                    Case SizablePoint.LeftBottom
                        ResizePoint(Index).Top = Top + Height - Crop_PointSize
                        ResizePoint(Index).Left = Left + Crop_LineSize
                    Case SizablePoint.RightUp
                        ResizePoint(Index).Top = Top + Crop_LineSize
                        ResizePoint(Index).Left = Left + Width - Crop_PointSize
                    Case SizablePoint.RightMiddle
                        ResizePoint(Index).Top = CInt(Top + (Height / 2) - (Crop_PointSize / 2.5))
                        ResizePoint(Index).Left = Left + Width - Crop_PointSize
                    Case SizablePoint.RightBottom
                        ResizePoint(Index).Top = Top + Height - Crop_PointSize
                        ResizePoint(Index).Left = Left + Width - Crop_PointSize
                    Case SizablePoint.UpMiddle
                        ResizePoint(Index).Top = Top + Crop_LineSize
                        ResizePoint(Index).Left = CInt(Left + (Width / 2) - (Crop_PointSize / 2.5))
                    Case SizablePoint.BottomMiddle
                        ResizePoint(Index).Top = Top + Height - Crop_PointSize
                        ResizePoint(Index).Left = CInt(Left + (Width / 2) - (Crop_PointSize / 2.5))
                    Case SizablePoint.Center
                        ResizePoint(Index).Top = CInt(Top + (Height / 2) - (Crop_PointSize / 2.5))
                        ResizePoint(Index).Left = CInt(Left + (Width / 2) - (Crop_PointSize / 2.5))
                End Select
                ResizePoint(Index).Width = Crop_PointSize
                ResizePoint(Index).Height = Crop_PointSize

                ' Each handle gets a cursor that matches the direction it resizes, and the center
                ' handle gets the move cursor.
                Select Case SizablePoint
                    Case SizablePoint.LeftUp
                        ResizePoint(Index).Cursor = Cursors.SizeNWSE
                    Case SizablePoint.LeftMiddle
                        ResizePoint(Index).Cursor = Cursors.SizeWE
                    Case SizablePoint.LeftBottom
                        ResizePoint(Index).Cursor = Cursors.SizeNESW
                    Case SizablePoint.RightUp
                        ResizePoint(Index).Cursor = Cursors.SizeNESW
                    Case SizablePoint.RightMiddle
                        ResizePoint(Index).Cursor = Cursors.SizeWE
                    Case SizablePoint.RightBottom
                        ResizePoint(Index).Cursor = Cursors.SizeNWSE
                    Case SizablePoint.UpMiddle
                        ResizePoint(Index).Cursor = Cursors.SizeNS
                    Case SizablePoint.BottomMiddle
                        ResizePoint(Index).Cursor = Cursors.SizeNS
                    Case SizablePoint.Center
                        ResizePoint(Index).Cursor = Cursors.SizeAll
                End Select

                Index += 1
            Next

            ' Raised only after all the controls and the stored values have been updated.
            RaiseEvent CropSizeChanged(Me, Nothing)

        Catch ex As Exception
            ' On failure the arguments are shown and logged. Controls already moved stay where
            ' they are, and CropSizeChanged is not raised.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            LogsForm_Add(ex.Message & "-" & Top.ToString & "-" & Left.ToString & "-" & Width.ToString & "-" & Height.ToString & "-" & CanvasSize.ToString, LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the frame to the whole PlayCanvas, still limited by the frame max.
    ''' </summary>
    Public Sub SetFullSize()
        SetSize(0, 0, PlayCanvas.Width, PlayCanvas.Height, True)
    End Sub
    'Get current position
    Public Function GetTop(Optional ShowCanvasSize As Boolean = False) As Integer
        Try
            If ShowCanvasSize Then
                Return Crop_Current_Top
            Else
                Return CInt(Math.Round(Crop_Media_Height / PlayCanvas.Height * Crop_Current_Top))
            End If

        Catch ex As Exception
            LogsForm_Add(ex.Message & "-GetTop", LogsSection.ErrorMsg)
            Return 0
        End Try
    End Function

    Public Function GetLeft(Optional ShowCanvasSize As Boolean = False) As Integer
        Try
            If ShowCanvasSize Then
                Return Crop_Current_Left
            Else
                ' Example: media width 1920, canvas width 640 and left 100 gives 300.
                Return CInt(Math.Round(Crop_Media_Width / PlayCanvas.Width * Crop_Current_Left))
            End If

        Catch ex As Exception
            LogsForm_Add(ex.Message & "-GetLeft", LogsSection.ErrorMsg)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the distance from the frame's right edge to the canvas's right edge, not an x
    ''' coordinate.
    ''' </summary>
    Public Function GetRight(Optional ShowCanvasSize As Boolean = False) As Integer
        Try
            If ShowCanvasSize Then
                Return Crop_Current_Right
            Else
                Return CInt(Math.Round(Crop_Media_Width / PlayCanvas.Width * Crop_Current_Right))
            End If

        Catch ex As Exception
            LogsForm_Add(ex.Message & "-GetRight", LogsSection.ErrorMsg)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the distance from the frame's bottom edge to the canvas's bottom edge, scaled the
    ''' same way as GetTop.
    ''' </summary>
    Public Function GetBottom(Optional ShowCanvasSize As Boolean = False) As Integer
        Try
            If ShowCanvasSize Then
                Return Crop_Current_Bottom
            Else
                Return CInt(Math.Round(Crop_Media_Height / PlayCanvas.Height * Crop_Current_Bottom))
            End If

        Catch ex As Exception
            LogsForm_Add(ex.Message & "-GetBottom", LogsSection.ErrorMsg)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the frame width, scaled by media width over canvas width when ShowCanvasSize is
    ''' False.
    ''' </summary>
    Public Function GetWidth(Optional ShowCanvasSize As Boolean = False) As Integer
        Try
            If ShowCanvasSize Then
                Return Crop_Current_Width
            Else
                Return CInt(Math.Round(Crop_Media_Width / PlayCanvas.Width * Crop_Current_Width))
            End If

        Catch ex As Exception
            LogsForm_Add(ex.Message & "-GetWidth", LogsSection.ErrorMsg)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns the frame height, scaled by media height over canvas height when ShowCanvasSize is
    ''' False.
    ''' </summary>
    Public Function GetHeight(Optional ShowCanvasSize As Boolean = False) As Integer
        Try
            If ShowCanvasSize Then
                Return Crop_Current_Height
            Else
                Return CInt(Math.Round(Crop_Media_Height / PlayCanvas.Height * Crop_Current_Height))
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message & "-GetHeight", LogsSection.ErrorMsg)
            Return 0
        End Try
    End Function

#Region "Crop Form Panels Crop Limitations"
    ''' <summary>
    ''' Limitation for inside crop frame
    ''' </summary>
    Public Sub FrameSizeLimitation(MinWidth As Integer,
                                   MinHeight As Integer,
                                   MaxWidth As Integer,
                                   MaxHeight As Integer)
        ' The new limits apply from the next SetSize or drag; the frame currently shown is not
        ' clamped again here.
        Try
            Crop_FrameMinWidth = MinWidth
            Crop_FrameMinHeight = MinHeight
            Crop_FrameMaxWidth = MaxWidth
            Crop_FrameMaxHeight = MaxHeight
        Catch ex As Exception
            LogsForm_Add(ex.Message & "-FrameSizeLimitation", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Limitation for mediaplayer size
    ''' </summary>
    Public Sub MediaSizeLimitation(MinWidth As Integer,
                                   MinHeight As Integer,
                                   MaxWidth As Integer,
                                   MaxHeight As Integer)
        Try
            ' The Max arguments become the media dimensions that SetSize and the Get methods scale
            ' by.
            Crop_Media_MinWidth = MinWidth
            Crop_Media_Width = MaxWidth
            Crop_Media_MinHeight = MinHeight
            Crop_Media_Height = MaxHeight
        Catch ex As Exception
            LogsForm_Add(ex.Message & "-MediaSizeLimitation", LogsSection.ErrorMsg)
        End Try
    End Sub
#End Region

#Region "Crop Canvas Repaint"
    ''' <summary>
    ''' Shows the lines, the handles and the drag area without changing their positions.
    ''' </summary>
    Public Sub Show()
        Try
            For x As Integer = 0 To ResizeLine.Count() - 1
                ResizeLine(x).Visible = True
            Next

            Dim i As Integer
            For i = 0 To ResizePoint.Count() - 1
                ResizePoint(i).Visible = True
            Next

            For i = 0 To ResizeBack.Count() - 1
                ResizeBack(i).Visible = True
            Next

        Catch ex As Exception
            LogsForm_Add(ex.Message & "-CropShow", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Hides all three groups of controls, after which IsHide returns True.
    ''' </summary>
    Public Sub Hide()
        Try
            For x As Integer = 0 To ResizeBack.Count() - 1
                ResizeBack(x).Visible = False
            Next

            For y As Integer = 0 To ResizeLine.Count() - 1
                ResizeLine(y).Visible = False
            Next

            For z As Integer = 0 To ResizePoint.Count() - 1
                ResizePoint(z).Visible = False
            Next
        Catch ex As Exception
            LogsForm_Add(ex.Message & "-CropHide", LogsSection.ErrorMsg)
        End Try
    End Sub
#End Region

#Region "Crop Control Public functions"
    ''' <summary>
    ''' Paint handler attached to each edge line in the constructor; it is not attached to the
    ''' handles.
    ''' </summary>
    Public Sub ResizePoint_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs)
        ' Draws only on a PictureBox. The dashed pen
        ' is 4 wide, so on a 1-pixel line only part of the pattern shows.
        If TypeOf sender Is PictureBox Then
            Dim g As Graphics = e.Graphics
            Using pn As Pen = New Pen(Color.Red, 4)
                pn.DashPattern = New Single() {3.0F, 2.0F}
                g.DrawRectangle(pn, 0, 0, sender.width, sender.height)
            End Using
        End If
    End Sub
#End Region

#Disable Warning IDE1006 ' Naming Styles

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Runs once. The flag makes any later call do nothing, and the panel is disposed only when
        ' called through Dispose().
        If Not Me.disposedValue Then
            If disposing Then
                ' Disposing a WinForms control also disposes the controls it contains, which here
                ' include the lines and handles added to this panel.
                MainCanvas.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub

#End Region
#Enable Warning IDE1006 ' Naming Styles

#Region "IDisposable Support"
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code. Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
