Imports GrapeCity.ActiveReports

''' <summary>
''' The audit log: the ClientHistory entries from rptSettings.StartDate to the end of EndDate's day,
''' for rptSettings.UserId when set (a number is a facility, as FmActivity reads it), oldest first.
''' </summary>
Partial Public Class rptActivity

    Public rptSettings As CRptSettings
    Private DsAudit As DataTable
    Private Row As Integer = -1
    Private Page As Short = 1

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub rptActivity_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        ' OleDb uses positional ? markers, so the parameters below must be added in the same
        ' order: start, end, then the optional user or office.
        Dim SQL As String = "Select CreateDate, UserId, Description from ClientHistory where CreateDate >= ? and CreateDate < ?"
        Dim Cmd As OleDb.OleDbCommand
        Dim DA As New OleDb.OleDbDataAdapter
        rptSettings.GetMargins(New System.Drawing.Printing.PrinterSettings(), Me.PageSettings)
        ' When IsNumber accepts UserId, it filters on Office_Code; otherwise it filters on UserId
        ' itself.
        If rptSettings.UserId <> "" Then SQL &= IIf(IsNumber(rptSettings.UserId), " and Office_Code = ?", " and UserId = ?")
        Cmd = New OleDb.OleDbCommand(SQL & " order by CreateDate", DB)
        Cmd.Parameters.Add("?", OleDb.OleDbType.Date).Value = rptSettings.StartDate.Date
        ' The end bound is the day after EndDate's date, used with <. An EndDate of day D at 15:00
        ' becomes midnight starting day D+1, so all of day D is included.
        Cmd.Parameters.Add("?", OleDb.OleDbType.Date).Value = rptSettings.EndDate.Date.AddDays(1)
        If rptSettings.UserId <> "" Then Cmd.Parameters.AddWithValue("?", rptSettings.UserId.Trim)
        DsAudit = New DataTable
        ' If the query fails, the error is logged and DsAudit stays an empty table. FetchData then
        ' ends the report at its first call, and only the headers and footers print.
        Try
            DA.SelectCommand = Cmd
            DA.Fill(DsAudit)
        Catch ex As Exception
            WriteEvent("rptActivity: " & ex.Message)
        End Try
        LCriteria.Text = Format(rptSettings.StartDate, "short date") & " - " & Format(rptSettings.EndDate, "short date") & IIf(rptSettings.UserId <> "", "   " & rptSettings.UserId, "")
    End Sub

    Private Sub rptActivity_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
        ' Row starts at -1, so the first call moves it to 0. Detail1_Format then reads the row
        ' FetchData has just reached.
        Row += 1
        eArgs.EOF = Row >= DsAudit.Rows.Count
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        EnDate.Text = CStr(DsAudit.Rows(Row)("CreateDate"))
        ' DBNull's ToString is an empty string, so a null UserId or Description prints blank.
        EnUser.Text = DsAudit.Rows(Row)("UserId").ToString
        EnDescription.Text = DsAudit.Rows(Row)("Description").ToString
    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format
        ' The page number is set in the footer and Page is advanced afterwards, so the pages read
        ' 1, 2, 3.
        LPage.Text = "Page " & Page
        Page += 1S
    End Sub
End Class
