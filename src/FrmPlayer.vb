' Player form disposal plus per-instance state for one media item: its list index, size, type,
' trim range, audio and subtitle IDs and slide-show file name.
Imports System.Threading
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Tab
Imports Microsoft.SqlServer.Server
Imports BurnLib
Imports ScreenShotGenerator

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmPlayer
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form's Dispose run even if disposing the components or Player
        ' throws.
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
                ' Player is released only on an explicit Dispose (disposing True), together with
                ' the designer components.
                Player.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    Private Player As PlayerControl
    Sub New()
        ' 此调用是设计器所必需的。
        InitializeComponent()
    End Sub
    Dim FormIsLoaded As Boolean
    Dim TrackPosIsDown As Boolean
    Dim Play_TempPos As Double = 0
    ''' <summary>
    ''' The field initializer reads the main module's selected index once, when this form instance
    ''' is constructed, before InitializeComponent runs.
    ''' </summary>
    Dim MediaFileIndex As Integer = CInt(MainModule.FileList_SelectedItemIndex)
    Dim MediaData As String = ""
    Dim MediaWidth As Integer = 0
    Dim MediaHeight As Integer = 0
    Dim MediaType As MediaTools.M_MediaType = MediaTools.M_MediaType.MediaType_Unkown
    ''' <summary>
    ''' The trim range starts as a zero timestamp pair in hh:mm:ss text form.
    ''' </summary>
    Dim MediaTrim_Start As String = "00:00:00"
    Dim MediaTrim_End As String = "00:00:00"
    Dim Media_AudioID As String = ""
    Dim Media_SubtitleID As String = ""
    Dim Media_SlideShowFileName As String = ""
End Class
