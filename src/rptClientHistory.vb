Imports GrapeCity.ActiveReports

''' <summary>
''' The client history report: for each client given a program between rptSettings.StartDate and
''' EndDate (only rptSettings.ClientName when set, only programs issued by rptSettings.IssuedBy when
''' set), the client's name and then, from the sub-report rptSubClientPrograms, each date and the
''' exercises and topics given.
''' </summary>
Partial Public Class rptClientHistory

    Public rptSettings As CRptSettings
    Private Clients As New List(Of String)
    Private ClientName As String
    Private Row As Integer = -1
    Private Page As Short = 1

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub rptClientHistory_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        Dim SQL As String = "Select distinct Last_Name from History where Date >= ? and Date < ?"
        Dim Cmd As OleDb.OleDbCommand
        Dim DA As New OleDb.OleDbDataAdapter
        Dim T As New DataTable
        PageSettings.Margins.Top = 0.5
        PageSettings.Margins.Bottom = 0.5
        PageSettings.Margins.Left = 0.375
        PageSettings.Margins.Right = 0.375
        LCriteria.Text = Format(rptSettings.StartDate, "short date") & " - " & Format(rptSettings.EndDate, "short date") & IIf(Len(rptSettings.IssuedBy) > 0, "   Issued by: " & rptSettings.IssuedBy, "")
        ClientName = rptSettings.ClientName
        If Len(rptSettings.ClientName) > 0 Then
            Clients.Add(rptSettings.ClientName)
            Exit Sub
        End If
        If Len(rptSettings.IssuedBy) > 0 Then SQL &= " and Practitioner_Name = ?"
        Cmd = New OleDb.OleDbCommand(SQL & " order by Last_Name", DB)
        Cmd.Parameters.Add("?", OleDb.OleDbType.Date).Value = rptSettings.StartDate.Date
        Cmd.Parameters.Add("?", OleDb.OleDbType.Date).Value = rptSettings.EndDate.Date.AddDays(1)
        If Len(rptSettings.IssuedBy) > 0 Then Cmd.Parameters.AddWithValue("?", rptSettings.IssuedBy)
        Try
            DA.SelectCommand = Cmd
            DA.Fill(T)
        Catch ex As Exception
            WriteEvent("rptClientHistory: " & ex.Message)
        End Try
        For Each R As DataRow In T.Rows
            If Not IsDBNull(R(0)) Then Clients.Add(R(0))
        Next
    End Sub

    ''' <summary>
    ''' One record per client. The sub-report reads the client from rptSettings.ClientName.
    ''' </summary>
    Private Sub rptClientHistory_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
        Row += 1
        eArgs.EOF = Row >= Clients.Count
        If Not eArgs.EOF Then rptSettings.ClientName = Clients(Row)
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        EnClientName.Text = Clients(Row)
        ' A new sub-report for each client, since it reads its rows once.
        SubPrograms.Report = New rptSubClientPrograms
    End Sub

    Private Sub rptClientHistory_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportEnd
        rptSettings.ClientName = ClientName
    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format
        LPage.Text = "Page " & Page
        Page += 1S
    End Sub
End Class
