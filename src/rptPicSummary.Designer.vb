Partial Class rptPicSummary
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private LTitle As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LPage As GrapeCity.ActiveReports.SectionReportModel.Label
    ' One thumbnail and its number and name per column of the row.
    Private ImPic() As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private EnName() As GrapeCity.ActiveReports.SectionReportModel.TextBox

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Private Function NewLabel(ByVal Top As Single, ByVal Height As Single, ByVal Style As String) As GrapeCity.ActiveReports.SectionReportModel.Label
        NewLabel = New GrapeCity.ActiveReports.SectionReportModel.Label()
        NewLabel.Left = 0.0!
        NewLabel.Top = Top
        NewLabel.Width = 7.75!
        NewLabel.Height = Height
        NewLabel.Style = Style
    End Function

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim I As Short
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.LTitle = NewLabel(0.0!, 0.3!, "font-size: 14pt; font-weight: bold; text-align: center")
        Me.LTitle.Text = "Exercise Summary"
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.LTitle})
        Me.PageHeader1.Height = 0.4!
        Me.PageHeader1.Name = "PageHeader1"
        For I = 0 To Cols - 1
            Me.ImPic(I) = New GrapeCity.ActiveReports.SectionReportModel.Picture()
            Me.ImPic(I).SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
            Me.ImPic(I).Left = I * ColWidth + 0.05!
            Me.ImPic(I).Top = 0.05!
            Me.ImPic(I).Width = ColWidth - 0.1!
            Me.ImPic(I).Height = PicHeight
            Me.EnName(I) = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
            Me.EnName(I).Style = "font-size: " & NameSize & "pt; text-align: center"
            Me.EnName(I).Left = Me.ImPic(I).Left
            Me.EnName(I).Top = PicHeight + 0.07!
            Me.EnName(I).Width = Me.ImPic(I).Width
            Me.EnName(I).Height = 0.35!
            Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.ImPic(I), Me.EnName(I)})
        Next I
        Me.Detail1.Height = PicHeight + 0.45!
        Me.Detail1.Name = "Detail1"
        Me.LPage = NewLabel(0.05!, 0.2!, "text-align: right")
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.LPage})
        Me.PageFooter1.Height = 0.3!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'rptPicSummary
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
