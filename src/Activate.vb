Imports System.Globalization
Imports System.Management
Imports System.Text
Imports System.Text.RegularExpressions

''' <summary>
''' Keeps the module-level license state that the functions below read and write. Every message box
''' here is wrapped by setting AllowToAddFile to False before it and back to True after it.
''' </summary>
Module Activate

    ''' <summary>
    ''' CheckLicenseWithServer returns InActivated, Incorrect, ReActivated, Activated,
    ''' NoInternetConnection or Terminated. IsAppActivated returns only Activated or NotActivated.
    ''' </summary>
    Public Enum LicenseReportType
        InActivated = -1
        Incorrect = 0
        Activated = 1
        ReActivated = 2
        NotActivated = 3
        NoInternetConnection = 4
        Terminated = 5
    End Enum
    ''' <summary>
    ''' Stays NotActivated until UserActivate gets an Activated or ReActivated reply. Both of those
    ''' replies store Activated here.
    ''' </summary>
    Public App_IsActivated As LicenseReportType = LicenseReportType.NotActivated
    ''' <summary>
    ''' DomainMapper sets this flag while Regex.Replace runs, and IsValidEmail reads it afterwards.
    ''' It is reset at the start of each IsValidEmail call, so overlapping calls would share one
    ''' flag.
    ''' </summary>
    Private EmailInvalid As Boolean = False
    ''' <summary>
    ''' UserActivate and IsAppActivated both compare this value with the first three characters of
    ''' an activation code.
    ''' </summary>
    Public App_Sign As String = bg(Of String)(1016918017)
    Private PS As Process

    ''' <summary>
    ''' Downloads a text reply and splits it into fields: the first field is a version and the
    ''' second is a download address. Returns True only when the server version is newer and the
    ''' prompt was shown. It returns False when up to date, on an empty reply, or on any exception.
    ''' </summary>
    Public Function CheckUpdate(ShowMsgWhenIsUpdated As Boolean) As Boolean
        Try
            System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12

            Dim Content As String = New System.Net.WebClient().DownloadString(My.MySettings.Default.URL_CheckUpdate)
            ' An empty reply returns False quietly, even when ShowMsgWhenIsUpdated is True.
            If Content = "" Then Return False

            Dim Value() As String = Split(Content, bc(Of String)(2810969090))

            ' An exact string match means up to date with no parsing. A different string may still
            ' be older or unparseable, and the next check handles both.
            If Value(0) <> My.Application.Info.Version.ToString Then
                Dim ServerVersion As Version = Nothing
                If Version.TryParse(Trim(Value(0)), ServerVersion) AndAlso ServerVersion > My.Application.Info.Version Then

                    AllowToAddFile = False
                    Dim Answer As DialogResult = MessageBox.Show(My.Resources.GlobalString.CheckUpdate_ThereIsANewVersionOfVideoConverterProAvailable + bf(Of String)(2218066799) + My.Resources.GlobalString.CheckUpdate_WouldYouLikeToDownloadItNow, My.Resources.GlobalString.CheckUpdate_CheckForUpdates, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                    AllowToAddFile = True
                    If Answer = DialogResult.Yes Then
                        Dim DownloadUri As Uri = Nothing
                        ' Only absolute http or https addresses are opened. If the reply has no
                        ' second field, Value(1) throws and the Catch returns False.
                        If Uri.TryCreate(Trim(Value(1)), UriKind.Absolute, DownloadUri) AndAlso (DownloadUri.Scheme = Uri.UriSchemeHttp OrElse DownloadUri.Scheme = Uri.UriSchemeHttps) Then
                            Process.Start(DownloadUri.AbsoluteUri)
                        End If
                    End If
                    ' True is returned whether the user answered Yes or No.
                    Return True

                Else
                    If ShowMsgWhenIsUpdated = True Then
                        AllowToAddFile = False
                        MessageBox.Show(My.Resources.GlobalString.CheckUpdate_YourSoftwareIsUpToDate, My.Resources.GlobalString.CheckUpdate_CheckForUpdates, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        AllowToAddFile = True
                    End If
                End If
            Else
                If ShowMsgWhenIsUpdated = True Then
                    AllowToAddFile = False
                    MessageBox.Show(My.Resources.GlobalString.CheckUpdate_YourSoftwareIsUpToDate, My.Resources.GlobalString.CheckUpdate_CheckForUpdates, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    AllowToAddFile = True
                End If

            End If
            Return False
        Catch ex As Exception
            ' Network, split or parse failures are reported to the user only on a manual check, so
            ' a silent check fails without a dialog.
            If ShowMsgWhenIsUpdated = True Then
                AllowToAddFile = False
                MessageBox.Show(ex.Message, My.Resources.GlobalString.CheckUpdate_CheckForUpdates, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                AllowToAddFile = True
            End If
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks the code prefix locally first, then asks the server, and on success writes the
    ''' encrypted code and machine code to the registry. Returns True only for Activated or
    ''' ReActivated.
    ''' </summary>
    Public Function UserActivate(EmailAddress As String, ActivationCode As String) As Boolean
        Try
            ' A code with the wrong three-character prefix is rejected here, before any network
            ' call.
            If Left(ActivationCode, 3) = App_Sign Then
            Else
                MessageBox.Show(My.Resources.GlobalString.UserActivate_TheActivationKeyIsIncorrect, "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return False
            End If
            ' EmailAddresss is taken from the first five characters of ActivationCode, and the
            ' EmailAddress parameter is not read. Joined with the machine code, it forms the
            ' second argument sent to the server.
            Dim EmailAddresss As String = Left(ActivationCode, 5)
            Dim MachineCode As String = GetDriveSerialNumber()

            ' With no drive serial, a fixed prefix plus 15 random table entries, uppercased, gives
            ' the server a non-empty machine part.
            If MachineCode = "" Then MachineCode = bf(Of String)(2581398097) + UCase(RandomHDDSerial(15))

            ' Terminated has no Case here, so that result reaches the final Return False without a
            ' message.
            Select Case CheckLicenseWithServer(ActivationCode, EmailAddresss + bd(Of String)(2274839350) + MachineCode)
                Case LicenseReportType.InActivated
                    If MessageBox.Show(My.Resources.GlobalString.UserActivate_YourActivationKeyHasBeenDisabledDueToSecurityReasonsSomeoneMightHaveAttemptedToUseTheSameActivationKey + be(Of String)(348614434) + My.Resources.GlobalString.UserActivate_DoYouWantToContactEvlaRixSupportTeamForFurtherAssistance, My.Resources.GlobalString.UserActivate_Attention, MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.Yes Then
                        Process.Start(My.MySettings.Default.URL_Support)
                    End If
                    Return False
                Case LicenseReportType.Incorrect
                    MessageBox.Show(My.Resources.GlobalString.UserActivate_TheActivationKeyIsIncorrect, "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    LogsForm_Add(bc(Of String)(3155493915) + ActivationCode + bc(Of String)(1633958674), LogsSection.ErrorMsg)
                    Return False
                Case LicenseReportType.Activated, LicenseReportType.ReActivated
                    ' The stored text is the code and machine code joined by the same separator
                    ' expression that IsAppActivated splits on. It is encrypted with the same key
                    ' expression that GetActivationInfo decrypts with.
                    My.Computer.Registry.SetValue(My.MySettings.Default.RegistryPath, bf(Of String)(1485509952), GetEncryptedString(ActivationCode + be(Of String)(1637966289) + MachineCode, bg(Of String)(1323530620)))
                    App_IsActivated = LicenseReportType.Activated
                    Return True
                Case LicenseReportType.NotActivated
                    MessageBox.Show(My.Resources.GlobalString.UserActivate_YourInternetConnectionIsNotValid + bd(Of String)(3599414487) + My.Resources.GlobalString.UserActivate_YouNeedToBeConnectedToTheInternetToActivateYourKey, "", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    LogsForm_Add(bf(Of String)(739391781), LogsSection.ErrorMsg)
                    Return False
                Case LicenseReportType.NoInternetConnection
                    MessageBox.Show(My.Resources.GlobalString.UserActivate_YouNeedToBeConnectedToTheInternetToActivateYourKey, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    LogsForm_Add(bf(Of String)(3807878587), LogsSection.ErrorMsg)
                    Return False
            End Select

        Catch ex As Exception
            ' The activation code is written into the error log together with the exception
            ' message.
            LogsForm_Add(ex.Message + bc(Of String)(2623340426) + ActivationCode + bg(Of String)(2645543176), LogsSection.ErrorMsg)
            Return False
        End Try

        Return False
    End Function

    ''' <summary>
    ''' Activated only when the stored licence value decrypts to the signed code and this
    ''' machine's code; an empty or unreadable value is not activated.
    ''' </summary>
    Public Function IsAppActivated() As LicenseReportType
        ' An empty or failed decryption gives a single element, so the Length = 2 test rejects it.
        Dim Info() As String = Split(GetActivationInfo(), be(Of String)(1637966289))
        Dim MachineCode As String = GetDriveSerialNumber()
        ' When no drive serial can be read, MachineCode is empty and this always returns
        ' NotActivated, whatever is stored.
        If Info.Length = 2 AndAlso Left(Info(0), 3) = App_Sign AndAlso MachineCode <> "" AndAlso Info(1) = MachineCode Then
            Return LicenseReportType.Activated
        End If
        Return LicenseReportType.NotActivated
    End Function

    ''' <summary>
    ''' Returns "" when the registry value is missing or blank, and also when reading or decrypting
    ''' fails. Failures are logged, not raised.
    ''' </summary>
    Public Function GetActivationInfo() As String
        Try
            Dim Key As String = Trim(CStr(My.Computer.Registry.GetValue(My.MySettings.Default.RegistryPath, bc(Of String)(2510636988), "")))
            If Key = "" Then Return ""
            Return GetDecryptedString(Key, bg(Of String)(1323530620))
        Catch ex As Exception
            LogsForm_Add(ex.Message + bg(Of String)(1425734821), LogsSection.ErrorMsg)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Builds a Simple3Des from Key for each call. Any exception is logged and turned into "", so
    ''' callers cannot tell a failure from an empty result.
    ''' </summary>
    Public Function GetEncryptedString(ByVal Text As String, ByVal Key As String) As String
        Try
            Dim Final As New Simple3Des(Key)
            Return Final.EncryptData(Text)
        Catch ex As Exception
            LogsForm_Add(ex.Message + bd(Of String)(4283500869) + bc(Of String)(1633958674), LogsSection.ErrorMsg)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Mirrors GetEncryptedString and needs the same Key to reverse it. A failure returns "", which
    ''' GetActivationInfo and IsAppActivated treat as no license.
    ''' </summary>
    Public Function GetDecryptedString(ByVal Text As String, ByVal Key As String) As String
        Try
            Dim Final As New Simple3Des(Key)
            Return Final.DecryptData(Text)
        Catch ex As Exception
            LogsForm_Add(ex.Message + bg(Of String)(674514620) + bd(Of String)(1620821310), LogsSection.ErrorMsg)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Decrypts a URL template, fills in the license and machine codes, fetches the reply and maps
    ''' its first character to a result. Any unmatched first character, or any exception, gives
    ''' Terminated.
    ''' </summary>
    Private Function CheckLicenseWithServer(LicenseCode As String, MachineCode As String) As LicenseReportType
        Dim OldLicenseCode As String
        Try
            ' The template is decrypted before the connectivity check, and the same key expression
            ' also serves as the placeholder replaced by LicenseCode.
            OldLicenseCode = GetDecryptedString(bd(Of String)(3605632131), bd(Of String)(2642688634))

            ' Checking connectivity first lets an offline machine get NoInternetConnection rather
            ' than the Terminated that a failed download would give.
            If CheckInternetConnection() = False Then

                Return LicenseReportType.NoInternetConnection
            End If

            System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12

            ' The current second (0–59) is appended, so a call at 14:03:27 ends with "27" and
            ' repeated requests rarely share a URL.
            Dim URL As String = OldLicenseCode.Replace(bd(Of String)(2642688634), LicenseCode).Replace(bd(Of String)(431726881), MachineCode) + be(Of String)(2414100307) + DateTime.Now.TimeOfDay.Seconds.ToString
            Dim Content As String = New System.Net.WebClient().DownloadString(URL)

            Select Case Left(Content, 1)
                Case bg(Of String)(545382111)
                    Return LicenseReportType.InActivated
                Case bf(Of String)(3205589953)
                    Return LicenseReportType.Incorrect
                Case bg(Of String)(3390363761)
                    Return LicenseReportType.ReActivated
                Case bg(Of String)(816203920)
                    Return LicenseReportType.Activated
                Case Else
                    Return LicenseReportType.Terminated
            End Select

        Catch ex As Exception

            LogsForm_Add(ex.Message + bd(Of String)(654476962) + LicenseCode + bd(Of String)(2274839350) + MachineCode + bc(Of String)(1633958674), LogsSection.ErrorMsg)
            Return LicenseReportType.Terminated
        End Try
    End Function

    ''' <summary>
    ''' Returns True once URL_Home answers. Only WebException maps to False, and GetResponse raises
    ''' it for HTTP error statuses too, so a 404 counts as offline. Other exceptions reach the
    ''' caller.
    ''' </summary>
    Public Function CheckInternetConnection() As Boolean
        Try
            System.Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.Tls12

            Dim request = Net.WebRequest.Create(My.MySettings.Default.URL_Home)
            Dim response = request.GetResponse()
            ' Closing the response releases the connection for later requests.
            response.Close()
        Catch ex As Net.WebException
            Return False
        End Try

        Return True
    End Function


    ''' <summary>
    ''' Runs a WMI query and returns the trimmed value from the first object that passes both
    ''' property tests. Returns "" when no object qualifies or when anything throws.
    ''' </summary>
    Private Function GetDriveSerialNumber() As String

        Try
            Dim moReturn As ManagementObjectCollection
            Dim moSearch As ManagementObjectSearcher
            Dim mo As ManagementObject
            Dim ReturnValue As String
            moSearch = New ManagementObjectSearcher(bd(Of String)(1035345592))
            ReturnValue = ""
            moReturn = moSearch.Get()
            For Each mo In moReturn
                ' And evaluates both sides. A property whose value is Nothing makes ToString
                ' throw, which returns "" for the whole search instead of skipping that object.
                If Trim(mo(bf(Of String)(3462679775)).ToString) <> "" And Len(mo(bc(Of String)(79355303)).ToString) > 5 Then
                    ReturnValue = Trim(mo(bc(Of String)(79355303)).ToString)
                    Exit For
                End If
            Next

            Return ReturnValue

        Catch ex As Exception
            Return ""
        End Try

    End Function

    ''' <summary>
    ''' Appends one table entry per iteration, picked with Rnd after Randomize seeds from the timer,
    ''' so length 15 yields 15 entries.
    ''' </summary>
    Private Function RandomHDDSerial(ByVal length As Integer) As String
        Dim ValidInputChars() As String = {bg(Of String)(2843866419), be(Of String)(1841200274), bf(Of String)(932009041), bd(Of String)(2079850757), bg(Of String)(1027254379), be(Of String)(2095461546), bc(Of String)(1273195969), be(Of String)(978760150), bd(Of String)(4259650171), bc(Of String)(3013723575), bg(Of String)(491309447), bc(Of String)(1815804025), bc(Of String)(3827635659), bd(Of String)(472507715), bf(Of String)(1281779015), be(Of String)(533802924), be(Of String)(470237606), bc(Of String)(2087108053), bg(Of String)(4287452449), bd(Of String)(4005737751), bf(Of String)(2946614763), bd(Of String)(3751825331), bf(Of String)(2069904247), be(Of String)(25280380), bd(Of String)(2355307021), bg(Of String)(3830117635), bg(Of String)(2302222801), bd(Of String)(606344867), be(Of String)(279541652), bg(Of String)(3541400429), bc(Of String)(3669035069), bc(Of String)(1385899407), bg(Of String)(3252683223), bf(Of String)(1981318963), be(Of String)(3938855768), bf(Of String)(1104608447), bd(Of String)(1974438391), bc(Of String)(2742419547), bc(Of String)(459283885), bd(Of String)(1593569761), be(Of String)(3529989532), bc(Of String)(3239130451), be(Of String)(3657120168), bf(Of String)(2167631855), bc(Of String)(1769906873), bd(Of String)(1296569653), bf(Of String)(4270822861), bf(Of String)(414210823), bf(Of String)(3394112345), bf(Of String)(819311035), bg(Of String)(2399258821), bc(Of String)(3349299147), bc(Of String)(3074392121), bd(Of String)(3021562249), bd(Of String)(3910255719), bd(Of String)(3783299509), be(Of String)(3387884352), be(Of String)(3324319034), bf(Of String)(2902160055), bf(Of String)(1419932640), bc(Of String)(2253074926), bd(Of String)(3977976263)}
        Dim RandomString As New StringBuilder
        Dim A As Integer = UBound(ValidInputChars, 1)
        Dim i As Integer
        Dim R As Integer

        Randomize()
        For i = 1 To length
            R = CInt(Int(Rnd() * A))
            RandomString.Append(ValidInputChars(R))
        Next
        Return RandomString.ToString
    End Function


    Private Function IsValidEmail(ByVal strIn As String) As Boolean
        ' Resetting the flag first stops an earlier mapping failure from rejecting this address.
        EmailInvalid = False

        ' Return true if strIn is in valid e-mail format.
        If String.IsNullOrEmpty(strIn) Then Return False

        ' Use IdnMapping class to convert Unicode domain names.
        strIn = Regex.Replace(strIn, bf(Of String)(2585969259), New MatchEvaluator(AddressOf DomainMapper))

        ' Any domain that IdnMapping could not convert rejects the address before the final
        ' pattern is tried.
        If EmailInvalid Then Return False

        ' Return true if strIn is in valid e-mail format.
        Return Regex.IsMatch(strIn, bf(Of String)(1928436372), RegexOptions.IgnoreCase)
    End Function
    ''' <summary>
    ''' Keeps group 1 as it is and converts group 2 to its ASCII form, so "bücher.example" becomes
    ''' "xn--bcher-kva.example". On ArgumentException the original domain text is kept and
    ''' EmailInvalid is set.
    ''' </summary>
    Private Function DomainMapper(ByVal match As Match) As String
        ' IdnMapping class with default property values.
        Dim idn As IdnMapping = New IdnMapping

        Dim domainName As String = match.Groups(2).Value
        Try
            domainName = idn.GetAscii(domainName)
        Catch e As ArgumentException
            EmailInvalid = True
        End Try
        Return match.Groups(1).Value + domainName
    End Function

End Module
