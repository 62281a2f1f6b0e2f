<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmPat
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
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
	Public WithEvents CMPractitioner As System.Windows.Forms.ComboBox
	Public WithEvents FPractitioner As System.Windows.Forms.GroupBox
	Public WithEvents CMPatient As System.Windows.Forms.ComboBox
	Public WithEvents FPatient As System.Windows.Forms.GroupBox
	Public WithEvents Frame3D1 As System.Windows.Forms.GroupBox
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents PBHelp As System.Windows.Forms.Button
	Public WithEvents PBCancel As System.Windows.Forms.Button
	Public WithEvents PBView As System.Windows.Forms.Button
	Friend WithEvents RBCriteria As Infragistics.Win.UltraWinEditors.UltraOptionSet
	Friend WithEvents EnStart As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
	Friend WithEvents EnEnd As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
	Public WithEvents PBPrint As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmPat))
Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.FPractitioner = New System.Windows.Forms.GroupBox
Me.CMPractitioner = New System.Windows.Forms.ComboBox
Me.FPatient = New System.Windows.Forms.GroupBox
Me.CMPatient = New System.Windows.Forms.ComboBox
Me.Frame3D1 = New System.Windows.Forms.GroupBox
Me.RBCriteria = New Infragistics.Win.UltraWinEditors.UltraOptionSet
Me.Label2 = New System.Windows.Forms.Label
Me.Label1 = New System.Windows.Forms.Label
Me.PBHelp = New System.Windows.Forms.Button
Me.PBCancel = New System.Windows.Forms.Button
Me.PBView = New System.Windows.Forms.Button
Me.PBPrint = New System.Windows.Forms.Button
Me.EnStart = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
Me.EnEnd = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
Me.FPractitioner.SuspendLayout()
Me.FPatient.SuspendLayout()
Me.Frame3D1.SuspendLayout()
CType(Me.RBCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.EnStart, System.ComponentModel.ISupportInitialize).BeginInit()
CType(Me.EnEnd, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'FPractitioner
'
Me.FPractitioner.Controls.Add(Me.CMPractitioner)
Me.FPractitioner.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.FPractitioner.ForeColor = System.Drawing.Color.Black
Me.FPractitioner.Location = New System.Drawing.Point(59, 228)
Me.FPractitioner.Name = "FPractitioner"
Me.FPractitioner.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.FPractitioner.Size = New System.Drawing.Size(271, 55)
Me.FPractitioner.TabIndex = 15
Me.FPractitioner.TabStop = False
Me.FPractitioner.Text = "Staff Name:"
'
'CMPractitioner
'
Me.CMPractitioner.Cursor = System.Windows.Forms.Cursors.Default
Me.CMPractitioner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.CMPractitioner.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.CMPractitioner.ForeColor = System.Drawing.SystemColors.WindowText
Me.CMPractitioner.Location = New System.Drawing.Point(12, 24)
Me.CMPractitioner.Name = "CMPractitioner"
Me.CMPractitioner.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.CMPractitioner.Size = New System.Drawing.Size(247, 24)
Me.CMPractitioner.TabIndex = 6
'
'FPatient
'
Me.FPatient.Controls.Add(Me.CMPatient)
Me.FPatient.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.FPatient.ForeColor = System.Drawing.Color.Black
Me.FPatient.Location = New System.Drawing.Point(59, 168)
Me.FPatient.Name = "FPatient"
Me.FPatient.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.FPatient.Size = New System.Drawing.Size(271, 55)
Me.FPatient.TabIndex = 14
Me.FPatient.TabStop = False
Me.FPatient.Text = "Client Name:"
'
'CMPatient
'
Me.CMPatient.Cursor = System.Windows.Forms.Cursors.Default
Me.CMPatient.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.CMPatient.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.CMPatient.ForeColor = System.Drawing.SystemColors.WindowText
Me.CMPatient.Location = New System.Drawing.Point(12, 24)
Me.CMPatient.Name = "CMPatient"
Me.CMPatient.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.CMPatient.Size = New System.Drawing.Size(247, 24)
Me.CMPatient.TabIndex = 5
'
'Frame3D1
'
Me.Frame3D1.Controls.Add(Me.RBCriteria)
Me.Frame3D1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Frame3D1.ForeColor = System.Drawing.Color.Black
Me.Frame3D1.Location = New System.Drawing.Point(59, 0)
Me.Frame3D1.Name = "Frame3D1"
Me.Frame3D1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Frame3D1.Size = New System.Drawing.Size(271, 97)
Me.Frame3D1.TabIndex = 0
Me.Frame3D1.TabStop = False
Me.Frame3D1.Text = "Report Search Criteria:"
'
'RBCriteria
'
Me.RBCriteria.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
Me.RBCriteria.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBCriteria.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
ValueListItem1.DataValue = "ValueListItem0"
ValueListItem1.DisplayText = "Date Range Only"
ValueListItem2.DataValue = "ValueListItem1"
ValueListItem2.DisplayText = "Date Range and Client Name"
ValueListItem3.DataValue = "ValueListItem2"
ValueListItem3.DisplayText = "Date Range and Staff Name"
Me.RBCriteria.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3})
Me.RBCriteria.ItemSpacingVertical = 6
Me.RBCriteria.Location = New System.Drawing.Point(12, 21)
Me.RBCriteria.Name = "RBCriteria"
Me.RBCriteria.Size = New System.Drawing.Size(234, 70)
Me.RBCriteria.TabIndex = 16
'
'Label2
'
Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label2.ForeColor = System.Drawing.Color.Black
Me.Label2.Location = New System.Drawing.Point(111, 138)
Me.Label2.Name = "Label2"
Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label2.Size = New System.Drawing.Size(76, 19)
Me.Label2.TabIndex = 5
Me.Label2.Text = "End Date:"
Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
'
'Label1
'
Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label1.ForeColor = System.Drawing.Color.Black
Me.Label1.Location = New System.Drawing.Point(108, 107)
Me.Label1.Name = "Label1"
Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label1.Size = New System.Drawing.Size(79, 19)
Me.Label1.TabIndex = 4
Me.Label1.Text = "Start Date:"
Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
Me.PBHelp.Location = New System.Drawing.Point(311, 291)
Me.PBHelp.Name = "PBHelp"
Me.PBHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.PBHelp.Size = New System.Drawing.Size(69, 31)
Me.PBHelp.TabIndex = 10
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
Me.PBCancel.Location = New System.Drawing.Point(221, 291)
Me.PBCancel.Name = "PBCancel"
Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.PBCancel.Size = New System.Drawing.Size(84, 31)
Me.PBCancel.TabIndex = 9
Me.PBCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
Me.PBCancel.UseVisualStyleBackColor = False
'
'PBView
'
Me.PBView.AccessibleDescription = "Print Preview"
Me.PBView.Cursor = System.Windows.Forms.Cursors.Default
Me.PBView.FlatAppearance.BorderSize = 0
Me.PBView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
Me.PBView.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.PBView.ForeColor = System.Drawing.SystemColors.ControlText
Me.PBView.Image = Global.Zentemex.My.Resources.Resources._118x29PrintPreview
Me.PBView.Location = New System.Drawing.Point(95, 290)
Me.PBView.Name = "PBView"
Me.PBView.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.PBView.Size = New System.Drawing.Size(120, 32)
Me.PBView.TabIndex = 8
Me.PBView.TextAlign = System.Drawing.ContentAlignment.BottomCenter
Me.PBView.UseVisualStyleBackColor = False
'
'PBPrint
'
Me.PBPrint.AccessibleDescription = "Print"
Me.PBPrint.Cursor = System.Windows.Forms.Cursors.Default
Me.PBPrint.FlatAppearance.BorderSize = 0
Me.PBPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
Me.PBPrint.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.PBPrint.ForeColor = System.Drawing.SystemColors.ControlText
Me.PBPrint.Image = Global.Zentemex.My.Resources.Resources._82x29Print
Me.PBPrint.Location = New System.Drawing.Point(5, 290)
Me.PBPrint.Name = "PBPrint"
Me.PBPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.PBPrint.Size = New System.Drawing.Size(84, 31)
Me.PBPrint.TabIndex = 7
Me.PBPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
Me.PBPrint.UseVisualStyleBackColor = False
'
'EnStart
'
Me.EnStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.EnStart.Location = New System.Drawing.Point(186, 103)
Me.EnStart.Name = "EnStart"
Me.EnStart.Size = New System.Drawing.Size(95, 24)
Me.EnStart.TabIndex = 16
'
'EnEnd
'
Me.EnEnd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.EnEnd.Location = New System.Drawing.Point(186, 137)
Me.EnEnd.Name = "EnEnd"
Me.EnEnd.Size = New System.Drawing.Size(95, 24)
Me.EnEnd.TabIndex = 17
'
'FmPat
'
Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
Me.CancelButton = Me.PBCancel
Me.ClientSize = New System.Drawing.Size(388, 333)
Me.ControlBox = False
Me.Controls.Add(Me.EnEnd)
Me.Controls.Add(Me.EnStart)
Me.Controls.Add(Me.PBHelp)
Me.Controls.Add(Me.PBCancel)
Me.Controls.Add(Me.PBView)
Me.Controls.Add(Me.PBPrint)
Me.Controls.Add(Me.FPractitioner)
Me.Controls.Add(Me.FPatient)
Me.Controls.Add(Me.Frame3D1)
Me.Controls.Add(Me.Label2)
Me.Controls.Add(Me.Label1)
Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.ForeColor = System.Drawing.SystemColors.WindowText
Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
Me.KeyPreview = True
Me.MaximizeBox = False
Me.MinimizeBox = False
Me.Name = "FmPat"
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
Me.Text = "Client History Report"
Me.FPractitioner.ResumeLayout(False)
Me.FPatient.ResumeLayout(False)
Me.Frame3D1.ResumeLayout(False)
CType(Me.RBCriteria, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.EnStart, System.ComponentModel.ISupportInitialize).EndInit()
CType(Me.EnEnd, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
#End Region
End Class
