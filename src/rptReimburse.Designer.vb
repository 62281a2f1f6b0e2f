Partial Class rptReimburse
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private LTitle As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LFacility As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LClientName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LIssuer As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private EnItem As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private EnColor As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private EnQuantity As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private EnAmount As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private Line As GrapeCity.ActiveReports.SectionReportModel.Line
    Private LSignature As GrapeCity.ActiveReports.SectionReportModel.Label

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Private Function NewLabel(ByVal Text As String, ByVal Left As Single, ByVal Top As Single, ByVal Width As Single, ByVal Style As String) As GrapeCity.ActiveReports.SectionReportModel.Label
        NewLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        NewLabel.Text = Text
        NewLabel.Left = Left
        NewLabel.Top = Top
        NewLabel.Width = Width
        NewLabel.Height = 0.22!
        NewLabel.Style = Style
    End Function

    Private Function NewTextBox(ByVal Left As Single, ByVal Width As Single, ByVal Style As String) As GrapeCity.ActiveReports.SectionReportModel.TextBox
        NewTextBox = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        NewTextBox.Left = Left
        NewTextBox.Top = 0.05!
        NewTextBox.Width = Width
        NewTextBox.Height = 0.22!
        NewTextBox.Style = Style
    End Function

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        '
        'PageHeader1
        '
        Me.LTitle = NewLabel("Client Product Order / Reimbursement", 0.0!, 0.0!, 7.75!, "font-size: 14pt; font-weight: bold; text-align: center")
        Me.LTitle.Height = 0.3!
        Me.LFacility = NewLabel("", 0.0!, 0.45!, 4.5!, "font-weight: bold")
        Me.LDate = NewLabel("", 4.75!, 0.45!, 3.0!, "text-align: right")
        Me.LClientName = NewLabel("", 0.0!, 0.7!, 4.5!, "")
        Me.LIssuer = NewLabel("", 0.0!, 0.95!, 4.5!, "")
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.LTitle, Me.LFacility, Me.LDate, Me.LClientName, Me.LIssuer, _
            NewLabel("Item", 0.0!, 1.35!, 3.5!, "font-weight: bold"), NewLabel("Colour", 3.5!, 1.35!, 1.5!, "font-weight: bold"), _
            NewLabel("Quantity", 5.0!, 1.35!, 1.25!, "font-weight: bold; text-align: right"), NewLabel("Amount", 6.25!, 1.35!, 1.5!, "font-weight: bold; text-align: right")})
        Me.PageHeader1.Height = 1.6!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1: one item, or the total after the last
        '
        Me.EnItem = NewTextBox(0.0!, 3.5!, "")
        Me.EnColor = NewTextBox(3.5!, 1.5!, "")
        Me.EnQuantity = NewTextBox(5.0!, 1.25!, "text-align: right")
        Me.EnAmount = NewTextBox(6.25!, 1.5!, "text-align: right")
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line.X1 = 5.0!
        Me.Line.X2 = 7.75!
        Me.Line.Y1 = 0.02!
        Me.Line.Y2 = 0.02!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.EnItem, Me.EnColor, Me.EnQuantity, Me.EnAmount, Me.Line})
        Me.Detail1.Height = 0.3!
        Me.Detail1.Name = "Detail1"
        '
        'PageFooter1
        '
        Me.LSignature = NewLabel("Signature: ______________________________", 0.0!, 0.2!, 5.0!, "")
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.LSignature})
        Me.PageFooter1.Height = 0.5!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'rptReimburse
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
