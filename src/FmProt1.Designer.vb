<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmProt1
#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmProt1))
        Dim RasterMagnifyGlass1 As Leadtools.WinForms.RasterMagnifyGlass = New Leadtools.WinForms.RasterMagnifyGlass()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.EnComment = New System.Windows.Forms.TextBox()
        Me.EnOffice = New System.Windows.Forms.TextBox()
        Me.EnDescription = New System.Windows.Forms.TextBox()
        Me.EnShort = New System.Windows.Forms.TextBox()
        Me.PBPrint = New System.Windows.Forms.Button()
        Me.PBDiskDelete = New System.Windows.Forms.Button()
        Me.PBSave = New System.Windows.Forms.Button()
        Me.PBRestore = New System.Windows.Forms.Button()
        Me.PBDown = New System.Windows.Forms.Button()
        Me.PBUp = New System.Windows.Forms.Button()
        Me.PBDelete = New System.Windows.Forms.Button()
        Me.PBView = New System.Windows.Forms.Button()
        Me.PBExer = New System.Windows.Forms.Button()
        Me.CBBoth = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.PBPromote = New System.Windows.Forms.Button()
        Me.PBPromoteTop = New System.Windows.Forms.Button()
        Me.EnICD9 = New System.Windows.Forms.TextBox()
        Me.LBExercise = New System.Windows.Forms.ListBox()
        Me.MMenu = New System.Windows.Forms.ContextMenu()
        Me.ABWarmUp = New System.Windows.Forms.MenuItem()
        Me.ABWorkout = New System.Windows.Forms.MenuItem()
        Me.ABCoolDown = New System.Windows.Forms.MenuItem()
        Me.MenuItem1 = New System.Windows.Forms.MenuItem()
        Me.ABFavorites = New System.Windows.Forms.MenuItem()
        Me.MenuItem2 = New System.Windows.Forms.MenuItem()
        Me.ABViewEdit = New System.Windows.Forms.MenuItem()
        Me.ABRemove = New System.Windows.Forms.MenuItem()
        Me.ABMoveUp = New System.Windows.Forms.MenuItem()
        Me.ABMoveDown = New System.Windows.Forms.MenuItem()
        Me.PicHolder = New System.Windows.Forms.GroupBox()
        Me.IMView = New Leadtools.WinForms.RasterImageViewer()
        Me.FOptions = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LOffice = New System.Windows.Forms.Label()
        Me.LICD9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PBHelp = New System.Windows.Forms.Button()
        Me.PBCancel = New System.Windows.Forms.Button()
        Me.PBOk = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.PBPic = New System.Windows.Forms.Button()
        CType(Me.CBBoth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FOptions.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'EnComment
        '
        Me.EnComment.AcceptsReturn = True
        Me.EnComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnComment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnComment.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnComment.Location = New System.Drawing.Point(96, 69)
        Me.EnComment.MaxLength = 4000
        Me.EnComment.Multiline = True
        Me.EnComment.Name = "EnComment"
        Me.EnComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnComment.Size = New System.Drawing.Size(784, 43)
        Me.EnComment.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.EnComment, "Default comment for the protocol. Can be changed at the time of printing.")
        '
        'EnOffice
        '
        Me.EnOffice.AcceptsReturn = True
        Me.EnOffice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnOffice.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnOffice.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnOffice.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnOffice.Location = New System.Drawing.Point(777, 471)
        Me.EnOffice.MaxLength = 20
        Me.EnOffice.Name = "EnOffice"
        Me.EnOffice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnOffice.Size = New System.Drawing.Size(110, 22)
        Me.EnOffice.TabIndex = 56
        Me.ToolTip1.SetToolTip(Me.EnOffice, "Specify the which office this protocol is for (MASTER means all offices)")
        '
        'EnDescription
        '
        Me.EnDescription.AcceptsReturn = True
        Me.EnDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnDescription.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnDescription.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnDescription.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnDescription.Location = New System.Drawing.Point(96, 32)
        Me.EnDescription.MaxLength = 255
        Me.EnDescription.Multiline = True
        Me.EnDescription.Name = "EnDescription"
        Me.EnDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnDescription.Size = New System.Drawing.Size(784, 34)
        Me.EnDescription.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.EnDescription, "Description of the protocol.")
        '
        'EnShort
        '
        Me.EnShort.AcceptsReturn = True
        Me.EnShort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnShort.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnShort.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnShort.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnShort.Location = New System.Drawing.Point(120, 4)
        Me.EnShort.MaxLength = 255
        Me.EnShort.Name = "EnShort"
        Me.EnShort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnShort.Size = New System.Drawing.Size(582, 22)
        Me.EnShort.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.EnShort, "Name of the protocol.")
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
        Me.PBPrint.Location = New System.Drawing.Point(285, 20)
        Me.PBPrint.Name = "PBPrint"
        Me.PBPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBPrint.Size = New System.Drawing.Size(84, 31)
        Me.PBPrint.TabIndex = 12
        Me.PBPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBPrint, "Print the protocol")
        Me.PBPrint.UseVisualStyleBackColor = False
        '
        'PBDiskDelete
        '
        Me.PBDiskDelete.AccessibleDescription = "Delete"
        Me.PBDiskDelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBDiskDelete.FlatAppearance.BorderSize = 0
        Me.PBDiskDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBDiskDelete.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBDiskDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBDiskDelete.Image = My.Resources.Resources._89x29Delete
        Me.PBDiskDelete.Location = New System.Drawing.Point(188, 20)
        Me.PBDiskDelete.Name = "PBDiskDelete"
        Me.PBDiskDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBDiskDelete.Size = New System.Drawing.Size(91, 31)
        Me.PBDiskDelete.TabIndex = 11
        Me.PBDiskDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBDiskDelete, "Delete the protocol")
        Me.PBDiskDelete.UseVisualStyleBackColor = False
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
        Me.PBSave.Location = New System.Drawing.Point(6, 20)
        Me.PBSave.Name = "PBSave"
        Me.PBSave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBSave.Size = New System.Drawing.Size(72, 31)
        Me.PBSave.TabIndex = 9
        Me.PBSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBSave, "Save the protocol")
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
        Me.PBRestore.Location = New System.Drawing.Point(84, 20)
        Me.PBRestore.Name = "PBRestore"
        Me.PBRestore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBRestore.Size = New System.Drawing.Size(98, 31)
        Me.PBRestore.TabIndex = 10
        Me.PBRestore.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBRestore, "Restore the protocol from disk")
        Me.PBRestore.UseVisualStyleBackColor = False
        '
        'PBDown
        '
        Me.PBDown.AccessibleDescription = "Down"
        Me.PBDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBDown.FlatAppearance.BorderSize = 0
        Me.PBDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBDown.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBDown.Image = My.Resources.Resources._25x25down
        Me.PBDown.Location = New System.Drawing.Point(800, 427)
        Me.PBDown.Name = "PBDown"
        Me.PBDown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBDown.Size = New System.Drawing.Size(27, 27)
        Me.PBDown.TabIndex = 8
        Me.PBDown.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBDown, "Change the order of the selected exercise, moving it down")
        Me.PBDown.UseVisualStyleBackColor = False
        '
        'PBUp
        '
        Me.PBUp.AccessibleDescription = "Up"
        Me.PBUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBUp.FlatAppearance.BorderSize = 0
        Me.PBUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBUp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBUp.Image = My.Resources.Resources._25x25up
        Me.PBUp.Location = New System.Drawing.Point(800, 359)
        Me.PBUp.Name = "PBUp"
        Me.PBUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBUp.Size = New System.Drawing.Size(27, 27)
        Me.PBUp.TabIndex = 6
        Me.PBUp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBUp, "Change the order of the selected exercise, moving it up")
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
        Me.PBDelete.Location = New System.Drawing.Point(800, 390)
        Me.PBDelete.Name = "PBDelete"
        Me.PBDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBDelete.Size = New System.Drawing.Size(92, 31)
        Me.PBDelete.TabIndex = 7
        Me.PBDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBDelete, "Remove the selected exercise from the protocol")
        Me.PBDelete.UseVisualStyleBackColor = False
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
        Me.PBView.Location = New System.Drawing.Point(145, 19)
        Me.PBView.Name = "PBView"
        Me.PBView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBView.Size = New System.Drawing.Size(111, 31)
        Me.PBView.TabIndex = 14
        Me.PBView.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBView, "View/Edit the selected exercise")
        Me.PBView.UseVisualStyleBackColor = False
        '
        'PBExer
        '
        Me.PBExer.AccessibleDescription = "Add Edit Exercise"
        Me.PBExer.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBExer.FlatAppearance.BorderSize = 0
        Me.PBExer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBExer.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBExer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBExer.Image = My.Resources.Resources._131x29AddEditExercise
        Me.PBExer.Location = New System.Drawing.Point(8, 19)
        Me.PBExer.Name = "PBExer"
        Me.PBExer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBExer.Size = New System.Drawing.Size(133, 31)
        Me.PBExer.TabIndex = 13
        Me.PBExer.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.PBExer, "Modify the exercise list for the protocol")
        Me.PBExer.UseVisualStyleBackColor = False
        '
        'CBBoth
        '
        Me.CBBoth.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBBoth.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBBoth.ForeColor = System.Drawing.Color.Black
        Me.CBBoth.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBBoth.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBBoth.Location = New System.Drawing.Point(260, 312)
        Me.CBBoth.Name = "CBBoth"
        Me.CBBoth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBBoth.Size = New System.Drawing.Size(216, 25)
        Me.CBBoth.TabIndex = 526
        Me.CBBoth.Text = "Both Specialized & Regular"
        Me.ToolTip1.SetToolTip(Me.CBBoth, "When selected a protocol may be found with either Body Area OR Specialized criter" & _
                "ia.  When not selected the Specialized catagory must be specified while searchin" & _
                "g.")
        '
        'PBPromote
        '
        Me.PBPromote.BackColor = System.Drawing.SystemColors.Control
        Me.PBPromote.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBPromote.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBPromote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBPromote.Location = New System.Drawing.Point(837, 433)
        Me.PBPromote.Name = "PBPromote"
        Me.PBPromote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBPromote.Size = New System.Drawing.Size(19, 19)
        Me.PBPromote.TabIndex = 61
        Me.PBPromote.Text = "P"
        Me.PBPromote.UseVisualStyleBackColor = False
        '
        'PBPromoteTop
        '
        Me.PBPromoteTop.BackColor = System.Drawing.SystemColors.Control
        Me.PBPromoteTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBPromoteTop.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBPromoteTop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBPromoteTop.Location = New System.Drawing.Point(855, 433)
        Me.PBPromoteTop.Name = "PBPromoteTop"
        Me.PBPromoteTop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBPromoteTop.Size = New System.Drawing.Size(25, 19)
        Me.PBPromoteTop.TabIndex = 60
        Me.PBPromoteTop.Text = "PT"
        Me.PBPromoteTop.UseVisualStyleBackColor = False
        '
        'EnICD9
        '
        Me.EnICD9.AcceptsReturn = True
        Me.EnICD9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnICD9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnICD9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnICD9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.EnICD9.Location = New System.Drawing.Point(781, 2)
        Me.EnICD9.MaxLength = 20
        Me.EnICD9.Name = "EnICD9"
        Me.EnICD9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnICD9.Size = New System.Drawing.Size(111, 22)
        Me.EnICD9.TabIndex = 1
        Me.EnICD9.Visible = False
        '
        'LBExercise
        '
        Me.LBExercise.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBExercise.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBExercise.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBExercise.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LBExercise.ItemHeight = 16
        Me.LBExercise.Location = New System.Drawing.Point(8, 360)
        Me.LBExercise.Name = "LBExercise"
        Me.LBExercise.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBExercise.Size = New System.Drawing.Size(788, 98)
        Me.LBExercise.TabIndex = 5
        '
        'MMenu
        '
        Me.MMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.ABWarmUp, Me.ABWorkout, Me.ABCoolDown, Me.MenuItem1, Me.ABFavorites, Me.MenuItem2, Me.ABViewEdit, Me.ABRemove, Me.ABMoveUp, Me.ABMoveDown})
        '
        'ABWarmUp
        '
        Me.ABWarmUp.Index = 0
        Me.ABWarmUp.Text = "Warm Up"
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
        'MenuItem1
        '
        Me.MenuItem1.Index = 3
        Me.MenuItem1.Text = "-"
        '
        'ABFavorites
        '
        Me.ABFavorites.Index = 4
        Me.ABFavorites.Text = "Add to Favorites"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 5
        Me.MenuItem2.Text = "-"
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
        Me.ABMoveDown.Text = "Move Down"
        '
        'PicHolder
        '
        Me.PicHolder.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PicHolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PicHolder.Location = New System.Drawing.Point(625, 135)
        Me.PicHolder.Name = "PicHolder"
        Me.PicHolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PicHolder.Size = New System.Drawing.Size(175, 175)
        Me.PicHolder.TabIndex = 42
        Me.PicHolder.TabStop = False
        '
        'IMView
        '
        Me.IMView.AnimateFloater = True
        Me.IMView.AnimateRegion = True
        Me.IMView.AutoDisposeImages = True
        Me.IMView.AutoResetScaleFactor = True
        Me.IMView.AutoResetScrollPosition = True
        Me.IMView.AutoScroll = True
        Me.IMView.BindingData = Nothing
        Me.IMView.BindingLoadBitsPerPixel = 24
        Me.IMView.BindingRasterCodecs = Nothing
        Me.IMView.BindingSaveBitsPerPixel = 24
        Me.IMView.BindingSaveImageFormat = Leadtools.RasterImageFormat.Jpeg
        Me.IMView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.IMView.DoubleBuffer = True
        Me.IMView.EnableScrollingInterface = False
        Me.IMView.EnableTimer = False
        Me.IMView.FloaterImage = Nothing
        Me.IMView.FloaterPosition = New System.Drawing.Point(0, 0)
        Me.IMView.FloaterVisible = True
        Me.IMView.FrameColor = System.Drawing.Color.Black
        Me.IMView.FrameShadowColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.IMView.FrameShadowSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.IMView.FramesIsPartOfImage = True
        Me.IMView.FrameSize = New System.Drawing.SizeF(0.0!, 0.0!)
        Me.IMView.HorizontalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.IMView.Image = Nothing
        Me.IMView.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.ZoomTo
        Me.IMView.InteractiveRegionCombineMode = Leadtools.RasterRegionCombineMode.Set
        Me.IMView.InteractiveRegionType = Leadtools.WinForms.RasterViewerInteractiveRegionType.Rectangle
        Me.IMView.Location = New System.Drawing.Point(625, 135)
        RasterMagnifyGlass1.Border3DStyle = System.Windows.Forms.Border3DStyle.Raised
        RasterMagnifyGlass1.BorderColor = System.Drawing.Color.Black
        RasterMagnifyGlass1.BorderWidth = CType(1, Short)
        RasterMagnifyGlass1.Crosshair = Leadtools.WinForms.RasterMagnifyGlassCrosshair.Fine
        RasterMagnifyGlass1.CrosshairColor = System.Drawing.Color.Black
        RasterMagnifyGlass1.CrosshairWidth = CType(1, Short)
        RasterMagnifyGlass1.RoundRectangleEllipseSize = New System.Drawing.Size(20, 20)
        RasterMagnifyGlass1.ScaleFactor = 2.0!
        RasterMagnifyGlass1.Shape = Leadtools.WinForms.RasterMagnifyGlassShape.Ellipse
        RasterMagnifyGlass1.Size = New System.Drawing.Size(150, 150)
        Me.IMView.MagnifyGlass = RasterMagnifyGlass1
        Me.IMView.Name = "IMView"
        Me.IMView.ScaleFactor = 1.0R
        Me.IMView.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.IMView.Size = New System.Drawing.Size(175, 175)
        Me.IMView.SizeMode = Leadtools.RasterPaintSizeMode.FitAlways
        Me.IMView.SmallScrollChangeRatio = 20
        Me.IMView.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.IMView.TabIndex = 163
        Me.IMView.Text = "PictureBox1"
        Me.IMView.UseDpi = False
        Me.IMView.VerticalAlignMode = Leadtools.RasterPaintAlignMode.Near
        '
        'FOptions
        '
        Me.FOptions.Controls.Add(Me.PBPrint)
        Me.FOptions.Controls.Add(Me.PBDiskDelete)
        Me.FOptions.Controls.Add(Me.PBSave)
        Me.FOptions.Controls.Add(Me.PBRestore)
        Me.FOptions.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FOptions.Location = New System.Drawing.Point(6, 471)
        Me.FOptions.Name = "FOptions"
        Me.FOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FOptions.Size = New System.Drawing.Size(376, 55)
        Me.FOptions.TabIndex = 46
        Me.FOptions.TabStop = False
        Me.FOptions.Text = "Protocol Options:"
        '
        'Label5
        '
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(85, 36)
        Me.Label5.TabIndex = 58
        Me.Label5.Text = "Protocol Comment:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LOffice
        '
        Me.LOffice.Cursor = System.Windows.Forms.Cursors.Default
        Me.LOffice.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LOffice.ForeColor = System.Drawing.Color.Black
        Me.LOffice.Location = New System.Drawing.Point(684, 471)
        Me.LOffice.Name = "LOffice"
        Me.LOffice.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LOffice.Size = New System.Drawing.Size(87, 22)
        Me.LOffice.TabIndex = 55
        Me.LOffice.Text = "Office Code:"
        '
        'LICD9
        '
        Me.LICD9.Cursor = System.Windows.Forms.Cursors.Default
        Me.LICD9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LICD9.ForeColor = System.Drawing.Color.Black
        Me.LICD9.Location = New System.Drawing.Point(708, 4)
        Me.LICD9.Name = "LICD9"
        Me.LICD9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LICD9.Size = New System.Drawing.Size(87, 22)
        Me.LICD9.TabIndex = 54
        Me.LICD9.Text = "ICD-9 Code:"
        Me.LICD9.Visible = False
        '
        'Label3
        '
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(8, 340)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(97, 19)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Exercise List:"
        '
        'Label1
        '
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(4, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(85, 36)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Protocol Description:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(4, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(111, 22)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Protocol Name:"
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
        Me.PBHelp.Location = New System.Drawing.Point(829, 499)
        Me.PBHelp.Name = "PBHelp"
        Me.PBHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBHelp.Size = New System.Drawing.Size(69, 31)
        Me.PBHelp.TabIndex = 17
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
        Me.PBCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBCancel.Image = My.Resources.Resources._82x29Cancel
        Me.PBCancel.Location = New System.Drawing.Point(739, 499)
        Me.PBCancel.Name = "PBCancel"
        Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBCancel.Size = New System.Drawing.Size(84, 31)
        Me.PBCancel.TabIndex = 16
        Me.PBCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBCancel.UseVisualStyleBackColor = False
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
        Me.PBOk.Location = New System.Drawing.Point(663, 499)
        Me.PBOk.Name = "PBOk"
        Me.PBOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBOk.Size = New System.Drawing.Size(70, 31)
        Me.PBOk.TabIndex = 15
        Me.PBOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBOk.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.PBView)
        Me.GroupBox1.Controls.Add(Me.PBExer)
        Me.GroupBox1.Location = New System.Drawing.Point(390, 471)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(267, 55)
        Me.GroupBox1.TabIndex = 162
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Exercise Options:"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(700, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(12, 12)
        Me.Label6.TabIndex = 513
        Me.Label6.Text = "*"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(880, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(12, 12)
        Me.Label4.TabIndex = 514
        Me.Label4.Text = "*"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Red
        Me.Label7.Location = New System.Drawing.Point(96, 341)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(12, 12)
        Me.Label7.TabIndex = 515
        Me.Label7.Text = "*"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(712, 467)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 16)
        Me.Label11.TabIndex = 517
        Me.Label11.Text = "= Required"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(700, 469)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(12, 12)
        Me.Label10.TabIndex = 516
        Me.Label10.Text = "*"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 6)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 6)
        '
        'PBPic
        '
        Me.PBPic.AccessibleDescription = "Color Picture"
        Me.PBPic.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBPic.FlatAppearance.BorderSize = 0
        Me.PBPic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBPic.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBPic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBPic.Image = My.Resources.Resources._20x20Picture
        Me.PBPic.Location = New System.Drawing.Point(788, 333)
        Me.PBPic.Name = "PBPic"
        Me.PBPic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBPic.Size = New System.Drawing.Size(20, 20)
        Me.PBPic.TabIndex = 527
        Me.PBPic.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBPic.UseVisualStyleBackColor = False
        Me.PBPic.Visible = False
        '
        'FmProt1
        '
        Me.AcceptButton = Me.PBOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBCancel
        Me.ClientSize = New System.Drawing.Size(899, 532)
        Me.Controls.Add(Me.PBPic)
        Me.Controls.Add(Me.IMView)
        Me.Controls.Add(Me.CBBoth)
        Me.Controls.Add(Me.EnOffice)
        Me.Controls.Add(Me.LOffice)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PBDown)
        Me.Controls.Add(Me.PBUp)
        Me.Controls.Add(Me.PBDelete)
        Me.Controls.Add(Me.PBHelp)
        Me.Controls.Add(Me.PBCancel)
        Me.Controls.Add(Me.PBOk)
        Me.Controls.Add(Me.PBPromote)
        Me.Controls.Add(Me.PBPromoteTop)
        Me.Controls.Add(Me.EnComment)
        Me.Controls.Add(Me.EnICD9)
        Me.Controls.Add(Me.LBExercise)
        Me.Controls.Add(Me.EnDescription)
        Me.Controls.Add(Me.EnShort)
        Me.Controls.Add(Me.PicHolder)
        Me.Controls.Add(Me.FOptions)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LICD9)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmProt1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add New Protocol"
        CType(Me.CBBoth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FOptions.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents PBPromote As System.Windows.Forms.Button
    Public WithEvents PBPromoteTop As System.Windows.Forms.Button
    Public WithEvents EnComment As System.Windows.Forms.TextBox
    Public WithEvents EnOffice As System.Windows.Forms.TextBox
    Public WithEvents EnICD9 As System.Windows.Forms.TextBox
    Public WithEvents LBExercise As System.Windows.Forms.ListBox
    Public WithEvents EnDescription As System.Windows.Forms.TextBox
    Public WithEvents EnShort As System.Windows.Forms.TextBox
    Public WithEvents PicHolder As System.Windows.Forms.GroupBox
    Public WithEvents FOptions As System.Windows.Forms.GroupBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents LOffice As System.Windows.Forms.Label
    Public WithEvents LICD9 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents PBSave As System.Windows.Forms.Button
    Public WithEvents PBRestore As System.Windows.Forms.Button
    Public WithEvents PBDiskDelete As System.Windows.Forms.Button
    Public WithEvents PBPrint As System.Windows.Forms.Button
    Public WithEvents PBCancel As System.Windows.Forms.Button
    Public WithEvents PBOk As System.Windows.Forms.Button
    Public WithEvents PBHelp As System.Windows.Forms.Button
    Public WithEvents PBDown As System.Windows.Forms.Button
    Public WithEvents PBUp As System.Windows.Forms.Button
    Public WithEvents PBDelete As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents PBView As System.Windows.Forms.Button
    Public WithEvents PBExer As System.Windows.Forms.Button
    Friend WithEvents IMView As Leadtools.WinForms.RasterImageViewer
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents MMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents ABWarmUp As System.Windows.Forms.MenuItem
    Friend WithEvents ABWorkout As System.Windows.Forms.MenuItem
    Friend WithEvents ABCoolDown As System.Windows.Forms.MenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ABFavorites As System.Windows.Forms.MenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ABViewEdit As System.Windows.Forms.MenuItem
    Friend WithEvents ABRemove As System.Windows.Forms.MenuItem
    Friend WithEvents ABMoveUp As System.Windows.Forms.MenuItem
    Friend WithEvents ABMoveDown As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Public WithEvents CBBoth As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Public WithEvents PBPic As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
#End Region 
End Class
