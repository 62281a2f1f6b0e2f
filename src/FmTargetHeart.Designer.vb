<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmTargetHeart
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
    Friend WithEvents LMax As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents EnCustom As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents RBRate As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents EnAge As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents EnComment As TXTextControl.TextControl
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmTargetHeart))
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim SpinEditorButton1 As Infragistics.Win.UltraWinEditors.SpinEditorButton = New Infragistics.Win.UltraWinEditors.SpinEditorButton
        Dim Appearance217 As Infragistics.Win.Appearance = New Infragistics.Win.Appearance
        Me.PBHelp = New System.Windows.Forms.Button
        Me.PBCancel = New System.Windows.Forms.Button
        Me.PBOk = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.LMax = New System.Windows.Forms.Label
        Me.PBCalc = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.EnCustom = New System.Windows.Forms.TextBox
        Me.RBRate = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.Label3 = New System.Windows.Forms.Label
        Me.EnAge = New Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
        Me.EnComment = New TXTextControl.TextControl
        Me.GroupBox1.SuspendLayout()
        CType(Me.RBRate, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.PBHelp.Image = My.Resources.Resources._67x29Help
        Me.PBHelp.Location = New System.Drawing.Point(331, 147)
        Me.PBHelp.Name = "PBHelp"
        Me.PBHelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBHelp.Size = New System.Drawing.Size(69, 31)
        Me.PBHelp.TabIndex = 6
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
        Me.PBCancel.Image = My.Resources.Resources._82x29Cancel
        Me.PBCancel.Location = New System.Drawing.Point(241, 147)
        Me.PBCancel.Name = "PBCancel"
        Me.PBCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBCancel.Size = New System.Drawing.Size(84, 31)
        Me.PBCancel.TabIndex = 5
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
        Me.PBOk.Image = My.Resources.Resources._68x29Ok
        Me.PBOk.Location = New System.Drawing.Point(165, 147)
        Me.PBOk.Name = "PBOk"
        Me.PBOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBOk.Size = New System.Drawing.Size(70, 31)
        Me.PBOk.TabIndex = 4
        Me.PBOk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBOk.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 18)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Client Age:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(6, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 18)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Client Comment Text:"
        '
        'LMax
        '
        Me.LMax.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LMax.ForeColor = System.Drawing.Color.Black
        Me.LMax.Location = New System.Drawing.Point(145, 50)
        Me.LMax.Name = "LMax"
        Me.LMax.Size = New System.Drawing.Size(162, 18)
        Me.LMax.TabIndex = 15
        Me.LMax.Text = "Max Heart Rate:"
        '
        'PBCalc
        '
        Me.PBCalc.AccessibleDescription = "Calculate"
        Me.PBCalc.Cursor = System.Windows.Forms.Cursors.Default
        Me.PBCalc.FlatAppearance.BorderSize = 0
        Me.PBCalc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBCalc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PBCalc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.PBCalc.Image = My.Resources.Resources._104x29Calculate
        Me.PBCalc.Location = New System.Drawing.Point(53, 147)
        Me.PBCalc.Name = "PBCalc"
        Me.PBCalc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.PBCalc.Size = New System.Drawing.Size(106, 31)
        Me.PBCalc.TabIndex = 3
        Me.PBCalc.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.PBCalc.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.EnCustom)
        Me.GroupBox1.Controls.Add(Me.RBRate)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(148, 1)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(300, 46)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Heart Rate Target:"
        '
        'EnCustom
        '
        Me.EnCustom.Enabled = False
        Me.EnCustom.Location = New System.Drawing.Point(216, 17)
        Me.EnCustom.Name = "EnCustom"
        Me.EnCustom.Size = New System.Drawing.Size(41, 21)
        Me.EnCustom.TabIndex = 4
        '
        'RBRate
        '
        Me.RBRate.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.RBRate.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBRate.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
        ValueListItem1.DataValue = "Default Item"
        ValueListItem1.DisplayText = "70%"
        ValueListItem2.DataValue = "ValueListItem1"
        ValueListItem2.DisplayText = "80%"
        ValueListItem3.DataValue = "ValueListItem2"
        ValueListItem3.DisplayText = "90%"
        ValueListItem4.DataValue = "ValueListItem3"
        ValueListItem4.DisplayText = "Custom"
        Me.RBRate.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3, ValueListItem4})
        Me.RBRate.ItemSpacingVertical = 4
        Me.RBRate.Location = New System.Drawing.Point(6, 18)
        Me.RBRate.Name = "RBRate"
        Me.RBRate.Size = New System.Drawing.Size(220, 21)
        Me.RBRate.TabIndex = 18
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(263, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 15)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "%"
        '
        'EnAge
        '
        Me.EnAge.Location = New System.Drawing.Point(81, 11)
        Me.EnAge.Name = "EnAge"
        Me.EnAge.Size = New System.Drawing.Size(51, 21)
        Me.EnAge.TabIndex = 533
        Me.EnAge.UseAppStyling = False
        Me.EnAge.UseFlatMode = Infragistics.Win.DefaultableBoolean.[True]
        Me.EnAge.UseOsThemes = Infragistics.Win.DefaultableBoolean.[False]
        Me.EnAge.Value = "1"
        Appearance217.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(218, Byte), Integer), CType(CType(234, Byte), Integer))
        Appearance217.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(175, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(253, Byte), Integer))
        SpinEditorButton1.Appearance = Appearance217
        Me.EnAge.ButtonsRight.Add(SpinEditorButton1)
        '
        'EnComment
        '
        Me.EnComment.BorderStyle = TXTextControl.BorderStyle.FixedSingle
        Me.EnComment.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.EnComment.IsSpellCheckingEnabled = True
        Me.EnComment.Location = New System.Drawing.Point(9, 71)
        Me.EnComment.Name = "EnComment"
        Me.EnComment.PageSize.Height = 1100
        Me.EnComment.PageSize.Width = 600
        Me.EnComment.Size = New System.Drawing.Size(439, 69)
        Me.EnComment.TabIndex = 534
        Me.EnComment.ViewMode = TXTextControl.ViewMode.Normal
        '
        'FmTargetHeart
        '
        Me.AcceptButton = Me.PBCalc
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.CancelButton = Me.PBCancel
        Me.ClientSize = New System.Drawing.Size(452, 190)
        Me.Controls.Add(Me.EnComment)
        Me.Controls.Add(Me.EnAge)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.PBCalc)
        Me.Controls.Add(Me.LMax)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PBHelp)
        Me.Controls.Add(Me.PBCancel)
        Me.Controls.Add(Me.PBOk)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmTargetHeart"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Calculate Target Heart Rate"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.RBRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents PBCalc As System.Windows.Forms.Button
End Class
