<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmStockAdd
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

    Public WithEvents PBHelp As System.Windows.Forms.Button
    Public WithEvents PBCancel As System.Windows.Forms.Button
    Public WithEvents PBOk As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents EnDescription As System.Windows.Forms.TextBox
    Friend WithEvents EnComment As TXTextControl.TextControl
    Public WithEvents CBDefault As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmStockAdd))
        Me.PBHelp = New System.Windows.Forms.Button()
        Me.PBCancel = New System.Windows.Forms.Button()
        Me.PBOk = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.EnDescription = New System.Windows.Forms.TextBox()
        Me.CBDefault = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.EnComment = New TXTextControl.TextControl()
        CType(Me.CBDefault, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PBHelp
        '
        Me.PBHelp.AccessibleDescription = "Help"
        Me.PBHelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBHelp.FlatAppearance.BorderSize = 0
        Me.PBHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBHelp.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBHelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBHelp.Image = Global.Zentemex.My.Resources.Resources._67x29Help
        Me.PBHelp.Location = New System.Drawing.Point(421, 157)
        Me.PBHelp.Name = "PBHelp"
        Me.PBHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBHelp.Size = New System.Drawing.Size(69, 31)
        Me.PBHelp.TabIndex = 5
        Me.PBHelp.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBHelp.UseVisualStyleBackColor = False
        '
        'PBCancel
        '
        Me.PBCancel.AccessibleDescription = "Cancel"
        Me.PBCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.PBCancel.FlatAppearance.BorderSize = 0
        Me.PBCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBCancel.Image = Global.Zentemex.My.Resources.Resources._82x29Cancel
        Me.PBCancel.Location = New System.Drawing.Point(331, 157)
        Me.PBCancel.Name = "PBCancel"
        Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBCancel.Size = New System.Drawing.Size(84, 31)
        Me.PBCancel.TabIndex = 4
        Me.PBCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBCancel.UseVisualStyleBackColor = False
        '
        'PBOk
        '
        Me.PBOk.AccessibleDescription = "Ok"
        Me.PBOk.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBOk.FlatAppearance.BorderSize = 0
        Me.PBOk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBOk.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBOk.Image = Global.Zentemex.My.Resources.Resources._68x29Ok
        Me.PBOk.Location = New System.Drawing.Point(255, 157)
        Me.PBOk.Name = "PBOk"
        Me.PBOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBOk.Size = New System.Drawing.Size(70, 31)
        Me.PBOk.TabIndex = 3
        Me.PBOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBOk.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(5, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.TabIndex = 150
        Me.Label1.Text = "Comment Description:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(6, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 16)
        Me.Label2.TabIndex = 151
        Me.Label2.Text = "Comment:"
        '
        'EnDescription
        '
        Me.EnDescription.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EnDescription.Location = New System.Drawing.Point(135, 6)
        Me.EnDescription.MaxLength = 255
        Me.EnDescription.Name = "EnDescription"
        Me.EnDescription.Size = New System.Drawing.Size(604, 20)
        Me.EnDescription.TabIndex = 0
        '
        'CBDefault
        '
        Me.CBDefault.Cursor = System.Windows.Forms.Cursors.Default
        Me.CBDefault.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBDefault.ForeColor = System.Drawing.Color.Black
        Me.CBDefault.GlyphInfo = New Infragistics.Win.CheckBoxImageGlyphInfo(CType(resources.GetObject("CBDefault.GlyphInfo"), System.Drawing.Bitmap), "Custom checkbox glyphs")
        Me.CBDefault.Location = New System.Drawing.Point(210, 126)
        Me.CBDefault.Name = "CBDefault"
        Me.CBDefault.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CBDefault.Size = New System.Drawing.Size(324, 25)
        Me.CBDefault.TabIndex = 527
        Me.CBDefault.Text = "Automatically add this comment when printing"
        '
        'EnComment
        '
        Me.EnComment.BorderStyle = TXTextControl.BorderStyle.None
        Me.EnComment.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.EnComment.IsSpellCheckingEnabled = True
        Me.EnComment.Location = New System.Drawing.Point(8, 51)
        Me.EnComment.Name = "EnComment"
        Me.EnComment.PageSize.Height = 1100.0R
        Me.EnComment.PageSize.Width = 600.0R
        Me.EnComment.Size = New System.Drawing.Size(731, 69)
        Me.EnComment.TabIndex = 528
        Me.EnComment.ViewMode = TXTextControl.ViewMode.PageView
        '
        'FmStockAdd
        '
        Me.AcceptButton = Me.PBOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBCancel
        Me.ClientSize = New System.Drawing.Size(744, 198)
        Me.Controls.Add(Me.EnComment)
        Me.Controls.Add(Me.CBDefault)
        Me.Controls.Add(Me.EnDescription)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PBHelp)
        Me.Controls.Add(Me.PBCancel)
        Me.Controls.Add(Me.PBOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmStockAdd"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add Stock Comment"
        CType(Me.CBDefault, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
