Imports GrapeCity.ActiveReports

''' <summary>
''' Subreport that lists one client's programs by date, one row per Detail section, fed row by row
''' from a recordset in FetchData. ReportStart copies the filters from the parent report, the first
''' FetchData builds and opens the query, and ReportEnd closes the recordset.
''' </summary>
Public Class rptSubClientPrograms
    Inherits GrapeCity.ActiveReports.SectionReport

    Private LastName As String
    Private StartDate As Date
    Private EndDate As Date
    Private IssuedBy As String
    ''' <summary>
    ''' Short-date text of the last date printed. It starts unset, so the first row's date always
    ''' differs from it and is printed.
    ''' </summary>
    Private OldDate As String
    ''' <summary>
    ''' Stays Nothing until the first FetchData, which uses that to know it must build and open the
    ''' query.
    ''' </summary>
    Private DsPrograms As CADORecordset
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private EnDate As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private EnProgram As GrapeCity.ActiveReports.SectionReportModel.TextBox

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GrapeCity.ActiveReports.SectionReport))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.EnDate = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.EnProgram = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.EnDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnProgram, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.ColumnSpacing = 0!
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.EnDate, Me.EnProgram})
        Me.Detail.Height = 0.21875!
        Me.Detail.Name = "Detail"
        '
        'EnDate
        '
        Me.EnDate.Border.BottomColor = System.Drawing.Color.Black
        Me.EnDate.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.EnDate.Border.LeftColor = System.Drawing.Color.Black
        Me.EnDate.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.EnDate.Border.RightColor = System.Drawing.Color.Black
        Me.EnDate.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.EnDate.Border.TopColor = System.Drawing.Color.Black
        Me.EnDate.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.EnDate.Height = 0.1875!
        Me.EnDate.Left = 0!
        Me.EnDate.Name = "EnDate"
        Me.EnDate.Style = ""
        Me.EnDate.Text = "EnDate"
        Me.EnDate.Top = 0!
        Me.EnDate.Width = 1.25!
        '
        'EnProgram
        '
        Me.EnProgram.Border.BottomColor = System.Drawing.Color.Black
        Me.EnProgram.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.EnProgram.Border.LeftColor = System.Drawing.Color.Black
        Me.EnProgram.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.EnProgram.Border.RightColor = System.Drawing.Color.Black
        Me.EnProgram.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.EnProgram.Border.TopColor = System.Drawing.Color.Black
        Me.EnProgram.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.EnProgram.Height = 0.1875!
        Me.EnProgram.Left = 1.25!
        Me.EnProgram.Name = "EnProgram"
        Me.EnProgram.Style = ""
        Me.EnProgram.Text = "EnProgram"
        Me.EnProgram.Top = 0!
        Me.EnProgram.Width = 5.25!
        '
        'rptSubClientPrograms
        '
        Me.MasterReport = False
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.Sections.Add(Me.Detail)
        CType(Me.EnDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnProgram, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format
        ' Rows arrive sorted by date, so a date is printed only when it differs from the row
        ' before. Different times on the same day count as one date because the comparison uses
        ' the short-date text.
        If Format$(DsPrograms.Fields(0).Value, "short date") <> OldDate Then
            EnDate.Text = Format$(DsPrograms.Fields(0).Value, "short date")
            ' Storing the formatted text keeps the next comparison in the same short-date form.
            ' Example: rows for day A at 9:00, day A at 14:00 and day B print day A, a blank, then
            ' day B.
            OldDate = EnDate.Text
        Else
            EnDate.Text = ""
        End If
        ' Column 1 holds Exercise_Description for rows from the first select and Description for
        ' rows from the second, because the union takes its columns by position.
        EnProgram.Text = DsPrograms.Fields(1).Value
    End Sub

    Private Sub rptSubClientPrograms_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
        ' The first fetch opens the recordset on its first row. Each later fetch moves to the next
        ' row.
        If DsPrograms Is Nothing Then
            ' Combine select statements to create one unique list of each client's programs
            Dim SqlStmt As String = "Select Date, Exercise_Description from Exercise,History, History_Detail where "
            ' An exercise row matches only when both its code and its counter agree with the
            ' history detail.
            SqlStmt = SqlStmt & "History_Detail.Exercise_Code = Exercise.Exercise_Code And "
            SqlStmt = SqlStmt & "History_Detail.Exercise_Counter = Exercise.Exercise_Counter And "
            SqlStmt = SqlStmt & "History.History_Key = History_Detail.History_Key And Standard_Flag = False And "
            ' The dates are always written as month/day/year in en-US form, whatever the machine's
            ' culture. Doubling single quotes keeps a name like O'Neil inside the string literal.
            SqlStmt = SqlStmt & "Last_Name = '" & Replace(LastName, "'", "''") & "' and Date >= #" & StartDate.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "# and Date <= #"
            ' Adding 11:59:59 PM makes the range include the whole end day.
            SqlStmt = SqlStmt & EndDate.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & " 11:59:59 PM# "
            ' An empty IssuedBy means programs from every practitioner.
            If Len(IssuedBy) > 0 Then SqlStmt = SqlStmt & "and Practitioner_Name = '" & Replace(IssuedBy, "'", "''") & "' "
            ' The second select adds standard-text entries, joined only on the counter and limited
            ' to language code 0. It repeats the client, date-range and practitioner filters so
            ' that both halves cover the same history.
            SqlStmt = SqlStmt & "union all Select Date, Description from "
            SqlStmt = SqlStmt & "Standard_Text, History, History_Detail where History_Detail.Exercise_Counter = "
            SqlStmt = SqlStmt & "Standard_Text.Text_Counter and History.History_Key = History_Detail.History_Key "
            SqlStmt = SqlStmt & "and Standard_Flag = True and Standard_Text.Language_Code = 0 and Last_Name = '" & Replace(LastName, "'", "''")
            SqlStmt = SqlStmt & "' and Date >= #" & StartDate.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "# and Date <= #"
            SqlStmt = SqlStmt & EndDate.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & " 11:59:59 PM# "
            If Len(IssuedBy) > 0 Then SqlStmt = SqlStmt & "and Practitioner_Name = '" & Replace(IssuedBy, "'", "''") & "' "
            ' Sorts the whole union by date, then by text, which the date grouping in
            ' Detail_Format depends on.
            SqlStmt = SqlStmt & "order by 1,2 "
            Try
                DsPrograms = New CADORecordset
                ' The query runs on the connection held in DB. After Open, the recordset sits on
                ' the first row, or at EOF if nothing matched.
                DsPrograms.Open(SqlStmt, DB, False)
            Catch
                Throw
            End Try
        Else
            DsPrograms.MoveNext()
        End If
        ' EOF True tells the engine that no row is left, so an empty result ends the subreport
        ' before any Detail_Format runs.
        If DsPrograms.EOF Then
            eArgs.EOF = True
        Else
            eArgs.EOF = False
        End If
    End Sub

    ''' <summary>
    ''' ReportStart runs before the first FetchData, so the filter fields are filled before the
    ''' query text is built from them.
    ''' </summary>
    Private Sub rptSubClientPrograms_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' The parent report must be an rptClientHistory.
        Dim rptParent As rptClientHistory = ParentReport
        LastName = rptParent.rptSettings.ClientName
        StartDate = rptParent.rptSettings.StartDate
        EndDate = rptParent.rptSettings.EndDate
        IssuedBy = rptParent.rptSettings.IssuedBy
    End Sub

    Private Sub rptSubClientPrograms_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportEnd
        ' Releases the recordset that the first FetchData opened.
        DsPrograms.Close()
    End Sub
End Class
