' Stand-in for MailBee.NET SMTP: sends the message through System.Net.Mail.SmtpClient.
Imports System.Threading.Tasks

Namespace MailBee
    Public Class [Global]
        Public Shared Property LicenseKey As String
    End Class

    Public Class MailBeeException
        Inherits Exception
        Public Sub New(message As String, Optional inner As Exception = Nothing)
            MyBase.New(message, inner)
        End Sub
    End Class

    Public Enum AuthenticationMethods
        None = 0
    End Enum
End Namespace

Namespace MailBee.DnsMX
    Public Enum DnsAutodetectOptions
        None = 0
    End Enum

    Public Class DnsServerCollection
        Public Sub Clear()
        End Sub

        ''' <summary>Direct MX delivery has no equivalent here: no DNS server is found, so the caller's own message shows.</summary>
        Public Function Autodetect(options As DnsAutodetectOptions) As Boolean
            Return False
        End Function
    End Class
End Namespace

Namespace MailBee.Mime
    Public Class EmailAddress
        Public Property Email As String = ""
        Public Property DisplayName As String = ""
        Public Sub New()
        End Sub
        Public Sub New(email As String, displayName As String)
            Me.Email = email
            Me.DisplayName = displayName
        End Sub
        Public Overrides Function ToString() As String
            Return If(DisplayName = "" OrElse DisplayName = Email, Email, """" & DisplayName & """ <" & Email & ">")
        End Function
    End Class

    Public Class EmailAddressCollection
        Inherits List(Of EmailAddress)
        Public Overrides Function ToString() As String
            Return String.Join(", ", Me)
        End Function
    End Class

    Public Class MailMessage
        Public Property BodyPlainText As String = ""
    End Class
End Namespace

Namespace MailBee.SmtpMail
    Public Class Logger
        Public Sub Clear()
        End Sub
    End Class

    Public Class SmtpServerCollection
        Friend ReadOnly Servers As New List(Of String())
        Public Sub Add(host As String)
            Servers.Add({host, "", ""})
        End Sub
        ''' <summary>
        ''' The methods argument is dropped, and SmtpClient picks its own way to log in with the
        ''' stored user and password, unlike MailBee, where the given methods decide how to
        ''' authenticate.
        ''' </summary>
        Public Sub Add(host As String, user As String, password As String, methods As AuthenticationMethods)
            Servers.Add({host, user, password})
        End Sub
        Public Sub Clear()
            Servers.Clear()
        End Sub
    End Class

    Public Class Smtp
        Public Property From As Mime.EmailAddress
        Public Property [To] As New Mime.EmailAddressCollection
        Public Property Cc As New Mime.EmailAddressCollection
        Public Property Bcc As New Mime.EmailAddressCollection
        Public Property Subject As String = ""
        Public ReadOnly Property Message As New Mime.MailMessage
        Public ReadOnly Property DnsServers As New DnsMX.DnsServerCollection
        Public ReadOnly Property SmtpServers As New SmtpServerCollection
        Public ReadOnly Property Log As New Logger
        Public ReadOnly Property IsConnected As Boolean
        Private ReadOnly attachments As New List(Of String)
        Private refused As New Mime.EmailAddressCollection
        Private sending As Task

        Public Sub AddAttachment(path As String)
            attachments.Add(path)
        End Sub

        ''' <summary>Sends on a background thread and calls the callback when done; EndSend then gives the outcome.</summary>
        Public Function BeginSend(senderEmail As String, recipients As Object, callback As AsyncCallback, state As Object) As IAsyncResult
            ' senderEmail, recipients and state are ignored: the message always goes from From to
            ' To, Cc and Bcc, and the returned task's AsyncState is Nothing, whereas MailBee uses
            ' a non-null sender or recipient list for the envelope and the APM pattern hands state
            ' back in AsyncState.
            sending = Task.Run(AddressOf Send)
            If callback IsNot Nothing Then sending.ContinueWith(Sub(t) callback(t))
            Return sending
        End Function

        Public Function EndSend() As Boolean
            Try
                sending.Wait()
            Catch ex As AggregateException
                Dim inner = ex.InnerException
                If TypeOf inner Is MailBeeException Then Throw inner
                Throw New MailBeeException(inner.Message, inner)
            End Try
            Return True
        End Function

        Public Function GetRefusedRecipients() As Mime.EmailAddressCollection
            Return refused
        End Function

        ''' <summary>
        ''' Empty: each Send opens and closes its own SmtpClient connection inside its Using block,
        ''' so no session is left to close, unlike MailBee, where Disconnect ends an open SMTP
        ''' session.
        ''' </summary>
        Public Sub Disconnect()
        End Sub

        Private Sub Send()
            refused = New Mime.EmailAddressCollection
            If SmtpServers.Servers.Count = 0 Then Throw New MailBeeException("No SMTP server is specified; the message was not sent.")
            Dim srv = SmtpServers.Servers(0), host = srv(0), port = 25
            If host.Contains(":") AndAlso Integer.TryParse(host.Substring(host.LastIndexOf(":") + 1), port) Then host = host.Substring(0, host.LastIndexOf(":"))
            Using msg As New System.Net.Mail.MailMessage, client As New System.Net.Mail.SmtpClient(host, port)
                msg.From = New System.Net.Mail.MailAddress(From.Email, From.DisplayName)
                For Each a In [To]
                    msg.To.Add(New System.Net.Mail.MailAddress(a.Email, a.DisplayName))
                Next
                For Each a In Cc
                    msg.CC.Add(New System.Net.Mail.MailAddress(a.Email, a.DisplayName))
                Next
                For Each a In Bcc
                    msg.Bcc.Add(New System.Net.Mail.MailAddress(a.Email, a.DisplayName))
                Next
                msg.Subject = Subject
                msg.Body = Message.BodyPlainText
                For Each f In attachments
                    msg.Attachments.Add(New System.Net.Mail.Attachment(f))
                Next
                If srv(1) <> "" Then client.Credentials = New System.Net.NetworkCredential(srv(1), srv(2))
                Try
                    client.Send(msg)
                Catch ex As System.Net.Mail.SmtpFailedRecipientsException
                    ' Some recipients refused: the others got the message.
                    If ex.InnerExceptions.Length >= msg.To.Count + msg.CC.Count + msg.Bcc.Count Then Throw New MailBeeException(ex.Message, ex)
                    For Each r In ex.InnerExceptions
                        refused.Add(New Mime.EmailAddress(r.FailedRecipient.Trim("<"c, ">"c), ""))
                    Next
                    ' Mono's SmtpClient stops before sending the data on a refused recipient, so the message goes again to the accepted ones.
                    If Type.GetType("Mono.Runtime") IsNot Nothing Then
                        For Each list In {msg.To, msg.CC, msg.Bcc}
                            For Each a In list.ToList()
                                If refused.Any(Function(r) String.Equals(r.Email, a.Address, StringComparison.OrdinalIgnoreCase)) Then list.Remove(a)
                            Next
                        Next
                        client.Send(msg)
                    End If
                End Try
            End Using
        End Sub
    End Class
End Namespace

Namespace MailBee.Pop3
    ' Imported by the program; nothing from it is used.
    Friend Module Pop3Namespace
    End Module
End Namespace

Namespace MailBee.TextTools
    ' Imported by the program; nothing from it is used.
    Friend Module TextToolsNamespace
    End Module
End Namespace
