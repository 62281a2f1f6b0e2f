''' <summary>
''' Loads, checks and stores the program's licence code, which decrypts to a 5-character serial, a
''' 10-digit module number and an expiry date. Init reads the encrypted code from the registry, can
''' convert an older code, checks expiry and validity, and then sets Student, Title and Program. The
''' module number sits in Modules: each bit unlocks a feature and the top three bits give the
''' version. Register, AddModule and Upgrade accept new hex-encoded codes and write them to the
''' registry and two ini files. Crypt and Decrypt apply one character-chained cipher with a fixed
''' key.
''' </summary>
Public NotInheritable Class CSecurity
    Public Section As String
    Public Program As String
    Public Title As String
    Public OldTitle As String
    Public SerialNumber As String = ""
    ''' <summary>
    ''' The value 1/1/1900 means "never expires": every expiry branch is skipped when ExpireDate
    ''' still equals it.
    ''' </summary>
    Public ExpireDate As Date = "1/1/1900"
    Public Student As Boolean = False
    Public Demo As Boolean

    ''' <summary>
    ''' Bit field read by GetModule: bits 0–29 are feature flags and bits 30–32 encode the version.
    ''' </summary>
    Private Modules As ULong
    Private Version As Short

    ''' <summary>
    ''' Key stream shared by Crypt and Decrypt, so changing it makes every stored code unreadable.
    ''' </summary>
    Private Const Key As String = "LICENSE_KEY_PLACEHOLDER"

    ''' <summary>
    ''' Any path that fails a check opens the registration dialog, and the bare End stops the whole
    ''' process unless that dialog registers.
    ''' </summary>
    Public Sub Init(ByVal S As String, ByVal T As String)

        Dim C As String

        Dim Result As String

        Section = S
        Title = T
        OldTitle = T

        ' Stored codes may be wrapped in parentheses, which Decrypt strips.
        Result = Decrypt(GetSetting(Title, Section, "SerialNumber", ""))

        If Result = "" Then
            If Register() Then Exit Sub
            End
        End If

        SerialNumber = GetSerial(Result)
        ' A demo copy flagged by the registry value Format under this exact title gets its older
        ' code rebuilt first, so it is read again afterwards.
        If GetDemo() And GetReg("Format", "False") = "True" And T = "Exercise Expert V6" Then
            UpdateToV6()
            Result = Decrypt(GetSetting(Title, Section, "SerialNumber", ""))
        End If
        ExpireDate = GetExpireDate(Result)
        If ExpireDate <> "1/1/1900" And Now > ExpireDate Then
            MsgBox("This demonstration copy of " & Title & " expired on " & Format(ExpireDate, "short date") & ". Contact " & GetReg("Supplier", "ElteTo Systems, Inc.") & " at " & GetReg("SupplierPhone", "(800)555-0199") & " to order.", MsgBoxStyle.OkOnly, Title)
            If Register() Then Exit Sub
            End
        ElseIf ExpireDate <> "1/1/1900" And Now <= ExpireDate Then
            MsgBox("This demonstration copy of " & Title & " will expire on " & Format(ExpireDate, "short date") & ". Contact " & GetReg("Supplier", "ElteTo Systems, Inc.") & " at " & GetReg("SupplierPhone", "(800)555-0199") & " to order.", MsgBoxStyle.OkOnly, Title)
        End If
        Modules = GetModules(Result)
        Version = GetVersion()
        ' The module bits and version must be set before VerifyCode, because it checks Version and
        ' not the text alone.
        If Not VerifyCode(Result) Then
            MsgBox("This demonstration copy of " & Title & " does not have a valid registration code. Please enter the correct code or contact " & GetReg("Supplier", "ElteTo Systems, Inc.") & " at " & GetReg("SupplierPhone", "(800)555-0199") & " to order.", MsgBoxStyle.OkOnly, Title)
            If Register() Then Exit Sub
            End
        End If
        Demo = GetDemo()
        If Demo Then
            ' For a demo copy, a serial found in the ini file replaces the registry code, and
            ' every check above runs again on that new code.
            C = GetIni("ElteTo", "SerialNumber", GetReg("DBMPath", "d:\project\v6\") & "ElteTo.ini")
            If Len(Trim(C)) > 0 Then
                SetReg("SerialNumber", C)
            End If

            Result = Decrypt(GetSetting(Title, Section, "SerialNumber", ""))

            SerialNumber = GetSerial(Result)
            If GetDemo() And GetReg("Format", "False") = "True" And T = "Exercise Expert V6" Then
                UpdateToV6()
                Result = Decrypt(GetSetting(Title, Section, "SerialNumber", ""))
            End If
            ExpireDate = GetExpireDate(Result)
            If ExpireDate <> "1/1/1900" And Now > ExpireDate Then
                MsgBox("This demonstration copy of " & Title & " expired on " & Format(ExpireDate, "short date") & ". Contact " & GetReg("Supplier", "ElteTo Systems, Inc.") & " at " & GetReg("SupplierPhone", "(800)555-0199") & " to order.", MsgBoxStyle.OkOnly, Title)
                If Register() Then Exit Sub
                End
            ElseIf ExpireDate <> "1/1/1900" And Now <= ExpireDate Then
                MsgBox("This demonstration copy of " & Title & " will expire on " & Format(ExpireDate, "short date") & ". Contact " & GetReg("Supplier", "ElteTo Systems, Inc.") & " at " & GetReg("SupplierPhone", "(800)555-0199") & " to order.", MsgBoxStyle.OkOnly, Title)
            End If
            Modules = GetModules(Result)
            Version = GetVersion()
            If Not VerifyCode(Result) Then
                MsgBox("This demonstration copy of " & Title & " does not have a valid registration code. Please enter the correct code or contact " & GetReg("Supplier", "ElteTo Systems, Inc.") & " at " & GetReg("SupplierPhone", "(800)555-0199") & " to order.", MsgBoxStyle.OkOnly, Title)
                If Register() Then Exit Sub
                End
            End If
            Demo = GetDemo()
        End If

        ' These run last so they read the final SerialNumber and Modules; from here on Title holds
        ' the licensed name and OldTitle keeps the caller's title.
        Student = GetStudent()
        Title = GetTitle()
        Program = GetProgram()

    End Sub

    ''' <summary>
    ''' Bit 23 of the module field marks a student licence.
    ''' </summary>
    Private Function GetStudent() As Boolean
        GetStudent = GetModule(23)
    End Function

    ''' <summary>
    ''' Rebuilds an older-format code in the current layout: same serial, re-packed module bits,
    ''' version 6 and the current ExpireDate.
    ''' </summary>
    Private Sub UpdateToV6()

        Dim M As String
        Dim L As Integer
        Dim C As String
        Dim R As String
        Dim P As String
        Dim S As String

        Dim Result As String

        ' Tries the newer older-version registry section first and falls back to the oldest one.
        Result = GetSetting("Exercise Expert V5", "ExerciseExpert", "SerialNumber", "")

        If Result = "" Then
            Result = GetSetting("Exercise Expert", "ExerciseExpert", "SerialNumber", "")
        End If

        P = Decrypt(Result)

        If P = "" Then Exit Sub

        S = P.Substring(0, 5)

        R = ""

        ' The older layout keeps a 9-digit module number after the serial; only its low 26 bits
        ' are copied, most significant first.
        M = Val(Mid(P, 6, 9))
        For L = 0 To 25
            If GetMod(M, L) = True Then
                R = "1" & R
            Else
                R = "0" & R
            End If
        Next L

        ' This gives 33 bits: bits 26–29 are cleared, and bits 32–30 become 1,0,1, which
        ' GetVersion reads as 5 + 1 = 6.
        R = "0000" & R
        R = "101" & R

        ' The layout is a 5-char serial, then the module number padded to 10 digits, then the
        ' expiry as an OLE Automation date.
        C = S & RightStr("00000000000" & CStr(BinDec(R)), 10) & CStr(ExpireDate.ToOADate)

        SetReg("SerialNumber", "(" & Crypt(C) & ")")
        SetIni("ElteTo", "SerialNumber", GetReg("DBMPath", "d:\project\v4net\") & "ElteTo.ini", "(" & Crypt(C) & ")")
        SetIni("ElteTo", "SerialNumber", Application.StartupPath & "\ElteTo.ini", "(" & Crypt(C) & ")")
        SerialNumber = S
        SetReg("Format", "False")

    End Sub

    ''' <summary>
    ''' Shows the serial-entry form modally; the result is whatever that form reports in its
    ''' Register field.
    ''' </summary>
    Public Function Register() As Boolean
        Dim F As New FmSerial
        F.ShowDialog()
        Register = F.Register
    End Function

    ''' <summary>
    ''' Takes a hex-encoded code as entered by the user. A code shorter than 15 characters can't
    ''' hold the serial and module fields, so it is refused.
    ''' </summary>
    Public Function Register(ByVal S As String) As Boolean

        Dim Result As String

        Result = Decrypt(HexBin(S))
        If Result = "" Or Len(Result) < 15 Then
            Register = False
            Exit Function
        End If

        ' The copy's fields are kept and put back on each refusal, so a refused code changes nothing.
        Dim OldSerial As String = SerialNumber, OldExpire As Date = ExpireDate, OldModules As ULong = Modules, OldVersion As Short = Version
        SerialNumber = GetSerial(Result)
        ExpireDate = GetExpireDate(Result)
        If ExpireDate = Date.MinValue Then
            SerialNumber = OldSerial : ExpireDate = OldExpire
            Register = False
            Exit Function
        ElseIf ExpireDate <> "1/1/1900" And Now > ExpireDate Then
            MsgBox("This demonstration copy of " & Title & " expired on " & Format(ExpireDate, "short date") & ". Contact " & GetReg("Supplier", "ElteTo Systems, Inc.") & " at " & GetReg("SupplierPhone", "(800)555-0199") & " to order.", MsgBoxStyle.OkOnly, Title)
            SerialNumber = OldSerial : ExpireDate = OldExpire
            Register = False
            Exit Function
        ElseIf ExpireDate <> "1/1/1900" And Now <= ExpireDate Then
            MsgBox("This demonstration copy of " & Title & " will expire on " & Format(ExpireDate, "short date") & ". Contact " & GetReg("Supplier", "ElteTo Systems, Inc.") & " at " & GetReg("SupplierPhone", "(800)555-0199") & " to order.", MsgBoxStyle.OkOnly, Title)
        End If

        Modules = GetModules(Result)
        Version = GetVersion()
        If Not VerifyCode(Result) Then
            SerialNumber = OldSerial : ExpireDate = OldExpire : Modules = OldModules : Version = OldVersion
            Register = False
            Exit Function
        End If

        Demo = GetDemo()
        Title = GetTitle()
        Program = GetProgram()
        ' The ciphertext, not the plaintext, is stored in parentheses so that Decrypt recognises
        ' and strips the wrapper.
        SetReg("SerialNumber", "(" & HexBin(S) & ")")
        SetIni("ElteTo", "SerialNumber", GetReg("DBMPath", "d:\project\v6\") & "ElteTo.ini", "(" & HexBin(S) & ")")
        SetIni("ElteTo", "SerialNumber", Application.StartupPath & "\ElteTo.ini", "(" & HexBin(S) & ")")
        Register = True

    End Function

    ''' <summary>
    ''' A code passes only if its serial has 5 characters, everything after the serial is numeric,
    ''' the version bits give 6, the date parses and is either the no-expiry value or not before
    ''' 1/1/2013, and the serial is not one of two refused values.
    ''' </summary>
    Private Function VerifyCode(ByVal Result As String) As Boolean
        If Len(SerialNumber) <> 5 Then
            VerifyCode = False
        ElseIf Not IsNumber(Right(Result, Len(Result) - 5)) Then
            VerifyCode = False
        ElseIf Version <> 6 Then
            VerifyCode = False
        ElseIf GetExpireDate(Result) = Date.MinValue Then
            VerifyCode = False
        ElseIf GetExpireDate(Result) <> "1/1/1900" And GetExpireDate(Result) < "1/1/2013" Then
            VerifyCode = False
        ElseIf SerialNumber.ToUpper = "BBAHE" Or SerialNumber.ToUpper = "BAAS2" Then
            VerifyCode = False
        Else
            VerifyCode = True
        End If
    End Function

    ''' <summary>
    ''' Masks bit M and divides by its weight, giving 1 or 0. For example, Modules = 10 (binary
    ''' 1010) gives GetModule(1) = True and GetModule(2) = False.
    ''' </summary>
    Public Function GetModule(ByVal M As Short) As Boolean
        Dim R As ULong
        R = Modules And 2 ^ M
        R = R / (2 ^ M)
        GetModule = R
    End Function

    ''' <summary>
    ''' Reads a string of 0/1 characters as binary, with the rightmost character worth 1. For
    ''' example, "101" gives 4 + 0 + 1 = 5.
    ''' </summary>
    Private Function BinDec(ByRef BinStr As String) As ULong
        Dim DecVal As Long = 0
        Dim CurVal As Short
        For CurVal = Len(BinStr) To 1 Step -1
            DecVal = DecVal + (Val(Mid$(BinStr, CurVal, 1)) * 2 ^ (Len(BinStr) - CurVal))
        Next CurVal
        BinDec = DecVal
    End Function

    Private Function GetSerial(ByRef S As String) As String
        GetSerial = Left(S, 5)
    End Function

    ''' <summary>
    ''' Everything after character 15 is read as an OLE Automation date. A non-numeric tail gives
    ''' Date.MinValue, which callers treat as an invalid code.
    ''' </summary>
    Private Function GetExpireDate(ByVal S As String) As Date
        If Not IsNumber(Right(S, Len(S) - 15)) Then
            GetExpireDate = Nothing
        Else
            GetExpireDate = Date.FromOADate(CDbl(Right(S, Len(S) - 15)))
        End If
    End Function

    ''' <summary>
    ''' Serials starting with 60A0, or equal to AAAAA, are demo copies.
    ''' </summary>
    Private Function GetDemo() As Boolean
        If Left(SerialNumber, 4) = "60A0" Or SerialNumber = "AAAAA" Then
            GetDemo = True
        Else
            GetDemo = False
        End If
    End Function

    ''' <summary>
    ''' Three fixed serials get fixed titles. Otherwise the student bit is tested first, then bits
    ''' 20, 0 and 1, and 19, in that priority. Bits 13 and 14 only matter when 0 and 1 are also set,
    ''' and with no match the title is empty.
    ''' </summary>
    Private Function GetTitle() As String
        If SerialNumber = "60A04" Then
            GetTitle = "Thera-Band® Exercise Software V6"
        ElseIf SerialNumber = "60A03" Then
            GetTitle = "Exercise Expert - Thera-Band® Collection V6"
        ElseIf SerialNumber = "60A02" Then
            GetTitle = "MET Sample Copy V6"
        ElseIf GetModule(23) Then
            If GetModule(20) = True Then
                GetTitle = "Exercise Pro - Active Care Student Edition V6"
            ElseIf GetModule(0) = True And GetModule(1) = True Then
                GetTitle = "Exercise Expert - Student Edition V6"
            ElseIf GetModule(19) = True Then
                GetTitle = "Exercise Pro - Student Edition V6"
            Else
                GetTitle = ""
            End If
        ElseIf GetModule(20) Then
            GetTitle = "Exercise Pro - Active Care V6"
        ElseIf GetModule(0) And GetModule(1) And GetModule(13) And GetModule(14) Then
            GetTitle = "Total PT Fitness Exercise"
        ElseIf GetModule(0) And GetModule(1) Then
            GetTitle = "Exercise Expert V6"
        ElseIf GetModule(19) = True Then
            GetTitle = "Exercise Pro V6"
        Else
            GetTitle = ""
        End If
    End Function

    ''' <summary>
    ''' Follows the same priority as GetTitle but without the student branch, returning a one-letter
    ''' program code.
    ''' </summary>
    Private Function GetProgram() As String
        If SerialNumber = "60A04" Then
            GetProgram = "B"
        ElseIf SerialNumber = "60A03" Then
            GetProgram = "T"
        ElseIf SerialNumber = "60A02" Then
            GetProgram = "M"
        ElseIf GetModule(20) = True Then
            GetProgram = "A"
        ElseIf GetModule(0) = True And GetModule(1) = True Then
            GetProgram = "E"
        ElseIf GetModule(19) = True Then
            GetProgram = "P"
        Else
            GetProgram = ""
        End If
    End Function

    ''' <summary>
    ''' Characters 6–15 hold the module number as decimal digits.
    ''' </summary>
    Private Function GetModules(ByVal S As String) As String
        GetModules = Mid(S, 6, 10)
    End Function

    ''' <summary>
    ''' Bits 32, 31 and 30 form a 3-bit number, and the version is that number plus one. For
    ''' example, 1,0,1 gives 5 + 1 = 6.
    ''' </summary>
    Private Function GetVersion() As Short
        Dim V As String
        V = IIf(GetModule(32) = True, "1", "0")
        V = V + IIf(GetModule(31) = True, "1", "0")
        V = V + IIf(GetModule(30) = True, "1", "0")
        GetVersion = CShort(BinDec(V) + 1)
    End Function

    Public Function DecryptPassword(ByVal S As String) As String
        DecryptPassword = Decrypt(S)
    End Function

    Public Function CryptPassword(ByVal S As String) As String
        CryptPassword = Crypt(S)
    End Function

    ''' <summary>
    ''' Any runtime error yields "", which callers treat as "no code".
    ''' </summary>
    Private Function Decrypt(ByVal S As String) As String
        Dim A As Short
        Dim N As Short
        Dim A1(255) As Short
        Dim K As Short
        Dim Temp As Short
        Dim j As Short
        Dim i As Short
        Dim CompressMsg As String = ""
        Dim NewS As String

        On Error GoTo L0
        If S = "" Then
            Return ""
        End If

        If Left(S, 1) = "(" And Right(S, 1) = ")" Then
            NewS = Mid(S, 2, Len(S) - 2)
        Else
            NewS = S
        End If

        ' Each output character is the input XOR the cycled key character XOR the previous
        ' plaintext character, starting from 29, XOR a position term. Crypt uses the same chain,
        ' so the two functions invert each other.
        Temp = 29
        j = 1
        K = Len(Key)
        For N = 1 To K
            A1(N) = Asc(Mid(Key, N, 1))
        Next N
        For i = 1 To Len(NewS)
            A = Asc(Mid(NewS, i, 1))
            ' Division comes before Mod, and CLng then rounds. For example, i = 3 gives 0.43,
            ' which rounds to 0, and i = 10 gives 1.43, which rounds to 1.
            Temp = A Xor A1(j) Xor Temp Xor CLng(i / 7 Mod 255)
            CompressMsg = CompressMsg + Chr(Temp)
            j = j + 1
            If j > K Then j = 1
        Next i
        Decrypt = CompressMsg

        Exit Function
L0:
        Decrypt = ""
    End Function

    Private Function Crypt(ByRef PlainText As String) As String
        Dim A As Short
        Dim N As Short
        Dim A1(255) As Short
        Dim K As Short
        Dim Temp As Short
        Dim j As Short
        Dim i As Short
        Dim CompressMsg As String = ""
        Dim NewS As String = PlainText

        Temp = 29
        j = 1
        K = Len(Key)
        For N = 1 To K
            A1(N) = Asc(Mid(Key, N, 1))
        Next N
        For i = 1 To Len(NewS)
            A = Asc(Mid(NewS, i, 1))
            Temp = A Xor A1(j) Xor Temp Xor CLng(i / 7 Mod 255)
            CompressMsg = CompressMsg + Chr(Temp)
            ' The chain uses the plaintext character, matching Decrypt, where Temp already is the
            ' plaintext.
            Temp = A
            j = j + 1
            If j > K Then j = 1
        Next i
        Crypt = CompressMsg

    End Function
    ''' <summary>
    ''' Reads a dash-separated hex network code: the serial, then "Z", then a number that is
    ''' returned. A plaintext of ABCDEZ12 with serial ABCDE returns 12, and -1 means rejected.
    ''' </summary>
    Public Function DecryptNetwork(ByVal S As String) As Short
        Dim Result As String = ""
        Dim c As String

        For i As Integer = 1 To Len(S)
            If Mid$(S, i, 1) <> "-" Then
                Result = Result & Mid$(S, i, 1)
            End If
        Next i

        Result = (Decrypt(HexBin(Result)))
        ' Seven characters is the minimum: five for the serial, one for Z and at least one digit.
        If Result.Length < 7 Then
            Return -1
        ElseIf Result.Substring(0, 5).ToUpper = "60A01" And Not Demo Then
            c = "Update Network Set NetworkCode = '"
            c &= BinHex(Crypt(SerialNumber & "Z1"))
            c &= "' where WSFlag = False"
            DC.Execute(c)

            Return 1
        ElseIf Result.Substring(0, 5).ToUpper <> SerialNumber Then
            Return -1
        ElseIf Result.Substring(5, 1) <> "Z" Then
            Return -1
        ElseIf Not IsNumber(Result.Substring(6)) Then
            Return -1
        Else
            Return CInt(Result.Substring(6))
        End If

    End Function
    ''' <summary>
    ''' Turns pairs of hex digits into characters. An odd-length input such as "ABC" reaches a lone
    ''' final digit and returns "".
    ''' </summary>
    Public Function HexBin(ByVal HexStr As String) As String
        Dim i As Short
        Dim Result As String = ""

        On Error GoTo L0
        For i = 1 To Len(HexStr) Step 2
            If i >= Len(HexStr) Then
                Result = ""
                Exit For
            End If
            Result = Result & Chr(Val("&H" & Mid$(HexStr, i, 2)))
        Next i
        Return Result

L0:
        Result = ""
        Return HexBin
    End Function

    ''' <summary>
    ''' Writes each character code as two hex digits, padded with a zero, so the result is twice the
    ''' input length.
    ''' </summary>
    Private Function BinHex(ByRef BinStr As String) As String
        Dim i As Short
        Dim Result As String = ""

        For i = 1 To Len(BinStr)
            Result = Result & Right$("00" & Hex(Asc(Mid$(BinStr, i, 1))), 2)
        Next i
        BinHex = Result

    End Function
    ''' <summary>
    ''' Builds an OR filter over the flags for modules 0–19. With bits 0 and 3 set, it returns
    ''' "Module0=true or Module3=true ".
    ''' </summary>
    Public Function GetSQLModule() As String
        Dim SQL As String = ""

        For i As Short = 0 To 19
            If Security.GetModule(i) Then
                SQL &= "Module" & Trim$(i) & "=true or "
            End If
        Next

        ' Cuts the trailing "or ", leaving one space.
        SQL = Left(SQL, Len(SQL) - 3)
        GetSQLModule = SQL

    End Function

    ''' <summary>
    ''' Merges the module bits of a new code with the current ones, as long as the new code carries
    ''' the same serial, and keeps the current ExpireDate.
    ''' </summary>
    Public Function AddModule(ByVal S As String) As Boolean
        Dim Result As String
        Dim M As ULong
        Dim N As String
        Dim L As Integer

        Result = Decrypt(HexBin(S))
        If Result = "" Or Left(Result, 5) <> SerialNumber Then
            AddModule = False
            Exit Function
        End If
        M = CULng(Val(Mid(Result, 6, 10)))
        N = ""
        ' A bit is set if it is either already licensed or in the new code, so features can only
        ' be added.
        For L = 0 To 29
            If GetModule(L) Or GetMod(M, L) = True Then
                N = "1" & N
            Else
                N = "0" & N
            End If
        Next L
        ' Only 30 bits are built here, so "101" lands on bits 32–30 and sets version 6.
        N = "101" & N
        SetReg("SerialNumber", Crypt(Left(Result, 5) & Right("0000000000" & CStr(BinDec(N)), 10) & CStr(ExpireDate.ToOADate)))
        SetIni("ElteTo", "SerialNumber", GetReg("DBMPath", "d:\project\v6\") & "ElteTo.ini", Crypt(Left(Result, 5) & Right("0000000000" & CStr(BinDec(N)), 10) & CStr(ExpireDate.ToOADate)))
        SetIni("ElteTo", "SerialNumber", Application.StartupPath & "\ElteTo.ini", Crypt(Left(Result, 5) & Right("0000000000" & CStr(BinDec(N)), 10) & CStr(ExpireDate.ToOADate)))
        AddModule = True

    End Function

    ''' <summary>
    ''' Works like GetModule but on the value passed in, not on Modules.
    ''' </summary>
    Private Function GetMod(ByVal Key As Long, ByVal M As Integer) As Boolean
        Dim l As Long
        l = Key And 2 ^ M
        l = l / (2 ^ M)
        GetMod = l
    End Function

    ''' <summary>
    ''' Accepts a replacement code only when its serial matches the current one, then writes it to
    ''' the registry and both ini files.
    ''' </summary>
    Public Function Upgrade(ByVal S As String) As Boolean
        Dim Result As String
        Result = Decrypt(HexBin(S))
        If Result = "" Or Left(Result, 5) <> SerialNumber Then
            Upgrade = False
            Exit Function
        End If
        SetReg("SerialNumber", HexBin(Result))
        SetIni("ElteTo", "SerialNumber", GetReg("DBMPath", "d:\project\v6\") & "ElteTo.ini", "(" & HexBin(Result) & ")")
        SetIni("ElteTo", "SerialNumber", Application.StartupPath & "\ElteTo.ini", "(" & HexBin(Result) & ")")
        Upgrade = True

    End Function

End Class
