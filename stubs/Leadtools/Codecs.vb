' Stand-in for LEADTOOLS codecs: loads any picture System.Drawing reads and saves PNG (JPEG on request).
Imports System.Drawing
Imports System.Drawing.Imaging

Namespace Leadtools.Codecs

    Public Enum CodecsLoadByteOrder
        Bgr
    End Enum

    Public Class CodecsJpegSaveOptions
        Public Property QualityFactor As Integer
    End Class

    Public Class CodecsJpegOptions
        Public ReadOnly Property Save As New CodecsJpegSaveOptions
    End Class

    Public Class CodecsOptions
        Public ReadOnly Property Jpeg As New CodecsJpegOptions
    End Class

    Public Class RasterCodecs
        Implements IDisposable
        Public ReadOnly Property Options As New CodecsOptions

        ''' <summary>Holds nothing to release.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        ''' <summary>Reads the file whatever its extension: the .cmp files written here hold PNG.</summary>
        Public Function Load(fileName As String) As RasterImage
            Using ms As New IO.MemoryStream(IO.File.ReadAllBytes(fileName)), img = Image.FromStream(ms)
                Return New RasterImage(img)
            End Using
        End Function

        Public Function Load(fileName As String, bitsPerPixel As Integer, order As CodecsLoadByteOrder, firstPage As Integer, lastPage As Integer) As RasterImage
            Dim r = Load(fileName)
            If bitsPerPixel > 0 AndAlso bitsPerPixel <> r.BitsPerPixel Then
                Dim cr As New ImageProcessing.ColorResolutionCommand With {.BitsPerPixel = bitsPerPixel}
                cr.Run(r)
            End If
            Return r
        End Function

        ''' <summary>Jpeg is written as JPEG; Cmp, Lead1Bit and CcittGroup4 as PNG of 1, 24 or 32 bits per pixel.</summary>
        Public Sub Save(image As RasterImage, fileName As String, format As RasterImageFormat, bitsPerPixel As Integer)
            Dim bpp = If(bitsPerPixel > 0, bitsPerPixel, image.BitsPerPixel)
            If format = RasterImageFormat.Lead1Bit OrElse format = RasterImageFormat.CcittGroup4 Then bpp = 1
            If format = RasterImageFormat.Jpeg Then bpp = 24
            Using b = image.ToBitmap(bpp)
                b.Save(fileName, If(format = RasterImageFormat.Jpeg, ImageFormat.Jpeg, ImageFormat.Png))
            End Using
        End Sub
    End Class

End Namespace
