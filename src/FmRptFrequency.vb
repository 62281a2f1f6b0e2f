''' <summary>
''' Lets the user choose a date range and a practitioner, then prints the exercise frequency report
''' directly or opens it in a preview dialog. Load sets the range to the last three months and fills
''' the practitioner list from the distinct names in History, with "&lt;All&gt;" first. Print and
''' view both call Valid first, then copy the dates and the filter into a CRptSettings, where
''' "&lt;All&gt;" becomes an empty IssuedBy. Printing is refused in demo mode, and the form closes
''' after printing. After a preview it closes unless the preview reports a cancel.
''' </summary>
Public Class FmRptFrequency

    Private Sub FmRptFrequency_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both dates drop the time of day, so if today is 15 May, the start becomes 15 February at
        ' midnight.
        EnStart.Value = Date.Now.Date.AddMonths(-3)
        EnEnd.Value = Date.Now.Date

        'fill in practitioners
        CmIssued.Items.Add("<All>")
        Dim RS As New CADORecordset
        Dim SQLStr As String = "Select distinct Practitioner_Name from History "
        ' Outside demo mode the sample practitioner is left out of the list, while in demo mode it
        ' stays.
        If Not Security.Demo Then SQLStr &= "where Practitioner_Name <> 'Sample Trainer' "
        SQLStr &= "order by Practitioner_Name"
        RS.Open(SQLStr, DB, False)
        While Not RS.EOF
            CmIssued.Items.Add(RS.Fields(0).Value)
            RS.MoveNext()
        End While
        RS.Close()
        ' Index 0 is "<All>", added before the query, so something is selected even when History
        ' has no rows.
        CmIssued.SelectedIndex = 0
    End Sub

    Private Function Valid() As Boolean
        'check dates
        If EnEnd.Value <= EnStart.Value Then
            MsgBox("End Date must be after the start date.", , Security.Title)
            Return False
        End If
        Return True
    End Function

    Private Sub PBPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBPrint.Click
        Dim RptSettings As New CRptSettings
        If Security.Demo Then MsgBox("Handouts may not be printed while running the demo. Please call " & GetReg("Supplier", "ElteTo Systems, Inc.") & " at " & GetReg("SupplierPhone", "1-800-555-0100") & " to order to program.", , Security.Title) : Exit Sub
        If Not Valid() Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        RptSettings.StartDate = EnStart.Value
        RptSettings.EndDate = EnEnd.Value
        If CmIssued.SelectedItem = "<All>" Then
            RptSettings.IssuedBy = ""
        Else
            RptSettings.IssuedBy = CmIssued.SelectedItem
        End If
        Dim R As New rptExerciseFrequency
        R.RptSettings = RptSettings
        R.Run()
        R.Document.Name = ""
        GrapeCity.ActiveReports.PrintExtension.Print(R.Document, True, False)
        Cursor.Current = Cursors.Default
        Close()
    End Sub

    Private Sub PBView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBView.Click
        Dim RptSettings As New CRptSettings
        If Not Valid() Then Exit Sub
        Dim FR As New FmPreview
        RptSettings.StartDate = EnStart.Value
        RptSettings.EndDate = EnEnd.Value
        If CmIssued.SelectedItem = "<All>" Then
            RptSettings.IssuedBy = ""
        Else
            RptSettings.IssuedBy = CmIssued.SelectedItem
        End If
        FR.RptSettings = RptSettings
        FR.RptSettings.rptFrequency = True
        FR.ShowDialog(Me)
        ' A cancelled preview keeps this form open so the settings can be changed and the report
        ' tried again, and the preview is disposed in either case.
        If Not FR.CancelFlag Then
            Me.Close()
        End If
        FR.Dispose()
    End Sub

    Private Sub PBCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBCancel.Click
        Close()
    End Sub

    Private Sub PBHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBHelp.Click
        Help.ShowHelp(Me, HelpPath, "Printing_the_Exercise_Frequency_Report.htm")
    End Sub
End Class
