<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmAddTab2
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
    Friend WithEvents RBList As System.Windows.Forms.RadioButton
    Friend WithEvents RBDropDown As System.Windows.Forms.RadioButton
    Friend WithEvents RBPicture As System.Windows.Forms.RadioButton
    Friend WithEvents RBMuscles As System.Windows.Forms.RadioButton
    Friend WithEvents RBMuscleGroups As System.Windows.Forms.RadioButton
    Public WithEvents PBCancel As System.Windows.Forms.Button
    Public WithEvents PBPrev As System.Windows.Forms.Button
    Public WithEvents PBNext As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RBList = New System.Windows.Forms.RadioButton()
        Me.RBDropDown = New System.Windows.Forms.RadioButton()
        Me.RBPicture = New System.Windows.Forms.RadioButton()
        Me.RBMuscles = New System.Windows.Forms.RadioButton()
        Me.RBMuscleGroups = New System.Windows.Forms.RadioButton()
        Me.PBCancel = New System.Windows.Forms.Button()
        Me.PBPrev = New System.Windows.Forms.Button()
        Me.PBNext = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(330, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Choose how the new tab searches:"
        '
        'RBList
        '
        Me.RBList.Location = New System.Drawing.Point(20, 32)
        Me.RBList.Name = "RBList"
        Me.RBList.Size = New System.Drawing.Size(320, 20)
        Me.RBList.TabIndex = 1
        Me.RBList.Checked = True
        Me.RBList.Text = "Check boxes"
        Me.RBList.UseVisualStyleBackColor = True
        '
        'RBDropDown
        '
        Me.RBDropDown.Location = New System.Drawing.Point(20, 54)
        Me.RBDropDown.Name = "RBDropDown"
        Me.RBDropDown.Size = New System.Drawing.Size(320, 20)
        Me.RBDropDown.TabIndex = 2
        Me.RBDropDown.Text = "Drop down lists"
        Me.RBDropDown.UseVisualStyleBackColor = True
        '
        'RBPicture
        '
        Me.RBPicture.Location = New System.Drawing.Point(20, 76)
        Me.RBPicture.Name = "RBPicture"
        Me.RBPicture.Size = New System.Drawing.Size(320, 20)
        Me.RBPicture.TabIndex = 3
        Me.RBPicture.Text = "Body area picture"
        Me.RBPicture.UseVisualStyleBackColor = True
        '
        'RBMuscles
        '
        Me.RBMuscles.Location = New System.Drawing.Point(20, 98)
        Me.RBMuscles.Name = "RBMuscles"
        Me.RBMuscles.Size = New System.Drawing.Size(320, 20)
        Me.RBMuscles.TabIndex = 4
        Me.RBMuscles.Text = "Muscle search"
        Me.RBMuscles.UseVisualStyleBackColor = True
        '
        'RBMuscleGroups
        '
        Me.RBMuscleGroups.Location = New System.Drawing.Point(20, 120)
        Me.RBMuscleGroups.Name = "RBMuscleGroups"
        Me.RBMuscleGroups.Size = New System.Drawing.Size(320, 20)
        Me.RBMuscleGroups.TabIndex = 5
        Me.RBMuscleGroups.Text = "Muscle groups search"
        Me.RBMuscleGroups.UseVisualStyleBackColor = True
        '
        'PBCancel
        '
        Me.PBCancel.AccessibleDescription = "Cancel"
        Me.PBCancel.Location = New System.Drawing.Point(10, 152)
        Me.PBCancel.Name = "PBCancel"
        Me.PBCancel.Size = New System.Drawing.Size(75, 27)
        Me.PBCancel.TabIndex = 6
        Me.PBCancel.Text = "Cancel"
        '
        'PBPrev
        '
        Me.PBPrev.AccessibleDescription = "Back"
        Me.PBPrev.Location = New System.Drawing.Point(190, 152)
        Me.PBPrev.Name = "PBPrev"
        Me.PBPrev.Size = New System.Drawing.Size(75, 27)
        Me.PBPrev.TabIndex = 7
        Me.PBPrev.Text = "Back"
        '
        'PBNext
        '
        Me.PBNext.AccessibleDescription = "Next"
        Me.PBNext.Location = New System.Drawing.Point(271, 152)
        Me.PBNext.Name = "PBNext"
        Me.PBNext.Size = New System.Drawing.Size(75, 27)
        Me.PBNext.TabIndex = 8
        Me.PBNext.Text = "Next"
        '
        'FmAddTab2
        '
        Me.AcceptButton = Me.PBNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBCancel
        Me.ClientSize = New System.Drawing.Size(358, 190)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RBList)
        Me.Controls.Add(Me.RBDropDown)
        Me.Controls.Add(Me.RBPicture)
        Me.Controls.Add(Me.RBMuscles)
        Me.Controls.Add(Me.RBMuscleGroups)
        Me.Controls.Add(Me.PBCancel)
        Me.Controls.Add(Me.PBPrev)
        Me.Controls.Add(Me.PBNext)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmAddTab2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Custom Search Tab"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
