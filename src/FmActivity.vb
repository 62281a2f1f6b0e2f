''' <summary>
''' Shows audit activity entries for a date range in a list, and lets the user preview or print an
''' activity report for the same range. On load the range runs from the first day of the current
''' month to now; when either registry flag is set, the user is asked for an id; then the list is
''' filled. Any change to either date refills the list. UserId is read once at load and feeds both
''' the list filter and the report settings.
''' </summary>
Public Class FmActivity
    Inherits System.Windows.Forms.Form
    Public UserId As String = ""
    Private Sub PBCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBCancel.Click
        Me.Close()
    End Sub

    Private Sub FmActivity_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Subtracting (day of month − 1) days gives the first of the month with the current time
        ' of day, e.g. on the 17th it goes back 16 days.
        EnStart.Text = DateAdd(DateInterval.Day, (-DatePart(DateInterval.Day, Now) + 1), Now())
        EnEnd.Text = Now()
        If GetReg("Kindred", "False") = "True" Then
            UserId = InputBox("Please enter the user id or facility number to see.", "User id")
        ElseIf GetReg("Physio", "False") = "True" Then
            UserId = InputBox("Please enter the user id or facility code to see.", "User id")

        End If
        ' Runs after the prompt so the first fill uses the entered UserId.
        EnEndStart_ValueChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub PBPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBPrint.Click
        Dim RptObj As New rptActivity
        Dim RptSettings As New CRptSettings
        RptSettings.StartDate = EnStart.Text
        RptSettings.EndDate = EnEnd.Text
        RptSettings.UserId = UserId
        RptObj.rptSettings = RptSettings
        RptObj.Run()
        RptObj.Document.Name = ""
        GrapeCity.ActiveReports.PrintExtension.Print(RptObj.Document, True, False)
    End Sub

    Private Sub PBView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBView.Click
        Dim RptForm As New FmPreview
        Dim rptSettings As New CRptSettings
        rptSettings.StartDate = EnStart.Text
        rptSettings.EndDate = EnEnd.Text
        rptSettings.UserId = UserId
        rptSettings.rptActivity = True
        RptForm.RptSettings = rptSettings
        RptForm.ShowDialog(Me)
        ' ShowDialog does not dispose the form when it closes, so it is disposed here.
        RptForm.Dispose()
    End Sub

    Private Sub PBHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBHelp.Click
        Help.ShowHelp(Me, HelpPath, "activity_log.htm")
    End Sub

    Private Sub EnEndStart_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnStart.ValueChanged, EnEnd.ValueChanged
        If GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True" Then
            ' A numeric entry goes in the last argument as a facility number; any other entry goes
            ' in the fourth argument as a user id.
            If IsNumber(UserId) Then
                Audit.GetList(LBActivity, EnStart.Text, EnEnd.Text, "", UserId)
            Else
                Audit.GetList(LBActivity, EnStart.Text, EnEnd.Text, UserId, "")
            End If
        Else
            ' Neither flag is set, so the list is not filtered by user or facility.
            Audit.GetList(LBActivity, EnStart.Text, EnEnd.Text, "", "")
        End If

    End Sub
End Class
