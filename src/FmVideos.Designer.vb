<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmVideos
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FmVideos))
        Dim ValueListItem1 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem2 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem3 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem4 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Dim ValueListItem5 As Infragistics.Win.ValueListItem = New Infragistics.Win.ValueListItem
        Me.GTutorials = New Infragistics.Win.Misc.UltraGroupBox
        Me.RBTutorial = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        Me.PBView = New System.Windows.Forms.Button
        Me.PBCancel = New System.Windows.Forms.Button
        CType(Me.GTutorials, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GTutorials.SuspendLayout()
        CType(Me.RBTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GTutorials
        '
        Me.GTutorials.Controls.Add(Me.RBTutorial)
        Me.GTutorials.Location = New System.Drawing.Point(12, 12)
        Me.GTutorials.Name = "GTutorials"
        Me.GTutorials.Size = New System.Drawing.Size(230, 152)
        Me.GTutorials.TabIndex = 0
        Me.GTutorials.Text = "Choose Tutorial to View:"
        '
        'RBTutorial
        '
        Me.RBTutorial.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.RBTutorial.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(CType(resources.GetObject("RBTutorial.GlyphInfo"), System.Drawing.Bitmap), "Custom radio button glyphs")
        ValueListItem1.DataValue = "Default Item"
        ValueListItem1.DisplayText = "Search and Print"
        ValueListItem2.DataValue = "ValueListItem1"
        ValueListItem2.DisplayText = "Adding Exercises and Editing Content"
        ValueListItem3.DataValue = "ValueListItem2"
        ValueListItem3.DisplayText = "Settings and Administration"
        ValueListItem4.DataValue = "ValueListItem3"
        ValueListItem4.DisplayText = "Client History and Protocols"
        ValueListItem5.DataValue = "ValueListItem4"
        ValueListItem5.DisplayText = "Electronic Medical Record"
        Me.RBTutorial.Items.AddRange(New Infragistics.Win.ValueListItem() {ValueListItem1, ValueListItem2, ValueListItem3, ValueListItem4, ValueListItem5})
        Me.RBTutorial.ItemSpacingVertical = 10
        Me.RBTutorial.Location = New System.Drawing.Point(6, 19)
        Me.RBTutorial.Name = "RBTutorial"
        Me.RBTutorial.Size = New System.Drawing.Size(218, 127)
        Me.RBTutorial.TabIndex = 0
        '
        'PBView
        '
        Me.PBView.FlatAppearance.BorderSize = 0
        Me.PBView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBView.Image = My.Resources.Resources._102x29ViewTutorial
        Me.PBView.Location = New System.Drawing.Point(30, 170)
        Me.PBView.Name = "PBView"
        Me.PBView.Size = New System.Drawing.Size(104, 31)
        Me.PBView.TabIndex = 1
        Me.PBView.UseVisualStyleBackColor = True
        '
        'PBCancel
        '
        Me.PBCancel.FlatAppearance.BorderSize = 0
        Me.PBCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.PBCancel.Image = My.Resources.Resources._82x29Cancel
        Me.PBCancel.Location = New System.Drawing.Point(140, 170)
        Me.PBCancel.Name = "PBCancel"
        Me.PBCancel.Size = New System.Drawing.Size(84, 31)
        Me.PBCancel.TabIndex = 2
        Me.PBCancel.UseVisualStyleBackColor = True
        '
        'FmVideos
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(254, 213)
        Me.ControlBox = False
        Me.Controls.Add(Me.PBCancel)
        Me.Controls.Add(Me.PBView)
        Me.Controls.Add(Me.GTutorials)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FmVideos"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "View Video Tutorials"
        CType(Me.GTutorials, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GTutorials.ResumeLayout(False)
        CType(Me.RBTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GTutorials As Infragistics.Win.Misc.UltraGroupBox
    Friend WithEvents RBTutorial As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents PBView As System.Windows.Forms.Button
    Friend WithEvents PBCancel As System.Windows.Forms.Button
End Class
