Partial Class rptClientHistory
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private LTitle As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LCriteria As GrapeCity.ActiveReports.SectionReportModel.Label
    Private EnClientName As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private SubPrograms As GrapeCity.ActiveReports.SectionReportModel.SubReport
    Private LPage As GrapeCity.ActiveReports.SectionReportModel.Label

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
    End Function

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        '
        'PageHeader1
        '
        Me.LTitle = NewLabel("Client History", 0.0!, 0.0!, 7.75!, "font-size: 14pt; font-weight: bold; text-align: center")
        Me.LTitle.Height = 0.3!
        Me.LCriteria = NewLabel("", 0.0!, 0.35!, 7.75!, "text-align: center")
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.LTitle, Me.LCriteria, _
            NewLabel("Date", 0.25!, 0.7!, 1.25!, "font-weight: bold"), NewLabel("Exercise or education topic", 1.5!, 0.7!, 5.25!, "font-weight: bold")})
        Me.PageHeader1.Height = 0.95!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1: one client, then the programs given to the client
        '
        Me.EnClientName = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.EnClientName.Left = 0.0!
        Me.EnClientName.Top = 0.05!
        Me.EnClientName.Width = 7.75!
        Me.EnClientName.Height = 0.22!
        Me.EnClientName.Style = "font-size: 11pt; font-weight: bold"
        Me.SubPrograms = New GrapeCity.ActiveReports.SectionReportModel.SubReport()
        Me.SubPrograms.Name = "SubPrograms"
        Me.SubPrograms.Left = 0.25!
        Me.SubPrograms.Top = 0.3!
        Me.SubPrograms.Width = 7.5!
        Me.SubPrograms.Height = 0.1!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.EnClientName, Me.SubPrograms})
        Me.Detail1.Height = 0.45!
        Me.Detail1.Name = "Detail1"
        '
        'PageFooter1
        '
        Me.LPage = NewLabel("", 0.0!, 0.05!, 7.75!, "text-align: right")
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.LPage})
        Me.PageFooter1.Height = 0.3!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'rptClientHistory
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
