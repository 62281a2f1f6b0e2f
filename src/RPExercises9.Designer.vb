Partial Class RPExercises9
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
    ' One picture, title and sets/reps box per column of the row.
    Private ImPic() As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private EnExerTitle() As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private EnPerform() As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private Line As GrapeCity.ActiveReports.SectionReportModel.Line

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
        Me.LTitle = NewLabel("LTitle", "Home Exercise Program For:", 1.938!, 0.0!, 4.323!, "font-size: 9.75pt; font-weight: bold; text-align: center")
        Me.LClientName = NewLabel("LClientName", "", 1.938!, 0.2!, 4.323!, "text-align: center")
        Me.LDateName = NewLabel("LDateName", "Date:", 6.261!, 0.0!, 0.5!, "font-size: 9.75pt; font-weight: bold")
        Me.LDate = NewLabel("LDate", "", 6.761!, 0.0!, 0.989!, "")
        Me.LPageName = NewLabel("LPageName", "Page:", 6.261!, 0.2!, 0.5!, "font-size: 9.75pt; font-weight: bold")
        Me.LPage = NewLabel("LPage", "", 6.761!, 0.2!, 0.989!, "")
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.ImLogo, Me.LTitle, Me.LClientName, Me.LDateName, Me.LDate, Me.LPageName, Me.LPage})
        Me.PageHeader1.Height = 0.68!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1: a row of Cols exercises
        '
        For I = 0 To Cols - 1
            Me.ImPic(I) = New GrapeCity.ActiveReports.SectionReportModel.Picture()
            Me.ImPic(I).Name = "ImPic" & I
            Me.ImPic(I).SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
            Me.ImPic(I).Left = I * ColWidth + 0.05!
            Me.ImPic(I).Top = 0.05!
            Me.ImPic(I).Width = ColWidth - 0.1!
            Me.ImPic(I).Height = PicHeight
            Me.EnExerTitle(I) = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.EnExerTitle(I).Name = "EnExerTitle" & I
            Me.EnExerTitle(I).Style = "font-size: 9pt; font-weight: bold"
            Me.EnExerTitle(I).Left = Me.ImPic(I).Left
            Me.EnExerTitle(I).Top = PicHeight + 0.07!
            Me.EnExerTitle(I).Width = Me.ImPic(I).Width
            Me.EnExerTitle(I).Height = 0.35!
            Me.EnPerform(I) = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.EnPerform(I).Name = "EnPerform" & I
            Me.EnPerform(I).Style = "font-size: 8pt"
            Me.EnPerform(I).Left = Me.ImPic(I).Left
            Me.EnPerform(I).Top = PicHeight + 0.44!
            Me.EnPerform(I).Width = Me.ImPic(I).Width
            Me.EnPerform(I).Height = RowHeight - PicHeight - 0.5!
            Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.ImPic(I), Me.EnExerTitle(I), Me.EnPerform(I)})
        Next I
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.Line.Name = "Line"
        Me.Line.X1 = 0.0!
        Me.Line.X2 = 7.75!
        Me.Line.Y1 = RowHeight - 0.02!
        Me.Line.Y2 = RowHeight - 0.02!
        Me.Line.Left = 0.0!
        Me.Line.Top = RowHeight - 0.02!
        Me.Line.Width = 7.75!
        Me.Line.Height = 0.0!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Line})
        Me.Detail1.Height = RowHeight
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
        'RPExercises9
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
