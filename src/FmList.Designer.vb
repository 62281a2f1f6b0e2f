<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmList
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
    Friend WithEvents CmList As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmLanguage As System.Windows.Forms.ComboBox
    Friend WithEvents LBItems As System.Windows.Forms.ListBox
    Public WithEvents PBAdd As System.Windows.Forms.Button
    Public WithEvents PBEdit As System.Windows.Forms.Button
    Public WithEvents PBDelete As System.Windows.Forms.Button
    Public WithEvents PBUp As System.Windows.Forms.Button
    Public WithEvents PBDown As System.Windows.Forms.Button
    Public WithEvents PBDone As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmList = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmLanguage = New System.Windows.Forms.ComboBox()
        Me.LBItems = New System.Windows.Forms.ListBox()
        Me.PBAdd = New System.Windows.Forms.Button()
        Me.PBEdit = New System.Windows.Forms.Button()
        Me.PBDelete = New System.Windows.Forms.Button()
        Me.PBUp = New System.Windows.Forms.Button()
        Me.PBDown = New System.Windows.Forms.Button()
        Me.PBDone = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "List:"
        '
        'CmList
        '
        Me.CmList.Location = New System.Drawing.Point(60, 9)
        Me.CmList.Name = "CmList"
        Me.CmList.Size = New System.Drawing.Size(200, 21)
        Me.CmList.TabIndex = 1
        Me.CmList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(270, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Language:"
        '
        'CmLanguage
        '
        Me.CmLanguage.Location = New System.Drawing.Point(330, 9)
        Me.CmLanguage.Name = "CmLanguage"
        Me.CmLanguage.Size = New System.Drawing.Size(190, 21)
        Me.CmLanguage.TabIndex = 3
        Me.CmLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'LBItems
        '
        Me.LBItems.Location = New System.Drawing.Point(10, 38)
        Me.LBItems.Name = "LBItems"
        Me.LBItems.Size = New System.Drawing.Size(420, 304)
        Me.LBItems.TabIndex = 4
        '
        'PBAdd
        '
        Me.PBAdd.AccessibleDescription = "Add"
        Me.PBAdd.Location = New System.Drawing.Point(440, 38)
        Me.PBAdd.Name = "PBAdd"
        Me.PBAdd.Size = New System.Drawing.Size(80, 27)
        Me.PBAdd.TabIndex = 5
        Me.PBAdd.Text = "Add"
        '
        'PBEdit
        '
        Me.PBEdit.AccessibleDescription = "Edit"
        Me.PBEdit.Location = New System.Drawing.Point(440, 71)
        Me.PBEdit.Name = "PBEdit"
        Me.PBEdit.Size = New System.Drawing.Size(80, 27)
        Me.PBEdit.TabIndex = 6
        Me.PBEdit.Text = "Edit"
        '
        'PBDelete
        '
        Me.PBDelete.AccessibleDescription = "Delete"
        Me.PBDelete.Location = New System.Drawing.Point(440, 104)
        Me.PBDelete.Name = "PBDelete"
        Me.PBDelete.Size = New System.Drawing.Size(80, 27)
        Me.PBDelete.TabIndex = 7
        Me.PBDelete.Text = "Delete"
        '
        'PBUp
        '
        Me.PBUp.AccessibleDescription = "Move Up"
        Me.PBUp.Location = New System.Drawing.Point(440, 143)
        Me.PBUp.Name = "PBUp"
        Me.PBUp.Size = New System.Drawing.Size(80, 27)
        Me.PBUp.TabIndex = 8
        Me.PBUp.Text = "Move Up"
        '
        'PBDown
        '
        Me.PBDown.AccessibleDescription = "Move Down"
        Me.PBDown.Location = New System.Drawing.Point(440, 176)
        Me.PBDown.Name = "PBDown"
        Me.PBDown.Size = New System.Drawing.Size(80, 27)
        Me.PBDown.TabIndex = 9
        Me.PBDown.Text = "Move Down"
        '
        'PBDone
        '
        Me.PBDone.AccessibleDescription = "Done"
        Me.PBDone.Location = New System.Drawing.Point(440, 315)
        Me.PBDone.Name = "PBDone"
        Me.PBDone.Size = New System.Drawing.Size(80, 27)
        Me.PBDone.TabIndex = 10
        Me.PBDone.Text = "Done"
        '
        'FmList
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBDone
        Me.ClientSize = New System.Drawing.Size(530, 350)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CmList)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CmLanguage)
        Me.Controls.Add(Me.LBItems)
        Me.Controls.Add(Me.PBAdd)
        Me.Controls.Add(Me.PBEdit)
        Me.Controls.Add(Me.PBDelete)
        Me.Controls.Add(Me.PBUp)
        Me.Controls.Add(Me.PBDown)
        Me.Controls.Add(Me.PBDone)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Maintain Lists"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
