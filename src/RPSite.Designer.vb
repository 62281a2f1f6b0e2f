Partial Class RPSite
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private ImLogo As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private LTitle As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LClientName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LDateName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LPageName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LPage As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Lissued As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LIssuer As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LSignature As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LFacility As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LCopyright As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LWarning As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private ImPic As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private EnExerTitle As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private EnInstructions As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private EnPerform As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Private Function NewLabel(ByVal Name As String, ByVal Text As String, ByVal Left As Single, ByVal Top As Single, ByVal Width As Single, ByVal Style As String) As GrapeCity.ActiveReports.SectionReportModel.Label
        NewLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        NewLabel.Name = Name
        NewLabel.Text = Text
        NewLabel.Left = Left
        NewLabel.Top = Top
        NewLabel.Width = Width
        NewLabel.Height = 0.2!
        NewLabel.Style = Style
    End Function

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim I As Short
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.ImLogo = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.ImLogo.Name = "ImLogo"
        Me.ImLogo.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImLogo.Left = 0.0!
        Me.ImLogo.Top = 0.0!
        Me.ImLogo.Width = 1.938!
        Me.ImLogo.Height = 0.638!
        Me.LTitle = NewLabel("LTitle", "Exercise Site Sheet For:", 1.938!, 0.0!, 4.323!, "font-size: 9.75pt; font-weight: bold; text-align: center")
        Me.LClientName = NewLabel("LClientName", "", 1.938!, 0.2!, 4.323!, "text-align: center")
        Me.LDateName = NewLabel("LDateName", "Date:", 6.261!, 0.0!, 0.5!, "font-size: 9.75pt; font-weight: bold")
        Me.LDate = NewLabel("LDate", "", 6.761!, 0.0!, 0.989!, "")
        Me.LPageName = NewLabel("LPageName", "Page:", 6.261!, 0.2!, 0.5!, "font-size: 9.75pt; font-weight: bold")
        Me.LPage = NewLabel("LPage", "", 6.761!, 0.2!, 0.989!, "")
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.ImLogo, Me.LTitle, Me.LClientName, Me.LDateName, Me.LDate, Me.LPageName, Me.LPage})
        Me.PageHeader1.Height = 0.68!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1: one exercise a page
        '
        Me.EnExerTitle = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.EnExerTitle.Name = "EnExerTitle"
        Me.EnExerTitle.Style = "font-size: 16pt; font-weight: bold; text-align: center"
        Me.EnExerTitle.Left = 0.0!
        Me.EnExerTitle.Top = 0.1!
        Me.EnExerTitle.Width = 7.75!
        Me.EnExerTitle.Height = 0.4!
        Me.ImPic = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.ImPic.Name = "ImPic"
        Me.ImPic.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImPic.Left = 1.375!
        Me.ImPic.Top = 0.6!
        Me.ImPic.Width = 5.0!
        Me.ImPic.Height = 4.5!
        Me.EnInstructions = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.EnInstructions.Name = "EnInstructions"
        Me.EnInstructions.Style = "font-size: 12pt"
        Me.EnInstructions.Left = 0.0!
        Me.EnInstructions.Top = 5.2!
        Me.EnInstructions.Width = 7.75!
        Me.EnInstructions.Height = 1.9!
        Me.EnPerform = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.EnPerform.Name = "EnPerform"
        Me.EnPerform.Style = "font-size: 14pt; font-weight: bold"
        Me.EnPerform.Left = 0.0!
        Me.EnPerform.Top = 7.15!
        Me.EnPerform.Width = 7.75!
        Me.EnPerform.Height = 1.7!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.EnExerTitle, Me.ImPic, Me.EnInstructions, Me.EnPerform})
        Me.Detail1.Height = 8.9!
        Me.Detail1.NewPage = GrapeCity.ActiveReports.SectionReportModel.NewPage.After
        Me.Detail1.Name = "Detail1"
        '
        'PageFooter1
        '
        Me.Lissued = NewLabel("Lissued", "Issued By:", 0.0!, 0.0!, 0.8!, "font-size: 9.75pt; font-weight: bold")
        Me.LIssuer = NewLabel("LIssuer", "", 0.8!, 0.0!, 3.0!, "")
        Me.LSignature = NewLabel("LSignature", "Signature: ___________________________", 3.9!, 0.0!, 3.85!, "")
        Me.LWarning = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.LWarning.Name = "LWarning"
        Me.LWarning.Style = "font-size: 6.75pt; font-weight: bold"
        Me.LWarning.Left = 0.0!
        Me.LWarning.Top = 0.22!
        Me.LWarning.Width = 7.75!
        Me.LWarning.Height = 0.35!
        Me.LFacility = NewLabel("LFacility", "", 0.0!, 0.6!, 3.9!, "font-size: 9.75pt; font-weight: bold")
        Me.LCopyright = NewLabel("LCopyright", "Copyright 1995-2019 ElteTo Systems, Inc.", 3.9!, 0.6!, 3.85!, "font-size: 6.75pt; text-align: right")
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Lissued, Me.LIssuer, Me.LSignature, Me.LWarning, Me.LFacility, Me.LCopyright})
        Me.PageFooter1.Height = 0.85!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'RPSite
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
