<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmPract
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.LBPract = New System.Windows.Forms.ListBox
        Me.PBDelete = New System.Windows.Forms.Button
        Me.PBEdit = New System.Windows.Forms.Button
        Me.PBHelp = New System.Windows.Forms.Button
        Me.PBCancel = New System.Windows.Forms.Button
        Me.PBAdd = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LBPract
        '
        Me.LBPract.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBPract.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBPract.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBPract.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LBPract.ItemHeight = 16
        Me.LBPract.Location = New System.Drawing.Point(6, 6)
        Me.LBPract.Name = "LBPract"
        Me.LBPract.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBPract.Size = New System.Drawing.Size(424, 162)
        Me.LBPract.TabIndex = 0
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
        Me.PBDelete.Location = New System.Drawing.Point(176, 178)
        Me.PBDelete.Name = "PBDelete"
        Me.PBDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBDelete.Size = New System.Drawing.Size(91, 31)
        Me.PBDelete.TabIndex = 3
        Me.PBDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBDelete.UseVisualStyleBackColor = False
        '
        'PBEdit
        '
        Me.PBEdit.AccessibleDescription = "Edit"
        Me.PBEdit.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBEdit.FlatAppearance.BorderSize = 0
        Me.PBEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBEdit.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBEdit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBEdit.Image = My.Resources.Resources._76x29Edit
        Me.PBEdit.Location = New System.Drawing.Point(93, 178)
        Me.PBEdit.Name = "PBEdit"
        Me.PBEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBEdit.Size = New System.Drawing.Size(78, 31)
        Me.PBEdit.TabIndex = 2
        Me.PBEdit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBEdit.UseVisualStyleBackColor = False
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
        Me.PBHelp.Location = New System.Drawing.Point(361, 178)
        Me.PBHelp.Name = "PBHelp"
        Me.PBHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBHelp.Size = New System.Drawing.Size(69, 31)
        Me.PBHelp.TabIndex = 5
        Me.PBHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBHelp.UseVisualStyleBackColor = False
        '
        'PBCancel
        '
        Me.PBCancel.AccessibleDescription = "Done"
        Me.PBCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.PBCancel.FlatAppearance.BorderSize = 0
        Me.PBCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBCancel.Image = My.Resources.Resources._82x29Done
        Me.PBCancel.Location = New System.Drawing.Point(272, 178)
        Me.PBCancel.Name = "PBCancel"
        Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBCancel.Size = New System.Drawing.Size(84, 31)
        Me.PBCancel.TabIndex = 4
        Me.PBCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBCancel.UseVisualStyleBackColor = False
        '
        'PBAdd
        '
        Me.PBAdd.AccessibleDescription = "Add"
        Me.PBAdd.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBAdd.FlatAppearance.BorderSize = 0
        Me.PBAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBAdd.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBAdd.Image = My.Resources.Resources._82x29Add
        Me.PBAdd.Location = New System.Drawing.Point(4, 178)
        Me.PBAdd.Name = "PBAdd"
        Me.PBAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBAdd.Size = New System.Drawing.Size(84, 31)
        Me.PBAdd.TabIndex = 1
        Me.PBAdd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBAdd.UseVisualStyleBackColor = False
        '
        'FmPract
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBCancel
        Me.ClientSize = New System.Drawing.Size(435, 214)
        Me.Controls.Add(Me.PBDelete)
        Me.Controls.Add(Me.PBEdit)
        Me.Controls.Add(Me.PBHelp)
        Me.Controls.Add(Me.PBCancel)
        Me.Controls.Add(Me.PBAdd)
        Me.Controls.Add(Me.LBPract)
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(120, 155)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmPract"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Maintain Staff"
        Me.ResumeLayout(False)

    End Sub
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
	Public WithEvents LBPract As System.Windows.Forms.ListBox
	Friend WithEvents PBDelete As System.Windows.Forms.Button
	Public WithEvents PBEdit As System.Windows.Forms.Button
	Public WithEvents PBHelp As System.Windows.Forms.Button
	Public WithEvents PBCancel As System.Windows.Forms.Button
	Public WithEvents PBAdd As System.Windows.Forms.Button
#End Region 
End Class
