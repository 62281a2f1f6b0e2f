' Stand-in for the section-report engine (SectionReport, page settings, borders, printing): own plain code.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports GrapeCity.ActiveReports.SectionReportModel
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.Data

Namespace GrapeCity.ActiveReports

    ''' <summary>A report: Run raises its events in order and lays its sections out on Document.Pages.</summary>
    Public Class SectionReport
        Inherits Component
        Implements ISupportInitialize

        Public Class FetchEventArgs
            Inherits EventArgs
            Public Property EOF As Boolean = True
        End Class

        Public Event ReportStart As EventHandler
        Public Event ReportEnd As EventHandler
        Public Event PageStart As EventHandler
        Public Event PageEnd As EventHandler
        Public Event DataInitialize As EventHandler
        Public Event FetchData(sender As Object, eArgs As FetchEventArgs)

        Public Property Name As String = ""
        Public Property PrintWidth As Single = 6.5!
        Public Property MasterReport As Boolean
        Public Property DataSource As Object
        Public Property DataMember As String = ""
        Public ReadOnly Property Sections As New SectionCollection
        Public ReadOnly Property StyleSheet As New DDCssLib.StyleSheet
        Public ReadOnly Property PageSettings As New PageSettings
        Public ReadOnly Property Document As New SectionDocument
        Public ReadOnly Property Fields As New FieldCollection
        Public ReadOnly Property CurrentPage As Page
        Public ReadOnly Property PageNumber As Integer
        Public Property ParentReport As SectionReport

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' Layout state of a run (inches, page coordinates).
        Private _inline As Boolean, _y, _bottom, _bodyTop, _rowTop, _rowH As Single
        Private _col As Integer, _break, _hasBody As Boolean
        Private _rows As IList, _pos As Integer

        Public Sub Run()
            Run(False)
        End Sub

        Public Sub Run(syncDocument As Boolean)
            Document.Pages.Clear()
            _PageNumber = 0 : _inline = False
            RaiseEvent ReportStart(Me, EventArgs.Empty)
            Body()
            EndPage()
            RaiseEvent ReportEnd(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Runs the report as a sub-report: its body only, from y = 0, on one endless page.</summary>
        Friend Function RunInline(parent As SectionReport, ByRef height As Single) As Page
            ParentReport = parent
            _inline = True
            _PageNumber = 0
            RaiseEvent ReportStart(Me, EventArgs.Empty)
            Body()
            CloseRow()
            height = _y
            RaiseEvent ReportEnd(Me, EventArgs.Empty)
            Return _CurrentPage
        End Function

        Private Function Find(Of T As SectionReportModel.Section)() As T
            For Each s In Sections
                If TypeOf s Is T Then Return DirectCast(s, T)
            Next
            Return Nothing
        End Function

        Private Sub Body()
            OpenData()
            Dim more = Fetch()
            NewPage()
            For Each s In Sections
                If TypeOf s Is ReportHeader Then Place(s)
            Next
            ' In this stub, each group header is placed once before the first record, and each
            ' group footer is placed once after the last record, whatever the data holds. In
            ' ActiveReports, a group header's DataField starts a new group, with its own header
            ' and footer, each time that field's value changes.
            For Each s In Sections
                If TypeOf s Is GroupHeader Then Place(s)
            Next
            Dim d = Find(Of Detail)()
            Dim first = True
            Do While more
                If d IsNot Nothing Then
                    If Not first AndAlso (d.NewPage = SectionReportModel.NewPage.Before OrElse d.NewPage = SectionReportModel.NewPage.BeforeAfter) Then _break = True
                    Place(d, True)
                    If d.NewPage = SectionReportModel.NewPage.After OrElse d.NewPage = SectionReportModel.NewPage.BeforeAfter Then _break = True
                End If
                first = False
                more = Fetch()
            Loop
            CloseRow()
            For i = Sections.Count - 1 To 0 Step -1
                If TypeOf Sections(i) Is GroupFooter Then Place(Sections(i))
            Next
            For Each s In Sections
                If TypeOf s Is ReportFooter Then Place(s)
            Next
        End Sub

        Private Sub OpenData()
            _rows = Nothing : _pos = 0
            RaiseEvent DataInitialize(Me, EventArgs.Empty)
            Dim src = DataSource
            If TypeOf src Is DataSet Then
                Dim ds = DirectCast(src, DataSet)
                src = If(DataMember <> "" AndAlso ds.Tables.Contains(DataMember), ds.Tables(DataMember), If(ds.Tables.Count > 0, ds.Tables(0), Nothing))
            End If
            If TypeOf src Is DataTable Then src = DirectCast(src, DataTable).DefaultView
            If TypeOf src Is DataView Then
                Dim v = DirectCast(src, DataView)
                For Each c As DataColumn In v.Table.Columns
                    If Not Fields.Contains(c.ColumnName) Then Fields.Add(c.ColumnName)
                Next
                _rows = v
            ElseIf TypeOf src Is IList Then
                _rows = DirectCast(src, IList)
            End If
        End Sub

        ''' <summary>Moves to the next record (bound rows or FetchData); False at the end.</summary>
        Private Function Fetch() As Boolean
            Dim e As New FetchEventArgs
            If _rows IsNot Nothing Then
                If _pos >= _rows.Count Then Return False
                Dim r = _rows(_pos)
                _pos += 1
                For Each f In Fields
                    Dim v As Object = Nothing
                    If TypeOf r Is DataRowView Then
                        Dim rv = DirectCast(r, DataRowView)
                        If rv.Row.Table.Columns.Contains(f.Name) Then v = rv(f.Name) Else Continue For
                    ElseIf TypeOf r Is DataRow Then
                        Dim dr = DirectCast(r, DataRow)
                        If dr.Table.Columns.Contains(f.Name) Then v = dr(f.Name) Else Continue For
                    Else
                        Dim p = r.GetType().GetProperty(f.Name)
                        If p Is Nothing Then Continue For
                        v = p.GetValue(r, Nothing)
                    End If
                    f.Value = v
                Next
                e.EOF = False
                RaiseEvent FetchData(Me, e)
            ElseIf FetchDataEvent Is Nothing Then
                _pos += 1
                If _pos > 1 Then Return False
            Else
                RaiseEvent FetchData(Me, e)
                If e.EOF Then Return False
            End If
            For Each s In Sections
                For Each c In s.Controls
                    If c.DataField <> "" AndAlso Fields.Contains(c.DataField) Then c.SetValue(Fields(c.DataField).Value)
                Next
            Next
            Return True
        End Function

        Private ReadOnly Property LeftEdge As Single
            Get
                Return If(_inline, 0!, PageSettings.Margins.Left)
            End Get
        End Property

        Private Sub NewPage()
            _break = False : _hasBody = False : _col = 0
            Dim ps = PageSettings
            Dim w = ps.PaperWidth, h = ps.PaperHeight
            If ps.Orientation = PageOrientation.Landscape AndAlso w < h Then w = ps.PaperHeight : h = ps.PaperWidth
            If _inline Then
                _CurrentPage = New Page(w, 100000, ps.Orientation, New PageMargins(0, 0, 0, 0))
                _y = 0 : _bottom = 100000
                Return
            End If
            _CurrentPage = New Page(w, h, ps.Orientation, New PageMargins(ps.Margins.Top, ps.Margins.Bottom, ps.Margins.Left, ps.Margins.Right))
            _PageNumber += 1
            _y = ps.Margins.Top
            _bottom = h - ps.Margins.Bottom
            Dim f = Find(Of PageFooter)()
            If f IsNot Nothing Then _bottom -= f.Height
            RaiseEvent PageStart(Me, EventArgs.Empty)
            Dim hd = Find(Of PageHeader)()
            If hd IsNot Nothing Then
                Prepare(hd)
                If hd.Visible Then _y += Emit(hd, LeftEdge, _y) Else hd.Restore()
            End If
            _bodyTop = _y
        End Sub

        Private Sub EndPage()
            If _inline OrElse _CurrentPage Is Nothing Then Return
            CloseRow()
            Dim f = Find(Of PageFooter)()
            If f IsNot Nothing Then
                Prepare(f)
                If f.Visible Then Emit(f, LeftEdge, _CurrentPage.Height - PageSettings.Margins.Bottom - f.Height) Else f.Restore()
            End If
            RaiseEvent PageEnd(Me, EventArgs.Empty)
            Document.Pages.Add(_CurrentPage)
        End Sub

        Private Sub CloseRow()
            If _col > 0 Then _y = _rowTop + _rowH : _col = 0
        End Sub

        ''' <summary>Formats a section and puts it on the current page, starting a new page when it does not fit.</summary>
        Private Sub Place(s As SectionReportModel.Section, Optional detail As Boolean = False)
            Dim h = Prepare(s)
            If Not s.Visible Then s.Restore() : Return
            Dim cols = If(detail, Math.Max(1, DirectCast(s, Detail).ColumnCount), 1)
            If cols = 1 Then CloseRow()
            If h <= 0.0011! AndAlso Not s.Controls.Any(Function(c) c.Visible) Then
                Emit(s, LeftEdge, _y)
                Return
            End If
            Dim top = If(_col > 0, _rowTop, _y)
            If Not _inline AndAlso (_break OrElse (_hasBody AndAlso top + h > _bottom AndAlso (s.KeepTogether OrElse h <= _bottom - _bodyTop OrElse cols > 1))) Then
                EndPage()
                NewPage()
                top = _y
            End If
            _break = False
            If cols = 1 AndAlso Not _inline AndAlso top + h > _bottom Then
                Split(s, top)
                Return
            End If
            If _col = 0 Then _rowTop = top : _rowH = 0
            Dim eh = Emit(s, LeftEdge + _col * PrintWidth / cols, top)
            _hasBody = True
            If cols > 1 Then
                _rowH = Math.Max(_rowH, eh)
                _col += 1
                If _col >= cols Then CloseRow()
            Else
                _y = top + eh
            End If
        End Sub

        ''' <summary>Prints a section taller than the space left, going on over as many pages as it needs.</summary>
        Private Sub Split(s As SectionReportModel.Section, top As Single)
            Dim whole = _CurrentPage
            _CurrentPage = New Page(whole.Width, 100000, whole.Orientation, whole.Margins)
            Dim bottom = top + Emit(s, LeftEdge, top)
            Dim rest = _CurrentPage.Items.ToList()
            _CurrentPage = whole
            Dim fresh = Not _hasBody
            Do While rest.Count > 0
                Dim first = rest.Min(Function(i) i.Top)
                Dim here = rest.Where(Function(i) i.Bottom <= _bottom + 0.001! OrElse (fresh AndAlso i.Top <= first + 0.001!)).ToList()
                _CurrentPage.Items.AddRange(here)
                _hasBody = True
                rest = rest.Except(here).ToList()
                If rest.Count = 0 Then Exit Do
                EndPage()
                NewPage()
                fresh = True
                Dim dy = _y - rest.Min(Function(i) i.Top)
                rest = rest.Select(Function(i) i.Moved(0, dy)).ToList()
                bottom += dy
            Loop
            _y = Math.Max(_y, bottom)
        End Sub

        ''' <summary>Raises Format, then lets text boxes and sub-reports grow or shrink; returns the section height.</summary>
        Private Function Prepare(s As SectionReportModel.Section) As Single
            s.OnFormat()
            s.Saved.Clear()
            s.Saved.Add(New Object() {s, s.Height, 0!})
            Dim list = s.Controls.Where(Function(c) c.Visible).OrderBy(Function(c) c.Top).ToList()
            For Each c In list
                Dim need = c.Needed(Me)
                If need < 0 OrElse Math.Abs(need - c.Height) < 0.0001! Then Continue For
                Dim oldBottom = c.Top + c.Height, d = need - c.Height
                s.Save(c)
                c.Height = need
                If d > 0 Then
                    For Each o In list
                        If o IsNot c AndAlso o.Top >= oldBottom - 0.001! Then s.Save(o) : o.Top += d
                    Next
                End If
            Next
            Dim old = s.Height, nh = If(s.CanShrink, 0!, s.Height)
            For Each c In list
                nh = Math.Max(nh, c.Top + c.Height)
            Next
            If Not s.CanGrow Then nh = Math.Min(nh, old)
            If nh > old Then
                For Each c In list
                    Dim l = TryCast(c, Line)
                    If l IsNot Nothing AndAlso l.AnchorBottom Then s.Save(l) : l.Height += nh - old
                Next
            End If
            s.Height = nh
            Return nh
        End Function

        ''' <summary>Raises BeforePrint and draws the section's visible controls at (x, y); returns the height used.</summary>
        Private Function Emit(s As SectionReportModel.Section, x As Single, y As Single) As Single
            s.OnBeforePrint()
            Dim h = s.Height
            For Each c In s.Controls
                If c.Visible Then
                    If s.CanGrow Then h = Math.Max(h, c.Top + c.Height)
                    c.Emit(_CurrentPage, x, y, Me)
                End If
            Next
            s.Restore()
            Return h
        End Function

        Friend ReadOnly Property BaseStyle As String
            Get
                Return StyleSheet.RuleText("Normal")
            End Get
        End Property
    End Class

    ''' <summary>The report's sections in designer order.</summary>
    Public Class SectionCollection
        Inherits System.Collections.ObjectModel.Collection(Of SectionReportModel.Section)
        Default Public Overloads ReadOnly Property Item(name As String) As SectionReportModel.Section
            Get
                Return Me.FirstOrDefault(Function(s) String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    Public Class PageSettings
        Public ReadOnly Property Margins As New PageMargins(1, 1, 1, 1)
        Public Property Orientation As PageOrientation = PageOrientation.Default
        Public Property PaperWidth As Single = 8.5!
        Public Property PaperHeight As Single = 11.0!
    End Class

    ''' <summary>Page margins in inches.</summary>
    Public Class PageMargins
        Public Property Top As Single
        Public Property Bottom As Single
        Public Property Left As Single
        Public Property Right As Single
        Public Sub New(top As Single, bottom As Single, left As Single, right As Single)
            Me.Top = top : Me.Bottom = bottom : Me.Left = left : Me.Right = right
        End Sub
    End Class

    Public Enum BorderLineStyle
        None = 0
        Solid = 1
        Dash = 2
        Dot = 3
        DashDot = 4
        DashDotDot = 5
        [Double] = 6
        ThickSolid = 7
    End Enum

    ''' <summary>Four border lines around a control or a rectangle drawn on a page.</summary>
    Public Class Border
        Public Property TopColor As Color = Color.Black
        Public Property BottomColor As Color = Color.Black
        Public Property LeftColor As Color = Color.Black
        Public Property RightColor As Color = Color.Black
        Public Property TopStyle As BorderLineStyle
        Public Property BottomStyle As BorderLineStyle
        Public Property LeftStyle As BorderLineStyle
        Public Property RightStyle As BorderLineStyle

        Friend Sub Draw(p As Page, r As RectangleF)
            Edge(p, TopStyle, TopColor, r.Left, r.Top, r.Right, r.Top)
            Edge(p, BottomStyle, BottomColor, r.Left, r.Bottom, r.Right, r.Bottom)
            Edge(p, LeftStyle, LeftColor, r.Left, r.Top, r.Left, r.Bottom)
            Edge(p, RightStyle, RightColor, r.Right, r.Top, r.Right, r.Bottom)
        End Sub

        Private Shared Sub Edge(p As Page, st As BorderLineStyle, c As Color, x1 As Single, y1 As Single, x2 As Single, y2 As Single)
            ' Every style other than None is drawn as one solid line, with width 2 for ThickSolid
            ' and 1 otherwise. So Dash, Dot, DashDot, DashDotDot and Double borders come out solid
            ' in this stub, whereas ActiveReports draws them dashed, dotted or doubled.
            If st <> BorderLineStyle.None Then p.Items.Add(New LineItem(x1, y1, x2, y2, c, If(st = BorderLineStyle.ThickSolid, 2.0!, 1.0!)))
        End Sub
    End Class

    ''' <summary>Sends a document's pages to a printer through a PrintDocument.</summary>
    Public NotInheritable Class PrintExtension
        Private Sub New()
        End Sub

        Public Shared Function Print(document As SectionDocument, showPrintDialog As Boolean, showPrintProgressDialog As Boolean, Optional usePrintingThread As Boolean = True) As Boolean
            If document Is Nothing OrElse document.Pages.Count = 0 Then Return False
            Using pd As New Printing.PagePrintDocument(document)
                If showPrintDialog Then
                    Using dlg As New PrintDialog
                        dlg.Document = pd
                        dlg.AllowSomePages = True
                        dlg.UseEXDialog = True
                        pd.PrinterSettings.FromPage = 1
                        pd.PrinterSettings.ToPage = document.Pages.Count
                        pd.PrinterSettings.MinimumPage = 1
                        pd.PrinterSettings.MaximumPage = document.Pages.Count
                        If dlg.ShowDialog() <> DialogResult.OK Then Return False
                    End Using
                End If
                ' In this stub, usePrintingThread is never read: printing runs on the calling
                ' thread, and Print returns only after pd.Print finishes. ActiveReports prints on
                ' a separate thread when that argument is True.
                pd.PrintController = If(showPrintProgressDialog, CType(New PrintControllerWithStatusDialog(New StandardPrintController), PrintController), New StandardPrintController)
                pd.Print()
            End Using
            Return True
        End Function
    End Class

End Namespace

Namespace GrapeCity.ActiveReports.Printing

    ''' <summary>Prints the pages of a SectionDocument, one printer page each.</summary>
    Public Class PagePrintDocument
        Inherits PrintDocument

        Private ReadOnly _doc As SectionDocument
        Private _i, _last As Integer

        Public Sub New(doc As SectionDocument)
            _doc = doc
            DocumentName = If(doc.Name, "")
        End Sub

        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            MyBase.OnBeginPrint(e)
            _i = 0 : _last = _doc.Pages.Count - 1
            If PrinterSettings.PrintRange = PrintRange.SomePages Then
                _i = Math.Max(0, PrinterSettings.FromPage - 1)
                _last = Math.Min(_last, PrinterSettings.ToPage - 1)
            End If
        End Sub

        Protected Overrides Sub OnQueryPageSettings(e As QueryPageSettingsEventArgs)
            MyBase.OnQueryPageSettings(e)
            If _i <= _last Then e.PageSettings.Landscape = _doc.Pages(_i).Width > _doc.Pages(_i).Height
        End Sub

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            If _i > _last Then e.HasMorePages = False : Return
            Dim g = e.Graphics
            g.PageUnit = GraphicsUnit.Point
            g.TranslateTransform(-e.PageSettings.HardMarginX * 0.72!, -e.PageSettings.HardMarginY * 0.72!)
            _doc.Pages(_i).Render(New GdiCanvas(g, True))
            _i += 1
            e.HasMorePages = _i <= _last
        End Sub
    End Class

End Namespace
