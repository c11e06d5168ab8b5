<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDownload
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDownload))
        Me.TextBox_URL = New System.Windows.Forms.TextBox()
        Me.ProgressBar_Download = New System.Windows.Forms.ProgressBar()
        Me.Label_URL = New System.Windows.Forms.Label()
        Me.Label_Percent = New System.Windows.Forms.Label()
        Me.Button_Download = New System.Windows.Forms.Button()
        Me.Timer_CheckLink = New System.Windows.Forms.Timer(Me.components)
        Me.Panel_Progress = New System.Windows.Forms.Panel()
        Me.Label_Example = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel_Progress.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox_URL
        '
        resources.ApplyResources(Me.TextBox_URL, "TextBox_URL")
        Me.TextBox_URL.Name = "TextBox_URL"
        '
        'ProgressBar_Download
        '
        resources.ApplyResources(Me.ProgressBar_Download, "ProgressBar_Download")
        Me.ProgressBar_Download.Name = "ProgressBar_Download"
        '
        'Label_URL
        '
        resources.ApplyResources(Me.Label_URL, "Label_URL")
        Me.Label_URL.Name = "Label_URL"
        '
        'Label_Percent
        '
        resources.ApplyResources(Me.Label_Percent, "Label_Percent")
        Me.Label_Percent.Name = "Label_Percent"
        '
        'Button_Download
        '
        resources.ApplyResources(Me.Button_Download, "Button_Download")
        Me.Button_Download.BackColor = System.Drawing.SystemColors.Control
        Me.Button_Download.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Download.Image = My.Resources.add_url_download
        Me.Button_Download.Name = "Button_Download"
        Me.Button_Download.UseVisualStyleBackColor = True
        '
        'Timer_CheckLink
        '
        Me.Timer_CheckLink.Enabled = True
        Me.Timer_CheckLink.Interval = 200
        '
        'Panel_Progress
        '
        resources.ApplyResources(Me.Panel_Progress, "Panel_Progress")
        Me.Panel_Progress.Controls.Add(Me.ProgressBar_Download)
        Me.Panel_Progress.Controls.Add(Me.Label_Percent)
        Me.Panel_Progress.Name = "Panel_Progress"
        '
        'Label_Example
        '
        resources.ApplyResources(Me.Label_Example, "Label_Example")
        Me.Label_Example.ForeColor = System.Drawing.Color.DimGray
        Me.Label_Example.Name = "Label_Example"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Image = My.Resources.add_url_form
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'FrmDownload
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label_Example)
        Me.Controls.Add(Me.Panel_Progress)
        Me.Controls.Add(Me.Button_Download)
        Me.Controls.Add(Me.Label_URL)
        Me.Controls.Add(Me.TextBox_URL)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmDownload"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Panel_Progress.ResumeLayout(False)
        Me.Panel_Progress.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox_URL As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar_Download As System.Windows.Forms.ProgressBar
    Friend WithEvents Label_URL As System.Windows.Forms.Label
    Friend WithEvents Label_Percent As System.Windows.Forms.Label
    Friend WithEvents Button_Download As System.Windows.Forms.Button
    Friend WithEvents Timer_CheckLink As System.Windows.Forms.Timer
    Friend WithEvents Panel_Progress As Panel
    Friend WithEvents Label_Example As Label
    Friend WithEvents PictureBox1 As PictureBox
End Class
