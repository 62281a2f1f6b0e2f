Partial Class rptSummary
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private LTitle As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LOther As GrapeCity.ActiveReports.SectionReportModel.Label
    Private EnNumber As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private EnName As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private EnOther As GrapeCity.ActiveReports.SectionReportModel.TextBox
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

    Private Function NewTextBox(ByVal Left As Single, ByVal Width As Single) As GrapeCity.ActiveReports.SectionReportModel.TextBox
        NewTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        NewTextBox.Left = Left
        NewTextBox.Top = 0.0!
        NewTextBox.Width = Width
        NewTextBox.Height = 0.2!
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
        Me.LTitle = NewLabel("Exercise Summary", 0.0!, 0.0!, 7.75!, "font-size: 14pt; font-weight: bold; text-align: center")
        Me.LTitle.Height = 0.3!
        Me.LName = NewLabel("Exercise", 0.8!, 0.45!, 3.95!, "font-weight: bold")
        Me.LOther = NewLabel("Common Name", 4.75!, 0.45!, 3.0!, "font-weight: bold")
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.LTitle, NewLabel("No.", 0.0!, 0.45!, 0.8!, "font-weight: bold"), Me.LName, Me.LOther})
        Me.PageHeader1.Height = 0.7!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1: one exercise or protocol
        '
        Me.EnNumber = NewTextBox(0.0!, 0.8!)
        Me.EnName = NewTextBox(0.8!, 3.95!)
        Me.EnOther = NewTextBox(4.75!, 3.0!)
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.EnNumber, Me.EnName, Me.EnOther})
        Me.Detail1.Height = 0.22!
        Me.Detail1.Name = "Detail1"
        '
        'PageFooter1
        '
        Me.LPage = NewLabel("", 0.0!, 0.05!, 7.75!, "text-align: right")
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.LPage})
        Me.PageFooter1.Height = 0.3!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'rptSummary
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
