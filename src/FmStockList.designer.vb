<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmStockList
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PBDelete As System.Windows.Forms.Button
    Public WithEvents PBEdit As System.Windows.Forms.Button
    Public WithEvents PBHelp As System.Windows.Forms.Button
    Public WithEvents PBCancel As System.Windows.Forms.Button
    Public WithEvents PBAdd As System.Windows.Forms.Button
    Public WithEvents LBList As System.Windows.Forms.ListBox
    Friend WithEvents PBSelect As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PBDelete = New System.Windows.Forms.Button()
        Me.PBEdit = New System.Windows.Forms.Button()
        Me.PBHelp = New System.Windows.Forms.Button()
        Me.PBCancel = New System.Windows.Forms.Button()
        Me.PBAdd = New System.Windows.Forms.Button()
        Me.LBList = New System.Windows.Forms.ListBox()
        Me.PBSelect = New System.Windows.Forms.Button()
        Me.SuspendLayout()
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
        Me.PBDelete.Location = New System.Drawing.Point(254, 193)
        Me.PBDelete.Name = "PBDelete"
        Me.PBDelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBDelete.Size = New System.Drawing.Size(91, 31)
        Me.PBDelete.TabIndex = 4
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
        Me.PBEdit.Location = New System.Drawing.Point(170, 193)
        Me.PBEdit.Name = "PBEdit"
        Me.PBEdit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBEdit.Size = New System.Drawing.Size(78, 31)
        Me.PBEdit.TabIndex = 3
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
        Me.PBHelp.Location = New System.Drawing.Point(441, 193)
        Me.PBHelp.Name = "PBHelp"
        Me.PBHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBHelp.Size = New System.Drawing.Size(69, 31)
        Me.PBHelp.TabIndex = 6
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
        Me.PBCancel.Location = New System.Drawing.Point(351, 193)
        Me.PBCancel.Name = "PBCancel"
        Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBCancel.Size = New System.Drawing.Size(84, 31)
        Me.PBCancel.TabIndex = 5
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
        Me.PBAdd.Location = New System.Drawing.Point(80, 193)
        Me.PBAdd.Name = "PBAdd"
        Me.PBAdd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBAdd.Size = New System.Drawing.Size(84, 31)
        Me.PBAdd.TabIndex = 2
        Me.PBAdd.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBAdd.UseVisualStyleBackColor = False
        '
        'LBList
        '
        Me.LBList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBList.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBList.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBList.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LBList.ItemHeight = 16
        Me.LBList.Location = New System.Drawing.Point(10, 9)
        Me.LBList.Name = "LBList"
        Me.LBList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBList.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.LBList.Size = New System.Drawing.Size(500, 178)
        Me.LBList.TabIndex = 0
        '
        'PBSelect
        '
        Me.PBSelect.AccessibleDescription = "Select"
        Me.PBSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBSelect.FlatAppearance.BorderSize = 0
        Me.PBSelect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBSelect.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBSelect.Image = My.Resources.Resources._65x29Select
        Me.PBSelect.Location = New System.Drawing.Point(7, 193)
        Me.PBSelect.Name = "PBSelect"
        Me.PBSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBSelect.Size = New System.Drawing.Size(67, 31)
        Me.PBSelect.TabIndex = 1
        Me.PBSelect.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBSelect.UseVisualStyleBackColor = False
        '
        'FmStockList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBCancel
        Me.ClientSize = New System.Drawing.Size(517, 232)
        Me.Controls.Add(Me.PBSelect)
        Me.Controls.Add(Me.PBDelete)
        Me.Controls.Add(Me.PBEdit)
        Me.Controls.Add(Me.PBHelp)
        Me.Controls.Add(Me.PBCancel)
        Me.Controls.Add(Me.PBAdd)
        Me.Controls.Add(Me.LBList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmStockList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stock Comments"
        Me.ResumeLayout(False)

    End Sub
End Class
