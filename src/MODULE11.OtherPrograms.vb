' Detects whether other licensed sibling programs are installed and, if so, offers to link them by
' launching a separate upgrade executable. LinkPrograms is the entry point. It checks two opt-out
' settings and calls OtherElteToPrograms, then walks the user through the upgrade and link
' prompts. OtherElteToPrograms reads each product's encrypted serial from the registry, decodes it
' with Decrypt and classifies it with the demo-prefix checks. Each product's stored data path is
' compared against this program's DBMPath.
Partial Module MODULE11
    ''' <summary>
    ''' Returns True at the first registry entry whose decrypted serial is not a demo code and whose
    ''' stored DBMPath differs from this program's, ignoring case. A missing serial reads as "" and
    ''' so counts as demo. Eight entries are judged by GetMakerDemo and two by GetManageDemo; the
    ''' result is False only when none qualifies.
    ''' </summary>
    Function OtherElteToPrograms() As Boolean
        Dim Code As String
        Code = Decrypt(GetSetting("Nutrition Maker Plus V3", "FitnessMaker", "SerialNumber", ""))
        If Not GetMakerDemo(Code) And DBMPath.ToUpper <> GetSetting("Nutrition Maker Plus V3", "FitnessMaker", "DBMPath", "").ToUpper Then OtherElteToPrograms = True : Exit Function
        Code = Decrypt(GetSetting("Nutrition Maker Focus V3", "FitnessMaker", "SerialNumber", ""))
        If Not GetMakerDemo(Code) And DBMPath.ToUpper <> GetSetting("Nutrition Maker Focus V3", "FitnessMaker", "DBMPath", "").ToUpper Then OtherElteToPrograms = True : Exit Function
        Code = Decrypt(GetSetting("Fitness Maker Professional V3", "FitnessMaker", "SerialNumber", ""))
        If Not GetMakerDemo(Code) And DBMPath.ToUpper <> GetSetting("Fitness Maker Professional V3", "FitnessMaker", "DBMPath", "").ToUpper Then OtherElteToPrograms = True : Exit Function
        Code = Decrypt(GetSetting("Nutrition Maker V3", "FitnessMaker", "SerialNumber", ""))
        If Not GetMakerDemo(Code) And DBMPath.ToUpper <> GetSetting("Nutrition Maker V3", "FitnessMaker", "DBMPath", "").ToUpper Then OtherElteToPrograms = True : Exit Function
        Code = Decrypt(GetSetting("Fitness Maker V3", "FitnessMaker", "SerialNumber", ""))
        If Not GetMakerDemo(Code) And DBMPath.ToUpper <> GetSetting("Fitness Maker V3", "FitnessMaker", "DBMPath", "").ToUpper Then OtherElteToPrograms = True : Exit Function
        Code = Decrypt(GetSetting("Total PT Fitness Assessment V3", "FitnessMaker", "SerialNumber", ""))
        If Not GetMakerDemo(Code) And DBMPath.ToUpper <> GetSetting("Total PT Fitness Assessment V3", "FitnessMaker", "DBMPath", "").ToUpper Then OtherElteToPrograms = True : Exit Function
        Code = Decrypt(GetSetting("Total PT Fitness Nutrition V3", "FitnessMaker", "SerialNumber", ""))
        If Not GetMakerDemo(Code) And DBMPath.ToUpper <> GetSetting("Total PT Fitness Nutrition V3", "FitnessMaker", "DBMPath", "").ToUpper Then OtherElteToPrograms = True : Exit Function
        Code = Decrypt(GetSetting("Total PT Fitness Nutrition/Assessment V3", "FitnessMaker", "SerialNumber", ""))
        If Not GetMakerDemo(Code) And DBMPath.ToUpper <> GetSetting("Total PT Fitness Nutrition/Assessment V3", "FitnessMaker", "DBMPath", "").ToUpper Then OtherElteToPrograms = True : Exit Function
        Code = Decrypt(GetSetting("Management Maker", "ManagementMaker", "SerialNumber", ""))
        If Not GetManageDemo(Code) And DBMPath.ToUpper <> GetSetting("Management Maker", "ManagementMaker", "DBMPath", "").ToUpper Then OtherElteToPrograms = True : Exit Function
        Code = Decrypt(GetSetting("Total PT Fitness Office", "ManagementMaker", "SerialNumber", ""))
        If Not GetManageDemo(Code) And DBMPath.ToUpper <> GetSetting("Total PT Fitness Office", "ManagementMaker", "DBMPath", "").ToUpper Then OtherElteToPrograms = True : Exit Function
        OtherElteToPrograms = False
    End Function
    Sub LinkPrograms()
        ' Either opt-out stops silently: the registry flag that is set below when the user
        ' declines future prompts, or a Link value of False in the ini file beside the executable.
        If GetReg("LinkPrograms", "True") = "False" Then Exit Sub
        Dim Link As String = PIC.GetIni("ElteTo", "Link", Application.StartupPath & "\ElteTo.ini")
        If Link = "False" Then Exit Sub
        If OtherElteToPrograms() Then
            ' Yes runs Upgrade and then continues to the link prompt. No continues only after a
            ' second confirmation, and Cancel abandons linking.
            If NeedsUpgrade() Then
                Select Case MsgBox("Other ElteTo Software programs have been detected but you have not upgraded your data from a previous version. We strongly recommend that you upgrade first otherwise data may be lost. Do you wish to upgrade now? ", MsgBoxStyle.YesNoCancel, Security.Title)
                    Case MsgBoxResult.Yes
                        Upgrade()
                    Case MsgBoxResult.Cancel
                        Exit Sub
                    Case Else
                        If MsgBox("Are you sure you want to link without upgrading your data? Data will be lost.", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
                End Select
            End If
            Select Case MsgBox("Other ElteTo Software programs have been detected. We recommend that you link the programs allowing them to share data. Do you wish to link the programs?", MsgBoxStyle.YesNo, Security.Title)
                Case MsgBoxResult.No
                    ' Storing False makes the check at the top of this method skip all prompting
                    ' on later calls.
                    If MsgBox("Do you wanted to be prompted again to link programs?", MsgBoxStyle.YesNo, Security.Title) = MsgBoxResult.No Then SetReg("LinkPrograms", "False")
                Case Else
                    ' After this message the process ends through End, whether or not the upgrader
                    ' started.
                    MsgBox(Security.Title & " will be closed while the upgrade process takes place.", , Security.Title)
                    ' The path is built by dropping the last ten characters of this executable's
                    ' full path and appending the upgrader's file name.
                    Try : Diagnostics.Process.Start(Application.ExecutablePath.Substring(0, Application.ExecutablePath.Length - 10) & "ElteToUpg.exe")
                    Catch : MsgBox("Unable to find Upgrade program.", , Security.Title)
                    End Try
                    End
            End Select
        End If
    End Sub
    ''' <summary>
    ''' An empty code or one starting with five A characters counts as demo; anything else counts as
    ''' licensed.
    ''' </summary>
    Private Function GetManageDemo(ByVal Code As String) As Boolean
        If Code = "" Then GetManageDemo = True : Exit Function
        If Code.Substring(0, 5) = "AAAAA" Then GetManageDemo = True : Exit Function
        GetManageDemo = False
    End Function
    ''' <summary>
    ''' Codes count as demo when empty or when they start with either of two fixed four-character
    ''' prefixes.
    ''' </summary>
    Private Function GetMakerDemo(ByVal Code As String) As Boolean
        If Code = "" Then GetMakerDemo = True : Exit Function
        If Code.Substring(0, 4) = "AAAA" Then GetMakerDemo = True : Exit Function
        If Code.Substring(0, 4) = "1111" Then GetMakerDemo = True : Exit Function
        GetMakerDemo = False
    End Function
    ''' <summary>
    ''' Same pattern as the other demo checks, with its own four-character prefix.
    ''' </summary>
    Private Function GetExerciseDemo(ByVal Code As String) As Boolean
        If Code = "" Then GetExerciseDemo = True : Exit Function
        If Code.Substring(0, 4) = "40A0" Then GetExerciseDemo = True : Exit Function
        GetExerciseDemo = False
    End Function

    Private Function GetExerciseDemo5(ByVal Code As String) As Boolean
        If Code = "" Then GetExerciseDemo5 = True : Exit Function
        If Code.Substring(0, 4) = "50A0" Then GetExerciseDemo5 = True : Exit Function
        GetExerciseDemo5 = False
    End Function
    ''' <summary>
    ''' Reverses a character-chained XOR. Each output character is the input character XORed with
    ''' the cycling key character, the previous output character (seeded with 29) and a position
    ''' term. Any runtime error yields "".
    ''' </summary>
    Public Function Decrypt(ByVal S As String) As String
        Dim j, KeyPos, Ik, n, Cur, TmpK As Integer
        Dim Key(255) As Integer
        Dim Tmp, Res As String
        On Error GoTo Exe
        Res = ""
        ' Surrounding parentheses are removed only when both are present.
        If Left(S, 1) = "(" And Right(S, 1) = ")" Then
            Tmp = Mid(S, 2, Len(S) - 2)
        Else
            Tmp = S
        End If
        KeyPos = 29
        Ik = 1
        n = Len("CRSTEYSYTVRRREWQ")
        For j = 1 To n
            ' Key is filled from index 1 to match Ik, which runs from 1 to n and then wraps.
            Key(j) = Asc(Mid("CRSTEYSYTVRRREWQ", j, 1))
        Next j
        For j = 1 To Len(Tmp)
            TmpK = Asc(Mid(Tmp, j, 1))
            ' Mod binds tighter than Xor, so the position term is (j / 7) Mod 255. That Double is
            ' rounded to an integer by Xor: j = 1 gives 0.14, so 0; j = 4 gives 0.57, so 1; j = 7
            ' gives 1.
            Cur = TmpK Xor Key(Ik) Xor KeyPos Xor (j / 7) Mod 255
            Res = Res & Chr(Cur)
            ' Chaining on the decoded character makes each character depend on the one before it,
            ' so one corrupt input character also alters the characters after it.
            KeyPos = Cur
            Ik = Ik + 1
            If Ik > n Then Ik = 1
        Next j
        Decrypt = Res
        Exit Function
Exe:
        ' The empty result makes the demo checks treat the serial as demo.
        Decrypt = ""
    End Function
End Module
