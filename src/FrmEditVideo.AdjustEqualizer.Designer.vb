Partial Class FrmEditVideo
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button_CropReset As System.Windows.Forms.Button
    Friend WithEvents Button_EffectApplyToAll As System.Windows.Forms.Button
    Friend WithEvents Label_AspectRatio As System.Windows.Forms.Label
    Friend WithEvents Label_Rotation As System.Windows.Forms.Label
    Friend WithEvents MyTrackBar_AdjustSaturation As MyTrackBar
    Friend WithEvents MyTrackBar_AdjustContrast As MyTrackBar
    Friend WithEvents MyTrackBar_AdjustBrightness As MyTrackBar
    Friend WithEvents Button_EffectReset As System.Windows.Forms.Button
    Friend WithEvents Button_CropSizeReset As System.Windows.Forms.Button
    Friend WithEvents Button_Deinterlace As System.Windows.Forms.Button
    Friend WithEvents Label_DurationValue As System.Windows.Forms.Label
    Friend WithEvents Label_Duration As System.Windows.Forms.Label
    Friend WithEvents TrackBar_EQ_1 As VideoConverterPro.MyTrackBar
    Friend WithEvents TrackBar_EQ_10 As VideoConverterPro.MyTrackBar
    Friend WithEvents TrackBar_EQ_9 As VideoConverterPro.MyTrackBar
    Friend WithEvents TrackBar_EQ_8 As VideoConverterPro.MyTrackBar
    Friend WithEvents TrackBar_EQ_7 As VideoConverterPro.MyTrackBar
    Friend WithEvents TrackBar_EQ_6 As VideoConverterPro.MyTrackBar
    Friend WithEvents TrackBar_EQ_5 As VideoConverterPro.MyTrackBar
    Friend WithEvents TrackBar_EQ_4 As VideoConverterPro.MyTrackBar

End Class
