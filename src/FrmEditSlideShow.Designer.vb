<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEditSlideShow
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
        Me.ListBox_Images = New System.Windows.Forms.ListBox()
        Me.Button_AddImage = New System.Windows.Forms.Button()
        Me.Button_RemoveImage = New System.Windows.Forms.Button()
        Me.Button_Shuffle = New System.Windows.Forms.Button()
        Me.Label_Interval = New System.Windows.Forms.Label()
        Me.NumericUpDown_Interval = New System.Windows.Forms.NumericUpDown()
        Me.Label_ImageSize = New System.Windows.Forms.Label()
        Me.ComboBox_ImageSize = New System.Windows.Forms.ComboBox()
        Me.Label_BackgroundColor = New System.Windows.Forms.Label()
        Me.Button_BackgroundColor = New System.Windows.Forms.Button()
        Me.Label_BackgroundImage = New System.Windows.Forms.Label()
        Me.TextBox_BackgroundImage = New System.Windows.Forms.TextBox()
        Me.Button_BackgroundImage = New System.Windows.Forms.Button()
        Me.Label_Music = New System.Windows.Forms.Label()
        Me.TextBox_Music = New System.Windows.Forms.TextBox()
        Me.Button_Music = New System.Windows.Forms.Button()
        Me.Button_Apply = New System.Windows.Forms.Button()
        Me.Button_Close = New System.Windows.Forms.Button()
        CType(Me.NumericUpDown_Interval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ListBox_Images
        '
        Me.ListBox_Images.HorizontalScrollbar = True
        Me.ListBox_Images.Location = New System.Drawing.Point(12, 12)
        Me.ListBox_Images.Name = "ListBox_Images"
        Me.ListBox_Images.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ListBox_Images.Size = New System.Drawing.Size(386, 199)
        Me.ListBox_Images.TabIndex = 0
        '
        'Button_AddImage
        '
        Me.Button_AddImage.Location = New System.Drawing.Point(410, 12)
        Me.Button_AddImage.Name = "Button_AddImage"
        Me.Button_AddImage.Size = New System.Drawing.Size(94, 25)
        Me.Button_AddImage.TabIndex = 1
        Me.Button_AddImage.Text = "Add..."
        Me.Button_AddImage.UseVisualStyleBackColor = True
        '
        'Button_RemoveImage
        '
        Me.Button_RemoveImage.Location = New System.Drawing.Point(410, 43)
        Me.Button_RemoveImage.Name = "Button_RemoveImage"
        Me.Button_RemoveImage.Size = New System.Drawing.Size(94, 25)
        Me.Button_RemoveImage.TabIndex = 2
        Me.Button_RemoveImage.Text = "Remove"
        Me.Button_RemoveImage.UseVisualStyleBackColor = True
        '
        'Button_Shuffle
        '
        Me.Button_Shuffle.Location = New System.Drawing.Point(410, 74)
        Me.Button_Shuffle.Name = "Button_Shuffle"
        Me.Button_Shuffle.Size = New System.Drawing.Size(94, 25)
        Me.Button_Shuffle.TabIndex = 3
        Me.Button_Shuffle.Text = "Shuffle"
        Me.Button_Shuffle.UseVisualStyleBackColor = True
        '
        'Label_Interval
        '
        Me.Label_Interval.AutoSize = True
        Me.Label_Interval.Location = New System.Drawing.Point(12, 226)
        Me.Label_Interval.Name = "Label_Interval"
        Me.Label_Interval.Text = "Interval (seconds):"
        '
        'NumericUpDown_Interval
        '
        Me.NumericUpDown_Interval.Location = New System.Drawing.Point(150, 223)
        Me.NumericUpDown_Interval.Maximum = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NumericUpDown_Interval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Interval.Name = "NumericUpDown_Interval"
        Me.NumericUpDown_Interval.Size = New System.Drawing.Size(60, 20)
        Me.NumericUpDown_Interval.TabIndex = 4
        Me.NumericUpDown_Interval.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label_ImageSize
        '
        Me.Label_ImageSize.AutoSize = True
        Me.Label_ImageSize.Location = New System.Drawing.Point(12, 256)
        Me.Label_ImageSize.Name = "Label_ImageSize"
        Me.Label_ImageSize.Text = "Image size:"
        '
        'ComboBox_ImageSize
        '
        Me.ComboBox_ImageSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ' In the order of MediaTools.ImageSizeStyle: AutoResize, AutoCropping, Stretch, Center.
        Me.ComboBox_ImageSize.Items.AddRange(New Object() {"Auto size", "Auto crop", "Stretch", "Center"})
        Me.ComboBox_ImageSize.Location = New System.Drawing.Point(150, 253)
        Me.ComboBox_ImageSize.Name = "ComboBox_ImageSize"
        Me.ComboBox_ImageSize.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox_ImageSize.TabIndex = 5
        '
        'Label_BackgroundColor
        '
        Me.Label_BackgroundColor.AutoSize = True
        Me.Label_BackgroundColor.Location = New System.Drawing.Point(12, 287)
        Me.Label_BackgroundColor.Name = "Label_BackgroundColor"
        Me.Label_BackgroundColor.Text = "Background colour:"
        '
        'Button_BackgroundColor
        '
        Me.Button_BackgroundColor.BackColor = System.Drawing.Color.Black
        Me.Button_BackgroundColor.Location = New System.Drawing.Point(150, 282)
        Me.Button_BackgroundColor.Name = "Button_BackgroundColor"
        Me.Button_BackgroundColor.Size = New System.Drawing.Size(60, 25)
        Me.Button_BackgroundColor.TabIndex = 6
        Me.Button_BackgroundColor.UseVisualStyleBackColor = False
        '
        'Label_BackgroundImage
        '
        Me.Label_BackgroundImage.AutoSize = True
        Me.Label_BackgroundImage.Location = New System.Drawing.Point(12, 318)
        Me.Label_BackgroundImage.Name = "Label_BackgroundImage"
        Me.Label_BackgroundImage.Text = "Background picture:"
        '
        'TextBox_BackgroundImage
        '
        Me.TextBox_BackgroundImage.Location = New System.Drawing.Point(150, 315)
        Me.TextBox_BackgroundImage.Name = "TextBox_BackgroundImage"
        Me.TextBox_BackgroundImage.Size = New System.Drawing.Size(248, 20)
        Me.TextBox_BackgroundImage.TabIndex = 7
        '
        'Button_BackgroundImage
        '
        Me.Button_BackgroundImage.Location = New System.Drawing.Point(410, 313)
        Me.Button_BackgroundImage.Name = "Button_BackgroundImage"
        Me.Button_BackgroundImage.Size = New System.Drawing.Size(94, 25)
        Me.Button_BackgroundImage.TabIndex = 8
        Me.Button_BackgroundImage.Text = "Browse..."
        Me.Button_BackgroundImage.UseVisualStyleBackColor = True
        '
        'Label_Music
        '
        Me.Label_Music.AutoSize = True
        Me.Label_Music.Location = New System.Drawing.Point(12, 349)
        Me.Label_Music.Name = "Label_Music"
        Me.Label_Music.Text = "Music:"
        '
        'TextBox_Music
        '
        Me.TextBox_Music.Location = New System.Drawing.Point(150, 346)
        Me.TextBox_Music.Name = "TextBox_Music"
        Me.TextBox_Music.Size = New System.Drawing.Size(248, 20)
        Me.TextBox_Music.TabIndex = 9
        '
        'Button_Music
        '
        Me.Button_Music.Location = New System.Drawing.Point(410, 344)
        Me.Button_Music.Name = "Button_Music"
        Me.Button_Music.Size = New System.Drawing.Size(94, 25)
        Me.Button_Music.TabIndex = 10
        Me.Button_Music.Text = "Browse..."
        Me.Button_Music.UseVisualStyleBackColor = True
        '
        'Button_Apply
        '
        Me.Button_Apply.Location = New System.Drawing.Point(310, 388)
        Me.Button_Apply.Name = "Button_Apply"
        Me.Button_Apply.Size = New System.Drawing.Size(94, 25)
        Me.Button_Apply.TabIndex = 11
        Me.Button_Apply.Text = "Apply"
        Me.Button_Apply.UseVisualStyleBackColor = True
        '
        'Button_Close
        '
        Me.Button_Close.Location = New System.Drawing.Point(410, 388)
        Me.Button_Close.Name = "Button_Close"
        Me.Button_Close.Size = New System.Drawing.Size(94, 25)
        Me.Button_Close.TabIndex = 12
        Me.Button_Close.Text = "Close"
        Me.Button_Close.UseVisualStyleBackColor = True
        '
        'FrmEditSlideShow
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Close
        Me.ClientSize = New System.Drawing.Size(516, 425)
        Me.Controls.Add(Me.ListBox_Images)
        Me.Controls.Add(Me.Button_AddImage)
        Me.Controls.Add(Me.Button_RemoveImage)
        Me.Controls.Add(Me.Button_Shuffle)
        Me.Controls.Add(Me.Label_Interval)
        Me.Controls.Add(Me.NumericUpDown_Interval)
        Me.Controls.Add(Me.Label_ImageSize)
        Me.Controls.Add(Me.ComboBox_ImageSize)
        Me.Controls.Add(Me.Label_BackgroundColor)
        Me.Controls.Add(Me.Button_BackgroundColor)
        Me.Controls.Add(Me.Label_BackgroundImage)
        Me.Controls.Add(Me.TextBox_BackgroundImage)
        Me.Controls.Add(Me.Button_BackgroundImage)
        Me.Controls.Add(Me.Label_Music)
        Me.Controls.Add(Me.TextBox_Music)
        Me.Controls.Add(Me.Button_Music)
        Me.Controls.Add(Me.Button_Apply)
        Me.Controls.Add(Me.Button_Close)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmEditSlideShow"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit slideshow"
        CType(Me.NumericUpDown_Interval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ListBox_Images As System.Windows.Forms.ListBox
    Friend WithEvents Button_AddImage As System.Windows.Forms.Button
    Friend WithEvents Button_RemoveImage As System.Windows.Forms.Button
    Friend WithEvents Button_Shuffle As System.Windows.Forms.Button
    Friend WithEvents Label_Interval As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Interval As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_ImageSize As System.Windows.Forms.Label
    Friend WithEvents ComboBox_ImageSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label_BackgroundColor As System.Windows.Forms.Label
    Friend WithEvents Button_BackgroundColor As System.Windows.Forms.Button
    Friend WithEvents Label_BackgroundImage As System.Windows.Forms.Label
    Friend WithEvents TextBox_BackgroundImage As System.Windows.Forms.TextBox
    Friend WithEvents Button_BackgroundImage As System.Windows.Forms.Button
    Friend WithEvents Label_Music As System.Windows.Forms.Label
    Friend WithEvents TextBox_Music As System.Windows.Forms.TextBox
    Friend WithEvents Button_Music As System.Windows.Forms.Button
    Friend WithEvents Button_Apply As System.Windows.Forms.Button
    Friend WithEvents Button_Close As System.Windows.Forms.Button
End Class
