' Edits which search criteria a tab uses and the tab's display options, reading them from the
' SearchCriteria, TabCriteria and Tabs tables and writing them back. On load a CSearchGroups
' object is created for this form, Select All buttons are added under the groups, and PopulateData
' fills the criteria groups and option controls. The check-box handlers clear the pediatric and
' yoga sub-groups when their parent boxes are cleared, and they set Changed, which the Cancel
' button uses to offer a save. SaveScreen is the one write path, shared by the OK, Done and
' Previous buttons.
Option Strict Off
Option Explicit On
Public Class FmTabCriteria
	
	''' <summary>
	''' Must be set before the form loads, because every query here filters on it.
	''' </summary>
	Public TabId As Short
	''' <summary>
	''' A value of "N" at load hides OK and leaves Done and Previous showing; any other value hides
	''' Done and Previous instead. A successful save through Previous sets it to "B", and one
	''' through Done sets it to "".
	''' </summary>
	Public TabType As String = ""
	
	''' <summary>
	''' Loaded from Tabs.Criteria; SaveScreen strips each name found in it from the exclusive
	''' criteria before storing them.
	''' </summary>
	Private Criteria As String = ""
	Private CSGroups As CSearchGroups
	''' <summary>
	''' Set by any edit and cleared after load and after a save; Cancel asks whether to save only
	''' while it is True.
	''' </summary>
	Private Changed As Boolean
	
	''' <summary>
	''' The button's Tag holds the name of the group it sits under, so the loop finds that group,
	''' refuses if it is disabled, and checks every box in it.
	''' </summary>
	Private Sub PB_Click(ByVal sender As System.Object, ByVal E As System.EventArgs) 
		Dim PB As System.Windows.Forms.Button = CType(sender, System.Windows.Forms.Button)
		For Each C As System.Windows.Forms.Control In Me.Controls
			If C.Name = PB.Tag Then
				If Not C.Enabled Then
					MsgBox("Unable to select check boxes because the specialized category has not been selected.", 0 + 0 + 0, Security.Title)
					Exit Sub
				End If
				' Setting Checked in code does not raise Click, so CB_Click is called directly for
				' CBYoga and the CBPed boxes to run the same sub-group logic.
				For Each Ct As System.Windows.Forms.CheckBox In C.Controls
					Ct.Checked = True
					If Ct.Name = "CBYoga" Or Ct.Name.StartsWith("CBPed") Then
						CB_Click(Ct, Nothing)
					End If
				Next Ct
			End If
		Next C
	End Sub
	
	''' <summary>
	''' Only boxes tagged Infant_Flag, Child_Flag or Yoga_Flag get extra handling, and only while
	''' CBProtocol is unchecked; any other box just marks the form changed.
	''' </summary>
	Friend Sub CB_Click(ByVal sender As System.Object, ByVal E As System.EventArgs)
		Dim C As System.Windows.Forms.Control
		Dim Ct As System.Windows.Forms.CheckBox = Nothing
        Dim CB As System.Windows.Forms.CheckBox = CType(sender, System.Windows.Forms.CheckBox)
		Changed = True
        If (CB.Tag = "Infant_Flag" Or CB.Tag = "Child_Flag" Or CB.Tag = "Yoga_Flag") And Not CBProtocol.Checked Then
            For Each C In Me.Controls 'find the control based on the sender's tag value
                If C.GetType.ToString = "System.Windows.Forms.GroupBox" Then
                    Dim G As System.Windows.Forms.GroupBox = CType(C, System.Windows.Forms.GroupBox)
                    ' Ct becomes the first CBPed box in GSpecialized other than the sender. The
                    ' "Pediatric Type:" group is cleared only when both the sender and Ct are
                    ' unchecked.
                    If C.Text = "Pediatric Type:" And CB.Name.StartsWith("CBPed") Then 'Ped boxes have only one category which can be checked simultaneously
                        For Each Sg As System.Windows.Forms.Control In Me.Controls
                            If Sg.Name = "GSpecialized" Then
                                For Each Sc As System.Windows.Forms.Control In Sg.Controls
                                    If Sc.Name.StartsWith("CBPed") And Sc.Name <> CB.Name Then
                                        Ct = CType(Sc, System.Windows.Forms.CheckBox)
                                        Exit For
                                    End If
                                Next Sc
                                Exit For
                            End If
                        Next Sg
                        If CB.Checked Or Ct.Checked Then 'if there is more than one checked, 
                            'then that screen needs the children code and we should uncheck
                            'the boxes that we don't need
                        Else
                            For Each Cti As System.Windows.Forms.CheckBox In G.Controls 'uncheck all the items
                                Cti.Checked = False
                            Next Cti
                        End If
                        Exit For
                    ElseIf C.Text = "Yoga Pos.:" And CB.Name = "CBYoga" Then 'there's only one yoga checkbox
                        ' When CBYoga is unchecked, every box in the "Yoga Pos.:" group is
                        ' cleared; checking it leaves that group alone.
                        If CB.Checked Then 'don't do anything
                        Else 'uncheck all the yoga boxes
                            For Each Cti As System.Windows.Forms.CheckBox In G.Controls
                                Cti.Checked = False
                            Next Cti
                        End If
                        Exit For
                    End If
                End If
            Next C
        End If
    End Sub
	
	''' <summary>
	''' Every control whose name starts with "G", apart from the three named ones, is moved down 27
	''' pixels to make room, and a 65-by-25 Select All button is placed 1 pixel below it.
	''' </summary>
	Private Sub AddSelectAll()
		Dim PB As System.Windows.Forms.Button
		For Each C As System.Windows.Forms.Control In Me.Controls 'need to add buttons for each control at runtime
			If C.Name.StartsWith("G") And C.Name <> "GSearchType" And C.Name <> "GSearchResults" And C.Name <> "GName" Then
                ' GPilates gets an extra shift. At Top 40 it moves to 67, then passes the next
                ' test and moves to 94. Other groups at 40 stay put.
                If C.Name = "GPilates" Then
                    C.Top = C.Top + 27
                End If
                If C.Top <> 40 Then
                    C.Top = C.Top + 27
                End If
                PB = New System.Windows.Forms.Button
                PB.Name = "PB" & C.Name
                PB.Tag = C.Name
                PB.Top = C.Top + C.Height + 1
                ' Centres the button under the group, e.g. Left 10 and Width 200 give 10 + (135 \
                ' 2) = 77.
                PB.Left = C.Left + ((C.Width - 65) \ 2)
                PB.Text = "Select All"
                PB.Width = 65
                PB.Height = 25
                AddHandler PB.Click, AddressOf PB_Click
                Me.Controls.Add(PB)
            End If
        Next C
    End Sub
	
	Private Sub FmTabCriteria_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		CSGroups = New CSearchGroups(-2, Me, 1, 40, 788, 550, False)
		AddSelectAll()
		If TabType = "N" Then
			PBOK.Visible = False
		Else
			PBDone.Visible = False
			PBPrev.Visible = False
		End If
		PopulateData()
		' PopulateData sets CBProtocol.Checked, which raises CheckedChanged and sets Changed, so
		' the flag is cleared only after loading.
		Changed = False
	End Sub
	
	Private Sub PopulateData()
		Dim RS As New CADORecordset
		Dim SQL As String
		Dim S As String = ""
		
		SQL = "Select Criteria from SearchCriteria where CriteriaId in (Select "
		SQL = SQL & "CriteriaId from TabCriteria where TabId = " & TabId & ")"
		RS.Open(SQL, DB, False)
		Do While Not RS.EOF
			' Builds a list such as "[A_Flag],[B_Flag]," for SetCriteria. A tab with no linked
			' rows leaves S empty and skips the call.
			S += "[" & RS.Fields("Criteria").Value & "],"
			RS.MoveNext()
		Loop 
		If Len(S) > 1 Then
			CSGroups.SetCriteria(S)
		End If
		RS.Close()
		
		SQL = "Select DropDownFlag, MusclesFlag, PictureFlag, ProtocolFlag, "
		SQL = SQL & "MusclesGroupFlag, DefaultSearchType, DefaultNameType, Criteria "
		SQL = SQL & "From Tabs where TabId = " & TabId
		RS.Open(SQL, DB, False)
		If RS.Fields("DropDownFlag").Value Then
			CBDropDowns.Checked = True
		End If
		If RS.Fields("MusclesFlag").Value Then
			RBMuscles.Checked = True
		End If
		If RS.Fields("PictureFlag").Value Then
			RBBodyAreaPicture.Checked = True
		End If
		If RS.Fields("ProtocolFlag").Value Then
			CBProtocol.Checked = True
		End If
		If RS.Fields("MusclesGroupFlag").Value Then
			RBMuscleGroups.Checked = True
		End If
		' A null DefaultNameType selects Anatomical. Any value other than "A" selects Common.
		If Not IsDBNull(RS.Fields("DefaultNameType").Value) Then
			If RS.Fields("DefaultNameType").Value = "A" Then
				RBAnatomical.Checked = True
			Else
				RBCommon.Checked = True
			End If
		Else
			RBAnatomical.Checked = True
		End If
		' A null DefaultSearchType selects List. A value other than P, N or L selects none of the
		' three.
		If Not IsDBNull(RS.Fields("DefaultSearchType").Value) Then
			If RS.Fields("DefaultSearchType").Value = "P" Then
				RBPic.Checked = True
			End If
			If RS.Fields("DefaultSearchType").Value = "N" Then
				RBPicName.Checked = True
			End If
			If RS.Fields("DefaultSearchType").Value = "L" Then
				RBList.Checked = True
			End If
		Else
			RBList.Checked = True
		End If
		
		If Not IsDBNull(RS.Fields("Criteria").Value) Then
			Criteria = RS.Fields("Criteria").Value
		End If
		RS.Close()
	End Sub
	
	''' <summary>
	''' Returns False without writing when no criteria are selected. Otherwise it rewrites the tab's
	''' TabCriteria rows and Tabs fields and clears Changed.
	''' </summary>
	Private Function SaveScreen() As Boolean
		Dim RS As New CADORecordset
		Dim SQL As String
		Dim C As String
		Dim E As Integer
		Dim Ix As Integer
		Dim S As String = CSGroups.GetCriteria
		
		If Len(S) < 1 Then
			MsgBox("At least one criteria must be selected for the tab.", 0 + 0 + 0, Security.Title)
			Return False
		End If
		
		' The old links are deleted first, so the loop below recreates the full set from the
		' current selection.
		SQL = "Delete from TabCriteria where TabId = " & TabId
		DC.Execute(SQL)
		' Each pass takes the name ending in "Flag" nearest the front of S. For "(Infant_Flag =
		' 1...", InStr gives 9, so E = 11 (the 0-based "g"). The walk goes back to "(" and the
		' delimiter is dropped, giving "Infant_Flag". Each name must follow a space, "(" or "[".
		Do While InStr(S, "Flag") <> 0
			E = InStr(S, "Flag") + 2
			Ix = E
			C = ""
			Do While Not (C.StartsWith(" ") Or C.StartsWith("(") Or C.StartsWith("["))
				C = S.Substring(Ix, 1) + C
				Ix = Ix - 1
			Loop 
			C = C.Substring(1)
			' Continuing the example, E + 2 = 13 keeps the text from "=" on, dropping the name and
			' the space after it.
			S = S.Substring(E + 2)
			' Each name must match a SearchCriteria row, since its CriteriaId is read straight
			' into the insert.
			SQL = "Select CriteriaId from SearchCriteria where Criteria = '" & Replace(C, "'", "''") & "'"
			RS.Open(SQL, DB, False)
			SQL = "Insert Into TabCriteria (TabId, CriteriaId) Values (" & TabId
			SQL = SQL & ", " & RS.Fields("CriteriaId").Value & ")"
			RS.Close()
			DC.Execute(SQL)
		Loop 
		
		SQL = "Update Tabs Set DropDownFlag = " & IIf(CBDropDowns.Checked, "True", "False")
		SQL = SQL & ", MusclesFlag = " & IIf(RBMuscles.Checked, "True", "False")
		SQL = SQL & ", PictureFlag = " & IIf(RBBodyAreaPicture.Checked, "True", "False")
		SQL = SQL & ", ProtocolFlag = " & IIf(CBProtocol.Checked, "True", "False")
		SQL = SQL & ", MusclesGroupFlag = " & IIf(RBMuscleGroups.Checked, "True", "False")
		' List wins over Picture and Name, which wins over Picture. "P" is the fallback.
		SQL = SQL & ", DefaultSearchType = '" & IIf(RBList.Checked, "L", IIf(RBPicName.Checked, "N", "P"))
		SQL = SQL & "', DefaultNameType = '" & IIf(RBAnatomical.Checked, "A", "C") & "' where TabId = " & TabId
		DC.Execute(SQL)
		
		S = CSGroups.GetExclusiveCriteria
		S = RemoveCriteria(S, Criteria)
		SQL = "Update Tabs Set ExclusiveCriteria = '" & Replace(S, "'", "''") & "' Where TabId = "
		SQL = SQL & TabId
		DC.Execute(SQL)
		
		Changed = False
		Return True
	End Function
	
	''' <summary>
	''' Gathers each run of letters and underscores in C and removes the first match of that name
	''' from S, skipping "and" and "or". Each match is assumed to be followed by four characters
	''' such as " = 1". A run at the very end of C is never checked, because removal happens only
	''' when a following character ends the run.
	''' </summary>
	Private Function RemoveCriteria(ByVal S As String, ByVal C As String) As String
		Dim Cx As String = ""
		
		For I As Integer = 0 To Len(C) - 1
			If Char.IsLetter(C.Chars(I)) Or C.Chars(I) = "_" Then
				Cx = Cx + C.Chars(I)
			Else
				If InStr(S, Cx) > 0 And Len(Cx) > 0 Then
					If Cx.ToLower <> "or" And Cx.ToLower <> "and" Then
						' The character four places after the name tells whether the term closes a
						' group. For "(A_Flag = 1 and B_Flag = 1)" and name B_Flag, InStr gives 17
						' and index 26 holds ")". The "and " at index 12 means 15 characters are
						' removed from index 11, leaving "(A_Flag = 1)".
						If S.Chars(InStr(S, Cx) + Len(Cx) + 3) = ")" Then
							If S.Substring(InStr(S, Cx) - 5, 4) = "and " Then
								S = S.Remove(InStr(S, Cx) - 6, Len(Cx) + 9)
							Else
								S = S.Remove(InStr(S, Cx) - 1, Len(Cx) + 4)
							End If
						Else
							' A term that is not last is removed with its trailing " and ", which
							' is the name length plus 9.
							S = S.Remove(InStr(S, Cx) - 1, Len(Cx) + 9)
						End If
					End If
				End If
				Cx = ""
			End If
		Next I
		
		Return (S)
	End Function
	
	''' <summary>
	''' The three exit buttons differ only in what they leave in TabType after a successful save. A
	''' failed save keeps the form open.
	''' </summary>
	Private Sub PBPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBPrev.Click
		If SaveScreen() Then
			TabType = "B"
			Me.Close()
		End If
	End Sub
	
	Private Sub PBOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBOK.Click
		If SaveScreen() Then
			Me.Close()
		End If
	End Sub
	
	Private Sub PBDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBDone.Click
		If SaveScreen() Then
			TabType = ""
			Me.Close()
		End If
	End Sub
	
	Private Sub PBCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBCancel.Click
		Dim SQL As String
		If Changed Then
			Dim R As Integer = MsgBox("Do you want to save before exiting?", MsgBoxStyle.YesNoCancel, Security.Title)
			If R = MsgBoxResult.Cancel Then
				Return
			ElseIf R = MsgBoxResult.Yes Then
				If Not SaveScreen() Then
					Return
				End If
				Me.Close()
				Return
			End If
		End If
		' Previous is visible only when the form was opened with TabType "N". In that case
		' cancelling deletes the tab's Tabs row and its TabExerciseCriteria rows.
		If PBPrev.Visible Then
			SQL = "Delete from Tabs Where TabId = " & TabId
			DC.Execute(SQL)
			SQL = "Delete from TabExerciseCriteria where TabId = " & TabId
			DC.Execute(SQL)
		End If
		Me.Close()
	End Sub
	
	''' <summary>
	''' Checking Protocol disables the search-results group and calls Enable(-4, False) on the
	''' criteria groups. It also stops CB_Click from clearing the sub-groups.
	''' </summary>
	Private Sub CBProtocol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBProtocol.CheckedChanged
		Changed = True
		If CBProtocol.Checked Then
			CSGroups.Enable(-4, False)
			GSearchResults.Enabled = False
		Else
			CSGroups.Enable(-4, True)
			GSearchResults.Enabled = True
		End If
	End Sub
End Class
