<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogs
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogs))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.FileInfo = New System.Windows.Forms.TabPage()
        Me.TextBox_FileInfo = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_ReplaceFileData = New System.Windows.Forms.Button()
        Me.Input = New System.Windows.Forms.TabPage()
        Me.TextBox_InputLog = New System.Windows.Forms.TextBox()
        Me.ConversionLog = New System.Windows.Forms.TabPage()
        Me.TextBox_ConversionLog = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_Clear = New System.Windows.Forms.Button()
        Me.CheckBox_DoNotClearLog = New System.Windows.Forms.CheckBox()
        Me.DownloadLog = New System.Windows.Forms.TabPage()
        Me.TextBox_DownloadLog = New System.Windows.Forms.TextBox()
        Me.ErrorMsg = New System.Windows.Forms.TabPage()
        Me.TextBox_ErrorMsg = New System.Windows.Forms.TextBox()
        Me.Filters = New System.Windows.Forms.TabPage()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TrackBar_Hue = New System.Windows.Forms.TrackBar()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TrackBar_Saturation = New System.Windows.Forms.TrackBar()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TrackBar_Brightness = New System.Windows.Forms.TrackBar()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TrackBar_Contrast = New System.Windows.Forms.TrackBar()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TrackBar_Gamma = New System.Windows.Forms.TrackBar()
        Me.Button_Get = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TrackBar_Weight = New System.Windows.Forms.TrackBar()
        Me.TextBox_Apply = New System.Windows.Forms.TextBox()
        Me.Button_Apply = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TrackBar_B = New System.Windows.Forms.TrackBar()
        Me.TrackBar_G = New System.Windows.Forms.TrackBar()
        Me.TrackBar_R = New System.Windows.Forms.TrackBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_TotalParam = New System.Windows.Forms.TextBox()
        Me.Skin = New System.Windows.Forms.TabPage()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.TextBox_Skin = New System.Windows.Forms.TextBox()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.FileInfo.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Input.SuspendLayout()
        Me.ConversionLog.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.DownloadLog.SuspendLayout()
        Me.ErrorMsg.SuspendLayout()
        Me.Filters.SuspendLayout()
        CType(Me.TrackBar_Hue, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar_Saturation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar_Brightness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar_Contrast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar_Gamma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar_Weight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar_B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar_G, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar_R, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Skin.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.FileInfo)
        Me.TabControl1.Controls.Add(Me.Input)
        Me.TabControl1.Controls.Add(Me.ConversionLog)
        Me.TabControl1.Controls.Add(Me.DownloadLog)
        Me.TabControl1.Controls.Add(Me.ErrorMsg)
        Me.TabControl1.Controls.Add(Me.Filters)
        Me.TabControl1.Controls.Add(Me.Skin)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'FileInfo
        '
        Me.FileInfo.Controls.Add(Me.TextBox_FileInfo)
        Me.FileInfo.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.FileInfo, "FileInfo")
        Me.FileInfo.Name = "FileInfo"
        Me.FileInfo.UseVisualStyleBackColor = True
        '
        'TextBox_FileInfo
        '
        resources.ApplyResources(Me.TextBox_FileInfo, "TextBox_FileInfo")
        Me.TextBox_FileInfo.Name = "TextBox_FileInfo"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Button_ReplaceFileData)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Button_ReplaceFileData
        '
        resources.ApplyResources(Me.Button_ReplaceFileData, "Button_ReplaceFileData")
        Me.Button_ReplaceFileData.Name = "Button_ReplaceFileData"
        Me.Button_ReplaceFileData.UseVisualStyleBackColor = True
        '
        'Input
        '
        Me.Input.Controls.Add(Me.TextBox_InputLog)
        resources.ApplyResources(Me.Input, "Input")
        Me.Input.Name = "Input"
        Me.Input.UseVisualStyleBackColor = True
        '
        'TextBox_InputLog
        '
        resources.ApplyResources(Me.TextBox_InputLog, "TextBox_InputLog")
        Me.TextBox_InputLog.Name = "TextBox_InputLog"
        '
        'ConversionLog
        '
        Me.ConversionLog.Controls.Add(Me.TextBox_ConversionLog)
        Me.ConversionLog.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.ConversionLog, "ConversionLog")
        Me.ConversionLog.Name = "ConversionLog"
        Me.ConversionLog.UseVisualStyleBackColor = True
        '
        'TextBox_ConversionLog
        '
        resources.ApplyResources(Me.TextBox_ConversionLog, "TextBox_ConversionLog")
        Me.TextBox_ConversionLog.Name = "TextBox_ConversionLog"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button_Clear)
        Me.Panel1.Controls.Add(Me.CheckBox_DoNotClearLog)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'Button_Clear
        '
        resources.ApplyResources(Me.Button_Clear, "Button_Clear")
        Me.Button_Clear.Name = "Button_Clear"
        Me.Button_Clear.UseVisualStyleBackColor = True
        '
        'CheckBox_DoNotClearLog
        '
        resources.ApplyResources(Me.CheckBox_DoNotClearLog, "CheckBox_DoNotClearLog")
        Me.CheckBox_DoNotClearLog.Name = "CheckBox_DoNotClearLog"
        Me.CheckBox_DoNotClearLog.UseVisualStyleBackColor = True
        '
        'DownloadLog
        '
        Me.DownloadLog.Controls.Add(Me.TextBox_DownloadLog)
        resources.ApplyResources(Me.DownloadLog, "DownloadLog")
        Me.DownloadLog.Name = "DownloadLog"
        Me.DownloadLog.UseVisualStyleBackColor = True
        '
        'TextBox_DownloadLog
        '
        resources.ApplyResources(Me.TextBox_DownloadLog, "TextBox_DownloadLog")
        Me.TextBox_DownloadLog.Name = "TextBox_DownloadLog"
        '
        'ErrorMsg
        '
        Me.ErrorMsg.Controls.Add(Me.TextBox_ErrorMsg)
        resources.ApplyResources(Me.ErrorMsg, "ErrorMsg")
        Me.ErrorMsg.Name = "ErrorMsg"
        Me.ErrorMsg.UseVisualStyleBackColor = True
        '
        'TextBox_ErrorMsg
        '
        resources.ApplyResources(Me.TextBox_ErrorMsg, "TextBox_ErrorMsg")
        Me.TextBox_ErrorMsg.Name = "TextBox_ErrorMsg"
        '
        'Filters
        '
        Me.Filters.Controls.Add(Me.Label10)
        Me.Filters.Controls.Add(Me.TrackBar_Hue)
        Me.Filters.Controls.Add(Me.Label9)
        Me.Filters.Controls.Add(Me.TrackBar_Saturation)
        Me.Filters.Controls.Add(Me.Label8)
        Me.Filters.Controls.Add(Me.TrackBar_Brightness)
        Me.Filters.Controls.Add(Me.Label7)
        Me.Filters.Controls.Add(Me.TrackBar_Contrast)
        Me.Filters.Controls.Add(Me.Label6)
        Me.Filters.Controls.Add(Me.TrackBar_Gamma)
        Me.Filters.Controls.Add(Me.Button_Get)
        Me.Filters.Controls.Add(Me.Label5)
        Me.Filters.Controls.Add(Me.TrackBar_Weight)
        Me.Filters.Controls.Add(Me.TextBox_Apply)
        Me.Filters.Controls.Add(Me.Button_Apply)
        Me.Filters.Controls.Add(Me.Label4)
        Me.Filters.Controls.Add(Me.Label3)
        Me.Filters.Controls.Add(Me.Label2)
        Me.Filters.Controls.Add(Me.TrackBar_B)
        Me.Filters.Controls.Add(Me.TrackBar_G)
        Me.Filters.Controls.Add(Me.TrackBar_R)
        Me.Filters.Controls.Add(Me.Label1)
        Me.Filters.Controls.Add(Me.TextBox_TotalParam)
        resources.ApplyResources(Me.Filters, "Filters")
        Me.Filters.Name = "Filters"
        Me.Filters.UseVisualStyleBackColor = True
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'TrackBar_Hue
        '
        resources.ApplyResources(Me.TrackBar_Hue, "TrackBar_Hue")
        Me.TrackBar_Hue.Maximum = 180
        Me.TrackBar_Hue.Minimum = -180
        Me.TrackBar_Hue.Name = "TrackBar_Hue"
        Me.TrackBar_Hue.TickFrequency = 10
        Me.TrackBar_Hue.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'TrackBar_Saturation
        '
        resources.ApplyResources(Me.TrackBar_Saturation, "TrackBar_Saturation")
        Me.TrackBar_Saturation.Maximum = 30
        Me.TrackBar_Saturation.Name = "TrackBar_Saturation"
        Me.TrackBar_Saturation.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBar_Saturation.Value = 10
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'TrackBar_Brightness
        '
        resources.ApplyResources(Me.TrackBar_Brightness, "TrackBar_Brightness")
        Me.TrackBar_Brightness.Minimum = -10
        Me.TrackBar_Brightness.Name = "TrackBar_Brightness"
        Me.TrackBar_Brightness.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'TrackBar_Contrast
        '
        resources.ApplyResources(Me.TrackBar_Contrast, "TrackBar_Contrast")
        Me.TrackBar_Contrast.Maximum = 20
        Me.TrackBar_Contrast.Minimum = -20
        Me.TrackBar_Contrast.Name = "TrackBar_Contrast"
        Me.TrackBar_Contrast.TickFrequency = 2
        Me.TrackBar_Contrast.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBar_Contrast.Value = 10
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'TrackBar_Gamma
        '
        resources.ApplyResources(Me.TrackBar_Gamma, "TrackBar_Gamma")
        Me.TrackBar_Gamma.Maximum = 100
        Me.TrackBar_Gamma.Minimum = 1
        Me.TrackBar_Gamma.Name = "TrackBar_Gamma"
        Me.TrackBar_Gamma.TickFrequency = 5
        Me.TrackBar_Gamma.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBar_Gamma.Value = 10
        '
        'Button_Get
        '
        resources.ApplyResources(Me.Button_Get, "Button_Get")
        Me.Button_Get.Name = "Button_Get"
        Me.Button_Get.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'TrackBar_Weight
        '
        resources.ApplyResources(Me.TrackBar_Weight, "TrackBar_Weight")
        Me.TrackBar_Weight.Name = "TrackBar_Weight"
        Me.TrackBar_Weight.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBar_Weight.Value = 10
        '
        'TextBox_Apply
        '
        resources.ApplyResources(Me.TextBox_Apply, "TextBox_Apply")
        Me.TextBox_Apply.Name = "TextBox_Apply"
        '
        'Button_Apply
        '
        resources.ApplyResources(Me.Button_Apply, "Button_Apply")
        Me.Button_Apply.Name = "Button_Apply"
        Me.Button_Apply.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'TrackBar_B
        '
        resources.ApplyResources(Me.TrackBar_B, "TrackBar_B")
        Me.TrackBar_B.Maximum = 100
        Me.TrackBar_B.Minimum = 1
        Me.TrackBar_B.Name = "TrackBar_B"
        Me.TrackBar_B.TickFrequency = 5
        Me.TrackBar_B.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBar_B.Value = 10
        '
        'TrackBar_G
        '
        resources.ApplyResources(Me.TrackBar_G, "TrackBar_G")
        Me.TrackBar_G.Maximum = 100
        Me.TrackBar_G.Minimum = 1
        Me.TrackBar_G.Name = "TrackBar_G"
        Me.TrackBar_G.TickFrequency = 5
        Me.TrackBar_G.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBar_G.Value = 10
        '
        'TrackBar_R
        '
        resources.ApplyResources(Me.TrackBar_R, "TrackBar_R")
        Me.TrackBar_R.Maximum = 100
        Me.TrackBar_R.Minimum = 1
        Me.TrackBar_R.Name = "TrackBar_R"
        Me.TrackBar_R.TickFrequency = 5
        Me.TrackBar_R.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.TrackBar_R.Value = 10
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TextBox_TotalParam
        '
        resources.ApplyResources(Me.TextBox_TotalParam, "TextBox_TotalParam")
        Me.TextBox_TotalParam.Name = "TextBox_TotalParam"
        '
        'Skin
        '
        resources.ApplyResources(Me.Skin, "Skin")
        Me.Skin.Controls.Add(Me.Button15)
        Me.Skin.Controls.Add(Me.Button14)
        Me.Skin.Controls.Add(Me.Button13)
        Me.Skin.Controls.Add(Me.Button12)
        Me.Skin.Controls.Add(Me.Button11)
        Me.Skin.Controls.Add(Me.TextBox_Skin)
        Me.Skin.Controls.Add(Me.Button10)
        Me.Skin.Controls.Add(Me.Button9)
        Me.Skin.Controls.Add(Me.Button8)
        Me.Skin.Controls.Add(Me.Button7)
        Me.Skin.Controls.Add(Me.Button6)
        Me.Skin.Controls.Add(Me.Button5)
        Me.Skin.Controls.Add(Me.Button4)
        Me.Skin.Controls.Add(Me.Button3)
        Me.Skin.Controls.Add(Me.Button2)
        Me.Skin.Controls.Add(Me.Button1)
        Me.Skin.Name = "Skin"
        Me.Skin.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button15, "Button15")
        Me.Button15.Name = "Button15"
        Me.Button15.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button14, "Button14")
        Me.Button14.Name = "Button14"
        Me.Button14.UseVisualStyleBackColor = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button13, "Button13")
        Me.Button13.Name = "Button13"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button12, "Button12")
        Me.Button12.Name = "Button12"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button11, "Button11")
        Me.Button11.Name = "Button11"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'TextBox_Skin
        '
        resources.ApplyResources(Me.TextBox_Skin, "TextBox_Skin")
        Me.TextBox_Skin.Name = "TextBox_Skin"
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button10, "Button10")
        Me.Button10.Name = "Button10"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button9, "Button9")
        Me.Button9.Name = "Button9"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button8, "Button8")
        Me.Button8.Name = "Button8"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button7, "Button7")
        Me.Button7.Name = "Button7"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button6, "Button6")
        Me.Button6.Name = "Button6"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button5, "Button5")
        Me.Button5.Name = "Button5"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button4, "Button4")
        Me.Button4.Name = "Button4"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button3, "Button3")
        Me.Button3.Name = "Button3"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'frmLogs
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "frmLogs"
        Me.ShowIcon = False
        Me.TabControl1.ResumeLayout(False)
        Me.FileInfo.ResumeLayout(False)
        Me.FileInfo.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Input.ResumeLayout(False)
        Me.Input.PerformLayout()
        Me.ConversionLog.ResumeLayout(False)
        Me.ConversionLog.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.DownloadLog.ResumeLayout(False)
        Me.DownloadLog.PerformLayout()
        Me.ErrorMsg.ResumeLayout(False)
        Me.ErrorMsg.PerformLayout()
        Me.Filters.ResumeLayout(False)
        Me.Filters.PerformLayout()
        CType(Me.TrackBar_Hue, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar_Saturation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar_Brightness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar_Contrast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar_Gamma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar_Weight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar_B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar_G, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar_R, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Skin.ResumeLayout(False)
        Me.Skin.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents FileInfo As System.Windows.Forms.TabPage
    Friend WithEvents TextBox_FileInfo As System.Windows.Forms.TextBox
    Friend WithEvents ConversionLog As System.Windows.Forms.TabPage
    Friend WithEvents TextBox_ConversionLog As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox_DoNotClearLog As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button_Clear As System.Windows.Forms.Button
    Friend WithEvents Filters As System.Windows.Forms.TabPage
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TrackBar_Hue As System.Windows.Forms.TrackBar
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TrackBar_Saturation As System.Windows.Forms.TrackBar
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TrackBar_Brightness As System.Windows.Forms.TrackBar
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TrackBar_Contrast As System.Windows.Forms.TrackBar
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TrackBar_Gamma As System.Windows.Forms.TrackBar
    Friend WithEvents Button_Get As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TrackBar_Weight As System.Windows.Forms.TrackBar
    Friend WithEvents TextBox_Apply As System.Windows.Forms.TextBox
    Friend WithEvents Button_Apply As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TrackBar_B As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar_G As System.Windows.Forms.TrackBar
    Friend WithEvents TrackBar_R As System.Windows.Forms.TrackBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_TotalParam As System.Windows.Forms.TextBox
    Friend WithEvents DownloadLog As System.Windows.Forms.TabPage
    Friend WithEvents TextBox_DownloadLog As System.Windows.Forms.TextBox
    Friend WithEvents Skin As System.Windows.Forms.TabPage
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents TextBox_Skin As System.Windows.Forms.TextBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents ErrorMsg As System.Windows.Forms.TabPage
    Friend WithEvents TextBox_ErrorMsg As System.Windows.Forms.TextBox
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Input As System.Windows.Forms.TabPage
    Friend WithEvents TextBox_InputLog As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button_ReplaceFileData As System.Windows.Forms.Button
End Class
