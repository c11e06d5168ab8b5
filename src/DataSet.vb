''' <summary>
''' The presets' tables: "section" holds the format presets, AudioEQ ("Preset_EQ") the
''' equaliser presets, one gain column per band "1" to "10".
''' </summary>
<System.ComponentModel.DesignerCategory("")>
Public Class DataSet
    Inherits System.Data.DataSet

    ''' <summary>
    ''' Created with the DataSet and added to Tables in the constructor, so this field and
    ''' Tables("Preset_EQ") are the same table object.
    ''' </summary>
    Public ReadOnly AudioEQ As New AudioEQDataTable

    Public Sub New()
        DataSetName = "DataSet"
        ' Columns.Add with only a name makes String columns, so every preset value here is stored
        ' as text.
        Dim Section As DataTable = Tables.Add("section")
        ' frmSearch shows device, name, category and image; the other columns are named after
        ' GetPresetInfo's keys, so a row written out as "column=value" lines is a preset.
        For Each Name As String In {"device", "name", "category", "image", "Device Type", "Title:", "Format Type", "Format", "Video Width", "Video Height", "Video FPS", "Video Codec", "Video Bitrate", "Audio Codec", "Audio Channels", "Audio Sample Rate", "Audio Bitrate"}
            Section.Columns.Add(Name)
        Next
        Tables.Add(AudioEQ)
    End Sub

    Public Class AudioEQDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("Preset_EQ")
            Columns.Add("Default Preset")
            Columns.Add("Name")
            For Band As Integer = 1 To 10
                ' Band columns are Integer and named "1" to "10"; the EQ1 to EQ10 properties read
                ' them by these exact names.
                Columns.Add(Band.ToString, GetType(Integer))
            Next
        End Sub

        Default Public ReadOnly Property Item(Index As Integer) As AudioEQRow
            Get
                ' The cast succeeds only for rows created by this table, which NewRowFromBuilder
                ' makes AudioEQRow.
                Return CType(Rows(Index), AudioEQRow)
            End Get
        End Property

        ''' <summary>
        ''' The row must come from this table's NewRow. DataTable rejects a row that belongs to
        ''' another table.
        ''' </summary>
        Public Sub AddAudioEQRow(Row As DataRow)
            Rows.Add(Row)
        End Sub

        Protected Overrides Function GetRowType() As Type
            Return GetType(AudioEQRow)
        End Function

        ''' <summary>
        ''' NewRow routes through here, so every row this table creates is an AudioEQRow.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(Builder As DataRowBuilder) As DataRow
            Return New AudioEQRow(Builder)
        End Function

        ''' <summary>
        ''' Clone and Copy call this, so copies are AudioEQDataTable and keep the typed rows and
        ''' indexer.
        ''' </summary>
        Protected Overrides Function CreateInstance() As DataTable
            Return New AudioEQDataTable
        End Function
    End Class

    Public Class AudioEQRow
        Inherits DataRow

        Friend Sub New(Builder As DataRowBuilder)
            MyBase.New(Builder)
        End Sub

        Public ReadOnly Property EQ1 As Integer
            Get
                ' A band column has no default, so it holds DBNull until set. CInt then throws,
                ' and every EQ property behaves the same way.
                Return CInt(Me("1"))
            End Get
        End Property
        Public ReadOnly Property EQ2 As Integer
            Get
                Return CInt(Me("2"))
            End Get
        End Property
        Public ReadOnly Property EQ3 As Integer
            Get
                Return CInt(Me("3"))
            End Get
        End Property
        Public ReadOnly Property EQ4 As Integer
            Get
                Return CInt(Me("4"))
            End Get
        End Property
        Public ReadOnly Property EQ5 As Integer
            Get
                Return CInt(Me("5"))
            End Get
        End Property
        Public ReadOnly Property EQ6 As Integer
            Get
                Return CInt(Me("6"))
            End Get
        End Property
        Public ReadOnly Property EQ7 As Integer
            Get
                Return CInt(Me("7"))
            End Get
        End Property
        Public ReadOnly Property EQ8 As Integer
            Get
                Return CInt(Me("8"))
            End Get
        End Property
        Public ReadOnly Property EQ9 As Integer
            Get
                Return CInt(Me("9"))
            End Get
        End Property
        Public ReadOnly Property EQ10 As Integer
            Get
                Return CInt(Me("10"))
            End Get
        End Property
    End Class

End Class
