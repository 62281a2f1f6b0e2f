' Stand-in for TX Text Control's TextControl (on a RichTextBox; .tx kept as RTF, PDF written with PDFsharp).
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.IO
Imports System.Windows.Forms
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

Namespace TXTextControl

    Public Enum StreamType
        RichTextFormat = 1
        InternalUnicodeFormat = 2
        MSWord = 3
        AdobePDF = 4
    End Enum
    Public Enum AppendSettings
        None = 0
    End Enum
    Public Enum ImageSaveMode
        None = 0
    End Enum
    Public Enum ImageInsertionMode
        None = 0
    End Enum
    Public Enum BorderStyle
        None = 0
        FixedSingle = 1
    End Enum
    Public Enum ViewMode
        Normal = 0
        PageView = 1
    End Enum

    Public Class PageMargins
        Public Property Left As Double = 100
        Public Property Right As Double = 100
        Public Property Top As Double = 100
        Public Property Bottom As Double = 100
    End Class

    ''' <summary>Page size in hundredths of an inch.</summary>
    Public Class PageSize
        Public Property Width As Double = 850
        Public Property Height As Double = 1100
    End Class

    Public Class LoadSettings
        Public Property ImageSearchPath As String = ""
        Public Property LoadedFile As String = ""
        Public Property PageMargins As New PageMargins
        Public Property PageSize As New PageSize
    End Class

    Public Class Image
        Public Property FileName As String = ""
        Public Property SaveMode As ImageSaveMode
    End Class

    Public Class ImageEventArgs
        Inherits EventArgs
        Public ReadOnly Property Image As Image
        Public Sub New(img As Image)
            Image = img
        End Sub
    End Class
    Public Delegate Sub ImageEventHandler(sender As Object, e As ImageEventArgs)

    ''' <summary>The text selection; Start = -1 means the end of the text.</summary>
    Public Class TextSelection
        Private ReadOnly tc As TextControl
        Friend Sub New(owner As TextControl)
            tc = owner
        End Sub
        Public Property Start As Integer
            Get
                Return tc.SelectionStart
            End Get
            Set(value As Integer)
                tc.SelectionStart = If(value < 0, tc.TextLength, value)
            End Set
        End Property
        Public Property Length As Integer
            Get
                Return tc.SelectionLength
            End Get
            Set(value As Integer)
                tc.SelectionLength = value
            End Set
        End Property
        Public Property Text As String
            Get
                Return tc.SelectedText
            End Get
            Set(value As String)
                tc.SelectedText = value
            End Set
        End Property
    End Class

    ''' <summary>Images.Add: asks for a file when the image has none, raises ImageCreated, then inserts the picture at the caret.</summary>
    Public Class ImageCollection
        Private ReadOnly tc As TextControl
        Friend Sub New(owner As TextControl)
            tc = owner
        End Sub
        ''' <summary>
        ''' The location and mode are never read: the picture always goes in at the caret, whereas
        ''' TX Text Control places it by them.
        ''' </summary>
        Public Function Add(img As Image, location As Point, mode As ImageInsertionMode) As Boolean
            If img.FileName = "" Then
                Using d As New OpenFileDialog With {.Filter = "Images|*.png;*.jpg;*.jpeg;*.bmp;*.gif;*.tif;*.tiff|All files|*.*"}
                    If d.ShowDialog() <> DialogResult.OK Then Return False
                    img.FileName = d.FileName
                End Using
            End If
            tc.RaiseImageCreated(img)
            ' Mono's RichTextBox puts a placeholder letter at the line start for an RTF picture and saves no pictures, so none is placed there.
            If Type.GetType("Mono.Runtime") IsNot Nothing Then
                MessageBox.Show("Pictures cannot be placed in the text on this system.", "Image")
                Return False
            End If
            Dim png As Byte()
            Dim w, h As Integer
            Using bmp As New Bitmap(img.FileName), ms As New MemoryStream
                bmp.Save(ms, Imaging.ImageFormat.Png)
                png = ms.ToArray()
                w = bmp.Width : h = bmp.Height
            End Using
            tc.SelectedRtf = "{\rtf1{\pict\pngblip\picw" & w & "\pich" & h & "\picwgoal" & w * 15 & "\pichgoal" & h * 15 & " " & BitConverter.ToString(png).Replace("-", "") & "}}"
            Return True
        End Function
    End Class

    Public Class TextControl
        Inherits RichTextBox

        Private appended As New List(Of KeyValuePair(Of Integer, Byte()))
        Private txButtonBar As Global.TXTextControl.ButtonBar, txRulerBar As Global.TXTextControl.RulerBar, txStatusBar As Global.TXTextControl.StatusBar

        Public Event Changed As EventHandler
        Public Event ImageCreated As ImageEventHandler
        ''' <summary>
        ''' ImageMoved and ImageDeleted are never raised in this stub, unlike TX Text Control, which
        ''' raises them when the user moves or deletes an image.
        ''' </summary>
        Public Event ImageMoved As ImageEventHandler
        Public Event ImageDeleted As ImageEventHandler

        Public ReadOnly Property Selection As TextSelection
        Public ReadOnly Property Images As ImageCollection
        Public Property PageSize As New Global.TXTextControl.PageSize
        Public Property PageMargins As New Global.TXTextControl.PageMargins
        ''' <summary>
        ''' ViewMode, IsSpellCheckingEnabled, SpellChecker and ControlChars are only stored and
        ''' nothing here reads them, so there is no page view, no marking of misspelled words and no
        ''' display of control characters, all of which TX Text Control acts on.
        ''' </summary>
        Public Property ViewMode As Global.TXTextControl.ViewMode
        Public Property IsSpellCheckingEnabled As Boolean
        Public Property SpellChecker As Proofing.TXSpellChecker
        Public Property ControlChars As Boolean

        Public Sub New()
            Selection = New TextSelection(Me)
            Images = New ImageCollection(Me)
            HideSelection = False
        End Sub

        Friend Sub RaiseImageCreated(img As Image)
            RaiseEvent ImageCreated(Me, New ImageEventArgs(img))
        End Sub

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            RaiseEvent Changed(Me, e)
        End Sub

        Public Shadows Property BorderStyle As Global.TXTextControl.BorderStyle
            Get
                Select Case MyBase.BorderStyle
                    Case Windows.Forms.BorderStyle.None : Return Global.TXTextControl.BorderStyle.None
                    Case Windows.Forms.BorderStyle.FixedSingle : Return Global.TXTextControl.BorderStyle.FixedSingle
                    Case Else : Return CType(2, Global.TXTextControl.BorderStyle)
                End Select
            End Get
            Set(value As Global.TXTextControl.BorderStyle)
                MyBase.BorderStyle = If(value = Global.TXTextControl.BorderStyle.None, Windows.Forms.BorderStyle.None, If(value = Global.TXTextControl.BorderStyle.FixedSingle, Windows.Forms.BorderStyle.FixedSingle, Windows.Forms.BorderStyle.Fixed3D))
            End Set
        End Property

        ''' <summary>Zoom as a percentage.</summary>
        Public Shadows Property ZoomFactor As Integer
            Get
                Return CInt(MyBase.ZoomFactor * 100)
            End Get
            Set(value As Integer)
                MyBase.ZoomFactor = Math.Max(value, 1) / 100.0F
            End Set
        End Property

        Public Property ButtonBar As Global.TXTextControl.ButtonBar
            Get
                Return txButtonBar
            End Get
            Set(value As Global.TXTextControl.ButtonBar)
                txButtonBar = value
                If value IsNot Nothing Then value.TextControl = Me
            End Set
        End Property
        Public Property RulerBar As Global.TXTextControl.RulerBar
            Get
                Return txRulerBar
            End Get
            Set(value As Global.TXTextControl.RulerBar)
                txRulerBar = value
                If value IsNot Nothing Then value.TextControl = Me
            End Set
        End Property
        Public Property StatusBar As Global.TXTextControl.StatusBar
            Get
                Return txStatusBar
            End Get
            Set(value As Global.TXTextControl.StatusBar)
                txStatusBar = value
                If value IsNot Nothing Then value.TextControl = Me
            End Set
        End Property

        ''' <summary>Loads a file: RTF when it is RTF (the .tx topic files are stored so), text of a .docx, plain text otherwise.</summary>
        Public Overloads Sub Load(path As String, type As StreamType, Optional settings As LoadSettings = Nothing)
            path = path.Replace("\"c, "/"c)
            Dim head As String
            Using r As New StreamReader(path, True)
                Dim buf(4) As Char
                head = New String(buf, 0, r.Read(buf, 0, 5))
            End Using
            appended.Clear()
            If head = "{\rtf" Then
                LoadFile(path, RichTextBoxStreamType.RichText)
            ElseIf head.StartsWith("PK") Then
                ' Only the text of a .docx is kept, with its tabs, line breaks and page breaks;
                ' its formatting, tables and pictures are dropped, unlike TX Text Control, which
                ' loads them.
                Text = DocxText(path)
            ElseIf type = StreamType.MSWord Then
                ' A binary Word .doc fails here, while TX Text Control reads that format with
                ' StreamType.MSWord.
                Throw New IOException("Word file format not readable: " & path)
            Else
                Dim t = File.ReadAllText(path)
                If t.Contains(ChrW(0)) Then Throw New InvalidDataException("Not a text or RTF document: " & path)
                Text = t
            End If
            If settings IsNot Nothing Then
                settings.LoadedFile = path
                ' The margins go from the settings into the control, and settings.PageSize
                ' receives the control's unchanged size; ImageSearchPath is never read, whereas TX
                ' Text Control reports the loaded document's margins and size back through
                ' LoadSettings.
                PageMargins = New Global.TXTextControl.PageMargins With {.Left = settings.PageMargins.Left, .Right = settings.PageMargins.Right, .Top = settings.PageMargins.Top, .Bottom = settings.PageMargins.Bottom}
                settings.PageSize = PageSize
            End If
        End Sub

        Private Shared Function DocxText(path As String) As String
            Dim sb As New System.Text.StringBuilder
            Using z As New System.IO.Compression.ZipArchive(File.OpenRead(path)), s = z.GetEntry("word/document.xml").Open()
                Dim x = Xml.Linq.XDocument.Load(s)
                For Each p In x.Descendants().Where(Function(n) n.Name.LocalName = "p")
                    For Each n In p.Descendants()
                        Select Case n.Name.LocalName
                            Case "t" : sb.Append(n.Value)
                            Case "tab" : sb.Append(vbTab)
                            Case "br" : sb.Append(If(CStr(n.Attributes().FirstOrDefault(Function(a) a.Name.LocalName = "type")) = "page", ChrW(12), vbLf))
                        End Select
                    Next
                    sb.Append(vbLf)
                Next
            End Using
            Return sb.ToString()
        End Function

        Public Overloads Sub Save(path As String, type As StreamType)
            path = path.Replace("\"c, "/"c)
            ' Every type but AdobePDF is written as RTF, so a save as MSWord or
            ' InternalUnicodeFormat still gives an RTF file, unlike TX Text Control, which writes
            ' each format.
            If type = StreamType.AdobePDF Then SavePdf(path) Else SaveFile(path, RichTextBoxStreamType.RichText)
        End Sub

        ''' <summary>Appends a PDF document at the end of the text; its pages follow on a new page when the document is saved as PDF.</summary>
        Public Sub Append(path As String, type As StreamType, settings As AppendSettings)
            path = path.Replace("\"c, "/"c)
            If type = StreamType.AdobePDF Then
                appended.Add(New KeyValuePair(Of Integer, Byte())(TextLength, File.ReadAllBytes(path)))
            Else
                Dim t As New TextControl
                t.Load(path, type)
                Selection.Start = -1
                SelectedRtf = t.Rtf
            End If
        End Sub

        ''' <summary>
        ''' The count comes from laying out the plain text in the control's single font, not from
        ''' formatted pages as in TX Text Control, so the two can differ.
        ''' </summary>
        Public ReadOnly Property Pages As Integer
            Get
                Using bmp As New Bitmap(1, 1), g = Graphics.FromImage(bmp)
                    g.PageUnit = GraphicsUnit.Point
                    Dim a = PageArea()
                    Return Math.Max(1, LayoutPages(Text, Function(s) g.MeasureString(s, Font).Width, a.Width, Font.GetHeight(g), a.Height).Count)
                End Using
            End Get
        End Property

        ''' <summary>Printable area in points from PageSize and PageMargins (hundredths of an inch).</summary>
        Private Function PageArea() As RectangleF
            Return New RectangleF(CSng(PageMargins.Left * 0.72), CSng(PageMargins.Top * 0.72), CSng((PageSize.Width - PageMargins.Left - PageMargins.Right) * 0.72), CSng((PageSize.Height - PageMargins.Top - PageMargins.Bottom) * 0.72))
        End Function

        ''' <summary>Wraps the text into lines of the given width and splits them into pages; a form feed starts a new page.</summary>
        Friend Shared Function LayoutPages(text As String, measure As Func(Of String, Double), width As Double, lineHeight As Double, height As Double) As List(Of List(Of String))
            Dim perPage = Math.Max(1, CInt(Math.Floor(height / lineHeight)))
            Dim pages As New List(Of List(Of String)) From {New List(Of String)}
            For Each para In text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Replace(vbTab, "    ").Split(ChrW(10))
                Dim parts = para.Split(ChrW(12))
                For p = 0 To parts.Length - 1
                    If p > 0 Then pages.Add(New List(Of String))
                    If parts(p) = "" AndAlso p > 0 Then Continue For
                    For Each ln In WrapLine(parts(p), measure, width)
                        If pages.Last.Count >= perPage Then pages.Add(New List(Of String))
                        pages.Last.Add(ln)
                    Next
                Next
            Next
            While pages.Count > 1 AndAlso pages.Last.All(Function(l) l.Trim = "")
                pages.RemoveAt(pages.Count - 1)
            End While
            Return pages
        End Function

        Private Shared Iterator Function WrapLine(s As String, measure As Func(Of String, Double), width As Double) As IEnumerable(Of String)
            Dim line = ""
            For Each w In s.Split(" "c)
                Dim cand = If(line = "", w, line & " " & w)
                If measure(cand) <= width Then
                    line = cand
                    Continue For
                End If
                If line <> "" Then Yield line
                line = w
                While line.Length > 1 AndAlso measure(line) > width
                    Dim n = line.Length - 1
                    While n > 1 AndAlso measure(line.Substring(0, n)) > width
                        n -= 1
                    End While
                    Yield line.Substring(0, n)
                    line = line.Substring(n)
                End While
            Next
            Yield line
        End Function

        ''' <summary>
        ''' The PDF holds only the plain text in the control's own font, size and colour; formatting
        ''' of selected runs, alignment, indents and pictures are not carried over as in TX Text
        ''' Control's PDF export.
        ''' </summary>
        Private Sub SavePdf(path As String)
            PdfFontResolver.Install()
            Dim doc As New PdfDocument
            Dim style = If(Font.Bold, XFontStyle.Bold, XFontStyle.Regular) Or If(Font.Italic, XFontStyle.Italic, XFontStyle.Regular)
            Dim f As New XFont(Font.FontFamily.Name, Font.SizeInPoints, style, New XPdfFontOptions(PdfFontEncoding.Unicode))
            Dim a = PageArea()
            Dim txt = Text, pos = 0
            For Each ap In appended.OrderBy(Function(k) k.Key)
                Dim upTo = Math.Min(ap.Key, txt.Length)
                WritePdfText(doc, f, a, txt.Substring(pos, Math.Max(0, upTo - pos)))
                pos = Math.Max(pos, upTo)
                Using src = PdfSharp.Pdf.IO.PdfReader.Open(New MemoryStream(ap.Value), PdfSharp.Pdf.IO.PdfDocumentOpenMode.Import)
                    For Each pg As PdfPage In src.Pages
                        doc.AddPage(pg)
                    Next
                End Using
            Next
            WritePdfText(doc, f, a, txt.Substring(pos))
            If doc.PageCount = 0 Then doc.AddPage()
            doc.Save(path)
        End Sub

        Private Sub WritePdfText(doc As PdfDocument, f As XFont, a As RectangleF, txt As String)
            If txt.Trim(ChrW(12), " "c, ChrW(10), ChrW(13), ChrW(9)) = "" Then Return
            Dim lineH = f.GetHeight()
            Dim pages As List(Of List(Of String))
            Using gm = XGraphics.CreateMeasureContext(New XSize(PageSize.Width * 0.72, PageSize.Height * 0.72), XGraphicsUnit.Point, XPageDirection.Downwards)
                pages = LayoutPages(txt, Function(s) gm.MeasureString(s, f).Width, a.Width, lineH, a.Height)
            End Using
            Dim brush As New XSolidBrush(XColor.FromArgb(ForeColor.ToArgb))
            For Each pageLines In pages
                Dim pg = doc.AddPage()
                pg.Width = XUnit.FromPoint(PageSize.Width * 0.72)
                pg.Height = XUnit.FromPoint(PageSize.Height * 0.72)
                Using g = XGraphics.FromPdfPage(pg)
                    Dim y As Double = a.Top
                    For Each ln In pageLines
                        If ln <> "" Then g.DrawString(ln, f, brush, a.Left, y, XStringFormats.TopLeft)
                        y += lineH
                    Next
                End Using
            Next
        End Sub

        ''' <summary>Prints the text into the margin bounds of the caller's PrintDocument, after the caller's own PrintPage handler.</summary>
        Public Overloads Sub Print(pd As PrintDocument)
            ' Only the plain text is printed, in the control's font and colour, without the
            ' formatting that TX Text Control prints.
            Dim pages As List(Of List(Of String)) = Nothing
            Dim index = 0
            Dim handler As PrintPageEventHandler =
                Sub(s, e)
                    Dim g = e.Graphics, r = e.MarginBounds, lineH = Font.GetHeight(g)
                    If pages Is Nothing Then pages = LayoutPages(Text, Function(t) g.MeasureString(t, Font).Width, r.Width, lineH, r.Height)
                    Dim y As Single = r.Top
                    Using b As New SolidBrush(ForeColor)
                        For Each ln In pages(index)
                            g.DrawString(ln, Font, b, r.Left, y)
                            y += lineH
                        Next
                    End Using
                    index += 1
                    e.HasMorePages = index < pages.Count
                End Sub
            AddHandler pd.PrintPage, handler
            Try
                pd.Print()
            Finally
                RemoveHandler pd.PrintPage, handler
            End Try
        End Sub

        Public Sub FontDialog()
            Using d As New Windows.Forms.FontDialog With {.ShowColor = True, .Font = If(SelectionFont, Font), .Color = SelectionColor}
                If d.ShowDialog(Me) = DialogResult.OK Then
                    SelectionFont = d.Font
                    SelectionColor = d.Color
                End If
            End Using
        End Sub

        ''' <summary>Alignment and left indent of the selected paragraphs.</summary>
        Public Sub ParagraphFormatDialog()
            Using f As New Form With {.Text = "Paragraph", .FormBorderStyle = FormBorderStyle.FixedDialog, .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(260, 110), .MinimizeBox = False, .MaximizeBox = False}
                Dim al As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(100, 10), .Width = 140}
                al.Items.AddRange(New Object() {HorizontalAlignment.Left, HorizontalAlignment.Center, HorizontalAlignment.Right})
                al.SelectedItem = SelectionAlignment
                Dim ind As New NumericUpDown With {.Location = New Point(100, 40), .Width = 140, .Maximum = 1000, .Value = Math.Max(0, SelectionIndent)}
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(80, 75)}
                Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(165, 75)}
                f.Controls.AddRange(New Control() {New Label With {.Text = "Alignment", .Location = New Point(10, 13)}, al, New Label With {.Text = "Indent (pixels)", .Location = New Point(10, 43)}, ind, ok, cancel})
                f.AcceptButton = ok : f.CancelButton = cancel
                If f.ShowDialog(Me) = DialogResult.OK Then
                    SelectionAlignment = CType(al.SelectedItem, HorizontalAlignment)
                    SelectionIndent = CInt(ind.Value)
                End If
            End Using
        End Sub

        Private lastFind As String = ""

        ''' <summary>Asks for a text and selects its next occurrence after the caret, wrapping to the start.</summary>
        Public Overloads Sub Find()
            ' The search always runs forward, ignores case and matches parts of words, with no
            ' options to change that, where TX Text Control shows its own Find dialog.
            Dim s = Microsoft.VisualBasic.Interaction.InputBox("Find what:", "Find", lastFind)
            If s = "" Then Return
            lastFind = s
            Dim at = If(SelectionStart + SelectionLength < TextLength, MyBase.Find(s, SelectionStart + SelectionLength, RichTextBoxFinds.None), -1)
            If at < 0 Then at = MyBase.Find(s, 0, RichTextBoxFinds.None)
            If at < 0 Then MessageBox.Show("""" & s & """ was not found.", "Find")
        End Sub

        ''' <summary>Asks for a text and its replacement and replaces every occurrence.</summary>
        Public Sub Replace()
            Dim s = Microsoft.VisualBasic.Interaction.InputBox("Find what:", "Replace", lastFind)
            If s = "" Then Return
            lastFind = s
            Dim r = Microsoft.VisualBasic.Interaction.InputBox("Replace with:", "Replace", "")
            Dim n = 0, at = MyBase.Find(s, 0, RichTextBoxFinds.None)
            While at >= 0
                SelectedText = r
                n += 1
                at = If(at + r.Length < TextLength, MyBase.Find(s, at + r.Length, RichTextBoxFinds.None), -1)
            End While
            MessageBox.Show(n & " occurrence(s) replaced.", "Replace")
        End Sub
    End Class

End Namespace
