<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelectDiscType
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button_DVD = New System.Windows.Forms.Button()
        Me.Button_Bluray = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button_DVD
        '
        Me.Button_DVD.FlatAppearance.BorderSize = 0
        Me.Button_DVD.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Button_DVD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_DVD.Image = My.Resources.Resources.video_dvd_disc
        Me.Button_DVD.Location = New System.Drawing.Point(12, 12)
        Me.Button_DVD.Name = "Button_DVD"
        Me.Button_DVD.Size = New System.Drawing.Size(161, 159)
        Me.Button_DVD.TabIndex = 0
        Me.Button_DVD.Tag = "DVD"
        Me.Button_DVD.UseVisualStyleBackColor = True
        '
        'Button_Bluray
        '
        Me.Button_Bluray.FlatAppearance.BorderSize = 0
        Me.Button_Bluray.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Button_Bluray.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Bluray.Image = My.Resources.Resources.video_bluray_disc
        Me.Button_Bluray.Location = New System.Drawing.Point(179, 12)
        Me.Button_Bluray.Name = "Button_Bluray"
        Me.Button_Bluray.Size = New System.Drawing.Size(161, 159)
        Me.Button_Bluray.TabIndex = 1
        Me.Button_Bluray.Tag = "BRD"
        Me.Button_Bluray.UseVisualStyleBackColor = True
        '
        'FrmSelectDiscType
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(352, 183)
        Me.Controls.Add(Me.Button_Bluray)
        Me.Controls.Add(Me.Button_DVD)
        Me.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSelectDiscType"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Button_DVD As System.Windows.Forms.Button
    Friend WithEvents Button_Bluray As System.Windows.Forms.Button
End Class
