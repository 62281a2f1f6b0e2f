Partial Class FmAddPic
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmAddPic))
        Dim RasterMagnifyGlass1 As Leadtools.WinForms.RasterMagnifyGlass = New Leadtools.WinForms.RasterMagnifyGlass
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim RasterMagnifyGlass2 As Leadtools.WinForms.RasterMagnifyGlass = New Leadtools.WinForms.RasterMagnifyGlass
        Dim RasterMagnifyGlass3 As Leadtools.WinForms.RasterMagnifyGlass = New Leadtools.WinForms.RasterMagnifyGlass
        Dim RasterMagnifyGlass4 As Leadtools.WinForms.RasterMagnifyGlass = New Leadtools.WinForms.RasterMagnifyGlass
        Dim RasterMagnifyGlass5 As Leadtools.WinForms.RasterMagnifyGlass = New Leadtools.WinForms.RasterMagnifyGlass
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PBLoad = New System.Windows.Forms.Button
        Me.PBNew = New System.Windows.Forms.Button
        Me.PBRestore = New System.Windows.Forms.Button
        Me.PBSave = New System.Windows.Forms.Button
        Me.PBLoad1 = New System.Windows.Forms.Button
        Me.PBLoad2 = New System.Windows.Forms.Button
        Me.CMStock = New System.Windows.Forms.ComboBox
        Me.PBLoad3 = New System.Windows.Forms.Button
        Me.PBLoad4 = New System.Windows.Forms.Button
        Me.PBDelete1 = New System.Windows.Forms.Button
        Me.PBDelete2 = New System.Windows.Forms.Button
        Me.PBDelete3 = New System.Windows.Forms.Button
        Me.PBDelete4 = New System.Windows.Forms.Button
        Me.FOptions = New System.Windows.Forms.GroupBox
        Me.PBBack = New System.Windows.Forms.Button
        Me.LExerciseCounter = New System.Windows.Forms.Label
        Me.ExPicture = New Leadtools.WinForms.RasterImageViewer
        Me.PBOk = New System.Windows.Forms.Button
        Me.PBCancel = New System.Windows.Forms.Button
        Me.PBHelp = New System.Windows.Forms.Button
        Me.TBTools = New System.Windows.Forms.ToolBar
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.PBPicSquare = New System.Windows.Forms.ToolBarButton
        Me.PBPicVert = New System.Windows.Forms.ToolBarButton
        Me.PBPicHorz = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.PBBlack = New System.Windows.Forms.ToolBarButton
        Me.PBWhite = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.PBNormal = New System.Windows.Forms.ToolBarButton
        Me.PBBand = New System.Windows.Forms.ToolBarButton
        Me.PBPoint = New System.Windows.Forms.ToolBarButton
        Me.PBLine = New System.Windows.Forms.ToolBarButton
        Me.PBSquare = New System.Windows.Forms.ToolBarButton
        Me.PBCircle = New System.Windows.Forms.ToolBarButton
        Me.PBText = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton14 = New System.Windows.Forms.ToolBarButton
        Me.PBPoint1 = New System.Windows.Forms.ToolBarButton
        Me.PBPoint2 = New System.Windows.Forms.ToolBarButton
        Me.PBPoint3 = New System.Windows.Forms.ToolBarButton
        Me.PBPoint4 = New System.Windows.Forms.ToolBarButton
        Me.PBPoint5 = New System.Windows.Forms.ToolBarButton
        Me.PBPoint6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton21 = New System.Windows.Forms.ToolBarButton
        Me.PBFlip = New System.Windows.Forms.ToolBarButton
        Me.ImList = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuFloat = New System.Windows.Forms.ContextMenu
        Me.ABPaste = New System.Windows.Forms.MenuItem
        Me.ABRemove = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.ABRotate = New System.Windows.Forms.MenuItem
        Me.ABVertical = New System.Windows.Forms.MenuItem
        Me.ABHorizontal = New System.Windows.Forms.MenuItem
        Me.MenuItem7 = New System.Windows.Forms.MenuItem
        Me.ABSave = New System.Windows.Forms.MenuItem
        Me.MenuFloat2 = New System.Windows.Forms.ContextMenu
        Me.ABCut = New System.Windows.Forms.MenuItem
        Me.ABCopy = New System.Windows.Forms.MenuItem
        Me.ABPaste2 = New System.Windows.Forms.MenuItem
        Me.ABDelete = New System.Windows.Forms.MenuItem
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.RBPicture = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.ExColor1 = New Leadtools.WinForms.RasterImageViewer
        Me.ExColor2 = New Leadtools.WinForms.RasterImageViewer
        Me.LPic1 = New System.Windows.Forms.Label
        Me.LPic2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.ExColor3 = New Leadtools.WinForms.RasterImageViewer
        Me.LPic3 = New System.Windows.Forms.Label
        Me.LPic4 = New System.Windows.Forms.Label
        Me.ExColor4 = New Leadtools.WinForms.RasterImageViewer
        Me.FOptions.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.RBPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PBLoad
        '
        Me.PBLoad.AccessibleDescription = "Load Picture"
        Me.PBLoad.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBLoad.FlatAppearance.BorderSize = 0
        Me.PBLoad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBLoad.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBLoad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBLoad.Image = My.Resources.Resources._101x29LoadPicture
        Me.PBLoad.Location = New System.Drawing.Point(293, 22)
        Me.PBLoad.Name = "PBLoad"
        Me.PBLoad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBLoad.Size = New System.Drawing.Size(103, 31)
        Me.PBLoad.TabIndex = 8
        Me.PBLoad.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBLoad, "Load picture from disk")
        Me.PBLoad.UseVisualStyleBackColor = False
        '
        'PBNew
        '
        Me.PBNew.AccessibleDescription = "New Picture"
        Me.PBNew.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBNew.FlatAppearance.BorderSize = 0
        Me.PBNew.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBNew.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBNew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBNew.Image = My.Resources.Resources._97x29NewPicture
        Me.PBNew.Location = New System.Drawing.Point(189, 22)
        Me.PBNew.Name = "PBNew"
        Me.PBNew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBNew.Size = New System.Drawing.Size(99, 31)
        Me.PBNew.TabIndex = 7
        Me.PBNew.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBNew, "Add new picture")
        Me.PBNew.UseVisualStyleBackColor = False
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
        Me.PBRestore.Location = New System.Drawing.Point(86, 22)
        Me.PBRestore.Name = "PBRestore"
        Me.PBRestore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBRestore.Size = New System.Drawing.Size(98, 31)
        Me.PBRestore.TabIndex = 6
        Me.PBRestore.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBRestore, "Restore picture from disk")
        Me.PBRestore.UseVisualStyleBackColor = False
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
        Me.PBSave.Location = New System.Drawing.Point(9, 22)
        Me.PBSave.Name = "PBSave"
        Me.PBSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBSave.Size = New System.Drawing.Size(72, 31)
        Me.PBSave.TabIndex = 5
        Me.PBSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBSave, "Save picture to disk")
        Me.PBSave.UseVisualStyleBackColor = False
        '
        'PBLoad1
        '
        Me.PBLoad1.AccessibleDescription = "Load Picture"
        Me.PBLoad1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBLoad1.FlatAppearance.BorderSize = 0
        Me.PBLoad1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBLoad1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBLoad1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBLoad1.Image = CType(resources.GetObject("PBLoad1.Image"), System.Drawing.Image)
        Me.PBLoad1.Location = New System.Drawing.Point(53, 221)
        Me.PBLoad1.Name = "PBLoad1"
        Me.PBLoad1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBLoad1.Size = New System.Drawing.Size(104, 31)
        Me.PBLoad1.TabIndex = 2
        Me.PBLoad1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBLoad1, "Load picture from disk")
        Me.PBLoad1.UseVisualStyleBackColor = False
        Me.PBLoad1.Visible = False
        '
        'PBLoad2
        '
        Me.PBLoad2.AccessibleDescription = "Load Picture"
        Me.PBLoad2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBLoad2.FlatAppearance.BorderSize = 0
        Me.PBLoad2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBLoad2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBLoad2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBLoad2.Image = CType(resources.GetObject("PBLoad2.Image"), System.Drawing.Image)
        Me.PBLoad2.Location = New System.Drawing.Point(370, 221)
        Me.PBLoad2.Name = "PBLoad2"
        Me.PBLoad2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBLoad2.Size = New System.Drawing.Size(104, 31)
        Me.PBLoad2.TabIndex = 3
        Me.PBLoad2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBLoad2, "Load picture from disk")
        Me.PBLoad2.UseVisualStyleBackColor = False
        Me.PBLoad2.Visible = False
        '
        'CMStock
        '
        Me.CMStock.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CMStock.Location = New System.Drawing.Point(484, 3)
        Me.CMStock.Name = "CMStock"
        Me.CMStock.Size = New System.Drawing.Size(102, 22)
        Me.CMStock.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.CMStock, "Add stock object")
        '
        'PBLoad3
        '
        Me.PBLoad3.AccessibleDescription = "Load Picture"
        Me.PBLoad3.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBLoad3.FlatAppearance.BorderSize = 0
        Me.PBLoad3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBLoad3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBLoad3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBLoad3.Image = CType(resources.GetObject("PBLoad3.Image"), System.Drawing.Image)
        Me.PBLoad3.Location = New System.Drawing.Point(53, 462)
        Me.PBLoad3.Name = "PBLoad3"
        Me.PBLoad3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBLoad3.Size = New System.Drawing.Size(104, 31)
        Me.PBLoad3.TabIndex = 519
        Me.PBLoad3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBLoad3, "Load picture from disk")
        Me.PBLoad3.UseVisualStyleBackColor = False
        Me.PBLoad3.Visible = False
        '
        'PBLoad4
        '
        Me.PBLoad4.AccessibleDescription = "Load Picture"
        Me.PBLoad4.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBLoad4.FlatAppearance.BorderSize = 0
        Me.PBLoad4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBLoad4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBLoad4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBLoad4.Image = CType(resources.GetObject("PBLoad4.Image"), System.Drawing.Image)
        Me.PBLoad4.Location = New System.Drawing.Point(370, 462)
        Me.PBLoad4.Name = "PBLoad4"
        Me.PBLoad4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBLoad4.Size = New System.Drawing.Size(104, 31)
        Me.PBLoad4.TabIndex = 522
        Me.PBLoad4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBLoad4, "Load picture from disk")
        Me.PBLoad4.UseVisualStyleBackColor = False
        Me.PBLoad4.Visible = False
        '
        'PBDelete1
        '
        Me.PBDelete1.AccessibleDescription = "Delete Picture"
        Me.PBDelete1.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBDelete1.FlatAppearance.BorderSize = 0
        Me.PBDelete1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBDelete1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBDelete1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBDelete1.Image = CType(resources.GetObject("PBDelete1.Image"), System.Drawing.Image)
        Me.PBDelete1.Location = New System.Drawing.Point(163, 221)
        Me.PBDelete1.Name = "PBDelete1"
        Me.PBDelete1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBDelete1.Size = New System.Drawing.Size(91, 31)
        Me.PBDelete1.TabIndex = 524
        Me.PBDelete1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBDelete1, "Load picture from disk")
        Me.PBDelete1.UseVisualStyleBackColor = False
        Me.PBDelete1.Visible = False
        '
        'PBDelete2
        '
        Me.PBDelete2.AccessibleDescription = "Delete Picture"
        Me.PBDelete2.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBDelete2.FlatAppearance.BorderSize = 0
        Me.PBDelete2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBDelete2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBDelete2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBDelete2.Image = CType(resources.GetObject("PBDelete2.Image"), System.Drawing.Image)
        Me.PBDelete2.Location = New System.Drawing.Point(480, 221)
        Me.PBDelete2.Name = "PBDelete2"
        Me.PBDelete2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBDelete2.Size = New System.Drawing.Size(91, 31)
        Me.PBDelete2.TabIndex = 525
        Me.PBDelete2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBDelete2, "Load picture from disk")
        Me.PBDelete2.UseVisualStyleBackColor = False
        Me.PBDelete2.Visible = False
        '
        'PBDelete3
        '
        Me.PBDelete3.AccessibleDescription = "Delete Picture"
        Me.PBDelete3.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBDelete3.FlatAppearance.BorderSize = 0
        Me.PBDelete3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBDelete3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBDelete3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBDelete3.Image = CType(resources.GetObject("PBDelete3.Image"), System.Drawing.Image)
        Me.PBDelete3.Location = New System.Drawing.Point(163, 462)
        Me.PBDelete3.Name = "PBDelete3"
        Me.PBDelete3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBDelete3.Size = New System.Drawing.Size(91, 31)
        Me.PBDelete3.TabIndex = 526
        Me.PBDelete3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBDelete3, "Load picture from disk")
        Me.PBDelete3.UseVisualStyleBackColor = False
        Me.PBDelete3.Visible = False
        '
        'PBDelete4
        '
        Me.PBDelete4.AccessibleDescription = "Delete Picture"
        Me.PBDelete4.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBDelete4.FlatAppearance.BorderSize = 0
        Me.PBDelete4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBDelete4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBDelete4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBDelete4.Image = CType(resources.GetObject("PBDelete4.Image"), System.Drawing.Image)
        Me.PBDelete4.Location = New System.Drawing.Point(480, 462)
        Me.PBDelete4.Name = "PBDelete4"
        Me.PBDelete4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBDelete4.Size = New System.Drawing.Size(91, 31)
        Me.PBDelete4.TabIndex = 527
        Me.PBDelete4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBDelete4, "Load picture from disk")
        Me.PBDelete4.UseVisualStyleBackColor = False
        Me.PBDelete4.Visible = False
        '
        'FOptions
        '
        Me.FOptions.Controls.Add(Me.PBLoad)
        Me.FOptions.Controls.Add(Me.PBNew)
        Me.FOptions.Controls.Add(Me.PBRestore)
        Me.FOptions.Controls.Add(Me.PBSave)
        Me.FOptions.Controls.Add(Me.PBBack)
        Me.FOptions.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FOptions.ForeColor = System.Drawing.Color.Black
        Me.FOptions.Location = New System.Drawing.Point(38, 524)
        Me.FOptions.Name = "FOptions"
        Me.FOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FOptions.Size = New System.Drawing.Size(404, 69)
        Me.FOptions.TabIndex = 25
        Me.FOptions.TabStop = False
        Me.FOptions.Text = "Picture Options:"
        '
        'PBBack
        '
        Me.PBBack.BackColor = System.Drawing.SystemColors.Control
        Me.PBBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBBack.FlatAppearance.BorderSize = 0
        Me.PBBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBBack.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBBack.Image = My.Resources.Resources._69x29Back
        Me.PBBack.Location = New System.Drawing.Point(12, 22)
        Me.PBBack.Name = "PBBack"
        Me.PBBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBBack.Size = New System.Drawing.Size(71, 31)
        Me.PBBack.TabIndex = 26
        Me.PBBack.UseVisualStyleBackColor = False
        '
        'LExerciseCounter
        '
        Me.LExerciseCounter.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LExerciseCounter.Cursor = System.Windows.Forms.Cursors.Default
        Me.LExerciseCounter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LExerciseCounter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LExerciseCounter.Location = New System.Drawing.Point(531, 3)
        Me.LExerciseCounter.Name = "LExerciseCounter"
        Me.LExerciseCounter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LExerciseCounter.Size = New System.Drawing.Size(92, 15)
        Me.LExerciseCounter.TabIndex = 28
        Me.LExerciseCounter.TextAlign = System.Drawing.ContentAlignment.TopRight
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
        Me.ExPicture.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.Pan
        Me.ExPicture.InteractiveRegionCombineMode = Leadtools.RasterRegionCombineMode.Set
        Me.ExPicture.InteractiveRegionType = Leadtools.WinForms.RasterViewerInteractiveRegionType.Rectangle
        Me.ExPicture.Location = New System.Drawing.Point(8, 36)
        RasterMagnifyGlass1.Border3DStyle = System.Windows.Forms.Border3DStyle.Raised
        RasterMagnifyGlass1.BorderColor = System.Drawing.Color.Black
        RasterMagnifyGlass1.BorderWidth = 1
        RasterMagnifyGlass1.Crosshair = Leadtools.WinForms.RasterMagnifyGlassCrosshair.Fine
        RasterMagnifyGlass1.CrosshairColor = System.Drawing.Color.Black
        RasterMagnifyGlass1.CrosshairWidth = 1
        RasterMagnifyGlass1.RoundRectangleEllipseSize = New System.Drawing.Size(20, 20)
        RasterMagnifyGlass1.ScaleFactor = 2.0!
        RasterMagnifyGlass1.Shape = Leadtools.WinForms.RasterMagnifyGlassShape.Ellipse
        RasterMagnifyGlass1.Size = New System.Drawing.Size(150, 150)
        Me.ExPicture.MagnifyGlass = RasterMagnifyGlass1
        Me.ExPicture.Name = "ExPicture"
        Me.ExPicture.ScaleFactor = 1
        Me.ExPicture.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ExPicture.Size = New System.Drawing.Size(610, 443)
        Me.ExPicture.SizeMode = Leadtools.RasterPaintSizeMode.FitAlways
        Me.ExPicture.SmallScrollChangeRatio = 20
        Me.ExPicture.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.ExPicture.TabIndex = 34
        Me.ExPicture.Text = "PictureBox1"
        Me.ExPicture.UseDpi = False
        Me.ExPicture.VerticalAlignMode = Leadtools.RasterPaintAlignMode.Near
        '
        'PBOk
        '
        Me.PBOk.AccessibleDescription = "OK"
        Me.PBOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBOk.FlatAppearance.BorderSize = 0
        Me.PBOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBOk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBOk.Image = My.Resources.Resources._68x29Ok
        Me.PBOk.Location = New System.Drawing.Point(198, 599)
        Me.PBOk.Name = "PBOk"
        Me.PBOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBOk.Size = New System.Drawing.Size(70, 31)
        Me.PBOk.TabIndex = 11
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
        Me.PBCancel.Location = New System.Drawing.Point(278, 599)
        Me.PBCancel.Name = "PBCancel"
        Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBCancel.Size = New System.Drawing.Size(84, 31)
        Me.PBCancel.TabIndex = 12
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
        Me.PBHelp.Location = New System.Drawing.Point(372, 599)
        Me.PBHelp.Name = "PBHelp"
        Me.PBHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBHelp.Size = New System.Drawing.Size(69, 31)
        Me.PBHelp.TabIndex = 13
        Me.PBHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBHelp.UseVisualStyleBackColor = False
        '
        'TBTools
        '
        Me.TBTools.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton1, Me.PBPicSquare, Me.PBPicVert, Me.PBPicHorz, Me.ToolBarButton4, Me.PBBlack, Me.PBWhite, Me.ToolBarButton7, Me.PBNormal, Me.PBBand, Me.PBPoint, Me.PBLine, Me.PBSquare, Me.PBCircle, Me.PBText, Me.ToolBarButton14, Me.PBPoint1, Me.PBPoint2, Me.PBPoint3, Me.PBPoint4, Me.PBPoint5, Me.PBPoint6, Me.ToolBarButton21, Me.PBFlip})
        Me.TBTools.ButtonSize = New System.Drawing.Size(23, 15)
        Me.TBTools.DropDownArrows = True
        Me.TBTools.ImageList = Me.ImList
        Me.TBTools.Location = New System.Drawing.Point(0, 0)
        Me.TBTools.Name = "TBTools"
        Me.TBTools.ShowToolTips = True
        Me.TBTools.Size = New System.Drawing.Size(639, 28)
        Me.TBTools.TabIndex = 0
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Name = "ToolBarButton1"
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'PBPicSquare
        '
        Me.PBPicSquare.ImageIndex = 14
        Me.PBPicSquare.Name = "PBPicSquare"
        Me.PBPicSquare.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.PBPicSquare.ToolTipText = "Change picture size to square"
        '
        'PBPicVert
        '
        Me.PBPicVert.ImageIndex = 16
        Me.PBPicVert.Name = "PBPicVert"
        Me.PBPicVert.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.PBPicVert.ToolTipText = "Change picture size to vertical"
        '
        'PBPicHorz
        '
        Me.PBPicHorz.ImageIndex = 15
        Me.PBPicHorz.Name = "PBPicHorz"
        Me.PBPicHorz.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.PBPicHorz.ToolTipText = "Change picture size to horizontal"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Name = "ToolBarButton4"
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'PBBlack
        '
        Me.PBBlack.ImageIndex = 0
        Me.PBBlack.Name = "PBBlack"
        Me.PBBlack.Pushed = True
        Me.PBBlack.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.PBBlack.ToolTipText = "Draw in black"
        '
        'PBWhite
        '
        Me.PBWhite.ImageIndex = 1
        Me.PBWhite.Name = "PBWhite"
        Me.PBWhite.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.PBWhite.ToolTipText = "Draw in white, for erasing"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.Name = "ToolBarButton7"
        Me.ToolBarButton7.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'PBNormal
        '
        Me.PBNormal.ImageIndex = 7
        Me.PBNormal.Name = "PBNormal"
        Me.PBNormal.Pushed = True
        Me.PBNormal.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        '
        'PBBand
        '
        Me.PBBand.ImageIndex = 17
        Me.PBBand.Name = "PBBand"
        Me.PBBand.ToolTipText = "Select an object"
        '
        'PBPoint
        '
        Me.PBPoint.ImageIndex = 5
        Me.PBPoint.Name = "PBPoint"
        Me.PBPoint.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.PBPoint.ToolTipText = "Free draw"
        '
        'PBLine
        '
        Me.PBLine.ImageIndex = 3
        Me.PBLine.Name = "PBLine"
        Me.PBLine.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.PBLine.ToolTipText = "Draw a line"
        '
        'PBSquare
        '
        Me.PBSquare.ImageIndex = 4
        Me.PBSquare.Name = "PBSquare"
        Me.PBSquare.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.PBSquare.ToolTipText = "Draw a square"
        '
        'PBCircle
        '
        Me.PBCircle.ImageIndex = 2
        Me.PBCircle.Name = "PBCircle"
        Me.PBCircle.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.PBCircle.ToolTipText = "Draw a circle"
        '
        'PBText
        '
        Me.PBText.ImageIndex = 6
        Me.PBText.Name = "PBText"
        Me.PBText.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.PBText.ToolTipText = "Add text to picture"
        '
        'ToolBarButton14
        '
        Me.ToolBarButton14.Name = "ToolBarButton14"
        Me.ToolBarButton14.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'PBPoint1
        '
        Me.PBPoint1.ImageIndex = 8
        Me.PBPoint1.Name = "PBPoint1"
        Me.PBPoint1.Pushed = True
        Me.PBPoint1.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.PBPoint1.ToolTipText = "Draw Width"
        '
        'PBPoint2
        '
        Me.PBPoint2.ImageIndex = 9
        Me.PBPoint2.Name = "PBPoint2"
        Me.PBPoint2.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.PBPoint2.ToolTipText = "Draw Width"
        '
        'PBPoint3
        '
        Me.PBPoint3.ImageIndex = 10
        Me.PBPoint3.Name = "PBPoint3"
        Me.PBPoint3.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.PBPoint3.ToolTipText = "Draw Width"
        '
        'PBPoint4
        '
        Me.PBPoint4.ImageIndex = 11
        Me.PBPoint4.Name = "PBPoint4"
        Me.PBPoint4.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.PBPoint4.ToolTipText = "Draw Width"
        '
        'PBPoint5
        '
        Me.PBPoint5.ImageIndex = 12
        Me.PBPoint5.Name = "PBPoint5"
        Me.PBPoint5.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.PBPoint5.ToolTipText = "Draw Width"
        '
        'PBPoint6
        '
        Me.PBPoint6.ImageIndex = 13
        Me.PBPoint6.Name = "PBPoint6"
        Me.PBPoint6.Style = System.Windows.Forms.ToolBarButtonStyle.ToggleButton
        Me.PBPoint6.ToolTipText = "Draw Width"
        '
        'ToolBarButton21
        '
        Me.ToolBarButton21.Name = "ToolBarButton21"
        Me.ToolBarButton21.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'PBFlip
        '
        Me.PBFlip.ImageIndex = 18
        Me.PBFlip.Name = "PBFlip"
        Me.PBFlip.ToolTipText = "Flip Picture on Y Access"
        '
        'ImList
        '
        Me.ImList.ImageStream = CType(resources.GetObject("ImList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImList.TransparentColor = System.Drawing.Color.Transparent
        For i As Integer = 1 To 19 : Me.ImList.Images.Add(New System.Drawing.Bitmap(16, 16)) : Next 'blank images: the ImageStream is not in the files
        Me.ImList.Images.SetKeyName(0, "")
        Me.ImList.Images.SetKeyName(1, "")
        Me.ImList.Images.SetKeyName(2, "")
        Me.ImList.Images.SetKeyName(3, "")
        Me.ImList.Images.SetKeyName(4, "")
        Me.ImList.Images.SetKeyName(5, "")
        Me.ImList.Images.SetKeyName(6, "")
        Me.ImList.Images.SetKeyName(7, "")
        Me.ImList.Images.SetKeyName(8, "")
        Me.ImList.Images.SetKeyName(9, "")
        Me.ImList.Images.SetKeyName(10, "")
        Me.ImList.Images.SetKeyName(11, "")
        Me.ImList.Images.SetKeyName(12, "")
        Me.ImList.Images.SetKeyName(13, "")
        Me.ImList.Images.SetKeyName(14, "")
        Me.ImList.Images.SetKeyName(15, "")
        Me.ImList.Images.SetKeyName(16, "")
        Me.ImList.Images.SetKeyName(17, "")
        Me.ImList.Images.SetKeyName(18, "")
        '
        'MenuFloat
        '
        Me.MenuFloat.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ABPaste, Me.ABRemove, Me.MenuItem3, Me.ABRotate, Me.ABVertical, Me.ABHorizontal, Me.MenuItem7, Me.ABSave})
        '
        'ABPaste
        '
        Me.ABPaste.Index = 0
        Me.ABPaste.Text = "Paste"
        '
        'ABRemove
        '
        Me.ABRemove.Index = 1
        Me.ABRemove.Text = "Remove"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 2
        Me.MenuItem3.Text = "-"
        '
        'ABRotate
        '
        Me.ABRotate.Index = 3
        Me.ABRotate.Text = "Rotate"
        '
        'ABVertical
        '
        Me.ABVertical.Index = 4
        Me.ABVertical.Text = "Vertical Flip"
        '
        'ABHorizontal
        '
        Me.ABHorizontal.Index = 5
        Me.ABHorizontal.Text = "Horizontal Flip"
        '
        'MenuItem7
        '
        Me.MenuItem7.Index = 6
        Me.MenuItem7.Text = "-"
        '
        'ABSave
        '
        Me.ABSave.Index = 7
        Me.ABSave.Text = "Save as Stock Object"
        '
        'MenuFloat2
        '
        Me.MenuFloat2.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ABCut, Me.ABCopy, Me.ABPaste2, Me.ABDelete})
        '
        'ABCut
        '
        Me.ABCut.Index = 0
        Me.ABCut.Text = "Cut"
        '
        'ABCopy
        '
        Me.ABCopy.Index = 1
        Me.ABCopy.Text = "Copy"
        '
        'ABPaste2
        '
        Me.ABPaste2.Index = 2
        Me.ABPaste2.Text = "Paste"
        '
        'ABDelete
        '
        Me.ABDelete.Index = 3
        Me.ABDelete.Text = "Delete"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RBPicture)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(458, 525)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(143, 68)
        Me.GroupBox1.TabIndex = 156
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Picture:"
        '
        'RBPicture
        '
        Me.RBPicture.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.RBPicture.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBPicture.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
        ValueListItem1.DataValue = "Default Item"
        ValueListItem1.DisplayText = "Black & White Image"
        ValueListItem2.DataValue = "ValueListItem1"
        ValueListItem2.DisplayText = "Color Photos"
        Me.RBPicture.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
        Me.RBPicture.ItemSpacingVertical = 4
        Me.RBPicture.Location = New System.Drawing.Point(6, 18)
        Me.RBPicture.Name = "RBPicture"
        Me.RBPicture.Size = New System.Drawing.Size(134, 43)
        Me.RBPicture.TabIndex = 529
        Me.RBPicture.UseAppStyling = False
        Me.RBPicture.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.RBPicture.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        '
        'ExColor1
        '
        Me.ExColor1.AnimateFloater = True
        Me.ExColor1.AnimateRegion = True
        Me.ExColor1.AutoDisposeImages = True
        Me.ExColor1.AutoResetScaleFactor = True
        Me.ExColor1.AutoResetScrollPosition = True
        Me.ExColor1.AutoScroll = True
        Me.ExColor1.BackColor = System.Drawing.Color.White
        Me.ExColor1.BindingData = Nothing
        Me.ExColor1.BindingLoadBitsPerPixel = 24
        Me.ExColor1.BindingRasterCodecs = Nothing
        Me.ExColor1.BindingSaveBitsPerPixel = 24
        Me.ExColor1.BindingSaveImageFormat = Leadtools.RasterImageFormat.Jpeg
        Me.ExColor1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ExColor1.DoubleBuffer = True
        Me.ExColor1.EnableScrollingInterface = False
        Me.ExColor1.EnableTimer = False
        Me.ExColor1.FloaterImage = Nothing
        Me.ExColor1.FloaterPosition = New System.Drawing.Point(0, 0)
        Me.ExColor1.FloaterVisible = True
        Me.ExColor1.FrameColor = System.Drawing.Color.Black
        Me.ExColor1.FrameShadowColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ExColor1.FrameShadowSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ExColor1.FramesIsPartOfImage = True
        Me.ExColor1.FrameSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ExColor1.HorizontalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ExColor1.Image = Nothing
        Me.ExColor1.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.Pan
        Me.ExColor1.InteractiveRegionCombineMode = Leadtools.RasterRegionCombineMode.Set
        Me.ExColor1.InteractiveRegionType = Leadtools.WinForms.RasterViewerInteractiveRegionType.Rectangle
        Me.ExColor1.Location = New System.Drawing.Point(23, 60)
        RasterMagnifyGlass2.Border3DStyle = System.Windows.Forms.Border3DStyle.Raised
        RasterMagnifyGlass2.BorderColor = System.Drawing.Color.Black
        RasterMagnifyGlass2.BorderWidth = 1
        RasterMagnifyGlass2.Crosshair = Leadtools.WinForms.RasterMagnifyGlassCrosshair.Fine
        RasterMagnifyGlass2.CrosshairColor = System.Drawing.Color.Black
        RasterMagnifyGlass2.CrosshairWidth = 1
        RasterMagnifyGlass2.RoundRectangleEllipseSize = New System.Drawing.Size(20, 20)
        RasterMagnifyGlass2.ScaleFactor = 2.0!
        RasterMagnifyGlass2.Shape = Leadtools.WinForms.RasterMagnifyGlassShape.Ellipse
        RasterMagnifyGlass2.Size = New System.Drawing.Size(150, 150)
        Me.ExColor1.MagnifyGlass = RasterMagnifyGlass2
        Me.ExColor1.Name = "ExColor1"
        Me.ExColor1.ScaleFactor = 1
        Me.ExColor1.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ExColor1.Size = New System.Drawing.Size(275, 155)
        Me.ExColor1.SizeMode = Leadtools.RasterPaintSizeMode.FitAlways
        Me.ExColor1.SmallScrollChangeRatio = 20
        Me.ExColor1.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.ExColor1.TabIndex = 157
        Me.ExColor1.Text = "PictureBox1"
        Me.ExColor1.UseDpi = False
        Me.ExColor1.VerticalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ExColor1.Visible = False
        '
        'ExColor2
        '
        Me.ExColor2.AnimateFloater = True
        Me.ExColor2.AnimateRegion = True
        Me.ExColor2.AutoDisposeImages = True
        Me.ExColor2.AutoResetScaleFactor = True
        Me.ExColor2.AutoResetScrollPosition = True
        Me.ExColor2.AutoScroll = True
        Me.ExColor2.BackColor = System.Drawing.Color.White
        Me.ExColor2.BindingData = Nothing
        Me.ExColor2.BindingLoadBitsPerPixel = 24
        Me.ExColor2.BindingRasterCodecs = Nothing
        Me.ExColor2.BindingSaveBitsPerPixel = 24
        Me.ExColor2.BindingSaveImageFormat = Leadtools.RasterImageFormat.Jpeg
        Me.ExColor2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ExColor2.DoubleBuffer = True
        Me.ExColor2.EnableScrollingInterface = False
        Me.ExColor2.EnableTimer = False
        Me.ExColor2.FloaterImage = Nothing
        Me.ExColor2.FloaterPosition = New System.Drawing.Point(0, 0)
        Me.ExColor2.FloaterVisible = True
        Me.ExColor2.FrameColor = System.Drawing.Color.Black
        Me.ExColor2.FrameShadowColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ExColor2.FrameShadowSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ExColor2.FramesIsPartOfImage = True
        Me.ExColor2.FrameSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ExColor2.HorizontalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ExColor2.Image = Nothing
        Me.ExColor2.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.Pan
        Me.ExColor2.InteractiveRegionCombineMode = Leadtools.RasterRegionCombineMode.Set
        Me.ExColor2.InteractiveRegionType = Leadtools.WinForms.RasterViewerInteractiveRegionType.Rectangle
        Me.ExColor2.Location = New System.Drawing.Point(333, 60)
        RasterMagnifyGlass3.Border3DStyle = System.Windows.Forms.Border3DStyle.Raised
        RasterMagnifyGlass3.BorderColor = System.Drawing.Color.Black
        RasterMagnifyGlass3.BorderWidth = 1
        RasterMagnifyGlass3.Crosshair = Leadtools.WinForms.RasterMagnifyGlassCrosshair.Fine
        RasterMagnifyGlass3.CrosshairColor = System.Drawing.Color.Black
        RasterMagnifyGlass3.CrosshairWidth = 1
        RasterMagnifyGlass3.RoundRectangleEllipseSize = New System.Drawing.Size(20, 20)
        RasterMagnifyGlass3.ScaleFactor = 2.0!
        RasterMagnifyGlass3.Shape = Leadtools.WinForms.RasterMagnifyGlassShape.Ellipse
        RasterMagnifyGlass3.Size = New System.Drawing.Size(150, 150)
        Me.ExColor2.MagnifyGlass = RasterMagnifyGlass3
        Me.ExColor2.Name = "ExColor2"
        Me.ExColor2.ScaleFactor = 1
        Me.ExColor2.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ExColor2.Size = New System.Drawing.Size(275, 155)
        Me.ExColor2.SizeMode = Leadtools.RasterPaintSizeMode.FitAlways
        Me.ExColor2.SmallScrollChangeRatio = 20
        Me.ExColor2.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.ExColor2.TabIndex = 158
        Me.ExColor2.Text = "PictureBox2"
        Me.ExColor2.UseDpi = False
        Me.ExColor2.VerticalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ExColor2.Visible = False
        '
        'LPic1
        '
        Me.LPic1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LPic1.ForeColor = System.Drawing.Color.Black
        Me.LPic1.Location = New System.Drawing.Point(115, 36)
        Me.LPic1.Name = "LPic1"
        Me.LPic1.Size = New System.Drawing.Size(90, 22)
        Me.LPic1.TabIndex = 160
        Me.LPic1.Text = "Picture 1"
        Me.LPic1.Visible = False
        '
        'LPic2
        '
        Me.LPic2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LPic2.ForeColor = System.Drawing.Color.Black
        Me.LPic2.Location = New System.Drawing.Point(425, 33)
        Me.LPic2.Name = "LPic2"
        Me.LPic2.Size = New System.Drawing.Size(90, 22)
        Me.LPic2.TabIndex = 161
        Me.LPic2.Text = "Picture 2"
        Me.LPic2.Visible = False
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(412, 494)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(12, 12)
        Me.Label4.TabIndex = 515
        Me.Label4.Text = "*"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(422, 496)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(196, 16)
        Me.Label11.TabIndex = 517
        Me.Label11.Text = "All pictures should be right orientation."
        '
        'ExColor3
        '
        Me.ExColor3.AnimateFloater = True
        Me.ExColor3.AnimateRegion = True
        Me.ExColor3.AutoDisposeImages = True
        Me.ExColor3.AutoResetScaleFactor = True
        Me.ExColor3.AutoResetScrollPosition = True
        Me.ExColor3.AutoScroll = True
        Me.ExColor3.BackColor = System.Drawing.Color.White
        Me.ExColor3.BindingData = Nothing
        Me.ExColor3.BindingLoadBitsPerPixel = 24
        Me.ExColor3.BindingRasterCodecs = Nothing
        Me.ExColor3.BindingSaveBitsPerPixel = 24
        Me.ExColor3.BindingSaveImageFormat = Leadtools.RasterImageFormat.Jpeg
        Me.ExColor3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ExColor3.DoubleBuffer = True
        Me.ExColor3.EnableScrollingInterface = False
        Me.ExColor3.EnableTimer = False
        Me.ExColor3.FloaterImage = Nothing
        Me.ExColor3.FloaterPosition = New System.Drawing.Point(0, 0)
        Me.ExColor3.FloaterVisible = True
        Me.ExColor3.FrameColor = System.Drawing.Color.Black
        Me.ExColor3.FrameShadowColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ExColor3.FrameShadowSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ExColor3.FramesIsPartOfImage = True
        Me.ExColor3.FrameSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ExColor3.HorizontalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ExColor3.Image = Nothing
        Me.ExColor3.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.Pan
        Me.ExColor3.InteractiveRegionCombineMode = Leadtools.RasterRegionCombineMode.Set
        Me.ExColor3.InteractiveRegionType = Leadtools.WinForms.RasterViewerInteractiveRegionType.Rectangle
        Me.ExColor3.Location = New System.Drawing.Point(23, 301)
        RasterMagnifyGlass4.Border3DStyle = System.Windows.Forms.Border3DStyle.Raised
        RasterMagnifyGlass4.BorderColor = System.Drawing.Color.Black
        RasterMagnifyGlass4.BorderWidth = 1
        RasterMagnifyGlass4.Crosshair = Leadtools.WinForms.RasterMagnifyGlassCrosshair.Fine
        RasterMagnifyGlass4.CrosshairColor = System.Drawing.Color.Black
        RasterMagnifyGlass4.CrosshairWidth = 1
        RasterMagnifyGlass4.RoundRectangleEllipseSize = New System.Drawing.Size(20, 20)
        RasterMagnifyGlass4.ScaleFactor = 2.0!
        RasterMagnifyGlass4.Shape = Leadtools.WinForms.RasterMagnifyGlassShape.Ellipse
        RasterMagnifyGlass4.Size = New System.Drawing.Size(150, 150)
        Me.ExColor3.MagnifyGlass = RasterMagnifyGlass4
        Me.ExColor3.Name = "ExColor3"
        Me.ExColor3.ScaleFactor = 1
        Me.ExColor3.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ExColor3.Size = New System.Drawing.Size(275, 155)
        Me.ExColor3.SizeMode = Leadtools.RasterPaintSizeMode.FitAlways
        Me.ExColor3.SmallScrollChangeRatio = 20
        Me.ExColor3.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.ExColor3.TabIndex = 518
        Me.ExColor3.Text = "PictureBox1"
        Me.ExColor3.UseDpi = False
        Me.ExColor3.VerticalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ExColor3.Visible = False
        '
        'LPic3
        '
        Me.LPic3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LPic3.ForeColor = System.Drawing.Color.Black
        Me.LPic3.Location = New System.Drawing.Point(115, 276)
        Me.LPic3.Name = "LPic3"
        Me.LPic3.Size = New System.Drawing.Size(90, 22)
        Me.LPic3.TabIndex = 520
        Me.LPic3.Text = "Picture 3"
        Me.LPic3.Visible = False
        '
        'LPic4
        '
        Me.LPic4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LPic4.ForeColor = System.Drawing.Color.Black
        Me.LPic4.Location = New System.Drawing.Point(425, 276)
        Me.LPic4.Name = "LPic4"
        Me.LPic4.Size = New System.Drawing.Size(90, 22)
        Me.LPic4.TabIndex = 523
        Me.LPic4.Text = "Picture 4"
        Me.LPic4.Visible = False
        '
        'ExColor4
        '
        Me.ExColor4.AnimateFloater = True
        Me.ExColor4.AnimateRegion = True
        Me.ExColor4.AutoDisposeImages = True
        Me.ExColor4.AutoResetScaleFactor = True
        Me.ExColor4.AutoResetScrollPosition = True
        Me.ExColor4.AutoScroll = True
        Me.ExColor4.BackColor = System.Drawing.Color.White
        Me.ExColor4.BindingData = Nothing
        Me.ExColor4.BindingLoadBitsPerPixel = 24
        Me.ExColor4.BindingRasterCodecs = Nothing
        Me.ExColor4.BindingSaveBitsPerPixel = 24
        Me.ExColor4.BindingSaveImageFormat = Leadtools.RasterImageFormat.Jpeg
        Me.ExColor4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ExColor4.DoubleBuffer = True
        Me.ExColor4.EnableScrollingInterface = False
        Me.ExColor4.EnableTimer = False
        Me.ExColor4.FloaterImage = Nothing
        Me.ExColor4.FloaterPosition = New System.Drawing.Point(0, 0)
        Me.ExColor4.FloaterVisible = True
        Me.ExColor4.FrameColor = System.Drawing.Color.Black
        Me.ExColor4.FrameShadowColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ExColor4.FrameShadowSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ExColor4.FramesIsPartOfImage = True
        Me.ExColor4.FrameSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.ExColor4.HorizontalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ExColor4.Image = Nothing
        Me.ExColor4.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.Pan
        Me.ExColor4.InteractiveRegionCombineMode = Leadtools.RasterRegionCombineMode.Set
        Me.ExColor4.InteractiveRegionType = Leadtools.WinForms.RasterViewerInteractiveRegionType.Rectangle
        Me.ExColor4.Location = New System.Drawing.Point(333, 301)
        RasterMagnifyGlass5.Border3DStyle = System.Windows.Forms.Border3DStyle.Raised
        RasterMagnifyGlass5.BorderColor = System.Drawing.Color.Black
        RasterMagnifyGlass5.BorderWidth = 1
        RasterMagnifyGlass5.Crosshair = Leadtools.WinForms.RasterMagnifyGlassCrosshair.Fine
        RasterMagnifyGlass5.CrosshairColor = System.Drawing.Color.Black
        RasterMagnifyGlass5.CrosshairWidth = 1
        RasterMagnifyGlass5.RoundRectangleEllipseSize = New System.Drawing.Size(20, 20)
        RasterMagnifyGlass5.ScaleFactor = 2.0!
        RasterMagnifyGlass5.Shape = Leadtools.WinForms.RasterMagnifyGlassShape.Ellipse
        RasterMagnifyGlass5.Size = New System.Drawing.Size(150, 150)
        Me.ExColor4.MagnifyGlass = RasterMagnifyGlass5
        Me.ExColor4.Name = "ExColor4"
        Me.ExColor4.ScaleFactor = 1
        Me.ExColor4.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ExColor4.Size = New System.Drawing.Size(275, 155)
        Me.ExColor4.SizeMode = Leadtools.RasterPaintSizeMode.FitAlways
        Me.ExColor4.SmallScrollChangeRatio = 20
        Me.ExColor4.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.ExColor4.TabIndex = 521
        Me.ExColor4.Text = "PictureBox1"
        Me.ExColor4.UseDpi = False
        Me.ExColor4.VerticalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ExColor4.Visible = False
        '
        'FmAddPic
        '
        Me.AcceptButton = Me.PBOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBCancel
        Me.ClientSize = New System.Drawing.Size(639, 633)
        Me.Controls.Add(Me.PBDelete4)
        Me.Controls.Add(Me.PBDelete3)
        Me.Controls.Add(Me.PBDelete2)
        Me.Controls.Add(Me.PBDelete1)
        Me.Controls.Add(Me.LPic4)
        Me.Controls.Add(Me.PBLoad4)
        Me.Controls.Add(Me.ExColor4)
        Me.Controls.Add(Me.LPic3)
        Me.Controls.Add(Me.PBLoad3)
        Me.Controls.Add(Me.ExColor3)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PBLoad2)
        Me.Controls.Add(Me.PBLoad1)
        Me.Controls.Add(Me.LPic2)
        Me.Controls.Add(Me.LPic1)
        Me.Controls.Add(Me.ExColor2)
        Me.Controls.Add(Me.ExColor1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.CMStock)
        Me.Controls.Add(Me.TBTools)
        Me.Controls.Add(Me.PBHelp)
        Me.Controls.Add(Me.PBCancel)
        Me.Controls.Add(Me.PBOk)
        Me.Controls.Add(Me.ExPicture)
        Me.Controls.Add(Me.FOptions)
        Me.Controls.Add(Me.LExerciseCounter)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(302, 170)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmAddPic"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modify Exercise Picture"
        Me.FOptions.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.RBPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
