<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmActivate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmActivate))
        Me.Button_Activate = New System.Windows.Forms.Button()
        Me.Panel_Activate = New System.Windows.Forms.Panel()
        Me.Label_Thankyou = New System.Windows.Forms.Label()
        Me.Label_ActivationCompleted = New System.Windows.Forms.Label()
        Me.Button_BuyNow = New System.Windows.Forms.Button()
        Me.PictureBox_Logo = New System.Windows.Forms.PictureBox()
        Me.TextBox_Code = New System.Windows.Forms.TextBox()
        Me.Label_Activate = New System.Windows.Forms.Label()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.Panel_Activate.SuspendLayout()
        CType(Me.PictureBox_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_Activate
        '
        resources.ApplyResources(Me.Button_Activate, "Button_Activate")
        Me.Button_Activate.Name = "Button_Activate"
        Me.Button_Activate.UseVisualStyleBackColor = True
        '
        'Panel_Activate
        '
        Me.Panel_Activate.Controls.Add(Me.Label_Thankyou)
        Me.Panel_Activate.Controls.Add(Me.Label_ActivationCompleted)
        Me.Panel_Activate.Controls.Add(Me.Button_BuyNow)
        Me.Panel_Activate.Controls.Add(Me.PictureBox_Logo)
        Me.Panel_Activate.Controls.Add(Me.TextBox_Code)
        Me.Panel_Activate.Controls.Add(Me.Label_Activate)
        Me.Panel_Activate.Controls.Add(Me.Button_Activate)
        Me.Panel_Activate.Controls.Add(Me.Button_Cancel)
        resources.ApplyResources(Me.Panel_Activate, "Panel_Activate")
        Me.Panel_Activate.Name = "Panel_Activate"
        '
        'Label_Thankyou
        '
        resources.ApplyResources(Me.Label_Thankyou, "Label_Thankyou")
        Me.Label_Thankyou.Name = "Label_Thankyou"
        Me.Label_Thankyou.UseCompatibleTextRendering = True
        '
        'Label_ActivationCompleted
        '
        resources.ApplyResources(Me.Label_ActivationCompleted, "Label_ActivationCompleted")
        Me.Label_ActivationCompleted.Name = "Label_ActivationCompleted"
        Me.Label_ActivationCompleted.UseCompatibleTextRendering = True
        '
        'Button_BuyNow
        '
        resources.ApplyResources(Me.Button_BuyNow, "Button_BuyNow")
        Me.Button_BuyNow.Name = "Button_BuyNow"
        Me.Button_BuyNow.UseVisualStyleBackColor = True
        '
        'PictureBox_Logo
        '
        Me.PictureBox_Logo.Image = My.Resources.Resources.AppIcon
        resources.ApplyResources(Me.PictureBox_Logo, "PictureBox_Logo")
        Me.PictureBox_Logo.Name = "PictureBox_Logo"
        Me.PictureBox_Logo.TabStop = False
        '
        'TextBox_Code
        '
        Me.TextBox_Code.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Code.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.TextBox_Code, "TextBox_Code")
        Me.TextBox_Code.Name = "TextBox_Code"
        '
        'Label_Activate
        '
        resources.ApplyResources(Me.Label_Activate, "Label_Activate")
        Me.Label_Activate.Name = "Label_Activate"
        '
        'Button_Cancel
        '
        resources.ApplyResources(Me.Button_Cancel, "Button_Cancel")
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'FrmActivate
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel_Activate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmActivate"
        Me.ShowInTaskbar = False
        Me.Panel_Activate.ResumeLayout(False)
        Me.Panel_Activate.PerformLayout()
        CType(Me.PictureBox_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_Activate As System.Windows.Forms.Button
    Friend WithEvents Panel_Activate As System.Windows.Forms.Panel
    Friend WithEvents TextBox_Code As System.Windows.Forms.TextBox
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents Label_Activate As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Logo As System.Windows.Forms.PictureBox
    Friend WithEvents Button_BuyNow As System.Windows.Forms.Button
    Friend WithEvents Label_Thankyou As System.Windows.Forms.Label
    Friend WithEvents Label_ActivationCompleted As System.Windows.Forms.Label
End Class
