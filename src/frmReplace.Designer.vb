<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReplace
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReplace))
        Me.Cmd_Replace = New System.Windows.Forms.Button()
        Me.Cmd_Cancel = New System.Windows.Forms.Button()
        Me.Txt_Find = New System.Windows.Forms.TextBox()
        Me.Label_Find = New System.Windows.Forms.Label()
        Me.Txt_Replace = New System.Windows.Forms.TextBox()
        Me.Label_Replace = New System.Windows.Forms.Label()
        Me.Timer_CheckEmptyTxt = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Cmd_Replace
        '
        resources.ApplyResources(Me.Cmd_Replace, "Cmd_Replace")
        Me.Cmd_Replace.Name = "Cmd_Replace"
        Me.Cmd_Replace.UseVisualStyleBackColor = True
        '
        'Cmd_Cancel
        '
        resources.ApplyResources(Me.Cmd_Cancel, "Cmd_Cancel")
        Me.Cmd_Cancel.Name = "Cmd_Cancel"
        Me.Cmd_Cancel.UseVisualStyleBackColor = True
        '
        'Txt_Find
        '
        resources.ApplyResources(Me.Txt_Find, "Txt_Find")
        Me.Txt_Find.Name = "Txt_Find"
        '
        'Label_Find
        '
        resources.ApplyResources(Me.Label_Find, "Label_Find")
        Me.Label_Find.Name = "Label_Find"
        '
        'Txt_Replace
        '
        resources.ApplyResources(Me.Txt_Replace, "Txt_Replace")
        Me.Txt_Replace.Name = "Txt_Replace"
        '
        'Label_Replace
        '
        resources.ApplyResources(Me.Label_Replace, "Label_Replace")
        Me.Label_Replace.Name = "Label_Replace"
        '
        'Timer_CheckEmptyTxt
        '
        '
        'frmReplace
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Txt_Replace)
        Me.Controls.Add(Me.Label_Replace)
        Me.Controls.Add(Me.Cmd_Replace)
        Me.Controls.Add(Me.Cmd_Cancel)
        Me.Controls.Add(Me.Txt_Find)
        Me.Controls.Add(Me.Label_Find)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReplace"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cmd_Replace As System.Windows.Forms.Button
    Friend WithEvents Cmd_Cancel As System.Windows.Forms.Button
    Friend WithEvents Txt_Find As System.Windows.Forms.TextBox
    Friend WithEvents Label_Find As System.Windows.Forms.Label
    Friend WithEvents Txt_Replace As System.Windows.Forms.TextBox
    Friend WithEvents Label_Replace As System.Windows.Forms.Label
    Friend WithEvents Timer_CheckEmptyTxt As System.Windows.Forms.Timer
End Class
