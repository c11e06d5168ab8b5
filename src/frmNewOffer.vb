' Shows a promotional offer window whose banner, link and button texts come from a line-based tag
' list downloaded from the offers server. Load fetches the list, finds the entry whose name
' matches APP_NAME, reads that entry's fields for the user's language and styles the controls,
' closing the form on any missing or malformed data. The click handler and FormClosing share
' OffersViewed, so each form instance sends either a click report or a dontshow report, not both.
' Every network or parse failure is swallowed.
Imports System.Globalization
Imports System.IO
Imports System.Net
Imports System.Text

Public Class frmNewOffer

#Region "Variable"
    ''' <summary>
    ''' Matched against each Link_N_Name tag value and also written to the registry when the user
    ''' opts out.
    ''' </summary>
    Private APP_NAME As String = "Sconto_Campagna"
    Private APP_ID_NO As Integer = 0
    Private APP_BG As String = ""
    Private APP_LINK As String = ""
    Private APP_DONTSHOW As String = ""
    Private APP_Button_Link_Text As String = ""
    Private APP_Button_Close_Text As String = ""
    ''' <summary>
    ''' Set once the link button is used; it stops a second click report and the closing report.
    ''' </summary>
    Dim OffersViewed As Boolean = False
    ''' <summary>
    ''' Field initialisers run before Load switches the thread to en-US, so this keeps the
    ''' application's two-letter language code in upper case, e.g. "IT".
    ''' </summary>
    Private OffersLng As String = UCase(My.Application.Culture.TwoLetterISOLanguageName)
    Dim ReportStr As String = ""
    Dim ActivateStatus As String = ""
#End Region

#Region "Events"

    Private Sub FrmNewOffer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Try

            ' The stored value is compared in Load; when it matches and the checkbox is visible,
            ' the form closes immediately.
            If CheckBox_DontShow.Checked = True Then

                My.Computer.Registry.SetValue(My.Settings.RegistryPath, "APP_DONTSHOW", "Sconto_Campagna")

            End If

            If VideoConverterPro.Activate.App_IsActivated = VideoConverterPro.Activate.LicenseReportType.Activated Then

                'CHECK ACTIVATION STATUS AND CREATE REPORT
                ActivateStatus = "valid"

            Else

                ActivateStatus = "notValid"

            End If

            If Not OffersViewed Then

                ReportStr = String.Concat(VideoConverterPro.Activate.App_Sign, ";", ActivateStatus, ";", MainModule.Original_OS_Language, ";", Replace(Replace(APP_LINK, "http://", ""), "/", ""))

                System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12
                Call New System.Net.WebClient().DownloadString(String.Concat(My.Settings.URL_Offers, "dontshow.php?param=", ReportStr))

            End If

        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    Private Sub FrmNewOffer_Load(sender As Object, e As EventArgs) Handles Me.Load

        Try

            Me.Text = My.Resources.GlobalString.frmTrialReminder_frmTrialReminder_Load_TrialReminder

            Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
            Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo("en-US")

            Dim wc As Net.WebClient
            Dim WebData As String
            Dim StrButton() As String
            Dim StrButtonClose() As String
            Dim StrDontShow() As String
            Dim i As Integer

            ' The reachability probe runs first, so an offline machine never reaches the
            ' DownloadString call.
            If CheckInternetConnection() = False Then
                Me.Close() : Exit Sub
            Else
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                wc = New WebClient()
                wc.Encoding = Encoding.UTF8
                WebData = wc.DownloadString(My.Settings.URL_Offers & "get.php")
            End If

            ' An empty reply leaves nothing to parse, so the form closes.
            If Trim(WebData) = "" Then
                Me.Close() : Exit Sub
            End If

            'FIND THE OFFER OF THIS CAMPAIGN
            For i = 0 To 100
                If GetTag(WebData, "Link_" & i.ToString & "_Name", "") = APP_NAME Then
                    APP_ID_NO = i
                    Exit For
                End If
            Next

            ' Both branches read the same five language-specific keys. A missing banner URL closes
            ' the form before anything is drawn.
            If VideoConverterPro.Activate.App_IsActivated <> VideoConverterPro.Activate.LicenseReportType.Activated Then

                APP_BG = GetTag(WebData, "Link_" & APP_ID_NO.ToString & "_" & OffersLng & "_Banner", "")

                If APP_BG = "" Then
                    Me.Close() : Exit Sub
                End If

                APP_LINK = GetTag(WebData, "Link_" & APP_ID_NO.ToString & "_" & OffersLng & "_Url", "")
                APP_DONTSHOW = GetTag(WebData, "Link_" & APP_ID_NO.ToString & "_" & OffersLng & "_DontShow", "")
                APP_Button_Link_Text = GetTag(WebData, "Link_" & APP_ID_NO.ToString & "_" & OffersLng & "_Button", "")
                APP_Button_Close_Text = GetTag(WebData, "Link_" & APP_ID_NO.ToString & "_" & OffersLng & "_ButtonClose", "")

            Else

                APP_BG = GetTag(WebData, "Link_" & APP_ID_NO.ToString & "_" & OffersLng & "_Banner", "")

                If APP_BG = "" Then
                    Me.Close() : Exit Sub
                End If

                APP_LINK = GetTag(WebData, "Link_" & APP_ID_NO.ToString & "_" & OffersLng & "_Url", "")
                APP_DONTSHOW = GetTag(WebData, "Link_" & APP_ID_NO.ToString & "_" & OffersLng & "_DontShow", "")
                APP_Button_Link_Text = GetTag(WebData, "Link_" & APP_ID_NO.ToString & "_" & OffersLng & "_Button", "")
                APP_Button_Close_Text = GetTag(WebData, "Link_" & APP_ID_NO.ToString & "_" & OffersLng & "_ButtonClose", "")

            End If

            'SET NEW BACKGROUND IMAGE
            Dim MyImage As Bitmap
            ' Reuses the WebClient from the tag download to fetch the banner bytes.
            MyImage = Bitmap.FromStream(New MemoryStream(wc.DownloadData(APP_BG)))
            Me.PictureBox_Ads.Image = MyImage

            ' Each button value must have the form "text;foreColor;backColor" with colours in HTML
            ' notation. With fewer than three parts the index throws and the Catch closes the
            ' form.
            StrButton = Split(APP_Button_Link_Text, ";")
            Button_Link.Text = StrButton(0)
            Button_Link.ForeColor = System.Drawing.ColorTranslator.FromHtml(StrButton(1))
            Button_Link.BackColor = System.Drawing.ColorTranslator.FromHtml(StrButton(2))

            StrButtonClose = Split(APP_Button_Close_Text, ";")
            Button_Close.Text = StrButtonClose(0)
            Button_Close.ForeColor = System.Drawing.ColorTranslator.FromHtml(StrButtonClose(1))
            Button_Close.BackColor = System.Drawing.ColorTranslator.FromHtml(StrButtonClose(2))

            StrDontShow = Split(APP_DONTSHOW, ";")
            CheckBox_DontShow.Text = StrDontShow(0)
            CheckBox_DontShow.ForeColor = System.Drawing.ColorTranslator.FromHtml(StrDontShow(1))
            ' The third field is converted from a string such as "True" or "False" to Boolean.
            CheckBox_DontShow.Visible = StrDontShow(2)

            'CHECK IF THE USER ASKED NOT TO SEE THIS OFFER AGAIN
            If My.Computer.Registry.GetValue(My.Settings.RegistryPath, "APP_DONTSHOW", "0") = "Sconto_Campagna" And Me.CheckBox_DontShow.Visible = True Then
                Me.Close()
            End If

            ' The form is revealed and centred only once every field above has parsed.
            Me.Opacity = 100.0
            Me.CenterToParent()

        Catch ex As Exception
            Me.Close() : Exit Sub
        End Try

    End Sub
#End Region

#Region "Functions"

    ''' <summary>
    ''' Treats the offers base URL as reachable when any response comes back. Only WebException
    ''' yields False; other exceptions reach the caller's Catch.
    ''' </summary>
    Private Function CheckInternetConnection() As Boolean
        Try
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            System.Net.WebRequest.Create(My.Settings.URL_Offers).GetResponse().Close()
        Catch ex As System.Net.WebException
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Splits the data on line feeds and searches each line for the upper-cased tag name followed
    ''' by a colon, so the data keys must be upper case. A later matching line overrides an earlier
    ''' one. "Link_3_EN_Url" looks for "LINK_3_EN_URL:" and returns the rest of that line.
    ''' </summary>
    Private Function GetTag(TagsListData As String, TagName As String, Optional DefaultValue As String = "-1") As String

        Dim ReturnValue As String = DefaultValue
        Dim i As Integer
        Try

            Dim TagsArray() As String = TagsListData.Split(vbLf)

            i = 0
            Do While i < TagsArray.Length
                Dim s As String = TagsArray(i)

                If s.Contains(UCase(TagName) & ":") Then

                    ReturnValue = s.Replace(UCase(TagName) & ":", "")

                End If

                i += 1
            Loop

        Catch ex As Exception

            ReturnValue = Trim(DefaultValue)

        End Try

        ' A blank or whitespace-only value falls back to the default, so callers passing "" get ""
        ' for both missing and empty tags.
        If Trim(ReturnValue) = "" Then

            ReturnValue = DefaultValue

        End If

        Return ReturnValue

    End Function
#End Region

#Region "Click"
    ''' <summary>
    ''' Handles both buttons and dispatches on the sender's Name property.
    ''' </summary>
    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Link.Click, Button_Close.Click

        Dim SenderName As Object
        Dim LinkUri As Uri = Nothing

        Try
            If VideoConverterPro.Activate.App_IsActivated = VideoConverterPro.Activate.LicenseReportType.Activated Then

                'CHECK ACTIVATION STATUS AND CREATE REPORT
                ActivateStatus = "valid"

            Else

                ActivateStatus = "notValid"

            End If

            SenderName = sender.Name

            If SenderName = "Button_Link" Then

                ' Only absolute http or https links are opened in the default handler.
                If Uri.TryCreate(APP_LINK, UriKind.Absolute, LinkUri) AndAlso (LinkUri.Scheme = Uri.UriSchemeHttp OrElse LinkUri.Scheme = Uri.UriSchemeHttps) Then
                    Process.Start(APP_LINK)
                End If

                ' The click report goes out on the first click only, because OffersViewed is set
                ' right after.
                If Not OffersViewed Then

                    System.Net.ServicePointManager.SecurityProtocol = System.Net.SecurityProtocolType.Tls12

                    ReportStr = String.Concat(VideoConverterPro.Activate.App_Sign, ";", ActivateStatus, ";", MainModule.Original_OS_Language, ";", Replace(Replace(APP_LINK, "http://", ""), "/", ""))

                    Call New System.Net.WebClient().DownloadString(String.Concat(My.Settings.URL_Offers, "click.php?param=", ReportStr))

                End If

                OffersViewed = True

            ElseIf SenderName = "Button_Close" Then

                Me.Close()

            End If

        Catch ex As Exception
            Exit Sub
        End Try

    End Sub
#End Region

End Class
