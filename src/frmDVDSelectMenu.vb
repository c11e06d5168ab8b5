Imports dvdmenu

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDVDSelectMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts False for every new instance of the form.
    ''' </summary>
    Private FormIsLoaded As Boolean = False
    'Panel - Select media source
    Private Current_TemplateSource As String = ""
    ''' <summary>
    ''' Page and title counters start at 1, not 0, so a new form counts one menu page holding one
    ''' title.
    ''' </summary>
    Private Current_Page As Integer = 1
    Private TotalMenuPage As Integer = 1
    Private TotalTitle As Integer = 1

    ''' <summary>
    ''' Field initialisers run before the constructor body, so this resource lookup happens on every
    ''' construction, before any control exists.
    ''' </summary>
    Private ButtonTextUser As String = My.Resources.GlobalString.ResourceManager.GetString("DVDMenu_ButtonTextUser")
    ''' <summary>
    ''' Starts as Nothing, so any code that draws it has to check for Nothing first.
    ''' </summary>
    Private UserBackgroundImage As Image = Nothing
    ''' <summary>
    ''' Public field, so the caller can set the title before showing the form and read it back
    ''' afterwards.
    ''' </summary>
    Public DVDTitle As String = ""

    ''' <summary>
    ''' Created during field initialisation, so each form instance gets its own object before
    ''' InitializeComponent runs.
    ''' </summary>
    Private MenuImageRes As New dvdmenu.Images
    ''' <summary>
    ''' Default canvas size in pixels, 720 wide by 480 high, which is a 1.5 width-to-height ratio.
    ''' </summary>
    Private CanvasWidth As Integer = 720
    Private CanvasHeight As Integer = 480

    ''' <summary>
    ''' Every control field below stays Nothing until InitializeComponent returns, so nothing may
    ''' touch a control before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                ' components is only assigned inside InitializeComponent, so it can be Nothing if
                ' construction failed before that call.
                If components IsNot Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            ' In Finally so the base form still disposes its child controls even if disposing the
            ' container throws.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDVDSelectMenu))
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel_Main = New System.Windows.Forms.Panel()
        Me.TextBox_EditLabel = New System.Windows.Forms.TextBox()
        Me.Button_BackgroundBrowse = New System.Windows.Forms.Button()
        Me.Button_Create = New System.Windows.Forms.Button()
        Me.TextBox_DVDMenuSrc = New System.Windows.Forms.TextBox()
        Me.Panel_CreateMenu = New System.Windows.Forms.Panel()
        Me.CheckBox_Auto = New System.Windows.Forms.CheckBox()
        Me.Button_DVDMenuSet = New System.Windows.Forms.Button()
        Me.TextBox_Background = New System.Windows.Forms.TextBox()
        Me.Panel_Backside = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox_Music = New System.Windows.Forms.TextBox()
        Me.Button_MusicBrowse = New System.Windows.Forms.Button()
        Me.CheckBox_DVDTitle = New System.Windows.Forms.CheckBox()
        Me.Button_DVDTitleColor = New System.Windows.Forms.Button()
        Me.Panel_DVDTitle = New System.Windows.Forms.Panel()
        Me.Button_DVDTitleFont = New System.Windows.Forms.Button()
        Me.Panel_VideoTitle = New System.Windows.Forms.Panel()
        Me.Button_VideoTitleFont = New System.Windows.Forms.Button()
        Me.Button_VideoTitleColor = New System.Windows.Forms.Button()
        Me.CheckBox_VideoTitle = New System.Windows.Forms.CheckBox()
        Me.ToolTip_DVDMenu = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel_MenuSetting = New System.Windows.Forms.Panel()
        Me.Panel_Main.SuspendLayout()
        Me.Panel_CreateMenu.SuspendLayout()
        Me.Panel_Backside.SuspendLayout()
        Me.Panel_DVDTitle.SuspendLayout()
        Me.Panel_VideoTitle.SuspendLayout()
        Me.Panel_MenuSetting.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_Cancel
        '
        resources.ApplyResources(Me.Button_Cancel, "Button_Cancel")
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        resources.ApplyResources(Me.Button_OK, "Button_OK")
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Tag = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        resources.ApplyResources(Me.FlowLayoutPanel1, "FlowLayoutPanel1")
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.White
        Me.FlowLayoutPanel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        '
        'Panel_Main
        '
        Me.Panel_Main.BackColor = System.Drawing.Color.Black
        Me.Panel_Main.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Main.Controls.Add(Me.TextBox_EditLabel)
        resources.ApplyResources(Me.Panel_Main, "Panel_Main")
        Me.Panel_Main.Name = "Panel_Main"
        '
        'TextBox_EditLabel
        '
        resources.ApplyResources(Me.TextBox_EditLabel, "TextBox_EditLabel")
        Me.TextBox_EditLabel.Name = "TextBox_EditLabel"
        '
        'Button_BackgroundBrowse
        '
        Me.Button_BackgroundBrowse.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.Button_BackgroundBrowse, "Button_BackgroundBrowse")
        Me.Button_BackgroundBrowse.Name = "Button_BackgroundBrowse"
        Me.Button_BackgroundBrowse.UseVisualStyleBackColor = True
        '
        'Button_Create
        '
        resources.ApplyResources(Me.Button_Create, "Button_Create")
        Me.Button_Create.Name = "Button_Create"
        Me.Button_Create.Tag = "Create"
        Me.Button_Create.UseVisualStyleBackColor = True
        '
        'Panel_CreateMenu
        '
        Me.Panel_CreateMenu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_CreateMenu.Controls.Add(Me.CheckBox_Auto)
        Me.Panel_CreateMenu.Controls.Add(Me.TextBox_DVDMenuSrc)
        Me.Panel_CreateMenu.Controls.Add(Me.Button_DVDMenuSet)
        resources.ApplyResources(Me.Panel_CreateMenu, "Panel_CreateMenu")
        Me.Panel_CreateMenu.Name = "Panel_CreateMenu"
        '
        'CheckBox_Auto
        '
        resources.ApplyResources(Me.CheckBox_Auto, "CheckBox_Auto")
        Me.CheckBox_Auto.Checked = True
        Me.CheckBox_Auto.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Auto.Name = "CheckBox_Auto"
        Me.CheckBox_Auto.UseVisualStyleBackColor = True
        '
        'TextBox_DVDMenuSrc
        '
        resources.ApplyResources(Me.TextBox_DVDMenuSrc, "TextBox_DVDMenuSrc")
        Me.TextBox_DVDMenuSrc.Name = "TextBox_DVDMenuSrc"
        '
        'Button_DVDMenuSet
        '
        resources.ApplyResources(Me.Button_DVDMenuSet, "Button_DVDMenuSet")
        Me.Button_DVDMenuSet.Name = "Button_DVDMenuSet"
        Me.Button_DVDMenuSet.UseVisualStyleBackColor = True
        '
        'TextBox_Background
        '
        resources.ApplyResources(Me.TextBox_Background, "TextBox_Background")
        Me.TextBox_Background.Name = "TextBox_Background"
        Me.TextBox_Background.ReadOnly = True
        '
        'Panel_Backside
        '
        Me.Panel_Backside.BackColor = System.Drawing.Color.Black
        Me.Panel_Backside.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Backside.Controls.Add(Me.TextBox1)
        resources.ApplyResources(Me.Panel_Backside, "Panel_Backside")
        Me.Panel_Backside.Name = "Panel_Backside"
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'TextBox_Music
        '
        resources.ApplyResources(Me.TextBox_Music, "TextBox_Music")
        Me.TextBox_Music.Name = "TextBox_Music"
        Me.TextBox_Music.ReadOnly = True
        '
        'Button_MusicBrowse
        '
        Me.Button_MusicBrowse.FlatAppearance.BorderSize = 0
        resources.ApplyResources(Me.Button_MusicBrowse, "Button_MusicBrowse")
        Me.Button_MusicBrowse.Name = "Button_MusicBrowse"
        Me.Button_MusicBrowse.UseVisualStyleBackColor = True
        '
        'CheckBox_DVDTitle
        '
        resources.ApplyResources(Me.CheckBox_DVDTitle, "CheckBox_DVDTitle")
        Me.CheckBox_DVDTitle.Name = "CheckBox_DVDTitle"
        Me.CheckBox_DVDTitle.UseVisualStyleBackColor = True
        '
        'Button_DVDTitleColor
        '
        resources.ApplyResources(Me.Button_DVDTitleColor, "Button_DVDTitleColor")
        Me.Button_DVDTitleColor.Name = "Button_DVDTitleColor"
        Me.ToolTip_DVDMenu.SetToolTip(Me.Button_DVDTitleColor, resources.GetString("Button_DVDTitleColor.ToolTip"))
        Me.Button_DVDTitleColor.UseVisualStyleBackColor = True
        '
        'Panel_DVDTitle
        '
        Me.Panel_DVDTitle.Controls.Add(Me.Button_DVDTitleFont)
        Me.Panel_DVDTitle.Controls.Add(Me.Button_DVDTitleColor)
        Me.Panel_DVDTitle.Controls.Add(Me.CheckBox_DVDTitle)
        resources.ApplyResources(Me.Panel_DVDTitle, "Panel_DVDTitle")
        Me.Panel_DVDTitle.Name = "Panel_DVDTitle"
        '
        'Button_DVDTitleFont
        '
        resources.ApplyResources(Me.Button_DVDTitleFont, "Button_DVDTitleFont")
        Me.Button_DVDTitleFont.Name = "Button_DVDTitleFont"
        Me.ToolTip_DVDMenu.SetToolTip(Me.Button_DVDTitleFont, resources.GetString("Button_DVDTitleFont.ToolTip"))
        Me.Button_DVDTitleFont.UseVisualStyleBackColor = True
        '
        'Panel_VideoTitle
        '
        Me.Panel_VideoTitle.Controls.Add(Me.Button_VideoTitleFont)
        Me.Panel_VideoTitle.Controls.Add(Me.Button_VideoTitleColor)
        Me.Panel_VideoTitle.Controls.Add(Me.CheckBox_VideoTitle)
        resources.ApplyResources(Me.Panel_VideoTitle, "Panel_VideoTitle")
        Me.Panel_VideoTitle.Name = "Panel_VideoTitle"
        '
        'Button_VideoTitleFont
        '
        resources.ApplyResources(Me.Button_VideoTitleFont, "Button_VideoTitleFont")
        Me.Button_VideoTitleFont.Name = "Button_VideoTitleFont"
        Me.ToolTip_DVDMenu.SetToolTip(Me.Button_VideoTitleFont, resources.GetString("Button_VideoTitleFont.ToolTip"))
        Me.Button_VideoTitleFont.UseVisualStyleBackColor = True
        '
        'Button_VideoTitleColor
        '
        resources.ApplyResources(Me.Button_VideoTitleColor, "Button_VideoTitleColor")
        Me.Button_VideoTitleColor.Name = "Button_VideoTitleColor"
        Me.ToolTip_DVDMenu.SetToolTip(Me.Button_VideoTitleColor, resources.GetString("Button_VideoTitleColor.ToolTip"))
        Me.Button_VideoTitleColor.UseVisualStyleBackColor = True
        '
        'CheckBox_VideoTitle
        '
        resources.ApplyResources(Me.CheckBox_VideoTitle, "CheckBox_VideoTitle")
        Me.CheckBox_VideoTitle.Name = "CheckBox_VideoTitle"
        Me.CheckBox_VideoTitle.UseVisualStyleBackColor = True
        '
        'Panel_MenuSetting
        '
        Me.Panel_MenuSetting.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_MenuSetting.Controls.Add(Me.Panel_DVDTitle)
        Me.Panel_MenuSetting.Controls.Add(Me.TextBox_Music)
        Me.Panel_MenuSetting.Controls.Add(Me.Button_MusicBrowse)
        Me.Panel_MenuSetting.Controls.Add(Me.Panel_VideoTitle)
        Me.Panel_MenuSetting.Controls.Add(Me.TextBox_Background)
        Me.Panel_MenuSetting.Controls.Add(Me.Button_BackgroundBrowse)
        resources.ApplyResources(Me.Panel_MenuSetting, "Panel_MenuSetting")
        Me.Panel_MenuSetting.Name = "Panel_MenuSetting"
        '
        'frmDVDSelectMenu
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Panel_CreateMenu)
        Me.Controls.Add(Me.Panel_Main)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.Panel_Backside)
        Me.Controls.Add(Me.Button_Create)
        Me.Controls.Add(Me.Button_Cancel)
        Me.Controls.Add(Me.Panel_MenuSetting)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDVDSelectMenu"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Panel_Main.ResumeLayout(False)
        Me.Panel_Main.PerformLayout()
        Me.Panel_CreateMenu.ResumeLayout(False)
        Me.Panel_CreateMenu.PerformLayout()
        Me.Panel_Backside.ResumeLayout(False)
        Me.Panel_Backside.PerformLayout()
        Me.Panel_DVDTitle.ResumeLayout(False)
        Me.Panel_DVDTitle.PerformLayout()
        Me.Panel_VideoTitle.ResumeLayout(False)
        Me.Panel_VideoTitle.PerformLayout()
        Me.Panel_MenuSetting.ResumeLayout(False)
        Me.Panel_MenuSetting.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to this panel, and assigning a different panel to the
    ''' field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Panel_MenuSetting As System.Windows.Forms.Panel
End Class
