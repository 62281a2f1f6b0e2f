''' <summary>
''' Writes and lists rows of the ClientHistory table. Add inserts one row holding the current time
''' in en-US "MM/dd/yyyy HH:mm:ss" form between # marks, the text S, the current Windows account
''' name (a single space when that is empty) and the Office setting. When the SQLServer setting is
''' "True", Add first reads Max(Id) through a CADORecordset and uses it plus one as Id: 1 for an
''' empty table, 42 after 41. Otherwise the Id column is left out of the insert. GetList clears the
''' list box and fills it newest first with "UserId - CreateDate - Description" lines from StartDate
''' through 23:59:59 of EndDate. Trimmed user and office filters are added only when they are not
''' empty, and every inserted value passes through DBQuote.
''' </summary>
Public Class CAudit

    Public Sub Add(ByVal S As String)
        Dim SQLQ As String
        Dim User As String = System.Security.Principal.WindowsIdentity.GetCurrent.Name

        If User = "" Then User = " "


        If GetReg("SQLServer", "False") = "True" Then

            SQLQ = "Select Max(Id) from ClientHistory"

            Dim RecData = New CADORecordset

            RecData.Open(SQLQ, DB)

            Dim Id As Long

            If IsDBNull(RecData.Fields(0).Value) Then

                Id = 1

            Else

                Id = RecData.Fields(0).Value + 1

            End If

            RecData.Close()

            SQLQ = "Insert into ClientHistory (Id, CreateDate, Description, UserId, Office_Code) Values (" & Id & ", #" & Now.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#, '" & DBQuote(S) & "', '" & DBQuote(User) & "', '" & DBQuote(GetReg("Office", "")) & "')"

        Else

            SQLQ = "Insert into ClientHistory (CreateDate, Description, UserId, Office_Code) Values (#" & Now.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#, '" & DBQuote(S) & "', '" & DBQuote(User) & "', '" & DBQuote(GetReg("Office", "")) & "')"

        End If

        DC.Execute(SQLQ)

    End Sub


    Public Sub GetList(ByRef LB As ListBox, ByVal StartDate As String, ByVal EndDate As String, Optional ByVal UserId As String = "", Optional ByVal Office As String = "")

        Dim RsAudit As New CADORecordset

        LB.Items.Clear()

        Dim SQLQ As String = "Select UserId, CreateDate, Description from ClientHistory where CreateDate >= #" & DBQuote(StartDate) & "# and CreateDate <= #" & DBQuote(EndDate) & " 23:59:59# "

        If UserId <> "" Then

            SQLQ += "and UserId = '" & DBQuote(UserId.Trim) & "' "

        End If

        If Office <> "" Then

            SQLQ += "and Office_Code = '" & DBQuote(Office.Trim) & "' "

        End If

        SQLQ += " order by CreateDate DESC "

        RsAudit.Open(SQLQ, DB)

        Do While RsAudit.EOF = False

            LB.Items.Add(RsAudit.Fields("UserId").Value & " - " & RsAudit.Fields("CreateDate").Value & " - " & RsAudit.Fields("Description").Value)
            RsAudit.MoveNext()

        Loop

        RsAudit.Close()


    End Sub


End Class
