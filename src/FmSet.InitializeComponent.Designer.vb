Partial Class FmSet
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmSet))
		Dim SpinEditorButton1 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton
		Dim AppearanceBase16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
		Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem12 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem11 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
		Me.CBRefresh = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.EnBackupDays = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
		Me.CBAutocomplete = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBBubble = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBCheckUpdate = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBActual = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBMetric = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBSmartSearch = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBHideToolbar = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBEmail = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.EnBackupDirectory = New System.Windows.Forms.TextBox
		Me.Label27 = New System.Windows.Forms.Label
		Me.Label26 = New System.Windows.Forms.Label
		Me.Label25 = New System.Windows.Forms.Label
		Me.PBExerPro = New System.Windows.Forms.Button
		Me.GNetwork = New System.Windows.Forms.GroupBox
		Me.PBAdd = New System.Windows.Forms.Button
		Me.LNetworkCopies = New System.Windows.Forms.Label
		Me.GSearch = New System.Windows.Forms.GroupBox
		Me.GroupBox9 = New System.Windows.Forms.GroupBox
		Me.RBListType = New Infragistics.Win.UltraWinEditors.UltraOptionSet
		Me.GroupBox1 = New System.Windows.Forms.GroupBox
		Me.RBNameType = New Infragistics.Win.UltraWinEditors.UltraOptionSet
		Me.CmSearchTab = New System.Windows.Forms.ComboBox
		Me.Label10 = New System.Windows.Forms.Label
		Me.GroupBox2 = New System.Windows.Forms.GroupBox
		Me.RBSearchType = New Infragistics.Win.UltraWinEditors.UltraOptionSet
		Me.PBLanguage = New System.Windows.Forms.Button
		Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
		Me.CBRest = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBPrintDialog = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBTimeComment = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.GReports = New System.Windows.Forms.GroupBox
		Me.CBCover = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBWorkoutBlank = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBWorkout = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBChart = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBChartPic = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBSite = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBWorkoutBPM = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBDateGrid = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.RBColor2 = New Infragistics.Win.UltraWinEditors.UltraOptionSet
		Me.GOptions = New System.Windows.Forms.GroupBox
		Me.LLanguage = New System.Windows.Forms.Label
		Me.CMLanguage = New System.Windows.Forms.ComboBox
		Me.Label12 = New System.Windows.Forms.Label
		Me.EnGridDate = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
		Me.EnGridDays = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
		Me.CBNumber = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBCommon = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBNoSignature = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBDates = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBBlanks = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBTitles = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.GPictures = New System.Windows.Forms.GroupBox
		Me.RBDirection = New Infragistics.Win.UltraWinEditors.UltraOptionSet
		Me.LGridDays = New System.Windows.Forms.Label
		Me.LGridStartDate = New System.Windows.Forms.Label
		Me.GroupBox10 = New System.Windows.Forms.GroupBox
		Me.RBColor = New Infragistics.Win.UltraWinEditors.UltraOptionSet
		Me.GroupBox6 = New System.Windows.Forms.GroupBox
		Me.RBLineDrawing = New Infragistics.Win.UltraWinEditors.UltraOptionSet
		Me.PBStock = New System.Windows.Forms.Button
		Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
		Me.PBRestoreDefaults = New System.Windows.Forms.Button
		Me.GroupBox8 = New System.Windows.Forms.GroupBox
		Me.EnCBottom = New System.Windows.Forms.TextBox
		Me.Label32 = New System.Windows.Forms.Label
		Me.EnCTop = New System.Windows.Forms.TextBox
		Me.Label33 = New System.Windows.Forms.Label
		Me.EnCRight = New System.Windows.Forms.TextBox
		Me.Label34 = New System.Windows.Forms.Label
		Me.EnCLeft = New System.Windows.Forms.TextBox
		Me.Label35 = New System.Windows.Forms.Label
		Me.GroupBox7 = New System.Windows.Forms.GroupBox
		Me.Label36 = New System.Windows.Forms.Label
		Me.EnBottom = New System.Windows.Forms.TextBox
		Me.Label31 = New System.Windows.Forms.Label
		Me.EnTop = New System.Windows.Forms.TextBox
		Me.Label30 = New System.Windows.Forms.Label
		Me.EnRight = New System.Windows.Forms.TextBox
		Me.Label29 = New System.Windows.Forms.Label
		Me.EnLeft = New System.Windows.Forms.TextBox
		Me.Label28 = New System.Windows.Forms.Label
		Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
		Me.EnCerner = New System.Windows.Forms.TextBox
		Me.CBCerner = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.EnHL7 = New System.Windows.Forms.TextBox
		Me.EnPDFDirectory = New System.Windows.Forms.TextBox
		Me.CBHL7 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBSavePDF = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBClipboard = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.Label9 = New System.Windows.Forms.Label
		Me.UltraTabPageControl5 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
		Me.GroupBox3 = New System.Windows.Forms.GroupBox
		Me.EnRepetitions = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
		Me.EnSets = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
		Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.EnWeightPercent = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.RBWeight = New Infragistics.Win.UltraWinEditors.UltraOptionSet
		Me.Label7 = New System.Windows.Forms.Label
		Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.EnRepPercent = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.RBReps = New Infragistics.Win.UltraWinEditors.UltraOptionSet
		Me.Label11 = New System.Windows.Forms.Label
		Me.Label21 = New System.Windows.Forms.Label
		Me.Label22 = New System.Windows.Forms.Label
		Me.UltraTabPageControl6 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
		Me.EnFacilityInfo = New System.Windows.Forms.TextBox
		Me.Label23 = New System.Windows.Forms.Label
		Me.EnFax = New System.Windows.Forms.TextBox
		Me.Label20 = New System.Windows.Forms.Label
		Me.EnZip = New System.Windows.Forms.TextBox
		Me.Label19 = New System.Windows.Forms.Label
		Me.EnState = New System.Windows.Forms.TextBox
		Me.Label18 = New System.Windows.Forms.Label
		Me.EnWebsite = New System.Windows.Forms.TextBox
		Me.Label17 = New System.Windows.Forms.Label
		Me.EnPhone = New System.Windows.Forms.TextBox
		Me.Label16 = New System.Windows.Forms.Label
		Me.EnCity = New System.Windows.Forms.TextBox
		Me.Label15 = New System.Windows.Forms.Label
		Me.EnAddress3 = New System.Windows.Forms.TextBox
		Me.Label14 = New System.Windows.Forms.Label
		Me.EnAddress2 = New System.Windows.Forms.TextBox
		Me.Label13 = New System.Windows.Forms.Label
		Me.EnAddress1 = New System.Windows.Forms.TextBox
		Me.Label5 = New System.Windows.Forms.Label
		Me.EnSlogan = New System.Windows.Forms.TextBox
		Me.Label4 = New System.Windows.Forms.Label
		Me.EnFacility = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.PBLogos = New System.Windows.Forms.Button
		Me.UltraTabPageControl7 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
		Me.EnTimeout = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
		Me.EnForce = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
		Me.CBForce = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.Label39 = New System.Windows.Forms.Label
		Me.CBTimeout = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.CBPassword = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.GUsers = New System.Windows.Forms.GroupBox
		Me.PBDeleteUser = New System.Windows.Forms.Button
		Me.PBEditUser = New System.Windows.Forms.Button
		Me.PBAddUser = New System.Windows.Forms.Button
		Me.LBUsers = New System.Windows.Forms.ListBox
		Me.Label24 = New System.Windows.Forms.Label
		Me.UltraTabPageControl8 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
		Me.GEmail = New System.Windows.Forms.GroupBox
		Me.CBSend = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.EnCCAddress = New System.Windows.Forms.TextBox
		Me.LCC = New System.Windows.Forms.Label
		Me.GServer = New System.Windows.Forms.GroupBox
		Me.CBAuth = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		Me.EnPassword = New System.Windows.Forms.TextBox
		Me.EnUser = New System.Windows.Forms.TextBox
		Me.EnServer = New System.Windows.Forms.TextBox
		Me.LPassword = New System.Windows.Forms.Label
		Me.LUser = New System.Windows.Forms.Label
		Me.LServer = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.RBServer = New System.Windows.Forms.RadioButton
		Me.Label37 = New System.Windows.Forms.Label
		Me.RBNoServer = New System.Windows.Forms.RadioButton
		Me.Label38 = New System.Windows.Forms.Label
		Me.TPMaster = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
		Me.PBConvertEx = New System.Windows.Forms.Button
		Me.PBConvert = New System.Windows.Forms.Button
		Me.PBVideo = New System.Windows.Forms.Button
		Me.CBVideo = New System.Windows.Forms.CheckBox
		Me.PBLeftRight = New System.Windows.Forms.Button
		Me.CBReview = New System.Windows.Forms.CheckBox
		Me.CBTranslate = New System.Windows.Forms.CheckBox
		Me.PBTimeStamp = New System.Windows.Forms.Button
		Me.PBPicture = New System.Windows.Forms.Button
		Me.EnHelpPath = New System.Windows.Forms.TextBox
		Me.EnDBM = New System.Windows.Forms.TextBox
		Me.EnPicPath = New System.Windows.Forms.TextBox
		Me.CBMaster = New System.Windows.Forms.CheckBox
		Me.CBNoNames = New System.Windows.Forms.CheckBox
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.EnOffice = New System.Windows.Forms.TextBox
		Me.LOffice = New System.Windows.Forms.Label
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.PBOK = New System.Windows.Forms.Button
		Me.PBCancel = New System.Windows.Forms.Button
		Me.PBHelp = New System.Windows.Forms.Button
		Me.TBMain = New Infragistics.Win.UltraWinTabControl.UltraTabControl
		Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
		Me.UltraTabPageControl1.SuspendLayout()
		CType(Me.CBRefresh, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBAutocomplete, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBBubble, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBCheckUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBActual, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBMetric, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBSmartSearch, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBHideToolbar, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBEmail, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GNetwork.SuspendLayout()
		Me.GSearch.SuspendLayout()
		Me.GroupBox9.SuspendLayout()
		CType(Me.RBListType, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox1.SuspendLayout()
		CType(Me.RBNameType, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox2.SuspendLayout()
		CType(Me.RBSearchType, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.UltraTabPageControl2.SuspendLayout()
		CType(Me.CBRest, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBPrintDialog, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBTimeComment, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GReports.SuspendLayout()
		CType(Me.CBCover, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBWorkoutBlank, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBWorkout, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBChart, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBChartPic, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBSite, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBWorkoutBPM, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBDateGrid, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.RBColor2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GOptions.SuspendLayout()
		CType(Me.CBNumber, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBCommon, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBNoSignature, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBDates, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBBlanks, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBTitles, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GPictures.SuspendLayout()
		CType(Me.RBDirection, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox10.SuspendLayout()
		CType(Me.RBColor, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox6.SuspendLayout()
		CType(Me.RBLineDrawing, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.UltraTabPageControl3.SuspendLayout()
		Me.GroupBox8.SuspendLayout()
		Me.GroupBox7.SuspendLayout()
		Me.UltraTabPageControl4.SuspendLayout()
		CType(Me.CBCerner, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBHL7, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBSavePDF, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBClipboard, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.UltraTabPageControl5.SuspendLayout()
		Me.GroupBox3.SuspendLayout()
		Me.GroupBox4.SuspendLayout()
		CType(Me.RBWeight, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GroupBox5.SuspendLayout()
		CType(Me.RBReps, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.UltraTabPageControl6.SuspendLayout()
		Me.UltraTabPageControl7.SuspendLayout()
		CType(Me.CBForce, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.CBPassword, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GUsers.SuspendLayout()
		Me.UltraTabPageControl8.SuspendLayout()
		Me.GEmail.SuspendLayout()
		CType(Me.CBSend, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.GServer.SuspendLayout()
		CType(Me.CBAuth, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TPMaster.SuspendLayout()
		CType(Me.TBMain, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TBMain.SuspendLayout()
		Me.SuspendLayout()
		'
		'UltraTabPageControl1
		'
		Me.UltraTabPageControl1.Controls.Add(Me.CBRefresh)
		Me.UltraTabPageControl1.Controls.Add(Me.EnBackupDays)
		Me.UltraTabPageControl1.Controls.Add(Me.CBAutocomplete)
		Me.UltraTabPageControl1.Controls.Add(Me.CBBubble)
		Me.UltraTabPageControl1.Controls.Add(Me.CBCheckUpdate)
		Me.UltraTabPageControl1.Controls.Add(Me.CBActual)
		Me.UltraTabPageControl1.Controls.Add(Me.CBMetric)
		Me.UltraTabPageControl1.Controls.Add(Me.CBSmartSearch)
		Me.UltraTabPageControl1.Controls.Add(Me.CBHideToolbar)
		Me.UltraTabPageControl1.Controls.Add(Me.CBEmail)
		Me.UltraTabPageControl1.Controls.Add(Me.EnBackupDirectory)
		Me.UltraTabPageControl1.Controls.Add(Me.Label27)
		Me.UltraTabPageControl1.Controls.Add(Me.Label26)
		Me.UltraTabPageControl1.Controls.Add(Me.Label25)
		Me.UltraTabPageControl1.Controls.Add(Me.PBExerPro)
		Me.UltraTabPageControl1.Controls.Add(Me.GNetwork)
		Me.UltraTabPageControl1.Controls.Add(Me.GSearch)
		Me.UltraTabPageControl1.Controls.Add(Me.PBLanguage)
		Me.UltraTabPageControl1.Location = New System.Drawing.Point(-10000, -10000)
		Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
		Me.UltraTabPageControl1.Size = New System.Drawing.Size(1007, 288)
		'
		'CBRefresh
		'
		Me.CBRefresh.Cursor = System.Windows.Forms.Cursors.Default
		Me.CBRefresh.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CBRefresh.ForeColor = System.Drawing.Color.Black
		Me.CBRefresh.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBRefresh.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
		Me.CBRefresh.Location = New System.Drawing.Point(122, 46)
		Me.CBRefresh.Name = "CBRefresh"
		Me.CBRefresh.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CBRefresh.Size = New System.Drawing.Size(211, 25)
		Me.CBRefresh.TabIndex = 537
		Me.CBRefresh.Text = "Refresh Tabs on Startup"
		'
		'EnBackupDays
		'
		AppearanceBase16.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
		AppearanceBase16.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
		SpinEditorButton1.Appearance = AppearanceBase16
		Me.EnBackupDays.ButtonsRight.Add(SpinEditorButton1)
		Me.EnBackupDays.Location = New System.Drawing.Point(728, 208)
		Me.EnBackupDays.Name = "EnBackupDays"
		Me.EnBackupDays.Size = New System.Drawing.Size(63, 21)
		Me.EnBackupDays.TabIndex = 536
		Me.EnBackupDays.UseAppStyling = False
		Me.EnBackupDays.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
		Me.EnBackupDays.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
		Me.EnBackupDays.Value = "1"
		'
		'CBAutocomplete
		'
		Me.CBAutocomplete.Cursor = System.Windows.Forms.Cursors.Default
		Me.CBAutocomplete.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CBAutocomplete.ForeColor = System.Drawing.Color.Black
		Me.CBAutocomplete.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBAutocomplete.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
		Me.CBAutocomplete.Location = New System.Drawing.Point(634, 46)
		Me.CBAutocomplete.Name = "CBAutocomplete"
		Me.CBAutocomplete.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CBAutocomplete.Size = New System.Drawing.Size(338, 25)
		Me.CBAutocomplete.TabIndex = 534
		Me.CBAutocomplete.Text = "Allow drop downs to have Progressive lookup"
		'
		'CBBubble
		'
		Me.CBBubble.Cursor = System.Windows.Forms.Cursors.Default
		Me.CBBubble.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CBBubble.ForeColor = System.Drawing.Color.Black
		Me.CBBubble.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBBubble.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
		Me.CBBubble.Location = New System.Drawing.Point(634, 24)
		Me.CBBubble.Name = "CBBubble"
		Me.CBBubble.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CBBubble.Size = New System.Drawing.Size(174, 25)
		Me.CBBubble.TabIndex = 533
		Me.CBBubble.Text = "Show Popup Help"
		'
		'CBCheckUpdate
		'
		Me.CBCheckUpdate.Cursor = System.Windows.Forms.Cursors.Default
		Me.CBCheckUpdate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CBCheckUpdate.ForeColor = System.Drawing.Color.Black
		Me.CBCheckUpdate.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBCheckUpdate.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
		Me.CBCheckUpdate.Location = New System.Drawing.Point(634, 3)
		Me.CBCheckUpdate.Name = "CBCheckUpdate"
		Me.CBCheckUpdate.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CBCheckUpdate.Size = New System.Drawing.Size(248, 25)
		Me.CBCheckUpdate.TabIndex = 532
		Me.CBCheckUpdate.Text = "Check For Updates Automatically"
		'
		'CBActual
		'
		Me.CBActual.Cursor = System.Windows.Forms.Cursors.Default
		Me.CBActual.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CBActual.ForeColor = System.Drawing.Color.Black
		Me.CBActual.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBActual.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
		Me.CBActual.Location = New System.Drawing.Point(341, 46)
		Me.CBActual.Name = "CBActual"
		Me.CBActual.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CBActual.Size = New System.Drawing.Size(338, 25)
		Me.CBActual.TabIndex = 531
		Me.CBActual.Text = "Default exercise weight to actual performed"
		Me.ToolTip1.SetToolTip(Me.CBActual, "When searching for exercises disables criteria which are not relevant")
		'
		'CBMetric
		'
		Me.CBMetric.Cursor = System.Windows.Forms.Cursors.Default
		Me.CBMetric.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CBMetric.ForeColor = System.Drawing.Color.Black
		Me.CBMetric.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBMetric.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
		Me.CBMetric.Location = New System.Drawing.Point(341, 24)
		Me.CBMetric.Name = "CBMetric"
		Me.CBMetric.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CBMetric.Size = New System.Drawing.Size(338, 25)
		Me.CBMetric.TabIndex = 530
		Me.CBMetric.Text = "Metric (Use Kilograms instead of pounds)"
		'
		'CBSmartSearch
		'
		Me.CBSmartSearch.Cursor = System.Windows.Forms.Cursors.Default
		Me.CBSmartSearch.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CBSmartSearch.ForeColor = System.Drawing.Color.Black
		Me.CBSmartSearch.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBSmartSearch.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
		Me.CBSmartSearch.Location = New System.Drawing.Point(341, 3)
		Me.CBSmartSearch.Name = "CBSmartSearch"
		Me.CBSmartSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CBSmartSearch.Size = New System.Drawing.Size(221, 25)
		Me.CBSmartSearch.TabIndex = 529
		Me.CBSmartSearch.Text = "Enable Smart Search"
		'
		'CBHideToolbar
		'
		Me.CBHideToolbar.Cursor = System.Windows.Forms.Cursors.Default
		Me.CBHideToolbar.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CBHideToolbar.ForeColor = System.Drawing.Color.Black
		Me.CBHideToolbar.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBHideToolbar.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
		Me.CBHideToolbar.Location = New System.Drawing.Point(122, 25)
		Me.CBHideToolbar.Name = "CBHideToolbar"
		Me.CBHideToolbar.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CBHideToolbar.Size = New System.Drawing.Size(221, 25)
		Me.CBHideToolbar.TabIndex = 528
		Me.CBHideToolbar.Text = "Hide Toolbar on Main Screen"
		'
		'CBEmail
		'
		Me.CBEmail.Cursor = System.Windows.Forms.Cursors.Default
		Me.CBEmail.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CBEmail.ForeColor = System.Drawing.Color.Black
		Me.CBEmail.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBEmail.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
		Me.CBEmail.Location = New System.Drawing.Point(122, 3)
		Me.CBEmail.Name = "CBEmail"
		Me.CBEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CBEmail.Size = New System.Drawing.Size(221, 25)
		Me.CBEmail.TabIndex = 527
		Me.CBEmail.Text = "Disable Email"
		'
		'EnBackupDirectory
		'
		Me.EnBackupDirectory.AcceptsReturn = True
		Me.EnBackupDirectory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.EnBackupDirectory.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.EnBackupDirectory.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EnBackupDirectory.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EnBackupDirectory.Location = New System.Drawing.Point(753, 235)
		Me.EnBackupDirectory.MaxLength = 0
		Me.EnBackupDirectory.Name = "EnBackupDirectory"
		Me.EnBackupDirectory.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EnBackupDirectory.Size = New System.Drawing.Size(181, 22)
		Me.EnBackupDirectory.TabIndex = 36
		'
		'Label27
		'
		Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label27.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label27.ForeColor = System.Drawing.Color.Black
		Me.Label27.Location = New System.Drawing.Point(634, 239)
		Me.Label27.Name = "Label27"
		Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label27.Size = New System.Drawing.Size(124, 21)
		Me.Label27.TabIndex = 35
		Me.Label27.Text = "Backup Directory:"
		'
		'Label26
		'
		Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label26.ForeColor = System.Drawing.Color.Black
		Me.Label26.Location = New System.Drawing.Point(794, 209)
		Me.Label26.Name = "Label26"
		Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label26.Size = New System.Drawing.Size(53, 21)
		Me.Label26.TabIndex = 34
		Me.Label26.Text = "days."
		'
		'Label25
		'
		Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label25.ForeColor = System.Drawing.Color.Black
		Me.Label25.Location = New System.Drawing.Point(634, 209)
		Me.Label25.Name = "Label25"
		Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label25.Size = New System.Drawing.Size(100, 21)
		Me.Label25.TabIndex = 32
		Me.Label25.Text = "Backup every"
		'
		'PBExerPro
		'
		Me.PBExerPro.AccessibleDescription = "Upgrade to Exercise Pro"
		Me.PBExerPro.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
		Me.PBExerPro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.PBExerPro.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBExerPro.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
		Me.PBExerPro.FlatAppearance.BorderSize = 0
		Me.PBExerPro.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
		Me.PBExerPro.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
		Me.PBExerPro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBExerPro.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBExerPro.ForeColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
		Me.PBExerPro.Image = My.Resources.Resources._133x29UpgradeToExercisePro
		Me.PBExerPro.Location = New System.Drawing.Point(486, 209)
		Me.PBExerPro.Name = "PBExerPro"
		Me.PBExerPro.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBExerPro.Size = New System.Drawing.Size(135, 31)
		Me.PBExerPro.TabIndex = 31
		Me.PBExerPro.UseVisualStyleBackColor = False
		'
		'GNetwork
		'
		Me.GNetwork.Controls.Add(Me.PBAdd)
		Me.GNetwork.Controls.Add(Me.LNetworkCopies)
		Me.GNetwork.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GNetwork.ForeColor = System.Drawing.Color.Black
		Me.GNetwork.Location = New System.Drawing.Point(131, 195)
		Me.GNetwork.Name = "GNetwork"
		Me.GNetwork.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GNetwork.Size = New System.Drawing.Size(340, 56)
		Me.GNetwork.TabIndex = 30
		Me.GNetwork.TabStop = False
		Me.GNetwork.Text = "Network"
		'
		'PBAdd
		'
		Me.PBAdd.AccessibleDescription = "Add"
		Me.PBAdd.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBAdd.FlatAppearance.BorderSize = 0
		Me.PBAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBAdd.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBAdd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PBAdd.Image = My.Resources.Resources._82x29Add
		Me.PBAdd.Location = New System.Drawing.Point(248, 14)
		Me.PBAdd.Name = "PBAdd"
		Me.PBAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBAdd.Size = New System.Drawing.Size(84, 31)
		Me.PBAdd.TabIndex = 1
		Me.PBAdd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBAdd.UseVisualStyleBackColor = False
		'
		'LNetworkCopies
		'
		Me.LNetworkCopies.Cursor = System.Windows.Forms.Cursors.Default
		Me.LNetworkCopies.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LNetworkCopies.ForeColor = System.Drawing.Color.Black
		Me.LNetworkCopies.Location = New System.Drawing.Point(8, 24)
		Me.LNetworkCopies.Name = "LNetworkCopies"
		Me.LNetworkCopies.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LNetworkCopies.Size = New System.Drawing.Size(234, 17)
		Me.LNetworkCopies.TabIndex = 0
		Me.LNetworkCopies.Text = "Number of Licensed Copies:"
		'
		'GSearch
		'
		Me.GSearch.Controls.Add(Me.GroupBox9)
		Me.GSearch.Controls.Add(Me.GroupBox1)
		Me.GSearch.Controls.Add(Me.CmSearchTab)
		Me.GSearch.Controls.Add(Me.Label10)
		Me.GSearch.Controls.Add(Me.GroupBox2)
		Me.GSearch.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GSearch.ForeColor = System.Drawing.Color.Black
		Me.GSearch.Location = New System.Drawing.Point(131, 73)
		Me.GSearch.Name = "GSearch"
		Me.GSearch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GSearch.Size = New System.Drawing.Size(724, 98)
		Me.GSearch.TabIndex = 29
		Me.GSearch.TabStop = False
		Me.GSearch.Text = "Search Options:"
		'
		'GroupBox9
		'
		Me.GroupBox9.Controls.Add(Me.RBListType)
		Me.GroupBox9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox9.ForeColor = System.Drawing.Color.Black
		Me.GroupBox9.Location = New System.Drawing.Point(219, 44)
		Me.GroupBox9.Name = "GroupBox9"
		Me.GroupBox9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox9.Size = New System.Drawing.Size(281, 48)
		Me.GroupBox9.TabIndex = 3
		Me.GroupBox9.TabStop = False
		Me.GroupBox9.Text = "Default Tab Search Option:"
		'
		'RBListType
		'
		Me.RBListType.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
		Me.RBListType.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBListType.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
		ValueListItem8.DataValue = "ValueListItem6"
		ValueListItem8.DisplayText = "List"
		ValueListItem9.DataValue = "ValueListItem9"
		ValueListItem9.DisplayText = "Picture w/ Name"
		ValueListItem6.DataValue = "ValueListItem2"
		ValueListItem6.DisplayText = "Picture"
		Me.RBListType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem8, ValueListItem9, ValueListItem6})
		Me.RBListType.ItemSpacingVertical = 6
		Me.RBListType.Location = New System.Drawing.Point(18, 19)
		Me.RBListType.Name = "RBListType"
		Me.RBListType.Size = New System.Drawing.Size(251, 23)
		Me.RBListType.TabIndex = 529
		'
		'GroupBox1
		'
		Me.GroupBox1.Controls.Add(Me.RBNameType)
		Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox1.ForeColor = System.Drawing.Color.Black
		Me.GroupBox1.Location = New System.Drawing.Point(506, 15)
		Me.GroupBox1.Name = "GroupBox1"
		Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox1.Size = New System.Drawing.Size(198, 48)
		Me.GroupBox1.TabIndex = 4
		Me.GroupBox1.TabStop = False
		Me.GroupBox1.Text = "Exercise Name Default:"
		'
		'RBNameType
		'
		Me.RBNameType.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
		Me.RBNameType.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBNameType.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
		ValueListItem7.DataValue = "ValueListItem6"
		ValueListItem7.DisplayText = "Anatomical"
		ValueListItem12.DataValue = "ValueListItem9"
		ValueListItem12.DisplayText = "Common"
		Me.RBNameType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem7, ValueListItem12})
		Me.RBNameType.ItemSpacingVertical = 6
		Me.RBNameType.Location = New System.Drawing.Point(6, 19)
		Me.RBNameType.Name = "RBNameType"
		Me.RBNameType.Size = New System.Drawing.Size(188, 23)
		Me.RBNameType.TabIndex = 529
		'
		'CmSearchTab
		'
		Me.CmSearchTab.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmSearchTab.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.CmSearchTab.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmSearchTab.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmSearchTab.ItemHeight = 16
		Me.CmSearchTab.Location = New System.Drawing.Point(334, 15)
		Me.CmSearchTab.Name = "CmSearchTab"
		Me.CmSearchTab.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmSearchTab.Size = New System.Drawing.Size(166, 24)
		Me.CmSearchTab.TabIndex = 2
		Me.ToolTip1.SetToolTip(Me.CmSearchTab, "Search type to be defaulted on the main search screen")
		'
		'Label10
		'
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.Color.Black
		Me.Label10.Location = New System.Drawing.Point(216, 20)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(116, 16)
		Me.Label10.TabIndex = 1
		Me.Label10.Text = "Start Search Tab:"
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'GroupBox2
		'
		Me.GroupBox2.Controls.Add(Me.RBSearchType)
		Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.GroupBox2.ForeColor = System.Drawing.Color.Black
		Me.GroupBox2.Location = New System.Drawing.Point(8, 15)
		Me.GroupBox2.Name = "GroupBox2"
		Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.GroupBox2.Size = New System.Drawing.Size(204, 48)
		Me.GroupBox2.TabIndex = 0
		Me.GroupBox2.TabStop = False
		Me.GroupBox2.Text = "Start Search Type:"
		'
		'RBSearchType
		'
		Me.RBSearchType.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
		Me.RBSearchType.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBSearchType.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
		ValueListItem10.DataValue = "ValueListItem6"
		ValueListItem10.DisplayText = "Print List"
		ValueListItem11.DataValue = "ValueListItem9"
		ValueListItem11.DisplayText = "Print Layout"
		Me.RBSearchType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem10, ValueListItem11})
		Me.RBSearchType.ItemSpacingVertical = 6
		Me.RBSearchType.Location = New System.Drawing.Point(6, 19)
		Me.RBSearchType.Name = "RBSearchType"
		Me.RBSearchType.Size = New System.Drawing.Size(188, 23)
		Me.RBSearchType.TabIndex = 528
		'
		'PBLanguage
		'
		Me.PBLanguage.AccessibleDescription = "Add Language"
		Me.PBLanguage.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBLanguage.FlatAppearance.BorderSize = 0
		Me.PBLanguage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBLanguage.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBLanguage.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PBLanguage.Image = My.Resources.Resources._112x29AddLanguage
		Me.PBLanguage.Location = New System.Drawing.Point(880, 9)
		Me.PBLanguage.Name = "PBLanguage"
		Me.PBLanguage.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBLanguage.Size = New System.Drawing.Size(114, 31)
		Me.PBLanguage.TabIndex = 28
		Me.PBLanguage.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBLanguage.UseVisualStyleBackColor = False
		'
		'UltraTabPageControl2
		'
		Me.UltraTabPageControl2.Controls.Add(Me.CBRest)
		Me.UltraTabPageControl2.Controls.Add(Me.CBPrintDialog)
		Me.UltraTabPageControl2.Controls.Add(Me.CBTimeComment)
		Me.UltraTabPageControl2.Controls.Add(Me.GReports)
		Me.UltraTabPageControl2.Controls.Add(Me.GOptions)
		Me.UltraTabPageControl2.Controls.Add(Me.GroupBox10)
		Me.UltraTabPageControl2.Controls.Add(Me.GroupBox6)
		Me.UltraTabPageControl2.Controls.Add(Me.PBStock)
		Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
		Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
		Me.UltraTabPageControl2.Size = New System.Drawing.Size(1007, 288)
		'
		'CBRest
		'
		Me.CBRest.Cursor = System.Windows.Forms.Cursors.Default
		Me.CBRest.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CBRest.ForeColor = System.Drawing.Color.Black
		Me.CBRest.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBRest.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
		Me.CBRest.Location = New System.Drawing.Point(634, 251)
		Me.CBRest.Name = "CBRest"
		Me.CBRest.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CBRest.Size = New System.Drawing.Size(331, 25)
		Me.CBRest.TabIndex = 531
		Me.CBRest.Text = "Do not print rest information when only 1 set"
		'
		'CBPrintDialog
		'
		Me.CBPrintDialog.Cursor = System.Windows.Forms.Cursors.Default
		Me.CBPrintDialog.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CBPrintDialog.ForeColor = System.Drawing.Color.Black
		Me.CBPrintDialog.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBPrintDialog.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
		Me.CBPrintDialog.Location = New System.Drawing.Point(484, 251)
		Me.CBPrintDialog.Name = "CBPrintDialog"
		Me.CBPrintDialog.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CBPrintDialog.Size = New System.Drawing.Size(141, 25)
		Me.CBPrintDialog.TabIndex = 530
		Me.CBPrintDialog.Text = "Show Print Dialog"
		Me.ToolTip1.SetToolTip(Me.CBPrintDialog, "Show the print dialog when printing")
		'
		'CBTimeComment
		'
		Me.CBTimeComment.Cursor = System.Windows.Forms.Cursors.Default
		Me.CBTimeComment.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CBTimeComment.ForeColor = System.Drawing.Color.Black
		Me.CBTimeComment.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBTimeComment.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
		Me.CBTimeComment.Location = New System.Drawing.Point(169, 251)
		Me.CBTimeComment.Name = "CBTimeComment"
		Me.CBTimeComment.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CBTimeComment.Size = New System.Drawing.Size(316, 25)
		Me.CBTimeComment.TabIndex = 529
		Me.CBTimeComment.Text = "Add Time Comment to all Exercise Programs"
		Me.ToolTip1.SetToolTip(Me.CBTimeComment, "Adds a comment to each program stating how long the program will take.")
		'
		'GReports
		'
		Me.GReports.Controls.Add(Me.CBCover)
		Me.GReports.Controls.Add(Me.CBWorkoutBlank)
		Me.GReports.Controls.Add(Me.CBWorkout)
		Me.GReports.Controls.Add(Me.CBChart)
		Me.GReports.Controls.Add(Me.CBChartPic)
		Me.GReports.Controls.Add(Me.CBSite)
		Me.GReports.Controls.Add(Me.CBWorkoutBPM)
		Me.GReports.Controls.Add(Me.CBDateGrid)
		Me.GReports.Controls.Add(Me.RBColor2)
		Me.GReports.ForeColor = System.Drawing.Color.Black
		Me.GReports.Location = New System.Drawing.Point(260, 179)
		Me.GReports.Name = "GReports"
		Me.GReports.Size = New System.Drawing.Size(741, 64)
		Me.GReports.TabIndex = 524
		Me.GReports.TabStop = False
		Me.GReports.Text = "Other Reports:"
		'
		'CBCover
		'
		Me.CBCover.Cursor = System.Windows.Forms.Cursors.Default
		Me.CBCover.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CBCover.ForeColor = System.Drawing.Color.Black
		Me.CBCover.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBCover.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
		Me.CBCover.Location = New System.Drawing.Point(577, 36)
		Me.CBCover.Name = "CBCover"
		Me.CBCover.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CBCover.Size = New System.Drawing.Size(128, 25)
		Me.CBCover.TabIndex = 535
		Me.CBCover.Text = "Cover Page"
		'
		'CBWorkoutBlank
		'
		Me.CBWorkoutBlank.Cursor = System.Windows.Forms.Cursors.Default
		Me.CBWorkoutBlank.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CBWorkoutBlank.ForeColor = System.Drawing.Color.Black
		Me.CBWorkoutBlank.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBWorkoutBlank.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
		Me.CBWorkoutBlank.Location = New System.Drawing.Point(577, 14)
		Me.InitializeComponentPart2()
		Me.InitializeComponentPart3()
		Me.InitializeComponentPart4()
	End Sub
End Class
