<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    SecondImage.Dispose()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.PictureBox_About = New System.Windows.Forms.PictureBox()
        Me.Label_EULA = New System.Windows.Forms.LinkLabel()
        Me.Timer_Fade = New System.Windows.Forms.Timer(Me.components)
        Me.Button_GPlus = New System.Windows.Forms.Button()
        Me.Button_Twitter = New System.Windows.Forms.Button()
        Me.Button_FaceBook = New System.Windows.Forms.Button()
        Me.Button_Site = New System.Windows.Forms.Button()
        CType(Me.PictureBox_About, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox_About
        '
        Me.PictureBox_About.BackColor = System.Drawing.Color.FromArgb(CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer), CType(CType(52, Byte), Integer))
        resources.ApplyResources(Me.PictureBox_About, "PictureBox_About")
        Me.PictureBox_About.Name = "PictureBox_About"
        Me.PictureBox_About.TabStop = False
        '
        'Label_EULA
        '
        resources.ApplyResources(Me.Label_EULA, "Label_EULA")
        Me.Label_EULA.BackColor = System.Drawing.Color.FromArgb(CType(CType(27, Byte), Integer), CType(CType(27, Byte), Integer), CType(CType(27, Byte), Integer))
        Me.Label_EULA.DisabledLinkColor = System.Drawing.Color.Black
        Me.Label_EULA.LinkColor = System.Drawing.Color.White
        Me.Label_EULA.Name = "Label_EULA"
        Me.Label_EULA.TabStop = True
        Me.Label_EULA.UseCompatibleTextRendering = True
        '
        'Timer_Fade
        '
        Me.Timer_Fade.Interval = 1
        '
        'Button_GPlus
        '
        resources.ApplyResources(Me.Button_GPlus, "Button_GPlus")
        Me.Button_GPlus.BackColor = System.Drawing.Color.LimeGreen
        Me.Button_GPlus.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_GPlus.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button_GPlus.ForeColor = System.Drawing.Color.White
        Me.Button_GPlus.Image = My.Resources.Resources.social_googleplus
        Me.Button_GPlus.Name = "Button_GPlus"
        Me.Button_GPlus.UseVisualStyleBackColor = False
        '
        'Button_Twitter
        '
        resources.ApplyResources(Me.Button_Twitter, "Button_Twitter")
        Me.Button_Twitter.BackColor = System.Drawing.Color.LimeGreen
        Me.Button_Twitter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Twitter.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button_Twitter.ForeColor = System.Drawing.Color.White
        Me.Button_Twitter.Image = My.Resources.Resources.social_twitter
        Me.Button_Twitter.Name = "Button_Twitter"
        Me.Button_Twitter.UseVisualStyleBackColor = False
        '
        'Button_FaceBook
        '
        resources.ApplyResources(Me.Button_FaceBook, "Button_FaceBook")
        Me.Button_FaceBook.BackColor = System.Drawing.Color.LimeGreen
        Me.Button_FaceBook.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_FaceBook.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Button_FaceBook.ForeColor = System.Drawing.Color.White
        Me.Button_FaceBook.Image = My.Resources.Resources.social_facebook
        Me.Button_FaceBook.Name = "Button_FaceBook"
        Me.Button_FaceBook.UseVisualStyleBackColor = False
        '
        'Button_Site
        '
        resources.ApplyResources(Me.Button_Site, "Button_Site")
        Me.Button_Site.BackColor = System.Drawing.Color.Transparent
        Me.Button_Site.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Site.FlatAppearance.BorderSize = 0
        Me.Button_Site.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Gray
        Me.Button_Site.ForeColor = System.Drawing.Color.White
        Me.Button_Site.Name = "Button_Site"
        Me.Button_Site.UseVisualStyleBackColor = False
        '
        'frmAbout
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Button_Site)
        Me.Controls.Add(Me.Button_GPlus)
        Me.Controls.Add(Me.Button_FaceBook)
        Me.Controls.Add(Me.Button_Twitter)
        Me.Controls.Add(Me.Label_EULA)
        Me.Controls.Add(Me.PictureBox_About)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        CType(Me.PictureBox_About, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox_About As System.Windows.Forms.PictureBox
    Friend WithEvents Label_EULA As System.Windows.Forms.LinkLabel
    Friend WithEvents Timer_Fade As System.Windows.Forms.Timer
    Friend WithEvents Button_GPlus As System.Windows.Forms.Button
    Friend WithEvents Button_Twitter As System.Windows.Forms.Button
    Friend WithEvents Button_FaceBook As System.Windows.Forms.Button
    Friend WithEvents Button_Site As System.Windows.Forms.Button
End Class
