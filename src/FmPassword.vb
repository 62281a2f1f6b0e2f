#Region "Imports"
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
#End Region

''' <summary>
''' A password prompt that the caller configures through wMsg before showing it and checks through
''' LoginSucceeded after it closes. On OK, wMsg picks which stored value GetReg returns; that value
''' is decrypted and compared with the typed text. A match sets LoginSucceeded, optionally opens
''' fmAddPas with the same wMsg, and closes the form. A mismatch shows a message and selects the
''' typed text so it can be retyped.
''' </summary>
Friend Class FmPassword
	Inherits System.Windows.Forms.Form
	'*******************************************************************************
	'*                                                                             *
	'* Form:           FmPassword.frm                                              *
	'*                                                                             *
	'* Description:    A password entering form.                                   *
	'*                                                                             *
	'*******************************************************************************

    Public wMsg As String
    ''' <summary>
    ''' Stays False unless OK is pressed with a matching password; Cancel resets it to False.
    ''' </summary>
    Public LoginSucceeded As Boolean = False

	'*******************************************************************************
	'*                                                                             *
	'* Name:           Form_Load                                                   *
	'*                                                                             *
	'* Description:    Initialize form.                                            *
	'*                                                                             *
	'*******************************************************************************
	
	Private Sub FmPassword_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' Only "P" changes the prompt; every other code keeps the label text set in the designer.
		If wMsg = "P" Then
			LDescription.Text = "Enter password to access client history."
		End If

	End Sub

	Private Sub PBCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click
        LoginSucceeded = False
        Me.Close()
    End Sub

	Private Sub PBHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBHelp.Click
		
		Call System.Windows.Forms.Help.ShowHelp(Me, HelpPath, "password.htm")
		
	End Sub

	Private Sub PBOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBOk.Click
		
		Dim AddPasForm As fmAddPas
		Dim wPassword As String

		'********* GET PASSWORD FROM REGISTRY *********** 

		If wMsg = "P" Then
			
			wPassword = Security.DecryptPassword(GetReg("PPassword", ""))
		Else
			If wMsg = "M" Then
				
				wPassword = Security.DecryptPassword(GetReg("Password", " "))
			Else
				If wMsg = "E" Then
					
					wPassword = Security.DecryptPassword(GetReg("EPassword", " "))
				Else
					
					' Any code other than P, M or E falls through to here, including a wMsg left
					' as Nothing.
					wPassword = Security.DecryptPassword(GetReg("APassword", " "))
				
				End If
			End If
		End If
		
		If EnPassword.Text = wPassword Then
			LoginSucceeded = True
			
			' The CheckState enum converts to Boolean as nonzero, so both Checked (1) and
			' Indeterminate (2) open fmAddPas.
			If CBPassword.CheckState Then
				
				AddPasForm = New fmAddPas()
				AddPasForm.wMsg = wMsg
				' ShowDialog blocks, so this form closes only after fmAddPas is dismissed.
				AddPasForm.ShowDialog(Me)
				AddPasForm.Dispose()
				
			End If
			
            Me.Close()
		Else
			
            MsgBox("Invalid Password, try again!", MsgBoxStyle.OkOnly, Security.Title)
			
			With EnPassword
				
				.Focus()
				
				' Home then Shift+End selects the whole entry, so the next keystrokes replace it.
				' This needs the focus set on the line above.
				SendKeys.Send("{Home}+{End}")
				
			End With
			
		End If
		
	End Sub
End Class
