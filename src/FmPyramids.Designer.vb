<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmPyramids
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PBHelp As System.Windows.Forms.Button
    Friend WithEvents PBCancel As System.Windows.Forms.Button
    Friend WithEvents PBOk As System.Windows.Forms.Button
    Friend WithEvents GRPyramid As Infragistics.Win.UltraWinGrid.UltraGrid
    Friend WithEvents RBReps As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents RBWeight As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents EnRepPercent As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents EnSets As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents EnRepetitions As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents EnWeight As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents EnWeightPercent As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Public WithEvents PBCalc As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmPyramids))
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim SpinEditorButton11 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim Appearance30 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim SpinEditorButton12 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim SpinEditorButton13 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim Appearance34 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim SpinEditorButton14 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim Appearance35 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim SpinEditorButton15 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim Appearance36 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RBReps = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.RBWeight = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.Label5 = New System.Windows.Forms.Label
        Me.PBHelp = New System.Windows.Forms.Button
        Me.PBCancel = New System.Windows.Forms.Button
        Me.PBOk = New System.Windows.Forms.Button
        Me.PBCalc = New System.Windows.Forms.Button
        Me.GRPyramid = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.EnSets = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.EnRepetitions = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.EnWeight = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.EnRepPercent = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.EnWeightPercent = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.GroupBox1.SuspendLayout()
        CType(Me.RBReps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.RBWeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GRPyramid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(46, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Total Sets:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(161, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(158, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Max Number of Repetitions:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(368, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(74, 16)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Max Weight:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.EnRepPercent)
        Me.GroupBox1.Controls.Add(Me.RBReps)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(0, 28)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(260, 64)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Repetitions:"
        '
        'RBReps
        '
        Me.RBReps.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.RBReps.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBReps.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
        ValueListItem4.DataValue = "Default Item"
        ValueListItem4.DisplayText = "Increase"
        ValueListItem5.DataValue = "ValueListItem1"
        ValueListItem5.DisplayText = "Decrease"
        ValueListItem6.DataValue = "ValueListItem2"
        ValueListItem6.DisplayText = "Stay Constant"
        Me.RBReps.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem4, ValueListItem5, ValueListItem6})
        Me.RBReps.ItemSpacingVertical = 4
        Me.RBReps.Location = New System.Drawing.Point(6, 16)
        Me.RBReps.Name = "RBReps"
        Me.RBReps.Size = New System.Drawing.Size(248, 21)
        Me.RBReps.TabIndex = 17
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(17, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(176, 18)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Percent Change in Repetitions:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.EnWeightPercent)
        Me.GroupBox2.Controls.Add(Me.RBWeight)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(262, 28)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(266, 64)
        Me.GroupBox2.TabIndex = 4
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Weight:"
        '
        'RBWeight
        '
        Me.RBWeight.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.RBWeight.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBWeight.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
        ValueListItem1.DataValue = "Default Item"
        ValueListItem1.DisplayText = "Increase"
        ValueListItem2.DataValue = "ValueListItem1"
        ValueListItem2.DisplayText = "Decrease"
        ValueListItem3.DataValue = "ValueListItem2"
        ValueListItem3.DisplayText = "Stay Constant"
        Me.RBWeight.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3})
        Me.RBWeight.ItemSpacingVertical = 4
        Me.RBWeight.Location = New System.Drawing.Point(4, 16)
        Me.RBWeight.Name = "RBWeight"
        Me.RBWeight.Size = New System.Drawing.Size(248, 21)
        Me.RBWeight.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(32, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(152, 18)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Percent Change in Weight:"
        '
        'PBHelp
        '
        Me.PBHelp.AccessibleDescription = "Help"
        Me.PBHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBHelp.FlatAppearance.BorderSize = 0
        Me.PBHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBHelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBHelp.Image = My.Resources.Resources._67x29Help
        Me.PBHelp.Location = New System.Drawing.Point(315, 281)
        Me.PBHelp.Name = "PBHelp"
        Me.PBHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBHelp.Size = New System.Drawing.Size(69, 31)
        Me.PBHelp.TabIndex = 15
        Me.PBHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBHelp.UseVisualStyleBackColor = False
        '
        'PBCancel
        '
        Me.PBCancel.AccessibleDescription = "Cancel"
        Me.PBCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.PBCancel.FlatAppearance.BorderSize = 0
        Me.PBCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBCancel.Image = My.Resources.Resources._82x29Cancel
        Me.PBCancel.Location = New System.Drawing.Point(225, 281)
        Me.PBCancel.Name = "PBCancel"
        Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBCancel.Size = New System.Drawing.Size(84, 31)
        Me.PBCancel.TabIndex = 14
        Me.PBCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBCancel.UseVisualStyleBackColor = False
        '
        'PBOk
        '
        Me.PBOk.AccessibleDescription = "Ok"
        Me.PBOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBOk.FlatAppearance.BorderSize = 0
        Me.PBOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBOk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBOk.Image = My.Resources.Resources._68x29Ok
        Me.PBOk.Location = New System.Drawing.Point(149, 281)
        Me.PBOk.Name = "PBOk"
        Me.PBOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBOk.Size = New System.Drawing.Size(70, 31)
        Me.PBOk.TabIndex = 13
        Me.PBOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBOk.UseVisualStyleBackColor = False
        '
        'PBCalc
        '
        Me.PBCalc.AccessibleDescription = "Re-Calculate"
        Me.PBCalc.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBCalc.FlatAppearance.BorderSize = 0
        Me.PBCalc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBCalc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBCalc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBCalc.Image = My.Resources.Resources._123x29ReCalculate
        Me.PBCalc.Location = New System.Drawing.Point(204, 240)
        Me.PBCalc.Name = "PBCalc"
        Me.PBCalc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBCalc.Size = New System.Drawing.Size(125, 31)
        Me.PBCalc.TabIndex = 12
        Me.PBCalc.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBCalc.UseVisualStyleBackColor = False
        '
        'GRPyramid
        '
        Appearance1.BackColor = System.Drawing.SystemColors.Window
        Appearance1.BorderColor = System.Drawing.SystemColors.InactiveCaption
        Me.GRPyramid.DisplayLayout.Appearance = Appearance1
        Me.GRPyramid.DisplayLayout.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Me.GRPyramid.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Appearance2.BackColor = System.Drawing.SystemColors.ActiveBorder
        Appearance2.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance2.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        Appearance2.BorderColor = System.Drawing.SystemColors.Window
        Me.GRPyramid.DisplayLayout.GroupByBox.Appearance = Appearance2
        Appearance4.ForeColor = System.Drawing.SystemColors.GrayText
        Me.GRPyramid.DisplayLayout.GroupByBox.BandLabelAppearance = Appearance4
        Me.GRPyramid.DisplayLayout.GroupByBox.BorderStyle = Infragistics.Win.UIElementBorderStyle.Solid
        Appearance3.BackColor = System.Drawing.SystemColors.ControlLightLight
        Appearance3.BackColor2 = System.Drawing.SystemColors.Control
        Appearance3.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance3.ForeColor = System.Drawing.SystemColors.GrayText
        Me.GRPyramid.DisplayLayout.GroupByBox.PromptAppearance = Appearance3
        Me.GRPyramid.DisplayLayout.MaxColScrollRegions = 1
        Me.GRPyramid.DisplayLayout.MaxRowScrollRegions = 1
        Appearance10.BackColor = System.Drawing.SystemColors.Window
        Appearance10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GRPyramid.DisplayLayout.Override.ActiveCellAppearance = Appearance10
        Appearance11.BackColor = System.Drawing.SystemColors.Highlight
        Appearance11.ForeColor = System.Drawing.SystemColors.HighlightText
        Me.GRPyramid.DisplayLayout.Override.ActiveRowAppearance = Appearance11
        Me.GRPyramid.DisplayLayout.Override.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.Dotted
        Me.GRPyramid.DisplayLayout.Override.BorderStyleRow = Infragistics.Win.UIElementBorderStyle.Dotted
        Appearance13.BackColor = System.Drawing.SystemColors.Window
        Me.GRPyramid.DisplayLayout.Override.CardAreaAppearance = Appearance13
        Appearance9.BorderColor = System.Drawing.Color.Silver
        Appearance9.TextTrimming = Infragistics.Win.TextTrimming.EllipsisCharacter
        Me.GRPyramid.DisplayLayout.Override.CellAppearance = Appearance9
        Me.GRPyramid.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.GRPyramid.DisplayLayout.Override.CellPadding = 0
        Appearance7.BackColor = System.Drawing.SystemColors.Control
        Appearance7.BackColor2 = System.Drawing.SystemColors.ControlDark
        Appearance7.BackGradientAlignment = Infragistics.Win.GradientAlignment.Element
        Appearance7.BackGradientStyle = Infragistics.Win.GradientStyle.Horizontal
        Appearance7.BorderColor = System.Drawing.SystemColors.Window
        Me.GRPyramid.DisplayLayout.Override.GroupByRowAppearance = Appearance7
        Appearance12.TextHAlignAsString = "Left"
        Me.GRPyramid.DisplayLayout.Override.HeaderAppearance = Appearance12
        Me.GRPyramid.DisplayLayout.Override.HeaderClickAction = Infragistics.Win.UltraWinGrid.HeaderClickAction.SortMulti
        Me.GRPyramid.DisplayLayout.Override.HeaderStyle = Infragistics.Win.HeaderStyle.WindowsXPCommand
        Appearance8.BackColor = System.Drawing.SystemColors.Window
        Appearance8.BorderColor = System.Drawing.Color.Silver
        Me.GRPyramid.DisplayLayout.Override.RowAppearance = Appearance8
        Me.GRPyramid.DisplayLayout.Override.RowSelectors = Infragistics.Win.DefaultableBoolean.[False]
        Appearance5.BackColor = System.Drawing.SystemColors.ControlLight
        Me.GRPyramid.DisplayLayout.Override.TemplateAddRowAppearance = Appearance5
        Me.GRPyramid.DisplayLayout.ScrollBounds = Infragistics.Win.UltraWinGrid.ScrollBounds.ScrollToFill
        Me.GRPyramid.DisplayLayout.ScrollStyle = Infragistics.Win.UltraWinGrid.ScrollStyle.Immediate
        Me.GRPyramid.Location = New System.Drawing.Point(0, 101)
        Me.GRPyramid.Name = "GRPyramid"
        Me.GRPyramid.Size = New System.Drawing.Size(528, 133)
        Me.GRPyramid.TabIndex = 16
        Me.GRPyramid.Text = "UltraGrid1"
        '
        'EnSets
        '
        Appearance30.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance30.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton11.Appearance = Appearance30
        Me.EnSets.ButtonsRight.Add(SpinEditorButton11)
        Me.EnSets.Location = New System.Drawing.Point(109, 6)
        Me.EnSets.Name = "EnSets"
        Me.EnSets.Size = New System.Drawing.Size(46, 21)
        Me.EnSets.TabIndex = 532
        Me.EnSets.UseAppStyling = False
        Me.EnSets.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnSets.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnSets.Value = "1"
        '
        'EnRepetitions
        '
        Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance14.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton12.Appearance = Appearance14
        Me.EnRepetitions.ButtonsRight.Add(SpinEditorButton12)
        Me.EnRepetitions.Location = New System.Drawing.Point(315, 6)
        Me.EnRepetitions.Name = "EnRepetitions"
        Me.EnRepetitions.Size = New System.Drawing.Size(47, 21)
        Me.EnRepetitions.TabIndex = 533
        Me.EnRepetitions.UseAppStyling = False
        Me.EnRepetitions.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnRepetitions.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnRepetitions.Value = "1"
        '
        'EnWeight
        '
        Appearance34.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance34.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton13.Appearance = Appearance34
        Me.EnWeight.ButtonsRight.Add(SpinEditorButton13)
        Me.EnWeight.Location = New System.Drawing.Point(448, 7)
        Me.EnWeight.Name = "EnWeight"
        Me.EnWeight.Size = New System.Drawing.Size(50, 21)
        Me.EnWeight.TabIndex = 534
        Me.EnWeight.UseAppStyling = False
        Me.EnWeight.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnWeight.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnWeight.Value = "1"
        '
        'EnRepPercent
        '
        Appearance35.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance35.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton14.Appearance = Appearance35
        Me.EnRepPercent.ButtonsRight.Add(SpinEditorButton14)
        Me.EnRepPercent.Location = New System.Drawing.Point(201, 37)
        Me.EnRepPercent.Name = "EnRepPercent"
        Me.EnRepPercent.Size = New System.Drawing.Size(55, 21)
        Me.EnRepPercent.TabIndex = 532
        Me.EnRepPercent.UseAppStyling = False
        Me.EnRepPercent.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnRepPercent.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnRepPercent.Value = "1"
        '
        'EnWeightPercent
        '
        Appearance36.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance36.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton15.Appearance = Appearance36
        Me.EnWeightPercent.ButtonsRight.Add(SpinEditorButton15)
        Me.EnWeightPercent.Location = New System.Drawing.Point(186, 37)
        Me.EnWeightPercent.Name = "EnWeightPercent"
        Me.EnWeightPercent.Size = New System.Drawing.Size(66, 21)
        Me.EnWeightPercent.TabIndex = 532
        Me.EnWeightPercent.UseAppStyling = False
        Me.EnWeightPercent.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnWeightPercent.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnWeightPercent.Value = "1"
        '
        'FmPyramids
        '
        Me.AcceptButton = Me.PBOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBCancel
        Me.ClientSize = New System.Drawing.Size(532, 316)
        Me.Controls.Add(Me.EnWeight)
        Me.Controls.Add(Me.EnRepetitions)
        Me.Controls.Add(Me.EnSets)
        Me.Controls.Add(Me.GRPyramid)
        Me.Controls.Add(Me.PBCalc)
        Me.Controls.Add(Me.PBHelp)
        Me.Controls.Add(Me.PBCancel)
        Me.Controls.Add(Me.PBOk)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmPyramids"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Exercise Pyramids"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.RBReps, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.RBWeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GRPyramid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
