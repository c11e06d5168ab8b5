<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmFeedback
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFeedback))
        Me.TextBox_Like = New System.Windows.Forms.TextBox()
        Me.Label_Top = New System.Windows.Forms.Label()
        Me.Label_Like = New System.Windows.Forms.Label()
        Me.Label_Dislike = New System.Windows.Forms.Label()
        Me.TextBox_Dislike = New System.Windows.Forms.TextBox()
        Me.Button_Send = New System.Windows.Forms.Button()
        Me.Timer_CheckEmpty = New System.Windows.Forms.Timer(Me.components)
        Me.Label_Email = New System.Windows.Forms.Label()
        Me.TextBox_Email = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TextBox_Like
        '
        resources.ApplyResources(Me.TextBox_Like, "TextBox_Like")
        Me.TextBox_Like.Name = "TextBox_Like"
        '
        'Label_Top
        '
        resources.ApplyResources(Me.Label_Top, "Label_Top")
        Me.Label_Top.Name = "Label_Top"
        '
        'Label_Like
        '
        resources.ApplyResources(Me.Label_Like, "Label_Like")
        Me.Label_Like.Name = "Label_Like"
        '
        'Label_Dislike
        '
        resources.ApplyResources(Me.Label_Dislike, "Label_Dislike")
        Me.Label_Dislike.Name = "Label_Dislike"
        '
        'TextBox_Dislike
        '
        resources.ApplyResources(Me.TextBox_Dislike, "TextBox_Dislike")
        Me.TextBox_Dislike.Name = "TextBox_Dislike"
        '
        'Button_Send
        '
        resources.ApplyResources(Me.Button_Send, "Button_Send")
        Me.Button_Send.Name = "Button_Send"
        Me.Button_Send.UseVisualStyleBackColor = True
        '
        'Timer_CheckEmpty
        '
        '
        'Label_Email
        '
        resources.ApplyResources(Me.Label_Email, "Label_Email")
        Me.Label_Email.Name = "Label_Email"
        '
        'TextBox_Email
        '
        resources.ApplyResources(Me.TextBox_Email, "TextBox_Email")
        Me.TextBox_Email.Name = "TextBox_Email"
        '
        'FrmFeedback
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Label_Email)
        Me.Controls.Add(Me.TextBox_Email)
        Me.Controls.Add(Me.Button_Send)
        Me.Controls.Add(Me.Label_Dislike)
        Me.Controls.Add(Me.TextBox_Dislike)
        Me.Controls.Add(Me.Label_Like)
        Me.Controls.Add(Me.Label_Top)
        Me.Controls.Add(Me.TextBox_Like)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFeedback"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBox_Like As System.Windows.Forms.TextBox
    Friend WithEvents Label_Top As System.Windows.Forms.Label
    Friend WithEvents Label_Like As System.Windows.Forms.Label
    Friend WithEvents Label_Dislike As System.Windows.Forms.Label
    Friend WithEvents TextBox_Dislike As System.Windows.Forms.TextBox
    Friend WithEvents Button_Send As System.Windows.Forms.Button
    Friend WithEvents Timer_CheckEmpty As System.Windows.Forms.Timer
    Friend WithEvents Label_Email As System.Windows.Forms.Label
    Friend WithEvents TextBox_Email As System.Windows.Forms.TextBox
End Class
