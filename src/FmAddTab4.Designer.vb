<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmAddTab4
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents PBCancel As System.Windows.Forms.Button
    Public WithEvents PBPrev As System.Windows.Forms.Button
    Friend WithEvents PBAdd As System.Windows.Forms.Button
    Friend WithEvents PBDelete As System.Windows.Forms.Button
    Friend WithEvents LBCustom As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents PBDone As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmAddTab4))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PBCancel = New System.Windows.Forms.Button()
        Me.PBPrev = New System.Windows.Forms.Button()
        Me.PBAdd = New System.Windows.Forms.Button()
        Me.PBDelete = New System.Windows.Forms.Button()
        Me.LBCustom = New System.Windows.Forms.CheckedListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PBDone = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(16, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(758, 52)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'PBCancel
        '
        Me.PBCancel.AccessibleDescription = "Cancel"
        Me.PBCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.PBCancel.FlatAppearance.BorderSize = 0
        Me.PBCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBCancel.Image = My.Resources.Resources._82x29Cancel
        Me.PBCancel.Location = New System.Drawing.Point(230, 494)
        Me.PBCancel.Name = "PBCancel"
        Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBCancel.Size = New System.Drawing.Size(84, 31)
        Me.PBCancel.TabIndex = 3
        Me.PBCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBCancel.UseVisualStyleBackColor = False
        '
        'PBPrev
        '
        Me.PBPrev.AccessibleDescription = "Back"
        Me.PBPrev.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBPrev.FlatAppearance.BorderSize = 0
        Me.PBPrev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBPrev.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBPrev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBPrev.Image = My.Resources.Resources._69x29Back
        Me.PBPrev.Location = New System.Drawing.Point(612, 494)
        Me.PBPrev.Name = "PBPrev"
        Me.PBPrev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBPrev.Size = New System.Drawing.Size(71, 31)
        Me.PBPrev.TabIndex = 4
        Me.PBPrev.UseVisualStyleBackColor = False
        '
        'PBAdd
        '
        Me.PBAdd.AccessibleDescription = "Add"
        Me.PBAdd.FlatAppearance.BorderSize = 0
        Me.PBAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBAdd.Image = My.Resources.Resources._82x29Add
        Me.PBAdd.Location = New System.Drawing.Point(18, 493)
        Me.PBAdd.Name = "PBAdd"
        Me.PBAdd.Size = New System.Drawing.Size(84, 31)
        Me.PBAdd.TabIndex = 1
        '
        'PBDelete
        '
        Me.PBDelete.AccessibleDescription = "Delete"
        Me.PBDelete.FlatAppearance.BorderSize = 0
        Me.PBDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBDelete.Image = My.Resources.Resources._89x29Delete
        Me.PBDelete.Location = New System.Drawing.Point(105, 494)
        Me.PBDelete.Name = "PBDelete"
        Me.PBDelete.Size = New System.Drawing.Size(91, 31)
        Me.PBDelete.TabIndex = 2
        '
        'LBCustom
        '
        Me.LBCustom.CheckOnClick = True
        Me.LBCustom.Location = New System.Drawing.Point(18, 335)
        Me.LBCustom.Name = "LBCustom"
        Me.LBCustom.Size = New System.Drawing.Size(178, 154)
        Me.LBCustom.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(20, 315)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(180, 20)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Custom Search Criteria:"
        '
        'PBDone
        '
        Me.PBDone.AccessibleDescription = "Done"
        Me.PBDone.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBDone.FlatAppearance.BorderSize = 0
        Me.PBDone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBDone.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBDone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBDone.Image = My.Resources.Resources._82x29Done
        Me.PBDone.Location = New System.Drawing.Point(689, 494)
        Me.PBDone.Name = "PBDone"
        Me.PBDone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBDone.Size = New System.Drawing.Size(84, 31)
        Me.PBDone.TabIndex = 5
        Me.PBDone.UseVisualStyleBackColor = False
        '
        'FmAddTab4
        '
        Me.AcceptButton = Me.PBDone
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBCancel
        Me.ClientSize = New System.Drawing.Size(784, 528)
        Me.ControlBox = False
        Me.Controls.Add(Me.PBDone)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LBCustom)
        Me.Controls.Add(Me.PBDelete)
        Me.Controls.Add(Me.PBAdd)
        Me.Controls.Add(Me.PBPrev)
        Me.Controls.Add(Me.PBCancel)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmAddTab4"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add Tab Filter"
        Me.ResumeLayout(False)

    End Sub

End Class
