' Shows a registration dialog that reads the current license state from MODULE11.Security, picks
' prompt text for the active mode, and passes a code typed by the user to the matching Security
' call. Callers set AddModule or Upgrade before showing the form; with neither set, the code goes
' through a plain registration. Register becomes True only when the chosen Security call accepts
' the code, so the caller can read it after the dialog closes. Supplier contact details come from
' GetReg, with built-in defaults when no value is stored.
Option Strict Off
Option Explicit On
Friend Class FmSerial
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' AddModule is tested ahead of Upgrade both on load and on OK, so if both are True the
	''' add-module path runs.
	''' </summary>
	Public AddModule As Boolean = False
    Public Upgrade As Boolean = False
    ''' <summary>
    ''' Result flag, set to True just before a successful close and otherwise left False.
    ''' </summary>
    Public Register As Boolean = False
	Private Sub FmSerial_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Me.Text = "Register " & MODULE11.Security.Title
		
		' An empty serial, a serial starting with the listed prefix, or the listed fixed value all
		' display as "(None)" instead of the stored serial.
		If MODULE11.Security.SerialNumber = "" Then
			Me.LSerial.Text = "(None)"
		ElseIf MODULE11.Security.SerialNumber.Substring(0, 4) = "60A0" Or MODULE11.Security.SerialNumber = "AAAAA" Then 
			Me.LSerial.Text = "(None)"
		Else
			Me.LSerial.Text = MODULE11.Security.SerialNumber
		End If
		
		' The prompt is chosen in a fixed priority order: one specific serial value first, then
		' AddModule, Upgrade, the Demo flag, and finally an expiry date. A date of 1/1/1900 means
		' no expiry is set, which falls through to the same text as the Demo case.
		If MODULE11.Security.SerialNumber = "60A04" Then
			Me.Text = "Upgrade to Exercise Pro"
            Label1.Text = "To expand your TelsaTec Exercise Software to Exercise Pro please enter your registration code. Visit " & GetReg("SupplierWeb", "www.supplier.example") & " or call " & GetReg("Supplier", "ElteTo Systems, Inc.") & " at " & GetReg("SupplierPhone", "(800)555-0100") & " to purchase Exercise Pro. If you purchase online you will immediately receive the registration code to unlock the full version of Exercise Pro."
        ElseIf AddModule Then
			Me.Label1.Text = "Enter your registration code to activate your additional module(s)."
		ElseIf Upgrade Then
			Me.Label1.Text = "Enter your registration code to upgrade your version of " & MODULE11.Security.Title & "."
		ElseIf MODULE11.Security.Demo Then
            Me.Label1.Text = "This is a demonstration copy of " & MODULE11.Security.Title & ". Visit " & GetReg("SupplierWeb", "www.supplier.example") & " or call " & GetReg("Supplier", "ElteTo Systems, Inc.") & " at " & GetReg("SupplierPhone", "(800)555-0100") & " to purchase " & MODULE11.Security.Title & ". You will immediately receive the registration code to unlock the full version of " & MODULE11.Security.Title & "."
			
		ElseIf MODULE11.Security.ExpireDate <> CDate("1/1/1900") Then
            Me.Label1.Text = "This is a demonstration copy of " & MODULE11.Security.Title & ". The current expiration date on your copy is " & Format(MODULE11.Security.ExpireDate, "short date") & ". Visit " & GetReg("SupplierWeb", "www.supplier.example") & " or call " & GetReg("Supplier", "ElteTo Systems, Inc.") & " at " & GetReg("SupplierPhone", "(800)555-0100") & " to purchase " & MODULE11.Security.Title & ". You will immediately receive the registration code to unlock the full version of " & MODULE11.Security.Title & "."
		Else
            Me.Label1.Text = "This is a demonstration copy of " & MODULE11.Security.Title & ". Visit " & GetReg("SupplierWeb", "www.supplier.example") & " or call " & GetReg("Supplier", "ElteTo Systems, Inc.") & " at " & GetReg("SupplierPhone", "(800)555-0100") & " to purchase " & MODULE11.Security.Title & ". You will immediately receive the registration code to unlock the full version of " & MODULE11.Security.Title & "."
		End If
		
	End Sub
	Private Sub PBCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click
	End Sub
	Private Sub PBOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBOk.Click
		' Blank or whitespace-only input only shows a message; the form stays open.
		If Len(Trim(Me.EnCode.Text)) = 0 Then
            MsgBox("A registration code must be entered.", MsgBoxStyle.OkOnly, MODULE11.Security.Title)
		Else
			Dim UCode As String = "" '7-10-06
			Dim Cnt As Short '7-10-06
            ' The box is trimmed in place and then every dash is dropped, so "AB-12-CD" becomes
            ' "AB12CD". Spaces inside the code are kept.
            Me.EnCode.Text = Me.EnCode.Text.Trim()
			For Cnt = 1 To Len(Me.EnCode.Text) '7-10-06
				If Mid(Me.EnCode.Text, Cnt, 1) = "-" Then '7-10-06
				Else
					UCode = UCode & Mid(Me.EnCode.Text, Cnt, 1)
				End If
			Next Cnt
			' In each mode a success shows a message, sets Register and closes the form. A failure
			' shows the supplier contact and leaves the form open for another try.
			If AddModule Then
                If MODULE11.Security.AddModule(UCode) Then
                    MsgBox("Thank you for purchasing. Please restart " & MODULE11.Security.Title & " for the changes to take place.", MsgBoxStyle.OkOnly, MODULE11.Security.Title)
                    Register = True
                    Me.Close()
                Else
                    MsgBox("Invalid Code.  Please contact a " & GetReg("Supplier", "ElteTo Systems, Inc.") & " representative at " & GetReg("SupplierPhone", "(800)555-0100") & ".", MsgBoxStyle.OkOnly, MODULE11.Security.Title)
                End If
            ElseIf Upgrade Then
                If MODULE11.Security.Upgrade(UCode) Then
                    MsgBox("Thank you for upgrading. Please restart " & MODULE11.Security.Title & " for the changes to take place.", MsgBoxStyle.OkOnly, MODULE11.Security.Title)
                    Register = True
                    Me.Close()
                Else
                    MsgBox("Invalid Code.  Please contact a " & GetReg("Supplier", "ElteTo Systems, Inc.") & " representative at " & GetReg("SupplierPhone", "(800)555-0100") & ".", MsgBoxStyle.OkOnly, MODULE11.Security.Title)
                End If
			Else
				If MODULE11.Security.Register(UCode) Then
					MsgBox("Thank you for purchasing.", MsgBoxStyle.OkOnly, MODULE11.Security.Title)
					Register = True
					' For program "E", a successful registration also updates the Tabs table
					' through DC, moving TabId 31 to TabOrder 28 before the form closes.
					If MODULE11.Security.Program = "E" Then
						DC.Execute("Update Tabs Set TabOrder = 28 where TabId = 31")
					End If
					Me.Close()
				Else
					MsgBox("Invalid Code.  Please contact a " & GetReg("Supplier", "ElteTo Systems, Inc.") & " representative at " & GetReg("SupplierPhone", "(800)555-0100") & ".", MsgBoxStyle.OkOnly, MODULE11.Security.Title)
				End If
			End If
		End If
	End Sub
End Class
