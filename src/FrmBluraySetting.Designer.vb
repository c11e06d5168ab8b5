<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBluraySetting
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
        Me.Label_BlurayTitle = New System.Windows.Forms.Label()
        Me.Label_TotalTime = New System.Windows.Forms.Label()
        Me.Panel_SizeMain = New System.Windows.Forms.Panel()
        Me.Panel_SizeProgress = New System.Windows.Forms.Panel()
        Me.Panel_SizeProgressOver = New System.Windows.Forms.Panel()
        Me.Label_BluraySize = New System.Windows.Forms.Label()
        Me.Label_ChooseBluraySize = New System.Windows.Forms.Label()
        Me.TextBox_BlurayTitle = New System.Windows.Forms.TextBox()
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
        Me.ComboBox_BluraySize = New System.Windows.Forms.ComboBox()
        Me.Panel_DVDSize = New System.Windows.Forms.Panel()
        Me.Panel_SizeMain.SuspendLayout()
        Me.Panel_SizeProgress.SuspendLayout()
        Me.Panel_DVDDestination.SuspendLayout()
        Me.Panel_Buttom.SuspendLayout()
        Me.Panel_DVDSize.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_BlurayTitle
        '
        Me.Label_BlurayTitle.AutoSize = True
        Me.Label_BlurayTitle.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label_BlurayTitle.Location = New System.Drawing.Point(17, 18)
        Me.Label_BlurayTitle.Name = "Label_BlurayTitle"
        Me.Label_BlurayTitle.Size = New System.Drawing.Size(71, 15)
        Me.Label_BlurayTitle.TabIndex = 56
        Me.Label_BlurayTitle.Text = "Bluray Title:"
        '
        'Label_TotalTime
        '
        Me.Label_TotalTime.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label_TotalTime.Location = New System.Drawing.Point(19, 86)
        Me.Label_TotalTime.Name = "Label_TotalTime"
        Me.Label_TotalTime.Size = New System.Drawing.Size(90, 21)
        Me.Label_TotalTime.TabIndex = 98
        Me.Label_TotalTime.Text = "00:00:00"
        Me.Label_TotalTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_TotalTime.ImeMode = System.Windows.Forms.ImeMode.NoControl
        '
        'Panel_SizeMain
        '
        Me.Panel_SizeMain.BackColor = System.Drawing.Color.Silver
        Me.Panel_SizeMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_SizeMain.Controls.Add(Me.Panel_SizeProgress)
        Me.Panel_SizeMain.Location = New System.Drawing.Point(20, 109)
        Me.Panel_SizeMain.Name = "Panel_SizeMain"
        Me.Panel_SizeMain.Size = New System.Drawing.Size(356, 23)
        Me.Panel_SizeMain.TabIndex = 51
        '
        'Panel_SizeProgress
        '
        Me.Panel_SizeProgress.BackColor = System.Drawing.Color.LimeGreen
        Me.Panel_SizeProgress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_SizeProgress.Controls.Add(Me.Panel_SizeProgressOver)
        Me.Panel_SizeProgress.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel_SizeProgress.Location = New System.Drawing.Point(0, 0)
        Me.Panel_SizeProgress.Name = "Panel_SizeProgress"
        Me.Panel_SizeProgress.Size = New System.Drawing.Size(46, 21)
        Me.Panel_SizeProgress.TabIndex = 0
        Me.Panel_SizeProgress.Visible = False
        '
        'Panel_SizeProgressOver
        '
        Me.Panel_SizeProgressOver.BackColor = System.Drawing.Color.Red
        Me.Panel_SizeProgressOver.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel_SizeProgressOver.Location = New System.Drawing.Point(24, 0)
        Me.Panel_SizeProgressOver.Name = "Panel_SizeProgressOver"
        Me.Panel_SizeProgressOver.Size = New System.Drawing.Size(20, 19)
        Me.Panel_SizeProgressOver.TabIndex = 0
        Me.Panel_SizeProgressOver.Visible = False
        '
        'Label_BluraySize
        '
        Me.Label_BluraySize.BackColor = System.Drawing.Color.Transparent
        Me.Label_BluraySize.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label_BluraySize.Location = New System.Drawing.Point(231, 88)
        Me.Label_BluraySize.Name = "Label_BluraySize"
        Me.Label_BluraySize.Size = New System.Drawing.Size(150, 20)
        Me.Label_BluraySize.TabIndex = 50
        Me.Label_BluraySize.Text = "~ 0.00 GB  X  0.00 GB"
        Me.Label_BluraySize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label_BluraySize.ImeMode = System.Windows.Forms.ImeMode.NoControl
        '
        'Label_ChooseBluraySize
        '
        Me.Label_ChooseBluraySize.AutoSize = True
        Me.Label_ChooseBluraySize.Location = New System.Drawing.Point(382, 92)
        Me.Label_ChooseBluraySize.Name = "Label_ChooseBluraySize"
        Me.Label_ChooseBluraySize.Size = New System.Drawing.Size(68, 15)
        Me.Label_ChooseBluraySize.TabIndex = 99
        Me.Label_ChooseBluraySize.Text = "Bluray Size:"
        Me.Label_ChooseBluraySize.ImeMode = System.Windows.Forms.ImeMode.NoControl
        '
        'TextBox_BlurayTitle
        '
        Me.TextBox_BlurayTitle.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TextBox_BlurayTitle.Location = New System.Drawing.Point(21, 37)
        Me.TextBox_BlurayTitle.MaxLength = 80
        Me.TextBox_BlurayTitle.Name = "TextBox_BlurayTitle"
        Me.TextBox_BlurayTitle.Size = New System.Drawing.Size(529, 23)
        Me.TextBox_BlurayTitle.TabIndex = 0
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
        Me.Panel_DVDDestination.Location = New System.Drawing.Point(12, 176)
        Me.Panel_DVDDestination.Name = "Panel_DVDDestination"
        Me.Panel_DVDDestination.Size = New System.Drawing.Size(574, 179)
        Me.Panel_DVDDestination.TabIndex = 69
        '
        'ComboBox_Recorder
        '
        Me.ComboBox_Recorder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Recorder.FormattingEnabled = True
        Me.ComboBox_Recorder.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboBox_Recorder.Location = New System.Drawing.Point(22, 138)
        Me.ComboBox_Recorder.Name = "ComboBox_Recorder"
        Me.ComboBox_Recorder.Size = New System.Drawing.Size(530, 23)
        Me.ComboBox_Recorder.TabIndex = 107
        Me.ComboBox_Recorder.Visible = False
        '
        'Label_Destination
        '
        Me.Label_Destination.AutoSize = True
        Me.Label_Destination.Location = New System.Drawing.Point(19, 13)
        Me.Label_Destination.Name = "Label_Destination"
        Me.Label_Destination.Size = New System.Drawing.Size(67, 15)
        Me.Label_Destination.TabIndex = 106
        Me.Label_Destination.Text = "Destination:"
        Me.Label_Destination.ImeMode = System.Windows.Forms.ImeMode.NoControl
        '
        'Button_Burn
        '
        Me.Button_Burn.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Burn.FlatAppearance.BorderSize = 0
        Me.Button_Burn.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Button_Burn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Burn.Image = My.Resources.Resources.dvd_burn
        Me.Button_Burn.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button_Burn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button_Burn.Location = New System.Drawing.Point(203, 32)
        Me.Button_Burn.Name = "Button_Burn"
        Me.Button_Burn.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Button_Burn.Size = New System.Drawing.Size(85, 68)
        Me.Button_Burn.TabIndex = 100
        Me.Button_Burn.Text = "Burn"
        Me.Button_Burn.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Burn.UseVisualStyleBackColor = True
        '
        'Button_OutputBrowse
        '
        Me.Button_OutputBrowse.BackColor = System.Drawing.SystemColors.Control
        Me.Button_OutputBrowse.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Button_OutputBrowse.FlatAppearance.BorderSize = 0
        Me.Button_OutputBrowse.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_OutputBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button_OutputBrowse.Location = New System.Drawing.Point(412, 137)
        Me.Button_OutputBrowse.Name = "Button_OutputBrowse"
        Me.Button_OutputBrowse.Size = New System.Drawing.Size(27, 25)
        Me.Button_OutputBrowse.TabIndex = 104
        Me.Button_OutputBrowse.Text = "..."
        Me.Button_OutputBrowse.UseVisualStyleBackColor = True
        '
        'Button_ISO
        '
        Me.Button_ISO.BackColor = System.Drawing.SystemColors.Control
        Me.Button_ISO.FlatAppearance.BorderSize = 0
        Me.Button_ISO.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Button_ISO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_ISO.Image = My.Resources.Resources.dvd_iso
        Me.Button_ISO.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button_ISO.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button_ISO.Location = New System.Drawing.Point(112, 32)
        Me.Button_ISO.Name = "Button_ISO"
        Me.Button_ISO.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Button_ISO.Size = New System.Drawing.Size(85, 68)
        Me.Button_ISO.TabIndex = 101
        Me.Button_ISO.Text = "Create ISO"
        Me.Button_ISO.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_ISO.UseVisualStyleBackColor = True
        '
        'Button_OpenOutput
        '
        Me.Button_OpenOutput.BackColor = System.Drawing.SystemColors.Control
        Me.Button_OpenOutput.FlatAppearance.BorderSize = 0
        Me.Button_OpenOutput.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Button_OpenOutput.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_OpenOutput.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button_OpenOutput.Location = New System.Drawing.Point(445, 137)
        Me.Button_OpenOutput.Name = "Button_OpenOutput"
        Me.Button_OpenOutput.Size = New System.Drawing.Size(108, 25)
        Me.Button_OpenOutput.TabIndex = 105
        Me.Button_OpenOutput.Text = "Open ..  "
        Me.Button_OpenOutput.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button_OpenOutput.UseVisualStyleBackColor = True
        '
        'Button_Folder
        '
        Me.Button_Folder.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Folder.FlatAppearance.BorderSize = 0
        Me.Button_Folder.Font = New System.Drawing.Font("MS Shell Dlg 2", 9.0!)
        Me.Button_Folder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Folder.Image = My.Resources.Resources.dvd_folder
        Me.Button_Folder.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button_Folder.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button_Folder.Location = New System.Drawing.Point(21, 32)
        Me.Button_Folder.Name = "Button_Folder"
        Me.Button_Folder.Padding = New System.Windows.Forms.Padding(0, 5, 0, 0)
        Me.Button_Folder.Size = New System.Drawing.Size(85, 68)
        Me.Button_Folder.TabIndex = 102
        Me.Button_Folder.Text = "Folder"
        Me.Button_Folder.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button_Folder.UseVisualStyleBackColor = True
        '
        'TextBox_OutputPath
        '
        Me.TextBox_OutputPath.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TextBox_OutputPath.Location = New System.Drawing.Point(22, 137)
        Me.TextBox_OutputPath.Name = "TextBox_OutputPath"
        Me.TextBox_OutputPath.Size = New System.Drawing.Size(392, 25)
        Me.TextBox_OutputPath.TabIndex = 103
        Me.TextBox_OutputPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        '
        'Label_Output
        '
        Me.Label_Output.AutoSize = True
        Me.Label_Output.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label_Output.Location = New System.Drawing.Point(19, 118)
        Me.Label_Output.Name = "Label_Output"
        Me.Label_Output.Size = New System.Drawing.Size(81, 15)
        Me.Label_Output.TabIndex = 47
        Me.Label_Output.Text = "Disc Recorder"
        '
        'Panel_Buttom
        '
        Me.Panel_Buttom.Controls.Add(Me.Button_Convert)
        Me.Panel_Buttom.Location = New System.Drawing.Point(12, 357)
        Me.Panel_Buttom.Name = "Panel_Buttom"
        Me.Panel_Buttom.Size = New System.Drawing.Size(574, 69)
        Me.Panel_Buttom.TabIndex = 66
        '
        'Button_Convert
        '
        Me.Button_Convert.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Convert.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Convert.FlatAppearance.BorderSize = 0
        Me.Button_Convert.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.Button_Convert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Convert.Image = My.Resources.Resources.out_convert
        Me.Button_Convert.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button_Convert.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button_Convert.Location = New System.Drawing.Point(193, 13)
        Me.Button_Convert.Name = "Button_Convert"
        Me.Button_Convert.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.Button_Convert.Size = New System.Drawing.Size(190, 46)
        Me.Button_Convert.TabIndex = 7
        Me.Button_Convert.Text = "Convert"
        Me.Button_Convert.UseVisualStyleBackColor = True
        '
        'ComboBox_BluraySize
        '
        Me.ComboBox_BluraySize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_BluraySize.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.ComboBox_BluraySize.FormattingEnabled = True
        Me.ComboBox_BluraySize.Location = New System.Drawing.Point(386, 109)
        Me.ComboBox_BluraySize.Name = "ComboBox_BluraySize"
        Me.ComboBox_BluraySize.Size = New System.Drawing.Size(164, 23)
        Me.ComboBox_BluraySize.TabIndex = 49
        '
        'Panel_DVDSize
        '
        Me.Panel_DVDSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_DVDSize.Controls.Add(Me.Label_BlurayTitle)
        Me.Panel_DVDSize.Controls.Add(Me.Label_TotalTime)
        Me.Panel_DVDSize.Controls.Add(Me.Panel_SizeMain)
        Me.Panel_DVDSize.Controls.Add(Me.Label_BluraySize)
        Me.Panel_DVDSize.Controls.Add(Me.Label_ChooseBluraySize)
        Me.Panel_DVDSize.Controls.Add(Me.TextBox_BlurayTitle)
        Me.Panel_DVDSize.Controls.Add(Me.ComboBox_BluraySize)
        Me.Panel_DVDSize.Location = New System.Drawing.Point(12, 12)
        Me.Panel_DVDSize.Name = "Panel_DVDSize"
        Me.Panel_DVDSize.Size = New System.Drawing.Size(574, 153)
        Me.Panel_DVDSize.TabIndex = 68
        '
        'FrmBluraySetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(598, 430)
        Me.Controls.Add(Me.Panel_DVDDestination)
        Me.Controls.Add(Me.Panel_Buttom)
        Me.Controls.Add(Me.Panel_DVDSize)
        Me.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmBluraySetting"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Bluray Options"
        Me.Panel_SizeMain.ResumeLayout(False)
        Me.Panel_SizeProgress.ResumeLayout(False)
        Me.Panel_DVDDestination.ResumeLayout(False)
        Me.Panel_DVDDestination.PerformLayout()
        Me.Panel_Buttom.ResumeLayout(False)
        Me.Panel_DVDSize.ResumeLayout(False)
        Me.Panel_DVDSize.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_BlurayTitle As System.Windows.Forms.Label
    Friend WithEvents Label_TotalTime As System.Windows.Forms.Label
    Friend WithEvents Panel_SizeMain As System.Windows.Forms.Panel
    Friend WithEvents Panel_SizeProgress As System.Windows.Forms.Panel
    Friend WithEvents Panel_SizeProgressOver As System.Windows.Forms.Panel
    Friend WithEvents Label_BluraySize As System.Windows.Forms.Label
    Friend WithEvents Label_ChooseBluraySize As System.Windows.Forms.Label
    Friend WithEvents TextBox_BlurayTitle As System.Windows.Forms.TextBox
    Friend WithEvents Panel_DVDDestination As System.Windows.Forms.Panel
    Private WithEvents ComboBox_Recorder As System.Windows.Forms.ComboBox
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
    Friend WithEvents ComboBox_BluraySize As System.Windows.Forms.ComboBox
    Friend WithEvents Panel_DVDSize As System.Windows.Forms.Panel
End Class
