' Startup wiring and shared helpers for a Windows Forms desktop application. Main allows a second
' copy to start only when an ini setting permits it; otherwise it passes a parenthesised
' command-line payload to the running window through WM_COPYDATA and ends. When it continues, it
' registers an exception handler, two timers and a message filter before running the start form.
' The timer handlers and most helpers share the global DB connection, the DC object and settings
' read through GetReg. Other helpers build SQL fragments, such as module filters, free-text LIKE
' clauses and office lists, clean or tokenize strings, validate input, and run parameterized
' commands through Query and Exec.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.IO

Partial Module MODULE11


    ''' <summary>
    ''' Registered in Main for unhandled UI-thread exceptions. It shows a generic message, then logs
    ''' the message and stack trace through WriteEvent, which swallows its own errors so logging
    ''' cannot throw again from inside this handler.
    ''' </summary>
    Public Sub Application_ThreadException(ByVal sender As Object, ByVal e As System.Threading.ThreadExceptionEventArgs)
        MsgBox("A fatal error has occured in the application. Unable to perform this action. For more details please see the windows application event log. It is recommended that you restart your application.", _
            MsgBoxStyle.OkOnly, Security.Title)
        writeevent("Fatal Error: " & e.Exception.Message & " " & e.Exception.StackTrace)
    End Sub

    ''' <summary>
    ''' Fires every NetworkTimer interval set in Main. It runs the update only when the Exists query
    ''' on Network returns rows. It then stamps CreateDate on this workstation's WSFlag rows,
    ''' matched by the NetworkCode setting with its single quotes doubled.
    ''' </summary>
    Public Sub NetworkTimer_Tick(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Dim DsNetwork As New CADORecordset

        If DsNetwork.Exists("Select CreateDate from Network", DB) Then
            DC.Execute("Update Network Set CreateDate = #" & Now() & "# where WSFlag = True and NetworkCode = '" & Replace(GetReg("NetworkCode", ""), "'", "''") & "'")
        End If
    End Sub

    ''' <summary>
    ''' After a 30-second countdown dialog, a true CancelFlag returns at once and leaves everything
    ''' running; because AutoReset is True, the prompt comes back at the next interval. Otherwise
    ''' this workstation's Network row is deleted while DB is still open, then the connection is
    ''' closed and End stops the process at once.
    ''' </summary>
    Public Sub IdleTimer_Tick(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
        Dim Msg As New FmTimerMsg

        Msg.Msg = Security.Title & " will close in 30 seconds. Data may be lost. Push Cancel to prevent the application from closing."
        Msg.TCount = 30
        Msg.ShowDialog()
        If Msg.CancelFlag Then Exit Sub

        DC.Execute("Delete From Network where NetworkCode = '" & Replace(GetReg("NetworkCode", ""), "'", "''") & "'")
        DB.Close()
        End

    End Sub

    ''' <summary>
    ''' Attached to Application.Idle in Main; it does nothing.
    ''' </summary>
    Public Sub Application_Idle(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub

    Public Sub Main()
        ' Check for application already running
        If System.Diagnostics.Process.GetProcessesByName(System.Diagnostics.Process.GetCurrentProcess.ProcessName).Length > 1 Then
            ' Reached only when another process with the same name is running. With the TSServer
            ' ini key equal to "True", startup continues as normal; any other value hands off to
            ' the running window and ends this process.
            If GetIni("ElteTo", "TSServer", Application.StartupPath & "\ElteTo.ini") <> "True" Then
                Dim hWnd As IntPtr
                Dim CmdLine As String
                Dim hOther As IntPtr
                Dim P As Short
                Dim CD As CopyData
                Dim Msg As String
                ' Looks up a top-level window by exact title; when none exists the handle is zero
                ' and IsWindow rejects it, so nothing is sent.
                hWnd = FindWindow(vbNullString, "Exercise Pro V6")
                CmdLine = Environment.CommandLine.Trim
                Msg = ""
                ' Collects the text between the trailing ")" and the nearest "(" before it by
                ' scanning backwards. For example, a command line ending in "(1234|abc)" gives Msg
                ' "1234|abc".
                If RightStr(CmdLine, 1) = ")" Then
                    P = Len(CmdLine) - 2
                    While Not CmdLine.Substring(P, 1) = "("
                        Msg = CmdLine.Substring(P, 1) & Msg
                        P -= 1
                    End While
                End If
                CD = New CopyData
                If IsWindow(hWnd) Then
                    Dim R
                    R = SetForegroundWindow(hWnd)
                    ' A minimized window is shown again after it is brought to the foreground.
                    If IsIconic(hWnd) Then
                        R = ShowWindow(hWnd, 9)
                    End If

                    If Msg.Length > 0 Then
                        ' The payload has the form handle|text: the part before the first "|"
                        ' becomes the wParam hOther, and the rest is sent. For example, "1234|abc"
                        ' gives hOther 1234 and sends "abc".
                        P = InStr(Msg, "|")
                        hOther = CInt(Msg.Substring(0, P - 1))
                        Msg = Msg.Substring(P)

                        ' The string is copied to unmanaged memory, and cbData counts characters
                        ' times the system character size with no terminator. Freeing right after
                        ' SendMessage works because SendMessage returns only once the receiver has
                        ' handled the message.
                        CD.lpData = System.Runtime.InteropServices.Marshal.StringToHGlobalAuto(Msg)
                        CD.cbData = (Msg.Length) * System.Runtime.InteropServices.Marshal.SystemDefaultCharSize
                        SendMessage(hWnd, WM_COPYDATA, hOther, CD)
                        System.Runtime.InteropServices.Marshal.FreeHGlobal(CD.lpData)
                    End If
                End If
                End
            End If
        End If

        AddHandler Application.ThreadException, AddressOf Application_ThreadException
        ' IdleTimer is created and wired here, but this method sets no Interval and does not start
        ' it.
        IdleTimer = New System.Timers.Timer
        IdleTimer.AutoReset = True
        AddHandler IdleTimer.Elapsed, AddressOf IdleTimer_Tick
        AddHandler Application.Idle, AddressOf Application_Idle
        NetworkTimer = New System.Timers.Timer
        NetworkTimer.AutoReset = True
        AddHandler NetworkTimer.Elapsed, AddressOf NetworkTimer_Tick
        ' System.Timers intervals are in milliseconds, so 14,400,000 ms is four hours.
        NetworkTimer.Interval = 1.44E+07
        NetworkTimer.Start()

        ' The filter is added before Application.Run, so it sees messages from the first form
        ' onward.
        Dim M As New CMsgFilter
        Application.AddMessageFilter(M)

        Application.Run(New FmStart)
    End Sub

    ''' <summary>
    ''' Appends one line, prefixed with the date and time, to AAAErrorLog.txt under DBMPath. Any
    ''' exception is caught and ignored, so callers never see a logging failure.
    ''' </summary>
    Public Sub WriteEvent(ByVal S As String)
        Try
            ' Create an instance of StreamWriter to write to a file.
            Dim sw As StreamWriter = New StreamWriter(DBMPath & "AAAErrorLog.txt", True)
            sw.WriteLine(Date.Now.ToShortDateString() & " " & Date.Now.ToLongTimeString & ": " & S)
            sw.Flush()
            ' Close the StreamWriter.
            sw.Close()
        Catch
        End Try
    End Sub

    Public Function IsWin98ME() As Boolean
        ' Returns True only for OS version 4.10 or 4.90.
        If Environment.OSVersion.Version.Major = 4 And (Environment.OSVersion.Version.Minor = 10 Or Environment.OSVersion.Version.Minor = 90) Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Opens the shared recordsets used as lists. The practitioner filter depends on settings. In
    ''' Matrix mode with an office other than MASTER, only MASTER and this office are listed. In
    ''' Link mode a filter applies only when ManageExists. In every other case code 0 is always
    ''' excluded, and Sample Trainer is excluded unless Security.Demo is set.
    ''' </summary>
    Public Sub PopulateGlobalLists()
        Dim SQL As String
        SQL = "Select Practitioner_Name, Practitioner_Code, Office_Code, PractitionerPassword, "
        SQL = SQL & "PractitionerType, PractitionerLogin, Question, Email from Practitioner "
        If IIf(GetReg("Matrix", "False") = "True", True, False) And GetReg("Office", "MASTER") <> "MASTER" Then
            SQL = SQL & "where Office_Code in ('MASTER', '" & Replace(GetReg("Office", "MASTER"), "'", "''") & "') "
        Else
            If GetReg("Link", "False") = "True" Then
                ' In Link mode without ManageExists there is no WHERE clause, so every
                ' practitioner is listed.
                If ManageExists Then SQL = SQL & "where Practitioner_Code > 1 and DeleteFlag = False "
            Else
                If Security.Demo Then
                    SQL = SQL & "where Practitioner_Code > 0 "
                Else
                    SQL = SQL & "where Practitioner_Name <> 'Sample Trainer' and Practitioner_Code > 0 "
                End If
                If ManageExists Then SQL = SQL & "and Practitioner_Code > 1 and DeleteFlag = False "
            End If
        End If
        SQL = SQL & "order by Practitioner_Name"
        DsPractitioner.Open(SQL, DB)

        ' Each list reads the same ListCode columns filtered by one list number. The language list
        ' is ordered by Code and the others by ListOrder. DsElastic and DsColors both read list
        ' 12.
        SQL = "Select ListCode, Code, LanguageCode, Description, SubList, Default, Conversion, "
        SQL = SQL & "Locked, Other, ListOrder from ListCode where ListCode = 7 order by ListOrder"
        DsTime.Open(SQL, DB)

        SQL = "Select ListCode, Code, LanguageCode, Description, SubList, Default, Conversion, "
        SQL = SQL & "Locked, Other, ListOrder from ListCode where ListCode = 6 order by ListOrder"
        DsWeight.Open(SQL, DB)

        SQL = "Select ListCode, Code, LanguageCode, Description, SubList, Default, Conversion, "
        SQL = SQL & "Locked, Other, ListOrder from ListCode where ListCode = 8 order by ListOrder"
        DsTimes.Open(SQL, DB)

        SQL = "Select ListCode, Code, LanguageCode, Description, SubList, Default, Conversion, "
        SQL = SQL & "Locked, Other, ListOrder from ListCode where ListCode = 11 order by Code"
        DsLanguage.Open(SQL, DB)

        SQL = "Select ListCode, Code, LanguageCode, Description, SubList, Default, Conversion, "
        SQL = SQL & "Locked, Other, ListOrder from ListCode where ListCode = 12 order by ListOrder"
        DsElastic.Open(SQL, DB)

        SQL = "Select ListCode, Code, LanguageCode, Description, SubList, Default, Conversion, "
        SQL = SQL & "Locked, Other, ListOrder from ListCode where ListCode = 9 order by ListOrder"
        DsRep.Open(SQL, DB)

        SQL = "Select ListCode, Code, LanguageCode, Description, SubList, Default, Conversion, "
        SQL = SQL & "Locked, Other, ListOrder from ListCode where ListCode = 10 order by ListOrder"
        DsPrint.Open(SQL, DB)

        ' DISTINCT is needed because the join yields one row per category link, and a muscle can
        ' have several links. When Program is "A", categories 1 and 5 are left out.
        SQL = "SELECT distinct Muscle_Name, Muscles.Muscle_Number FROM MCLink, Muscles, Catagories where MCLink.Muscle_Number = "
        SQL = SQL & "Muscles.Muscle_Number and MCLink.Catagory_Number = Catagories.Catagory_Number "
        If Security.Program = "A" Then SQL = SQL & "and Catagories.Catagory_Number not in (1,5) "
        SQL = SQL & "order by Muscle_Name"
        DsMuscles.Open(SQL, DB)

        SQL = "Select ListCode, Code, LanguageCode, Description, SubList, Default, Conversion, "
        SQL = SQL & "Locked, Other, ListOrder from ListCode where ListCode = 12 order by ListOrder"
        DsColors.Open(SQL, DB)
    End Sub

    ''' <summary>
    ''' Returns "" for DBNull or blank input. Each double quote is removed, or turned into a single
    ''' quote when SQuote is True. Without SQuote, single quotes are also removed and each # becomes
    ''' "Number ", so a"b# gives abNumber. Each search restarts at the edit position; the inserted
    ''' text holds no # or double quote, so the loops end.
    ''' </summary>
    Public Function DeQuote(ByVal O As Object, Optional ByVal SQuote As Boolean = False) As String
        Dim I, J As Short, S As String

        If IsDbNull(O) Then Return ""
        S = O
        If Len(Trim(S)) = 0 Then Return ""

        J = 1
        I = InStr(J, S, Chr(34))

        While I <> 0
            If SQuote Then
                S = Left(S, I - 1) & "'" & Right(S, Len(S) - I)
            Else
                S = Left(S, I - 1) & Right(S, Len(S) - I)
            End If
            I = InStr(I, S, Chr(34))
        End While

        If SQuote = False Then
            J = 1
            I = InStr(J, S, "'")
            While I <> 0
                S = Left(S, I - 1) & Right(S, Len(S) - I)
                I = InStr(I, S, "'")
            End While
            J = 1
            I = InStr(J, S, "#")
            While I <> 0
                S = Left(S, I - 1) & "Number " & Right(S, Len(S) - I)
                I = InStr(I, S, "#")
            End While
        End If
        Return S
    End Function

    ''' <summary>
    ''' Strips every single and double quote instead of escaping them, so O'Brien becomes OBrien.
    ''' </summary>
    Public Function DBQuote(ByVal S As String) As String
        Dim T As String
        T = Replace(S, "'", "")
        T = Replace(T, """", "")
        Return T
    End Function

    ''' <summary>
    ''' Scans T from the first row for a record whose trimmed Column value equals Holder, ignoring
    ''' case; null values never match. It returns 0 when a match is found, leaving the cursor on it,
    ''' and -1 when there are no rows or no match. Error 3021 also gives -1, and any other error
    ''' resumes at the next statement.
    ''' </summary>
    Public Function NewItem(ByRef Holder As String, ByRef T As CADORecordset, ByRef Column As String) As Short
        Dim I As Short
        On Error GoTo L0
        I = 0
        If T.RecordCount = 0 Then
            NewItem = -1
            Exit Function
        End If
        T.MoveFirst()
        ' I = -1 is the found flag that stops the loop before EOF.
        Do Until T.EOF Or I = -1
            If IsDBNull(T.Fields(Column).Value) Then
                T.MoveNext()
            ElseIf Trim(T.Fields(Column).Value).ToUpper <> Holder.ToUpper Then
                T.MoveNext()
            Else
                I = -1
            End If
        Loop
        If T.EOF Then
            NewItem = -1
        Else
            NewItem = 0
        End If
        Exit Function
L0:
        If Err.Number = 3021 Then
            NewItem = -1
            Exit Function
        End If
        Resume Next
    End Function

    ''' <summary>
    ''' Cuts the first comma-separated field off S (ByRef) and returns it trimmed. Flag starts True
    ''' (-1), meaning outside delimiters; each # or ' toggles it and is dropped, and commas inside
    ''' delimiters are kept. For example, S = "'a,b',5" returns "a,b" and leaves S as "5". A
    ''' delimited value starting with NULL returns "", while unquoted NULL returns "NULL".
    ''' </summary>
    Public Function GetToken(ByRef S As String, ByRef Pos As Short) As String
        Dim T As String
        Dim I, J As Short
        J = Len(S)
        If J = 0 Then Return ""
        I = 0
        Dim Flag As Short = -1
        Dim Null As Short = 0
        Dim T2 As String = ""
        Do
            I = I + 1
            T = Mid(S, I, 1)
            If Not Flag And T2 = "NULL" Then Null = -1
            If T = "#" Or T = "'" Then
                If Flag Then
                    Flag = False
                Else
                    Flag = True
                End If
            Else
                If (T = "," And Flag) = False Then T2 = T2 & T
            End If
        Loop Until (T = "," And Flag) Or I = J
        S = Right(S, J - I)
        If Null Then Return "" Else Return Trim(T2)
    End Function

    ''' <summary>
    ''' The suppress setting key is built from the message text itself plus "NoMessage", so each
    ''' distinct message can be turned off on its own.
    ''' </summary>
    Public Sub WarningMessage(ByRef S As String)
        Dim Msg As FmWMsg
        Dim C As String
        C = Space(100)
        If GetReg(S & "NoMessage", "False") = "True" Then Exit Sub
        Msg = New FmWMsg
        Msg.wMsg = S
        Msg.ShowDialog()
    End Sub

    ''' <summary>
    ''' Counts spaces and line feeds plus one, so "a b" gives 2 and "a  b", with two spaces, gives
    ''' 3.
    ''' </summary>
    Public Function WordCount(ByVal S As String) As Short
        Dim I As Short, J As Short
        If S = "" Then Return 0
        If Len(S) < 1 Then Return 0
        J = 1
        For I = 1 To Len(S)
            If Mid(S, I, 1) = " " Or Mid(S, I, 1) = Chr(10) Then J = J + 1
        Next
        Return J
    End Function

    Public Function ValidEmail(ByRef S As String) As Boolean
        Const Pattern As String = "^[a-zA-Z][\w\.-]*[a-zA-Z0-9]@[a-zA-Z0-9][\w\.-]*[a-zA-Z0-9]\.[a-zA-Z][a-zA-Z\.]*[a-zA-Z]$"

        Dim m As Match

        ' Get a match.
        m = Regex.Match(S, Pattern)

        If m.Success Then Return True
        Return False

    End Function

    Public Function StartDoc(ByRef strDoc As String) As Boolean

        'Purpose : Open a supporting file with appropriate program
        'Inputs  : The file to open
        'Outputs : Return True if success, false otherwise

        Dim lngRet As Integer

        'get a desktop window handle
        lngRet = GetDesktopWindow

        ' Use it when calling ShellExecute API to open the file
        lngRet = ShellExecute(lngRet, vbNullString, strDoc, vbNullString, "C:\", SW_SHOWNORMAL)

        'Display error message if returned value less than 32
        'Otherwise success!
        If lngRet <= 32 Then
            ' ShellExecute returns a value above 32 on success. The message text is the same
            ' whatever file was asked for.
            MsgBox("Unable to find the tutorial.", MsgBoxStyle.OkOnly, Security.Title)
            StartDoc = False
        Else
            StartDoc = True
        End If

    End Function

    ''' <summary>
    ''' Builds a quoted, comma-separated office list for an SQL IN clause from three facility menu
    ''' checks. For example, with ABElteTo and ABClinic checked and office X, the result is
    ''' 'MASTER','X'. If nothing is checked, a message is shown and "0" is returned. Otherwise the
    ''' trailing comma is trimmed.
    ''' </summary>
    Public Function GetMatrixOffice() As String
        Dim DsOffice As New CADORecordset
        Dim Facility As Short
        Dim Office As String
        Dim SQL As String

        Office = ""
        If FBase.ABElteTo.Checked Then Office = "'MASTER',"
        If FBase.ABClinic.Checked Then Office = Office & "'" & Replace(GetReg("Office", "MASTER"), "'", "''") & "',"
        If FBase.ABProfessional.Checked Then
            SQL = "Select ParentId from Facility where GarvizaCode = '" & Replace(GetReg("Office", "MASTER"), "'", "''") & "'"
            DsOffice.Open(SQL, DB)
            If Not DsOffice.EOF Then
                ' Walks up the Facility parent chain with one recordset. Each pass adds the
                ' parent's code, then reloads that facility's ParentId, so the loop condition sees
                ' the next level. It stops at a null ParentId or a missing row.
                While Not IsDBNull(DsOffice.Fields(0).Value)
                    Facility = DsOffice.Fields(0).Value
                    SQL = "Select GarvizaCode from Facility where FacilityId = " & CStr(Facility)
                    DsOffice.Open(SQL, DB)
                    If DsOffice.EOF Then Exit While
                    Office = Office & "'" & Replace(CStr(DsOffice.Fields(0).Value), "'", "''") & "',"
                    SQL = "Select ParentId from Facility where FacilityId = " & CStr(Facility)
                    DsOffice.Open(SQL, DB)
                    If DsOffice.EOF Then Exit While
                End While
            End If
        End If
        If Office = "" Then
            MsgBox("You must select at least one search criteria under the Facility Menu setting.", MsgBoxStyle.OkOnly, Security.Title)
            Office = "0"
        Else
            Office = Left(Office, Len(Office) - 1)
        End If
        Return Office
    End Function

    ''' <summary>
    ''' Returns the code of Office's direct parent facility, or "" when there is no parent row or
    ''' the code is null.
    ''' </summary>
    Public Function GetMatrixParent(ByRef Office As String) As String
        Dim DsOffice As New CADORecordset
        Dim Office2 As String
        Dim SQL As String
        SQL = "Select GarvizaCode from Facility where FacilityId = (select ParentId from Facility where GarvizaCode = '" & Replace(Office, "'", "''") & "')"
        DsOffice.Open(SQL, DB)
        If DsOffice.EOF Then Return ""
        If IsDBNull(DsOffice.Fields(0).Value) Then Return ""
        Office2 = DsOffice.Fields(0).Value
        Return Office2
    End Function

    Public Function GetMatrixTop() As String
        Dim DsOffice As New CADORecordset
        Dim Msg, SQL As String

        ' Reads the first facility with no parent; with no such row, reading Fields(0) fails.
        SQL = "Select GarvizaCode from Facility where ParentId is null"
        DsOffice.Open(SQL, DB)
        Msg = DsOffice.Fields(0).Value
        Return Msg
    End Function

    ''' <summary>
    ''' Looks in three places in order: the ini file in DBMPath, then the ini file at ExecutablePath
    ''' with its last 10 characters cut off, then the per-user settings store. An empty ini value
    ''' falls through to the next place, and Def applies only at the last step.
    ''' </summary>
    Public Function GetReg(ByRef Name As String, Optional ByRef Def As String = "") As String
        Dim S As String
        S = GetIni("ElteTo", Name, DBMPath & "ElteTo.ini")
        If S = "" Then
            S = GetIni("ElteTo", Name, Application.ExecutablePath.Substring(0, Application.ExecutablePath.Length - 10) & "ElteTo.ini")
        End If
        If S = "" Then
            S = GetSetting(Security.OldTitle, Security.Section, Name, Def)
        End If
        Return S
    End Function

    Public Function SetReg(ByVal Key As String, ByVal Val As String) As Boolean
        ' Writes only to the settings store, so a value in either ini file still overrides it when
        ' GetReg reads it back.
        SaveSetting(Security.OldTitle, Security.Section, Key, Val)
        Return True
    End Function

    Public Function ModuleSearchCriteria() As String
        Dim I As Short
        Dim S As String

        ' For Program "E", each module from 0 to 25 enabled in Security becomes "ModuleN = True
        ' or", and the trailing " or " (4 characters) is cut off. For example, modules 0 and 3
        ' give "and (Module0 = True or Module3 = True)". With no modules enabled, "and (1 = 0)"
        ' matches nothing, and other programs get "".
        Select Case Security.Program
            Case "E"
                S = "and ("
                For I = 0 To 25
                    If Security.GetModule(I) Then
                        S = S & "Module" & Trim(CStr(I)) & " = True or "
                    End If
                Next
                If S = "and (" Then
                    ModuleSearchCriteria = "and (1 = 0)"
                Else
                    ModuleSearchCriteria = S.Substring(0, Len(S) - 4) & ")"
                End If
            Case Else
                ModuleSearchCriteria = ""
        End Select
    End Function

    Public Function IsNumber(ByVal Value As Object) As Boolean
        ' Only digits and separators are accepted, so "-1", "1e5" and " 1" are all False. With a
        ' comma culture, "1.234,5" is True because only commas are limited to one; with a dot
        ' culture, "1.2.3" is False.
        If Value Is Nothing OrElse IsDBNull(Value) Then Return False
        Dim S As String = CStr(Value)
        If CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator = "," Then
            ' Comma is the decimal separator
            ' we don't allow series of digit/comma/digit
            ' and we require that all characters are digits or comma or dot
            Return Not S Like "*[!0-9.,]*" AndAlso Not S Like "*,*,*" AndAlso Len(S) > 0 AndAlso S <> "," AndAlso S <> "."
        Else
            ' Dot is the decimal separator
            ' we don't allow series of digit/dot/digit
            ' and we require that all characters are digits or dot
            Return Not S Like "*[!0-9.]*" AndAlso Not S Like "*.*.*" AndAlso Len(S) > 0 AndAlso S <> "."
        End If
    End Function

    Public Function ValidateNumberField(ByVal F As String, ByVal Min As Integer, ByVal Max As Integer) As Boolean
        ' CDbl below parses with the current culture, the same one IsNumber checked against.
        If IsNumber(F) = False Then Return False
        ' The value is rounded half to even before the range check: "2.5" becomes 2 and "3.5" becomes 4.
        If Math.Round(CDbl(F)) < Min Then Return False
        If Math.Round(CDbl(F)) > Max Then Return False
        Return True
    End Function

    ''' <summary>
    ''' Turns search text T into a condition on column C. Parentheses and the words and, or and not,
    ''' each followed by a space, pass through unchanged; every other run of text becomes C like
    ''' '%text%' with its quotes doubled. For example, C = Name and T = "bob or ann" give "Name like
    ''' '%bob%' or Name like '%ann%' ".
    ''' </summary>
    Public Function FreeTextSQL(ByVal C As String, ByVal T As String) As String
        Dim I As Short, S As String, U As String

        S = ""
        I = 0
        While I <> T.Length
            If T.Substring(I, 1) = "(" Or T.Substring(I, 1) = ")" Then
                S = S & T.Substring(I, 1)
                I = I + 1
            ElseIf (I + 3 < Len(T) AndAlso (T.Substring(I, 4).ToLower = "and " Or T.Substring(I, 4).ToLower = "not ")) Then
                S = S & T.Substring(I, 3) & " "
                I = I + 3
            ElseIf (I + 2 < Len(T)) AndAlso T.Substring(I, 3).ToLower = "or " Then
                S = S & T.Substring(I, 2) & " "
                I = I + 2
            ElseIf T.Substring(I, 1) = " " Then
                I = I + 1
            Else
                U = ""
                ' A run ends at a parenthesis, at the end of T, or where "or " or "and "/"not "
                ' would start. The length checks come first so the Substring calls stay inside the
                ' string.
                While I <> Len(T) AndAlso T.Substring(I, 1) <> ")" AndAlso T.Substring(I, 1) <> "(" AndAlso ((I + 3) >= Len(T) OrElse T.Substring(I, 3).ToLower <> "or ") AndAlso ((I + 4) >= Len(T) OrElse (T.Substring(I, 4).ToLower <> "and " And T.Substring(I, 4).ToLower <> "not "))
                    U = U & T.Substring(I, 1)
                    I = I + 1
                End While
                If U.Substring(U.Length - 1) = " " Then
                    I = I - 1
                    U = U.Substring(0, U.Length - 1)
                End If
                S = S & C & " like '%" & Replace(U, "'", "''") & "%' "
            End If
        End While
        Return S
    End Function


    ''' <summary>
    ''' Runs SQL on DB with its ? placeholders bound in order to V (converted first in SQL Server
    ''' mode): Query returns the rows, Exec runs a statement.
    ''' </summary>
    Private Function ParamCommand(ByVal SQL As String, ByVal V() As Object) As OleDb.OleDbCommand
        ' SQL Server conversion happens before the command is built. OleDb binds ? placeholders by
        ' position, so the repeated "?" names are not used, and the value types come from each
        ' value.
        If GetReg("SQLServer", "False") = "True" Then SQL = DC.ConvertToSQL(SQL)
        ParamCommand = New OleDb.OleDbCommand(SQL, DB)
        For Each X As Object In V
            ParamCommand.Parameters.AddWithValue("?", X)
        Next
    End Function

    Public Function Query(ByVal SQL As String, ByVal ParamArray V() As Object) As DataTable
        Dim DA As New OleDb.OleDbDataAdapter
        DA.SelectCommand = ParamCommand(SQL, V)
        Query = New DataTable
        ' Fill runs the bound select and puts every returned row into a new DataTable.
        DA.Fill(Query)
    End Function

    Public Sub Exec(ByVal SQL As String, ByVal ParamArray V() As Object)
        ' Runs on DB and discards the count of affected rows.
        ParamCommand(SQL, V).ExecuteNonQuery()
    End Sub
End Module
