<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTrialReminder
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTrialReminder))
        Me.Button_BuyNow = New System.Windows.Forms.Button()
        Me.Button_Activate = New System.Windows.Forms.Button()
        Me.Button_Continue = New System.Windows.Forms.Button()
        Me.Label_1 = New System.Windows.Forms.Label()
        Me.Label_2 = New System.Windows.Forms.Label()
        Me.Label_3 = New System.Windows.Forms.Label()
        Me.PictureBox_Box = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label_Feature_5 = New System.Windows.Forms.Label()
        Me.Label_Feature_6 = New System.Windows.Forms.Label()
        Me.PictureBox_Check5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Check4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Check3 = New System.Windows.Forms.PictureBox()
        Me.Label_Feature_4 = New System.Windows.Forms.Label()
        Me.PictureBox_Check2 = New System.Windows.Forms.PictureBox()
        Me.Label_Feature_3 = New System.Windows.Forms.Label()
        Me.PictureBox_Check1 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label_Feature_2 = New System.Windows.Forms.Label()
        Me.PictureBox_Check0 = New System.Windows.Forms.PictureBox()
        Me.Label_Feature_1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.PictureBox_Cross1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Cross0 = New System.Windows.Forms.PictureBox()
        Me.Label_MainFeature = New System.Windows.Forms.Label()
        Me.Label_Trial = New System.Windows.Forms.Label()
        Me.Label_Activated = New System.Windows.Forms.Label()
        CType(Me.PictureBox_Box, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox_Check5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Check4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Check3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Check2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Check1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Check0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Cross1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Cross0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_BuyNow
        '
        resources.ApplyResources(Me.Button_BuyNow, "Button_BuyNow")
        Me.Button_BuyNow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button_BuyNow.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button_BuyNow.ForeColor = System.Drawing.Color.White
        Me.Button_BuyNow.Name = "Button_BuyNow"
        Me.Button_BuyNow.UseVisualStyleBackColor = False
        '
        'Button_Activate
        '
        resources.ApplyResources(Me.Button_Activate, "Button_Activate")
        Me.Button_Activate.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button_Activate.ForeColor = System.Drawing.Color.White
        Me.Button_Activate.Name = "Button_Activate"
        Me.Button_Activate.UseVisualStyleBackColor = False
        '
        'Button_Continue
        '
        resources.ApplyResources(Me.Button_Continue, "Button_Continue")
        Me.Button_Continue.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button_Continue.ForeColor = System.Drawing.Color.White
        Me.Button_Continue.Name = "Button_Continue"
        Me.Button_Continue.UseVisualStyleBackColor = False
        '
        'Label_1
        '
        resources.ApplyResources(Me.Label_1, "Label_1")
        Me.Label_1.Name = "Label_1"
        '
        'Label_2
        '
        resources.ApplyResources(Me.Label_2, "Label_2")
        Me.Label_2.ForeColor = System.Drawing.Color.Red
        Me.Label_2.Name = "Label_2"
        '
        'Label_3
        '
        resources.ApplyResources(Me.Label_3, "Label_3")
        Me.Label_3.Name = "Label_3"
        '
        'PictureBox_Box
        '
        Me.PictureBox_Box.Image = My.Resources.Resources.AppIcon2
        resources.ApplyResources(Me.PictureBox_Box, "PictureBox_Box")
        Me.PictureBox_Box.Name = "PictureBox_Box"
        Me.PictureBox_Box.TabStop = False
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label_Feature_5, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_Feature_6, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox_Check5, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox_Check4, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox_Check3, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_Feature_4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox_Check2, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_Feature_3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox_Check1, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_Feature_2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox_Check0, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_Feature_1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox_Cross1, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox_Cross0, 1, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label_Feature_5
        '
        resources.ApplyResources(Me.Label_Feature_5, "Label_Feature_5")
        Me.Label_Feature_5.Name = "Label_Feature_5"
        '
        'Label_Feature_6
        '
        resources.ApplyResources(Me.Label_Feature_6, "Label_Feature_6")
        Me.Label_Feature_6.Name = "Label_Feature_6"
        '
        'PictureBox_Check5
        '
        resources.ApplyResources(Me.PictureBox_Check5, "PictureBox_Check5")
        Me.PictureBox_Check5.Name = "PictureBox_Check5"
        Me.PictureBox_Check5.TabStop = False
        '
        'PictureBox_Check4
        '
        resources.ApplyResources(Me.PictureBox_Check4, "PictureBox_Check4")
        Me.PictureBox_Check4.Name = "PictureBox_Check4"
        Me.PictureBox_Check4.TabStop = False
        '
        'PictureBox_Check3
        '
        resources.ApplyResources(Me.PictureBox_Check3, "PictureBox_Check3")
        Me.PictureBox_Check3.Name = "PictureBox_Check3"
        Me.PictureBox_Check3.TabStop = False
        '
        'Label_Feature_4
        '
        resources.ApplyResources(Me.Label_Feature_4, "Label_Feature_4")
        Me.Label_Feature_4.Name = "Label_Feature_4"
        '
        'PictureBox_Check2
        '
        resources.ApplyResources(Me.PictureBox_Check2, "PictureBox_Check2")
        Me.PictureBox_Check2.Name = "PictureBox_Check2"
        Me.PictureBox_Check2.TabStop = False
        '
        'Label_Feature_3
        '
        resources.ApplyResources(Me.Label_Feature_3, "Label_Feature_3")
        Me.Label_Feature_3.Name = "Label_Feature_3"
        '
        'PictureBox_Check1
        '
        resources.ApplyResources(Me.PictureBox_Check1, "PictureBox_Check1")
        Me.PictureBox_Check1.Image = My.Resources.Resources.trial_check
        Me.PictureBox_Check1.Name = "PictureBox_Check1"
        Me.PictureBox_Check1.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label_Feature_2
        '
        resources.ApplyResources(Me.Label_Feature_2, "Label_Feature_2")
        Me.Label_Feature_2.Name = "Label_Feature_2"
        '
        'PictureBox_Check0
        '
        resources.ApplyResources(Me.PictureBox_Check0, "PictureBox_Check0")
        Me.PictureBox_Check0.Image = My.Resources.Resources.trial_check
        Me.PictureBox_Check0.Name = "PictureBox_Check0"
        Me.PictureBox_Check0.TabStop = False
        '
        'Label_Feature_1
        '
        resources.ApplyResources(Me.Label_Feature_1, "Label_Feature_1")
        Me.Label_Feature_1.Name = "Label_Feature_1"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'PictureBox_Cross1
        '
        resources.ApplyResources(Me.PictureBox_Cross1, "PictureBox_Cross1")
        Me.PictureBox_Cross1.Image = My.Resources.Resources.trial_cross
        Me.PictureBox_Cross1.Name = "PictureBox_Cross1"
        Me.PictureBox_Cross1.TabStop = False
        '
        'PictureBox_Cross0
        '
        resources.ApplyResources(Me.PictureBox_Cross0, "PictureBox_Cross0")
        Me.PictureBox_Cross0.Image = My.Resources.Resources.trial_cross
        Me.PictureBox_Cross0.Name = "PictureBox_Cross0"
        Me.PictureBox_Cross0.TabStop = False
        '
        'Label_MainFeature
        '
        resources.ApplyResources(Me.Label_MainFeature, "Label_MainFeature")
        Me.Label_MainFeature.Name = "Label_MainFeature"
        '
        'Label_Trial
        '
        resources.ApplyResources(Me.Label_Trial, "Label_Trial")
        Me.Label_Trial.AutoEllipsis = True
        Me.Label_Trial.Name = "Label_Trial"
        '
        'Label_Activated
        '
        resources.ApplyResources(Me.Label_Activated, "Label_Activated")
        Me.Label_Activated.AutoEllipsis = True
        Me.Label_Activated.Name = "Label_Activated"
        '
        'FrmTrialReminder
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Label_Activated)
        Me.Controls.Add(Me.Label_Trial)
        Me.Controls.Add(Me.Label_MainFeature)
        Me.Controls.Add(Me.PictureBox_Box)
        Me.Controls.Add(Me.Button_Continue)
        Me.Controls.Add(Me.Button_Activate)
        Me.Controls.Add(Me.Button_BuyNow)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Label_3)
        Me.Controls.Add(Me.Label_2)
        Me.Controls.Add(Me.Label_1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTrialReminder"
        Me.ShowInTaskbar = False
        CType(Me.PictureBox_Box, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PictureBox_Check5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Check4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Check3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Check2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Check1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Check0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Cross1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Cross0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox_Box As System.Windows.Forms.PictureBox
    Friend WithEvents Button_BuyNow As System.Windows.Forms.Button
    Friend WithEvents Button_Activate As System.Windows.Forms.Button
    Friend WithEvents Button_Continue As System.Windows.Forms.Button
    Friend WithEvents Label_1 As System.Windows.Forms.Label
    Friend WithEvents Label_2 As System.Windows.Forms.Label
    Friend WithEvents Label_3 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox_Check1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label_Feature_2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Check0 As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Feature_1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label_MainFeature As System.Windows.Forms.Label
    Friend WithEvents Label_Trial As System.Windows.Forms.Label
    Friend WithEvents Label_Activated As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Check4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Check3 As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Feature_4 As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Check2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Feature_3 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label_Feature_5 As System.Windows.Forms.Label
    Friend WithEvents Label_Feature_6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Check5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Cross1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox_Cross0 As System.Windows.Forms.PictureBox

End Class
