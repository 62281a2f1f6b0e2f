''' <summary>
''' Lists practitioners from the shared DsPractitioner recordset in LBPract and lets the user add
''' them, change their name or email, or delete them. The list is filled in recordset order, so a
''' list index is turned back into a record by stepping the recordset forward that many times from
''' its first row. Delete and edit rely on this and refill the list after each database change to
''' keep the two aligned. Both refuse rows that ManagementUser flags. DeleteFlag blocks editing
''' while a delete refills the list, and Alt key combinations or Escape trigger the buttons.
''' </summary>
Friend Class FmPract
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Set True for the length of a delete so that double-click and Edit are ignored until the list
	''' has been refilled.
	''' </summary>
	Private DeleteFlag As Boolean

	Private Sub FmPract_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
		Dim KeyCode As Short = eventArgs.KeyCode
		' KeyData holds the modifier flags in its upper bits, and dividing by &H10000 leaves only
		' those, so 4 means Alt with no Shift or Ctrl; for example, Alt+Shift+A gives 5 and does
		' nothing.
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		' Check for alt-key combination or escape being pressed
		If Shift = 4 Or KeyCode = 27 Then
			' for add
			If KeyCode = 97 Or KeyCode = System.Windows.Forms.Keys.A Then
				PBAdd_Click(PBAdd, New System.EventArgs())
				' for help
			ElseIf KeyCode = 104 Or KeyCode = System.Windows.Forms.Keys.H Then 
				PBHelp_Click(PBHelp, New System.EventArgs())
				' for edit
			ElseIf KeyCode = System.Windows.Forms.Keys.E Or KeyCode = 101 Then 
				PBEdit_Click(PBEdit, New System.EventArgs())
				' for Delete
			ElseIf KeyCode = System.Windows.Forms.Keys.D Or KeyCode = 100 Then 
				PBDelete_Click(PBDelete, New System.EventArgs())
				' for done
			ElseIf KeyCode = 99 Or KeyCode = System.Windows.Forms.Keys.C Or KeyCode = System.Windows.Forms.Keys.Escape Then 
				' Escape needs no Alt: KeyCode 27 passes the outer test and matches Keys.Escape
				' here, which closes the form.
				PBCancel_Click(PBCancel, New System.EventArgs())
			End If
		End If
	
	End Sub
	
	Private Sub FmPract_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo Err_Rtn
		' Item i in the list matches the record reached by i MoveNext calls after MoveFirst, and
		' the edit and delete code depends on this order.
		DsPractitioner.MoveFirst()
		Do Until DsPractitioner.EOF
			LBPract.Items.Add(DsPractitioner.Fields("Practitioner_Name").Value)
			DsPractitioner.MoveNext()
		Loop 
		DeleteFlag = False
		Exit Sub
		
Err_Rtn: 
		' Error 3021 ends the fill quietly and keeps the items already added; any other error
		' skips the failing statement and the loop carries on.
		If Err.Number = 3021 Then
			Exit Sub
		End If
		Resume Next
	End Sub

    Private Sub LBPract_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LBPract.DoubleClick

        If DeleteFlag = True Then
            Exit Sub
        End If

        PractEdit()
    End Sub

	Private Sub PBAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBAdd.Click
		' Add a new practitioner
        Dim DsPractitioner2 As CADORecordset
		Dim NewPract As DataRow
		' Open a window to get the practitioner name
        DsPractitioner2 = New CADORecordset
		Dim TxName As New FmAddPra
		On Error GoTo ErrHandler
		TxName.PractName = ""
		TxName.ShowDialog(Me)
		' A blank or all-space name from the dialog means nothing is added.
		If Len(Trim(TxName.PractName)) > 0 Then
			'Get the next practitioner code
			Dim Sele As String
            Dim LastProtocolCode As Short
			Sele = "Select Max(Practitioner_Code) from Practitioner"
			DsPractitioner2.Open(Sele, DB, False)
            ' The new code is one more than the largest existing code, so a maximum of 7 gives 8,
            ' and an empty table returns Null and gives 1. Because the variable is Short, a result
            ' above 32767 raises an error that goes to the handler.
            If IsDBNull(DsPractitioner2.Fields(0).Value) Then
                LastProtocolCode = 1
            Else
                LastProtocolCode = DsPractitioner2.Fields(0).Value + 1
            End If
            DsPractitioner2.Close()
			' On an empty recordset this raises 3021, and the handler resumes past it.
			DsPractitioner.MoveFirst()
			NewPract = DsPractitioner.NewRow
			NewPract.Item("Practitioner_Name") = TxName.PractName
            NewPract.Item("Practitioner_Code") = LastProtocolCode
            NewPract.Item("Office_Code") = GetReg("Office", "MASTER")  ' Master office code
			NewPract.Item("Email") = TxName.PractEmail
			DsPractitioner.Insert(NewPract, "Practitioner")
			LBPract.Items.Add(TxName.PractName)
		End If
		TxName.Dispose()
		Exit Sub
		
ErrHandler: 
		If Err.Number = 3021 Then
			Resume Next
		End If
		' Any other error shows its number and text, and End then stops the whole program.
		MsgBox("Error in Add Practitioner.  Error = " & Str(Err.Number) & ": " & ErrorToString(), MsgBoxStyle.OkOnly, Security.Title)
		End
	End Sub
	
	Private Sub PBCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click
		'Hide the form
		Me.Close()
	End Sub

	Private Function ManagementUser(ByVal Code As Long) As Boolean
		'Determine if this user can be modified from this screen
        Dim RS As CADORecordset
		Dim Sele As String

        RS = New CADORecordset
		
		' Without ManageExists, no practitioner is treated as managed.
		If Not ManageExists Then
			ManagementUser = False
			Exit Function
		End If
		
		'Open the security recordset
		Sele = "Select PractitionerLogin from Practitioner where Practitioner_Code = "
		Sele = Sele & Code.ToString
		RS.Open(Sele, DB, False)
		' A practitioner counts as managed when its PractitionerLogin is not Null.
		If IsDBNull(RS.Fields(0).Value) Then
			ManagementUser = False
		Else
			ManagementUser = True
		End If
		RS.Close()
	End Function
	
	Private Sub PBDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBDelete.Click
      
        Dim RowNum As Short
        Dim USR As CADORecordset = New CADORecordset
        'Make sure that they have selected a row first
        If LBPract.SelectedIndex = -1 Then
            Beep()
            MsgBox("You must select a row in order to delete it.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		Dim Response As Short
		Response = MsgBox("Are you sure you want to delete the staff member?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "")
		If Response = MsgBoxResult.No Then
			Exit Sub
		End If

		' Find out which row was selected
		DsPractitioner.MoveFirst()
		RowNum = 0
		' Steps to the selected record using the matching list and recordset order set up by
		' FmPract_Load.
		Do Until RowNum = Me.LBPract.SelectedIndex
			RowNum = RowNum + 1
			DsPractitioner.MoveNext()
		Loop 

		' Check to see if this user can be modified form here
		If ManagementUser(DsPractitioner.Fields("Practitioner_Code").value) Then
			MsgBox("You can not delete this user from here.  Use Mangement Maker to delete.", MsgBoxStyle.OkOnly, Security.Title)
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			Exit Sub
		End If

		'See if this staff member has favorites on his name
        Dim Sele As String
		Sele = "Select Practitioner_Code from Favorites where Practitioner_Code = "
		Sele = Sele & DsPractitioner.Fields("Practitioner_Code").value.ToString
		USR.Open(Sele, DB, False)
		Dim Msg As MsgBoxResult
		' A second confirmation is asked only when the practitioner has at least one row in
		' Favorites.
		If Not USR.EOF Then
			Msg = MsgBox("This staff member has exercises marked as favorites. " & "If you delete this staff member those favorites will be deleted. " & "Are you sure you want to continue?", MsgBoxStyle.YesNo, Security.Title)
			If Msg = MsgBoxResult.No Then
				System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
				USR.Close()
				Exit Sub
			End If
		End If
		USR.Close()

		'Delete the favorites
		DeleteFlag = True
		' The Favorites rows are removed before the practitioner row they refer to.
		Sele = "Delete from Favorites where Practitioner_Code = " & CStr(DsPractitioner.Fields("Practitioner_Code").value)
		DC.Execute(Sele)
		Sele = "Delete from Practitioner Where Practitioner_Code = " & CStr(DsPractitioner.Fields("Practitioner_Code").value)
		DC.Execute(Sele)
		DsPractitioner.Requery()
		' The list is filled again from the re-sorted recordset, so both stay in the same order.
		LBPract.Items.Clear()
		' The refill reuses the Load handler, and DeleteFlag stays True until it returns.
		FmPract_Load(Me, New System.EventArgs())
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		DeleteFlag = False
	End Sub

	Private Sub PBEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBEdit.Click
		If DeleteFlag = True Then
			Exit Sub
		End If
		PractEdit()
		' Focus goes back to the Edit button after the dialog closes.
		PBEdit.Focus()
	End Sub

    Private Sub PBHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBHelp.Click
        ' Opens the staff_maintain.htm topic from the help file at HelpPath.
        System.Windows.Forms.Help.ShowHelp(Me, HelpPath, "staff_maintain.htm")
    End Sub

    Private Sub PractEdit()
        Dim RowNum As Short

        ' Make sure that they have selected a row first
        If Me.LBPract.SelectedIndex = -1 Then
            Beep()
            MsgBox("You must select a row in order to edit it.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        ' Find out which row was selected
        DsPractitioner.MoveFirst()
        RowNum = 0
        Do Until RowNum = Me.LBPract.SelectedIndex
            RowNum = RowNum + 1
            DsPractitioner.MoveNext()
        Loop 
        ' Check to see if this user can be modified form here
        If ManagementUser(DsPractitioner.Fields("Practitioner_Code").value) Then
            MsgBox("You can not edit this user from here.  Use Mangement Maker to edit.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        ' Open a window to get the name
        Dim TxName As New FmAddPra
        TxName.PractName = LBPract.Items(LBPract.SelectedIndex)
        ' A Null email is shown in the dialog as an empty string.
        TxName.PractEmail = IIf(IsDBNull(DsPractitioner.Fields("Email").Value), "", DsPractitioner.Fields("Email").Value)
        TxName.ShowDialog(Me)

        ' Clearing the name in the dialog cancels the edit without touching the database.
        If Len(Trim(TxName.PractName)) > 0 Then
            ' Move to the record that was clicked on
            DsPractitioner.MoveFirst()
            RowNum = 0
            Do Until RowNum = Me.LBPract.SelectedIndex
                RowNum = RowNum + 1
                DsPractitioner.MoveNext()
            Loop
            Dim Sele As String
            ' Apostrophes are doubled so that a name or email containing one stays inside its SQL
            ' string literal.
            Sele = "Update Practitioner Set " & _
            "Practitioner_Name = '" & Replace(TxName.PractName, "'", "''") & "', " & _
            "Email = '" & Replace(TxName.PractEmail, "'", "''") & "' " & _
            "where Practitioner_Code = " & DsPractitioner.Fields("Practitioner_Code").value

            DC.Execute(Sele)
            DsPractitioner.Requery()
            ' The re-sorted recordset fills the list again, so both stay in the same order.
            LBPract.Items.Clear()
            FmPract_Load(Me, New System.EventArgs())
            ' Selects the edited entry again by its new text once the list has been rebuilt.
            LBPract.SelectedItem = TxName.PractName
        End If
        TxName.Dispose()
    End Sub

End Class
