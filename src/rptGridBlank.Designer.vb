Partial Class rptGridBlank
    Inherits GrapeCity.ActiveReports.SectionReport

    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private LTitle As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LExercise As GrapeCity.ActiveReports.SectionReportModel.Label
    ' Column rules of a row: one before each Sets/Repetitions/Weight column and one at each end.
    Private VLine(Days * 3 + 1) As GrapeCity.ActiveReports.SectionReportModel.Line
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

    Private Function NewLine(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single) As GrapeCity.ActiveReports.SectionReportModel.Line
        NewLine = New GrapeCity.ActiveReports.SectionReportModel.Line()
        NewLine.X1 = X1
        NewLine.Y1 = Y1
        NewLine.X2 = X2
        NewLine.Y2 = Y2
        NewLine.LineWeight = 1.0!
    End Function

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim I As Short
        Dim X As Single
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        '
        'PageHeader1: title, name line and the column heads
        '
        Me.LTitle = NewLabel("Workout Grid For: ______________________________", 0.0!, 0.0!, 6.0!, "font-size: 12pt; font-weight: bold")
        Me.LExercise = NewLabel("Exercise Name", 0.0!, 0.75!, NameWidth, "font-weight: bold; text-align: center")
        For I = 0 To Days - 1
            X = NameWidth + I * 3 * ColWidth
            NewLabel("Date: ________", X, 0.45!, 3 * ColWidth, "font-size: 8pt; text-align: center")
            NewLabel("Sets", X, 0.75!, ColWidth, "font-size: 7pt; text-align: center")
            NewLabel("Reps", X + ColWidth, 0.75!, ColWidth, "font-size: 7pt; text-align: center")
            NewLabel("Weight", X + 2 * ColWidth, 0.75!, ColWidth, "font-size: 7pt; text-align: center")
        Next I
        Me.PageHeader1.Height = 1.0!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'Detail1: one empty row
        '
        For I = 0 To Days * 3 + 1
            X = IIf(I = 0, 0.0!, NameWidth + (I - 1) * ColWidth)
            Me.VLine(I) = NewLine(X, 0.0!, X, RowHeight)
            Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.VLine(I)})
        Next I
        Me.HLine = NewLine(0.0!, RowHeight, NameWidth + Days * 3 * ColWidth, RowHeight)
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.HLine})
        Me.Detail1.Height = RowHeight
        Me.Detail1.Name = "Detail1"
        '
        'rptGridBlank
        '
        Me.MasterReport = False
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 10.0!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
    End Sub
End Class
