' Pairs a display name with a string ID, and ToString returns only the name, so list controls that
' draw items through ToString show the name while ItemData keeps the ID.
Imports System.Windows.Forms
Imports System.Drawing

Public Class MyList


#Region "Varible Defination"
    ''' <summary>
    ''' The ID starts as the text "0" because the numeric literal is converted to String.
    ''' </summary>
    Private sName As String = "", iID As String = 0
#End Region

#Region "Constructor"
    Public Sub New()

    End Sub

    Public Sub New(ByVal Name As String, ID As String)
        sName = Name
        iID = ID
    End Sub
#End Region

#Region "Propdef"
    Public Property Name() As String
        Get
            Return sName
        End Get
        Set(value As String)
            sName = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the same field that the constructor's ID argument fills.
    ''' </summary>
    Public Property ItemData() As String
        Get
            Return iID
        End Get
        Set(value As String)
            iID = value
        End Set
    End Property

    Public Overrides Function ToString() As String
        Return sName
    End Function
#End Region

End Class
