' Defines burn task phases and the contract a media item meets to be sized and added to an IMAPI2
' disc image.
Imports IMAPI2.Interop

Public Enum BURN_MEDIA_TASK
    BURN_MEDIA_TASK_FILE_SYSTEM = 0
    BURN_MEDIA_TASK_WRITING = 1
End Enum

Namespace MediaItems
    Public Interface iMediaItem
        ReadOnly Property Path As String
        ReadOnly Property SizeOnDisc As Long
        ReadOnly Property FileIconImage As Image
        ''' <summary>
        ''' Receives the target IMAPI2 directory item and returns a Boolean result.
        ''' </summary>
        Function AddToFileSystem(rootItem As IFsiDirectoryItem) As Boolean
    End Interface
End Namespace
