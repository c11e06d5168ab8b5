<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmFormatSetting
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label_ConvertTo = New System.Windows.Forms.Label()
        Me.ComboBox_Preset = New System.Windows.Forms.ComboBox()
        Me.Label_OutputFolder = New System.Windows.Forms.Label()
        Me.TextBox_OutputFolder = New System.Windows.Forms.TextBox()
        Me.Button_OutputFolder = New System.Windows.Forms.Button()
        Me.CheckBox_Merge = New System.Windows.Forms.CheckBox()
        Me.CheckBox_WebPage = New System.Windows.Forms.CheckBox()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_ConvertTo
        '
        Me.Label_ConvertTo.AutoSize = True
        Me.Label_ConvertTo.Location = New System.Drawing.Point(12, 12)
        Me.Label_ConvertTo.Name = "Label_ConvertTo"
        Me.Label_ConvertTo.Text = "Convert to:"
        '
        'ComboBox_Preset
        '
        Me.ComboBox_Preset.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Preset.Location = New System.Drawing.Point(12, 32)
        Me.ComboBox_Preset.Name = "ComboBox_Preset"
        Me.ComboBox_Preset.Size = New System.Drawing.Size(460, 24)
        '
        'Label_OutputFolder
        '
        Me.Label_OutputFolder.AutoSize = True
        Me.Label_OutputFolder.Location = New System.Drawing.Point(12, 70)
        Me.Label_OutputFolder.Name = "Label_OutputFolder"
        Me.Label_OutputFolder.Text = "Output folder:"
        '
        'TextBox_OutputFolder
        '
        Me.TextBox_OutputFolder.Location = New System.Drawing.Point(12, 90)
        Me.TextBox_OutputFolder.Name = "TextBox_OutputFolder"
        Me.TextBox_OutputFolder.Size = New System.Drawing.Size(380, 24)
        '
        'Button_OutputFolder
        '
        Me.Button_OutputFolder.Location = New System.Drawing.Point(398, 89)
        Me.Button_OutputFolder.Name = "Button_OutputFolder"
        Me.Button_OutputFolder.Size = New System.Drawing.Size(74, 26)
        Me.Button_OutputFolder.Text = "..."
        '
        'CheckBox_Merge
        '
        Me.CheckBox_Merge.AutoSize = True
        Me.CheckBox_Merge.Location = New System.Drawing.Point(12, 126)
        Me.CheckBox_Merge.Name = "CheckBox_Merge"
        Me.CheckBox_Merge.Text = "Merge all into one file"
        '
        'CheckBox_WebPage
        '
        Me.CheckBox_WebPage.AutoSize = True
        Me.CheckBox_WebPage.Location = New System.Drawing.Point(12, 152)
        Me.CheckBox_WebPage.Name = "CheckBox_WebPage"
        Me.CheckBox_WebPage.Text = "Insert video to my web page"
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(316, 188)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(75, 28)
        Me.Button_OK.Text = "OK"
        '
        'Button_Cancel
        '
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.Location = New System.Drawing.Point(397, 188)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(75, 28)
        Me.Button_Cancel.Text = "Cancel"
        '
        'FrmFormatSetting
        '
        Me.AcceptButton = Me.Button_OK
        Me.CancelButton = Me.Button_Cancel
        Me.ClientSize = New System.Drawing.Size(484, 228)
        Me.Controls.Add(Me.Label_ConvertTo)
        Me.Controls.Add(Me.ComboBox_Preset)
        Me.Controls.Add(Me.Label_OutputFolder)
        Me.Controls.Add(Me.TextBox_OutputFolder)
        Me.Controls.Add(Me.Button_OutputFolder)
        Me.Controls.Add(Me.CheckBox_Merge)
        Me.Controls.Add(Me.CheckBox_WebPage)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Button_Cancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFormatSetting"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Convert to"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label_ConvertTo As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Preset As System.Windows.Forms.ComboBox
    Friend WithEvents Label_OutputFolder As System.Windows.Forms.Label
    Friend WithEvents TextBox_OutputFolder As System.Windows.Forms.TextBox
    Friend WithEvents Button_OutputFolder As System.Windows.Forms.Button
    Friend WithEvents CheckBox_Merge As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_WebPage As System.Windows.Forms.CheckBox
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
End Class
