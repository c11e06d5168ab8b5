' Declares the enums, the small item class and the control collections that the file list control
' uses for sizing, state, renaming and dynamic layout. Each ThumbListView collection builds one
' kind of Windows Forms control and keeps it in two places: in its own ordered list and in the
' Controls of a host Panel given at construction. Add appends a new control to both, and Remove
' takes the last one out of both. This keeps the collection order and the panel's membership in
' step. Controls are handed out by index and removed only from the end, like a stack.
Partial Public Class FileListControl
    ''' <summary>
    ''' The values are set explicitly from 0 to 3, so code that stores or compares the numbers gets
    ''' the same meaning every time.
    ''' </summary>
    Enum ImageSizeStyle
        AutoResize = 0
        AutoCropping = 1
        Stretch = 2
        Center = 3
    End Enum

    ''' <summary>
    ''' Pairs a display string with a second string value, for use as an item in list-style
    ''' controls.
    ''' </summary>
    Class MyList
        Public Sub New()
            sName = ""
            ' CStr(0) gives "0", so an item built with no arguments has Name "" and ItemData "0".
            iID = CStr(0)
        End Sub
        Public Sub New(ByVal Name As String, ByVal ID As String)
            sName = Name
            iID = ID
        End Sub
        Private sName As String
        Private iID As String
        Public Property Name() As String
            Get
                Return sName
            End Get
            Set(ByVal Value As String)
                sName = Value
            End Set
        End Property
        ''' <summary>
        ''' Reads and writes the same field that the second constructor fills from its ID argument.
        ''' </summary>
        Public Property ItemData() As String
            Get
                Return iID
            End Get
            Set(ByVal Value As String)
                iID = Value
            End Set
        End Property
        ''' <summary>
        ''' List controls that show items through ToString display Name, not ItemData.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return sName
        End Function
    End Class

    Enum CanvasStatus
        List_Idle
        List_Busy
    End Enum

    Partial Private Class ThumbListView_CheckBox
        Inherits System.Collections.CollectionBase
        Private ReadOnly HostForm As Panel
        ''' <summary>
        ''' Removes only the newest control, taking it from the host panel first and then from the
        ''' list. An empty collection is left unchanged.
        ''' </summary>
        Public Sub Remove()
            If Count > 0 Then
                HostForm.Controls.Remove(Me.Item(Count - 1))
                List.RemoveAt(Count - 1)
            End If
        End Sub
    End Class

    Private Class ThumbListView_Panel
        Inherits System.Collections.CollectionBase
        Public Function Add() As Panel
            ' Add here is the function's implicit return variable, so the same new Panel is
            ' recorded in the list, placed on the host and returned. Its index equals its creation
            ' order.
            Add = New Panel
            List.Add(Add)
            HostForm.Controls.Add(Add)
        End Function
        ''' <summary>
        ''' Add and Remove both use host.Controls, so the panel passed here must not be Nothing.
        ''' </summary>
        Public Sub New(ByVal host As Panel)
            HostForm = host
        End Sub
        Private ReadOnly HostForm As Panel
        Public Default ReadOnly Property Item(ByVal Index As Integer) As Panel
            Get
                Return List(Index)
            End Get
        End Property
        ''' <summary>
        ''' With Count 3, the control at index 2 leaves the panel and then the list, and Count
        ''' becomes 2.
        ''' </summary>
        Public Sub Remove()
            If Count > 0 Then
                HostForm.Controls.Remove(Me.Item(Count - 1))
                List.RemoveAt(Count - 1)
            End If
        End Sub
    End Class

    Private Class ThumbListView_Label
        Inherits System.Collections.CollectionBase
        Private ReadOnly HostForm As Panel
        Public Function Add() As Label
            Add = New Label
            List.Add(Add)
            HostForm.Controls.Add(Add)
        End Function
        Public Sub New(ByVal host As Panel)
            HostForm = host
        End Sub
        Public Default ReadOnly Property Item(ByVal Index As Integer) As Label
            Get
                Return List(Index)
            End Get
        End Property
        Public Sub Remove()
            If Count > 0 Then
                HostForm.Controls.Remove(Me.Item(Count - 1))
                List.RemoveAt(Count - 1)
            End If
        End Sub
    End Class

    Private Class ThumbListView_PictureBox
        Inherits System.Collections.CollectionBase
        Private ReadOnly HostForm As Panel
        Public Function Add() As PictureBox
            Add = New PictureBox
            List.Add(Add)
            HostForm.Controls.Add(Add)
        End Function
        Public Sub New(ByVal host As Panel)
            HostForm = host
        End Sub
        Public Default ReadOnly Property Item(ByVal Index As Integer) As PictureBox
            Get
                ' An index equal to Count returns Nothing instead of throwing. For example, with 3
                ' boxes, Item(3) gives Nothing. Other out-of-range indexes still throw from List.
                If List.Count <> Index Then
                    Return CType(Me.List(Index), PictureBox)
                Else : Return Nothing
                End If
            End Get
        End Property
        Public Sub Remove()
            If Count > 0 Then
                ' Remove always passes Count - 1, which is below Count, so this call never gets
                ' the Nothing branch.
                HostForm.Controls.Remove(Me.Item(Count - 1))
                List.RemoveAt(Count - 1)
            End If
        End Sub
    End Class

    Private Class ThumbListView_TextBox
        Inherits System.Collections.CollectionBase
        Private ReadOnly HostForm As Panel
        Public Function Add() As TextBox
            Add = New TextBox
            List.Add(Add)
            HostForm.Controls.Add(Add)
        End Function
        Public Sub New(ByVal host As Panel)
            HostForm = host
        End Sub
        Public Default ReadOnly Property Item(ByVal Index As Integer) As TextBox
            Get
                Return List(Index)
            End Get
        End Property
        Public Sub Remove()
            If Count > 0 Then
                HostForm.Controls.Remove(Me.Item(Count - 1))
                List.RemoveAt(Count - 1)
            End If
        End Sub
    End Class

    Private Class ThumbListView_ComboBox
        Inherits System.Collections.CollectionBase
        Private ReadOnly HostForm As Panel
        Public Function Add() As ComboBox
            Add = New ComboBox
            List.Add(Add)
            HostForm.Controls.Add(Add)
        End Function
        Public Sub New(ByVal host As Panel)
            HostForm = host
        End Sub
        Public Default ReadOnly Property Item(ByVal Index As Integer) As ComboBox
            Get
                Return List(Index)
            End Get
        End Property
        Public Sub Remove()
            If Count > 0 Then
                HostForm.Controls.Remove(Me.Item(Count - 1))
                List.RemoveAt(Count - 1)
            End If
        End Sub
    End Class

    Private Class ThumbListView_Button
        Inherits System.Collections.CollectionBase
        Private ReadOnly HostForm As Panel
        Public Function Add() As Button
            Add = New Button
            List.Add(Add)
            HostForm.Controls.Add(Add)
        End Function
        Public Sub New(ByVal host As Panel)
            HostForm = host
        End Sub
        Public Default ReadOnly Property Item(ByVal Index As Integer) As Button
            Get
                Return List(Index)
            End Get
        End Property
        Public Sub Remove()
            If Count > 0 Then
                HostForm.Controls.Remove(Me.Item(Count - 1))
                List.RemoveAt(Count - 1)
            End If
        End Sub
    End Class

    Enum RowStatus
        List_Ready
        List_InProgress
        List_Done
        List_Error
    End Enum

    ''' <summary>
    ''' The members run from 1 to 8, so a value of 0 matches none of them.
    ''' </summary>
    Enum Rename_All
        CapitalizeEachWord = 1
        SentenceCase = 2
        LowerCase = 3
        UpperCase = 4
        Numbers = 5
        AddBeforeName = 6
        AddAfterName = 7
        Replace = 8
    End Enum

#Region ""
    ''' <summary>
    ''' Handlers get one flag, ShowBox, which tells them whether the rename box should be shown or
    ''' hidden.
    ''' </summary>
    Public Delegate Sub FileInfo_ShowRenameBoxEventHandler(ByVal ShowBox As Boolean)
#End Region

End Class
