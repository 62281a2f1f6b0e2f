<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmReport
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents PBHelp As System.Windows.Forms.Button
	Public WithEvents PBCancel As System.Windows.Forms.Button
	Public WithEvents PBView As System.Windows.Forms.Button
	Friend WithEvents CBThumbnail As Infragistics.Win.UltraWinEditors.UltraCheckEditor
	Public WithEvents PBPrint As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmReport))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Label1 = New System.Windows.Forms.Label
		Me.PBHelp = New System.Windows.Forms.Button
		Me.PBCancel = New System.Windows.Forms.Button
		Me.PBView = New System.Windows.Forms.Button
		Me.PBPrint = New System.Windows.Forms.Button
		Me.CBThumbnail = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
		CType(Me.CBThumbnail, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'Label1
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Black
		Me.Label1.Location = New System.Drawing.Point(3, 1)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(109, 17)
		Me.Label1.TabIndex = 24
		Me.Label1.Text = "Choose Print Criteria:"
		'PBHelp
		Me.PBHelp.AccessibleDescription = "Help"
		Me.PBHelp.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBHelp.FlatAppearance.BorderSize = 0
		Me.PBHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBHelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBHelp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PBHelp.Image = My.Resources._67x29Help
		Me.PBHelp.Location = New System.Drawing.Point(337, 301)
		Me.PBHelp.Name = "PBHelp"
		Me.PBHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBHelp.Size = New System.Drawing.Size(69, 31)
		Me.PBHelp.TabIndex = 4
		Me.PBHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBHelp.UseVisualStyleBackColor = False
		'PBCancel
		Me.PBCancel.AccessibleDescription = "Cancel"
		Me.PBCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.PBCancel.FlatAppearance.BorderSize = 0
		Me.PBCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PBCancel.Image = My.Resources._82x29Cancel
		Me.PBCancel.Location = New System.Drawing.Point(247, 301)
		Me.PBCancel.Name = "PBCancel"
		Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBCancel.Size = New System.Drawing.Size(84, 31)
		Me.PBCancel.TabIndex = 3
		Me.PBCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBCancel.UseVisualStyleBackColor = False
		'PBView
		Me.PBView.AccessibleDescription = "Print Preview"
		Me.PBView.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBView.FlatAppearance.BorderSize = 0
		Me.PBView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBView.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBView.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PBView.Image = My.Resources._118x29PrintPreview
		Me.PBView.Location = New System.Drawing.Point(121, 301)
		Me.PBView.Name = "PBView"
		Me.PBView.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBView.Size = New System.Drawing.Size(120, 31)
		Me.PBView.TabIndex = 2
		Me.PBView.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBView.UseVisualStyleBackColor = False
		'PBPrint
		Me.PBPrint.AccessibleDescription = "Print"
		Me.PBPrint.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBPrint.FlatAppearance.BorderSize = 0
		Me.PBPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBPrint.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBPrint.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PBPrint.Image = My.Resources._82x29Print
		Me.PBPrint.Location = New System.Drawing.Point(31, 300)
		Me.PBPrint.Name = "PBPrint"
		Me.PBPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBPrint.Size = New System.Drawing.Size(84, 31)
		Me.PBPrint.TabIndex = 1
		Me.PBPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBPrint.UseVisualStyleBackColor = False
		'CBThumbnail
		Me.CBThumbnail.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(CType(resources.GetObject("CBThumbnail.GlyphInfo"), System.Drawing.Bitmap), System.Drawing.Bitmap), "Custom checkbox glyphs")
		Me.CBThumbnail.Location = New System.Drawing.Point(132, 275)
		Me.CBThumbnail.Name = "CBThumbnail"
		Me.CBThumbnail.Size = New System.Drawing.Size(173, 20)
		Me.CBThumbnail.TabIndex = 183
		Me.CBThumbnail.Text = "Print Thumbnail Pictures"
		Me.CBThumbnail.UseAppStyling = False
		Me.CBThumbnail.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
		Me.CBThumbnail.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
		'FmReport
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.CancelButton = Me.PBCancel
		Me.ClientSize = New System.Drawing.Size(436, 344)
		Me.Controls.Add(Me.CBThumbnail)
		Me.Controls.Add(Me.PBHelp)
		Me.Controls.Add(Me.PBCancel)
		Me.Controls.Add(Me.PBView)
		Me.Controls.Add(Me.PBPrint)
		Me.Controls.Add(Me.Label1)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FmReport"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		CType(Me.CBThumbnail, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
End Class
