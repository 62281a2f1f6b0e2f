Partial Class FmDef
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim Appearance7 As Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmDef))
        Dim SpinEditorButton7 As Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim Appearance8 As Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance
        Dim SpinEditorButton8 As Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim Appearance10 As Infragistics.Win.Appearance
        Dim Appearance1 As Infragistics.Win.Appearance
        Dim SpinEditorButton9 As Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim Appearance2 As Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance
        Dim SpinEditorButton10 As Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim Appearance3 As Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance
        Dim SpinEditorButton11 As Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim Appearance5 As Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance
        Dim SpinEditorButton12 As Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim Appearance6 As Infragistics.Win.Appearance
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem9 As Infragistics.Win.ValueListItem
        Dim ValueListItem18 As Infragistics.Win.ValueListItem
        Dim ValueListItem20 As Infragistics.Win.ValueListItem
        Dim ValueListItem21 As Infragistics.Win.ValueListItem
        Dim ValueListItem22 As Infragistics.Win.ValueListItem
        Dim ValueListItem23 As Infragistics.Win.ValueListItem
        Dim ValueListItem24 As Infragistics.Win.ValueListItem
        Dim ValueListItem25 As Infragistics.Win.ValueListItem
        Dim ValueListItem26 As Infragistics.Win.ValueListItem
        Dim ValueListItem27 As Infragistics.Win.ValueListItem
        Dim ValueListItem28 As Infragistics.Win.ValueListItem
        Dim ValueListItem29 As Infragistics.Win.ValueListItem
        Dim ValueListItem30 As Infragistics.Win.ValueListItem
        Dim ValueListItem31 As Infragistics.Win.ValueListItem
        Dim ValueListItem32 As Infragistics.Win.ValueListItem
        Dim ValueListItem33 As Infragistics.Win.ValueListItem
        Dim ValueListItem34 As Infragistics.Win.ValueListItem
        ValueListItem9 = New Infragistics.Win.ValueListItem
        ValueListItem18 = New Infragistics.Win.ValueListItem
        ValueListItem20 = New Infragistics.Win.ValueListItem
        ValueListItem21 = New Infragistics.Win.ValueListItem
        ValueListItem22 = New Infragistics.Win.ValueListItem
        ValueListItem23 = New Infragistics.Win.ValueListItem
        ValueListItem24 = New Infragistics.Win.ValueListItem
        ValueListItem25 = New Infragistics.Win.ValueListItem
        ValueListItem26 = New Infragistics.Win.ValueListItem
        ValueListItem27 = New Infragistics.Win.ValueListItem
        ValueListItem28 = New Infragistics.Win.ValueListItem
        ValueListItem29 = New Infragistics.Win.ValueListItem
        ValueListItem30 = New Infragistics.Win.ValueListItem
        ValueListItem31 = New Infragistics.Win.ValueListItem
        ValueListItem32 = New Infragistics.Win.ValueListItem
        ValueListItem33 = New Infragistics.Win.ValueListItem
        ValueListItem34 = New Infragistics.Win.ValueListItem
        Appearance7 = New Infragistics.Win.Appearance
        SpinEditorButton7 = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Appearance8 = New Infragistics.Win.Appearance
        Appearance9 = New Infragistics.Win.Appearance
        SpinEditorButton8 = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Appearance10 = New Infragistics.Win.Appearance
        Appearance1 = New Infragistics.Win.Appearance
        SpinEditorButton9 = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Appearance11 = New Infragistics.Win.Appearance
        Appearance2 = New Infragistics.Win.Appearance
        SpinEditorButton10 = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Appearance13 = New Infragistics.Win.Appearance
        Appearance3 = New Infragistics.Win.Appearance
        SpinEditorButton11 = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Appearance5 = New Infragistics.Win.Appearance
        Appearance4 = New Infragistics.Win.Appearance
        SpinEditorButton12 = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Appearance6 = New Infragistics.Win.Appearance
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GPediatrics = New System.Windows.Forms.GroupBox
        Me.RBPedi = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.GCatagory = New System.Windows.Forms.GroupBox
        Me.RBCategory = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.CmRate = New System.Windows.Forms.ComboBox
        Me.CmRepetitions = New System.Windows.Forms.ComboBox
        Me.CMHold = New System.Windows.Forms.ComboBox
        Me.CMRest = New System.Windows.Forms.ComboBox
        Me.CmTimes = New System.Windows.Forms.ComboBox
        Me.GMain = New System.Windows.Forms.GroupBox
        Me.RBType = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.CBRate = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.CBHold = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.CBRest = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PBHelp = New System.Windows.Forms.Button
        Me.PBCancel = New System.Windows.Forms.Button
        Me.PBSave = New System.Windows.Forms.Button
        Me.EnRest = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.EnHold = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.EnRepetitions = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.EnSets = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.EnRate2 = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.EnRate = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.GPediatrics.SuspendLayout()
        CType(Me.RBPedi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GCatagory.SuspendLayout()
        CType(Me.RBCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GMain.SuspendLayout()
        CType(Me.RBType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CBRate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CBHold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CBRest, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GPediatrics
        '
        Me.GPediatrics.Controls.Add(Me.RBPedi)
        Me.GPediatrics.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GPediatrics.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GPediatrics.Location = New System.Drawing.Point(121, 2)
        Me.GPediatrics.Name = "GPediatrics"
        Me.GPediatrics.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GPediatrics.Size = New System.Drawing.Size(309, 111)
        Me.GPediatrics.TabIndex = 34
        Me.GPediatrics.TabStop = False
        Me.GPediatrics.Text = "Select Pediatric Type to Change:"
        Me.GPediatrics.Visible = False
        '
        'RBPedi
        '
        Me.RBPedi.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.RBPedi.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBPedi.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
        ValueListItem1.DataValue = "Default Item"
        ValueListItem1.DisplayText = "ADL"
        ValueListItem1.Tag = "ADL_Flag"
        ValueListItem10.DataValue = "ValueListItem1"
        ValueListItem10.DisplayText = "Motor Dev"
        ValueListItem10.Tag = "Motor_Flag"
        ValueListItem2.DataValue = "ValueListItem2"
        ValueListItem2.DisplayText = "Sensory"
        ValueListItem2.Tag = "SMotor_Flag"
        ValueListItem3.DataValue = "ValueListItem3"
        ValueListItem3.DisplayText = "AROM"
        ValueListItem3.Tag = "PActive_Flag"
        ValueListItem4.DataValue = "ValueListItem4"
        ValueListItem4.DisplayText = "Resisted"
        ValueListItem4.Tag = "PResisted_Flag"
        ValueListItem5.DataValue = "ValueListItem5"
        ValueListItem5.DisplayText = "Stabilize"
        ValueListItem5.Tag = "PStabilization_Flag"
        ValueListItem6.DataValue = "ValueListItem6"
        ValueListItem6.DisplayText = "Isometric"
        ValueListItem6.Tag = "PIsometrics_Flag"
        ValueListItem7.DataValue = "ValueListItem7"
        ValueListItem7.DisplayText = "Stretch"
        ValueListItem7.Tag = "PStretch_Flag"
        ValueListItem8.DataValue = "ValueListItem8"
        ValueListItem8.DisplayText = "PROM"
        ValueListItem8.Tag = "PPassive_Flag"
        ValueListItem9.DataValue = "ValueListItem9"
        ValueListItem9.DisplayText = "Skills/Func"
        ValueListItem9.Tag = "Skills_Flag"
        ValueListItem18.DataValue = "ValueListItem10"
        ValueListItem18.DisplayText = "Positioning"
        ValueListItem18.Tag = "Positioning_Flag"
        Me.RBPedi.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem10, ValueListItem2, ValueListItem3, ValueListItem4, ValueListItem5, ValueListItem6, ValueListItem7, ValueListItem8, ValueListItem9, ValueListItem18})
        Me.RBPedi.ItemSpacingHorizontal = 10
        Me.RBPedi.ItemSpacingVertical = 4
        Me.RBPedi.Location = New System.Drawing.Point(6, 21)
        Me.RBPedi.Name = "RBPedi"
        Me.RBPedi.Size = New System.Drawing.Size(297, 86)
        Me.RBPedi.TabIndex = 45
        '
        'GCatagory
        '
        Me.GCatagory.Controls.Add(Me.RBCategory)
        Me.GCatagory.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GCatagory.ForeColor = System.Drawing.Color.Black
        Me.GCatagory.Location = New System.Drawing.Point(6, 2)
        Me.GCatagory.Name = "GCatagory"
        Me.GCatagory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GCatagory.Size = New System.Drawing.Size(105, 73)
        Me.GCatagory.TabIndex = 31
        Me.GCatagory.TabStop = False
        Me.GCatagory.Text = "Category:"
        '
        'RBCategory
        '
        Me.RBCategory.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.RBCategory.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBCategory.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
        ValueListItem20.DataValue = "Default Item"
        ValueListItem20.DisplayText = "General"
        ValueListItem21.DataValue = "ValueListItem1"
        ValueListItem21.DisplayText = "Pediatrics"
        Me.RBCategory.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem20, ValueListItem21})
        Me.RBCategory.ItemSpacingVertical = 4
        Me.RBCategory.Location = New System.Drawing.Point(3, 21)
        Me.RBCategory.Name = "RBCategory"
        Me.RBCategory.Size = New System.Drawing.Size(96, 41)
        Me.RBCategory.TabIndex = 0
        '
        'CmRate
        '
        Me.CmRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmRate.Location = New System.Drawing.Point(306, 215)
        Me.CmRate.Name = "CmRate"
        Me.CmRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmRate.Size = New System.Drawing.Size(130, 24)
        Me.CmRate.TabIndex = 34
        '
        'CmRepetitions
        '
        Me.CmRepetitions.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmRepetitions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmRepetitions.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmRepetitions.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmRepetitions.Location = New System.Drawing.Point(249, 270)
        Me.CmRepetitions.Name = "CmRepetitions"
        Me.CmRepetitions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmRepetitions.Size = New System.Drawing.Size(148, 24)
        Me.CmRepetitions.TabIndex = 37
        '
        'CMHold
        '
        Me.CMHold.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMHold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMHold.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMHold.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CMHold.Location = New System.Drawing.Point(202, 183)
        Me.CMHold.Name = "CMHold"
        Me.CMHold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMHold.Size = New System.Drawing.Size(130, 24)
        Me.CMHold.TabIndex = 30
        '
        'CMRest
        '
        Me.CMRest.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMRest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMRest.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMRest.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CMRest.Location = New System.Drawing.Point(114, 145)
        Me.CMRest.Name = "CMRest"
        Me.CMRest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMRest.Size = New System.Drawing.Size(120, 24)
        Me.CMRest.TabIndex = 27
        '
        'CmTimes
        '
        Me.CmTimes.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmTimes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmTimes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmTimes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmTimes.Location = New System.Drawing.Point(134, 305)
        Me.CmTimes.Name = "CmTimes"
        Me.CmTimes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmTimes.Size = New System.Drawing.Size(252, 24)
        Me.CmTimes.TabIndex = 38
        '
        'GMain
        '
        Me.GMain.Controls.Add(Me.RBType)
        Me.GMain.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GMain.ForeColor = System.Drawing.Color.Black
        Me.GMain.Location = New System.Drawing.Point(117, 4)
        Me.GMain.Name = "GMain"
        Me.GMain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GMain.Size = New System.Drawing.Size(322, 135)
        Me.GMain.TabIndex = 25
        Me.GMain.TabStop = False
        Me.GMain.Text = "Select Exercise Type to Change:"
        '
        'RBType
        '
        Me.RBType.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.RBType.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBType.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
        ValueListItem22.DataValue = "Default Item"
        ValueListItem22.DisplayText = "Stretch"
        ValueListItem22.Tag = "Stretch_Flag"
        ValueListItem23.DataValue = "ValueListItem1"
        ValueListItem23.DisplayText = "PROM"
        ValueListItem23.Tag = "Passive_Flag"
        ValueListItem24.DataValue = "ValueListItem2"
        ValueListItem24.DisplayText = "AAROM"
        ValueListItem24.Tag = "Assisted_Flag"
        ValueListItem25.DataValue = "ValueListItem3"
        ValueListItem25.DisplayText = "Mobilization"
        ValueListItem25.Tag = "Mobilization_Flag"
        ValueListItem26.DataValue = "ValueListItem4"
        ValueListItem26.DisplayText = "AROM"
        ValueListItem26.Tag = "Active_Flag"
        ValueListItem27.DataValue = "ValueListItem5"
        ValueListItem27.DisplayText = "Static"
        ValueListItem27.Tag = "Static_Flag"
        ValueListItem28.DataValue = "ValueListItem6"
        ValueListItem28.DisplayText = "Isometrics"
        ValueListItem28.Tag = "Isometrics_Flag"
        ValueListItem29.DataValue = "ValueListItem7"
        ValueListItem29.DisplayText = "Stabilization"
        ValueListItem29.Tag = "Stabilization_Flag"
        ValueListItem30.DataValue = "ValueListItem8"
        ValueListItem30.DisplayText = "Resist/Gym"
        ValueListItem30.Tag = "Resisted_Flag"
        ValueListItem31.DataValue = "ValueListItem9"
        ValueListItem31.DisplayText = "Plyometrics"
        ValueListItem31.Tag = "Plyometrics_Flag"
        ValueListItem32.DataValue = "ValueListItem10"
        ValueListItem32.DisplayText = "Cardio"
        ValueListItem32.Tag = "Cardiovascular_Flag"
        ValueListItem33.DataValue = "ValueListItem11"
        ValueListItem33.DisplayText = "Yoga"
        ValueListItem33.Tag = "Yoga_Flag"
        ValueListItem34.DataValue = "ValueListItem12"
        ValueListItem34.DisplayText = "Dynamic"
        ValueListItem34.Tag = "Dynamic_Flag"
        Me.RBType.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem22, ValueListItem23, ValueListItem24, ValueListItem25, ValueListItem26, ValueListItem27, ValueListItem28, ValueListItem29, ValueListItem30, ValueListItem31, ValueListItem32, ValueListItem33, ValueListItem34})
        Me.RBType.ItemSpacingHorizontal = 10
        Me.RBType.ItemSpacingVertical = 4
        Me.RBType.Location = New System.Drawing.Point(7, 21)
        Me.RBType.Name = "RBType"
        Me.RBType.Size = New System.Drawing.Size(309, 107)
        Me.RBType.TabIndex = 43
        '
        'CBRate
        '
        Me.CBRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBRate.ForeColor = System.Drawing.Color.Black
        Me.CBRate.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBRate.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBRate.Location = New System.Drawing.Point(4, 219)
        Me.CBRate.Name = "CBRate"
        Me.CBRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBRate.Size = New System.Drawing.Size(82, 16)
        Me.CBRate.TabIndex = 31
        Me.CBRate.Text = "Perform"
        '
        'CBHold
        '
        Me.CBHold.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBHold.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBHold.ForeColor = System.Drawing.Color.Black
        Me.CBHold.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBHold.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBHold.Location = New System.Drawing.Point(4, 187)
        Me.CBHold.Name = "CBHold"
        Me.CBHold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBHold.Size = New System.Drawing.Size(148, 16)
        Me.CBHold.TabIndex = 28
        Me.CBHold.Text = "Hold exercise for"
        '
        'CBRest
        '
        Me.CBRest.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBRest.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBRest.ForeColor = System.Drawing.Color.Black
        Me.CBRest.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBRest.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBRest.Location = New System.Drawing.Point(4, 151)
        Me.CBRest.Name = "CBRest"
        Me.CBRest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBRest.Size = New System.Drawing.Size(65, 16)
        Me.CBRest.TabIndex = 25
        Me.CBRest.Text = "Rest"
        '
        'Label4
        '
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(130, 217)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(132, 21)
        Me.Label4.TabIndex = 30
        Me.Label4.Text = "repetition(s) every"
        '
        'Label3
        '
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(50, 307)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(84, 19)
        Me.Label3.TabIndex = 28
        Me.Label3.Text = "Frequency:"
        '
        'Label5
        '
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(232, 151)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(100, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "between sets."
        '
        'Label2
        '
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(54, 275)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(139, 19)
        Me.Label2.TabIndex = 27
        Me.Label2.Text = "Repetitions/Minutes:"
        '
        'Label1
        '
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(152, 251)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Sets:"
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
        Me.PBHelp.Location = New System.Drawing.Point(276, 340)
        Me.PBHelp.Name = "PBHelp"
        Me.PBHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBHelp.Size = New System.Drawing.Size(72, 31)
        Me.PBHelp.TabIndex = 41
        Me.PBHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBHelp.UseVisualStyleBackColor = False
        '
        'PBCancel
        '
        Me.PBCancel.AccessibleDescription = "Done"
        Me.PBCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.PBCancel.FlatAppearance.BorderSize = 0
        Me.PBCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBCancel.Image = My.Resources.Resources._82x29Done
        Me.PBCancel.Location = New System.Drawing.Point(182, 340)
        Me.PBCancel.Name = "PBCancel"
        Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBCancel.Size = New System.Drawing.Size(84, 31)
        Me.PBCancel.TabIndex = 40
        Me.PBCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBCancel.UseVisualStyleBackColor = False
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
        Me.PBSave.Location = New System.Drawing.Point(97, 340)
        Me.PBSave.Name = "PBSave"
        Me.PBSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBSave.Size = New System.Drawing.Size(75, 31)
        Me.PBSave.TabIndex = 39
        Me.PBSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBSave.UseVisualStyleBackColor = False
        '
        'EnRest
        '
        Appearance7.FontData.SizeInPoints = 10.0!
        Me.EnRest.Appearance = Appearance7
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton7.Appearance = Appearance8
        Me.EnRest.ButtonsRight.Add(SpinEditorButton7)
        Me.EnRest.Location = New System.Drawing.Point(60, 145)
        Me.EnRest.Name = "EnRest"
        Me.EnRest.Size = New System.Drawing.Size(51, 24)
        Me.EnRest.TabIndex = 534
        Me.EnRest.UseAppStyling = False
        Me.EnRest.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnRest.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnRest.Value = "1"
        '
        'EnHold
        '
        Appearance9.FontData.SizeInPoints = 10.0!
        Me.EnHold.Appearance = Appearance9
        Appearance10.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance10.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton8.Appearance = Appearance10
        Me.EnHold.ButtonsRight.Add(SpinEditorButton8)
        Me.EnHold.Location = New System.Drawing.Point(145, 183)
        Me.EnHold.Name = "EnHold"
        Me.EnHold.Size = New System.Drawing.Size(51, 24)
        Me.EnHold.TabIndex = 535
        Me.EnHold.UseAppStyling = False
        Me.EnHold.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnHold.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnHold.Value = "1"
        '
        'EnRepetitions
        '
        Appearance1.FontData.SizeInPoints = 10.0!
        Me.EnRepetitions.Appearance = Appearance1
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton9.Appearance = Appearance11
        Me.EnRepetitions.ButtonsRight.Add(SpinEditorButton9)
        Me.EnRepetitions.Location = New System.Drawing.Point(192, 270)
        Me.EnRepetitions.Name = "EnRepetitions"
        Me.EnRepetitions.Size = New System.Drawing.Size(51, 24)
        Me.EnRepetitions.TabIndex = 536
        Me.EnRepetitions.UseAppStyling = False
        Me.EnRepetitions.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnRepetitions.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnRepetitions.Value = "1"
        '
        'EnSets
        '
        Appearance2.FontData.SizeInPoints = 10.0!
        Me.EnSets.Appearance = Appearance2
        Appearance13.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance13.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton10.Appearance = Appearance13
        Me.EnSets.ButtonsRight.Add(SpinEditorButton10)
        Me.EnSets.Location = New System.Drawing.Point(192, 245)
        Me.EnSets.Name = "EnSets"
        Me.EnSets.Size = New System.Drawing.Size(51, 24)
        Me.EnSets.TabIndex = 537
        Me.EnSets.UseAppStyling = False
        Me.EnSets.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnSets.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnSets.Value = "1"
        '
        'EnRate2
        '
        Appearance3.FontData.SizeInPoints = 10.0!
        Me.EnRate2.Appearance = Appearance3
        Appearance5.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance5.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton11.Appearance = Appearance5
        Me.EnRate2.ButtonsRight.Add(SpinEditorButton11)
        Me.EnRate2.Location = New System.Drawing.Point(249, 215)
        Me.EnRate2.Name = "EnRate2"
        Me.EnRate2.Size = New System.Drawing.Size(51, 24)
        Me.EnRate2.TabIndex = 538
        Me.EnRate2.UseAppStyling = False
        Me.EnRate2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnRate2.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnRate2.Value = "1"
        '
        'EnRate
        '
        Appearance4.FontData.SizeInPoints = 10.0!
        Me.EnRate.Appearance = Appearance4
        Appearance6.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance6.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton12.Appearance = Appearance6
        Me.EnRate.ButtonsRight.Add(SpinEditorButton12)
        Me.EnRate.Location = New System.Drawing.Point(83, 215)
        Me.EnRate.Name = "EnRate"
        Me.EnRate.Size = New System.Drawing.Size(48, 24)
        Me.EnRate.TabIndex = 539
        Me.EnRate.UseAppStyling = False
        Me.EnRate.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnRate.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnRate.Value = "1"
        '
        'FmDef
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBCancel
        Me.ClientSize = New System.Drawing.Size(444, 381)
        Me.Controls.Add(Me.EnRate)
        Me.Controls.Add(Me.EnRate2)
        Me.Controls.Add(Me.EnSets)
        Me.Controls.Add(Me.EnRepetitions)
        Me.Controls.Add(Me.EnHold)
        Me.Controls.Add(Me.EnRest)
        Me.Controls.Add(Me.PBHelp)
        Me.Controls.Add(Me.PBCancel)
        Me.Controls.Add(Me.PBSave)
        Me.Controls.Add(Me.GCatagory)
        Me.Controls.Add(Me.CmRate)
        Me.Controls.Add(Me.CmRepetitions)
        Me.Controls.Add(Me.CMHold)
        Me.Controls.Add(Me.CMRest)
        Me.Controls.Add(Me.CmTimes)
        Me.Controls.Add(Me.CBRate)
        Me.Controls.Add(Me.CBHold)
        Me.Controls.Add(Me.CBRest)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GMain)
        Me.Controls.Add(Me.GPediatrics)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(73, 156)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmDef"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Set Exercise Defaults"
        Me.GPediatrics.ResumeLayout(False)
        CType(Me.RBPedi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GCatagory.ResumeLayout(False)
        CType(Me.RBCategory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GMain.ResumeLayout(False)
        CType(Me.RBType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBRate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBHold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBRest, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
