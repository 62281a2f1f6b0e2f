' Stand-in for LEADTOOLS core imaging (RasterImage and its helpers), built on System.Drawing.
Imports System.Drawing
Imports System.Linq
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

Namespace Leadtools

    Public Enum RasterMemoryFlags
        Conventional
    End Enum

    Public Enum RasterByteOrder
        Bgr
    End Enum

    Public Enum RasterViewPerspective
        TopLeft = 1
        BottomLeft = 4
    End Enum

    Public Enum RasterGdiPlusIncompatibleReason
        Compatible
    End Enum

    Public Enum RasterGrayscaleMode
        None
        OrderedNormal
    End Enum

    Public Enum RasterImageFormat
        Cmp
        Jpeg
        Lead1Bit
        CcittGroup4
    End Enum

    Public Enum RasterSizeFlags
        None
        Bicubic
        FavorBlack
    End Enum

    Public Enum RasterPaintSizeMode
        Normal = 0
        Stretch = 1
        FitAlways = 2
        Fit = 3
        AutoSize = 4
    End Enum

    Public Enum RasterPaintAlignMode
        Near
    End Enum

    Public Enum RasterRegionCombineMode
        [Set]
    End Enum

    Public Structure RasterColor
        Friend Value As Color
        Public Shared Function FromGdiPlusColor(color As Color) As RasterColor
            Return New RasterColor With {.Value = color}
        End Function
    End Structure

    Public Class RasterImageGdiPlusGraphicsContainer
        Implements IDisposable
        Private ReadOnly _g As Graphics
        Friend Sub New(g As Graphics)
            _g = g
        End Sub
        Public ReadOnly Property Graphics As Graphics
            Get
                Return _g
            End Get
        End Property
        Public Sub Dispose() Implements IDisposable.Dispose
            _g.Dispose()
        End Sub
    End Class

    ''' <summary>A picture held as a 32-bit ARGB bitmap; BitsPerPixel is the depth it stands for.</summary>
    Public Class RasterImage
        Implements IDisposable

        Private _bmp As Bitmap
        Private _vp As RasterViewPerspective = RasterViewPerspective.TopLeft
        Friend Bpp As Integer
        Friend Palette As RasterColor()
        Friend Gray As RasterGrayscaleMode
        Friend Event Changed As EventHandler

        ''' <summary>
        ''' flags, order, userData and userDataLength are ignored here: the pixels always go into a
        ''' new 32-bit ARGB bitmap cleared to black, whereas LEADTOOLS can build the image on the
        ''' memory passed in userData.
        ''' </summary>
        Public Sub New(flags As RasterMemoryFlags, width As Integer, height As Integer, bitsPerPixel As Integer, order As RasterByteOrder,
                       viewPerspective As RasterViewPerspective, palette As RasterColor(), userData As IntPtr, userDataLength As Long)
            _bmp = New Bitmap(width, height, PixelFormat.Format32bppArgb)
            Using g = Graphics.FromImage(_bmp)
                g.Clear(Color.Black)
            End Using
            Bpp = bitsPerPixel
            _vp = viewPerspective
            Me.Palette = palette
        End Sub

        Public Sub New(image As Image)
            Dim w = image.Width, h = image.Height
            _bmp = New Bitmap(w, h, PixelFormat.Format32bppArgb)
            Using g = Graphics.FromImage(_bmp)
                g.CompositingMode = CompositingMode.SourceCopy
                g.DrawImage(image, New Rectangle(0, 0, w, h), 0, 0, w, h, GraphicsUnit.Pixel)
            End Using
            Bpp = image.GetPixelFormatSize(image.PixelFormat)
            If (image.PixelFormat And PixelFormat.Indexed) <> 0 Then
                Palette = image.Palette.Entries.Select(Function(c) RasterColor.FromGdiPlusColor(c)).ToArray()
            End If
        End Sub

        Friend Sub New(bmp As Bitmap, bpp As Integer)
            _bmp = bmp
            Me.Bpp = bpp
        End Sub

        ''' <summary>The pixels; setting replaces (and frees) the old bitmap.</summary>
        Friend Property Bitmap As Bitmap
            Get
                Return _bmp
            End Get
            Set(value As Bitmap)
                If _bmp IsNot Nothing AndAlso _bmp IsNot value Then _bmp.Dispose()
                _bmp = value
                OnChanged()
            End Set
        End Property

        Friend Sub OnChanged()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Public ReadOnly Property Width As Integer
            Get
                Return _bmp.Width
            End Get
        End Property

        Public ReadOnly Property Height As Integer
            Get
                Return _bmp.Height
            End Get
        End Property

        Public ReadOnly Property BitsPerPixel As Integer
            Get
                Return Bpp
            End Get
        End Property

        Public ReadOnly Property GrayscaleMode As RasterGrayscaleMode
            Get
                Return Gray
            End Get
        End Property

        Public ReadOnly Property ViewPerspective As RasterViewPerspective
            Get
                Return _vp
            End Get
        End Property

        ' The bitmap is always stored top-down; the perspective is only recorded.
        Public Sub ChangeViewPerspective(viewPerspective As RasterViewPerspective)
            _vp = viewPerspective
        End Sub

        Public Function GetPalette() As RasterColor()
            Return If(Palette Is Nothing, Nothing, DirectCast(Palette.Clone(), RasterColor()))
        End Function

        ''' <summary>Copy of the part inside rc (clipped to the picture).</summary>
        Public Function Clone(rc As Rectangle) As RasterImage
            rc = Rectangle.Intersect(rc, New Rectangle(0, 0, Width, Height))
            If rc.Width <= 0 OrElse rc.Height <= 0 Then Throw New ArgumentException("The rectangle lies outside the image.")
            Dim r As New RasterImage(_bmp.Clone(rc, PixelFormat.Format32bppArgb), Bpp)
            r.Palette = GetPalette()
            r.Gray = Gray
            r._vp = _vp
            Return r
        End Function

        Public Function ConvertToGdiPlusImage() As Image
            Return _bmp.Clone(New Rectangle(0, 0, Width, Height), PixelFormat.Format32bppArgb)
        End Function

        Public Function CreateGdiPlusGraphics() As RasterImageGdiPlusGraphicsContainer
            Return New RasterImageGdiPlusGraphicsContainer(Graphics.FromImage(_bmp))
        End Function

        ''' <summary>
        ''' Always reports Compatible in this stub and ignores strict, whereas LEADTOOLS checks the
        ''' image's depth and format and can report why it cannot be used with GDI+.
        ''' </summary>
        Public Function TestGdiPlusCompatible(strict As Boolean) As RasterGdiPlusIncompatibleReason
            Return RasterGdiPlusIncompatibleReason.Compatible
        End Function

        Public Sub Release()
            Dispose()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If _bmp IsNot Nothing Then _bmp.Dispose()
            _bmp = Nothing
        End Sub

        ''' <summary>A new bitmap of the pixels at 1, 24 or 32 bits per pixel (for saving).</summary>
        Friend Function ToBitmap(bpp As Integer) As Bitmap
            Dim w = Width, h = Height
            If bpp <> 1 Then
                Dim b As New Bitmap(w, h, If(bpp = 32, PixelFormat.Format32bppArgb, PixelFormat.Format24bppRgb))
                Using g = Graphics.FromImage(b)
                    g.DrawImage(_bmp, New Rectangle(0, 0, w, h), 0, 0, w, h, GraphicsUnit.Pixel)
                End Using
                Return b
            End If
            Dim px = Pixels.Read(_bmp)
            Dim mono As New Bitmap(w, h, PixelFormat.Format1bppIndexed)
            Dim d = mono.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.WriteOnly, PixelFormat.Format1bppIndexed)
            Dim row(d.Stride - 1) As Byte
            For y = 0 To h - 1
                Array.Clear(row, 0, row.Length)
                For x = 0 To w - 1
                    If Pixels.Luma(px(y * w + x)) >= 128 Then row(x >> 3) = row(x >> 3) Or CByte(&H80 >> (x And 7))
                Next
                Marshal.Copy(row, 0, IntPtr.Add(d.Scan0, y * d.Stride), d.Stride)
            Next
            mono.UnlockBits(d)
            Dim pal = mono.Palette
            pal.Entries(0) = Color.Black
            pal.Entries(1) = Color.White
            mono.Palette = pal
            Return mono
        End Function
    End Class

    ''' <summary>Maps the image (logical) space of a viewer to its client (physical) space.</summary>
    Public Class Transformer
        Private ReadOnly _m As Matrix

        Public Sub New(transform As Matrix)
            _m = transform.Clone()
        End Sub

        Public Function PointToLogical(point As PointF) As PointF
            Dim inv = _m.Clone()
            inv.Invert()
            Dim pts = {point}
            inv.TransformPoints(pts)
            Return pts(0)
        End Function

        Public Function LengthToPhysical(length As Single) As Single
            Dim e = _m.Elements
            Return length * CSng(Math.Sqrt(Math.Abs(e(0) * e(3) - e(1) * e(2))))
        End Function
    End Class

    ''' <summary>Whole-bitmap pixel access as packed ARGB integers.</summary>
    Friend Module Pixels
        Function Read(b As Bitmap) As Integer()
            Dim w = b.Width, h = b.Height, a(w * h - 1) As Integer
            Dim d = b.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb)
            For y = 0 To h - 1
                Marshal.Copy(IntPtr.Add(d.Scan0, y * d.Stride), a, y * w, w)
            Next
            b.UnlockBits(d)
            Return a
        End Function

        Sub Write(b As Bitmap, a As Integer())
            Dim w = b.Width, h = b.Height
            Dim d = b.LockBits(New Rectangle(0, 0, w, h), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb)
            For y = 0 To h - 1
                Marshal.Copy(a, y * w, IntPtr.Add(d.Scan0, y * d.Stride), w)
            Next
            b.UnlockBits(d)
        End Sub

        ''' <summary>Runs f over every pixel of the image, in place.</summary>
        Sub Map(img As RasterImage, f As Func(Of Integer, Integer))
            Dim a = Read(img.Bitmap)
            For i = 0 To a.Length - 1
                a(i) = f(a(i))
            Next
            Write(img.Bitmap, a)
        End Sub

        Function Luma(p As Integer) As Integer
            Return (((p >> 16) And 255) * 299 + ((p >> 8) And 255) * 587 + (p And 255) * 114) \ 1000
        End Function

        Function Argb(a As Integer, r As Integer, g As Integer, b As Integer) As Integer
            Return (a << 24) Or (r << 16) Or (g << 8) Or b
        End Function
    End Module

End Namespace
