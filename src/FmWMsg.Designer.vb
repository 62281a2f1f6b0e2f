Partial Class FmWMsg
#Region "Windows Form Designer generated code "
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PBPrev = New System.Windows.Forms.Button
        Me.PBNext = New System.Windows.Forms.Button
        Me.CBNoMsg = New System.Windows.Forms.CheckBox
        Me.LDescription = New System.Windows.Forms.Label
        Me.PBOk = New System.Windows.Forms.Button
        Me.LLink = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'PBPrev
        '
        Me.PBPrev.AccessibleDescription = "Back"
        Me.PBPrev.BackColor = System.Drawing.SystemColors.Control
        Me.PBPrev.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBPrev.FlatAppearance.BorderSize = 0
        Me.PBPrev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBPrev.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBPrev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBPrev.Image = My.Resources.Resources._69x29Back
        Me.PBPrev.Location = New System.Drawing.Point(305, 242)
        Me.PBPrev.Name = "PBPrev"
        Me.PBPrev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBPrev.Size = New System.Drawing.Size(71, 31)
        Me.PBPrev.TabIndex = 2
        Me.PBPrev.UseVisualStyleBackColor = False
        '
        'PBNext
        '
        Me.PBNext.AccessibleDescription = "Next"
        Me.PBNext.BackColor = System.Drawing.SystemColors.Control
        Me.PBNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBNext.FlatAppearance.BorderSize = 0
        Me.PBNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBNext.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBNext.Image = My.Resources.Resources._69x29Next
        Me.PBNext.Location = New System.Drawing.Point(382, 242)
        Me.PBNext.Name = "PBNext"
        Me.PBNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBNext.Size = New System.Drawing.Size(71, 31)
        Me.PBNext.TabIndex = 3
        Me.PBNext.UseVisualStyleBackColor = False
        '
        'CBNoMsg
        '
        Me.CBNoMsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBNoMsg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBNoMsg.ForeColor = System.Drawing.Color.Black
        Me.CBNoMsg.Location = New System.Drawing.Point(100, 206)
        Me.CBNoMsg.Name = "CBNoMsg"
        Me.CBNoMsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBNoMsg.Size = New System.Drawing.Size(346, 21)
        Me.CBNoMsg.TabIndex = 0
        Me.CBNoMsg.Text = "Don't Show This Message Again."
        Me.CBNoMsg.UseVisualStyleBackColor = False
        '
        'LDescription
        '
        Me.LDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.LDescription.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LDescription.ForeColor = System.Drawing.Color.Black
        Me.LDescription.Location = New System.Drawing.Point(4, 4)
        Me.LDescription.Name = "LDescription"
        Me.LDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LDescription.Size = New System.Drawing.Size(449, 199)
        Me.LDescription.TabIndex = 1
        '
        'PBOk
        '
        Me.PBOk.AccessibleDescription = "Ok"
        Me.PBOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBOk.FlatAppearance.BorderSize = 0
        Me.PBOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBOk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBOk.Image = My.Resources.Resources._68x29Ok
        Me.PBOk.Location = New System.Drawing.Point(194, 238)
        Me.PBOk.Name = "PBOk"
        Me.PBOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBOk.Size = New System.Drawing.Size(70, 31)
        Me.PBOk.TabIndex = 1
        Me.PBOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBOk.UseVisualStyleBackColor = False
        '
        'LLink
        '
        Me.LLink.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LLink.ForeColor = System.Drawing.Color.Black
        Me.LLink.Location = New System.Drawing.Point(4, 4)
        Me.LLink.Name = "LLink"
        Me.LLink.Size = New System.Drawing.Size(449, 199)
        Me.LLink.TabIndex = 4
        Me.LLink.TabStop = True
        Me.LLink.Text = "LinkLabel1"
        '
        'FmWMsg
        '
        Me.AcceptButton = Me.PBOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(458, 278)
        Me.ControlBox = False
        Me.Controls.Add(Me.LLink)
        Me.Controls.Add(Me.PBOk)
        Me.Controls.Add(Me.PBPrev)
        Me.Controls.Add(Me.PBNext)
        Me.Controls.Add(Me.CBNoMsg)
        Me.Controls.Add(Me.LDescription)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(276, 130)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmWMsg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Exercise Pro Warning"
        Me.ResumeLayout(False)

    End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents PBPrev As System.Windows.Forms.Button
	Public WithEvents PBNext As System.Windows.Forms.Button
	Public WithEvents CBNoMsg As System.Windows.Forms.CheckBox
	Public WithEvents LDescription As System.Windows.Forms.Label
	Friend WithEvents LLink As System.Windows.Forms.LinkLabel
	Public WithEvents PBOk As System.Windows.Forms.Button
#End Region 
End Class
