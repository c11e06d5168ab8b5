Imports System.IO

Module MainModule

    ''' <summary>
    ''' Chooses the frmLogs text box in LogsForm_Add. Any value without its own case goes to the
    ''' error box, ErrorMsg included.
    ''' </summary>
    Public Enum LogsSection
        ErrorMsg
        FileInfo
        InputLog
        ConversionLog
        DownloadLog
    End Enum

    Public Enum ShowDiscSize
        ConvertedSize
        Bytes
    End Enum

    ''' <summary>
    ''' The list control that AddFile, AddDVD and AddBD append rows to. It must be assigned before
    ''' they run, since they read its ImageWidth and ImageHeight.
    ''' </summary>
    Public FileList As FileListControl
    Public AllowToAddFile As Boolean = True
    Public AdminMode As Boolean = False
    Public TempFolder As String = ""
    Public CommandList As New List(Of String)
    Public FileList_SelectedItemIndex As Integer = 0
    Public Original_OS_Language As String = ""
    Public Original_OS_LanguageName As String = ""
    Public Convert_Title As String = ""
    Public msgPre As String = "Convert:"
    Public Checkbox_Unchecked As String = "None"

    Public OutputFormatSetting_Current As String = ""
    ' Each device type's last preset; at first only its type, so FrmFormatSetting offers the
    ' type's first preset.
    Public OutputFormatSetting_Phone As String = "Device Type=PRESET_PHONE"
    Public OutputFormatSetting_Tablet As String = "Device Type=PRESET_TABLET"
    Public OutputFormatSetting_TV As String = "Device Type=PRESET_TV"
    Public OutputFormatSetting_Game As String = "Device Type=PRESET_GAME"
    Public OutputFormatSetting_Video As String = "Device Type=PRESET_VIDEO"
    Public OutputFormatSetting_Audio As String = "Device Type=PRESET_AUDIO"
    Public OutputFormatSetting_Web As String = "Device Type=PRESET_WEB"
    Public OutputFormatSetting_3D As String = "Device Type=PRESET_3D"
    Public OutputFormatSetting_DVD As String = ""
    Public OutputFormatSetting_Bluray As String = ""
    Public OutputFormatTitle_Webserver_FlashPlayer As String = "Web Flash Player"
    Public OutputFormatTitle_Webserver_HTML5 As String = "Web HTML5 Player"
    Public MergeOutputFiles As Boolean = False
    Public InsertVideoToMyWebPage As Boolean = False

    Public SelectedDVDMenuSource As String = ""
    Public DVDTemplateSnapshot As Image
    Public DVDTemplateTitleFontSizeSplit As Single = 1
    Public DVDTemplateVideoTitleFontSizeSplit As Single = 1
    Public DVDTemplateDefaultDVDTitle As String = "My DVD"

    ''' <summary>
    ''' Appends a line to the frmLogs tab of the section, from any thread.
    ''' </summary>
    Private LogsWindow As frmLogs

    Public Sub LogsForm_Add(Text As String, Section As LogsSection)
        ' Any exception is caught and ignored, so logging never throws to its caller.
        Try
            ' The first call comes from the main window's thread, whose default instance F12 shows.
            If LogsWindow Is Nothing Then LogsWindow = My.Forms.frmLogs
            Dim Box As TextBox
            Select Case Section
                Case LogsSection.FileInfo : Box = LogsWindow.TextBox_FileInfo
                Case LogsSection.InputLog : Box = LogsWindow.TextBox_InputLog
                Case LogsSection.ConversionLog : Box = LogsWindow.TextBox_ConversionLog
                Case LogsSection.DownloadLog : Box = LogsWindow.TextBox_DownloadLog
                Case Else : Box = LogsWindow.TextBox_ErrorMsg
            End Select
            ' Before the box has a handle, the text is appended directly. After that, a call from
            ' another thread is queued onto the box's thread with BeginInvoke and returns without
            ' waiting.
            If Box.IsHandleCreated AndAlso Box.InvokeRequired Then
                Box.BeginInvoke(New Action(Of String)(AddressOf Box.AppendText), Text & vbCrLf)
            Else
                Box.AppendText(Text & vbCrLf)
            End If
        Catch
        End Try
    End Sub

    Public Sub LogsForm_Add(Texts() As String, Section As LogsSection)
        ' Joins the parts with single spaces, so {"a", "b"} is logged as "a b".
        LogsForm_Add(Join(Texts, " "), Section)
    End Sub

    Public Function GetDirectory(PathStr As String) As String
        Return Path.GetDirectoryName(PathStr)
    End Function

    Public Function GetFileName(PathStr As String) As String
        ' Drops both folder and extension, so C:\v\clip.mp4 gives clip.
        Return Path.GetFileNameWithoutExtension(PathStr)
    End Function

    Public Function GetOutputFolderName(PathStr As String, FolderName As String) As String
        Return Path.Combine(PathStr, FolderName)
    End Function

    ''' <summary>
    ''' True when the path holds a character outside ASCII.
    ''' </summary>
    Public Function IsUnicode(PathStr As String) As Boolean
        ' AscW gives the UTF-16 code unit, so é (233) counts, while ASCII letters, digits and
        ' punctuation do not.
        Return PathStr.Any(Function(c) AscW(c) > 127)
    End Function

    ''' <summary>
    ''' Reads the picture into memory, so the file is not kept open.
    ''' </summary>
    Public Function GetImage_Path(PathStr As String) As Image
        ' The MemoryStream is not disposed, because the Image reads from its stream for as long as
        ' the Image lives.
        Return Image.FromStream(New MemoryStream(File.ReadAllBytes(PathStr)))
    End Function

    Public Function GetImage_Path(Images As slideshowimg.Images, Name As String) As Image
        Return Images.GetImage(Name)
    End Function

    Public Function TimeToSeconds(Length As Double) As Integer
        ' Floors rather than rounds, so 59.9 gives 59 and -0.5 gives -1. CInt throws
        ' OverflowException outside the Integer range.
        Return CInt(Math.Floor(Length))
    End Function

    ''' <summary>
    ''' Reads yes/no, true/false and numbers; anything else is False.
    ''' </summary>
    Public Function GetBoolean(Value As String) As Boolean
        ' Only the trimmed, lowercased text is compared with yes and true. Val then reads a
        ' leading number from the original text, so " 2" and "1abc" give True, while "no", "false"
        ' and "" give 0 and so False.
        Select Case LCase(Trim(Value))
            Case "yes", "true" : Return True
            Case Else : Return Val(Value) <> 0
        End Select
    End Function

    Public Function GetOSVersion() As String
        Return Environment.OSVersion.VersionString
    End Function

    Public Function GetAntivirus() As String
        Return GetSecurityProduct("AntiVirusProduct")
    End Function

    Public Function GetFirewall() As String
        Return GetSecurityProduct("FirewallProduct")
    End Function

    ''' <summary>
    ''' Queries the SecurityCenter2 WMI namespace for every instance of the class and joins their
    ''' displayName values with ", ". An error is logged, and the names read before it are still
    ''' returned. With no products, or with an immediate failure, the result is an empty string.
    ''' </summary>
    Private Function GetSecurityProduct(ClassName As String) As String
        Dim Names As New List(Of String)
        Try
            For Each Product As Management.ManagementBaseObject In New Management.ManagementObjectSearcher("root\SecurityCenter2", "select * from " & ClassName).Get
                Names.Add(Product("displayName").ToString)
            Next
        Catch ex As Exception
            LogsForm_Add(ex.Message, LogsSection.ErrorMsg)
        End Try
        Return Join(Names.ToArray, ", ")
    End Function

    Public Function ProcessorSpeed() As String
        Try
            ' Only the first processor's MaxClockSpeed is returned. When there is no processor or
            ' the query fails, the result is an empty string.
            For Each Processor As Management.ManagementBaseObject In New Management.ManagementObjectSearcher("select MaxClockSpeed from Win32_Processor").Get
                Return Processor("MaxClockSpeed").ToString
            Next
        Catch ex As Exception
            LogsForm_Add(ex.Message, LogsSection.ErrorMsg)
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Sends the error log, when it holds anything, to the address the feedback setting file
    ''' names, as FrmFeedback sends feedback.
    ''' </summary>
    Public Sub SendReport()
        ' Every failure is caught and ignored, so no report is sent and nothing is logged. This
        ' includes a setting text shorter than 20 characters, which makes Strings.Right throw.
        Try
            ' Reads the default frmLogs instance, which is the one LogsForm_Add writes to when its
            ' first call comes from the main thread.
            Dim ErrorLog As String = My.Forms.frmLogs.TextBox_ErrorMsg.Text
            If Trim(ErrorLog) = "" Then Exit Sub
            Dim Setting As String = New Net.WebClient().DownloadString(My.Settings.SendEmailSettingLink)
            ' The first 20 characters of the downloaded text are passed as the key, and the rest
            ' is decrypted with it.
            Setting = Activate.GetDecryptedString(Strings.Right(Setting, Len(Setting) - 20), Strings.Left(Setting, 20))
            ' Each line starting with LINK: gets one GET request, with the error log escaped into
            ' its FormCommand value. Mid from 6 drops the five-character prefix.
            For Each Line As String In Split(Setting, vbCrLf)
                If Line.StartsWith("LINK:") Then
                    Call New Net.WebClient().DownloadString(Mid(Line, 6) & "?FormCommand=" & Uri.EscapeDataString(ErrorLog))
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Public Function GetDriveFreeSize(Root As String, Show As ShowDiscSize) As String
        Try
            ' AvailableFreeSpace counts only the space available to the current user, so it can be
            ' less than the drive's total free space.
            Dim Free As Long = New DriveInfo(Root).AvailableFreeSpace
            ' Converted mode passes the byte count as text to MediaTools.RoundObjectSize. An
            ' invalid root is logged and returns an empty string.
            If Show = ShowDiscSize.ConvertedSize Then Return MediaTools.RoundObjectSize(Free.ToString)
            Return Free.ToString
        Catch ex As Exception
            LogsForm_Add(ex.Message, LogsSection.ErrorMsg)
            Return ""
        End Try
    End Function

End Module
