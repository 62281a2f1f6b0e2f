' Shows a progress form while a worker thread builds the exercise report as a PDF and emails it
' over SMTP with MailBee. Load creates the mailer, writes the topics PDF and starts both the
' worker thread (Email) and the animation timer. Email reads the sender, recipients and subject
' from ParentForm through Invoke, attaches the PDFs, picks a server and calls BeginSend.
' SendCallback then reports the outcome and closes the form. rptSettings and ParentForm must be
' set before the form loads, and oMailer is shared by all three stages.
Imports System.Threading

Imports MailBee
Imports MailBee.Global
Imports MailBee.Mime
Imports MailBee.SmtpMail
Imports System.Runtime.InteropServices

Imports GrapeCity.ActiveReports.Export.Pdf
Imports GrapeCity.ActiveReports.Printing
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Export

Friend Class FmProgress
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' In the code shown, only CloseMe writes this flag, resetting it to False as the form closes.
    ''' </summary>
    Public CancelFlag As Boolean = False
    Public rptSettings As CRptSettings
    ''' <summary>
    ''' Email runs off the UI thread, so it reads this form's controls only through ReadText and
    ''' ReadItems.
    ''' </summary>
    Public ParentForm As FmEmail
    ''' <summary>
    ''' Created in Load before the worker starts, then used by Email and later by SendCallback.
    ''' </summary>
    Private oMailer As Smtp

    Private Delegate Sub UpdateUIDelegate(ByVal ctl As Control, ByVal propertyValue As Object)
    Private Delegate Sub CloseMeDelegate()

    Private Sub UpdateControlText(ByVal ctl As Control, ByVal propertyValue As Object)
        ctl.Text = CStr(propertyValue)
    End Sub

    ''' <summary>
    ''' Reached only through Invoke, from the worker's error path and from every branch of
    ''' SendCallback.
    ''' </summary>
    Private Sub CloseMe()
        Me.Cursor = Cursors.Default
        CancelFlag = False
        MyBase.Close()
    End Sub

    Private Function ReadText(ByVal ctl As Control) As String
        ' Invoke blocks the worker until the UI thread returns the control's text.
        Return CStr(ctl.Invoke(New Func(Of String)(Function() ctl.Text)))
    End Function

    Private Function CopyItems(ByVal lb As ListBox) As Object()
        ' An empty list gives an upper bound of -1, which is a zero-length array, so the caller's
        ' loops simply do nothing.
        Dim a(lb.Items.Count - 1) As Object
        lb.Items.CopyTo(a, 0)
        Return a
    End Function

    Private Function ReadItems(ByVal lb As ListBox) As Object()
        ' Runs CopyItems on the UI thread, so the worker gets a snapshot of the items rather than
        ' the live collection.
        Return CType(lb.Invoke(New Func(Of ListBox, Object())(AddressOf CopyItems), lb), Object())
    End Function

    Private Sub Email()
        Dim rpt As GrapeCity.ActiveReports.SectionReport = Nothing
        Dim ExpoF As New GrapeCity.ActiveReports.Export.Pdf.Section.PdfExport
        Dim i As Integer = 0
        Dim fm As FmEmail

        Try
        '   clear all previous settings
        oMailer.DnsServers.Clear()
        oMailer.SmtpServers.Clear()

        fm = ParentForm

        '   display all status messages delegated here from the main function
        '   whatever you write to the status property will appear on the form
        Me.Invoke(New UpdateUIDelegate(AddressOf UpdateControlText), New Object() {Me.LStatus, "Generating Main Exercise Report"})

        '   set the FROM email
        Dim e As EmailAddress
        ' The sender's display name comes from the report settings, not from the form.
        e = New EmailAddress(ReadText(fm.EnFromEmail), rptSettings.IssuedBy)
        oMailer.From = e

        '   set the to email address(s)
        Dim toCol As New EmailAddressCollection()
        Dim toe As EmailAddress
        Dim toItems As Object() = ReadItems(fm.LBTo)
        ' Each list entry is used as both the display name and the address.
        For i = 0 To toItems.Length - 1
            toe = New EmailAddress()
            toe.DisplayName = CStr(toItems(i))
            toe.Email = CStr(toItems(i))
            toCol.Add(toe)
        Next
        oMailer.To = toCol

        '   set the cc email address(s)
        Dim ccCol As New EmailAddressCollection()
        Dim cce As EmailAddress
        Dim ccItems As Object() = ReadItems(fm.LBCC)
        For i = 0 To ccItems.Length - 1
            cce = New EmailAddress()
            cce.DisplayName = CStr(ccItems(i))
            cce.Email = CStr(ccItems(i))
            ccCol.Add(cce)
        Next

        '  check if to CC self
        If GetReg("SendEmail", "False") = "True" Then
            cce = New EmailAddress()
            cce.DisplayName = ReadText(fm.EnFromEmail)
            cce.Email = ReadText(fm.EnFromEmail)
            ccCol.Add(cce)
        End If

        oMailer.Cc = ccCol

        '   set the bcc email address(s)
        Dim bccCol As New EmailAddressCollection()
        Dim bcce As EmailAddress
        Dim bccItems As Object() = ReadItems(fm.LBBCC)
        For i = 0 To bccItems.Length - 1
            bcce = New EmailAddress()
            bcce.DisplayName = CStr(bccItems(i))
            bcce.Email = CStr(bccItems(i))
            bccCol.Add(bcce)
        Next
        oMailer.Bcc = bccCol

        '   fill in the subject
        oMailer.Subject = ReadText(fm.EnSubject)

        '   put in a default message body
        oMailer.Message.BodyPlainText = "See attached PDF file for your Exercise Program."

        '   put in the main file as an attachment
        rptSettings.ExportFlag = True
        If rptSettings.Exercises.HasExercise Then
            rpt = rptSettings.GetReport
        End If

        '   save the reports as pdf
        Me.Invoke(New UpdateUIDelegate(AddressOf UpdateControlText), New Object() {Me.LStatus, "Saving Report as PDF"})

        If rptSettings.Exercises.HasExercise Then
            ' rpt is assigned only under this same HasExercise test, so it is never Nothing here.
            ExpoF.Export(rpt.Document, PicPath & "Exercises.PDF")
            oMailer.AddAttachment(PicPath & "Exercises.PDF")
        End If
        If rptSettings.Exercises.HasTopic Then
            ' EdTopics.PDF was written in Load before this thread started, so it already exists
            ' when HasTopic is true.
            oMailer.AddAttachment(PicPath & "EdTopics.PDF")
        End If

        Me.Invoke(New UpdateUIDelegate(AddressOf UpdateControlText), New Object() {Me.LStatus, "Emailing Main Exercise Report"})
        ' An empty MailServer setting means DNS autodetection is used. Otherwise the stored server
        ' is added, with the stored user and password when EmailAuth is "True".
        If GetReg("MailServer", "") = "" Then
            If Not oMailer.DnsServers.Autodetect(CType(30, MailBee.DnsMX.DnsAutodetectOptions)) Then MsgBox("Unable to specify a server for emailing.", , Security.Title)
        Else
            If GetReg("EmailAuth", "False") = "True" Then
                oMailer.SmtpServers.Add(GetReg("MailServer", ""), GetReg("EmailUser", ""), GetReg("EmailPassword", ""), CType(2047, AuthenticationMethods))
            Else
                oMailer.SmtpServers.Add(GetReg("MailServer", ""))
            End If
        End If

        oMailer.Log.Clear()
        ' BeginSend returns at once and the worker thread ends here; the outcome is handled only
        ' in SendCallback.
        oMailer.BeginSend(Nothing, Nothing, AddressOf SendCallback, Nothing)
        Catch ex As System.Exception
            MessageBox.Show(ex.Message, "Error")
            Me.Invoke(New CloseMeDelegate(AddressOf CloseMe))
        End Try
    End Sub

    Private Sub SendCallback(ByVal result As System.IAsyncResult)
        Try
            oMailer.EndSend()
            ' A nonzero count means a partial delivery: the server accepted at least one recipient
            ' but refused those listed.
            If oMailer.GetRefusedRecipients().Count > 0 Then
                MessageBox.Show("The message was sent successfully to at least one recipient." & vbCrLf & _
                    "However, it could not have been delivered to the following recipients:" & vbCrLf & _
                    oMailer.GetRefusedRecipients().ToString())
            Else
                MessageBox.Show("The message was sent successfully")
            End If

            Me.Invoke(New CloseMeDelegate(AddressOf CloseMe))
        Catch ex As MailBee.MailBeeException
            ' Disconnects before closing so the mailer's connection is not left open after a
            ' failed send.
            If oMailer.IsConnected Then
                oMailer.Disconnect()
            End If
            MessageBox.Show(ex.Message, "Error")
            Me.Invoke(New CloseMeDelegate(AddressOf CloseMe))
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
            If oMailer.IsConnected Then
                oMailer.Disconnect()
            End If
            Me.Invoke(New CloseMeDelegate(AddressOf CloseMe))
        End Try
    End Sub

    Private Sub FmProgress_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        MailBee.Global.LicenseKey = "YOUR-MAILBEE-LICENSE-KEY"
        ' The mailer must exist before the thread starts, because Email uses it at once.
        oMailer = New Smtp()
        ' Topics are exported synchronously here, before Email attaches the file.
        If rptSettings.Exercises.HasTopic Then rptSettings.Exercises.ExportTopics(PicPath & "EdTopics.PDF", False, TX, TX2)
        '   send the email in a background thread
        Dim EmailThread As New Thread(AddressOf Email)
        EmailThread.Start()
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The bar loops. With a Maximum of 100, a tick at 100 resets it to 1 and then adds 1,
        ' giving 2, so it never overflows Maximum.
        If PBar.Value = PBar.Maximum Then PBar.Value = 1
        PBar.Value += 1
        PBar.Update()
        LStatus.Update()
    End Sub

End Class
