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
    Private Sub FrmMain_Load(ByVal sender As Object, ByVal e As EventArgs)
        Dim strCulture As String
        Try
            Me.DoubleBuffered = True
            ' Lets the form see key presses before the focused control does.
            Me.KeyPreview = True

            'Load Commands Arguments.
            If My.Application.CommandLineArgs.Count > 0 Then
                ' A failure while queueing arguments is reported but does not stop the rest of the
                ' setup.
                Try
                    For Each sArgument As String In My.Application.CommandLineArgs
                        CommandList.Add(sArgument)
                    Next

                    ' Arguments are only collected here; acting on them is left to the timer, not
                    ' done inside Load.
                    Timer_CommandLine.Enabled = True
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                    MainModule.LogsForm_Add(ex.Message & "LOG_SUFFIX", LogsSection.ErrorMsg)
                End Try
            End If


            'Load FileList Table 
            FileList = New FileListControl(Panel_FileListMain)

            'Event Click Controller
            AddHandler FileList.FileImage_Click, AddressOf FileListImageBox_Click
            AddHandler FileList.FileInfo_Click, AddressOf FileList_ShowMediaInfo
            AddHandler FileList.FileEdit_Click, AddressOf MKVGUI_Btn_Click

            'FileList Table Events
            AddHandler FileList.FileRow_Changed, AddressOf FileList_Row_Changed
            AddHandler FileList.FileRow_Click, AddressOf FileList_Row_Click
            AddHandler FileList.FileInfo_ShowRenameBox, AddressOf FileList_ShowRenameBox
            AddHandler FileList.FileRow_Audio_SelectedIndexChanged, AddressOf FileList_Row_Audio_SelectedIndexChanged
            AddHandler FileList.FileRow_Subtitles_SelectedIndexChanged, AddressOf FileList_Row_Subtitles_SelectedIndexChanged

            'Load Converter Control
            Converter = New ConverterControl()

            'Event Converter Controller
            AddHandler Converter.Converter_Progress, AddressOf Converter_Progress
            AddHandler Converter.Converter_Completed, AddressOf Converter_Completed
            AddHandler Converter.Converter_Log, AddressOf Converter_Log

            TrainingMotion = New TrainingMotionImage(PictureBox_Training1, TrainingMotionImage.DirectionType.DownUp, 10, 6000, 40)

            ' Read before the thread culture is changed below, because My.Application.Culture
            ' follows the current thread culture and would otherwise return the chosen interface
            ' language instead of the system one.
            Original_OS_Language = My.Application.Culture.Name
            Original_OS_LanguageName = Replace(My.Application.Culture.EnglishName, "FIND_TEXT", "REPLACE_TEXT")
            ' Kept when the registry value is empty, missing or matches no case below.
            strCulture = "DEFAULT_CULTURE"

            ' A missing key or value yields an empty string, which falls through to the default
            ' culture.
            Dim strValue As String = Trim(CStr(My.Computer.Registry.GetValue(My.Settings.RegistryPath, "VALUE_NAME", "")))

            Select Case strValue
                Case "LANGUAGE_01"
                    strCulture = "CULTURE_01"

                Case "LANGUAGE_02"
                    strCulture = "CULTURE_02"

                Case "LANGUAGE_03"
                    strCulture = "CULTURE_03"

                Case "LANGUAGE_04"
                    strCulture = "CULTURE_04"

                Case "LANGUAGE_05"
                    strCulture = "CULTURE_05"

                Case "LANGUAGE_06"
                    strCulture = "CULTURE_06"

                Case "LANGUAGE_07"
                    strCulture = "CULTURE_07"

                Case "LANGUAGE_08"
                    strCulture = "CULTURE_08"

                Case "LANGUAGE_09"
                    strCulture = "CULTURE_09"

                Case "LANGUAGE_10"
                    strCulture = "CULTURE_10"

                Case "LANGUAGE_11"
                    strCulture = "CULTURE_11"

                Case "LANGUAGE_12"
                    strCulture = "CULTURE_12"

                Case "LANGUAGE_13"
                    strCulture = "CULTURE_13"

            End Select

            ' Both are set: CurrentCulture drives formatting and CurrentUICulture drives resource
            ' lookup. This must come before SetFormCtrlText so control texts load in the chosen
            ' language. An unknown culture name throws here, skipping the remaining steps.
            Thread.CurrentThread.CurrentCulture = New CultureInfo(strCulture)
            Thread.CurrentThread.CurrentUICulture = New CultureInfo(strCulture)

            MediaTools.Setup_DataDictionary()

            SetFormCtrlText()

        Catch ex As Exception
            ' Any failure ends setup at that step and is only logged, so the form still opens.
            MainModule.LogsForm_Add(ex.Message & "LOG_SUFFIX", LogsSection.ErrorMsg)
        End Try


    End Sub

    ''' <summary>
    ''' Change size Main-Panel se cambia le dimensioni
    ''' </summary>
    Private Sub FrmMain_SizeChanged(ByVal sender As Object, ByVal e As EventArgs)
        Me.Refresh()
    End Sub

#End Region

End Class
