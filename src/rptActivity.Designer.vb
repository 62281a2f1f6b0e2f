Partial Class rptActivity
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private LTitle As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LCriteria As GrapeCity.ActiveReports.SectionReportModel.Label
    Private EnDate As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private EnUser As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private EnDescription As GrapeCity.ActiveReports.SectionReportModel.TextBox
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

    Private Function NewTextBox(ByVal Left As Single, ByVal Width As Single, ByVal Height As Single) As GrapeCity.ActiveReports.SectionReportModel.TextBox
        NewTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        NewTextBox.Left = Left
        NewTextBox.Top = 0.0!
        NewTextBox.Width = Width
        NewTextBox.Height = Height
        NewTextBox.Style = "font-size: 9pt"
    End Function

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        '
        'PageHeader1
        '
        Me.LTitle = NewLabel("Activity Log", 0.0!, 0.0!, 7.75!, "font-size: 14pt; font-weight: bold; text-align: center")
        Me.LTitle.Height = 0.3!
        Me.LCriteria = NewLabel("", 0.0!, 0.35!, 7.75!, "text-align: center")
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.LTitle, Me.LCriteria, _
            NewLabel("Date", 0.0!, 0.7!, 1.6!, "font-weight: bold"), NewLabel("User", 1.6!, 0.7!, 1.5!, "font-weight: bold"), _
            NewLabel("Activity", 3.1!, 0.7!, 4.65!, "font-weight: bold")})
        Me.PageHeader1.Height = 0.95!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1: one audit entry
        '
        Me.EnDate = NewTextBox(0.0!, 1.6!, 0.2!)
        Me.EnUser = NewTextBox(1.6!, 1.5!, 0.2!)
        Me.EnDescription = NewTextBox(3.1!, 4.65!, 0.4!)
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.EnDate, Me.EnUser, Me.EnDescription})
        Me.Detail1.Height = 0.42!
        Me.Detail1.Name = "Detail1"
        '
        'PageFooter1
        '
        Me.LPage = NewLabel("", 0.0!, 0.05!, 7.75!, "text-align: right")
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.LPage})
        Me.PageFooter1.Height = 0.3!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'rptActivity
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
