Partial Class FrmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.components = New System.ComponentModel.Container()
        Me.MenuStrip_Main = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddVideoMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddAudioMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddDVDMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddPhotoMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddURLMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddFolderMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PropertiesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlayMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.DuplicateMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoveAllMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectNoneMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.RenameMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StripMenu_RenameAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.StripMenu_CapitalizeEachWord = New System.Windows.Forms.ToolStripMenuItem()
        Me.StripMenu_SentenceCase = New System.Windows.Forms.ToolStripMenuItem()
        Me.StripMenu_Lowercase = New System.Windows.Forms.ToolStripMenuItem()
        Me.StripMenu_UPPERCASE = New System.Windows.Forms.ToolStripMenuItem()
        Me.StripMenu_Numbers123 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Line_1 = New System.Windows.Forms.ToolStripSeparator()
        Me.StripMenu_AddBeforeName = New System.Windows.Forms.ToolStripMenuItem()
        Me.StripMenu_AddAfterName = New System.Windows.Forms.ToolStripMenuItem()
        Me.StripMenu_Replace = New System.Windows.Forms.ToolStripMenuItem()
        Me.Line_2 = New System.Windows.Forms.ToolStripSeparator()
        Me.StripMenu_ResetAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem28 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem29 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem31 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem33 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem34 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem35 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem36 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem37 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConvertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToPhoneMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToTabletMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToTVMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToGameMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToVideoMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToAudioMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.To3DMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToWebMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToDVDMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.SearchMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.FinalActionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinalAction_DoNothing = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinalAction_CloseApp = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinalAction_PlaySound = New System.Windows.Forms.ToolStripMenuItem()
        Me.FinalAction_Shutdown = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConversionPriorityToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConversionPriority_Highest = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConversionPriority_AboveNormal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConversionPriority_Normal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConversionPriority_BelowNormal = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContactSupportMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.EvlaRixMoreProductMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PreferencesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.FeedbackMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CheckForUpdatesMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ActivateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Out = New System.Windows.Forms.Panel()
        Me.Button_Output9 = New System.Windows.Forms.Button()
        Me.Button_Output8 = New System.Windows.Forms.Button()
        Me.Button_Output7 = New System.Windows.Forms.Button()
        Me.Button_Output6 = New System.Windows.Forms.Button()
        Me.Button_Output5 = New System.Windows.Forms.Button()
        Me.Button_Output4 = New System.Windows.Forms.Button()
        Me.Button_Output3 = New System.Windows.Forms.Button()
        Me.Button_Output2 = New System.Windows.Forms.Button()
        Me.Button_Output1 = New System.Windows.Forms.Button()
        Me.Panel_TopMenu = New System.Windows.Forms.Panel()
        Me.Button_Twitter = New System.Windows.Forms.Button()
        Me.Button_FaceBook = New System.Windows.Forms.Button()
        Me.Button_GPlus = New System.Windows.Forms.Button()
        Me.Button_CompanyLogo = New System.Windows.Forms.Button()
        Me.Panel_Progress = New System.Windows.Forms.Panel()
        Me.Label_TotalProgressPercent = New System.Windows.Forms.Label()
        Me.Label_ProgressTimeElapsed = New System.Windows.Forms.Label()
        Me.Label_ProgressMessage = New System.Windows.Forms.Label()
        Me.Panel_TotalProgressMain = New System.Windows.Forms.Panel()
        Me.Panel_TotalProgress = New System.Windows.Forms.Panel()
        Me.Panel_DragFile = New System.Windows.Forms.Panel()
        Me.Label_DragInstruction = New System.Windows.Forms.Label()
        Me.PictureBox_Training1 = New System.Windows.Forms.PictureBox()
        Me.Timer_CheckUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_CommandLine = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Progress = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip_Main = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenu_FileList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.StripMenu_Duplicate = New System.Windows.Forms.ToolStripMenuItem()
        Me.Line1 = New System.Windows.Forms.ToolStripSeparator()
        Me.StripMenu_Play = New System.Windows.Forms.ToolStripMenuItem()
        Me.StripMenu_Edit = New System.Windows.Forms.ToolStripMenuItem()
        Me.StripMenu_Rename = New System.Windows.Forms.ToolStripMenuItem()
        Me.Line2 = New System.Windows.Forms.ToolStripSeparator()
        Me.StripMenu_Remove = New System.Windows.Forms.ToolStripMenuItem()
        Me.Line4 = New System.Windows.Forms.ToolStripSeparator()
        Me.StripMenu_OpenFileLocation = New System.Windows.Forms.ToolStripMenuItem()
        Me.StripMenu_Properties = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer_RowPulse = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Elapsed = New System.Windows.Forms.Timer(Me.components)
        Me.Panel_Top = New System.Windows.Forms.Panel()
        Me.Button_AddDVD = New System.Windows.Forms.Button()
        Me.Button_AddMusic = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_AddPhoto = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button_AddFiles = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button_AddURL = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Button_Search = New System.Windows.Forms.Button()
        Me.Panel_Convert = New System.Windows.Forms.Panel()
        Me.Button_ConvertMore = New System.Windows.Forms.Button()
        Me.Button_Convert = New System.Windows.Forms.Button()
        Me.Button_Pause = New System.Windows.Forms.Button()
        Me.Panel_Bottom = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel_Output = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel_FileList = New System.Windows.Forms.Panel()
        Me.Panel_FileListMain = New System.Windows.Forms.Panel()
        Me.Panel_FileListMainInfo = New System.Windows.Forms.Panel()
        Me.Label_FileListTotal = New System.Windows.Forms.Label()
        Me.Button_FileListSetting = New System.Windows.Forms.Button()
        Me.Button_FileListRemoveAll = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.MenuStrip_Main.SuspendLayout()
        Me.Panel_Out.SuspendLayout()
        Me.Panel_TopMenu.SuspendLayout()
        Me.Panel_Progress.SuspendLayout()
        Me.Panel_TotalProgressMain.SuspendLayout()
        Me.Panel_DragFile.SuspendLayout()
        CType(Me.PictureBox_Training1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu_FileList.SuspendLayout()
        Me.Panel_Top.SuspendLayout()
        Me.Panel_Convert.SuspendLayout()
        Me.Panel_Bottom.SuspendLayout()
        Me.TableLayoutPanel_Output.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel_FileList.SuspendLayout()
        Me.Panel_FileListMain.SuspendLayout()
        Me.Panel_FileListMainInfo.SuspendLayout()
        Me.SuspendLayout()
        'MenuStrip_Main
        Me.MenuStrip_Main.BackColor = System.Drawing.Color.Black
        Me.MenuStrip_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ConvertToolStripMenuItem, Me.HelpToolStripMenuItem, Me.ActivateToolStripMenuItem})
        resources.ApplyResources(Me.MenuStrip_Main, "MenuStrip_Main")
        Me.MenuStrip_Main.Name = "MenuStrip_Main"
        'FileToolStripMenuItem
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddVideoMenu, Me.AddAudioMenu, Me.AddDVDMenu, Me.AddPhotoMenu, Me.AddURLMenu, Me.AddFolderMenu, Me.ToolStripSeparator1, Me.PropertiesMenu, Me.ToolStripSeparator2, Me.ExitMenu})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        resources.ApplyResources(Me.FileToolStripMenuItem, "FileToolStripMenuItem")
        'AddVideoMenu
        Me.AddVideoMenu.Name = "AddVideoMenu"
        resources.ApplyResources(Me.AddVideoMenu, "AddVideoMenu")
        'AddAudioMenu
        Me.AddAudioMenu.Name = "AddAudioMenu"
        resources.ApplyResources(Me.AddAudioMenu, "AddAudioMenu")
        'AddDVDMenu
        Me.AddDVDMenu.Name = "AddDVDMenu"
        resources.ApplyResources(Me.AddDVDMenu, "AddDVDMenu")
        'AddPhotoMenu
        Me.AddPhotoMenu.Name = "AddPhotoMenu"
        resources.ApplyResources(Me.AddPhotoMenu, "AddPhotoMenu")
        'AddURLMenu
        Me.AddURLMenu.Name = "AddURLMenu"
        resources.ApplyResources(Me.AddURLMenu, "AddURLMenu")
        'AddFolderMenu
        Me.AddFolderMenu.Name = "AddFolderMenu"
        resources.ApplyResources(Me.AddFolderMenu, "AddFolderMenu")
        'ToolStripSeparator1
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        'PropertiesMenu
        Me.PropertiesMenu.Name = "PropertiesMenu"
        resources.ApplyResources(Me.PropertiesMenu, "PropertiesMenu")
        'ToolStripSeparator2
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        'ExitMenu
        Me.ExitMenu.Name = "ExitMenu"
        resources.ApplyResources(Me.ExitMenu, "ExitMenu")
        'EditToolStripMenuItem
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PlayMenuItem, Me.EditMenuItem, Me.ToolStripSeparator13, Me.DuplicateMenuItem, Me.RemoveMenuItem, Me.RemoveAllMenuItem, Me.ToolStripSeparator14, Me.SelectAllMenuItem, Me.SelectNoneMenuItem, Me.ToolStripSeparator15, Me.RenameMenuItem, Me.StripMenu_RenameAll})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        resources.ApplyResources(Me.EditToolStripMenuItem, "EditToolStripMenuItem")
        'PlayMenuItem
        Me.PlayMenuItem.Name = "PlayMenuItem"
        Me.PlayMenuItem.Tag = "Play"
        resources.ApplyResources(Me.PlayMenuItem, "PlayMenuItem")
        'EditMenuItem
        Me.EditMenuItem.Name = "EditMenuItem"
        Me.EditMenuItem.Tag = "NewSlideShow"
        resources.ApplyResources(Me.EditMenuItem, "EditMenuItem")
        'ToolStripSeparator13
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        resources.ApplyResources(Me.ToolStripSeparator13, "ToolStripSeparator13")
        'DuplicateMenuItem
        Me.DuplicateMenuItem.Name = "DuplicateMenuItem"
        Me.DuplicateMenuItem.Tag = "SelectFirst"
        resources.ApplyResources(Me.DuplicateMenuItem, "DuplicateMenuItem")
        'RemoveMenuItem
        Me.RemoveMenuItem.Name = "RemoveMenuItem"
        Me.RemoveMenuItem.Tag = "Remove"
        resources.ApplyResources(Me.RemoveMenuItem, "RemoveMenuItem")
        'RemoveAllMenuItem
        Me.RemoveAllMenuItem.Name = "RemoveAllMenuItem"
        Me.RemoveAllMenuItem.Tag = "RemoveAll"
        resources.ApplyResources(Me.RemoveAllMenuItem, "RemoveAllMenuItem")
        'ToolStripSeparator14
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        resources.ApplyResources(Me.ToolStripSeparator14, "ToolStripSeparator14")
        'SelectAllMenuItem
        Me.SelectAllMenuItem.Name = "SelectAllMenuItem"
        Me.SelectAllMenuItem.Tag = "SelectAll"
        resources.ApplyResources(Me.SelectAllMenuItem, "SelectAllMenuItem")
        'SelectNoneMenuItem
        Me.SelectNoneMenuItem.Name = "SelectNoneMenuItem"
        Me.SelectNoneMenuItem.Tag = "SelectFinish"
        resources.ApplyResources(Me.SelectNoneMenuItem, "SelectNoneMenuItem")
        'ToolStripSeparator15
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        resources.ApplyResources(Me.ToolStripSeparator15, "ToolStripSeparator15")
        'RenameMenuItem
        Me.RenameMenuItem.Name = "RenameMenuItem"
        Me.RenameMenuItem.Tag = "SelectBoth"
        resources.ApplyResources(Me.RenameMenuItem, "RenameMenuItem")
        'StripMenu_RenameAll
        Me.StripMenu_RenameAll.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StripMenu_CapitalizeEachWord, Me.StripMenu_SentenceCase, Me.StripMenu_Lowercase, Me.StripMenu_UPPERCASE, Me.StripMenu_Numbers123, Me.Line_1, Me.StripMenu_AddBeforeName, Me.StripMenu_AddAfterName, Me.StripMenu_Replace, Me.Line_2, Me.StripMenu_ResetAll})
        Me.StripMenu_RenameAll.Name = "StripMenu_RenameAll"
        resources.ApplyResources(Me.StripMenu_RenameAll, "StripMenu_RenameAll")
        'StripMenu_CapitalizeEachWord
        Me.StripMenu_CapitalizeEachWord.Name = "StripMenu_CapitalizeEachWord"
        resources.ApplyResources(Me.StripMenu_CapitalizeEachWord, "StripMenu_CapitalizeEachWord")
        'StripMenu_SentenceCase
        Me.StripMenu_SentenceCase.Name = "StripMenu_SentenceCase"
        resources.ApplyResources(Me.StripMenu_SentenceCase, "StripMenu_SentenceCase")
        'StripMenu_Lowercase
        Me.StripMenu_Lowercase.Name = "StripMenu_Lowercase"
        resources.ApplyResources(Me.StripMenu_Lowercase, "StripMenu_Lowercase")
        'StripMenu_UPPERCASE
        Me.StripMenu_UPPERCASE.Name = "StripMenu_UPPERCASE"
        resources.ApplyResources(Me.StripMenu_UPPERCASE, "StripMenu_UPPERCASE")
        'StripMenu_Numbers123
        Me.StripMenu_Numbers123.Name = "StripMenu_Numbers123"
        resources.ApplyResources(Me.StripMenu_Numbers123, "StripMenu_Numbers123")
        'Line_1
        Me.Line_1.Name = "Line_1"
        resources.ApplyResources(Me.Line_1, "Line_1")
        'StripMenu_AddBeforeName
        Me.StripMenu_AddBeforeName.Name = "StripMenu_AddBeforeName"
        resources.ApplyResources(Me.StripMenu_AddBeforeName, "StripMenu_AddBeforeName")
        'StripMenu_AddAfterName
        Me.StripMenu_AddAfterName.Name = "StripMenu_AddAfterName"
        resources.ApplyResources(Me.StripMenu_AddAfterName, "StripMenu_AddAfterName")
        'StripMenu_Replace
        Me.StripMenu_Replace.Name = "StripMenu_Replace"
        resources.ApplyResources(Me.StripMenu_Replace, "StripMenu_Replace")
        'Line_2
        Me.Line_2.Name = "Line_2"
        resources.ApplyResources(Me.Line_2, "Line_2")
        'StripMenu_ResetAll
        Me.StripMenu_ResetAll.Name = "StripMenu_ResetAll"
        resources.ApplyResources(Me.StripMenu_ResetAll, "StripMenu_ResetAll")
        'ToolStripMenuItem1
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        'ToolStripMenuItem2
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        'ToolStripMenuItem3
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        'ToolStripMenuItem4
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        'ToolStripMenuItem5
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        'ToolStripMenuItem6
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        resources.ApplyResources(Me.ToolStripMenuItem6, "ToolStripMenuItem6")
        'ToolStripSeparator6
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        'ToolStripMenuItem7
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        resources.ApplyResources(Me.ToolStripMenuItem7, "ToolStripMenuItem7")
        'ToolStripSeparator7
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        'ToolStripMenuItem8
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        resources.ApplyResources(Me.ToolStripMenuItem8, "ToolStripMenuItem8")
        'ToolStripMenuItem9
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        resources.ApplyResources(Me.ToolStripMenuItem9, "ToolStripMenuItem9")
        'ToolStripMenuItem10
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        resources.ApplyResources(Me.ToolStripMenuItem10, "ToolStripMenuItem10")
        'ToolStripMenuItem11
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        resources.ApplyResources(Me.ToolStripMenuItem11, "ToolStripMenuItem11")
        'ToolStripMenuItem12
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        resources.ApplyResources(Me.ToolStripMenuItem12, "ToolStripMenuItem12")
        'ToolStripMenuItem13
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        resources.ApplyResources(Me.ToolStripMenuItem13, "ToolStripMenuItem13")
        'ToolStripMenuItem14
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        resources.ApplyResources(Me.ToolStripMenuItem14, "ToolStripMenuItem14")
        'ToolStripMenuItem15
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        resources.ApplyResources(Me.ToolStripMenuItem15, "ToolStripMenuItem15")
        'ToolStripMenuItem16
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        resources.ApplyResources(Me.ToolStripMenuItem16, "ToolStripMenuItem16")
        'ToolStripMenuItem17
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        resources.ApplyResources(Me.ToolStripMenuItem17, "ToolStripMenuItem17")
        'ToolStripMenuItem18
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        resources.ApplyResources(Me.ToolStripMenuItem18, "ToolStripMenuItem18")
        'ToolStripSeparator8
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        'ToolStripMenuItem19
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        resources.ApplyResources(Me.ToolStripMenuItem19, "ToolStripMenuItem19")
        'ToolStripSeparator9
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        'ToolStripMenuItem20
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        resources.ApplyResources(Me.ToolStripMenuItem20, "ToolStripMenuItem20")
        'ToolStripMenuItem21
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        resources.ApplyResources(Me.ToolStripMenuItem21, "ToolStripMenuItem21")
        'ToolStripMenuItem22
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        resources.ApplyResources(Me.ToolStripMenuItem22, "ToolStripMenuItem22")
        'ToolStripMenuItem23
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        resources.ApplyResources(Me.ToolStripMenuItem23, "ToolStripMenuItem23")
        'ToolStripMenuItem24
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        resources.ApplyResources(Me.ToolStripMenuItem24, "ToolStripMenuItem24")
        'ToolStripMenuItem25
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        resources.ApplyResources(Me.ToolStripMenuItem25, "ToolStripMenuItem25")
        'ToolStripMenuItem26
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        resources.ApplyResources(Me.ToolStripMenuItem26, "ToolStripMenuItem26")
        'ToolStripMenuItem27
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        resources.ApplyResources(Me.ToolStripMenuItem27, "ToolStripMenuItem27")
        'ToolStripMenuItem28
        Me.ToolStripMenuItem28.Name = "ToolStripMenuItem28"
        resources.ApplyResources(Me.ToolStripMenuItem28, "ToolStripMenuItem28")
        'ToolStripMenuItem29
        Me.ToolStripMenuItem29.Name = "ToolStripMenuItem29"
        resources.ApplyResources(Me.ToolStripMenuItem29, "ToolStripMenuItem29")
        'ToolStripMenuItem30
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        resources.ApplyResources(Me.ToolStripMenuItem30, "ToolStripMenuItem30")
        'ToolStripMenuItem31
        Me.ToolStripMenuItem31.Name = "ToolStripMenuItem31"
        resources.ApplyResources(Me.ToolStripMenuItem31, "ToolStripMenuItem31")
        'ToolStripSeparator10
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        'ToolStripMenuItem32
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        resources.ApplyResources(Me.ToolStripMenuItem32, "ToolStripMenuItem32")
        'ToolStripMenuItem33
        Me.ToolStripMenuItem33.Name = "ToolStripMenuItem33"
        resources.ApplyResources(Me.ToolStripMenuItem33, "ToolStripMenuItem33")
        'ToolStripSeparator11
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        resources.ApplyResources(Me.ToolStripSeparator11, "ToolStripSeparator11")
        'ToolStripMenuItem34
        Me.ToolStripMenuItem34.Name = "ToolStripMenuItem34"
        resources.ApplyResources(Me.ToolStripMenuItem34, "ToolStripMenuItem34")
        'ToolStripSeparator12
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        resources.ApplyResources(Me.ToolStripSeparator12, "ToolStripSeparator12")
        'ToolStripMenuItem35
        Me.ToolStripMenuItem35.Name = "ToolStripMenuItem35"
        resources.ApplyResources(Me.ToolStripMenuItem35, "ToolStripMenuItem35")
        'ToolStripMenuItem36
        Me.ToolStripMenuItem36.Name = "ToolStripMenuItem36"
        resources.ApplyResources(Me.ToolStripMenuItem36, "ToolStripMenuItem36")
        'ToolStripMenuItem37
        Me.ToolStripMenuItem37.Name = "ToolStripMenuItem37"
        resources.ApplyResources(Me.ToolStripMenuItem37, "ToolStripMenuItem37")
        'ConvertToolStripMenuItem
        Me.ConvertToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToPhoneMenu, Me.ToTabletMenu, Me.ToTVMenu, Me.ToGameMenu, Me.ToVideoMenu, Me.ToAudioMenu, Me.To3DMenu, Me.ToWebMenu, Me.ToDVDMenu, Me.ToolStripSeparator5, Me.SearchMenu, Me.ToolStripSeparator3, Me.FinalActionToolStripMenuItem, Me.ConversionPriorityToolStripMenuItem})
        Me.ConvertToolStripMenuItem.Name = "ConvertToolStripMenuItem"
        resources.ApplyResources(Me.ConvertToolStripMenuItem, "ConvertToolStripMenuItem")
        'ToPhoneMenu
        Me.ToPhoneMenu.Name = "ToPhoneMenu"
        resources.ApplyResources(Me.ToPhoneMenu, "ToPhoneMenu")
        'ToTabletMenu
        Me.ToTabletMenu.Name = "ToTabletMenu"
        resources.ApplyResources(Me.ToTabletMenu, "ToTabletMenu")
        'ToTVMenu
        Me.ToTVMenu.Name = "ToTVMenu"
        resources.ApplyResources(Me.ToTVMenu, "ToTVMenu")
        'ToGameMenu
        Me.ToGameMenu.Name = "ToGameMenu"
        resources.ApplyResources(Me.ToGameMenu, "ToGameMenu")
        'ToVideoMenu
        Me.ToVideoMenu.Name = "ToVideoMenu"
        resources.ApplyResources(Me.ToVideoMenu, "ToVideoMenu")
        'ToAudioMenu
        Me.ToAudioMenu.Name = "ToAudioMenu"
        resources.ApplyResources(Me.ToAudioMenu, "ToAudioMenu")
        'To3DMenu
        Me.To3DMenu.Name = "To3DMenu"
        resources.ApplyResources(Me.To3DMenu, "To3DMenu")
        'ToWebMenu
        Me.ToWebMenu.Name = "ToWebMenu"
        resources.ApplyResources(Me.ToWebMenu, "ToWebMenu")
        'ToDVDMenu
        Me.ToDVDMenu.Name = "ToDVDMenu"
        resources.ApplyResources(Me.ToDVDMenu, "ToDVDMenu")
        'ToolStripSeparator5
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        'SearchMenu
        Me.SearchMenu.Name = "SearchMenu"
        resources.ApplyResources(Me.SearchMenu, "SearchMenu")
        'ToolStripSeparator3
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        'FinalActionToolStripMenuItem
        Me.FinalActionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FinalAction_DoNothing, Me.FinalAction_CloseApp, Me.FinalAction_PlaySound, Me.FinalAction_Shutdown})
        Me.FinalActionToolStripMenuItem.Name = "FinalActionToolStripMenuItem"
        resources.ApplyResources(Me.FinalActionToolStripMenuItem, "FinalActionToolStripMenuItem")
        'FinalAction_DoNothing
        Me.FinalAction_DoNothing.Checked = True
        Me.FinalAction_DoNothing.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FinalAction_DoNothing.Name = "FinalAction_DoNothing"
        resources.ApplyResources(Me.FinalAction_DoNothing, "FinalAction_DoNothing")
        'FinalAction_CloseApp
        Me.FinalAction_CloseApp.Name = "FinalAction_CloseApp"
        resources.ApplyResources(Me.FinalAction_CloseApp, "FinalAction_CloseApp")
        'FinalAction_PlaySound
        Me.FinalAction_PlaySound.Name = "FinalAction_PlaySound"
        resources.ApplyResources(Me.FinalAction_PlaySound, "FinalAction_PlaySound")
        'FinalAction_Shutdown
        Me.FinalAction_Shutdown.Name = "FinalAction_Shutdown"
        resources.ApplyResources(Me.FinalAction_Shutdown, "FinalAction_Shutdown")
        'ConversionPriorityToolStripMenuItem
        Me.ConversionPriorityToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConversionPriority_Highest, Me.ConversionPriority_AboveNormal, Me.ConversionPriority_Normal, Me.ConversionPriority_BelowNormal})
        Me.ConversionPriorityToolStripMenuItem.Name = "ConversionPriorityToolStripMenuItem"
        resources.ApplyResources(Me.ConversionPriorityToolStripMenuItem, "ConversionPriorityToolStripMenuItem")
        'ConversionPriority_Highest
        Me.ConversionPriority_Highest.Name = "ConversionPriority_Highest"
        resources.ApplyResources(Me.ConversionPriority_Highest, "ConversionPriority_Highest")
        'ConversionPriority_AboveNormal
        Me.ConversionPriority_AboveNormal.Name = "ConversionPriority_AboveNormal"
        resources.ApplyResources(Me.ConversionPriority_AboveNormal, "ConversionPriority_AboveNormal")
        'ConversionPriority_Normal
        Me.ConversionPriority_Normal.Checked = True
        Me.ConversionPriority_Normal.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ConversionPriority_Normal.Name = "ConversionPriority_Normal"
        resources.ApplyResources(Me.ConversionPriority_Normal, "ConversionPriority_Normal")
        'ConversionPriority_BelowNormal
        Me.ConversionPriority_BelowNormal.Name = "ConversionPriority_BelowNormal"
        resources.ApplyResources(Me.ConversionPriority_BelowNormal, "ConversionPriority_BelowNormal")
        'HelpToolStripMenuItem
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpMenu, Me.ContactSupportMenu, Me.EvlaRixMoreProductMenu, Me.HelpMenuSeparator1, Me.PreferencesMenu, Me.HelpMenuSeparator3, Me.FeedbackMenu, Me.ToolStripSeparator4, Me.CheckForUpdatesMenu, Me.AboutMenu})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        resources.ApplyResources(Me.HelpToolStripMenuItem, "HelpToolStripMenuItem")
        'HelpMenu
        Me.HelpMenu.Name = "HelpMenu"
        resources.ApplyResources(Me.HelpMenu, "HelpMenu")
        'ContactSupportMenu
        Me.ContactSupportMenu.Name = "ContactSupportMenu"
        resources.ApplyResources(Me.ContactSupportMenu, "ContactSupportMenu")
        'EvlaRixMoreProductMenu
        Me.EvlaRixMoreProductMenu.Name = "EvlaRixMoreProductMenu"
        resources.ApplyResources(Me.EvlaRixMoreProductMenu, "EvlaRixMoreProductMenu")
        'HelpMenuSeparator1
        Me.HelpMenuSeparator1.Name = "HelpMenuSeparator1"
        resources.ApplyResources(Me.HelpMenuSeparator1, "HelpMenuSeparator1")
        'PreferencesMenu
        Me.PreferencesMenu.Name = "PreferencesMenu"
        resources.ApplyResources(Me.PreferencesMenu, "PreferencesMenu")
        'HelpMenuSeparator3
        Me.HelpMenuSeparator3.Name = "HelpMenuSeparator3"
        resources.ApplyResources(Me.HelpMenuSeparator3, "HelpMenuSeparator3")
        'FeedbackMenu
        Me.FeedbackMenu.Name = "FeedbackMenu"
        resources.ApplyResources(Me.FeedbackMenu, "FeedbackMenu")
        'ToolStripSeparator4
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        'CheckForUpdatesMenu
        Me.CheckForUpdatesMenu.Name = "CheckForUpdatesMenu"
        resources.ApplyResources(Me.CheckForUpdatesMenu, "CheckForUpdatesMenu")
        'AboutMenu
        Me.AboutMenu.Name = "AboutMenu"
        resources.ApplyResources(Me.AboutMenu, "AboutMenu")
        'ActivateToolStripMenuItem
        Me.ActivateToolStripMenuItem.Name = "ActivateToolStripMenuItem"
        resources.ApplyResources(Me.ActivateToolStripMenuItem, "ActivateToolStripMenuItem")
        'Panel_Out
        Me.Panel_Out.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Out.Controls.Add(Me.TableLayoutPanel_Output)
        resources.ApplyResources(Me.Panel_Out, "Panel_Out")
        Me.Panel_Out.Name = "Panel_Out"
        'Button_Output9
        Me.Button_Output9.AutoEllipsis = True
        Me.Button_Output9.BackColor = System.Drawing.Color.Black
        Me.Button_Output9.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_Output9, "Button_Output9")
        Me.Button_Output9.ForeColor = System.Drawing.Color.White
        Me.Button_Output9.Image = My.Resources.Resources.out_3d
        Me.Button_Output9.Name = "Button_Output9"
        Me.Button_Output9.UseVisualStyleBackColor = True
        'Button_Output8
        Me.Button_Output8.AutoEllipsis = True
        Me.Button_Output8.BackColor = System.Drawing.Color.Black
        Me.Button_Output8.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_Output8, "Button_Output8")
        Me.Button_Output8.ForeColor = System.Drawing.Color.White
        Me.Button_Output8.Image = My.Resources.Resources.out_disc
        Me.Button_Output8.Name = "Button_Output8"
        Me.Button_Output8.UseVisualStyleBackColor = True
        'Button_Output7
        Me.Button_Output7.AutoEllipsis = True
        Me.Button_Output7.BackColor = System.Drawing.Color.Black
        Me.Button_Output7.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_Output7, "Button_Output7")
        Me.Button_Output7.ForeColor = System.Drawing.Color.White
        Me.Button_Output7.Image = My.Resources.Resources.out_web
        Me.Button_Output7.Name = "Button_Output7"
        Me.Button_Output7.UseVisualStyleBackColor = True
        'Button_Output6
        Me.Button_Output6.AutoEllipsis = True
        Me.Button_Output6.BackColor = System.Drawing.Color.Black
        Me.Button_Output6.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_Output6, "Button_Output6")
        Me.Button_Output6.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Button_Output6.ForeColor = System.Drawing.Color.White
        Me.Button_Output6.Image = My.Resources.Resources.out_audio
        Me.Button_Output6.Name = "Button_Output6"
        Me.Button_Output6.UseVisualStyleBackColor = True
        'Button_Output5
        Me.Button_Output5.AutoEllipsis = True
        Me.Button_Output5.BackColor = System.Drawing.Color.Black
        Me.Button_Output5.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_Output5, "Button_Output5")
        Me.Button_Output5.ForeColor = System.Drawing.Color.White
        Me.Button_Output5.Image = My.Resources.Resources.out_video
        Me.Button_Output5.Name = "Button_Output5"
        Me.Button_Output5.UseVisualStyleBackColor = True
        'Button_Output4
        Me.Button_Output4.AutoEllipsis = True
        Me.Button_Output4.BackColor = System.Drawing.Color.Black
        Me.Button_Output4.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_Output4, "Button_Output4")
        Me.Button_Output4.ForeColor = System.Drawing.Color.White
        Me.Button_Output4.Image = My.Resources.Resources.out_game
        Me.Button_Output4.Name = "Button_Output4"
        Me.Button_Output4.UseVisualStyleBackColor = True
        'Button_Output3
        Me.Button_Output3.AutoEllipsis = True
        Me.Button_Output3.BackColor = System.Drawing.Color.Black
        Me.Button_Output3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_Output3, "Button_Output3")
        Me.Button_Output3.ForeColor = System.Drawing.Color.White
        Me.Button_Output3.Image = My.Resources.Resources.out_tv
        Me.Button_Output3.Name = "Button_Output3"
        Me.Button_Output3.UseVisualStyleBackColor = True
        'Button_Output2
        Me.Button_Output2.AutoEllipsis = True
        Me.Button_Output2.BackColor = System.Drawing.Color.Black
        Me.Button_Output2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_Output2, "Button_Output2")
        Me.Button_Output2.ForeColor = System.Drawing.Color.White
        Me.Button_Output2.Image = My.Resources.Resources.out_tablet
        Me.Button_Output2.Name = "Button_Output2"
        Me.Button_Output2.UseVisualStyleBackColor = True
        'Button_Output1
        Me.Button_Output1.AutoEllipsis = True
        Me.Button_Output1.BackColor = System.Drawing.Color.Black
        Me.Button_Output1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_Output1, "Button_Output1")
        Me.Button_Output1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.White
        Me.Button_Output1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.White
        Me.Button_Output1.ForeColor = System.Drawing.Color.White
        Me.Button_Output1.Image = My.Resources.Resources.out_phone
        Me.Button_Output1.Name = "Button_Output1"
        Me.Button_Output1.UseVisualStyleBackColor = True
        'Panel_TopMenu
        Me.Panel_TopMenu.Controls.Add(Me.Button_CompanyLogo)
        Me.Panel_TopMenu.Controls.Add(Me.Button_GPlus)
        Me.Panel_TopMenu.Controls.Add(Me.Button_Twitter)
        Me.Panel_TopMenu.Controls.Add(Me.Button_FaceBook)
        resources.ApplyResources(Me.Panel_TopMenu, "Panel_TopMenu")
        Me.Panel_TopMenu.Name = "Panel_TopMenu"
        'Button_Twitter
        resources.ApplyResources(Me.Button_Twitter, "Button_Twitter")
        Me.Button_Twitter.BackColor = System.Drawing.Color.LimeGreen
        Me.Button_Twitter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Twitter.FlatAppearance.BorderSize = 0
        Me.Button_Twitter.Image = My.Resources.Resources.social_twitter
        Me.Button_Twitter.Name = "Button_Twitter"
        Me.ToolTip_Main.SetToolTip(Me.Button_Twitter, resources.GetString("Button_Twitter.ToolTip"))
        Me.Button_Twitter.UseVisualStyleBackColor = False
        'Button_FaceBook
        resources.ApplyResources(Me.Button_FaceBook, "Button_FaceBook")
        Me.Button_FaceBook.BackColor = System.Drawing.Color.LimeGreen
        Me.Button_FaceBook.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_FaceBook.FlatAppearance.BorderSize = 0
        Me.Button_FaceBook.Image = My.Resources.Resources.social_facebook
        Me.Button_FaceBook.Name = "Button_FaceBook"
        Me.ToolTip_Main.SetToolTip(Me.Button_FaceBook, resources.GetString("Button_FaceBook.ToolTip"))
        Me.Button_FaceBook.UseVisualStyleBackColor = False
        'Button_GPlus
        resources.ApplyResources(Me.Button_GPlus, "Button_GPlus")
        Me.Button_GPlus.BackColor = System.Drawing.Color.LimeGreen
        Me.Button_GPlus.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_GPlus.FlatAppearance.BorderSize = 0
        Me.Button_GPlus.Image = My.Resources.Resources.social_googleplus
        Me.Button_GPlus.Name = "Button_GPlus"
        Me.ToolTip_Main.SetToolTip(Me.Button_GPlus, resources.GetString("Button_GPlus.ToolTip"))
        Me.Button_GPlus.UseVisualStyleBackColor = False
        'Button_CompanyLogo
        resources.ApplyResources(Me.Button_CompanyLogo, "Button_CompanyLogo")
        Me.Button_CompanyLogo.BackColor = System.Drawing.Color.Transparent
        Me.Button_CompanyLogo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_CompanyLogo.FlatAppearance.BorderSize = 0
        Me.Button_CompanyLogo.Image = My.Resources.Resources.company_logo
        Me.Button_CompanyLogo.Name = "Button_CompanyLogo"
        Me.ToolTip_Main.SetToolTip(Me.Button_CompanyLogo, resources.GetString("Button_CompanyLogo.ToolTip"))
        Me.Button_CompanyLogo.UseVisualStyleBackColor = False
        'Panel_Progress
        Me.Panel_Progress.BackColor = System.Drawing.Color.Black
        Me.Panel_Progress.Controls.Add(Me.Label_TotalProgressPercent)
        Me.Panel_Progress.Controls.Add(Me.Label_ProgressTimeElapsed)
        Me.Panel_Progress.Controls.Add(Me.Label_ProgressMessage)
        Me.Panel_Progress.Controls.Add(Me.Panel_TotalProgressMain)
        resources.ApplyResources(Me.Panel_Progress, "Panel_Progress")
        Me.Panel_Progress.Name = "Panel_Progress"
        'Label_TotalProgressPercent
        Me.Label_TotalProgressPercent.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label_TotalProgressPercent, "Label_TotalProgressPercent")
        Me.Label_TotalProgressPercent.ForeColor = System.Drawing.Color.White
        Me.Label_TotalProgressPercent.Name = "Label_TotalProgressPercent"
        'Label_ProgressTimeElapsed
        Me.Label_ProgressTimeElapsed.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label_ProgressTimeElapsed, "Label_ProgressTimeElapsed")
        Me.Label_ProgressTimeElapsed.ForeColor = System.Drawing.Color.White
        Me.Label_ProgressTimeElapsed.Name = "Label_ProgressTimeElapsed"
        'Label_ProgressMessage
        resources.ApplyResources(Me.Label_ProgressMessage, "Label_ProgressMessage")
        Me.Label_ProgressMessage.BackColor = System.Drawing.Color.Transparent
        Me.Label_ProgressMessage.ForeColor = System.Drawing.Color.White
        Me.Label_ProgressMessage.Name = "Label_ProgressMessage"
        'Panel_TotalProgressMain
        Me.Panel_TotalProgressMain.BackColor = System.Drawing.Color.Transparent
        Me.Panel_TotalProgressMain.Controls.Add(Me.Panel_TotalProgress)
        resources.ApplyResources(Me.Panel_TotalProgressMain, "Panel_TotalProgressMain")
        Me.Panel_TotalProgressMain.Name = "Panel_TotalProgressMain"
        'Panel_TotalProgress
        Me.Panel_TotalProgress.BackColor = System.Drawing.Color.DodgerBlue
        resources.ApplyResources(Me.Panel_TotalProgress, "Panel_TotalProgress")
        Me.Panel_TotalProgress.Name = "Panel_TotalProgress"
        'Panel_DragFile
        resources.ApplyResources(Me.Panel_DragFile, "Panel_DragFile")
        Me.Panel_DragFile.Controls.Add(Me.Label_DragInstruction)
        Me.Panel_DragFile.Name = "Panel_DragFile"
        'Label_DragInstruction
        Me.Label_DragInstruction.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label_DragInstruction, "Label_DragInstruction")
        Me.Label_DragInstruction.ForeColor = System.Drawing.Color.White
        Me.Label_DragInstruction.Image = My.Resources.Resources.dragfilehere
        Me.Label_DragInstruction.Name = "Label_DragInstruction"
        'PictureBox_Training1
        Me.PictureBox_Training1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.PictureBox_Training1, "PictureBox_Training1")
        Me.PictureBox_Training1.Image = My.Resources.Resources.training1
        Me.PictureBox_Training1.Name = "PictureBox_Training1"
        Me.PictureBox_Training1.TabStop = False
        'Timer_CheckUpdate
        Me.Timer_CheckUpdate.Interval = 1500
        'Timer_CommandLine
        Me.Timer_CommandLine.Interval = 1000
        'Timer_Progress
        Me.Timer_Progress.Interval = 350
        'ContextMenu_FileList
        Me.ContextMenu_FileList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StripMenu_Duplicate, Me.Line1, Me.StripMenu_Play, Me.StripMenu_Edit, Me.StripMenu_Rename, Me.Line2, Me.StripMenu_Remove, Me.Line4, Me.StripMenu_OpenFileLocation, Me.StripMenu_Properties})
        Me.ContextMenu_FileList.Name = "ContextMenu_FileList"
        resources.ApplyResources(Me.ContextMenu_FileList, "ContextMenu_FileList")
        'StripMenu_Duplicate
        Me.StripMenu_Duplicate.Name = "StripMenu_Duplicate"
        Me.StripMenu_Duplicate.Tag = "Mode_MenuItem"
        resources.ApplyResources(Me.StripMenu_Duplicate, "StripMenu_Duplicate")
        'Line1
        Me.Line1.Name = "Line1"
        resources.ApplyResources(Me.Line1, "Line1")
        'StripMenu_Play
        Me.StripMenu_Play.Name = "StripMenu_Play"
        Me.StripMenu_Play.Tag = "Play"
        resources.ApplyResources(Me.StripMenu_Play, "StripMenu_Play")
        'StripMenu_Edit
        Me.StripMenu_Edit.Name = "StripMenu_Edit"
        Me.StripMenu_Edit.Tag = "NewSlideShow"
        resources.ApplyResources(Me.StripMenu_Edit, "StripMenu_Edit")
        'StripMenu_Rename
        Me.StripMenu_Rename.Name = "StripMenu_Rename"
        Me.StripMenu_Rename.Tag = "SelectBoth"
        resources.ApplyResources(Me.StripMenu_Rename, "StripMenu_Rename")
        'Line2
        Me.Line2.Name = "Line2"
        resources.ApplyResources(Me.Line2, "Line2")
        'StripMenu_Remove
        Me.StripMenu_Remove.Name = "StripMenu_Remove"
        Me.StripMenu_Remove.Tag = "Remove"
        resources.ApplyResources(Me.StripMenu_Remove, "StripMenu_Remove")
        'Line4
        Me.Line4.Name = "Line4"
        resources.ApplyResources(Me.Line4, "Line4")
        'StripMenu_OpenFileLocation
        Me.StripMenu_OpenFileLocation.Name = "StripMenu_OpenFileLocation"
        Me.StripMenu_OpenFileLocation.Tag = "SelectLast"
        resources.ApplyResources(Me.StripMenu_OpenFileLocation, "StripMenu_OpenFileLocation")
        'StripMenu_Properties
        Me.StripMenu_Properties.Name = "StripMenu_Properties"
        Me.StripMenu_Properties.Tag = "ShowInfo"
        resources.ApplyResources(Me.StripMenu_Properties, "StripMenu_Properties")
        'Timer_RowPulse
        Me.Timer_RowPulse.Interval = 50
        'Timer_Elapsed
        Me.Timer_Elapsed.Interval = 1000
        'Panel_Top
        Me.Panel_Top.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Top.Controls.Add(Me.Button_AddDVD)
        Me.Panel_Top.Controls.Add(Me.Button_AddPhoto)
        Me.Panel_Top.Controls.Add(Me.Panel3)
        Me.Panel_Top.Controls.Add(Me.Panel2)
        Me.Panel_Top.Controls.Add(Me.Button_AddURL)
        Me.Panel_Top.Controls.Add(Me.Panel4)
        Me.Panel_Top.Controls.Add(Me.Button_AddMusic)
        Me.Panel_Top.Controls.Add(Me.Panel1)
        Me.Panel_Top.Controls.Add(Me.Panel_TopMenu)
        Me.Panel_Top.Controls.Add(Me.Button_AddFiles)
        resources.ApplyResources(Me.Panel_Top, "Panel_Top")
        Me.Panel_Top.Name = "Panel_Top"
        'Button_AddDVD
        resources.ApplyResources(Me.Button_AddDVD, "Button_AddDVD")
        Me.Button_AddDVD.BackColor = System.Drawing.Color.Black
        Me.Button_AddDVD.ForeColor = System.Drawing.Color.White
        Me.Button_AddDVD.Image = My.Resources.Resources.add_dvd
        Me.Button_AddDVD.Name = "Button_AddDVD"
        Me.Button_AddDVD.UseVisualStyleBackColor = True
        'Button_AddMusic
        resources.ApplyResources(Me.Button_AddMusic, "Button_AddMusic")
        Me.Button_AddMusic.BackColor = System.Drawing.Color.Black
        Me.Button_AddMusic.ForeColor = System.Drawing.Color.White
        Me.Button_AddMusic.Image = My.Resources.Resources.add_music
        Me.Button_AddMusic.Name = "Button_AddMusic"
        Me.Button_AddMusic.UseVisualStyleBackColor = True
        'Panel1
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        'Button_AddPhoto
        resources.ApplyResources(Me.Button_AddPhoto, "Button_AddPhoto")
        Me.Button_AddPhoto.BackColor = System.Drawing.Color.Black
        Me.Button_AddPhoto.ForeColor = System.Drawing.Color.White
        Me.Button_AddPhoto.Image = My.Resources.Resources.add_photo
        Me.Button_AddPhoto.Name = "Button_AddPhoto"
        Me.Button_AddPhoto.UseVisualStyleBackColor = True
        'Panel3
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        'Button_AddFiles
        resources.ApplyResources(Me.Button_AddFiles, "Button_AddFiles")
        Me.Button_AddFiles.BackColor = System.Drawing.Color.Black
        Me.Button_AddFiles.ForeColor = System.Drawing.Color.White
        Me.Button_AddFiles.Image = My.Resources.Resources.add_file
        Me.Button_AddFiles.Name = "Button_AddFiles"
        Me.Button_AddFiles.UseVisualStyleBackColor = True
        'Panel2
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        'Button_AddURL
        resources.ApplyResources(Me.Button_AddURL, "Button_AddURL")
        Me.Button_AddURL.BackColor = System.Drawing.Color.Black
        Me.Button_AddURL.ForeColor = System.Drawing.Color.White
        Me.Button_AddURL.Image = My.Resources.Resources.add_url
        Me.Button_AddURL.Name = "Button_AddURL"
        Me.Button_AddURL.UseVisualStyleBackColor = True
        'Panel4
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        'Button_Search
        Me.Button_Search.AutoEllipsis = True
        Me.Button_Search.BackColor = System.Drawing.Color.Black
        Me.Button_Search.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_Search, "Button_Search")
        Me.Button_Search.ForeColor = System.Drawing.Color.White
        Me.Button_Search.Image = My.Resources.Resources.out_search
        Me.Button_Search.Name = "Button_Search"
        Me.Button_Search.UseVisualStyleBackColor = True
        'Panel_Convert
        Me.Panel_Convert.Controls.Add(Me.Button_Pause)
        Me.Panel_Convert.Controls.Add(Me.Button_ConvertMore)
        Me.Panel_Convert.Controls.Add(Me.Button_Convert)
        resources.ApplyResources(Me.Panel_Convert, "Panel_Convert")
        Me.Panel_Convert.Name = "Panel_Convert"
        'Button_ConvertMore
        Me.Button_ConvertMore.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Button_ConvertMore, "Button_ConvertMore")
        Me.Button_ConvertMore.ForeColor = System.Drawing.Color.White
        Me.Button_ConvertMore.Image = My.Resources.Resources.out_more
        Me.Button_ConvertMore.Name = "Button_ConvertMore"
        Me.Button_ConvertMore.UseVisualStyleBackColor = True
        'Button_Convert
        Me.Button_Convert.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Button_Convert, "Button_Convert")
        Me.Button_Convert.ForeColor = System.Drawing.Color.White
        Me.Button_Convert.Image = My.Resources.Resources.out_stop
        Me.Button_Convert.Name = "Button_Convert"
        Me.Button_Convert.UseVisualStyleBackColor = True
        'Button_Pause
        Me.Button_Pause.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.Button_Pause, "Button_Pause")
        Me.Button_Pause.ForeColor = System.Drawing.Color.White
        Me.Button_Pause.Image = My.Resources.Resources.out_pause
        Me.Button_Pause.Name = "Button_Pause"
        Me.Button_Pause.UseVisualStyleBackColor = True
        'Panel_Bottom
        Me.Panel_Bottom.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Bottom.Controls.Add(Me.TableLayoutPanel1)
        resources.ApplyResources(Me.Panel_Bottom, "Panel_Bottom")
        Me.Panel_Bottom.Name = "Panel_Bottom"
        'TableLayoutPanel_Output
        resources.ApplyResources(Me.TableLayoutPanel_Output, "TableLayoutPanel_Output")
        Me.TableLayoutPanel_Output.Controls.Add(Me.Button_Output7, 7, 0)
        Me.TableLayoutPanel_Output.Controls.Add(Me.Button_Search, 9, 0)
        Me.TableLayoutPanel_Output.Controls.Add(Me.Button_Output4, 3, 0)
        Me.TableLayoutPanel_Output.Controls.Add(Me.Button_Output3, 2, 0)
        Me.TableLayoutPanel_Output.Controls.Add(Me.Button_Output5, 4, 0)
        Me.TableLayoutPanel_Output.Controls.Add(Me.Button_Output6, 5, 0)
        Me.TableLayoutPanel_Output.Controls.Add(Me.Button_Output8, 8, 0)
        Me.TableLayoutPanel_Output.Controls.Add(Me.Button_Output9, 6, 0)
        Me.TableLayoutPanel_Output.Controls.Add(Me.Button_Output2, 1, 0)
        Me.TableLayoutPanel_Output.Controls.Add(Me.Button_Output1, 0, 0)
        Me.TableLayoutPanel_Output.Name = "TableLayoutPanel_Output"
        'Panel_FileList
        Me.Panel_FileList.BackColor = System.Drawing.Color.Transparent
        Me.Panel_FileList.Controls.Add(Me.Panel_FileListMain)
        Me.Panel_FileList.Controls.Add(Me.Panel_FileListMainInfo)
        resources.ApplyResources(Me.Panel_FileList, "Panel_FileList")
        Me.Panel_FileList.Name = "Panel_FileList"
        'Panel_FileListMain
        resources.ApplyResources(Me.Panel_FileListMain, "Panel_FileListMain")
        Me.Panel_FileListMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel_FileListMain.Controls.Add(Me.Panel_DragFile)
        Me.Panel_FileListMain.Controls.Add(Me.PictureBox_Training1)
        Me.Panel_FileListMain.Name = "Panel_FileListMain"
        'Panel_FileListMainInfo
        Me.Panel_FileListMainInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.Panel_FileListMainInfo.Controls.Add(Me.Panel_Progress)
        Me.Panel_FileListMainInfo.Controls.Add(Me.Button_FileListSetting)
        Me.Panel_FileListMainInfo.Controls.Add(Me.Label_FileListTotal)
        Me.Panel_FileListMainInfo.Controls.Add(Me.Button_FileListRemoveAll)
        resources.ApplyResources(Me.Panel_FileListMainInfo, "Panel_FileListMainInfo")
        Me.Panel_FileListMainInfo.Name = "Panel_FileListMainInfo"
        'Label_FileListTotal
        Me.Label_FileListTotal.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label_FileListTotal, "Label_FileListTotal")
        Me.Label_FileListTotal.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label_FileListTotal.Name = "Label_FileListTotal"
        'Button_FileListSetting
        Me.Button_FileListSetting.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_FileListSetting, "Button_FileListSetting")
        Me.Button_FileListSetting.FlatAppearance.BorderSize = 0
        Me.Button_FileListSetting.Image = My.Resources.Resources.filelist_renameall
        Me.Button_FileListSetting.Name = "Button_FileListSetting"
        Me.ToolTip_Main.SetToolTip(Me.Button_FileListSetting, resources.GetString("Button_FileListSetting.ToolTip"))
        Me.Button_FileListSetting.UseVisualStyleBackColor = True
        'Button_FileListRemoveAll
        Me.Button_FileListRemoveAll.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_FileListRemoveAll, "Button_FileListRemoveAll")
        Me.Button_FileListRemoveAll.FlatAppearance.BorderSize = 0
        Me.Button_FileListRemoveAll.Image = My.Resources.Resources.filelist_removeall
        Me.Button_FileListRemoveAll.Name = "Button_FileListRemoveAll"
        Me.ToolTip_Main.SetToolTip(Me.Button_FileListRemoveAll, resources.GetString("Button_FileListRemoveAll.ToolTip"))
        Me.Button_FileListRemoveAll.UseVisualStyleBackColor = True
        'TableLayoutPanel1
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Panel_Convert, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        'FrmMain
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.Controls.Add(Me.Panel_FileList)
        Me.Controls.Add(Me.Panel_Out)
        Me.Controls.Add(Me.Panel_Top)
        Me.Controls.Add(Me.Panel_Bottom)
        Me.Controls.Add(Me.MenuStrip_Main)
        Me.Name = "FrmMain"
        Me.MenuStrip_Main.ResumeLayout(False)
        Me.MenuStrip_Main.PerformLayout()
        Me.Panel_Out.ResumeLayout(False)
        Me.Panel_TopMenu.ResumeLayout(False)
        Me.Panel_TopMenu.PerformLayout()
        Me.Panel_Progress.ResumeLayout(False)
        Me.Panel_Progress.PerformLayout()
        Me.Panel_TotalProgressMain.ResumeLayout(False)
        Me.Panel_DragFile.ResumeLayout(False)
        CType(Me.PictureBox_Training1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu_FileList.ResumeLayout(False)
        Me.Panel_Top.ResumeLayout(False)
        Me.Panel_Top.PerformLayout()
        Me.Panel_Convert.ResumeLayout(False)
        Me.Panel_Bottom.ResumeLayout(False)
        Me.TableLayoutPanel_Output.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel_FileList.ResumeLayout(False)
        Me.Panel_FileListMain.ResumeLayout(False)
        Me.Panel_FileListMain.PerformLayout()
        Me.Panel_FileListMainInfo.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
