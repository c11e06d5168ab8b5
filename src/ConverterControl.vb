' Holds the settings and live state for one conversion job: editing options, facts about the input
' and the wanted output, each kept as a property over a backing field. Most properties only store
' and return a value, but ProcessPriority and Paused also act on the Process in PS, and only while
' the BackgroundWorker in BW reports busy. ConvertPassTotal and ConvertPassCurrent decide when the
' default indexed property ConvertedFileInfoList may add a record: it appends only when the two
' are equal. Records sit in one CRLF-separated string as TAG:index,value, lines and are read back
' by tag and index. GetTagInfo reads simpler TAG:value lines from any text passed to it.
Imports System.ComponentModel
Imports BurnLib
Partial Public Class ConverterControl
    Inherits EventArgs
    Implements IDisposable

#Region "Converter Properties"
    ''' <summary>
    ''' Converter_Log uses its own handler type rather than the plain EventHandler that the progress
    ''' and completion events use.
    ''' </summary>
    Public Event Converter_Progress As EventHandler
    Public Event Converter_Completed As EventHandler
    Public Event Converter_Log As Converter_LogEventHandler

    ''' <summary>
    ''' PS is only touched after BW.IsBusy is checked. A priority or pause change made while BW is
    ''' idle is just stored and does not reach any process.
    ''' </summary>
    Private BW As BackgroundWorker
    Private BW2 As BackgroundWorker
    Private PS As Process
    Private PS2 As Process

    Private _Input_VideoAspect As Double

    ''' <summary>
    ''' The Edit_* properties are plain pass-through accessors with no checks: empty strings, zero
    ''' and negative numbers are all stored exactly as given.
    ''' </summary>
    Public Property Edit_Audio_Add() As String
        Get
            Return _Edit_Audio_Add
        End Get
        Set(ByVal value As String)
            _Edit_Audio_Add = value
        End Set
    End Property

    Public Property Edit_Audio_Selected() As String
        Get
            Return _Edit_Audio_Selected
        End Get
        Set(ByVal value As String)
            _Edit_Audio_Selected = value
        End Set
    End Property

    Public Property Edit_AudioEqualizer() As String
        Get
            Return _Edit_AudioEqualizer
        End Get
        Set(ByVal value As String)
            _Edit_AudioEqualizer = value
        End Set
    End Property

    Public Property Edit_Subtitle_Add() As String
        Get
            Return _Edit_Subtitle_Add
        End Get
        Set(ByVal value As String)
            _Edit_Subtitle_Add = value
        End Set
    End Property

    Public Property Edit_Subtitle_Selected() As String
        Get
            Return _Edit_Subtitle_Selected
        End Get
        Set(ByVal value As String)
            _Edit_Subtitle_Selected = value
        End Set
    End Property

    Public Property Edit_Subtitle_Font() As String
        Get
            Return _Edit_Subtitle_Font
        End Get
        Set(ByVal value As String)
            _Edit_Subtitle_Font = value
        End Set
    End Property

    Public Property Edit_Subtitle_Position() As String
        Get
            Return _Edit_Subtitle_Position
        End Get
        Set(ByVal value As String)
            _Edit_Subtitle_Position = value
        End Set
    End Property

    Public Property Edit_Subtitle_FontSize() As String
        Get
            Return _Edit_Subtitle_FontSize
        End Get
        Set(ByVal value As String)
            _Edit_Subtitle_FontSize = value
        End Set
    End Property

    Public Property Edit_Brightness() As Double
        Get
            Return _Edit_Brightness
        End Get
        Set(ByVal value As Double)
            _Edit_Brightness = value
        End Set
    End Property

    Public Property Edit_Contrast() As Double
        Get
            Return _Edit_Contrast
        End Get
        Set(ByVal value As Double)
            _Edit_Contrast = value
        End Set
    End Property

    Public Property Edit_Saturation() As Double
        Get
            Return _Edit_Saturation
        End Get
        Set(ByVal value As Double)
            _Edit_Saturation = value
        End Set
    End Property

    Public Property Edit_VideoFilter() As String
        Get
            Return _Edit_VideoFilter
        End Get
        Set(ByVal value As String)
            _Edit_VideoFilter = value
        End Set
    End Property

    Public Property Edit_Audio_Channels() As String
        Get
            Return _Edit_Audio_Channels
        End Get
        Set(ByVal value As String)
            _Edit_Audio_Channels = value
        End Set
    End Property

    Public Property Edit_Audio_Volume() As Integer
        Get
            Return _Edit_Audio_Volume
        End Get
        Set(ByVal value As Integer)
            _Edit_Audio_Volume = value
        End Set
    End Property

    Public Property Edit_Deinterlace() As Boolean
        Get
            Return _Edit_Deinterlace
        End Get
        Set(ByVal value As Boolean)
            _Edit_Deinterlace = value
        End Set
    End Property

    ''' <summary>
    ''' Rotation and aspect ratio are held as enum values, so any value cast to RotationDegree or
    ''' AspectRatioType is accepted, including ones with no named member.
    ''' </summary>
    Public Property Edit_Rotation() As RotationDegree
        Get
            Return _Edit_Rotation
        End Get
        Set(ByVal value As RotationDegree)
            _Edit_Rotation = value
        End Set
    End Property

    Public Property Edit_Aspect_Ratio() As AspectRatioType
        Get
            Return _Edit_Aspect_Ratio
        End Get
        Set(ByVal value As AspectRatioType)
            _Edit_Aspect_Ratio = value
        End Set
    End Property

    ''' <summary>
    ''' None of the four crop setters compares its value with Input_VideoWidth or Input_VideoHeight,
    ''' so each stores whatever it is given.
    ''' </summary>
    Public Property Edit_Crop_Width() As Integer
        Get
            Return _Edit_Crop_Width
        End Get
        Set(ByVal value As Integer)
            _Edit_Crop_Width = value
        End Set
    End Property

    Public Property Edit_Crop_Height() As Integer
        Get
            Return _Edit_Crop_Height
        End Get
        Set(ByVal value As Integer)
            _Edit_Crop_Height = value
        End Set
    End Property

    Public Property Edit_Crop_Top() As Integer
        Get
            Return _Edit_Crop_Top
        End Get
        Set(ByVal value As Integer)
            _Edit_Crop_Top = value
        End Set
    End Property

    Public Property Edit_Crop_Left() As Integer
        Get
            Return _Edit_Crop_Left
        End Get
        Set(ByVal value As Integer)
            _Edit_Crop_Left = value
        End Set
    End Property

    ''' <summary>
    ''' Trim start and duration are separate Doubles, and neither setter compares them with each
    ''' other or with Input_Length.
    ''' </summary>
    Public Property Edit_Trim_Duration() As Double
        Get
            Return _Edit_Trim_Duration
        End Get
        Set(ByVal value As Double)
            _Edit_Trim_Duration = value
        End Set
    End Property

    Public Property Edit_Trim_Start() As Double
        Get
            Return _Edit_Trim_Start
        End Get
        Set(ByVal value As Double)
            _Edit_Trim_Start = value
        End Set
    End Property
#End Region

#Region "Slideshow Properties"
#End Region

    Private disposedValue As Boolean

#Region "Input Converter Information"
    ''' <summary>
    ''' The Input_* properties mix types: video bitrate is a Long and video size Integers, but audio
    ''' bitrate, sample rate and channels are Strings. Comparisons on the audio fields are therefore
    ''' textual unless the caller parses them first.
    ''' </summary>
    Public Property Input_VideoAspect() As Double
        Get
            Return _Input_VideoAspect
        End Get
        Set(ByVal value As Double)
            _Input_VideoAspect = value
        End Set
    End Property

    Public Property Input_VideoBitrate() As Long
        Get
            Return _Input_VideoBitrate
        End Get
        Set(ByVal value As Long)
            _Input_VideoBitrate = value
        End Set
    End Property

    Public Property Input_VideoCodec() As String
        Get
            Return _Input_VideoCodec
        End Get
        Set(ByVal value As String)
            _Input_VideoCodec = value
        End Set
    End Property

    Public Property Input_VideoFPS() As Double
        Get
            Return _Input_VideoFPS
        End Get
        Set(ByVal value As Double)
            _Input_VideoFPS = value
        End Set
    End Property

    Public Property Input_VideoHeight() As Integer
        Get
            Return _Input_VideoHeight
        End Get
        Set(ByVal value As Integer)
            _Input_VideoHeight = value
        End Set
    End Property

    Public Property Input_VideoWidth() As Integer
        Get
            Return _Input_VideoWidth
        End Get
        Set(ByVal value As Integer)
            _Input_VideoWidth = value
        End Set
    End Property

    Public Property Input_AudioBitrate() As String
        Get
            Return _Input_AudioBitrate
        End Get
        Set(ByVal value As String)
            _Input_AudioBitrate = value
        End Set
    End Property

    Public Property Input_AudioSampleRate() As String
        Get
            Return _Input_AudioSampleRate
        End Get
        Set(ByVal value As String)
            _Input_AudioSampleRate = value
        End Set
    End Property

    Public Property Input_AudioChannels() As String
        Get
            Return _Input_AudioChannels
        End Get
        Set(ByVal value As String)
            _Input_AudioChannels = value
        End Set
    End Property

    Public Property Input_AudioCodec() As String
        Get
            Return _Input_AudioCodec
        End Get
        Set(ByVal value As String)
            _Input_AudioCodec = value
        End Set
    End Property

    Public Property Input_Length() As Double
        Get
            Return _Input_Length
        End Get
        Set(ByVal value As Double)
            _Input_Length = value
        End Set
    End Property

    Public Property Input_DiscTitle() As Integer
        Get
            Return _Input_DiscTitle
        End Get
        Set(ByVal value As Integer)
            _Input_DiscTitle = value
        End Set
    End Property

    Public Property Input_FormatType() As InputTypeName
        Get
            Return _Input_FormatType
        End Get
        Set(ByVal value As InputTypeName)
            _Input_FormatType = value
        End Set
    End Property

    Public Property Input_FileName() As String
        Get
            Return _Input_FileName
        End Get
        Set(ByVal value As String)
            _Input_FileName = value
        End Set
    End Property
#End Region

#Region "Output Converter Information"

    ''' <summary>
    ''' Output_VideoAspect is a String while Input_VideoAspect is a Double, and Output_AudioBitrate
    ''' is an Integer while Input_AudioBitrate is a String. Matching output values against input
    ''' ones needs a conversion first.
    ''' </summary>
    Public Property Output_DestFolder() As String
        Get
            Return _Output_DestFolder
        End Get
        Set(ByVal value As String)
            _Output_DestFolder = value
        End Set
    End Property

    Public Property Output_DVD_Title() As String
        Get
            Return _Output_DVD_Title
        End Get
        Set(ByVal value As String)
            _Output_DVD_Title = value
        End Set
    End Property

    Public Property Output_Bluray_Title() As String
        Get
            Return _Output_Bluray_Title
        End Get
        Set(ByVal value As String)
            _Output_Bluray_Title = value
        End Set
    End Property

    Public Property Output_Merge() As Boolean
        Get
            Return _Output_Merge
        End Get
        Set(ByVal value As Boolean)
            _Output_Merge = value
        End Set
    End Property

    Public Property Output_AudioBitSize() As Integer
        Get
            Return _Output_AudioBitSize
        End Get
        Set(ByVal value As Integer)
            _Output_AudioBitSize = value
        End Set
    End Property


    Public Property Output_AudioBitrate() As Integer
        Get
            Return _Output_AudioBitrate
        End Get
        Set(ByVal value As Integer)
            _Output_AudioBitrate = value
        End Set
    End Property

    Public Property Output_AudioSampleRate() As String
        Get
            Return _Output_AudioSampleRate
        End Get
        Set(ByVal value As String)
            _Output_AudioSampleRate = value
        End Set
    End Property

    Public Property Output_AudioChannels() As String
        Get
            Return _Output_AudioChannels
        End Get
        Set(ByVal value As String)
            _Output_AudioChannels = value
        End Set
    End Property

    Public Property Output_AudioCodec() As String
        Get
            Return _Output_AudioCodec
        End Get
        Set(ByVal value As String)
            _Output_AudioCodec = value
        End Set
    End Property

    Public Property Output_VideoAspect() As String
        Get
            Return _Output_VideoAspect
        End Get
        Set(ByVal value As String)
            _Output_VideoAspect = value
        End Set
    End Property

    Public Property Output_VideoBitrate() As Long
        Get
            Return _Output_VideoBitrate
        End Get
        Set(ByVal value As Long)
            _Output_VideoBitrate = value
        End Set
    End Property

    Public Property Output_VideoCodec() As String
        Get
            Return _Output_VideoCodec
        End Get
        Set(ByVal value As String)
            _Output_VideoCodec = value
        End Set
    End Property

    Public Property Output_VideoFPS() As Double
        Get
            Return _Output_VideoFPS
        End Get
        Set(ByVal value As Double)
            _Output_VideoFPS = value
        End Set
    End Property

    Public Property Output_VideoHeight() As Integer
        Get
            Return _Output_VideoHeight
        End Get
        Set(ByVal value As Integer)
            _Output_VideoHeight = value
        End Set
    End Property

    Public Property Output_VideoWidth() As Integer
        Get
            Return _Output_VideoWidth
        End Get
        Set(ByVal value As Integer)
            _Output_VideoWidth = value
        End Set
    End Property

    Public Property Output_FileNameAutoRename() As Boolean
        Get
            Return _Output_FileNameAutoRename
        End Get
        Set(ByVal value As Boolean)
            _Output_FileNameAutoRename = value
        End Set
    End Property


    Public Property Output_FormatTitle() As String
        Get
            Return _Output_FormatTitle
        End Get
        Set(ByVal value As String)
            _Output_FormatTitle = value
        End Set
    End Property

    Public Property Output_FormatType() As String
        Get
            Return _Output_FormatType
        End Get
        Set(ByVal value As String)
            _Output_FormatType = value
        End Set
    End Property

    Public Property Output_Format() As String
        Get
            Return _Output_Format
        End Get
        Set(ByVal value As String)
            _Output_Format = value
        End Set
    End Property


    Public Property Output_FileName() As String
        Get
            Return _Output_FileName
        End Get
        Set(ByVal value As String)
            _Output_FileName = value
        End Set
    End Property


    ''' <summary>
    ''' The value is stored before anything else, so the getter returns the requested priority even
    ''' when applying it to the live process fails.
    ''' </summary>
    Public Property ProcessPriority() As ProcessPriorityClass
        Get
            Return _ProcessPriority
        End Get
        Set(ByVal value As ProcessPriorityClass)
            _ProcessPriority = value
            ' Any exception is swallowed, so this setter never throws. That covers PS having
            ' already exited, the priority being refused and PS being Nothing while BW is busy.
            Try
                If BW IsNot Nothing AndAlso BW.IsBusy Then

                    ' Process.PriorityClass takes effect on the running process at once, so a
                    ' change made mid-job applies to the rest of that job.
                    PS.PriorityClass = value
                End If
            Catch ex As Exception
            End Try
        End Set
    End Property

    Public Property ProcessFileName() As String
        Get
            Return _ProcessFileName
        End Get
        Set(ByVal value As String)
            _ProcessFileName = value
        End Set
    End Property

    Public Property Paused() As Boolean
        Get
            Return _ConverterPaused
        End Get
        Set(ByVal value As Boolean)
            _ConverterPaused = value
            ' The running encoder is held while paused and goes on when resumed.
            Try
                ' Signals go out only while BW is busy and PS has not exited; otherwise just the
                ' flag changes. The getter reports this flag, not the actual state of PS.
                If BW IsNot Nothing AndAlso BW.IsBusy AndAlso Not PS.HasExited Then
                    ' Starts the external kill command with -STOP to suspend or -CONT to resume
                    ' the process with PS.Id, then waits for it to finish, so the signal has been
                    ' sent before the setter returns. If the command cannot be started, the catch
                    ' hides the error and the flag changes while PS keeps running.
                    Process.Start("kill", If(value, "-STOP ", "-CONT ") & PS.Id.ToString).WaitForExit()
                End If
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' Exposed as ErrorResult but backed by _ProcessErrorMessage; it is a plain store and return.
    ''' </summary>
    Public Property ErrorResult() As String
        Get
            Return _ProcessErrorMessage
        End Get
        Set(ByVal value As String)
            _ProcessErrorMessage = value
        End Set
    End Property

    Public Property ConvertPassTotal() As Integer
        Get
            Return _ConvertPassTotal
        End Get
        Set(ByVal value As Integer)
            ' Only -1 is rewritten, to 1; zero and other negatives are stored unchanged.
            ' ConvertedFileInfoList appends only when ConvertPassCurrent equals this total. With a
            ' total of 2, a record set during pass 1 is dropped and one set during pass 2 is kept.
            If value = -1 Then
                _ConvertPassTotal = 1
                Exit Property
            End If
            _ConvertPassTotal = value
        End Set
    End Property

    ''' <summary>
    ''' There is no range check. Because ConvertedFileInfoList compares this value with
    ''' ConvertPassTotal by equality, a current pass that skips past the total never lets a record
    ''' be added.
    ''' </summary>
    Public Property ConvertPassCurrent() As Integer
        Get
            Return _ConvertPassCurrent
        End Get
        Set(ByVal value As Integer)
            _ConvertPassCurrent = value
        End Set
    End Property


    ''' <summary>
    ''' As the Default property it is reached by indexing the object directly, as obj(0, "out").
    ''' Every record for every tag lives in the single string _ConvertedFileInfoList, one per
    ''' CRLF-ended line.
    ''' </summary>
    Default Public Property ConvertedFileInfoList(ByVal FileIndex As Long, ByVal TagInfo As String) As String
        Get
            ' The trailing vbCrLf of the last record leaves an empty final element after the
            ' split. It never contains a key, so it is skipped without effect.
            Dim Data() As String = Split(_ConvertedFileInfoList, vbCrLf)
            Dim ia As Integer = 0
            Dim Item As String
            ' When no line matches, the empty string is returned, which looks the same as a record
            ' whose stored value was empty.
            Dim Result As String = ""
            While ia < Data.Length
                Item = Data(ia)
                ' The tag is upper-cased here as the setter stores it. The key TAG:index, may sit
                ' anywhere in a line, not only at its start.
                If Item.Contains(UCase(TagInfo) & ":" & FileIndex.ToString & ",") Then
                    ' Every matching line overwrites Result, so the last one wins. The comma that
                    ' ends each record is dropped: the line "OUT:2,a.mp4," read with TagInfo "out"
                    ' and FileIndex 2 gives "a.mp4".
                    Result = Item.Replace(UCase(TagInfo) & ":" & FileIndex.ToString & ",", "")
                    Result = Left(Result, Len(Result) - 1)
                End If
                ia += 1
            End While
            Return Result
        End Get
        Set(ByVal value As String)
            ' An empty value clears every record for every tag and index, not only the addressed
            ' one. FileIndex and TagInfo play no part in this case.
            If value = "" Then
                _ConvertedFileInfoList = ""
                Exit Property
            End If
            ' On any pass before the last, the assignment is dropped without error and the list
            ' stays as it was.
            If ConvertPassCurrent = ConvertPassTotal Then

                ' The FileIndex argument is not used when adding: the new record gets the lowest
                ' index not yet taken for its tag.
                Dim NewIndex As Long
                Dim id As Integer

                NewIndex = 0
                id = 0
                ' Scans ids 0 to 32768 and takes the first with no TAG:id, entry. With OUT:0 and
                ' OUT:1 present, id 2 is chosen. If the list is Nothing or empty, InStr returns 0
                ' and the first record gets 0. If all 32769 ids are taken, NewIndex stays 0, so
                ' the getter, where the last match wins, returns the new record for index 0.
                While id <= 32768
                    If InStr(_ConvertedFileInfoList, UCase(TagInfo) & ":" & id.ToString & ",") <= 0 Then
                        NewIndex = id
                        Exit While
                    End If
                    id += 1
                End While
                ' The comma after the index lets the getter tell OUT:1 from OUT:10. The comma
                ' after the value ends the record.
                _ConvertedFileInfoList &= UCase(TagInfo) & ":" & NewIndex.ToString & "," & value & "," & vbCrLf
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns the text after TAG: from lines that start with the upper-cased tag. The tag argument
    ''' may be in any case, but the tag in Data must be upper case. When several lines match, the
    ''' last one wins, and no match gives "". No index or trailing comma is handled: the line
    ''' "OUT:a.mp4" read with TagInfo "out" gives "a.mp4".
    ''' </summary>
    Private Function GetTagInfo(ByVal Data As String, ByVal TagInfo As String) As String
        Dim Result As String = ""
        Try
            Dim Tags() As String = Split(Data, vbCrLf)
            Dim id As Integer
            Dim Item As String
            id = 0
            While id < Tags.Length
                Item = Tags(id)
                If Item.StartsWith(UCase(TagInfo) & ":") Then
                    ' Replace strips every occurrence of TAG: in the line, not only the leading
                    ' one, so "OUT:x OUT:y" gives "x y".
                    Result = Item.Replace(UCase(TagInfo) & ":", "")
                End If
                id += 1
            End While
        Catch ex As Exception
            ' An exception gives the same empty result as a missing tag, so a caller cannot tell a
            ' failure from no match.
            Result = ""
        End Try
        Return Result
    End Function

#End Region

End Class
