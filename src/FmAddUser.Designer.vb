<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmAddUser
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
    Friend WithEvents EnUserId As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents EnUserName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents EnPass1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents EnPass2 As System.Windows.Forms.TextBox
    Friend WithEvents GType As System.Windows.Forms.GroupBox
    Friend WithEvents RBAdmin As System.Windows.Forms.RadioButton
    Friend WithEvents RBUser As System.Windows.Forms.RadioButton
    Public WithEvents PBOk As System.Windows.Forms.Button
    Public WithEvents PBCancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.EnUserId = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.EnUserName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.EnPass1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.EnPass2 = New System.Windows.Forms.TextBox()
        Me.GType = New System.Windows.Forms.GroupBox()
        Me.RBAdmin = New System.Windows.Forms.RadioButton()
        Me.RBUser = New System.Windows.Forms.RadioButton()
        Me.PBOk = New System.Windows.Forms.Button()
        Me.PBCancel = New System.Windows.Forms.Button()
        Me.GType.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "User Id:"
        '
        'EnUserId
        '
        Me.EnUserId.Location = New System.Drawing.Point(96, 9)
        Me.EnUserId.Name = "EnUserId"
        Me.EnUserId.Size = New System.Drawing.Size(190, 20)
        Me.EnUserId.TabIndex = 1
        Me.EnUserId.MaxLength = 20
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "User Name:"
        '
        'EnUserName
        '
        Me.EnUserName.Location = New System.Drawing.Point(96, 37)
        Me.EnUserName.Name = "EnUserName"
        Me.EnUserName.Size = New System.Drawing.Size(190, 20)
        Me.EnUserName.TabIndex = 3
        Me.EnUserName.MaxLength = 50
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(10, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Password:"
        '
        'EnPass1
        '
        Me.EnPass1.Location = New System.Drawing.Point(96, 65)
        Me.EnPass1.Name = "EnPass1"
        Me.EnPass1.Size = New System.Drawing.Size(190, 20)
        Me.EnPass1.TabIndex = 5
        Me.EnPass1.MaxLength = 20
        Me.EnPass1.PasswordChar = ChrW(42)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(10, 96)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Confirm:"
        '
        'EnPass2
        '
        Me.EnPass2.Location = New System.Drawing.Point(96, 93)
        Me.EnPass2.Name = "EnPass2"
        Me.EnPass2.Size = New System.Drawing.Size(190, 20)
        Me.EnPass2.TabIndex = 7
        Me.EnPass2.MaxLength = 20
        Me.EnPass2.PasswordChar = ChrW(42)
        '
        'GType
        '
        Me.GType.Controls.Add(Me.RBAdmin)
        Me.GType.Controls.Add(Me.RBUser)
        Me.GType.Location = New System.Drawing.Point(10, 120)
        Me.GType.Name = "GType"
        Me.GType.Size = New System.Drawing.Size(276, 48)
        Me.GType.TabIndex = 8
        Me.GType.Text = "User Type:"
        '
        'RBAdmin
        '
        Me.RBAdmin.Location = New System.Drawing.Point(12, 20)
        Me.RBAdmin.Name = "RBAdmin"
        Me.RBAdmin.Size = New System.Drawing.Size(120, 20)
        Me.RBAdmin.TabIndex = 9
        Me.RBAdmin.Text = "Administrator"
        Me.RBAdmin.UseVisualStyleBackColor = True
        '
        'RBUser
        '
        Me.RBUser.Location = New System.Drawing.Point(140, 20)
        Me.RBUser.Name = "RBUser"
        Me.RBUser.Size = New System.Drawing.Size(120, 20)
        Me.RBUser.TabIndex = 10
        Me.RBUser.Checked = True
        Me.RBUser.Text = "User"
        Me.RBUser.UseVisualStyleBackColor = True
        '
        'PBOk
        '
        Me.PBOk.AccessibleDescription = "OK"
        Me.PBOk.Location = New System.Drawing.Point(130, 178)
        Me.PBOk.Name = "PBOk"
        Me.PBOk.Size = New System.Drawing.Size(75, 27)
        Me.PBOk.TabIndex = 11
        Me.PBOk.Text = "OK"
        '
        'PBCancel
        '
        Me.PBCancel.AccessibleDescription = "Cancel"
        Me.PBCancel.Location = New System.Drawing.Point(211, 178)
        Me.PBCancel.Name = "PBCancel"
        Me.PBCancel.Size = New System.Drawing.Size(75, 27)
        Me.PBCancel.TabIndex = 12
        Me.PBCancel.Text = "Cancel"
        '
        'FmAddUser
        '
        Me.AcceptButton = Me.PBOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBCancel
        Me.ClientSize = New System.Drawing.Size(300, 214)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.EnUserId)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.EnUserName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.EnPass1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.EnPass2)
        Me.Controls.Add(Me.GType)
        Me.Controls.Add(Me.PBOk)
        Me.Controls.Add(Me.PBCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmAddUser"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "User"
        Me.GType.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
