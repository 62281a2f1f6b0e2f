''' <summary>
''' Holds patient and provider details parsed from a pipe-separated message whose first field is
''' HL7, and writes them back out as a four-segment HL7 result message. The constructor fills the
''' private fields and sets Valid only when that marker matches. GenerateMsg reads the same fields,
''' so on an instance whose Valid is False its segments carry empty values.
''' </summary>
Public Class CHL7
    Public ReadOnly Property ClientName As String
        Get
            Return PatientFirstName & " " & PatientLastName
        End Get
    End Property
    Public ReadOnly Property IssuedBy As String
        Get
            Return ProviderFirstName & " " & ProviderLastName
        End Get
    End Property
    Public Valid As Boolean = False
    Private PracticeId As String
    Private PatientId As String
    Private PatientLastName As String
    Private PatientFirstName As String
    Private PatientDOB As String
    Private VisitDate As String
    Private ProviderId As String
    Private ProviderLastName As String
    Private ProviderFirstName As String

    ''' <summary>
    ''' Fields are read by position: parts(1) is the practice, parts(2) the patient id, and so on up
    ''' to parts(9), the provider first name. For example, HL7|P1|42|Doe|Jane|... maps in that
    ''' order.
    ''' </summary>
    Public Sub New(Msg As String)
        Dim parts(100) As String
        parts = Msg.Split("|"c)
        If parts(0) <> "HL7" Then Exit Sub
        PracticeId = parts(1)
        PatientId = parts(2)
        PatientLastName = parts(3)
        PatientFirstName = parts(4)
        PatientDOB = parts(5)
        VisitDate = parts(6)
        ProviderId = parts(7)
        ProviderLastName = parts(8)
        ProviderFirstName = parts(9)
        Valid = True
    End Sub

    Public Sub GenerateMsg(FileName As String)
        Dim Msg As String
        Dim sw As System.IO.StreamWriter = Nothing
        Dim Path As String

        Path = GetReg("SaveHL7Directory", "")
        ' An empty SaveHL7Directory setting (HL7 unticked in Settings) writes no message.
        If Path = "" Then Exit Sub
        ' A trailing backslash is added so that C:\Out becomes C:\Out\NextGenMsg.txt. The file
        ' name is fixed and the writer does not append, so each call replaces the previous
        ' message.
        If Path.Substring(Path.Length - 1) <> "\" Then Path = Path & "\"
        Path = Path & "NextGenMsg.txt"
        ' Write failures are passed on to the caller, and the file is closed either way.
        Try
            sw = New System.IO.StreamWriter(Path, False)
            ' PID|||<Patient ID>||<Last Name>^<First Name>||<Birth Date>
            ' OBR|1|||^Exercise Program|||<Visit Date>|||||||||<provider ID>^<provider last name>^<provider first name>
            ' OBX|1|RP|||<PDF-Generated-File-Name>^^AP^PDF
            Msg = "MSH|^~\&||^" & PracticeId & "|||" & Date.Now.ToString("yyyyMMddHHmmss", System.Globalization.CultureInfo.InvariantCulture) & "||ORU^R01|1|P|2.3|"
            sw.WriteLine(Msg)
            Msg = "PID|||" & PatientId & "||" & PatientLastName & "^" & PatientFirstName & "||" & PatientDOB
            sw.WriteLine(Msg)
            Msg = "OBR|1|||^Exercise Program|||" & VisitDate & "|||||||||" & ProviderId & "^" & ProviderLastName & "^" & ProviderFirstName
            sw.WriteLine(Msg)
            Msg = "OBX|1|RP|||" & FileName & "^^AP^PDF"
            sw.WriteLine(Msg)
            sw.Flush()
            sw.Close()
        Finally
            If sw IsNot Nothing Then sw.Close()
        End Try
    End Sub
End Class
