<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmSerial
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents EnCode As System.Windows.Forms.TextBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents LSerial As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	Friend WithEvents PBCancel As System.Windows.Forms.Button
	Friend WithEvents PBOk As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmSerial))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.EnCode = New System.Windows.Forms.TextBox
		Me.Label8 = New System.Windows.Forms.Label
		Me.LSerial = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.PBCancel = New System.Windows.Forms.Button
		Me.PBOk = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'EnCode
		'
		Me.EnCode.AcceptsReturn = True
		Me.EnCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.EnCode.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.EnCode.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.EnCode.ForeColor = System.Drawing.SystemColors.WindowText
		Me.EnCode.Location = New System.Drawing.Point(142, 226)
		Me.EnCode.MaxLength = 0
		Me.EnCode.Name = "EnCode"
		Me.EnCode.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.EnCode.Size = New System.Drawing.Size(362, 22)
		Me.EnCode.TabIndex = 0
		'
		'Label8
		'
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.Color.Black
		Me.Label8.Location = New System.Drawing.Point(33, 202)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(107, 16)
		Me.Label8.TabIndex = 6
		Me.Label8.Text = "Serial Number:"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LSerial
		'
		Me.LSerial.Cursor = System.Windows.Forms.Cursors.Default
		Me.LSerial.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LSerial.ForeColor = System.Drawing.SystemColors.WindowText
		Me.LSerial.Location = New System.Drawing.Point(144, 204)
		Me.LSerial.Name = "LSerial"
		Me.LSerial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LSerial.Size = New System.Drawing.Size(107, 16)
		Me.LSerial.TabIndex = 5
		'
		'Label2
		'
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.Black
		Me.Label2.Location = New System.Drawing.Point(2, 228)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(138, 17)
		Me.Label2.TabIndex = 4
		Me.Label2.Text = "Registration Code:"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Label1
		'
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Black
		Me.Label1.Location = New System.Drawing.Point(5, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(497, 190)
		Me.Label1.TabIndex = 3
		Me.Label1.Text = resources.GetString("Label1.Text")
		'
		'PBCancel
		'
		Me.PBCancel.AccessibleDescription = "Cancel"
		Me.PBCancel.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.PBCancel.FlatAppearance.BorderSize = 0
		Me.PBCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBCancel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PBCancel.Image = My.Resources.Resources._82x29Cancel
		Me.PBCancel.Location = New System.Drawing.Point(248, 261)
		Me.PBCancel.Name = "PBCancel"
		Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBCancel.Size = New System.Drawing.Size(84, 31)
		Me.PBCancel.TabIndex = 2
		Me.PBCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBCancel.UseVisualStyleBackColor = False
		'
		'PBOk
		'
		Me.PBOk.AccessibleDescription = "Ok"
		Me.PBOk.Cursor = System.Windows.Forms.Cursors.Default
		Me.PBOk.FlatAppearance.BorderSize = 0
		Me.PBOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.PBOk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.PBOk.ForeColor = System.Drawing.SystemColors.ControlText
		Me.PBOk.Image = My.Resources.Resources._68x29Ok
		Me.PBOk.Location = New System.Drawing.Point(174, 261)
		Me.PBOk.Name = "PBOk"
		Me.PBOk.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBOk.Size = New System.Drawing.Size(70, 31)
		Me.PBOk.TabIndex = 1
		Me.PBOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBOk.UseVisualStyleBackColor = False
		'
		'FmSerial
		'
		Me.AcceptButton = Me.PBOk
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.CancelButton = Me.PBCancel
		Me.ClientSize = New System.Drawing.Size(507, 303)
		Me.Controls.Add(Me.PBCancel)
		Me.Controls.Add(Me.PBOk)
		Me.Controls.Add(Me.EnCode)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.LSerial)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(83, 107)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FmSerial"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Registration Information"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
