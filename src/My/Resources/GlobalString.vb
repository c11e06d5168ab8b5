Namespace My.Resources

    ' Texts the code asks GlobalString for that its resource set never had: plain values.
    Partial Friend Class GlobalString

        ''' <summary>
        ''' Each value is a literal set when the class is first used. Being Shared and ReadOnly, it
        ''' cannot be changed at run time and does not vary by culture. Default0 is the text "0", so
        ''' Val or edk read it as zero.
        ''' </summary>
        Friend Shared ReadOnly Property Default0 As String = "0"
        Friend Shared ReadOnly Property vAspect As String = "Auto"
        Friend Shared ReadOnly Property NoSubtitleItem As String = "None"
        ''' <summary>
        ''' The trailing space lets a number follow directly: VolumeCDName &amp; 3 gives "Title 3".
        ''' </summary>
        Friend Shared ReadOnly Property VolumeCDName As String = "Title "
        ''' <summary>
        ''' The leading space keeps this suffix apart from the text it is appended to.
        ''' </summary>
        Friend Shared ReadOnly Property FileListControl_AddDefaultIndex As String = " (add row)"
        ''' <summary>
        ''' The spaces on both sides mean "a" &amp; frmMain_Result_ &amp; "b" gives "a : b".
        ''' </summary>
        Friend Shared ReadOnly Property frmMain_Result_ As String = " : "
        Friend Shared ReadOnly Property frmMain_Form_ElementsStatus_ProgressMessage As String = "Converting..."
        Friend Shared ReadOnly Property frmFinished_strConvertToFolderStart As String = "explorer.exe"
        ''' <summary>
        ''' The extension includes its dot, so a bare file name can take it without adding one.
        ''' </summary>
        Friend Shared ReadOnly Property frmFinished_strConvertToFileExtension As String = ".html"
        Friend Shared ReadOnly Property MainPanel_VideoConversion_FormatOptions_Size_Resize_Label As String = "Auto size"
        Friend Shared ReadOnly Property MainPanel_VideoConversion_FormatOptions_Size_StretchImage_CheckBox As String = "Stretch"
        ''' <summary>
        ''' The text is "Center", the same word as the ImageSizeStyle.Center member, although the
        ''' property name speaks of an aspect ratio.
        ''' </summary>
        Friend Shared ReadOnly Property MainPanel_VideoConversion_FormatOptions_Size_KeepSameImageAspectRatio_CheckBox As String = "Center"
        ''' <summary>
        ''' This is the same text as NoSubtitleItem, so comparing shown text cannot tell the two
        ''' apart.
        ''' </summary>
        Friend Shared ReadOnly Property Setup_DataDictionary_None As String = "None"
        Friend Shared ReadOnly Property Setup_DataDictionary_AutoFit As String = "Auto fit"
        Friend Shared ReadOnly Property Setup_DataDictionary_AutoCrop As String = "Auto crop"
        Friend Shared ReadOnly Property Setup_DataDictionary_MirrorLeftRight As String = "Mirror"
        Friend Shared ReadOnly Property Setup_DataDictionary_MirrorUpDown As String = "Flip"
        Friend Shared ReadOnly Property Setup_DataDictionary_GrayScale As String = "Gray scale"
        Friend Shared ReadOnly Property Setup_DataDictionary_Old As String = "Old"
        Friend Shared ReadOnly Property Setup_DataDictionary_Blur As String = "Blur"
        Friend Shared ReadOnly Property Setup_DataDictionary_Sharpen As String = "Sharpen"
        Friend Shared ReadOnly Property Setup_DataDictionary_FastNegate As String = "Negative"
        Friend Shared ReadOnly Property Setup_DataDictionary_FastGamma As String = "Gamma"
        Friend Shared ReadOnly Property Setup_DataDictionary_Rotate20 As String = "Rotate 20"
        Friend Shared ReadOnly Property Setup_DataDictionary_Rotate45 As String = "Rotate 45"
        Friend Shared ReadOnly Property Setup_DataDictionary_Rotate90 As String = "Rotate 90"

    End Class

End Namespace
