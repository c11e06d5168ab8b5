<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPreferences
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPreferences))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Chk_SendReport = New System.Windows.Forms.CheckBox()
        Me.Chk_CheckUpdates = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RadioButton_AutoRename = New System.Windows.Forms.RadioButton()
        Me.RadioButton_Overwrite = New System.Windows.Forms.RadioButton()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Default = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ComboBox_Languages = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.Chk_SendReport)
        Me.GroupBox1.Controls.Add(Me.Chk_CheckUpdates)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Chk_SendReport
        '
        resources.ApplyResources(Me.Chk_SendReport, "Chk_SendReport")
        Me.Chk_SendReport.Name = "Chk_SendReport"
        Me.Chk_SendReport.UseVisualStyleBackColor = True
        '
        'Chk_CheckUpdates
        '
        resources.ApplyResources(Me.Chk_CheckUpdates, "Chk_CheckUpdates")
        Me.Chk_CheckUpdates.Name = "Chk_CheckUpdates"
        Me.Chk_CheckUpdates.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.RadioButton_AutoRename)
        Me.GroupBox2.Controls.Add(Me.RadioButton_Overwrite)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'RadioButton_AutoRename
        '
        resources.ApplyResources(Me.RadioButton_AutoRename, "RadioButton_AutoRename")
        Me.RadioButton_AutoRename.Name = "RadioButton_AutoRename"
        Me.RadioButton_AutoRename.UseVisualStyleBackColor = True
        '
        'RadioButton_Overwrite
        '
        resources.ApplyResources(Me.RadioButton_Overwrite, "RadioButton_Overwrite")
        Me.RadioButton_Overwrite.Name = "RadioButton_Overwrite"
        Me.RadioButton_Overwrite.UseVisualStyleBackColor = True
        '
        'Button_Cancel
        '
        resources.ApplyResources(Me.Button_Cancel, "Button_Cancel")
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        resources.ApplyResources(Me.Button_OK, "Button_OK")
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Default
        '
        resources.ApplyResources(Me.Button_Default, "Button_Default")
        Me.Button_Default.Name = "Button_Default"
        Me.Button_Default.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.ComboBox_Languages)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'ComboBox_Languages
        '
        Me.ComboBox_Languages.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Languages.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox_Languages, "ComboBox_Languages")
        Me.ComboBox_Languages.Name = "ComboBox_Languages"
        '
        'FrmPreferences
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Button_Default)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPreferences"
        Me.ShowInTaskbar = False
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Chk_CheckUpdates As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton_AutoRename As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_Overwrite As System.Windows.Forms.RadioButton
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_Default As System.Windows.Forms.Button
    Friend WithEvents Chk_SendReport As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_Languages As System.Windows.Forms.ComboBox
End Class
