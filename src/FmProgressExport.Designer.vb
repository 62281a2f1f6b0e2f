<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FmProgress
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents LStatus As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TX As TXTextControl.TextControl
    Friend WithEvents TX2 As TXTextControl.TextControl
    Friend WithEvents PBar As System.Windows.Forms.ProgressBar
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LStatus = New System.Windows.Forms.Label()
        Me.PBar = New System.Windows.Forms.ProgressBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TX = New TXTextControl.TextControl()
        Me.TX2 = New TXTextControl.TextControl()
        Me.SuspendLayout()
        '
        'LStatus
        '
        Me.LStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.LStatus.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LStatus.ForeColor = System.Drawing.Color.Black
        Me.LStatus.Location = New System.Drawing.Point(12, 48)
        Me.LStatus.Name = "LStatus"
        Me.LStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LStatus.Size = New System.Drawing.Size(406, 28)
        Me.LStatus.TabIndex = 1
        Me.LStatus.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PBar
        '
        Me.PBar.Location = New System.Drawing.Point(14, 8)
        Me.PBar.Name = "PBar"
        Me.PBar.Size = New System.Drawing.Size(400, 32)
        Me.PBar.Step = 1
        Me.PBar.TabIndex = 2
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'TX
        '
        Me.TX.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.TX.Location = New System.Drawing.Point(174, 27)
        Me.TX.Name = "TX"
        Me.TX.Size = New System.Drawing.Size(80, 35)
        Me.TX.TabIndex = 519
        Me.TX.Text = "TX"
        Me.TX.Visible = False
        '
        'TX2
        '
        Me.TX2.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.TX2.Location = New System.Drawing.Point(182, 35)
        Me.TX2.Name = "TX2"
        Me.TX2.Size = New System.Drawing.Size(80, 35)
        Me.TX2.TabIndex = 520
        Me.TX2.Text = "TextControl1"
        Me.TX2.Visible = False
        '
        'FmProgress
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(429, 89)
        Me.ControlBox = False
        Me.Controls.Add(Me.TX2)
        Me.Controls.Add(Me.TX)
        Me.Controls.Add(Me.PBar)
        Me.Controls.Add(Me.LStatus)
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmProgress"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Email Progress"
        Me.ResumeLayout(False)

    End Sub
End Class
