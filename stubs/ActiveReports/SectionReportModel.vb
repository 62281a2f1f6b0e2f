' Stand-in for the section-report model (sections and report controls): own plain code, positions in inches.
Imports System.ComponentModel
Imports System.Drawing
Imports GrapeCity.ActiveReports.Document.Section

Namespace GrapeCity.ActiveReports.SectionReportModel

    Public Enum NewPage
        None = 0
        Before = 1
        After = 2
        BeforeAfter = 3
    End Enum

    Public Enum SizeModes
        Clip = 0
        Stretch = 1
        Zoom = 2
    End Enum

    Public Enum LineStyle
        Transparent = 0
        Solid = 1
        Dash = 2
        Dot = 3
        DashDot = 4
        DashDotDot = 5
    End Enum

    Public Enum ColumnDirection
        DownAcross = 0
        AcrossDown = 1
    End Enum

    Public Enum ShapeType
        Rectangle = 0
        Ellipse = 1
        RoundRect = 2
    End Enum

    ''' <summary>A band of the report; Format and BeforePrint are raised for each time it is printed.</summary>
    Public MustInherit Class Section
        Public Event Format As EventHandler
        Public Event BeforePrint As EventHandler
        Public Event AfterPrint As EventHandler

        Public Property Name As String = ""
        Public Property Height As Single
        Public Property Visible As Boolean = True
        Public Property CanGrow As Boolean = True
        Public Property CanShrink As Boolean
        Public Property KeepTogether As Boolean
        Public Property BackColor As Color = Color.Transparent
        Public ReadOnly Property Controls As New ControlCollection

        Friend ReadOnly Saved As New List(Of Object())

        Friend Sub OnFormat()
            RaiseEvent Format(Me, EventArgs.Empty)
        End Sub

        Friend Sub OnBeforePrint()
            RaiseEvent BeforePrint(Me, EventArgs.Empty)
        End Sub

        Friend Sub Save(c As ARControl)
            Saved.Add(New Object() {c, c.Height, c.Top})
        End Sub

        ''' <summary>Undoes the growth of the last layout, so the next record starts from the designed sizes.</summary>
        Friend Sub Restore()
            For i = Saved.Count - 1 To 0 Step -1
                Dim o = Saved(i)
                If o(0) Is Me Then
                    Height = CSng(o(1))
                Else
                    Dim c = DirectCast(o(0), ARControl)
                    c.Height = CSng(o(1)) : c.Top = CSng(o(2))
                End If
            Next
            Saved.Clear()
            RaiseEvent AfterPrint(Me, EventArgs.Empty)
        End Sub
    End Class

    Public Class Detail
        Inherits Section
        Public Property NewPage As NewPage = NewPage.None
        Public Property ColumnCount As Integer = 1
        Public Property ColumnSpacing As Single
        Public Property ColumnDirection As ColumnDirection = ColumnDirection.DownAcross
    End Class

    Public Class PageHeader
        Inherits Section
    End Class

    Public Class PageFooter
        Inherits Section
    End Class

    Public Class ReportHeader
        Inherits Section
    End Class

    Public Class ReportFooter
        Inherits Section
    End Class

    Public Class GroupHeader
        Inherits Section
        Public Property DataField As String = ""
        Public Property ColumnLayout As Boolean = True
        Public Property NewPage As NewPage = NewPage.None
    End Class

    Public Class GroupFooter
        Inherits Section
        Public Property NewPage As NewPage = NewPage.None
    End Class

    Public Class ControlCollection
        Inherits System.Collections.ObjectModel.Collection(Of ARControl)
        Public Sub AddRange(controls As ARControl())
            For Each c In controls
                Add(c)
            Next
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As ARControl
            Get
                Return Me.FirstOrDefault(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
    End Class

    ''' <summary>Common base of the report controls: name, position and size in inches, visibility.</summary>
    Public MustInherit Class ARControl
        Implements ISupportInitialize

        Public Property Name As String = ""
        Public Overridable Property Left As Single
        Public Overridable Property Top As Single
        Public Overridable Property Width As Single
        Public Overridable Property Height As Single
        Public Property Visible As Boolean = True
        Public Property Tag As Object
        Public Property DataField As String = ""

        Public ReadOnly Property Size As SizeF
            Get
                Return New SizeF(Width, Height)
            End Get
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Friend ReadOnly Property Bounds(x As Single, y As Single) As RectangleF
            Get
                Return New RectangleF(x + Left, y + Top, Width, Height)
            End Get
        End Property

        ''' <summary>Height this control wants after Format, or -1 to keep its height.</summary>
        Friend Overridable Function Needed(rpt As SectionReport) As Single
            Return -1
        End Function

        Friend Overridable Sub SetValue(v As Object)
        End Sub

        Friend MustOverride Sub Emit(p As Page, x As Single, y As Single, rpt As SectionReport)
    End Class

    Public Class Label
        Inherits ARControl
        Public Property Text As String = ""
        Public Property Style As String = ""
        Public Property HyperLink As String
        Public Property Angle As Integer
        Public Property MultiLine As Boolean = True
        Public ReadOnly Property Border As New Border

        Friend Overrides Sub SetValue(v As Object)
            Text = ValueText(v)
        End Sub

        Friend Overrides Sub Emit(p As Page, x As Single, y As Single, rpt As SectionReport)
            Dim r = Bounds(x, y)
            ' HyperLink is not passed to the page item, so a label here never becomes a link,
            ' unlike ActiveReports, where a label with a HyperLink is clickable in the viewer and
            ' in exports.
            p.Items.Add(New TextItem(Text, r, StyleInfo.Parse(rpt.BaseStyle, Style), Angle))
            Border.Draw(p, r)
        End Sub

        Friend Shared Function ValueText(v As Object) As String
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Return Convert.ToString(v)
        End Function
    End Class

    Public Class TextBox
        Inherits ARControl
        Public Property Text As String = ""
        Public Property Style As String = ""
        Public Property CanGrow As Boolean = True
        Public Property CanShrink As Boolean
        Public Property OutputFormat As String = ""
        Public Property HyperLink As String
        Public Property MultiLine As Boolean = True
        Public ReadOnly Property Border As New Border

        Friend Overrides Sub SetValue(v As Object)
            If OutputFormat <> "" AndAlso TypeOf v Is IFormattable Then Text = DirectCast(v, IFormattable).ToString(OutputFormat, Nothing) Else Text = Label.ValueText(v)
        End Sub

        Friend Overrides Function Needed(rpt As SectionReport) As Single
            If Not (CanGrow OrElse CanShrink) Then Return -1
            Dim need = If(String.IsNullOrEmpty(Text), 0!, StyleInfo.Parse(rpt.BaseStyle, Style).MeasureHeight(Text, Width))
            If (need > Height AndAlso CanGrow) OrElse (need < Height AndAlso CanShrink) Then Return need
            Return -1
        End Function

        Friend Overrides Sub Emit(p As Page, x As Single, y As Single, rpt As SectionReport)
            Dim r = Bounds(x, y)
            ' HyperLink is not passed to the page item either, so the text box never acts as a
            ' link, unlike ActiveReports, where it is clickable in the viewer and in exports.
            p.Items.Add(New TextItem(Text, r, StyleInfo.Parse(rpt.BaseStyle, Style), 0))
            Border.Draw(p, r)
        End Sub
    End Class

    ''' <summary>A line from (X1, Y1) to (X2, Y2); Left/Top/Width/Height move or stretch it.</summary>
    Public Class Line
        Inherits ARControl
        Public Property X1 As Single
        Public Property Y1 As Single
        Public Property X2 As Single
        Public Property Y2 As Single
        Public Property LineWeight As Single = 1
        Public Property LineColor As Color = Color.Black
        Public Property LineStyle As LineStyle = LineStyle.Solid
        Public Property AnchorBottom As Boolean

        Public Overrides Property Left As Single
            Get
                Return Math.Min(X1, X2)
            End Get
            Set(v As Single)
                Dim d = v - Left
                X1 += d : X2 += d
            End Set
        End Property
        Public Overrides Property Top As Single
            Get
                Return Math.Min(Y1, Y2)
            End Get
            Set(v As Single)
                Dim d = v - Top
                Y1 += d : Y2 += d
            End Set
        End Property
        Public Overrides Property Width As Single
            Get
                Return Math.Abs(X2 - X1)
            End Get
            Set(v As Single)
                If X2 >= X1 Then X2 = X1 + v Else X1 = X2 + v
            End Set
        End Property
        Public Overrides Property Height As Single
            Get
                Return Math.Abs(Y2 - Y1)
            End Get
            Set(v As Single)
                If Y2 >= Y1 Then Y2 = Y1 + v Else Y1 = Y2 + v
            End Set
        End Property

        Friend Overrides Sub Emit(p As Page, x As Single, y As Single, rpt As SectionReport)
            ' LineItem gets no style, so Dash, Dot, DashDot and DashDotDot all come out as a solid
            ' line, unlike ActiveReports, which draws the dash pattern.
            If LineStyle <> LineStyle.Transparent Then p.Items.Add(New LineItem(x + X1, y + Y1, x + X2, y + Y2, LineColor, LineWeight))
        End Sub
    End Class

    Public Class Shape
        Inherits ARControl
        Public Property Style As ShapeType = ShapeType.Rectangle
        Public Property BackColor As Color = Color.Transparent
        Public Property LineColor As Color = Color.Black
        Public Property LineWeight As Single = 1
        Public Property LineStyle As LineStyle = LineStyle.Solid
        Public Property RoundingRadius As Single

        Friend Overrides Sub Emit(p As Page, x As Single, y As Single, rpt As SectionReport)
            ' Only Ellipse changes the box, so RoundRect draws as a plain rectangle and
            ' RoundingRadius is ignored. Any non-transparent LineStyle also gives a solid outline,
            ' whereas ActiveReports rounds the corners and draws dashed outlines.
            p.Items.Add(New BoxItem(Bounds(x, y), BackColor, If(LineStyle = LineStyle.Transparent, Color.Empty, LineColor), LineWeight, Style = ShapeType.Ellipse))
        End Sub
    End Class

    Public Class Picture
        Inherits ARControl
        Public Property Image As Image
        Public Property ImageData As IO.Stream
        Public Property SizeMode As SizeModes = SizeModes.Clip
        Public Property HyperLink As String
        Public Property LineColor As Color = Color.Black
        Public Property LineWeight As Single = 1
        Public Property LineStyle As LineStyle = LineStyle.Transparent
        Public ReadOnly Property Border As New Border

        Friend Overrides Sub Emit(p As Page, x As Single, y As Single, rpt As SectionReport)
            Dim r = Bounds(x, y)
            If Image IsNot Nothing Then
                Dim d = r
                Dim iw = Image.Width / If(Image.HorizontalResolution > 0, Image.HorizontalResolution, 96.0!)
                Dim ih = Image.Height / If(Image.VerticalResolution > 0, Image.VerticalResolution, 96.0!)
                If SizeMode = SizeModes.Zoom AndAlso iw > 0 AndAlso ih > 0 Then
                    Dim f = Math.Min(r.Width / iw, r.Height / ih)
                    d = New RectangleF(r.X + (r.Width - iw * f) / 2, r.Y + (r.Height - ih * f) / 2, iw * f, ih * f)
                ElseIf SizeMode = SizeModes.Clip Then
                    d = New RectangleF(r.X, r.Y, iw, ih)
                End If
                p.Items.Add(New ImageItem(Image, d, r))
            End If
            If LineStyle <> LineStyle.Transparent Then p.Items.Add(New BoxItem(r, Color.Empty, LineColor, LineWeight, False))
            Border.Draw(p, r)
        End Sub
    End Class

    ''' <summary>Holds another report that is run inside this control's section and grows it.</summary>
    Public Class SubReport
        Inherits ARControl
        Public Property Report As SectionReport
        Public Property ReportName As String = ""
        Public Property CanGrow As Boolean = True
        Private _page As Page

        Friend Overrides Function Needed(rpt As SectionReport) As Single
            _page = Nothing
            If Report Is Nothing Then Return -1
            Dim h As Single
            Report.PrintWidth = Width
            _page = Report.RunInline(rpt, h)
            Return If(CanGrow AndAlso h > Height, h, -1)
        End Function

        Friend Overrides Sub Emit(p As Page, x As Single, y As Single, rpt As SectionReport)
            If _page Is Nothing Then Return
            For Each it In _page.Items
                p.Items.Add(it.Moved(x + Left, y + Top))
            Next
        End Sub
    End Class

End Namespace
