Partial Class FmStart
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LTitle = New System.Windows.Forms.Label
        Me.PLogin = New System.Windows.Forms.Panel
        Me.LUser = New System.Windows.Forms.Label
        Me.EnUser = New System.Windows.Forms.TextBox
        Me.LPassword = New System.Windows.Forms.Label
        Me.EnPassword = New System.Windows.Forms.TextBox
        Me.PBLogin = New System.Windows.Forms.Button
        Me.PLogin.SuspendLayout()
        Me.SuspendLayout()
        '
        'LTitle
        '
        Me.LTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LTitle.ForeColor = System.Drawing.Color.FromArgb(2, 104, 159)
        Me.LTitle.Location = New System.Drawing.Point(12, 12)
        Me.LTitle.Name = "LTitle"
        Me.LTitle.Size = New System.Drawing.Size(316, 26)
        Me.LTitle.Text = "Loading..."
        Me.LTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PLogin
        '
        Me.PLogin.Controls.Add(Me.LUser)
        Me.PLogin.Controls.Add(Me.EnUser)
        Me.PLogin.Controls.Add(Me.LPassword)
        Me.PLogin.Controls.Add(Me.EnPassword)
        Me.PLogin.Controls.Add(Me.PBLogin)
        Me.PLogin.Location = New System.Drawing.Point(12, 46)
        Me.PLogin.Name = "PLogin"
        Me.PLogin.Size = New System.Drawing.Size(316, 110)
        Me.PLogin.Visible = False
        '
        'LUser
        '
        Me.LUser.Location = New System.Drawing.Point(8, 10)
        Me.LUser.Name = "LUser"
        Me.LUser.Size = New System.Drawing.Size(80, 20)
        Me.LUser.Text = "User:"
        '
        'EnUser
        '
        Me.EnUser.Location = New System.Drawing.Point(92, 8)
        Me.EnUser.Name = "EnUser"
        Me.EnUser.Size = New System.Drawing.Size(210, 20)
        Me.EnUser.TabIndex = 0
        '
        'LPassword
        '
        Me.LPassword.Location = New System.Drawing.Point(8, 40)
        Me.LPassword.Name = "LPassword"
        Me.LPassword.Size = New System.Drawing.Size(80, 20)
        Me.LPassword.Text = "Password:"
        '
        'EnPassword
        '
        Me.EnPassword.Location = New System.Drawing.Point(92, 38)
        Me.EnPassword.Name = "EnPassword"
        Me.EnPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.EnPassword.Size = New System.Drawing.Size(210, 20)
        Me.EnPassword.TabIndex = 1
        '
        'PBLogin
        '
        Me.PBLogin.Location = New System.Drawing.Point(217, 70)
        Me.PBLogin.Name = "PBLogin"
        Me.PBLogin.Size = New System.Drawing.Size(85, 29)
        Me.PBLogin.TabIndex = 2
        Me.PBLogin.Text = "Login"
        '
        'FmStart
        '
        Me.AcceptButton = Me.PBLogin
        Me.ClientSize = New System.Drawing.Size(340, 168)
        Me.Controls.Add(Me.LTitle)
        Me.Controls.Add(Me.PLogin)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmStart"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.PLogin.ResumeLayout(False)
        Me.PLogin.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LTitle As System.Windows.Forms.Label
    Friend WithEvents PLogin As System.Windows.Forms.Panel
    Friend WithEvents LUser As System.Windows.Forms.Label
    Friend WithEvents EnUser As System.Windows.Forms.TextBox
    Friend WithEvents LPassword As System.Windows.Forms.Label
    Friend WithEvents EnPassword As System.Windows.Forms.TextBox
    Friend WithEvents PBLogin As System.Windows.Forms.Button
End Class
