<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmNewExercise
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
    Friend WithEvents EnName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents EnCommon As System.Windows.Forms.TextBox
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
        Me.EnName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.EnCommon = New System.Windows.Forms.TextBox()
        Me.PBOk = New System.Windows.Forms.Button()
        Me.PBCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "New exercise name:"
        '
        'EnName
        '
        Me.EnName.Location = New System.Drawing.Point(140, 9)
        Me.EnName.Name = "EnName"
        Me.EnName.Size = New System.Drawing.Size(260, 20)
        Me.EnName.TabIndex = 1
        Me.EnName.MaxLength = 255
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(10, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Common name:"
        '
        'EnCommon
        '
        Me.EnCommon.Location = New System.Drawing.Point(140, 37)
        Me.EnCommon.Name = "EnCommon"
        Me.EnCommon.Size = New System.Drawing.Size(260, 20)
        Me.EnCommon.TabIndex = 3
        Me.EnCommon.MaxLength = 255
        '
        'PBOk
        '
        Me.PBOk.AccessibleDescription = "OK"
        Me.PBOk.Location = New System.Drawing.Point(244, 70)
        Me.PBOk.Name = "PBOk"
        Me.PBOk.Size = New System.Drawing.Size(75, 27)
        Me.PBOk.TabIndex = 4
        Me.PBOk.Text = "OK"
        '
        'PBCancel
        '
        Me.PBCancel.AccessibleDescription = "Cancel"
        Me.PBCancel.Location = New System.Drawing.Point(325, 70)
        Me.PBCancel.Name = "PBCancel"
        Me.PBCancel.Size = New System.Drawing.Size(75, 27)
        Me.PBCancel.TabIndex = 5
        Me.PBCancel.Text = "Cancel"
        '
        'FmNewExercise
        '
        Me.AcceptButton = Me.PBOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBCancel
        Me.ClientSize = New System.Drawing.Size(412, 108)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.EnName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.EnCommon)
        Me.Controls.Add(Me.PBOk)
        Me.Controls.Add(Me.PBCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmNewExercise"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Copy Exercise"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
