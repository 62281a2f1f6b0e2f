<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FmColorPics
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
        Dim RasterMagnifyGlass1 As Leadtools.WinForms.RasterMagnifyGlass = New Leadtools.WinForms.RasterMagnifyGlass()
        Dim RasterMagnifyGlass2 As Leadtools.WinForms.RasterMagnifyGlass = New Leadtools.WinForms.RasterMagnifyGlass()
        Dim RasterMagnifyGlass3 As Leadtools.WinForms.RasterMagnifyGlass = New Leadtools.WinForms.RasterMagnifyGlass()
        Dim RasterMagnifyGlass4 As Leadtools.WinForms.RasterMagnifyGlass = New Leadtools.WinForms.RasterMagnifyGlass()
        Me.ImageA = New Leadtools.WinForms.RasterImageViewer()
        Me.ImageC = New Leadtools.WinForms.RasterImageViewer()
        Me.ImageB = New Leadtools.WinForms.RasterImageViewer()
        Me.ImageD = New Leadtools.WinForms.RasterImageViewer()
        Me.LA = New System.Windows.Forms.Label()
        Me.LB = New System.Windows.Forms.Label()
        Me.LC = New System.Windows.Forms.Label()
        Me.LD = New System.Windows.Forms.Label()
        Me.SuspendLayout
        '
        'ImageA
        '
        Me.ImageA.AnimateFloater = true
        Me.ImageA.AnimateRegion = true
        Me.ImageA.AutoDisposeImages = true
        Me.ImageA.AutoResetScaleFactor = true
        Me.ImageA.AutoResetScrollPosition = true
        Me.ImageA.AutoScroll = true
        Me.ImageA.BindingData = Nothing
        Me.ImageA.BindingLoadBitsPerPixel = 24
        Me.ImageA.BindingRasterCodecs = Nothing
        Me.ImageA.BindingSaveBitsPerPixel = 24
        Me.ImageA.BindingSaveImageFormat = Leadtools.RasterImageFormat.Jpeg
        Me.ImageA.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImageA.DoubleBuffer = true
        Me.ImageA.EnableScrollingInterface = false
        Me.ImageA.EnableTimer = false
        Me.ImageA.FloaterImage = Nothing
        Me.ImageA.FloaterPosition = New System.Drawing.Point(0, 0)
        Me.ImageA.FloaterVisible = true
        Me.ImageA.FrameColor = System.Drawing.Color.Black
        Me.ImageA.FrameShadowColor = System.Drawing.Color.FromArgb(CType(CType(128,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.ImageA.FrameShadowSize = New System.Drawing.SizeF(0!, 0!)
        Me.ImageA.FramesIsPartOfImage = true
        Me.ImageA.FrameSize = New System.Drawing.SizeF(0!, 0!)
        Me.ImageA.HorizontalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ImageA.Image = Nothing
        Me.ImageA.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None
        Me.ImageA.InteractiveRegionCombineMode = Leadtools.RasterRegionCombineMode.Set
        Me.ImageA.InteractiveRegionType = Leadtools.WinForms.RasterViewerInteractiveRegionType.Rectangle
        Me.ImageA.Location = New System.Drawing.Point(0, 0)
        RasterMagnifyGlass1.Border3DStyle = System.Windows.Forms.Border3DStyle.Raised
        RasterMagnifyGlass1.BorderColor = System.Drawing.Color.Black
        RasterMagnifyGlass1.BorderWidth = 1
        RasterMagnifyGlass1.Crosshair = Leadtools.WinForms.RasterMagnifyGlassCrosshair.Fine
        RasterMagnifyGlass1.CrosshairColor = System.Drawing.Color.Black
        RasterMagnifyGlass1.CrosshairWidth = 1
        RasterMagnifyGlass1.RoundRectangleEllipseSize = New System.Drawing.Size(20, 20)
        RasterMagnifyGlass1.ScaleFactor = 2!
        RasterMagnifyGlass1.Shape = Leadtools.WinForms.RasterMagnifyGlassShape.Rectangle
        RasterMagnifyGlass1.Size = New System.Drawing.Size(150, 150)
        Me.ImageA.MagnifyGlass = RasterMagnifyGlass1
        Me.ImageA.Name = "ImageA"
        Me.ImageA.ScaleFactor = 1!
        Me.ImageA.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ImageA.Size = New System.Drawing.Size(375, 211)
        Me.ImageA.SizeMode = Leadtools.RasterPaintSizeMode.Fit
        Me.ImageA.SmallScrollChangeRatio = 20
        Me.ImageA.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.ImageA.TabIndex = 0
        Me.ImageA.Text = "RasterImageViewer1"
        Me.ImageA.UseDpi = false
        Me.ImageA.VerticalAlignMode = Leadtools.RasterPaintAlignMode.Near
        '
        'ImageC
        '
        Me.ImageC.AnimateFloater = true
        Me.ImageC.AnimateRegion = true
        Me.ImageC.AutoDisposeImages = true
        Me.ImageC.AutoResetScaleFactor = true
        Me.ImageC.AutoResetScrollPosition = true
        Me.ImageC.AutoScroll = true
        Me.ImageC.BindingData = Nothing
        Me.ImageC.BindingLoadBitsPerPixel = 24
        Me.ImageC.BindingRasterCodecs = Nothing
        Me.ImageC.BindingSaveBitsPerPixel = 24
        Me.ImageC.BindingSaveImageFormat = Leadtools.RasterImageFormat.Jpeg
        Me.ImageC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImageC.DoubleBuffer = true
        Me.ImageC.EnableScrollingInterface = false
        Me.ImageC.EnableTimer = false
        Me.ImageC.FloaterImage = Nothing
        Me.ImageC.FloaterPosition = New System.Drawing.Point(0, 0)
        Me.ImageC.FloaterVisible = true
        Me.ImageC.FrameColor = System.Drawing.Color.Black
        Me.ImageC.FrameShadowColor = System.Drawing.Color.FromArgb(CType(CType(128,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.ImageC.FrameShadowSize = New System.Drawing.SizeF(0!, 0!)
        Me.ImageC.FramesIsPartOfImage = true
        Me.ImageC.FrameSize = New System.Drawing.SizeF(0!, 0!)
        Me.ImageC.HorizontalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ImageC.Image = Nothing
        Me.ImageC.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None
        Me.ImageC.InteractiveRegionCombineMode = Leadtools.RasterRegionCombineMode.Set
        Me.ImageC.InteractiveRegionType = Leadtools.WinForms.RasterViewerInteractiveRegionType.Rectangle
        Me.ImageC.Location = New System.Drawing.Point(0, 217)
        RasterMagnifyGlass2.Border3DStyle = System.Windows.Forms.Border3DStyle.Raised
        RasterMagnifyGlass2.BorderColor = System.Drawing.Color.Black
        RasterMagnifyGlass2.BorderWidth = 1
        RasterMagnifyGlass2.Crosshair = Leadtools.WinForms.RasterMagnifyGlassCrosshair.Fine
        RasterMagnifyGlass2.CrosshairColor = System.Drawing.Color.Black
        RasterMagnifyGlass2.CrosshairWidth = 1
        RasterMagnifyGlass2.RoundRectangleEllipseSize = New System.Drawing.Size(20, 20)
        RasterMagnifyGlass2.ScaleFactor = 2!
        RasterMagnifyGlass2.Shape = Leadtools.WinForms.RasterMagnifyGlassShape.Rectangle
        RasterMagnifyGlass2.Size = New System.Drawing.Size(150, 150)
        Me.ImageC.MagnifyGlass = RasterMagnifyGlass2
        Me.ImageC.Name = "ImageC"
        Me.ImageC.ScaleFactor = 1!
        Me.ImageC.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ImageC.Size = New System.Drawing.Size(375, 211)
        Me.ImageC.SizeMode = Leadtools.RasterPaintSizeMode.AutoSize
        Me.ImageC.SmallScrollChangeRatio = 20
        Me.ImageC.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.ImageC.TabIndex = 1
        Me.ImageC.Text = "RasterImageViewer2"
        Me.ImageC.UseDpi = false
        Me.ImageC.VerticalAlignMode = Leadtools.RasterPaintAlignMode.Near
        '
        'ImageB
        '
        Me.ImageB.AnimateFloater = true
        Me.ImageB.AnimateRegion = true
        Me.ImageB.AutoDisposeImages = true
        Me.ImageB.AutoResetScaleFactor = true
        Me.ImageB.AutoResetScrollPosition = true
        Me.ImageB.AutoScroll = true
        Me.ImageB.BindingData = Nothing
        Me.ImageB.BindingLoadBitsPerPixel = 24
        Me.ImageB.BindingRasterCodecs = Nothing
        Me.ImageB.BindingSaveBitsPerPixel = 24
        Me.ImageB.BindingSaveImageFormat = Leadtools.RasterImageFormat.Jpeg
        Me.ImageB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImageB.DoubleBuffer = true
        Me.ImageB.EnableScrollingInterface = false
        Me.ImageB.EnableTimer = false
        Me.ImageB.FloaterImage = Nothing
        Me.ImageB.FloaterPosition = New System.Drawing.Point(0, 0)
        Me.ImageB.FloaterVisible = true
        Me.ImageB.FrameColor = System.Drawing.Color.Black
        Me.ImageB.FrameShadowColor = System.Drawing.Color.FromArgb(CType(CType(128,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.ImageB.FrameShadowSize = New System.Drawing.SizeF(0!, 0!)
        Me.ImageB.FramesIsPartOfImage = true
        Me.ImageB.FrameSize = New System.Drawing.SizeF(0!, 0!)
        Me.ImageB.HorizontalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ImageB.Image = Nothing
        Me.ImageB.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None
        Me.ImageB.InteractiveRegionCombineMode = Leadtools.RasterRegionCombineMode.Set
        Me.ImageB.InteractiveRegionType = Leadtools.WinForms.RasterViewerInteractiveRegionType.Rectangle
        Me.ImageB.Location = New System.Drawing.Point(381, 0)
        RasterMagnifyGlass3.Border3DStyle = System.Windows.Forms.Border3DStyle.Raised
        RasterMagnifyGlass3.BorderColor = System.Drawing.Color.Black
        RasterMagnifyGlass3.BorderWidth = 1
        RasterMagnifyGlass3.Crosshair = Leadtools.WinForms.RasterMagnifyGlassCrosshair.Fine
        RasterMagnifyGlass3.CrosshairColor = System.Drawing.Color.Black
        RasterMagnifyGlass3.CrosshairWidth = 1
        RasterMagnifyGlass3.RoundRectangleEllipseSize = New System.Drawing.Size(20, 20)
        RasterMagnifyGlass3.ScaleFactor = 2!
        RasterMagnifyGlass3.Shape = Leadtools.WinForms.RasterMagnifyGlassShape.Rectangle
        RasterMagnifyGlass3.Size = New System.Drawing.Size(150, 150)
        Me.ImageB.MagnifyGlass = RasterMagnifyGlass3
        Me.ImageB.Name = "ImageB"
        Me.ImageB.ScaleFactor = 1!
        Me.ImageB.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ImageB.Size = New System.Drawing.Size(375, 211)
        Me.ImageB.SizeMode = Leadtools.RasterPaintSizeMode.Fit
        Me.ImageB.SmallScrollChangeRatio = 20
        Me.ImageB.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.ImageB.TabIndex = 2
        Me.ImageB.Text = "RasterImageViewer3"
        Me.ImageB.UseDpi = false
        Me.ImageB.VerticalAlignMode = Leadtools.RasterPaintAlignMode.Near
        '
        'ImageD
        '
        Me.ImageD.AnimateFloater = true
        Me.ImageD.AnimateRegion = true
        Me.ImageD.AutoDisposeImages = true
        Me.ImageD.AutoResetScaleFactor = true
        Me.ImageD.AutoResetScrollPosition = true
        Me.ImageD.AutoScroll = true
        Me.ImageD.BindingData = Nothing
        Me.ImageD.BindingLoadBitsPerPixel = 24
        Me.ImageD.BindingRasterCodecs = Nothing
        Me.ImageD.BindingSaveBitsPerPixel = 24
        Me.ImageD.BindingSaveImageFormat = Leadtools.RasterImageFormat.Jpeg
        Me.ImageD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ImageD.DoubleBuffer = true
        Me.ImageD.EnableScrollingInterface = false
        Me.ImageD.EnableTimer = false
        Me.ImageD.FloaterImage = Nothing
        Me.ImageD.FloaterPosition = New System.Drawing.Point(0, 0)
        Me.ImageD.FloaterVisible = true
        Me.ImageD.FrameColor = System.Drawing.Color.Black
        Me.ImageD.FrameShadowColor = System.Drawing.Color.FromArgb(CType(CType(128,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.ImageD.FrameShadowSize = New System.Drawing.SizeF(0!, 0!)
        Me.ImageD.FramesIsPartOfImage = true
        Me.ImageD.FrameSize = New System.Drawing.SizeF(0!, 0!)
        Me.ImageD.HorizontalAlignMode = Leadtools.RasterPaintAlignMode.Near
        Me.ImageD.Image = Nothing
        Me.ImageD.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None
        Me.ImageD.InteractiveRegionCombineMode = Leadtools.RasterRegionCombineMode.Set
        Me.ImageD.InteractiveRegionType = Leadtools.WinForms.RasterViewerInteractiveRegionType.Rectangle
        Me.ImageD.Location = New System.Drawing.Point(381, 217)
        RasterMagnifyGlass4.Border3DStyle = System.Windows.Forms.Border3DStyle.Raised
        RasterMagnifyGlass4.BorderColor = System.Drawing.Color.Black
        RasterMagnifyGlass4.BorderWidth = 1
        RasterMagnifyGlass4.Crosshair = Leadtools.WinForms.RasterMagnifyGlassCrosshair.Fine
        RasterMagnifyGlass4.CrosshairColor = System.Drawing.Color.Black
        RasterMagnifyGlass4.CrosshairWidth = 1
        RasterMagnifyGlass4.RoundRectangleEllipseSize = New System.Drawing.Size(20, 20)
        RasterMagnifyGlass4.ScaleFactor = 2!
        RasterMagnifyGlass4.Shape = Leadtools.WinForms.RasterMagnifyGlassShape.Rectangle
        RasterMagnifyGlass4.Size = New System.Drawing.Size(150, 150)
        Me.ImageD.MagnifyGlass = RasterMagnifyGlass4
        Me.ImageD.Name = "ImageD"
        Me.ImageD.ScaleFactor = 1!
        Me.ImageD.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ImageD.Size = New System.Drawing.Size(375, 211)
        Me.ImageD.SizeMode = Leadtools.RasterPaintSizeMode.Normal
        Me.ImageD.SmallScrollChangeRatio = 20
        Me.ImageD.SourceRectangle = New System.Drawing.Rectangle(0, 0, 0, 0)
        Me.ImageD.TabIndex = 3
        Me.ImageD.Text = "RasterImageViewer4"
        Me.ImageD.UseDpi = false
        Me.ImageD.VerticalAlignMode = Leadtools.RasterPaintAlignMode.Near
        '
        'LA
        '
        Me.LA.AutoSize = true
        Me.LA.BackColor = System.Drawing.Color.White
        Me.LA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LA.Location = New System.Drawing.Point(2, 2)
        Me.LA.Name = "LA"
        Me.LA.Size = New System.Drawing.Size(19, 16)
        Me.LA.TabIndex = 4
        Me.LA.Text = "1)"
        '
        'LB
        '
        Me.LB.AutoSize = true
        Me.LB.BackColor = System.Drawing.Color.White
        Me.LB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LB.Location = New System.Drawing.Point(384, 2)
        Me.LB.Name = "LB"
        Me.LB.Size = New System.Drawing.Size(19, 16)
        Me.LB.TabIndex = 5
        Me.LB.Text = "2)"
        '
        'LC
        '
        Me.LC.AutoSize = true
        Me.LC.BackColor = System.Drawing.Color.White
        Me.LC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LC.Location = New System.Drawing.Point(2, 219)
        Me.LC.Name = "LC"
        Me.LC.Size = New System.Drawing.Size(19, 16)
        Me.LC.TabIndex = 6
        Me.LC.Text = "3)"
        '
        'LD
        '
        Me.LD.AutoSize = true
        Me.LD.BackColor = System.Drawing.Color.White
        Me.LD.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LD.Location = New System.Drawing.Point(384, 219)
        Me.LD.Name = "LD"
        Me.LD.Size = New System.Drawing.Size(19, 16)
        Me.LD.TabIndex = 7
        Me.LD.Text = "4)"
        '
        'FmColorPics
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(232,Byte),Integer), CType(CType(236,Byte),Integer), CType(CType(238,Byte),Integer))
        Me.ClientSize = New System.Drawing.Size(756, 428)
        Me.Controls.Add(Me.LA)
        Me.Controls.Add(Me.LD)
        Me.Controls.Add(Me.LC)
        Me.Controls.Add(Me.LB)
        Me.Controls.Add(Me.ImageD)
        Me.Controls.Add(Me.ImageB)
        Me.Controls.Add(Me.ImageC)
        Me.Controls.Add(Me.ImageA)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "FmColorPics"
        Me.ShowIcon = false
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Color Photos"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents ImageA As Leadtools.WinForms.RasterImageViewer
    Friend WithEvents ImageC As Leadtools.WinForms.RasterImageViewer
    Friend WithEvents ImageB As Leadtools.WinForms.RasterImageViewer
    Friend WithEvents ImageD As Leadtools.WinForms.RasterImageViewer
    Friend WithEvents LA As System.Windows.Forms.Label
    Friend WithEvents LB As System.Windows.Forms.Label
    Friend WithEvents LC As System.Windows.Forms.Label
    Friend WithEvents LD As System.Windows.Forms.Label
End Class
