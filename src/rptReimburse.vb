Imports GrapeCity.ActiveReports

''' <summary>
''' The client product order / reimbursement form: facility, client and practitioner, then one line
''' per product (RptSettings.Items, Color, Quantity, Amount up to ItemLength) and the total.
''' </summary>
Partial Public Class rptReimburse

    Public rptSettings As CRptSettings
    Private Counter As Short = -1
    Private Total As Double = 0

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub rptReimburse_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        rptSettings.GetMargins(New System.Drawing.Printing.PrinterSettings(), Me.PageSettings)
    End Sub

    ''' <summary>
    ''' Records 0 to ItemLength - 1 are the items; record ItemLength is the total.
    ''' </summary>
    Private Sub rptReimburse_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
        Counter += 1S
        eArgs.EOF = Counter > rptSettings.ItemLength
    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        LFacility.Text = "Facility: " & rptSettings.FacilityName
        LClientName.Text = "Client: " & rptSettings.ClientName
        LIssuer.Text = "Practitioner: " & rptSettings.IssuedBy
        LDate.Text = "Date: " & Format(Now(), "short date")
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        If Counter < rptSettings.ItemLength Then
            EnItem.Text = rptSettings.Items(Counter)
            EnColor.Text = rptSettings.Color(Counter)
            EnQuantity.Text = CStr(rptSettings.Quantity(Counter))
            EnAmount.Text = Format(rptSettings.Amount(Counter), "0.00")
            Total += rptSettings.Amount(Counter)
            Line.Visible = False
        Else
            EnItem.Text = ""
            EnColor.Text = ""
            EnQuantity.Text = "Total"
            EnAmount.Text = Format(Total, "0.00")
            Line.Visible = True
        End If
    End Sub
End Class
