Imports GrapeCity.ActiveReports

''' <summary>
''' An empty exercise worksheet: rows to write exercise numbers with their sets, repetitions, hold,
''' times a day and notes, for printing a program later by number.
''' </summary>
Partial Public Class rptWorksheet

    Private Const Rows As Short = 22
    Private Const RowHeight As Single = 0.38!
    Private Shared ReadOnly ColHead() As String = {"Exercise No.", "Sets", "Reps", "Hold", "Times/Day", "Notes"}
    ' Left edge of each column, then the right edge of the last.
    Private Shared ReadOnly ColLeft() As Single = {0.0!, 1.2!, 1.9!, 2.6!, 3.3!, 4.2!, 7.75!}
    Private Counter As Short = 0

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub rptWorksheet_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        PageSettings.Margins.Top = 0.25
        PageSettings.Margins.Bottom = 0.25
        PageSettings.Margins.Left = 0.375
        PageSettings.Margins.Right = 0.375
    End Sub

    Private Sub rptWorksheet_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
        eArgs.EOF = Counter >= Rows
        Counter += 1S
    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format
        LFacility.Text = GetReg("FacilityInfo", "")
    End Sub
End Class
