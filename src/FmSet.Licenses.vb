' Backs the license buttons on the settings form. It checks a network code and stores it in the
' Network table, closes the form, or opens the serial dialog in add-module or upgrade mode.
Option Strict Off
Option Explicit On
Partial Friend Class FmSet
	Inherits System.Windows.Forms.Form
	
	Private Sub PBAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBAdd.Click
		On Error GoTo ErrHandler
		
		Dim Code As String
		Dim Q As String
		Dim Copies As Short
		
		If GetReg("Network", "True") <> "True" Then
			MsgBox("The network features are not enabled, unable to add additional licenses.", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		
		Code = InputBox("Please enter the network code.", "Add Network Licenses")
		If Code = "" Then Exit Sub
		Copies = Security.DecryptNetwork(Code)
		' Only a decoded count from 1 to 9999 is accepted. Zero or a negative result counts as an
		' invalid code.
		If Copies > 0 And Copies < 10000 Then
			LNetworkCopies.Text = "Number of Licensed Copies: " & Str(Copies)
			' Single quotes are doubled to fit the SQL string literal. Only rows with WSFlag False
			' receive the code.
			Q = "Update Network Set NetworkCode = '" & Replace(Code, "'", "''") & "' where WSFlag = False"
			DC.Execute(Q)
		Else
			MsgBox("Invalid Code.  Please try again.", MsgBoxStyle.OkOnly, Security.Title)
		End If
		
		Exit Sub
		
ErrHandler: 
		' After the message, End stops the whole application instead of returning to the form.
		MsgBox("Error in Add Network.  Error - " & Str(Err.Number) & ": " & ErrorToString(), MsgBoxStyle.OkOnly, Security.Title)
		End 
	End Sub
	
	Private Sub PBCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click
		Me.Close()
	End Sub
	
	Private Sub PBExerPro_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBExerPro.Click
		
		Dim FM As New FmSerial
		' Program "E" opens the dialog in add-module mode. Any other value opens it in upgrade
		' mode.
		If Security.Program = "E" Then
			FM.AddModule = True
		Else
			FM.Upgrade = True
		End If
		FM.ShowDialog(Me)
	End Sub
End Class
