<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmGrid
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents CmDrop As System.Windows.Forms.ComboBox
	Public WithEvents LCaption As System.Windows.Forms.Label
	Public WithEvents PBOk As System.Windows.Forms.Button
	Public WithEvents PBCancel As System.Windows.Forms.Button
	Friend WithEvents EnNum As System.Windows.Forms.NumericUpDown
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.CmDrop = New System.Windows.Forms.ComboBox
		Me.LCaption = New System.Windows.Forms.Label
		Me.PBOk = New System.Windows.Forms.Button
		Me.PBCancel = New System.Windows.Forms.Button
		Me.EnNum = New System.Windows.Forms.NumericUpDown
		CType(Me.EnNum, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		Me.CmDrop.Cursor = System.Windows.Forms.Cursors.Default
		Me.CmDrop.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CmDrop.ForeColor = System.Drawing.SystemColors.WindowText
		Me.CmDrop.Location = New System.Drawing.Point(96, 48)
		Me.CmDrop.Name = "CmDrop"
		Me.CmDrop.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CmDrop.Size = New System.Drawing.Size(209, 24)
		Me.CmDrop.TabIndex = 1
		Me.CmDrop.Visible = False
		Me.LCaption.Cursor = System.Windows.Forms.Cursors.Default
		Me.LCaption.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LCaption.ForeColor = System.Drawing.Color.Black
		Me.LCaption.Location = New System.Drawing.Point(4, 4)
		Me.LCaption.Name = "LCaption"
		Me.LCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LCaption.Size = New System.Drawing.Size(391, 37)
		Me.LCaption.TabIndex = 4
		Me.LCaption.Text = "Please enter the new value for all exercises:"
		Me.PBOk.AccessibleDescription = "Ok"
		Me.PBOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBOk.FlatAppearance.BorderSize = 0
		Me.PBOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBOk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PBOk.Image = My.Resources._68x29Ok
		Me.PBOk.Location = New System.Drawing.Point(118, 88)
		Me.PBOk.Name = "PBOk"
		Me.PBOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBOk.Size = New System.Drawing.Size(70, 31)
		Me.PBOk.TabIndex = 2
		Me.PBOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBOk.UseVisualStyleBackColor = False
		Me.PBCancel.AccessibleDescription = "Cancel"
		Me.PBCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.PBCancel.FlatAppearance.BorderSize = 0
		Me.PBCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PBCancel.Image = My.Resources._82x29Cancel
		Me.PBCancel.Location = New System.Drawing.Point(198, 88)
		Me.PBCancel.Name = "PBCancel"
		Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBCancel.Size = New System.Drawing.Size(84, 31)
		Me.PBCancel.TabIndex = 3
		Me.PBCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBCancel.UseVisualStyleBackColor = False
		Me.EnNum.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EnNum.Location = New System.Drawing.Point(174, 48)
		Me.EnNum.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
		Me.EnNum.Name = "EnNum"
		Me.EnNum.Size = New System.Drawing.Size(52, 22)
		Me.EnNum.TabIndex = 0
		Me.EnNum.Visible = False
		Me.AcceptButton = Me.PBOk
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.CancelButton = Me.PBCancel
		Me.ClientSize = New System.Drawing.Size(400, 130)
		Me.Controls.Add(Me.EnNum)
		Me.Controls.Add(Me.PBCancel)
		Me.Controls.Add(Me.PBOk)
		Me.Controls.Add(Me.CmDrop)
		Me.Controls.Add(Me.LCaption)
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FmGrid"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Set Parameters"
		CType(Me.EnNum, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
