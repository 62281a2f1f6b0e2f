''' <summary>
''' Dialog that collects sender and recipient addresses for emailing an exercise program report and
''' then hands the send to a progress dialog. On load it fills the subject from
''' rptSettings.IssuedBy, the From address from the matching practitioner row, one To address from
''' the client's History rows and a CC address from the registry. The add buttons put a validated
''' typed address into the To, CC or BCC list. Send shows FmProgress modally with this form and
''' rptSettings. Unless that dialog reports cancellation, the form stores the first To address,
''' saves history, writes an audit entry and updates the practitioner's email. CancelFlag is set
''' only by the Cancel button.
''' </summary>
Friend Class FmEmail
    Inherits System.Windows.Forms.Form
	Private LBox As String
	Public CancelFlag As Boolean = False
	Public rptSettings As CRptSettings

    Public Sub ABDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABDelete.Click
        Dim ListBox As ListBox
        ' The target list is taken from the sender's parent's SourceControl, so this one handler
        ' serves whichever list box the menu was opened over.
        ListBox = eventSender.Parent.SourceControl
        ' SelectedIndex is -1 when nothing is selected, and RemoveAt(-1) would throw.
        If ListBox.SelectedIndex < 0 Then
            MsgBox("An email address must be selected before it can be deleted.", , Security.Title)
            Exit Sub
        End If
        ListBox.Items.RemoveAt(ListBox.SelectedIndex)

    End Sub


    Private Sub FmEmail_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim DR As DataRow
        Dim Rd As CADORecordset = New CADORecordset

        EnSubject.Text = "Your Exercise Program from: " & rptSettings.IssuedBy


        DsPractitioner.MoveFirst()
        ' The name is trimmed and its single quotes are doubled, so a name like O'Neil stays
        ' inside the SQL string literal.
        DR = DsPractitioner.Find("Practitioner_Name = '" & Replace(Trim(rptSettings.IssuedBy), "'", "''") & "'")
        If DR Is Nothing Then
            EnFromEmail.Text = ""
        Else
            ' A null Email column shows as an empty box rather than failing the text assignment.
            EnFromEmail.Text = IIf(IsDBNull(DR("Email")), "", DR("Email"))
        End If


        Dim RDsql As String = "Select Email from History where "
        ' Len(Email) > 1 skips blank addresses. Only the first matching row is added, even when
        ' several History rows share the last name.
        RDsql &= "Last_Name = '" & Replace(rptSettings.ClientName, "'", "''") & "' and Len(Email) > 1"
        Rd.Open(RDsql, DB, False)
        If Not Rd.EOF Then
            If Not IsDBNull(Rd.Fields(0).Value) Then
                LBTo.Items.Add(Rd.Fields(0).Value)
            End If
        End If
        Rd.Close()

        If Len(GetReg("CC")) > 0 Then LBCC.Items.Add(GetReg("CC"))


    End Sub

    Private Sub PBBCC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBBCC.Click

        ' To, CC and BCC all follow the same pattern: trim the address, add it, then clear the
        ' entry box only on success.
        If ValidEmail(Me.EnAddress.Text) Then
            LBBCC.Items.Add(Trim(EnAddress.Text))
            EnAddress.Text = ""
        Else
            MsgBox("You must enter a valid email address", , Security.Title)
        End If
    End Sub

    Private Sub PBCC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCC.Click

        If ValidEmail(Me.EnAddress.Text) Then
            LBCC.Items.Add(Trim(EnAddress.Text))
            EnAddress.Text = ""
        Else
            MsgBox("You must enter a valid email address", , Security.Title)
        End If
    End Sub

    Private Sub PBEmail_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBEmail.Click
        Dim FM As FmProgress
        Dim Ssql As String

        If Not ValidEmail(EnFromEmail.Text) Then
            MsgBox("You must enter a valid From Email address.", , Security.Title)
            Exit Sub
        End If

        ' Only the From address is checked here. List entries were already validated when they
        ' were added.
        If LBTo.Items.Count = 0 Then
            MsgBox("You must enter a valid To email address.", , Security.Title)
            Exit Sub
        End If


        If GetReg("MailServer") = "" Then
            If MsgBox("You have not specified a mail server. If you wish to continue the program will attempt to email the program.  Many email services will block the message because a server has not been specified. Do you wish to continue?", MsgBoxStyle.YesNo, Security.Title) = MsgBoxResult.No Then Exit Sub
        End If

        FM = New FmProgress
        FM.rptSettings = rptSettings
        FM.ParentForm = Me
        FM.ShowDialog(Me)
        ' The flag is read before Dispose, because the dialog must not be used after it is
        ' disposed.
        Dim Cancelled As Boolean = FM.CancelFlag
        FM.Dispose()

        If Cancelled Then Exit Sub

        ' Only the first To address is recorded in history.
        rptSettings.Exercises.Email = LBTo.Items.Item(0)
        rptSettings.Exercises.SaveHistory(rptSettings.PrintBlanks)
        Audit.Add("Exercise Program emailed for " & rptSettings.ClientName & ".")

        ' The practitioner row is chosen by Exercises.Practitioner_Name, while the lookup on load
        ' matched the trimmed IssuedBy value.
        Ssql = "Update Practitioner Set Email = '" & Replace(EnFromEmail.Text, "'", "''") & "' where Practitioner_Name = '"
        Ssql &= Replace(rptSettings.Exercises.Practitioner_Name, "'", "''") & "'"
        DC.Execute(Ssql)

        Close()
    End Sub


    Private Sub PBHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBHelp.Click
        Help.ShowHelp(Me, HelpPath, "email_exprogram.htm")
    End Sub

    Private Sub PBSet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBSet.Click
        Dim FM As FmSet = New FmSet
        FM.MailSet = True
        FM.ShowDialog()
        FM.Dispose()
    End Sub

    Private Sub PBCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click
        ' Callers read CancelFlag after the form closes to learn that nothing was sent.
        CancelFlag = True
        Close()
    End Sub

    Private Sub PBTo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBTo.Click

        If ValidEmail(EnAddress.Text) Then
            LBTo.Items.Add(Trim(EnAddress.Text))
            EnAddress.Text = ""
        Else
            MsgBox("You must enter a valid email address", , Security.Title)
        End If
    End Sub

End Class
