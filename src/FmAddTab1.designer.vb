<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmAddTab1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents EnTabName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents PBCancel As System.Windows.Forms.Button
    Public WithEvents PBNext As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PBCancel = New System.Windows.Forms.Button
        Me.PBNext = New System.Windows.Forms.Button
        Me.EnTabName = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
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
        Me.PBCancel.Location = New System.Drawing.Point(277, 34)
        Me.PBCancel.Name = "PBCancel"
        Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBCancel.Size = New System.Drawing.Size(84, 31)
        Me.PBCancel.TabIndex = 2
        Me.PBCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBCancel.UseVisualStyleBackColor = False
        '
        'PBNext
        '
        Me.PBNext.AccessibleDescription = "Next"
        Me.PBNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBNext.FlatAppearance.BorderSize = 0
        Me.PBNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBNext.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.PBNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBNext.Image = Global.Zentemex.My.Resources.Resources._69x29Next
        Me.PBNext.Location = New System.Drawing.Point(200, 34)
        Me.PBNext.Name = "PBNext"
        Me.PBNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBNext.Size = New System.Drawing.Size(71, 31)
        Me.PBNext.TabIndex = 1
        Me.PBNext.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBNext.UseVisualStyleBackColor = False
        '
        'EnTabName
        '
        Me.EnTabName.BackColor = System.Drawing.Color.White
        Me.EnTabName.Location = New System.Drawing.Point(200, 6)
        Me.EnTabName.MaxLength = 15
        Me.EnTabName.Name = "EnTabName"
        Me.EnTabName.Size = New System.Drawing.Size(164, 20)
        Me.EnTabName.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(6, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(204, 16)
        Me.Label1.TabIndex = 107
        Me.Label1.Text = "Enter the Name of Custom Search Tab:"
        '
        'FmAddTab1
        '
        Me.AcceptButton = Me.PBNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBCancel
        Me.ClientSize = New System.Drawing.Size(370, 80)
        Me.Controls.Add(Me.EnTabName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PBCancel)
        Me.Controls.Add(Me.PBNext)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmAddTab1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Custom Search Tab"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
