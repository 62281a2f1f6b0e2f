<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmProgressMsg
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents LMsg As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LMsg = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'LMsg
        '
        Me.LMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LMsg.ForeColor = System.Drawing.Color.Black
        Me.LMsg.Location = New System.Drawing.Point(4, 6)
        Me.LMsg.Name = "LMsg"
        Me.LMsg.Size = New System.Drawing.Size(286, 76)
        Me.LMsg.TabIndex = 0
        Me.LMsg.Text = "Label1"
        Me.LMsg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FmProgressMsg
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(292, 88)
        Me.ControlBox = False
        Me.Controls.Add(Me.LMsg)
        Me.Name = "FmProgressMsg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Text"
        Me.ResumeLayout(False)

    End Sub

End Class
