<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmNumbers
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents PBThumbnails As System.Windows.Forms.Button
    Public WithEvents PBQuickPrint As System.Windows.Forms.Button
    Public WithEvents PBHelp As System.Windows.Forms.Button
    Public WithEvents PBCancel As System.Windows.Forms.Button
    Public WithEvents PBPrint As System.Windows.Forms.Button
    Friend WithEvents PBWorksheet As System.Windows.Forms.Button
    Public WithEvents EnNumbers As System.Windows.Forms.TextBox
    Public WithEvents Label6 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PBThumbnails = New System.Windows.Forms.Button
        Me.PBQuickPrint = New System.Windows.Forms.Button
        Me.PBHelp = New System.Windows.Forms.Button
        Me.PBCancel = New System.Windows.Forms.Button
        Me.PBPrint = New System.Windows.Forms.Button
        Me.PBWorksheet = New System.Windows.Forms.Button
        Me.EnNumbers = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'PBThumbnails
        '
        Me.PBThumbnails.AccessibleDescription = "Print Thumbnails"
        Me.PBThumbnails.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBThumbnails.FlatAppearance.BorderSize = 0
        Me.PBThumbnails.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBThumbnails.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBThumbnails.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBThumbnails.Image = My.Resources.Resources._126x29PrintThumbnails
        Me.PBThumbnails.Location = New System.Drawing.Point(220, 83)
        Me.PBThumbnails.Name = "PBThumbnails"
        Me.PBThumbnails.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBThumbnails.Size = New System.Drawing.Size(128, 31)
        Me.PBThumbnails.TabIndex = 3
        Me.PBThumbnails.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBThumbnails.UseVisualStyleBackColor = False
        '
        'PBQuickPrint
        '
        Me.PBQuickPrint.AccessibleDescription = "Quick Print"
        Me.PBQuickPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBQuickPrint.FlatAppearance.BorderSize = 0
        Me.PBQuickPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBQuickPrint.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBQuickPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBQuickPrint.Image = My.Resources.Resources._115x29QuickPrint
        Me.PBQuickPrint.Location = New System.Drawing.Point(96, 83)
        Me.PBQuickPrint.Name = "PBQuickPrint"
        Me.PBQuickPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBQuickPrint.Size = New System.Drawing.Size(117, 31)
        Me.PBQuickPrint.TabIndex = 2
        Me.PBQuickPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBQuickPrint.UseVisualStyleBackColor = False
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
        Me.PBHelp.Location = New System.Drawing.Point(575, 83)
        Me.PBHelp.Name = "PBHelp"
        Me.PBHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBHelp.Size = New System.Drawing.Size(69, 31)
        Me.PBHelp.TabIndex = 6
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
        Me.PBCancel.Image = My.Resources.Resources._82x29Cancel
        Me.PBCancel.Location = New System.Drawing.Point(484, 83)
        Me.PBCancel.Name = "PBCancel"
        Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBCancel.Size = New System.Drawing.Size(84, 31)
        Me.PBCancel.TabIndex = 5
        Me.PBCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBCancel.UseVisualStyleBackColor = False
        '
        'PBPrint
        '
        Me.PBPrint.AccessibleDescription = "Print"
        Me.PBPrint.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBPrint.FlatAppearance.BorderSize = 0
        Me.PBPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBPrint.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBPrint.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBPrint.Image = My.Resources.Resources._82x29Print
        Me.PBPrint.Location = New System.Drawing.Point(5, 83)
        Me.PBPrint.Name = "PBPrint"
        Me.PBPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBPrint.Size = New System.Drawing.Size(84, 31)
        Me.PBPrint.TabIndex = 1
        Me.PBPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBPrint.UseVisualStyleBackColor = False
        '
        'PBWorksheet
        '
        Me.PBWorksheet.AccessibleDescription = "Print Worksheet"
        Me.PBWorksheet.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBWorksheet.FlatAppearance.BorderSize = 0
        Me.PBWorksheet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBWorksheet.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBWorksheet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBWorksheet.Image = My.Resources.Resources._120x29PrintWorksheet
        Me.PBWorksheet.Location = New System.Drawing.Point(355, 83)
        Me.PBWorksheet.Name = "PBWorksheet"
        Me.PBWorksheet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBWorksheet.Size = New System.Drawing.Size(122, 31)
        Me.PBWorksheet.TabIndex = 4
        Me.PBWorksheet.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBWorksheet.UseVisualStyleBackColor = False
        '
        'EnNumbers
        '
        Me.EnNumbers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.EnNumbers.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.EnNumbers.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnNumbers.ForeColor = System.Drawing.Color.Black
        Me.EnNumbers.Location = New System.Drawing.Point(4, 43)
        Me.EnNumbers.MaxLength = 0
        Me.EnNumbers.Name = "EnNumbers"
        Me.EnNumbers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.EnNumbers.Size = New System.Drawing.Size(638, 22)
        Me.EnNumbers.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(1, 1)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(645, 39)
        Me.Label6.TabIndex = 41
        Me.Label6.Text = "Enter the numbers for the exercises you wish to print.   Make sure to seperate ea" & _
            "ch number with a comma (i.e. 123, 2331, U12, 19). Please note user created exerc" & _
            "ises begin with a U."
        '
        'FmNumbers
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBCancel
        Me.ClientSize = New System.Drawing.Size(652, 121)
        Me.Controls.Add(Me.EnNumbers)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.PBWorksheet)
        Me.Controls.Add(Me.PBThumbnails)
        Me.Controls.Add(Me.PBQuickPrint)
        Me.Controls.Add(Me.PBHelp)
        Me.Controls.Add(Me.PBCancel)
        Me.Controls.Add(Me.PBPrint)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmNumbers"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enter Exercise Numbers"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
