Partial Class FmPatHistory
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents SSFrame1 As System.Windows.Forms.GroupBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents PBHelp As System.Windows.Forms.Button
	Public WithEvents PBCancel As System.Windows.Forms.Button
	Friend WithEvents RBHistory As Infragistics.Win.UltraWinEditors.UltraOptionSet
	Friend WithEvents EnEnd As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
	Friend WithEvents EnStart As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
	Friend WithEvents PBOk As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmPatHistory))
		Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.SSFrame1 = New System.Windows.Forms.GroupBox
		Me.RBHistory = New Infragistics.Win.UltraWinEditors.UltraOptionSet
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.PBHelp = New System.Windows.Forms.Button
		Me.PBCancel = New System.Windows.Forms.Button
		Me.PBOk = New System.Windows.Forms.Button
		Me.EnEnd = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
		Me.EnStart = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
		Me.SSFrame1.SuspendLayout()
		CType(Me.RBHistory, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.EnEnd, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.EnStart, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'SSFrame1
		'
		Me.SSFrame1.Controls.Add(Me.RBHistory)
		Me.SSFrame1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.SSFrame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.SSFrame1.Location = New System.Drawing.Point(32, 2)
		Me.SSFrame1.Name = "SSFrame1"
		Me.SSFrame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.SSFrame1.Size = New System.Drawing.Size(209, 51)
		Me.SSFrame1.TabIndex = 6
		Me.SSFrame1.TabStop = False
		Me.SSFrame1.Text = "Client History Options:"
		'
		'RBHistory
		'
		Me.RBHistory.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
		Me.RBHistory.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBHistory.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
		ValueListItem1.DataValue = "ValueListItem0"
		ValueListItem1.DisplayText = "Archive"
		ValueListItem2.DataValue = "ValueListItem1"
		ValueListItem2.DisplayText = "Restore"
		Me.RBHistory.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2})
		Me.RBHistory.ItemSpacingVertical = 6
		Me.RBHistory.Location = New System.Drawing.Point(24, 21)
		Me.RBHistory.Name = "RBHistory"
		Me.RBHistory.Size = New System.Drawing.Size(162, 26)
		Me.RBHistory.TabIndex = 25
		'
		'Label2
		'
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.Black
		Me.Label2.Location = New System.Drawing.Point(45, 98)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(79, 19)
		Me.Label2.TabIndex = 12
		Me.Label2.Text = "End Date:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'Label1
		'
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Black
		Me.Label1.Location = New System.Drawing.Point(45, 66)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(79, 19)
		Me.Label1.TabIndex = 11
		Me.Label1.Text = "Start Date:"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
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
		Me.PBHelp.Location = New System.Drawing.Point(193, 133)
		Me.PBHelp.Name = "PBHelp"
		Me.PBHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBHelp.Size = New System.Drawing.Size(69, 31)
		Me.PBHelp.TabIndex = 24
		Me.PBHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBHelp.UseVisualStyleBackColor = False
		'
		'PBCancel
		'
		Me.PBCancel.AccessibleDescription = "Cancel"
		Me.PBCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBCancel.FlatAppearance.BorderSize = 0
		Me.PBCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PBCancel.Image = My.Resources.Resources._82x29Cancel
		Me.PBCancel.Location = New System.Drawing.Point(94, 133)
		Me.PBCancel.Name = "PBCancel"
		Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBCancel.Size = New System.Drawing.Size(84, 31)
		Me.PBCancel.TabIndex = 23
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
		Me.PBOk.Location = New System.Drawing.Point(9, 133)
		Me.PBOk.Name = "PBOk"
		Me.PBOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBOk.Size = New System.Drawing.Size(70, 31)
		Me.PBOk.TabIndex = 22
		Me.PBOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBOk.UseVisualStyleBackColor = False
		'
		'EnEnd
		'
		Me.EnEnd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EnEnd.Location = New System.Drawing.Point(130, 96)
		Me.EnEnd.Name = "EnEnd"
		Me.EnEnd.Size = New System.Drawing.Size(95, 24)
		Me.EnEnd.TabIndex = 26
		'
		'EnStart
		'
		Me.EnStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EnStart.Location = New System.Drawing.Point(130, 62)
		Me.EnStart.Name = "EnStart"
		Me.EnStart.Size = New System.Drawing.Size(95, 24)
		Me.EnStart.TabIndex = 25
		'
		'FmPatHistory
		'
		Me.AcceptButton = Me.PBOk
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(270, 169)
		Me.Controls.Add(Me.EnEnd)
		Me.Controls.Add(Me.EnStart)
		Me.Controls.Add(Me.PBHelp)
		Me.Controls.Add(Me.PBCancel)
		Me.Controls.Add(Me.PBOk)
		Me.Controls.Add(Me.SSFrame1)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(204, 106)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FmPatHistory"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Archive Client History"
		Me.SSFrame1.ResumeLayout(False)
		CType(Me.RBHistory, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.EnEnd, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.EnStart, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
