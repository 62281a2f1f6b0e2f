' Stand-in for LEADTOOLS WinForms controls: an image viewer and a thumbnail list, drawn with System.Drawing.
Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Linq
Imports System.Windows.Forms

Namespace Leadtools.WinForms

    Public Enum RasterViewerInteractiveMode
        None
        Pan
        ZoomTo
        MagnifyGlass
    End Enum

    Public Enum RasterViewerInteractiveRegionType
        Rectangle
    End Enum

    Public Enum RasterMagnifyGlassShape
        Rectangle
        Ellipse
    End Enum

    Public Enum RasterMagnifyGlassCrosshair
        None
        Fine
    End Enum

    Public Enum RasterImageListSelectionMode
        None = 0
        [Single] = 1
    End Enum

    ''' <summary>Magnifier settings (the viewer stores them; no magnifier is drawn).</summary>
    Public Class RasterMagnifyGlass
        Public Property Border3DStyle As Border3DStyle
        Public Property BorderColor As Color
        Public Property BorderWidth As Integer
        Public Property Crosshair As RasterMagnifyGlassCrosshair
        Public Property CrosshairColor As Color
        Public Property CrosshairWidth As Integer
        Public Property RoundRectangleEllipseSize As Size
        Public Property ScaleFactor As Single
        Public Property Shape As RasterMagnifyGlassShape
        Public Property Size As Size
    End Class

    ''' <summary>Shows Image scaled by SizeMode, anchored top-left; mouse and paint events are the Control ones.</summary>
    Public Class RasterImageViewer
        Inherits Panel

        Private _image As RasterImage
        Private _sizeMode As RasterPaintSizeMode = RasterPaintSizeMode.Normal
        Private _scale As Double = 1

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property Image As RasterImage
            Get
                Return _image
            End Get
            Set(value As RasterImage)
                If _image IsNot Nothing Then RemoveHandler _image.Changed, AddressOf ImageChanged
                _image = value
                If value IsNot Nothing Then AddHandler value.Changed, AddressOf ImageChanged
                Invalidate()
            End Set
        End Property

        Private Sub ImageChanged(sender As Object, e As EventArgs)
            Invalidate()
        End Sub

        Public Property SizeMode As RasterPaintSizeMode
            Get
                Return _sizeMode
            End Get
            Set(value As RasterPaintSizeMode)
                _sizeMode = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Zoom used by the Normal and AutoSize modes.</summary>
        Public Property ScaleFactor As Double
            Get
                Return _scale
            End Get
            Set(value As Double)
                _scale = If(value > 0, value, 1)
                Invalidate()
            End Set
        End Property

        ' Kept apart from Panel.AutoScroll so that child controls (a floating clip) never scroll the viewer.
        Public Shadows Property AutoScroll As Boolean
        ''' <summary>
        ''' From here down, the properties are plain stored values that nothing in this stub reads.
        ''' Setting InteractiveMode, ScrollPosition, the floater, frame or align properties changes
        ''' neither painting nor mouse handling, while in LEADTOOLS they drive interaction,
        ''' scrolling and drawing.
        ''' </summary>
        Public Property InteractiveMode As RasterViewerInteractiveMode
        Public Property MagnifyGlass As RasterMagnifyGlass
        Public Property AnimateFloater As Boolean
        Public Property AnimateRegion As Boolean
        Public Property AutoDisposeImages As Boolean
        Public Property AutoResetScaleFactor As Boolean
        Public Property AutoResetScrollPosition As Boolean
        Public Property BindingData As Object
        Public Property BindingLoadBitsPerPixel As Integer
        Public Property BindingRasterCodecs As Codecs.RasterCodecs
        Public Property BindingSaveBitsPerPixel As Integer
        Public Property BindingSaveImageFormat As RasterImageFormat
        Public Property DoubleBuffer As Boolean
        Public Property EnableScrollingInterface As Boolean
        Public Property EnableTimer As Boolean
        Public Property FloaterImage As RasterImage
        Public Property FloaterPosition As Point
        Public Property FloaterVisible As Boolean
        Public Property FrameColor As Color
        Public Property FrameShadowColor As Color
        Public Property FrameShadowSize As SizeF
        Public Property FrameSize As SizeF
        Public Property FramesIsPartOfImage As Boolean
        Public Property HorizontalAlignMode As RasterPaintAlignMode
        Public Property VerticalAlignMode As RasterPaintAlignMode
        Public Property InteractiveRegionCombineMode As RasterRegionCombineMode
        Public Property InteractiveRegionType As RasterViewerInteractiveRegionType
        Public Property ScrollPosition As Point
        Public Property SmallScrollChangeRatio As Integer
        Public Property SourceRectangle As Rectangle
        Public Property UseDpi As Boolean

        ''' <summary>Image-to-client matrix of the current display.</summary>
        Public ReadOnly Property Transform As Matrix
            Get
                Dim sx = 1.0, sy = 1.0
                If _image IsNot Nothing AndAlso _image.Bitmap IsNot Nothing AndAlso _image.Width > 0 AndAlso _image.Height > 0 Then
                    Dim fx = ClientSize.Width / _image.Width, fy = ClientSize.Height / _image.Height
                    Select Case _sizeMode
                        Case RasterPaintSizeMode.Stretch
                            sx = fx : sy = fy
                        Case RasterPaintSizeMode.FitAlways
                            sx = Math.Min(fx, fy) : sy = sx
                        Case RasterPaintSizeMode.Fit
                            sx = Math.Min(1.0, Math.Min(fx, fy)) : sy = sx
                        Case Else
                            sx = _scale : sy = _scale
                    End Select
                End If
                ' The matrix has no translation part, so the image is always drawn from the client
                ' origin, unlike LEADTOOLS, whose viewer transform also carries the scroll offset.
                Return New Matrix(CSng(sx), 0, 0, CSng(sy), 0, 0)
            End Get
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If _image IsNot Nothing AndAlso _image.Bitmap IsNot Nothing Then
                Dim e2 = Transform.Elements
                e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
                e.Graphics.PixelOffsetMode = PixelOffsetMode.HighQuality
                e.Graphics.DrawImage(_image.Bitmap, New RectangleF(0, 0, _image.Width * e2(0), _image.Height * e2(3)))
            End If
            MyBase.OnPaint(e)
        End Sub
    End Class

    Public Class RasterImageListItem
        Friend Owner As RasterImageList
        Private _image As RasterImage
        Private _selected As Boolean

        ''' <summary>
        ''' page is ignored here, whereas LEADTOOLS uses it to pick which page of a multipage image
        ''' the item shows.
        ''' </summary>
        Public Sub New(image As RasterImage, page As Integer, text As String)
            _image = image
            Me.Text = text
        End Sub

        Public Property Text As String
        Public Property Tag As Object

        Public Property Image As RasterImage
            Get
                Return _image
            End Get
            Set(value As RasterImage)
                _image = value
                Invalidate()
            End Set
        End Property

        ''' <summary>In single selection, selecting an item clears the others.</summary>
        Public Property Selected As Boolean
            Get
                Return _selected
            End Get
            Set(value As Boolean)
                If value AndAlso Owner IsNot Nothing AndAlso Owner.SelectionMode = RasterImageListSelectionMode.Single Then Owner.SelectAll(False)
                _selected = value
                Invalidate()
            End Set
        End Property

        Public Sub Invalidate()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class RasterImageListItemCollection
        Inherits Collection(Of RasterImageListItem)
        Private ReadOnly _owner As RasterImageList

        Friend Sub New(owner As RasterImageList)
            _owner = owner
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As RasterImageListItem)
            item.Owner = _owner
            MyBase.InsertItem(index, item)
            _owner.UpdateLayout()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each i In Me
                i.Owner = Nothing
            Next
            MyBase.ClearItems()
            _owner.UpdateLayout()
        End Sub
    End Class

    ''' <summary>Thumbnails in rows of ItemSize cells with ItemSpacingSize gaps, scrolled vertically; a click selects.</summary>
    Public Class RasterImageList
        Inherits Panel

        Public ReadOnly Property Items As RasterImageListItemCollection
        Public Property ItemSize As New Size(100, 100)
        Public Property ItemImageSize As New Size(90, 90)
        Public Property ItemSpacingSize As New Size(4, 4)
        Public Property ItemBackColor As Color = SystemColors.Window
        Public Property ItemForeColor As Color = SystemColors.WindowText
        Public Property ItemSelectedBackColor As Color = SystemColors.Highlight
        Public Property ItemSelectedForeColor As Color = SystemColors.HighlightText
        Public Property SelectionMode As RasterImageListSelectionMode = RasterImageListSelectionMode.Single
        Public Property ShowItemText As Boolean = True

        Public Sub New()
            Items = New RasterImageListItemCollection(Me)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            MyBase.AutoScroll = True
        End Sub

        Public ReadOnly Property SelectedItems As List(Of RasterImageListItem)
            Get
                Return Items.Where(Function(i) i.Selected).ToList()
            End Get
        End Property

        Public Sub SelectAll(value As Boolean)
            For Each i In Items
                i.Selected = value
            Next
            Invalidate()
        End Sub

        Private Function Columns() As Integer
            Return Math.Max(1, (ClientSize.Width - ItemSpacingSize.Width) \ Math.Max(1, ItemSize.Width + ItemSpacingSize.Width))
        End Function

        Private Function ItemBounds(index As Integer) As Rectangle
            Dim c = Columns()
            Return New Rectangle(ItemSpacingSize.Width + (index Mod c) * (ItemSize.Width + ItemSpacingSize.Width),
                                 ItemSpacingSize.Height + (index \ c) * (ItemSize.Height + ItemSpacingSize.Height) + AutoScrollPosition.Y, ItemSize.Width, ItemSize.Height)
        End Function

        Friend Sub UpdateLayout()
            Dim rows = (Items.Count + Columns() - 1) \ Columns()
            AutoScrollMinSize = New Size(0, ItemSpacingSize.Height + rows * (ItemSize.Height + ItemSpacingSize.Height))
            Invalidate()
        End Sub

        ''' <summary>The item under the client point, or Nothing.</summary>
        Public Function HitTest(x As Integer, y As Integer) As RasterImageListItem
            For i = 0 To Items.Count - 1
                If ItemBounds(i).Contains(x, y) Then Return Items(i)
            Next
            Return Nothing
        End Function

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            UpdateLayout()
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If SelectionMode <> RasterImageListSelectionMode.None Then
                Dim hit = HitTest(e.X, e.Y)
                If hit Is Nothing Then SelectAll(False) Else hit.Selected = True
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            For i = 0 To Items.Count - 1
                Dim r = ItemBounds(i), it = Items(i)
                If Not r.IntersectsWith(e.ClipRectangle) Then Continue For
                Using bb As New SolidBrush(If(it.Selected, ItemSelectedBackColor, ItemBackColor)), fb As New SolidBrush(If(it.Selected, ItemSelectedForeColor, ItemForeColor))
                    g.FillRectangle(bb, r)
                    Dim textH = If(ShowItemText, Font.Height, 0)
                    Dim box As New Rectangle(r.X + (r.Width - ItemImageSize.Width) \ 2, r.Y + Math.Max(0, (r.Height - textH - ItemImageSize.Height) \ 2),
                                             Math.Min(ItemImageSize.Width, r.Width), Math.Min(ItemImageSize.Height, r.Height - textH))
                    If it.Image IsNot Nothing AndAlso it.Image.Bitmap IsNot Nothing AndAlso box.Width > 0 AndAlso box.Height > 0 Then
                        Dim f = Math.Min(box.Width / it.Image.Width, box.Height / it.Image.Height)
                        Dim w = CInt(it.Image.Width * f), h = CInt(it.Image.Height * f)
                        g.DrawImage(it.Image.Bitmap, New Rectangle(box.X + (box.Width - w) \ 2, box.Y + (box.Height - h) \ 2, w, h))
                    End If
                    If ShowItemText Then
                        TextRenderer.DrawText(g, it.Text, Font, New Rectangle(r.X, r.Bottom - textH, r.Width, textH), fb.Color, TextFormatFlags.HorizontalCenter Or TextFormatFlags.EndEllipsis)
                    End If
                End Using
            Next
            MyBase.OnPaint(e)
        End Sub
    End Class

End Namespace

Namespace Leadtools.WinForms.CommonDialogs.File

    Public Class RasterOpenDialogLoadFormat
        Friend ReadOnly Name As String, Pattern As String

        Public Sub New(name As String, extensions As String)
            Me.Name = name
            Pattern = extensions
        End Sub
    End Class

    ''' <summary>Open-file dialog over the WinForms OpenFileDialog; the Show* options are stored only.</summary>
    Public Class RasterOpenDialog
        Private ReadOnly _dlg As New OpenFileDialog

        ''' <summary>
        ''' codecs is ignored: the dialog is a plain OpenFileDialog that neither loads nor previews
        ''' files, whereas LEADTOOLS uses the codecs for its preview and file information.
        ''' </summary>
        Public Sub New(codecs As Codecs.RasterCodecs)
        End Sub

        Public Property ShowMultipage As Boolean
        Public Property ShowProgressive As Boolean
        Public Property ShowPreview As Boolean
        Public Property ShowDeletePage As Boolean

        Public Property Multiselect As Boolean
            Get
                Return _dlg.Multiselect
            End Get
            Set(value As Boolean)
                _dlg.Multiselect = value
            End Set
        End Property

        Public Property Title As String
            Get
                Return _dlg.Title
            End Get
            Set(value As String)
                _dlg.Title = value
            End Set
        End Property

        Public Property InitialDirectory As String
            Get
                Return _dlg.InitialDirectory
            End Get
            Set(value As String)
                _dlg.InitialDirectory = value
            End Set
        End Property

        Public Property CheckFileExists As Boolean
            Get
                Return _dlg.CheckFileExists
            End Get
            Set(value As Boolean)
                _dlg.CheckFileExists = value
            End Set
        End Property

        Public Property CheckPathExists As Boolean
            Get
                Return _dlg.CheckPathExists
            End Get
            Set(value As Boolean)
                _dlg.CheckPathExists = value
            End Set
        End Property

        Private _filter As RasterOpenDialogLoadFormat()
        Public Property Filter As RasterOpenDialogLoadFormat()
            Get
                Return _filter
            End Get
            Set(value As RasterOpenDialogLoadFormat())
                _filter = value
                _dlg.Filter = If(value Is Nothing, "", String.Join("|", value.Select(Function(f) f.Name & " (" & f.Pattern & ")|" & f.Pattern)))
            End Set
        End Property

        Public ReadOnly Property FileName As String
            Get
                Return _dlg.FileName
            End Get
        End Property

        Public Function ShowDialog(owner As IWin32Window) As DialogResult
            Return _dlg.ShowDialog(owner)
        End Function
    End Class

End Namespace
