' Stand-in for LEADTOOLS image processing: each command changes the picture's bitmap in place.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Namespace Leadtools.ImageProcessing

    Public Enum CombineFastCommandFlags
        None = 0
        Destination1 = 1
    End Enum

    Public Enum RotateCommandFlags
        None
        Resize
    End Enum

    Public MustInherit Class RasterCommand
        Public Sub Run(image As RasterImage)
            If image Is Nothing Then Throw New ArgumentNullException(NameOf(image))
            Apply(image)
            image.OnChanged()
        End Sub
        Friend MustOverride Sub Apply(image As RasterImage)
    End Class

    ''' <summary>Resizes to Width x Height; FavorBlack keeps the darkest pixel of each block when shrinking.</summary>
    Public Class SizeCommand
        Inherits RasterCommand
        Public Property Width As Integer
        Public Property Height As Integer
        Public Property Flags As RasterSizeFlags

        Public Sub New()
        End Sub

        Public Sub New(width As Integer, height As Integer, flags As RasterSizeFlags)
            Me.Width = width
            Me.Height = height
            Me.Flags = flags
        End Sub

        Friend Overrides Sub Apply(image As RasterImage)
            If Width <= 0 OrElse Height <= 0 Then Throw New ArgumentException("Invalid size " & Width & " x " & Height)
            Dim src = image.Bitmap, sw = src.Width, sh = src.Height, W = Width, H = Height
            Dim b As New Bitmap(W, H, PixelFormat.Format32bppArgb)
            If Flags = RasterSizeFlags.FavorBlack AndAlso (W < sw OrElse H < sh) Then
                Dim s = Pixels.Read(src), d(W * H - 1) As Integer
                For y = 0 To H - 1
                    Dim y0 = y * sh \ H, y1 = Math.Max(y0 + 1, (y + 1) * sh \ H)
                    For x = 0 To W - 1
                        Dim x0 = x * sw \ W, x1 = Math.Max(x0 + 1, (x + 1) * sw \ W), r = 255, g = 255, bl = 255
                        For yy = y0 To y1 - 1
                            For xx = x0 To x1 - 1
                                Dim p = s(yy * sw + xx)
                                r = Math.Min(r, (p >> 16) And 255)
                                g = Math.Min(g, (p >> 8) And 255)
                                bl = Math.Min(bl, p And 255)
                            Next
                        Next
                        d(y * W + x) = Pixels.Argb(255, r, g, bl)
                    Next
                Next
                Pixels.Write(b, d)
            Else
                Using gr = Graphics.FromImage(b), ia As New ImageAttributes
                    ia.SetWrapMode(WrapMode.TileFlipXY)
                    ' With Flags None this stub still smooths the result with bilinear filtering,
                    ' whereas in LEADTOOLS None is a plain resize that repeats or drops pixels,
                    ' and interpolation has to be asked for with its own flag.
                    gr.InterpolationMode = If(Flags = RasterSizeFlags.Bicubic, InterpolationMode.HighQualityBicubic, InterpolationMode.HighQualityBilinear)
                    gr.PixelOffsetMode = PixelOffsetMode.HighQuality
                    gr.DrawImage(src, New Rectangle(0, 0, W, H), 0, 0, sw, sh, GraphicsUnit.Pixel, ia)
                End Using
            End If
            image.Bitmap = b
        End Sub
    End Class

    ''' <summary>Horizontal = True mirrors left to right, otherwise top to bottom.</summary>
    Public Class FlipCommand
        Inherits RasterCommand
        Public Property Horizontal As Boolean

        Public Sub New()
        End Sub

        Public Sub New(horizontal As Boolean)
            Me.Horizontal = horizontal
        End Sub

        Friend Overrides Sub Apply(image As RasterImage)
            Dim w = image.Width, h = image.Height, s = Pixels.Read(image.Bitmap), d(s.Length - 1) As Integer
            For y = 0 To h - 1
                For x = 0 To w - 1
                    d(y * w + x) = If(Horizontal, s(y * w + w - 1 - x), s((h - 1 - y) * w + x))
                Next
            Next
            Pixels.Write(image.Bitmap, d)
        End Sub
    End Class

    ''' <summary>Rotates clockwise by Angle (hundredths of a degree); Resize grows the canvas, FillColor fills the corners.</summary>
    Public Class RotateCommand
        Inherits RasterCommand
        Public Property Angle As Integer
        Public Property FillColor As RasterColor
        Public Property Flags As RotateCommandFlags

        Friend Overrides Sub Apply(image As RasterImage)
            Dim src = image.Bitmap, deg = Angle / 100.0, rad = deg * Math.PI / 180
            Dim w = src.Width, h = src.Height
            If Flags = RotateCommandFlags.Resize Then
                Dim c = Math.Abs(Math.Cos(rad)), s = Math.Abs(Math.Sin(rad))
                w = CInt(Math.Round(src.Width * c + src.Height * s))
                h = CInt(Math.Round(src.Width * s + src.Height * c))
            End If
            Dim b As New Bitmap(Math.Max(w, 1), Math.Max(h, 1), PixelFormat.Format32bppArgb)
            Using g = Graphics.FromImage(b)
                g.Clear(System.Drawing.Color.FromArgb(255, FillColor.Value))
                g.InterpolationMode = InterpolationMode.HighQualityBicubic
                g.TranslateTransform(w / 2.0F, h / 2.0F)
                g.RotateTransform(CSng(deg))
                g.TranslateTransform(-src.Width / 2.0F, -src.Height / 2.0F)
                g.DrawImage(src, New Rectangle(0, 0, src.Width, src.Height))
            End Using
            image.Bitmap = b
        End Sub
    End Class

    ''' <summary>Copies the image run on (from SourcePoint) into DestinationRectangle of DestinationImage, pixel for pixel.</summary>
    Public Class CombineFastCommand
        Inherits RasterCommand
        Public Property DestinationImage As RasterImage
        Public Property DestinationRectangle As Rectangle
        Public Property SourcePoint As Point
        ''' <summary>
        ''' Flags is stored but never read in this stub: every run copies the source pixels over the
        ''' destination with SourceCopy, whereas LEADTOOLS reads Flags to choose how source and
        ''' destination pixels are combined.
        ''' </summary>
        Public Property Flags As CombineFastCommandFlags

        Friend Overrides Sub Apply(image As RasterImage)
            If DestinationImage Is Nothing Then Throw New InvalidOperationException("No destination image.")
            Dim dr = DestinationRectangle, sr As New Rectangle(SourcePoint, dr.Size)
            Dim c = Rectangle.Intersect(sr, New Rectangle(0, 0, image.Width, image.Height))
            If c.Width <= 0 OrElse c.Height <= 0 Then Return
            dr = New Rectangle(dr.X + c.X - sr.X, dr.Y + c.Y - sr.Y, c.Width, c.Height)
            Using g = Graphics.FromImage(DestinationImage.Bitmap)
                g.CompositingMode = CompositingMode.SourceCopy
                g.DrawImage(image.Bitmap, dr, c, GraphicsUnit.Pixel)
            End Using
            DestinationImage.OnChanged()
        End Sub
    End Class

    ''' <summary>Reduces the colours to BitsPerPixel: 1 = black and white, up to 8 = the palette set (or even levels), 16 = 5-6-5.</summary>
    Public Class ColorResolutionCommand
        Inherits RasterCommand
        Public Property BitsPerPixel As Integer
        Private _palette As RasterColor()

        Public Sub SetPalette(palette As RasterColor())
            _palette = palette
        End Sub

        Friend Overrides Sub Apply(image As RasterImage)
            Dim bpp = BitsPerPixel
            If bpp = 1 Then
                Pixels.Map(image, Function(p) If(Pixels.Luma(p) >= 128, -1, Pixels.Argb(255, 0, 0, 0)))
            ElseIf bpp <= 8 AndAlso _palette IsNot Nothing AndAlso _palette.Length > 0 Then
                Dim pal = _palette.Select(Function(c) c.Value.ToArgb()).ToArray(), seen As New Dictionary(Of Integer, Integer)
                Pixels.Map(image, Function(p)
                                      Dim q As Integer
                                      If seen.TryGetValue(p, q) Then Return q
                                      Dim best = Integer.MaxValue
                                      For Each c In pal
                                          Dim dr = ((c >> 16) And 255) - ((p >> 16) And 255), dg = ((c >> 8) And 255) - ((p >> 8) And 255), db = (c And 255) - (p And 255)
                                          If dr * dr + dg * dg + db * db < best Then best = dr * dr + dg * dg + db * db : q = c Or (255 << 24)
                                      Next
                                      seen(p) = q
                                      Return q
                                  End Function)
            ElseIf bpp < 24 Then
                Dim bits = If(bpp = 16, {5, 6, 5}, {Math.Max(1, bpp \ 3), Math.Max(1, bpp \ 3), Math.Max(1, bpp \ 3)})
                Dim q = Function(v As Integer, n As Integer) CInt(Math.Round(Math.Round(v * ((1 << n) - 1) / 255.0) * 255.0 / ((1 << n) - 1)))
                Pixels.Map(image, Function(p) Pixels.Argb(255, q((p >> 16) And 255, bits(0)), q((p >> 8) And 255, bits(1)), q(p And 255, bits(2))))
            End If
            image.Bpp = bpp
            image.Palette = If(bpp <= 8, _palette, Nothing)
            If bpp > 8 Then image.Gray = RasterGrayscaleMode.None
        End Sub
    End Class

    ''' <summary>Turns the picture grey (BitsPerPixel 8, 12 or 16).</summary>
    Public Class CreateGrayscaleImageCommand
        Inherits RasterCommand
        Public Property BitsPerPixel As Integer = 8

        Friend Overrides Sub Apply(image As RasterImage)
            Pixels.Map(image, Function(p)
                                  Dim l = Pixels.Luma(p)
                                  Return Pixels.Argb(255, l, l, l)
                              End Function)
            image.Bpp = BitsPerPixel
            image.Gray = RasterGrayscaleMode.OrderedNormal
            image.Palette = If(BitsPerPixel = 8, Enumerable.Range(0, 256).Select(Function(i) RasterColor.FromGdiPlusColor(System.Drawing.Color.FromArgb(i, i, i))).ToArray(), Nothing)
        End Sub
    End Class

End Namespace

Namespace Leadtools.ImageProcessing.Color

    ''' <summary>Gamma correction with Gamma in hundredths: out = 255 * (in / 255) ^ (100 / Gamma).</summary>
    Public Class GammaCorrectCommand
        Inherits RasterCommand
        Public Property Gamma As Integer = 100

        Friend Overrides Sub Apply(image As RasterImage)
            If Gamma <= 0 Then Throw New ArgumentException("Gamma must be positive.")
            Dim lut(255) As Integer
            For i = 0 To 255
                lut(i) = CInt(Math.Round(255 * Math.Pow(i / 255.0, 100.0 / Gamma)))
            Next
            Pixels.Map(image, Function(p) (p And &HFF000000) Or (lut((p >> 16) And 255) << 16) Or (lut((p >> 8) And 255) << 8) Or lut(p And 255))
        End Sub
    End Class

End Namespace
