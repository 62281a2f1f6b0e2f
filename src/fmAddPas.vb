Option Strict Off
Option Explicit On

Imports CADODAO
''' <summary>
''' A password dialog whose mode is set through wMsg before it opens: the load handler picks the
''' title, and OK, once both boxes match, either passes the encrypted password to SetReg under a
''' name chosen by the mode or, for "C", rejects the user's current password and writes the new one
''' with today's date to ProUser. LoginSucceeded becomes True only on that success path, so callers
''' check it after the form closes.
''' </summary>
Friend Class fmAddPas
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Mode code: "M", "A", "E" and "C" have their own branches; any other value saves under
	''' "PPassword".
	''' </summary>
	Public wMsg As String
	Public LoginSucceeded As Boolean = False
	''' <summary>
	''' Used only in "C" mode to find the ProUser row; single quotes are doubled before it goes into
	''' SQL.
	''' </summary>
	Public UserId As String = ""
	
    Private Sub fmAddPas_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        If wMsg = "P" Then
            Me.Text = "Enter your password to access client history."
        ElseIf wMsg = "C" Then
            Me.Text = "Password expired - enter new password"
        End If

    End Sub
	
	Private Sub PBCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click
        Me.Close()
	End Sub
	
	
    Private Sub PBHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBHelp.Click
        Help.ShowHelp(Me, MODULE11.HelpPath, "Specify_a_Password_for_a_User.htm")
    End Sub
	
	Private Sub PBOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBOk.Click
        If ENPass1.Text = EnPass2.Text Then
            If wMsg = "M" Then
                MODULE11.SetReg("Password", Security.CryptPassword(Trim(ENPass1.Text)))
            ElseIf wMsg = "A" Then
                SetReg("APassword", Security.CryptPassword(Trim(ENPass1.Text)))
            ElseIf wMsg = "E" Then
                SetReg("EPassword", Security.CryptPassword(Trim(ENPass1.Text)))
            ElseIf wMsg = "C" Then
                Dim wSQL As String = "Select [Password] from ProUser where Userid = '" & Replace(UserId, "'", "''") & "' "
                Dim rs As CADORecordset

                rs = New CADORecordset
                rs.Open(wSQL, DB, False)

                If Not rs.EOF Then

                    ' Compares the stored text as it is with the trimmed entry, without
                    ' CryptPassword, unlike the SetReg branches.
                    If rs.Fields("Password").value.ToString().Trim() = ENPass1.Text.Trim() Then
                        MsgBox("You may not use the same password, it needs to be changed.", MsgBoxStyle.OKOnly, Security.Title)
                        rs.Close()
                        Exit Sub
                    End If

                    rs.Close()
                End If

                wSQL = "Update ProUser Set [Password] = '" & Replace(Me.ENPass1.Text, "'", "''") & "', PasswordDate = #"
                ' The en-US MM/dd/yyyy format keeps the #…# literal month-first whatever the
                ' machine's culture.
                wSQL = wSQL & System.DateTime.Now.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "# "
                wSQL = wSQL & "where UserId = '" & Replace(UserId, "'", "''") & "' "
                DC.Execute(wSQL)
            Else
                SetReg("PPassword", Security.CryptPassword(Trim(ENPass1.Text)))
            End If
            ' Cancel closes without reaching this, leaving LoginSucceeded False.
            LoginSucceeded = True
            Close()
        Else
            MsgBox("Passwords do not match, try again!", MsgBoxStyle.OKOnly, Security.Title)
            ENPass1.Focus()
            ' Selects all of the first box so the retry overwrites it.
            System.Windows.Forms.SendKeys.Send("{Home}+{End}")
            Exit Sub
        End If

    End Sub
End Class
