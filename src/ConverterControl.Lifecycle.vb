' Holds the paths of the bundled tool executables and the per-job settings of a converter control,
' and drives two reusable external processes, each paired with a BackgroundWorker: PS with BW for
' the main conversion, and PS2 with BW2 for short helper runs. The constructor must run first,
' since it creates both workers and processes and attaches the worker handlers that Run_PS2 and
' Cancel depend on. Run_PS2 clears PS2_DataString, starts PS2 and BW2, keeps the UI responsive
' until BW2 stops, and returns that string trimmed. Cancel stops PS, waits for BW to finish, and
' reports the outcome as a DialogResult; ResetAll clears the job counters between runs.
Imports System.ComponentModel
Imports System.IO
Imports System.Runtime.InteropServices
Partial Public Class ConverterControl
    Inherits EventArgs
    Implements IDisposable

    ''' <summary>
    ''' Each tool path is the application's own folder plus a fixed file name, worked out once when
    ''' the control is constructed.
    ''' </summary>
    Private MPlayer As String = My.Application.Info.DirectoryPath & "\mplayer.exe"
    Private MPlayerBD As String = My.Application.Info.DirectoryPath & "\mplayer_bd.exe"
    Private MEncoder As String = My.Application.Info.DirectoryPath & "\mencoder.exe"
    Private MEncoderBD As String = My.Application.Info.DirectoryPath & "\mencoder_bd.exe"
    Private FFmpeg As String = My.Application.Info.DirectoryPath & "\ffmpeg.exe"
    Private FFProbe As String = My.Application.Info.DirectoryPath & "\ffprobe.exe"
    Private DVDAuthor As String = My.Application.Info.DirectoryPath & "\dvdauthor.exe"
    Private Spumux As String = My.Application.Info.DirectoryPath & "\spumux.exe"
    Private BlurayMux As String = My.Application.Info.DirectoryPath & "\bluraymux.exe"

    'Background process
                    'Process PS (.e.g. Check for update)
    Private PS2_DataString As String = "" 'The data collected from PS2 Output/Error. If PS2 has error, it writes to PS2_ErrorMessage
    ''' <summary>
    ''' Run_PS2 overwrites this on every call before starting BW2, so the worker sees the read mode
    ''' chosen for that run.
    ''' </summary>
    Private PS2_ReadMethod As ProcessReadLineMethod = ProcessReadLineMethod.ReadLine

    'FFmpeg
    Private _ConverterPaused As Boolean = False
    Private _ProcessPriority As ProcessPriorityClass = ProcessPriorityClass.Normal
    ''' <summary>
    ''' Instance field initializers run in declaration order, so MEncoder already holds its full
    ''' path when this default is taken.
    ''' </summary>
    Private _ProcessFileName As String = MEncoder 'Program name
    Private _ProcessResult As String = ""
    Private _ProcessParameters As String = "" 'Parameters
    Private _ProcessErrorMessage As String = ""
    Private _ConvertedFileInfoList As String = "" 'List of file info of all converted files
    Private _ConvertPassCurrent As Integer = 0
    Private _ConvertPassTotal As Integer = 1
    Private _ConvertPass1_FileName As String = ""
    Private _ConvertPass2_FileName As String = ""
    Private _ConvertPass3_FileName As String = ""

    ''' <summary>
    ''' ResetAll puts both movie counts back to -1, the same value they start with.
    ''' </summary>
    Private _DVD_MovieCount As Integer = -1
    Private _Bluray_MovieCount As Integer = -1
    Private MenuImageRes As New dvdmenu.Images

    Private _Output_FileName As String = "" 'File name only without path and extension
    Private _Output_FileNameAutoRename As Boolean = True
    Private _Output_FormatTitle As String = "" 'Format title eg AVI (DivX MP3)
    Private _Output_FormatType As String = ""
    Private _Output_Format As String = ""
    Private _Output_VideoWidth As Integer = 0
    Private _Output_VideoHeight As Integer = 0
    Private _Output_VideoFPS As Double = 0
    Private _Output_VideoCodec As String = ""
    Private _Output_VideoBitrate As Int64 = 0
    Private _Output_VideoAspect As String = ""
    Private _Output_AudioCodec As String = ""
    Private _Output_AudioChannels As String = ""
    Private _Output_AudioSampleRate As String = ""
    Private _Output_AudioBitrate As Integer = 0
    Private _Output_AudioBitSize As Integer = 0
    Private _Output_Merge As Boolean = False
    Private _Output_DVD_Title As String = ""
    Private _Output_Bluray_Title As String = ""
    Private _Output_DestFolder As String = ""

    Private _Input_FileName As String = ""
    Private _Input_FormatType As InputTypeName = InputTypeName.Undefined 'File / DVD / Bluray / etc
    Private _Input_DiscTitle As Integer = 1
    Private _Input_Length As Double = 0
    Private _Input_AudioCodec As String = ""
    Private _Input_AudioChannels As String = ""
    Private _Input_AudioSampleRate As String = ""
    Private _Input_AudioBitrate As String = ""
    Private _Input_VideoWidth As Integer = 0
    Private _Input_VideoHeight As Integer = 0
    Private _Input_VideoFPS As Double = 0
    Private _Input_VideoCodec As String = ""
    Private _Input_VideoBitrate As Int64 = 0

    Private _Edit_Trim_Start As Double = -1
    Private _Edit_Trim_Duration As Double = -1
    Private _Edit_Crop_Width As Integer = 0
    Private _Edit_Crop_Height As Integer = 0
    Private _Edit_Crop_Left As Integer = 0
    Private _Edit_Crop_Top As Integer = 0
    Private _Edit_Rotation As RotationDegree = RotationDegree.None
    Private _Edit_Aspect_Ratio As AspectRatioType = AspectRatioType.Aspect_Auto
    Private _Edit_Deinterlace As Boolean = False
    Private _Edit_Brightness As Double = 0
    Private _Edit_Contrast As Double = 0
    Private _Edit_Saturation As Double = 0
    Private _Edit_VideoFilter As String = ""
    Private _Edit_Audio_Add As String = ""
    Private _Edit_Audio_Selected As String = ""
    Private _Edit_AudioEqualizer As String = ""
    Private _Edit_Audio_Volume As Integer = 0
    Private _Edit_Audio_Channels As String = ""
    Private _Edit_Subtitle_Add As String = ""
    Private _Edit_Subtitle_Selected As String = ""
    Private _Edit_Subtitle_Font As String = ""
    Private _Edit_Subtitle_Position As String = ""
    Private _Edit_Subtitle_FontSize As String = ""

    Private _Slideshow_Image_Time As Integer = 1
    Private Slideshow_BackgroundImages As New slideshowimg.Images

    ''' <summary>
    ''' Blocks the caller until BW2 is no longer busy, pumping UI messages meanwhile; on any
    ''' exception it hides the wait form, logs the message with the arguments, and returns an empty
    ''' string.
    ''' </summary>
    Private Function Run_PS2(FileName As String, ArgumentsStr As String, Optional ReadResultMethod As ProcessReadLineMethod = ProcessReadLineMethod.ReadLine, Optional ShowWaitForm As Boolean = False, Optional RedirectStandardError As Boolean = True) As String
        Dim Counter As Integer
        Try
            ' Clears any cancel left over from an earlier wait so the new run is not aborted at
            ' once.
            MediaTools.WaitForm_PushedCancel = False
            If ShowWaitForm Then
                MediaTools.WaitForm_Show(My.Forms.FrmMain, 100L, True)
            End If
            ' PS2 is one Process object reused across calls, so this setting must be applied on
            ' each call or the previous call's choice would carry over.
            PS2.StartInfo.RedirectStandardError = RedirectStandardError
            PS2_ReadMethod = ReadResultMethod
            ' Emptied so output from a previous run is never returned for this one.
            PS2_DataString = ""
            PS2.StartInfo.FileName = FileName
            PS2.StartInfo.Arguments = ArgumentsStr
            PS2.Start()
            ' BW2 starts only after PS2.Start has returned, so its work begins with the process
            ' already running.
            BW2.RunWorkerAsync()
            Counter = 1
            Do While BW2.IsBusy
                My.Application.DoEvents()
                If ShowWaitForm Then
                    ' Counter drives the wait form's progress value in a repeating cycle: it
                    ' starts at 1, climbs to 99, is reset to 0 when it reaches 100, and climbs
                    ' again.
                    If Counter >= 100 Then
                        Counter = 0
                    End If
                    MediaTools.WaitForm_Update("", "", Counter)
                    Counter += 1
                    If MediaTools.WaitForm_PushedCancel Then
                        ' PS2 is killed and waited on before BW2 is asked to cancel; while the
                        ' cancel flag stays set, later passes of the loop skip the kill because
                        ' HasExited is true and only repeat the cancel request.
                        If Not PS2.HasExited Then
                            PS2.Kill()
                            PS2.WaitForExit()
                        End If
                        ' CancelAsync only requests a stop, so the loop keeps pumping messages
                        ' until BW2 actually reports it is no longer busy.
                        BW2.CancelAsync()
                    End If
                End If
            Loop
            If ShowWaitForm Then
                MediaTools.WaitForm_Hide()
            End If
            ' Surrounding whitespace is trimmed, so output made only of whitespace comes back as
            ' an empty string.
            Return Trim(PS2_DataString)
        Catch ex As Exception
            If ShowWaitForm Then
                MediaTools.WaitForm_Hide()
            End If
            MainModule.LogsForm_Add(ex.Message & "" & ArgumentsStr & "", MainModule.LogsSection.ErrorMsg)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Both workers support progress reports and cancellation, and both processes run hidden with
    ''' all three standard streams redirected; UseShellExecute must be False for .NET to allow that
    ''' redirection.
    ''' </summary>
    Public Sub New()
        Try
            BW = New BackgroundWorker With {.WorkerReportsProgress = True, .WorkerSupportsCancellation = True}
            AddHandler BW.DoWork, AddressOf BW_DoWork
            AddHandler BW.ProgressChanged, AddressOf BW_ProgressChanged
            AddHandler BW.RunWorkerCompleted, AddressOf BW_RunWorkerCompleted
            BW2 = New BackgroundWorker With {.WorkerReportsProgress = True, .WorkerSupportsCancellation = True}
            AddHandler BW2.DoWork, AddressOf BW2_DoWork
            AddHandler BW2.ProgressChanged, AddressOf BW2_ProgressChanged
            AddHandler BW2.RunWorkerCompleted, AddressOf BW2_RunWorkerCompleted
            PS = New Process
            PS.StartInfo.UseShellExecute = False
            PS.StartInfo.ErrorDialog = False
            PS.StartInfo.RedirectStandardError = True
            PS.StartInfo.RedirectStandardOutput = True
            PS.StartInfo.RedirectStandardInput = True
            PS.StartInfo.CreateNoWindow = True
            PS2 = New Process
            PS2.StartInfo.UseShellExecute = False
            PS2.StartInfo.ErrorDialog = False
            PS2.StartInfo.RedirectStandardError = True
            PS2.StartInfo.RedirectStandardOutput = True
            PS2.StartInfo.RedirectStandardInput = True
            PS2.StartInfo.CreateNoWindow = True
        Catch ex As Exception
            MainModule.LogsForm_Add(ex.Message & "", MainModule.LogsSection.ErrorMsg)
        End Try
    End Sub

    ''' <summary>
    ''' Returns both movie counts to -1, both pass counters to 1, and the destination folder and
    ''' converted-file list to empty strings.
    ''' </summary>
    Public Sub ResetAll()
        _DVD_MovieCount = -1
        _Bluray_MovieCount = -1
        ConvertPassCurrent = 1
        ConvertPassTotal = 1
        Output_DestFolder = ""
        ' The records of the previous run's output files.
        _ConvertedFileInfoList = ""
    End Sub

    ''' <summary>
    ''' Returns Yes when nothing is running or the conversion was stopped, No when the user
    ''' declines, and None when an exception occurs.
    ''' </summary>
    Public Function Cancel(Optional AsktoCancel As Boolean = False) As DialogResult
        Try
            If IsBusy() Then
                If AsktoCancel Then
                    ' The conversion is paused while the question is shown; if the user declines
                    ' it is resumed only when it was running before, so a job already paused stays
                    ' paused.
                    Dim WasPaused As Boolean = Paused
                    If Not Paused Then
                        Paused = True
                    End If
                    If MessageBox.Show(My.Resources.GlobalString.ConverterControl_Cancel_ConversionIsNotCompleted & "" & My.Resources.GlobalString.ConverterControl_Cancel_AreYouSureYouWantToTerminateIt, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                        If Not WasPaused Then
                            Paused = False
                        End If
                        Return DialogResult.No
                    End If
                    ' In this branch WaitForExit and BW.CancelAsync run even when PS had already
                    ' exited; the branch below runs them only when PS was still running.
                    Paused = False
                    If Not PS.HasExited Then
                        PS.Kill()
                    End If
                    PS.WaitForExit()
                    BW.CancelAsync()
                Else
                    Paused = False
                    If Not PS.HasExited Then
                        PS.Kill()
                        PS.WaitForExit()
                        BW.CancelAsync()
                    End If
                End If
                ' Do...Loop While pumps messages at least once and waits until BW is no longer
                ' busy, which lets its completion handler run on the UI thread before Cancel
                ' returns.
                Do
                    My.Application.DoEvents()
                Loop While BW.IsBusy
                Return DialogResult.Yes
            End If
            Return DialogResult.Yes
        Catch ex As Exception
            ' The error is both shown to the user and logged, and None tells the caller that
            ' cancellation did not complete normally.
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            MainModule.LogsForm_Add(ex.Message & "", MainModule.LogsSection.ErrorMsg)
            Return DialogResult.None
        End Try
    End Function

End Class
