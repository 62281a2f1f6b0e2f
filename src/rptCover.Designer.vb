Partial Class rptCover
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private ImLogo As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private LTitle As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LClientName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LDateName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Lissued As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LIssuer As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LComment As GrapeCity.ActiveReports.SectionReportModel.Label
    Private EnComment As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private LFacility As GrapeCity.ActiveReports.SectionReportModel.TextBox

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Private Function NewLabel(ByVal Name As String, ByVal Text As String, ByVal Top As Single, ByVal Height As Single, ByVal Style As String) As GrapeCity.ActiveReports.SectionReportModel.Label
        NewLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        NewLabel.Name = Name
        NewLabel.Text = Text
        NewLabel.Left = 0.0!
        NewLabel.Top = Top
        NewLabel.Width = 7.75!
        NewLabel.Height = Height
        NewLabel.Style = Style
    End Function

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.ImLogo = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.ImLogo.Name = "ImLogo"
        Me.ImLogo.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImLogo.Left = 1.875!
        Me.ImLogo.Top = 0.5!
        Me.ImLogo.Width = 4.0!
        Me.ImLogo.Height = 2.0!
        Me.LTitle = NewLabel("LTitle", "Home Exercise Program", 3.0!, 0.5!, "font-size: 24pt; font-weight: bold; text-align: center")
        Me.LClientName = NewLabel("LClientName", "", 3.7!, 0.4!, "font-size: 18pt; text-align: center")
        Me.LDateName = NewLabel("LDateName", "Date:", 4.4!, 0.3!, "font-size: 12pt; font-weight: bold; text-align: center")
        Me.LDate = NewLabel("LDate", "", 4.7!, 0.3!, "font-size: 12pt; text-align: center")
        Me.Lissued = NewLabel("Lissued", "Issued By:", 5.2!, 0.3!, "font-size: 12pt; font-weight: bold; text-align: center")
        Me.LIssuer = NewLabel("LIssuer", "", 5.5!, 0.3!, "font-size: 12pt; text-align: center")
        Me.LComment = NewLabel("LComment", "Comments:", 6.1!, 0.3!, "font-size: 12pt; font-weight: bold")
        Me.EnComment = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.EnComment.Name = "EnComment"
        Me.EnComment.Style = "font-size: 12pt"
        Me.EnComment.Left = 0.0!
        Me.EnComment.Top = 6.4!
        Me.EnComment.Width = 7.75!
        Me.EnComment.Height = 2.0!
        Me.LFacility = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.LFacility.Name = "LFacility"
        Me.LFacility.Style = "font-size: 12pt; text-align: center"
        Me.LFacility.Left = 0.0!
        Me.LFacility.Top = 8.8!
        Me.LFacility.Width = 7.75!
        Me.LFacility.Height = 1.0!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.ImLogo, Me.LTitle, Me.LClientName, Me.LDateName, Me.LDate, Me.Lissued, Me.LIssuer, Me.LComment, Me.EnComment, Me.LFacility})
        Me.Detail1.Height = 10.0!
        Me.Detail1.Name = "Detail1"
        '
        'rptCover
        '
        Me.MasterReport = False
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.75!
        Me.Sections.Add(Me.Detail1)
    End Sub
End Class
