<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProperties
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
        Me.ListView_Properties = New System.Windows.Forms.ListView()
        Me.ColumnHeader_Property = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader_Value = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel_Bottom = New System.Windows.Forms.Panel()
        Me.Button_Copy = New System.Windows.Forms.Button()
        Me.Button_CopyAll = New System.Windows.Forms.Button()
        Me.Button_Close = New System.Windows.Forms.Button()
        Me.Timer_Refresh = New System.Windows.Forms.Timer(Me.components)
        Me.Panel_Bottom.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView_Properties
        '
        Me.ListView_Properties.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader_Property, Me.ColumnHeader_Value})
        Me.ListView_Properties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView_Properties.FullRowSelect = True
        Me.ListView_Properties.GridLines = True
        Me.ListView_Properties.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView_Properties.HideSelection = False
        Me.ListView_Properties.Location = New System.Drawing.Point(0, 0)
        Me.ListView_Properties.MultiSelect = False
        Me.ListView_Properties.Name = "ListView_Properties"
        Me.ListView_Properties.Size = New System.Drawing.Size(464, 361)
        Me.ListView_Properties.TabIndex = 0
        Me.ListView_Properties.UseCompatibleStateImageBehavior = False
        Me.ListView_Properties.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader_Property
        '
        Me.ColumnHeader_Property.Text = "Property"
        Me.ColumnHeader_Property.Width = 150
        '
        'ColumnHeader_Value
        '
        Me.ColumnHeader_Value.Text = "Value"
        Me.ColumnHeader_Value.Width = 290
        '
        'Panel_Bottom
        '
        Me.Panel_Bottom.Controls.Add(Me.Button_Copy)
        Me.Panel_Bottom.Controls.Add(Me.Button_CopyAll)
        Me.Panel_Bottom.Controls.Add(Me.Button_Close)
        Me.Panel_Bottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_Bottom.Location = New System.Drawing.Point(0, 361)
        Me.Panel_Bottom.Name = "Panel_Bottom"
        Me.Panel_Bottom.Size = New System.Drawing.Size(464, 40)
        Me.Panel_Bottom.TabIndex = 1
        '
        'Button_Copy
        '
        Me.Button_Copy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Copy.Location = New System.Drawing.Point(8, 8)
        Me.Button_Copy.Name = "Button_Copy"
        Me.Button_Copy.Size = New System.Drawing.Size(90, 25)
        Me.Button_Copy.TabIndex = 0
        Me.Button_Copy.Text = "Copy"
        Me.Button_Copy.UseVisualStyleBackColor = True
        '
        'Button_CopyAll
        '
        Me.Button_CopyAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_CopyAll.Location = New System.Drawing.Point(104, 8)
        Me.Button_CopyAll.Name = "Button_CopyAll"
        Me.Button_CopyAll.Size = New System.Drawing.Size(90, 25)
        Me.Button_CopyAll.TabIndex = 1
        Me.Button_CopyAll.Text = "Copy all"
        Me.Button_CopyAll.UseVisualStyleBackColor = True
        '
        'Button_Close
        '
        Me.Button_Close.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Close.Location = New System.Drawing.Point(366, 8)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(90, 25)
        Me.Button_Close.TabIndex = 2
        Me.Button_Close.Text = "Close"
        Me.Button_Close.UseVisualStyleBackColor = True
        '
        'Timer_Refresh
        '
        Me.Timer_Refresh.Interval = 500
        '
        'FrmProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(464, 401)
        Me.Controls.Add(Me.ListView_Properties)
        Me.Controls.Add(Me.Panel_Bottom)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(320, 240)
        Me.Name = "FrmProperties"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Properties"
        Me.Panel_Bottom.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListView_Properties As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader_Property As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader_Value As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel_Bottom As System.Windows.Forms.Panel
    Friend WithEvents Button_Copy As System.Windows.Forms.Button
    Friend WithEvents Button_CopyAll As System.Windows.Forms.Button
    Friend WithEvents Button_Close As System.Windows.Forms.Button
    Friend WithEvents Timer_Refresh As System.Windows.Forms.Timer
End Class
