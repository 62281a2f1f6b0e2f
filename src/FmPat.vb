' Lets the user pick criteria for the client history report and then preview it or print it. On
' load, the client and staff combos are filled with distinct names from the History table, and the
' date range is set to the last seven days. RBCriteria selects the filter: index 0 means no name
' filter, 1 means client last name, and 2 means staff member. Only the matching combo is enabled.
' View and Print both validate the active criterion and fill a CRptSettings. View passes the
' settings to a modal FmPreview, while Print runs rptClientHistory directly and sends it to the
' printer.
Imports Infragistics.Win.UltraWinEditors

Friend Class FmPat
    Inherits System.Windows.Forms.Form

	
    Private Sub FmPat_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim rec As New CADORecordset
        Dim Text As String

        ' Any error other than numbers 3021 and 91 shows a message and then ends the whole
        ' application.
        On Error GoTo ErrorHandler

        ' Starts in client mode, matching the enabled state that RBCriteria_CheckedChanged gives
        ' index 1.
        RBCriteria.CheckedIndex = 1
        FPatient.Enabled = True
        CMPatient.Enabled = True
        FPractitioner.Enabled = False
        CMPractitioner.Enabled = False

        ' Default range runs from seven days before the current time up to now; both are stored as
        ' editor text.
        EnStart.Text = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -7, Now)
        EnEnd.Text = Now

        Text = "Select distinct Practitioner_Name from History order by Practitioner_Name"
        ' Reuses a single recordset, so it must be closed before it is opened again for the second
        ' query.
        rec.Open(Text, DB, False)
        rec.MoveFirst()
        Do Until rec.EOF
            CMPractitioner.Items.Add(rec.Fields(0).Value)
            rec.MoveNext()
        Loop 

        Text = "Select Distinct Last_Name from History order by Last_Name"
        rec.Close()
        rec.Open(Text, DB, False)
        rec.MoveFirst()
        Do Until rec.EOF
            CMPatient.Items.Add(rec.Fields(0).Value)
            rec.MoveNext()
        Loop 

        rec.Close()

        Exit Sub

ErrorHandler: 
        ' These two error numbers resume at the statement after the failing one, so the form can
        ' still load with an empty list.
        If Err.Number = 3021 Then Resume Next
        If Err.Number = 91 Then Resume Next
        MsgBox("Error in FMPat Load. Error: " & Str(Err.Number), MsgBoxStyle.OKOnly + MsgBoxStyle.Exclamation, Security.Title)
        End
    End Sub

    Private Sub PBCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click
        Me.Close()
    End Sub

    Private Sub PBHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBHelp.Click
        Call Help.ShowHelp(Me, HelpPath, "reports_admin_clienthistory.htm")
    End Sub

    Private Sub PBPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBPrint.Click

        Dim RptSettings As CRptSettings
        Dim rpt As rptClientHistory

        RptSettings = New CRptSettings

        ' In demo mode the method returns before any validation or report work takes place.
        If Security.Demo Then
            MsgBox("Handouts may not be printed while running the demo. Please call " & GetReg("Supplier", "Sample Vendor Ltd.") & " at " & GetReg("SupplierPhone", "1-800-555-0100") & " to order to program.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        ' Only the selected criterion is checked for blank text. The unselected name is forced to
        ' an empty string so leftover combo text is never passed on.
        If RBCriteria.CheckedIndex = 1 Then
            If Len(Trim(CMPatient.Text)) < 1 Then

                Beep()
                MsgBox("You must select a valid client in order to view the report.", MsgBoxStyle.OkOnly, Security.Title)

                Exit Sub
            End If
            RptSettings.ClientName = CMPatient.Text
        Else
            RptSettings.ClientName = ""
        End If
        If RBCriteria.CheckedIndex = 2 Then
            If Len(Trim(CMPractitioner.Text)) < 1 Then

                Beep()
                MsgBox("You must select a valid staff member in order to view the report.", MsgBoxStyle.OkOnly, Security.Title)

                Exit Sub
            End If
            RptSettings.IssuedBy = CMPractitioner.Text
        Else
            RptSettings.IssuedBy = ""
        End If

        RptSettings.StartDate = EnStart.Text
        RptSettings.EndDate = EnEnd.Text


        ' The report is run before printing so that its Document is populated when
        ' PrintExtension.Print receives it.
        rpt = New rptClientHistory
        rpt.rptSettings = RptSettings
        rpt.Run()
        rpt.Document.Name = ""
        GrapeCity.ActiveReports.PrintExtension.Print(rpt.Document, True, False)


        ' The form closes only after a successful print; validation failures leave it open.
        Me.Close()
    End Sub

    Private Sub PBView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBView.Click
        Dim fm As FmPreview
        Dim RptSettings As CRptSettings

        RptSettings = New CRptSettings

        ' Same validation as PBPrint_Click; a blank selection beeps and returns before any
        ' settings reach the preview.
        If RBCriteria.CheckedIndex = 1 Then
            If Len(Trim(CMPatient.Text)) < 1 Then

                Beep()
                MsgBox("You must select a valid client in order to view the report.", MsgBoxStyle.OkOnly, Security.Title)

                Exit Sub
            End If
            RptSettings.ClientName = CMPatient.Text
        Else
            RptSettings.ClientName = ""
        End If
        If RBCriteria.CheckedIndex = 2 Then
            If Len(Trim(CMPractitioner.Text)) < 1 Then

                Beep()
                MsgBox("You must select a valid staff member in order to view the report.", MsgBoxStyle.OkOnly, Security.Title)

                Exit Sub
            End If
            RptSettings.IssuedBy = CMPractitioner.Text
        Else
            RptSettings.IssuedBy = ""
        End If

        fm = New FmPreview

        ' This flag is set here before the settings are handed to FmPreview.
        RptSettings.rptClientHistory = True
        RptSettings.StartDate = EnStart.Text
        RptSettings.EndDate = EnEnd.Text
        fm.RptSettings = RptSettings
        ' The preview is shown modally and disposed once the user closes it.
        fm.ShowDialog(Me)
        fm.Dispose()

    End Sub

    Private Sub RBCriteria_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles RBCriteria.ValueChanged
        ' Index 0 disables both name filters; any index other than 0 or 1 is treated as staff
        ' mode.
        If RBCriteria.CheckedIndex = 0 Then
            FPatient.Enabled = False
            CMPatient.Enabled = False
            FPractitioner.Enabled = False
            CMPractitioner.Enabled = False
        ElseIf RBCriteria.CheckedIndex = 1 Then
            FPatient.Enabled = True
            CMPatient.Enabled = True
            FPractitioner.Enabled = False
            CMPractitioner.Enabled = False
        Else
            FPatient.Enabled = False
            CMPatient.Enabled = False
            FPractitioner.Enabled = True
            CMPractitioner.Enabled = True
        End If
    End Sub
End Class
