Partial Class FmSet
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmSet))
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim SpinEditorButton1 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton()
        Dim Appearance1 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim SpinEditorButton2 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton()
        Dim Appearance2 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance()
        Dim ValueListItem27 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem28 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem29 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem32 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem33 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem6 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem7 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem8 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem9 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem14 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem10 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem11 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem12 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem13 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem15 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        Dim ValueListItem16 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem()
        '
        'CBWorkoutBlank
        '
        Me.CBWorkoutBlank.Name = "CBWorkoutBlank"
        Me.CBWorkoutBlank.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBWorkoutBlank.Size = New System.Drawing.Size(161, 25)
        Me.CBWorkoutBlank.TabIndex = 534
        Me.CBWorkoutBlank.Text = "Workout Grid - Blank"
        '
        'CBWorkout
        '
        Me.CBWorkout.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBWorkout.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBWorkout.ForeColor = System.Drawing.Color.Black
        Me.CBWorkout.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBWorkout.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBWorkout.Location = New System.Drawing.Point(405, 36)
        Me.CBWorkout.Name = "CBWorkout"
        Me.CBWorkout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBWorkout.Size = New System.Drawing.Size(128, 25)
        Me.CBWorkout.TabIndex = 533
        Me.CBWorkout.Text = "Workout Grid"
        '
        'CBChart
        '
        Me.CBChart.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBChart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBChart.ForeColor = System.Drawing.Color.Black
        Me.CBChart.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBChart.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBChart.Location = New System.Drawing.Point(247, 36)
        Me.CBChart.Name = "CBChart"
        Me.CBChart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBChart.Size = New System.Drawing.Size(160, 25)
        Me.CBChart.TabIndex = 532
        Me.CBChart.Text = "Chart Copy w/o Pics"
        '
        'CBChartPic
        '
        Me.CBChartPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBChartPic.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBChartPic.ForeColor = System.Drawing.Color.Black
        Me.CBChartPic.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBChartPic.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBChartPic.Location = New System.Drawing.Point(247, 14)
        Me.CBChartPic.Name = "CBChartPic"
        Me.CBChartPic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBChartPic.Size = New System.Drawing.Size(152, 25)
        Me.CBChartPic.TabIndex = 531
        Me.CBChartPic.Text = "Chart Copy w/ Pics"
        '
        'CBSite
        '
        Me.CBSite.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBSite.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBSite.ForeColor = System.Drawing.Color.Black
        Me.CBSite.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBSite.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBSite.Location = New System.Drawing.Point(155, 36)
        Me.CBSite.Name = "CBSite"
        Me.CBSite.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBSite.Size = New System.Drawing.Size(93, 25)
        Me.CBSite.TabIndex = 530
        Me.CBSite.Text = "Site Copy"
        '
        'CBWorkoutBPM
        '
        Me.CBWorkoutBPM.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBWorkoutBPM.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBWorkoutBPM.ForeColor = System.Drawing.Color.Black
        Me.CBWorkoutBPM.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBWorkoutBPM.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBWorkoutBPM.Location = New System.Drawing.Point(405, 14)
        Me.CBWorkoutBPM.Name = "CBWorkoutBPM"
        Me.CBWorkoutBPM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBWorkoutBPM.Size = New System.Drawing.Size(182, 25)
        Me.CBWorkoutBPM.TabIndex = 529
        Me.CBWorkoutBPM.Text = "Workout Grid w/ BPM"
        '
        'CBDateGrid
        '
        Me.CBDateGrid.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBDateGrid.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBDateGrid.ForeColor = System.Drawing.Color.Black
        Me.CBDateGrid.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBDateGrid.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBDateGrid.Location = New System.Drawing.Point(155, 14)
        Me.CBDateGrid.Name = "CBDateGrid"
        Me.CBDateGrid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBDateGrid.Size = New System.Drawing.Size(93, 25)
        Me.CBDateGrid.TabIndex = 528
        Me.CBDateGrid.Text = "Date Grid"
        '
        'RBColor2
        '
        Me.RBColor2.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.RBColor2.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBColor2.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
        ValueListItem1.DataValue = "ValueListItem6"
        ValueListItem1.DisplayText = "Print w/ Color Photos"
        ValueListItem2.DataValue = "ValueListItem9"
        ValueListItem2.DisplayText = "Print w/ Line Drawings"
        Me.RBColor2.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
        Me.RBColor2.ItemSpacingVertical = 6
        Me.RBColor2.Location = New System.Drawing.Point(8, 17)
        Me.RBColor2.Name = "RBColor2"
        Me.RBColor2.Size = New System.Drawing.Size(150, 44)
        Me.RBColor2.TabIndex = 527
        '
        'GOptions
        '
        Me.GOptions.Controls.Add(Me.LLanguage)
        Me.GOptions.Controls.Add(Me.CMLanguage)
        Me.GOptions.Controls.Add(Me.Label12)
        Me.GOptions.Controls.Add(Me.EnGridDate)
        Me.GOptions.Controls.Add(Me.EnGridDays)
        Me.GOptions.Controls.Add(Me.CBNumber)
        Me.GOptions.Controls.Add(Me.CBCommon)
        Me.GOptions.Controls.Add(Me.CBNoSignature)
        Me.GOptions.Controls.Add(Me.CBDates)
        Me.GOptions.Controls.Add(Me.CBBlanks)
        Me.GOptions.Controls.Add(Me.CBTitles)
        Me.GOptions.Controls.Add(Me.GPictures)
        Me.GOptions.Controls.Add(Me.LGridDays)
        Me.GOptions.Controls.Add(Me.LGridStartDate)
        Me.GOptions.ForeColor = System.Drawing.Color.Black
        Me.GOptions.Location = New System.Drawing.Point(507, 3)
        Me.GOptions.Name = "GOptions"
        Me.GOptions.Size = New System.Drawing.Size(494, 170)
        Me.GOptions.TabIndex = 523
        Me.GOptions.TabStop = False
        Me.GOptions.Text = "Report Options:"
        '
        'LLanguage
        '
        Me.LLanguage.Cursor = System.Windows.Forms.Cursors.Default
        Me.LLanguage.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LLanguage.ForeColor = System.Drawing.Color.Black
        Me.LLanguage.Location = New System.Drawing.Point(6, 142)
        Me.LLanguage.Name = "LLanguage"
        Me.LLanguage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LLanguage.Size = New System.Drawing.Size(68, 20)
        Me.LLanguage.TabIndex = 537
        Me.LLanguage.Text = "Language:"
        '
        'CMLanguage
        '
        Me.CMLanguage.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMLanguage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMLanguage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CMLanguage.Location = New System.Drawing.Point(71, 140)
        Me.CMLanguage.Name = "CMLanguage"
        Me.CMLanguage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMLanguage.Size = New System.Drawing.Size(141, 24)
        Me.CMLanguage.TabIndex = 536
        '
        'Label12
        '
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(198, 98)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(39, 17)
        Me.Label12.TabIndex = 535
        Me.Label12.Text = "Days"
        '
        'EnGridDate
        '
        Appearance1.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance1.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton1.Appearance = Appearance1
        Me.EnGridDate.ButtonsRight.Add(SpinEditorButton1)
        Me.EnGridDate.Location = New System.Drawing.Point(155, 95)
        Me.EnGridDate.Name = "EnGridDate"
        Me.EnGridDate.Size = New System.Drawing.Size(37, 21)
        Me.EnGridDate.TabIndex = 534
        Me.EnGridDate.UseAppStyling = False
        Me.EnGridDate.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnGridDate.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnGridDate.Value = "1"
        '
        'EnGridDays
        '
        Appearance2.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance2.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton2.Appearance = Appearance2
        Me.EnGridDays.ButtonsRight.Add(SpinEditorButton2)
        Me.EnGridDays.Location = New System.Drawing.Point(71, 72)
        Me.EnGridDays.Name = "EnGridDays"
        Me.EnGridDays.Size = New System.Drawing.Size(37, 21)
        Me.EnGridDays.TabIndex = 531
        Me.EnGridDays.UseAppStyling = False
        Me.EnGridDays.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnGridDays.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnGridDays.Value = "1"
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
        Me.CBNumber.TabIndex = 530
        Me.CBNumber.Text = "Print Exercise #"
        Me.ToolTip1.SetToolTip(Me.CBNumber, "Prints the Exercise Number next to the Exercise Name on the reports")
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
        Me.CBCommon.TabIndex = 529
        Me.CBCommon.Text = "Print Common Name"
        Me.ToolTip1.SetToolTip(Me.CBCommon, "Print Common Exercise Name on reports")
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
        Me.CBNoSignature.TabIndex = 528
        Me.CBNoSignature.Text = "Print w/o Signature"
        Me.ToolTip1.SetToolTip(Me.CBNoSignature, "Does not signature line on reports")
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
        Me.CBDates.TabIndex = 527
        Me.CBDates.Text = "Print w/o Date"
        Me.ToolTip1.SetToolTip(Me.CBDates, "Does not print date on reports")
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
        Me.CBBlanks.TabIndex = 526
        Me.CBBlanks.Text = "Print Blanks"
        Me.ToolTip1.SetToolTip(Me.CBBlanks, "Prints blank values for exercise specific information so it may be filled in wit" & _
        "h a pen later")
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
        Me.CBTitles.TabIndex = 525
        Me.CBTitles.Text = "Print Anatomical Name"
        Me.ToolTip1.SetToolTip(Me.CBTitles, "Prints exercise titles with each exercise on the patient report")
        '
        'GPictures
        '
        Me.GPictures.Controls.Add(Me.RBDirection)
        Me.GPictures.Location = New System.Drawing.Point(5, 15)
        Me.GPictures.Name = "GPictures"
        Me.GPictures.Size = New System.Drawing.Size(121, 46)
        Me.GPictures.TabIndex = 0
        Me.GPictures.TabStop = False
        Me.GPictures.Text = "Pictures:"
        '
        'RBDirection
        '
        Me.RBDirection.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.RBDirection.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBDirection.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
        ValueListItem27.DataValue = "ValueListItem6"
        ValueListItem27.DisplayText = "Left"
        ValueListItem28.DataValue = "ValueListItem9"
        ValueListItem28.DisplayText = "Right"
        Me.RBDirection.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem27, ValueListItem28})
        Me.RBDirection.ItemSpacingVertical = 6
        Me.RBDirection.Location = New System.Drawing.Point(9, 17)
        Me.RBDirection.Name = "RBDirection"
        Me.RBDirection.Size = New System.Drawing.Size(104, 23)
        Me.RBDirection.TabIndex = 526
        '
        'LGridDays
        '
        Me.LGridDays.Cursor = System.Windows.Forms.Cursors.Default
        Me.LGridDays.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LGridDays.ForeColor = System.Drawing.Color.Black
        Me.LGridDays.Location = New System.Drawing.Point(12, 76)
        Me.LGridDays.Name = "LGridDays"
        Me.LGridDays.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LGridDays.Size = New System.Drawing.Size(62, 17)
        Me.LGridDays.TabIndex = 159
        Me.LGridDays.Text = "Grid Days:"
        Me.LGridDays.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LGridStartDate
        '
        Me.LGridStartDate.Cursor = System.Windows.Forms.Cursors.Default
        Me.LGridStartDate.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LGridStartDate.ForeColor = System.Drawing.Color.Black
        Me.LGridStartDate.Location = New System.Drawing.Point(5, 98)
        Me.LGridStartDate.Name = "LGridStartDate"
        Me.LGridStartDate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LGridStartDate.Size = New System.Drawing.Size(144, 14)
        Me.LGridStartDate.TabIndex = 157
        Me.LGridStartDate.Text = "Grid Start Date - Today +"
        Me.LGridStartDate.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.RBColor)
        Me.GroupBox10.ForeColor = System.Drawing.Color.Black
        Me.GroupBox10.Location = New System.Drawing.Point(260, 3)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Size = New System.Drawing.Size(241, 170)
        Me.GroupBox10.TabIndex = 522
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Exercise Program Color Photo Reports:"
        '
        'RBColor
        '
        Me.RBColor.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.RBColor.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBColor.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
        ValueListItem29.DataValue = "Default Item"
        ValueListItem29.DisplayText = "1 per page w/ instructions"
        ValueListItem32.DataValue = "ValueListItem1"
        ValueListItem32.DisplayText = "2 per page w/ instructions"
        ValueListItem33.DataValue = "3 per page w/ instructions"
        ValueListItem3.DataValue = "4 per page w/ instructions"
        ValueListItem4.DataValue = "ValueListItem5"
        ValueListItem4.DisplayText = "9 per page w/o instructions"
        ValueListItem5.DataValue = "ValueListItem6"
        ValueListItem5.DisplayText = "12 per page w/o instructions"
        ValueListItem6.DataValue = "ValueListItem9"
        ValueListItem6.DisplayText = "None"
        Me.RBColor.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem29, ValueListItem32, ValueListItem33, ValueListItem3, ValueListItem4, ValueListItem5, ValueListItem6})
        Me.RBColor.ItemSpacingVertical = 6
        Me.RBColor.Location = New System.Drawing.Point(8, 19)
        Me.RBColor.Name = "RBColor"
        Me.RBColor.Size = New System.Drawing.Size(187, 147)
        Me.RBColor.TabIndex = 525
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.RBLineDrawing)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        Me.GroupBox6.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(251, 236)
        Me.GroupBox6.TabIndex = 15
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Exercise Program Line Drawing Reports:"
        '
        'RBLineDrawing
        '
        Me.RBLineDrawing.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.RBLineDrawing.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBLineDrawing.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
        ValueListItem7.DataValue = "Default Item"
        ValueListItem7.DisplayText = "1 per page w/ instructions"
        ValueListItem8.DataValue = "ValueListItem1"
        ValueListItem8.DisplayText = "2 per page w/ instructions"
        ValueListItem9.DataValue = "3 per page w/ instructions"
        ValueListItem14.DataValue = "4 per page w/ instructions"
        ValueListItem10.DataValue = "ValueListItem4"
        ValueListItem10.DisplayText = "6 per page w/ instructions"
        ValueListItem11.DataValue = "ValueListItem5"
        ValueListItem11.DisplayText = "9 per page w/o instructions"
        ValueListItem12.DataValue = "ValueListItem6"
        ValueListItem12.DisplayText = "12 per page w/o instructions"
        ValueListItem13.DataValue = "ValueListItem7"
        ValueListItem13.DisplayText = "24 per page w/o instructions"
        ValueListItem15.DataValue = "ValueListItem8"
        ValueListItem15.DisplayText = "Aerobics w/o text"
        ValueListItem16.DataValue = "ValueListItem9"
        ValueListItem16.DisplayText = "None"
        Me.RBLineDrawing.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem7, ValueListItem8, ValueListItem9, ValueListItem14, ValueListItem10, ValueListItem11, ValueListItem12, ValueListItem13, ValueListItem15, ValueListItem16})
        Me.RBLineDrawing.ItemSpacingVertical = 6
        Me.RBLineDrawing.Location = New System.Drawing.Point(9, 19)
        Me.RBLineDrawing.Name = "RBLineDrawing"
        Me.RBLineDrawing.Size = New System.Drawing.Size(187, 210)
        Me.RBLineDrawing.TabIndex = 524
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
        Me.PBStock.Location = New System.Drawing.Point(12, 245)
        Me.PBStock.Name = "PBStock"
        Me.PBStock.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBStock.Size = New System.Drawing.Size(151, 31)
        Me.PBStock.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.PBStock, "Create/edit stock comments")
        Me.PBStock.UseVisualStyleBackColor = False
        '
        'UltraTabPageControl3
        '
        Me.UltraTabPageControl3.Controls.Add(Me.PBRestoreDefaults)
        Me.UltraTabPageControl3.Controls.Add(Me.GroupBox8)
        Me.UltraTabPageControl3.Controls.Add(Me.GroupBox7)
        Me.UltraTabPageControl3.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl3.Name = "UltraTabPageControl3"
        Me.UltraTabPageControl3.Size = New System.Drawing.Size(1007, 288)
        '
        'PBRestoreDefaults
        '
        Me.PBRestoreDefaults.AccessibleDescription = "Restore Defaults"
        Me.PBRestoreDefaults.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBRestoreDefaults.FlatAppearance.BorderSize = 0
        Me.PBRestoreDefaults.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBRestoreDefaults.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBRestoreDefaults.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBRestoreDefaults.Image = My.Resources.Resources._126x29RestoreDefaults
        Me.PBRestoreDefaults.Location = New System.Drawing.Point(439, 190)
        Me.PBRestoreDefaults.Name = "PBRestoreDefaults"
        Me.PBRestoreDefaults.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBRestoreDefaults.Size = New System.Drawing.Size(128, 31)
        Me.PBRestoreDefaults.TabIndex = 5
        Me.PBRestoreDefaults.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBRestoreDefaults.UseVisualStyleBackColor = False
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.EnCBottom)
        Me.GroupBox8.Controls.Add(Me.Label32)
        Me.GroupBox8.Controls.Add(Me.EnCTop)
        Me.GroupBox8.Controls.Add(Me.Label33)
        Me.GroupBox8.Controls.Add(Me.EnCRight)
        Me.GroupBox8.Controls.Add(Me.Label34)
        Me.GroupBox8.Controls.Add(Me.EnCLeft)
        Me.GroupBox8.Controls.Add(Me.Label35)
        Me.GroupBox8.ForeColor = System.Drawing.Color.Black
        Me.GroupBox8.Location = New System.Drawing.Point(271, 108)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(464, 57)
        Me.GroupBox8.TabIndex = 4
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Chart Copy Margins (in inches):"
        '
        'EnCBottom
        '
        Me.EnCBottom.AcceptsReturn = True
        Me.EnCBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnCBottom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnCBottom.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnCBottom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnCBottom.Location = New System.Drawing.Point(410, 26)
        Me.EnCBottom.MaxLength = 0
        Me.EnCBottom.Name = "EnCBottom"
        Me.EnCBottom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnCBottom.Size = New System.Drawing.Size(39, 22)
        Me.EnCBottom.TabIndex = 7
        '
        'Label32
        '
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(342, 28)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(62, 20)
        Me.Label32.TabIndex = 6
        Me.Label32.Text = "Bottom:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EnCTop
        '
        Me.EnCTop.AcceptsReturn = True
        Me.EnCTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnCTop.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnCTop.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnCTop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnCTop.Location = New System.Drawing.Point(295, 26)
        Me.EnCTop.MaxLength = 0
        Me.EnCTop.Name = "EnCTop"
        Me.EnCTop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnCTop.Size = New System.Drawing.Size(39, 22)
        Me.EnCTop.TabIndex = 5
        '
        'Label33
        '
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(243, 28)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(46, 17)
        Me.Label33.TabIndex = 4
        Me.Label33.Text = "Top:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EnCRight
        '
        Me.EnCRight.AcceptsReturn = True
        Me.EnCRight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnCRight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnCRight.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnCRight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnCRight.Location = New System.Drawing.Point(180, 26)
        Me.EnCRight.MaxLength = 0
        Me.EnCRight.Name = "EnCRight"
        Me.EnCRight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnCRight.Size = New System.Drawing.Size(39, 22)
        Me.EnCRight.TabIndex = 3
        '
        'Label34
        '
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(130, 28)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(46, 17)
        Me.Label34.TabIndex = 2
        Me.Label34.Text = "Right:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EnCLeft
        '
        Me.EnCLeft.AcceptsReturn = True
        Me.EnCLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnCLeft.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnCLeft.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnCLeft.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnCLeft.Location = New System.Drawing.Point(65, 26)
        Me.EnCLeft.MaxLength = 0
        Me.EnCLeft.Name = "EnCLeft"
        Me.EnCLeft.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnCLeft.Size = New System.Drawing.Size(39, 22)
        Me.EnCLeft.TabIndex = 1
        '
        'Label35
        '
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(13, 29)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(46, 17)
        Me.Label35.TabIndex = 0
        Me.Label35.Text = "Left:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label36)
        Me.GroupBox7.Controls.Add(Me.EnBottom)
        Me.GroupBox7.Controls.Add(Me.Label31)
        Me.GroupBox7.Controls.Add(Me.EnTop)
        Me.GroupBox7.Controls.Add(Me.Label30)
        Me.GroupBox7.Controls.Add(Me.EnRight)
        Me.GroupBox7.Controls.Add(Me.Label29)
        Me.GroupBox7.Controls.Add(Me.EnLeft)
        Me.GroupBox7.Controls.Add(Me.Label28)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Black
        Me.GroupBox7.Location = New System.Drawing.Point(271, 25)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(464, 66)
        Me.GroupBox7.TabIndex = 3
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Report Margins (in inches):"
        '
        'Label36
        '
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(16, 16)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(442, 21)
        Me.Label36.TabIndex = 0
        Me.Label36.Text = "It is strongly recommended that you leave the margins at .25 inches each."
        '
        'EnBottom
        '
        Me.EnBottom.AcceptsReturn = True
        Me.EnBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnBottom.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnBottom.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnBottom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnBottom.Location = New System.Drawing.Point(410, 38)
        Me.EnBottom.MaxLength = 0
        Me.EnBottom.Name = "EnBottom"
        Me.EnBottom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnBottom.Size = New System.Drawing.Size(39, 22)
        Me.EnBottom.TabIndex = 8
        '
        'Label31
        '
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(342, 40)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(62, 20)
        Me.Label31.TabIndex = 7
        Me.Label31.Text = "Bottom:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EnTop
        '
        Me.EnTop.AcceptsReturn = True
        Me.EnTop.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnTop.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnTop.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnTop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnTop.Location = New System.Drawing.Point(295, 38)
        Me.EnTop.MaxLength = 0
        Me.EnTop.Name = "EnTop"
        Me.EnTop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnTop.Size = New System.Drawing.Size(39, 22)
        Me.EnTop.TabIndex = 6
        '
        'Label30
        '
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(243, 40)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(46, 17)
        Me.Label30.TabIndex = 5
        Me.Label30.Text = "Top:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EnRight
        '
        Me.EnRight.AcceptsReturn = True
        Me.EnRight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnRight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnRight.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnRight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnRight.Location = New System.Drawing.Point(180, 38)
        Me.EnRight.MaxLength = 0
        Me.EnRight.Name = "EnRight"
        Me.EnRight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnRight.Size = New System.Drawing.Size(39, 22)
        Me.EnRight.TabIndex = 4
        '
        'Label29
        '
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(130, 40)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(46, 17)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "Right:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'EnLeft
        '
        Me.EnLeft.AcceptsReturn = True
        Me.EnLeft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnLeft.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnLeft.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnLeft.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnLeft.Location = New System.Drawing.Point(65, 38)
        Me.EnLeft.MaxLength = 0
        Me.EnLeft.Name = "EnLeft"
        Me.EnLeft.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnLeft.Size = New System.Drawing.Size(39, 22)
        Me.EnLeft.TabIndex = 2
        '
        'Label28
        '
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(13, 41)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(46, 17)
        Me.Label28.TabIndex = 1
        Me.Label28.Text = "Left:"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'UltraTabPageControl4
        '
        Me.UltraTabPageControl4.Controls.Add(Me.EnCerner)
        Me.UltraTabPageControl4.Controls.Add(Me.CBCerner)
        Me.UltraTabPageControl4.Controls.Add(Me.EnHL7)
        Me.UltraTabPageControl4.Controls.Add(Me.EnPDFDirectory)
        Me.UltraTabPageControl4.Controls.Add(Me.CBHL7)
        Me.UltraTabPageControl4.Controls.Add(Me.CBSavePDF)
        Me.UltraTabPageControl4.Controls.Add(Me.CBClipboard)
        Me.UltraTabPageControl4.Controls.Add(Me.Label9)
        Me.UltraTabPageControl4.Location = New System.Drawing.Point(2, 34)
        Me.UltraTabPageControl4.Name = "UltraTabPageControl4"
        Me.UltraTabPageControl4.Size = New System.Drawing.Size(1007, 288)
        '
        'EnCerner
        '
        Me.EnCerner.AcceptsReturn = True
        Me.EnCerner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnCerner.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnCerner.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnCerner.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnCerner.Location = New System.Drawing.Point(445, 182)
        Me.EnCerner.MaxLength = 0
        Me.EnCerner.Name = "EnCerner"
        Me.EnCerner.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnCerner.Size = New System.Drawing.Size(424, 22)
        Me.EnCerner.TabIndex = 529
        '
        'CBCerner
        '
        Me.CBCerner.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBCerner.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBCerner.ForeColor = System.Drawing.Color.Black
        Me.CBCerner.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBCerner.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBCerner.Location = New System.Drawing.Point(132, 179)
        Me.CBCerner.Name = "CBCerner"
        Me.CBCerner.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBCerner.Size = New System.Drawing.Size(335, 25)
        Me.CBCerner.TabIndex = 530
        Me.CBCerner.Text = "Generate Cerner PDF to specified directory:"
        '
        'EnHL7
        '
        Me.EnHL7.AcceptsReturn = True
        Me.EnHL7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnHL7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnHL7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnHL7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnHL7.Location = New System.Drawing.Point(445, 151)
        Me.EnHL7.MaxLength = 0
        Me.EnHL7.Name = "EnHL7"
        Me.EnHL7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnHL7.Size = New System.Drawing.Size(424, 22)
        Me.EnHL7.TabIndex = 11
        '
        'EnPDFDirectory
        '
        Me.EnPDFDirectory.AcceptsReturn = True
        Me.EnPDFDirectory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnPDFDirectory.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnPDFDirectory.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnPDFDirectory.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnPDFDirectory.Location = New System.Drawing.Point(591, 120)
        Me.EnPDFDirectory.MaxLength = 0
        Me.EnPDFDirectory.Name = "EnPDFDirectory"
        Me.EnPDFDirectory.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnPDFDirectory.Size = New System.Drawing.Size(299, 22)
        Me.EnPDFDirectory.TabIndex = 9
        '
        'CBHL7
        '
        Me.CBHL7.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBHL7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBHL7.ForeColor = System.Drawing.Color.Black
        Me.CBHL7.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBHL7.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBHL7.Location = New System.Drawing.Point(132, 148)
        Me.CBHL7.Name = "CBHL7"
        Me.CBHL7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBHL7.Size = New System.Drawing.Size(335, 25)
        Me.CBHL7.TabIndex = 528
        Me.CBHL7.Text = "Generate HL7 message to specified directory:"
        '
        'CBSavePDF
        '
        Me.CBSavePDF.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

End Class
