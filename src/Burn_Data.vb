Imports IMAPI2.Interop

''' <summary>
''' Plain holder of public fields with no behavior or validation; callers set and read each field
''' directly.
''' </summary>
Public Class Burn_Data
    Inherits Object

    Public uniqueRecorderId As String

    Public statusMessage As String

    Public task As BURN_MEDIA_TASK

    Public elapsedTime As Long

    Public remainingTime As Long

    Public totalTime As Long

    ''' <summary>
    ''' Uses the IMAPI2 data-write action enumeration from IMAPI2.Interop.
    ''' </summary>
    Public currentAction As IMAPI_FORMAT2_DATA_WRITE_ACTION

    Public startLba As Long

    Public sectorCount As Long

    Public lastReadLba As Long

    Public lastWrittenLba As Long

    ''' <summary>
    ''' Nothing here keeps total, used and free buffer values consistent with each other.
    ''' </summary>
    Public totalSystemBuffer As Long

    Public usedSystemBuffer As Long

    Public freeSystemBuffer As Long

End Class
