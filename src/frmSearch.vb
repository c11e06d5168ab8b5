Public Class frmSearch

#Region "--> Variables"

    ''' <summary>
    ''' The current search is active
    ''' </summary>
    Dim IsSearchingDB As Boolean = False
    ''' <summary>
    ''' Stops the current search
    ''' </summary>
    Dim CancelSearchingDB As Boolean = False
    ''' <summary>
    ''' The text changed while a search was running, so a new search follows it
    ''' </summary>
    Dim SearchPending As Boolean = False
    ''' <summary>
    ''' The presets are loaded only the first time the form is activated
    ''' </summary>
    Dim FormIsLoaded As Boolean = False
    ''' <summary>
    ''' Returns the selected selection. If none is selected, no value will be returned
    ''' </summary>
    Public SettingValues As String = ""
    ''' <summary>
    ''' The table listing the values from the preferences
    ''' </summary>
    Private table As DataTable
    ''' <summary>
    ''' All lines of the section
    ''' </summary>
    Private foundRows() As DataRow

#End Region


#Region "--> Form"

    ''' <summary>
    ''' Activated fires every time the window regains focus; the flag limits preset loading to the
    ''' first time.
    ''' </summary>
    Private Sub FrmSearch_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If FormIsLoaded = False Then
            FormIsLoaded = True
            Try
                'The preset from the application folder
                Dim PresetToOpen As String = IO.Path.Combine(My.Application.Info.DirectoryPath & "\" & My.Settings.Preset_Folder_Name & "\", My.Settings.Format_Preset_Name)
                'The user preset from the AppData folder
                Dim UserPresetToOpen As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\" & My.Application.Info.CompanyName & "\" & My.Application.Info.ProductName & "\" & My.Settings.Preset_Folder_Name & "\" & My.Settings.Format_User_Preset_Name

                ' If this returns False, table stays Nothing and every search fails inside
                ' SearchDB's handler.
                If OpenPreset(Me.DataSet, "section", PresetToOpen, UserPresetToOpen) Then
                    table = Me.DataSet.Tables("section")
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
                LogsForm_Add(ex.Message & vbNewLine & "FrmSearch_Activated", LogsSection.ErrorMsg)
            End Try
        End If
    End Sub

    Private Sub FrmSearch_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = My.Resources.GlobalString.frmMain_frmMain_Load_Search
        Label_Info.Text = My.Resources.GlobalString.frmSearch_frmSearch_Load_TypeDeviceOrFormatName
    End Sub

    ''' <summary>
    ''' Sets the flag so a running loop stops at its next row instead of touching disposed controls.
    ''' The dialog is not disposed here: Mono's ShowDialog still uses it after this event.
    ''' </summary>
    Private Sub FrmSearch_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If IsSearchingDB = True Then
            CancelSearchingDB = True
        End If
    End Sub

    Private Sub FrmSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

#End Region

#Region "--> Search Textbox"

    ''' <summary>
    ''' The search loop checks this flag after every row.
    ''' </summary>
    Private Sub TextBox_Search_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox_Search.KeyDown
        ' Stops the current search
        CancelSearchingDB = True
    End Sub

    ''' <summary>
    ''' A new search starts only when none is running, because DoEvents inside the loop can re-enter
    ''' this handler; otherwise it is queued to run when the running one ends. The flag is reset so
    ''' the KeyDown that preceded does not cut the new search short.
    ''' </summary>
    Private Sub TextBox_Search_KeyUp(sender As Object, e As KeyEventArgs) Handles TextBox_Search.KeyUp
        If IsSearchingDB = False Then
            SearchPending = False
            CancelSearchingDB = False
            SearchDB()
        Else
            SearchPending = True
        End If
    End Sub

    Private Sub Button_Erase_Click(sender As Object, e As EventArgs) Handles Button_Erase.Click
        TextBox_Search.Text = ""
        SearchDB()
    End Sub

#End Region

#Region "--> Search"

    Private Sub SearchDB()
        Try
            IsSearchingDB = True

            Dim PreviousSearch As String
            Dim ImageName As String

            ' Takes all lines of the section and empties the found items
            foundRows = table.Select("")
            ' Refresh paints the emptied panel before the loop blocks between DoEvents calls.
            FlowLayoutPanel_Found.Controls.Clear()
            FlowLayoutPanel_Found.Refresh()

            If TextBox_Search.Text <> "" Then
                Button_Erase.Enabled = True
                Button_Erase.BackColor = Color.Silver
                Button_Erase.Image = My.Resources.Resources.search_erase
            Else
                ' Nothing to search: restore the search button and the info text
                IsSearchingDB = False
                Button_Erase.Enabled = False
                Button_Erase.BackColor = TextBox_Search.BackColor
                Button_Erase.Image = My.Resources.Resources.search_find
                Label_Info.Visible = True
                Exit Sub
            End If

            Label_Info.Visible = False
            ProgressBar_Search.Visible = True
            ' Value is set to the loop index, so the range is 0 to Count-1, e.g. 50 rows give
            ' Maximum 49. An empty table gives -1, which the property rejects with an exception
            ' caught below.
            ProgressBar_Search.Maximum = table.Rows.Count - 1

            ' Looking for each section´s line.
            For a As Integer = 0 To table.Rows.Count - 1
                ' Looking for the search
                PreviousSearch = Trim(UCase(TextBox_Search.Text))
                ' A leading dot is dropped so ".mp4" matches "MP4". A lone "." leaves nothing, and
                ' the loop ends with no results.
                If Microsoft.VisualBasic.Left(PreviousSearch, 1) = "." Then
                    PreviousSearch = Microsoft.VisualBasic.Right(PreviousSearch, Len(PreviousSearch) - 1)
                End If
                If PreviousSearch = "" Then Exit For

                ' Checks the device names, format names and categories that contain the search.
                If InStr(UCase(foundRows(a).Item("device")), PreviousSearch) <> 0 Or InStr(UCase(foundRows(a).Item("name")), PreviousSearch) <> 0 Or InStr(UCase(foundRows(a).Item("category")), PreviousSearch) <> 0 Then
                    ' Image´s name. We need to delete "Video_presets\" from the "image" column.
                    ImageName = Replace(CStr(foundRows(a).Item("image")), "Video_Presets\", "", 1, -1, CompareMethod.Binary)

                    ' A resource name cannot begin with a digit
                    If IsNumeric(Microsoft.VisualBasic.Left(ImageName, 1)) Then
                        ImageName = "_" & ImageName
                    End If

                    Dim bmp = CType(My.Resources.Resources.ResourceManager.GetObject(ImageName), Image)
                    ' Add a new item by passing the image, the name that is displayed under the image, and the value that is hidden to this name.
                    AddItem(bmp, CStr(foundRows(a).Item("device")), CStr(foundRows(a).Item("device")), Color.Transparent)
                End If

                ProgressBar_Search.Value = a
                If CancelSearchingDB = True Then Exit For
                ' Lets keystrokes, clicks and closing reach the form between rows, which is how
                ' cancellation and re-entry happen.
                My.Application.DoEvents()
            Next

            ProgressBar_Search.Visible = False
            IsSearchingDB = False

            ' Keys typed while the loop ran have not been searched yet
            If SearchPending AndAlso Me.Visible Then
                SearchPending = False
                CancelSearchingDB = False
                SearchDB()
                Exit Sub
            End If

            If FlowLayoutPanel_Found.Controls.Count = 0 And Trim(TextBox_Search.Text) <> "" Then
                LogsForm_Add("No preset found for the search: " & TextBox_Search.Text, LogsSection.ErrorMsg)
            End If

            ' The text may have been erased while the loop pumped messages, so the idle look is
            ' restored here.
            If TextBox_Search.Text = "" Then
                FlowLayoutPanel_Found.Controls.Clear()
                FlowLayoutPanel_Found.Refresh()
                Button_Erase.Enabled = False
                Button_Erase.BackColor = TextBox_Search.BackColor
                Button_Erase.Image = My.Resources.Resources.search_find
                Label_Info.Visible = True
            End If
        Catch ex As Exception
            ' Cleared so the next KeyUp can start a search, e.g. after table stayed Nothing
            ' because the presets failed to load.
            IsSearchingDB = False
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(ex.Message & vbNewLine & "TextBox_Search_KeyUp", LogsSection.ErrorMsg)
        End Try
    End Sub


    ''' <summary>
    ''' ItemID goes into Tag, but the click handler finds the row by the button's Text.
    ''' </summary>
    Private Sub AddItem(Image As Image, Label As String, ItemID As String, BackColor As Color)
        Try

            ' Create the button whose configuration is defined by the parameters of "AddItem()".
            Dim newbutton As Button = New Button()
            ' Set the size of the button
            newbutton.Size = New Size(150, 120)
            ' The value that is hidden to the button
            newbutton.Tag = ItemID
            ' Make the Buttons looking FLAT
            With newbutton
                .FlatAppearance.BorderSize = 0
                .FlatStyle = FlatStyle.Flat
                ' The icon will be aligned in the top center of the Button
                .ImageAlign = ContentAlignment.TopCenter
                ' Define the icon picture of the button AND then resize it to fit the size of the button
                .Image = MediaTools.ResizeImage(Image, New Size(80, 85), MediaTools.ImageSizeStyle.AutoResize)
                ' Icon description will be at the bottom of the Button
                .TextAlign = ContentAlignment.BottomCenter
                .TextImageRelation = TextImageRelation.Overlay
                ' Name of the button
                .Text = Label
                .BackColor = BackColor

                ' When you click on one item, "FlowLayoutPanel_Childs_Click" handles it
                AddHandler newbutton.Click, AddressOf FlowLayoutPanel_Childs_Click

                ' Add the button to FlowLayoutPanel_Found
                FlowLayoutPanel_Found.Controls.Add(newbutton)
                FlowLayoutPanel_Found.Refresh()
                ' Shows each button as soon as it is added instead of after the whole loop.
                My.Application.DoEvents()
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(ex.Message & vbNewLine & "AddItem - PresetFile = " & Label & "  PresetPictureFile =" & ItemID, LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' When a button is clicked in FlowLayoutPanel_Found, write down the values of its section line
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub FlowLayoutPanel_Childs_Click(sender As Object, e As EventArgs)
        Try
            ' Buttons are matched back to rows by their text, the device name. When several rows
            ' share a device name, the first one wins.
            Dim i As Integer

            ' Stops the current search first
            If IsSearchingDB = True Then
                CancelSearchingDB = True
                SearchPending = False
                My.Application.DoEvents()
            End If

            ' Find the section line of the clicked button
            i = table.Rows.IndexOf(table.Select("device = '" & Replace(CStr(sender.Text), "'", "''") & "'").FirstOrDefault())

            Dim SettingName As String = ""

            ' Writes down every column of the section line
            For b As Integer = 0 To table.Columns.Count - 1
                ' i is a position in table.Rows. Output is one "column=value" line per column,
                ' e.g. "device=X" then "name=Y". If no row matched, the index is out of range and
                ' the exception is logged below, so SettingValues and DialogResult stay unchanged.
                SettingName = SettingName & table.Columns(b).ColumnName & "=" & table.Rows(i).Item(table.Columns(b).ColumnName) & vbNewLine
            Next

            ' Set the variable to the selected section line
            SettingValues = SettingName

            ' Close the Search window
            Me.DialogResult = DialogResult.OK

        Catch ex As Exception
            LogsForm_Add(ex.Message & vbNewLine & "FlowLayoutPanel_Childs_Click", LogsSection.ErrorMsg)
        End Try
    End Sub

#End Region

End Class
