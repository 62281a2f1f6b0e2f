<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmPassword
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents CBPassword As System.Windows.Forms.CheckBox
	Public WithEvents EnPassword As System.Windows.Forms.TextBox
	Public WithEvents _lblLabels_1 As System.Windows.Forms.Label
	Public WithEvents PBHelp As System.Windows.Forms.Button
	Public WithEvents PBCancel As System.Windows.Forms.Button
	Friend WithEvents PBOk As System.Windows.Forms.Button
	Public WithEvents LDescription As System.Windows.Forms.Label

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.CBPassword = New System.Windows.Forms.CheckBox
		Me.EnPassword = New System.Windows.Forms.TextBox
		Me.LDescription = New System.Windows.Forms.Label
		Me._lblLabels_1 = New System.Windows.Forms.Label
		Me.PBHelp = New System.Windows.Forms.Button
		Me.PBCancel = New System.Windows.Forms.Button
		Me.PBOk = New System.Windows.Forms.Button
		Me.SuspendLayout()
		Me.CBPassword.Cursor = System.Windows.Forms.Cursors.Default
		Me.CBPassword.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.CBPassword.ForeColor = System.Drawing.SystemColors.ControlText
		Me.CBPassword.Location = New System.Drawing.Point(94, 66)
		Me.CBPassword.Name = "CBPassword"
		Me.CBPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.CBPassword.Size = New System.Drawing.Size(124, 16)
		Me.CBPassword.TabIndex = 1
		Me.CBPassword.Text = "Change Password"
		Me.CBPassword.UseVisualStyleBackColor = False
		Me.EnPassword.AcceptsReturn = True
		Me.EnPassword.BackColor = System.Drawing.SystemColors.Window
		Me.EnPassword.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.EnPassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EnPassword.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EnPassword.Location = New System.Drawing.Point(107, 36)
		Me.EnPassword.MaxLength = 0
		Me.EnPassword.Name = "EnPassword"
		Me.EnPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.EnPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EnPassword.Size = New System.Drawing.Size(155, 20)
		Me.EnPassword.TabIndex = 0
		Me.LDescription.Cursor = System.Windows.Forms.Cursors.Default
		Me.LDescription.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LDescription.ForeColor = System.Drawing.Color.Black
		Me.LDescription.Location = New System.Drawing.Point(34, 3)
		Me.LDescription.Name = "LDescription"
		Me.LDescription.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LDescription.Size = New System.Drawing.Size(246, 30)
		Me.LDescription.TabIndex = 2
		Me.LDescription.Text = "Please enter your password to access Client Histories"
		Me._lblLabels_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._lblLabels_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me._lblLabels_1.ForeColor = System.Drawing.Color.Black
		Me._lblLabels_1.Location = New System.Drawing.Point(39, 39)
		Me._lblLabels_1.Name = "_lblLabels_1"
		Me._lblLabels_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._lblLabels_1.Size = New System.Drawing.Size(64, 18)
		Me._lblLabels_1.TabIndex = 0
		Me._lblLabels_1.Text = "&Password:"
		Me.PBHelp.AccessibleDescription = "Help"
		Me.PBHelp.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBHelp.FlatAppearance.BorderSize = 0
		Me.PBHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBHelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBHelp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PBHelp.Image = My.Resources.Resources._67x29Help
		Me.PBHelp.Location = New System.Drawing.Point(208, 92)
		Me.PBHelp.Name = "PBHelp"
		Me.PBHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBHelp.Size = New System.Drawing.Size(69, 31)
		Me.PBHelp.TabIndex = 4
		Me.PBHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBHelp.UseVisualStyleBackColor = False
		Me.PBCancel.AccessibleDescription = "Cancel"
		Me.PBCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.PBCancel.FlatAppearance.BorderSize = 0
		Me.PBCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PBCancel.Image = My.Resources.Resources._82x29Cancel
		Me.PBCancel.Location = New System.Drawing.Point(118, 92)
		Me.PBCancel.Name = "PBCancel"
		Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBCancel.Size = New System.Drawing.Size(84, 31)
		Me.PBCancel.TabIndex = 3
		Me.PBCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBCancel.UseVisualStyleBackColor = False
		Me.PBOk.AccessibleDescription = "Ok"
		Me.PBOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBOk.FlatAppearance.BorderSize = 0
		Me.PBOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBOk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PBOk.Image = My.Resources.Resources._68x29Ok
		Me.PBOk.Location = New System.Drawing.Point(37, 92)
		Me.PBOk.Name = "PBOk"
		Me.PBOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBOk.Size = New System.Drawing.Size(70, 31)
		Me.PBOk.TabIndex = 2
		Me.PBOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBOk.UseVisualStyleBackColor = False
		Me.AcceptButton = Me.PBOk
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.Color.FromARGB(232, 236, 238)
		Me.CancelButton = Me.PBCancel
		Me.ClientSize = New System.Drawing.Size(314, 135)
		Me.ControlBox = False
		Me.Controls.Add(PBHelp)
		Me.Controls.Add(PBCancel)
		Me.Controls.Add(PBOk)
		Me.Controls.Add(CBPassword)
		Me.Controls.Add(EnPassword)
		Me.Controls.Add(LDescription)
		Me.Controls.Add(_lblLabels_1)
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FmPassword"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Password Entry"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region 
End Class
