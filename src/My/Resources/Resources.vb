Namespace My.Resources

    ' Members the code asks My.Resources for that its resource set never had: plain values.
    Partial Public Module Resources

        ''' <summary>
        ''' The Help menu items' names, which HelpMenu_Click tells them apart by.
        ''' </summary>
        Public ReadOnly Property HelpFrmGuide As String = "HelpMenu"
        Public ReadOnly Property HelpSupportMenu As String = "ContactSupportMenu"
        Public ReadOnly Property MenuMoreProducts As String = "EvlaRixMoreProductMenu"
        Public ReadOnly Property HelpShowTraining As String = "CheckForUpdatesMenu"
        Public ReadOnly Property HelpPreferences As String = "PreferencesMenu"
        Public ReadOnly Property HelpRequest As String = "FeedbackMenu"
        Public ReadOnly Property HelpAboutMenu As String = "AboutMenu"
        Public ReadOnly Property Frm_Main_Button_ConvertMore_Click_Event1 As String = " (Button_ConvertMore)"

        ''' <summary>
        ''' Tag names of a DVD menu design.
        ''' </summary>
        Public NotInheritable Class ResourceDVDTag
            Public Const MenuTemplate As String = "MenuTemplate"
            Public Const MenuThumbnail As String = "MenuThumbnail"
            Public Const BackgroundPicture As String = "User_Background"
            Public Const AudioTrack As String = "Background_Music"
            Public Const Background_BlackWhite As String = "BLACKNWHITE"
        End Class

    End Module

End Namespace
