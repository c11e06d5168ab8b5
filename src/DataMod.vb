''' <summary>
''' Loads and saves XML presets for one table of a DataSet, reporting every failure to the user by
''' message box and to the log. OpenPreset reads a required main file and then optionally merges a
''' user file over it. SavePreset writes either the whole DataSet or only the rows matching a
''' filter.
''' </summary>
Module DataMod
    Private Const LogMsg033 As String = " : the preset file can't be read."
    Private Const LogMsg024 As String = " : the preset file can't be written."

    Function OpenPreset(DataSet As DataSet, TableName As String, MainPresetFile As String, UserPresetFile As String) As Boolean
        Try

            If My.Computer.FileSystem.FileExists(MainPresetFile) Then 'If Preset file located
                ' Rows from the main file are added to whatever rows the table already holds.
                DataSet.Tables(TableName).ReadXml(MainPresetFile)
                If UserPresetFile = "" Then
                    Return True
                End If
                ' A missing user folder or file is skipped silently, and the result is still True.
                If My.Computer.FileSystem.DirectoryExists(IO.Path.GetDirectoryName(UserPresetFile)) Then
                    If My.Computer.FileSystem.FileExists(UserPresetFile) Then
                        ' Clone copies the schema without rows, so the user file is read into an
                        ' empty table of the same shape before Merge folds its rows into the main
                        ' data.
                        Dim _DataSet As DataSet = DataSet.Clone
                        _DataSet.Tables(TableName).ReadXml(UserPresetFile)
                        DataSet.Merge(_DataSet.Tables(TableName))
                    End If
                End If
            Else
                MessageBox.Show(MainPresetFile & My.Resources.GlobalString.OpenPreset_FileNotFound, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Call LogsForm_Add(MainPresetFile & LogMsg033, LogsSection.ErrorMsg)
                Return False
            End If
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogsForm_Add(ex.Message & LogMsg033, LogsSection.ErrorMsg)
            Return False
        End Try
    End Function
    '-----------------------------------------
    Public Sub SavePreset(DataSet As DataSet, TableName As String, SaveOnly As String, PresetFile As String)
        Try

            ' SaveOnly is a DataTable.Select filter expression; an empty string saves everything.
            If SaveOnly <> "" Then
                Dim RowsFilter As DataRow() = DataSet.Tables(TableName).Select(SaveOnly)
                Dim DataSetFiltered As DataSet = DataSet.Clone
                Dim DataTableFiltered As DataTable = DataSetFiltered.Tables(TableName)

                For Each DataRowFiltered As DataRow In RowsFilter
                    DataTableFiltered.ImportRow(DataRowFiltered)
                Next DataRowFiltered

                ' Only the filtered table is written, not the other tables of the DataSet.
                DataTableFiltered.WriteXml(PresetFile)
            Else
                DataSet.WriteXml(PresetFile)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Call LogsForm_Add(ex.Message & LogMsg024, LogsSection.ErrorMsg)
        End Try
    End Sub
    '-----------------------------------------
End Module
