Partial Class FmView
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Appearance15 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance8 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance14 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance9 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance16 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim RasterMagnifyGlass2 As Leadtools.WinForms.RasterMagnifyGlass = New Leadtools.WinForms.RasterMagnifyGlass
        Dim RasterMagnifyGlass3 As Leadtools.WinForms.RasterMagnifyGlass = New Leadtools.WinForms.RasterMagnifyGlass
        Dim RasterMagnifyGlass4 As Leadtools.WinForms.RasterMagnifyGlass = New Leadtools.WinForms.RasterMagnifyGlass
        Dim RasterMagnifyGlass5 As Leadtools.WinForms.RasterMagnifyGlass = New Leadtools.WinForms.RasterMagnifyGlass
        Dim RasterMagnifyGlass6 As Leadtools.WinForms.RasterMagnifyGlass = New Leadtools.WinForms.RasterMagnifyGlass
        Dim RasterMagnifyGlass7 As Leadtools.WinForms.RasterMagnifyGlass = New Leadtools.WinForms.RasterMagnifyGlass
        Dim Appearance10 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance11 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance12 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance13 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance17 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim Appearance18 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmView))
        Dim SpinEditorButton4 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim SpinEditorButton1 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim SpinEditorButton2 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim SpinEditorButton3 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim SpinEditorButton5 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim SpinEditorButton6 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Me.TPLineDrawing = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ExPictureLeft = New Leadtools.WinForms.RasterImageViewer
        Me.ExPicture = New Leadtools.WinForms.RasterImageViewer
        Me.LNoPicture = New System.Windows.Forms.Label
        Me.TPColor = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.ImageD = New Leadtools.WinForms.RasterImageViewer
        Me.ImageC = New Leadtools.WinForms.RasterImageViewer
        Me.ImageB = New Leadtools.WinForms.RasterImageViewer
        Me.ImageA = New Leadtools.WinForms.RasterImageViewer
        Me.LCNoPicture = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PBRemovePyramids = New System.Windows.Forms.Button
        Me.PBPyramids = New System.Windows.Forms.Button
        Me.PBSave = New System.Windows.Forms.Button
        Me.PBRestore = New System.Windows.Forms.Button
        Me.PBCriteria = New System.Windows.Forms.Button
        Me.PBModify = New System.Windows.Forms.Button
        Me.PBCopy = New System.Windows.Forms.Button
        Me.PBDelete = New System.Windows.Forms.Button
        Me.EnUse = New System.Windows.Forms.TextBox
        Me.CmRate = New System.Windows.Forms.ComboBox
        Me.EnEnglishSpecial = New System.Windows.Forms.TextBox
        Me.EnEnglishText = New System.Windows.Forms.TextBox
        Me.CMLanguage = New System.Windows.Forms.ComboBox
        Me.CmTimes = New System.Windows.Forms.ComboBox
        Me.FOptions = New System.Windows.Forms.GroupBox
        Me.CmRepetitions = New System.Windows.Forms.ComboBox
        Me.CmWeight = New System.Windows.Forms.ComboBox
        Me.CmHold = New System.Windows.Forms.ComboBox
        Me.CmRest = New System.Windows.Forms.ComboBox
        Me.PBBack = New System.Windows.Forms.Button
        Me.PBNext = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.LExerciseNumber = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Line1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PBOk = New System.Windows.Forms.Button
        Me.PBCancel = New System.Windows.Forms.Button
        Me.PBHelp = New System.Windows.Forms.Button
        Me.LPyramids1 = New System.Windows.Forms.Label
        Me.LPyramids2 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TBPic = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.EnText = New TXTextControl.TextControl
        Me.EnSpecial = New TXTextControl.TextControl
        Me.CBUse = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.CBRest = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.EnRest = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.CBHold = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.EnHold = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.CBRate = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.EnRate = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.EnRate2 = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.EnSets = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.EnRepetitions = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.TPLineDrawing.SuspendLayout()
        Me.TPColor.SuspendLayout()
        Me.FOptions.SuspendLayout()
        CType(Me.TBPic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TBPic.SuspendLayout()
        CType(Me.CBUse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CBRest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CBHold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CBRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TPLineDrawing
        '
        Me.TPLineDrawing.Controls.Add(Me.ExPictureLeft)
        Me.TPLineDrawing.Controls.Add(Me.ExPicture)
        Me.TPLineDrawing.Controls.Add(Me.LNoPicture)
        Me.TPLineDrawing.Location = New System.Drawing.Point(2, 34)
        Me.TPLineDrawing.Name = "TPLineDrawing"
        Me.TPLineDrawing.Size = New System.Drawing.Size(258, 590)
        '
        'ExPictureLeft
        '
        Me.ExPictureLeft.AnimateFloater = True
        Me.ExPictureLeft.AnimateRegion = True
        Me.ExPictureLeft.AutoDisposeImages = True
        Me.ExPictureLeft.AutoResetScaleFactor = True
        Me.ExPictureLeft.AutoResetScrollPosition = True
        Me.ExPictureLeft.AutoScroll = True
        Me.ExPictureLeft.BindingData = Nothing
        Me.ExPictureLeft.BindingLoadBitsPerPixel = 24
        Me.ExPictureLeft.BindingRasterCodecs = Nothing
        Me.ExPictureLeft.BindingSaveBitsPerPixel = 24
        Me.ExPictureLeft.BindingSaveImageFormat = Leadtools.RasterImageFormat.Jpeg
        Me.ExPictureLeft.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ExPictureLeft.DoubleBuffer = True
        Me.ExPictureLeft.EnableScrollingInterface = False
        Me.ExPictureLeft.EnableTimer = False
        Me.ExPictureLeft.FloaterImage = Nothing
        Me.ExPictureLeft.FloaterPosition = New System.Drawing.Point(0, 0)
        Me.ExPictureLeft.FloaterVisible = True
        Me.ExPictureLeft.FrameColor = System.Drawing.Color.Black
        Me.ExPictureLeft.FrameShadowColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ExPictureLeft.FrameShadowSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ExPictureLeft.FramesIsPartOfImage = True
        Me.ExPictureLeft.FrameSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ExPictureLeft.HorizontalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ExPictureLeft.Image = Nothing
        Me.ExPictureLeft.InteractiveMode = CType(3, Leadtools.WinForms.RasterViewerInteractiveMode)
        Me.ExPictureLeft.InteractiveRegionCombineMode = Leadtools.RasterRegionCombineMode.Set
        Me.ExPictureLeft.InteractiveRegionType = Leadtools.WinForms.RasterViewerInteractiveRegionType.Rectangle
        Me.ExPictureLeft.Location = New System.Drawing.Point(0, 292)
        RasterMagnifyGlass2.Border3DStyle = System.Windows.Forms.Border3DStyle.Raised
        RasterMagnifyGlass2.BorderColor = System.Drawing.Color.Black
        RasterMagnifyGlass2.BorderWidth = 1
        RasterMagnifyGlass2.Crosshair = Leadtools.WinForms.RasterMagnifyGlassCrosshair.Fine
        RasterMagnifyGlass2.CrosshairColor = System.Drawing.Color.Black
        RasterMagnifyGlass2.CrosshairWidth = 1
        RasterMagnifyGlass2.RoundRectangleEllipseSize = New System.Drawing.Size(20, 20)
        RasterMagnifyGlass2.ScaleFactor = 2.0!
        RasterMagnifyGlass2.Shape = CType(2, Leadtools.WinForms.RasterMagnifyGlassShape)
        RasterMagnifyGlass2.Size = New System.Drawing.Size(150, 150)
        Me.ExPictureLeft.MagnifyGlass = RasterMagnifyGlass2
        Me.ExPictureLeft.Name = "ExPictureLeft"
        Me.ExPictureLeft.ScaleFactor = 1
        Me.ExPictureLeft.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ExPictureLeft.Size = New System.Drawing.Size(264, 234)
        Me.ExPictureLeft.SizeMode = CType(1, Leadtools.RasterPaintSizeMode)
        Me.ExPictureLeft.SmallScrollChangeRatio = 20
        Me.ExPictureLeft.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.ExPictureLeft.TabIndex = 60
        Me.ExPictureLeft.Text = "PictureBox1"
        Me.ExPictureLeft.UseDpi = False
        Me.ExPictureLeft.VerticalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ExPictureLeft.Visible = False
        '
        'ExPicture
        '
        Me.ExPicture.AnimateFloater = True
        Me.ExPicture.AnimateRegion = True
        Me.ExPicture.AutoDisposeImages = True
        Me.ExPicture.AutoResetScaleFactor = True
        Me.ExPicture.AutoResetScrollPosition = True
        Me.ExPicture.AutoScroll = True
        Me.ExPicture.BindingData = Nothing
        Me.ExPicture.BindingLoadBitsPerPixel = 24
        Me.ExPicture.BindingRasterCodecs = Nothing
        Me.ExPicture.BindingSaveBitsPerPixel = 24
        Me.ExPicture.BindingSaveImageFormat = Leadtools.RasterImageFormat.Jpeg
        Me.ExPicture.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ExPicture.DoubleBuffer = True
        Me.ExPicture.EnableScrollingInterface = False
        Me.ExPicture.EnableTimer = False
        Me.ExPicture.FloaterImage = Nothing
        Me.ExPicture.FloaterPosition = New System.Drawing.Point(0, 0)
        Me.ExPicture.FloaterVisible = True
        Me.ExPicture.FrameColor = System.Drawing.Color.Black
        Me.ExPicture.FrameShadowColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ExPicture.FrameShadowSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ExPicture.FramesIsPartOfImage = True
        Me.ExPicture.FrameSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ExPicture.HorizontalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ExPicture.Image = Nothing
        Me.ExPicture.InteractiveMode = CType(3, Leadtools.WinForms.RasterViewerInteractiveMode)
        Me.ExPicture.InteractiveRegionCombineMode = Leadtools.RasterRegionCombineMode.Set
        Me.ExPicture.InteractiveRegionType = Leadtools.WinForms.RasterViewerInteractiveRegionType.Rectangle
        Me.ExPicture.Location = New System.Drawing.Point(5, 3)
        RasterMagnifyGlass3.Border3DStyle = System.Windows.Forms.Border3DStyle.Raised
        RasterMagnifyGlass3.BorderColor = System.Drawing.Color.Black
        RasterMagnifyGlass3.BorderWidth = 1
        RasterMagnifyGlass3.Crosshair = Leadtools.WinForms.RasterMagnifyGlassCrosshair.Fine
        RasterMagnifyGlass3.CrosshairColor = System.Drawing.Color.Black
        RasterMagnifyGlass3.CrosshairWidth = 1
        RasterMagnifyGlass3.RoundRectangleEllipseSize = New System.Drawing.Size(20, 20)
        RasterMagnifyGlass3.ScaleFactor = 2.0!
        RasterMagnifyGlass3.Shape = CType(2, Leadtools.WinForms.RasterMagnifyGlassShape)
        RasterMagnifyGlass3.Size = New System.Drawing.Size(150, 150)
        Me.ExPicture.MagnifyGlass = RasterMagnifyGlass3
        Me.ExPicture.Name = "ExPicture"
        Me.ExPicture.ScaleFactor = 1
        Me.ExPicture.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ExPicture.Size = New System.Drawing.Size(264, 234)
        Me.ExPicture.SizeMode = CType(1, Leadtools.RasterPaintSizeMode)
        Me.ExPicture.SmallScrollChangeRatio = 20
        Me.ExPicture.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.ExPicture.TabIndex = 59
        Me.ExPicture.Text = "PictureBox1"
        Me.ExPicture.UseDpi = False
        Me.ExPicture.VerticalAlignMode = Leadtools.RasterPaintAlignMode.Near
        '
        'LNoPicture
        '
        Me.LNoPicture.Cursor = System.Windows.Forms.Cursors.Default
        Me.LNoPicture.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LNoPicture.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LNoPicture.Location = New System.Drawing.Point(19, 100)
        Me.LNoPicture.Name = "LNoPicture"
        Me.LNoPicture.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LNoPicture.Size = New System.Drawing.Size(221, 36)
        Me.LNoPicture.TabIndex = 58
        Me.LNoPicture.Text = "No Picture Found"
        Me.LNoPicture.Visible = False
        '
        'TPColor
        '
        Me.TPColor.AutoScroll = True
        Me.TPColor.Controls.Add(Me.ImageD)
        Me.TPColor.Controls.Add(Me.ImageC)
        Me.TPColor.Controls.Add(Me.ImageB)
        Me.TPColor.Controls.Add(Me.ImageA)
        Me.TPColor.Controls.Add(Me.LCNoPicture)
        Me.TPColor.Location = New System.Drawing.Point(-10000, -10000)
        Me.TPColor.Name = "TPColor"
        Me.TPColor.Size = New System.Drawing.Size(258, 590)
        '
        'ImageD
        '
        Me.ImageD.AnimateFloater = True
        Me.ImageD.AnimateRegion = True
        Me.ImageD.AutoDisposeImages = True
        Me.ImageD.AutoResetScaleFactor = True
        Me.ImageD.AutoResetScrollPosition = True
        Me.ImageD.AutoScroll = True
        Me.ImageD.BindingData = Nothing
        Me.ImageD.BindingLoadBitsPerPixel = 24
        Me.ImageD.BindingRasterCodecs = Nothing
        Me.ImageD.BindingSaveBitsPerPixel = 24
        Me.ImageD.BindingSaveImageFormat = Leadtools.RasterImageFormat.Jpeg
        Me.ImageD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImageD.DoubleBuffer = True
        Me.ImageD.EnableScrollingInterface = False
        Me.ImageD.EnableTimer = False
        Me.ImageD.FloaterImage = Nothing
        Me.ImageD.FloaterPosition = New System.Drawing.Point(0, 0)
        Me.ImageD.FloaterVisible = True
        Me.ImageD.FrameColor = System.Drawing.Color.Black
        Me.ImageD.FrameShadowColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ImageD.FrameShadowSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ImageD.FramesIsPartOfImage = True
        Me.ImageD.FrameSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ImageD.HorizontalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ImageD.Image = Nothing
        Me.ImageD.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None
        Me.ImageD.InteractiveRegionCombineMode = Leadtools.RasterRegionCombineMode.Set
        Me.ImageD.InteractiveRegionType = Leadtools.WinForms.RasterViewerInteractiveRegionType.Rectangle
        Me.ImageD.Location = New System.Drawing.Point(2, 439)
        RasterMagnifyGlass4.Border3DStyle = System.Windows.Forms.Border3DStyle.Raised
        RasterMagnifyGlass4.BorderColor = System.Drawing.Color.Black
        RasterMagnifyGlass4.BorderWidth = 1
        RasterMagnifyGlass4.Crosshair = Leadtools.WinForms.RasterMagnifyGlassCrosshair.Fine
        RasterMagnifyGlass4.CrosshairColor = System.Drawing.Color.Black
        RasterMagnifyGlass4.CrosshairWidth = 1
        RasterMagnifyGlass4.RoundRectangleEllipseSize = New System.Drawing.Size(20, 20)
        RasterMagnifyGlass4.ScaleFactor = 2.0!
        RasterMagnifyGlass4.Shape = CType(2, Leadtools.WinForms.RasterMagnifyGlassShape)
        RasterMagnifyGlass4.Size = New System.Drawing.Size(150, 150)
        Me.ImageD.MagnifyGlass = RasterMagnifyGlass4
        Me.ImageD.Name = "ImageD"
        Me.ImageD.ScaleFactor = 1
        Me.ImageD.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ImageD.Size = New System.Drawing.Size(251, 141)
        Me.ImageD.SizeMode = CType(1, Leadtools.RasterPaintSizeMode)
        Me.ImageD.SmallScrollChangeRatio = 20
        Me.ImageD.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.ImageD.TabIndex = 63
        Me.ImageD.Text = "RasterImageViewer1"
        Me.ImageD.UseDpi = False
        Me.ImageD.VerticalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ImageD.Visible = False
        '
        'ImageC
        '
        Me.ImageC.AnimateFloater = True
        Me.ImageC.AnimateRegion = True
        Me.ImageC.AutoDisposeImages = True
        Me.ImageC.AutoResetScaleFactor = True
        Me.ImageC.AutoResetScrollPosition = True
        Me.ImageC.AutoScroll = True
        Me.ImageC.BindingData = Nothing
        Me.ImageC.BindingLoadBitsPerPixel = 24
        Me.ImageC.BindingRasterCodecs = Nothing
        Me.ImageC.BindingSaveBitsPerPixel = 24
        Me.ImageC.BindingSaveImageFormat = Leadtools.RasterImageFormat.Jpeg
        Me.ImageC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImageC.DoubleBuffer = True
        Me.ImageC.EnableScrollingInterface = False
        Me.ImageC.EnableTimer = False
        Me.ImageC.FloaterImage = Nothing
        Me.ImageC.FloaterPosition = New System.Drawing.Point(0, 0)
        Me.ImageC.FloaterVisible = True
        Me.ImageC.FrameColor = System.Drawing.Color.Black
        Me.ImageC.FrameShadowColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ImageC.FrameShadowSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ImageC.FramesIsPartOfImage = True
        Me.ImageC.FrameSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ImageC.HorizontalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ImageC.Image = Nothing
        Me.ImageC.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None
        Me.ImageC.InteractiveRegionCombineMode = Leadtools.RasterRegionCombineMode.Set
        Me.ImageC.InteractiveRegionType = Leadtools.WinForms.RasterViewerInteractiveRegionType.Rectangle
        Me.ImageC.Location = New System.Drawing.Point(3, 292)
        RasterMagnifyGlass5.Border3DStyle = System.Windows.Forms.Border3DStyle.Raised
        RasterMagnifyGlass5.BorderColor = System.Drawing.Color.Black
        RasterMagnifyGlass5.BorderWidth = 1
        RasterMagnifyGlass5.Crosshair = Leadtools.WinForms.RasterMagnifyGlassCrosshair.Fine
        RasterMagnifyGlass5.CrosshairColor = System.Drawing.Color.Black
        RasterMagnifyGlass5.CrosshairWidth = 1
        RasterMagnifyGlass5.RoundRectangleEllipseSize = New System.Drawing.Size(20, 20)
        RasterMagnifyGlass5.ScaleFactor = 2.0!
        RasterMagnifyGlass5.Shape = CType(2, Leadtools.WinForms.RasterMagnifyGlassShape)
        RasterMagnifyGlass5.Size = New System.Drawing.Size(150, 150)
        Me.ImageC.MagnifyGlass = RasterMagnifyGlass5
        Me.ImageC.Name = "ImageC"
        Me.ImageC.ScaleFactor = 1
        Me.ImageC.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ImageC.Size = New System.Drawing.Size(251, 141)
        Me.ImageC.SizeMode = CType(1, Leadtools.RasterPaintSizeMode)
        Me.ImageC.SmallScrollChangeRatio = 20
        Me.ImageC.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.ImageC.TabIndex = 62
        Me.ImageC.Text = "RasterImageViewer1"
        Me.ImageC.UseDpi = False
        Me.ImageC.VerticalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ImageC.Visible = False
        '
        'ImageB
        '
        Me.ImageB.AnimateFloater = True
        Me.ImageB.AnimateRegion = True
        Me.ImageB.AutoDisposeImages = True
        Me.ImageB.AutoResetScaleFactor = True
        Me.ImageB.AutoResetScrollPosition = True
        Me.ImageB.AutoScroll = True
        Me.ImageB.BindingData = Nothing
        Me.ImageB.BindingLoadBitsPerPixel = 24
        Me.ImageB.BindingRasterCodecs = Nothing
        Me.ImageB.BindingSaveBitsPerPixel = 24
        Me.ImageB.BindingSaveImageFormat = Leadtools.RasterImageFormat.Jpeg
        Me.ImageB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImageB.DoubleBuffer = True
        Me.ImageB.EnableScrollingInterface = False
        Me.ImageB.EnableTimer = False
        Me.ImageB.FloaterImage = Nothing
        Me.ImageB.FloaterPosition = New System.Drawing.Point(0, 0)
        Me.ImageB.FloaterVisible = True
        Me.ImageB.FrameColor = System.Drawing.Color.Black
        Me.ImageB.FrameShadowColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ImageB.FrameShadowSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ImageB.FramesIsPartOfImage = True
        Me.ImageB.FrameSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ImageB.HorizontalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ImageB.Image = Nothing
        Me.ImageB.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None
        Me.ImageB.InteractiveRegionCombineMode = Leadtools.RasterRegionCombineMode.Set
        Me.ImageB.InteractiveRegionType = Leadtools.WinForms.RasterViewerInteractiveRegionType.Rectangle
        Me.ImageB.Location = New System.Drawing.Point(3, 148)
        RasterMagnifyGlass6.Border3DStyle = System.Windows.Forms.Border3DStyle.Raised
        RasterMagnifyGlass6.BorderColor = System.Drawing.Color.Black
        RasterMagnifyGlass6.BorderWidth = 1
        RasterMagnifyGlass6.Crosshair = Leadtools.WinForms.RasterMagnifyGlassCrosshair.Fine
        RasterMagnifyGlass6.CrosshairColor = System.Drawing.Color.Black
        RasterMagnifyGlass6.CrosshairWidth = 1
        RasterMagnifyGlass6.RoundRectangleEllipseSize = New System.Drawing.Size(20, 20)
        RasterMagnifyGlass6.ScaleFactor = 2.0!
        RasterMagnifyGlass6.Shape = CType(2, Leadtools.WinForms.RasterMagnifyGlassShape)
        RasterMagnifyGlass6.Size = New System.Drawing.Size(150, 150)
        Me.ImageB.MagnifyGlass = RasterMagnifyGlass6
        Me.ImageB.Name = "ImageB"
        Me.ImageB.ScaleFactor = 1
        Me.ImageB.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ImageB.Size = New System.Drawing.Size(251, 141)
        Me.ImageB.SizeMode = CType(1, Leadtools.RasterPaintSizeMode)
        Me.ImageB.SmallScrollChangeRatio = 20
        Me.ImageB.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.ImageB.TabIndex = 61
        Me.ImageB.Text = "RasterImageViewer1"
        Me.ImageB.UseDpi = False
        Me.ImageB.VerticalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ImageB.Visible = False
        '
        'ImageA
        '
        Me.ImageA.AnimateFloater = True
        Me.ImageA.AnimateRegion = True
        Me.ImageA.AutoDisposeImages = True
        Me.ImageA.AutoResetScaleFactor = True
        Me.ImageA.AutoResetScrollPosition = True
        Me.ImageA.AutoScroll = True
        Me.ImageA.BindingData = Nothing
        Me.ImageA.BindingLoadBitsPerPixel = 24
        Me.ImageA.BindingRasterCodecs = Nothing
        Me.ImageA.BindingSaveBitsPerPixel = 24
        Me.ImageA.BindingSaveImageFormat = Leadtools.RasterImageFormat.Jpeg
        Me.ImageA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImageA.DoubleBuffer = True
        Me.ImageA.EnableScrollingInterface = False
        Me.ImageA.EnableTimer = False
        Me.ImageA.FloaterImage = Nothing
        Me.ImageA.FloaterPosition = New System.Drawing.Point(0, 0)
        Me.ImageA.FloaterVisible = True
        Me.ImageA.FrameColor = System.Drawing.Color.Black
        Me.ImageA.FrameShadowColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ImageA.FrameShadowSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ImageA.FramesIsPartOfImage = True
        Me.ImageA.FrameSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ImageA.HorizontalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ImageA.Image = Nothing
        Me.ImageA.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None
        Me.ImageA.InteractiveRegionCombineMode = Leadtools.RasterRegionCombineMode.Set
        Me.ImageA.InteractiveRegionType = Leadtools.WinForms.RasterViewerInteractiveRegionType.Rectangle
        Me.ImageA.Location = New System.Drawing.Point(3, 3)
        RasterMagnifyGlass7.Border3DStyle = System.Windows.Forms.Border3DStyle.Raised
        RasterMagnifyGlass7.BorderColor = System.Drawing.Color.Black
        RasterMagnifyGlass7.BorderWidth = 1
        RasterMagnifyGlass7.Crosshair = Leadtools.WinForms.RasterMagnifyGlassCrosshair.Fine
        RasterMagnifyGlass7.CrosshairColor = System.Drawing.Color.Black
        RasterMagnifyGlass7.CrosshairWidth = 1
        RasterMagnifyGlass7.RoundRectangleEllipseSize = New System.Drawing.Size(20, 20)
        RasterMagnifyGlass7.ScaleFactor = 2.0!
        RasterMagnifyGlass7.Shape = CType(2, Leadtools.WinForms.RasterMagnifyGlassShape)
        RasterMagnifyGlass7.Size = New System.Drawing.Size(150, 150)
        Me.ImageA.MagnifyGlass = RasterMagnifyGlass7
        Me.ImageA.Name = "ImageA"
        Me.ImageA.ScaleFactor = 1
        Me.ImageA.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ImageA.Size = New System.Drawing.Size(251, 141)
        Me.ImageA.SizeMode = CType(1, Leadtools.RasterPaintSizeMode)
        Me.ImageA.SmallScrollChangeRatio = 20
        Me.ImageA.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.ImageA.TabIndex = 60
        Me.ImageA.Text = "RasterImageViewer1"
        Me.ImageA.UseDpi = False
        Me.ImageA.VerticalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ImageA.Visible = False
        '
        'LCNoPicture
        '
        Me.LCNoPicture.Cursor = System.Windows.Forms.Cursors.Default
        Me.LCNoPicture.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LCNoPicture.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LCNoPicture.Location = New System.Drawing.Point(9, 109)
        Me.LCNoPicture.Name = "LCNoPicture"
        Me.LCNoPicture.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LCNoPicture.Size = New System.Drawing.Size(245, 36)
        Me.LCNoPicture.TabIndex = 59
        Me.LCNoPicture.Text = "No Pictures Found"
        Me.LCNoPicture.Visible = False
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
        Me.PBRemovePyramids.Location = New System.Drawing.Point(316, 56)
        Me.PBRemovePyramids.Name = "PBRemovePyramids"
        Me.PBRemovePyramids.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBRemovePyramids.Size = New System.Drawing.Size(180, 31)
        Me.PBRemovePyramids.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.PBRemovePyramids, "Remove pyramid settings for the exercise")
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
        Me.PBPyramids.Location = New System.Drawing.Point(156, 56)
        Me.PBPyramids.Name = "PBPyramids"
        Me.PBPyramids.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBPyramids.Size = New System.Drawing.Size(147, 31)
        Me.PBPyramids.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.PBPyramids, "Specify pyramid settings for the exercise")
        Me.PBPyramids.UseVisualStyleBackColor = False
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
        Me.PBSave.Location = New System.Drawing.Point(8, 19)
        Me.PBSave.Name = "PBSave"
        Me.PBSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBSave.Size = New System.Drawing.Size(72, 31)
        Me.PBSave.TabIndex = 1
        Me.PBSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBSave, "Save exercise to disk")
        Me.PBSave.UseVisualStyleBackColor = False
        '
        'PBRestore
        '
        Me.PBRestore.AccessibleDescription = "Restore"
        Me.PBRestore.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBRestore.FlatAppearance.BorderSize = 0
        Me.PBRestore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBRestore.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBRestore.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBRestore.Image = My.Resources.Resources._86x29Restore
        Me.PBRestore.Location = New System.Drawing.Point(89, 19)
        Me.PBRestore.Name = "PBRestore"
        Me.PBRestore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBRestore.Size = New System.Drawing.Size(98, 31)
        Me.PBRestore.TabIndex = 2
        Me.PBRestore.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBRestore, "Restore exercise from disk")
        Me.PBRestore.UseVisualStyleBackColor = False
        '
        'PBCriteria
        '
        Me.PBCriteria.AccessibleDescription = "Modify Criteria"
        Me.PBCriteria.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBCriteria.FlatAppearance.BorderSize = 0
        Me.PBCriteria.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBCriteria.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBCriteria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBCriteria.Image = My.Resources.Resources._114x29ModifyCriteria
        Me.PBCriteria.Location = New System.Drawing.Point(193, 19)
        Me.PBCriteria.Name = "PBCriteria"
        Me.PBCriteria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBCriteria.Size = New System.Drawing.Size(116, 31)
        Me.PBCriteria.TabIndex = 5
        Me.PBCriteria.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBCriteria, "Modify exercise name and search criteria")
        Me.PBCriteria.UseVisualStyleBackColor = False
        '
        'PBModify
        '
        Me.PBModify.AccessibleDescription = "Modify Picture"
        Me.PBModify.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBModify.FlatAppearance.BorderSize = 0
        Me.PBModify.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBModify.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBModify.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBModify.Image = My.Resources.Resources._114x29ModifyPicture
        Me.PBModify.Location = New System.Drawing.Point(315, 19)
        Me.PBModify.Name = "PBModify"
        Me.PBModify.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBModify.Size = New System.Drawing.Size(116, 31)
        Me.PBModify.TabIndex = 6
        Me.PBModify.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBModify, "Modify exercise picture")
        Me.PBModify.UseVisualStyleBackColor = False
        '
        'PBCopy
        '
        Me.PBCopy.AccessibleDescription = "Copy"
        Me.PBCopy.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBCopy.FlatAppearance.BorderSize = 0
        Me.PBCopy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBCopy.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBCopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBCopy.Image = My.Resources.Resources._79x29Copy
        Me.PBCopy.Location = New System.Drawing.Point(437, 19)
        Me.PBCopy.Name = "PBCopy"
        Me.PBCopy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBCopy.Size = New System.Drawing.Size(81, 31)
        Me.PBCopy.TabIndex = 7
        Me.PBCopy.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBCopy, "Copy exercise")
        Me.PBCopy.UseVisualStyleBackColor = False
        '
        'PBDelete
        '
        Me.PBDelete.AccessibleDescription = "Delete"
        Me.PBDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBDelete.FlatAppearance.BorderSize = 0
        Me.PBDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBDelete.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBDelete.Image = My.Resources.Resources._89x29Delete
        Me.PBDelete.Location = New System.Drawing.Point(524, 19)
        Me.PBDelete.Name = "PBDelete"
        Me.PBDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBDelete.Size = New System.Drawing.Size(91, 31)
        Me.PBDelete.TabIndex = 8
        Me.PBDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBDelete, "Delete exercise")
        Me.PBDelete.UseVisualStyleBackColor = False
        '
        'EnUse
        '
        Me.EnUse.AcceptsReturn = True
        Me.EnUse.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnUse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnUse.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnUse.Location = New System.Drawing.Point(339, 28)
        Me.EnUse.MaxLength = 0
        Me.EnUse.Name = "EnUse"
        Me.EnUse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnUse.Size = New System.Drawing.Size(114, 22)
        Me.EnUse.TabIndex = 2
        '
        'CmRate
        '
        Me.CmRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmRate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmRate.Location = New System.Drawing.Point(588, 125)
        Me.CmRate.Name = "CmRate"
        Me.CmRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmRate.Size = New System.Drawing.Size(211, 24)
        Me.CmRate.TabIndex = 13
        '
        'EnEnglishSpecial
        '
        Me.EnEnglishSpecial.AcceptsReturn = True
        Me.EnEnglishSpecial.AccessibleName = "English Special Instructions"
        Me.EnEnglishSpecial.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnEnglishSpecial.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnEnglishSpecial.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnEnglishSpecial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnEnglishSpecial.Location = New System.Drawing.Point(343, 329)
        Me.EnEnglishSpecial.MaxLength = 0
        Me.EnEnglishSpecial.Multiline = True
        Me.EnEnglishSpecial.Name = "EnEnglishSpecial"
        Me.EnEnglishSpecial.ReadOnly = True
        Me.EnEnglishSpecial.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnEnglishSpecial.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.EnEnglishSpecial.Size = New System.Drawing.Size(653, 54)
        Me.EnEnglishSpecial.TabIndex = 16
        '
        'EnEnglishText
        '
        Me.EnEnglishText.AcceptsReturn = True
        Me.EnEnglishText.AccessibleName = "English Text"
        Me.EnEnglishText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnEnglishText.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnEnglishText.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnEnglishText.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnEnglishText.Location = New System.Drawing.Point(343, 172)
        Me.EnEnglishText.MaxLength = 0
        Me.EnEnglishText.Multiline = True
        Me.EnEnglishText.Name = "EnEnglishText"
        Me.EnEnglishText.ReadOnly = True
        Me.EnEnglishText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnEnglishText.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.EnEnglishText.Size = New System.Drawing.Size(653, 75)
        Me.EnEnglishText.TabIndex = 14
        '
        'CMLanguage
        '
        Me.CMLanguage.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMLanguage.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMLanguage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CMLanguage.Location = New System.Drawing.Point(781, 32)
        Me.CMLanguage.Name = "CMLanguage"
        Me.CMLanguage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMLanguage.Size = New System.Drawing.Size(152, 24)
        Me.CMLanguage.TabIndex = 0
        '
        'CmTimes
        '
        Me.CmTimes.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmTimes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmTimes.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmTimes.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmTimes.Location = New System.Drawing.Point(698, 451)
        Me.CmTimes.Name = "CmTimes"
        Me.CmTimes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmTimes.Size = New System.Drawing.Size(253, 24)
        Me.CmTimes.TabIndex = 21
        '
        'FOptions
        '
        Me.FOptions.Controls.Add(Me.PBRemovePyramids)
        Me.FOptions.Controls.Add(Me.PBPyramids)
        Me.FOptions.Controls.Add(Me.PBSave)
        Me.FOptions.Controls.Add(Me.PBRestore)
        Me.FOptions.Controls.Add(Me.PBCriteria)
        Me.FOptions.Controls.Add(Me.PBModify)
        Me.FOptions.Controls.Add(Me.PBCopy)
        Me.FOptions.Controls.Add(Me.PBDelete)
        Me.FOptions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FOptions.Location = New System.Drawing.Point(321, 486)
        Me.FOptions.Name = "FOptions"
        Me.FOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FOptions.Size = New System.Drawing.Size(630, 98)
        Me.FOptions.TabIndex = 22
        Me.FOptions.TabStop = False
        Me.FOptions.Text = "Exercise Options:"
        '
        'CmRepetitions
        '
        Me.CmRepetitions.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmRepetitions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmRepetitions.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmRepetitions.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmRepetitions.Location = New System.Drawing.Point(528, 451)
        Me.CmRepetitions.Name = "CmRepetitions"
        Me.CmRepetitions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmRepetitions.Size = New System.Drawing.Size(164, 24)
        Me.CmRepetitions.TabIndex = 20
        '
        'CmWeight
        '
        Me.CmWeight.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmWeight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmWeight.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmWeight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmWeight.Location = New System.Drawing.Point(459, 28)
        Me.CmWeight.Name = "CmWeight"
        Me.CmWeight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmWeight.Size = New System.Drawing.Size(200, 24)
        Me.CmWeight.TabIndex = 3
        '
        'CmHold
        '
        Me.CmHold.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmHold.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmHold.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmHold.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmHold.Location = New System.Drawing.Point(492, 95)
        Me.CmHold.Name = "CmHold"
        Me.CmHold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmHold.Size = New System.Drawing.Size(167, 24)
        Me.CmHold.TabIndex = 9
        '
        'CmRest
        '
        Me.CmRest.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmRest.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmRest.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmRest.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmRest.Location = New System.Drawing.Point(423, 58)
        Me.CmRest.Name = "CmRest"
        Me.CmRest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmRest.Size = New System.Drawing.Size(174, 24)
        Me.CmRest.TabIndex = 6
        '
        'PBBack
        '
        Me.PBBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBBack.FlatAppearance.BorderSize = 0
        Me.PBBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBBack.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBBack.Image = My.Resources.Resources._69x29Back
        Me.PBBack.Location = New System.Drawing.Point(287, 590)
        Me.PBBack.Name = "PBBack"
        Me.PBBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBBack.Size = New System.Drawing.Size(71, 31)
        Me.PBBack.TabIndex = 23
        Me.PBBack.UseVisualStyleBackColor = False
        Me.PBBack.Visible = False
        '
        'PBNext
        '
        Me.PBNext.AccessibleDescription = "Next"
        Me.PBNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBNext.FlatAppearance.BorderSize = 0
        Me.PBNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBNext.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBNext.Image = My.Resources.Resources._69x29Next
        Me.PBNext.Location = New System.Drawing.Point(364, 590)
        Me.PBNext.Name = "PBNext"
        Me.PBNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBNext.Size = New System.Drawing.Size(71, 31)
        Me.PBNext.TabIndex = 24
        Me.PBNext.UseVisualStyleBackColor = False
        Me.PBNext.Visible = False
        '
        'Label6
        '
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(262, 173)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(68, 37)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "Exercise Text:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(433, 126)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(93, 18)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "rep(s) every"
        '
        'LExerciseNumber
        '
        Me.LExerciseNumber.Cursor = System.Windows.Forms.Cursors.Default
        Me.LExerciseNumber.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LExerciseNumber.ForeColor = System.Drawing.Color.Black
        Me.LExerciseNumber.Location = New System.Drawing.Point(907, 5)
        Me.LExerciseNumber.Name = "LExerciseNumber"
        Me.LExerciseNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LExerciseNumber.Size = New System.Drawing.Size(89, 17)
        Me.LExerciseNumber.TabIndex = 36
        Me.LExerciseNumber.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(690, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(85, 20)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Language:"
        '
        'Line1
        '
        Me.Line1.BackColor = System.Drawing.SystemColors.WindowText
        Me.Line1.Location = New System.Drawing.Point(340, 49)
        Me.Line1.Name = "Line1"
        Me.Line1.Size = New System.Drawing.Size(110, 2)
        Me.Line1.TabIndex = 51
        '
        'Label8
        '
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(599, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(93, 22)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "between sets."
        '
        'Label3
        '
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(396, 454)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(57, 15)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "set(s) of"
        '
        'Label2
        '
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(268, 454)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(62, 15)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Perform"
        '
        'Label1
        '
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(262, 326)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(91, 44)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Special Instructions:"
        '
        'PBOk
        '
        Me.PBOk.AccessibleDescription = "Ok"
        Me.PBOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBOk.FlatAppearance.BorderSize = 0
        Me.PBOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBOk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBOk.Image = My.Resources.Resources._68x29Ok
        Me.PBOk.Location = New System.Drawing.Point(528, 590)
        Me.PBOk.Name = "PBOk"
        Me.PBOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBOk.Size = New System.Drawing.Size(70, 31)
        Me.PBOk.TabIndex = 25
        Me.PBOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBOk.UseVisualStyleBackColor = False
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
        Me.PBCancel.Location = New System.Drawing.Point(608, 590)
        Me.PBCancel.Name = "PBCancel"
        Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBCancel.Size = New System.Drawing.Size(84, 31)
        Me.PBCancel.TabIndex = 26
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
        Me.PBHelp.Location = New System.Drawing.Point(702, 590)
        Me.PBHelp.Name = "PBHelp"
        Me.PBHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBHelp.Size = New System.Drawing.Size(69, 31)
        Me.PBHelp.TabIndex = 27
        Me.PBHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBHelp.UseVisualStyleBackColor = False
        '
        'LPyramids1
        '
        Me.LPyramids1.Cursor = System.Windows.Forms.Cursors.Default
        Me.LPyramids1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LPyramids1.ForeColor = System.Drawing.Color.Black
        Me.LPyramids1.Location = New System.Drawing.Point(336, 453)
        Me.LPyramids1.Name = "LPyramids1"
        Me.LPyramids1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LPyramids1.Size = New System.Drawing.Size(66, 15)
        Me.LPyramids1.TabIndex = 148
        Me.LPyramids1.Text = "Pyramids"
        Me.LPyramids1.Visible = False
        '
        'LPyramids2
        '
        Me.LPyramids2.Cursor = System.Windows.Forms.Cursors.Default
        Me.LPyramids2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LPyramids2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LPyramids2.Location = New System.Drawing.Point(456, 454)
        Me.LPyramids2.Name = "LPyramids2"
        Me.LPyramids2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LPyramids2.Size = New System.Drawing.Size(66, 15)
        Me.LPyramids2.TabIndex = 149
        Me.LPyramids2.Text = "Pyramids"
        Me.LPyramids2.Visible = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(327, 171)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(10, 12)
        Me.Label7.TabIndex = 150
        Me.Label7.Text = "*"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(957, 447)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(10, 12)
        Me.Label9.TabIndex = 151
        Me.Label9.Text = "*"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(895, 609)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(12, 12)
        Me.Label10.TabIndex = 152
        Me.Label10.Text = "*"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(907, 607)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 16)
        Me.Label11.TabIndex = 153
        Me.Label11.Text = "= Required"
        '
        'TBPic
        '
        Appearance15.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(70, Byte), Integer))
        Appearance15.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        Appearance15.BackGradientStyle = CType(2, Infragistics.Win.GradientStyle)
        Appearance15.ForeColor = System.Drawing.Color.White
        Me.TBPic.ActiveTabAppearance = Appearance15
        Appearance8.BackColor = System.Drawing.Color.FromArgb(CType(CType(71, Byte), Integer), CType(CType(174, Byte), Integer), CType(CType(214, Byte), Integer))
        Appearance8.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(53, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(171, Byte), Integer))
        Appearance8.BackGradientStyle = CType(2, Infragistics.Win.GradientStyle)
        Appearance8.ForeColor = System.Drawing.Color.White
        Me.TBPic.Appearance = Appearance8
        Appearance14.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Appearance14.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TBPic.ClientAreaAppearance = Appearance14
        Me.TBPic.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.TBPic.Controls.Add(Me.TPLineDrawing)
        Me.TBPic.Controls.Add(Me.TPColor)
        Me.TBPic.Location = New System.Drawing.Point(0, 0)
        Me.TBPic.Name = "TBPic"
        Appearance9.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Appearance9.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TBPic.SelectedTabAppearance = Appearance9
        Me.TBPic.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.TBPic.Size = New System.Drawing.Size(262, 626)
        Appearance16.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Appearance16.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.TBPic.TabHeaderAreaAppearance = Appearance16
        Me.TBPic.TabIndex = 156
        UltraTab1.TabPage = Me.TPLineDrawing
        UltraTab1.Text = "Line Drawing"
        UltraTab2.TabPage = Me.TPColor
        UltraTab2.Text = "Color Photos"
        Me.TBPic.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2})
        Me.TBPic.TabSize = New System.Drawing.Size(0, 30)
        Me.TBPic.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(258, 590)
        '
        'EnText
        '
        Me.EnText.BorderStyle = CType(2, TXTextControl.BorderStyle)
        Me.EnText.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.EnText.IsSpellCheckingEnabled = True
        Me.EnText.Location = New System.Drawing.Point(343, 253)
        Me.EnText.Name = "EnText"
        Me.EnText.Size = New System.Drawing.Size(653, 70)
        Me.EnText.TabIndex = 157
        Me.EnText.ViewMode = CType(512, TXTextControl.ViewMode)
        '
        'EnSpecial
        '
        Me.EnSpecial.BorderStyle = CType(2, TXTextControl.BorderStyle)
        Me.EnSpecial.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.EnSpecial.IsSpellCheckingEnabled = True
        Me.EnSpecial.Location = New System.Drawing.Point(343, 389)
        Me.EnSpecial.Name = "EnSpecial"
        Me.EnSpecial.Size = New System.Drawing.Size(653, 55)
        Me.EnSpecial.TabIndex = 158
        Me.EnSpecial.ViewMode = CType(512, TXTextControl.ViewMode)
        '
        'CBUse
        '
        Me.CBUse.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBUse.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBUse.ForeColor = System.Drawing.Color.Black
        Me.CBUse.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBUse.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBUse.Location = New System.Drawing.Point(287, 29)
        Me.CBUse.Name = "CBUse"
        Me.CBUse.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBUse.Size = New System.Drawing.Size(57, 25)
        Me.CBUse.TabIndex = 527
        Me.CBUse.Text = "Use"
        '
        'CBRest
        '
        Me.CBRest.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBRest.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBRest.ForeColor = System.Drawing.Color.Black
        Me.CBRest.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBRest.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBRest.Location = New System.Drawing.Point(287, 60)
        Me.CBRest.Name = "CBRest"
        Me.CBRest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBRest.Size = New System.Drawing.Size(57, 25)
        Me.CBRest.TabIndex = 528
        Me.CBRest.Text = "Rest"
        '
        'EnRest
        '
        Appearance10.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance10.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton4.Appearance = Appearance10
        Me.EnRest.ButtonsRight.Add(SpinEditorButton4)
        Me.EnRest.Location = New System.Drawing.Point(350, 61)
        Me.EnRest.Name = "EnRest"
        Me.EnRest.Size = New System.Drawing.Size(63, 21)
        Me.EnRest.TabIndex = 532
        Me.EnRest.UseAppStyling = False
        Me.EnRest.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnRest.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnRest.Value = "1"
        '
        'CBHold
        '
        Me.CBHold.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBHold.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBHold.ForeColor = System.Drawing.Color.Black
        Me.CBHold.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBHold.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBHold.Location = New System.Drawing.Point(287, 91)
        Me.CBHold.Name = "CBHold"
        Me.CBHold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBHold.Size = New System.Drawing.Size(144, 25)
        Me.CBHold.TabIndex = 533
        Me.CBHold.Text = "Hold exercise for"
        '
        'EnHold
        '
        Appearance11.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance11.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton1.Appearance = Appearance11
        Me.EnHold.ButtonsRight.Add(SpinEditorButton1)
        Me.EnHold.Location = New System.Drawing.Point(423, 95)
        Me.EnHold.Name = "EnHold"
        Me.EnHold.Size = New System.Drawing.Size(63, 21)
        Me.EnHold.TabIndex = 534
        Me.EnHold.UseAppStyling = False
        Me.EnHold.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnHold.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnHold.Value = "1"
        '
        'CBRate
        '
        Me.CBRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBRate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBRate.ForeColor = System.Drawing.Color.Black
        Me.CBRate.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBRate.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBRate.Location = New System.Drawing.Point(287, 122)
        Me.CBRate.Name = "CBRate"
        Me.CBRate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBRate.Size = New System.Drawing.Size(79, 25)
        Me.CBRate.TabIndex = 535
        Me.CBRate.Text = "Perform"
        '
        'EnRate
        '
        Appearance12.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance12.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton2.Appearance = Appearance12
        Me.EnRate.ButtonsRight.Add(SpinEditorButton2)
        Me.EnRate.Location = New System.Drawing.Point(364, 126)
        Me.EnRate.Name = "EnRate"
        Me.EnRate.Size = New System.Drawing.Size(63, 21)
        Me.EnRate.TabIndex = 536
        Me.EnRate.UseAppStyling = False
        Me.EnRate.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnRate.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnRate.Value = "1"
        '
        'EnRate2
        '
        Appearance13.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance13.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton3.Appearance = Appearance13
        Me.EnRate2.ButtonsRight.Add(SpinEditorButton3)
        Me.EnRate2.Location = New System.Drawing.Point(519, 126)
        Me.EnRate2.Name = "EnRate2"
        Me.EnRate2.Size = New System.Drawing.Size(63, 21)
        Me.EnRate2.TabIndex = 537
        Me.EnRate2.UseAppStyling = False
        Me.EnRate2.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnRate2.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnRate2.Value = "1"
        '
        'EnSets
        '
        Appearance17.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance17.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton5.Appearance = Appearance17
        Me.EnSets.ButtonsRight.Add(SpinEditorButton5)
        Me.EnSets.Location = New System.Drawing.Point(325, 451)
        Me.EnSets.Name = "EnSets"
        Me.EnSets.Size = New System.Drawing.Size(63, 21)
        Me.EnSets.TabIndex = 538
        Me.EnSets.UseAppStyling = False
        Me.EnSets.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnSets.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnSets.Value = "1"
        '
        'EnRepetitions
        '
        Appearance18.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance18.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton6.Appearance = Appearance18
        Me.EnRepetitions.ButtonsRight.Add(SpinEditorButton6)
        Me.EnRepetitions.Location = New System.Drawing.Point(459, 453)
        Me.EnRepetitions.Name = "EnRepetitions"
        Me.EnRepetitions.Size = New System.Drawing.Size(63, 21)
        Me.EnRepetitions.TabIndex = 539
        Me.EnRepetitions.UseAppStyling = False
        Me.EnRepetitions.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnRepetitions.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnRepetitions.Value = "1"
        '
        'FmView
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBCancel
        Me.ClientSize = New System.Drawing.Size(1004, 625)
        Me.Controls.Add(Me.EnRepetitions)
        Me.Controls.Add(Me.EnSets)
        Me.Controls.Add(Me.EnRate2)
        Me.Controls.Add(Me.EnRate)
        Me.Controls.Add(Me.CBRate)
        Me.Controls.Add(Me.EnHold)
        Me.Controls.Add(Me.CBHold)
        Me.Controls.Add(Me.EnRest)
        Me.Controls.Add(Me.CBRest)
        Me.Controls.Add(Me.FOptions)
        Me.Controls.Add(Me.EnSpecial)
        Me.Controls.Add(Me.EnText)
        Me.Controls.Add(Me.TBPic)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.PBHelp)
        Me.Controls.Add(Me.PBCancel)
        Me.Controls.Add(Me.PBOk)
        Me.Controls.Add(Me.EnUse)
        Me.Controls.Add(Me.CmRate)
        Me.Controls.Add(Me.EnEnglishSpecial)
        Me.Controls.Add(Me.EnEnglishText)
        Me.Controls.Add(Me.CMLanguage)
        Me.Controls.Add(Me.CmTimes)
        Me.Controls.Add(Me.CmRepetitions)
        Me.Controls.Add(Me.CmWeight)
        Me.Controls.Add(Me.CmHold)
        Me.Controls.Add(Me.CmRest)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LExerciseNumber)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Line1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LPyramids2)
        Me.Controls.Add(Me.LPyramids1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.PBBack)
        Me.Controls.Add(Me.PBNext)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.CBUse)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(143, 141)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmView"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TPLineDrawing.ResumeLayout(False)
        Me.TPColor.ResumeLayout(False)
        Me.FOptions.ResumeLayout(False)
        CType(Me.TBPic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TBPic.ResumeLayout(False)
        CType(Me.CBUse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBRest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBHold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
