<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFinished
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFinished))
        Me.Button_OpenFolder = New System.Windows.Forms.Button()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Label_Message = New System.Windows.Forms.Label()
        Me.PictureBox_Sign = New System.Windows.Forms.PictureBox()
        Me.Panel_Bottom = New System.Windows.Forms.Panel()
        CType(Me.PictureBox_Sign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Bottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_OpenFolder
        '
        resources.ApplyResources(Me.Button_OpenFolder, "Button_OpenFolder")
        Me.Button_OpenFolder.Name = "Button_OpenFolder"
        Me.Button_OpenFolder.UseVisualStyleBackColor = True
        '
        'Button_Close
        '
        resources.ApplyResources(Me.Button_Close, "Button_Close")
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.UseVisualStyleBackColor = True
        '
        'Label_Message
        '
        resources.ApplyResources(Me.Label_Message, "Label_Message")
        Me.Label_Message.Name = "Label_Message"
        Me.Label_Message.UseCompatibleTextRendering = True
        '
        'PictureBox_Sign
        '
        resources.ApplyResources(Me.PictureBox_Sign, "PictureBox_Sign")
        Me.PictureBox_Sign.Image = Global.VideoConverterPro.My.Resources.Resources.completed
        Me.PictureBox_Sign.Name = "PictureBox_Sign"
        Me.PictureBox_Sign.TabStop = False
        '
        'Panel_Bottom
        '
        Me.Panel_Bottom.Controls.Add(Me.Button_Close)
        Me.Panel_Bottom.Controls.Add(Me.Button_OpenFolder)
        resources.ApplyResources(Me.Panel_Bottom, "Panel_Bottom")
        Me.Panel_Bottom.Name = "Panel_Bottom"
        '
        'FrmFinished
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Panel_Bottom)
        Me.Controls.Add(Me.Label_Message)
        Me.Controls.Add(Me.PictureBox_Sign)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFinished"
        Me.ShowInTaskbar = False
        CType(Me.PictureBox_Sign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Bottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox_Sign As System.Windows.Forms.PictureBox
    Friend WithEvents Button_OpenFolder As System.Windows.Forms.Button
    Friend WithEvents Button_Close As System.Windows.Forms.Button
    Friend WithEvents Label_Message As System.Windows.Forms.Label
    Friend WithEvents Panel_Bottom As System.Windows.Forms.Panel
End Class
