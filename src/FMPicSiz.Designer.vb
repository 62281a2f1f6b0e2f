Partial Class FMPicSiz
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(Disposing)
	End Sub

	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FMPicSiz))
Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.RBOptions = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.SSFrame1 = New System.Windows.Forms.GroupBox
        Me.RBOrientation = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.Label1 = New System.Windows.Forms.Label
        Me.PBHelp = New System.Windows.Forms.Button
        Me.PBCancel = New System.Windows.Forms.Button
        Me.PBOk = New System.Windows.Forms.Button
        Me.Frame1.SuspendLayout()
        CType(Me.RBOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SSFrame1.SuspendLayout()
        CType(Me.RBOrientation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.Controls.Add(Me.RBOptions)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(208, 124)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(133, 65)
        Me.Frame1.TabIndex = 10
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Stretch Options:"
        '
        'RBOptions
        '
        Me.RBOptions.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.RBOptions.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBOptions.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
        ValueListItem1.DataValue = "ValueListItem0"
        ValueListItem1.DisplayText = "Stretch"
        ValueListItem2.DataValue = "ValueListItem1"
        ValueListItem2.DisplayText = "Do Not Stretch"
        Me.RBOptions.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
        Me.RBOptions.ItemSpacingVertical = 6
        Me.RBOptions.Location = New System.Drawing.Point(22, 15)
        Me.RBOptions.Name = "RBOptions"
        Me.RBOptions.Size = New System.Drawing.Size(105, 47)
        Me.RBOptions.TabIndex = 27
        '
        'SSFrame1
        '
        Me.SSFrame1.Controls.Add(Me.RBOrientation)
        Me.SSFrame1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SSFrame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.SSFrame1.Location = New System.Drawing.Point(66, 124)
        Me.SSFrame1.Name = "SSFrame1"
        Me.SSFrame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.SSFrame1.Size = New System.Drawing.Size(118, 90)
        Me.SSFrame1.TabIndex = 8
        Me.SSFrame1.TabStop = False
        Me.SSFrame1.Text = "Picture Orientation:"
        '
        'RBOrientation
        '
        Me.RBOrientation.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.RBOrientation.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBOrientation.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
        ValueListItem3.DataValue = "ValueListItem0"
        ValueListItem3.DisplayText = "Square"
        ValueListItem4.DataValue = "ValueListItem1"
        ValueListItem4.DisplayText = "Vertical"
        ValueListItem5.DataValue = "ValueListItem2"
        ValueListItem5.DisplayText = "Horizontal"
        Me.RBOrientation.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem3, ValueListItem4, ValueListItem5})
        Me.RBOrientation.ItemSpacingVertical = 6
        Me.RBOrientation.Location = New System.Drawing.Point(16, 17)
        Me.RBOrientation.Name = "RBOrientation"
        Me.RBOrientation.Size = New System.Drawing.Size(96, 71)
        Me.RBOrientation.TabIndex = 26
        '
        'Label1
        '
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(433, 113)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'PBHelp
        '
        Me.PBHelp.AccessibleDescription = "Help"
        Me.PBHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBHelp.FlatAppearance.BorderSize = 0
        Me.PBHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBHelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBHelp.Image = Global.Zentemex.My.Resources.Resources._67x29Help
        Me.PBHelp.Location = New System.Drawing.Point(269, 229)
        Me.PBHelp.Name = "PBHelp"
        Me.PBHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBHelp.Size = New System.Drawing.Size(69, 31)
        Me.PBHelp.TabIndex = 7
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
        Me.PBCancel.Image = Global.Zentemex.My.Resources.Resources._82x29Cancel
        Me.PBCancel.Location = New System.Drawing.Point(179, 229)
        Me.PBCancel.Name = "PBCancel"
        Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBCancel.Size = New System.Drawing.Size(84, 31)
        Me.PBCancel.TabIndex = 6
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
        Me.PBOk.Image = Global.Zentemex.My.Resources.Resources._68x29Ok
        Me.PBOk.Location = New System.Drawing.Point(103, 229)
        Me.PBOk.Name = "PBOk"
        Me.PBOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBOk.Size = New System.Drawing.Size(70, 31)
        Me.PBOk.TabIndex = 5
        Me.PBOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBOk.UseVisualStyleBackColor = False
        '
        'FMPicSiz
        '
        Me.AcceptButton = Me.PBOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBCancel
        Me.ClientSize = New System.Drawing.Size(440, 272)
        Me.Controls.Add(Me.PBHelp)
        Me.Controls.Add(Me.PBCancel)
        Me.Controls.Add(Me.PBOk)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.SSFrame1)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(163, 127)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FMPicSiz"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Picture Size"
        Me.Frame1.ResumeLayout(False)
        CType(Me.RBOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SSFrame1.ResumeLayout(False)
        CType(Me.RBOrientation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

	End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Frame1 As System.Windows.Forms.GroupBox
	Public WithEvents SSFrame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PBHelp As System.Windows.Forms.Button
    Public WithEvents PBCancel As System.Windows.Forms.Button
    Friend WithEvents RBOrientation As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents RBOptions As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Public WithEvents PBOk As System.Windows.Forms.Button
#End Region 
End Class
