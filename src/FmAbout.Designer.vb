<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
   <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents LBModule As System.Windows.Forms.ListBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents LModules As System.Windows.Forms.Label
    Public WithEvents LMoore As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents LSerial As System.Windows.Forms.Label
    Public WithEvents LSDesc As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents PBCancel As System.Windows.Forms.Button
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents LLabel As System.Windows.Forms.LinkLabel
    Public WithEvents Label5 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmAbout))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.LBModule = New System.Windows.Forms.ListBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.LModules = New System.Windows.Forms.Label
		Me.LMoore = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.Label9 = New System.Windows.Forms.Label
		Me.LSerial = New System.Windows.Forms.Label
		Me.LSDesc = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.PBCancel = New System.Windows.Forms.Button
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.LLabel = New System.Windows.Forms.LinkLabel
		Me.Label5 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'LBModule
		'
		Me.LBModule.Cursor = System.Windows.Forms.Cursors.Default
		Me.LBModule.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LBModule.ForeColor = System.Drawing.Color.Blue
		Me.LBModule.IntegralHeight = False
		Me.LBModule.ItemHeight = 14
		Me.LBModule.Location = New System.Drawing.Point(3, 444)
		Me.LBModule.Name = "LBModule"
		Me.LBModule.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LBModule.Size = New System.Drawing.Size(613, 83)
		Me.LBModule.TabIndex = 11
		'
		'Label3
		'
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.Color.Black
		Me.Label3.Location = New System.Drawing.Point(142, 164)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(337, 13)
		Me.Label3.TabIndex = 17
		Me.Label3.Text = "Design and Programming: Sam Porter"
		'
		'Label4
		'
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.Color.Black
		Me.Label4.Location = New System.Drawing.Point(142, 122)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(145, 13)
		Me.Label4.TabIndex = 16
		Me.Label4.Text = "Artist: Lee Marsh"
		'
		'Label6
		'
		Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.Color.Black
		Me.Label6.Location = New System.Drawing.Point(142, 136)
		Me.Label6.Name = "Label6"
		Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label6.Size = New System.Drawing.Size(234, 13)
		Me.Label6.TabIndex = 14
		Me.Label6.Text = "Design and Content: Pat Rowan, PT"
		'
		'Label11
		'
		Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.Color.Black
		Me.Label11.Location = New System.Drawing.Point(142, 184)
		Me.Label11.Name = "Label11"
		Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label11.Size = New System.Drawing.Size(440, 13)
		Me.Label11.TabIndex = 13
		Me.Label11.Text = "Special Thanks To: Chris Dale, PT, Morgan Hale, PT, Jordan Reyes, PTA"
		'
		'LModules
		'
		Me.LModules.Cursor = System.Windows.Forms.Cursors.Default
		Me.LModules.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LModules.ForeColor = System.Drawing.Color.Black
		Me.LModules.Location = New System.Drawing.Point(3, 414)
		Me.LModules.Name = "LModules"
		Me.LModules.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LModules.Size = New System.Drawing.Size(613, 28)
		Me.LModules.TabIndex = 12
		Me.LModules.Text = resources.GetString("LModules.Text")
		'
		'LMoore
		'
		Me.LMoore.Cursor = System.Windows.Forms.Cursors.Default
		Me.LMoore.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LMoore.ForeColor = System.Drawing.Color.Black
		Me.LMoore.Location = New System.Drawing.Point(107, 362)
		Me.LMoore.Name = "LMoore"
		Me.LMoore.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LMoore.Size = New System.Drawing.Size(406, 15)
		Me.LMoore.TabIndex = 10
		Me.LMoore.Text = "Moore, K. Clinically Oriented Anatomy. 3rd ed.Baltimore, Williams And Wilkins. 19" & _
			"92"
		Me.LMoore.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label16
		'
		Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label16.ForeColor = System.Drawing.Color.Black
		Me.Label16.Location = New System.Drawing.Point(5, 344)
		Me.Label16.Name = "Label16"
		Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label16.Size = New System.Drawing.Size(613, 17)
		Me.Label16.TabIndex = 9
		Me.Label16.Text = "Voss, D., Ionta, M., Myers, B., Proprioceptive Neuromuscular Facilitation, (3rd e" & _
			"d.)Harper & Row, Philadelphia,1985"
		Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label14
		'
		Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label14.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label14.ForeColor = System.Drawing.Color.Black
		Me.Label14.Location = New System.Drawing.Point(3, 201)
		Me.Label14.Name = "Label14"
		Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label14.Size = New System.Drawing.Size(613, 51)
		Me.Label14.TabIndex = 7
		Me.Label14.Text = resources.GetString("Label14.Text")
		Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label9
		'
		Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.Color.Black
		Me.Label9.Location = New System.Drawing.Point(24, 105)
		Me.Label9.Name = "Label9"
		Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label9.Size = New System.Drawing.Size(570, 17)
		Me.Label9.TabIndex = 6
		Me.Label9.Text = "For Technical Support Email: Support@DranoVio.example"
		Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'LSerial
		'
		Me.LSerial.Cursor = System.Windows.Forms.Cursors.Default
		Me.LSerial.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LSerial.ForeColor = System.Drawing.Color.Black
		Me.LSerial.Location = New System.Drawing.Point(120, 543)
		Me.LSerial.Name = "LSerial"
		Me.LSerial.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LSerial.Size = New System.Drawing.Size(107, 16)
		Me.LSerial.TabIndex = 5
		'
		'LSDesc
		'
		Me.LSDesc.Cursor = System.Windows.Forms.Cursors.Default
		Me.LSDesc.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LSDesc.ForeColor = System.Drawing.Color.Black
		Me.LSDesc.Location = New System.Drawing.Point(7, 542)
		Me.LSDesc.Name = "LSDesc"
		Me.LSDesc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.LSDesc.Size = New System.Drawing.Size(107, 16)
		Me.LSDesc.TabIndex = 4
		Me.LSDesc.Text = "Serial Number:"
		'
		'Label7
		'
		Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.Color.Black
		Me.Label7.Location = New System.Drawing.Point(23, 66)
		Me.Label7.Name = "Label7"
		Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label7.Size = New System.Drawing.Size(569, 19)
		Me.Label7.TabIndex = 3
		Me.Label7.Text = "Version 6.051"
		Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label2
		'
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.Black
		Me.Label2.Location = New System.Drawing.Point(24, 84)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(568, 25)
		Me.Label2.TabIndex = 2
		Me.Label2.Text = "Copyright ElteTo Systems, Inc. 1995-2021"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label1
		'
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 48.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.Black
		Me.Label1.Location = New System.Drawing.Point(2, -3)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(615, 67)
		Me.Label1.TabIndex = 1
		Me.Label1.Text = "Exercise Pro"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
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
		Me.PBCancel.Image = Global.Zentemex.My.Resources.Resources._82x29Done
		Me.PBCancel.Location = New System.Drawing.Point(267, 533)
		Me.PBCancel.Name = "PBCancel"
		Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.PBCancel.Size = New System.Drawing.Size(84, 31)
		Me.PBCancel.TabIndex = 0
		Me.PBCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.PBCancel.UseVisualStyleBackColor = False
		'
		'Label8
		'
		Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.Color.Black
		Me.Label8.Location = New System.Drawing.Point(5, 292)
		Me.Label8.Name = "Label8"
		Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label8.Size = New System.Drawing.Size(613, 17)
		Me.Label8.TabIndex = 18
		Me.Label8.Text = "Karony, S., Ranken, A, Workouts with Weights, Sterling Publishing, New York, 1993"
		Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label10
		'
		Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.Color.Black
		Me.Label10.Location = New System.Drawing.Point(5, 249)
		Me.Label10.Name = "Label10"
		Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label10.Size = New System.Drawing.Size(613, 26)
		Me.Label10.TabIndex = 19
		Me.Label10.Text = "Daniels, L., Worthingham, C. Muscle Testing - Techniques of Manual Examination. 5" & _
			"th ed. Philadelphia, W.B. Saunders Co. 1986."
		Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label12
		'
		Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.Color.Black
		Me.Label12.Location = New System.Drawing.Point(5, 275)
		Me.Label12.Name = "Label12"
		Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label12.Size = New System.Drawing.Size(613, 17)
		Me.Label12.TabIndex = 20
		Me.Label12.Text = "Pearl, B., Moran, G.:Weight Training for Men and Women, Getting Stronger, Shelter" & _
			" Publications, California 1986"
		Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label13
		'
		Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.Color.Black
		Me.Label13.Location = New System.Drawing.Point(5, 309)
		Me.Label13.Name = "Label13"
		Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label13.Size = New System.Drawing.Size(613, 17)
		Me.Label13.TabIndex = 21
		Me.Label13.Text = "Brooks, MS, Effective Strength Training, Moves International Fitness, California," & _
			" 2001"
		Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Label15
		'
		Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label15.ForeColor = System.Drawing.Color.Black
		Me.Label15.Location = New System.Drawing.Point(5, 326)
		Me.Label15.Name = "Label15"
		Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label15.Size = New System.Drawing.Size(613, 17)
		Me.Label15.TabIndex = 22
		Me.Label15.Text = "Kisner, C., Colby, LA., Therapeutic Exercise Foundations and Techniques, (2nd ed." & _
			"), FA Davis, Philadelphia, 1990"
		Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'LLabel
		'
		Me.LLabel.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LLabel.ForeColor = System.Drawing.Color.Black
		Me.LLabel.LinkArea = New System.Windows.Forms.LinkArea(4, 53)
		Me.LLabel.Location = New System.Drawing.Point(21, 386)
		Me.LLabel.Name = "LLabel"
		Me.LLabel.Size = New System.Drawing.Size(577, 24)
		Me.LLabel.TabIndex = 23
		Me.LLabel.TabStop = True
		Me.LLabel.Text = "See http://www.bioexsys.example/support-license_info.aspx for License Information" & _
			""
		Me.LLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
		Me.LLabel.UseCompatibleTextRendering = True
		'
		'Label5
		'
		Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.Color.Black
		Me.Label5.Location = New System.Drawing.Point(142, 150)
		Me.Label5.Name = "Label5"
		Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label5.Size = New System.Drawing.Size(234, 13)
		Me.Label5.TabIndex = 24
		Me.Label5.Text = "Design and Content: Robin Avery, RN, BSN"
		'
		'FmAbout
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(6, 13)
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
		Me.CancelButton = Me.PBCancel
		Me.ClientSize = New System.Drawing.Size(616, 586)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.LLabel)
		Me.Controls.Add(Me.Label15)
		Me.Controls.Add(Me.Label13)
		Me.Controls.Add(Me.Label12)
		Me.Controls.Add(Me.Label10)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.PBCancel)
		Me.Controls.Add(Me.LBModule)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.Label11)
		Me.Controls.Add(Me.LModules)
		Me.Controls.Add(Me.LMoore)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me.Label14)
		Me.Controls.Add(Me.Label9)
		Me.Controls.Add(Me.LSerial)
		Me.Controls.Add(Me.LSDesc)
		Me.Controls.Add(Me.Label7)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ForeColor = System.Drawing.SystemColors.WindowText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(113, 125)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FmAbout"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "About"
		Me.ResumeLayout(False)

	End Sub
End Class
