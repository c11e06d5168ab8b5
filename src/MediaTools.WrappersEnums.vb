' Thin one-line wrappers around VB runtime, .NET string, file, math, resource, imaging and Windows
' Forms calls, followed by enumerations with explicit integer values. Each wrapper passes its
' arguments straight to one call and returns that call's result unchanged, so its behavior on
' null, empty or bad input is the behavior of the wrapped call. The wrappers hold no state and
' need no call order, except that the random sequence from edb depends on whether edo has seeded
' it.
Imports System.Drawing.Imaging

Partial Module MediaTools

#Region "Fix Commands"

    ''' <summary>
    ''' String.Replace swaps every occurrence; an empty oldValue throws ArgumentException and a null
    ''' one throws ArgumentNullException.
    ''' </summary>
    Function ect(text As String, oldValue As String, newValue As String) As String
        Return text.Replace(oldValue, newValue)
    End Function
    ''' <summary>
    ''' Val reads only the leading numeric part and never throws on text, so "12abc" gives 12 and
    ''' "abc" gives 0.
    ''' </summary>
    Function ecu(text As String) As Double
        Return Val(text)
    End Function
    ''' <summary>
    ''' Plain concatenation with no separator, so any separator between description and pattern must
    ''' already be in the arguments.
    ''' </summary>
    Function FilterEntry(description As String, pattern As String) As String
        Return description & pattern
    End Function
    Function ecv(first As String, second As String, third As String) As String
        Return first & second & third
    End Function
    Function ecw(text As String) As String
        Return UCase(text)
    End Function
    Function UCaseTxt(text As String) As String
        Return UCase(text)
    End Function
    ''' <summary>
    ''' ResourceManager.GetString returns Nothing when no resource has this name, so callers receive
    ''' Nothing rather than an exception.
    ''' </summary>
    Function GetLanguageTextByName(name As String) As String
        Return My.Resources.GlobalString.ResourceManager.GetString(name)
    End Function
    Function GetErrorString(ex As Exception) As String
        Return ex.Message
    End Function
    ''' <summary>
    ''' Produces the type's short name, a colon and the message, e.g. "IOException: ..."; the stack
    ''' trace and inner exceptions are dropped.
    ''' </summary>
    Function GetExceptionInfo(ex As Exception) As String
        Return ex.GetType.Name & ": " & ex.Message
    End Function
    ''' <summary>
    ''' VB Trim removes spaces only, not tabs or line breaks.
    ''' </summary>
    Function ecx(text As String) As String
        Return Trim(text)
    End Function
    Function ecy(items() As String, delimiter As String) As String
        Return Join(items, delimiter)
    End Function
    Function ecz(path As String, pattern As String) As String()
        Return IO.Directory.GetFiles(path, pattern)
    End Function
    Function eda(path As String) As String()
        Return IO.Directory.GetDirectories(path)
    End Function
    ''' <summary>
    ''' Rnd returns a value from 0 up to but not including 1; without a prior edo call the sequence
    ''' repeats on each run.
    ''' </summary>
    Function edb() As Single
        Return Rnd()
    End Function
    Function edc(value As Double) As Double
        Return Math.Ceiling(value)
    End Function
    Function edd(path As String) As IO.FileAttributes
        Return IO.File.GetAttributes(path)
    End Function
    Function ede(path As String) As String
        Return IO.Path.GetDirectoryName(path)
    End Function
    Function edf(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
        Return MessageBox.Show(text, caption, buttons, icon)
    End Function
    ''' <summary>
    ''' Math.Round without a mode rounds halves to the even neighbour, so 2.5 gives 2 and 3.5 gives
    ''' 4.
    ''' </summary>
    Function edg(value As Double) As Double
        Return Math.Round(value)
    End Function
    Function edh(value As Integer) As String
        Return CStr(value)
    End Function
    Function edi(value As Double, digits As Integer) As Double
        Return Math.Round(value, digits)
    End Function
    Function edj(value As Double) As String
        Return CStr(value)
    End Function
    ''' <summary>
    ''' CDec throws on non-numeric text and parses using the current culture's decimal separator.
    ''' </summary>
    Function edk(text As String) As Decimal
        Return CDec(text)
    End Function
    Function edl(folder As Environment.SpecialFolder) As String
        Return Environment.GetFolderPath(folder)
    End Function
    Function edm() As System.Text.StringBuilder
        Return New System.Text.StringBuilder
    End Function
    ''' <summary>
    ''' rank is 1-based, so 1 asks for the upper bound of the first dimension; a rank beyond the
    ''' array's dimensions throws.
    ''' </summary>
    Function edn(items As Array, rank As Integer) As Integer
        Return UBound(items, rank)
    End Function
    Sub edo()
        Randomize()
    End Sub
    ''' <summary>
    ''' Int rounds toward negative infinity, so -1.5 gives -2, unlike truncation.
    ''' </summary>
    Function edp(value As Single) As Single
        Return Int(value)
    End Function
    ''' <summary>
    ''' Append returns the same builder it was given, so calls can be chained.
    ''' </summary>
    Function edq(builder As System.Text.StringBuilder, text As String) As System.Text.StringBuilder
        Return builder.Append(text)
    End Function
    Function edr(builder As System.Text.StringBuilder) As String
        Return builder.ToString
    End Function
    Function eds(value As Object) As Boolean
        Return IsNothing(value)
    End Function
    Function edt(img As Image) As Integer
        Return CInt(img.Width)
    End Function
    Function edu(img As Image) As Integer
        Return CInt(img.Height)
    End Function
    ''' <summary>
    ''' Clone returns Object, so callers must cast it back to Image; the copy is a separate image
    ''' that needs its own disposal.
    ''' </summary>
    Function edv(img As Image) As Object
        Return img.Clone
    End Function
    Function edw(ctl As Control) As Boolean
        Return ctl.Visible
    End Function
    Sub edx(frm As Form, text As String)
        frm.Text = text
    End Sub
    ''' <summary>
    ''' Setting Maximum below the current Value also lowers Value to match, per ProgressBar rules.
    ''' </summary>
    Sub edy(bar As ProgressBar, value As Integer)
        bar.Maximum = value
    End Sub
    Sub edz(ctl As Control, value As Boolean)
        ctl.Visible = value
    End Sub
    Sub eea(ctl As Control, value As Boolean)
        ctl.Enabled = value
    End Sub
    Sub eeb(bar As ProgressBar, style As ProgressBarStyle)
        bar.Style = style
    End Sub
    Sub eec(frm As Form, owner As IWin32Window)
        frm.Show(owner)
    End Sub
    Sub eed(ctl As Control)
        ctl.Refresh()
    End Sub
    Sub eee(lbl As Label, text As String)
        lbl.Text = text
    End Sub
    Function eef(bar As ProgressBar) As Integer
        Return bar.Maximum
    End Function
    Function eeg(bar As ProgressBar) As Integer
        Return bar.Minimum
    End Function
    ''' <summary>
    ''' Value must lie between Minimum and Maximum or the setter throws ArgumentOutOfRangeException.
    ''' </summary>
    Sub eeh(bar As ProgressBar, value As Integer)
        bar.Value = value
    End Sub
    Sub eei(component As System.ComponentModel.Component)
        component.Dispose()
    End Sub
    Sub eej(ctl As System.Windows.Forms.Control)
        ctl.Select()
    End Sub
    ''' <summary>
    ''' Left returns the whole text when length exceeds it and throws on a negative length.
    ''' </summary>
    Function eek(text As String, length As Integer) As String
        Return Left(text, length)
    End Function
    Function eel(value As Object) As Boolean
        Return IsNumeric(value)
    End Function
    Function eem(manager As System.Resources.ResourceManager, name As String) As Object
        Return manager.GetObject(name)
    End Function
    Function een(value As Object) As String
        Return CStr(value)
    End Function
    Function eeo(items As String()) As String
        Return String.Concat(items)
    End Function
    Function eep(ctl As Control) As Integer
        Return ctl.Width
    End Function
    Function eeq(ctl As Control) As Integer
        Return ctl.Height
    End Function
    ''' <summary>
    ''' A Bitmap created with only a size uses the 32bpp ARGB pixel format, which Graphics.FromImage
    ''' accepts.
    ''' </summary>
    Function eer(width As Integer, height As Integer) As Bitmap
        Return New Bitmap(width, height)
    End Function
    ''' <summary>
    ''' FromImage throws for indexed pixel formats, and the returned Graphics must be disposed by
    ''' the caller.
    ''' </summary>
    Function ees(img As Image) As Graphics
        Return System.Drawing.Graphics.FromImage(img)
    End Function
    ''' <summary>
    ''' Image.FromFile keeps the file locked until the returned image is disposed.
    ''' </summary>
    Function eet(path As String) As Image
        Return Image.FromFile(path)
    End Function
    Function eeu(img As Image) As Guid()
        Return img.FrameDimensionsList
    End Function
    ''' <summary>
    ''' Used with a GUID from eeu, this builds the dimension that eew needs; for an animated GIF the
    ''' time dimension gives a frame count above 1.
    ''' </summary>
    Function eev(id As Guid) As FrameDimension
        Return New FrameDimension(id)
    End Function
    Function eew(img As Image, dimension As FrameDimension) As Integer
        Return img.GetFrameCount(dimension)
    End Function
    Function eex(img As Image) As Size
        Return img.Size
    End Function

#End Region

    ''' <summary>
    ''' Members carry explicit values 0 to 3, so stored or compared integers stay stable if members
    ''' are reordered.
    ''' </summary>
    Public Enum AspectShow As Integer
        ClassicNo = 0
        ModernNo = 1
        FullDescription = 2
        ModernYes = 3
    End Enum

    ''' <summary>
    ''' Explicit values 0 to 3, one per way of fitting an image into a target size.
    ''' </summary>
    Public Enum ImageSizeStyle As Integer
        AutoResize = 0
        AutoCropping = 1
        Stretch = 2
        Center = 3
    End Enum

    ''' <summary>
    ''' MWorker_None is -1, which keeps "no result yet" apart from the three outcome codes 0 to 2.
    ''' </summary>
    Public Enum MProcessResult As Integer
        MWorker_None = -1
        MWorker_Completed = 0
        MWorker_Canceled = 1
        MWorker_Error = 2
    End Enum

    ''' <summary>
    ''' MediaType_Unkown is -1, below every real type code from 0 to 6.
    ''' </summary>
    Public Enum M_MediaType As Integer
        MediaType_Unkown = -1
        MediaType_VIDEO = 0
        MediaType_AUDIO = 1
        MediaType_IMAGE = 2
        MediaType_DVD = 3
        MediaType_BD = 4
        MediaType_SlideShow = 5
        MediaType_AnimatedGIF = 6
    End Enum

    ''' <summary>
    ''' Values run contiguously from 0 to 99 with no gaps, so each member maps to one distinct
    ''' integer in that range.
    ''' </summary>
    Public Enum MediaInfoType As Integer
        VIDEO_FORMAT = 0
        VIDEO_CODEC = 1
        VIDEO_WIDTH = 2
        VIDEO_HEIGHT = 3
        VIDEO_BITRATE = 4
        VIDEO_FPS = 5
        VIDEO_ASPECT = 6
        AUDIO_FORMAT = 7
        AUDIO_CODEC = 8
        AUDIO_BITRATE = 9
        AUDIO_RATE = 10
        AUDIO_NCH = 11
        START_TIME = 12
        START_TIME_FORMAT = 13
        LENGTH = 14
        LENGTH_TIME_FORMAT = 15
        SEEKABLE = 16
        CHAPTERS = 17
        CLIP_INFO_TOTAL = 18
        CLIP_INFO_NAME = 19
        CLIP_INFO_VALUE = 20
        AUDIO_ID = 21
        AUDIO_ID_LANG = 22
        SUBTITLE_ID = 23
        SUBTITLE_ID_LANG = 24
        FILENAME_ID = 25
        DEMUXER_ID = 26
        DVD_TOTAL_TITLES = 27
        DVD_TITLE_CHAPTERS = 28
        DVD_TITLE_ANGLES = 29
        DVD_TITLE_LENGTH = 30
        DVD_TITLE_LENGTH_TIME_FORMAT = 31
        DVD_DISC_ID = 32
        DVD_VOLUME_ID = 33
        DVD_CURRENT_TITLE = 34
        DVD_CHAPTERS = 35
        DRM_Protected = 36
        ORIGINAL_MEDIA_PATH = 37
        SOURCE_MEDIA_PATH = 38
        BLURAY_TOTAL_TITLES = 39
        BLURAY_TITLE_CHAPTERS = 40
        BLURAY_TITLE_ANGLES = 41
        BLURAY_TITLE_LENGTH = 42
        BLURAY_TITLE_LENGTH_TIME_FORMAT = 43
        BLURAY_CURRENT_TITLE = 44
        IMAGE_WIDTH = 45
        IMAGE_HEIGHT = 46
        IMAGE_ORIENTATION = 47
        IMAGE_TITLE = 48
        IMAGE_DESCRIPTION = 49
        IMAGE_COPYRIGHT = 50
        IMAGE_MAKER = 51
        IMAGE_MODEL = 52
        IMAGE_SOFTWARE = 53
        IMAGE_GENERAL = 54
        IMAGE_ORIGINAL = 55
        IMAGE_DIGITIZED = 56
        IMAGE_EXPOSURE_TIME = 57
        IMAGE_EXPOSURE_PROGRAM = 58
        IMAGE_EXPOSURE_MODE = 59
        IMAGE_ISO_SENSITIVITY = 60
        IMAGE_SUBJECT_DISTANCE = 61
        IMAGE_FOCAL_LENGTH = 62
        IMAGE_FLASH = 63
        IMAGE_LIGHT_SOURCE = 64
        EDIT_TRIM_START = 65
        EDIT_TRIM_DURATION = 66
        EDIT_CROP_WIDTH = 67
        EDIT_CROP_HEIGHT = 68
        EDIT_CROP_LEFT = 69
        EDIT_CROP_TOP = 70
        EDIT_ROTATION = 71
        EDIT_DEINTERLACE = 72
        EDIT_ASPECT_RATIO = 73
        EDIT_ADJUST_BRIGHTNESS = 74
        EDIT_ADJUST_CONTRAST = 75
        EDIT_ADJUST_SATURATION = 76
        EDIT_ADJUST_HUE = 77
        EDIT_ADJUST_GAMMA = 78
        EDIT_VIDEO_FILTER = 79
        EDIT_AUDIO_EQ_PRESET = 80
        EDIT_AUDIO_EQ_VALUE = 81
        EDIT_AUDIO_CHANNELS = 82
        EDIT_AUDIO_VOLUME = 83
        EDIT_AUDIO_ADD = 84
        EDIT_SUBTITLE_ADD = 85
        EDIT_SUBTITLE_FONT_FILE = 86
        EDIT_SUBTITLE_FONT_NAME = 87
        EDIT_SUBTITLE_FONT_SIZE = 88
        EDIT_SUBTITLE_FONT_POS = 89
        SLIDESHOW_IMAGE_COUNT = 90
        SLIDESHOW_IMAGE_FILE = 91
        SLIDESHOW_IMAGE_TIME = 92
        SLIDESHOW_IMAGE_STYLE = 93
        SLIDESHOW_IMAGE_BACKGROUND = 94
        SLIDESHOW_IMAGE_BACKGROUND_COLOR = 95
        SLIDESHOW_AUDIO_FILE = 96
        SLIDESHOW_WIDTH = 97
        SLIDESHOW_HEIGHT = 98
        SLIDESHOW_FPS = 99
    End Enum

    ''' <summary>
    ''' Values run contiguously from 0 to 29 with no gaps, grouping general, video, audio, DVD and
    ''' Blu-ray preset fields in that order.
    ''' </summary>
    Public Enum PresetValue As Integer
        PRESET_ID = 0
        PRESET_DEVICE_TYPE = 1
        PRESET_FORMAT_TYPE = 2
        PRESET_FORMAT = 3
        PRESET_MAKER = 4
        PRESET_TITLE = 5
        PRESET_IMAGE = 6
        PRESET_REMOVABLE = 7
        PRESET_EDITABLE = 8
        PRESET_FAVORITE = 9
        PRESET_VIDEO_WIDTH = 10
        PRESET_VIDEO_HEIGHT = 11
        PRESET_VIDEO_FPS = 12
        PRESET_VIDEO_CODEC = 13
        PRESET_VIDEO_BITRATE = 14
        PRESET_VIDEO_ASPECT = 15
        PRESET_AUDIO_CODEC = 16
        PRESET_AUDIO_CHANNELS = 17
        PRESET_AUDIO_SAMPLE_RATE = 18
        PRESET_AUDIO_BITRATE = 19
        PRESET_AUDIO_BITSIZE = 20
        PRESET_DVD_TITLE = 21
        PRESET_DVD_OUTPUT_TYPE = 22
        PRESET_DVD_QUALITY = 23
        PRESET_DVD_DISC_SIZE = 24
        PRESET_DVD_DRIVE_NAME = 25
        PRESET_BLURAY_TITLE = 26
        PRESET_BLURAY_OUTPUT_TYPE = 27
        PRESET_BLURAY_DISC_SIZE = 28
        PRESET_BLURAY_DRIVE_NAME = 29
    End Enum

End Module
