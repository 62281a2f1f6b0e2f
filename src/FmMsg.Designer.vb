<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmMsg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents LDescription As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents EnWeight As System.Windows.Forms.TextBox
    Friend WithEvents CmUnits As System.Windows.Forms.ComboBox
    Public WithEvents PBUse As System.Windows.Forms.Button
    Public WithEvents PBAll As System.Windows.Forms.Button
    Public WithEvents PBCancel As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LDescription = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.EnWeight = New System.Windows.Forms.TextBox()
        Me.CmUnits = New System.Windows.Forms.ComboBox()
        Me.PBUse = New System.Windows.Forms.Button()
        Me.PBAll = New System.Windows.Forms.Button()
        Me.PBCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LDescription
        '
        Me.LDescription.Location = New System.Drawing.Point(10, 8)
        Me.LDescription.Name = "LDescription"
        Me.LDescription.Size = New System.Drawing.Size(360, 34)
        Me.LDescription.TabIndex = 0
        Me.LDescription.Text = ""
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Weight:"
        '
        'EnWeight
        '
        Me.EnWeight.Location = New System.Drawing.Point(75, 48)
        Me.EnWeight.Name = "EnWeight"
        Me.EnWeight.Size = New System.Drawing.Size(80, 20)
        Me.EnWeight.TabIndex = 2
        Me.EnWeight.MaxLength = 50
        '
        'CmUnits
        '
        Me.CmUnits.Location = New System.Drawing.Point(160, 48)
        Me.CmUnits.Name = "CmUnits"
        Me.CmUnits.Size = New System.Drawing.Size(210, 21)
        Me.CmUnits.TabIndex = 3
        Me.CmUnits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'PBUse
        '
        Me.PBUse.AccessibleDescription = "Use"
        Me.PBUse.Location = New System.Drawing.Point(10, 82)
        Me.PBUse.Name = "PBUse"
        Me.PBUse.Size = New System.Drawing.Size(85, 27)
        Me.PBUse.TabIndex = 4
        Me.PBUse.Text = "Use"
        '
        'PBAll
        '
        Me.PBAll.AccessibleDescription = "Use for All"
        Me.PBAll.Location = New System.Drawing.Point(101, 82)
        Me.PBAll.Name = "PBAll"
        Me.PBAll.Size = New System.Drawing.Size(110, 27)
        Me.PBAll.TabIndex = 5
        Me.PBAll.Text = "Use for All"
        '
        'PBCancel
        '
        Me.PBCancel.AccessibleDescription = "Cancel"
        Me.PBCancel.Location = New System.Drawing.Point(295, 82)
        Me.PBCancel.Name = "PBCancel"
        Me.PBCancel.Size = New System.Drawing.Size(75, 27)
        Me.PBCancel.TabIndex = 6
        Me.PBCancel.Text = "Cancel"
        '
        'FmMsg
        '
        Me.AcceptButton = Me.PBUse
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBCancel
        Me.ClientSize = New System.Drawing.Size(382, 120)
        Me.Controls.Add(Me.LDescription)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.EnWeight)
        Me.Controls.Add(Me.CmUnits)
        Me.Controls.Add(Me.PBUse)
        Me.Controls.Add(Me.PBAll)
        Me.Controls.Add(Me.PBCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmMsg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Weight"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
