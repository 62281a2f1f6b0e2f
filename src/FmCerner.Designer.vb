<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmCerner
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
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents EnMRN As System.Windows.Forms.TextBox
    Friend WithEvents EnFIN As System.Windows.Forms.TextBox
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.EnMRN = New System.Windows.Forms.TextBox()
        Me.EnFIN = New System.Windows.Forms.TextBox()
        Me.PBOk = New System.Windows.Forms.Button()
        Me.PBCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "MRN:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "FIN:"
        '
        'EnMRN
        '
        Me.EnMRN.Location = New System.Drawing.Point(84, 11)
        Me.EnMRN.MaxLength = 50
        Me.EnMRN.Name = "EnMRN"
        Me.EnMRN.Size = New System.Drawing.Size(170, 20)
        Me.EnMRN.TabIndex = 0
        '
        'EnFIN
        '
        Me.EnFIN.Location = New System.Drawing.Point(84, 39)
        Me.EnFIN.MaxLength = 50
        Me.EnFIN.Name = "EnFIN"
        Me.EnFIN.Size = New System.Drawing.Size(170, 20)
        Me.EnFIN.TabIndex = 1
        '
        'PBOk
        '
        Me.PBOk.AccessibleDescription = "OK"
        Me.PBOk.Location = New System.Drawing.Point(98, 72)
        Me.PBOk.Name = "PBOk"
        Me.PBOk.Size = New System.Drawing.Size(75, 27)
        Me.PBOk.TabIndex = 2
        Me.PBOk.Text = "OK"
        '
        'PBCancel
        '
        Me.PBCancel.AccessibleDescription = "Cancel"
        Me.PBCancel.Location = New System.Drawing.Point(179, 72)
        Me.PBCancel.Name = "PBCancel"
        Me.PBCancel.Size = New System.Drawing.Size(75, 27)
        Me.PBCancel.TabIndex = 3
        Me.PBCancel.Text = "Cancel"
        '
        'FmCerner
        '
        Me.AcceptButton = Me.PBOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBCancel
        Me.ClientSize = New System.Drawing.Size(266, 110)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.EnMRN)
        Me.Controls.Add(Me.EnFIN)
        Me.Controls.Add(Me.PBOk)
        Me.Controls.Add(Me.PBCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmCerner"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Patient Numbers"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
