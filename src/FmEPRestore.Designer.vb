<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmEPRestore
#Region "Windows Form Designer generated code "
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.LBList = New System.Windows.Forms.ListBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.PBHelp = New System.Windows.Forms.Button
		Me.PBCancel = New System.Windows.Forms.Button
		Me.PBRestore = New System.Windows.Forms.Button
		Me.SuspendLayout()
		Me.LBList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LBList.Cursor = System.Windows.Forms.Cursors.Default
		Me.LBList.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LBList.ForeColor = System.Drawing.SystemColors.WindowText
		Me.LBList.ItemHeight = 16
		Me.LBList.Location = New System.Drawing.Point(12, 32)
		Me.LBList.Name = "LBList"
		Me.LBList.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LBList.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
		Me.LBList.Size = New System.Drawing.Size(473, 210)
		Me.LBList.TabIndex = 0
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Black
		Me.Label1.Location = New System.Drawing.Point(12, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(337, 17)
		Me.Label1.TabIndex = 4
		Me.Label1.Text = "Select the exercises you want to restore:"
		Me.PBHelp.AccessibleDescription = "Help"
		Me.PBHelp.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBHelp.FlatAppearance.BorderSize = 0
		Me.PBHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBHelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBHelp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PBHelp.Image = My.Resources.Resources._67x29Help
		Me.PBHelp.Location = New System.Drawing.Point(316, 256)
		Me.PBHelp.Name = "PBHelp"
		Me.PBHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBHelp.Size = New System.Drawing.Size(69, 31)
		Me.PBHelp.TabIndex = 3
		Me.PBHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBHelp.UseVisualStyleBackColor = False
		Me.PBCancel.AccessibleDescription = "Done"
		Me.PBCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.PBCancel.FlatAppearance.BorderSize = 0
		Me.PBCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PBCancel.Image = My.Resources.Resources._82x29Done
		Me.PBCancel.Location = New System.Drawing.Point(221, 256)
		Me.PBCancel.Name = "PBCancel"
		Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBCancel.Size = New System.Drawing.Size(84, 31)
		Me.PBCancel.TabIndex = 2
		Me.PBCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBCancel.UseVisualStyleBackColor = False
		Me.PBRestore.AccessibleDescription = "Restore"
		Me.PBRestore.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBRestore.FlatAppearance.BorderSize = 0
		Me.PBRestore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBRestore.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBRestore.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PBRestore.Image = My.Resources.Resources._86x29Restore
		Me.PBRestore.Location = New System.Drawing.Point(112, 256)
		Me.PBRestore.Name = "PBRestore"
		Me.PBRestore.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBRestore.Size = New System.Drawing.Size(98, 31)
		Me.PBRestore.TabIndex = 1
		Me.PBRestore.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBRestore.UseVisualStyleBackColor = False
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.CancelButton = Me.PBCancel
		Me.ClientSize = New System.Drawing.Size(496, 299)
		Me.Controls.Add(PBRestore)
		Me.Controls.Add(PBHelp)
		Me.Controls.Add(PBCancel)
		Me.Controls.Add(LBList)
		Me.Controls.Add(Label1)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FmEPRestore"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Restore Protocol"
		Me.ResumeLayout(False)

	End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents LBList As System.Windows.Forms.ListBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents PBCancel As System.Windows.Forms.Button
	Public WithEvents PBHelp As System.Windows.Forms.Button
	Public WithEvents PBRestore As System.Windows.Forms.Button
#End Region
End Class
