''' <summary>
''' Makes a control bob back and forth along one axis, one pixel per timer tick, to draw attention
''' to it. The constructor records the control's starting position and arms a timer with the start
''' delay. Start enables the timer. Each tick calls Show, which makes the control visible, switches
''' the timer to the animation delay, moves the control one pixel and reverses direction at the
''' limits. Hide stops the timer and hides the control. Dispose releases the timer. Errors are
''' logged rather than thrown.
''' </summary>
Public Class TrainingMotionImage
    Implements IDisposable

    ''' <summary>
    ''' Start_X and Start_Y hold the position at construction; the reversal limits in Show are
    ''' measured from them, not from the current position.
    ''' </summary>
    Private Start_X As Integer
    Private Start_Y As Integer
    Private Movement_Size As Integer
    Private CurrentPos As Point

    ''' <summary>
    ''' Canvas is typed as Object, so Left, Top, Location and Visible are resolved at run time; a
    ''' value lacking them fails there, and the error is logged.
    ''' </summary>
    Private Canvas As Object
    Public Enum DirectionType
        UpDown
        DownUp
        LeftRight
        RightLeft
    End Enum

    Private MoveDirection As DirectionType = DirectionType.DownUp
    Private Animation_Delay As Long
    Private TimerAnimation As New Timer


    Public Sub New(ByVal CanvasName As Object, ByVal MovementDirection As DirectionType, ByVal MovementSize As Integer, ByVal StartDelay As Long, ByVal AnimationDelay As Long)
        Try
            Canvas = CanvasName
            Movement_Size = MovementSize
            Start_X = CInt(CanvasName.Left)
            Start_Y = CInt(CanvasName.Top)
            CurrentPos = CanvasName.Location
            MoveDirection = MovementDirection
            Animation_Delay = AnimationDelay

            AddHandler TimerAnimation.Tick, AddressOf TimerAnimation_Tick
            ' Only the first tick waits StartDelay; Show then sets the interval to
            ' Animation_Delay, so every later tick runs at the animation pace.
            TimerAnimation.Interval = StartDelay
        Catch ex As Exception
            LogsForm_Add(ex.Message & " Withing Animation Class", LogsSection.ErrorMsg)
        End Try
    End Sub
    Private Sub TimerAnimation_Tick(ByVal sender As Object, ByVal e As EventArgs)
        Show()
    End Sub
    ''' <summary>
    ''' -1 means keep the interval already set. After a Hide, Start resumes from the current
    ''' position and direction, not from the starting point.
    ''' </summary>
    Public Sub Start(Optional ByVal StartDelay As Long = -1)
        If StartDelay <> -1 Then
            TimerAnimation.Interval = StartDelay
        End If
        TimerAnimation.Enabled = True
    End Sub
    Public Sub Show()
        Try
            Canvas.Visible = True
            TimerAnimation.Interval = Animation_Delay
            ' Each call, whether from the timer or from outside, moves exactly one pixel.
            If MoveDirection = DirectionType.DownUp Then
                CurrentPos.Y -= 1
            ElseIf MoveDirection = DirectionType.UpDown Then
                CurrentPos.Y += 1
            ElseIf MoveDirection = DirectionType.LeftRight Then
                CurrentPos.X += 1
            ElseIf MoveDirection = DirectionType.RightLeft Then
                CurrentPos.X -= 1
            End If
            Canvas.Location = CurrentPos
            ' Example: Start_Y 100, size 5, DownUp: Y falls to 95 and flips to UpDown, climbs to
            ' 105 and flips back, so the full swing is twice Movement_Size around the start.
            Select Case MoveDirection
                Case DirectionType.UpDown
                    If CurrentPos.Y >= (Start_Y + Movement_Size) Then
                        MoveDirection = DirectionType.DownUp
                    End If
                Case DirectionType.DownUp
                    If CurrentPos.Y <= (Start_Y - Movement_Size) Then
                        MoveDirection = DirectionType.UpDown
                    End If
                Case DirectionType.LeftRight
                    If CurrentPos.X >= (Start_X + Movement_Size) Then
                        MoveDirection = DirectionType.RightLeft
                    End If
                Case DirectionType.RightLeft
                    If CurrentPos.X <= (Start_X - Movement_Size) Then
                        MoveDirection = DirectionType.LeftRight
                    End If
            End Select
        Catch ex As Exception
            LogsForm_Add(ex.Message & vbCrLf & "Withing Animation Class", LogsSection.ErrorMsg)
        End Try
    End Sub
    Public Sub Hide()
        Try
            Canvas.Visible = False
            TimerAnimation.Enabled = False
        Catch ex As Exception
            LogsForm_Add(ex.Message & " Withing Animation Class", LogsSection.ErrorMsg)
        End Try
    End Sub

    Private disposedValue As Boolean ' To detect redundant calls
    ''' <summary>
    ''' disposedValue makes repeat calls harmless; only the managed timer needs releasing, so
    ''' nothing happens when disposing is False.
    ''' </summary>
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                TimerAnimation.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
