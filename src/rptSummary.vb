Imports GrapeCity.ActiveReports

''' <summary>
''' The exercise summary (rptSettings.rptType "P": the protocol summary): every exercise or protocol
''' matching the criteria in rptSettings.SQLQ, by name.
''' </summary>
Partial Public Class rptSummary

    Public rptSettings As CRptSettings
    Private DsList As CADORecordset
    ''' <summary>
    ''' Lets the first FetchData use the row the recordset is on right after Open. Every later fetch
    ''' moves to the next row before testing EOF.
    ''' </summary>
    Private Started As Boolean = False
    Private Page As Short = 1

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub rptSummary_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        Dim SQL As String
        PageSettings.Margins.Top = 0.5
        PageSettings.Margins.Bottom = 0.5
        PageSettings.Margins.Left = 0.375
        PageSettings.Margins.Right = 0.375
        ' For protocols, the captions change and the columns become short description and
        ' description. Otherwise they are description and CommonName.
        If rptSettings.rptType = "P" Then
            LTitle.Text = "Protocol Summary"
            LName.Text = "Protocol"
            LOther.Text = "Description"
            SQL = "Select Exercise_Code, Exercise_Counter, Exercise_Short_Description, Exercise_Description from Exercise where Exercise_Code = 'P'"
        Else
            SQL = "Select Exercise_Code, Exercise_Counter, Exercise_Description, CommonName from Exercise where Exercise_Code <> 'P'"
        End If
        If Len(Trim(rptSettings.SQLQ)) > 0 Then SQL &= " and " & rptSettings.SQLQ
        DsList = New CADORecordset
        ' "order by 3" sorts on the third selected column, which is the one EnName prints in both
        ' cases.
        DsList.Open(SQL & " order by 3", DB)
    End Sub

    Private Sub rptSummary_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
        ' The first fetch stays on the first row.
        If Started Then DsList.MoveNext()
        Started = True
        eArgs.EOF = DsList.EOF
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' Only code "U" gets a letter prefix: code "U" with counter 7 prints "U7", and any other
        ' code prints just the counter.
        EnNumber.Text = IIf(DsList.Fields(0).Value = "U", "U", "") & DsList.Fields(1).Value
        EnName.Text = DsList.Fields(2).Value & ""
        EnOther.Text = DsList.Fields(3).Value & ""
    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format
        ' The footer numbers pages itself, incrementing Page on each footer format.
        LPage.Text = "Page " & Page
        Page += 1S
    End Sub

    Private Sub rptSummary_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportEnd
        ' Releases the recordset opened in ReportStart once the report has finished.
        DsList.Close()
    End Sub
End Class
