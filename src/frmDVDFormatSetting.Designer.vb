<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDVDFormatSetting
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
        Me.Label_DVDTitle = New System.Windows.Forms.Label()
        Me.TextBox_DVDTitle = New System.Windows.Forms.TextBox()
        Me.Label_TotalTime = New System.Windows.Forms.Label()
        Me.Panel_SizeMain = New System.Windows.Forms.Panel()
        Me.Panel_SizeProgress = New System.Windows.Forms.Panel()
        Me.Panel_SizeProgressOver = New System.Windows.Forms.Panel()
        Me.Label_DVDSize = New System.Windows.Forms.Label()
        Me.Label_ChooseDVDSize = New System.Windows.Forms.Label()
        Me.ComboBox_DVDSize = New System.Windows.Forms.ComboBox()
        Me.Label_TVStandard = New System.Windows.Forms.Label()
        Me.ComboBox_TVStandard = New System.Windows.Forms.ComboBox()
        Me.Label_AspectRatio = New System.Windows.Forms.Label()
        Me.ComboBox_AspectRatio = New System.Windows.Forms.ComboBox()
        Me.Label_Quality = New System.Windows.Forms.Label()
        Me.ComboBox_Quality = New System.Windows.Forms.ComboBox()
        Me.CheckBox_FitToDisc = New System.Windows.Forms.CheckBox()
        Me.Label_VideoQuality = New System.Windows.Forms.Label()
        Me.Button_NoMenu = New System.Windows.Forms.Button()
        Me.Button_ChooseMenu = New System.Windows.Forms.Button()
        Me.Panel_DVDSize = New System.Windows.Forms.Panel()
        Me.Panel_DVDDestination = New System.Windows.Forms.Panel()
        Me.ComboBox_Recorder = New System.Windows.Forms.ComboBox()
        Me.Label_Destination = New System.Windows.Forms.Label()
        Me.Button_Burn = New System.Windows.Forms.Button()
        Me.Button_OutputBrowse = New System.Windows.Forms.Button()
        Me.Button_ISO = New System.Windows.Forms.Button()
        Me.Button_OpenOutput = New System.Windows.Forms.Button()
        Me.Button_Folder = New System.Windows.Forms.Button()
        Me.TextBox_OutputPath = New System.Windows.Forms.TextBox()
        Me.Label_Output = New System.Windows.Forms.Label()
        Me.Panel_Buttom = New System.Windows.Forms.Panel()
        Me.Button_Convert = New System.Windows.Forms.Button()
        Me.Panel_SizeMain.SuspendLayout()
        Me.Panel_SizeProgress.SuspendLayout()
        Me.Panel_DVDSize.SuspendLayout()
        Me.Panel_DVDDestination.SuspendLayout()
        Me.Panel_Buttom.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_DVDTitle
        '
        Me.Label_DVDTitle.AutoSize = True
        Me.Label_DVDTitle.Location = New System.Drawing.Point(17, 18)
        Me.Label_DVDTitle.Name = "Label_DVDTitle"
        Me.Label_DVDTitle.Text = "DVD Title:"
        '
        'TextBox_DVDTitle
        '
        Me.TextBox_DVDTitle.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TextBox_DVDTitle.Location = New System.Drawing.Point(21, 37)
        Me.TextBox_DVDTitle.MaxLength = 32
        Me.TextBox_DVDTitle.Name = "TextBox_DVDTitle"
        Me.TextBox_DVDTitle.Size = New System.Drawing.Size(529, 23)
        Me.TextBox_DVDTitle.TabIndex = 0
        '
        'Label_TotalTime
        '
        Me.Label_TotalTime.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label_TotalTime.Location = New System.Drawing.Point(19, 86)
        Me.Label_TotalTime.Name = "Label_TotalTime"
        Me.Label_TotalTime.Size = New System.Drawing.Size(90, 21)
        Me.Label_TotalTime.Text = "00:00:00"
        Me.Label_TotalTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_SizeMain
        '
        Me.Panel_SizeMain.BackColor = System.Drawing.Color.Silver
        Me.Panel_SizeMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_SizeMain.Controls.Add(Me.Panel_SizeProgress)
        Me.Panel_SizeMain.Location = New System.Drawing.Point(20, 109)
        Me.Panel_SizeMain.Name = "Panel_SizeMain"
        Me.Panel_SizeMain.Size = New System.Drawing.Size(356, 23)
        '
        'Panel_SizeProgress
        '
        Me.Panel_SizeProgress.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel_SizeProgress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_SizeProgress.Controls.Add(Me.Panel_SizeProgressOver)
        Me.Panel_SizeProgress.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel_SizeProgress.Name = "Panel_SizeProgress"
        Me.Panel_SizeProgress.Size = New System.Drawing.Size(46, 21)
        Me.Panel_SizeProgress.Visible = False
        '
        'Panel_SizeProgressOver
        '
        Me.Panel_SizeProgressOver.BackColor = System.Drawing.Color.Red
        Me.Panel_SizeProgressOver.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel_SizeProgressOver.Name = "Panel_SizeProgressOver"
        Me.Panel_SizeProgressOver.Size = New System.Drawing.Size(20, 19)
        Me.Panel_SizeProgressOver.Visible = False
        '
        'Label_DVDSize
        '
        Me.Label_DVDSize.BackColor = System.Drawing.Color.Transparent
        Me.Label_DVDSize.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label_DVDSize.Location = New System.Drawing.Point(226, 88)
        Me.Label_DVDSize.Name = "Label_DVDSize"
        Me.Label_DVDSize.Size = New System.Drawing.Size(150, 20)
        Me.Label_DVDSize.Text = "~ 0.00 GB  X  0.00 GB"
        Me.Label_DVDSize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_ChooseDVDSize
        '
        Me.Label_ChooseDVDSize.AutoSize = True
        Me.Label_ChooseDVDSize.Location = New System.Drawing.Point(382, 92)
        Me.Label_ChooseDVDSize.Name = "Label_ChooseDVDSize"
        Me.Label_ChooseDVDSize.Text = "DVD Size:"
        '
        'ComboBox_DVDSize
        '
        Me.ComboBox_DVDSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DVDSize.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ComboBox_DVDSize.Location = New System.Drawing.Point(386, 109)
        Me.ComboBox_DVDSize.Name = "ComboBox_DVDSize"
        Me.ComboBox_DVDSize.Size = New System.Drawing.Size(164, 23)
        Me.ComboBox_DVDSize.TabIndex = 1
        '
        'Label_TVStandard
        '
        Me.Label_TVStandard.AutoSize = True
        Me.Label_TVStandard.Location = New System.Drawing.Point(17, 145)
        Me.Label_TVStandard.Name = "Label_TVStandard"
        Me.Label_TVStandard.Text = "TV Standard:"
        '
        'ComboBox_TVStandard
        '
        Me.ComboBox_TVStandard.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_TVStandard.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ComboBox_TVStandard.Items.AddRange(New Object() {"NTSC", "PAL"})
        Me.ComboBox_TVStandard.Location = New System.Drawing.Point(21, 164)
        Me.ComboBox_TVStandard.Name = "ComboBox_TVStandard"
        Me.ComboBox_TVStandard.Size = New System.Drawing.Size(120, 23)
        Me.ComboBox_TVStandard.TabIndex = 2
        '
        'Label_AspectRatio
        '
        Me.Label_AspectRatio.AutoSize = True
        Me.Label_AspectRatio.Location = New System.Drawing.Point(153, 145)
        Me.Label_AspectRatio.Name = "Label_AspectRatio"
        Me.Label_AspectRatio.Text = "Aspect Ratio:"
        '
        'ComboBox_AspectRatio
        '
        Me.ComboBox_AspectRatio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_AspectRatio.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ComboBox_AspectRatio.Items.AddRange(New Object() {"4:3", "16:9"})
        Me.ComboBox_AspectRatio.Location = New System.Drawing.Point(157, 164)
        Me.ComboBox_AspectRatio.Name = "ComboBox_AspectRatio"
        Me.ComboBox_AspectRatio.Size = New System.Drawing.Size(120, 23)
        Me.ComboBox_AspectRatio.TabIndex = 3
        '
        'Label_Quality
        '
        Me.Label_Quality.AutoSize = True
        Me.Label_Quality.Location = New System.Drawing.Point(289, 145)
        Me.Label_Quality.Name = "Label_Quality"
        Me.Label_Quality.Text = "Quality:"
        '
        'ComboBox_Quality
        '
        Me.ComboBox_Quality.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Quality.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ComboBox_Quality.Location = New System.Drawing.Point(293, 164)
        Me.ComboBox_Quality.Name = "ComboBox_Quality"
        Me.ComboBox_Quality.Size = New System.Drawing.Size(120, 23)
        Me.ComboBox_Quality.TabIndex = 4
        '
        'CheckBox_FitToDisc
        '
        Me.CheckBox_FitToDisc.AutoSize = True
        Me.CheckBox_FitToDisc.Location = New System.Drawing.Point(425, 166)
        Me.CheckBox_FitToDisc.Name = "CheckBox_FitToDisc"
        Me.CheckBox_FitToDisc.TabIndex = 5
        Me.CheckBox_FitToDisc.Text = "Fit to disc"
        '
        'Label_VideoQuality
        '
        Me.Label_VideoQuality.Location = New System.Drawing.Point(386, 66)
        Me.Label_VideoQuality.Name = "Label_VideoQuality"
        Me.Label_VideoQuality.Size = New System.Drawing.Size(164, 20)
        Me.Label_VideoQuality.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button_NoMenu
        '
        Me.Button_NoMenu.FlatAppearance.BorderSize = 0
        Me.Button_NoMenu.Location = New System.Drawing.Point(21, 200)
        Me.Button_NoMenu.Name = "Button_NoMenu"
        Me.Button_NoMenu.Size = New System.Drawing.Size(256, 30)
        Me.Button_NoMenu.TabIndex = 6
        Me.Button_NoMenu.Text = "No Menu"
        Me.Button_NoMenu.UseVisualStyleBackColor = True
        '
        'Button_ChooseMenu
        '
        Me.Button_ChooseMenu.FlatAppearance.BorderSize = 0
        Me.Button_ChooseMenu.Location = New System.Drawing.Point(293, 200)
        Me.Button_ChooseMenu.Name = "Button_ChooseMenu"
        Me.Button_ChooseMenu.Size = New System.Drawing.Size(257, 30)
        Me.Button_ChooseMenu.TabIndex = 7
        Me.Button_ChooseMenu.Text = "Choose DVD Menu"
        Me.Button_ChooseMenu.UseVisualStyleBackColor = True
        '
        'Panel_DVDSize
        '
        Me.Panel_DVDSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_DVDSize.Controls.Add(Me.Label_DVDTitle)
        Me.Panel_DVDSize.Controls.Add(Me.TextBox_DVDTitle)
        Me.Panel_DVDSize.Controls.Add(Me.Label_TotalTime)
        Me.Panel_DVDSize.Controls.Add(Me.Panel_SizeMain)
        Me.Panel_DVDSize.Controls.Add(Me.Label_DVDSize)
        Me.Panel_DVDSize.Controls.Add(Me.Label_ChooseDVDSize)
        Me.Panel_DVDSize.Controls.Add(Me.ComboBox_DVDSize)
        Me.Panel_DVDSize.Controls.Add(Me.Label_TVStandard)
        Me.Panel_DVDSize.Controls.Add(Me.ComboBox_TVStandard)
        Me.Panel_DVDSize.Controls.Add(Me.Label_AspectRatio)
        Me.Panel_DVDSize.Controls.Add(Me.ComboBox_AspectRatio)
        Me.Panel_DVDSize.Controls.Add(Me.Label_Quality)
        Me.Panel_DVDSize.Controls.Add(Me.ComboBox_Quality)
        Me.Panel_DVDSize.Controls.Add(Me.CheckBox_FitToDisc)
        Me.Panel_DVDSize.Controls.Add(Me.Label_VideoQuality)
        Me.Panel_DVDSize.Controls.Add(Me.Button_NoMenu)
        Me.Panel_DVDSize.Controls.Add(Me.Button_ChooseMenu)
        Me.Panel_DVDSize.Location = New System.Drawing.Point(12, 12)
        Me.Panel_DVDSize.Name = "Panel_DVDSize"
        Me.Panel_DVDSize.Size = New System.Drawing.Size(574, 243)
        '
        'Panel_DVDDestination
        '
        Me.Panel_DVDDestination.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_DVDDestination.Controls.Add(Me.ComboBox_Recorder)
        Me.Panel_DVDDestination.Controls.Add(Me.Label_Destination)
        Me.Panel_DVDDestination.Controls.Add(Me.Button_Burn)
        Me.Panel_DVDDestination.Controls.Add(Me.Button_OutputBrowse)
        Me.Panel_DVDDestination.Controls.Add(Me.Button_ISO)
        Me.Panel_DVDDestination.Controls.Add(Me.Button_OpenOutput)
        Me.Panel_DVDDestination.Controls.Add(Me.Button_Folder)
        Me.Panel_DVDDestination.Controls.Add(Me.TextBox_OutputPath)
        Me.Panel_DVDDestination.Controls.Add(Me.Label_Output)
        Me.Panel_DVDDestination.Location = New System.Drawing.Point(12, 266)
        Me.Panel_DVDDestination.Name = "Panel_DVDDestination"
        Me.Panel_DVDDestination.Size = New System.Drawing.Size(574, 179)
        '
        'ComboBox_Recorder
        '
        Me.ComboBox_Recorder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Recorder.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboBox_Recorder.FormattingEnabled = True
        Me.ComboBox_Recorder.Location = New System.Drawing.Point(22, 138)
        Me.ComboBox_Recorder.Name = "ComboBox_Recorder"
        Me.ComboBox_Recorder.Size = New System.Drawing.Size(530, 23)
        Me.ComboBox_Recorder.TabIndex = 14
        Me.ComboBox_Recorder.Visible = False
        '
        'Label_Destination
        '
        Me.Label_Destination.AutoSize = True
        Me.Label_Destination.Location = New System.Drawing.Point(19, 13)
        Me.Label_Destination.Name = "Label_Destination"
        Me.Label_Destination.Text = "Destination:"
        '
        'Button_Burn
        '
        Me.Button_Burn.FlatAppearance.BorderSize = 0
        Me.Button_Burn.Image = My.Resources.Resources.dvd_burn
        Me.Button_Burn.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button_Burn.Location = New System.Drawing.Point(203, 32)
        Me.Button_Burn.Name = "Button_Burn"
        Me.Button_Burn.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Button_Burn.Size = New System.Drawing.Size(85, 68)
        Me.Button_Burn.TabIndex = 10
        Me.Button_Burn.Text = "Burn"
        Me.Button_Burn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Burn.UseVisualStyleBackColor = True
        '
        'Button_OutputBrowse
        '
        Me.Button_OutputBrowse.FlatAppearance.BorderSize = 0
        Me.Button_OutputBrowse.Location = New System.Drawing.Point(412, 137)
        Me.Button_OutputBrowse.Name = "Button_OutputBrowse"
        Me.Button_OutputBrowse.Size = New System.Drawing.Size(27, 25)
        Me.Button_OutputBrowse.TabIndex = 12
        Me.Button_OutputBrowse.Text = "..."
        Me.Button_OutputBrowse.UseVisualStyleBackColor = True
        '
        'Button_ISO
        '
        Me.Button_ISO.FlatAppearance.BorderSize = 0
        Me.Button_ISO.Image = My.Resources.Resources.dvd_iso
        Me.Button_ISO.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button_ISO.Location = New System.Drawing.Point(112, 32)
        Me.Button_ISO.Name = "Button_ISO"
        Me.Button_ISO.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Button_ISO.Size = New System.Drawing.Size(85, 68)
        Me.Button_ISO.TabIndex = 9
        Me.Button_ISO.Text = "Create ISO"
        Me.Button_ISO.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_ISO.UseVisualStyleBackColor = True
        '
        'Button_OpenOutput
        '
        Me.Button_OpenOutput.FlatAppearance.BorderSize = 0
        Me.Button_OpenOutput.Location = New System.Drawing.Point(445, 137)
        Me.Button_OpenOutput.Name = "Button_OpenOutput"
        Me.Button_OpenOutput.Size = New System.Drawing.Size(108, 25)
        Me.Button_OpenOutput.TabIndex = 13
        Me.Button_OpenOutput.Text = "Open ..  "
        Me.Button_OpenOutput.UseVisualStyleBackColor = True
        '
        'Button_Folder
        '
        Me.Button_Folder.FlatAppearance.BorderSize = 0
        Me.Button_Folder.Image = My.Resources.Resources.dvd_folder
        Me.Button_Folder.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button_Folder.Location = New System.Drawing.Point(21, 32)
        Me.Button_Folder.Name = "Button_Folder"
        Me.Button_Folder.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Button_Folder.Size = New System.Drawing.Size(85, 68)
        Me.Button_Folder.TabIndex = 8
        Me.Button_Folder.Text = "Folder"
        Me.Button_Folder.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Folder.UseVisualStyleBackColor = True
        '
        'TextBox_OutputPath
        '
        Me.TextBox_OutputPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_OutputPath.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TextBox_OutputPath.Location = New System.Drawing.Point(22, 137)
        Me.TextBox_OutputPath.Name = "TextBox_OutputPath"
        Me.TextBox_OutputPath.Size = New System.Drawing.Size(392, 25)
        Me.TextBox_OutputPath.TabIndex = 11
        '
        'Label_Output
        '
        Me.Label_Output.AutoSize = True
        Me.Label_Output.Location = New System.Drawing.Point(19, 118)
        Me.Label_Output.Name = "Label_Output"
        Me.Label_Output.Text = "DVD Folder"
        '
        'Panel_Buttom
        '
        Me.Panel_Buttom.Controls.Add(Me.Button_Convert)
        Me.Panel_Buttom.Location = New System.Drawing.Point(12, 447)
        Me.Panel_Buttom.Name = "Panel_Buttom"
        Me.Panel_Buttom.Size = New System.Drawing.Size(574, 69)
        '
        'Button_Convert
        '
        Me.Button_Convert.FlatAppearance.BorderSize = 0
        Me.Button_Convert.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.Button_Convert.Image = My.Resources.Resources.out_convert
        Me.Button_Convert.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Convert.Location = New System.Drawing.Point(193, 13)
        Me.Button_Convert.Name = "Button_Convert"
        Me.Button_Convert.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.Button_Convert.Size = New System.Drawing.Size(190, 46)
        Me.Button_Convert.TabIndex = 15
        Me.Button_Convert.Text = "Convert"
        Me.Button_Convert.UseVisualStyleBackColor = True
        '
        'frmDVDFormatSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(598, 520)
        Me.Controls.Add(Me.Panel_DVDDestination)
        Me.Controls.Add(Me.Panel_Buttom)
        Me.Controls.Add(Me.Panel_DVDSize)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDVDFormatSetting"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DVD Options"
        Me.Panel_SizeMain.ResumeLayout(False)
        Me.Panel_SizeProgress.ResumeLayout(False)
        Me.Panel_DVDSize.ResumeLayout(False)
        Me.Panel_DVDSize.PerformLayout()
        Me.Panel_DVDDestination.ResumeLayout(False)
        Me.Panel_DVDDestination.PerformLayout()
        Me.Panel_Buttom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_DVDTitle As System.Windows.Forms.Label
    Friend WithEvents TextBox_DVDTitle As System.Windows.Forms.TextBox
    Friend WithEvents Label_TotalTime As System.Windows.Forms.Label
    Friend WithEvents Panel_SizeMain As System.Windows.Forms.Panel
    Friend WithEvents Panel_SizeProgress As System.Windows.Forms.Panel
    Friend WithEvents Panel_SizeProgressOver As System.Windows.Forms.Panel
    Friend WithEvents Label_DVDSize As System.Windows.Forms.Label
    Friend WithEvents Label_ChooseDVDSize As System.Windows.Forms.Label
    Friend WithEvents ComboBox_DVDSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label_TVStandard As System.Windows.Forms.Label
    Friend WithEvents ComboBox_TVStandard As System.Windows.Forms.ComboBox
    Friend WithEvents Label_AspectRatio As System.Windows.Forms.Label
    Friend WithEvents ComboBox_AspectRatio As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Quality As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Quality As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_FitToDisc As System.Windows.Forms.CheckBox
    Friend WithEvents Label_VideoQuality As System.Windows.Forms.Label
    Friend WithEvents Button_NoMenu As System.Windows.Forms.Button
    Friend WithEvents Button_ChooseMenu As System.Windows.Forms.Button
    Friend WithEvents Panel_DVDSize As System.Windows.Forms.Panel
    Friend WithEvents Panel_DVDDestination As System.Windows.Forms.Panel
    Friend WithEvents ComboBox_Recorder As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Destination As System.Windows.Forms.Label
    Friend WithEvents Button_Burn As System.Windows.Forms.Button
    Friend WithEvents Button_OutputBrowse As System.Windows.Forms.Button
    Friend WithEvents Button_ISO As System.Windows.Forms.Button
    Friend WithEvents Button_OpenOutput As System.Windows.Forms.Button
    Friend WithEvents Button_Folder As System.Windows.Forms.Button
    Friend WithEvents TextBox_OutputPath As System.Windows.Forms.TextBox
    Friend WithEvents Label_Output As System.Windows.Forms.Label
    Friend WithEvents Panel_Buttom As System.Windows.Forms.Panel
    Friend WithEvents Button_Convert As System.Windows.Forms.Button
End Class
