Partial Class FrmEditVideo
    Inherits System.Windows.Forms.Form

    Friend WithEvents TrackBar_EQ_3 As MyTrackBar
    Friend WithEvents TrackBar_EQ_2 As MyTrackBar
    Friend WithEvents TrackBar_EQ_0 As MyTrackBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label_EQ_Vol As System.Windows.Forms.Label
    Friend WithEvents Button_AudioReset As System.Windows.Forms.Button
    Friend WithEvents Button_AudioApplyToAll As System.Windows.Forms.Button
    Friend WithEvents Label_EQ_Preset As System.Windows.Forms.Label
    Friend WithEvents ComboBox_EQ_Preset As System.Windows.Forms.ComboBox
    Friend WithEvents Button_Audio_ExtraStereo As System.Windows.Forms.Button
    Friend WithEvents Button_Audio_Karaoke As System.Windows.Forms.Button
    Friend WithEvents Button_Audio_Mono As System.Windows.Forms.Button
    Friend WithEvents Button_Audio_Stereo As System.Windows.Forms.Button
    Friend WithEvents DataSet As VideoConverterPro.DataSet
    Friend WithEvents Button_RemoveEQPreset As System.Windows.Forms.Button
    Friend WithEvents Button_AddEQPreset As System.Windows.Forms.Button
    Friend WithEvents MyTrackBar_Subtitle_Position As VideoConverterPro.MyTrackBar
    Friend WithEvents MyTrackBar_Subtitle_FontSize As VideoConverterPro.MyTrackBar
    Friend WithEvents Label_SubtitleFontName As System.Windows.Forms.Label
End Class
