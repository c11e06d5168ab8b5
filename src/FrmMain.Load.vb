' Sets up the main form when it loads: command-line arguments are queued and a timer is started,
' the file-list and converter controls are created and their events are wired to this form's
' handlers, and a training animation is started. It then picks a thread culture from a language
' name stored in the registry. That culture is applied before the dictionary setup and
' control-text pass so those steps run in the chosen language. Load errors are logged, and
' resizing forces a repaint.
Imports System.Globalization

Imports System.Resources
Imports System.Threading

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

#Region "Declarations & Events"


#End Region

#Region "FrmMain with Controller"
    ''' <summary>
    ''' Main con even su controllo
    ''' </summary>
    Private Sub FrmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Dim strCulture As String
        Try
            ' Double buffering reduces flicker when controls redraw, and KeyPreview lets the form
            ' see key events before the focused control does.
            Me.DoubleBuffered = True
            Me.KeyPreview = True

            'Load Commands Arguments.
            If My.Application.CommandLineArgs.Count > 0 Then
                ' This inner Try keeps a failure while copying arguments from stopping the rest of
                ' the load; it is both shown and logged.
                Try
                    For Each sArgument As String In My.Application.CommandLineArgs
                        CommandList.Add(sArgument)
                    Next

                    ' The queued arguments are processed later by the timer, not inside Load.
                    Timer_CommandLine.Enabled = True
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    MainModule.LogsForm_Add(ex.Message & " (FrmMain_Load)", LogsSection.ErrorMsg)
                End Try
            End If


            'Load FileList Table 
            FileList = New FileListControl(Panel_FileListMain)

            'Event Click Controller
            AddHandler FileList.FileImage_Click, AddressOf FileList_Image_Click
            AddHandler FileList.FileInfo_Click, AddressOf FileList_Info_Click
            AddHandler FileList.FileEdit_Click, AddressOf FileList_Edit_Click

            'FileList Table Events
            AddHandler FileList.FileRow_Changed, AddressOf FileList_Row_Changed
            AddHandler FileList.FileRow_Click, AddressOf FileList_Row_Click
            AddHandler FileList.FileInfo_ShowRenameBox, AddressOf FileList_ShowRenameBox
            AddHandler FileList.FileRow_Audio_SelectedIndexChanged, AddressOf FileList_Row_Audio_SelectedIndexChanged
            AddHandler FileList.FileRow_Subtitles_SelectedIndexChanged, AddressOf FileList_Row_Subtitles_SelectedIndexChanged

            'Load Converter Control
            Converter = New ConverterControl()

            'Event Converter Controller
            AddHandler Converter.Converter_Progress, AddressOf Converter_ProgressChanged
            AddHandler Converter.Converter_Completed, AddressOf Converter_Completed
            AddHandler Converter.Converter_Log, AddressOf Converter_Log

            TrainingMotion = New TrainingMotionImage(PictureBox_Training1, TrainingMotionImage.DirectionType.DownUp, 10, 6000, 40)

            ' The OS culture is saved here because the thread culture is overwritten further down.
            Original_OS_Language = My.Application.Culture.Name
            Original_OS_LanguageName = Replace(My.Application.Culture.EnglishName, "FIND_TEXT", "REPLACE_TEXT")
            ' If the registry value is missing or matches no case below, the default is en-US.
            strCulture = "en-US"

            ' If the key is missing, GetValue returns Nothing, and CStr turns that into an empty
            ' string, which falls through to the default.
            Dim strValue As String = Trim(CStr(My.Computer.Registry.GetValue(My.Settings.RegistryPath, "Language", "")))

            ' Each case must match the stored text exactly, including both the native and English
            ' names. For example, "Deutsch (German)" gives de-DE.
            Select Case strValue
                Case "Български (Bulgarian)"
                    strCulture = "bg-BG"

                Case "čeština (Czech)"
                    strCulture = "cs-CZ"

                Case "Nederlands (Dutch)"
                    strCulture = "nl-NL"

                Case "Suomalainen (Finnish)"
                    strCulture = "fi-FI"

                Case "Français (French)"
                    strCulture = "fr-FR"

                Case "Deutsch (German)"
                    strCulture = "de-DE"

                Case "עברית (Hebrew)"
                    strCulture = "he-IL"

                Case "Italiano (Italian)"
                    strCulture = "it-IT"

                Case "Lietuvių (Lithuanian)"
                    strCulture = "lt-LT"

                Case "Português (Portuguese)"
                    strCulture = "pt-PT"

                Case "русский (Russian)"
                    strCulture = "ru-RU"

                Case "Español (Spanish)"
                    strCulture = "es-ES"

                Case "Ελληνική (Greek)"
                    strCulture = "el-GR"

            End Select

            ' CurrentCulture controls number and date formatting, and CurrentUICulture controls
            ' which localized resources are loaded.
            Thread.CurrentThread.CurrentCulture = New CultureInfo(strCulture)
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(strCulture)

            MediaTools.Setup_DataDictionary()

            ' Control text is set only after the culture is applied, so it uses the selected
            ' language.
            SetFormCtrlText()

        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & " (FrmMain_Load)", LogsSection.ErrorMsg)
        End Try


    End Sub

    ''' <summary>
    ''' Change size Main-Panel se cambia le dimensioni
    ''' </summary>
    Private Sub FrmMain_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SizeChanged
        ' Refresh invalidates the form and repaints it immediately, instead of waiting for the
        ' next paint cycle.
        Me.Refresh()
    End Sub

#End Region

End Class
