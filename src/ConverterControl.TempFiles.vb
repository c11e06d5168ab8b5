' Manages a hidden scratch folder for a conversion run and uses it for a screenshot and a merge
' that run external tools. Create_TempFolder sets the shared TempFolder path, and Clear_Temp
' deletes it and resets it to empty, so the next create call builds a new one. GetScreenShot calls
' Create_TempFolder first and has FFmpeg or MPlayer write one frame image there. It copies that
' image into memory and deletes the tool's files. MergeMedia writes an ffmpeg concat list, joins
' two files into a temporary output, then renames that output to the requested name.
Imports System.IO
Imports System.Management
Imports System.Text


Imports Microsoft.VisualBasic.ApplicationServices
Imports Microsoft.VisualBasic.FileIO


Partial Public Class ConverterControl
    Inherits System.EventArgs





    ''' <summary>
    ''' Returns the current TempFolder when it is set and still on disk. Otherwise it builds a new
    ''' folder: a random-named subfolder inside a folder named by My.Settings.TempFolder under the
    ''' base directory. For example, the result is StartupPath\&lt;setting&gt;\&lt;random 20
    ''' chars&gt;, and TempFolder is set to that path.
    ''' </summary>
    Public Function Create_TempFolder() As String
        '--- 創建暫存資料夾
        Dim InitDirectory As String = Application.StartupPath
        ' When IsUnicode flags the startup path, the system temp directory is the base instead.
        ' GetDirectoryName drops the trailing separator that GetTempPath returns, so "C:\Temp\"
        ' becomes "C:\Temp".
        If IsUnicode(InitDirectory) Then
            InitDirectory = Path.GetDirectoryName(Path.GetTempPath())
        End If

        Try
            ' Both conditions are evaluated because of Or, and an empty TempFolder is always
            ' rebuilt.
            If TempFolder = "" Or My.Computer.FileSystem.DirectoryExists(TempFolder) = False Then
                TempFolder = Path.Combine(InitDirectory, My.Settings.TempFolder)

                If My.Computer.FileSystem.DirectoryExists(TempFolder) = False Then
                    ' The shared parent folder is made only once and marked hidden. Later runs add
                    ' their own random subfolders under it.
                    Directory.CreateDirectory(TempFolder).Attributes = FileAttributes.Hidden Or FileAttributes.Directory
                End If

                '創建一個隨機名稱目錄資料夾給程式使用
                TempFolder = Path.Combine(TempFolder, Trim(MakeRandomeName(20)))
                Directory.CreateDirectory(TempFolder).Attributes = FileAttributes.Hidden Or FileAttributes.Directory

                Return TempFolder

            Else
                Return TempFolder
            End If
        Catch ex As Exception
            LogsForm_Add(ex.Message & "Create Temp Foldler Error  : ", LogsSection.ErrorMsg)
            ' On any failure the base directory is returned, so callers still get a path. It is not
            ' kept as TempFolder, which the cleanups delete with all its contents.
            TempFolder = ""
            Return InitDirectory
        End Try

    End Function

    ''' <summary>
    ''' Deletes the temporary data picked by ClearPart; All covers File, Folder and UnSuccessful but
    ''' not Wipe. Any exception is swallowed, so a failed delete silently skips all the steps after
    ''' it.
    ''' </summary>
    Public Sub Clear_Temp(ByVal ClearPart As ClearTempPart)

        Try
            If ClearPart = ClearTempPart.File Or ClearPart = ClearTempPart.All Then

                ' These are the per-pass files. Their names are cleared afterwards so a later call
                ' does not try the same paths again.
                If My.Computer.FileSystem.FileExists(_ConvertPass1_FileName) = True Then
                    My.Computer.FileSystem.DeleteFile(_ConvertPass1_FileName)
                End If

                If My.Computer.FileSystem.FileExists(_ConvertPass2_FileName) = True Then
                    My.Computer.FileSystem.DeleteFile(_ConvertPass2_FileName)
                End If

                If My.Computer.FileSystem.FileExists(_ConvertPass3_FileName) = True Then
                    My.Computer.FileSystem.DeleteFile(_ConvertPass3_FileName)
                End If

                _ConvertPass1_FileName = ""
                _ConvertPass2_FileName = ""
                _ConvertPass3_FileName = ""
            End If

            If ClearPart = ClearTempPart.Folder Or ClearPart = ClearTempPart.All Then

                ' This removes only this run's random subfolder, with everything in it. Because
                ' TempFolder is then empty, Create_TempFolder makes a fresh folder next time.
                If My.Computer.FileSystem.DirectoryExists(TempFolder) = True Then
                    My.Computer.FileSystem.DeleteDirectory(TempFolder, DeleteDirectoryOption.DeleteAllContents)
                End If

                TempFolder = ""
            End If

            ' This branch removes partial outputs left when a conversion stops early, so no
            ' incomplete file remains at the destination.
            If ClearPart = ClearTempPart.UnSuccessful Or ClearPart = ClearTempPart.All Then

                '使用者中止轉檔 或程式 工作中止 時 執行

                If My.Computer.FileSystem.FileExists(Output_FileName) = True Then
                    My.Computer.FileSystem.DeleteFile(Output_FileName)
                End If

                If MergeOutputFiles = True Then
                    If My.Computer.FileSystem.FileExists(Me(0, "OutputFile")) Then
                        My.Computer.FileSystem.DeleteFile(Me(0, "OutputFile"))
                    End If
                End If

                If Output_FormatTitle = ".mpeg" Then

                    If My.Computer.FileSystem.FileExists(Output_FileName) = True Then
                        My.Computer.FileSystem.DeleteFile(Output_FileName)
                    End If

                    If My.Computer.FileSystem.FileExists(Replace(Output_FileName, "", "")) = True Then
                        My.Computer.FileSystem.DeleteFile(Replace(Output_FileName, "", ""))
                    End If

                    If My.Computer.FileSystem.FileExists(Replace(Output_FileName, "", "")) = True Then
                        My.Computer.FileSystem.DeleteFile(Replace(Output_FileName, "", ""))
                    End If

                    If My.Computer.FileSystem.FileExists(Replace(Output_FileName, "", "")) = True Then
                        My.Computer.FileSystem.DeleteFile(Replace(Output_FileName, "", ""))
                    End If
                End If
            End If

            ' Every mode other than Wipe ends here, so the wipe below runs only when it is asked
            ' for explicitly.
            If ClearPart <> ClearTempPart.Wipe Then
                Exit Sub
            End If

            ' Wipe empties the shared parent folder under the startup path, including other runs'
            ' subfolders, but keeps the folder itself.
            Dim WipeFolder As String = Path.Combine(Application.StartupPath, My.Settings.TempFolder)

            For Each FileName As String In Directory.GetFiles(WipeFolder)
                My.Computer.FileSystem.DeleteFile(FileName)
            Next

            For Each FolderName As String In Directory.GetDirectories(WipeFolder)
                My.Computer.FileSystem.DeleteDirectory(FolderName, DeleteDirectoryOption.DeleteAllContents)
            Next

            ' When the startup path is flagged by IsUnicode, Create_TempFolder used the system
            ' temp base, so that parent folder is removed entirely.
            If IsUnicode(Application.StartupPath) Then
                My.Computer.FileSystem.DeleteDirectory(Path.Combine(Path.GetDirectoryName(Path.GetTempPath()), My.Settings.TempFolder), DeleteDirectoryOption.DeleteAllContents)
            End If

        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Returns one frame of the input as an in-memory image, or Nothing for images, slide shows, a
    ''' missing output file or any exception. TotalFrame is the frame count the tool is asked for,
    ''' and FrameSecond is the seek position.
    ''' </summary>
    Public Function GetScreenShot(ByVal InputType As InputTypeName, ByVal PathStr As String, ByVal TotalFrame As Long, ByVal FrameSecond As Double, Optional TitleNo As Integer = 0) As Drawing.Image

        Try
            Create_TempFolder()
            ' The MPlayer jpeg output directory is passed with forward slashes and quoted. It
            ' points at the folder just ensured by Create_TempFolder.
            Dim MPlayer_CMD_String As String = " -nosound -vo jpeg:outdir=""" & Replace(TempFolder, "\", "/", 1, -1, CompareMethod.Text) & """"

            Dim Collectins As String = ""
            Dim Temp_PathStr As String = PathStr

            ' A trailing backslash is dropped before quoting so the command-line parser does not
            ' read the closing quote as escaped.
            If Right(Temp_PathStr, 1) = "\" Then
                Temp_PathStr = Left(Temp_PathStr, Len(Temp_PathStr) - 1)
            End If

            Temp_PathStr = """" & Temp_PathStr & """"
            Dim Temp_InputType As InputTypeName = InputType

            Select Case Temp_InputType
                Case InputTypeName.IsVideo

                    Collectins = Path.Combine(TempFolder, MakeRandomeName(10) & ".jpg")
                    ' FFmpeg seeks to FrameSecond, given as HH:MM:SS, and writes the frames to one
                    ' randomly named jpg in the temp folder.
                    Run_PS2(FFmpeg, " -i """ & PathStr & """ -ss " & Convert_TimeSecToHHMMSS(FrameSecond, False) & " -frames " & TotalFrame.ToString & " -an """ & Collectins & """", ProcessReadLineMethod.ReadLine, False, True)

                Case InputTypeName.IsDVD

                    Run_PS2(MPlayer, " -dvd-device " & Temp_PathStr & " dvd://" & TitleNo.ToString & " -frames " & TotalFrame.ToString & " -ss " & FrameSecond.ToString & MPlayer_CMD_String, ProcessReadLineMethod.ReadLine, False, True)
                    ' MPlayer's jpeg output numbers the frames with eight digits, so frame 5 reads
                    ' "00000005.jpg".
                    Collectins = Path.Combine(TempFolder, String.Format("{0:00000000}", TotalFrame) & ".jpg")

                Case InputTypeName.IsAudio

                    Collectins = Path.Combine(TempFolder, MakeRandomeName(10) & ".jpg")
                    ' No seek is given. A file appears only if ffmpeg can produce an image from
                    ' the input; otherwise the existence check below returns Nothing.
                    Run_PS2(FFmpeg, " -i """ & PathStr & """ -an """ & Collectins & """", ProcessReadLineMethod.ReadLine, False, True)

                Case InputTypeName.IsImage

                    Return Nothing

                Case InputTypeName.IsBluray

                    Run_PS2(MPlayerBD, "" & Temp_PathStr & "" & TitleNo.ToString & "" & TotalFrame.ToString & "" & FrameSecond.ToString & "" & MPlayer_CMD_String, ProcessReadLineMethod.ReadLine, False, True)
                    Collectins = Path.Combine(TempFolder, String.Format("BDMV\STREAM\{0:00000}", TotalFrame) + ".m2ts")

                Case InputTypeName.IsSlideShow

                    Return Nothing

                Case InputTypeName.IsAnimatedGIF

                    ' An animated GIF is read in place from the user's path, which is why it is
                    ' never deleted below.
                    Collectins = PathStr

            End Select

            '輸出截圖
            If My.Computer.FileSystem.FileExists(Collectins) Then
                ' Drawing onto a new bitmap and disposing the source releases the file, which a
                ' bitmap loaded from a path keeps locked. That lets the file be deleted next.
                Dim SourceBitmap As New Drawing.Bitmap(Collectins)
                Dim ScreenShot As New Drawing.Bitmap(SourceBitmap.Width, SourceBitmap.Height)
                Drawing.Graphics.FromImage(ScreenShot).DrawImage(SourceBitmap, 0, 0)
                SourceBitmap.Dispose()

                ' For DVD and Blu-ray, every numbered frame file from 1 to TotalFrame is removed.
                ' With TotalFrame = 3 that is 00000001.jpg to 00000003.jpg. If TotalFrame exceeds
                ' the Integer range, CInt throws, and the catch returns Nothing.
                If InputType = InputTypeName.IsDVD Or InputType = InputTypeName.IsBluray Then

                    '檢查是否已存在圖片檔案  
                    Dim MaxFrame As Integer = CInt(TotalFrame)

                    For CurrentFrame As Integer = 1 To MaxFrame
                        If My.Computer.FileSystem.FileExists(Path.Combine(TempFolder, String.Format("{0:00000000}", CurrentFrame) & ".jpg")) Then
                            My.Computer.FileSystem.DeleteFile(Path.Combine(TempFolder, String.Format("{0:00000000}", CurrentFrame) & ".jpg"))
                        End If
                    Next

                ElseIf InputType <> InputTypeName.IsAnimatedGIF Then

                    If My.Computer.FileSystem.FileExists(Collectins) Then
                        My.Computer.FileSystem.DeleteFile(Collectins)
                    End If

                End If

                Return ScreenShot
            Else
                GetScreenShot = Nothing
            End If

        Catch ex As Exception
            LogsForm_Add(ex.Message & vbNewLine & "TempFilePath : " & PathStr & "", LogsSection.ErrorMsg)
            GetScreenShot = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Joins two media files into OutputFileName. It returns an empty string on success, or a
    ''' localized error message otherwise.
    ''' </summary>
    Public Function MergeMedia(ByVal InputFile_1 As String, ByVal InputFile_2 As String, ByVal OutputFileName As String _
                               , Optional ByVal DeleteInputFile As Boolean = False) As String

        Try

            Dim Temp_OutputFileName As String
            Dim InputFileName As String

            ' The merge first writes beside the target under a suffixed name. For example,
            ' C:\out\movie.mp4 becomes C:\out\movie_temp.mp4.
            Temp_OutputFileName = Path.Combine(Path.GetDirectoryName(OutputFileName), Path.GetFileNameWithoutExtension(OutputFileName) & "_temp" & Path.GetExtension(OutputFileName))

            '輸入目錄
            InputFileName = Path.Combine(Application.StartupPath, My.Settings.TempFolder & "_" & Trim(MakeRandomeName(10)) & ".ext")

            ' This is a list in ffmpeg concat format, one "file" line per input in playback order,
            ' in single quotes and with no byte-order mark, as ffmpeg reads it. The random name
            ' keeps the append mode from adding to an old list.
            Dim w As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(InputFileName, True, New System.Text.UTF8Encoding(False))

            w.WriteLine("file '" & InputFile_1 & "'")
            w.WriteLine("file '" & InputFile_2 & "'")
            w.Close()


            ' The inputs share one preset, so their streams are copied; -safe 0 lets the list
            ' name absolute paths.
            Run_PS2(FFmpeg, _
                    " -y -f concat -safe 0 -i """ & InputFileName _
                    & """ -c copy """ & Temp_OutputFileName _
                    & """", ProcessReadLineMethod.ReadLine, False, True)

            ' The concat list is removed whether or not the merge worked.
            If My.Computer.FileSystem.FileExists(InputFileName) Then
                My.Computer.FileSystem.DeleteFile(InputFileName)
            End If

            ' Inputs are deleted only once the merged output exists.
            If DeleteInputFile = True And My.Computer.FileSystem.FileExists(Temp_OutputFileName) Then

                If My.Computer.FileSystem.FileExists(InputFile_1) Then
                    My.Computer.FileSystem.DeleteFile(InputFile_1)
                End If

                If My.Computer.FileSystem.FileExists(InputFile_2) Then
                    My.Computer.FileSystem.DeleteFile(InputFile_2)
                End If

            End If

            ' Success is judged only by whether the temporary output exists. On failure, the
            ' process's error stream is logged.
            If My.Computer.FileSystem.FileExists(Temp_OutputFileName) = False Then
                LogsForm_Add("" & PS2.StandardError.ReadToEnd, LogsSection.ErrorMsg)
                MergeMedia = My.Resources.GlobalString.ConverterControl_MergeMedia_UnableToMergeVideoFiles & "" & My.Resources.GlobalString.ConverterControl_MergeMedia_AnUnexpectedErrorOccurred
            Else
                ' RenameFile takes only the new file name, so the result stays in the temporary
                ' output's directory. If a file with that name already exists the rename throws,
                ' and the catch returns the error message.
                My.Computer.FileSystem.RenameFile(Temp_OutputFileName, Path.GetFileName(OutputFileName))
                MergeMedia = ""
            End If

        Catch ex As Exception
            LogsForm_Add(ex.Message & "Merge Media() : ", LogsSection.ErrorMsg)

            ' The exception text is appended to the same localized prefix so the caller can show
            ' why the merge failed.
            MergeMedia = My.Resources.GlobalString.ConverterControl_MergeMedia_UnableToMergeVideoFiles & "" & ex.Message

            Exit Function

        End Try

    End Function


End Class
