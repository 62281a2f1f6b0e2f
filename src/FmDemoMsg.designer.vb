Partial Class FmDemoMsg
    Inherits System.Windows.Forms.Form

    Public Sub New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents PBRegister As System.Windows.Forms.Button
    Public WithEvents PBVideo As System.Windows.Forms.Button
    Public WithEvents PBGettingStarted As System.Windows.Forms.Button
    Public WithEvents PBRun As System.Windows.Forms.Button
    Friend WithEvents LLink As System.Windows.Forms.LinkLabel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PBRegister = New System.Windows.Forms.Button()
        Me.PBVideo = New System.Windows.Forms.Button()
        Me.PBGettingStarted = New System.Windows.Forms.Button()
        Me.PBRun = New System.Windows.Forms.Button()
        Me.LLink = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'PBRegister
        '
        Me.PBRegister.AccessibleDescription = "Register"
        Me.PBRegister.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBRegister.FlatAppearance.BorderSize = 0
        Me.PBRegister.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBRegister.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBRegister.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBRegister.Image = My.Resources.Resources._77x29Register
        Me.PBRegister.Location = New System.Drawing.Point(188, 273)
        Me.PBRegister.Name = "PBRegister"
        Me.PBRegister.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBRegister.Size = New System.Drawing.Size(79, 31)
        Me.PBRegister.TabIndex = 11
        Me.PBRegister.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBRegister.UseVisualStyleBackColor = False
        '
        'PBVideo
        '
        Me.PBVideo.AccessibleDescription = "View Video Tutorial"
        Me.PBVideo.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBVideo.FlatAppearance.BorderSize = 0
        Me.PBVideo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBVideo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBVideo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBVideo.Image = My.Resources.Resources._160x42ViewVideoTutorial
        Me.PBVideo.Location = New System.Drawing.Point(90, 219)
        Me.PBVideo.Name = "PBVideo"
        Me.PBVideo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBVideo.Size = New System.Drawing.Size(163, 48)
        Me.PBVideo.TabIndex = 13
        Me.PBVideo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBVideo.UseVisualStyleBackColor = False
        '
        'PBGettingStarted
        '
        Me.PBGettingStarted.AccessibleDescription = "View Getting Started Tutorial"
        Me.PBGettingStarted.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBGettingStarted.FlatAppearance.BorderSize = 0
        Me.PBGettingStarted.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBGettingStarted.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBGettingStarted.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBGettingStarted.Image = My.Resources.Resources._160x42ViewGettingStartedTutorial
        Me.PBGettingStarted.Location = New System.Drawing.Point(90, 165)
        Me.PBGettingStarted.Name = "PBGettingStarted"
        Me.PBGettingStarted.Size = New System.Drawing.Size(163, 48)
        Me.PBGettingStarted.TabIndex = 12
        Me.PBGettingStarted.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBGettingStarted.UseVisualStyleBackColor = False
        '
        'PBRun
        '
        Me.PBRun.AccessibleDescription = "Run Demo"
        Me.PBRun.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBRun.FlatAppearance.BorderSize = 0
        Me.PBRun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBRun.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBRun.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBRun.Image = My.Resources.Resources._88x29RunDemo
        Me.PBRun.Location = New System.Drawing.Point(76, 273)
        Me.PBRun.Name = "PBRun"
        Me.PBRun.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBRun.Size = New System.Drawing.Size(90, 31)
        Me.PBRun.TabIndex = 10
        Me.PBRun.UseVisualStyleBackColor = False
        '
        'LLink
        '
        Me.LLink.ForeColor = System.Drawing.Color.Black
        Me.LLink.LinkArea = New System.Windows.Forms.LinkArea(0, 0)
        Me.LLink.Location = New System.Drawing.Point(4, 6)
        Me.LLink.Name = "LLink"
        Me.LLink.Size = New System.Drawing.Size(336, 156)
        Me.LLink.TabIndex = 15
        Me.LLink.Text = "LinkLabel1"
        '
        'FmDemoMsg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(342, 309)
        Me.Controls.Add(Me.LLink)
        Me.Controls.Add(Me.PBRegister)
        Me.Controls.Add(Me.PBVideo)
        Me.Controls.Add(Me.PBGettingStarted)
        Me.Controls.Add(Me.PBRun)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmDemoMsg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Demonstration Copy"
        Me.ResumeLayout(False)

    End Sub

End Class
