' Runs an external downloader executable, kept next to the application, as a child process and
' reads its redirected output on a BackgroundWorker thread. Start launches a download and returns
' at once; GetInfo and Update run the same executable through InfoProcess, which pumps UI messages
' until the worker finishes and then returns the collected output. Each output line is turned into
' a progress value for Download_Progress. When the worker ends, a leftover process is killed, the
' last non-blank output line is checked for an error message, and Download_Log and
' Download_Completed are raised. Both paths share one Process and one BackgroundWorker, and
' RunWorkerAsync throws while the worker is busy, so a new run has to wait for the previous one to
' finish.
Imports System.ComponentModel
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' The constructor configures one Process and one worker, and every run reassigns the arguments and
''' file name and then restarts that same Process object.
''' </summary>
Public Class DownloadControl
    Inherits EventArgs
    Implements IDisposable

#Region "Events"

    ''' <summary>
    ''' Raised with the worker as sender and its ProgressChangedEventArgs; ProgressPercentage is -1
    ''' for lines that are not "[download]" lines and 0 when a line could not be read or parsed.
    ''' </summary>
    Public Event Download_Progress As EventHandler
    Public Event Download_Completed As EventHandler
    ''' <summary>
    ''' Receives the non-blank stdout lines followed by the full stderr text, once per run,
    ''' including the runs made by InfoProcess.
    ''' </summary>
    Public Event Download_Log(ByVal Log As String)

#End Region

#Region "Variables"

    Private YoutubeDownloader As String = My.Application.Info.DirectoryPath & "\youtube-dl.exe"
    Private BW As BackgroundWorker
    Private PS As Process

    Private _ProcessPriority As ProcessPriorityClass = ProcessPriorityClass.Normal
    Private _ProcessResult As String = ""
    Private _ProcessErrors As String = ""
    Private _ProcessErrorMessage As String = ""
    Private _ProcessParameters As String = ""
    ''' <summary>
    ''' Latched to True once a progress line reads 100, after which every further "[download]" line
    ''' reports 100; Start and InfoProcess reset it before each run.
    ''' </summary>
    Private _DownloadCompleted As Boolean = False
    ''' <summary>
    ''' True only while InfoProcess is running, so that synchronous info queries raise Download_Log
    ''' but not Download_Completed.
    ''' </summary>
    Private _DisableCompleteEvent As Boolean = False
    Private _DownloadOutputFile As String = ""

#End Region

#Region "Enums"

    Enum DownloadInfo
        Version
        Title
        ID
        URL_Thumbnail
        URL_VideoAudio
        Description
        Duration
        FileName
        Format
        FormatList
    End Enum

#End Region

#Region "ProcessCtrl"

    ''' <summary>
    ''' Runs on the worker thread and expects PS to be started already with redirected streams;
    ''' stdout lines are gathered into _ProcessResult for CheckProcessErrorResult and InfoProcess.
    ''' </summary>
    Private Sub BW_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
        Try

            _ProcessErrorMessage = ""
            _ProcessResult = ""
            _ProcessErrors = ""
            ' The error stream is read alongside the output, so a full pipe cannot stall the tool.
            Dim ErrorOutput As Threading.Tasks.Task(Of String) = PS.StandardError.ReadToEndAsync()

CancelProcess:
            If BW.CancellationPending Then
                e.Cancel = True
                GoTo Process_Exited
            End If

            Dim Line As String = ""
            Try
                ' At end of stream ReadLine returns Nothing; GetProcessPercent then reports -1 and
                ' Trim gives "", so nothing is appended.
                Line = PS.StandardOutput.ReadLine
                BW.ReportProgress(GetProcessPercent(Line))
            Catch
                BW.ReportProgress(0)
            End Try

            If Trim(Line) <> "" Then
                _ProcessResult &= Line & vbCrLf
            End If

            ' Loops one line at a time and checks for cancellation on each pass until the process
            ' has exited and its output is read to the end.
            If Not PS.HasExited OrElse Not PS.StandardOutput.EndOfStream Then GoTo CancelProcess

Process_Exited:
            ' Result blocks until stderr is closed, which happens once the process has exited.
            _ProcessErrors = ErrorOutput.Result
            ' Setting e.Cancel makes RunWorkerCompletedEventArgs.Cancelled True, so a non-zero
            ' exit code reaches Download_Completed handlers as a cancelled run.
            If PS.ExitCode <> 0 Then
                e.Cancel = True
            End If

        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & "BW_DoWork Error", LogsSection.ErrorMsg)
        End Try


    End Sub

    ''' <summary>
    ''' Example: "[download]  45.3% of 10.00MiB" has "%" at position 17, so Mid takes the four
    ''' characters from position 12, " 45.", and Val gives 45. A "[download]" line without "%" makes
    ''' the start position negative, Mid throws, and the function returns 0.
    ''' </summary>
    Private Function GetProcessPercent(ByVal ProcessLine As String) As Integer

        Dim Percent As Integer = 0

        Try
            If InStr(ProcessLine, "[download]") Then
                If Not _DownloadCompleted Then
                    ' Reads four characters starting five before the "%" and keeps their leading
                    ' number; Val gives 0 for non-numeric text.
                    Percent = Val(Mid(ProcessLine, InStr(ProcessLine, "%") - 5, 4))
                    If Percent = 100 Then _DownloadCompleted = True
                Else
                    Percent = 100
                End If
            Else
                ' Lines that are not download progress report -1 instead of resetting the bar to
                ' 0.
                Percent = -1
            End If
        Catch Ex As Exception
            Return 0
        End Try

        Return Percent

    End Function

    Private Sub BW_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs)
        RaiseEvent Download_Progress(sender, e)
    End Sub

    ''' <summary>
    ''' Raised on the thread that called RunWorkerAsync. A process that is still alive at this point
    ''' is killed so it does not outlive the run.
    ''' </summary>
    Private Sub BW_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)

        Try
            If Not PS.HasExited Then
                PS.Kill()
                PS.WaitForExit()
            End If
        Catch ex As Exception
        End Try

        CheckProcessErrorResult()

        RaiseEvent Download_Log(_ProcessResult & _ProcessErrors)
        If Not _DisableCompleteEvent Then RaiseEvent Download_Completed(sender, e)
    End Sub

    ''' <summary>
    ''' Walks the combined output backwards from the last line, skips blank lines, and inspects only
    ''' the first non-blank line it meets. Example: "a" &amp; vbCrLf &amp; "ERROR: x" &amp; vbCrLf
    ''' splits into "a", "ERROR: x" and ""; the blank line is skipped, the next line contains
    ''' "error", and the message becomes "x". Index 0 is never inspected because the loop stops at
    ''' 1.
    ''' </summary>
    Private Sub CheckProcessErrorResult()
        Try
            Dim sArray() As String = Split(_ProcessResult & _ProcessErrors, vbCrLf, -1, CompareMethod.Text)
            Dim iCount As Integer = UBound(sArray, 1)
            Dim sLine As String
            While iCount >= 1
                sLine = Trim(LCase(sArray(iCount)))
                If sLine = "" Then
                    iCount = iCount - 1
                    GoTo CONTINUE_NEXTLINE
                End If

                If InStr(sLine, "error", CompareMethod.Text) Then
                    _ProcessErrorMessage = sArray(iCount)
                End If

                If InStr(sLine, "already downloaded", CompareMethod.Text) Then
                    _ProcessErrorMessage = sArray(iCount)
                End If

                If InStr(sLine, "unable to rename file", CompareMethod.Text) Then
                    _ProcessErrorMessage = sArray(iCount)
                End If

                If InStr(sLine, "cannot write to file", CompareMethod.Text) Then
                    _ProcessErrorMessage = sArray(iCount)
                End If

                ' Binary comparison, so only the exact upper-case "ERROR: " prefix is removed.
                _ProcessErrorMessage = Replace(_ProcessErrorMessage, "ERROR: ", "", 1, -1, CompareMethod.Binary)
                GoTo EXIT_LOOP

CONTINUE_NEXTLINE:
            End While

EXIT_LOOP:
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & "Check Process Error Result", LogsSection.ErrorMsg)
        End Try
    End Sub

    Public Function IsBusy() As Boolean
        Return BW.IsBusy
    End Function

#End Region

    ''' <summary>
    ''' Output can only be redirected when UseShellExecute is False, and BW_DoWork depends on the
    ''' redirected stdout and stderr.
    ''' </summary>
    Public Sub New()

        Try
            BW = New BackgroundWorker()
            BW.WorkerReportsProgress = True
            BW.WorkerSupportsCancellation = True

            AddHandler BW.DoWork, AddressOf Me.BW_DoWork
            AddHandler BW.ProgressChanged, AddressOf Me.BW_ProgressChanged
            AddHandler BW.RunWorkerCompleted, AddressOf Me.BW_RunWorkerCompleted

            PS = New Process()
            PS.StartInfo.ErrorDialog = False
            PS.StartInfo.UseShellExecute = False
            PS.StartInfo.RedirectStandardError = True
            PS.StartInfo.RedirectStandardInput = True
            PS.StartInfo.RedirectStandardOutput = True
            PS.StartInfo.CreateNoWindow = True
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & "Initializing Download", LogsSection.ErrorMsg)
        End Try

    End Sub

#Region "Public_Functions"

    ''' <summary>
    ''' Returns Yes when nothing is running or the run was stopped, No when the user declines, and
    ''' None after an exception. The process is killed and awaited before CancelAsync so that the
    ''' read loop in BW_DoWork sees the end of the stream.
    ''' </summary>
    Public Function Cancel(Optional ByVal AsktoCancel As Boolean = False) As DialogResult

        Try
            If IsBusy() Then
                If AsktoCancel Then
                    If MessageBox.Show(My.Resources.GlobalString.DownloadControl_Cancel_AreYouSureYouWantToDeleteTheDownloadingFile, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                        If Not PS.HasExited Then
                            If BW.IsBusy Then
                                PS.Kill()
                                PS.WaitForExit()
                                BW.CancelAsync()
                            End If
                            ' IsBusy only turns False when the worker's completion callback runs
                            ' on this thread, so messages have to be pumped while waiting.
                            Do
                                My.Application.DoEvents()
                            Loop While BW.IsBusy
                        End If
                        Cancel = DialogResult.Yes
                    Else
                        Cancel = DialogResult.No
                    End If
                Else
                    ' Unlike the confirmed path, this branch returns without waiting for the
                    ' worker to finish.
                    If Not PS.HasExited Then
                        PS.Kill()
                        PS.WaitForExit()
                        BW.CancelAsync()
                    End If
                    Cancel = DialogResult.Yes
                End If
            Else

                Cancel = DialogResult.Yes

            End If
        Catch ex As Exception


            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MainModule.LogsForm_Add(ex.Message & "Cancel Download", LogsSection.ErrorMsg)

            Cancel = DialogResult.None
            Exit Function
        End Try

    End Function

    ''' <summary>
    ''' Example: FormatCode "22", URL u and output C:\d\f.mp4 give the arguments --newline  -f "22"
    ''' "u" -o "C:\d\f.mp4" -c. The method returns True as soon as the worker starts, and results
    ''' arrive through the events.
    ''' </summary>
    Public Function Start(ByVal URL As String,
                          ByVal OutputDestination As String,
                          Optional ByVal FormatCode As String = "",
                          Optional ByVal PlaylistIndex As String = "") As Boolean
        Try

            If Not My.Computer.FileSystem.DirectoryExists(Path.GetDirectoryName(OutputDestination)) _
                Then My.Computer.FileSystem.CreateDirectory(Path.GetDirectoryName(OutputDestination))

            _DownloadOutputFile = OutputDestination

            Dim Format As String = ""
            Dim PlaylistCommand As String = ""

            If FormatCode = "" Then
                Format = ""
            Else
                Format = String.Concat(" -f ", QuoteArgument(FormatCode), " ")
            End If

            If PlaylistIndex = "" Then
                PlaylistCommand = ""
            Else
                ' The same index is used as start and end, so exactly one playlist entry is
                ' downloaded.
                PlaylistCommand = String.Concat(" --playlist-start ", QuoteArgument(PlaylistIndex), " --playlist-end ", QuoteArgument(PlaylistIndex), " ")
            End If

            _ProcessParameters = String.Concat("--newline ", PlaylistCommand, Format, QuoteArgument(URL), " -o ", QuoteArgument(OutputDestination), " -c")
            _DownloadCompleted = False
            PS.StartInfo.Arguments = _ProcessParameters

            PS.StartInfo.FileName = YoutubeDownloader
            PS.Start()
            ' PriorityClass can only be set on a started process.
            PS.PriorityClass = _ProcessPriority
            BW.RunWorkerAsync()

            Start = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MainModule.LogsForm_Add(ex.Message & " " & _ProcessParameters & vbCrLf, LogsSection.ErrorMsg)
            Start = False
        End Try
    End Function

    ''' <summary>
    ''' Blocks the caller until the tool exits and returns its trimmed stdout. Format and FormatList
    ''' build identical arguments, and Version ignores URL. A non-empty FormatCode is placed ahead
    ''' of the query arguments.
    ''' </summary>
    Public Function GetInfo(ByVal Param As DownloadInfo,
                            Optional ByVal URL As String = "",
                            Optional ByVal FormatCode As String = "") As String
        Try
            Dim Format As String = ""
            If FormatCode <> "" Then Format = String.Concat(" -f ", QuoteArgument(FormatCode), " ")

            Select Case Param
                Case DownloadInfo.Version
                    _ProcessParameters = " --version"
                Case DownloadInfo.Title
                    _ProcessParameters = String.Concat(" --get-title ", QuoteArgument(URL), " --rm-cache-dir")

                Case DownloadInfo.ID
                    _ProcessParameters = String.Concat(" --get-id ", QuoteArgument(URL), " --rm-cache-dir")

                Case DownloadInfo.URL_Thumbnail
                    _ProcessParameters = String.Concat(" --get-thumbnail ", QuoteArgument(URL), " --rm-cache-dir")

                Case DownloadInfo.URL_VideoAudio
                    _ProcessParameters = String.Concat(" --get-url ", QuoteArgument(URL), " --rm-cache-dir")

                Case DownloadInfo.Description
                    _ProcessParameters = String.Concat(" --get-description ", QuoteArgument(URL), " --rm-cache-dir")

                Case DownloadInfo.Duration
                    _ProcessParameters = String.Concat(" --get-duration ", QuoteArgument(URL), " --rm-cache-dir")

                Case DownloadInfo.FileName
                    _ProcessParameters = String.Concat(" --get-filename ", QuoteArgument(URL), " --rm-cache-dir")

                Case DownloadInfo.Format
                    _ProcessParameters = String.Concat(" -F ", QuoteArgument(URL), " --rm-cache-dir")

                Case DownloadInfo.FormatList
                    _ProcessParameters = String.Concat(" -F ", QuoteArgument(URL), " --rm-cache-dir")

            End Select

            GetInfo = Trim(InfoProcess(Format & " " & _ProcessParameters))
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MainModule.LogsForm_Add(ex.Message & "GetInfo Youtube-dl", LogsSection.ErrorMsg)

            GetInfo = ""
            Exit Function
        End Try
    End Function

    Public Function Update() As String

        Dim Process_Result As String

        Try

            ' Removes the tool name and the quoted warning phrase from the trimmed update output;
            ' whatever text remains is returned.
            Process_Result = Replace(Replace(Trim(InfoProcess("--update")), "youtube-dl", ""), "(at your own risk)", "")

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MainModule.LogsForm_Add(ex.Message & "Updating youtube-dl", LogsSection.ErrorMsg)
            Update = ""
            Exit Function
        End Try

        Update = Process_Result

    End Function

    ''' <summary>
    ''' Returns only stdout; stderr still goes to Download_Log through BW_RunWorkerCompleted.
    ''' </summary>
    Private Function InfoProcess(ByVal Param As String) As String

        Dim RES As String

        Try
            _DisableCompleteEvent = True

            _DownloadCompleted = False
            PS.StartInfo.Arguments = Param
            PS.StartInfo.FileName = YoutubeDownloader
            PS.Start()
            PS.PriorityClass = _ProcessPriority
            BW.RunWorkerAsync()

            ' Waits for the worker by pumping messages, so the UI stays responsive and
            ' BW_RunWorkerCompleted can run on this thread before _ProcessResult is read.
            Do
                My.Application.DoEvents()
            Loop While IsBusy()

            _DisableCompleteEvent = False

            RES = _ProcessResult
        Catch ex As Exception
            _DisableCompleteEvent = False
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            MainModule.LogsForm_Add(ex.Message & "InfoProcess Error" & Param & vbCrLf, LogsSection.ErrorMsg)
            InfoProcess = ""
            Exit Function
        End Try


        Return RES

    End Function

    ''' <summary>
    ''' Quotes one value using Windows command-line rules: backslashes before a quote are doubled
    ''' and the quote is escaped, and trailing backslashes are doubled so that they do not escape
    ''' the closing quote. Examples: a\"b becomes "a\\\"b", C:\dir\ becomes "C:\dir\\", and Nothing
    ''' becomes "".
    ''' </summary>
    Private Shared Function QuoteArgument(ByVal Value As String) As String
        If Value Is Nothing Then Value = ""
        Value = Regex.Replace(Value, "(\\*)""", "$1$1\""")
        Value = Regex.Replace(Value, "(\\+)$", "$1$1")
        Return """" & Value & """"
    End Function

#End Region

#Region "IDisposable Support"

    Private disposedValue As Boolean ' To detect redundant calls

    ''' <summary>
    ''' Disposes the shared Process and BackgroundWorker only on the first call made with disposing
    ''' True.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                PS.Dispose()
                BW.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub


    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
