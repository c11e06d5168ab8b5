' Prepares and launches one conversion run. Start picks the output folder and file name by output
' format type: DVD and Bluray write into TempFolder, and any other type writes beside the
' requested output file. It then checks that the output path can be created, fills PS.StartInfo
' through GetProcessParameter, starts PS and calls BW.RunWorkerAsync. GetOutputFileName and
' CreateOutputFolder avoid name clashes by appending "-1", "-2" and so on. GetProcessParameter
' sets ProcessFileName as a side effect, so Start must call it before reading that field.
' Calc_VideoBitrate estimates a bitrate from frame size, frame rate and quality level, capped at a
' maximum.
Imports System.ComponentModel
Imports System.IO

Partial Public Class ConverterControl
    Inherits EventArgs
    Implements IDisposable

#Region "Properties"

#End Region

    Function Start() As Boolean
        Try
            ' Clears any pause left over from a previous run before the new process starts.
            Paused = False

            Dim FileFolder, ContainerFormatInfo, VideoCodec, FileNameWithoutExtention, VideoExtention As String
            FileFolder = GetDirectory(_Output_FileName)
            VideoCodec = _Output_FormatType

            If VideoCodec = "DVD" Then
                Create_TempFolder()
                Dim DVD_OutputType As String = MediaTools.GetPresetInfo(MainModule.OutputFormatSetting_Current, MediaTools.PresetValue.PRESET_DVD_OUTPUT_TYPE)
                ' ISO passes DonNotCreateFolder as True, so a unique folder name is only reserved
                ' and not created. Disc works inside TempFolder. Any other preset value keeps the
                ' directory of the requested output file.
                If DVD_OutputType = "ISO" Then
                    FileFolder = CreateOutputFolder(FileFolder, _Output_DVD_Title, True, True)
                ElseIf DVD_OutputType = "Folder" Then
                    FileFolder = CreateOutputFolder(FileFolder)
                ElseIf DVD_OutputType = "Disc" Then
                    FileFolder = TempFolder
                End If

                ' CreateOutputFolder returns "" after reporting an error, so Start stops here
                ' without launching anything.
                If FileFolder = "" Then
                    Return False
                End If

                Output_DestFolder = FileFolder
                VideoExtention = LCase(MediaTools.GetFormatInfo(_Output_Format, "VideoExtention"))

                ' The movie counter advances only on the last pass. With the counter at 0 and two
                ' passes, pass 1 names the file after 0, and pass 2 raises it to 1 and names the
                ' file after 1.
                If _ConvertPassCurrent = _ConvertPassTotal Then
                    _DVD_MovieCount = _DVD_MovieCount + 1
                End If

                Dim FileNamePrefix As String = "Video" & _DVD_MovieCount.ToString
                ' The name is the prefix, a hyphen and the lower-cased extension, placed directly
                ' in TempFolder.
                Output_FileName = Path.Combine(TempFolder, FileNamePrefix & "-" & VideoExtention)
                If My.Computer.FileSystem.DirectoryExists(TempFolder) = False Then
                    My.Computer.FileSystem.CreateDirectory(TempFolder)
                End If
            ElseIf VideoCodec = "Bluray" Then
                Create_TempFolder()
                Dim Bluray_OutputType As String = MediaTools.GetPresetInfo(MainModule.OutputFormatSetting_Current, MediaTools.PresetValue.PRESET_BLURAY_OUTPUT_TYPE)
                If Bluray_OutputType = "ISO" Then
                    FileFolder = CreateOutputFolder(FileFolder, _Output_Bluray_Title, True, True)
                ElseIf Bluray_OutputType = "Folder" Then
                    FileFolder = CreateOutputFolder(FileFolder)
                ElseIf Bluray_OutputType = "Disc" Then
                    FileFolder = TempFolder
                End If

                ' Same failure rule as the DVD branch: an empty folder means CreateOutputFolder
                ' failed.
                If FileFolder <> "" Then
                    Output_DestFolder = FileFolder
                Else
                    Return False
                End If

                VideoExtention = LCase(MediaTools.GetFormatInfo(_Output_Format, "VideoExtention"))

                If _ConvertPassCurrent = _ConvertPassTotal Then
                    _Bluray_MovieCount = _Bluray_MovieCount + 1
                End If

                Dim FileNamePrefix As String = "Video" & _Bluray_MovieCount.ToString
                Output_FileName = Path.Combine(TempFolder, FileNamePrefix & "-" & VideoExtention)
                If My.Computer.FileSystem.DirectoryExists(TempFolder) = False Then
                    My.Computer.FileSystem.CreateDirectory(TempFolder)
                End If
            Else
                ' Output_DestFolder is kept across calls, so only the first run resolves the
                ' folder from the requested file name. Later runs reuse it and ignore the return
                ' value of CreateOutputFolder.
                If Output_DestFolder = "" Then
                    FileFolder = CreateOutputFolder(FileFolder)
                    If FileFolder = "" Then
                        Return False
                    End If
                    Output_DestFolder = FileFolder
                Else
                    FileFolder = CreateOutputFolder(Output_DestFolder)
                End If

                FileNameWithoutExtention = Path.GetFileNameWithoutExtension(_Output_FileName)
                ContainerFormatInfo = LCase(MediaTools.GetFormatInfo(_Output_Format, "VideoExtention"))

                ' With auto-rename on, an existing file is never overwritten; a numbered variant
                ' is chosen instead.
                If _Output_FileNameAutoRename Then
                    Output_FileName = GetOutputFileName(Path.Combine(FileFolder, FileNameWithoutExtention & "." & ContainerFormatInfo))
                Else
                    Output_FileName = Path.Combine(FileFolder, FileNameWithoutExtention & "." & ContainerFormatInfo)
                End If

                ' When merging more than one input, each part goes to TempFolder under a random
                ' 20-character name rather than the final path.
                If MainModule.MergeOutputFiles = True And MainModule.FileList.Count > 1 Then
                    Create_TempFolder()
                    Output_FileName = Path.Combine(TempFolder, MediaTools.MakeRandomeName(20) & "-" & ContainerFormatInfo)
                End If
            End If

            ' DeleteOnClose removes the file again on Close, so no file is left behind. An
            ' unwritable path still throws here and reaches the Catch.
            If My.Computer.FileSystem.FileExists(Output_FileName) = False Then
                File.Create(Output_FileName, 1, FileOptions.DeleteOnClose).Close()
            End If

            Cancel(False)
            ' GetProcessParameter must run before the next lines because it sets ProcessFileName
            ' and whether standard error is redirected.
            PS.StartInfo.Arguments = GetProcessParameter()
            ' Kept so the Catch can log the exact arguments used.
            _ProcessParameters = PS.StartInfo.Arguments
            PS.StartInfo.FileName = ProcessFileName
            PS.Start()

            ' PriorityClass can only be set on a running process, so this must follow PS.Start.
            PS.PriorityClass = ProcessPriority

            BW.RunWorkerAsync()
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Logs the message together with the arguments and executable, which helps reproduce a
            ' failed launch.
            LogsForm_Add(ex.Message & vbCrLf & _ProcessParameters & vbCrLf & ProcessFileName & vbCrLf, LogsSection.ErrorMsg)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' On a clash it appends "-1", "-2" and so on between GetFileName's result and the original
    ''' extension, testing each name until one does not exist. Any exception is logged and the
    ''' unchanged name is returned.
    ''' </summary>
    Function GetOutputFileName(FileName As String) As String
        Try
            Dim FileNumber As Int64 = 1

            Dim ShortFileName As String = FileName
            Dim NewFileName As String = ShortFileName
            Dim TempFolderStr As String = GetDirectory(ShortFileName)


            Do Until My.Computer.FileSystem.FileExists(NewFileName) = False
                NewFileName = Path.Combine(TempFolderStr, GetFileName(ShortFileName) & "-" & FileNumber.ToString & Path.GetExtension(ShortFileName))
                FileNumber = FileNumber + 1
            Loop
            Return NewFileName

        Catch ex As Exception
            LogsForm_Add(ex.Message & "(" & FileName & ")", LogsSection.ErrorMsg)
            Return FileName
        End Try
    End Function
    ''' <summary>
    ''' A numbered name is tried only when the folder exists, CreateUniqueName is True and
    ''' FolderName is non-empty. Numbered names are built from PathStr directly, not through
    ''' GetOutputFolderName. Returns "" on error, which callers treat as failure.
    ''' </summary>
    Function CreateOutputFolder(ByVal PathStr As String, Optional ByVal FolderName As String = "", Optional ByVal CreateUniqueName As Boolean = True, Optional DonNotCreateFolder As Boolean = False) As String
        Dim FolderSt As String = GetOutputFolderName(PathStr, FolderName)
        Try
            If My.Computer.FileSystem.DirectoryExists(FolderSt) = True And CreateUniqueName = True And FolderName <> "" Then
                Dim FolderNumber As Int64 = 1

                Do Until My.Computer.FileSystem.DirectoryExists(FolderSt) = False
                    FolderSt = Path.Combine(PathStr, FolderName & "-" & FolderNumber.ToString)
                    FolderNumber = FolderNumber + 1
                Loop

                ' DonNotCreateFolder returns the free name without creating the folder.
                If DonNotCreateFolder = False Then
                    My.Computer.FileSystem.CreateDirectory(FolderSt)
                End If
                Return FolderSt
            Else
                If My.Computer.FileSystem.DirectoryExists(FolderSt) = False Then
                    If DonNotCreateFolder = False Then
                        My.Computer.FileSystem.CreateDirectory(FolderSt)
                    End If
                End If

                Return FolderSt
            End If
        Catch ex As Exception
            MessageBox.Show(FolderSt & ": " & ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(ex.Message & "(" & PathStr & ")", LogsSection.ErrorMsg)
            Return ""
        End Try
    End Function
    Function GetProcessParameter() As String
        ' Chooses the executable and argument builder from the input type. Only FFmpeg runs get
        ' standard error redirected.
        Select Case _Input_FormatType
            Case InputTypeName.IsVideo
                ProcessFileName = FFmpeg
                PS.StartInfo.RedirectStandardError = True
                Return Get_FFMpegParameter()
            Case InputTypeName.IsAudio
                ProcessFileName = FFmpeg
                PS.StartInfo.RedirectStandardError = True
                Return Get_FFMpegParameter()
            Case InputTypeName.IsAnimatedGIF
                ProcessFileName = FFmpeg
                PS.StartInfo.RedirectStandardError = True
                Return Get_FFMpegParameter()
            Case InputTypeName.IsImage
                ' Images launch nothing: both the executable and the arguments are empty.
                ProcessFileName = ""
                Return ""
            Case InputTypeName.IsDVD
                ' DVD and Bluray inputs use an MEncoder variant on pass 1 and FFmpeg on every
                ' later pass.
                If _ConvertPassCurrent = 1 Then
                    ProcessFileName = MEncoder
                    PS.StartInfo.RedirectStandardError = False
                    Return Get_MEncoderParameter()
                Else
                    ProcessFileName = FFmpeg
                    PS.StartInfo.RedirectStandardError = True
                    Return Get_FFMpegParameter()
                End If

            Case InputTypeName.IsBluray
                If _ConvertPassCurrent = 1 Then
                    ProcessFileName = MEncoderBD
                    PS.StartInfo.RedirectStandardError = False
                    Return Get_MEncoderParameter()
                Else
                    ProcessFileName = FFmpeg
                    PS.StartInfo.RedirectStandardError = True
                    Return Get_FFMpegParameter()
                End If
            Case InputTypeName.IsSlideShow
                ProcessFileName = FFmpeg
                PS.StartInfo.RedirectStandardError = True
                Return Get_FFMpegParameter()
        End Select
    End Function
    '// Calculate all bitrate
    Function Calc_VideoBitrate(ByVal Width As Int64, ByVal Height As Int64, ByVal FPS As String, QualityLevel As VideoBitrateQuality, ShowVideoUnit As VideoBitrateUnit, ByVal MaxLimitVideoBitrate As Int64) As Int64
        ' Example: 1280x720 at "30" with a quality value of 3 gives 1280*720*30*3*0.07 = 5806080,
        ' which is 5806 in kbps if under the cap. A width of 720 or less adds 2 to the quality
        ' value first.
        Try
            Dim VideoBitrateQualityLevel As Integer
            Dim FPS_Int As Int64

            Select Case FPS
                ' "ntsc" counts as 30 fps (29.97 rounded) and "film" as 24 fps.
                Case "ntsc"
                    FPS_Int = 30
                Case "film"
                    FPS_Int = 24
                Case Else
                    ' Strips "i" in any case, so "50i" becomes 50. Fractional rates are rounded to
                    ' a whole number. Text that does not parse throws and ends in the 1500
                    ' fallback.
                    FPS_Int = CLng(CDbl(Replace(FPS, "i", "", 1, -1, CompareMethod.Text)))
            End Select

            Select Case QualityLevel
                Case Else
                    ' The enum's numeric value is used directly as a multiplier.
                    VideoBitrateQualityLevel = QualityLevel

                    If Width <= 720 Then '// If SD, increase one more quality
                        VideoBitrateQualityLevel = VideoBitrateQualityLevel + 2
                    End If
            End Select


            Dim CalcVideoBitRate_Int As Int64 = CLng(Width * Height * FPS_Int * VideoBitrateQualityLevel * 0.07)
            If ShowVideoUnit = VideoBitrateUnit.UnitShow_kbps Then
                ' Without the kbps unit the raw product is returned. The cap is compared in
                ' whichever unit results.
                CalcVideoBitRate_Int = CLng(CalcVideoBitRate_Int / 1000)
            End If

            '////// Max limit
            If CalcVideoBitRate_Int > MaxLimitVideoBitrate Then Return MaxLimitVideoBitrate
            Return CalcVideoBitRate_Int
        Catch ex As Exception
            LogsForm_Add(ex.Message & "(" & Width.ToString & "X" & Height.ToString & ")" & ", " & FPS & ", Max limit bitrate " & MaxLimitVideoBitrate.ToString & " kbps", LogsSection.ErrorMsg)
            ' Any failure yields a fixed 1500 so callers still get a usable bitrate.
            Return 1500
        End Try
    End Function

End Class
