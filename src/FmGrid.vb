' Dialog that asks for one value to apply to all exercises, and the caller picks which kind of
' value by setting Grid before the form loads. Load reads Grid, builds the prompt and shows either
' the free-text box EnNum or the drop-down CmDrop. For the drop-down it fills the list from one of
' the DsRep, DsTimes, DsTime or DsWeight recordsets. OK checks the entry, overwrites Grid with the
' result and clears CancelFlag; any other way of closing leaves CancelFlag True as Load set it.
Option Strict Off
Option Explicit On
Friend Class FmGrid
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Grid is both input and output: before Load it holds the field code ("3" to "15"), and after
	''' a successful OK it holds the entered number text or the chosen item's code as text.
	''' </summary>
	Public Grid As String
	''' <summary>
	''' Load sets this True, so the dialog counts as cancelled unless PBOk_Click runs to the end and
	''' resets it to False.
	''' </summary>
	Public CancelFlag As Boolean = False
	
	''' <summary>
	''' Drop-down entry that pairs the shown text with its numeric code; ToString returns
	''' Description because the ComboBox displays each item through ToString.
	''' </summary>
	Private Class LItem
		Public Description As String
		Public Value As Short
		
		Public Sub New(ByVal Desc As String, ByVal V As Short)
			Description = Desc
			Value = V
		End Sub
		
		Public Overrides Function ToString() As String
			Return Description
		End Function
	End Class
	
	Private Sub CmDrop_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles CmDrop.KeyPress
		' Enter (13) submits the dialog the same way as clicking OK, including OK's checks.
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		If KeyAscii = 13 Then PBOk_Click(PBOk, New System.EventArgs())
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub EnNum_KeyPress(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
		Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
		' Same Enter-to-submit handling as the drop-down, for the numeric text box.
		If KeyAscii = 13 Then PBOk_Click(PBOk, New System.EventArgs())
		If KeyAscii = 0 Then
			eventArgs.Handled = True
		End If
	End Sub
	
	Private Sub FmGrid_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim m As Object
		m = Nothing
		LCaption.Text = "Please enter the "
		' Codes 3, 4, 7, 9, 11, 13 and 14 use the text box, and 5, 6, 8, 10, 12 and 15 use the
		' drop-down. A code not listed only gets the fixed opening and closing words in the
		' caption.
		Select Case Grid
			'----------------------------------------------------------------
			' Sets
			Case "3"
				LCaption.Text = LCaption.Text & "Sets "
				EnNum.Visible = True
				EnNum.Focus()
				'----------------------------------------------------------------
				' Repetitions
			Case "4"
				LCaption.Text = LCaption.Text & "Repetitions "
				EnNum.Visible = True
				EnNum.Focus()
				'----------------------------------------------------------------
				' Repetition Units
			Case "5"
				LCaption.Text = LCaption.Text & "Repetition Units "
				Me.CmDrop.Visible = True
				With DsRep
					' Rewinds first so the scan starts at the first row; only rows whose
					' LanguageCode equals m are added, and Code must fit a Short (-32768 to 32767)
					' or CShort fails.
					.MoveFirst()
					Do While Not .EOF
						If .Fields("LanguageCode").Value = m Then
							Me.CmDrop.Items.Add(New LItem(CStr(.Fields("Description").Value), CShort(.Fields("Code").Value)))
						End If
						.MoveNext()
					Loop 
				End With 
				Me.CmDrop.Focus()
				'----------------------------------------------------------------
				' Repetition Frequency
			Case "6"
				LCaption.Text = LCaption.Text & "Repetition Frequency "
				Me.CmDrop.Visible = True
				With DsTimes
					.MoveFirst()
					Do While Not .EOF
						If .Fields("LanguageCode").Value = m Then
							Me.CmDrop.Items.Add(New LItem(CStr(.Fields("Description").Value), CShort(.Fields("Code").Value)))
						End If
						.MoveNext()
					Loop 
				End With 
				Me.CmDrop.Focus()
				'----------------------------------------------------------------
				' Hold Amount
			Case "11"
				LCaption.Text = LCaption.Text & "Hold Amount "
				EnNum.Visible = True
				EnNum.Focus()
				'----------------------------------------------------------------
				' Hold Units
			Case "12"
				LCaption.Text = LCaption.Text & "Hold Units "
				Me.CmDrop.Visible = True
				With DsTime
					.MoveFirst()
					Do While Not .EOF
						If .Fields("LanguageCode").Value = m Then
							Me.CmDrop.Items.Add(New LItem(CStr(.Fields("Description").Value), CShort(.Fields("Code").Value)))
						End If
						.MoveNext()
					Loop 
				End With 
				Me.CmDrop.Focus()
				'----------------------------------------------------------------
				' Rest
			Case "9"
				LCaption.Text = LCaption.Text & "Rest "
				EnNum.Visible = True
				EnNum.Focus()
				'----------------------------------------------------------------
				' Rest Units
			Case "10"
				LCaption.Text = LCaption.Text & "Rest Units "
				Me.CmDrop.Visible = True
				With DsTime
					.MoveFirst()
					Do While Not .EOF
						If .Fields("LanguageCode").Value = m Then
							Me.CmDrop.Items.Add(New LItem(CStr(.Fields("Description").Value), CShort(.Fields("Code").Value)))
						End If
						.MoveNext()
					Loop 
				End With 
				Me.CmDrop.Focus()
				'----------------------------------------------------------------
				' Weight
			Case "7"
				LCaption.Text = LCaption.Text & "Weight "
				EnNum.Visible = True
				' For Weight the text box takes the drop-down's width and left position.
				EnNum.Width = CmDrop.Width
				EnNum.Left = CmDrop.Left
				EnNum.Focus()
				'----------------------------------------------------------------
				' Weight Units
			Case "8"
				LCaption.Text = LCaption.Text & "Weight Units "
				Me.CmDrop.Visible = True
				With DsWeight
					.MoveFirst()
					Do While Not .EOF
						If .Fields("LanguageCode").Value = m Then
							Me.CmDrop.Items.Add(New LItem(CStr(.Fields("Description").Value), CShort(.Fields("Code").Value)))
						End If
						.MoveNext()
					Loop 
				End With 
				Me.CmDrop.Focus()
				'----------------------------------------------------------------
				' Rate
			Case "13"
				LCaption.Text = LCaption.Text & "Rate "
				EnNum.Visible = True
				EnNum.Focus()
				'----------------------------------------------------------------
				' Rate Frequency
			Case "14"
				LCaption.Text = LCaption.Text & "Rate Frequency "
				EnNum.Visible = True
				EnNum.Focus()
				'----------------------------------------------------------------
				' Rate Units
			Case "15"
				LCaption.Text = LCaption.Text & "Rate Units "
				Me.CmDrop.Visible = True
				With DsTime
					.MoveFirst()
					Do While Not .EOF
						If .Fields("LanguageCode").Value = m Then
							Me.CmDrop.Items.Add(New LItem(CStr(.Fields("Description").Value), CShort(.Fields("Code").Value)))
						End If
						.MoveNext()
					Loop 
				End With 
				Me.CmDrop.Focus()
		End Select
		' Assume cancel until OK succeeds.
		CancelFlag = True
		LCaption.Text = LCaption.Text & "for all exercises:"
	End Sub
	
	Private Sub PBCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click
		Me.Close()
	End Sub
	
	Private Sub PBOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBOk.Click
		If Me.CmDrop.Visible = True Then
			' Blank or spaces-only text is rejected and the form stays open.
			If Len(Trim(Me.CmDrop.Text)) = 0 Then
				MsgBox("Please enter a valid value.", MsgBoxStyle.OkOnly, MODULE11.Security.Title)
				Exit Sub
			End If
			' Typed text that matches no list item is returned as typed; a selected item returns
			' its code, e.g. choosing an item built with Code 2 sets Grid to "2". Value is read
			' late-bound, which Option Strict Off allows.
			If Me.CmDrop.SelectedItem Is Nothing Then
				Me.Grid = Me.CmDrop.Text
			Else
				Me.Grid = CStr(CmDrop.SelectedItem.Value)
			End If
		Else
			If EnNum.Visible = True Then
				' IsNumeric accepts text such as "12.5" and rejects "abc" or empty text.
				If Not IsNumeric(EnNum.Text) Then
					MsgBox("Please enter a valid value.", MsgBoxStyle.OkOnly, MODULE11.Security.Title)
					Exit Sub
				Else
					Me.Grid = Me.EnNum.Text
				End If
			Else
				' Reached when neither control is visible; here the only check is that the text is
				' not blank.
				If Len(Trim(EnNum.Text)) < 1 Then
					MsgBox("Please enter a valid value.", MsgBoxStyle.OkOnly, MODULE11.Security.Title)
					Exit Sub
				Else
					Me.Grid = Me.EnNum.Text
				End If
			End If
		End If
		' Clearing the flag before closing marks the value now in Grid as accepted.
		CancelFlag = False
		Me.Close()
	End Sub
	
	
End Class
