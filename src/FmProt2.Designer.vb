<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmProt2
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
    Friend WithEvents EnNumbers As System.Windows.Forms.TextBox
    Public WithEvents PBAdd As System.Windows.Forms.Button
    Friend WithEvents LBExercise As System.Windows.Forms.ListBox
    Public WithEvents PBUp As System.Windows.Forms.Button
    Public WithEvents PBDown As System.Windows.Forms.Button
    Public WithEvents PBRemove As System.Windows.Forms.Button
    Public WithEvents PBDone As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.EnNumbers = New System.Windows.Forms.TextBox()
        Me.PBAdd = New System.Windows.Forms.Button()
        Me.LBExercise = New System.Windows.Forms.ListBox()
        Me.PBUp = New System.Windows.Forms.Button()
        Me.PBDown = New System.Windows.Forms.Button()
        Me.PBRemove = New System.Windows.Forms.Button()
        Me.PBDone = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(400, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Exercise numbers (U before a user exercise number, commas between):"
        '
        'EnNumbers
        '
        Me.EnNumbers.Location = New System.Drawing.Point(10, 28)
        Me.EnNumbers.Name = "EnNumbers"
        Me.EnNumbers.Size = New System.Drawing.Size(320, 20)
        Me.EnNumbers.TabIndex = 1
        '
        'PBAdd
        '
        Me.PBAdd.AccessibleDescription = "Add"
        Me.PBAdd.Location = New System.Drawing.Point(336, 26)
        Me.PBAdd.Name = "PBAdd"
        Me.PBAdd.Size = New System.Drawing.Size(75, 24)
        Me.PBAdd.TabIndex = 2
        Me.PBAdd.Text = "Add"
        '
        'LBExercise
        '
        Me.LBExercise.Location = New System.Drawing.Point(10, 56)
        Me.LBExercise.Name = "LBExercise"
        Me.LBExercise.Size = New System.Drawing.Size(320, 264)
        Me.LBExercise.TabIndex = 3
        '
        'PBUp
        '
        Me.PBUp.AccessibleDescription = "Move Up"
        Me.PBUp.Location = New System.Drawing.Point(336, 56)
        Me.PBUp.Name = "PBUp"
        Me.PBUp.Size = New System.Drawing.Size(75, 27)
        Me.PBUp.TabIndex = 4
        Me.PBUp.Text = "Move Up"
        '
        'PBDown
        '
        Me.PBDown.AccessibleDescription = "Move Down"
        Me.PBDown.Location = New System.Drawing.Point(336, 89)
        Me.PBDown.Name = "PBDown"
        Me.PBDown.Size = New System.Drawing.Size(75, 27)
        Me.PBDown.TabIndex = 5
        Me.PBDown.Text = "Move Down"
        '
        'PBRemove
        '
        Me.PBRemove.AccessibleDescription = "Remove"
        Me.PBRemove.Location = New System.Drawing.Point(336, 122)
        Me.PBRemove.Name = "PBRemove"
        Me.PBRemove.Size = New System.Drawing.Size(75, 27)
        Me.PBRemove.TabIndex = 6
        Me.PBRemove.Text = "Remove"
        '
        'PBDone
        '
        Me.PBDone.AccessibleDescription = "Done"
        Me.PBDone.Location = New System.Drawing.Point(336, 289)
        Me.PBDone.Name = "PBDone"
        Me.PBDone.Size = New System.Drawing.Size(75, 27)
        Me.PBDone.TabIndex = 7
        Me.PBDone.Text = "Done"
        '
        'FmProt2
        '
        Me.AcceptButton = Me.PBAdd
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBDone
        Me.ClientSize = New System.Drawing.Size(422, 326)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.EnNumbers)
        Me.Controls.Add(Me.PBAdd)
        Me.Controls.Add(Me.LBExercise)
        Me.Controls.Add(Me.PBUp)
        Me.Controls.Add(Me.PBDown)
        Me.Controls.Add(Me.PBRemove)
        Me.Controls.Add(Me.PBDone)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmProt2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Protocol Exercises"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
