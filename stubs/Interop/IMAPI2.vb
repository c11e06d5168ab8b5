' Stand-in for the IMAPI2 disc-burning interop (IMAPI2.Interop): one recorder whose disc is a folder on this machine,
' named by the IMAPI2_STUB_DRIVE environment variable (default: imapi2-drive under the temp folder). Writing a file
' system image to it copies the image's files into that folder.
Imports System.Collections
Imports System.Collections.Generic
Imports System.IO

Namespace IMAPI2.Interop

    ''' <summary>
    ''' This stub declares a single write action, while IMAPI2 defines more, such as validating,
    ''' formatting and finalizing media.
    ''' </summary>
    Public Enum IMAPI_FORMAT2_DATA_WRITE_ACTION
        IMAPI_FORMAT2_DATA_WRITE_ACTION_WRITING_DATA
    End Enum

    Public Interface IFsiDirectoryItem
        Sub AddTree(sourceDirectory As String, includeBaseDirectory As Boolean)
    End Interface

    Public Interface IFileSystemImageResult
        ReadOnly Property ImageStream As Object
    End Interface

    Public Interface IDiscRecorder2
        Sub InitializeDiscRecorder(recorderUniqueId As String)
        ReadOnly Property VolumePathNames As Object()
        ReadOnly Property ProductId As String
    End Interface

    Public Interface IDiscFormat2Data
        Function IsRecorderSupported(recorder As IDiscRecorder2) As Boolean
        Property Recorder As IDiscRecorder2
        Property ClientName As String
        Sub Write(data As Object)
    End Interface

    Friend Module StubDrive

        ' The drive folder, made when missing, with a trailing separator like a volume root.
        Function DriveFolder() As String
            Dim folder As String = Environment.GetEnvironmentVariable("IMAPI2_STUB_DRIVE")
            If String.IsNullOrEmpty(folder) Then folder = Path.Combine(Path.GetTempPath(), "imapi2-drive")
            folder = Path.GetFullPath(folder)
            Directory.CreateDirectory(folder)
            Return folder.TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        End Function

        Function RecorderId(folder As String) As String
            Return "IMAPI2_STUB#" & folder
        End Function

    End Module

    Public Class MsftDiscMaster2
        Implements IEnumerable

        Public ReadOnly Property IsSupportedEnvironment As Boolean
            Get
                Try
                    DriveFolder()
                    Return True
                Catch
                    Return False
                End Try
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            ' Enumerates one recorder id, built from the drive folder, where IMAPI2's disc master
            ' lists one unique id for each optical drive on the machine.
            Return New String() {RecorderId(DriveFolder())}.GetEnumerator()
        End Function

    End Class

    Public Class MsftDiscRecorder2
        Implements IDiscRecorder2

        Private Folder As String

        Public Sub InitializeDiscRecorder(recorderUniqueId As String) Implements IDiscRecorder2.InitializeDiscRecorder
            Dim drive As String = DriveFolder()
            If recorderUniqueId <> RecorderId(drive) Then Throw New ArgumentException("No disc recorder has this id: " & recorderUniqueId)
            Folder = drive
        End Sub

        Public ReadOnly Property VolumePathNames As Object() Implements IDiscRecorder2.VolumePathNames
            Get
                If Folder Is Nothing Then Return New Object() {}
                Return New Object() {Folder}
            End Get
        End Property

        ''' <summary>
        ''' Gives the drive folder's name in place of the product id that the device reports in
        ''' IMAPI2.
        ''' </summary>
        Public ReadOnly Property ProductId As String Implements IDiscRecorder2.ProductId
            Get
                If Folder Is Nothing Then Return ""
                Return Path.GetFileName(Folder.TrimEnd(Path.DirectorySeparatorChar))
            End Get
        End Property

    End Class

    Public Class MsftDiscFormat2Data
        Implements IDiscFormat2Data

        Public Property Recorder As IDiscRecorder2 Implements IDiscFormat2Data.Recorder
        Public Property ClientName As String Implements IDiscFormat2Data.ClientName

        ' A recorder can take data when it was initialized and its folder is there.
        Public Function IsRecorderSupported(recorder As IDiscRecorder2) As Boolean Implements IDiscFormat2Data.IsRecorderSupported
            If recorder Is Nothing OrElse recorder.VolumePathNames.Length = 0 Then Return False
            Return Directory.Exists(CStr(recorder.VolumePathNames(0)))
        End Function

        ' Writes the image made by MsftFileSystemImage.CreateResultImage: its files are copied onto the disc folder.
        Public Sub Write(data As Object) Implements IDiscFormat2Data.Write
            If Not IsRecorderSupported(Recorder) Then Throw New InvalidOperationException("The recorder is not ready.")
            Dim Disc As String = CStr(Recorder.VolumePathNames(0))
            For Each Entry As KeyValuePair(Of String, String) In CType(data, List(Of KeyValuePair(Of String, String)))
                Dim Target As String = Path.Combine(Disc, Entry.Value)
                Directory.CreateDirectory(If(Directory.Exists(Entry.Key), Target, Path.GetDirectoryName(Target)))
                If File.Exists(Entry.Key) Then File.Copy(Entry.Key, Target, True)
            Next
        End Sub

    End Class

    ' A file system image: the folders and files added to its root, each with its path on the disc.
    Public Class MsftFileSystemImage
        Implements IFsiDirectoryItem, IFileSystemImageResult

        Private ReadOnly Files As New List(Of KeyValuePair(Of String, String))

        Public ReadOnly Property Root As IFsiDirectoryItem
            Get
                Return Me
            End Get
        End Property

        Public Sub AddTree(sourceDirectory As String, includeBaseDirectory As Boolean) Implements IFsiDirectoryItem.AddTree
            Dim Source As String = Path.GetFullPath(sourceDirectory).TrimEnd(Path.DirectorySeparatorChar)
            Dim Base As String = If(includeBaseDirectory, Path.GetDirectoryName(Source), Source)
            ' Folders first, so that empty ones are on the disc too.
            For Each FileName As String In Directory.GetDirectories(Source, "*", SearchOption.AllDirectories).Concat(Directory.GetFiles(Source, "*", SearchOption.AllDirectories))
                Files.Add(New KeyValuePair(Of String, String)(FileName, FileName.Substring(Base.Length + 1)))
            Next
        End Sub

        Public Function CreateResultImage() As IFileSystemImageResult
            Return Me
        End Function

        ''' <summary>
        ''' Returns the list of source path and disc path pairs, not the stream of disc sectors that
        ''' IMAPI2 gives. Write casts the data back to that list, so it takes only an image made by
        ''' this stub.
        ''' </summary>
        Public ReadOnly Property ImageStream As Object Implements IFileSystemImageResult.ImageStream
            Get
                Return Files
            End Get
        End Property

    End Class

End Namespace
