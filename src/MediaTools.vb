#Region "Imports"

Imports DiscUtils
Imports DiscUtils.Udf
Imports System.Management
Imports VideoConverterPro.Form_ArgsInput
Imports System.Collections.Generic
Imports System.Windows.Forms

#End Region

Partial Module MediaTools

#Region "Declarations"

    Private Const AudioScreenShot_Time As Double = 0
    Private Const VideoScreenShot_Time As Double = 8
    Private Const DiscScreenShot_Time As Double = 60

    ''' <summary>
    ''' Module-level fields, so each dictionary is one instance shared across the program. They
    ''' start empty, and an indexer read before they are filled throws KeyNotFoundException.
    ''' </summary>
    Public Dictionary_LngCultureName As New Dictionary(Of String, String)
    Public Dictionary_Input_Format As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public Dictionary_ID3Tag As New Dictionary(Of String, String)
    Public Dictionary_FilterValue As New Dictionary(Of String, String)

    Public WaitForm_PushedCancel As Boolean

    ''' <summary>
    ''' Separates the entries of the audio and subtitle lists and of AddFolder's file patterns. A row's
    ''' list that is just this separator has no entries: FileListControl.Add hides its picker.
    ''' </summary>
    Friend Const EntrySeparator As String = "_"
    Friend Const ByDefault As String = "Default"
    ''' <summary>
    ''' What GetMediaInfo_RAW answers when a file or disc can't be read, and the ID list of a title
    ''' without subtitles.
    ''' </summary>
    Friend Const MSG_Error As String = EntrySeparator
    Friend Const FrameSize_Unknown As String = "N/A×N/A"
    Friend Const AllString As String = "N/A"
    Public Const OutputFormat_DVD As String = "DVD"
    Public Const OutputFormat_BluRay As String = "Bluray"
    Public Const DVD As String = "Disc"
    Public Const BluRay As String = "Disc"
    Public WaitForm_ShowedForm As Form

    Public VideoFormat_Output As String = Module1.bf(Of String)(1483386437UI)
    Public AudioFormat_Output As String = Module1.bg(Of String)(3569560172UI)
    ''' <summary>
    ''' These run once, when the module is first used, so the resource text stays in that moment's
    ''' UI culture.
    ''' </summary>
    Public AudioTrack_Input As String = FilterEntry(My.Resources.GlobalString.AudioFiles, Module1.bf(Of String)(3847762133UI))
    Public Audio_Input As String = FilterEntry(My.Resources.GlobalString.AudioFiles, Module1.bf(Of String)(3203076129UI))
    Public Photo_Input As String = FilterEntry(My.Resources.GlobalString.AllPhotoFiles, Module1.bf(Of String)(3594853164UI))
    Public Format_Input As String = FilterEntry(My.Resources.GlobalString.AllSupportedVideoFiles, Module1.bf(Of String)(3035047885UI))

#End Region

    '==============================================================================================================================================================================================================

End Module
