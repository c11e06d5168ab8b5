Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "15.7.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            ' Mono saves a setting still at its default as an empty value: each is set first.
            For Each Value As Global.System.Configuration.SettingsPropertyValue In My.Settings.PropertyValues
                Value.PropertyValue = Value.PropertyValue
            Next
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.evlarix.example")>  _
        Public ReadOnly Property URL_Home() As String
            Get
                Return CType(Me("URL_Home"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.evlarix.example/license-policy.html")>  _
        Public ReadOnly Property URL_Policy() As String
            Get
                Return CType(Me("URL_Policy"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.evlarix.example/support.html")>  _
        Public ReadOnly Property URL_Support() As String
            Get
                Return CType(Me("URL_Support"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.evlarix.example/purchase/buy-video-converter-pro.html")>  _
        Public ReadOnly Property URL_Buy_App() As String
            Get
                Return CType(Me("URL_Buy_App"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.evlarix.example/update/video_converter_pro.inf")>  _
        Public ReadOnly Property URL_CheckUpdate() As String
            Get
                Return CType(Me("URL_CheckUpdate"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("HKEY_CURRENT_USER\Software\EvlaRix\Video Converter Pro\")>  _
        Public ReadOnly Property RegistryPath() As String
            Get
                Return CType(Me("RegistryPath"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.evlarix.example/support/video-converter-pro-help.html")>  _
        Public ReadOnly Property URL_Help() As String
            Get
                Return CType(Me("URL_Help"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.facebook.com/EvlaRix")>  _
        Public ReadOnly Property URL_Facebook() As String
            Get
                Return CType(Me("URL_Facebook"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://plus.google.com/+Evlarix/posts")>  _
        Public ReadOnly Property URL_GPlus() As String
            Get
                Return CType(Me("URL_GPlus"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://twitter.com/evlarix")>  _
        Public ReadOnly Property URL_Twitter() As String
            Get
                Return CType(Me("URL_Twitter"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.youtube.com/user/EvlaRix")>  _
        Public ReadOnly Property URL_YouTube() As String
            Get
                Return CType(Me("URL_YouTube"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property History_OpenFolder() As String
            Get
                Return CType(Me("History_OpenFolder"),String)
            End Get
            Set
                Me("History_OpenFolder") = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property History_SaveVideoFolder() As String
            Get
                Return CType(Me("History_SaveVideoFolder"),String)
            End Get
            Set
                Me("History_SaveVideoFolder") = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Rename")>  _
        Public Property Setting_OutputFileNameAction() As String
            Get
                Return CType(Me("Setting_OutputFileNameAction"),String)
            End Get
            Set
                Me("Setting_OutputFileNameAction") = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Setting_AutomaticallyCheckUpdate() As String
            Get
                Return CType(Me("Setting_AutomaticallyCheckUpdate"),String)
            End Get
            Set
                Me("Setting_AutomaticallyCheckUpdate") = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property History_OpenAudioFolder() As String
            Get
                Return CType(Me("History_OpenAudioFolder"),String)
            End Get
            Set
                Me("History_OpenAudioFolder") = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property History_OpenDisc() As String
            Get
                Return CType(Me("History_OpenDisc"),String)
            End Get
            Set
                Me("History_OpenDisc") = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property History_OpenSubtitleFolder() As String
            Get
                Return CType(Me("History_OpenSubtitleFolder"),String)
            End Get
            Set
                Me("History_OpenSubtitleFolder") = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("All Supported Subtitle File|*.srt;*.ass;")>  _
        Public ReadOnly Property Subtitle_Input() As String
            Get
                Return CType(Me("Subtitle_Input"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property History_OpenPhotoFolder() As String
            Get
                Return CType(Me("History_OpenPhotoFolder"),String)
            End Get
            Set
                Me("History_OpenPhotoFolder") = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("format_preset.xml")>  _
        Public ReadOnly Property Format_Preset_Name() As String
            Get
                Return CType(Me("Format_Preset_Name"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("format_user_preset.xml")>  _
        Public ReadOnly Property Format_User_Preset_Name() As String
            Get
                Return CType(Me("Format_User_Preset_Name"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Preset")>  _
        Public ReadOnly Property Preset_Folder_Name() As String
            Get
                Return CType(Me("Preset_Folder_Name"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Video,Audio,Image")>  _
        Public ReadOnly Property Format_OutputType() As String
            Get
                Return CType(Me("Format_OutputType"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("eq_preset.xml")>  _
        Public ReadOnly Property Equalizer_Preset_Name() As String
            Get
                Return CType(Me("Equalizer_Preset_Name"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("eq_user_preset.xml")>  _
        Public ReadOnly Property Equalizer_User_Preset_Name() As String
            Get
                Return CType(Me("Equalizer_User_Preset_Name"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property History_SaveMusicFolder() As String
            Get
                Return CType(Me("History_SaveMusicFolder"),String)
            End Get
            Set
                Me("History_SaveMusicFolder") = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("LORMERELVideoConverterTemp")>  _
        Public ReadOnly Property TempFolder() As String
            Get
                Return CType(Me("TempFolder"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property FeedBack_Time() As String
            Get
                Return CType(Me("FeedBack_Time"),String)
            End Get
            Set
                Me("FeedBack_Time") = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.evlarix.example/feedback/setting.inf")>  _
        Public ReadOnly Property SendEmailSettingLink() As String
            Get
                Return CType(Me("SendEmailSettingLink"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property SendReport() As String
            Get
                Return CType(Me("SendReport"),String)
            End Get
            Set
                Me("SendReport") = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property DownloadTime() As String
            Get
                Return CType(Me("DownloadTime"),String)
            End Get
            Set
                Me("DownloadTime") = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("https://www.evlarix.example/products.html")>  _
        Public ReadOnly Property URL_MoreProduct() As String
            Get
                Return CType(Me("URL_MoreProduct"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("EvlaRix Video Converter Pro")>  _
        Public ReadOnly Property App_Activated_Title() As String
            Get
                Return CType(Me("App_Activated_Title"),String)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.ApplicationScopedSettingAttribute(),  _
         Global.System.Configuration.SpecialSettingAttribute(Global.System.Configuration.SpecialSetting.WebServiceUrl),  _
         Global.System.Configuration.DefaultSettingValueAttribute("http://download.example/offers/")>  _
        Public ReadOnly Property URL_Offers() As String
            Get
                Return CType(Me("URL_Offers"),String)
            End Get
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.VideoConverterPro.My.MySettings
            Get
                Return Global.VideoConverterPro.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
