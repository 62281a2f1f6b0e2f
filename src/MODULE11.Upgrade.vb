' Detects whether data from an older installation should be converted, asks the user, runs the
' matching converter and then sets a flag so the question is not asked again. Three detectors look
' for successively older installations by reading a stored serial number from registry settings or
' ini files, and Upgrade calls all three before choosing a converter. All three detectors first
' read the "Convert6" registry value, which NoPrompt sets to "True". A message filter restarts an
' idle timer as window messages arrive, using an idle time in minutes read from the registry.
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports Microsoft.Win32
Partial Module MODULE11

    ''' <summary>
    ''' Returns True only for a non-demo install without the flag, where program code P, A or E
    ''' leads to a stored serial that GetExerciseDemo5 does not accept as a demo; other codes return
    ''' False.
    ''' </summary>
    Public Function NeedsUpgrade() As Boolean
        Dim ss As String

        If (Security.Demo = True) Then Return False
        ' This is the flag NoPrompt writes; once it is "True", this detector and the other two
        ' return False.
        If GetReg("Convert6", "False") = "True" Then
            Return False
        Else
            If Security.Program = "P" Then
                ss = Decrypt(GetSetting("Exercise Pro V5", "ExercisePro", "SerialNumber"))
                If GetExerciseDemo5(ss) = False Then Return True
            ElseIf Security.Program = "A" Then
                ss = Decrypt(GetSetting("Exercise Pro - Active Care V5", "ActiveCare", "SerialNumber"))
                If GetExerciseDemo5(ss) = False Then Return True
            ElseIf Security.Program = "E" Then
                ss = Decrypt(GetSetting("Exercise Expert V5", "ExerciseExpert", "SerialNumber"))
                If GetExerciseDemo5(ss) = False Then Return True
            End If
            Return False
        End If
    End Function
    ''' <summary>
    ''' Works like NeedsUpgrade but checks older settings keys with GetExerciseDemo; for code "P"
    ''' two serials are tried in turn, and the first non-demo serial returns True.
    ''' </summary>
    Public Function NeedsUpgradeV4() As Boolean
        Dim ss As String

        If (Security.Demo = True) Then Return False
        If GetReg("Convert6", "False") = "True" Then
            Return False
        Else
            If Security.Program = "P" Then
                ss = Decrypt(GetSetting("Exercise Pro", "ExercisePro", "SerialNumber"))
                If GetExerciseDemo(ss) = False Then Return True
                ss = Decrypt(GetSetting("Exercise Pro - Active Care", "ActiveCare", "SerialNumber"))
                If GetExerciseDemo(ss) = False Then Return True
            ElseIf Security.Program = "A" Then
                ss = Decrypt(GetSetting("Exercise Pro - Active Care", "ActiveCare", "SerialNumber"))
                If GetExerciseDemo(ss) = False Then Return True
            ElseIf Security.Program = "E" Then
                ss = Decrypt(GetSetting("Exercise Expert", "ExerciseExpert", "SerialNumber"))
                If GetExerciseDemo(ss) = False Then Return True
            End If
            Return False
        End If
    End Function
    ''' <summary>
    ''' Reads the serial from an ini file chosen by program code; any code other than A or E falls
    ''' through to the default section and file.
    ''' </summary>
    Public Function NeedsUpgradeV3() As Boolean
        Dim sec As String, ini As String
        Dim temp As String

        If (Security.Demo = True) Then Return False
        If GetReg("Convert6", "False") = "True" Then
            Return False
        Else
            If Security.Program = "A" Then
                sec = "ExercisePro"
                ini = "ActiveP.ini"
            ElseIf Security.Program = "E" Then
                sec = "ExerciseExpert"
                ini = "ExerExp.ini"
            Else
                sec = "ExercisePro"
                ini = "Exerpro3.ini"
            End If
            temp = Security.DecryptPassword(PIC.GetIni(sec, "SerialNumber", ini))
            ' An empty serial returns False before the Substring calls, which need a serial of at
            ' least six characters.
            If temp = "" Then
                Return False
            ElseIf temp.Substring(5, 1) = "D" Or temp.Substring(5, 1) = "H" Or temp.Substring(0, 4) = "AAAA" Or temp.Substring(0, 3) = "99Z" Then
                Return False
            Else
                ' Even a valid serial needs a DBMPath entry before conversion is offered.
                If Len(PIC.GetIni(sec, "DBMPath", ini)) > 0 Then
                    Return True
                Else
                    Return False
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' If no detector finds an older install, returns without prompting.
    ''' </summary>
    Public Sub Upgrade()
        Dim ini As String, sec As String, n1 As Integer
        Dim u1 As Boolean, u2 As Boolean, u3 As Boolean

        u1 = False : u2 = False : u3 = False
        u1 = NeedsUpgrade()
        u2 = NeedsUpgradeV4()
        u3 = NeedsUpgradeV3()
        If u3 = False And u2 = False And u1 = False Then Exit Sub

        n1 = MsgBox("A previous version of " & Security.Title & " exists on this system. Do you wish to convert the data from this version into this version?", MsgBoxStyle.YesNo, "Convert?")
        If n1 = MsgBoxResult.Yes Then
            Dim form As FmProgressMsg = New FmProgressMsg
            form.Msg = ("Upgrading Data from Previous Version for " & Security.Title & ".")
            form.Show()
            form.Refresh()
            ' Showing and refreshing the form first lets its message paint before the conversion
            ' runs on this thread.
            Threading.Thread.Sleep(500)
            Cursor.Current = Cursors.WaitCursor

            ' When several versions are detected, only the newest is converted: v5, then v4, then
            ' v3.
            If u1 = True Then ''upgrade v5 to v6
                ConvertData(False)
            ElseIf u2 = True Then
                ConvertData4(False)
            ElseIf u3 = True Then
                ' Repeats the NeedsUpgradeV3 mapping so ConvertData3 reads the same section and
                ' file.
                If Security.Program = "A" Then
                    sec = "ExercisePro" : ini = "ActiveP.ini"
                ElseIf Security.Program = "E" Then
                    sec = "ExerciseExpert" : ini = "ExerExp.ini"
                Else
                    sec = "ExercisePro" : ini = "Exerpro3.ini"
                End If
                ConvertData3(sec, ini, False)
            End If

            NoPrompt()
            form.Close()
        ElseIf MsgBoxResult.No = MsgBox("Do you wish to be prompted to convert data from the previous version next time you start " & Security.Title & "?", MsgBoxStyle.YesNo) Then
            NoPrompt()
        End If
    End Sub
    Public Sub NoPrompt()
        ''Set flag in reg so this sub doesn't run again
        SetReg("Convert6", "True")
        ' The flag is also written to ElteTo.ini in both the data path and the startup folder.
        PIC.SetIni("ElteTo", "Convert6", DBMPath & "ElteTo.ini", "True")
        PIC.SetIni("ElteTo", "Convert6", Application.StartupPath & "\ElteTo.ini", "True")
    End Sub

End Module
Public Class CMsgFilter : Implements IMessageFilter

    ''' <summary>
    ''' Always returns False, so every message is still dispatched normally.
    ''' </summary>
    Function PreFilterMessage(ByRef m As System.Windows.Forms.Message) As Boolean Implements System.Windows.Forms.IMessageFilter.PreFilterMessage
        Dim idle As Short

        If m.Msg = 121 Then
            GoTo skip
        End If
        If Security Is Nothing Then Return False

        ' Zero, the default, skips the timer reset; 5 minutes gives 300000 ms, and each message
        ' restarts the countdown, so the timer fires only after 5 minutes without messages.
        idle = CInt(GetReg("IdleTime", "0"))
        If idle > 0 Then 'we are checking for idle
            IdleTimer.Stop()
            IdleTimer.Interval = idle * 60 * 1000
            IdleTimer.Start()
        End If

skip:
        Return False
    End Function
End Class
