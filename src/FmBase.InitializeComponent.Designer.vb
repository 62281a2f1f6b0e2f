Partial Class FmBase
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmBase))
        Dim RasterMagnifyGlass1 As Leadtools.WinForms.RasterMagnifyGlass = New Leadtools.WinForms.RasterMagnifyGlass
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CBBW = New System.Windows.Forms.CheckBox
        Me.CBColor = New System.Windows.Forms.CheckBox
        Me.CBVisual = New System.Windows.Forms.CheckBox
        Me.CBPics = New System.Windows.Forms.CheckBox
        Me.CBCommon = New System.Windows.Forms.CheckBox
        Me.CBPicNames = New System.Windows.Forms.CheckBox
        Me.CBList = New System.Windows.Forms.CheckBox
        Me.CBAnatomical = New System.Windows.Forms.CheckBox
        Me.CBTabs = New System.Windows.Forms.CheckBox
        Me.PBDown = New System.Windows.Forms.Button
        Me.PBUp = New System.Windows.Forms.Button
        Me.PBDelete = New System.Windows.Forms.Button
        Me.PBEdit = New System.Windows.Forms.Button
        Me.PBPrint = New System.Windows.Forms.Button
        Me.PBClear = New System.Windows.Forms.Button
        Me.ABSearchList0 = New System.Windows.Forms.MenuItem
        Me.ABSearchList1 = New System.Windows.Forms.MenuItem
        Me.ABSearchList2 = New System.Windows.Forms.MenuItem
        Me._ABSearchName_0 = New System.Windows.Forms.MenuItem
        Me._ABSearchName_1 = New System.Windows.Forms.MenuItem
        Me.ABSearchScreen0 = New System.Windows.Forms.MenuItem
        Me.ABSearchScreen1 = New System.Windows.Forms.MenuItem
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.ABFile = New System.Windows.Forms.MenuItem
        Me.ABUndo = New System.Windows.Forms.MenuItem
        Me.ABClear = New System.Windows.Forms.MenuItem
        Me.ABLoginSeperator = New System.Windows.Forms.MenuItem
        Me.ABLogout = New System.Windows.Forms.MenuItem
        Me.ABLogin = New System.Windows.Forms.MenuItem
        Me.ABHolder = New System.Windows.Forms.MenuItem
        Me.ABSetup = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.ABChooseFacility = New System.Windows.Forms.MenuItem
        Me.ABChooseFacilityLine = New System.Windows.Forms.MenuItem
        Me.ABBackup = New System.Windows.Forms.MenuItem
        Me.ABRestore = New System.Windows.Forms.MenuItem
        Me.ABHolder1 = New System.Windows.Forms.MenuItem
        Me.ABRegNewMod = New System.Windows.Forms.MenuItem
        Me.ABRegLine = New System.Windows.Forms.MenuItem
        Me.ABExit = New System.Windows.Forms.MenuItem
        Me.ABRegister = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.ABPrintNumbers = New System.Windows.Forms.MenuItem
        Me.ABPrintWorksheet = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.ABQuickPrint = New System.Windows.Forms.MenuItem
        Me.ABQuickWorkout = New System.Windows.Forms.MenuItem
        Me.ABQuickBlank = New System.Windows.Forms.MenuItem
        Me.MenuItem5 = New System.Windows.Forms.MenuItem
        Me.ABExerciseProTabs = New System.Windows.Forms.MenuItem
        Me.ABActiveCareTabs = New System.Windows.Forms.MenuItem
        Me.ABExpertTabs = New System.Windows.Forms.MenuItem
        Me.ABTherabandTabs = New System.Windows.Forms.MenuItem
        Me.ABTabsLine = New System.Windows.Forms.MenuItem
        Me.ABShowTabs = New System.Windows.Forms.MenuItem
        Me.ABMaintainCustomTabs = New System.Windows.Forms.MenuItem
        Me.ABSearch = New System.Windows.Forms.MenuItem
        Me.ABBW = New System.Windows.Forms.MenuItem
        Me.ABColor = New System.Windows.Forms.MenuItem
        Me.MenuItem10 = New System.Windows.Forms.MenuItem
        Me.ABHolder2 = New System.Windows.Forms.MenuItem
        Me.ABHolder3 = New System.Windows.Forms.MenuItem
        Me.ABAdd = New System.Windows.Forms.MenuItem
        Me.ABNewProtocol = New System.Windows.Forms.MenuItem
        Me.ABAddExercise = New System.Windows.Forms.MenuItem
        Me.ABNewPatEd = New System.Windows.Forms.MenuItem
        Me.ABNewTab = New System.Windows.Forms.MenuItem
        Me.ABTranslate = New System.Windows.Forms.MenuItem
        Me.ABStatistics = New System.Windows.Forms.MenuItem
        Me.ABReview = New System.Windows.Forms.MenuItem
        Me.ABReviewTranslations = New System.Windows.Forms.MenuItem
        Me.ABCompare = New System.Windows.Forms.MenuItem
        Me.ABPictureReview = New System.Windows.Forms.MenuItem
        Me.ABPatient = New System.Windows.Forms.MenuItem
        Me.ABLastProgram = New System.Windows.Forms.MenuItem
        Me.ABSearchProgram = New System.Windows.Forms.MenuItem
        Me.ABReports = New System.Windows.Forms.MenuItem
        Me.ABExerPat = New System.Windows.Forms.MenuItem
        Me.ABProtocolSum = New System.Windows.Forms.MenuItem
        Me.ABExerSumm = New System.Windows.Forms.MenuItem
        Me.ABFrequencyReport = New System.Windows.Forms.MenuItem
        Me.ABMatrix = New System.Windows.Forms.MenuItem
        Me.ABClinic = New System.Windows.Forms.MenuItem
        Me.ABProfessional = New System.Windows.Forms.MenuItem
        Me.ABElteTo = New System.Windows.Forms.MenuItem
        Me.ABHolder4 = New System.Windows.Forms.MenuItem
        Me.ABFacility = New System.Windows.Forms.MenuItem
        Me.ABAdmin = New System.Windows.Forms.MenuItem
        Me.ABMaintPract = New System.Windows.Forms.MenuItem
        Me.ABLists = New System.Windows.Forms.MenuItem
        Me.ABMaintainTabs = New System.Windows.Forms.MenuItem
        Me.ABActivityLog = New System.Windows.Forms.MenuItem
        Me.ABPatientHistory = New System.Windows.Forms.MenuItem
        Me.ABRestoreExer = New System.Windows.Forms.MenuItem
        Me.ABRestoreProt = New System.Windows.Forms.MenuItem
        Me.ABExerciseDefaults = New System.Windows.Forms.MenuItem
        Me.MenuItem8 = New System.Windows.Forms.MenuItem
        Me.ABTutSearch = New System.Windows.Forms.MenuItem
        Me.ABTutAdd = New System.Windows.Forms.MenuItem
        Me.ABTutSet = New System.Windows.Forms.MenuItem
        Me.ABTutHistory = New System.Windows.Forms.MenuItem
        Me.ABVidEMR = New System.Windows.Forms.MenuItem
        Me.ABHelp = New System.Windows.Forms.MenuItem
        Me.ABHelpContents = New System.Windows.Forms.MenuItem
        Me.ABHelpQuestions = New System.Windows.Forms.MenuItem
        Me.ABHolder5 = New System.Windows.Forms.MenuItem
        Me.ABTutorial = New System.Windows.Forms.MenuItem
        Me.ABVideo = New System.Windows.Forms.MenuItem
        Me.ABTutSearch2 = New System.Windows.Forms.MenuItem
        Me.ABTutAdd2 = New System.Windows.Forms.MenuItem
        Me.ABTutSet2 = New System.Windows.Forms.MenuItem
        Me.ABTutHistory2 = New System.Windows.Forms.MenuItem
        Me.ABVidEMR2 = New System.Windows.Forms.MenuItem
        Me.ABHolder6 = New System.Windows.Forms.MenuItem
        Me.ABWeb = New System.Windows.Forms.MenuItem
        Me.ABTechSupport = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.ABCheckForUpdate = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.ABPrintManual = New System.Windows.Forms.MenuItem
        Me.ABHolder7 = New System.Windows.Forms.MenuItem
        Me.ABHelpAbout = New System.Windows.Forms.MenuItem
        Me.GPicHolder = New System.Windows.Forms.GroupBox
        Me.LBSelect = New System.Windows.Forms.ListBox
        Me.MMSelect = New System.Windows.Forms.ContextMenu
        Me.ABWarmup = New System.Windows.Forms.MenuItem
        Me.ABWorkout = New System.Windows.Forms.MenuItem
        Me.ABCoolDown = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.ABFavorites = New System.Windows.Forms.MenuItem
        Me.MenuItem9 = New System.Windows.Forms.MenuItem
        Me.ABViewEdit = New System.Windows.Forms.MenuItem
        Me.ABRemove = New System.Windows.Forms.MenuItem
        Me.ABMoveUp = New System.Windows.Forms.MenuItem
        Me.ABMoveDown = New System.Windows.Forms.MenuItem
        Me.LSelected = New System.Windows.Forms.Label
        Me.ImPic = New Leadtools.WinForms.RasterImageViewer
        Me.PLine = New System.Windows.Forms.Panel
        Me.LSearch = New System.Windows.Forms.Label
        Me.LSearchOptions = New System.Windows.Forms.Label
        Me.TBarMain = New System.Windows.Forms.ToolBar
        Me.BBClear = New System.Windows.Forms.ToolBarButton
        Me.BBSettings = New System.Windows.Forms.ToolBarButton
        Me.BBExit = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.BBNumberPrint = New System.Windows.Forms.ToolBarButton
        Me.BBPrint = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.BBAddProtocol = New System.Windows.Forms.ToolBarButton
        Me.BBAddExercise = New System.Windows.Forms.ToolBarButton
        Me.BBAddTopic = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton
        Me.BBLastProgram = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.BBClientReport = New System.Windows.Forms.ToolBarButton
        Me.BBProtocolReport = New System.Windows.Forms.ToolBarButton
        Me.BBExerciseReport = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.BBStaff = New System.Windows.Forms.ToolBarButton
        Me.BBLists = New System.Windows.Forms.ToolBarButton
        Me.BBArchive = New System.Windows.Forms.ToolBarButton
        Me.BBRestoreExercise = New System.Windows.Forms.ToolBarButton
        Me.BBRestoreProtocol = New System.Windows.Forms.ToolBarButton
        Me.BBDefaults = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.BBHelp = New System.Windows.Forms.ToolBarButton
        Me.BBWeb = New System.Windows.Forms.ToolBarButton
        Me.BBTechSupport = New System.Windows.Forms.ToolBarButton
        Me.ImIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.CmPerPage = New System.Windows.Forms.ComboBox
        Me.TBPage = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.TBMain = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage2 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.TBMain2 = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage3 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.pnTips = New Infragistics.Win.Misc.UltraPanel
        Me.EnTip = New Infragistics.Win.UltraWinEditors.UltraTextEditor
        Me.PBVideo = New System.Windows.Forms.Button
        Me.PBHelp = New System.Windows.Forms.Button
        Me.PBPrev = New System.Windows.Forms.Button
        Me.PBNext = New System.Windows.Forms.Button
        Me.LTips = New System.Windows.Forms.Label
        Me.CBPrintBlank = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.PBColor = New System.Windows.Forms.Button
        Me.TxSpell = New TXTextControl.Proofing.TXSpellChecker
        Me.TX = New TXTextControl.TextControl
        Me.TimerRefresh = New System.Windows.Forms.Timer(Me.components)
        Me.ABAlsatix = New System.Windows.Forms.MenuItem
        Me.PLine.SuspendLayout()
        CType(Me.TBPage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TBPage.SuspendLayout()
        CType(Me.TBMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TBMain.SuspendLayout()
        CType(Me.TBMain2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TBMain2.SuspendLayout()
        Me.pnTips.ClientArea.SuspendLayout()
        Me.pnTips.SuspendLayout()
        CType(Me.EnTip, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CBPrintBlank, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(2, 24)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(260, 112)
        '
        'CBBW
        '
        Me.CBBW.Appearance = System.Windows.Forms.Appearance.Button
        Me.CBBW.BackColor = System.Drawing.Color.Transparent
        Me.CBBW.Image = CType(resources.GetObject("CBBW.Image"), System.Drawing.Image)
        Me.CBBW.Location = New System.Drawing.Point(602, 2)
        Me.CBBW.Name = "CBBW"
        Me.CBBW.Size = New System.Drawing.Size(24, 24)
        Me.CBBW.TabIndex = 189
        Me.ToolTip1.SetToolTip(Me.CBBW, "Display Black and White Pictures")
        Me.CBBW.UseVisualStyleBackColor = False
        '
        'CBColor
        '
        Me.CBColor.Appearance = System.Windows.Forms.Appearance.Button
        Me.CBColor.BackColor = System.Drawing.Color.Transparent
        Me.CBColor.Image = CType(resources.GetObject("CBColor.Image"), System.Drawing.Image)
        Me.CBColor.Location = New System.Drawing.Point(626, 2)
        Me.CBColor.Name = "CBColor"
        Me.CBColor.Size = New System.Drawing.Size(24, 24)
        Me.CBColor.TabIndex = 190
        Me.ToolTip1.SetToolTip(Me.CBColor, "Display Color Pictures")
        Me.CBColor.UseVisualStyleBackColor = False
        '
        'CBVisual
        '
        Me.CBVisual.Appearance = System.Windows.Forms.Appearance.Button
        Me.CBVisual.BackColor = System.Drawing.Color.Transparent
        Me.CBVisual.Image = CType(resources.GetObject("CBVisual.Image"), System.Drawing.Image)
        Me.CBVisual.Location = New System.Drawing.Point(551, 2)
        Me.CBVisual.Name = "CBVisual"
        Me.CBVisual.Size = New System.Drawing.Size(24, 24)
        Me.CBVisual.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.CBVisual, "Display Print Layout")
        Me.CBVisual.UseVisualStyleBackColor = False
        '
        'CBPics
        '
        Me.CBPics.Appearance = System.Windows.Forms.Appearance.Button
        Me.CBPics.BackColor = System.Drawing.Color.Silver
        Me.CBPics.Image = CType(resources.GetObject("CBPics.Image"), System.Drawing.Image)
        Me.CBPics.Location = New System.Drawing.Point(704, 2)
        Me.CBPics.Name = "CBPics"
        Me.CBPics.Size = New System.Drawing.Size(24, 24)
        Me.CBPics.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.CBPics, "Display Exercise Pictures without Names")
        Me.CBPics.UseVisualStyleBackColor = False
        '
        'CBCommon
        '
        Me.CBCommon.Appearance = System.Windows.Forms.Appearance.Button
        Me.CBCommon.BackColor = System.Drawing.Color.Silver
        Me.CBCommon.Image = CType(resources.GetObject("CBCommon.Image"), System.Drawing.Image)
        Me.CBCommon.Location = New System.Drawing.Point(758, 2)
        Me.CBCommon.Name = "CBCommon"
        Me.CBCommon.Size = New System.Drawing.Size(24, 24)
        Me.CBCommon.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.CBCommon, "Display Common Names")
        Me.CBCommon.UseVisualStyleBackColor = False
        '
        'CBPicNames
        '
        Me.CBPicNames.Appearance = System.Windows.Forms.Appearance.Button
        Me.CBPicNames.BackColor = System.Drawing.Color.Silver
        Me.CBPicNames.Image = CType(resources.GetObject("CBPicNames.Image"), System.Drawing.Image)
        Me.CBPicNames.Location = New System.Drawing.Point(680, 2)
        Me.CBPicNames.Name = "CBPicNames"
        Me.CBPicNames.Size = New System.Drawing.Size(24, 24)
        Me.CBPicNames.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.CBPicNames, "Display Exercise Pictures with Names")
        Me.CBPicNames.UseVisualStyleBackColor = False
        '
        'CBList
        '
        Me.CBList.Appearance = System.Windows.Forms.Appearance.Button
        Me.CBList.BackColor = System.Drawing.Color.Silver
        Me.CBList.Image = CType(resources.GetObject("CBList.Image"), System.Drawing.Image)
        Me.CBList.Location = New System.Drawing.Point(656, 2)
        Me.CBList.Name = "CBList"
        Me.CBList.Size = New System.Drawing.Size(24, 24)
        Me.CBList.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.CBList, "Display Search List")
        Me.CBList.UseVisualStyleBackColor = False
        '
        'CBAnatomical
        '
        Me.CBAnatomical.Appearance = System.Windows.Forms.Appearance.Button
        Me.CBAnatomical.BackColor = System.Drawing.Color.Silver
        Me.CBAnatomical.Image = CType(resources.GetObject("CBAnatomical.Image"), System.Drawing.Image)
        Me.CBAnatomical.Location = New System.Drawing.Point(734, 2)
        Me.CBAnatomical.Name = "CBAnatomical"
        Me.CBAnatomical.Size = New System.Drawing.Size(24, 24)
        Me.CBAnatomical.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.CBAnatomical, "Display Anatomical Names")
        Me.CBAnatomical.UseVisualStyleBackColor = False
        '
        'CBTabs
        '
        Me.CBTabs.Appearance = System.Windows.Forms.Appearance.Button
        Me.CBTabs.BackColor = System.Drawing.Color.Transparent
        Me.CBTabs.Checked = True
        Me.CBTabs.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBTabs.Image = CType(resources.GetObject("CBTabs.Image"), System.Drawing.Image)
        Me.CBTabs.Location = New System.Drawing.Point(575, 2)
        Me.CBTabs.Name = "CBTabs"
        Me.CBTabs.Size = New System.Drawing.Size(24, 24)
        Me.CBTabs.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.CBTabs, "Display Print List")
        Me.CBTabs.UseVisualStyleBackColor = False
        '
        'PBDown
        '
        Me.PBDown.AccessibleDescription = "Down"
        Me.PBDown.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PBDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBDown.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBDown.Image = CType(resources.GetObject("PBDown.Image"), System.Drawing.Image)
        Me.PBDown.Location = New System.Drawing.Point(424, 114)
        Me.PBDown.Name = "PBDown"
        Me.PBDown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBDown.Size = New System.Drawing.Size(24, 26)
        Me.PBDown.TabIndex = 4
        Me.PBDown.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBDown, "Change the order of the selected exercise, moving it down")
        Me.PBDown.UseVisualStyleBackColor = False
        '
        'PBUp
        '
        Me.PBUp.AccessibleDescription = "Up"
        Me.PBUp.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PBUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBUp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBUp.Image = CType(resources.GetObject("PBUp.Image"), System.Drawing.Image)
        Me.PBUp.Location = New System.Drawing.Point(424, 50)
        Me.PBUp.Name = "PBUp"
        Me.PBUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBUp.Size = New System.Drawing.Size(24, 26)
        Me.PBUp.TabIndex = 2
        Me.PBUp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBUp, "Change the order of the selected  exercise, moving it up")
        Me.PBUp.UseVisualStyleBackColor = False
        '
        'PBDelete
        '
        Me.PBDelete.AccessibleDescription = "Remove"
        Me.PBDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBDelete.FlatAppearance.BorderSize = 0
        Me.PBDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBDelete.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBDelete.Image = My.Resources.Resources._90x29Remove
        Me.PBDelete.Location = New System.Drawing.Point(424, 79)
        Me.PBDelete.Name = "PBDelete"
        Me.PBDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBDelete.Size = New System.Drawing.Size(91, 31)
        Me.PBDelete.TabIndex = 3
        Me.PBDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBDelete, "Remove the selected exercise ")
        Me.PBDelete.UseVisualStyleBackColor = False
        '
        'PBEdit
        '
        Me.PBEdit.AccessibleDescription = "Make Protocol"
        Me.PBEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBEdit.FlatAppearance.BorderSize = 0
        Me.PBEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBEdit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBEdit.Image = My.Resources.Resources._126x29MakeProtocol
        Me.PBEdit.Location = New System.Drawing.Point(488, 50)
        Me.PBEdit.Name = "PBEdit"
        Me.PBEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBEdit.Size = New System.Drawing.Size(128, 31)
        Me.PBEdit.TabIndex = 5
        Me.PBEdit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBEdit, "Use the Selected Exercises to make a Protocol")
        Me.PBEdit.UseVisualStyleBackColor = False
        '
        'PBPrint
        '
        Me.PBPrint.AccessibleDescription = "Print"
        Me.PBPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBPrint.FlatAppearance.BorderSize = 0
        Me.PBPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBPrint.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBPrint.Image = My.Resources.Resources._82x29Print
        Me.PBPrint.Location = New System.Drawing.Point(560, 50)
        Me.PBPrint.Name = "PBPrint"
        Me.PBPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBPrint.Size = New System.Drawing.Size(84, 31)
        Me.PBPrint.TabIndex = 7
        Me.PBPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBPrint, "Print the Selected Exercises")
        Me.PBPrint.UseVisualStyleBackColor = False
        '
        'PBClear
        '
        Me.PBClear.AccessibleDescription = "Clear"
        Me.PBClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBClear.FlatAppearance.BorderSize = 0
        Me.PBClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBClear.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBClear.Image = My.Resources.Resources._74x29Clear
        Me.PBClear.Location = New System.Drawing.Point(560, 90)
        Me.PBClear.Name = "PBClear"
        Me.PBClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBClear.Size = New System.Drawing.Size(77, 31)
        Me.PBClear.TabIndex = 8
        Me.PBClear.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBClear, "Clear the Selected Exercises")
        Me.PBClear.UseVisualStyleBackColor = False
        '
        'ABSearchList0
        '
        Me.ABSearchList0.Checked = True
        Me.ABSearchList0.Index = 6
        Me.ABSearchList0.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABSearchList0.Text = "Display Exercise &List"
        '
        'ABSearchList1
        '
        Me.ABSearchList1.Index = 7
        Me.ABSearchList1.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABSearchList1.Text = "Display Exercise &Pictures w/ Names"
        '
        'ABSearchList2
        '
        Me.ABSearchList2.Index = 8
        Me.ABSearchList2.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABSearchList2.Text = "Display &Exercise Pictures w/o Names"
        '
        '_ABSearchName_0
        '
        Me._ABSearchName_0.Checked = True
        Me._ABSearchName_0.Index = 3
        Me._ABSearchName_0.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me._ABSearchName_0.Text = "Display &Anatomical Names"
        '
        '_ABSearchName_1
        '
        Me._ABSearchName_1.Index = 4
        Me._ABSearchName_1.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me._ABSearchName_1.Text = "Display &Common Names"
        '
        'ABSearchScreen0
        '
        Me.ABSearchScreen0.Checked = True
        Me.ABSearchScreen0.Index = 10
        Me.ABSearchScreen0.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABSearchScreen0.Text = "Display Print L&ist"
        '
        'ABSearchScreen1
        '
        Me.ABSearchScreen1.Index = 11
        Me.ABSearchScreen1.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABSearchScreen1.Text = "Display Print La&yout"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ABFile, Me.ABAlsatix, Me.MenuItem1, Me.MenuItem5, Me.ABSearch, Me.ABAdd, Me.ABPatient, Me.ABReports, Me.ABMatrix, Me.ABAdmin, Me.MenuItem8, Me.ABHelp})
        '
        'ABFile
        '
        Me.ABFile.Index = 0
        Me.ABFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ABUndo, Me.ABClear, Me.ABLoginSeperator, Me.ABLogout, Me.ABLogin, Me.ABHolder, Me.ABSetup, Me.MenuItem2, Me.ABChooseFacility, Me.ABChooseFacilityLine, Me.ABBackup, Me.ABRestore, Me.ABHolder1, Me.ABRegNewMod, Me.ABRegLine, Me.ABExit, Me.ABRegister})
        Me.ABFile.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABFile.Text = "&File"
        '
        'ABUndo
        '
        Me.ABUndo.Enabled = False
        Me.ABUndo.Index = 0
        Me.ABUndo.Text = "&Undo"
        '
        'ABClear
        '
        Me.ABClear.Index = 1
        Me.ABClear.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABClear.Text = "&Clear"
        '
        'ABLoginSeperator
        '
        Me.ABLoginSeperator.Index = 2
        Me.ABLoginSeperator.Text = "-"
        '
        'ABLogout
        '
        Me.ABLogout.Index = 3
        Me.ABLogout.Text = "&Logout"
        '
        'ABLogin
        '
        Me.ABLogin.Index = 4
        Me.ABLogin.Text = "Log&in"
        '
        'ABHolder
        '
        Me.ABHolder.Index = 5
        Me.ABHolder.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABHolder.Text = "-"
        '
        'ABSetup
        '
        Me.ABSetup.Index = 6
        Me.ABSetup.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABSetup.Text = "&Settings"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 7
        Me.MenuItem2.Text = "-"
        '
        'ABChooseFacility
        '
        Me.ABChooseFacility.Index = 8
        Me.ABChooseFacility.Text = "Choose &Facility"
        Me.ABChooseFacility.Visible = False
        '
        'ABChooseFacilityLine
        '
        Me.ABChooseFacilityLine.Index = 9
        Me.ABChooseFacilityLine.Text = "-"
        Me.ABChooseFacilityLine.Visible = False
        '
        'ABBackup
        '
        Me.ABBackup.Index = 10
        Me.ABBackup.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABBackup.Text = "&Backup"
        '
        'ABRestore
        '
        Me.ABRestore.Index = 11
        Me.ABRestore.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABRestore.Text = "&Restore"
        '
        'ABHolder1
        '
        Me.ABHolder1.Index = 12
        Me.ABHolder1.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABHolder1.Text = "-"
        '
        'ABRegNewMod
        '
        Me.ABRegNewMod.Index = 13
        Me.ABRegNewMod.Text = "Register New Module"
        Me.ABRegNewMod.Visible = False
        '
        'ABRegLine
        '
        Me.ABRegLine.Index = 14
        Me.ABRegLine.Text = "-"
        Me.ABRegLine.Visible = False
        '
        'ABExit
        '
        Me.ABExit.Index = 15
        Me.ABExit.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABExit.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.ABExit.Text = "E&xit"
        '
        'ABRegister
        '
        Me.ABRegister.Index = 16
        Me.ABRegister.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABRegister.Text = "R&EGISTER"
        Me.ABRegister.Visible = False
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 2
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ABPrintNumbers, Me.ABPrintWorksheet, Me.MenuItem3, Me.ABQuickPrint, Me.ABQuickWorkout, Me.ABQuickBlank})
        Me.MenuItem1.Text = "&Quick Print"
        '
        'ABPrintNumbers
        '
        Me.ABPrintNumbers.Index = 0
        Me.ABPrintNumbers.Text = "&Rapid Program Generate with Numbers"
        '
        'ABPrintWorksheet
        '
        Me.ABPrintWorksheet.Index = 1
        Me.ABPrintWorksheet.Text = "&Print Worksheet"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "-"
        '
        'ABQuickPrint
        '
        Me.ABQuickPrint.Index = 3
        Me.ABQuickPrint.Text = "&Quick Print Selected Items on Main Screen"
        '
        'ABQuickWorkout
        '
        Me.ABQuickWorkout.Index = 4
        Me.ABQuickWorkout.Text = "Q&uick Print Workout Grid"
        '
        'ABQuickBlank
        '
        Me.ABQuickBlank.Index = 5
        Me.ABQuickBlank.Text = "Qu&ick Print Blank Workout Grid"
        '
        'MenuItem5
        '
        Me.MenuItem5.Index = 3
        Me.MenuItem5.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ABExerciseProTabs, Me.ABActiveCareTabs, Me.ABExpertTabs, Me.ABTherabandTabs, Me.ABTabsLine, Me.ABShowTabs, Me.ABMaintainCustomTabs})
        Me.MenuItem5.Text = "Search &Tabs"
        '
        'ABExerciseProTabs
        '
        Me.ABExerciseProTabs.Index = 0
        Me.ABExerciseProTabs.Text = "Exercise &Pro Tabs (Rehab Oriented)"
        Me.ABExerciseProTabs.Visible = False
        '
        'ABActiveCareTabs
        '
        Me.ABActiveCareTabs.Index = 1
        Me.ABActiveCareTabs.Text = "&Active Care Tabs (Chiropractic Oriented)"
        Me.ABActiveCareTabs.Visible = False
        '
        'ABExpertTabs
        '
        Me.ABExpertTabs.Index = 2
        Me.ABExpertTabs.Text = "&Exercise Expert Tabs (Fitness Oriented)"
        Me.ABExpertTabs.Visible = False
        '
        'ABTherabandTabs
        '
        Me.ABTherabandTabs.Checked = True
        Me.ABTherabandTabs.Index = 3
        Me.ABTherabandTabs.Text = "&Thera-Band® Collection"
        Me.ABTherabandTabs.Visible = False
        '
        'ABTabsLine
        '
        Me.ABTabsLine.Index = 4
        Me.ABTabsLine.Text = "-"
        Me.ABTabsLine.Visible = False
        '
        'ABShowTabs
        '
        Me.ABShowTabs.Index = 5
        Me.ABShowTabs.Text = "&Show/Hide Tabs"
        '
        'ABMaintainCustomTabs
        '
        Me.ABMaintainCustomTabs.Index = 6
        Me.ABMaintainCustomTabs.Text = "&Maintain Custom Search Tabs"
        '
        'ABSearch
        '
        Me.ABSearch.Index = 4
        Me.ABSearch.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ABBW, Me.ABColor, Me.MenuItem10, Me._ABSearchName_0, Me._ABSearchName_1, Me.ABHolder2, Me.ABSearchList0, Me.ABSearchList1, Me.ABSearchList2, Me.ABHolder3, Me.ABSearchScreen0, Me.ABSearchScreen1})
        Me.ABSearch.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABSearch.Text = "&Search Options"
        '
        'ABBW
        '
        Me.ABBW.Checked = True
        Me.ABBW.Index = 0
        Me.ABBW.Text = "Display Black and White Pictures"
        Me.ABBW.Visible = False
        '
        'ABColor
        '
        Me.ABColor.Index = 1
        Me.ABColor.Text = "Display Color Pictures"
        Me.ABColor.Visible = False
        '
        'MenuItem10
        '
        Me.MenuItem10.Index = 2
        Me.MenuItem10.Text = "-"
        Me.MenuItem10.Visible = False
        '
        'ABHolder2
        '
        Me.ABHolder2.Index = 5
        Me.ABHolder2.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABHolder2.Text = "-"
        '
        'ABHolder3
        '
        Me.ABHolder3.Index = 9
        Me.ABHolder3.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABHolder3.Text = "-"
        '
        'ABAdd
        '
        Me.ABAdd.Index = 5
        Me.ABAdd.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ABNewProtocol, Me.ABAddExercise, Me.ABNewPatEd, Me.ABNewTab, Me.ABTranslate, Me.ABStatistics, Me.ABReview, Me.ABReviewTranslations, Me.ABCompare, Me.ABPictureReview})
        Me.ABAdd.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABAdd.Text = "&Add"
        '
        'ABNewProtocol
        '
        Me.ABNewProtocol.Index = 0
        Me.ABNewProtocol.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABNewProtocol.Text = "&New Protocol"
        '
        'ABAddExercise
        '
        Me.ABAddExercise.Index = 1
        Me.ABAddExercise.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABAddExercise.Text = "New &Exercise"
        '
        'ABNewPatEd
        '
        Me.ABNewPatEd.Index = 2
        Me.ABNewPatEd.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABNewPatEd.Text = "New Education &Topic"
        '
        'ABNewTab
        '
        Me.ABNewTab.Index = 3
        Me.ABNewTab.Text = "New Custom &Search Tab"
        '
        'ABTranslate
        '
        Me.ABTranslate.Index = 4
        Me.ABTranslate.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABTranslate.Text = "&Perform Translations"
        '
        'ABStatistics
        '
        Me.ABStatistics.Index = 5
        Me.ABStatistics.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABStatistics.Text = "Translation Statistics"
        '
        'ABReview
        '
        Me.ABReview.Index = 6
        Me.ABReview.Text = "Review Exercises"
        Me.ABReview.Visible = False
        '
        'ABReviewTranslations
        '
        Me.ABReviewTranslations.Index = 7
        Me.ABReviewTranslations.Text = "Review Translations"
        '
        'ABCompare
        '
        Me.ABCompare.Index = 8
        Me.ABCompare.Text = "Compare Live Text"
        Me.ABCompare.Visible = False
        '
        'ABPictureReview
        '
        Me.ABPictureReview.Index = 9
        Me.ABPictureReview.Text = "Picture Review"
        Me.ABPictureReview.Visible = False
        '
        'ABPatient
        '
        Me.ABPatient.Index = 6
        Me.ABPatient.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ABLastProgram, Me.ABSearchProgram})
        Me.ABPatient.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABPatient.Text = "&Client"
        '
        'ABLastProgram
        '
        Me.ABLastProgram.Index = 0
        Me.ABLastProgram.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABLastProgram.Text = "&Last Program"
        '
        'ABSearchProgram
        '
        Me.ABSearchProgram.Index = 1
        Me.ABSearchProgram.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABSearchProgram.Text = "&Search for Program"
        '
        'ABReports
        '
        Me.ABReports.Index = 7
        Me.ABReports.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ABExerPat, Me.ABProtocolSum, Me.ABExerSumm, Me.ABFrequencyReport})
        Me.ABReports.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABReports.Text = "&Reports"
        '
        'ABExerPat
        '
        Me.ABExerPat.Index = 0
        Me.ABExerPat.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABExerPat.Text = "&Client History Report"
        '
        'ABProtocolSum
        '
        Me.ABProtocolSum.Index = 1
        Me.ABProtocolSum.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABProtocolSum.Text = "&Protocol Summary"
        '
        'ABExerSumm
        '
        Me.ABExerSumm.Index = 2
        Me.ABExerSumm.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABExerSumm.Text = "Exe&rcise Summary"
        '
        'ABFrequencyReport
        '
        Me.ABFrequencyReport.Index = 3
        Me.ABFrequencyReport.Text = "&Exercise/Topic Frequency"
        '
        'ABMatrix
        '
        Me.ABMatrix.Index = 8
        Me.ABMatrix.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ABClinic, Me.ABProfessional, Me.ABElteTo, Me.ABHolder4, Me.ABFacility})
        Me.ABMatrix.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABMatrix.Text = "Fi&lters"
        '
        'ABClinic
        '
        Me.ABClinic.Checked = True
        Me.ABClinic.Index = 0
        Me.ABClinic.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABClinic.Text = "Show &Clinic Exercises"
        '
        'ABProfessional
        '
        Me.ABProfessional.Checked = True
        Me.ABProfessional.Index = 1
        Me.ABProfessional.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABProfessional.Text = "Show &Professional Services Exercises"
        '
        'ABElteTo
        '
        Me.ABElteTo.Checked = True
        Me.ABElteTo.Index = 2
        Me.ABElteTo.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABElteTo.Text = "Show &ElteTo Exercises"
        '
        'ABHolder4
        '
        Me.ABHolder4.Index = 3
        Me.ABHolder4.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABHolder4.Text = "-"
        '
        'ABFacility
        '
        Me.ABFacility.Index = 4
        Me.ABFacility.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABFacility.Shortcut = System.Windows.Forms.Shortcut.F2
        Me.ABFacility.Text = "Search By &Facility Number"
        '
        'ABAdmin
        '
        Me.ABAdmin.Index = 9
        Me.ABAdmin.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ABMaintPract, Me.ABLists, Me.ABMaintainTabs, Me.ABActivityLog, Me.ABPatientHistory, Me.ABRestoreExer, Me.ABRestoreProt, Me.ABExerciseDefaults})
        Me.ABAdmin.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABAdmin.Text = "Adm&in"
        '
        'ABMaintPract
        '
        Me.ABMaintPract.Index = 0
        Me.ABMaintPract.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABMaintPract.Text = "&Maintain Staff"
        '
        'ABLists
        '
        Me.ABLists.Index = 1
        Me.ABLists.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABLists.Text = "Maintain &Lists"
        '
        'ABMaintainTabs
        '
        Me.ABMaintainTabs.Index = 2
        Me.ABMaintainTabs.Text = "Maintain &Search Tabs"
        Me.ABMaintainTabs.Visible = False
        '
        'ABActivityLog
        '
        Me.ABActivityLog.Index = 3
        Me.ABActivityLog.Text = "Audi&t Log"
        '
        'ABPatientHistory
        '
        Me.ABPatientHistory.Index = 4
        Me.ABPatientHistory.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABPatientHistory.Text = "&Archive Client History"
        '
        'ABRestoreExer
        '
        Me.ABRestoreExer.Index = 5
        Me.ABRestoreExer.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABRestoreExer.Text = "Restore &Exercise"
        '
        'ABRestoreProt
        '
        Me.ABRestoreProt.Index = 6
        Me.ABRestoreProt.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABRestoreProt.Text = "Restore &Protocol"
        '
        'ABExerciseDefaults
        '
        Me.ABExerciseDefaults.Index = 7
        Me.ABExerciseDefaults.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABExerciseDefaults.Text = "Exercise &Defaults"
        '
        'MenuItem8
        '
        Me.MenuItem8.Index = 10
        Me.MenuItem8.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ABTutSearch, Me.ABTutAdd, Me.ABTutSet, Me.ABTutHistory, Me.ABVidEMR})
        Me.MenuItem8.Text = "&Video Tutorials"
        '
        'ABTutSearch
        '
        Me.ABTutSearch.Index = 0
        Me.ABTutSearch.Text = "&Search and Print"
        '
        'ABTutAdd
        '
        Me.ABTutAdd.Index = 1
        Me.ABTutAdd.Text = "&Adding Exercises and Editing Content"
        '
        'ABTutSet
        '
        Me.ABTutSet.Index = 2
        Me.ABTutSet.Text = "S&ettings and Administration"
        '
        'ABTutHistory
        '
        Me.ABTutHistory.Index = 3
        Me.ABTutHistory.Text = "&Client History and Protocols"
        '
        'ABVidEMR
        '
        Me.ABVidEMR.Index = 4
        Me.ABVidEMR.Text = "&Electronic Medical Record"
        '
        'ABHelp
        '
        Me.ABHelp.Index = 11
        Me.ABHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ABHelpContents, Me.ABHelpQuestions, Me.ABHolder5, Me.ABTutorial, Me.ABVideo, Me.ABHolder6, Me.ABWeb, Me.ABTechSupport, Me.MenuItem6, Me.ABCheckForUpdate, Me.MenuItem4, Me.ABPrintManual, Me.ABHolder7, Me.ABHelpAbout})
        Me.ABHelp.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABHelp.Text = "&Help"
        '
        'ABHelpContents
        '
        Me.ABHelpContents.Index = 0
        Me.ABHelpContents.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABHelpContents.Text = "&Contents"
        '
        'ABHelpQuestions
        '
        Me.ABHelpQuestions.Index = 1
        Me.ABHelpQuestions.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABHelpQuestions.Text = "&Frequently Asked Questions"
        '
        'ABHolder5
        '
        Me.ABHolder5.Index = 2
        Me.ABHolder5.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABHolder5.Text = "-"
        '
        'ABTutorial
        '
        Me.ABTutorial.Index = 3
        Me.ABTutorial.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABTutorial.Text = "&View Getting Stated Tutorial"
        '
        'ABVideo
        '
        Me.ABVideo.Index = 4
        Me.ABVideo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ABTutSearch2, Me.ABTutAdd2, Me.ABTutSet2, Me.ABTutHistory2, Me.ABVidEMR2})
        Me.ABVideo.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABVideo.Text = "Video &Tutorial"
        '
        'ABTutSearch2
        '
        Me.ABTutSearch2.Index = 0
        Me.ABTutSearch2.Text = "&Search and Print"
        '
        'ABTutAdd2
        '
        Me.ABTutAdd2.Index = 1
        Me.ABTutAdd2.Text = "&Adding Exercises and Editing Content"
        '
        'ABTutSet2
        '
        Me.ABTutSet2.Index = 2
        Me.ABTutSet2.Text = "S&ettings and Administration"
        '
        'ABTutHistory2
        '
        Me.ABTutHistory2.Index = 3
        Me.ABTutHistory2.Text = "&Client History and Protocols"
        '
        'ABVidEMR2
        '
        Me.ABVidEMR2.Index = 4
        Me.ABVidEMR2.Text = "&Electronic Medical Record"
        '
        'ABHolder6
        '
        Me.ABHolder6.Index = 5
        Me.ABHolder6.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABHolder6.Text = "-"
        '
        'ABWeb
        '
        Me.ABWeb.Index = 6
        Me.ABWeb.Text = "&ElteTo Systems Web Site"
        '
        'ABTechSupport
        '
        Me.ABTechSupport.Index = 7
        Me.ABTechSupport.Text = "ElteTo Technical Support on &Web"
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 8
        Me.MenuItem6.Text = "-"
        '
        'ABCheckForUpdate
        '
        Me.ABCheckForUpdate.Index = 9
        Me.ABCheckForUpdate.Text = "C&heck Online for Update"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 10
        Me.MenuItem4.Text = "-"
        '
        'ABPrintManual
        '
        Me.ABPrintManual.Index = 11
        Me.ABPrintManual.Text = "View/&Print Manual"
        '
        'ABHolder7
        '
        Me.ABHolder7.Index = 12
        Me.ABHolder7.Text = "-"
        '
        'ABHelpAbout
        '
        Me.ABHelpAbout.Index = 13
        Me.ABHelpAbout.MergeType = System.Windows.Forms.MenuMerge.Remove
        Me.ABHelpAbout.Text = "&About"
        '
        'GPicHolder
        '
        Me.GPicHolder.Location = New System.Drawing.Point(656, 42)
        Me.GPicHolder.Name = "GPicHolder"
        Me.GPicHolder.Size = New System.Drawing.Size(106, 96)
        Me.GPicHolder.TabIndex = 157
        Me.GPicHolder.TabStop = False
        '
        'LBSelect
        '
        Me.LBSelect.AllowDrop = True
        Me.LBSelect.BackColor = System.Drawing.Color.White
        Me.LBSelect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBSelect.ContextMenu = Me.MMSelect
        Me.LBSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBSelect.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBSelect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LBSelect.ItemHeight = 16
        Me.LBSelect.Location = New System.Drawing.Point(8, 48)
        Me.LBSelect.Name = "LBSelect"
        Me.LBSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBSelect.Size = New System.Drawing.Size(407, 98)
        Me.LBSelect.TabIndex = 1
        '
        'MMSelect
        '
        Me.MMSelect.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ABWarmup, Me.ABWorkout, Me.ABCoolDown, Me.MenuItem7, Me.ABFavorites, Me.MenuItem9, Me.ABViewEdit, Me.ABRemove, Me.ABMoveUp, Me.ABMoveDown})
        '
        'ABWarmup
        '
        Me.ABWarmup.Index = 0
        Me.ABWarmup.Text = "Warm Up"
        '
        'ABWorkout
        '
        Me.ABWorkout.Index = 1
        Me.ABWorkout.Text = "Workout"
        '
        'ABCoolDown
        '
        Me.ABCoolDown.Index = 2
        Me.ABCoolDown.Text = "Cool Down"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 3
        Me.MenuItem7.Text = "-"
        '
        'ABFavorites
        '
        Me.ABFavorites.Index = 4
        Me.ABFavorites.Text = "Add to Favorites"
        '
        'MenuItem9
        '
        Me.MenuItem9.Index = 5
        Me.MenuItem9.Text = "-"
        '
        'ABViewEdit
        '
        Me.ABViewEdit.Index = 6
        Me.ABViewEdit.Text = "View/Edit"
        '
        'ABRemove
        '
        Me.ABRemove.Index = 7
        Me.ABRemove.Text = "Remove"
        '
        'ABMoveUp
        '
        Me.ABMoveUp.Index = 8
        Me.ABMoveUp.Text = "Move Up"
        '
        'ABMoveDown
        '
        Me.ABMoveDown.Index = 9
        Me.ABMoveDown.Text = "MoveDown"
        '
        'LSelected
        '
        Me.LSelected.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LSelected.Location = New System.Drawing.Point(1, 33)
        Me.LSelected.Name = "LSelected"
        Me.LSelected.Size = New System.Drawing.Size(136, 14)
        Me.LSelected.TabIndex = 158
        Me.LSelected.Text = "Selected Exercises:"
        '
        'ImPic
        '
        Me.ImPic.AnimateFloater = True
        Me.ImPic.AnimateRegion = True
        Me.ImPic.AutoDisposeImages = True
        Me.ImPic.AutoResetScaleFactor = True
        Me.ImPic.AutoResetScrollPosition = True
        Me.ImPic.AutoScroll = True
        Me.ImPic.BindingData = Nothing
        Me.ImPic.BindingLoadBitsPerPixel = 24
        Me.ImPic.BindingRasterCodecs = Nothing
        Me.ImPic.BindingSaveBitsPerPixel = 24
        Me.ImPic.BindingSaveImageFormat = Leadtools.RasterImageFormat.Jpeg
        Me.ImPic.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ImPic.DoubleBuffer = True
        Me.ImPic.EnableScrollingInterface = False
        Me.ImPic.EnableTimer = False
        Me.ImPic.FloaterImage = Nothing
        Me.ImPic.FloaterPosition = New System.Drawing.Point(0, 0)
        Me.ImPic.FloaterVisible = True
        Me.ImPic.FrameColor = System.Drawing.Color.Black
        Me.ImPic.FrameShadowColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ImPic.FrameShadowSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ImPic.FramesIsPartOfImage = True
        Me.ImPic.FrameSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ImPic.HorizontalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ImPic.Image = Nothing
        Me.ImPic.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.MagnifyGlass
        Me.ImPic.InteractiveRegionCombineMode = Leadtools.RasterRegionCombineMode.Set
        Me.ImPic.InteractiveRegionType = Leadtools.WinForms.RasterViewerInteractiveRegionType.Rectangle
        Me.ImPic.Location = New System.Drawing.Point(640, 48)
        RasterMagnifyGlass1.Border3DStyle = System.Windows.Forms.Border3DStyle.Raised
        RasterMagnifyGlass1.BorderColor = System.Drawing.Color.Black
        RasterMagnifyGlass1.BorderWidth = 1
        RasterMagnifyGlass1.Crosshair = Leadtools.WinForms.RasterMagnifyGlassCrosshair.Fine
        RasterMagnifyGlass1.CrosshairColor = System.Drawing.Color.Black
        RasterMagnifyGlass1.CrosshairWidth = 1
        RasterMagnifyGlass1.RoundRectangleEllipseSize = New System.Drawing.Size(20, 20)
        RasterMagnifyGlass1.ScaleFactor = 2
        RasterMagnifyGlass1.Shape = Leadtools.WinForms.RasterMagnifyGlassShape.Ellipse
        RasterMagnifyGlass1.Size = New System.Drawing.Size(150, 150)
        Me.ImPic.MagnifyGlass = RasterMagnifyGlass1
        Me.ImPic.Name = "ImPic"
        Me.ImPic.ScaleFactor = 1
        Me.ImPic.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ImPic.Size = New System.Drawing.Size(144, 88)
        Me.ImPic.SizeMode = Leadtools.RasterPaintSizeMode.FitAlways
        Me.ImPic.SmallScrollChangeRatio = 20
        Me.ImPic.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.ImPic.TabIndex = 169
        Me.ImPic.Text = "PictureBox1"
        Me.ImPic.UseDpi = False
        Me.ImPic.VerticalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ImPic.Visible = False
        '
        'PLine
        '
        Me.PLine.BackColor = System.Drawing.Color.RoyalBlue
        Me.PLine.Controls.Add(Me.CBBW)
        Me.PLine.Controls.Add(Me.CBColor)
        Me.PLine.Controls.Add(Me.CBVisual)
        Me.PLine.Controls.Add(Me.LSearch)
        Me.PLine.Controls.Add(Me.LSearchOptions)
        Me.PLine.Controls.Add(Me.CBPics)
        Me.PLine.Controls.Add(Me.CBCommon)
        Me.PLine.Controls.Add(Me.CBPicNames)
        Me.PLine.Controls.Add(Me.CBList)
        Me.PLine.Controls.Add(Me.CBAnatomical)
        Me.PLine.Controls.Add(Me.CBTabs)
        Me.PLine.Location = New System.Drawing.Point(0, 144)
        Me.PLine.Name = "PLine"
        Me.PLine.Size = New System.Drawing.Size(788, 26)
        Me.PLine.TabIndex = 172
        Me.PLine.Visible = False
        '
        'LSearch
        '
        Me.LSearch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LSearch.Location = New System.Drawing.Point(2, 6)
        Me.LSearch.Name = "LSearch"
        Me.LSearch.Size = New System.Drawing.Size(148, 16)
        Me.LSearch.TabIndex = 160
        Me.LSearch.Text = "Search For Exercises:"
        '
        'LSearchOptions
        '
        Me.LSearchOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LSearchOptions.Location = New System.Drawing.Point(439, 6)
        Me.LSearchOptions.Name = "LSearchOptions"
        Me.LSearchOptions.Size = New System.Drawing.Size(85, 20)
        Me.LSearchOptions.TabIndex = 188
        Me.LSearchOptions.Text = "Search Options:"
        '
        'TBarMain
        '
        Me.TBarMain.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.TBarMain.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.BBClear, Me.BBSettings, Me.BBExit, Me.ToolBarButton7, Me.BBNumberPrint, Me.BBPrint, Me.ToolBarButton3, Me.BBAddProtocol, Me.BBAddExercise, Me.BBAddTopic, Me.ToolBarButton11, Me.BBLastProgram, Me.ToolBarButton2, Me.BBClientReport, Me.BBProtocolReport, Me.BBExerciseReport, Me.ToolBarButton1, Me.BBStaff, Me.BBLists, Me.BBArchive, Me.BBRestoreExercise, Me.BBRestoreProtocol, Me.BBDefaults, Me.ToolBarButton4, Me.BBHelp, Me.BBWeb, Me.BBTechSupport})
        Me.TBarMain.ButtonSize = New System.Drawing.Size(30, 30)
        Me.TBarMain.Divider = False
        Me.TBarMain.DropDownArrows = True
        Me.TBarMain.ImageList = Me.ImIcons
        Me.TBarMain.Location = New System.Drawing.Point(0, 0)
        Me.TBarMain.Name = "TBarMain"
        Me.TBarMain.ShowToolTips = True
        Me.TBarMain.Size = New System.Drawing.Size(1034, 40)
        Me.TBarMain.TabIndex = 0
        '
        'BBClear
        '
        Me.BBClear.ImageIndex = 0
        Me.BBClear.Name = "BBClear"
        Me.BBClear.ToolTipText = "Clear"
        '
        'BBSettings
        '
        Me.BBSettings.ImageIndex = 1
        Me.BBSettings.Name = "BBSettings"
        Me.BBSettings.ToolTipText = "Settings"
        '
        'BBExit
        '
        Me.BBExit.ImageIndex = 2
        Me.BBExit.Name = "BBExit"
        Me.BBExit.ToolTipText = "Exit"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.Name = "ToolBarButton7"
        Me.ToolBarButton7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'BBNumberPrint
        '
        Me.BBNumberPrint.ImageIndex = 3
        Me.BBNumberPrint.Name = "BBNumberPrint"
        Me.BBNumberPrint.ToolTipText = "Rapid Program Generate With Numbers"
        '
        'BBPrint
        '
        Me.BBPrint.ImageIndex = 4
        Me.BBPrint.Name = "BBPrint"
        Me.BBPrint.ToolTipText = "Quick Print"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Name = "ToolBarButton3"
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'BBAddProtocol
        '
        Me.BBAddProtocol.ImageIndex = 5
        Me.BBAddProtocol.Name = "BBAddProtocol"
        Me.BBAddProtocol.ToolTipText = "Add Protocol"
        '
        'BBAddExercise
        '
        Me.BBAddExercise.ImageIndex = 6
        Me.BBAddExercise.Name = "BBAddExercise"
        Me.BBAddExercise.ToolTipText = "Add Exercise"
        '
        'BBAddTopic
        '
        Me.BBAddTopic.ImageIndex = 7
        Me.BBAddTopic.Name = "BBAddTopic"
        Me.BBAddTopic.ToolTipText = "Add Education Topic"
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.Name = "ToolBarButton11"
        Me.ToolBarButton11.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'BBLastProgram
        '
        Me.BBLastProgram.ImageIndex = 8
        Me.BBLastProgram.Name = "BBLastProgram"
        Me.BBLastProgram.ToolTipText = "Client Last Program"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Name = "ToolBarButton2"
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'BBClientReport
        '
        Me.BBClientReport.ImageIndex = 9
        Me.BBClientReport.Name = "BBClientReport"
        Me.BBClientReport.ToolTipText = "Client History Report"
        '
        'BBProtocolReport
        '
        Me.BBProtocolReport.ImageIndex = 10
        Me.BBProtocolReport.Name = "BBProtocolReport"
        Me.BBProtocolReport.ToolTipText = "Protocol Report"
        '
        'BBExerciseReport
        '
        Me.BBExerciseReport.ImageIndex = 11
        Me.BBExerciseReport.Name = "BBExerciseReport"
        Me.BBExerciseReport.ToolTipText = "Exercise Summary Report"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'BBStaff
        '
        Me.BBStaff.ImageIndex = 12
        Me.BBStaff.Name = "BBStaff"
        Me.BBStaff.ToolTipText = "Maintain Staff"
        '
        'BBLists
        '
        Me.BBLists.ImageIndex = 13
        Me.BBLists.Name = "BBLists"
        Me.BBLists.ToolTipText = "Maintain Lists"
        '
        'BBArchive
        '
        Me.BBArchive.ImageIndex = 14
        Me.BBArchive.Name = "BBArchive"
        Me.BBArchive.ToolTipText = "Archive Client History"
        '
        'BBRestoreExercise
        '
        Me.BBRestoreExercise.ImageIndex = 15
        Me.BBRestoreExercise.Name = "BBRestoreExercise"
        Me.BBRestoreExercise.ToolTipText = "Restore Exercises"
        '
        'BBRestoreProtocol
        '
        Me.BBRestoreProtocol.ImageIndex = 16
        Me.BBRestoreProtocol.Name = "BBRestoreProtocol"
        Me.BBRestoreProtocol.ToolTipText = "Restore Protocols"
        '
        'BBDefaults
        '
        Me.BBDefaults.ImageIndex = 17
        Me.BBDefaults.Name = "BBDefaults"
        Me.BBDefaults.ToolTipText = "Exercise Defaults"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'BBHelp
        '
        Me.BBHelp.ImageIndex = 18
        Me.BBHelp.Name = "BBHelp"
        Me.BBHelp.ToolTipText = "Help"
        '
        'BBWeb
        '
        Me.BBWeb.ImageIndex = 19
        Me.BBWeb.Name = "BBWeb"
        Me.BBWeb.ToolTipText = "ElteTo Systems, Inc. Web Site"
        '
        'BBTechSupport
        '
        Me.BBTechSupport.ImageIndex = 20
        Me.BBTechSupport.Name = "BBTechSupport"
        Me.BBTechSupport.ToolTipText = "Technical Support on the Internet"
        '
        'ImIcons
        '
        Me.ImIcons.ImageStream = CType(resources.GetObject("ImIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImIcons.TransparentColor = System.Drawing.Color.Transparent
        For i As Integer = 1 To 21 : Me.ImIcons.Images.Add(New System.Drawing.Bitmap(16, 16)) : Next 'blank images: the ImageStream is not in the files
        Me.ImIcons.Images.SetKeyName(0, "iconundo.bmp")
        Me.ImIcons.Images.SetKeyName(1, "iconsettings.bmp")
        Me.ImIcons.Images.SetKeyName(2, "iconexit.bmp")
        Me.ImIcons.Images.SetKeyName(3, "iconnumbersearch.bmp")
        Me.ImIcons.Images.SetKeyName(4, "iconquickprint.bmp")
        Me.ImIcons.Images.SetKeyName(5, "iconaddprotocol.bmp")
        Me.ImIcons.Images.SetKeyName(6, "iconaddexercise.bmp")
        Me.ImIcons.Images.SetKeyName(7, "iconaddedtopic.bmp")
        Me.ImIcons.Images.SetKeyName(8, "iconclientlastprogram.bmp")
        Me.ImIcons.Images.SetKeyName(9, "iconclienthistory.bmp")
        Me.ImIcons.Images.SetKeyName(10, "iconprotocolsummary.bmp")
        Me.ImIcons.Images.SetKeyName(11, "iconexercisesummary.bmp")
        Me.ImIcons.Images.SetKeyName(12, "iconstaff.bmp")
        Me.ImIcons.Images.SetKeyName(13, "iconlists.bmp")
        Me.ImIcons.Images.SetKeyName(14, "iconarchive.bmp")
        Me.ImIcons.Images.SetKeyName(15, "iconrestoreexercise.bmp")
        Me.ImIcons.Images.SetKeyName(16, "iconrestoreprotocol.bmp")
        Me.ImIcons.Images.SetKeyName(17, "icondefualts.bmp")
        Me.ImIcons.Images.SetKeyName(18, "iconhelp.bmp")
        Me.ImIcons.Images.SetKeyName(19, "iconweb.bmp")
        Me.ImIcons.Images.SetKeyName(20, "iconsupport.bmp")
        '
        'CmPerPage
        '
        Me.CmPerPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmPerPage.Items.AddRange(New Object() {"1 - page", "2 - page", "3 - page", "4 - page", "6 - page", "9 - page", "12-page", "Color"})
        Me.CmPerPage.Location = New System.Drawing.Point(472, 120)
        Me.CmPerPage.Name = "CmPerPage"
        Me.CmPerPage.Size = New System.Drawing.Size(68, 21)
        Me.CmPerPage.TabIndex = 176
        Me.CmPerPage.Visible = False
        '
        'TBPage
        '
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(70, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Appearance5.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance5.ForeColor = System.Drawing.Color.White
        Me.TBPage.ActiveTabAppearance = Appearance5
        Appearance7.BackColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance7.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(171, Byte), Integer))
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance7.ForeColor = System.Drawing.Color.White
        Me.TBPage.Appearance = Appearance7
        Appearance6.BackColor = System.Drawing.Color.White
        Appearance6.BackColor2 = System.Drawing.Color.White
        Me.TBPage.ClientAreaAppearance = Appearance6
        Me.TBPage.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.TBPage.Controls.Add(Me.UltraTabPageControl1)
        Me.TBPage.Location = New System.Drawing.Point(626, 120)
        Me.TBPage.Name = "TBPage"
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TBPage.SelectedTabAppearance = Appearance9
        Me.TBPage.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.TBPage.Size = New System.Drawing.Size(264, 138)
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TBPage.TabHeaderAreaAppearance = Appearance1
        Me.TBPage.TabIndex = 177
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "tab1"
        Me.TBPage.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1})
        Me.TBPage.UseAppStyling = False
        Me.TBPage.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.TBPage.Visible = False
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(260, 112)
        '
        'TBMain
        '
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(70, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.ForeColor = System.Drawing.Color.White
        Me.TBMain.ActiveTabAppearance = Appearance2
        Appearance3.BackColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance3.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(171, Byte), Integer))
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance3.ForeColor = System.Drawing.Color.White
        Me.TBMain.Appearance = Appearance3
        Appearance4.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Appearance4.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TBMain.ClientAreaAppearance = Appearance4
        Me.TBMain.Controls.Add(Me.UltraTabSharedControlsPage2)
        Me.TBMain.Location = New System.Drawing.Point(0, 169)
        Me.TBMain.Name = "TBMain"
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.TBMain.SelectedTabAppearance = Appearance11
        Me.TBMain.SharedControlsPage = Me.UltraTabSharedControlsPage2
        Me.TBMain.Size = New System.Drawing.Size(794, 445)
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Appearance12.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TBMain.TabHeaderAreaAppearance = Appearance12
        Me.TBMain.TabIndex = 178
        Me.TBMain.TabLayoutStyle = Infragistics.Win.UltraWinTabs.TabLayoutStyle.MultiRowFixed
        Me.TBMain.TabSize = New System.Drawing.Size(0, 30)
        Me.TBMain.UseAppStyling = False
        Me.TBMain.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraTabSharedControlsPage2
        '
        Me.UltraTabSharedControlsPage2.Location = New System.Drawing.Point(2, 21)
        Me.UltraTabSharedControlsPage2.Name = "UltraTabSharedControlsPage2"
        Me.UltraTabSharedControlsPage2.Size = New System.Drawing.Size(790, 422)
        '
        'TBMain2
        '
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(70, Byte), Integer))
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Appearance8.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance8.ForeColor = System.Drawing.Color.White
        Me.TBMain2.ActiveTabAppearance = Appearance8
        Appearance10.BackColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance10.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(171, Byte), Integer))
        Appearance10.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance10.ForeColor = System.Drawing.Color.White
        Me.TBMain2.Appearance = Appearance10
        Appearance13.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Appearance13.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TBMain2.ClientAreaAppearance = Appearance13
        Me.TBMain2.Controls.Add(Me.UltraTabSharedControlsPage3)
        Me.TBMain2.Location = New System.Drawing.Point(0, 144)
        Me.TBMain2.Name = "TBMain2"
        Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Appearance14.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TBMain2.SelectedTabAppearance = Appearance14
        Me.TBMain2.SharedControlsPage = Me.UltraTabSharedControlsPage3
        Me.TBMain2.Size = New System.Drawing.Size(650, 532)
        Appearance15.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Appearance15.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TBMain2.TabHeaderAreaAppearance = Appearance15
        Me.TBMain2.TabIndex = 179
        Me.TBMain2.TabLayoutStyle = Infragistics.Win.UltraWinTabs.TabLayoutStyle.MultiRowFixed
        Me.TBMain2.TabSize = New System.Drawing.Size(0, 30)
        Me.TBMain2.UseAppStyling = False
        Me.TBMain2.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraTabSharedControlsPage3
        '
        Me.UltraTabSharedControlsPage3.Location = New System.Drawing.Point(2, 21)
        Me.UltraTabSharedControlsPage3.Name = "UltraTabSharedControlsPage3"
        Me.UltraTabSharedControlsPage3.Size = New System.Drawing.Size(646, 509)
        '
        'pnTips
        '
        Me.pnTips.AutoScroll = True
        Me.pnTips.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        '
        'pnTips.ClientArea
        '
        Me.pnTips.ClientArea.Controls.Add(Me.EnTip)
        Me.pnTips.ClientArea.Controls.Add(Me.PBVideo)
        Me.pnTips.ClientArea.Controls.Add(Me.PBHelp)
        Me.pnTips.ClientArea.Controls.Add(Me.PBPrev)
        Me.pnTips.ClientArea.Controls.Add(Me.PBNext)
        Me.pnTips.ClientArea.Controls.Add(Me.LTips)
        Me.pnTips.Location = New System.Drawing.Point(704, 618)
        Me.pnTips.Name = "pnTips"
        Me.pnTips.Size = New System.Drawing.Size(320, 121)
        Me.pnTips.TabIndex = 180
        Me.pnTips.UseAppStyling = False
        Me.pnTips.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.pnTips.Visible = False
        '
        'EnTip
        '
        Me.EnTip.AlwaysInEditMode = True
        Me.EnTip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Appearance16.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Appearance16.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.EnTip.Appearance = Appearance16
        Me.EnTip.AutoSize = False
        Me.EnTip.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.EnTip.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.EnTip.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnTip.Location = New System.Drawing.Point(3, 36)
        Me.EnTip.Multiline = True
        Me.EnTip.Name = "EnTip"
        Me.EnTip.ReadOnly = True
        Me.EnTip.Scrollbars = System.Windows.Forms.ScrollBars.Vertical
        Me.EnTip.Size = New System.Drawing.Size(314, 41)
        Me.EnTip.TabIndex = 9
        Me.EnTip.Text = "This is a sample of a tip. It would say things like for best results make sure to" & _
            " select the exercises you are looking for.  Please note it may have links to our" & _
            " website."
        Me.EnTip.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        '
        'PBVideo
        '
        Me.PBVideo.AccessibleDescription = "Help"
        Me.PBVideo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBVideo.BackColor = System.Drawing.SystemColors.Control
        Me.PBVideo.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBVideo.FlatAppearance.BorderSize = 0
        Me.PBVideo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBVideo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBVideo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBVideo.Image = My.Resources.Resources._121x25VideoTutorials
        Me.PBVideo.Location = New System.Drawing.Point(194, 3)
        Me.PBVideo.Name = "PBVideo"
        Me.PBVideo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBVideo.Size = New System.Drawing.Size(123, 27)
        Me.PBVideo.TabIndex = 7
        Me.PBVideo.UseVisualStyleBackColor = False
        '
        'PBHelp
        '
        Me.PBHelp.AccessibleDescription = "Help"
        Me.PBHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBHelp.BackColor = System.Drawing.SystemColors.Control
        Me.PBHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBHelp.FlatAppearance.BorderSize = 0
        Me.PBHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBHelp.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBHelp.Image = My.Resources.Resources._64x26Help
        Me.PBHelp.Location = New System.Drawing.Point(122, 2)
        Me.PBHelp.Name = "PBHelp"
        Me.PBHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBHelp.Size = New System.Drawing.Size(66, 28)
        Me.PBHelp.TabIndex = 6
        Me.PBHelp.UseVisualStyleBackColor = False
        '
        'PBPrev
        '
        Me.PBPrev.AccessibleDescription = "Back"
        Me.PBPrev.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBPrev.BackColor = System.Drawing.SystemColors.Control
        Me.PBPrev.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBPrev.FlatAppearance.BorderSize = 0
        Me.PBPrev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBPrev.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBPrev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBPrev.Image = My.Resources.Resources._69x29Back
        Me.PBPrev.Location = New System.Drawing.Point(171, 83)
        Me.PBPrev.Name = "PBPrev"
        Me.PBPrev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBPrev.Size = New System.Drawing.Size(71, 31)
        Me.PBPrev.TabIndex = 4
        Me.PBPrev.UseVisualStyleBackColor = False
        '
        'PBNext
        '
        Me.PBNext.AccessibleDescription = "Next"
        Me.PBNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PBNext.BackColor = System.Drawing.SystemColors.Control
        Me.PBNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBNext.FlatAppearance.BorderSize = 0
        Me.PBNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBNext.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBNext.Image = My.Resources.Resources._69x29Next
        Me.PBNext.Location = New System.Drawing.Point(246, 83)
        Me.PBNext.Name = "PBNext"
        Me.PBNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBNext.Size = New System.Drawing.Size(71, 31)
        Me.PBNext.TabIndex = 5
        Me.PBNext.UseVisualStyleBackColor = False
        '
        'LTips
        '
        Me.LTips.AutoSize = True
        Me.LTips.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LTips.Location = New System.Drawing.Point(3, 4)
        Me.LTips.Name = "LTips"
        Me.LTips.Size = New System.Drawing.Size(47, 20)
        Me.LTips.TabIndex = 0
        Me.LTips.Text = "Tips:"
        '
        'CBPrintBlank
        '
        Me.CBPrintBlank.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBPrintBlank.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBPrintBlank.Location = New System.Drawing.Point(493, 90)
        Me.CBPrintBlank.Name = "CBPrintBlank"
        Me.CBPrintBlank.Size = New System.Drawing.Size(120, 20)
        Me.CBPrintBlank.TabIndex = 182
        Me.CBPrintBlank.Text = "Print Blanks"
        Me.CBPrintBlank.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'PBColor
        '
        Me.PBColor.FlatAppearance.BorderSize = 0
        Me.PBColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBColor.ForeColor = System.Drawing.Color.Black
        Me.PBColor.Location = New System.Drawing.Point(828, 43)
        Me.PBColor.Name = "PBColor"
        Me.PBColor.Size = New System.Drawing.Size(22, 22)
        Me.PBColor.TabIndex = 181
        Me.PBColor.UseVisualStyleBackColor = True
        Me.PBColor.Visible = False
        '
        'TX
        '
        Me.TX.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.TX.Location = New System.Drawing.Point(798, 386)
        Me.TX.Name = "TX"
        Me.TX.Size = New System.Drawing.Size(89, 149)
        Me.TX.TabIndex = 183
        Me.TX.Text = "TextControl1"
        Me.TX.Visible = False
        '
        'TimerRefresh
        '
        Me.TimerRefresh.Interval = 50
        '
        'ABAlsatix
        '
        Me.ABAlsatix.Index = 1
        Me.ABAlsatix.Text = "Client List"
        Me.ABAlsatix.Visible = False
        '
        'FmBase
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1034, 745)
        Me.Controls.Add(Me.TX)
        Me.Controls.Add(Me.pnTips)
        Me.Controls.Add(Me.CBPrintBlank)
        Me.Controls.Add(Me.PBColor)
        Me.Controls.Add(Me.TBPage)
        Me.Controls.Add(Me.LSelected)
        Me.Controls.Add(Me.CmPerPage)
        Me.Controls.Add(Me.PLine)
        Me.Controls.Add(Me.GPicHolder)
        Me.Controls.Add(Me.PBDown)
        Me.Controls.Add(Me.PBUp)
        Me.Controls.Add(Me.PBDelete)
        Me.Controls.Add(Me.PBEdit)
        Me.Controls.Add(Me.PBPrint)
        Me.Controls.Add(Me.PBClear)
        Me.Controls.Add(Me.ImPic)
        Me.Controls.Add(Me.LBSelect)
        Me.Controls.Add(Me.TBMain2)
        Me.Controls.Add(Me.TBMain)
        Me.Controls.Add(Me.TBarMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(214, 212)
        Me.Menu = Me.MainMenu1
        Me.MinimumSize = New System.Drawing.Size(1020, 688)
        Me.Name = "FmBase"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exercise Pro"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.PLine.ResumeLayout(False)
        CType(Me.TBPage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TBPage.ResumeLayout(False)
        CType(Me.TBMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TBMain.ResumeLayout(False)
        CType(Me.TBMain2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TBMain2.ResumeLayout(False)
        Me.pnTips.ClientArea.ResumeLayout(False)
        Me.pnTips.ClientArea.PerformLayout()
        Me.pnTips.ResumeLayout(False)
        CType(Me.EnTip, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBPrintBlank, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
