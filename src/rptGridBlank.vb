Imports GrapeCity.ActiveReports

''' <summary>
''' An empty workout grid (landscape) to be filled in by hand: exercise name, then sets, repetitions
''' and weight for each of six dates.
''' </summary>
Partial Public Class rptGridBlank

    Private Const Days As Short = 6
    Private Const Rows As Short = 18
    Private Const NameWidth As Single = 2.5!
    Private Const ColWidth As Single = 0.4166!
    Private Const RowHeight As Single = 0.38!
    Private Counter As Short = 0

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub rptGridBlank_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape
        PageSettings.Margins.Top = 0.25
        PageSettings.Margins.Bottom = 0.25
        PageSettings.Margins.Left = 0.5
        PageSettings.Margins.Right = 0.5
    End Sub

    Private Sub rptGridBlank_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
        eArgs.EOF = Counter >= Rows
        Counter += 1S
    End Sub
End Class
