' Packs finished output into disc formats and parses font settings. CreateISO copies a folder tree
' into a Joliet ISO image, and CreateBlurayMuxing writes a muxer meta file listing the numbered
' streams in TempFolder, then runs the muxer through Run_PS2. Both return an empty string on
' success, or a user-facing message after logging the exception text. SetFont turns a name, a size
' string and a "|"-separated style list into a Font, falling back to Arial 10 Regular. Dispose
' releases BW, BW2, PS and PS2 once.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports VideoConverterPro.MediaTools
Imports System.IO.Path
Imports System.IO
Imports MediaInfoDotNet
Imports System.ComponentModel
Imports System.Text
Imports LoadSubtitle_ASS_Subtitle
Imports System.Net.Mail
Imports VideoConverterPro.MainModule
Imports DiscUtils
Imports DiscUtils.Iso9660
Imports BurnLib

Partial Public Class ConverterControl
    Inherits EventArgs
    Implements IDisposable


    ''' <summary>
    ''' Each image path is the disk path with InputPath and one separator removed, so
    ''' "C:\Out\VIDEO_TS\A.VOB" under "C:\Out" becomes "VIDEO_TS\A.VOB". InputPath must therefore
    ''' have no trailing separator, or the first character of every name is cut.
    ''' </summary>
    Public Function CreateISO(ByVal InputPath As String, ByVal VolumeID As String, ByVal ISO_FilePath As String) As String
        Try

            Dim builder As CDBuilder = New CDBuilder
            ' Joliet adds long, Unicode file names alongside the plain ISO 9660 names.
            builder.UseJoliet = True
            builder.VolumeIdentifier = VolumeID

            ' All directories are added before any file, so every file's parent folder already
            ' exists in the image. Paths in the image are separated by "".
            For Each Folder As String In Directory.GetDirectories(InputPath, "*", SearchOption.AllDirectories)
                builder.AddDirectory(Folder.Substring(InputPath.Length + 1).Replace(Path.DirectorySeparatorChar, "\"c))
            Next
            For Each File As String In Directory.GetFiles(InputPath, "*.*", SearchOption.AllDirectories)
                ' Each file is logged before it is added, so if AddFile throws, the log shows the
                ' last file reached.
                LogsForm_Add(File.Substring(InputPath.Length + 1), LogsSection.ErrorMsg)
                builder.AddFile(File.Substring(InputPath.Length + 1).Replace(Path.DirectorySeparatorChar, "\"c), File)
            Next

            builder.UseJoliet = True
            ' Build writes the whole image at once, and any I/O failure here falls to the Catch
            ' below.
            builder.Build(ISO_FilePath)
            Return ""

        Catch ex As Exception
            LogsForm_Add(ex.Message + "Can not create ISO of input path: " + InputPath + "To VolumeID: " + VolumeID + "To ISO_Path: " + ISO_FilePath, LogsSection.ErrorMsg)
            Return My.Resources.GlobalString.ConverterControl_CreateISO_CanNotCreateISOFile + vbCrLf + ex.Message
        End Try

    End Function

    ''' <summary>
    ''' The first style token replaces the Regular default, and later tokens are ORed in; unknown
    ''' tokens are ignored. For "Bold | Italic", the trimmed parts "Bold" and "Italic" give Bold Or
    ''' Italic. Regular is zero, so ORing it changes nothing.
    ''' </summary>
    Private Function SetFont(ByVal FontName As String, ByVal FontSize As String, ByVal FontStyle As String) As Font
        Try

            Dim Style As System.Drawing.FontStyle = Drawing.FontStyle.Regular

            Dim FontTypeArray() As String = Split(FontStyle, "|")
            For i As Integer = 0 To UBound(FontTypeArray)

                Dim P As String = Trim(FontTypeArray(i))

                If P = "Bold" Then
                    If i = 0 Then Style = Drawing.FontStyle.Bold Else Style = Style Or Drawing.FontStyle.Bold
                ElseIf P = "Italic" Then
                    If i = 0 Then Style = Drawing.FontStyle.Italic Else Style = Style Or Drawing.FontStyle.Italic
                ElseIf P = "Regular" Then
                    If i = 0 Then Style = Drawing.FontStyle.Regular Else Style = Style Or Drawing.FontStyle.Regular
                ElseIf P = "Strikeout" Then
                    If i = 0 Then Style = Drawing.FontStyle.Strikeout Else Style = Style Or Drawing.FontStyle.Strikeout
                ElseIf P = "Underline" Then
                    If i = 0 Then Style = Drawing.FontStyle.Underline Else Style = Style Or Drawing.FontStyle.Underline
                End If
            Next
            ' CSng parses FontSize with the current culture, and text that is not a number throws
            ' into the fallback below.
            Return New Drawing.Font(FontName, CSng(FontSize), Style)
        Catch ex As Exception
            LogsForm_Add(ex.Message + "Can not create font with Font name: " + FontName + "FontSize: " + FontSize + "FontStyle: " + FontStyle, LogsSection.ErrorMsg)
            Return New Drawing.Font("Arial", 10, Drawing.FontStyle.Regular)
        End Try
    End Function

    ''' <summary>
    ''' Writes the muxer's meta file, bluray.muxing.txt in TempFolder, naming the streams Start wrote (Video0-<ext> to
    ''' Video<n>-<ext>, played one after the other), and runs the muxer with it to make the Blu-ray folder in
    ''' DestinationPath. Returns an empty string on success, or a user-facing message on failure.
    ''' </summary>
    Public Function CreateBlurayMuxing(ByVal DestinationPath As String) As String
        Try
            Dim TempMuxingFile As String = Path.Combine(TempFolder, "bluray.muxing.txt")
            ' The folder must exist before the writer opens the meta file inside it.
            If My.Computer.FileSystem.DirectoryExists(TempFolder) = False Then My.Computer.FileSystem.CreateDirectory(TempFolder)

            ' The first line holds the muxer options, and each later line names a codec, its
            ' source files and a track number.
            Dim MuxingText As String = "MUXOPT --no-pcr-on-video-pid --new-audio-pes --blu-ray --vbr --vbv-len=500"

            ' The meta file is written as UTF-8 and overwrites any earlier file of the same name.
            Dim Write2File As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(TempMuxingFile, False, System.Text.Encoding.UTF8)
            Dim BlurayMuxingTXT As String = ""

            Dim VideoExtention As String = LCase(MediaTools.GetFormatInfo(_Output_Format, "VideoExtention"))
            ' The loop runs from 0 through _Bluray_MovieCount inclusive. A count of 1 gives two
            ' quoted paths, Video0-<ext> and Video1-<ext>, joined by "+", so the muxer plays them
            ' one after the other.
            For i As Integer = 0 To _Bluray_MovieCount
                If BlurayMuxingTXT <> "" Then BlurayMuxingTXT = BlurayMuxingTXT + "+"
                BlurayMuxingTXT = BlurayMuxingTXT + """" + Path.Combine(TempFolder, "Video" + i.ToString + "-" + VideoExtention) + """"
            Next

            ' The same joined list feeds both the AVC video track 1 and the AC3 audio track 2, so
            ' each segment file must carry both streams.
            MuxingText = MuxingText + vbCrLf + "V_MPEG4/ISO/AVC, " + BlurayMuxingTXT + ", track=1" + vbCrLf + "A_AC3, " + BlurayMuxingTXT + ", track=2" + vbCrLf
            Write2File.Write(MuxingText)
            ' The writer is closed before the muxer starts, so the meta file is fully flushed when
            ' the muxer reads it.
            Write2File.Close()

            ' The meta file path and DestinationPath are each wrapped in quotes, so paths with
            ' spaces stay single arguments. A nonzero exit code counts as failure.
            Run_PS2(BlurayMux.ToString(), Chr(34) + TempMuxingFile + Chr(34) + " " + """" + DestinationPath + """", ProcessReadLineMethod.ReadLine, False, False)
            If PS2.ExitCode <> 0 Then Return My.Resources.GlobalString.ConverterControl_CreateBlurayMuxing_CannotCreateBluRayDisc + vbCrLf + DestinationPath
            Return ""
        Catch ex As Exception
            LogsForm_Add(ex.Message + " (CreateBlurayMuxing) " + DestinationPath, LogsSection.ErrorMsg)
            Return My.Resources.GlobalString.ConverterControl_CreateBlurayMuxing_CannotCreateBluRayDisc + vbCrLf + ex.Message
        End Try
    End Function
#Region "Myself Defined Event"

    Public Delegate Sub Converter_LogEventHandler(ByVal [Log] As String)

    Public Enum AspectRatioType
        Aspect_43 = 0
        Aspect_169 = 1
        Aspect_PanScan = 2
        Aspect_Auto = 3
    End Enum

    'Enum to define the ClearTemp range
    Public Enum ClearTempPart
        All = 0
        Folder = 1
        File = 2
        UnSuccessful = 3
        Wipe = 4
    End Enum

    Public Enum InputTypeName
        ''' <summary>
        ''' Undefined is -1, so it stays apart from every real input kind, which count up from 0.
        ''' </summary>
        Undefined = -1
        IsVideo = 0
        IsAudio = 1
        IsImage = 2
        IsDVD = 3
        IsBluray = 4
        IsSlideShow = 5
        IsAnimatedGIF = 6
        IsVCD = 7
    End Enum

    Public Enum ProcessReadLineMethod
        ReadLine = 1
        ReadToEnd = 2
    End Enum

    Public Enum RotationDegree
        None = 0
        Rotate90 = 1
        Rotate180 = 2
        Rotate270 = 3
        Flip = 4
        Mirror = 5
    End Enum

    Public Enum VideoBitrateQuality
        VideoQuality_SmallSize = 1
        VideoQuality_Standard = 2
        VideoQuality_High = 4
    End Enum

    Public Enum VideoBitrateUnit
        UnitShow_bps = 0
        UnitShow_kbps = 1
    End Enum

    Public Enum WebPlayerType
        SWF_Player = 0
        FLV_Player = 1
        F4V_Player = 2
        HTML5_Player = 3
    End Enum

#End Region


#Region "Destructor free unmanaged resource"


    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' The disposedValue guard makes a second Dispose call a no-op. Members are released only
        ' when disposing is True.
        If Not Me.disposedValue Then
            If disposing Then
                BW2.Dispose()
                BW.Dispose()

                PS.Dispose()
                PS2.Dispose()
            End If
        End If
        ' The flag is set even when disposing is False, so a later call releases nothing more.
        Me.disposedValue = True
    End Sub
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region


End Class
