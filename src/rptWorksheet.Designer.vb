Partial Class rptWorksheet
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private LTitle As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LFacility As GrapeCity.ActiveReports.SectionReportModel.Label
    Private VLine(ColLeft.Length - 1) As GrapeCity.ActiveReports.SectionReportModel.Line
    Private HLine As GrapeCity.ActiveReports.SectionReportModel.Line

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Private Function NewLabel(ByVal Text As String, ByVal Left As Single, ByVal Top As Single, ByVal Width As Single, ByVal Style As String) As GrapeCity.ActiveReports.SectionReportModel.Label
        NewLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        NewLabel.Text = Text
        NewLabel.Left = Left
        NewLabel.Top = Top
        NewLabel.Width = Width
        NewLabel.Height = 0.2!
        NewLabel.Style = Style
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {NewLabel})
    End Function

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim I As Short
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        '
        'PageHeader1: title, client lines and the column heads
        '
        Me.LTitle = NewLabel("Exercise Worksheet", 0.0!, 0.0!, 7.75!, "font-size: 14pt; font-weight: bold; text-align: center")
        Me.LTitle.Height = 0.3!
        NewLabel("Client: ________________________________", 0.0!, 0.45!, 4.5!, "")
        NewLabel("Date: ________________", 4.75!, 0.45!, 3.0!, "")
        NewLabel("Issued By: _____________________________", 0.0!, 0.75!, 4.5!, "")
        NewLabel("Diagnosis: ______________", 4.75!, 0.75!, 3.0!, "")
        For I = 0 To ColHead.Length - 1
            NewLabel(ColHead(I), ColLeft(I), 1.15!, ColLeft(I + 1) - ColLeft(I), "font-weight: bold; text-align: center")
        Next I
        Me.PageHeader1.Height = 1.4!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1: one empty row
        '
        For I = 0 To ColLeft.Length - 1
            Me.VLine(I) = New GrapeCity.ActiveReports.SectionReportModel.Line()
            Me.VLine(I).X1 = ColLeft(I)
            Me.VLine(I).X2 = ColLeft(I)
            Me.VLine(I).Y1 = 0.0!
            Me.VLine(I).Y2 = RowHeight
            Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.VLine(I)})
        Next I
        Me.HLine = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.HLine.X1 = 0.0!
        Me.HLine.X2 = 7.75!
        Me.HLine.Y1 = RowHeight
        Me.HLine.Y2 = RowHeight
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.HLine})
        Me.Detail1.Height = RowHeight
        Me.Detail1.Name = "Detail1"
        '
        'PageFooter1
        '
        Me.LFacility = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LFacility.Left = 0.0!
        Me.LFacility.Top = 0.05!
        Me.LFacility.Width = 7.75!
        Me.LFacility.Height = 0.2!
        Me.LFacility.Style = "font-size: 9.75pt; font-weight: bold"
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.LFacility})
        Me.PageFooter1.Height = 0.3!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'rptWorksheet
        '
        Me.MasterReport = False
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.75!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
    End Sub
End Class
