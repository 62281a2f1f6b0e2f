' Stand-in for the section-report document and its pages: own plain code; a page is a list of drawing items in inches.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports GrapeCity.ActiveReports.Document.Section

Namespace GrapeCity.ActiveReports.Document

    ''' <summary>The pages a report run produced.</summary>
    Public Class SectionDocument
        Public Property Name As String = ""
        Public Property CacheToDisk As Boolean
        Public Property CacheToDiskLocation As String = ""
        Public ReadOnly Property Pages As New PagesCollection

        Public Function Print(Optional showPrintDialog As Boolean = True, Optional showPrintProgressDialog As Boolean = True, Optional usePrintingThread As Boolean = True) As Boolean
            Return PrintExtension.Print(Me, showPrintDialog, showPrintProgressDialog, usePrintingThread)
        End Function
    End Class

    Public Class PagesCollection
        Inherits System.Collections.ObjectModel.Collection(Of Page)
    End Class

End Namespace

Namespace GrapeCity.ActiveReports.Document.Section

    Public Enum PageOrientation
        [Default] = 0
        Portrait = 1
        Landscape = 2
    End Enum

    ''' <summary>One printed page: size, margins and what is drawn on it, in inches from the paper's top left.</summary>
    Public Class Page
        Public ReadOnly Property Width As Single
        Public ReadOnly Property Height As Single
        Public ReadOnly Property Orientation As PageOrientation
        Public ReadOnly Property Margins As PageMargins
        Friend ReadOnly Items As New List(Of PageItem)

        Friend Sub New(width As Single, height As Single, orientation As PageOrientation, margins As PageMargins)
            _Width = width : _Height = height : _Orientation = orientation : _Margins = margins
        End Sub

        Public Sub DrawImage(image As Image, x As Single, y As Single, width As Single, height As Single)
            If image IsNot Nothing Then Items.Add(New ImageItem(image, New RectangleF(x, y, width, height), New RectangleF(x, y, width, height)))
        End Sub

        Public Sub DrawBorder(border As Border, x As Single, y As Single, width As Single, height As Single)
            border.Draw(Me, New RectangleF(x, y, width, height))
        End Sub

        Friend Sub Render(c As Canvas)
            For Each it In Items
                it.Draw(c)
            Next
        End Sub
    End Class

    ''' <summary>Where pages are drawn: GDI+ (screen, printer) or a PDF page.</summary>
    Friend MustInherit Class Canvas
        Public MustOverride Sub Text(s As String, r As RectangleF, st As StyleInfo, angle As Integer)
        Public MustOverride Sub Line(x1 As Single, y1 As Single, x2 As Single, y2 As Single, c As Color, weight As Single)
        Public MustOverride Sub Box(r As RectangleF, fill As Color, line As Color, weight As Single, ellipse As Boolean)
        Public MustOverride Sub Picture(img As Image, dest As RectangleF, clip As RectangleF)
    End Class

    Friend MustInherit Class PageItem
        Public MustOverride Sub Draw(c As Canvas)
        Public MustOverride Function Moved(dx As Single, dy As Single) As PageItem
        Public MustOverride ReadOnly Property Top As Single
        Public MustOverride ReadOnly Property Bottom As Single
    End Class

    Friend Class TextItem
        Inherits PageItem
        ReadOnly S As String, R As RectangleF, St As StyleInfo, A As Integer
        Sub New(s As String, r As RectangleF, st As StyleInfo, angle As Integer)
            Me.S = If(s, "") : Me.R = r : Me.St = st : A = angle
        End Sub
        Public Overrides Sub Draw(c As Canvas)
            If St.BackColor.A > 0 Then c.Box(R, St.BackColor, Color.Empty, 0, False)
            If S <> "" Then c.Text(S, R, St, A)
        End Sub
        Public Overrides Function Moved(dx As Single, dy As Single) As PageItem
            Return New TextItem(S, New RectangleF(R.X + dx, R.Y + dy, R.Width, R.Height), St, A)
        End Function
        Public Overrides ReadOnly Property Top As Single
            Get
                Return R.Top
            End Get
        End Property
        Public Overrides ReadOnly Property Bottom As Single
            Get
                Return R.Bottom
            End Get
        End Property
    End Class

    Friend Class LineItem
        Inherits PageItem
        ReadOnly X1, Y1, X2, Y2, W As Single, C As Color
        Sub New(x1 As Single, y1 As Single, x2 As Single, y2 As Single, c As Color, weight As Single)
            Me.X1 = x1 : Me.Y1 = y1 : Me.X2 = x2 : Me.Y2 = y2 : Me.C = c : W = weight
        End Sub
        Public Overrides Sub Draw(c As Canvas)
            c.Line(X1, Y1, X2, Y2, Me.C, W)
        End Sub
        Public Overrides Function Moved(dx As Single, dy As Single) As PageItem
            Return New LineItem(X1 + dx, Y1 + dy, X2 + dx, Y2 + dy, C, W)
        End Function
        Public Overrides ReadOnly Property Top As Single
            Get
                Return Math.Min(Y1, Y2)
            End Get
        End Property
        Public Overrides ReadOnly Property Bottom As Single
            Get
                Return Math.Max(Y1, Y2)
            End Get
        End Property
    End Class

    Friend Class BoxItem
        Inherits PageItem
        ReadOnly R As RectangleF, F, L As Color, W As Single, E As Boolean
        Sub New(r As RectangleF, fill As Color, line As Color, weight As Single, ellipse As Boolean)
            Me.R = r : F = fill : L = line : W = weight : E = ellipse
        End Sub
        Public Overrides Sub Draw(c As Canvas)
            c.Box(R, F, L, W, E)
        End Sub
        Public Overrides Function Moved(dx As Single, dy As Single) As PageItem
            Return New BoxItem(New RectangleF(R.X + dx, R.Y + dy, R.Width, R.Height), F, L, W, E)
        End Function
        Public Overrides ReadOnly Property Top As Single
            Get
                Return R.Top
            End Get
        End Property
        Public Overrides ReadOnly Property Bottom As Single
            Get
                Return R.Bottom
            End Get
        End Property
    End Class

    Friend Class ImageItem
        Inherits PageItem
        Friend ReadOnly Img As Image, D, Clip As RectangleF
        Sub New(img As Image, dest As RectangleF, clip As RectangleF)
            Me.Img = img : D = dest : Me.Clip = clip
        End Sub
        Public Overrides Sub Draw(c As Canvas)
            c.Picture(Img, D, Clip)
        End Sub
        Public Overrides Function Moved(dx As Single, dy As Single) As PageItem
            Return New ImageItem(Img, New RectangleF(D.X + dx, D.Y + dy, D.Width, D.Height), New RectangleF(Clip.X + dx, Clip.Y + dy, Clip.Width, Clip.Height))
        End Function
        Public Overrides ReadOnly Property Top As Single
            Get
                Return Math.Max(Clip.Top, D.Top)
            End Get
        End Property
        Public Overrides ReadOnly Property Bottom As Single
            Get
                Return Math.Min(Clip.Bottom, D.Bottom)
            End Get
        End Property
    End Class

    ''' <summary>The parts of a control's CSS-like Style that drawing uses.</summary>
    Friend Class StyleInfo
        Public Family As String = "Arial", Size As Single = 10, Bold, Italic, Underline As Boolean
        Public Align As String = "left", VAlign As String = "top"
        Public ForeColor As Color = Color.Black, BackColor As Color = Color.Transparent
        Private Shared ReadOnly Cache As New Dictionary(Of String, StyleInfo)
        Private Shared _measure As Graphics

        Public Shared Function Parse(baseCss As String, css As String) As StyleInfo
            Dim key = baseCss & "|" & css
            Dim st As StyleInfo = Nothing
            SyncLock Cache
                If Cache.TryGetValue(key, st) Then Return st
                st = New StyleInfo
                For Each part In (baseCss & ";" & css).Split(";"c)
                    Dim i = part.IndexOf(":"c)
                    If i < 0 Then Continue For
                    Dim k = part.Substring(0, i).Trim().ToLowerInvariant(), v = part.Substring(i + 1).Trim()
                    Dim lv = v.ToLowerInvariant()
                    Select Case k
                        Case "font-family" : st.Family = v.Split(","c)(0).Trim(" "c, "'"c, """"c)
                        Case "font-size"
                            Dim n As Single
                            If Single.TryParse(lv.Replace("pt", ""), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, n) Then st.Size = n
                        Case "font-weight" : st.Bold = lv = "bold" OrElse lv = "bolder" OrElse (IsNumeric(lv) AndAlso Val(lv) >= 600)
                        Case "font-style" : st.Italic = lv = "italic" OrElse lv = "oblique"
                        Case "text-decoration" : st.Underline = lv.Contains("underline")
                        Case "text-align" : st.Align = lv
                        Case "vertical-align" : st.VAlign = lv
                        Case "color" : st.ForeColor = ToColor(v, st.ForeColor)
                        Case "background-color" : st.BackColor = ToColor(v, st.BackColor)
                    End Select
                Next
                Cache(key) = st
            End SyncLock
            Return st
        End Function

        Private Shared Function ToColor(v As String, def As Color) As Color
            Try
                Return ColorTranslator.FromHtml(v)
            Catch
                Return def
            End Try
        End Function

        Public Function GdiFont() As Font
            Dim fs = If(Bold, FontStyle.Bold, FontStyle.Regular) Or If(Italic, FontStyle.Italic, FontStyle.Regular) Or If(Underline, FontStyle.Underline, FontStyle.Regular)
            Return New Font(Family, Math.Max(1.0!, Size), fs, GraphicsUnit.Point)
        End Function

        Public Function Format() As StringFormat
            Dim sf As New StringFormat
            sf.Alignment = If(Align = "center", StringAlignment.Center, If(Align = "right", StringAlignment.Far, StringAlignment.Near))
            sf.LineAlignment = If(VAlign = "middle", StringAlignment.Center, If(VAlign = "bottom", StringAlignment.Far, StringAlignment.Near))
            Return sf
        End Function

        ''' <summary>Height in inches that the text needs at the given width.</summary>
        Public Function MeasureHeight(text As String, width As Single) As Single
            SyncLock Cache
                If _measure Is Nothing Then
                    Dim b As New Bitmap(1, 1)
                    b.SetResolution(96, 96)
                    _measure = Graphics.FromImage(b)
                    _measure.PageUnit = GraphicsUnit.Pixel
                End If
                Using f = GdiFont(), sf = Format()
                    Return _measure.MeasureString(text, f, New SizeF(Math.Max(1, width * 96), 1000000), sf).Height / 96
                End Using
            End SyncLock
        End Function
    End Class

    ''' <summary>Draws pages on a GDI+ Graphics in device pixels (inches times the Graphics' DPI).</summary>
    Friend Class GdiCanvas
        Inherits Canvas
        ReadOnly G As Graphics, KX, KY As Single
        ' A printer page is drawn in points: Mono's print surface drops or shifts text drawn in pixels or 1/100 inch.
        Sub New(g As Graphics, Optional printer As Boolean = False)
            Me.G = g
            If printer Then
                g.PageUnit = GraphicsUnit.Point
                KX = 72 : KY = 72
            Else
                g.PageUnit = GraphicsUnit.Pixel
                KX = g.DpiX : KY = g.DpiY
            End If
            g.SmoothingMode = SmoothingMode.AntiAlias
            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        End Sub

        Private Function R(x As RectangleF) As RectangleF
            Return New RectangleF(x.X * KX, x.Y * KY, x.Width * KX, x.Height * KY)
        End Function

        Public Overrides Sub Text(s As String, rect As RectangleF, st As StyleInfo, angle As Integer)
            Dim state = G.Save()
            Dim rr = R(rect)
            Using f = st.GdiFont(), sf = st.Format(), b As New SolidBrush(st.ForeColor)
                If angle <> 0 Then
                    G.TranslateTransform(rr.Left, rr.Bottom)
                    G.RotateTransform(-angle / 10.0!)
                    rr = New RectangleF(0, 0, rr.Height, rr.Width)
                End If
                G.DrawString(s, f, b, rr, sf)
            End Using
            G.Restore(state)
        End Sub

        Public Overrides Sub Line(x1 As Single, y1 As Single, x2 As Single, y2 As Single, c As Color, weight As Single)
            Using p As New Pen(c, Math.Max(1, weight * KX / 96))
                G.DrawLine(p, x1 * KX, y1 * KY, x2 * KX, y2 * KY)
            End Using
        End Sub

        Public Overrides Sub Box(rect As RectangleF, fill As Color, line As Color, weight As Single, ellipse As Boolean)
            Dim rr = R(rect)
            If fill.A > 0 Then
                Using b As New SolidBrush(fill)
                    If ellipse Then G.FillEllipse(b, rr) Else G.FillRectangle(b, rr)
                End Using
            End If
            If line.A > 0 Then
                Using p As New Pen(line, Math.Max(1, weight * KX / 96))
                    If ellipse Then G.DrawEllipse(p, rr) Else G.DrawRectangle(p, rr.X, rr.Y, rr.Width, rr.Height)
                End Using
            End If
        End Sub

        Public Overrides Sub Picture(img As Image, dest As RectangleF, clip As RectangleF)
            Dim state = G.Save()
            G.SetClip(R(clip), CombineMode.Intersect)
            G.DrawImage(img, R(dest))
            G.Restore(state)
        End Sub
    End Class

End Namespace
