<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmShowTabs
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

   Friend WithEvents Label1 As System.Windows.Forms.Label
   Friend WithEvents LBTabs As System.Windows.Forms.CheckedListBox
   Public WithEvents PBCancel As System.Windows.Forms.Button
   Public WithEvents PBDown As System.Windows.Forms.Button
   Public WithEvents PBUp As System.Windows.Forms.Button
   Public WithEvents PBOk As System.Windows.Forms.Button
   'NOTE: The following procedure is required by the Windows Form Designer
   'It can be modified using the Windows Form Designer.  
   'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Me.LBTabs = New System.Windows.Forms.CheckedListBox
      Me.Label1 = New System.Windows.Forms.Label
      Me.PBCancel = New System.Windows.Forms.Button
      Me.PBOk = New System.Windows.Forms.Button
      Me.PBDown = New System.Windows.Forms.Button
      Me.PBUp = New System.Windows.Forms.Button
      Me.SuspendLayout()
      '
      'LBTabs
      '
      Me.LBTabs.CheckOnClick = True
      Me.LBTabs.Location = New System.Drawing.Point(16, 42)
      Me.LBTabs.Name = "LBTabs"
      Me.LBTabs.Size = New System.Drawing.Size(258, 229)
      Me.LBTabs.TabIndex = 0
      '
      'Label1
      '
      Me.Label1.ForeColor = System.Drawing.Color.Black
      Me.Label1.Location = New System.Drawing.Point(8, 6)
      Me.Label1.Name = "Label1"
      Me.Label1.Size = New System.Drawing.Size(302, 30)
      Me.Label1.TabIndex = 1
      Me.Label1.Text = "Place a check mark next to the tabs you wish to be displayed on the search screen" & _
          "."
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
      Me.PBCancel.Location = New System.Drawing.Point(166, 284)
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
      Me.PBOk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.PBOk.ForeColor = System.Drawing.SystemColors.ControlText
      Me.PBOk.Image = My.Resources.Resources._68x29Ok
      Me.PBOk.Location = New System.Drawing.Point(72, 284)
      Me.PBOk.Name = "PBOk"
      Me.PBOk.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.PBOk.Size = New System.Drawing.Size(70, 31)
      Me.PBOk.TabIndex = 1
      Me.PBOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.PBOk.UseVisualStyleBackColor = False
      '
      'PBDown
      '
      Me.PBDown.AccessibleDescription = "Down"
      Me.PBDown.Cursor = System.Windows.Forms.Cursors.Default
      Me.PBDown.FlatAppearance.BorderSize = 0
      Me.PBDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.PBDown.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.PBDown.ForeColor = System.Drawing.SystemColors.ControlText
      Me.PBDown.Image = My.Resources.Resources._25x25down
      Me.PBDown.Location = New System.Drawing.Point(284, 100)
      Me.PBDown.Name = "PBDown"
      Me.PBDown.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.PBDown.Size = New System.Drawing.Size(27, 27)
      Me.PBDown.TabIndex = 4
      Me.PBDown.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.PBDown.UseVisualStyleBackColor = False
      '
      'PBUp
      '
      Me.PBUp.AccessibleDescription = "Up"
      Me.PBUp.Cursor = System.Windows.Forms.Cursors.Default
      Me.PBUp.FlatAppearance.BorderSize = 0
      Me.PBUp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
      Me.PBUp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.PBUp.ForeColor = System.Drawing.SystemColors.ControlText
      Me.PBUp.Image = My.Resources.Resources._25x25up
      Me.PBUp.Location = New System.Drawing.Point(284, 68)
      Me.PBUp.Name = "PBUp"
      Me.PBUp.RightToLeft = System.Windows.Forms.RightToLeft.No
      Me.PBUp.Size = New System.Drawing.Size(27, 27)
      Me.PBUp.TabIndex = 3
      Me.PBUp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
      Me.PBUp.UseVisualStyleBackColor = False
      '
      'FmShowTabs
      '
      Me.AcceptButton = Me.PBOk
      Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
      Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
      Me.CancelButton = Me.PBCancel
      Me.ClientSize = New System.Drawing.Size(322, 332)
      Me.Controls.Add(Me.PBDown)
      Me.Controls.Add(Me.PBUp)
      Me.Controls.Add(Me.PBCancel)
      Me.Controls.Add(Me.PBOk)
      Me.Controls.Add(Me.Label1)
      Me.Controls.Add(Me.LBTabs)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.Name = "FmShowTabs"
      Me.ShowInTaskbar = False
      Me.Text = "Show/Hide Tabs"
      Me.ResumeLayout(False)

   End Sub

End Class
