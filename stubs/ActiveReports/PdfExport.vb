' Stand-in for the section-report PDF export: own code writing the document's pages with PDFsharp.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Drawing.Layout
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Document.Section

Namespace GrapeCity.ActiveReports.Export.Pdf.Section

    ''' <summary>Writes a SectionDocument to a PDF file or stream, one PDF page per report page.</summary>
    Public Class PdfExport

        Public Sub Export(document As SectionDocument, filePath As String)
            Using fs = File.Create(filePath)
                Export(document, fs)
            End Using
        End Sub

        Public Sub Export(document As SectionDocument, stream As Stream)
            PdfFontResolver.Install()
            Using pdf As New PdfDocument
                pdf.Info.Title = If(document.Name, "")
                Dim images As New Dictionary(Of Image, XImage)
                For Each pg In document.Pages
                    Dim pp = pdf.AddPage()
                    pp.Width = XUnit.FromInch(pg.Width)
                    pp.Height = XUnit.FromInch(pg.Height)
                    Using g = XGraphics.FromPdfPage(pp)
                        pg.Render(New PdfCanvas(g, images))
                    End Using
                Next
                If pdf.PageCount = 0 Then pdf.AddPage()
                pdf.Save(stream, False)
            End Using
        End Sub
    End Class

    ''' <summary>Draws page items on a PDF page (points = inches * 72).</summary>
    Friend Class PdfCanvas
        Inherits Canvas
        Const K As Double = 72
        ReadOnly G As XGraphics, Images As Dictionary(Of Image, XImage)

        Sub New(g As XGraphics, images As Dictionary(Of Image, XImage))
            Me.G = g : Me.Images = images
        End Sub

        Private Shared Function R(x As RectangleF) As XRect
            Return New XRect(x.X * K, x.Y * K, x.Width * K, x.Height * K)
        End Function

        Private Shared Function C(col As Color) As XColor
            Return XColor.FromArgb(col.ToArgb())
        End Function

        Public Overrides Sub Text(s As String, rect As RectangleF, st As StyleInfo, angle As Integer)
            Dim fs = XFontStyle.Regular
            If st.Bold Then fs = fs Or XFontStyle.Bold
            If st.Italic Then fs = fs Or XFontStyle.Italic
            If st.Underline Then fs = fs Or XFontStyle.Underline
            Dim f As New XFont(st.Family, Math.Max(1, st.Size), fs, New XPdfFontOptions(PdfFontEncoding.Unicode))
            Dim rr = R(rect)
            Dim state = G.Save()
            If angle <> 0 Then
                G.TranslateTransform(rr.X, rr.Bottom)
                G.RotateTransform(-angle / 10.0)
                rr = New XRect(0, 0, rr.Height, rr.Width)
            End If
            Dim t = s.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
            Dim lh = f.GetHeight()
            ' In this stub, vertical alignment is applied only to single-line text that fits the
            ' box width, and wrapped or multi-line text is always drawn from the top of its box.
            ' ActiveReports aligns the whole block of text within its box.
            If st.VAlign <> "top" AndAlso Not t.Contains(vbLf) AndAlso G.MeasureString(t, f).Width <= rr.Width Then
                Dim dy = rr.Height - lh
                If st.VAlign = "middle" Then dy /= 2
                If dy > 0 Then rr = New XRect(rr.X, rr.Y + dy, rr.Width, lh)
            End If
            Dim tf As New XTextFormatter(G)
            tf.Alignment = If(st.Align = "center", XParagraphAlignment.Center, If(st.Align = "right", XParagraphAlignment.Right, If(st.Align = "justify", XParagraphAlignment.Justify, XParagraphAlignment.Left)))
            tf.DrawString(t, f, New XSolidBrush(C(st.ForeColor)), New XRect(rr.X, rr.Y, Math.Max(1, rr.Width), Math.Max(rr.Height, lh) + 1), XStringFormats.TopLeft)
            G.Restore(state)
        End Sub

        Public Overrides Sub Line(x1 As Single, y1 As Single, x2 As Single, y2 As Single, col As Color, weight As Single)
            G.DrawLine(New XPen(C(col), Math.Max(0.1, weight)), x1 * K, y1 * K, x2 * K, y2 * K)
        End Sub

        Public Overrides Sub Box(rect As RectangleF, fill As Color, line As Color, weight As Single, ellipse As Boolean)
            Dim rr = R(rect)
            If fill.A > 0 Then
                If ellipse Then G.DrawEllipse(New XSolidBrush(C(fill)), rr) Else G.DrawRectangle(New XSolidBrush(C(fill)), rr)
            End If
            If line.A > 0 Then
                If ellipse Then G.DrawEllipse(New XPen(C(line), Math.Max(0.1, weight)), rr) Else G.DrawRectangle(New XPen(C(line), Math.Max(0.1, weight)), rr)
            End If
        End Sub

        Public Overrides Sub Picture(img As Image, dest As RectangleF, clip As RectangleF)
            Dim xi As XImage = Nothing
            If Not Images.TryGetValue(img, xi) Then
                Dim ms As New MemoryStream
                SyncLock img
                    img.Save(ms, ImageFormat.Png)
                End SyncLock
                ms.Position = 0
                xi = XImage.FromStream(ms)
                Images(img) = xi
            End If
            Dim state = G.Save()
            G.IntersectClip(R(clip))
            G.DrawImage(xi, R(dest))
            G.Restore(state)
        End Sub
    End Class

End Namespace
