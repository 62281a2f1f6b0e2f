<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmPreview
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TSPreview = New System.Windows.Forms.ToolStrip
        Me.TBPrint = New System.Windows.Forms.ToolStripButton
        Me.TSSep1 = New System.Windows.Forms.ToolStripSeparator
        Me.TBFirst = New System.Windows.Forms.ToolStripButton
        Me.TBPrevious = New System.Windows.Forms.ToolStripButton
        Me.TLPage = New System.Windows.Forms.ToolStripLabel
        Me.TBNext = New System.Windows.Forms.ToolStripButton
        Me.TBLast = New System.Windows.Forms.ToolStripButton
        Me.TSSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.TBZoomOut = New System.Windows.Forms.ToolStripButton
        Me.TLZoom = New System.Windows.Forms.ToolStripLabel
        Me.TBZoomIn = New System.Windows.Forms.ToolStripButton
        Me.TSSep3 = New System.Windows.Forms.ToolStripSeparator
        Me.TBClose = New System.Windows.Forms.ToolStripButton
        Me.Viewer1 = New GrapeCity.ActiveReports.Viewer.Win.Viewer
        Me.TSPreview.SuspendLayout()
        Me.SuspendLayout()
        '
        'TSPreview
        '
        Me.TSPreview.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.TSPreview.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TBPrint, Me.TSSep1, Me.TBFirst, Me.TBPrevious, Me.TLPage, Me.TBNext, Me.TBLast, Me.TSSep2, Me.TBZoomOut, Me.TLZoom, Me.TBZoomIn, Me.TSSep3, Me.TBClose})
        Me.TSPreview.Location = New System.Drawing.Point(0, 0)
        Me.TSPreview.Name = "TSPreview"
        Me.TSPreview.Size = New System.Drawing.Size(884, 25)
        Me.TSPreview.TabIndex = 0
        '
        'TBPrint
        '
        Me.TBPrint.Name = "TBPrint"
        Me.TBPrint.Text = "Print..."
        '
        'TSSep1
        '
        Me.TSSep1.Name = "TSSep1"
        '
        'TBFirst
        '
        Me.TBFirst.Name = "TBFirst"
        Me.TBFirst.Text = "|<"
        Me.TBFirst.ToolTipText = "First page"
        '
        'TBPrevious
        '
        Me.TBPrevious.Name = "TBPrevious"
        Me.TBPrevious.Text = "<"
        Me.TBPrevious.ToolTipText = "Previous page"
        '
        'TLPage
        '
        Me.TLPage.Name = "TLPage"
        Me.TLPage.Text = "Page 0 of 0"
        '
        'TBNext
        '
        Me.TBNext.Name = "TBNext"
        Me.TBNext.Text = ">"
        Me.TBNext.ToolTipText = "Next page"
        '
        'TBLast
        '
        Me.TBLast.Name = "TBLast"
        Me.TBLast.Text = ">|"
        Me.TBLast.ToolTipText = "Last page"
        '
        'TSSep2
        '
        Me.TSSep2.Name = "TSSep2"
        '
        'TBZoomOut
        '
        Me.TBZoomOut.Name = "TBZoomOut"
        Me.TBZoomOut.Text = "-"
        Me.TBZoomOut.ToolTipText = "Zoom out"
        '
        'TLZoom
        '
        Me.TLZoom.Name = "TLZoom"
        Me.TLZoom.Text = "100%"
        '
        'TBZoomIn
        '
        Me.TBZoomIn.Name = "TBZoomIn"
        Me.TBZoomIn.Text = "+"
        Me.TBZoomIn.ToolTipText = "Zoom in"
        '
        'TSSep3
        '
        Me.TSSep3.Name = "TSSep3"
        '
        'TBClose
        '
        Me.TBClose.Name = "TBClose"
        Me.TBClose.Text = "Close"
        '
        'Viewer1
        '
        Me.Viewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Viewer1.Location = New System.Drawing.Point(0, 25)
        Me.Viewer1.Name = "Viewer1"
        Me.Viewer1.Size = New System.Drawing.Size(884, 636)
        Me.Viewer1.TabIndex = 1
        '
        'FmPreview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 661)
        Me.Controls.Add(Me.Viewer1)
        Me.Controls.Add(Me.TSPreview)
        Me.MinimizeBox = False
        Me.Name = "FmPreview"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Preview"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TSPreview.ResumeLayout(False)
        Me.TSPreview.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TSPreview As System.Windows.Forms.ToolStrip
    Friend WithEvents TBPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TBFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLPage As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TBNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents TBLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TBZoomOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents TLZoom As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TBZoomIn As System.Windows.Forms.ToolStripButton
    Friend WithEvents TSSep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TBClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents Viewer1 As GrapeCity.ActiveReports.Viewer.Win.Viewer
End Class
