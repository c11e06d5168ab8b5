' Runs the after-conversion actions ticked on the main form and maps converter progress reports
' onto the per-file and total progress bars. FinalAction chooses the path or message for the
' completion dialog from the output mode. It then may start a system shutdown, close the form and
' play a sound, in that order. The progress handler scales a pass percentage into that pass's
' share of a multi-pass job and offsets the total bar by 100 for each file index.
Imports System.Threading, System.Runtime.CompilerServices

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    '***************
    '* Event-Elements
    '***************

    Private Sub FinalAction(ByVal FileName As String)
        Try
            If FinalAction_DoNothing.Checked = True Then
                Dim FinishedForm As New FrmFinished
                With FinishedForm

                    ' CheckPath stays empty for a DVD or Blu-ray burn, where the dialog shows a
                    ' success message and hides the open-folder button instead.
                    Dim CheckPath As String = ""
                    If MainModule.MergeOutputFiles Then
                        If FileName = "" Then
                            ' An empty FileName falls back to the output file of the converter's
                            ' first item.
                            CheckPath = Converter(0, "OutputFile")
                        Else 'check if file exists
                            CheckPath = FileName
                        End If
                    ElseIf MainModule.InsertVideoToMyWebPage And
                        (Converter.Output_FormatTitle = OutputFormatTitle_Webserver_FlashPlayer Or
                        Converter.Output_FormatTitle = OutputFormatTitle_Webserver_HTML5) Then
                        ' The first output file's extension is changed to ".html".
                        CheckPath = IO.Path.ChangeExtension(Converter(0, "OutputFile"), ".html")
                    ElseIf Converter.Output_FormatType = MediaTools.OutputFormat_DVD And _
                        MediaTools.GetPresetInfo(MainModule.OutputFormatSetting_Current, MediaTools.PresetValue.PRESET_DVD_OUTPUT_TYPE) = MediaTools.DVD Then
                        .FinalMessage = My.Resources.GlobalString.frmMain_Converter_Completed_BurnedDVDSuccessfully
                        .ShowOpenFolderButton = False
                    ElseIf Converter.Output_FormatType = MediaTools.OutputFormat_BluRay And _
                        MediaTools.GetPresetInfo(MainModule.OutputFormatSetting_Current, MediaTools.PresetValue.PRESET_BLURAY_OUTPUT_TYPE) = MediaTools.BluRay Then
                        .FinalMessage = My.Resources.GlobalString.frmMain_Converter_Completed_BurnedBluraySuccessfully
                        .ShowOpenFolderButton = False
                    Else 'Audio/video
                        CheckPath = Converter.Output_DestFolder
                    End If

                    ' A minimized main window is restored so the dialog it owns is visible.
                    If Me.WindowState = FormWindowState.Minimized Then
                        Me.WindowState = FormWindowState.Normal
                    End If
                    .ShowPath = CheckPath
                    .Show(Me)

                End With
            End If


            ' Each action is tested on its own, so several can run one after another; shutdown is
            ' started before the form is closed or the sound is played.
            If Me.FinalAction_Shutdown.Checked = True Then
                Dim proc As New System.Diagnostics.Process
                With proc
                    ' The command runs through cmd with no window; its output and error streams
                    ' are redirected but never read here.
                    .StartInfo.UseShellExecute = False
                    .StartInfo.CreateNoWindow = True
                    .StartInfo.RedirectStandardOutput = True
                    .StartInfo.RedirectStandardError = True
                    .StartInfo.FileName = "cmd"
                    .StartInfo.Arguments = "/C shutdown.exe /s"
                    .Start()
                End With
            End If

            If Me.FinalAction_CloseApp.Checked = True Then
                Me.Close()
            End If

            If Me.FinalAction_PlaySound.Checked = True Then
                My.Computer.Audio.Play(My.Resources.Sound, AudioPlayMode.Background)
            End If
        Catch ex As Exception
            ' Any exception skips the remaining actions; Form_ElementsStatus runs before the error
            ' is shown and logged.
            Form_ElementsStatus()
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            MainModule.LogsForm_Add(ex.Message & " (FinalAction)", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub Converter_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs)
        Try
            Dim value As Integer = e.ProgressPercentage

            ' A report of -1 is ignored and leaves both bars unchanged, while values above 100 are
            ' clamped to 100.
            If value = -1 Then
                Exit Sub
            ElseIf value > 100 Then
                value = 100
            End If

            Dim TotalPercent As Single
            If Converter.ConvertPassTotal <> 1 Then
                ' With 2 passes and pass 2 at 50%, this gives (100 / 2) * 1 + 50 / 2 = 75.
                TotalPercent = ((100 / Converter.ConvertPassTotal) * (Converter.ConvertPassCurrent - 1)) + (value / Converter.ConvertPassTotal)
                FileList.Progress(Converter_FileIndex, TotalPercent)
                ' The total bar adds 100 per earlier file, so file index 2 at 75% sends 275.
                TotalProgreesbar(TotalPercent + (Converter_FileIndex * 100), False)
            Else
                FileList.Progress(Converter_FileIndex, value)
                TotalProgreesbar(value + (Converter_FileIndex * 100), False)
            End If

        Catch ex As Exception
            ' Errors here are only logged, with no message box, so a bad progress report does not
            ' interrupt the conversion.
            MainModule.LogsForm_Add(ex.Message & " (Converter_ProgressChanged)", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

End Class
