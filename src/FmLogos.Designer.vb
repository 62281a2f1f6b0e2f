<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmLogos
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
    Friend WithEvents LBLogos As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents EnName As System.Windows.Forms.TextBox
    Public WithEvents PBAdd As System.Windows.Forms.Button
    Public WithEvents PBRemove As System.Windows.Forms.Button
    Public WithEvents PBDefault As System.Windows.Forms.Button
    Public WithEvents PBDone As System.Windows.Forms.Button
    Friend WithEvents OFDLogo As System.Windows.Forms.OpenFileDialog

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LBLogos = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.EnName = New System.Windows.Forms.TextBox()
        Me.PBAdd = New System.Windows.Forms.Button()
        Me.PBRemove = New System.Windows.Forms.Button()
        Me.PBDefault = New System.Windows.Forms.Button()
        Me.PBDone = New System.Windows.Forms.Button()
        Me.OFDLogo = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Logos:"
        '
        'LBLogos
        '
        Me.LBLogos.Location = New System.Drawing.Point(10, 28)
        Me.LBLogos.Name = "LBLogos"
        Me.LBLogos.Size = New System.Drawing.Size(300, 160)
        Me.LBLogos.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 198)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Name:"
        '
        'EnName
        '
        Me.EnName.Location = New System.Drawing.Point(60, 195)
        Me.EnName.Name = "EnName"
        Me.EnName.Size = New System.Drawing.Size(250, 20)
        Me.EnName.TabIndex = 3
        Me.EnName.MaxLength = 50
        '
        'PBAdd
        '
        Me.PBAdd.AccessibleDescription = "Add..."
        Me.PBAdd.Location = New System.Drawing.Point(320, 28)
        Me.PBAdd.Name = "PBAdd"
        Me.PBAdd.Size = New System.Drawing.Size(85, 27)
        Me.PBAdd.TabIndex = 4
        Me.PBAdd.Text = "Add..."
        '
        'PBRemove
        '
        Me.PBRemove.AccessibleDescription = "Remove"
        Me.PBRemove.Location = New System.Drawing.Point(320, 61)
        Me.PBRemove.Name = "PBRemove"
        Me.PBRemove.Size = New System.Drawing.Size(85, 27)
        Me.PBRemove.TabIndex = 5
        Me.PBRemove.Text = "Remove"
        '
        'PBDefault
        '
        Me.PBDefault.AccessibleDescription = "Set Default"
        Me.PBDefault.Location = New System.Drawing.Point(320, 94)
        Me.PBDefault.Name = "PBDefault"
        Me.PBDefault.Size = New System.Drawing.Size(85, 27)
        Me.PBDefault.TabIndex = 6
        Me.PBDefault.Text = "Set Default"
        '
        'PBDone
        '
        Me.PBDone.AccessibleDescription = "Done"
        Me.PBDone.Location = New System.Drawing.Point(320, 190)
        Me.PBDone.Name = "PBDone"
        Me.PBDone.Size = New System.Drawing.Size(85, 27)
        Me.PBDone.TabIndex = 7
        Me.PBDone.Text = "Done"
        '
        'OFDLogo
        '
        Me.OFDLogo.Filter = "Pictures|*.cmp;*.bmp;*.jpg;*.jpeg;*.gif;*.png;*.tif|All files|*.*"
        Me.OFDLogo.Title = "Logo Picture"
        '
        'FmLogos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBDone
        Me.ClientSize = New System.Drawing.Size(416, 228)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LBLogos)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.EnName)
        Me.Controls.Add(Me.PBAdd)
        Me.Controls.Add(Me.PBRemove)
        Me.Controls.Add(Me.PBDefault)
        Me.Controls.Add(Me.PBDone)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmLogos"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Logos"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
