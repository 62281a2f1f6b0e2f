<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmMaintainTabs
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
    Friend WithEvents LBTabs As System.Windows.Forms.CheckedListBox
    Public WithEvents PBUp As System.Windows.Forms.Button
    Public WithEvents PBDown As System.Windows.Forms.Button
    Public WithEvents PBRename As System.Windows.Forms.Button
    Public WithEvents PBDelete As System.Windows.Forms.Button
    Public WithEvents PBCriteria As System.Windows.Forms.Button
    Public WithEvents PBFilter As System.Windows.Forms.Button
    Public WithEvents PBDone As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LBTabs = New System.Windows.Forms.CheckedListBox()
        Me.PBUp = New System.Windows.Forms.Button()
        Me.PBDown = New System.Windows.Forms.Button()
        Me.PBRename = New System.Windows.Forms.Button()
        Me.PBDelete = New System.Windows.Forms.Button()
        Me.PBCriteria = New System.Windows.Forms.Button()
        Me.PBFilter = New System.Windows.Forms.Button()
        Me.PBDone = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(260, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Tabs (checked tabs are shown):"
        '
        'LBTabs
        '
        Me.LBTabs.Location = New System.Drawing.Point(10, 28)
        Me.LBTabs.Name = "LBTabs"
        Me.LBTabs.Size = New System.Drawing.Size(260, 304)
        Me.LBTabs.TabIndex = 1
        '
        'PBUp
        '
        Me.PBUp.AccessibleDescription = "Move Up"
        Me.PBUp.Location = New System.Drawing.Point(280, 28)
        Me.PBUp.Name = "PBUp"
        Me.PBUp.Size = New System.Drawing.Size(82, 27)
        Me.PBUp.TabIndex = 2
        Me.PBUp.Text = "Move Up"
        '
        'PBDown
        '
        Me.PBDown.AccessibleDescription = "Move Down"
        Me.PBDown.Location = New System.Drawing.Point(280, 61)
        Me.PBDown.Name = "PBDown"
        Me.PBDown.Size = New System.Drawing.Size(82, 27)
        Me.PBDown.TabIndex = 3
        Me.PBDown.Text = "Move Down"
        '
        'PBRename
        '
        Me.PBRename.AccessibleDescription = "Rename"
        Me.PBRename.Location = New System.Drawing.Point(280, 100)
        Me.PBRename.Name = "PBRename"
        Me.PBRename.Size = New System.Drawing.Size(82, 27)
        Me.PBRename.TabIndex = 4
        Me.PBRename.Text = "Rename"
        '
        'PBDelete
        '
        Me.PBDelete.AccessibleDescription = "Delete"
        Me.PBDelete.Location = New System.Drawing.Point(280, 133)
        Me.PBDelete.Name = "PBDelete"
        Me.PBDelete.Size = New System.Drawing.Size(82, 27)
        Me.PBDelete.TabIndex = 5
        Me.PBDelete.Text = "Delete"
        '
        'PBCriteria
        '
        Me.PBCriteria.AccessibleDescription = "Criteria"
        Me.PBCriteria.Location = New System.Drawing.Point(280, 172)
        Me.PBCriteria.Name = "PBCriteria"
        Me.PBCriteria.Size = New System.Drawing.Size(82, 27)
        Me.PBCriteria.TabIndex = 6
        Me.PBCriteria.Text = "Criteria"
        '
        'PBFilter
        '
        Me.PBFilter.AccessibleDescription = "Filter"
        Me.PBFilter.Location = New System.Drawing.Point(280, 205)
        Me.PBFilter.Name = "PBFilter"
        Me.PBFilter.Size = New System.Drawing.Size(82, 27)
        Me.PBFilter.TabIndex = 7
        Me.PBFilter.Text = "Filter"
        '
        'PBDone
        '
        Me.PBDone.AccessibleDescription = "Done"
        Me.PBDone.Location = New System.Drawing.Point(280, 305)
        Me.PBDone.Name = "PBDone"
        Me.PBDone.Size = New System.Drawing.Size(82, 27)
        Me.PBDone.TabIndex = 8
        Me.PBDone.Text = "Done"
        '
        'FmMaintainTabs
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBDone
        Me.ClientSize = New System.Drawing.Size(372, 340)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LBTabs)
        Me.Controls.Add(Me.PBUp)
        Me.Controls.Add(Me.PBDown)
        Me.Controls.Add(Me.PBRename)
        Me.Controls.Add(Me.PBDelete)
        Me.Controls.Add(Me.PBCriteria)
        Me.Controls.Add(Me.PBFilter)
        Me.Controls.Add(Me.PBDone)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmMaintainTabs"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Maintain Search Tabs"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
