Partial Class FmPrint
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance26 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance28 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance50 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance52 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance51 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance46 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance31 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance32 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance27 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance21 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance23 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance47 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance48 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance49 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance20 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance22 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance33 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance24 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance37 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance43 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance44 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance19 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmPrint))
        Dim Appearance25 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim DateTimeIncrement1 As Infragistics.Shared.DateTimeIncrement = New Infragistics.Shared.DateTimeIncrement
        Dim SpinEditorButton1 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem11 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem12 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem13 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem14 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance56 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance57 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance58 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance29 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab3 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab4 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim ValueListItem15 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem16 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem17 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem18 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem19 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem20 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem21 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance53 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance54 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance55 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Grid0 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.ABGridMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ABViewEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.ABAquatic = New System.Windows.Forms.ToolStripMenuItem
        Me.ABRemove = New System.Windows.Forms.ToolStripMenuItem
        Me.ABPyramids = New System.Windows.Forms.ToolStripMenuItem
        Me.ABRemovePyramids = New System.Windows.Forms.ToolStripMenuItem
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Grid1 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl3 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Grid2 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.UltraTabPageControl4 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.Grid3 = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PBPrint = New System.Windows.Forms.Button
        Me.PBTime = New System.Windows.Forms.Button
        Me.PBExport = New System.Windows.Forms.Button
        Me.PBStock = New System.Windows.Forms.Button
        Me.PBTargetHeartRate = New System.Windows.Forms.Button
        Me.PBAquatic = New System.Windows.Forms.Button
        Me.PBRemovePyramids = New System.Windows.Forms.Button
        Me.PBPyramids = New System.Windows.Forms.Button
        Me.PBView = New System.Windows.Forms.Button
        Me.PBDelete = New System.Windows.Forms.Button
        Me.PBSave = New System.Windows.Forms.Button
        Me.PBPreview = New System.Windows.Forms.Button
        Me.PBEmail = New System.Windows.Forms.Button
        Me.CBTitles = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.CBBlanks = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.CBDates = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.CBNoSignature = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.CBCommon = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.CBNumber = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.CBDoNotSave = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.CBPrintDialog = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.CBStay = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.CMLanguage = New System.Windows.Forms.ComboBox
        Me.LDailyNotes = New System.Windows.Forms.Label
        Me.LClientComment = New System.Windows.Forms.Label
        Me.LIssuedBy = New System.Windows.Forms.Label
        Me.LLanguage = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GOptions = New System.Windows.Forms.GroupBox
        Me.EnGridDate = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.EnGridDays = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.Label5 = New System.Windows.Forms.Label
        Me.CmTextOptions = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.CmLogo = New System.Windows.Forms.ComboBox
        Me.GPictures = New System.Windows.Forms.GroupBox
        Me.RBDirection = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.PBCustom = New System.Windows.Forms.Button
        Me.LGridDays = New System.Windows.Forms.Label
        Me.LGridStartDate = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.RBLineDrawing = New Infragistics.Win.UltraWinEditors.UltraOptionSet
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
        Me.TX = New TXTextControl.TextControl
        Me.PBCancel = New System.Windows.Forms.Button
        Me.PBHelp = New System.Windows.Forms.Button
        Me.TBProgram = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.TX2 = New TXTextControl.TextControl
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RBColor = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.UltraPanel1 = New Infragistics.Win.Misc.UltraPanel
        Me.CmPractitioner = New System.Windows.Forms.ComboBox
        Me.CmClient = New System.Windows.Forms.ComboBox
        Me.CBMaker = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.UltraPanel2 = New Infragistics.Win.Misc.UltraPanel
        Me.UltraGroupBox1 = New Infragistics.Win.Misc.UltraGroupBox
        Me.EnComment = New TXTextControl.TextControl
        Me.EnChartComment = New TXTextControl.TextControl
        Me.UltraTabPageControl1.SuspendLayout()
        CType(Me.Grid0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ABGridMenu.SuspendLayout()
        Me.UltraTabPageControl2.SuspendLayout()
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl3.SuspendLayout()
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraTabPageControl4.SuspendLayout()
        CType(Me.Grid3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CBTitles, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CBBlanks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CBDates, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CBNoSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CBCommon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CBNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CBDoNotSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CBPrintDialog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CBStay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GOptions.SuspendLayout()
        CType(Me.EnGridDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GPictures.SuspendLayout()
        CType(Me.RBDirection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.RBLineDrawing, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.TBProgram, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TBProgram.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.RBColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraPanel1.ClientArea.SuspendLayout()
        Me.UltraPanel1.SuspendLayout()
        CType(Me.CBMaker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.UltraPanel2.ClientArea.SuspendLayout()
        Me.UltraPanel2.SuspendLayout()
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.Grid0)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(2, 24)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(994, 164)
        '
        'Grid0
        '
        Me.Grid0.ContextMenuStrip = Me.ABGridMenu
        Appearance16.BackColor = System.Drawing.Color.White
        Appearance16.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.Grid0.DisplayLayout.Appearance = Appearance16
        Me.Grid0.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.Grid0.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance11.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance11.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance11.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance11.BorderColor = System.Drawing.SystemColors.Window
        Me.Grid0.DisplayLayout.GroupByBox.Appearance = Appearance11
        Appearance17.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Grid0.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance17
        Me.Grid0.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance26.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance26.BackColor2 = System.Drawing.SystemColors.Control
        Appearance26.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance26.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Grid0.DisplayLayout.GroupByBox.PromptAppearance = Appearance26
        Me.Grid0.DisplayLayout.MaxColScrollRegions = 1
        Me.Grid0.DisplayLayout.MaxRowScrollRegions = 1
        Appearance28.BackColor = System.Drawing.SystemColors.Window
        Appearance28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Grid0.DisplayLayout.Override.ActiveCellAppearance = Appearance28
        Appearance50.BackColor = System.Drawing.SystemColors.Highlight
        Appearance50.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Grid0.DisplayLayout.Override.ActiveRowAppearance = Appearance50
        Me.Grid0.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.Grid0.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance52.BackColor = System.Drawing.SystemColors.Window
        Me.Grid0.DisplayLayout.Override.CardAreaAppearance = Appearance52
        Appearance51.BorderColor = System.Drawing.Color.Silver
        Appearance51.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.Grid0.DisplayLayout.Override.CellAppearance = Appearance51
        Me.Grid0.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.Grid0.DisplayLayout.Override.CellPadding = 0
        Appearance46.BackColor = System.Drawing.SystemColors.Control
        Appearance46.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance46.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance46.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance46.BorderColor = System.Drawing.SystemColors.Window
        Me.Grid0.DisplayLayout.Override.GroupByRowAppearance = Appearance46
        Appearance30.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(225, Byte), Integer))
        Appearance30.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(225, Byte), Integer))
        Appearance30.TextHAlignAsString = "Left"
        Me.Grid0.DisplayLayout.Override.HeaderAppearance = Appearance30
        Me.Grid0.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.Grid0.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance31.BackColor = System.Drawing.Color.White
        Appearance31.BackColor2 = System.Drawing.Color.White
        Appearance31.BorderColor = System.Drawing.Color.Silver
        Me.Grid0.DisplayLayout.Override.RowAppearance = Appearance31
        Me.Grid0.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance32.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Grid0.DisplayLayout.Override.TemplateAddRowAppearance = Appearance32
        Me.Grid0.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.Grid0.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.Grid0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid0.Location = New System.Drawing.Point(0, 0)
        Me.Grid0.Name = "Grid0"
        Me.Grid0.Size = New System.Drawing.Size(994, 164)
        Me.Grid0.TabIndex = 0
        Me.Grid0.Text = "UltraGrid1"
        Me.Grid0.UseAppStyling = False
        Me.Grid0.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ABGridMenu
        '
        Me.ABGridMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ABViewEdit, Me.ABAquatic, Me.ABRemove, Me.ABPyramids, Me.ABRemovePyramids})
        Me.ABGridMenu.Name = "ABGridMenu"
        Me.ABGridMenu.Size = New System.Drawing.Size(170, 114)
        Me.ABGridMenu.Text = "ABGridMenu"
        '
        'ABViewEdit
        '
        Me.ABViewEdit.Name = "ABViewEdit"
        Me.ABViewEdit.Size = New System.Drawing.Size(169, 22)
        Me.ABViewEdit.Text = "View/Edit"
        '
        'ABAquatic
        '
        Me.ABAquatic.Name = "ABAquatic"
        Me.ABAquatic.Size = New System.Drawing.Size(169, 22)
        Me.ABAquatic.Text = "Make Aquatic"
        '
        'ABRemove
        '
        Me.ABRemove.Name = "ABRemove"
        Me.ABRemove.Size = New System.Drawing.Size(169, 22)
        Me.ABRemove.Text = "Remove"
        '
        'ABPyramids
        '
        Me.ABPyramids.Name = "ABPyramids"
        Me.ABPyramids.Size = New System.Drawing.Size(169, 22)
        Me.ABPyramids.Text = "Pyramids"
        '
        'ABRemovePyramids
        '
        Me.ABRemovePyramids.Name = "ABRemovePyramids"
        Me.ABRemovePyramids.Size = New System.Drawing.Size(169, 22)
        Me.ABRemovePyramids.Text = "Remove Pyramids"
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Controls.Add(Me.Grid1)
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(994, 164)
        '
        'Grid1
        '
        Me.Grid1.ContextMenuStrip = Me.ABGridMenu
        Appearance27.BackColor = System.Drawing.Color.White
        Appearance27.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.Grid1.DisplayLayout.Appearance = Appearance27
        Me.Grid1.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.Grid1.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance35.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance35.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance35.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance35.BorderColor = System.Drawing.SystemColors.Window
        Me.Grid1.DisplayLayout.GroupByBox.Appearance = Appearance35
        Appearance21.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Grid1.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance21
        Me.Grid1.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance23.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance23.BackColor2 = System.Drawing.SystemColors.Control
        Appearance23.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance23.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Grid1.DisplayLayout.GroupByBox.PromptAppearance = Appearance23
        Me.Grid1.DisplayLayout.MaxColScrollRegions = 1
        Me.Grid1.DisplayLayout.MaxRowScrollRegions = 1
        Appearance13.BackColor = System.Drawing.SystemColors.Window
        Appearance13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Grid1.DisplayLayout.Override.ActiveCellAppearance = Appearance13
        Appearance14.BackColor = System.Drawing.SystemColors.Highlight
        Appearance14.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Grid1.DisplayLayout.Override.ActiveRowAppearance = Appearance14
        Me.Grid1.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.Grid1.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance15.BackColor = System.Drawing.SystemColors.Window
        Me.Grid1.DisplayLayout.Override.CardAreaAppearance = Appearance15
        Appearance9.BorderColor = System.Drawing.Color.Silver
        Appearance9.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.Grid1.DisplayLayout.Override.CellAppearance = Appearance9
        Me.Grid1.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.Grid1.DisplayLayout.Override.CellPadding = 0
        Appearance47.BackColor = System.Drawing.SystemColors.Control
        Appearance47.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance47.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance47.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance47.BorderColor = System.Drawing.SystemColors.Window
        Me.Grid1.DisplayLayout.Override.GroupByRowAppearance = Appearance47
        Appearance48.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(225, Byte), Integer))
        Appearance48.TextHAlignAsString = "Left"
        Me.Grid1.DisplayLayout.Override.HeaderAppearance = Appearance48
        Me.Grid1.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.Grid1.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance49.BackColor = System.Drawing.Color.White
        Appearance49.BorderColor = System.Drawing.Color.Silver
        Me.Grid1.DisplayLayout.Override.RowAppearance = Appearance49
        Me.Grid1.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance20.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Grid1.DisplayLayout.Override.TemplateAddRowAppearance = Appearance20
        Me.Grid1.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.Grid1.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.Grid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid1.Location = New System.Drawing.Point(0, 0)
        Me.Grid1.Name = "Grid1"
        Me.Grid1.Size = New System.Drawing.Size(994, 164)
        Me.Grid1.TabIndex = 1
        Me.Grid1.Text = "UltraGrid1"
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.Grid2)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(994, 164)
        '
        'Grid2
        '
        Me.Grid2.ContextMenuStrip = Me.ABGridMenu
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.Grid2.DisplayLayout.Appearance = Appearance1
        Me.Grid2.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.Grid2.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BorderColor = System.Drawing.SystemColors.Window
        Me.Grid2.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance5.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Grid2.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance5
        Me.Grid2.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance7.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance7.BackColor2 = System.Drawing.SystemColors.Control
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance7.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Grid2.DisplayLayout.GroupByBox.PromptAppearance = Appearance7
        Me.Grid2.DisplayLayout.MaxColScrollRegions = 1
        Me.Grid2.DisplayLayout.MaxRowScrollRegions = 1
        Appearance8.BackColor = System.Drawing.SystemColors.Window
        Appearance8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Grid2.DisplayLayout.Override.ActiveCellAppearance = Appearance8
        Appearance22.BackColor = System.Drawing.SystemColors.Highlight
        Appearance22.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Grid2.DisplayLayout.Override.ActiveRowAppearance = Appearance22
        Me.Grid2.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.Grid2.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance18.BackColor = System.Drawing.SystemColors.Window
        Me.Grid2.DisplayLayout.Override.CardAreaAppearance = Appearance18
        Appearance33.BorderColor = System.Drawing.Color.Silver
        Appearance33.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.Grid2.DisplayLayout.Override.CellAppearance = Appearance33
        Me.Grid2.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.Grid2.DisplayLayout.Override.CellPadding = 0
        Appearance24.BackColor = System.Drawing.SystemColors.Control
        Appearance24.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance24.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance24.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance24.BorderColor = System.Drawing.SystemColors.Window
        Me.Grid2.DisplayLayout.Override.GroupByRowAppearance = Appearance24
        Appearance34.TextHAlignAsString = "Left"
        Me.Grid2.DisplayLayout.Override.HeaderAppearance = Appearance34
        Me.Grid2.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.Grid2.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance36.BackColor = System.Drawing.SystemColors.Window
        Appearance36.BorderColor = System.Drawing.Color.Silver
        Me.Grid2.DisplayLayout.Override.RowAppearance = Appearance36
        Me.Grid2.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance37.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Grid2.DisplayLayout.Override.TemplateAddRowAppearance = Appearance37
        Me.Grid2.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.Grid2.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.Grid2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid2.Location = New System.Drawing.Point(0, 0)
        Me.Grid2.Name = "Grid2"
        Me.Grid2.Size = New System.Drawing.Size(994, 164)
        Me.Grid2.TabIndex = 1
        Me.Grid2.Text = "UltraGrid1"
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.Grid3)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(994, 164)
        '
        'Grid3
        '
        Me.Grid3.ContextMenuStrip = Me.ABGridMenu
        Appearance4.BackColor = System.Drawing.SystemColors.Window
        Appearance4.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.Grid3.DisplayLayout.Appearance = Appearance4
        Me.Grid3.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.Grid3.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance6.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance6.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance6.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance6.BorderColor = System.Drawing.SystemColors.Window
        Me.Grid3.DisplayLayout.GroupByBox.Appearance = Appearance6
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Grid3.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance3
        Me.Grid3.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance38.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance38.BackColor2 = System.Drawing.SystemColors.Control
        Appearance38.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance38.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Grid3.DisplayLayout.GroupByBox.PromptAppearance = Appearance38
        Me.Grid3.DisplayLayout.MaxColScrollRegions = 1
        Me.Grid3.DisplayLayout.MaxRowScrollRegions = 1
        Appearance40.BackColor = System.Drawing.SystemColors.Window
        Appearance40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Grid3.DisplayLayout.Override.ActiveCellAppearance = Appearance40
        Appearance10.BackColor = System.Drawing.SystemColors.Highlight
        Appearance10.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.Grid3.DisplayLayout.Override.ActiveRowAppearance = Appearance10
        Me.Grid3.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.Grid3.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance12.BackColor = System.Drawing.SystemColors.Window
        Me.Grid3.DisplayLayout.Override.CardAreaAppearance = Appearance12
        Appearance41.BorderColor = System.Drawing.Color.Silver
        Appearance41.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.Grid3.DisplayLayout.Override.CellAppearance = Appearance41
        Me.Grid3.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.Grid3.DisplayLayout.Override.CellPadding = 0
        Appearance43.BackColor = System.Drawing.SystemColors.Control
        Appearance43.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance43.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance43.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance43.BorderColor = System.Drawing.SystemColors.Window
        Me.Grid3.DisplayLayout.Override.GroupByRowAppearance = Appearance43
        Appearance44.TextHAlignAsString = "Left"
        Me.Grid3.DisplayLayout.Override.HeaderAppearance = Appearance44
        Me.Grid3.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.Grid3.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance19.BackColor = System.Drawing.SystemColors.Window
        Appearance19.BorderColor = System.Drawing.Color.Silver
        Me.Grid3.DisplayLayout.Override.RowAppearance = Appearance19
        Me.Grid3.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance39.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Grid3.DisplayLayout.Override.TemplateAddRowAppearance = Appearance39
        Me.Grid3.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.Grid3.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.Grid3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Grid3.Location = New System.Drawing.Point(0, 0)
        Me.Grid3.Name = "Grid3"
        Me.Grid3.Size = New System.Drawing.Size(994, 164)
        Me.Grid3.TabIndex = 2
        Me.Grid3.Text = "UltraGrid1"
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
        Me.PBPrint.Location = New System.Drawing.Point(360, 676)
        Me.PBPrint.Name = "PBPrint"
        Me.PBPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBPrint.Size = New System.Drawing.Size(84, 31)
        Me.PBPrint.TabIndex = 16
        Me.PBPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBPrint, "Print selected reports")
        Me.PBPrint.UseVisualStyleBackColor = False
        '
        'PBTime
        '
        Me.PBTime.AccessibleDescription = "Stock Comments"
        Me.PBTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBTime.FlatAppearance.BorderSize = 0
        Me.PBTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBTime.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBTime.Image = My.Resources.Resources._149x29TimeComment
        Me.PBTime.Location = New System.Drawing.Point(850, 146)
        Me.PBTime.Name = "PBTime"
        Me.PBTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBTime.Size = New System.Drawing.Size(151, 31)
        Me.PBTime.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.PBTime, "Add Stock comments")
        Me.PBTime.UseVisualStyleBackColor = False
        '
        'PBExport
        '
        Me.PBExport.AccessibleDescription = "Export"
        Me.PBExport.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBExport.FlatAppearance.BorderSize = 0
        Me.PBExport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBExport.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBExport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBExport.Image = My.Resources.Resources._114x29SaveAsPDF
        Me.PBExport.Location = New System.Drawing.Point(646, 676)
        Me.PBExport.Name = "PBExport"
        Me.PBExport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBExport.Size = New System.Drawing.Size(116, 31)
        Me.PBExport.TabIndex = 19
        Me.PBExport.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBExport, "Export selected reports")
        Me.PBExport.UseVisualStyleBackColor = False
        '
        'PBStock
        '
        Me.PBStock.AccessibleDescription = "Stock Comments"
        Me.PBStock.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBStock.FlatAppearance.BorderSize = 0
        Me.PBStock.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBStock.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBStock.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBStock.Image = My.Resources.Resources._149x29StockComments
        Me.PBStock.Location = New System.Drawing.Point(850, 115)
        Me.PBStock.Name = "PBStock"
        Me.PBStock.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBStock.Size = New System.Drawing.Size(151, 31)
        Me.PBStock.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.PBStock, "Add Stock comments")
        Me.PBStock.UseVisualStyleBackColor = False
        '
        'PBTargetHeartRate
        '
        Me.PBTargetHeartRate.AccessibleDescription = "Target Heart Rate"
        Me.PBTargetHeartRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBTargetHeartRate.FlatAppearance.BorderSize = 0
        Me.PBTargetHeartRate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBTargetHeartRate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBTargetHeartRate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBTargetHeartRate.Image = My.Resources.Resources._149x29TargetHeartRate
        Me.PBTargetHeartRate.Location = New System.Drawing.Point(850, 84)
        Me.PBTargetHeartRate.Name = "PBTargetHeartRate"
        Me.PBTargetHeartRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBTargetHeartRate.Size = New System.Drawing.Size(151, 31)
        Me.PBTargetHeartRate.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.PBTargetHeartRate, "Add target heart rate information to program")
        Me.PBTargetHeartRate.UseVisualStyleBackColor = False
        '
        'PBAquatic
        '
        Me.PBAquatic.AccessibleDescription = "Remove"
        Me.PBAquatic.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBAquatic.FlatAppearance.BorderSize = 0
        Me.PBAquatic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBAquatic.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBAquatic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBAquatic.Image = My.Resources.Resources._121x29MakeAquatic
        Me.PBAquatic.Location = New System.Drawing.Point(120, 14)
        Me.PBAquatic.Name = "PBAquatic"
        Me.PBAquatic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBAquatic.Size = New System.Drawing.Size(123, 31)
        Me.PBAquatic.TabIndex = 1
        Me.PBAquatic.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBAquatic, "Remove selected exercise")
        Me.PBAquatic.UseVisualStyleBackColor = False
        '
        'PBRemovePyramids
        '
        Me.PBRemovePyramids.AccessibleDescription = "Remove Pyramids"
        Me.PBRemovePyramids.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBRemovePyramids.FlatAppearance.BorderSize = 0
        Me.PBRemovePyramids.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBRemovePyramids.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBRemovePyramids.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBRemovePyramids.Image = My.Resources.Resources._178x29RemovePyramids
        Me.PBRemovePyramids.Location = New System.Drawing.Point(159, 45)
        Me.PBRemovePyramids.Name = "PBRemovePyramids"
        Me.PBRemovePyramids.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBRemovePyramids.Size = New System.Drawing.Size(180, 31)
        Me.PBRemovePyramids.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.PBRemovePyramids, "Remove pyramids for selected exercise")
        Me.PBRemovePyramids.UseVisualStyleBackColor = False
        '
        'PBPyramids
        '
        Me.PBPyramids.AccessibleDescription = "Pyramids"
        Me.PBPyramids.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBPyramids.FlatAppearance.BorderSize = 0
        Me.PBPyramids.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBPyramids.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBPyramids.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBPyramids.Image = My.Resources.Resources._145x29Pyramids
        Me.PBPyramids.Location = New System.Drawing.Point(4, 45)
        Me.PBPyramids.Name = "PBPyramids"
        Me.PBPyramids.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBPyramids.Size = New System.Drawing.Size(147, 31)
        Me.PBPyramids.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.PBPyramids, "Set pyramids for selected exercise")
        Me.PBPyramids.UseVisualStyleBackColor = False
        '
        'PBView
        '
        Me.PBView.AccessibleDescription = "View Edit"
        Me.PBView.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBView.FlatAppearance.BorderSize = 0
        Me.PBView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBView.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBView.Image = My.Resources.Resources._109x29ViewEdit
        Me.PBView.Location = New System.Drawing.Point(3, 14)
        Me.PBView.Name = "PBView"
        Me.PBView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBView.Size = New System.Drawing.Size(111, 31)
        Me.PBView.TabIndex = 0
        Me.PBView.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBView, "View Exercise")
        Me.PBView.UseVisualStyleBackColor = False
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
        Me.PBDelete.Location = New System.Drawing.Point(247, 14)
        Me.PBDelete.Name = "PBDelete"
        Me.PBDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBDelete.Size = New System.Drawing.Size(92, 31)
        Me.PBDelete.TabIndex = 2
        Me.PBDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBDelete, "Remove selected exercise")
        Me.PBDelete.UseVisualStyleBackColor = False
        '
        'PBSave
        '
        Me.PBSave.AccessibleDescription = "Save"
        Me.PBSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBSave.FlatAppearance.BorderSize = 0
        Me.PBSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBSave.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBSave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBSave.Image = My.Resources.Resources._70x29save
        Me.PBSave.Location = New System.Drawing.Point(764, 676)
        Me.PBSave.Name = "PBSave"
        Me.PBSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBSave.Size = New System.Drawing.Size(72, 31)
        Me.PBSave.TabIndex = 20
        Me.PBSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBSave, "Save exercise program")
        Me.PBSave.UseVisualStyleBackColor = False
        '
        'PBPreview
        '
        Me.PBPreview.AccessibleDescription = "Print Preview"
        Me.PBPreview.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBPreview.FlatAppearance.BorderSize = 0
        Me.PBPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBPreview.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBPreview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBPreview.Image = My.Resources.Resources._118x29PrintPreview
        Me.PBPreview.Location = New System.Drawing.Point(446, 676)
        Me.PBPreview.Name = "PBPreview"
        Me.PBPreview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBPreview.Size = New System.Drawing.Size(120, 31)
        Me.PBPreview.TabIndex = 17
        Me.PBPreview.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBPreview, "Preview selected reports")
        Me.PBPreview.UseVisualStyleBackColor = False
        '
        'PBEmail
        '
        Me.PBEmail.AccessibleDescription = "Email"
        Me.PBEmail.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBEmail.FlatAppearance.BorderSize = 0
        Me.PBEmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBEmail.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBEmail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBEmail.Image = My.Resources.Resources._74x29Email
        Me.PBEmail.Location = New System.Drawing.Point(568, 676)
        Me.PBEmail.Name = "PBEmail"
        Me.PBEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBEmail.Size = New System.Drawing.Size(76, 31)
        Me.PBEmail.TabIndex = 18
        Me.PBEmail.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBEmail, "Email selected reports")
        Me.PBEmail.UseVisualStyleBackColor = False
        '
        'CBTitles
        '
        Me.CBTitles.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBTitles.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBTitles.ForeColor = System.Drawing.Color.Black
        Me.CBTitles.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBTitles.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBTitles.Location = New System.Drawing.Point(260, 15)
        Me.CBTitles.Name = "CBTitles"
        Me.CBTitles.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBTitles.Size = New System.Drawing.Size(178, 25)
        Me.CBTitles.TabIndex = 9
        Me.CBTitles.Text = "Print Anatomical Name"
        Me.ToolTip1.SetToolTip(Me.CBTitles, "Prints exercise titles with each exercise on the patient report")
        '
        'CBBlanks
        '
        Me.CBBlanks.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBBlanks.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBBlanks.ForeColor = System.Drawing.Color.Black
        Me.CBBlanks.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBBlanks.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBBlanks.Location = New System.Drawing.Point(260, 90)
        Me.CBBlanks.Name = "CBBlanks"
        Me.CBBlanks.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBBlanks.Size = New System.Drawing.Size(178, 25)
        Me.CBBlanks.TabIndex = 12
        Me.CBBlanks.Text = "Print Blanks"
        Me.ToolTip1.SetToolTip(Me.CBBlanks, "Prints blank values for exercise specific information so it may be filled in with" & _
                " a pen later")
        '
        'CBDates
        '
        Me.CBDates.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBDates.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBDates.ForeColor = System.Drawing.Color.Black
        Me.CBDates.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBDates.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBDates.Location = New System.Drawing.Point(260, 140)
        Me.CBDates.Name = "CBDates"
        Me.CBDates.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBDates.Size = New System.Drawing.Size(178, 25)
        Me.CBDates.TabIndex = 14
        Me.CBDates.Text = "Print w/o Date"
        Me.ToolTip1.SetToolTip(Me.CBDates, "Does not print date on reports")
        '
        'CBNoSignature
        '
        Me.CBNoSignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBNoSignature.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBNoSignature.ForeColor = System.Drawing.Color.Black
        Me.CBNoSignature.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBNoSignature.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBNoSignature.Location = New System.Drawing.Point(260, 115)
        Me.CBNoSignature.Name = "CBNoSignature"
        Me.CBNoSignature.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBNoSignature.Size = New System.Drawing.Size(178, 25)
        Me.CBNoSignature.TabIndex = 13
        Me.CBNoSignature.Text = "Print w/o Signature"
        Me.ToolTip1.SetToolTip(Me.CBNoSignature, "Does not signature line on reports")
        '
        'CBCommon
        '
        Me.CBCommon.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBCommon.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBCommon.ForeColor = System.Drawing.Color.Black
        Me.CBCommon.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBCommon.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBCommon.Location = New System.Drawing.Point(260, 40)
        Me.CBCommon.Name = "CBCommon"
        Me.CBCommon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBCommon.Size = New System.Drawing.Size(178, 25)
        Me.CBCommon.TabIndex = 10
        Me.CBCommon.Text = "Print Common Name"
        Me.ToolTip1.SetToolTip(Me.CBCommon, "Print Common Exercise Name on reports")
        '
        'CBNumber
        '
        Me.CBNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBNumber.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBNumber.ForeColor = System.Drawing.Color.Black
        Me.CBNumber.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBNumber.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBNumber.Location = New System.Drawing.Point(260, 65)
        Me.CBNumber.Name = "CBNumber"
        Me.CBNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBNumber.Size = New System.Drawing.Size(178, 25)
        Me.CBNumber.TabIndex = 11
        Me.CBNumber.Text = "Print Exercise #"
        Me.ToolTip1.SetToolTip(Me.CBNumber, "Prints the Exercise Number next to the Exercise Name on the reports")
        '
        'CBDoNotSave
        '
        Me.CBDoNotSave.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBDoNotSave.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBDoNotSave.ForeColor = System.Drawing.Color.Black
        Me.CBDoNotSave.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBDoNotSave.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBDoNotSave.Location = New System.Drawing.Point(655, 634)
        Me.CBDoNotSave.Name = "CBDoNotSave"
        Me.CBDoNotSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBDoNotSave.Size = New System.Drawing.Size(113, 25)
        Me.CBDoNotSave.TabIndex = 14
        Me.CBDoNotSave.Text = "Do Not Save"
        Me.ToolTip1.SetToolTip(Me.CBDoNotSave, "Does not save program to client history when printing")
        '
        'CBPrintDialog
        '
        Me.CBPrintDialog.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBPrintDialog.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBPrintDialog.ForeColor = System.Drawing.Color.Black
        Me.CBPrintDialog.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBPrintDialog.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBPrintDialog.Location = New System.Drawing.Point(360, 634)
        Me.CBPrintDialog.Name = "CBPrintDialog"
        Me.CBPrintDialog.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBPrintDialog.Size = New System.Drawing.Size(158, 25)
        Me.CBPrintDialog.TabIndex = 12
        Me.CBPrintDialog.Text = "Show Print Dialog"
        Me.ToolTip1.SetToolTip(Me.CBPrintDialog, "Show the print dialog so copies and printer can be selected")
        '
        'CBStay
        '
        Me.CBStay.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBStay.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBStay.ForeColor = System.Drawing.Color.Black
        Me.CBStay.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBStay.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBStay.Location = New System.Drawing.Point(507, 634)
        Me.CBStay.Name = "CBStay"
        Me.CBStay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBStay.Size = New System.Drawing.Size(146, 25)
        Me.CBStay.TabIndex = 13
        Me.CBStay.Text = "Stay After Printing"
        Me.ToolTip1.SetToolTip(Me.CBStay, "Stay on screen after printing exercise program")
        '
        'CMLanguage
        '
        Me.CMLanguage.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMLanguage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMLanguage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CMLanguage.Location = New System.Drawing.Point(734, 13)
        Me.CMLanguage.Name = "CMLanguage"
        Me.CMLanguage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMLanguage.Size = New System.Drawing.Size(141, 24)
        Me.CMLanguage.TabIndex = 4
        '
        'LDailyNotes
        '
        Me.LDailyNotes.Cursor = System.Windows.Forms.Cursors.Default
        Me.LDailyNotes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LDailyNotes.ForeColor = System.Drawing.Color.Black
        Me.LDailyNotes.Location = New System.Drawing.Point(420, 68)
        Me.LDailyNotes.Name = "LDailyNotes"
        Me.LDailyNotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LDailyNotes.Size = New System.Drawing.Size(114, 17)
        Me.LDailyNotes.TabIndex = 43
        Me.LDailyNotes.Text = "Daily Notes:"
        '
        'LClientComment
        '
        Me.LClientComment.Cursor = System.Windows.Forms.Cursors.Default
        Me.LClientComment.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LClientComment.ForeColor = System.Drawing.Color.Black
        Me.LClientComment.Location = New System.Drawing.Point(0, 68)
        Me.LClientComment.Name = "LClientComment"
        Me.LClientComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LClientComment.Size = New System.Drawing.Size(123, 17)
        Me.LClientComment.TabIndex = 39
        Me.LClientComment.Text = "Client Comment:"
        '
        'LIssuedBy
        '
        Me.LIssuedBy.Cursor = System.Windows.Forms.Cursors.Default
        Me.LIssuedBy.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LIssuedBy.ForeColor = System.Drawing.Color.White
        Me.LIssuedBy.Location = New System.Drawing.Point(343, 12)
        Me.LIssuedBy.Name = "LIssuedBy"
        Me.LIssuedBy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LIssuedBy.Size = New System.Drawing.Size(73, 22)
        Me.LIssuedBy.TabIndex = 35
        Me.LIssuedBy.Text = "Issued By:"
        Me.LIssuedBy.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LLanguage
        '
        Me.LLanguage.Cursor = System.Windows.Forms.Cursors.Default
        Me.LLanguage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LLanguage.ForeColor = System.Drawing.Color.White
        Me.LLanguage.Location = New System.Drawing.Point(653, 15)
        Me.LLanguage.Name = "LLanguage"
        Me.LLanguage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LLanguage.Size = New System.Drawing.Size(75, 20)
        Me.LLanguage.TabIndex = 34
        Me.LLanguage.Text = "Language:"
        '
        'Label1
        '
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(3, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(90, 22)
        Me.Label1.TabIndex = 159
        Me.Label1.Text = "Client Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GOptions
        '
        Me.GOptions.Controls.Add(Me.EnGridDate)
        Me.GOptions.Controls.Add(Me.EnGridDays)
        Me.GOptions.Controls.Add(Me.CBNumber)
        Me.GOptions.Controls.Add(Me.CBCommon)
        Me.GOptions.Controls.Add(Me.CBNoSignature)
        Me.GOptions.Controls.Add(Me.CBDates)
        Me.GOptions.Controls.Add(Me.CBBlanks)
        Me.GOptions.Controls.Add(Me.CBTitles)
        Me.GOptions.Controls.Add(Me.Label5)
        Me.GOptions.Controls.Add(Me.CmTextOptions)
        Me.GOptions.Controls.Add(Me.Label2)
        Me.GOptions.Controls.Add(Me.CmLogo)
        Me.GOptions.Controls.Add(Me.GPictures)
        Me.GOptions.Controls.Add(Me.LGridDays)
        Me.GOptions.Controls.Add(Me.LGridStartDate)
        Me.GOptions.ForeColor = System.Drawing.Color.Black
        Me.GOptions.Location = New System.Drawing.Point(507, 183)
        Me.GOptions.Name = "GOptions"
        Me.GOptions.Size = New System.Drawing.Size(494, 170)
        Me.GOptions.TabIndex = 8
        Me.GOptions.TabStop = False
        Me.GOptions.Text = "Report Options:"
        '
        'EnGridDate
        '
        Appearance25.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance25.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.EnGridDate.ButtonAppearance = Appearance25
        Me.EnGridDate.DateTime = New Date(2014, 11, 12, 0, 0, 0, 0)
        Me.EnGridDate.DropDownButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Never
        Me.EnGridDate.Location = New System.Drawing.Point(70, 142)
        Me.EnGridDate.Name = "EnGridDate"
        Me.EnGridDate.Size = New System.Drawing.Size(82, 19)
        Me.EnGridDate.SpinButtonDisplayStyle = Infragistics.Win.ButtonDisplayStyle.Always
        DateTimeIncrement1.Days = 1
        Me.EnGridDate.SpinIncrement = DateTimeIncrement1
        Me.EnGridDate.TabIndex = 6
        Me.EnGridDate.UseAppStyling = False
        Me.EnGridDate.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnGridDate.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnGridDate.Value = New Date(2014, 11, 12, 0, 0, 0, 0)
        '
        'EnGridDays
        '
        Appearance45.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance45.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton1.Appearance = Appearance45
        Me.EnGridDays.ButtonsRight.Add(SpinEditorButton1)
        Me.EnGridDays.Location = New System.Drawing.Point(217, 142)
        Me.EnGridDays.Name = "EnGridDays"
        Me.EnGridDays.Size = New System.Drawing.Size(37, 21)
        Me.EnGridDays.TabIndex = 8
        Me.EnGridDays.UseAppStyling = False
        Me.EnGridDays.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnGridDays.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnGridDays.Value = "1"
        '
        'Label5
        '
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(2, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(184, 17)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Exercise Program Text Options:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CmTextOptions
        '
        Me.CmTextOptions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmTextOptions.Items.AddRange(New Object() {"Print All Text and Pictures", "Print Picture Only", "Print Picture/Sets/Reps Only", "Print Picture/Instructions Only"})
        Me.CmTextOptions.Location = New System.Drawing.Point(14, 84)
        Me.CmTextOptions.Name = "CmTextOptions"
        Me.CmTextOptions.Size = New System.Drawing.Size(240, 22)
        Me.CmTextOptions.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(2, 115)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(38, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Logo:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CmLogo
        '
        Me.CmLogo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmLogo.Location = New System.Drawing.Point(41, 112)
        Me.CmLogo.Name = "CmLogo"
        Me.CmLogo.Size = New System.Drawing.Size(213, 22)
        Me.CmLogo.TabIndex = 4
        '
        'GPictures
        '
        Me.GPictures.Controls.Add(Me.RBDirection)
        Me.GPictures.Controls.Add(Me.PBCustom)
        Me.GPictures.Location = New System.Drawing.Point(5, 15)
        Me.GPictures.Name = "GPictures"
        Me.GPictures.Size = New System.Drawing.Size(185, 46)
        Me.GPictures.TabIndex = 0
        Me.GPictures.TabStop = False
        Me.GPictures.Text = "Pictures:"
        '
        'RBDirection
        '
        Me.RBDirection.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.RBDirection.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBDirection.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
        ValueListItem1.DataValue = "ValueListItem6"
        ValueListItem1.DisplayText = "Left"
        ValueListItem2.DataValue = "ValueListItem9"
        ValueListItem2.DisplayText = "Right"
        Me.RBDirection.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
        Me.RBDirection.ItemSpacingVertical = 6
        Me.RBDirection.Location = New System.Drawing.Point(9, 17)
        Me.RBDirection.Name = "RBDirection"
        Me.RBDirection.Size = New System.Drawing.Size(104, 23)
        Me.RBDirection.TabIndex = 0
        '
        'PBCustom
        '
        Me.PBCustom.FlatAppearance.BorderSize = 0
        Me.PBCustom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBCustom.Image = My.Resources.Resources._64x24Custom
        Me.PBCustom.Location = New System.Drawing.Point(113, 14)
        Me.PBCustom.Name = "PBCustom"
        Me.PBCustom.Size = New System.Drawing.Size(66, 26)
        Me.PBCustom.TabIndex = 1
        '
        'LGridDays
        '
        Me.LGridDays.Cursor = System.Windows.Forms.Cursors.Default
        Me.LGridDays.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LGridDays.ForeColor = System.Drawing.Color.Black
        Me.LGridDays.Location = New System.Drawing.Point(158, 146)
        Me.LGridDays.Name = "LGridDays"
        Me.LGridDays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LGridDays.Size = New System.Drawing.Size(62, 17)
        Me.LGridDays.TabIndex = 7
        Me.LGridDays.Text = "Grid Days:"
        Me.LGridDays.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LGridStartDate
        '
        Me.LGridStartDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.LGridStartDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LGridStartDate.ForeColor = System.Drawing.Color.Black
        Me.LGridStartDate.Location = New System.Drawing.Point(6, 146)
        Me.LGridStartDate.Name = "LGridStartDate"
        Me.LGridStartDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LGridStartDate.Size = New System.Drawing.Size(64, 14)
        Me.LGridStartDate.TabIndex = 5
        Me.LGridStartDate.Text = "Grid Start:"
        Me.LGridStartDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PBAquatic)
        Me.GroupBox1.Controls.Add(Me.PBRemovePyramids)
        Me.GroupBox1.Controls.Add(Me.PBPyramids)
        Me.GroupBox1.Controls.Add(Me.PBView)
        Me.GroupBox1.Controls.Add(Me.PBDelete)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(3, 631)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(345, 80)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Exercise Options:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(411, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "*"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(90, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(12, 12)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "*"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(32, 14)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(64, 16)
        Me.Label11.TabIndex = 516
        Me.Label11.Text = ": Required"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(22, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(12, 12)
        Me.Label10.TabIndex = 515
        Me.Label10.Text = "*"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.RBLineDrawing)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(3, 183)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(251, 249)
        Me.GroupBox6.TabIndex = 6
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Exercise Program Line Drawing Reports:"
        '
        'RBLineDrawing
        '
        Me.RBLineDrawing.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.RBLineDrawing.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBLineDrawing.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
        ValueListItem3.DataValue = "Default Item"
        ValueListItem3.DisplayText = "1 per page w/ instructions"
        ValueListItem4.DataValue = "ValueListItem1"
        ValueListItem4.DisplayText = "2 per page w/ instructions"
        ValueListItem5.DataValue = "3 per page w/ instructions"
        ValueListItem6.DataValue = "4 per page w/ instructions"
        ValueListItem7.DataValue = "ValueListItem4"
        ValueListItem7.DisplayText = "6 per page w/ instructions"
        ValueListItem8.DataValue = "ValueListItem5"
        ValueListItem8.DisplayText = "9 per page w/o instructions"
        ValueListItem9.DataValue = "ValueListItem6"
        ValueListItem9.DisplayText = "12 per page w/o instructions"
        ValueListItem10.DataValue = "ValueListItem7"
        ValueListItem10.DisplayText = "24 per page w/o instructions"
        ValueListItem11.DataValue = "ValueListItem8"
        ValueListItem11.DisplayText = "Aerobics w/o text"
        ValueListItem12.DataValue = "ValueListItem9"
        ValueListItem12.DisplayText = "None"
        Me.RBLineDrawing.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem3, ValueListItem4, ValueListItem5, ValueListItem6, ValueListItem7, ValueListItem8, ValueListItem9, ValueListItem10, ValueListItem11, ValueListItem12})
        Me.RBLineDrawing.ItemSpacingVertical = 6
        Me.RBLineDrawing.Location = New System.Drawing.Point(9, 19)
        Me.RBLineDrawing.Name = "RBLineDrawing"
        Me.RBLineDrawing.Size = New System.Drawing.Size(187, 210)
        Me.RBLineDrawing.TabIndex = 524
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
        Me.GReports.Location = New System.Drawing.Point(260, 355)
        Me.GReports.Name = "GReports"
        Me.GReports.Size = New System.Drawing.Size(741, 77)
        Me.GReports.TabIndex = 9
        Me.GReports.TabStop = False
        Me.GReports.Text = "Other Reports:"
        '
        'CBCover
        '
        Me.CBCover.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBCover.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBCover.ForeColor = System.Drawing.Color.Black
        Me.CBCover.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBCover.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBCover.Location = New System.Drawing.Point(443, 50)
        Me.CBCover.Name = "CBCover"
        Me.CBCover.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBCover.Size = New System.Drawing.Size(128, 25)
        Me.CBCover.TabIndex = 8
        Me.CBCover.Text = "Cover Page"
        '
        'CBWorkoutBlank
        '
        Me.CBWorkoutBlank.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBWorkoutBlank.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBWorkoutBlank.ForeColor = System.Drawing.Color.Black
        Me.CBWorkoutBlank.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBWorkoutBlank.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBWorkoutBlank.Location = New System.Drawing.Point(443, 25)
        Me.CBWorkoutBlank.Name = "CBWorkoutBlank"
        Me.CBWorkoutBlank.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBWorkoutBlank.Size = New System.Drawing.Size(161, 25)
        Me.CBWorkoutBlank.TabIndex = 7
        Me.CBWorkoutBlank.Text = "Workout Grid - Blank"
        '
        'CBWorkout
        '
        Me.CBWorkout.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBWorkout.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBWorkout.ForeColor = System.Drawing.Color.Black
        Me.CBWorkout.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBWorkout.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBWorkout.Location = New System.Drawing.Point(273, 25)
        Me.CBWorkout.Name = "CBWorkout"
        Me.CBWorkout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBWorkout.Size = New System.Drawing.Size(128, 25)
        Me.CBWorkout.TabIndex = 6
        Me.CBWorkout.Text = "Workout Grid"
        '
        'CBChart
        '
        Me.CBChart.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBChart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBChart.ForeColor = System.Drawing.Color.Black
        Me.CBChart.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBChart.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBChart.Location = New System.Drawing.Point(107, 50)
        Me.CBChart.Name = "CBChart"
        Me.CBChart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBChart.Size = New System.Drawing.Size(160, 25)
        Me.CBChart.TabIndex = 4
        Me.CBChart.Text = "Chart Copy w/o Pics"
        '
        'CBChartPic
        '
        Me.CBChartPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBChartPic.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBChartPic.ForeColor = System.Drawing.Color.Black
        Me.CBChartPic.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBChartPic.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBChartPic.Location = New System.Drawing.Point(107, 25)
        Me.CBChartPic.Name = "CBChartPic"
        Me.CBChartPic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBChartPic.Size = New System.Drawing.Size(152, 25)
        Me.CBChartPic.TabIndex = 3
        Me.CBChartPic.Text = "Chart Copy w/ Pics"
        '
        'CBSite
        '
        Me.CBSite.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBSite.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBSite.ForeColor = System.Drawing.Color.Black
        Me.CBSite.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBSite.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBSite.Location = New System.Drawing.Point(8, 50)
        Me.CBSite.Name = "CBSite"
        Me.CBSite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBSite.Size = New System.Drawing.Size(93, 25)
        Me.CBSite.TabIndex = 2
        Me.CBSite.Text = "Site Copy"
        '
        'CBWorkoutBPM
        '
        Me.CBWorkoutBPM.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBWorkoutBPM.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBWorkoutBPM.ForeColor = System.Drawing.Color.Black
        Me.CBWorkoutBPM.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBWorkoutBPM.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBWorkoutBPM.Location = New System.Drawing.Point(273, 50)
        Me.CBWorkoutBPM.Name = "CBWorkoutBPM"
        Me.CBWorkoutBPM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBWorkoutBPM.Size = New System.Drawing.Size(182, 25)
        Me.CBWorkoutBPM.TabIndex = 5
        Me.CBWorkoutBPM.Text = "Workout Grid w/ BPM"
        '
        'CBDateGrid
        '
        Me.CBDateGrid.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBDateGrid.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBDateGrid.ForeColor = System.Drawing.Color.Black
        Me.CBDateGrid.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBDateGrid.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBDateGrid.Location = New System.Drawing.Point(8, 25)
        Me.CBDateGrid.Name = "CBDateGrid"
        Me.CBDateGrid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBDateGrid.Size = New System.Drawing.Size(93, 25)
        Me.CBDateGrid.TabIndex = 1
        Me.CBDateGrid.Text = "Date Grid"
        '
        'RBColor2
        '
        Me.RBColor2.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.RBColor2.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBColor2.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
        ValueListItem13.DataValue = "ValueListItem6"
        ValueListItem13.DisplayText = "Print w/ Color Photos"
        ValueListItem14.DataValue = "ValueListItem9"
        ValueListItem14.DisplayText = "Print w/ Line Drawings"
        Me.RBColor2.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem13, ValueListItem14})
        Me.RBColor2.ItemSpacingVertical = 6
        Me.RBColor2.Location = New System.Drawing.Point(160, 7)
        Me.RBColor2.Name = "RBColor2"
        Me.RBColor2.Size = New System.Drawing.Size(295, 21)
        Me.RBColor2.TabIndex = 0
        '
        'TX
        '
        Me.TX.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.TX.Location = New System.Drawing.Point(895, 295)
        Me.TX.Name = "TX"
        Me.TX.Size = New System.Drawing.Size(80, 35)
        Me.TX.TabIndex = 518
        Me.TX.Text = "TX"
        Me.TX.Visible = False
        '
        'PBCancel
        '
        Me.PBCancel.AccessibleDescription = "Cancel"
        Me.PBCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.PBCancel.FlatAppearance.BorderSize = 0
        Me.PBCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBCancel.Image = My.Resources.Resources._82x29Cancel
        Me.PBCancel.Location = New System.Drawing.Point(838, 676)
        Me.PBCancel.Name = "PBCancel"
        Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBCancel.Size = New System.Drawing.Size(84, 31)
        Me.PBCancel.TabIndex = 21
        Me.PBCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBCancel.UseVisualStyleBackColor = False
        '
        'PBHelp
        '
        Me.PBHelp.AccessibleDescription = "Help"
        Me.PBHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBHelp.FlatAppearance.BorderSize = 0
        Me.PBHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBHelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBHelp.Image = My.Resources.Resources._67x29Help
        Me.PBHelp.Location = New System.Drawing.Point(924, 676)
        Me.PBHelp.Name = "PBHelp"
        Me.PBHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBHelp.Size = New System.Drawing.Size(69, 31)
        Me.PBHelp.TabIndex = 22
        Me.PBHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBHelp.UseVisualStyleBackColor = False
        '
        'TBProgram
        '
        Appearance56.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(70, Byte), Integer))
        Appearance56.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Appearance56.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance56.ForeColor = System.Drawing.Color.White
        Me.TBProgram.ActiveTabAppearance = Appearance56
        Appearance57.BackColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance57.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(171, Byte), Integer))
        Appearance57.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance57.ForeColor = System.Drawing.Color.White
        Me.TBProgram.Appearance = Appearance57
        Appearance58.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Appearance58.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TBProgram.ClientAreaAppearance = Appearance58
        Me.TBProgram.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.TBProgram.Controls.Add(Me.UltraTabPageControl1)
        Me.TBProgram.Controls.Add(Me.UltraTabPageControl2)
        Me.TBProgram.Controls.Add(Me.UltraTabPageControl3)
        Me.TBProgram.Controls.Add(Me.UltraTabPageControl4)
        Me.TBProgram.Location = New System.Drawing.Point(3, 438)
        Me.TBProgram.Name = "TBProgram"
        Appearance29.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Appearance29.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TBProgram.SelectedTabAppearance = Appearance29
        Me.TBProgram.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.TBProgram.Size = New System.Drawing.Size(998, 190)
        Appearance42.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Appearance42.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TBProgram.TabHeaderAreaAppearance = Appearance42
        Me.TBProgram.TabIndex = 10
        UltraTab2.TabPage = Me.UltraTabPageControl1
        UltraTab2.Text = "Warm Up"
        UltraTab1.TabPage = Me.UltraTabPageControl2
        UltraTab1.Text = "Workout"
        UltraTab3.TabPage = Me.UltraTabPageControl3
        UltraTab3.Text = "Cool Down"
        UltraTab4.TabPage = Me.UltraTabPageControl4
        UltraTab4.Text = "Education Topics"
        Me.TBProgram.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab2, UltraTab1, UltraTab3, UltraTab4})
        Me.TBProgram.UseAppStyling = False
        Me.TBProgram.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(994, 164)
        '
        'TX2
        '
        Me.TX2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.TX2.Location = New System.Drawing.Point(895, 254)
        Me.TX2.Name = "TX2"
        Me.TX2.Size = New System.Drawing.Size(80, 35)
        Me.TX2.TabIndex = 520
        Me.TX2.Text = "TextControl1"
        Me.TX2.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RBColor)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(260, 183)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(241, 170)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Exercise Program Color Photo Reports:"
        '
        'RBColor
        '
        Me.RBColor.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.RBColor.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBColor.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
        ValueListItem15.DataValue = "Default Item"
        ValueListItem15.DisplayText = "1 per page w/ instructions"
        ValueListItem16.DataValue = "ValueListItem1"
        ValueListItem16.DisplayText = "2 per page w/ instructions"
        ValueListItem17.DataValue = "3 per page w/ instructions"
        ValueListItem18.DataValue = "4 per page w/ instructions"
        ValueListItem19.DataValue = "ValueListItem5"
        ValueListItem19.DisplayText = "9 per page w/o instructions"
        ValueListItem20.DataValue = "ValueListItem6"
        ValueListItem20.DisplayText = "12 per page w/o instructions"
        ValueListItem21.DataValue = "ValueListItem9"
        ValueListItem21.DisplayText = "None"
        Me.RBColor.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem15, ValueListItem16, ValueListItem17, ValueListItem18, ValueListItem19, ValueListItem20, ValueListItem21})
        Me.RBColor.ItemSpacingVertical = 6
        Me.RBColor.Location = New System.Drawing.Point(8, 19)
        Me.RBColor.Name = "RBColor"
        Me.RBColor.Size = New System.Drawing.Size(187, 147)
        Me.RBColor.TabIndex = 525
        '
        'UltraPanel1
        '
        Appearance53.BackColor = System.Drawing.Color.FromArgb(CType(CType(104, Byte), Integer), CType(CType(119, Byte), Integer), CType(CType(129, Byte), Integer))
        Me.UltraPanel1.Appearance = Appearance53
        '
        'UltraPanel1.ClientArea
        '
        Me.UltraPanel1.ClientArea.Controls.Add(Me.CmPractitioner)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.CmClient)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.CBMaker)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label4)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label1)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.LIssuedBy)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.Label3)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.LLanguage)
        Me.UltraPanel1.ClientArea.Controls.Add(Me.CMLanguage)
        Me.UltraPanel1.Location = New System.Drawing.Point(0, 0)
        Me.UltraPanel1.Name = "UltraPanel1"
        Me.UltraPanel1.Size = New System.Drawing.Size(900, 65)
        Me.UltraPanel1.TabIndex = 0
        '
        'CmPractitioner
        '
        Me.CmPractitioner.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmPractitioner.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmPractitioner.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmPractitioner.FormattingEnabled = True
        Me.CmPractitioner.Location = New System.Drawing.Point(423, 12)
        Me.CmPractitioner.Name = "CmPractitioner"
        Me.CmPractitioner.Size = New System.Drawing.Size(216, 24)
        Me.CmPractitioner.TabIndex = 3
        '
        'CmClient
        '
        Me.CmClient.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmClient.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmClient.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmClient.FormattingEnabled = True
        Me.CmClient.Location = New System.Drawing.Point(108, 12)
        Me.CmClient.Name = "CmClient"
        Me.CmClient.Size = New System.Drawing.Size(216, 24)
        Me.CmClient.TabIndex = 1
        '
        'CBMaker
        '
        Appearance54.ForeColor = System.Drawing.Color.White
        Me.CBMaker.Appearance = Appearance54
        Me.CBMaker.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBMaker.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBMaker.ForeColor = System.Drawing.Color.Black
        Me.CBMaker.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBMaker.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBMaker.Location = New System.Drawing.Point(6, 37)
        Me.CBMaker.Name = "CBMaker"
        Me.CBMaker.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBMaker.Size = New System.Drawing.Size(410, 25)
        Me.CBMaker.TabIndex = 524
        Me.CBMaker.Text = "Only show Clients and Issuers from Fitness/Nutrition Maker"
        '
        'UltraPanel2
        '
        Appearance55.BackColor = System.Drawing.Color.FromArgb(CType(CType(86, Byte), Integer), CType(CType(98, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.UltraPanel2.Appearance = Appearance55
        '
        'UltraPanel2.ClientArea
        '
        Me.UltraPanel2.ClientArea.Controls.Add(Me.Label11)
        Me.UltraPanel2.ClientArea.Controls.Add(Me.Label10)
        Me.UltraPanel2.Location = New System.Drawing.Point(895, 0)
        Me.UltraPanel2.Name = "UltraPanel2"
        Me.UltraPanel2.Size = New System.Drawing.Size(114, 65)
        Me.UltraPanel2.TabIndex = 523
        '
        'UltraGroupBox1
        '
        Me.UltraGroupBox1.Location = New System.Drawing.Point(360, 662)
        Me.UltraGroupBox1.Name = "UltraGroupBox1"
        Me.UltraGroupBox1.Size = New System.Drawing.Size(637, 2)
        Me.UltraGroupBox1.TabIndex = 15
        '
        'EnComment
        '
        Me.EnComment.BorderStyle = TXTextControl.BorderStyle.FixedSingle
        Me.EnComment.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.EnComment.IsSpellCheckingEnabled = True
        Me.EnComment.Location = New System.Drawing.Point(3, 84)
        Me.EnComment.Name = "EnComment"
        Me.EnComment.PageSize.Height = 1100.0R
        Me.EnComment.PageSize.Width = 600.0R
        Me.EnComment.Size = New System.Drawing.Size(414, 93)
        Me.EnComment.TabIndex = 524
        Me.EnComment.ViewMode = TXTextControl.ViewMode.PageView
        '
        'EnChartComment
        '
        Me.EnChartComment.BorderStyle = TXTextControl.BorderStyle.FixedSingle
        Me.EnChartComment.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.EnChartComment.IsSpellCheckingEnabled = True
        Me.EnChartComment.Location = New System.Drawing.Point(423, 84)
        Me.EnChartComment.Name = "EnChartComment"
        Me.EnChartComment.PageSize.Height = 1100.0R
        Me.EnChartComment.PageSize.Width = 600.0R
        Me.EnChartComment.Size = New System.Drawing.Size(421, 93)
        Me.EnChartComment.TabIndex = 525
        Me.EnChartComment.ViewMode = TXTextControl.ViewMode.PageView
        '
        'FmPrint
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.AutoScroll = True
        Me.CancelButton = Me.PBCancel
        Me.ClientSize = New System.Drawing.Size(1009, 718)
        Me.Controls.Add(Me.EnChartComment)
        Me.Controls.Add(Me.EnComment)
        Me.Controls.Add(Me.UltraGroupBox1)
        Me.Controls.Add(Me.CBStay)
        Me.Controls.Add(Me.CBPrintDialog)
        Me.Controls.Add(Me.CBDoNotSave)
        Me.Controls.Add(Me.UltraPanel2)
        Me.Controls.Add(Me.GOptions)
        Me.Controls.Add(Me.UltraPanel1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TX2)
        Me.Controls.Add(Me.TBProgram)
        Me.Controls.Add(Me.PBTime)
        Me.Controls.Add(Me.TX)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GReports)
        Me.Controls.Add(Me.PBExport)
        Me.Controls.Add(Me.PBStock)
        Me.Controls.Add(Me.PBTargetHeartRate)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PBHelp)
        Me.Controls.Add(Me.PBCancel)
        Me.Controls.Add(Me.PBSave)
        Me.Controls.Add(Me.PBPreview)
        Me.Controls.Add(Me.PBEmail)
        Me.Controls.Add(Me.PBPrint)
        Me.Controls.Add(Me.LDailyNotes)
        Me.Controls.Add(Me.LClientComment)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(230, 145)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(790, 482)
        Me.Name = "FmPrint"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Printing Information"
        Me.UltraTabPageControl1.ResumeLayout(False)
        CType(Me.Grid0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ABGridMenu.ResumeLayout(False)
        Me.UltraTabPageControl2.ResumeLayout(False)
        CType(Me.Grid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl3.ResumeLayout(False)
        CType(Me.Grid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraTabPageControl4.ResumeLayout(False)
        CType(Me.Grid3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBTitles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBBlanks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBDates, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBNoSignature, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBCommon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBDoNotSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBPrintDialog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBStay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GOptions.ResumeLayout(False)
        Me.GOptions.PerformLayout()
        CType(Me.EnGridDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GPictures.ResumeLayout(False)
        CType(Me.RBDirection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        CType(Me.RBLineDrawing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GReports.ResumeLayout(False)
        CType(Me.CBCover, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBWorkoutBlank, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBWorkout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBChart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBChartPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBSite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBWorkoutBPM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBDateGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RBColor2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TBProgram, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TBProgram.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.RBColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraPanel1.ClientArea.ResumeLayout(False)
        Me.UltraPanel1.ResumeLayout(False)
        CType(Me.CBMaker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.UltraPanel2.ClientArea.ResumeLayout(False)
        Me.UltraPanel2.ResumeLayout(False)
        CType(Me.UltraGroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
