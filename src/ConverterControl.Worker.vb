' Runs on background workers that drain an external converter's output while it runs, turn each
' line into a progress value and collect the text in _ProcessResult, then scan that text for known
' failure phrases once the work ends. BW_DoWork fills _ProcessResult and reports progress through
' GetProcessPercent, and BW_RunWorkerCompleted must run after it, since CheckProcessErrorResult
' reads what DoWork gathered. The resulting _ProcessErrorMessage is set before Converter_Log and
' Converter_Completed are raised. A second pair, BW2_DoWork and BW2_RunWorkerCompleted, reads PS2
' into PS2_DataString and writes it to the input log.
Imports System.ComponentModel
Imports System.IO

Partial Public Class ConverterControl
    Inherits EventArgs
    Implements IDisposable

    ''' <summary>
    ''' Loops until PS has exited, reading one line per pass from standard output for MEncoder or
    ''' MEncoderBD, or from standard error for FFmpeg. It reports a progress value for each line and
    ''' appends every non-blank line to _ProcessResult, separated by ": ".
    ''' </summary>
    Private Sub BW_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        Try
            _ProcessErrorMessage = ""
            _ProcessResult = ""
            ' The leading "ERROR:" marker makes the parameters segment 0 when
            ' CheckProcessErrorResult splits on that marker. All later output lands in the
            ' segments it scans.
            _ProcessResult = _ProcessParameters & "ERROR:"
            Do
                ' Cancellation is only seen between reads, so a ReadLine that blocks delays it
                ' until the process writes or exits.
                If BW.CancellationPending Then e.Cancel = True : Exit Do
                Dim text As String = ""
                ' While paused nothing is read, and the loop keeps polling PS.HasExited without
                ' consuming output.
                If _ConverterPaused = False Then
                    Try
                        Select Case ProcessFileName
                            Case MEncoder, MEncoderBD
                                text = PS.StandardOutput.ReadLine
                                BW.ReportProgress(GetProcessPercent(text))
                            Case FFmpeg
                                text = PS.StandardError.ReadLine
                                BW.ReportProgress(GetProcessPercent(text))
                        End Select
                    Catch ex As Exception
                        ' A failed read or a failed progress report is shown as 0 percent, and the
                        ' loop continues.
                        BW.ReportProgress(0)
                    End Try
                End If
                If Trim(text) <> "" Then
                    _ProcessResult = _ProcessResult & text & ": "
                End If
            Loop Until PS.HasExited
            ' Output still buffered after exit is drained here, so lines written just before exit
            ' still reach the log.
            If Not e.Cancel Then
                Try
                    Dim rest As String = ""
                    Select Case ProcessFileName
                        Case MEncoder, MEncoderBD
                            rest = PS.StandardOutput.ReadToEnd
                        Case FFmpeg
                            rest = PS.StandardError.ReadToEnd
                    End Select
                    ' Turns CRLF and lone CR into LF, so progress lines that end only in CR are
                    ' split into separate entries too.
                    rest = Replace(Replace(rest, vbCrLf, vbLf), vbCr, vbLf)
                    For Each line As String In Split(rest, vbLf)
                        If Trim(line) <> "" Then
                            _ProcessResult = _ProcessResult & line & ": "
                        End If
                    Next
                Catch ex As Exception
                End Try
            End If
            ' A non-zero exit code sets e.Cancel, so the completion arguments report cancellation
            ' even though nobody asked for it.
            If PS.ExitCode <> 0 Then
                e.Cancel = True
            End If
        Catch ex As Exception
            LogsForm_Add(ex.ToString & " - " & ProcessFileName & "", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Returns -1 when the line has no progress marker and 0 when parsing throws. Otherwise it
    ''' returns the percent of the trimmed range done. Trim start and duration use -1 to mean "not
    ''' set".
    ''' </summary>
    Private Function GetProcessPercent(ByVal ProcessLine As String) As Integer
        Dim Output_Percent As Integer = 0

        Try
            Select Case ProcessFileName
                Case MEncoder, MEncoderBD
                    If InStr(ProcessLine, "[") = 0 Then
                        Output_Percent = -1
                    Else
                        ' Reads the text after the first "[" up to the first "." and converts it
                        ' with Val, which stops at the first non-numeric character.
                        Output_Percent = CInt(Val(Mid(ProcessLine, InStr(ProcessLine, "[") + 1, InStr(ProcessLine, ".") - 2 - InStr(ProcessLine, "["))))
                        Dim Edit_Percent As Integer = 0

                        ' Maps the whole-file percent onto the trimmed range. With Input_Length
                        ' 200, start 50 and duration 100, Start_Percent is 25 and Duration_Percent
                        ' is 50, so a reading of 50 becomes (50-25)*2 = 50.
                        If (_Edit_Trim_Duration <> -1) And (_Edit_Trim_Start <> -1) Then
                            Dim Start_Percent As Long = CLng(_Edit_Trim_Start / (Input_Length / 100))
                            Dim Duration_Percent As Long = CLng(_Edit_Trim_Duration / (Input_Length / 100))
                            Edit_Percent = CInt((Output_Percent - Start_Percent) * (100 / Duration_Percent))
                        ElseIf (_Edit_Trim_Duration = -1) And (_Edit_Trim_Start <> -1) Then
                            Dim Start_Percent As Long = CLng(_Edit_Trim_Start / (Input_Length / 100))
                            ' With no duration, the range runs from the trim start to the end of
                            ' the input. For example, Input_Length 200 and start 50 give
                            ' Remaining_Percent 75.
                            Dim Remaining_Percent As Long = CLng((Input_Length - _Edit_Trim_Start) / (Input_Length / 100))
                            Edit_Percent = CInt((Output_Percent - Start_Percent) * (100 / Remaining_Percent))
                        ElseIf (_Edit_Trim_Duration <> -1) And (_Edit_Trim_Start = -1) Then
                            Dim Start_Percent As Long = CLng(_Edit_Trim_Start / (Input_Length / 100))
                            Dim Duration_Percent As Long = CLng(_Edit_Trim_Duration / (Input_Length / 100))
                            Edit_Percent = CInt((Output_Percent - Start_Percent) * (100 / Duration_Percent))
                        ElseIf (_Edit_Trim_Duration = -1) And (_Edit_Trim_Start = -1) Then
                            Edit_Percent = Output_Percent
                        End If

                        ' Readings taken before the trim start give negative values, which are
                        ' clamped to 0.
                        If Edit_Percent < 0 Then
                            Edit_Percent = 0
                        End If
                        Output_Percent = Edit_Percent
                    End If
                Case FFmpeg
                    If InStr(ProcessLine, "time=") = 0 Then
                        Output_Percent = -1
                    Else
                        ' IndexOf is 0-based and Mid is 1-based, so +6 starts just after "time=".
                        ' It takes 8 characters such as "00:01:30" and drops fractional seconds.
                        Dim ProcessTime_Arr() As String = Split(Mid(ProcessLine, ProcessLine.IndexOf("time=") + 6, 8), ":")
                        Dim ProcessTime As New TimeSpan(CInt(Val(ProcessTime_Arr(0))), CInt(Val(ProcessTime_Arr(1))), CInt(Val(ProcessTime_Arr(2))))

                        If (_Edit_Trim_Duration <> -1) And (_Edit_Trim_Start <> -1) Then
                            ' Elapsed output time is measured against the trimmed length. For
                            ' example, 90 s of a 180 s duration gives 50.
                            Output_Percent = CInt((ProcessTime.TotalSeconds / _Edit_Trim_Duration) * 100)
                        ElseIf (_Edit_Trim_Duration = -1) And (_Edit_Trim_Start <> -1) Then
                            Output_Percent = CInt((ProcessTime.TotalSeconds / (Input_Length - _Edit_Trim_Start)) * 100)
                        ElseIf (_Edit_Trim_Duration <> -1) And (_Edit_Trim_Start = -1) Then
                            Output_Percent = CInt((ProcessTime.TotalSeconds / _Edit_Trim_Duration) * 100)
                        ElseIf Input_Length <> -1 Then
                            Output_Percent = CInt((ProcessTime.TotalSeconds / Input_Length) * 100)
                        Else
                            ' With no known length, Output_Percent stays 0.
                            Input_Length = 1
                        End If
                    End If
            End Select

            Return Output_Percent
        Catch ex As Exception
            Return 0
        End Try
    End Function

    Private Sub BW_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs)
        RaiseEvent Converter_Progress(sender, e)
    End Sub

    Private Sub BW_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        Try
            ' Closes PS only if it is still running, and ignores any error from closing.
            If PS.HasExited = False Then
                PS.CloseMainWindow()
                PS.Close()
            End If
        Catch ex As Exception
        End Try

        ' Runs before the events so that handlers of Converter_Log and Converter_Completed can
        ' already read _ProcessErrorMessage.
        CheckProcessErrorResult()

        RaiseEvent Converter_Log(_ProcessResult)
        RaiseEvent Converter_Completed(sender, e)
    End Sub

    Private Sub CheckProcessErrorResult()
        Try
            ' Splits case-insensitively on "ERROR:". Segment 0 holds the parameters and is
            ' skipped.
            Dim ErrorResult As String() = Split(_ProcessResult, "ERROR:", -1, CompareMethod.Text)

            ' Walks back from the last segment. The first non-blank one decides the message, and
            ' the loop stops there even when no phrase matches.
            For i As Integer = UBound(ErrorResult) To 1 Step -1
                Dim result2 As String = Trim(LCase(ErrorResult(i)))
                If result2 <> "" Then
                    If InStr(result2, "Error while decoding stream", CompareMethod.Text) <> 0 Then
                        'File cannot be converted due to corrupt file
                        _ProcessErrorMessage = My.Resources.GlobalString.ConverterControl_CheckProcessErrorResult_FileIsCorruptedAndCannotBeOpened
                    ElseIf InStr(result2, "No such file or directory", CompareMethod.Text) <> 0 Then
                        'Invalid input file or path, file or path contains invalid characters
                        _ProcessErrorMessage = ErrorResult(i)
                    ElseIf InStr(result2, "Invalid argument", CompareMethod.Text) <> 0 Then
                        ' For path and argument problems, the raw segment text itself becomes the
                        ' message.
                        _ProcessErrorMessage = ErrorResult(i)
                    ElseIf InStr(result2, "could not find codec parameters for stream", CompareMethod.Text) <> 0 Then
                        'One or more streams have wrong format and can't be converted
                        _ProcessErrorMessage = My.Resources.GlobalString.ConverterControl_CheckProcessErrorResult_FileIsCorruptedAndCannotBeOpened
                    ElseIf InStr(result2, "Output file does not contain any stream", CompareMethod.Text) <> 0 Then
                        _ProcessErrorMessage = My.Resources.GlobalString.ConverterControl_CheckProcessErrorResult_OutputFileDoesNotContainAnyStream
                    End If
                    _ProcessErrorMessage = Replace(_ProcessErrorMessage, "", My.Application.Info.ProductName)
                    _ProcessErrorMessage = Replace(_ProcessErrorMessage, "", "[" & My.Application.Info.ProductName & "")
                    Exit For
                End If
            Next

            ' Only a non-empty message causes the whole collected output to be written to the
            ' error log.
            If (_ProcessErrorMessage <> "") Then 'Errors detected
                LogsForm_Add("ERROR: " & _ProcessResult & "", LogsSection.ErrorMsg)
            End If
        Catch ex As Exception
            LogsForm_Add(ex.ToString & " - ", LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Reflects BW only, so work running on BW2 does not count.
    ''' </summary>
    Public Function IsBusy() As Boolean
        Return BW.IsBusy
    End Function

    ''' <summary>
    ''' PS2_ReadMethod chooses between line-by-line reads and a single ReadToEnd. FFmpeg is read
    ''' from standard error and other programs from standard output.
    ''' </summary>
    Private Sub BW2_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try
            Do
                If BW2.CancellationPending Then e.Cancel = True : Exit Do

                'Read in Process Output log
                Dim DataString As String = ""

                Try
                    If PS2.StartInfo.FileName = FFmpeg Then
                        Dim reader As StreamReader = PS2.StandardError
                        If PS2_ReadMethod = ProcessReadLineMethod.ReadLine Then
                            DataString = reader.ReadLine()
                        Else : DataString = reader.ReadToEnd()
                        End If
                    Else
                        If PS2_ReadMethod = ProcessReadLineMethod.ReadLine Then
                            DataString = PS2.StandardOutput.ReadLine
                        Else : DataString = PS2.StandardOutput.ReadToEnd
                        End If
                    End If
                    ' A read after the end of the output gives "", which must not replace what was
                    ' read before the process was seen to exit.
                    If DataString <> "" Then PS2_DataString = DataString
                Catch ex As Exception
                    ' A failed read clears the kept data for this pass.
                    PS2_DataString = ""
                End Try

                If Trim(PS2_DataString) <> "" Then
                    ' Replaces _ProcessResult with the latest data rather than appending to it.
                    _ProcessResult = PS2_DataString & "ERROR:"
                End If
            Loop Until PS2.HasExited
            ' A non-zero exit code of PS2 marks the run as cancelled, as in BW_DoWork.
            If PS2.ExitCode <> 0 Then
                e.Cancel = True
            End If
        Catch ex As Exception
            LogsForm_Add(ex.ToString & " - " & PS2.StartInfo.FileName & "", LogsSection.ErrorMsg)
        End Try
    End Sub

    Private Sub BW2_ProgressChanged(ByVal sender As Object, ByVal e As ProgressChangedEventArgs)
    End Sub

    Private Sub BW2_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        Try
            If PS2.HasExited = False Then
                PS2.CloseMainWindow()
                PS2.Close()
            End If
        Catch ex As Exception
        End Try

        ' Logs the last non-empty data read, prefixed with the executable's file name.
        LogsForm_Add(Path.GetFileName(PS2.StartInfo.FileName) & ": " & PS2_DataString, LogsSection.InputLog)
    End Sub

End Class
