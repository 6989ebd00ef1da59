Imports Microsoft.VisualStudio.Tools.Applications.Runtime
Imports Microsoft.Office.Tools.Ribbon

Partial Public Class Ribbon1
    Inherits Microsoft.Office.Tools.Ribbon.RibbonBase

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Ribbon1))
        Dim RibbonDropDownItemImpl1 As Microsoft.Office.Tools.Ribbon.RibbonDropDownItem = Me.Factory.CreateRibbonDropDownItem()
        Dim RibbonDropDownItemImpl2 As Microsoft.Office.Tools.Ribbon.RibbonDropDownItem = Me.Factory.CreateRibbonDropDownItem()
        Dim RibbonDropDownItemImpl3 As Microsoft.Office.Tools.Ribbon.RibbonDropDownItem = Me.Factory.CreateRibbonDropDownItem()
        Dim RibbonDropDownItemImpl4 As Microsoft.Office.Tools.Ribbon.RibbonDropDownItem = Me.Factory.CreateRibbonDropDownItem()
        Dim RibbonDropDownItemImpl5 As Microsoft.Office.Tools.Ribbon.RibbonDropDownItem = Me.Factory.CreateRibbonDropDownItem()
        Dim RibbonDropDownItemImpl6 As Microsoft.Office.Tools.Ribbon.RibbonDropDownItem = Me.Factory.CreateRibbonDropDownItem()
        Dim RibbonDialogLauncherImpl1 As Microsoft.Office.Tools.Ribbon.RibbonDialogLauncher = Me.Factory.CreateRibbonDialogLauncher()
        Dim RibbonDialogLauncherImpl2 As Microsoft.Office.Tools.Ribbon.RibbonDialogLauncher = Me.Factory.CreateRibbonDialogLauncher()
        Dim RibbonDialogLauncherImpl3 As Microsoft.Office.Tools.Ribbon.RibbonDialogLauncher = Me.Factory.CreateRibbonDialogLauncher()
        Me.Tab1 = Me.Factory.CreateRibbonTab()
        Me.Group1 = Me.Factory.CreateRibbonGroup()
        Me.TAD = Me.Factory.CreateRibbonTab()
        Me.grpTAD = Me.Factory.CreateRibbonGroup()
        Me.sbTAD = Me.Factory.CreateRibbonSplitButton()
        Me.Separator3 = Me.Factory.CreateRibbonSeparator()
        Me.rbSetup = Me.Factory.CreateRibbonButton()
        Me.mnuHelp = Me.Factory.CreateRibbonMenu()
        Me.rbVideo = Me.Factory.CreateRibbonButton()
        Me.rbDoc = Me.Factory.CreateRibbonButton()
        Me.rbReg = Me.Factory.CreateRibbonButton()
        Me.rbAbout = Me.Factory.CreateRibbonButton()
        Me.Separator1 = Me.Factory.CreateRibbonSeparator()
        Me.gryDrawerMat = Me.Factory.CreateRibbonGallery()
        Me.Separator2 = Me.Factory.CreateRibbonSeparator()
        Me.rbTAD = Me.Factory.CreateRibbonButton()
        Me.rbStartAddin = Me.Factory.CreateRibbonButton()
        Me.grpTemplate = Me.Factory.CreateRibbonGroup()
        Me.sbCreateTemplate = Me.Factory.CreateRibbonSplitButton()
        Me.rbOpenTemplate = Me.Factory.CreateRibbonButton()
        Me.rbSaveTemplate = Me.Factory.CreateRibbonButton()
        Me.sbInsertTOC = Me.Factory.CreateRibbonSplitButton()
        Me.rbLockRange = Me.Factory.CreateRibbonButton()
        Me.rbUnlockRange = Me.Factory.CreateRibbonButton()
        Me.rbShowRange = Me.Factory.CreateRibbonButton()
        Me.grpChapSec = Me.Factory.CreateRibbonGroup()
        Me.sbNavSelect = Me.Factory.CreateRibbonSplitButton()
        Me.rbSelectChapSec = Me.Factory.CreateRibbonButton()
        Me.rbCopyChapSecDownward = Me.Factory.CreateRibbonButton()
        Me.rbCopyChapSecUpward = Me.Factory.CreateRibbonButton()
        Me.sbHeadingLvlN = Me.Factory.CreateRibbonSplitButton()
        Me.rbHeadingNumLvl1 = Me.Factory.CreateRibbonButton()
        Me.rbHeadingNumLvl2 = Me.Factory.CreateRibbonButton()
        Me.rbHeadingNumLvl3 = Me.Factory.CreateRibbonButton()
        Me.rbHeadingNumLvl4 = Me.Factory.CreateRibbonButton()
        Me.rbHeadingNumLvl5 = Me.Factory.CreateRibbonButton()
        Me.rbHeadingNumLvl6 = Me.Factory.CreateRibbonButton()
        Me.mnuChapNumStyle = Me.Factory.CreateRibbonMenu()
        Me.rbChapNumStyleChinese = Me.Factory.CreateRibbonButton()
        Me.rbChapNumStyleArabic = Me.Factory.CreateRibbonButton()
        Me.Separator4 = Me.Factory.CreateRibbonSeparator()
        Me.rbChapNumStartAtOne = Me.Factory.CreateRibbonButton()
        Me.rbChapNumContiPrev = Me.Factory.CreateRibbonButton()
        Me.grpPara = Me.Factory.CreateRibbonGroup()
        Me.sbSelectPara = Me.Factory.CreateRibbonSplitButton()
        Me.rbSelectParaAndSign = Me.Factory.CreateRibbonButton()
        Me.rbSelectParaSimilarStyle = Me.Factory.CreateRibbonButton()
        Me.Separator5 = Me.Factory.CreateRibbonSeparator()
        Me.rbCopyPara = Me.Factory.CreateRibbonButton()
        Me.rbCopyParaAndSign = Me.Factory.CreateRibbonButton()
        Me.sbParaClear = Me.Factory.CreateRibbonSplitButton()
        Me.rbParaPasteAndClear = Me.Factory.CreateRibbonButton()
        Me.rbInsertParaSign4Replace = Me.Factory.CreateRibbonButton()
        Me.rbDelSpaces = Me.Factory.CreateRibbonButton()
        Me.rbDelConsecSpaces = Me.Factory.CreateRibbonButton()
        Me.rbDelEmptyParas = Me.Factory.CreateRibbonButton()
        Me.rbDelConsecEmptyParas = Me.Factory.CreateRibbonButton()
        Me.mnuTopBotLines = Me.Factory.CreateRibbonMenu()
        Me.rbTopLine = Me.Factory.CreateRibbonButton()
        Me.rbBottomLine = Me.Factory.CreateRibbonButton()
        Me.grpFig = Me.Factory.CreateRibbonGroup()
        Me.sbLockAspect = Me.Factory.CreateRibbonSplitButton()
        Me.rbAdjustHeight = Me.Factory.CreateRibbonButton()
        Me.rbAdjustWidth = Me.Factory.CreateRibbonButton()
        Me.rbAdjustSize = Me.Factory.CreateRibbonButton()
        Me.rbPasteAndAdjust = Me.Factory.CreateRibbonButton()
        Me.Separator6 = Me.Factory.CreateRibbonSeparator()
        Me.rbImportFigSize = Me.Factory.CreateRibbonButton()
        Me.mnuMultiFigLayout = Me.Factory.CreateRibbonMenu()
        Me.rbShareFigCap = Me.Factory.CreateRibbonButton()
        Me.rbSeparateFigCap = Me.Factory.CreateRibbonButton()
        Me.Separator7 = Me.Factory.CreateRibbonSeparator()
        Me.rbSameHeight = Me.Factory.CreateRibbonButton()
        Me.rbSameWidth = Me.Factory.CreateRibbonButton()
        Me.rbSameSize = Me.Factory.CreateRibbonButton()
        Me.rbSameScale = Me.Factory.CreateRibbonButton()
        Me.sbShowFigBorder = Me.Factory.CreateRibbonSplitButton()
        Me.rbSelectAllFigs = Me.Factory.CreateRibbonButton()
        Me.grpTab = Me.Factory.CreateRibbonGroup()
        Me.sbThreeLineTab = Me.Factory.CreateRibbonSplitButton()
        Me.rbConvert2ThreeLine = Me.Factory.CreateRibbonButton()
        Me.sbTblSwitch1 = Me.Factory.CreateRibbonSplitButton()
        Me.rbTblSwitch2 = Me.Factory.CreateRibbonButton()
        Me.rbTblSwitch3 = Me.Factory.CreateRibbonButton()
        Me.sbPasteData = Me.Factory.CreateRibbonSplitButton()
        Me.rbSelectAllTabs = Me.Factory.CreateRibbonButton()
        Me.grpRefs = Me.Factory.CreateRibbonGroup()
        Me.sbReturnRefCRLoc = Me.Factory.CreateRibbonSplitButton()
        Me.rbSelectAllRefs = Me.Factory.CreateRibbonButton()
        Me.rbDelRef = Me.Factory.CreateRibbonButton()
        Me.rbSortRefs = Me.Factory.CreateRibbonButton()
        Me.mnuConsec = Me.Factory.CreateRibbonMenu()
        Me.rbConsecBookmark = Me.Factory.CreateRibbonButton()
        Me.rbConsecUpdate = Me.Factory.CreateRibbonButton()
        Me.rbConsecToggleMerge = Me.Factory.CreateRibbonButton()
        Me.mnuRefFormat = Me.Factory.CreateRibbonMenu()
        Me.mnuRefFormatSimple = Me.Factory.CreateRibbonMenu()
        Me.rbMonograph = Me.Factory.CreateRibbonButton()
        Me.rbPaperCollection = Me.Factory.CreateRibbonButton()
        Me.rbReport = Me.Factory.CreateRibbonButton()
        Me.rbDissertation = Me.Factory.CreateRibbonButton()
        Me.rbPatent = Me.Factory.CreateRibbonButton()
        Me.rbStandard = Me.Factory.CreateRibbonButton()
        Me.rbMonographSub = Me.Factory.CreateRibbonButton()
        Me.rbJournalSub = Me.Factory.CreateRibbonButton()
        Me.rbNewspaperSub = Me.Factory.CreateRibbonButton()
        Me.rbElectronicResource = Me.Factory.CreateRibbonButton()
        Me.rbOtherRef = Me.Factory.CreateRibbonButton()
        Me.mnuRefFormatComplex = Me.Factory.CreateRibbonMenu()
        Me.rbMonograph2 = Me.Factory.CreateRibbonButton()
        Me.rbPaperCollection2 = Me.Factory.CreateRibbonButton()
        Me.rbReport2 = Me.Factory.CreateRibbonButton()
        Me.rbDissertation2 = Me.Factory.CreateRibbonButton()
        Me.rbPatent2 = Me.Factory.CreateRibbonButton()
        Me.rbStandard2 = Me.Factory.CreateRibbonButton()
        Me.rbMonographSub2 = Me.Factory.CreateRibbonButton()
        Me.rbJournalSub2 = Me.Factory.CreateRibbonButton()
        Me.rbNewspaperSub2 = Me.Factory.CreateRibbonButton()
        Me.rbElectronicResource2 = Me.Factory.CreateRibbonButton()
        Me.rbOtherRef2 = Me.Factory.CreateRibbonButton()
        Me.mnuRefTypeLbls = Me.Factory.CreateRibbonMenu()
        Me.rbMonographTL = Me.Factory.CreateRibbonButton()
        Me.rbPaperCollTL = Me.Factory.CreateRibbonButton()
        Me.rbReportTL = Me.Factory.CreateRibbonButton()
        Me.rbDissertationTL = Me.Factory.CreateRibbonButton()
        Me.rbPatentTL = Me.Factory.CreateRibbonButton()
        Me.rbStandardTL = Me.Factory.CreateRibbonButton()
        Me.rbJournalTL = Me.Factory.CreateRibbonButton()
        Me.rbNewspaperTL = Me.Factory.CreateRibbonButton()
        Me.rbArchivesTL = Me.Factory.CreateRibbonButton()
        Me.rbAssemblyTL = Me.Factory.CreateRibbonButton()
        Me.rbDatabaseTL = Me.Factory.CreateRibbonButton()
        Me.rbProgramTL = Me.Factory.CreateRibbonButton()
        Me.rbElectronicBulletinTL = Me.Factory.CreateRibbonButton()
        Me.rbMapTL = Me.Factory.CreateRibbonButton()
        Me.rbDataSetTL = Me.Factory.CreateRibbonButton()
        Me.rbOtherRefTL = Me.Factory.CreateRibbonButton()
        Me.mnuMediaTypeLbl = Me.Factory.CreateRibbonMenu()
        Me.rbMagneticTapeTL = Me.Factory.CreateRibbonButton()
        Me.rbDiskTL = Me.Factory.CreateRibbonButton()
        Me.rbCdRomTL = Me.Factory.CreateRibbonButton()
        Me.rbOnlineTL = Me.Factory.CreateRibbonButton()
        Me.grpFields = Me.Factory.CreateRibbonGroup()
        Me.mnuFieldsAction = Me.Factory.CreateRibbonMenu()
        Me.rbFieldsUpdate = Me.Factory.CreateRibbonButton()
        Me.rbFieldsLock = Me.Factory.CreateRibbonButton()
        Me.rbFieldsUnlock = Me.Factory.CreateRibbonButton()
        Me.rbFieldsShowCode = Me.Factory.CreateRibbonButton()
        Me.mnuFieldsInsert = Me.Factory.CreateRibbonMenu()
        Me.rbHeaderHeading1 = Me.Factory.CreateRibbonButton()
        Me.rbAppendixHead1 = Me.Factory.CreateRibbonButton()
        Me.rbHeadingSwitch = Me.Factory.CreateRibbonButton()
        Me.rbAppendixHeadSwitch = Me.Factory.CreateRibbonButton()
        Me.rbFooterPageNum = Me.Factory.CreateRibbonButton()
        Me.rbFooterPageTotal = Me.Factory.CreateRibbonButton()
        Me.Separator8 = Me.Factory.CreateRibbonSeparator()
        Me.rbFieldsHeading = Me.Factory.CreateRibbonButton()
        Me.rbFieldsAppendixHead = Me.Factory.CreateRibbonButton()
        Me.grpBmManagement = Me.Factory.CreateRibbonGroup()
        Me.mnuPageOrientation = Me.Factory.CreateRibbonMenu()
        Me.rbPagePortrait = Me.Factory.CreateRibbonButton()
        Me.rbPageLandscape = Me.Factory.CreateRibbonButton()
        Me.mnuBmManagement = Me.Factory.CreateRibbonMenu()
        Me.rbBmShowList = Me.Factory.CreateRibbonButton()
        Me.rbBmAdd = Me.Factory.CreateRibbonButton()
        Me.Separator9 = Me.Factory.CreateRibbonSeparator()
        Me.rbBmInsert = Me.Factory.CreateRibbonButton()
        Me.rbBmInsertBatch = Me.Factory.CreateRibbonButton()
        Me.rbBmInsertBatchOtherRow = Me.Factory.CreateRibbonButton()
        Me.grpFormat = Me.Factory.CreateRibbonGroup()
        Me.mnuFormat = Me.Factory.CreateRibbonMenu()
        Me.rbUpdateCaptionFormat = Me.Factory.CreateRibbonButton()
        Me.rbUpdateLayouts = Me.Factory.CreateRibbonButton()
        Me.rbRegulateLayouts = Me.Factory.CreateRibbonButton()
        Me.rbRegUpdLayouts = Me.Factory.CreateRibbonButton()
        Me.mnuStyle = Me.Factory.CreateRibbonMenu()
        Me.rbAddStyle = Me.Factory.CreateRibbonButton()
        Me.rbDeleteStyle = Me.Factory.CreateRibbonButton()
        Me.rbClearStyle = Me.Factory.CreateRibbonButton()
        Me.grpMainFuncs = Me.Factory.CreateRibbonGroup()
        Me.sbQuickCap = Me.Factory.CreateRibbonSplitButton()
        Me.rbFigCap = Me.Factory.CreateRibbonButton()
        Me.rbTabCap = Me.Factory.CreateRibbonButton()
        Me.rbEquCap = Me.Factory.CreateRibbonButton()
        Me.sbRecInsRef = Me.Factory.CreateRibbonSplitButton()
        Me.rbReturnLocB4Jump = Me.Factory.CreateRibbonButton()
        Me.rbRecordRef = Me.Factory.CreateRibbonButton()
        Me.rbInsertRef = Me.Factory.CreateRibbonButton()
        Me.sbToggleRecordLoc = Me.Factory.CreateRibbonSplitButton()
        Me.rbRecordLoc = Me.Factory.CreateRibbonButton()
        Me.rbReturnLoc = Me.Factory.CreateRibbonButton()
        Me.rbInsertFootNote = Me.Factory.CreateRibbonButton()
        Me.sbEditRefs = Me.Factory.CreateRibbonSplitButton()
        Me.rbEditRefsNoNew = Me.Factory.CreateRibbonButton()
        Me.rbEditRefsRestore = Me.Factory.CreateRibbonButton()
        Me.rbEditRefsEndNote = Me.Factory.CreateRibbonButton()
        Me.grpMinorFuncs = Me.Factory.CreateRibbonGroup()
        Me.sbWildcardSearch = Me.Factory.CreateRibbonSplitButton()
        Me.rbDeleteFootNoteSeparator = Me.Factory.CreateRibbonButton()
        Me.rbDeleteEndNoteSeparator = Me.Factory.CreateRibbonButton()
        Me.rbInsertCheckBox = Me.Factory.CreateRibbonButton()
        Me.rbThesesCheck = Me.Factory.CreateRibbonButton()
        Me.rbThesesModify = Me.Factory.CreateRibbonButton()
        Me.Tab1.SuspendLayout()
        Me.TAD.SuspendLayout()
        Me.grpTAD.SuspendLayout()
        Me.grpTemplate.SuspendLayout()
        Me.grpChapSec.SuspendLayout()
        Me.grpPara.SuspendLayout()
        Me.grpFig.SuspendLayout()
        Me.grpTab.SuspendLayout()
        Me.grpRefs.SuspendLayout()
        Me.grpFields.SuspendLayout()
        Me.grpBmManagement.SuspendLayout()
        Me.grpFormat.SuspendLayout()
        Me.grpMainFuncs.SuspendLayout()
        Me.grpMinorFuncs.SuspendLayout()
        '
        'Tab1
        '
        Me.Tab1.ControlId.ControlIdType = Microsoft.Office.Tools.Ribbon.RibbonControlIdType.Office
        Me.Tab1.Groups.Add(Me.Group1)
        resources.ApplyResources(Me.Tab1, "Tab1")
        Me.Tab1.Name = "Tab1"
        '
        'Group1
        '
        resources.ApplyResources(Me.Group1, "Group1")
        Me.Group1.Name = "Group1"
        '
        'TAD
        '
        Me.TAD.Groups.Add(Me.grpTAD)
        Me.TAD.Groups.Add(Me.grpTemplate)
        Me.TAD.Groups.Add(Me.grpChapSec)
        Me.TAD.Groups.Add(Me.grpPara)
        Me.TAD.Groups.Add(Me.grpFig)
        Me.TAD.Groups.Add(Me.grpTab)
        Me.TAD.Groups.Add(Me.grpRefs)
        Me.TAD.Groups.Add(Me.grpFields)
        Me.TAD.Groups.Add(Me.grpBmManagement)
        Me.TAD.Groups.Add(Me.grpFormat)
        Me.TAD.Groups.Add(Me.grpMainFuncs)
        Me.TAD.Groups.Add(Me.grpMinorFuncs)
        resources.ApplyResources(Me.TAD, "TAD")
        Me.TAD.Name = "TAD"
        '
        'grpTAD
        '
        Me.grpTAD.Items.Add(Me.sbTAD)
        Me.grpTAD.Items.Add(Me.rbStartAddin)
        resources.ApplyResources(Me.grpTAD, "grpTAD")
        Me.grpTAD.Name = "grpTAD"
        '
        'sbTAD
        '
        Me.sbTAD.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        resources.ApplyResources(Me.sbTAD, "sbTAD")
        Me.sbTAD.Items.Add(Me.Separator3)
        Me.sbTAD.Items.Add(Me.rbSetup)
        Me.sbTAD.Items.Add(Me.mnuHelp)
        Me.sbTAD.Items.Add(Me.rbReg)
        Me.sbTAD.Items.Add(Me.rbAbout)
        Me.sbTAD.Items.Add(Me.Separator1)
        Me.sbTAD.Items.Add(Me.gryDrawerMat)
        Me.sbTAD.Items.Add(Me.Separator2)
        Me.sbTAD.Items.Add(Me.rbTAD)
        Me.sbTAD.Name = "sbTAD"
        '
        'Separator3
        '
        resources.ApplyResources(Me.Separator3, "Separator3")
        Me.Separator3.Name = "Separator3"
        '
        'rbSetup
        '
        resources.ApplyResources(Me.rbSetup, "rbSetup")
        Me.rbSetup.Image = My.Resources.Resources.z_set_up
        Me.rbSetup.Name = "rbSetup"
        Me.rbSetup.ShowImage = True
        '
        'mnuHelp
        '
        resources.ApplyResources(Me.mnuHelp, "mnuHelp")
        Me.mnuHelp.Items.Add(Me.rbVideo)
        Me.mnuHelp.Items.Add(Me.rbDoc)
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.ShowImage = True
        '
        'rbVideo
        '
        resources.ApplyResources(Me.rbVideo, "rbVideo")
        Me.rbVideo.Name = "rbVideo"
        Me.rbVideo.ShowImage = True
        '
        'rbDoc
        '
        resources.ApplyResources(Me.rbDoc, "rbDoc")
        Me.rbDoc.Name = "rbDoc"
        Me.rbDoc.ShowImage = True
        '
        'rbReg
        '
        resources.ApplyResources(Me.rbReg, "rbReg")
        Me.rbReg.Name = "rbReg"
        Me.rbReg.ShowImage = True
        '
        'rbAbout
        '
        resources.ApplyResources(Me.rbAbout, "rbAbout")
        Me.rbAbout.Name = "rbAbout"
        Me.rbAbout.ShowImage = True
        '
        'Separator1
        '
        resources.ApplyResources(Me.Separator1, "Separator1")
        Me.Separator1.Name = "Separator1"
        '
        'gryDrawerMat
        '
        resources.ApplyResources(Me.gryDrawerMat, "gryDrawerMat")
        resources.ApplyResources(RibbonDropDownItemImpl1, "RibbonDropDownItemImpl1")
        resources.ApplyResources(RibbonDropDownItemImpl2, "RibbonDropDownItemImpl2")
        resources.ApplyResources(RibbonDropDownItemImpl3, "RibbonDropDownItemImpl3")
        resources.ApplyResources(RibbonDropDownItemImpl4, "RibbonDropDownItemImpl4")
        resources.ApplyResources(RibbonDropDownItemImpl5, "RibbonDropDownItemImpl5")
        resources.ApplyResources(RibbonDropDownItemImpl6, "RibbonDropDownItemImpl6")
        Me.gryDrawerMat.Items.Add(RibbonDropDownItemImpl1)
        Me.gryDrawerMat.Items.Add(RibbonDropDownItemImpl2)
        Me.gryDrawerMat.Items.Add(RibbonDropDownItemImpl3)
        Me.gryDrawerMat.Items.Add(RibbonDropDownItemImpl4)
        Me.gryDrawerMat.Items.Add(RibbonDropDownItemImpl5)
        Me.gryDrawerMat.Items.Add(RibbonDropDownItemImpl6)
        Me.gryDrawerMat.Name = "gryDrawerMat"
        Me.gryDrawerMat.ShowImage = True
        '
        'Separator2
        '
        resources.ApplyResources(Me.Separator2, "Separator2")
        Me.Separator2.Name = "Separator2"
        '
        'rbTAD
        '
        resources.ApplyResources(Me.rbTAD, "rbTAD")
        Me.rbTAD.Image = My.Resources.Resources.z_main_func
        Me.rbTAD.Name = "rbTAD"
        Me.rbTAD.ShowImage = True
        '
        'rbStartAddin
        '
        Me.rbStartAddin.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        resources.ApplyResources(Me.rbStartAddin, "rbStartAddin")
        Me.rbStartAddin.Image = My.Resources.Resources.Exit_32
        Me.rbStartAddin.Name = "rbStartAddin"
        Me.rbStartAddin.ShowImage = True
        '
        'grpTemplate
        '
        Me.grpTemplate.Items.Add(Me.sbCreateTemplate)
        Me.grpTemplate.Items.Add(Me.sbInsertTOC)
        resources.ApplyResources(Me.grpTemplate, "grpTemplate")
        Me.grpTemplate.Name = "grpTemplate"
        '
        'sbCreateTemplate
        '
        resources.ApplyResources(Me.sbCreateTemplate, "sbCreateTemplate")
        Me.sbCreateTemplate.Image = My.Resources.Resources.Create
        Me.sbCreateTemplate.Items.Add(Me.rbOpenTemplate)
        Me.sbCreateTemplate.Items.Add(Me.rbSaveTemplate)
        Me.sbCreateTemplate.Name = "sbCreateTemplate"
        '
        'rbOpenTemplate
        '
        resources.ApplyResources(Me.rbOpenTemplate, "rbOpenTemplate")
        Me.rbOpenTemplate.Image = My.Resources.Resources.z_open_folder
        Me.rbOpenTemplate.Name = "rbOpenTemplate"
        Me.rbOpenTemplate.ShowImage = True
        '
        'rbSaveTemplate
        '
        resources.ApplyResources(Me.rbSaveTemplate, "rbSaveTemplate")
        Me.rbSaveTemplate.Image = My.Resources.Resources.z_save
        Me.rbSaveTemplate.Name = "rbSaveTemplate"
        Me.rbSaveTemplate.ShowImage = True
        '
        'sbInsertTOC
        '
        resources.ApplyResources(Me.sbInsertTOC, "sbInsertTOC")
        Me.sbInsertTOC.Image = My.Resources.Resources.ContentsInsertTOC
        Me.sbInsertTOC.Items.Add(Me.rbLockRange)
        Me.sbInsertTOC.Items.Add(Me.rbUnlockRange)
        Me.sbInsertTOC.Items.Add(Me.rbShowRange)
        Me.sbInsertTOC.Name = "sbInsertTOC"
        '
        'rbLockRange
        '
        resources.ApplyResources(Me.rbLockRange, "rbLockRange")
        Me.rbLockRange.Image = My.Resources.Resources.ContentsLockRange
        Me.rbLockRange.Name = "rbLockRange"
        Me.rbLockRange.ShowImage = True
        '
        'rbUnlockRange
        '
        resources.ApplyResources(Me.rbUnlockRange, "rbUnlockRange")
        Me.rbUnlockRange.Image = My.Resources.Resources.ContentsUnlockRange
        Me.rbUnlockRange.Name = "rbUnlockRange"
        Me.rbUnlockRange.ShowImage = True
        '
        'rbShowRange
        '
        resources.ApplyResources(Me.rbShowRange, "rbShowRange")
        Me.rbShowRange.Image = My.Resources.Resources.ContentsShowRange
        Me.rbShowRange.Name = "rbShowRange"
        Me.rbShowRange.ShowImage = True
        '
        'grpChapSec
        '
        Me.grpChapSec.Items.Add(Me.sbNavSelect)
        Me.grpChapSec.Items.Add(Me.sbHeadingLvlN)
        Me.grpChapSec.Items.Add(Me.mnuChapNumStyle)
        resources.ApplyResources(Me.grpChapSec, "grpChapSec")
        Me.grpChapSec.Name = "grpChapSec"
        '
        'sbNavSelect
        '
        Me.sbNavSelect.ButtonType = Microsoft.Office.Tools.Ribbon.RibbonButtonType.ToggleButton
        resources.ApplyResources(Me.sbNavSelect, "sbNavSelect")
        Me.sbNavSelect.Image = My.Resources.Resources.NavSelectOff
        Me.sbNavSelect.Items.Add(Me.rbSelectChapSec)
        Me.sbNavSelect.Items.Add(Me.rbCopyChapSecDownward)
        Me.sbNavSelect.Items.Add(Me.rbCopyChapSecUpward)
        Me.sbNavSelect.Name = "sbNavSelect"
        '
        'rbSelectChapSec
        '
        resources.ApplyResources(Me.rbSelectChapSec, "rbSelectChapSec")
        Me.rbSelectChapSec.Image = My.Resources.Resources.SelectChapSec
        Me.rbSelectChapSec.Name = "rbSelectChapSec"
        Me.rbSelectChapSec.ShowImage = True
        '
        'rbCopyChapSecDownward
        '
        resources.ApplyResources(Me.rbCopyChapSecDownward, "rbCopyChapSecDownward")
        Me.rbCopyChapSecDownward.Image = My.Resources.Resources.CopyChapSecDownward
        Me.rbCopyChapSecDownward.Name = "rbCopyChapSecDownward"
        Me.rbCopyChapSecDownward.ShowImage = True
        '
        'rbCopyChapSecUpward
        '
        resources.ApplyResources(Me.rbCopyChapSecUpward, "rbCopyChapSecUpward")
        Me.rbCopyChapSecUpward.Image = My.Resources.Resources.CopyChapSecUpward
        Me.rbCopyChapSecUpward.Name = "rbCopyChapSecUpward"
        Me.rbCopyChapSecUpward.ShowImage = True
        '
        'sbHeadingLvlN
        '
        Me.sbHeadingLvlN.ButtonType = Microsoft.Office.Tools.Ribbon.RibbonButtonType.ToggleButton
        resources.ApplyResources(Me.sbHeadingLvlN, "sbHeadingLvlN")
        Me.sbHeadingLvlN.Image = My.Resources.Resources.HeadingNumLvlN
        Me.sbHeadingLvlN.Items.Add(Me.rbHeadingNumLvl1)
        Me.sbHeadingLvlN.Items.Add(Me.rbHeadingNumLvl2)
        Me.sbHeadingLvlN.Items.Add(Me.rbHeadingNumLvl3)
        Me.sbHeadingLvlN.Items.Add(Me.rbHeadingNumLvl4)
        Me.sbHeadingLvlN.Items.Add(Me.rbHeadingNumLvl5)
        Me.sbHeadingLvlN.Items.Add(Me.rbHeadingNumLvl6)
        Me.sbHeadingLvlN.Name = "sbHeadingLvlN"
        '
        'rbHeadingNumLvl1
        '
        resources.ApplyResources(Me.rbHeadingNumLvl1, "rbHeadingNumLvl1")
        Me.rbHeadingNumLvl1.Image = My.Resources.Resources.HeadingNumLvl1
        Me.rbHeadingNumLvl1.Name = "rbHeadingNumLvl1"
        Me.rbHeadingNumLvl1.ShowImage = True
        '
        'rbHeadingNumLvl2
        '
        resources.ApplyResources(Me.rbHeadingNumLvl2, "rbHeadingNumLvl2")
        Me.rbHeadingNumLvl2.Image = My.Resources.Resources.HeadingNumLvl2
        Me.rbHeadingNumLvl2.Name = "rbHeadingNumLvl2"
        Me.rbHeadingNumLvl2.ShowImage = True
        '
        'rbHeadingNumLvl3
        '
        resources.ApplyResources(Me.rbHeadingNumLvl3, "rbHeadingNumLvl3")
        Me.rbHeadingNumLvl3.Image = My.Resources.Resources.HeadingNumLvl3
        Me.rbHeadingNumLvl3.Name = "rbHeadingNumLvl3"
        Me.rbHeadingNumLvl3.ShowImage = True
        '
        'rbHeadingNumLvl4
        '
        resources.ApplyResources(Me.rbHeadingNumLvl4, "rbHeadingNumLvl4")
        Me.rbHeadingNumLvl4.Image = My.Resources.Resources.HeadingNumLvl4
        Me.rbHeadingNumLvl4.Name = "rbHeadingNumLvl4"
        Me.rbHeadingNumLvl4.ShowImage = True
        '
        'rbHeadingNumLvl5
        '
        resources.ApplyResources(Me.rbHeadingNumLvl5, "rbHeadingNumLvl5")
        Me.rbHeadingNumLvl5.Image = My.Resources.Resources.HeadingNumLvl5
        Me.rbHeadingNumLvl5.Name = "rbHeadingNumLvl5"
        Me.rbHeadingNumLvl5.ShowImage = True
        '
        'rbHeadingNumLvl6
        '
        resources.ApplyResources(Me.rbHeadingNumLvl6, "rbHeadingNumLvl6")
        Me.rbHeadingNumLvl6.Image = My.Resources.Resources.HeadingNumLvl6
        Me.rbHeadingNumLvl6.Name = "rbHeadingNumLvl6"
        Me.rbHeadingNumLvl6.ShowImage = True
        '
        'mnuChapNumStyle
        '
        resources.ApplyResources(Me.mnuChapNumStyle, "mnuChapNumStyle")
        Me.mnuChapNumStyle.Image = My.Resources.Resources.HeadingNumLvl1
        Me.mnuChapNumStyle.Items.Add(Me.rbChapNumStyleChinese)
        Me.mnuChapNumStyle.Items.Add(Me.rbChapNumStyleArabic)
        Me.mnuChapNumStyle.Items.Add(Me.Separator4)
        Me.mnuChapNumStyle.Items.Add(Me.rbChapNumStartAtOne)
        Me.mnuChapNumStyle.Items.Add(Me.rbChapNumContiPrev)
        Me.mnuChapNumStyle.Name = "mnuChapNumStyle"
        Me.mnuChapNumStyle.ShowImage = True
        '
        'rbChapNumStyleChinese
        '
        resources.ApplyResources(Me.rbChapNumStyleChinese, "rbChapNumStyleChinese")
        Me.rbChapNumStyleChinese.Image = My.Resources.Resources.HeadingNumStyleChinese
        Me.rbChapNumStyleChinese.Name = "rbChapNumStyleChinese"
        Me.rbChapNumStyleChinese.ShowImage = True
        '
        'rbChapNumStyleArabic
        '
        resources.ApplyResources(Me.rbChapNumStyleArabic, "rbChapNumStyleArabic")
        Me.rbChapNumStyleArabic.Image = My.Resources.Resources.HeadingNumStyleArabic
        Me.rbChapNumStyleArabic.Name = "rbChapNumStyleArabic"
        Me.rbChapNumStyleArabic.ShowImage = True
        '
        'Separator4
        '
        resources.ApplyResources(Me.Separator4, "Separator4")
        Me.Separator4.Name = "Separator4"
        '
        'rbChapNumStartAtOne
        '
        resources.ApplyResources(Me.rbChapNumStartAtOne, "rbChapNumStartAtOne")
        Me.rbChapNumStartAtOne.Image = My.Resources.Resources.RestartAtOne
        Me.rbChapNumStartAtOne.Name = "rbChapNumStartAtOne"
        Me.rbChapNumStartAtOne.ShowImage = True
        '
        'rbChapNumContiPrev
        '
        resources.ApplyResources(Me.rbChapNumContiPrev, "rbChapNumContiPrev")
        Me.rbChapNumContiPrev.Image = My.Resources.Resources.ContinueToNumber
        Me.rbChapNumContiPrev.Name = "rbChapNumContiPrev"
        Me.rbChapNumContiPrev.ShowImage = True
        '
        'grpPara
        '
        resources.ApplyResources(RibbonDialogLauncherImpl1, "RibbonDialogLauncherImpl1")
        Me.grpPara.DialogLauncher = RibbonDialogLauncherImpl1
        Me.grpPara.Items.Add(Me.sbSelectPara)
        Me.grpPara.Items.Add(Me.sbParaClear)
        Me.grpPara.Items.Add(Me.mnuTopBotLines)
        resources.ApplyResources(Me.grpPara, "grpPara")
        Me.grpPara.Name = "grpPara"
        '
        'sbSelectPara
        '
        resources.ApplyResources(Me.sbSelectPara, "sbSelectPara")
        Me.sbSelectPara.Image = My.Resources.Resources.Para_SelectPara
        Me.sbSelectPara.Items.Add(Me.rbSelectParaAndSign)
        Me.sbSelectPara.Items.Add(Me.rbSelectParaSimilarStyle)
        Me.sbSelectPara.Items.Add(Me.Separator5)
        Me.sbSelectPara.Items.Add(Me.rbCopyPara)
        Me.sbSelectPara.Items.Add(Me.rbCopyParaAndSign)
        Me.sbSelectPara.Name = "sbSelectPara"
        '
        'rbSelectParaAndSign
        '
        resources.ApplyResources(Me.rbSelectParaAndSign, "rbSelectParaAndSign")
        Me.rbSelectParaAndSign.Image = My.Resources.Resources.Para_SelectParaAndSign
        Me.rbSelectParaAndSign.Name = "rbSelectParaAndSign"
        Me.rbSelectParaAndSign.ShowImage = True
        '
        'rbSelectParaSimilarStyle
        '
        resources.ApplyResources(Me.rbSelectParaSimilarStyle, "rbSelectParaSimilarStyle")
        Me.rbSelectParaSimilarStyle.Image = My.Resources.Resources.Para_SelectParaSimilarStyle
        Me.rbSelectParaSimilarStyle.Name = "rbSelectParaSimilarStyle"
        Me.rbSelectParaSimilarStyle.ShowImage = True
        '
        'Separator5
        '
        resources.ApplyResources(Me.Separator5, "Separator5")
        Me.Separator5.Name = "Separator5"
        '
        'rbCopyPara
        '
        resources.ApplyResources(Me.rbCopyPara, "rbCopyPara")
        Me.rbCopyPara.Image = My.Resources.Resources.Para_CopyPara
        Me.rbCopyPara.Name = "rbCopyPara"
        Me.rbCopyPara.ShowImage = True
        '
        'rbCopyParaAndSign
        '
        resources.ApplyResources(Me.rbCopyParaAndSign, "rbCopyParaAndSign")
        Me.rbCopyParaAndSign.Image = My.Resources.Resources.Para_CopyParaAndSign
        Me.rbCopyParaAndSign.Name = "rbCopyParaAndSign"
        Me.rbCopyParaAndSign.ShowImage = True
        '
        'sbParaClear
        '
        resources.ApplyResources(Me.sbParaClear, "sbParaClear")
        Me.sbParaClear.Image = My.Resources.Resources.Para_ClearPara
        Me.sbParaClear.Items.Add(Me.rbParaPasteAndClear)
        Me.sbParaClear.Items.Add(Me.rbInsertParaSign4Replace)
        Me.sbParaClear.Items.Add(Me.rbDelSpaces)
        Me.sbParaClear.Items.Add(Me.rbDelConsecSpaces)
        Me.sbParaClear.Items.Add(Me.rbDelEmptyParas)
        Me.sbParaClear.Items.Add(Me.rbDelConsecEmptyParas)
        Me.sbParaClear.Name = "sbParaClear"
        '
        'rbParaPasteAndClear
        '
        resources.ApplyResources(Me.rbParaPasteAndClear, "rbParaPasteAndClear")
        Me.rbParaPasteAndClear.Image = My.Resources.Resources.Para_PasteAndClear
        Me.rbParaPasteAndClear.Name = "rbParaPasteAndClear"
        Me.rbParaPasteAndClear.ShowImage = True
        '
        'rbInsertParaSign4Replace
        '
        resources.ApplyResources(Me.rbInsertParaSign4Replace, "rbInsertParaSign4Replace")
        Me.rbInsertParaSign4Replace.Image = My.Resources.Resources.Para_InsertParaSign4Replace
        Me.rbInsertParaSign4Replace.Name = "rbInsertParaSign4Replace"
        Me.rbInsertParaSign4Replace.ShowImage = True
        '
        'rbDelSpaces
        '
        resources.ApplyResources(Me.rbDelSpaces, "rbDelSpaces")
        Me.rbDelSpaces.Image = My.Resources.Resources.Para_DelSpaces
        Me.rbDelSpaces.Name = "rbDelSpaces"
        Me.rbDelSpaces.ShowImage = True
        '
        'rbDelConsecSpaces
        '
        resources.ApplyResources(Me.rbDelConsecSpaces, "rbDelConsecSpaces")
        Me.rbDelConsecSpaces.Image = My.Resources.Resources.Para_DelConsecSpaces
        Me.rbDelConsecSpaces.Name = "rbDelConsecSpaces"
        Me.rbDelConsecSpaces.ShowImage = True
        '
        'rbDelEmptyParas
        '
        resources.ApplyResources(Me.rbDelEmptyParas, "rbDelEmptyParas")
        Me.rbDelEmptyParas.Image = My.Resources.Resources.Para_DelEmptyParas
        Me.rbDelEmptyParas.Name = "rbDelEmptyParas"
        Me.rbDelEmptyParas.ShowImage = True
        '
        'rbDelConsecEmptyParas
        '
        resources.ApplyResources(Me.rbDelConsecEmptyParas, "rbDelConsecEmptyParas")
        Me.rbDelConsecEmptyParas.Image = My.Resources.Resources.Para_DelConsecEmptyParas
        Me.rbDelConsecEmptyParas.Name = "rbDelConsecEmptyParas"
        Me.rbDelConsecEmptyParas.ShowImage = True
        '
        'mnuTopBotLines
        '
        resources.ApplyResources(Me.mnuTopBotLines, "mnuTopBotLines")
        Me.mnuTopBotLines.Dynamic = True
        Me.mnuTopBotLines.Image = My.Resources.Resources.Para_TopBotLines
        Me.mnuTopBotLines.Items.Add(Me.rbTopLine)
        Me.mnuTopBotLines.Items.Add(Me.rbBottomLine)
        Me.mnuTopBotLines.Name = "mnuTopBotLines"
        Me.mnuTopBotLines.ShowImage = True
        '
        'rbTopLine
        '
        resources.ApplyResources(Me.rbTopLine, "rbTopLine")
        Me.rbTopLine.Image = My.Resources.Resources.Para_TopLine
        Me.rbTopLine.Name = "rbTopLine"
        Me.rbTopLine.ShowImage = True
        '
        'rbBottomLine
        '
        resources.ApplyResources(Me.rbBottomLine, "rbBottomLine")
        Me.rbBottomLine.Image = My.Resources.Resources.Para_BottomLine
        Me.rbBottomLine.Name = "rbBottomLine"
        Me.rbBottomLine.ShowImage = True
        '
        'grpFig
        '
        resources.ApplyResources(RibbonDialogLauncherImpl2, "RibbonDialogLauncherImpl2")
        Me.grpFig.DialogLauncher = RibbonDialogLauncherImpl2
        Me.grpFig.Items.Add(Me.sbLockAspect)
        Me.grpFig.Items.Add(Me.mnuMultiFigLayout)
        Me.grpFig.Items.Add(Me.sbShowFigBorder)
        resources.ApplyResources(Me.grpFig, "grpFig")
        Me.grpFig.Name = "grpFig"
        '
        'sbLockAspect
        '
        Me.sbLockAspect.ButtonType = Microsoft.Office.Tools.Ribbon.RibbonButtonType.ToggleButton
        resources.ApplyResources(Me.sbLockAspect, "sbLockAspect")
        Me.sbLockAspect.Image = My.Resources.Resources.Fig_UnlockAspect
        Me.sbLockAspect.Items.Add(Me.rbAdjustHeight)
        Me.sbLockAspect.Items.Add(Me.rbAdjustWidth)
        Me.sbLockAspect.Items.Add(Me.rbAdjustSize)
        Me.sbLockAspect.Items.Add(Me.rbPasteAndAdjust)
        Me.sbLockAspect.Items.Add(Me.Separator6)
        Me.sbLockAspect.Items.Add(Me.rbImportFigSize)
        Me.sbLockAspect.Name = "sbLockAspect"
        '
        'rbAdjustHeight
        '
        resources.ApplyResources(Me.rbAdjustHeight, "rbAdjustHeight")
        Me.rbAdjustHeight.Image = My.Resources.Resources.Fig_AdjustHeight
        Me.rbAdjustHeight.Name = "rbAdjustHeight"
        Me.rbAdjustHeight.ShowImage = True
        '
        'rbAdjustWidth
        '
        resources.ApplyResources(Me.rbAdjustWidth, "rbAdjustWidth")
        Me.rbAdjustWidth.Image = My.Resources.Resources.Fig_AdjustWidth
        Me.rbAdjustWidth.Name = "rbAdjustWidth"
        Me.rbAdjustWidth.ShowImage = True
        '
        'rbAdjustSize
        '
        resources.ApplyResources(Me.rbAdjustSize, "rbAdjustSize")
        Me.rbAdjustSize.Image = My.Resources.Resources.Fig_AdjustSize
        Me.rbAdjustSize.Name = "rbAdjustSize"
        Me.rbAdjustSize.ShowImage = True
        '
        'rbPasteAndAdjust
        '
        resources.ApplyResources(Me.rbPasteAndAdjust, "rbPasteAndAdjust")
        Me.rbPasteAndAdjust.Image = My.Resources.Resources.Fig_PasteAndAdjust
        Me.rbPasteAndAdjust.Name = "rbPasteAndAdjust"
        Me.rbPasteAndAdjust.ShowImage = True
        '
        'Separator6
        '
        resources.ApplyResources(Me.Separator6, "Separator6")
        Me.Separator6.Name = "Separator6"
        '
        'rbImportFigSize
        '
        resources.ApplyResources(Me.rbImportFigSize, "rbImportFigSize")
        Me.rbImportFigSize.Image = My.Resources.Resources.Fig_ImportSize
        Me.rbImportFigSize.Name = "rbImportFigSize"
        Me.rbImportFigSize.ShowImage = True
        '
        'mnuMultiFigLayout
        '
        resources.ApplyResources(Me.mnuMultiFigLayout, "mnuMultiFigLayout")
        Me.mnuMultiFigLayout.Dynamic = True
        Me.mnuMultiFigLayout.Image = My.Resources.Resources.z_multi_fig_layout
        Me.mnuMultiFigLayout.Items.Add(Me.rbShareFigCap)
        Me.mnuMultiFigLayout.Items.Add(Me.rbSeparateFigCap)
        Me.mnuMultiFigLayout.Items.Add(Me.Separator7)
        Me.mnuMultiFigLayout.Items.Add(Me.rbSameHeight)
        Me.mnuMultiFigLayout.Items.Add(Me.rbSameWidth)
        Me.mnuMultiFigLayout.Items.Add(Me.rbSameSize)
        Me.mnuMultiFigLayout.Items.Add(Me.rbSameScale)
        Me.mnuMultiFigLayout.Name = "mnuMultiFigLayout"
        Me.mnuMultiFigLayout.ShowImage = True
        '
        'rbShareFigCap
        '
        resources.ApplyResources(Me.rbShareFigCap, "rbShareFigCap")
        Me.rbShareFigCap.Image = My.Resources.Resources.z_multi_fig_layout_share_cap
        Me.rbShareFigCap.Name = "rbShareFigCap"
        Me.rbShareFigCap.ShowImage = True
        '
        'rbSeparateFigCap
        '
        resources.ApplyResources(Me.rbSeparateFigCap, "rbSeparateFigCap")
        Me.rbSeparateFigCap.Image = My.Resources.Resources.z_multi_fig_layout_separate_cap
        Me.rbSeparateFigCap.Name = "rbSeparateFigCap"
        Me.rbSeparateFigCap.ShowImage = True
        '
        'Separator7
        '
        resources.ApplyResources(Me.Separator7, "Separator7")
        Me.Separator7.Name = "Separator7"
        '
        'rbSameHeight
        '
        resources.ApplyResources(Me.rbSameHeight, "rbSameHeight")
        Me.rbSameHeight.Image = My.Resources.Resources.Fig_SameHeight
        Me.rbSameHeight.Name = "rbSameHeight"
        Me.rbSameHeight.ShowImage = True
        '
        'rbSameWidth
        '
        resources.ApplyResources(Me.rbSameWidth, "rbSameWidth")
        Me.rbSameWidth.Image = My.Resources.Resources.Fig_SameWidth
        Me.rbSameWidth.Name = "rbSameWidth"
        Me.rbSameWidth.ShowImage = True
        '
        'rbSameSize
        '
        resources.ApplyResources(Me.rbSameSize, "rbSameSize")
        Me.rbSameSize.Image = My.Resources.Resources.Fig_SameSize
        Me.rbSameSize.Name = "rbSameSize"
        Me.rbSameSize.ShowImage = True
        '
        'rbSameScale
        '
        resources.ApplyResources(Me.rbSameScale, "rbSameScale")
        Me.rbSameScale.Image = My.Resources.Resources.Fig_SameScale
        Me.rbSameScale.Name = "rbSameScale"
        Me.rbSameScale.ShowImage = True
        '
        'sbShowFigBorder
        '
        resources.ApplyResources(Me.sbShowFigBorder, "sbShowFigBorder")
        Me.sbShowFigBorder.Image = My.Resources.Resources.Fig_ShowFigBorder
        Me.sbShowFigBorder.Items.Add(Me.rbSelectAllFigs)
        Me.sbShowFigBorder.Name = "sbShowFigBorder"
        '
        'rbSelectAllFigs
        '
        resources.ApplyResources(Me.rbSelectAllFigs, "rbSelectAllFigs")
        Me.rbSelectAllFigs.Image = My.Resources.Resources.Fig_SelectAllFig
        Me.rbSelectAllFigs.Name = "rbSelectAllFigs"
        Me.rbSelectAllFigs.ShowImage = True
        '
        'grpTab
        '
        resources.ApplyResources(RibbonDialogLauncherImpl3, "RibbonDialogLauncherImpl3")
        Me.grpTab.DialogLauncher = RibbonDialogLauncherImpl3
        Me.grpTab.Items.Add(Me.sbThreeLineTab)
        Me.grpTab.Items.Add(Me.sbTblSwitch1)
        Me.grpTab.Items.Add(Me.sbPasteData)
        resources.ApplyResources(Me.grpTab, "grpTab")
        Me.grpTab.Name = "grpTab"
        '
        'sbThreeLineTab
        '
        resources.ApplyResources(Me.sbThreeLineTab, "sbThreeLineTab")
        Me.sbThreeLineTab.Image = My.Resources.Resources.Tab_ThreeLineTable
        Me.sbThreeLineTab.Items.Add(Me.rbConvert2ThreeLine)
        Me.sbThreeLineTab.Name = "sbThreeLineTab"
        '
        'rbConvert2ThreeLine
        '
        resources.ApplyResources(Me.rbConvert2ThreeLine, "rbConvert2ThreeLine")
        Me.rbConvert2ThreeLine.Image = My.Resources.Resources.Tab_Convert2ThreeLine
        Me.rbConvert2ThreeLine.Name = "rbConvert2ThreeLine"
        Me.rbConvert2ThreeLine.ShowImage = True
        '
        'sbTblSwitch1
        '
        Me.sbTblSwitch1.ButtonType = Microsoft.Office.Tools.Ribbon.RibbonButtonType.ToggleButton
        resources.ApplyResources(Me.sbTblSwitch1, "sbTblSwitch1")
        Me.sbTblSwitch1.Image = My.Resources.Resources.z_switch_rows
        Me.sbTblSwitch1.Items.Add(Me.rbTblSwitch2)
        Me.sbTblSwitch1.Items.Add(Me.rbTblSwitch3)
        Me.sbTblSwitch1.Name = "sbTblSwitch1"
        '
        'rbTblSwitch2
        '
        resources.ApplyResources(Me.rbTblSwitch2, "rbTblSwitch2")
        Me.rbTblSwitch2.Image = My.Resources.Resources.z_switch_columns
        Me.rbTblSwitch2.Name = "rbTblSwitch2"
        Me.rbTblSwitch2.ShowImage = True
        '
        'rbTblSwitch3
        '
        resources.ApplyResources(Me.rbTblSwitch3, "rbTblSwitch3")
        Me.rbTblSwitch3.Image = My.Resources.Resources.z_switch_cells
        Me.rbTblSwitch3.Name = "rbTblSwitch3"
        Me.rbTblSwitch3.ShowImage = True
        '
        'sbPasteData
        '
        resources.ApplyResources(Me.sbPasteData, "sbPasteData")
        Me.sbPasteData.Image = My.Resources.Resources.Tab_PasteData
        Me.sbPasteData.Items.Add(Me.rbSelectAllTabs)
        Me.sbPasteData.Name = "sbPasteData"
        '
        'rbSelectAllTabs
        '
        resources.ApplyResources(Me.rbSelectAllTabs, "rbSelectAllTabs")
        Me.rbSelectAllTabs.Image = My.Resources.Resources.Tab_SelectAllTabs
        Me.rbSelectAllTabs.Name = "rbSelectAllTabs"
        Me.rbSelectAllTabs.ShowImage = True
        '
        'grpRefs
        '
        Me.grpRefs.Items.Add(Me.sbReturnRefCRLoc)
        Me.grpRefs.Items.Add(Me.mnuConsec)
        Me.grpRefs.Items.Add(Me.mnuRefFormat)
        resources.ApplyResources(Me.grpRefs, "grpRefs")
        Me.grpRefs.Name = "grpRefs"
        '
        'sbReturnRefCRLoc
        '
        resources.ApplyResources(Me.sbReturnRefCRLoc, "sbReturnRefCRLoc")
        Me.sbReturnRefCRLoc.Image = My.Resources.Resources.Refs_ReturnRefCRLoc
        Me.sbReturnRefCRLoc.Items.Add(Me.rbSelectAllRefs)
        Me.sbReturnRefCRLoc.Items.Add(Me.rbDelRef)
        Me.sbReturnRefCRLoc.Items.Add(Me.rbSortRefs)
        Me.sbReturnRefCRLoc.Name = "sbReturnRefCRLoc"
        '
        'rbSelectAllRefs
        '
        resources.ApplyResources(Me.rbSelectAllRefs, "rbSelectAllRefs")
        Me.rbSelectAllRefs.Image = My.Resources.Resources.Refs_SelectAll
        Me.rbSelectAllRefs.Name = "rbSelectAllRefs"
        Me.rbSelectAllRefs.ShowImage = True
        '
        'rbDelRef
        '
        resources.ApplyResources(Me.rbDelRef, "rbDelRef")
        Me.rbDelRef.Image = My.Resources.Resources.Refs_DelRefs
        Me.rbDelRef.Name = "rbDelRef"
        Me.rbDelRef.ShowImage = True
        '
        'rbSortRefs
        '
        resources.ApplyResources(Me.rbSortRefs, "rbSortRefs")
        Me.rbSortRefs.Image = My.Resources.Resources.Refs_SortRefs
        Me.rbSortRefs.Name = "rbSortRefs"
        Me.rbSortRefs.ShowImage = True
        '
        'mnuConsec
        '
        resources.ApplyResources(Me.mnuConsec, "mnuConsec")
        Me.mnuConsec.Dynamic = True
        Me.mnuConsec.Image = My.Resources.Resources.Refs_Consec
        Me.mnuConsec.Items.Add(Me.rbConsecBookmark)
        Me.mnuConsec.Items.Add(Me.rbConsecUpdate)
        Me.mnuConsec.Items.Add(Me.rbConsecToggleMerge)
        Me.mnuConsec.Name = "mnuConsec"
        Me.mnuConsec.ShowImage = True
        '
        'rbConsecBookmark
        '
        resources.ApplyResources(Me.rbConsecBookmark, "rbConsecBookmark")
        Me.rbConsecBookmark.Image = My.Resources.Resources.Refs_ConsecBookmark
        Me.rbConsecBookmark.Name = "rbConsecBookmark"
        Me.rbConsecBookmark.ShowImage = True
        '
        'rbConsecUpdate
        '
        resources.ApplyResources(Me.rbConsecUpdate, "rbConsecUpdate")
        Me.rbConsecUpdate.Image = My.Resources.Resources.Refs_ConsecUpdate
        Me.rbConsecUpdate.Name = "rbConsecUpdate"
        Me.rbConsecUpdate.ShowImage = True
        '
        'rbConsecToggleMerge
        '
        resources.ApplyResources(Me.rbConsecToggleMerge, "rbConsecToggleMerge")
        Me.rbConsecToggleMerge.Image = My.Resources.Resources.Refs_ConsecMerge
        Me.rbConsecToggleMerge.Name = "rbConsecToggleMerge"
        Me.rbConsecToggleMerge.ShowImage = True
        '
        'mnuRefFormat
        '
        resources.ApplyResources(Me.mnuRefFormat, "mnuRefFormat")
        Me.mnuRefFormat.Image = My.Resources.Resources.Refs_RefTypeLbl
        Me.mnuRefFormat.Items.Add(Me.mnuRefFormatSimple)
        Me.mnuRefFormat.Items.Add(Me.mnuRefFormatComplex)
        Me.mnuRefFormat.Items.Add(Me.mnuRefTypeLbls)
        Me.mnuRefFormat.Items.Add(Me.mnuMediaTypeLbl)
        Me.mnuRefFormat.Name = "mnuRefFormat"
        Me.mnuRefFormat.ShowImage = True
        '
        'mnuRefFormatSimple
        '
        resources.ApplyResources(Me.mnuRefFormatSimple, "mnuRefFormatSimple")
        Me.mnuRefFormatSimple.Image = My.Resources.Resources.Refs_RefFormatSimple
        Me.mnuRefFormatSimple.Items.Add(Me.rbMonograph)
        Me.mnuRefFormatSimple.Items.Add(Me.rbPaperCollection)
        Me.mnuRefFormatSimple.Items.Add(Me.rbReport)
        Me.mnuRefFormatSimple.Items.Add(Me.rbDissertation)
        Me.mnuRefFormatSimple.Items.Add(Me.rbPatent)
        Me.mnuRefFormatSimple.Items.Add(Me.rbStandard)
        Me.mnuRefFormatSimple.Items.Add(Me.rbMonographSub)
        Me.mnuRefFormatSimple.Items.Add(Me.rbJournalSub)
        Me.mnuRefFormatSimple.Items.Add(Me.rbNewspaperSub)
        Me.mnuRefFormatSimple.Items.Add(Me.rbElectronicResource)
        Me.mnuRefFormatSimple.Items.Add(Me.rbOtherRef)
        Me.mnuRefFormatSimple.Name = "mnuRefFormatSimple"
        Me.mnuRefFormatSimple.ShowImage = True
        '
        'rbMonograph
        '
        resources.ApplyResources(Me.rbMonograph, "rbMonograph")
        Me.rbMonograph.Name = "rbMonograph"
        Me.rbMonograph.ShowImage = True
        '
        'rbPaperCollection
        '
        resources.ApplyResources(Me.rbPaperCollection, "rbPaperCollection")
        Me.rbPaperCollection.Name = "rbPaperCollection"
        Me.rbPaperCollection.ShowImage = True
        '
        'rbReport
        '
        resources.ApplyResources(Me.rbReport, "rbReport")
        Me.rbReport.Name = "rbReport"
        Me.rbReport.ShowImage = True
        '
        'rbDissertation
        '
        resources.ApplyResources(Me.rbDissertation, "rbDissertation")
        Me.rbDissertation.Name = "rbDissertation"
        Me.rbDissertation.ShowImage = True
        '
        'rbPatent
        '
        resources.ApplyResources(Me.rbPatent, "rbPatent")
        Me.rbPatent.Name = "rbPatent"
        Me.rbPatent.ShowImage = True
        '
        'rbStandard
        '
        resources.ApplyResources(Me.rbStandard, "rbStandard")
        Me.rbStandard.Name = "rbStandard"
        Me.rbStandard.ShowImage = True
        '
        'rbMonographSub
        '
        resources.ApplyResources(Me.rbMonographSub, "rbMonographSub")
        Me.rbMonographSub.Name = "rbMonographSub"
        Me.rbMonographSub.ShowImage = True
        '
        'rbJournalSub
        '
        resources.ApplyResources(Me.rbJournalSub, "rbJournalSub")
        Me.rbJournalSub.Name = "rbJournalSub"
        Me.rbJournalSub.ShowImage = True
        '
        'rbNewspaperSub
        '
        resources.ApplyResources(Me.rbNewspaperSub, "rbNewspaperSub")
        Me.rbNewspaperSub.Name = "rbNewspaperSub"
        Me.rbNewspaperSub.ShowImage = True
        '
        'rbElectronicResource
        '
        resources.ApplyResources(Me.rbElectronicResource, "rbElectronicResource")
        Me.rbElectronicResource.Name = "rbElectronicResource"
        Me.rbElectronicResource.ShowImage = True
        '
        'rbOtherRef
        '
        resources.ApplyResources(Me.rbOtherRef, "rbOtherRef")
        Me.rbOtherRef.Name = "rbOtherRef"
        Me.rbOtherRef.ShowImage = True
        '
        'mnuRefFormatComplex
        '
        resources.ApplyResources(Me.mnuRefFormatComplex, "mnuRefFormatComplex")
        Me.mnuRefFormatComplex.Image = My.Resources.Resources.Refs_RefFormatComplex
        Me.mnuRefFormatComplex.Items.Add(Me.rbMonograph2)
        Me.mnuRefFormatComplex.Items.Add(Me.rbPaperCollection2)
        Me.mnuRefFormatComplex.Items.Add(Me.rbReport2)
        Me.mnuRefFormatComplex.Items.Add(Me.rbDissertation2)
        Me.mnuRefFormatComplex.Items.Add(Me.rbPatent2)
        Me.mnuRefFormatComplex.Items.Add(Me.rbStandard2)
        Me.mnuRefFormatComplex.Items.Add(Me.rbMonographSub2)
        Me.mnuRefFormatComplex.Items.Add(Me.rbJournalSub2)
        Me.mnuRefFormatComplex.Items.Add(Me.rbNewspaperSub2)
        Me.mnuRefFormatComplex.Items.Add(Me.rbElectronicResource2)
        Me.mnuRefFormatComplex.Items.Add(Me.rbOtherRef2)
        Me.mnuRefFormatComplex.Name = "mnuRefFormatComplex"
        Me.mnuRefFormatComplex.ShowImage = True
        '
        'rbMonograph2
        '
        resources.ApplyResources(Me.rbMonograph2, "rbMonograph2")
        Me.rbMonograph2.Name = "rbMonograph2"
        Me.rbMonograph2.ShowImage = True
        '
        'rbPaperCollection2
        '
        resources.ApplyResources(Me.rbPaperCollection2, "rbPaperCollection2")
        Me.rbPaperCollection2.Name = "rbPaperCollection2"
        Me.rbPaperCollection2.ShowImage = True
        '
        'rbReport2
        '
        resources.ApplyResources(Me.rbReport2, "rbReport2")
        Me.rbReport2.Name = "rbReport2"
        Me.rbReport2.ShowImage = True
        '
        'rbDissertation2
        '
        resources.ApplyResources(Me.rbDissertation2, "rbDissertation2")
        Me.rbDissertation2.Name = "rbDissertation2"
        Me.rbDissertation2.ShowImage = True
        '
        'rbPatent2
        '
        resources.ApplyResources(Me.rbPatent2, "rbPatent2")
        Me.rbPatent2.Name = "rbPatent2"
        Me.rbPatent2.ShowImage = True
        '
        'rbStandard2
        '
        resources.ApplyResources(Me.rbStandard2, "rbStandard2")
        Me.rbStandard2.Name = "rbStandard2"
        Me.rbStandard2.ShowImage = True
        '
        'rbMonographSub2
        '
        resources.ApplyResources(Me.rbMonographSub2, "rbMonographSub2")
        Me.rbMonographSub2.Name = "rbMonographSub2"
        Me.rbMonographSub2.ShowImage = True
        '
        'rbJournalSub2
        '
        resources.ApplyResources(Me.rbJournalSub2, "rbJournalSub2")
        Me.rbJournalSub2.Name = "rbJournalSub2"
        Me.rbJournalSub2.ShowImage = True
        '
        'rbNewspaperSub2
        '
        resources.ApplyResources(Me.rbNewspaperSub2, "rbNewspaperSub2")
        Me.rbNewspaperSub2.Name = "rbNewspaperSub2"
        Me.rbNewspaperSub2.ShowImage = True
        '
        'rbElectronicResource2
        '
        resources.ApplyResources(Me.rbElectronicResource2, "rbElectronicResource2")
        Me.rbElectronicResource2.Name = "rbElectronicResource2"
        Me.rbElectronicResource2.ShowImage = True
        '
        'rbOtherRef2
        '
        resources.ApplyResources(Me.rbOtherRef2, "rbOtherRef2")
        Me.rbOtherRef2.Name = "rbOtherRef2"
        Me.rbOtherRef2.ShowImage = True
        '
        'mnuRefTypeLbls
        '
        resources.ApplyResources(Me.mnuRefTypeLbls, "mnuRefTypeLbls")
        Me.mnuRefTypeLbls.Image = My.Resources.Resources.Refs_RefTypeLbl
        Me.mnuRefTypeLbls.Items.Add(Me.rbMonographTL)
        Me.mnuRefTypeLbls.Items.Add(Me.rbPaperCollTL)
        Me.mnuRefTypeLbls.Items.Add(Me.rbReportTL)
        Me.mnuRefTypeLbls.Items.Add(Me.rbDissertationTL)
        Me.mnuRefTypeLbls.Items.Add(Me.rbPatentTL)
        Me.mnuRefTypeLbls.Items.Add(Me.rbStandardTL)
        Me.mnuRefTypeLbls.Items.Add(Me.rbJournalTL)
        Me.mnuRefTypeLbls.Items.Add(Me.rbNewspaperTL)
        Me.mnuRefTypeLbls.Items.Add(Me.rbArchivesTL)
        Me.mnuRefTypeLbls.Items.Add(Me.rbAssemblyTL)
        Me.mnuRefTypeLbls.Items.Add(Me.rbDatabaseTL)
        Me.mnuRefTypeLbls.Items.Add(Me.rbProgramTL)
        Me.mnuRefTypeLbls.Items.Add(Me.rbElectronicBulletinTL)
        Me.mnuRefTypeLbls.Items.Add(Me.rbMapTL)
        Me.mnuRefTypeLbls.Items.Add(Me.rbDataSetTL)
        Me.mnuRefTypeLbls.Items.Add(Me.rbOtherRefTL)
        Me.mnuRefTypeLbls.Name = "mnuRefTypeLbls"
        Me.mnuRefTypeLbls.ShowImage = True
        '
        'rbMonographTL
        '
        resources.ApplyResources(Me.rbMonographTL, "rbMonographTL")
        Me.rbMonographTL.Name = "rbMonographTL"
        Me.rbMonographTL.ShowImage = True
        '
        'rbPaperCollTL
        '
        resources.ApplyResources(Me.rbPaperCollTL, "rbPaperCollTL")
        Me.rbPaperCollTL.Name = "rbPaperCollTL"
        Me.rbPaperCollTL.ShowImage = True
        '
        'rbReportTL
        '
        resources.ApplyResources(Me.rbReportTL, "rbReportTL")
        Me.rbReportTL.Name = "rbReportTL"
        Me.rbReportTL.ShowImage = True
        '
        'rbDissertationTL
        '
        resources.ApplyResources(Me.rbDissertationTL, "rbDissertationTL")
        Me.rbDissertationTL.Name = "rbDissertationTL"
        Me.rbDissertationTL.ShowImage = True
        '
        'rbPatentTL
        '
        resources.ApplyResources(Me.rbPatentTL, "rbPatentTL")
        Me.rbPatentTL.Name = "rbPatentTL"
        Me.rbPatentTL.ShowImage = True
        '
        'rbStandardTL
        '
        resources.ApplyResources(Me.rbStandardTL, "rbStandardTL")
        Me.rbStandardTL.Name = "rbStandardTL"
        Me.rbStandardTL.ShowImage = True
        '
        'rbJournalTL
        '
        resources.ApplyResources(Me.rbJournalTL, "rbJournalTL")
        Me.rbJournalTL.Name = "rbJournalTL"
        Me.rbJournalTL.ShowImage = True
        '
        'rbNewspaperTL
        '
        resources.ApplyResources(Me.rbNewspaperTL, "rbNewspaperTL")
        Me.rbNewspaperTL.Name = "rbNewspaperTL"
        Me.rbNewspaperTL.ShowImage = True
        '
        'rbArchivesTL
        '
        resources.ApplyResources(Me.rbArchivesTL, "rbArchivesTL")
        Me.rbArchivesTL.Name = "rbArchivesTL"
        Me.rbArchivesTL.ShowImage = True
        '
        'rbAssemblyTL
        '
        resources.ApplyResources(Me.rbAssemblyTL, "rbAssemblyTL")
        Me.rbAssemblyTL.Name = "rbAssemblyTL"
        Me.rbAssemblyTL.ShowImage = True
        '
        'rbDatabaseTL
        '
        resources.ApplyResources(Me.rbDatabaseTL, "rbDatabaseTL")
        Me.rbDatabaseTL.Name = "rbDatabaseTL"
        Me.rbDatabaseTL.ShowImage = True
        '
        'rbProgramTL
        '
        resources.ApplyResources(Me.rbProgramTL, "rbProgramTL")
        Me.rbProgramTL.Name = "rbProgramTL"
        Me.rbProgramTL.ShowImage = True
        '
        'rbElectronicBulletinTL
        '
        resources.ApplyResources(Me.rbElectronicBulletinTL, "rbElectronicBulletinTL")
        Me.rbElectronicBulletinTL.Name = "rbElectronicBulletinTL"
        Me.rbElectronicBulletinTL.ShowImage = True
        '
        'rbMapTL
        '
        resources.ApplyResources(Me.rbMapTL, "rbMapTL")
        Me.rbMapTL.Name = "rbMapTL"
        Me.rbMapTL.ShowImage = True
        '
        'rbDataSetTL
        '
        resources.ApplyResources(Me.rbDataSetTL, "rbDataSetTL")
        Me.rbDataSetTL.Name = "rbDataSetTL"
        Me.rbDataSetTL.ShowImage = True
        '
        'rbOtherRefTL
        '
        resources.ApplyResources(Me.rbOtherRefTL, "rbOtherRefTL")
        Me.rbOtherRefTL.Name = "rbOtherRefTL"
        Me.rbOtherRefTL.ShowImage = True
        '
        'mnuMediaTypeLbl
        '
        resources.ApplyResources(Me.mnuMediaTypeLbl, "mnuMediaTypeLbl")
        Me.mnuMediaTypeLbl.Image = My.Resources.Resources.Refs_MediaTypeLbl
        Me.mnuMediaTypeLbl.Items.Add(Me.rbMagneticTapeTL)
        Me.mnuMediaTypeLbl.Items.Add(Me.rbDiskTL)
        Me.mnuMediaTypeLbl.Items.Add(Me.rbCdRomTL)
        Me.mnuMediaTypeLbl.Items.Add(Me.rbOnlineTL)
        Me.mnuMediaTypeLbl.Name = "mnuMediaTypeLbl"
        Me.mnuMediaTypeLbl.ShowImage = True
        '
        'rbMagneticTapeTL
        '
        resources.ApplyResources(Me.rbMagneticTapeTL, "rbMagneticTapeTL")
        Me.rbMagneticTapeTL.Name = "rbMagneticTapeTL"
        Me.rbMagneticTapeTL.ShowImage = True
        '
        'rbDiskTL
        '
        resources.ApplyResources(Me.rbDiskTL, "rbDiskTL")
        Me.rbDiskTL.Name = "rbDiskTL"
        Me.rbDiskTL.ShowImage = True
        '
        'rbCdRomTL
        '
        resources.ApplyResources(Me.rbCdRomTL, "rbCdRomTL")
        Me.rbCdRomTL.Name = "rbCdRomTL"
        Me.rbCdRomTL.ShowImage = True
        '
        'rbOnlineTL
        '
        resources.ApplyResources(Me.rbOnlineTL, "rbOnlineTL")
        Me.rbOnlineTL.Name = "rbOnlineTL"
        Me.rbOnlineTL.ShowImage = True
        '
        'grpFields
        '
        Me.grpFields.Items.Add(Me.mnuFieldsAction)
        Me.grpFields.Items.Add(Me.mnuFieldsInsert)
        resources.ApplyResources(Me.grpFields, "grpFields")
        Me.grpFields.Name = "grpFields"
        '
        'mnuFieldsAction
        '
        resources.ApplyResources(Me.mnuFieldsAction, "mnuFieldsAction")
        Me.mnuFieldsAction.Image = My.Resources.Resources.Fields_Action
        Me.mnuFieldsAction.Items.Add(Me.rbFieldsUpdate)
        Me.mnuFieldsAction.Items.Add(Me.rbFieldsLock)
        Me.mnuFieldsAction.Items.Add(Me.rbFieldsUnlock)
        Me.mnuFieldsAction.Items.Add(Me.rbFieldsShowCode)
        Me.mnuFieldsAction.Name = "mnuFieldsAction"
        Me.mnuFieldsAction.ShowImage = True
        '
        'rbFieldsUpdate
        '
        resources.ApplyResources(Me.rbFieldsUpdate, "rbFieldsUpdate")
        Me.rbFieldsUpdate.Image = My.Resources.Resources.Fields_Update
        Me.rbFieldsUpdate.Name = "rbFieldsUpdate"
        Me.rbFieldsUpdate.ShowImage = True
        '
        'rbFieldsLock
        '
        resources.ApplyResources(Me.rbFieldsLock, "rbFieldsLock")
        Me.rbFieldsLock.Image = My.Resources.Resources.Fields_Lock
        Me.rbFieldsLock.Name = "rbFieldsLock"
        Me.rbFieldsLock.ShowImage = True
        '
        'rbFieldsUnlock
        '
        resources.ApplyResources(Me.rbFieldsUnlock, "rbFieldsUnlock")
        Me.rbFieldsUnlock.Image = My.Resources.Resources.Fields_Unlock
        Me.rbFieldsUnlock.Name = "rbFieldsUnlock"
        Me.rbFieldsUnlock.ShowImage = True
        '
        'rbFieldsShowCode
        '
        resources.ApplyResources(Me.rbFieldsShowCode, "rbFieldsShowCode")
        Me.rbFieldsShowCode.Image = My.Resources.Resources.Fields_ShowCode
        Me.rbFieldsShowCode.Name = "rbFieldsShowCode"
        Me.rbFieldsShowCode.ShowImage = True
        '
        'mnuFieldsInsert
        '
        resources.ApplyResources(Me.mnuFieldsInsert, "mnuFieldsInsert")
        Me.mnuFieldsInsert.Dynamic = True
        Me.mnuFieldsInsert.Image = My.Resources.Resources.Fields_Insert
        Me.mnuFieldsInsert.Items.Add(Me.rbHeaderHeading1)
        Me.mnuFieldsInsert.Items.Add(Me.rbAppendixHead1)
        Me.mnuFieldsInsert.Items.Add(Me.rbHeadingSwitch)
        Me.mnuFieldsInsert.Items.Add(Me.rbAppendixHeadSwitch)
        Me.mnuFieldsInsert.Items.Add(Me.rbFooterPageNum)
        Me.mnuFieldsInsert.Items.Add(Me.rbFooterPageTotal)
        Me.mnuFieldsInsert.Items.Add(Me.Separator8)
        Me.mnuFieldsInsert.Items.Add(Me.rbFieldsHeading)
        Me.mnuFieldsInsert.Items.Add(Me.rbFieldsAppendixHead)
        Me.mnuFieldsInsert.Name = "mnuFieldsInsert"
        Me.mnuFieldsInsert.ShowImage = True
        '
        'rbHeaderHeading1
        '
        resources.ApplyResources(Me.rbHeaderHeading1, "rbHeaderHeading1")
        Me.rbHeaderHeading1.Image = My.Resources.Resources.Header_Heading1
        Me.rbHeaderHeading1.Name = "rbHeaderHeading1"
        Me.rbHeaderHeading1.ShowImage = True
        '
        'rbAppendixHead1
        '
        resources.ApplyResources(Me.rbAppendixHead1, "rbAppendixHead1")
        Me.rbAppendixHead1.Image = My.Resources.Resources.Header_AppendixHead1
        Me.rbAppendixHead1.Name = "rbAppendixHead1"
        Me.rbAppendixHead1.ShowImage = True
        '
        'rbHeadingSwitch
        '
        resources.ApplyResources(Me.rbHeadingSwitch, "rbHeadingSwitch")
        Me.rbHeadingSwitch.Image = My.Resources.Resources.Header_HeadingSwitch
        Me.rbHeadingSwitch.Name = "rbHeadingSwitch"
        Me.rbHeadingSwitch.ShowImage = True
        '
        'rbAppendixHeadSwitch
        '
        resources.ApplyResources(Me.rbAppendixHeadSwitch, "rbAppendixHeadSwitch")
        Me.rbAppendixHeadSwitch.Image = My.Resources.Resources.Header_AppendixHeadSwitch
        Me.rbAppendixHeadSwitch.Name = "rbAppendixHeadSwitch"
        Me.rbAppendixHeadSwitch.ShowImage = True
        '
        'rbFooterPageNum
        '
        resources.ApplyResources(Me.rbFooterPageNum, "rbFooterPageNum")
        Me.rbFooterPageNum.Image = My.Resources.Resources.Footer_PageNum
        Me.rbFooterPageNum.Name = "rbFooterPageNum"
        Me.rbFooterPageNum.ShowImage = True
        '
        'rbFooterPageTotal
        '
        resources.ApplyResources(Me.rbFooterPageTotal, "rbFooterPageTotal")
        Me.rbFooterPageTotal.Image = My.Resources.Resources.Footer_PageTotal
        Me.rbFooterPageTotal.Name = "rbFooterPageTotal"
        Me.rbFooterPageTotal.ShowImage = True
        '
        'Separator8
        '
        resources.ApplyResources(Me.Separator8, "Separator8")
        Me.Separator8.Name = "Separator8"
        '
        'rbFieldsHeading
        '
        resources.ApplyResources(Me.rbFieldsHeading, "rbFieldsHeading")
        Me.rbFieldsHeading.Name = "rbFieldsHeading"
        Me.rbFieldsHeading.ShowImage = True
        '
        'rbFieldsAppendixHead
        '
        resources.ApplyResources(Me.rbFieldsAppendixHead, "rbFieldsAppendixHead")
        Me.rbFieldsAppendixHead.Name = "rbFieldsAppendixHead"
        Me.rbFieldsAppendixHead.ShowImage = True
        '
        'grpBmManagement
        '
        Me.grpBmManagement.Items.Add(Me.mnuPageOrientation)
        Me.grpBmManagement.Items.Add(Me.mnuBmManagement)
        resources.ApplyResources(Me.grpBmManagement, "grpBmManagement")
        Me.grpBmManagement.Name = "grpBmManagement"
        '
        'mnuPageOrientation
        '
        resources.ApplyResources(Me.mnuPageOrientation, "mnuPageOrientation")
        Me.mnuPageOrientation.Image = My.Resources.Resources.PageOrientation
        Me.mnuPageOrientation.Items.Add(Me.rbPagePortrait)
        Me.mnuPageOrientation.Items.Add(Me.rbPageLandscape)
        Me.mnuPageOrientation.Name = "mnuPageOrientation"
        Me.mnuPageOrientation.ShowImage = True
        '
        'rbPagePortrait
        '
        resources.ApplyResources(Me.rbPagePortrait, "rbPagePortrait")
        Me.rbPagePortrait.Image = My.Resources.Resources.PagePortrait
        Me.rbPagePortrait.Name = "rbPagePortrait"
        Me.rbPagePortrait.ShowImage = True
        '
        'rbPageLandscape
        '
        resources.ApplyResources(Me.rbPageLandscape, "rbPageLandscape")
        Me.rbPageLandscape.Image = My.Resources.Resources.PageLandscape
        Me.rbPageLandscape.Name = "rbPageLandscape"
        Me.rbPageLandscape.ShowImage = True
        '
        'mnuBmManagement
        '
        resources.ApplyResources(Me.mnuBmManagement, "mnuBmManagement")
        Me.mnuBmManagement.Dynamic = True
        Me.mnuBmManagement.Image = My.Resources.Resources.BM_Management
        Me.mnuBmManagement.Items.Add(Me.rbBmShowList)
        Me.mnuBmManagement.Items.Add(Me.rbBmAdd)
        Me.mnuBmManagement.Items.Add(Me.Separator9)
        Me.mnuBmManagement.Items.Add(Me.rbBmInsert)
        Me.mnuBmManagement.Items.Add(Me.rbBmInsertBatch)
        Me.mnuBmManagement.Items.Add(Me.rbBmInsertBatchOtherRow)
        Me.mnuBmManagement.Name = "mnuBmManagement"
        Me.mnuBmManagement.ShowImage = True
        '
        'rbBmShowList
        '
        resources.ApplyResources(Me.rbBmShowList, "rbBmShowList")
        Me.rbBmShowList.Image = My.Resources.Resources.BM_ShowList
        Me.rbBmShowList.Name = "rbBmShowList"
        Me.rbBmShowList.ShowImage = True
        '
        'rbBmAdd
        '
        resources.ApplyResources(Me.rbBmAdd, "rbBmAdd")
        Me.rbBmAdd.Image = My.Resources.Resources.BM_Add
        Me.rbBmAdd.Name = "rbBmAdd"
        Me.rbBmAdd.ShowImage = True
        '
        'Separator9
        '
        resources.ApplyResources(Me.Separator9, "Separator9")
        Me.Separator9.Name = "Separator9"
        '
        'rbBmInsert
        '
        resources.ApplyResources(Me.rbBmInsert, "rbBmInsert")
        Me.rbBmInsert.Name = "rbBmInsert"
        Me.rbBmInsert.ShowImage = True
        '
        'rbBmInsertBatch
        '
        resources.ApplyResources(Me.rbBmInsertBatch, "rbBmInsertBatch")
        Me.rbBmInsertBatch.Name = "rbBmInsertBatch"
        Me.rbBmInsertBatch.ShowImage = True
        '
        'rbBmInsertBatchOtherRow
        '
        resources.ApplyResources(Me.rbBmInsertBatchOtherRow, "rbBmInsertBatchOtherRow")
        Me.rbBmInsertBatchOtherRow.Name = "rbBmInsertBatchOtherRow"
        Me.rbBmInsertBatchOtherRow.ShowImage = True
        '
        'grpFormat
        '
        Me.grpFormat.Items.Add(Me.mnuFormat)
        Me.grpFormat.Items.Add(Me.mnuStyle)
        resources.ApplyResources(Me.grpFormat, "grpFormat")
        Me.grpFormat.Name = "grpFormat"
        '
        'mnuFormat
        '
        resources.ApplyResources(Me.mnuFormat, "mnuFormat")
        Me.mnuFormat.Dynamic = True
        Me.mnuFormat.Image = My.Resources.Resources.Format
        Me.mnuFormat.Items.Add(Me.rbUpdateCaptionFormat)
        Me.mnuFormat.Items.Add(Me.rbUpdateLayouts)
        Me.mnuFormat.Items.Add(Me.rbRegulateLayouts)
        Me.mnuFormat.Items.Add(Me.rbRegUpdLayouts)
        Me.mnuFormat.Name = "mnuFormat"
        Me.mnuFormat.ShowImage = True
        '
        'rbUpdateCaptionFormat
        '
        resources.ApplyResources(Me.rbUpdateCaptionFormat, "rbUpdateCaptionFormat")
        Me.rbUpdateCaptionFormat.Image = My.Resources.Resources.Format_CapUpdate
        Me.rbUpdateCaptionFormat.Name = "rbUpdateCaptionFormat"
        Me.rbUpdateCaptionFormat.ShowImage = True
        '
        'rbUpdateLayouts
        '
        resources.ApplyResources(Me.rbUpdateLayouts, "rbUpdateLayouts")
        Me.rbUpdateLayouts.Image = My.Resources.Resources.Format_Update
        Me.rbUpdateLayouts.Name = "rbUpdateLayouts"
        Me.rbUpdateLayouts.ShowImage = True
        '
        'rbRegulateLayouts
        '
        resources.ApplyResources(Me.rbRegulateLayouts, "rbRegulateLayouts")
        Me.rbRegulateLayouts.Image = My.Resources.Resources.Format_Regulate
        Me.rbRegulateLayouts.Name = "rbRegulateLayouts"
        Me.rbRegulateLayouts.ShowImage = True
        '
        'rbRegUpdLayouts
        '
        resources.ApplyResources(Me.rbRegUpdLayouts, "rbRegUpdLayouts")
        Me.rbRegUpdLayouts.Image = My.Resources.Resources.Format_UpdReg
        Me.rbRegUpdLayouts.Name = "rbRegUpdLayouts"
        Me.rbRegUpdLayouts.ShowImage = True
        '
        'mnuStyle
        '
        resources.ApplyResources(Me.mnuStyle, "mnuStyle")
        Me.mnuStyle.Image = My.Resources.Resources.Style
        Me.mnuStyle.Items.Add(Me.rbAddStyle)
        Me.mnuStyle.Items.Add(Me.rbDeleteStyle)
        Me.mnuStyle.Items.Add(Me.rbClearStyle)
        Me.mnuStyle.Name = "mnuStyle"
        Me.mnuStyle.ShowImage = True
        '
        'rbAddStyle
        '
        resources.ApplyResources(Me.rbAddStyle, "rbAddStyle")
        Me.rbAddStyle.Image = My.Resources.Resources.Style_Add
        Me.rbAddStyle.Name = "rbAddStyle"
        Me.rbAddStyle.ShowImage = True
        '
        'rbDeleteStyle
        '
        resources.ApplyResources(Me.rbDeleteStyle, "rbDeleteStyle")
        Me.rbDeleteStyle.Image = My.Resources.Resources.Style_Delete
        Me.rbDeleteStyle.Name = "rbDeleteStyle"
        Me.rbDeleteStyle.ShowImage = True
        '
        'rbClearStyle
        '
        resources.ApplyResources(Me.rbClearStyle, "rbClearStyle")
        Me.rbClearStyle.Image = My.Resources.Resources.Style_Clear
        Me.rbClearStyle.Name = "rbClearStyle"
        Me.rbClearStyle.ShowImage = True
        '
        'grpMainFuncs
        '
        Me.grpMainFuncs.Items.Add(Me.sbQuickCap)
        Me.grpMainFuncs.Items.Add(Me.sbRecInsRef)
        Me.grpMainFuncs.Items.Add(Me.sbToggleRecordLoc)
        Me.grpMainFuncs.Items.Add(Me.rbInsertFootNote)
        Me.grpMainFuncs.Items.Add(Me.sbEditRefs)
        Me.grpMainFuncs.Items.Add(Me.rbEditRefsRestore)
        Me.grpMainFuncs.Items.Add(Me.rbEditRefsEndNote)
        resources.ApplyResources(Me.grpMainFuncs, "grpMainFuncs")
        Me.grpMainFuncs.Name = "grpMainFuncs"
        '
        'sbQuickCap
        '
        Me.sbQuickCap.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        resources.ApplyResources(Me.sbQuickCap, "sbQuickCap")
        Me.sbQuickCap.Image = My.Resources.Resources.QuickCap_32
        Me.sbQuickCap.Items.Add(Me.rbFigCap)
        Me.sbQuickCap.Items.Add(Me.rbTabCap)
        Me.sbQuickCap.Items.Add(Me.rbEquCap)
        Me.sbQuickCap.Name = "sbQuickCap"
        '
        'rbFigCap
        '
        resources.ApplyResources(Me.rbFigCap, "rbFigCap")
        Me.rbFigCap.Image = My.Resources.Resources.FigCap
        Me.rbFigCap.Name = "rbFigCap"
        Me.rbFigCap.ShowImage = True
        '
        'rbTabCap
        '
        resources.ApplyResources(Me.rbTabCap, "rbTabCap")
        Me.rbTabCap.Image = My.Resources.Resources.TabCap
        Me.rbTabCap.Name = "rbTabCap"
        Me.rbTabCap.ShowImage = True
        '
        'rbEquCap
        '
        resources.ApplyResources(Me.rbEquCap, "rbEquCap")
        Me.rbEquCap.Image = My.Resources.Resources.EquCap
        Me.rbEquCap.Name = "rbEquCap"
        Me.rbEquCap.ShowImage = True
        '
        'sbRecInsRef
        '
        Me.sbRecInsRef.ButtonType = Microsoft.Office.Tools.Ribbon.RibbonButtonType.ToggleButton
        Me.sbRecInsRef.ControlSize = Microsoft.Office.Core.RibbonControlSize.RibbonControlSizeLarge
        resources.ApplyResources(Me.sbRecInsRef, "sbRecInsRef")
        Me.sbRecInsRef.Image = My.Resources.Resources.z_RecInsRef_word32
        Me.sbRecInsRef.Items.Add(Me.rbReturnLocB4Jump)
        Me.sbRecInsRef.Items.Add(Me.rbRecordRef)
        Me.sbRecInsRef.Items.Add(Me.rbInsertRef)
        Me.sbRecInsRef.Name = "sbRecInsRef"
        '
        'rbReturnLocB4Jump
        '
        resources.ApplyResources(Me.rbReturnLocB4Jump, "rbReturnLocB4Jump")
        Me.rbReturnLocB4Jump.Image = My.Resources.Resources.ReturnRef
        Me.rbReturnLocB4Jump.Name = "rbReturnLocB4Jump"
        Me.rbReturnLocB4Jump.ShowImage = True
        '
        'rbRecordRef
        '
        resources.ApplyResources(Me.rbRecordRef, "rbRecordRef")
        Me.rbRecordRef.Image = My.Resources.Resources.z_RecRef_word16
        Me.rbRecordRef.Name = "rbRecordRef"
        Me.rbRecordRef.ShowImage = True
        '
        'rbInsertRef
        '
        resources.ApplyResources(Me.rbInsertRef, "rbInsertRef")
        Me.rbInsertRef.Image = My.Resources.Resources.z_InsRef_word16
        Me.rbInsertRef.Name = "rbInsertRef"
        Me.rbInsertRef.ShowImage = True
        '
        'sbToggleRecordLoc
        '
        resources.ApplyResources(Me.sbToggleRecordLoc, "sbToggleRecordLoc")
        Me.sbToggleRecordLoc.Image = My.Resources.Resources.RecordLoc
        Me.sbToggleRecordLoc.Items.Add(Me.rbRecordLoc)
        Me.sbToggleRecordLoc.Items.Add(Me.rbReturnLoc)
        Me.sbToggleRecordLoc.Name = "sbToggleRecordLoc"
        '
        'rbRecordLoc
        '
        resources.ApplyResources(Me.rbRecordLoc, "rbRecordLoc")
        Me.rbRecordLoc.Image = My.Resources.Resources.RecordLoc
        Me.rbRecordLoc.Name = "rbRecordLoc"
        Me.rbRecordLoc.ShowImage = True
        '
        'rbReturnLoc
        '
        resources.ApplyResources(Me.rbReturnLoc, "rbReturnLoc")
        Me.rbReturnLoc.Image = My.Resources.Resources.ReturnLoc
        Me.rbReturnLoc.Name = "rbReturnLoc"
        Me.rbReturnLoc.ShowImage = True
        '
        'rbInsertFootNote
        '
        resources.ApplyResources(Me.rbInsertFootNote, "rbInsertFootNote")
        Me.rbInsertFootNote.Image = My.Resources.Resources.InsertFootNote_16
        Me.rbInsertFootNote.Name = "rbInsertFootNote"
        Me.rbInsertFootNote.ShowImage = True
        '
        'sbEditRefs
        '
        resources.ApplyResources(Me.sbEditRefs, "sbEditRefs")
        Me.sbEditRefs.Image = My.Resources.Resources.EditRefs_16
        Me.sbEditRefs.Items.Add(Me.rbEditRefsNoNew)
        Me.sbEditRefs.Name = "sbEditRefs"
        '
        'rbEditRefsNoNew
        '
        resources.ApplyResources(Me.rbEditRefsNoNew, "rbEditRefsNoNew")
        Me.rbEditRefsNoNew.Image = My.Resources.Resources.EditRefsNoNew_16
        Me.rbEditRefsNoNew.Name = "rbEditRefsNoNew"
        Me.rbEditRefsNoNew.ShowImage = True
        '
        'rbEditRefsRestore
        '
        resources.ApplyResources(Me.rbEditRefsRestore, "rbEditRefsRestore")
        Me.rbEditRefsRestore.Image = My.Resources.Resources.EditRefsCancel_16
        Me.rbEditRefsRestore.Name = "rbEditRefsRestore"
        Me.rbEditRefsRestore.ShowImage = True
        '
        'rbEditRefsEndNote
        '
        resources.ApplyResources(Me.rbEditRefsEndNote, "rbEditRefsEndNote")
        Me.rbEditRefsEndNote.Image = My.Resources.Resources.EditRefsEndNote_16
        Me.rbEditRefsEndNote.Name = "rbEditRefsEndNote"
        Me.rbEditRefsEndNote.ShowImage = True
        '
        'grpMinorFuncs
        '
        Me.grpMinorFuncs.Items.Add(Me.sbWildcardSearch)
        Me.grpMinorFuncs.Items.Add(Me.rbThesesCheck)
        Me.grpMinorFuncs.Items.Add(Me.rbThesesModify)
        resources.ApplyResources(Me.grpMinorFuncs, "grpMinorFuncs")
        Me.grpMinorFuncs.Name = "grpMinorFuncs"
        '
        'sbWildcardSearch
        '
        resources.ApplyResources(Me.sbWildcardSearch, "sbWildcardSearch")
        Me.sbWildcardSearch.Image = My.Resources.Resources.WildcardSearch
        Me.sbWildcardSearch.Items.Add(Me.rbDeleteFootNoteSeparator)
        Me.sbWildcardSearch.Items.Add(Me.rbDeleteEndNoteSeparator)
        Me.sbWildcardSearch.Items.Add(Me.rbInsertCheckBox)
        Me.sbWildcardSearch.Name = "sbWildcardSearch"
        '
        'rbDeleteFootNoteSeparator
        '
        resources.ApplyResources(Me.rbDeleteFootNoteSeparator, "rbDeleteFootNoteSeparator")
        Me.rbDeleteFootNoteSeparator.Name = "rbDeleteFootNoteSeparator"
        Me.rbDeleteFootNoteSeparator.ShowImage = True
        '
        'rbDeleteEndNoteSeparator
        '
        resources.ApplyResources(Me.rbDeleteEndNoteSeparator, "rbDeleteEndNoteSeparator")
        Me.rbDeleteEndNoteSeparator.Name = "rbDeleteEndNoteSeparator"
        Me.rbDeleteEndNoteSeparator.ShowImage = True
        '
        'rbInsertCheckBox
        '
        resources.ApplyResources(Me.rbInsertCheckBox, "rbInsertCheckBox")
        Me.rbInsertCheckBox.Image = My.Resources.Resources.z_CheckBox_16
        Me.rbInsertCheckBox.Name = "rbInsertCheckBox"
        Me.rbInsertCheckBox.ShowImage = True
        '
        'rbThesesCheck
        '
        resources.ApplyResources(Me.rbThesesCheck, "rbThesesCheck")
        Me.rbThesesCheck.Image = My.Resources.Resources.z_cha_chong
        Me.rbThesesCheck.Name = "rbThesesCheck"
        Me.rbThesesCheck.ShowImage = True
        '
        'rbThesesModify
        '
        resources.ApplyResources(Me.rbThesesModify, "rbThesesModify")
        Me.rbThesesModify.Image = My.Resources.Resources.z_gai_chong
        Me.rbThesesModify.Name = "rbThesesModify"
        Me.rbThesesModify.ShowImage = True
        '
        'Ribbon1
        '
        Me.Name = "Ribbon1"
        Me.RibbonType = "Microsoft.Word.Document"
        Me.Tabs.Add(Me.Tab1)
        Me.Tabs.Add(Me.TAD)
        Me.Tab1.ResumeLayout(False)
        Me.Tab1.PerformLayout()
        Me.TAD.ResumeLayout(False)
        Me.TAD.PerformLayout()
        Me.grpTAD.ResumeLayout(False)
        Me.grpTAD.PerformLayout()
        Me.grpTemplate.ResumeLayout(False)
        Me.grpTemplate.PerformLayout()
        Me.grpChapSec.ResumeLayout(False)
        Me.grpChapSec.PerformLayout()
        Me.grpPara.ResumeLayout(False)
        Me.grpPara.PerformLayout()
        Me.grpFig.ResumeLayout(False)
        Me.grpFig.PerformLayout()
        Me.grpTab.ResumeLayout(False)
        Me.grpTab.PerformLayout()
        Me.grpRefs.ResumeLayout(False)
        Me.grpRefs.PerformLayout()
        Me.grpFields.ResumeLayout(False)
        Me.grpFields.PerformLayout()
        Me.grpBmManagement.ResumeLayout(False)
        Me.grpBmManagement.PerformLayout()
        Me.grpFormat.ResumeLayout(False)
        Me.grpFormat.PerformLayout()
        Me.grpMainFuncs.ResumeLayout(False)
        Me.grpMainFuncs.PerformLayout()
        Me.grpMinorFuncs.ResumeLayout(False)
        Me.grpMinorFuncs.PerformLayout()

    End Sub

End Class
