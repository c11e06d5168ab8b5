<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearch
    Inherits System.Windows.Forms.Form

    'Form zastępuje metodę dispose, aby wyczyścić listę składników.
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

    'Wymagane przez Projektanta Formularzy Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta Formularzy Windows
    'Możesz to zmodyfikować, używając Projektanta Formularzy Windows.  
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearch))
        Me.Label_Info = New System.Windows.Forms.Label()
        Me.TextBox_Search = New System.Windows.Forms.TextBox()
        Me.FlowLayoutPanel_Found = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel_Top = New System.Windows.Forms.Panel()
        Me.Button_Erase = New System.Windows.Forms.Button()
        Me.DataSet = New VideoConverterPro.DataSet()
        Me.ProgressBar_Search = New System.Windows.Forms.ProgressBar()
        Me.Panel_Top.SuspendLayout()
        CType(Me.DataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_Info
        '
        resources.ApplyResources(Me.Label_Info, "Label_Info")
        Me.Label_Info.BackColor = System.Drawing.Color.Transparent
        Me.Label_Info.ForeColor = System.Drawing.Color.Gray
        Me.Label_Info.Name = "Label_Info"
        '
        'TextBox_Search
        '
        Me.TextBox_Search.BorderStyle = System.Windows.Forms.BorderStyle.None
        resources.ApplyResources(Me.TextBox_Search, "TextBox_Search")
        Me.TextBox_Search.Name = "TextBox_Search"
        '
        'FlowLayoutPanel_Found
        '
        resources.ApplyResources(Me.FlowLayoutPanel_Found, "FlowLayoutPanel_Found")
        Me.FlowLayoutPanel_Found.BackColor = System.Drawing.Color.White
        Me.FlowLayoutPanel_Found.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanel_Found.Name = "FlowLayoutPanel_Found"
        '
        'Panel_Top
        '
        resources.ApplyResources(Me.Panel_Top, "Panel_Top")
        Me.Panel_Top.BackColor = System.Drawing.Color.White
        Me.Panel_Top.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Top.Controls.Add(Me.Label_Info)
        Me.Panel_Top.Controls.Add(Me.TextBox_Search)
        Me.Panel_Top.Controls.Add(Me.Button_Erase)
        Me.Panel_Top.Name = "Panel_Top"
        '
        'Button_Erase
        '
        Me.Button_Erase.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.Button_Erase, "Button_Erase")
        Me.Button_Erase.FlatAppearance.BorderSize = 0
        Me.Button_Erase.Image = My.Resources.Resources.search_find
        Me.Button_Erase.Name = "Button_Erase"
        Me.Button_Erase.UseVisualStyleBackColor = False
        '
        'DataSet
        '
        Me.DataSet.DataSetName = "Data"
        Me.DataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ProgressBar_Search
        '
        resources.ApplyResources(Me.ProgressBar_Search, "ProgressBar_Search")
        Me.ProgressBar_Search.Name = "ProgressBar_Search"
        '
        'frmSearch
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ProgressBar_Search)
        Me.Controls.Add(Me.Panel_Top)
        Me.Controls.Add(Me.FlowLayoutPanel_Found)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSearch"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Panel_Top.ResumeLayout(False)
        Me.Panel_Top.PerformLayout()
        CType(Me.DataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_Info As System.Windows.Forms.Label
    Friend WithEvents TextBox_Search As System.Windows.Forms.TextBox
    Friend WithEvents FlowLayoutPanel_Found As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel_Top As System.Windows.Forms.Panel
    Friend WithEvents Button_Erase As System.Windows.Forms.Button
    Friend WithEvents DataSet As VideoConverterPro.DataSet
    Friend WithEvents ProgressBar_Search As System.Windows.Forms.ProgressBar
End Class
