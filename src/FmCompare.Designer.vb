<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmCompare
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
    Friend WithEvents EnNumber As System.Windows.Forms.TextBox
    Public WithEvents PBShow As System.Windows.Forms.Button
    Public WithEvents PBBack As System.Windows.Forms.Button
    Public WithEvents PBNext As System.Windows.Forms.Button
    Friend WithEvents LDescription As System.Windows.Forms.Label
    Friend WithEvents CmLanguage1 As System.Windows.Forms.ComboBox
    Friend WithEvents CmLanguage2 As System.Windows.Forms.ComboBox
    Friend WithEvents EnText1 As System.Windows.Forms.TextBox
    Friend WithEvents EnText2 As System.Windows.Forms.TextBox
    Friend WithEvents EnSpecial1 As System.Windows.Forms.TextBox
    Friend WithEvents EnSpecial2 As System.Windows.Forms.TextBox
    Public WithEvents PBDone As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.EnNumber = New System.Windows.Forms.TextBox()
        Me.PBShow = New System.Windows.Forms.Button()
        Me.PBBack = New System.Windows.Forms.Button()
        Me.PBNext = New System.Windows.Forms.Button()
        Me.LDescription = New System.Windows.Forms.Label()
        Me.CmLanguage1 = New System.Windows.Forms.ComboBox()
        Me.CmLanguage2 = New System.Windows.Forms.ComboBox()
        Me.EnText1 = New System.Windows.Forms.TextBox()
        Me.EnText2 = New System.Windows.Forms.TextBox()
        Me.EnSpecial1 = New System.Windows.Forms.TextBox()
        Me.EnSpecial2 = New System.Windows.Forms.TextBox()
        Me.PBDone = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Exercise #:"
        '
        'EnNumber
        '
        Me.EnNumber.Location = New System.Drawing.Point(80, 9)
        Me.EnNumber.Name = "EnNumber"
        Me.EnNumber.Size = New System.Drawing.Size(70, 20)
        Me.EnNumber.TabIndex = 1
        '
        'PBShow
        '
        Me.PBShow.AccessibleDescription = "Show"
        Me.PBShow.Location = New System.Drawing.Point(156, 7)
        Me.PBShow.Name = "PBShow"
        Me.PBShow.Size = New System.Drawing.Size(60, 24)
        Me.PBShow.TabIndex = 2
        Me.PBShow.Text = "Show"
        '
        'PBBack
        '
        Me.PBBack.AccessibleDescription = "Back"
        Me.PBBack.Location = New System.Drawing.Point(222, 7)
        Me.PBBack.Name = "PBBack"
        Me.PBBack.Size = New System.Drawing.Size(60, 24)
        Me.PBBack.TabIndex = 3
        Me.PBBack.Text = "Back"
        '
        'PBNext
        '
        Me.PBNext.AccessibleDescription = "Next"
        Me.PBNext.Location = New System.Drawing.Point(288, 7)
        Me.PBNext.Name = "PBNext"
        Me.PBNext.Size = New System.Drawing.Size(60, 24)
        Me.PBNext.TabIndex = 4
        Me.PBNext.Text = "Next"
        '
        'LDescription
        '
        Me.LDescription.Location = New System.Drawing.Point(354, 12)
        Me.LDescription.Name = "LDescription"
        Me.LDescription.Size = New System.Drawing.Size(420, 16)
        Me.LDescription.TabIndex = 5
        Me.LDescription.Text = ""
        '
        'CmLanguage1
        '
        Me.CmLanguage1.Location = New System.Drawing.Point(10, 40)
        Me.CmLanguage1.Name = "CmLanguage1"
        Me.CmLanguage1.Size = New System.Drawing.Size(370, 21)
        Me.CmLanguage1.TabIndex = 6
        Me.CmLanguage1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'CmLanguage2
        '
        Me.CmLanguage2.Location = New System.Drawing.Point(400, 40)
        Me.CmLanguage2.Name = "CmLanguage2"
        Me.CmLanguage2.Size = New System.Drawing.Size(370, 21)
        Me.CmLanguage2.TabIndex = 7
        Me.CmLanguage2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'EnText1
        '
        Me.EnText1.Location = New System.Drawing.Point(10, 66)
        Me.EnText1.Name = "EnText1"
        Me.EnText1.Size = New System.Drawing.Size(370, 200)
        Me.EnText1.TabIndex = 8
        Me.EnText1.Multiline = True
        Me.EnText1.ReadOnly = True
        Me.EnText1.BackColor = System.Drawing.Color.White
        Me.EnText1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'EnText2
        '
        Me.EnText2.Location = New System.Drawing.Point(400, 66)
        Me.EnText2.Name = "EnText2"
        Me.EnText2.Size = New System.Drawing.Size(370, 200)
        Me.EnText2.TabIndex = 9
        Me.EnText2.Multiline = True
        Me.EnText2.ReadOnly = True
        Me.EnText2.BackColor = System.Drawing.Color.White
        Me.EnText2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'EnSpecial1
        '
        Me.EnSpecial1.Location = New System.Drawing.Point(10, 272)
        Me.EnSpecial1.Name = "EnSpecial1"
        Me.EnSpecial1.Size = New System.Drawing.Size(370, 120)
        Me.EnSpecial1.TabIndex = 10
        Me.EnSpecial1.Multiline = True
        Me.EnSpecial1.ReadOnly = True
        Me.EnSpecial1.BackColor = System.Drawing.Color.White
        Me.EnSpecial1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'EnSpecial2
        '
        Me.EnSpecial2.Location = New System.Drawing.Point(400, 272)
        Me.EnSpecial2.Name = "EnSpecial2"
        Me.EnSpecial2.Size = New System.Drawing.Size(370, 120)
        Me.EnSpecial2.TabIndex = 11
        Me.EnSpecial2.Multiline = True
        Me.EnSpecial2.ReadOnly = True
        Me.EnSpecial2.BackColor = System.Drawing.Color.White
        Me.EnSpecial2.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'PBDone
        '
        Me.PBDone.AccessibleDescription = "Close"
        Me.PBDone.Location = New System.Drawing.Point(695, 400)
        Me.PBDone.Name = "PBDone"
        Me.PBDone.Size = New System.Drawing.Size(75, 27)
        Me.PBDone.TabIndex = 12
        Me.PBDone.Text = "Close"
        '
        'FmCompare
        '
        Me.AcceptButton = Me.PBShow
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBDone
        Me.ClientSize = New System.Drawing.Size(782, 437)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.EnNumber)
        Me.Controls.Add(Me.PBShow)
        Me.Controls.Add(Me.PBBack)
        Me.Controls.Add(Me.PBNext)
        Me.Controls.Add(Me.LDescription)
        Me.Controls.Add(Me.CmLanguage1)
        Me.Controls.Add(Me.CmLanguage2)
        Me.Controls.Add(Me.EnText1)
        Me.Controls.Add(Me.EnText2)
        Me.Controls.Add(Me.EnSpecial1)
        Me.Controls.Add(Me.EnSpecial2)
        Me.Controls.Add(Me.PBDone)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmCompare"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Compare Exercise Texts"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
