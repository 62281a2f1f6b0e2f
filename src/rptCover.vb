Imports GrapeCity.ActiveReports

''' <summary>
''' The cover page of a program: logo, title, client, date, issuer, comment and facility.
''' </summary>
Partial Public Class rptCover

    ''' <summary>
    ''' Every handler in this report reads rptSettings, so the caller must set it before the report
    ''' runs.
    ''' </summary>
    Public rptSettings As CRptSettings
    ''' <summary>
    ''' Makes FetchData give exactly one record: the first call sets EOF to False and then Done to
    ''' True, so the second call ends the report.
    ''' </summary>
    Private Done As Boolean = False

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Scans DsPrint from its first row for the row whose LanguageCode equals
    ''' rptSettings.LanguageCode and whose Code equals Code. It returns that row's Description, or
    ''' Dflt when no row matches, so a label keeps its designed text.
    ''' </summary>
    Private Function GetPrintText(ByVal Code As Short, ByVal Dflt As String) As String
        DsPrint.MoveFirst()
        Do Until DsPrint.EOF OrElse (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = Code)
            DsPrint.MoveNext()
        Loop
        If DsPrint.EOF Then Return Dflt
        Return DsPrint.Fields("Description").Value
    End Function

    Private Sub rptCover_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        ' Margins come from rptSettings, applied through a new PrinterSettings instance.
        rptSettings.GetMargins(New System.Drawing.Printing.PrinterSettings(), Me.PageSettings)
    End Sub

    ''' <summary>
    ''' One record: the cover.
    ''' </summary>
    Private Sub rptCover_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
        eArgs.EOF = Done
        Done = True
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' With LanguageCode 0 the captions keep their designed text. Any other code replaces the
        ' title (text 1), the date caption (3), the issued caption (4) and the comment caption
        ' (22) wherever DsPrint has that text.
        If rptSettings.LanguageCode > 0 Then
            LTitle.Text = GetPrintText(1, LTitle.Text)
            LDateName.Text = GetPrintText(3, LDateName.Text)
            Lissued.Text = GetPrintText(4, Lissued.Text)
            LComment.Text = GetPrintText(22, LComment.Text)
        End If
        ImLogo.Image = rptSettings.GetLogoImage
        LClientName.Text = rptSettings.ClientName
        ' The cover prints today's date, and it is hidden together with its caption when NoDate is
        ' set.
        LDate.Text = Format(Now(), "short date")
        LDate.Visible = Not rptSettings.NoDate
        LDateName.Visible = Not rptSettings.NoDate
        LIssuer.Text = rptSettings.IssuedBy
        ' The issued caption shows only when IssuedBy has text other than spaces. The comment
        ' caption and comment box follow the same rule for Comment.
        Lissued.Visible = Len(Trim(rptSettings.IssuedBy)) > 0
        EnComment.Text = rptSettings.Comment
        LComment.Visible = Len(Trim(rptSettings.Comment)) > 0
        EnComment.Visible = LComment.Visible
        LFacility.Text = GetReg("FacilityInfo", "")
    End Sub
End Class
