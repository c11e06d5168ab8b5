Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Class GlobalString
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        Private Shared resourceCulture As Global.System.Globalization.CultureInfo
        
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager(Module1.bc(Of String)(847608178UI), GetType(GlobalString).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend Shared ReadOnly Property AddDVD_CannotReadTheFolder() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3042323935UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AddDVD_Title_() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(574271988UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AddFile_CannotReadTheFile() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(958318392UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AddFile_FilesCount() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(90524924UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AddFile_Frames() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2193715930UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AddFile_Image() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(315454689UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AddFile_Images() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(878650156UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AddFile_NotSupported() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3788628878UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AddFile_PhotoSlideshow() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1400670801UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AddFile_SecurityErrorPleaseContactYourAdministratorForDetails() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2009182376UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AddFile_ThisIsAnUnsupportedFileFormat() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1257962175UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AddMedia_FrameSize_Unknown() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(247016565UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AllPhotoFiles() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(766730650UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AllSupportedVideoFiles() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1708130303UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AppNonActivated() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2990983486UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property AudioFiles() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(540861565UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Button_Convert() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1282107148UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CheckUpdate_CheckForUpdates() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(2395617536UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CheckUpdate_ThereIsANewVersionOfVideoConverterProAvailable() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2496341480UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CheckUpdate_WouldYouLikeToDownloadItNow() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3535660440UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property CheckUpdate_YourSoftwareIsUpToDate() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3567699823UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_Cancel_AreYouSureYouWantToTerminateIt() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1871187381UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_Cancel_ConversionIsNotCompleted() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3296878014UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_CheckProcessErrorResult_FileIsCorruptedAndCannotBeOpened() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3634023914UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_CheckProcessErrorResult_OutputFileDoesNotContainAnyStream() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3061560925UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_CreateBlurayMuxing_CannotCreateBluRayDisc() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2760402577UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_CreateDVDAuthor_CannotCreateDVDAuthoring() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(776349145UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_CreateDVDMenu_CannotCreateDVDMenu() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(115035831UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_CreateDVDMenu_NotFound() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3626554195UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_CreateISO_CanNotCreateISOFile() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3652442762UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_CreateWebPlayer_CannotCreateWebplayer() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3037561709UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_GetMediaInfo_RAW_AddAudio() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(4044864570UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_GetMediaInfo_RAW_AddSubtitle() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1689631198UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_GetMediaInfo_RAW_AValidBlurayFolderCouldNotBeFound() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3437490453UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_GetMediaInfo_RAW_AValidDVDFolderCouldNotBeFound() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2307768898UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_GetMediaInfo_RAW_CanNotOpenThisFile() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(939402482UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_GetMediaInfo_RAW_CannotReadTheDisc() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3199841994UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_GetMediaInfo_RAW_NoAudio() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2212000578UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_GetMediaInfo_RAW_NoSubtitle() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2165072768UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_GetMediaInfo_RAW_PleaseUploadYourFileToTheLinkHttpDropcanvasComThenContactUsAndSupplyUsTheShareLinkSoThatWeCanTestTheFile() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1587638356UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_GetMediaInfo_RAW_TheDiscMayBeDirtyOrScratchedOrTheDiscManufacturerMayHaveEncodedTheDiscIncorrectly() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3280918505UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_GetMediaInfo_RAW_TheFileCouldnTBeOpenedBecauseItIsnTInTheCorrectFormat() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3090222551UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_GetMediaInfo_RAW_TheFileIsCorruptAndCannotBeOpened() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3834960872UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_GetMediaInfo_RAW_TheFileOrFolderDoesNotExist() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3797562657UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_GetMediaInfo_RAW_ThisBlurayHasBeenEncumberedWithDRMEncryptionItWillNotPlayEditOrConvertInThisProgram() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(765780113UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_GetMediaInfo_RAW_ThisDVDHasBeenEncumberedWithDRMEncryptionItWillNotPlayEditOrConvertInThisProgram() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2486803441UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_GetMediaInfo_RAW_ThisFileHasBeenEncumberedWithDRMEncryptionItWillNotPlayEditOrConvertInThisProgram() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3890236571UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_MergeMedia_AnUnexpectedErrorOccurred() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3871051862UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property ConverterControl_MergeMedia_UnableToMergeVideoFiles() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(2589512132UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property DownloadControl_Cancel_AreYouSureYouWantToDeleteTheDownloadingFile() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3863976064UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FileListControl_Add_Audio() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(4278622288UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FileListControl_Add_Subtitles() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(420479195UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmActivate_ActivateApp_Finish() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(2218261997UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmActivate_frmActivateKey_Load_Activation() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(4260065652UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmActivate_frmActivateKey_Load_ActivationCompletedSuccessfully() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3988753665UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmActivate_frmActivateKey_Load_BuyNow() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1364530132UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmActivate_frmActivateKey_Load_Cancel() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1128362290UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmActivate_frmActivateKey_Load_PleaseEnterYourActivationCode() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(561744919UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmActivate_frmActivateKey_Load_ThankYouForChoosingAEvlaRixApplication() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2852270416UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FrmBluraySetting_FrmBluraySetting_Activated_DoubleLayerBD50GB() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2106218396UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FrmBluraySetting_FrmBluraySetting_Activated_MyBluray() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1680132597UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FrmBluraySetting_FrmBluraySetting_Activated_StandardBD25GB() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(2682999149UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FrmBluraySetting_FrmBluraySetting_Load_BluRayFolder() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1782013030UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FrmBluraySetting_FrmBluraySetting_Load_BluRaySize() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1337055804UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FrmBluraySetting_FrmBluraySetting_Load_BluRayTitle() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1643715401UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FrmBluraySetting_FrmBluraySetting_Load_ConvertToBluRay() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2408322397UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBrowseDisc_FlowLayoutPanel_Childs_Click_ChooseDVDFolder() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2612071220UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBrowseDisc_FlowLayoutPanel_Childs_Click_Open() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3273814436UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBrowseDisc_MakeDriveList_Browse() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1054112263UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBrowseDisc_MakeDriveList_ISOFile() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(235920165UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBrowseDisc_MakeDriveList_NoDisc() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3244015344UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_backgroundBurnWorker_ProgressChanged_Complete() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1188771441UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_backgroundBurnWorker_ProgressChanged_Completed() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(321635058UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_backgroundBurnWorker_ProgressChanged_FinalizingWriting() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(4108079810UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_backgroundBurnWorker_ProgressChanged_FormattingMedia() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2723530441UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_backgroundBurnWorker_ProgressChanged_InitializingHardware() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(544923622UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_backgroundBurnWorker_ProgressChanged_OptimizingLaserIntensity() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2673551824UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_backgroundBurnWorker_ProgressChanged_ValidatingCurrentMedia() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2463739863UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_backgroundBurnWorker_ProgressChanged_Verifying() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1851625570UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_backgroundBurnWorker_RunWorkerCompleted_AnErrorOccurredDuringProcessing() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2727688309UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_backgroundBurnWorker_RunWorkerCompleted_BurnedProcessCompletedSuccessfully() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2416783828UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_backgroundBurnWorker_RunWorkerCompleted_OperationCancelled() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2906102761UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_DetectMedia_Disc() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(603607314UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_DetectMedia_PleaseInsertABlankOrRewritable() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1283274074UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_DetectMedia_PleaseInsertAWritableDiscIntoDrive() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3751435501UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_DetectMedia_YourDiscIsA() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(118211421UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_devicesComboBox_SelectedIndexChanged_ErrorGettingSupportedTypes() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1161824053UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_devicesComboBox_SelectedIndexChanged_RecorderNotSupported() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2619630255UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_frmBurnDisc_Load_BurnToDisc() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1203831114UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_StartUp_CouldNotFindDiscRecorder() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1353419225UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_StartUp_OperationCancelled() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1334423459UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_StartUp_RecorderNotSupported() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(2464862776UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_UpdateCapacity_SpaceFree() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2999995076UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_UpdateCapacity_ThereIsNotEnoughSpaceOnDisc() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2571112245UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_UpdateCapacity_ToCopyTheseFiles() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3917976784UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_UpdateCapacity_TotalSize() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1287845236UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmBurnDisc_UpdateCapacity_YouNeedAnAdditional() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3816915377UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDownload_FormElementsStatus_Analyzing() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2379431059UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDownload_FormElementsStatus_Downloading() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1003712934UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDownload_FormElementsStatus_DownloadingPlaylist() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1257625354UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDownload_FormElementsStatus_Updating() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1296987560UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDownload_frmDownload_Load_Download() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3040731621UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDownload_frmDownload_Load_EnterTheURLOfTheVideoYouWantToDownload() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(793254441UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDownload_StartDownload_FailedToObtainVideoInformation() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(644388148UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FrmDownload_StartDownload_TheURLIsNotValid() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1250409337UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDownload_StartDownload_YouNeedToBeConnectedToTheInternet() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(887327019UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_Button_Convert_Click_NotEnoughDiskSpaceAvailable() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2878675789UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_Button_Convert_Click_YouCanFreeUpSpaceOnTheHardDriveOrChooseAnotherOutputFolder() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2706700191UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_Button_OpenOutput_Click_PleaseSelectAFolder() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2883105444UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_frmDVDFormatSetting_Activated_DiscRecorder() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(4225319580UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_frmDVDFormatSetting_Activated_DoubleLayerDVD85GB() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3839400427UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_frmDVDFormatSetting_Activated_MiniDVD14GB() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(4278025763UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_frmDVDFormatSetting_Activated_StandardDVD47GB() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3643770280UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_frmDVDFormatSetting_Load_AspectRatio() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3525906998UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_frmDVDFormatSetting_Load_Burn() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1568857665UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_frmDVDFormatSetting_Load_ChooseDVDMenu() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2444891693UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_frmDVDFormatSetting_Load_ConvertToDVD() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(938235883UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_frmDVDFormatSetting_Load_Destination() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3766928285UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_frmDVDFormatSetting_Load_DVDFolder() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(733477722UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_frmDVDFormatSetting_Load_DVDSize() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3879631723UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_frmDVDFormatSetting_Load_DVDTitle() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1347052687UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_frmDVDFormatSetting_Load_FitToDisc() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2422780888UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_frmDVDFormatSetting_Load_Folder() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1838508191UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_frmDVDFormatSetting_Load_High() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3718071240UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_frmDVDFormatSetting_Load_ISOFile() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3018852742UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_frmDVDFormatSetting_Load_NoMenu() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3771007169UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_frmDVDFormatSetting_Load_OpenFolder() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2664935162UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_frmDVDFormatSetting_Load_Quality() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3456765716UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_frmDVDFormatSetting_Load_Standard() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(730311142UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_frmDVDFormatSetting_Load_TVStandard() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1012236894UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_GetTotalDVDSize_GoodQuality() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2677782808UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_GetTotalDVDSize_HighQuality() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(4123440927UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_GetTotalDVDSize_LowQuality() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(859095260UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_GetTotalDVDSize_MediumQuality() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(340076399UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_GetTotalDVDSize_Mono() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(467032609UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_GetTotalDVDSize_Stereo() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1324563740UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDFormatSetting_GetTotalDVDSize_ThereIsNotEnoughSpaceInTheDisc() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3200152188UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDSelectMenu_frmDVDSelectMenu_Load_AddBackgroundMusic() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(909820866UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDSelectMenu_frmDVDSelectMenu_Load_ChangeBackgroundPicture() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1995036978UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDSelectMenu_frmDVDSelectMenu_Load_DVDMenu() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(641690215UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDSelectMenu_frmDVDSelectMenu_Load_EnabledDVDTitle() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2016354938UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDSelectMenu_frmDVDSelectMenu_Load_EnabledVideoTitle() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3562769045UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDSelectMenu_frmDVDSelectMenu_Load_Font() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2631775637UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDSelectMenu_frmDVDSelectMenu_Load_FontColor() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1985502342UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmDVDSelectMenu_frmDVDSelectMenu_Load_OK() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(155409219UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditSlideShow_AddImage_Duration() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1372507119UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditSlideShow_AddImage_Photos() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(2038208525UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditSlideShow_ApplySlideshow_Images() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1133682333UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditSlideShow_frmEditSlideShow_Activated_CanNotOpenTheFile() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(768646425UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditSlideShow_frmEditSlideShow_FormClosing_DoYouWantToSaveChanges() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3190432910UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditSlideShow_frmEditSlideShow_Load_Add() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(2047827020UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditSlideShow_frmEditSlideShow_Load_AddAudio() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2337226176UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditSlideShow_frmEditSlideShow_Load_Apply() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(540346851UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditSlideShow_frmEditSlideShow_Load_AutoCropping() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3406254777UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditSlideShow_frmEditSlideShow_Load_AutoSize() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1375563917UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditSlideShow_frmEditSlideShow_Load_Background() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1815458444UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditSlideShow_frmEditSlideShow_Load_Center() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1233338641UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditSlideShow_frmEditSlideShow_Load_EditSlideshow() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1360339787UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditSlideShow_frmEditSlideShow_Load_ImageSize() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(936383469UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditSlideShow_frmEditSlideShow_Load_Interval() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(4127729818UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditSlideShow_frmEditSlideShow_Load_NoAudio() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2240954896UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditSlideShow_frmEditSlideShow_Load_Shuffle() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3618489592UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditSlideShow_frmEditSlideShow_Load_Stretch() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(544425735UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditSlideShow_MyTrackBar_Interval_ValueChanged_1Minute() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2725312526UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditSlideShow_MyTrackBar_Interval_ValueChanged_Second() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3810528638UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditSlideShow_MyTrackBar_Interval_ValueChanged_Seconds() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(4010266627UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_Button_CropReset_Click_TheResolutionOfTheSourceFileIsNotSameAsOtherFilesInTheListAndCannotBeUsedToApplyToAll() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(769832611UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_Button_RemoveEQPreset_Click_AlreadyExists() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2022784614UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_Button_RemoveEQPreset_Click_AlreadyExistsReplaceIt() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3629963059UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_Button_RemoveEQPreset_Click_AreYouSureYouWantToDelete() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1985732325UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property FrmEditVideo_Button_RemoveEQPreset_Click_AreYouSureYouWantToDeleteThePreset() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3403883125UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_Button_RemoveEQPreset_Click_Confirmation() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(373528687UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_Button_RemoveEQPreset_Click_Delete() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1276998082UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_Button_RemoveEQPreset_Click_ThePreset() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(2289814091UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_169() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(943798550UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_43() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(612834730UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_Adjust() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2741672949UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_ApplyToAll() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1429222989UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_Brightness() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3937765527UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_Contrast() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3776763532UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_Crop() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3967459486UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_Deinterlace() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(513433490UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_Duration() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(122993129UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_Effect() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1829690647UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_EndTime() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(140888526UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_ExtraStereo() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(2644134090UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_FlipHorizontal() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3096986815UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_FlipVertical() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(960931072UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_FontName() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3288533635UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_FontSize() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1638102905UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_Height() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1003321855UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_Karaoke() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2523502667UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_PanScan() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2010240994UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_Position() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(37260264UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_Preset() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1099115726UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_Reset() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(4244024345UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_Rotate() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1308484566UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_Rotation() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1175537539UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_Saturation() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2402018029UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_StartTime() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2276840385UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_Subtitle() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2877338375UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_Trim() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3880226997UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_Volume() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(4223603006UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEdit_Load_Width() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(746324605UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEditVideo_Activated_Antique() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2623158975UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEditVideo_Activated_Blue() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1315272208UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEditVideo_Activated_Blur() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2322575069UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEditVideo_Activated_Cartoon() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3906401826UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEditVideo_Activated_Fog() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(934369717UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEditVideo_Activated_GrayScale() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(42213495UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEditVideo_Activated_Green() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3388359380UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEditVideo_Activated_Hue() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(2811871134UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEditVideo_Activated_Invert() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2348421973UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEditVideo_Activated_MoonLight() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2681487367UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEditVideo_Activated_NightVision() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(991396506UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEditVideo_Activated_Noise() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(401125793UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEditVideo_Activated_Orange() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(663234059UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEditVideo_Activated_Original() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3721814876UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEditVideo_Activated_Red() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(389904029UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEditVideo_Activated_Retro() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(604856338UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEditVideo_Activated_Sand() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(354547570UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEditVideo_Activated_Sepia() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(231303439UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEditVideo_Activated_Stamp() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1065646533UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEditVideo_Activated_Underwater() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(4287524465UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_frmEditVideo_Activated_Yellow() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1525378898UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_GetFontFileName_Bold() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(763641638UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_GetFontFileName_CanTFindFontRegistryDatabase() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(148216824UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_GetFontFileName_Italic() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(881045403UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_GetFontFileName_TrueType() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2162822546UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_ReadFileInfo_FontName() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(628579143UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_ReadFileInfo_OriginalSize() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(4265709335UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_ReadFileInfo_PleaseConvertItFirstThenYouCanEditYourConvertedFile() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3360092805UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmEditVideo_ReadFileInfo_TheTimeDurationOfThisFileIsNotCorrect() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(862999908UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFeedback_Button_Send_Click_ThankYouForTakingTheTimeToSendUsFeedback() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3640546780UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFeedback_frmFeedback_Load_EmailAddressOptional() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(413935347UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFeedback_frmFeedback_Load_Feedback() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(732093227UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFeedback_frmFeedback_Load_Send() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(980701711UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFeedback_frmFeedback_Load_TellUsWhatYouDidnTLikeOrWhatWentWrong() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(181826905UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFeedback_frmFeedback_Load_TellUsWhatYouLiked() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2255978992UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFeedback_frmFeedback_Load_WeAppreciateYourFeedback() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3670540383UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFinished_frmFinished_Load_Close() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3568291512UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFinished_frmFinished_Load_ConversionIsCompleted() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1640453166UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFinished_frmFinished_Load_OpenOutputFolder() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3053515018UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFormatSetting_Button_AddPreset_Click_AreYouSureYouWantToDelete() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(4276669414UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFormatSetting_Button_AddPreset_Click_Preset() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(642292629UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFormatSetting_ComboBox_Preset_DrawItem_SameAsInput() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1080358019UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFormatSetting_FormatSetting_Activated_Anaglyph3D() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(4226279239UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFormatSetting_FormatSetting_Activated_ConvertTo3D() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1534997393UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFormatSetting_FormatSetting_Activated_ConvertToAudio() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1934091661UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFormatSetting_FormatSetting_Activated_ConvertToGame() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1831842790UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFormatSetting_FormatSetting_Activated_ConvertToPhone() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3036928069UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFormatSetting_FormatSetting_Activated_ConvertToTablet() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(275053788UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFormatSetting_FormatSetting_Activated_ConvertToTV() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1262389617UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFormatSetting_FormatSetting_Activated_ConvertToVideo() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(101769751UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFormatSetting_FormatSetting_Activated_ConvertToWeb() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(77916188UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFormatSetting_FormatSetting_Activated_MergeAllAudiosIntoOneFile() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2169468003UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFormatSetting_FormatSetting_Activated_More() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3311520935UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFormatSetting_FormatSetting_Activated_SideBySide() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(4040453637UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFormatSetting_FormatSetting_Load_ConvertTo() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3341235139UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFormatSetting_FormatSetting_Load_InsertVideoToMyWebPage() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2458185209UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmFormatSetting_FormatSetting_Load_MergeAllVideosIntoOneFile() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3805862202UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_Button_Output1_Click_NoInputFiles() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(913486246UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_Button_Output1_Click_PleaseAddInputFilesBeforeConverting() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3453572746UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_Buttons_ClickAction_PleaseChooseDVDSource() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(353917523UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_Converter_Completed_BurnedBluraySuccessfully() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2580675661UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_Converter_Completed_BurnedDVDSuccessfully() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(475346415UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_Converter_Completed_CreatingBluRay() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(502417577UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_Converter_Completed_CreatingDVDMenu() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(4035647613UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_Form_ElementsStatus_Convert() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3158110073UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_Form_ElementsStatus_Item() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3459554495UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_Form_ElementsStatus_Items() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(963468387UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_Form_ElementsStatus_Stop() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1829455460UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_About() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2102530837UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_AboveNormal() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3375245691UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_Activate() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(794686234UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_AddAfterNameMenu() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2507081514UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_AddAudio() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2082237684UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_AddAudioMenu() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1487005011UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_AddBeforeNameMenu() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1326814800UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_AddDVD() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2194941122UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_AddDVDMenu() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2044078793UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_AddFolderMenu() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(126757769UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_AddPhoto() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(4126278883UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_AddPhotoMenu() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2465744244UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_AddURL() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2674821776UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_AddURLMenu() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1599592626UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_AddVideo() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(530851535UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_AddVideoMenu() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2381435440UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_BelowNormal() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1318301636UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_CapitalizeEachWordMenu() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2956580371UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_CheckForUpdates() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1821896425UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_CloseApplication() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1426471108UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_ContactSupport() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2906518917UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_ConversionPriority() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(4023722264UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_Convert() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1304935671UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_DoNothing() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(246198303UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_DragYourFilesHere() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2311723444UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_DuplicateMenu() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(884163219UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_Edit() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3652472129UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_EditMenu() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3214916674UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_ExitMenu() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(463562505UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_Facebook() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(2002041399UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_Feedback() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1970879060UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_File() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(394698357UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_FinalAction() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1761903187UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_GetMoreEvlaRixSoftware() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1479493028UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_GooglePlus() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1786105631UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_Help() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(638002124UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_Highest() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1180610180UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_LowercaseMenu() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3245054868UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_Normal() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(359570036UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_Numbers123Menu() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2837925292UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_OpenFileLocation() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3173140487UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_PlayMenu() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(4059498311UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_PlaySound() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3674381324UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_Preferences() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1816757131UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_Properties() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3824176508UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_PropertiesMenu() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3663617536UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_RemoveAllMenu() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2194077473UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_RemoveMenu() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2265180540UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_Rename() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1489211772UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_RenameAllMenu() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3808793667UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_RenameMenu() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1887956566UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_ReplaceMenu() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1602053032UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_ResetAllChangesMenu() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1079781284UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_Search() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1130396201UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_SelectAllMenu() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(4016410623UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_SelectNoneMenu() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(4181546795UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_SentenceCaseMenu() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(245077829UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_ShutdownPC() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3583977312UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_Stop() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1003417855UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_To3D() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3481773111UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_ToAudio() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1665161071UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_ToDVD() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2491967484UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_ToGame() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1732743009UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_ToPhone() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2666426065UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_ToTablet() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2237706212UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_ToTV() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(648218748UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_ToVideo() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(4184475302UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_ToWeb() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3158879492UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_Twitter() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(551251222UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_UPPERCASEMenu() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3276128736UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_frmMain_Load_WwwEvlarixCom() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(2524098442UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_ShowElapsedTime_Elapsed() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(239707026UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_StartConversion_Converting() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2885457258UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_StartConversion_ThePathOfFileSpecifiedIsNotValid() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1144929652UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmMain_StartConversion_ThePathOfFolderSpecifiedIsNotValid() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3229550513UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewFormatSetting_frmNewFormatSetting_Load_BitRate() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2399200921UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewFormatSetting_frmNewFormatSetting_Load_BitRateKbps() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2273797202UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewFormatSetting_frmNewFormatSetting_Load_BitSize() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(90386608UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewFormatSetting_frmNewFormatSetting_Load_Channels() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3496660434UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewFormatSetting_frmNewFormatSetting_Load_Codec() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3822527347UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewFormatSetting_frmNewFormatSetting_Load_Custom() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1396686521UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewFormatSetting_frmNewFormatSetting_Load_Format() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(720755242UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewFormatSetting_frmNewFormatSetting_Load_FrameRate() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(4206534813UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewFormatSetting_frmNewFormatSetting_Load_FrameSize() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(4150183094UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewFormatSetting_frmNewFormatSetting_Load_MaximumTitleLengthIs50Characters() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(799417685UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewFormatSetting_frmNewFormatSetting_Load_NewPreset() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3114943018UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewFormatSetting_frmNewFormatSetting_Load_SampleRate() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2063641513UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewFormatSetting_frmNewFormatSetting_Load_Save() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(624369000UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewFormatSetting_frmNewFormatSetting_Load_Title() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3031997332UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewFormatSetting_SavePreset_PleaseEnterATitle() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(289199300UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewFormatSetting_ValueAuto() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3110787017UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewFormatSetting_ValueCustom() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(265044214UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewFormatSetting_ValueMono() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2404855985UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewFormatSetting_ValueStereo() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1308967840UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewFormatSetting_ValueSurround() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1841224917UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmNewPreset_frmNewPreset_Load_Name() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(562849669UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPlayer_frmPlayer_Load_ActualSize() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1167336810UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPlayer_frmPlayer_Load_AspectRatio() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(412357305UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPlayer_frmPlayer_Load_AudioLanguages() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2966796995UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPlayer_frmPlayer_Load_Auto() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(193343282UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPlayer_frmPlayer_Load_Fast() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1776593385UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPlayer_frmPlayer_Load_FitToWindow() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3225817878UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPlayer_frmPlayer_Load_FullScreen() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1925646518UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPlayer_frmPlayer_Load_PanScan() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1491518626UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPlayer_frmPlayer_Load_Slow() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3024952973UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPlayer_frmPlayer_Load_Speed() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1929064828UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPlayer_frmPlayer_Load_View() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2411168842UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPlayer_FullSizeScreen_ExitFullScreen() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1402124286UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPreferences_frmPreferences_Load_AutomaticallyCheckForUpdates() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1012731846UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPreferences_frmPreferences_Load_AutomaticallyRenameFiles() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3037393189UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPreferences_frmPreferences_Load_AutomaticallySendErrorInfoToEvlaRix() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1172974674UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPreferences_frmPreferences_Load_Default() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2147478737UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPreferences_frmPreferences_Load_Languages() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1511825557UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPreferences_frmPreferences_Load_OutputFileName() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(649385433UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPreferences_frmPreferences_Load_OverwriteExistingFile() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(2337124408UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPreferences_frmPreferences_Load_Preferences() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1803043645UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmPreferences_frmPreferences_Load_Settings() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(4125412280UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_AddLine_NotAvailable() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3482350415UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_AddLine_Property() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3137049497UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_AddLine_Value() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(595945913UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_frmProperties_Load_Copy() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3565607001UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_frmProperties_Load_CopyAll() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(4018248548UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_frmProperties_Load_Details() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3915376975UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_GetFileAttribute_Archive() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1547916547UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_GetFileAttribute_Hidden() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(2325199059UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_GetFileAttribute_ReadOnly() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3703448226UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_GetFileAttribute_System() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3951835141UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_GetFileAttribute_Unknown() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(4138348146UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_Show_AudioChannels_Name_1ChannelMono() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2292654868UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_Show_AudioChannels_Name_2ChannelsStereo() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3867526337UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_Show_AudioChannels_Name_Channels() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1613106207UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowImageInfo_Camera() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3425768515UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowImageInfo_Copyright() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1103338355UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowImageInfo_Description() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(2425606638UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowImageInfo_Digitized() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1255336291UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowImageInfo_ExposureMode() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(341799847UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowImageInfo_ExposureProgram() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3266119809UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowImageInfo_ExposureTime() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3123865171UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowImageInfo_Flash() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2520001638UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowImageInfo_FocalLength() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2757281931UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowImageInfo_General() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2212238725UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowImageInfo_Image() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1480743167UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowImageInfo_ISOSensitivity() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3052283583UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowImageInfo_LightSource() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1060250667UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowImageInfo_Maker() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1652433446UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowImageInfo_Model() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(964849734UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowImageInfo_Orientation() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1563848162UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowImageInfo_Software() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2747853098UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowImageInfo_SubjectDistance() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(733637369UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowInfo_Attributes() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(827882091UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowInfo_BitRate() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(778336729UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowInfo_BluRay() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(4140739000UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowInfo_Content() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(169149388UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowInfo_DateCreated() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(518685060UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowInfo_DateModified() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(329675746UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowInfo_DiscVolume() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2320941367UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowInfo_DVD() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1748853505UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowInfo_Extention() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3937366182UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowInfo_FolderPath() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3179452505UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowInfo_FrameCount() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3977289573UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowInfo_FrameHeight() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1513299UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowInfo_FramesSecond() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3231237553UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowInfo_FrameWidth() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1787596953UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowInfo_Language() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1927400293UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowInfo_Length() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1918189298UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowInfo_Pixels() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(4240557933UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowInfo_SampleRate() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3144669788UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowInfo_Size() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1048325318UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowInfo_Type() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2484162993UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmProperties_ShowInfo_Video() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(32675638UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmRename_frmRename_Load_StartAt() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(906771410UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmRename_frmRename_Load_Text() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1547452327UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmReplace_frmRename_Replace_Load_FindWhat() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3957922004UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmReplace_frmRename_Replace_Load_ReplaceWith() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(4229226032UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmSearch_frmSearch_Load_TypeDeviceOrFormatName() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2991038357UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmTrialReminder_frmTrialReminder_Load_Activated() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(4291707318UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmTrialReminder_frmTrialReminder_Load_AtMost30OfEveryFileWillBeConverted() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2021160272UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmTrialReminder_frmTrialReminder_Load_BenefitsForActivatedUsersInclude() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3857189975UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmTrialReminder_frmTrialReminder_Load_Continue() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1836220130UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmTrialReminder_frmTrialReminder_Load_ConvertFileWithHighSpeedConversion() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3285444623UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmTrialReminder_frmTrialReminder_Load_ConvertVideoAudioAndDVDBetweenOver300FormatsAndDevices() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2549129029UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmTrialReminder_frmTrialReminder_Load_DownloadVideosFrom1000OnlineVideoSites() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1709020596UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmTrialReminder_frmTrialReminder_Load_FreeTechnicalSupport() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(2926119837UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmTrialReminder_frmTrialReminder_Load_MainFeature() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3775139190UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmTrialReminder_frmTrialReminder_Load_MakePhotoSlideshow() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3859752017UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmTrialReminder_frmTrialReminder_Load_RipAndBurnDVD() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(274874759UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmTrialReminder_frmTrialReminder_Load_ThisIsANonActivatedVersion() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2464512809UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmTrialReminder_frmTrialReminder_Load_Trial() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2031401276UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmTrialReminder_frmTrialReminder_Load_TrialReminder() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2548295213UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmWait_Cmd_Cancel_Click_CancelingProcess() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2073327259UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property frmWait_frmWait_Load_PleaseWait() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2298734135UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property MyDVD() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3348559824UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property OpenPreset_FileNotFound() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3686190419UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PlayerControl_CreateSlideshowVideo_Processing() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1687720076UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PlayerControl_Load_CanNotPlayThisFile() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(2121294889UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PlayerControl_Load_Play() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(343254220UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property PlayerControl_Load_TryPlayingSomethingElseThisItemSFileFormatMayBeUnsupportedTheFileExtensionMayBeIncorrectOrTheFileMayBeCorrupted() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3811230180UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RoundObjectSize_Bytes() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(300820261UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RoundObjectSize_GB() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3825925088UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RoundObjectSize_KB() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3491723000UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RoundObjectSize_MB() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3203005794UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RoundObjectSize_PB() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2914288588UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property RoundObjectSize_TB() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2625571382UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Abkhazian() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3984848608UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Afrikaans() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1211057575UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Albanian() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1895333488UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Album() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(4217702123UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_AlbumSortOrder() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(674988851UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Amharic() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3690761581UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Arabic() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3910886488UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Armenian() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1981723563UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Assamese() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3657896844UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_AttachedPicture() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(466555945UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_AudioEncryption() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2415516457UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_AudioSeekPointIndex() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1596712899UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Aymara() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3480726276UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Azerbaijani() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(4155718927UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Band() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1985611839UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Bashkir() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2296252847UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Basque() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1294926097UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Bengali() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(796185906UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Bhutani() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(279276417UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Bihari() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(311890519UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Bislama() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(791063945UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_BPM() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3269419201UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Breton() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2216754578UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Bulgarian() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(4145282608UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Burmese() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(899585850UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Byelorussian() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3644836065UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Cambodian() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3859681468UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Catalan() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(305514836UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Chinese() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(848122892UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Comments() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(29507382UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_CommercialFrame() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3029009683UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_CommercialInformation() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2997241344UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Composer() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2361588164UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Conductor() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2832370638UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_ContentGroupDescription() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(559346389UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_ContentType() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1153847122UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_CopyrightMessage() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2924247193UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Corsican() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3287751477UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Croatian() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2542855285UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Czech() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3409559037UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Danish() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(621671067UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Dutch() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3367119997UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_EncodedBy() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(553255603UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_EncodingTime() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1027632616UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_EncryptionMethodRegistration() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(917631345UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_English() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3362001504UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Equalisation() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3152167688UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Esperanto() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3542631864UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Estonian() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2178507385UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_EventTimingCodes() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1253039492UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Faeroese() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2364820277UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Fiji() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1268932132UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_FileType() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(4059107232UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Finnish() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(4125234457UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_French() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(816759191UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Frisian() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1359367247UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Gaelic() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(323392769UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Galician() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2444583359UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_GeneralEncapsulatedObject() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1869183000UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Georgian() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(527801171UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_German() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(39596200UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Greek() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3456137260UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Greenlandic() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3318913816UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_GroupIdentificationRegistration() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1856078151UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Guarani() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(883565477UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Gujarati() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1695397211UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Hausa() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2839045392UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Hebrew() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3381653448UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Hindi() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2424341311UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Hungarian() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2678602583UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Icelandic() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(408539481UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Indonesian() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1116943961UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_InitialKey() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(4111813415UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Interlingua() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(544856099UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Interlingue() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(453660859UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_InternetRadioStationName() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(305497372UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_InternetRadioStationOwner() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2453405561UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Interpreted() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(2768001288UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Inupiak() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(202328457UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_InvolvedPeopleList() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(710153297UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Irish() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1053940246UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_ISRC() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(709702067UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Italian() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3363677894UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Japanese() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(201179523UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Javanese() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2899475995UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Kannada() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3951533285UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Kashmiri() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(512296628UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Kazakh() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2198267349UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Kinyarwanda() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(410092427UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Kirghiz() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2631442732UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Kirundi() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1955882658UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Korean() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(898098928UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Kurdish() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2616661607UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_LanguageS() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(151997834UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Laothian() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3621593775UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Latin() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1824714450UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Latvian() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2321425354UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_LeadPerformerS() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1608465262UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Licensee() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(427966467UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Lingala() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1456111627UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_LinkedInformation() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1871923286UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Lithuanian() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1586703972UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Lyricist() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1697788065UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Macedonian() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3034144505UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Malagasy() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3382132065UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Malay() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(4194038718UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Malayalam() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(233490796UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Maltese() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1385715181UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Maori() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1376668667UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Marathi() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(370065501UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_MediaType() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(958529531UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Moldavian() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2325504238UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Mongolian() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(4009680125UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Mood() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(781884047UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_MPEGLocationLookupTable() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3083511476UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_MusicCDIdentifier() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(173705195UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_MusicianCreditsList() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1780883640UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Nauru() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2063255040UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Nepali() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3515192721UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Norwegian() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2724998256UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Occitan() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2160222737UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_OfficialArtistPerformerWebpage() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1973778055UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_OfficialAudioFileWebpage() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2784890887UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_OfficialAudioSourceWebpage() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2343542669UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_OfficialInternetRadioStationHomepage() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3128646879UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_OriginalAlbum() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3733251639UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_OriginalArtistS() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3487981203UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_OriginalFilename() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1747453597UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_OriginalLyricistS() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(4250502209UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_OriginalReleaseTime() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3881751693UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Oriya() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1924702360UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Oromo() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(989893232UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_OwnershipFrame() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3297022439UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_PartOfASet() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1198469858UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Pashto() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2882645745UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Payment() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2808169732UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_PerformerSortOrder() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3921964705UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Persian() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3325834378UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_PlayCounter() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1802359858UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_PlaylistDelay() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(1434525291UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Polish() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2485403695UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Popularimeter() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2216368105UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Portuguese() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(2279022359UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_PositionSynchronisationFrame() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2234263502UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_PrivateFrame() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1212344982UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_ProducedNotice() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2079188228UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Publisher() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1237082277UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_PublishersOfficialWebpage() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3095246939UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Punjabi() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(792125051UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Quechua() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3409702900UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_RecommendedBufferSize() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2536553080UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_RecordingTime() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(4201388828UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_RelativeVolumeAdjustment() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(518170346UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_ReleaseTime() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3505496771UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Reverb() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2699084591UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_RhaetoRomance() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(346069874UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Romanian() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2944524728UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Russian() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(204635311UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Samoan() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(712460151UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Sangro() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(46156201UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Sanskrit() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2523626297UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_SeekFrame() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(573541854UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Serbian() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3814182955UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_SerboCroatian() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2060761923UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Sesotho() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3287242413UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_SetSubtitle() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2117567896UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Setswana() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(128997543UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Shona() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2035023281UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_SignatureFrame() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(4218256751UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Sindhi() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3562945257UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Singhalese() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1685022143UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Siswati() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1177560724UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Slovak() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1720168780UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Slovenian() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3376405110UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_SoftwareHardwareAndSettingsUsedForEncoding() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(4286471021UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Somali() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1561568190UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Spanish() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1436394893UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Sudanese() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(673611077UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Swahili() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(2636040291UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Swedish() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3818754117UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_SynchronisedLyricText() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2065333085UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_SynchronisedTempoCodes() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(3730168833UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Tagalog() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(928672467UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_TaggingTime() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3407027723UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Tajik() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(271854336UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Tamil() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(657850658UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Tatar() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2135613391UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Tegulu() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1899678504UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_TermsOfUse() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(2863404080UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Thai() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1324652679UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Tibetan() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(2747675361UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Tigrinya() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2112777911UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_TitleSortOrder() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3508200401UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Tonga() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1949654540UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_TrackNumber() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3427313974UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Tsonga() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2812317859UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Turkish() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(1308767221UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Turkmen() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(920790147UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Twi() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(1847022059UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Ukrainian() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(312778656UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_UniqueFileIdentifier() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2502717163UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_UnsynchronisedLyric() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3072183361UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Urdu() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(139238547UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_URL() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(4089878492UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_UserDefinedTextInformationFrame() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3158028657UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Uzbek() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2191374218UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Vietnamese() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3507803625UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Volapuk() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3475831984UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Welsh() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2336526702UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Wolof() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(2236894041UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Xhosa() As String
            Get
                Return ResourceManager.GetString(Module1.bd(Of String)(3984466126UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Yiddish() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(1970563674UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Yoruba() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2513171730UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property Setup_DataDictionary_Zulu() As String
            Get
                Return ResourceManager.GetString(Module1.bf(Of String)(2159356134UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UserActivate_Attention() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(1474110225UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UserActivate_DoYouWantToContactEvlaRixSupportTeamForFurtherAssistance() As String
            Get
                Return ResourceManager.GetString(Module1.be(Of String)(3716941850UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UserActivate_TheActivationKeyIsIncorrect() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(3218459260UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UserActivate_YouNeedToBeConnectedToTheInternetToActivateYourKey() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2619499485UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UserActivate_YourActivationKeyHasBeenDisabledDueToSecurityReasonsSomeoneMightHaveAttemptedToUseTheSameActivationKey() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(3992021170UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property UserActivate_YourInternetConnectionIsNotValid() As String
            Get
                Return ResourceManager.GetString(Module1.bg(Of String)(4196429572UI), resourceCulture)
            End Get
        End Property
        
        Friend Shared ReadOnly Property WaitForm_Show_PleaseWait() As String
            Get
                Return ResourceManager.GetString(Module1.bc(Of String)(2844906361UI), resourceCulture)
            End Get
        End Property
    End Class
End Namespace
