Partial Class FmSet
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmSet))
        Dim SpinEditorButton7 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim Appearance42 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim SpinEditorButton8 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim Appearance38 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim SpinEditorButton9 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim Appearance40 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim SpinEditorButton10 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim Appearance41 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem11 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem12 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim SpinEditorButton11 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim Appearance39 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim SpinEditorButton12 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim Appearance45 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.CBSavePDF.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBSavePDF.ForeColor = System.Drawing.Color.Black
        Me.CBSavePDF.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBSavePDF.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBSavePDF.Location = New System.Drawing.Point(132, 116)
        Me.CBSavePDF.Name = "CBSavePDF"
        Me.CBSavePDF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBSavePDF.Size = New System.Drawing.Size(475, 25)
        Me.CBSavePDF.TabIndex = 527
        Me.CBSavePDF.Text = "When printing save a PDF version of program to specified directory:"
        Me.CBClipboard.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBClipboard.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBClipboard.ForeColor = System.Drawing.Color.Black
        Me.CBClipboard.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBClipboard.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBClipboard.Location = New System.Drawing.Point(132, 85)
        Me.CBClipboard.Name = "CBClipboard"
        Me.CBClipboard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBClipboard.Size = New System.Drawing.Size(312, 25)
        Me.CBClipboard.TabIndex = 526
        Me.CBClipboard.Text = "Always Print Information to the Clipboard"
        Me.ToolTip1.SetToolTip(Me.CBClipboard, "Makes a copy of the patient program to the windows clipboard")
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(116, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(685, 63)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = resources.GetString("Label9.Text")
        '
        'UltraTabPageControl5
        '
        Me.UltraTabPageControl5.Controls.Add(Me.GroupBox3)
        Me.UltraTabPageControl5.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl5.Name = "UltraTabPageControl5"
        Me.UltraTabPageControl5.Size = New System.Drawing.Size(1007, 288)
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.EnRepetitions)
        Me.GroupBox3.Controls.Add(Me.EnSets)
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.GroupBox5)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(231, 26)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(544, 126)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Exercise Pyramid Defaults:"
        '
        'EnRepetitions
        '
        Appearance42.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance42.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton7.Appearance = Appearance42
        Me.EnRepetitions.ButtonsRight.Add(SpinEditorButton7)
        Me.EnRepetitions.Location = New System.Drawing.Point(415, 21)
        Me.EnRepetitions.Name = "EnRepetitions"
        Me.EnRepetitions.Size = New System.Drawing.Size(37, 21)
        Me.EnRepetitions.TabIndex = 533
        Me.EnRepetitions.UseAppStyling = False
        Me.EnRepetitions.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnRepetitions.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnRepetitions.Value = "1"
        '
        'EnSets
        '
        Appearance38.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance38.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton8.Appearance = Appearance38
        Me.EnSets.ButtonsRight.Add(SpinEditorButton8)
        Me.EnSets.Location = New System.Drawing.Point(209, 21)
        Me.EnSets.Name = "EnSets"
        Me.EnSets.Size = New System.Drawing.Size(37, 21)
        Me.EnSets.TabIndex = 532
        Me.EnSets.UseAppStyling = False
        Me.EnSets.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnSets.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnSets.Value = "1"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.EnWeightPercent)
        Me.GroupBox4.Controls.Add(Me.RBWeight)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(268, 44)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(266, 64)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Weight:"
        '
        'EnWeightPercent
        '
        Appearance40.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance40.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton9.Appearance = Appearance40
        Me.EnWeightPercent.ButtonsRight.Add(SpinEditorButton9)
        Me.EnWeightPercent.Location = New System.Drawing.Point(190, 37)
        Me.EnWeightPercent.Name = "EnWeightPercent"
        Me.EnWeightPercent.Size = New System.Drawing.Size(52, 21)
        Me.EnWeightPercent.TabIndex = 532
        Me.EnWeightPercent.UseAppStyling = False
        Me.EnWeightPercent.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnWeightPercent.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnWeightPercent.Value = "1"
        '
        'RBWeight
        '
        Me.RBWeight.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.RBWeight.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBWeight.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
        ValueListItem7.DataValue = "Default Item"
        ValueListItem7.DisplayText = "Increase"
        ValueListItem8.DataValue = "ValueListItem1"
        ValueListItem8.DisplayText = "Decrease"
        ValueListItem9.DataValue = "ValueListItem2"
        ValueListItem9.DisplayText = "Stay Constant"
        Me.RBWeight.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem7, ValueListItem8, ValueListItem9})
        Me.RBWeight.ItemSpacingVertical = 4
        Me.RBWeight.Location = New System.Drawing.Point(4, 16)
        Me.RBWeight.Name = "RBWeight"
        Me.RBWeight.Size = New System.Drawing.Size(248, 21)
        Me.RBWeight.TabIndex = 18
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(32, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(152, 18)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Percent Change in Weight:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.EnRepPercent)
        Me.GroupBox5.Controls.Add(Me.RBReps)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(6, 44)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(260, 64)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Repetitions:"
        '
        'EnRepPercent
        '
        Appearance41.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance41.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton10.Appearance = Appearance41
        Me.EnRepPercent.ButtonsRight.Add(SpinEditorButton10)
        Me.EnRepPercent.Location = New System.Drawing.Point(203, 37)
        Me.EnRepPercent.Name = "EnRepPercent"
        Me.EnRepPercent.Size = New System.Drawing.Size(51, 21)
        Me.EnRepPercent.TabIndex = 532
        Me.EnRepPercent.UseAppStyling = False
        Me.EnRepPercent.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnRepPercent.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnRepPercent.Value = "1"
        '
        'RBReps
        '
        Me.RBReps.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.RBReps.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBReps.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
        ValueListItem10.DataValue = "Default Item"
        ValueListItem10.DisplayText = "Increase"
        ValueListItem11.DataValue = "ValueListItem1"
        ValueListItem11.DisplayText = "Decrease"
        ValueListItem12.DataValue = "ValueListItem2"
        ValueListItem12.DisplayText = "Stay Constant"
        Me.RBReps.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem10, ValueListItem11, ValueListItem12})
        Me.RBReps.ItemSpacingVertical = 4
        Me.RBReps.Location = New System.Drawing.Point(6, 16)
        Me.RBReps.Name = "RBReps"
        Me.RBReps.Size = New System.Drawing.Size(248, 21)
        Me.RBReps.TabIndex = 17
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(17, 40)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(176, 18)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Percent Change in Repetitions:"
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(252, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(133, 16)
        Me.Label21.TabIndex = 2
        Me.Label21.Text = "Repetitions In Pyramid:"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(111, 25)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(94, 16)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Sets In Pyramid:"
        '
        'UltraTabPageControl6
        '
        Me.UltraTabPageControl6.Controls.Add(Me.EnFacilityInfo)
        Me.UltraTabPageControl6.Controls.Add(Me.Label23)
        Me.UltraTabPageControl6.Controls.Add(Me.EnFax)
        Me.UltraTabPageControl6.Controls.Add(Me.Label20)
        Me.UltraTabPageControl6.Controls.Add(Me.EnZip)
        Me.UltraTabPageControl6.Controls.Add(Me.Label19)
        Me.UltraTabPageControl6.Controls.Add(Me.EnState)
        Me.UltraTabPageControl6.Controls.Add(Me.Label18)
        Me.UltraTabPageControl6.Controls.Add(Me.EnWebsite)
        Me.UltraTabPageControl6.Controls.Add(Me.Label17)
        Me.UltraTabPageControl6.Controls.Add(Me.EnPhone)
        Me.UltraTabPageControl6.Controls.Add(Me.Label16)
        Me.UltraTabPageControl6.Controls.Add(Me.EnCity)
        Me.UltraTabPageControl6.Controls.Add(Me.Label15)
        Me.UltraTabPageControl6.Controls.Add(Me.EnAddress3)
        Me.UltraTabPageControl6.Controls.Add(Me.Label14)
        Me.UltraTabPageControl6.Controls.Add(Me.EnAddress2)
        Me.UltraTabPageControl6.Controls.Add(Me.Label13)
        Me.UltraTabPageControl6.Controls.Add(Me.EnAddress1)
        Me.UltraTabPageControl6.Controls.Add(Me.Label5)
        Me.UltraTabPageControl6.Controls.Add(Me.EnSlogan)
        Me.UltraTabPageControl6.Controls.Add(Me.Label4)
        Me.UltraTabPageControl6.Controls.Add(Me.EnFacility)
        Me.UltraTabPageControl6.Controls.Add(Me.Label1)
        Me.UltraTabPageControl6.Controls.Add(Me.PBLogos)
        Me.UltraTabPageControl6.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl6.Name = "UltraTabPageControl6"
        Me.UltraTabPageControl6.Size = New System.Drawing.Size(1007, 288)
        '
        'EnFacilityInfo
        '
        Me.EnFacilityInfo.AcceptsReturn = True
        Me.EnFacilityInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnFacilityInfo.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnFacilityInfo.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnFacilityInfo.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnFacilityInfo.Location = New System.Drawing.Point(326, 17)
        Me.EnFacilityInfo.MaxLength = 60
        Me.EnFacilityInfo.Name = "EnFacilityInfo"
        Me.EnFacilityInfo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnFacilityInfo.Size = New System.Drawing.Size(464, 22)
        Me.EnFacilityInfo.TabIndex = 26
        '
        'Label23
        '
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(136, 19)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(184, 17)
        Me.Label23.TabIndex = 25
        Me.Label23.Text = "Facility Info. On Handouts:"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EnFax
        '
        Me.EnFax.AcceptsReturn = True
        Me.EnFax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnFax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnFax.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnFax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnFax.Location = New System.Drawing.Point(526, 191)
        Me.EnFax.MaxLength = 0
        Me.EnFax.Name = "EnFax"
        Me.EnFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnFax.Size = New System.Drawing.Size(152, 22)
        Me.EnFax.TabIndex = 46
        '
        'Label20
        '
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(484, 193)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(34, 17)
        Me.Label20.TabIndex = 45
        Me.Label20.Text = "Fax:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EnZip
        '
        Me.EnZip.AcceptsReturn = True
        Me.EnZip.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnZip.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnZip.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnZip.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnZip.Location = New System.Drawing.Point(690, 165)
        Me.EnZip.MaxLength = 0
        Me.EnZip.Name = "EnZip"
        Me.EnZip.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnZip.Size = New System.Drawing.Size(100, 22)
        Me.EnZip.TabIndex = 42
        '
        'Label19
        '
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(598, 167)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(90, 17)
        Me.Label19.TabIndex = 41
        Me.Label19.Text = "Postal Code:"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EnState
        '
        Me.EnState.AcceptsReturn = True
        Me.EnState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnState.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnState.Location = New System.Drawing.Point(532, 165)
        Me.EnState.MaxLength = 0
        Me.EnState.Name = "EnState"
        Me.EnState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnState.Size = New System.Drawing.Size(64, 22)
        Me.EnState.TabIndex = 40
        '
        'Label18
        '
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(482, 167)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(46, 17)
        Me.Label18.TabIndex = 39
        Me.Label18.Text = "State:"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EnWebsite
        '
        Me.EnWebsite.AcceptsReturn = True
        Me.EnWebsite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnWebsite.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnWebsite.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnWebsite.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnWebsite.Location = New System.Drawing.Point(326, 215)
        Me.EnWebsite.MaxLength = 0
        Me.EnWebsite.Name = "EnWebsite"
        Me.EnWebsite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnWebsite.Size = New System.Drawing.Size(464, 22)
        Me.EnWebsite.TabIndex = 48
        '
        'Label17
        '
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(208, 217)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(112, 17)
        Me.Label17.TabIndex = 47
        Me.Label17.Text = "Facility Website:"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EnPhone
        '
        Me.EnPhone.AcceptsReturn = True
        Me.EnPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnPhone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnPhone.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnPhone.Location = New System.Drawing.Point(326, 191)
        Me.EnPhone.MaxLength = 0
        Me.EnPhone.Name = "EnPhone"
        Me.EnPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnPhone.Size = New System.Drawing.Size(152, 22)
        Me.EnPhone.TabIndex = 44
        '
        'Label16
        '
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(228, 193)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(92, 17)
        Me.Label16.TabIndex = 43
        Me.Label16.Text = "Phone:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EnCity
        '
        Me.EnCity.AcceptsReturn = True
        Me.EnCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnCity.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnCity.Location = New System.Drawing.Point(326, 165)
        Me.EnCity.MaxLength = 0
        Me.EnCity.Name = "EnCity"
        Me.EnCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnCity.Size = New System.Drawing.Size(152, 22)
        Me.EnCity.TabIndex = 38
        '
        'Label15
        '
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(230, 167)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(92, 17)
        Me.Label15.TabIndex = 37
        Me.Label15.Text = "City:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EnAddress3
        '
        Me.EnAddress3.AcceptsReturn = True
        Me.EnAddress3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnAddress3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnAddress3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnAddress3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnAddress3.Location = New System.Drawing.Point(326, 141)
        Me.EnAddress3.MaxLength = 0
        Me.EnAddress3.Name = "EnAddress3"
        Me.EnAddress3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnAddress3.Size = New System.Drawing.Size(464, 22)
        Me.EnAddress3.TabIndex = 36
        '
        'Label14
        '
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(228, 143)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(92, 17)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "Address 3:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EnAddress2
        '
        Me.EnAddress2.AcceptsReturn = True
        Me.EnAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnAddress2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnAddress2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnAddress2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnAddress2.Location = New System.Drawing.Point(326, 115)
        Me.EnAddress2.MaxLength = 0
        Me.EnAddress2.Name = "EnAddress2"
        Me.EnAddress2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnAddress2.Size = New System.Drawing.Size(464, 22)
        Me.EnAddress2.TabIndex = 34
        '
        'Label13
        '
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(228, 117)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(92, 17)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "Address 2:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EnAddress1
        '
        Me.EnAddress1.AcceptsReturn = True
        Me.EnAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnAddress1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnAddress1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnAddress1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnAddress1.Location = New System.Drawing.Point(326, 91)
        Me.EnAddress1.MaxLength = 0
        Me.EnAddress1.Name = "EnAddress1"
        Me.EnAddress1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnAddress1.Size = New System.Drawing.Size(464, 22)
        Me.EnAddress1.TabIndex = 32
        '
        'Label5
        '
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(228, 93)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(92, 17)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Address 1:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EnSlogan
        '
        Me.EnSlogan.AcceptsReturn = True
        Me.EnSlogan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnSlogan.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnSlogan.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnSlogan.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnSlogan.Location = New System.Drawing.Point(326, 65)
        Me.EnSlogan.MaxLength = 0
        Me.EnSlogan.Name = "EnSlogan"
        Me.EnSlogan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnSlogan.Size = New System.Drawing.Size(464, 22)
        Me.EnSlogan.TabIndex = 30
        '
        'Label4
        '
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(216, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(104, 17)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Facility Slogan:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EnFacility
        '
        Me.EnFacility.AcceptsReturn = True
        Me.EnFacility.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnFacility.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnFacility.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnFacility.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnFacility.Location = New System.Drawing.Point(326, 41)
        Me.EnFacility.MaxLength = 0
        Me.EnFacility.Name = "EnFacility"
        Me.EnFacility.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnFacility.Size = New System.Drawing.Size(464, 22)
        Me.EnFacility.TabIndex = 28
        '
        'Label1
        '
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(220, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(100, 17)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Facility Name:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PBLogos
        '
        Me.PBLogos.AccessibleDescription = "Logos"
        Me.PBLogos.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBLogos.FlatAppearance.BorderSize = 0
        Me.PBLogos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBLogos.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBLogos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBLogos.Image = My.Resources.Resources._63x29Logos
        Me.PBLogos.Location = New System.Drawing.Point(808, 19)
        Me.PBLogos.Name = "PBLogos"
        Me.PBLogos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBLogos.Size = New System.Drawing.Size(65, 31)
        Me.PBLogos.TabIndex = 49
        Me.PBLogos.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBLogos, "Add/Edit Logos")
        Me.PBLogos.UseVisualStyleBackColor = False
        '
        'UltraTabPageControl7
        '
        Me.UltraTabPageControl7.Controls.Add(Me.EnTimeout)
        Me.UltraTabPageControl7.Controls.Add(Me.EnForce)
        Me.UltraTabPageControl7.Controls.Add(Me.CBForce)
        Me.UltraTabPageControl7.Controls.Add(Me.Label39)
        Me.UltraTabPageControl7.Controls.Add(Me.CBTimeout)
        Me.UltraTabPageControl7.Controls.Add(Me.CBPassword)
        Me.UltraTabPageControl7.Controls.Add(Me.GUsers)
        Me.UltraTabPageControl7.Controls.Add(Me.Label24)
        Me.UltraTabPageControl7.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl7.Name = "UltraTabPageControl7"
        Me.UltraTabPageControl7.Size = New System.Drawing.Size(1007, 288)
        '
        'EnTimeout
        '
        Appearance39.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance39.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton11.Appearance = Appearance39
        Me.EnTimeout.ButtonsRight.Add(SpinEditorButton11)
        Me.EnTimeout.Location = New System.Drawing.Point(563, 8)
        Me.EnTimeout.Name = "EnTimeout"
        Me.EnTimeout.Size = New System.Drawing.Size(73, 21)
        Me.EnTimeout.TabIndex = 535
        Me.EnTimeout.UseAppStyling = False
        Me.EnTimeout.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnTimeout.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnTimeout.Value = "20"
        '
        'EnForce
        '
        Appearance45.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance45.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton12.Appearance = Appearance45
        Me.EnForce.ButtonsRight.Add(SpinEditorButton12)
        Me.EnForce.Location = New System.Drawing.Point(270, 37)
        Me.EnForce.Name = "EnForce"
        Me.EnForce.Size = New System.Drawing.Size(63, 21)
        Me.EnForce.TabIndex = 534
        Me.EnForce.UseAppStyling = False
        Me.EnForce.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnForce.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnForce.Value = "14"
        '
        'CBForce
        '
        Me.CBForce.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBForce.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBForce.ForeColor = System.Drawing.Color.Black
        Me.CBForce.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBForce.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBForce.Location = New System.Drawing.Point(54, 33)
        Me.CBForce.Name = "CBForce"
        Me.CBForce.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBForce.Size = New System.Drawing.Size(222, 25)
        Me.CBForce.TabIndex = 533
        Me.CBForce.Text = "Force password change every"
        '
        'Label39
        '
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(339, 38)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label39.Size = New System.Drawing.Size(66, 20)
        Me.Label39.TabIndex = 532
        Me.Label39.Text = "days."
        '
        'CBTimeout
        '
        Me.CBTimeout.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBTimeout.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBTimeout.ForeColor = System.Drawing.Color.Black
        Me.CBTimeout.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBTimeout.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBTimeout.Location = New System.Drawing.Point(402, 5)
        Me.CBTimeout.Name = "CBTimeout"
        Me.CBTimeout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBTimeout.Size = New System.Drawing.Size(166, 25)
        Me.CBTimeout.TabIndex = 530
        Me.CBTimeout.Text = "Close program if idle"
        '
        'CBPassword
        '
        Me.CBPassword.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBPassword.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBPassword.ForeColor = System.Drawing.Color.Black
        Me.CBPassword.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBPassword.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBPassword.Location = New System.Drawing.Point(54, 2)
        Me.CBPassword.Name = "CBPassword"
        Me.CBPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBPassword.Size = New System.Drawing.Size(134, 25)
        Me.CBPassword.TabIndex = 529
        Me.CBPassword.Text = "User Password"
        Me.ToolTip1.SetToolTip(Me.CBPassword, "Require a passowrd before patient history information is accessed")
        '
        'GUsers
        '
        Me.GUsers.Controls.Add(Me.PBDeleteUser)
        Me.GUsers.Controls.Add(Me.PBEditUser)
        Me.GUsers.Controls.Add(Me.PBAddUser)
        Me.GUsers.Controls.Add(Me.LBUsers)
        Me.GUsers.Enabled = False
        Me.GUsers.ForeColor = System.Drawing.Color.Black
        Me.GUsers.Location = New System.Drawing.Point(54, 68)
        Me.GUsers.Name = "GUsers"
        Me.GUsers.Size = New System.Drawing.Size(309, 217)
        Me.GUsers.TabIndex = 6
        Me.GUsers.TabStop = False
        Me.GUsers.Text = "User Management:"
        '
        'PBDeleteUser
        '
        Me.PBDeleteUser.AccessibleDescription = "Delete"
        Me.PBDeleteUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PBDeleteUser.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBDeleteUser.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBDeleteUser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBDeleteUser.Image = CType(resources.GetObject("PBDeleteUser.Image"), System.Drawing.Image)
        Me.PBDeleteUser.Location = New System.Drawing.Point(176, 172)
        Me.PBDeleteUser.Name = "PBDeleteUser"
        Me.PBDeleteUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBDeleteUser.Size = New System.Drawing.Size(63, 39)
        Me.PBDeleteUser.TabIndex = 3
        Me.PBDeleteUser.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBDeleteUser.UseVisualStyleBackColor = False
        '
        'PBEditUser
        '
        Me.PBEditUser.AccessibleDescription = "Edit"
        Me.PBEditUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PBEditUser.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBEditUser.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBEditUser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBEditUser.Image = CType(resources.GetObject("PBEditUser.Image"), System.Drawing.Image)
        Me.PBEditUser.Location = New System.Drawing.Point(108, 172)
        Me.PBEditUser.Name = "PBEditUser"
        Me.PBEditUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBEditUser.Size = New System.Drawing.Size(63, 39)
        Me.PBEditUser.TabIndex = 2
        Me.PBEditUser.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBEditUser.UseVisualStyleBackColor = False
        '
        'PBAddUser
        '
        Me.PBAddUser.AccessibleDescription = "Add"
        Me.PBAddUser.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.PBAddUser.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBAddUser.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBAddUser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBAddUser.Image = CType(resources.GetObject("PBAddUser.Image"), System.Drawing.Image)
        Me.PBAddUser.Location = New System.Drawing.Point(40, 172)
        Me.PBAddUser.Name = "PBAddUser"
        Me.PBAddUser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBAddUser.Size = New System.Drawing.Size(63, 39)
        Me.PBAddUser.TabIndex = 1
        Me.PBAddUser.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBAddUser.UseVisualStyleBackColor = False
        '
        'LBUsers
        '
        Me.LBUsers.FormattingEnabled = True
        Me.LBUsers.ItemHeight = 14
        Me.LBUsers.Location = New System.Drawing.Point(15, 22)
        Me.LBUsers.Name = "LBUsers"
        Me.LBUsers.Size = New System.Drawing.Size(264, 144)
        Me.LBUsers.TabIndex = 0
        '
        'Label24
        '
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(642, 9)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(66, 20)
        Me.Label24.TabIndex = 9
        Me.Label24.Text = "minutes."
        '
        'UltraTabPageControl8
        '
        Me.UltraTabPageControl8.Controls.Add(Me.GEmail)
        Me.UltraTabPageControl8.Controls.Add(Me.Label38)
        Me.UltraTabPageControl8.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl8.Name = "UltraTabPageControl8"
        Me.UltraTabPageControl8.Size = New System.Drawing.Size(1007, 288)
        '
        'GEmail
        '
        Me.GEmail.Controls.Add(Me.CBSend)
        Me.GEmail.Controls.Add(Me.EnCCAddress)
        Me.GEmail.Controls.Add(Me.LCC)
        Me.GEmail.Controls.Add(Me.GServer)
        Me.GEmail.Controls.Add(Me.Label8)
        Me.GEmail.Controls.Add(Me.RBServer)
        Me.GEmail.Controls.Add(Me.Label37)
        Me.GEmail.Controls.Add(Me.RBNoServer)
        Me.GEmail.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GEmail.ForeColor = System.Drawing.Color.Black
        Me.GEmail.Location = New System.Drawing.Point(134, 20)
        Me.GEmail.Name = "GEmail"
        Me.GEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GEmail.Size = New System.Drawing.Size(746, 230)
        Me.GEmail.TabIndex = 11
        Me.GEmail.TabStop = False
        Me.GEmail.Text = "Email Settings:"
        '
        'CBSend
        '
        Me.CBSend.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBSend.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBSend.ForeColor = System.Drawing.Color.Black
        Me.CBSend.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBSend.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBSend.Location = New System.Drawing.Point(451, 190)
        Me.CBSend.Name = "CBSend"
        Me.CBSend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBSend.Size = New System.Drawing.Size(295, 34)
        Me.CBSend.TabIndex = 532
        Me.CBSend.Text = "Always send a copy of the Exercise Program to the person sending the email."
        '
        'EnCCAddress
        '
        Me.EnCCAddress.AcceptsReturn = True
        Me.EnCCAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnCCAddress.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnCCAddress.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnCCAddress.ForeColor = System.Drawing.SystemColors.WindowText
    End Sub

End Class
