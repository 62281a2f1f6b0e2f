<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmActivity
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public WithEvents PBHelp As System.Windows.Forms.Button
    Public WithEvents PBCancel As System.Windows.Forms.Button
    Friend WithEvents LBActivity As System.Windows.Forms.ListBox
    Public WithEvents PBView As System.Windows.Forms.Button
    Public WithEvents PBPrint As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents EnStart As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Friend WithEvents EnEnd As Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
    Public WithEvents Label3 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PBHelp = New System.Windows.Forms.Button
        Me.PBCancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.LBActivity = New System.Windows.Forms.ListBox
        Me.PBView = New System.Windows.Forms.Button
        Me.PBPrint = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.EnStart = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        Me.EnEnd = New Infragistics.Win.UltraWinEditors.UltraDateTimeEditor
        CType(Me.EnStart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.PBHelp.Location = New System.Drawing.Point(359, 301)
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
        Me.PBCancel.Location = New System.Drawing.Point(269, 301)
        Me.PBCancel.Name = "PBCancel"
        Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBCancel.Size = New System.Drawing.Size(84, 31)
        Me.PBCancel.TabIndex = 5
        Me.PBCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBCancel.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(6, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(142, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "List of all activities by date:"
        '
        'LBActivity
        '
        Me.LBActivity.HorizontalScrollbar = True
        Me.LBActivity.Location = New System.Drawing.Point(6, 70)
        Me.LBActivity.Name = "LBActivity"
        Me.LBActivity.Size = New System.Drawing.Size(468, 225)
        Me.LBActivity.TabIndex = 8
        '
        'PBView
        '
        Me.PBView.AccessibleDescription = "Print Preview"
        Me.PBView.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBView.FlatAppearance.BorderSize = 0
        Me.PBView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBView.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBView.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBView.Image = My.Resources.Resources._118x29PrintPreview
        Me.PBView.Location = New System.Drawing.Point(143, 301)
        Me.PBView.Name = "PBView"
        Me.PBView.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBView.Size = New System.Drawing.Size(120, 31)
        Me.PBView.TabIndex = 10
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
        Me.PBPrint.Image = My.Resources.Resources._82x29Print
        Me.PBPrint.Location = New System.Drawing.Point(53, 301)
        Me.PBPrint.Name = "PBPrint"
        Me.PBPrint.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBPrint.Size = New System.Drawing.Size(84, 31)
        Me.PBPrint.TabIndex = 9
        Me.PBPrint.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBPrint.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(164, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(73, 19)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "End Date:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(158, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(79, 19)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Start Date:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'EnStart
        '
        Me.EnStart.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnStart.Location = New System.Drawing.Point(242, 3)
        Me.EnStart.Name = "EnStart"
        Me.EnStart.Size = New System.Drawing.Size(95, 24)
        Me.EnStart.TabIndex = 26
        '
        'EnEnd
        '
        Me.EnEnd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnEnd.Location = New System.Drawing.Point(242, 29)
        Me.EnEnd.Name = "EnEnd"
        Me.EnEnd.Size = New System.Drawing.Size(95, 24)
        Me.EnEnd.TabIndex = 27
        '
        'FmActivity
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBCancel
        Me.ClientSize = New System.Drawing.Size(480, 340)
        Me.Controls.Add(Me.EnEnd)
        Me.Controls.Add(Me.EnStart)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.PBView)
        Me.Controls.Add(Me.PBPrint)
        Me.Controls.Add(Me.LBActivity)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PBHelp)
        Me.Controls.Add(Me.PBCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmActivity"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Activity Log"
        CType(Me.EnStart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnEnd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
