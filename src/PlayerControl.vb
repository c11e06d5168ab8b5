' Runs an external MPlayer process that plays one media item inside a PictureBox, and also writes
' the frame list files that slideshows are played from. Load reads the item's data string through
' MediaTools, picks the executable, fills the properties from the stored edit values and checks
' that the source exists. Play turns those properties into a command line, starts the process with
' redirected streams, and then re-applies the live settings by assigning each property its own
' field. Property setters reach the running player through SendCommand, which writes slave
' commands to standard input and sends nothing while Status is Stopped, so values set before Play
' are only stored until Play applies them. GetCurrentPos reads the process output to track the
' position that Play resumes from when it restarts a running player.
Imports VideoConverterPro.My.Resources
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.IO

Public Class PlayerControl
    Implements IDisposable
    ''' <summary>
    ''' Both executables sit in the application folder; Load starts MPlayerBD for Blu-ray items and
    ''' MPlayer for every other type.
    ''' </summary>
    Private MPlayer As String
    Private MPlayerBD As String
    ''' <summary>
    ''' The player process. Load replaces it with a new, unstarted Process, Play starts it (stopping
    ''' the previous run first), and Dispose releases it. Standard input carries the slave commands
    ''' and standard output feeds GetCurrentPos.
    ''' </summary>
    Private ps As Process
    Private PlayCanvas As PictureBox
    ''' <summary>
    ''' The item data string passed to Load; every GetMediaInfo lookup in Load and Play reads from
    ''' it, so it must stay unchanged between Load and Play.
    ''' </summary>
    Private MediaInfo_Data As String
    Private MediaInfo_Type As MediaTools.M_MediaType
    ''' <summary>
    ''' Length in seconds worked out by Load, with a reported -1 turned into 0.
    ''' </summary>
    Private MediaInfo_Length As Double
    ''' <summary>
    ''' Set by GetCurrentPos and reset to 0 by StopPlayer; Play passes it as the start time when it
    ''' restarts a player that is playing or paused.
    ''' </summary>
    Private MediaInfo_PlayCurrentPosition As Double
    ''' <summary>
    ''' Remembered by SetImageSizeMode so that Play can apply the same mode again to the next image,
    ''' slideshow or GIF.
    ''' </summary>
    Private MediaInfo_ImageSizeMode As ImageSize
    Private Slideshow_BackgroundImages As slideshowimg.Images
    ''' <summary>
    ''' Holds " -wid " plus the PictureBox window handle, built in Load; Play adds it to every video
    ''' command line so the picture is drawn inside the canvas.
    ''' </summary>
    Private CanvasWnd As String

    ''' <summary>
    ''' Stopped is the state in which SendCommand drops every command; Play sets Playing, StopPlayer
    ''' sets Stopped and Pause switches between Playing and Paused.
    ''' </summary>
    Public Enum PlayStatus
        Playing
        Paused
        Stopped
    End Enum

    Public Enum VideoDrivers
        Null = -1
        OpenGL
        DirectX
        Direct3D
        PNG_File
        JPEG_File
        TGA_File
        PNM_File
        GIF89a_File
    End Enum

    Public Enum AudioDrivers
        Null = -1
        Win32
        DSound
        PCM
    End Enum

    Public Enum ImageSize
        ActualSize
        FitToWindow
    End Enum

    Public Enum SpeedMode
        Low
        Normal
        Fast
    End Enum

    Public Enum ChannelsType
        Stereo
        Mono
        Karaoke
        ExtraStereo
    End Enum

    Public Enum AspectRatioType
        Aspect_43
        Aspect_169
        Aspect_PanScan
        Aspect_Auto
    End Enum

    Public Enum RotationDegree
        None
        Rotate90
        Rotate180
        Rotate270
        Flip
        Mirror
    End Enum
    Private _Brightness As Integer
    Public Property Brightness() As Integer
        Get
            Return _Brightness
        End Get
        Set(ByVal Value As Integer)
            ' The first command moves the value by minus the stored amount, and the second moves
            ' it by Value; with the trailing 0 both are relative steps. From 10 to 30 this sends
            ' -10 and then 30, so the net shift is +20 and the player ends on 30.
            SendCommand("brightness " & -CDbl(_Brightness.ToString) & " 0")
            SendCommand("brightness " & Value.ToString & " 0")
            _Brightness = Value
        End Set
    End Property
    Private _Contrast As Integer
    Public Property Contrast() As Integer
        Get
            Return _Contrast
        End Get
        Set(ByVal Value As Integer)
            ' Unlike Brightness, the second command here ends in 1, so it sets Value as an
            ' absolute contrast after the relative step back.
            SendCommand("contrast " & -CDbl(_Contrast.ToString) & " 0")
            SendCommand("contrast " & Value.ToString & " 1")
            _Contrast = Value
        End Set
    End Property
    Private _Hue As Integer
    Public Property Hue() As Integer
        Get
            Return _Hue
        End Get
        Set(ByVal Value As Integer)
            ' Same two-step pattern as Contrast: a relative step back by the old hue, then an
            ' absolute set to Value.
            SendCommand("hue " & -CDbl(_Hue.ToString) & " 0")
            SendCommand("hue " & Value.ToString & " 1")
            _Hue = Value
        End Set
    End Property
    Private _Saturation As Integer
    Public Property Saturation() As Integer
        Get
            Return _Saturation
        End Get
        Set(ByVal Value As Integer)
            ' Same two-step pattern as Contrast, applied to saturation.
            SendCommand("saturation " & -CDbl(_Saturation.ToString) & " 0")
            SendCommand("saturation " & Value.ToString & " 1")
            _Saturation = Value
        End Set
    End Property
    Private _Gamma As Integer
    Public Property Gamma() As Integer
        Get
            Return _Gamma
        End Get
        Set(ByVal Value As Integer)
            ' Same relative pattern as Brightness: both commands end in 0, giving a net move from
            ' the old gamma to Value.
            SendCommand("gamma " & -CDbl(_Gamma.ToString) & " 0")
            SendCommand("gamma " & Value.ToString & " 0")
            _Gamma = Value
        End Set
    End Property
    Private _Volume As Integer
    Public Property Volume() As Integer
        Get
            Return _Volume
        End Get
        Set(ByVal Value As Integer)
            ' Sets the absolute volume on a running player; at start-up Play passes the stored
            ' value as -volume instead.
            SendCommand("volume " & Value.ToString & " 1")
            _Volume = Value
        End Set
    End Property
    ''' <summary>
    ''' -1 (the constructor's value) adds no -loop argument; any other value is passed to Play as
    ''' -loop followed by that number.
    ''' </summary>
    Private _PlayLoop As Integer
    Public Property PlayLoop() As Integer
        Get
            Return _PlayLoop
        End Get
        Set(ByVal Value As Integer)
            _PlayLoop = Value
        End Set
    End Property
    ''' <summary>
    ''' Read only by Play, which adds the pp=fd video filter, so a change shows only after the next
    ''' Play or Refresh.
    ''' </summary>
    Private _Deinterlace As Boolean
    Public Property Deinterlace() As Boolean
        Get
            Return _Deinterlace
        End Get
        Set(ByVal Value As Boolean)
            _Deinterlace = Value
        End Set
    End Property
    Private _Mute As Boolean
    Public Property Mute() As Boolean
        Get
            Return _Mute
        End Get
        Set(ByVal Value As Boolean)
            ' The mute command toggles the player's state whatever Value is; _Mute records the
            ' requested state, which Play turns into -volume 0 at start-up.
            SendCommand("pausing_keep_force mute")
            _Mute = Value
        End Set
    End Property
    Private _AudioEqualizer As String
    Public Property AudioEqualizer() As String
        Get
            Return _AudioEqualizer
        End Get
        Set(ByVal Value As String)
            ' An empty value, or none stored on the row ("N/A"), removes the equalizer instead of
            ' adding an empty one.
            If Value = "N/A" Then Value = ""
            If Value = "" Then
                SendCommand("pausing_keep af_del equalizer")
            Else
                SendCommand("pausing_keep af_add equalizer=" & Value.ToString)
            End If
            _AudioEqualizer = Value
        End Set
    End Property
    ''' <summary>
    ''' Appended as given to the -vf chain in Play; any eq2= entry in it also overwrites Brightness,
    ''' Contrast and Saturation there.
    ''' </summary>
    Private _VideoFilter As String
    Public Property VideoFilter() As String
        Get
            Return _VideoFilter
        End Get
        Set(ByVal Value As String)
            _VideoFilter = Value
        End Set
    End Property
    ''' <summary>
    ''' Cleared by every Load; when not empty, Play passes it after -af.
    ''' </summary>
    Private _AudioFilter As String
    Public Property AudioFilter() As String
        Get
            Return _AudioFilter
        End Get
        Set(ByVal Value As String)
            _AudioFilter = Value
        End Set
    End Property
    Private _Channels As ChannelsType
    Public Property Channels() As ChannelsType
        Get
            Return _Channels
        End Get
        Set(ByVal Value As ChannelsType)
            ' The three channel filters are removed first, so only the one added below is active
            ' after a change.
            SendCommand("pausing_keep af_del pan,channels,extrastereo")
            Select Case Value
                Case PlayerControl.ChannelsType.Stereo
                    ' pan=2:1:0:0:1 keeps two output channels and maps each input straight to its
                    ' own output, giving plain stereo.
                    SendCommand("pausing_keep af_add pan=2:1:0:0:1")
                Case PlayerControl.ChannelsType.Mono
                    SendCommand("pausing_keep af_add channels=1")
                Case PlayerControl.ChannelsType.Karaoke
                    SendCommand("pausing_keep af_add channels=2")
                Case PlayerControl.ChannelsType.ExtraStereo
                    SendCommand("pausing_keep af_add extrastereo=6")
            End Select
            _Channels = Value
        End Set
    End Property
    Private _Speed As SpeedMode
    Public Property Speed() As SpeedMode
        Get
            Return _Speed
        End Get
        Set(ByVal Value As SpeedMode)
            ' Low plays at 0.75 times normal speed, Fast at 1.25 times; the pausing_keep prefix
            ' leaves a paused player paused.
            Select Case Value
                Case PlayerControl.SpeedMode.Low
                    SendCommand("pausing_keep speed_set 0.75")
                Case PlayerControl.SpeedMode.Normal
                    SendCommand("pausing_keep speed_set 1.0")
                Case PlayerControl.SpeedMode.Fast
                    SendCommand("pausing_keep speed_set 1.25")
            End Select
            _Speed = Value
        End Set
    End Property
    Private _Status As PlayStatus
    Public Property Status() As PlayStatus
        Get
            Return _Status
        End Get
        Set(ByVal Value As PlayStatus)
            _Status = Value
        End Set
    End Property
    ''' <summary>
    ''' Stored only; Play turns it into a -vf rotate, flip or mirror entry, so a change needs a
    ''' restart through Refresh.
    ''' </summary>
    Private _Rotation As RotationDegree
    Public Property Rotate() As RotationDegree
        Get
            Return _Rotation
        End Get
        Set(ByVal Value As RotationDegree)
            _Rotation = Value
        End Set
    End Property
    Private _AudioTrackFile As String
    Public Property AudioTrack() As String
        Get
            Return _AudioTrackFile
        End Get
        Set(ByVal Value As String)
            ' No added track: the editor passes "", a row without one reads "N/A".
            If Value = "" Or Value = "N/A" Then
                _AudioTrackFile = ""
                Exit Property
            End If
            ' The path is wrapped in quotes because Play puts it directly on the command line,
            ' where a space would split it.
            _AudioTrackFile = """" & Value & """"
        End Set
    End Property
    ''' <summary>
    ''' Set through SelectAudio ("No Audio"); Play then adds -nosound, leaves out -volume and
    ''' -audiofile, and skips re-applying the audio settings.
    ''' </summary>
    Private _NoAudioTrack As Boolean
    Public Property NoAudioTrack() As Boolean
        Get
            Return _NoAudioTrack
        End Get
        Set(ByVal Value As Boolean)
            _NoAudioTrack = Value
        End Set
    End Property
    Private _SubtitleFile As String
    Public Property SubtitleFile() As String
        Get
            Return _SubtitleFile
        End Get
        Set(ByVal Value As String)
            ' No added file: the editor passes "", a row without one reads "N/A".
            If Value = "" Or Value = "N/A" Then
                _SubtitleFile = ""
                Exit Property
            End If
            ' Quoted for the same command-line reason as AudioTrack.
            _SubtitleFile = """" & Value & """"
        End Set
    End Property
    Private _SubtitlePos As Integer
    Public Property SubtitlePos() As Integer
        Get
            Return _SubtitlePos
        End Get
        Set(ByVal Value As Integer)
            ' Relative sub_pos steps: back by the old position, then forward by Value.
            SendCommand("sub_pos " & -CDbl(_SubtitlePos.ToString))
            SendCommand("sub_pos " & Value.ToString)
            _SubtitlePos = Value
        End Set
    End Property
    Private _SubtitleFontSize As Integer
    ''' <summary>
    ''' The property is Double but the field is Integer, so Visual Basic rounds half to even on
    ''' assignment: 1.5 is stored as 2 and 2.5 as 2, and the getter returns only whole numbers.
    ''' </summary>
    Public Property SubtitleFontSize() As Double
        Get
            Return _SubtitleFontSize
        End Get
        Set(ByVal Value As Double)
            ' Same two relative steps as SubtitlePos, applied to the subtitle scale.
            SendCommand("sub_scale " & -CDbl(_SubtitleFontSize.ToString))
            SendCommand("sub_scale " & Value.ToString)
            _SubtitleFontSize = Value
        End Set
    End Property
    Private _SubtitleFont As String
    Public Property SubtitleFont() As String
        Get
            Return _SubtitleFont
        End Get
        Set(ByVal Value As String)
            ' No font stored on the row reads "N/A": no -subfont, as for an empty one.
            If Value = "" Or Value = "N/A" Then
                _SubtitleFont = ""
                Exit Property
            End If
            ' Quoted so that Play can place it after -subfont as a single argument.
            _SubtitleFont = """" & Value & """"
        End Set
    End Property
    Private _NoSubtitle As Boolean
    Public Property NoSubtitle() As Boolean
        Get
            Return _NoSubtitle
        End Get
        Set(ByVal Value As Boolean)
            _NoSubtitle = Value
        End Set
    End Property
    ''' <summary>
    ''' Play re-applies this after start-up unless there is no audio track; the editor value is
    ''' divided by 10 for the volume filter.
    ''' </summary>
    Private _VolumeFilter As Integer
    Public Property VolumeFilter() As Integer
        Get
            Return _VolumeFilter
        End Get
        Set(ByVal Value As Integer)
            ' The old volume filter is removed before the new one is added; a value of 50 adds
            ' volume=5:1.
            SendCommand("af_del volume")
            SendCommand("pausing_keep_force af_add volume=" & (Value / 10).ToString & ":1")

            _VolumeFilter = Value
        End Set
    End Property
    Private _Crop As String
    Public Property Crop() As String
        Get
            Return _Crop
        End Get
        Set(ByVal Value As String)
            _Crop = Value
        End Set
    End Property
    Private _AspectRatio As AspectRatioType
    Public Property AspectRatio() As AspectRatioType
        Get
            Return _AspectRatio
        End Get
        Set(ByVal Value As AspectRatioType)
            ' Pan-and-scan and the ratio are reset (to the movie's own) before the new ratio. Auto
            ' sends only these resets.
            SendCommand("pausing_keep panscan 0 1")
            SendCommand("pausing_keep_force switch_ratio -1")
            Select Case Value
                Case AspectRatioType.Aspect_43
                    SendCommand("pausing_keep switch_ratio 1.3333")
                Case AspectRatioType.Aspect_169
                    SendCommand("pausing_keep switch_ratio 1.7778")
                Case AspectRatioType.Aspect_PanScan
                    SendCommand("pausing_keep panscan 1 1")
            End Select
            _AspectRatio = Value
        End Set
    End Property
    ''' <summary>
    ''' Load resets this to OpenGL for every item, so a different driver must be set after Load and
    ''' before Play.
    ''' </summary>
    Private _VideoOutputDriver As VideoDrivers
    Public Property VideoOutputDriver() As VideoDrivers
        Get
            Return _VideoOutputDriver
        End Get
        Set(ByVal Value As VideoDrivers)

            _VideoOutputDriver = Value
        End Set
    End Property
    ''' <summary>
    ''' Load resets this to Win32 for every item; Play turns it into the -ao argument.
    ''' </summary>
    Private _AudioOutputDriver As AudioDrivers
    Public Property AudioOutputDriver() As AudioDrivers
        Get
            Return _AudioOutputDriver
        End Get
        Set(ByVal Value As AudioDrivers)
            _AudioOutputDriver = Value
        End Set
    End Property
    Private _CPUThreads As Integer
    Public Property CPUThreads() As Integer
        Get
            Return _CPUThreads
        End Get
        Set(ByVal Value As Integer)
            _CPUThreads = Value
        End Set
    End Property
    Private _SelectAudio As String
    Public Property SelectAudio() As String
        Get
            Return _SelectAudio
        End Get
        Set(ByVal Value As String)
            ' The value is stored first, so Play can re-send it after a restart by assigning
            ' _SelectAudio back.
            _SelectAudio = Value
            If Value = "No Audio" Then
                NoAudioTrack = True
            Else
                NoAudioTrack = False
            End If
            ' "Auto" leaves the player's own choice and "No Audio" is handled by -nosound, so only
            ' a specific track id is sent as switch_audio.
            If Value <> "Auto" And Value <> "No Audio" Then
                SendCommand("switch_audio " & Value)
            End If
        End Set
    End Property
    Private _SelectSubtitle As String
    Public Property SelectSubtitle() As String
        Get
            Return _SelectSubtitle
        End Get
        Set(ByVal Value As String)
            ' "No Subtitle" switches on NoSubtitle, which makes Play leave out every subtitle
            ' argument.
            _SelectSubtitle = Value
            If Value = "No Subtitle" Then
                NoSubtitle = True
            Else
                NoSubtitle = False
            End If
            ' As with SelectAudio, only a value other than "Auto" and "No Subtitle" is sent to the
            ' player, as sub_select.
            If Value <> "Auto" And Value <> "No Subtitle" Then
                SendCommand("sub_select " & Value)
            End If
            ' The external file loaded with -sub is shown by turning subtitle visibility on.
            If Value = "<External Subtitle>" Then
                SendCommand("sub_visibility 1")
            End If

        End Set
    End Property
    ''' <summary>
    ''' Set by Load: the source path for files, the current title for DVDs, the FILENAME_ID value
    ''' for Blu-ray and the literal SLIDESHOW_DATA for slideshows. Play uses it as the file
    ''' argument, the disc title or the slideshow list.
    ''' </summary>
    Private _MediaFile As String
    Public Property MediaFile() As String
        Get
            Return _MediaFile
        End Get
        Set(ByVal Value As String)
            _MediaFile = Value
        End Set
    End Property
    ''' <summary>
    ''' Frame width and height passed to -mf for slideshows; Load reads them from the item data, and
    ''' Val gives 0 when none is stored.
    ''' </summary>
    Private _SlideShowWidth As Integer
    Public Property SlideShowWidth() As Integer
        Get
            Return _SlideShowWidth
        End Get
        Set(ByVal Value As Integer)
            _SlideShowWidth = Value
        End Set
    End Property
    Private _SlideShowHeight As Integer
    Public Property SlideShowHeight() As Integer
        Get
            Return _SlideShowHeight
        End Get
        Set(ByVal Value As Integer)
            _SlideShowHeight = Value
        End Set
    End Property
    Private _SlideShowFPS As Double
    Public Property SlideShowFPS() As Double
        Get
            Return _SlideShowFPS
        End Get
        Set(ByVal Value As Double)
            _SlideShowFPS = Value
        End Set
    End Property
    ''' <summary>
    ''' Only sets defaults; nothing is started until Load and Play. The canvas passed in is kept for
    ''' the window handle, the images and the size mode.
    ''' </summary>
    Sub New(ByVal PlayCanvasControl As PictureBox)
        MPlayer = My.Application.Info.DirectoryPath & "\mplayer.exe"
        MPlayerBD = My.Application.Info.DirectoryPath & "\mplayer_bd.exe"
        ps = Nothing
        MediaInfo_Data = ""
        MediaInfo_Type = MediaTools.M_MediaType.MediaType_Unkown
        MediaInfo_Length = 0
        MediaInfo_PlayCurrentPosition = 0
        _MediaFile = ""
        _Status = PlayStatus.Stopped
        ' -1 means no looping argument is added.
        _PlayLoop = -1
        _Rotation = RotationDegree.None
        _AudioTrackFile = ""
        _NoAudioTrack = False
        _SubtitleFile = ""
        _SubtitleFont = ""
        _SelectSubtitle = ""
        _NoSubtitle = False
        _VolumeFilter = 0
        _Crop = ""
        _SelectAudio = ""
        _VideoFilter = ""
        _AudioFilter = ""
        _AudioEqualizer = ""
        _Brightness = 0
        _Contrast = 0
        _Hue = 0
        _Saturation = 0
        _Gamma = 0
        ' 100 is the start-up volume that Play passes as -volume unless muted.
        _Volume = 100
        _Deinterlace = False
        _Mute = False
        _Speed = SpeedMode.Normal
        _Channels = ChannelsType.Stereo
        _AspectRatio = AspectRatioType.Aspect_Auto
        ' Fit-to-window is the size mode for images until SetImageSizeMode changes it.
        MediaInfo_ImageSizeMode = ImageSize.FitToWindow
        _SlideShowWidth = 0
        _SlideShowHeight = 0
        _SlideShowFPS = 0
        _CPUThreads = 0
        _SubtitlePos = 0
        _SubtitleFontSize = 0
        _VideoOutputDriver = VideoDrivers.OpenGL
        _AudioOutputDriver = AudioDrivers.Win32
        ' Built-in background images that CreateSlideshowVideo looks up by name when a background
        ' is not a file on disk.
        Slideshow_BackgroundImages = New slideshowimg.Images
        CanvasWnd = ""

        Try
            PlayCanvas = PlayCanvasControl

        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(ex.Message & ": PlayerControl.vb->New", LogsSection.ErrorMsg)
        End Try

    End Sub

    ''' <summary>
    ''' Play finds the player running, takes the last parsed position and restarts there, so
    ''' settings that only go on the command line (filters, rotation, deinterlace) take effect.
    ''' </summary>
    Public Sub Refresh()

        Play()

    End Sub
    ''' <summary>
    ''' Mode 2 makes the seek absolute, so TimePos is read as seconds from the start, not as a step
    ''' from the current position.
    ''' </summary>
    Public Sub Seek(ByVal TimePos As String)
        Try
            SendCommand("seek " & TimePos & " 2")
        Catch ex As Exception
            LogsForm_Add(ex.Message & ": " & ", PlayerControl.vb->Seek", LogsSection.ErrorMsg)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the length Load worked out, without asking the player.
    ''' </summary>
    Function Length() As Double
        Try
            Length = MediaInfo_Length
        Catch ex As Exception
            LogsForm_Add(ex.Message & ": PlayerControl.vb->Length", LogsSection.ErrorMsg)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Returns the command line of the last Play, or "" with a log entry when there is no process
    ''' yet.
    ''' </summary>
    Function GetParameters() As String
        Try
            Return ps.StartInfo.Arguments
        Catch ex As Exception
            LogsForm_Add(ex.Message & ": PlayerControl.vb->GetParameters", LogsSection.ErrorMsg)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' ReadLine waits until the player writes a full line, so the caller waits as well while
    ''' nothing is being printed.
    ''' </summary>
    Function GetProcessOutputLine() As String
        Try
            Return ps.StandardOutput.ReadLine
        Catch ex As Exception
            LogsForm_Add(ex.Message & ": PlayerControl.vb->GetProcessOutputLine", LogsSection.ErrorMsg)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Reads one status line and returns the larger of the audio and video positions, whole seconds
    ''' only. The result is also kept for Play to resume from; 0 is returned when neither marker is
    ''' present or the read fails.
    ''' </summary>
    Function GetCurrentPos() As Double
        Dim OutputData As String
        Dim AudioPosition As Double
        Dim VideoPosition As Double
        Dim PlayPosition As Double
        Try
            OutputData = GetProcessOutputLine()
            VideoPosition = 0
            PlayPosition = 0
            'AUDIO
            If InStr(OutputData, "A:") <> 0 Then
                ' Takes the text after "A:", trims it and keeps the part before the first dot. For
                ' "A:  12.3 V:  12.4" this gives "12", so 12 seconds.
                AudioPosition = Val(Split(Trim(OutputData.Substring(OutputData.IndexOf("A:") + 2)), ".", -1, CompareMethod.Text)(0))
            Else
                AudioPosition = 0
            End If
            'VIDEO
            If InStr(OutputData, "V:") <> 0 Then
                VideoPosition = Val(Split(Trim(OutputData.Substring(OutputData.IndexOf("V:") + 2)), ".", -1, CompareMethod.Text)(0))
            End If
            ' The larger of the two positions wins, so an audio-only line (video 0) or a
            ' video-only line still gives a position.
            If AudioPosition > VideoPosition Then
                PlayPosition = AudioPosition
            Else
                PlayPosition = VideoPosition
            End If
            GetCurrentPos = PlayPosition
            MediaInfo_PlayCurrentPosition = PlayPosition
        Catch ex As Exception
            LogsForm_Add(ex.Message & ": PlayerControl.vb->GetCurrentPos", LogsSection.ErrorMsg)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' True also when ps is Nothing or was never started, because the property then throws and the
    ''' catch returns True.
    ''' </summary>
    Function HasExited() As Boolean
        Try
            Return ps.HasExited
        Catch ex As Exception
            Return True
        End Try
    End Function

    ''' <summary>
    ''' Commands are sent only while a player is playing or paused and its process is still running;
    ''' otherwise they are dropped without notice, which lets setters run before Play as plain
    ''' stores.
    ''' </summary>
    Sub SendCommand(ByVal cmd As String)
        If Status <> PlayStatus.Stopped Then
            Try
                If ps IsNot Nothing Then
                    If Not ps.HasExited Then
                        ' The player reads one slave command per line, so each command is ended
                        ' with a newline.
                        ps.StandardInput.Write(cmd & vbNewLine)
                    End If
                End If

            Catch ex As Exception
                LogsForm_Add(ex.Message & ": PlayerControl.vb->SendCommand", LogsSection.ErrorMsg)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Prepares a new process for one item and fills the properties from its stored edits. Returns
    ''' False, after a message, when the source path or folder is missing, the type is unknown, or
    ''' any step throws; Play must not be called after a False.
    ''' </summary>
    Function Load(ByVal FileData As String) As Boolean
        Try
            Dim SourceFile As String
            Dim RotationText As String
            Dim AspectRatioText As String
            Dim AudioChannels As String
            ' A new process object for each item; the previous one is replaced but not disposed
            ' here.
            ps = New Process
            ps.StartInfo.ErrorDialog = False
            ' Shell execute must be off for standard input and output to be redirected, and those
            ' two streams carry the commands and the position lines.
            ps.StartInfo.UseShellExecute = False
            ps.StartInfo.RedirectStandardInput = True
            ps.StartInfo.RedirectStandardOutput = True
            ps.StartInfo.CreateNoWindow = True
            MediaInfo_Data = FileData
            MediaInfo_Type = MediaTools.GetMediaType(MediaInfo_Data)

            If MediaInfo_Type = MediaTools.M_MediaType.MediaType_BD Then
                ps.StartInfo.FileName = MPlayerBD
            Else
                ps.StartInfo.FileName = MPlayer
            End If
            ' The handle is taken at Load time, so the canvas must already have its window handle
            ' when Load runs.
            CanvasWnd = " -wid " & CStr(PlayCanvas.Handle.ToInt32)
            ' Drivers, thread count and audio filter are reset for every item, so values set
            ' before Load are lost.
            VideoOutputDriver = VideoDrivers.OpenGL
            AudioOutputDriver = AudioDrivers.Win32
            CPUThreads = 4
            AudioFilter = ""

            ' Unrecognised rotation text leaves Rotate as it was for the previous item. The same
            ' holds for channels and aspect ratio below. No stored value ("N/A") is the default.
            RotationText = MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.EDIT_ROTATION)
            If RotationText = "90" Then
                Rotate = RotationDegree.Rotate90
            ElseIf RotationText = "270" Then
                Rotate = RotationDegree.Rotate270
            ElseIf RotationText = "180" Then
                Rotate = RotationDegree.Rotate180
            ElseIf RotationText = "Flip" Then
                Rotate = RotationDegree.Flip
            ElseIf RotationText = "Mirror" Then
                Rotate = RotationDegree.Mirror
            ElseIf RotationText = "None" Or RotationText = "N/A" Then
                Rotate = RotationDegree.None
            End If

            ' An unrecognised value leaves the previous item's setting in place; "N/A" gives
            ' stereo.
            AudioChannels = MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.EDIT_AUDIO_CHANNELS)
            If AudioChannels = "Stereo" Or AudioChannels = "N/A" Then
                Channels = PlayerControl.ChannelsType.Stereo
            ElseIf AudioChannels = "Mono" Then
                Channels = PlayerControl.ChannelsType.Mono
            ElseIf AudioChannels = "Karaoke" Then
                Channels = PlayerControl.ChannelsType.Karaoke
            ElseIf AudioChannels = "Extra Stereo" Then
                Channels = PlayerControl.ChannelsType.ExtraStereo
            End If

            AspectRatioText = MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.EDIT_ASPECT_RATIO)
            If AspectRatioText = "16:9" Then
                AspectRatio = AspectRatioType.Aspect_169
            ElseIf AspectRatioText = "PanScan" Then
                AspectRatio = AspectRatioType.Aspect_PanScan
            ElseIf AspectRatioText = "4:3" Then
                AspectRatio = AspectRatioType.Aspect_43
            ElseIf AspectRatioText = "Auto" Or AspectRatioText = "N/A" Then
                AspectRatio = AspectRatioType.Aspect_Auto
            End If

            ' Each case sets the length, the MediaFile argument and a placeholder picture on the
            ' canvas. Slideshows get no placeholder and unknown types clear the picture.
            Select Case MediaInfo_Type
                Case MediaTools.M_MediaType.MediaType_Unkown
                    MediaInfo_Length = 0
                    PlayCanvas.BackColor = Color.Black
                    MediaFile = MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.SOURCE_MEDIA_PATH)
                    PlayCanvas.Image = Nothing
                Case MediaTools.M_MediaType.MediaType_VIDEO
                    MediaInfo_Length = Val(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.LENGTH))
                    MediaFile = MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.SOURCE_MEDIA_PATH)
                    PlayCanvas.BackColor = Color.Black
                    PlayCanvas.Image = My.Resources.player_sign_video
                Case MediaTools.M_MediaType.MediaType_AUDIO
                    MediaInfo_Length = Val(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.LENGTH))
                    MediaFile = MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.SOURCE_MEDIA_PATH)
                    PlayCanvas.BackColor = Color.Black
                    PlayCanvas.Image = My.Resources.player_sign_audio
                Case MediaTools.M_MediaType.MediaType_IMAGE
                    MediaInfo_Length = Val(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.LENGTH))
                    MediaFile = MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.SOURCE_MEDIA_PATH)
                    PlayCanvas.BackColor = Color.Black
                    PlayCanvas.Image = My.Resources.player_sign_image
                Case MediaTools.M_MediaType.MediaType_DVD
                    ' The DVD length is looked up for the title number stored as the current
                    ' title, and that same title number becomes MediaFile.
                    MediaInfo_Length = Val(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.DVD_TITLE_LENGTH, MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.DVD_CURRENT_TITLE)))
                    MediaFile = MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.DVD_CURRENT_TITLE)
                    PlayCanvas.BackColor = Color.Black
                    PlayCanvas.Image = My.Resources.player_sign_dvd
                Case MediaTools.M_MediaType.MediaType_BD
                    MediaInfo_Length = Val(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.BLURAY_TITLE_LENGTH, MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.BLURAY_CURRENT_TITLE)))
                    MediaFile = MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.FILENAME_ID)
                    PlayCanvas.BackColor = Color.Black
                    PlayCanvas.Image = My.Resources.player_sign_bluray
                Case MediaTools.M_MediaType.MediaType_SlideShow
                    ' Slideshow length is images times seconds per image: 10 images at 3 seconds
                    ' give 30.
                    MediaInfo_Length = Val(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_COUNT)) * Val(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_TIME))
                    MediaFile = "SLIDESHOW_DATA"
                    PlayCanvas.BackColor = Color.Black
                Case MediaTools.M_MediaType.MediaType_AnimatedGIF
                    MediaInfo_Length = Val(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.LENGTH))
                    MediaFile = MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.SOURCE_MEDIA_PATH)
                    PlayCanvas.BackColor = Color.Black
                    PlayCanvas.Image = My.Resources.player_sign_image
            End Select

            ' While Status is Stopped these setters only store values; after Play starts they are
            ' sent again.
            Speed = SpeedMode.Normal
            ' Val turns "N/A" or any text without a leading number into 0, so an unedited item
            ' gets neutral values.
            Brightness = Val(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.EDIT_ADJUST_BRIGHTNESS))
            Contrast = Val(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.EDIT_ADJUST_CONTRAST))
            Saturation = Val(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.EDIT_ADJUST_SATURATION))
            VolumeFilter = Val(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.EDIT_AUDIO_VOLUME))
            ' The stored filter name is mapped to a filter string; Visual Basic copies the out
            ' value back through the VideoFilter setter, and a missing name gives Nothing, which
            ' the string comparisons in Play treat as "".
            MediaTools.Dictionary_FilterValue.TryGetValue(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.EDIT_VIDEO_FILTER), VideoFilter)

            ' The editor stores "1" or "0"; an unedited item has none ("N/A"), which reads as False.
            Deinterlace = GetBoolean(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.EDIT_DEINTERLACE))

            ' Crop is kept as width:height:left:top; an unedited item gives "0:0:0:0", which Play
            ' treats as no crop.
            Crop = Val(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.EDIT_CROP_WIDTH)) & ":" & Val(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.EDIT_CROP_HEIGHT)) & ":" & Val(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.EDIT_CROP_LEFT)) & ":" & Val(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.EDIT_CROP_TOP))

            AudioEqualizer = MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.EDIT_AUDIO_EQ_VALUE)

            SlideShowWidth = CInt(Val(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.SLIDESHOW_WIDTH)))
            SlideShowHeight = CInt(Val(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.SLIDESHOW_HEIGHT)))
            SlideShowFPS = Val(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.SLIDESHOW_FPS))

            ' A length of -1 is shown as 0.
            If MediaInfo_Length = -1 Then
                MediaInfo_Length = 0
            End If

            ' Images and slideshows are not checked here. Discs must be an existing .iso file or
            ' an existing folder, and every other type must be an existing file.
            SourceFile = MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.ORIGINAL_MEDIA_PATH)
            Select Case MediaInfo_Type
                Case MediaTools.M_MediaType.MediaType_IMAGE, MediaTools.M_MediaType.MediaType_SlideShow
                Case MediaTools.M_MediaType.MediaType_DVD, MediaTools.M_MediaType.MediaType_BD
                    ' The extension test is case-insensitive because of UCase: both "x.iso" and
                    ' "X.ISO" are treated as image files.
                    If UCase(Right(SourceFile, 3)) = "ISO" Then
                        If Not My.Computer.FileSystem.FileExists(SourceFile) Then
                            MessageBox.Show(SourceFile & """" & GlobalString.frmMain_StartConversion_ThePathOfFileSpecifiedIsNotValid, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return False
                        End If
                    Else
                        If My.Computer.FileSystem.DirectoryExists(SourceFile) Then
                        Else
                            MessageBox.Show(SourceFile & """" & GlobalString.frmMain_StartConversion_ThePathOfFolderSpecifiedIsNotValid, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return False
                        End If
                    End If
                Case Else
                    If My.Computer.FileSystem.FileExists(SourceFile) Then
                    Else
                        MessageBox.Show(SourceFile & """" & GlobalString.frmMain_StartConversion_ThePathOfFileSpecifiedIsNotValid, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Return False
                    End If
            End Select

            ' An unknown type that passed the path check still fails here, with a message and a
            ' log entry.
            If MediaInfo_Type = MediaTools.M_MediaType.MediaType_Unkown Then
                MessageBox.Show(GlobalString.PlayerControl_Load_CanNotPlayThisFile & " " & MediaFile.ToString & """" & GlobalString.PlayerControl_Load_TryPlayingSomethingElseThisItemSFileFormatMayBeUnsupportedTheFileExtensionMayBeIncorrectOrTheFileMayBeCorrupted, GlobalString.PlayerControl_Load_Play, MessageBoxButtons.OK, MessageBoxIcon.Error)
                LogsForm_Add("Can not play: " & SourceFile, LogsSection.ErrorMsg)
                Return False
            End If
            Return True



        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(ex.Message & ": PlayerControl.vb->Load", LogsSection.ErrorMsg)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Builds the command line from the current properties, starts the player and re-applies the
    ''' live settings. StartTime and DurationTime are seconds as text; "" leaves out -ss or -endpos.
    ''' </summary>
    Sub Play(Optional ByVal StartTime As String = "", Optional ByVal DurationTime As String = "")

        Dim VideoDriverStr As String
        Dim AudioDriverStr As String
        Dim OutputStr As String
        Dim ExtraArg As String
        Dim VideoFilterStr As String
        Dim AudioFilterStr As String
        Dim FilterItems() As String
        Dim FilterIndex As Integer
        Dim EqValues() As String
        Dim Arguments As String

        Try
            ' A player that is running is stopped and restarted at its last parsed position, which
            ' replaces any StartTime passed in.
            If Status = PlayStatus.Playing Or Status = PlayStatus.Paused Then
                StartTime = CStr(MediaInfo_PlayCurrentPosition)
                StopPlayer()
            End If

            VideoDriverStr = ""
            ' Each driver name ends in a comma; Null gives "null" with no comma.
            Select Case VideoOutputDriver
                Case VideoDrivers.Null
                    VideoDriverStr = "null"
                Case VideoDrivers.OpenGL
                    VideoDriverStr = "gl,"
                Case VideoDrivers.DirectX
                    VideoDriverStr = "directx,"
                Case VideoDrivers.Direct3D
                    VideoDriverStr = "direct3d,"
                Case VideoDrivers.PNG_File
                    VideoDriverStr = "png,"
                Case VideoDrivers.JPEG_File
                    VideoDriverStr = "jpeg,"
                Case VideoDrivers.TGA_File
                    VideoDriverStr = "tga,"
                Case VideoDrivers.PNM_File
                    VideoDriverStr = "pnm,"
                Case VideoDrivers.GIF89a_File
                    VideoDriverStr = "gif89a,"
            End Select
            If VideoDriverStr <> "" Then
                VideoDriverStr = " -vo " & VideoDriverStr
            End If

            AudioDriverStr = ""
            Select Case AudioOutputDriver
                Case AudioDrivers.Null
                    AudioDriverStr = "null,"
                Case AudioDrivers.Win32
                    AudioDriverStr = ",win32,"
                Case AudioDrivers.DSound
                    AudioDriverStr = "dsound,"
                Case AudioDrivers.PCM
                    AudioDriverStr = "pcm,"
            End Select
            If AudioDriverStr <> "" Then
                AudioDriverStr = " -ao " & AudioDriverStr
            End If

            ' The setters' commands reach the player on its standard input.
            OutputStr = " -slave"
            ExtraArg = ""
            ' With no audio track neither -volume argument is added; muted playback starts at
            ' volume 0.
            If Mute And Not NoAudioTrack Then
                ExtraArg = ExtraArg & " -volume 0"
            End If
            If Not Mute And Not NoAudioTrack Then
                ExtraArg = ExtraArg & " -volume " & Volume.ToString & ""
            End If
            If PlayLoop <> -1 Then
                ExtraArg = ExtraArg & " -loop " & PlayLoop.ToString
            End If
            ' StartTime "90" with DurationTime "60" becomes "0", so the clip starts at the
            ' beginning.
            If StartTime <> "" Then
                ' With a duration given, StartTime survives only when it does not exceed it.
                If DurationTime <> "" And Val(StartTime) > Val(DurationTime) Then
                    StartTime = "0"
                End If
                ExtraArg = ExtraArg & " -ss " & StartTime
            End If
            If DurationTime <> "" Then
                ExtraArg = ExtraArg & " -endpos " & DurationTime
            End If
            If NoAudioTrack Then
                ExtraArg = ExtraArg & " -nosound"
            End If
            If Not NoAudioTrack Then
                If SelectAudio <> "No Audio" And AudioTrack <> "" Then
                    ExtraArg = ExtraArg & " -audiofile " & AudioTrack
                End If
            End If
            ' A subtitle file is passed only when the external subtitle is chosen, with the font
            ' and position before -sub.
            If Not NoSubtitle Then
                If SelectSubtitle <> "No Subtitle" Then
                    If SelectSubtitle = "<External Subtitle>" Then
                        ExtraArg = ExtraArg & If(SubtitleFont <> "", " -subfont " & SubtitleFont, "") & " -subpos " & CStr(SubtitlePos) & " -sub " & SubtitleFile & ""
                    End If
                End If
            End If

            ' Each filter is appended with a trailing comma; the last comma is removed below.
            VideoFilterStr = ""
            If Crop <> "" And Crop <> "0:0:0:0" Then
                VideoFilterStr = VideoFilterStr & "crop=" & Crop & ","
            End If
            ' A 180-degree turn is done as flip plus mirror; 90 and 270 use the rotate filter with
            ' values 1 and 2.
            If Rotate <> RotationDegree.None Then
                Select Case Rotate
                    Case RotationDegree.Rotate90
                        VideoFilterStr += "rotate=1,"
                    Case RotationDegree.Rotate180
                        VideoFilterStr += "flip,mirror,"
                    Case RotationDegree.Rotate270
                        VideoFilterStr += "rotate=2,"
                    Case RotationDegree.Flip
                        VideoFilterStr += "flip,"
                    Case RotationDegree.Mirror
                        VideoFilterStr += "mirror,"
                End Select
            End If
            If Deinterlace Then
                VideoFilterStr += "pp=fd,"
            End If
            If VideoFilter <> "" Then
                VideoFilterStr = VideoFilterStr & VideoFilter & ","
            End If
            If VideoFilter <> "" Then
                ' An eq2 entry is read as gamma:contrast:brightness:saturation.
                ' "eq2=1:1.2:0.1:1.5" gives Contrast 20, Brightness 10 and Saturation 50. These
                ' setters send nothing here, since the player is stopped.
                FilterItems = Split(VideoFilter, ",", -1, CompareMethod.Text)
                For FilterIndex = 0 To UBound(FilterItems)
                    If InStr(FilterItems(FilterIndex), "eq2=", CompareMethod.Text) <> 0 Then
                        EqValues = Split(Replace(FilterItems(FilterIndex), "eq2=", "", 1, -1, CompareMethod.Text), ":", -1, CompareMethod.Text)
                        Contrast = CInt(Val(EqValues(1)) * 100 - 100)
                        Brightness = CInt(Val(EqValues(2)) * 100)
                        Saturation = CInt(Val(EqValues(3)) * 100 - 100)
                    End If
                Next
            End If
            ' "crop=640:360:0:60,pp=fd," becomes " -vf crop=640:360:0:60,pp=fd"; an empty chain
            ' adds no -vf at all.
            If Trim(VideoFilterStr) = "" Then
            Else
                VideoFilterStr = Left(VideoFilterStr, VideoFilterStr.Length - 1)
                VideoFilterStr = " -vf " & VideoFilterStr
            End If

            ' Same trailing-comma handling as the video chain, for the single audio filter string.
            AudioFilterStr = " -af "
            If AudioFilter = "" Then
                AudioFilterStr = ""
            Else
                AudioFilterStr = AudioFilterStr & AudioFilter & ","
            End If
            If Trim(AudioFilterStr) <> "" Then
                AudioFilterStr = Left(AudioFilterStr, AudioFilterStr.Length - 1)
            End If

            Arguments = ""
            ' Video, DVD, Blu-ray and slideshow draw into the canvas through CanvasWnd. Audio uses
            ' -novideo, and images and GIFs are drawn directly by the PictureBox, leaving
            ' Arguments empty.
            Select Case MediaInfo_Type
                Case MediaTools.M_MediaType.MediaType_VIDEO
                    Arguments = "-hr-mp3-seek -stop-xscreensaver" & VideoDriverStr & AudioDriverStr & OutputStr & CanvasWnd & ExtraArg & VideoFilterStr & AudioFilterStr & " """ & MediaFile & """"
                Case MediaTools.M_MediaType.MediaType_AUDIO
                    Arguments = "-hr-mp3-seek -novideo" & AudioDriverStr & OutputStr & ExtraArg & AudioFilterStr & " """ & MediaFile & """"
                Case MediaTools.M_MediaType.MediaType_IMAGE
                    PlayCanvas.Image = Image.FromFile(MediaFile)
                Case MediaTools.M_MediaType.MediaType_DVD
                    Arguments = "-dvd-device """ & Replace(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.SOURCE_MEDIA_PATH), "\", "/", 1, -1, CompareMethod.Text) & """ dvd://" & MediaFile & " -stop-xscreensaver" & VideoDriverStr & AudioDriverStr & OutputStr & CanvasWnd & ExtraArg & VideoFilterStr & AudioFilterStr
                Case MediaTools.M_MediaType.MediaType_BD
                    Arguments = "-bluray-device """ & Replace(MediaTools.GetMediaInfo(MediaInfo_Data, MediaTools.MediaInfoType.SOURCE_MEDIA_PATH), "\", "/", 1, -1, CompareMethod.Text) & """ bluray://" & MediaFile & " -stop-xscreensaver" & VideoDriverStr & AudioDriverStr & CanvasWnd & ExtraArg & VideoFilterStr & AudioFilterStr
                Case MediaTools.M_MediaType.MediaType_SlideShow
                    ' The @ form makes the player read frame file names from the list file named
                    ' by MediaFile, one frame per line; CreateSlideshowVideo writes such a list
                    ' and returns its path. Width, height and fps come from the item data.
                    Arguments = "mf://@" & Replace(MediaFile, "\", "/", 1, -1, CompareMethod.Text) & " -stop-xscreensaver" & VideoDriverStr & AudioDriverStr & OutputStr & CanvasWnd & ExtraArg & " -mf w=" & CStr(SlideShowWidth) & ":h=" & CStr(SlideShowHeight) & ":fps=" & SlideShowFPS.ToString
                Case MediaTools.M_MediaType.MediaType_AnimatedGIF
                    PlayCanvas.Image = Image.FromFile(MediaFile)
            End Select

            ps.StartInfo.Arguments = Arguments
            ps.Start()
            ' Status must be Playing before the setters below, because SendCommand drops commands
            ' while Stopped.
            Status = PlayStatus.Playing

            ' Assigning each field back to its own property makes the setter send its command to
            ' the new process, so settings made while stopped or before a restart take effect.
            Select Case MediaInfo_Type
                Case MediaTools.M_MediaType.MediaType_VIDEO, MediaTools.M_MediaType.MediaType_DVD, MediaTools.M_MediaType.MediaType_BD
                    If Not NoAudioTrack Then
                        Channels = _Channels
                        AudioEqualizer = _AudioEqualizer
                        VolumeFilter = _VolumeFilter
                    End If
                    AspectRatio = _AspectRatio
                    SelectAudio = _SelectAudio
                    Speed = _Speed
                    SelectSubtitle = _SelectSubtitle
                    SubtitlePos = _SubtitlePos
                    SubtitleFontSize = _SubtitleFontSize
                    ' With no video filter the colour values are sent as absolute settings,
                    ' skipping any outside -100 to 100; with a filter, any eq2 entry on the
                    ' command line sets them instead.
                    If VideoFilter = "" Then
                        If Brightness <= 100 And Brightness >= -100 Then
                            SendCommand("brightness " & Brightness.ToString & " 1")
                        End If
                        If Contrast <= 100 And Contrast >= -100 Then
                            SendCommand("contrast " & Contrast.ToString & " 1")
                        End If
                        If Saturation <= 100 And Saturation >= -100 Then
                            SendCommand("saturation " & Saturation.ToString & " 1")
                        End If
                    End If
                Case MediaTools.M_MediaType.MediaType_AUDIO
                    If Not NoAudioTrack Then
                        Channels = _Channels
                        AudioEqualizer = _AudioEqualizer
                        VolumeFilter = _VolumeFilter
                    End If
                    Speed = _Speed
                Case MediaTools.M_MediaType.MediaType_IMAGE
                    ' Still images and GIFs are shown by the PictureBox, so only the remembered
                    ' size mode is applied.
                    SetImageSizeMode(MediaInfo_ImageSizeMode)
                Case MediaTools.M_MediaType.MediaType_SlideShow
                    SetImageSizeMode(MediaInfo_ImageSizeMode)
                Case MediaTools.M_MediaType.MediaType_AnimatedGIF
                    SetImageSizeMode(MediaInfo_ImageSizeMode)
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(ex.Message & ",Start: " & StartTime.ToString & ",Duration: " & DurationTime.ToString & ",ARG: " & ps.StartInfo.Arguments & ": PlayerControl.vb->Play", LogsSection.ErrorMsg)
        End Try
    End Sub
    ''' <summary>
    ''' Kills the player and waits for it to exit, so Play can start the same Process object again;
    ''' Status and position are reset even when the kill fails.
    ''' </summary>
    Sub StopPlayer()
        Try
            ' Errors from a process that was never started or has already gone are ignored, so
            ' stopping always ends in the Stopped state.
            Try
                If Not ps.HasExited Then
                    ps.Kill()
                    ps.WaitForExit()
                End If
            Catch ex As Exception
            End Try
            Status = PlayStatus.Stopped
            MediaInfo_PlayCurrentPosition = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
            LogsForm_Add(ex.Message & ": PlayerControl.vb->StopPlayer", LogsSection.ErrorMsg)
        End Try
    End Sub
    Sub Pause()
        ' pause toggles, so Status flips to match.
        SendCommand("pause")
        If Status = PlayStatus.Playing Then
            Status = PlayStatus.Paused
        Else
            Status = PlayStatus.Playing
        End If
    End Sub
    ''' <summary>
    ''' Actual size centres the image without docking; fit to window docks to fill the parent and
    ''' zooms with the aspect ratio kept. The mode is stored for later Play calls.
    ''' </summary>
    Sub SetImageSizeMode(ByVal SizeMode As ImageSize)
        Select Case SizeMode
            Case ImageSize.ActualSize
                PlayCanvas.Dock = DockStyle.None
                PlayCanvas.SizeMode = PictureBoxSizeMode.CenterImage
            Case ImageSize.FitToWindow
                PlayCanvas.Dock = DockStyle.Fill
                PlayCanvas.SizeMode = PictureBoxSizeMode.Zoom
        End Select
        MediaInfo_ImageSizeMode = SizeMode
    End Sub
    ''' <summary>
    ''' Renders each slideshow image to a PNG of the slideshow size and writes a list file naming
    ''' each PNG once per frame. Returns the list path, or "" when the user cancels or any step
    ''' fails.
    ''' </summary>
    Function CreateSlideshowVideo(ByVal InputSlideshowData As String) As String
        Dim Text As String = ""
        Dim SlideshowData As String
        Dim ImageCount As Integer
        Dim ImageTime As Double
        Dim Width As Integer
        Dim Height As Integer
        Dim fps As Double
        Dim BackColor As Color
        Dim BackColorData() As String
        Dim BackgroundImage As Image
        Dim BackGroundPhoto As String
        Dim Style As MediaTools.ImageSizeStyle
        Dim TempFileName As String
        Dim styleText As String
        Dim i As Integer
        Dim FrameIndex As Double
        Dim ImageFile As String
        Dim strline As IO.StreamWriter
        Try
            ' Text records the current stage so that the log entry on failure names the step that
            ' threw.
            Text = "Slideshow data reading"
            SlideshowData = InputSlideshowData

            ImageCount = CInt(Val(MediaTools.GetMediaInfo(SlideshowData, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_COUNT)))
            ImageTime = Val(MediaTools.GetMediaInfo(SlideshowData, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_TIME))
            Width = CInt(Val(MediaTools.GetMediaInfo(SlideshowData, MediaTools.MediaInfoType.SLIDESHOW_WIDTH)))
            Height = CInt(Val(MediaTools.GetMediaInfo(SlideshowData, MediaTools.MediaInfoType.SLIDESHOW_HEIGHT)))
            fps = Val(MediaTools.GetMediaInfo(SlideshowData, MediaTools.MediaInfoType.SLIDESHOW_FPS))
            Text = "Slideshow settings reading"

            Text = "Background color processing"
            BackColorData = Split(MediaTools.GetMediaInfo(SlideshowData, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_BACKGROUND_COLOR), ",")
            ' The colour is stored as four numbers in alpha, red, green, blue order: "255,0,0,0"
            ' is opaque black. Fewer than four parts make this line throw.
            BackColor = Color.FromArgb(CInt(Val(BackColorData(0))), CInt(Val(BackColorData(1))), CInt(Val(BackColorData(2))), CInt(Val(BackColorData(3))))

            Text = "Background image processing"
            BackGroundPhoto = MediaTools.GetMediaInfo(SlideshowData, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_BACKGROUND)
            ' A background that is a file on disk is loaded from it; any other name is looked up
            ' in the built-in image set. "" or "Default(Black)" means no background image.
            If BackGroundPhoto <> "" And BackGroundPhoto <> "Default(Black)" Then
                If My.Computer.FileSystem.FileExists(BackGroundPhoto) Then
                    BackgroundImage = Image.FromFile(BackGroundPhoto)
                Else
                    BackgroundImage = Slideshow_BackgroundImages.GetImage(BackGroundPhoto)
                End If
            Else
                BackgroundImage = Nothing
            End If
            Text = "Image style processing"
            ' Auto Resize is the default when the style text matches none of the four names.
            Style = MediaTools.ImageSizeStyle.AutoResize
            styleText = MediaTools.GetMediaInfo(SlideshowData, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_STYLE)
            If styleText = "Center" Then
                Style = MediaTools.ImageSizeStyle.Center
            ElseIf styleText = "Stretch" Then
                Style = MediaTools.ImageSizeStyle.Stretch
            ElseIf styleText = "Auto Cropping" Then
                Style = MediaTools.ImageSizeStyle.AutoCropping
            ElseIf styleText = "Auto Resize" Then
                Style = MediaTools.ImageSizeStyle.AutoResize
            End If

            Create_TempFolder()
            Text = "Temp file creating"
            ' An eight-character random name keeps each list file separate within the temp folder.
            TempFileName = IO.Path.Combine(TempFolder, "Slideshow_" & UCase(MediaTools.MakeRandomeName(8)) & ".txt")
            CreateSlideshowVideo = TempFileName
            Text = "Slideshow list file opening"
            ' The writer appends, so an existing file of the same name would keep its old lines.
            strline = My.Computer.FileSystem.OpenTextFileWriter(TempFileName, True)

            Text = "Wait form showing"
            MediaTools.WaitForm_PushedCancel = False
            ' The wait form is sized to the image count and updated once per image.
            MediaTools.WaitForm_Show(My.Forms.FrmPlayer, ImageCount, True)

            For i = 1 To ImageCount
                Text = "Image loading"
                Dim ImageInfo As Image
                ' The image path is looked up by its 1-based position in the slideshow data.
                ImageInfo = Image.FromFile(MediaTools.GetMediaInfo(SlideshowData, MediaTools.MediaInfoType.SLIDESHOW_IMAGE_FILE, CStr(i)))
                Text = "Image resizing"
                ' Each image and its resized copy are released once the next one is made.
                Dim Resized As Image = MediaTools.ResizeImage(ImageInfo, New Size(Width, Height), Style)
                ImageInfo.Dispose()
                Text = "Background filling"
                ' The resized image is placed on a canvas of the full slideshow size over the
                ' background colour or image; the resized copy is released only when a new image
                ' was returned.
                ImageInfo = MediaTools.ExpandImageCanvas(Resized, New Size(Width, Height), BackColor, BackgroundImage)
                If ImageInfo IsNot Resized Then Resized.Dispose()
                Text = "Image saving"
                ' The five-digit counter gives Slideshow_Image_00001.png and so on, so each image
                ' gets its own file.
                ImageFile = System.IO.Path.Combine(TempFolder, "Slideshow_Image_" & Format(i, "00000") & ".png")
                ImageInfo.Save(ImageFile, ImageFormat.Png)
                ImageInfo.Dispose()

                ' Each image is listed ImageTime × fps times: 3 seconds at 25 fps writes its path
                ' 75 times, so it stays on screen for 75 frames.
                For FrameIndex = 1 To ImageTime * fps
                    strline.WriteLine(ImageFile & System.Environment.NewLine)
                    Text = "Slideshow video list writting:" & i.ToString & ",Duration: " & (ImageTime * fps).ToString
                Next
                MediaTools.WaitForm_Update(GlobalString.PlayerControl_CreateSlideshowVideo_Processing, "", i)
                ' DoEvents lets the wait form handle its Cancel button between images.
                My.Application.DoEvents()
                Text = "Check cancel"
                ' On cancel the wait form is closed and "" is returned, so the caller gets no list
                ' to play.
                If MediaTools.WaitForm_PushedCancel Then
                    MediaTools.WaitForm_Hide()
                    Return ""
                End If
            Next
            strline.Close()
            Text = "Closing file"
            MediaTools.WaitForm_Hide()

        Catch ex As Exception
            ' The failing stage from Text goes into the log, the wait form is closed, and "" is
            ' returned.
            LogsForm_Add(ex.Message & ",Slide:" & Text & "\", LogsSection.ErrorMsg)
            MediaTools.WaitForm_Hide()
            CreateSlideshowVideo = ""

        End Try

    End Function
    ''' <summary>
    ''' Returns the shared temp folder, creating it on first use: a hidden folder under the temp
    ''' root named by the settings, then a hidden random 20-character subfolder inside it. Later
    ''' calls return the same path.
    ''' </summary>
    Public Function Create_TempFolder() As String
        Dim Root As String
        Root = IO.Path.GetTempPath()
        ' A temp path holding non-ASCII characters is replaced by the system drive root.
        If IsUnicode(Root) Then
            Root = IO.Path.GetPathRoot(Environment.SystemDirectory)
        End If

        Try
            ' Only the first successful call creates folders; once TempFolder is set it is
            ' returned unchanged.
            If TempFolder = "" Then

                TempFolder = System.IO.Path.Combine(Root, My.Settings.TempFolder)

                If My.Computer.FileSystem.DirectoryExists(TempFolder) Then
                Else
                    Dim newDir As New System.IO.DirectoryInfo(TempFolder)
                    newDir.Create()
                    newDir.Attributes = newDir.Attributes Or FileAttributes.Hidden
                End If

                ' The random lower-case subfolder keeps this run's files apart from others under
                ' the same parent folder.
                TempFolder = IO.Path.Combine(TempFolder, LCase(MediaTools.MakeRandomeName(20)))
                IO.Directory.CreateDirectory(TempFolder).Attributes =
                FileAttributes.Hidden Or FileAttributes.Directory
            End If
            Return TempFolder
        Catch ex As Exception
            LogsForm_Add(ex.Message & ",Temp folder cache set:" & TempFolder & " cannot write", LogsSection.ErrorMsg)
            ' After a failure the root is returned but not kept as TempFolder, which closing the
            ' player deletes with all its contents; a later call tries again.
            TempFolder = ""
            Return Root

        End Try

    End Function


#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' Only the process object is released, and only on the first call; the player is not
        ' stopped here, so StopPlayer must come first if it is still running.
        If Not Me.disposedValue Then
            If disposing Then
                If ps IsNot Nothing Then
                    ps.Dispose()
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub


    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
