<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FmLanguage
#Region "Windows Form Designer generated code "
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.LBList = New System.Windows.Forms.ListBox
		Me.LText = New System.Windows.Forms.Label
		Me.PBDelete = New System.Windows.Forms.Button
		Me.PBHelp = New System.Windows.Forms.Button
		Me.PBCancel = New System.Windows.Forms.Button
		Me.PBAdd = New System.Windows.Forms.Button
		Me.SuspendLayout()
		Me.LBList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LBList.Cursor = System.Windows.Forms.Cursors.Default
		Me.LBList.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LBList.ForeColor = System.Drawing.SystemColors.WindowText
		Me.LBList.ItemHeight = 16
		Me.LBList.Location = New System.Drawing.Point(10, 44)
		Me.LBList.Name = "LBList"
		Me.LBList.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LBList.Size = New System.Drawing.Size(345, 146)
		Me.LBList.TabIndex = 0
		Me.LText.BackColor = System.Drawing.Color.FromARGB(232, 236, 238)
		Me.LText.Cursor = System.Windows.Forms.Cursors.Default
		Me.LText.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LText.ForeColor = System.Drawing.Color.Black
		Me.LText.Location = New System.Drawing.Point(8, 8)
		Me.LText.Name = "LText"
		Me.LText.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LText.Size = New System.Drawing.Size(345, 31)
		Me.LText.TabIndex = 3
		Me.LText.Text = "Select the language you wish to translate and then select the done button."
		Me.PBDelete.AccessibleDescription = "Delete"
		Me.PBDelete.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBDelete.FlatAppearance.BorderSize = 0
		Me.PBDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBDelete.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBDelete.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PBDelete.Image = My.Resources._89x29Delete
		Me.PBDelete.Location = New System.Drawing.Point(99, 192)
		Me.PBDelete.Name = "PBDelete"
		Me.PBDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBDelete.Size = New System.Drawing.Size(91, 31)
		Me.PBDelete.TabIndex = 2
		Me.PBDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBDelete.UseVisualStyleBackColor = False
		Me.PBHelp.AccessibleDescription = "Help"
		Me.PBHelp.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBHelp.FlatAppearance.BorderSize = 0
		Me.PBHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBHelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBHelp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PBHelp.Image = My.Resources._67x29Help
		Me.PBHelp.Location = New System.Drawing.Point(286, 192)
		Me.PBHelp.Name = "PBHelp"
		Me.PBHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBHelp.Size = New System.Drawing.Size(69, 31)
		Me.PBHelp.TabIndex = 4
		Me.PBHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBHelp.UseVisualStyleBackColor = False
		Me.PBCancel.AccessibleDescription = "Done"
		Me.PBCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.PBCancel.FlatAppearance.BorderSize = 0
		Me.PBCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PBCancel.Image = My.Resources._82x29Done
		Me.PBCancel.Location = New System.Drawing.Point(196, 192)
		Me.PBCancel.Name = "PBCancel"
		Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBCancel.Size = New System.Drawing.Size(84, 31)
		Me.PBCancel.TabIndex = 3
		Me.PBCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBCancel.UseVisualStyleBackColor = False
		Me.PBAdd.AccessibleDescription = "Add"
		Me.PBAdd.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBAdd.FlatAppearance.BorderSize = 0
		Me.PBAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBAdd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBAdd.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PBAdd.Image = My.Resources._82x29Add
		Me.PBAdd.Location = New System.Drawing.Point(9, 192)
		Me.PBAdd.Name = "PBAdd"
		Me.PBAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBAdd.Size = New System.Drawing.Size(84, 31)
		Me.PBAdd.TabIndex = 1
		Me.PBAdd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBAdd.UseVisualStyleBackColor = False
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.Color.FromARGB(232, 236, 238)
		Me.CancelButton = Me.PBCancel
		Me.PBCancel.DialogResult = System.Windows.Forms.DialogResult.None
		Me.ClientSize = New System.Drawing.Size(365, 228)
		Me.Controls.Add(PBDelete)
		Me.Controls.Add(PBHelp)
		Me.Controls.Add(PBCancel)
		Me.Controls.Add(PBAdd)
		Me.Controls.Add(LBList)
		Me.Controls.Add(LText)
		Me.Font = New System.Drawing.Font("Arial", 8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FmLanguage"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Choose Language"
		Me.ResumeLayout(False)
	End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents LBList As System.Windows.Forms.ListBox
	Public WithEvents LText As System.Windows.Forms.Label
	Friend WithEvents PBDelete As System.Windows.Forms.Button
	Public WithEvents PBHelp As System.Windows.Forms.Button
	Public WithEvents PBCancel As System.Windows.Forms.Button
	Public WithEvents PBAdd As System.Windows.Forms.Button
#End Region
End Class
