' Adds items picked from the search list, the tree or a protocol to the exercise program held in
' Exercises, and shows each one in the LBSelect list box. After each addition the picture page is
' rebuilt and Exercises.CheckOrder runs. A Location of -1 appends, and any other value inserts at
' that list position. MoveSearchRow reads the already open DsExercises recordset. MoveProtocolRow
' queries the database and passes item keys to MoveProtocolItem, once for a single item or once
' per row for a whole protocol. Each entry path stops at 75 exercises, and RefreshMenu sets the
' menu options whose state decides which name is displayed.
Imports Leadtools
Imports Leadtools.ImageProcessing
Partial Class CTabFavorite
	Implements ITab
	
	
	''' <summary>
	''' Index is the zero-based row of DsExercises to add, and -1 means nothing is selected.
	''' </summary>
	Public Sub MoveSearchRow(ByVal Index As Integer, Optional ByVal Location As Short = -1)
		On Error GoTo ErrHandler
		Dim N As Short
		
		If Index = -1 Then Exit Sub
		
		
		If DsExercises Is Nothing Then Exit Sub
		
		If Exercises.ExerciseCount >= 75 Then
			MsgBox("Unable to add more than 75 exercises to an exercise program.", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		
		' Walks the recordset from the first row and moves forward Index times, so Index 3 leaves
		' the cursor on the fourth row.
		DsExercises.MoveFirst()
		
		N = 0
		Do While N <> Index
			DsExercises.MoveNext()
			N = N + 1
		Loop 
		
		Dim E As CExercise
		Dim T As CTopic
		
		' Search mode 2 lists standard text rows, which become topics keyed by Text_Counter. Here
		' the topic is inserted at Location, the same position used in the list box.
		If CmSearch.SelectedIndex = 2 Then
			If Location = -1 Then
				T = Exercises.AddTopic(DsExercises.Fields("Text_Counter").Value)
				T.Description = DsExercises.Fields("Description").Value
				BForm.LBSelect.Items.Add(DsExercises.Fields("Description").Value)
			Else
				T = Exercises.InsertTopic(DsExercises.Fields("Text_Counter").Value, Location)
				T.Description = DsExercises.Fields("Description").Value
				BForm.LBSelect.Items.Insert(Location, DsExercises.Fields("Description").Value)
				
			End If
		Else
			' An exercise is always added through AddExercise with -1, whatever Location is.
			' NameType "C" gives a standard flag of True and anything else False. The entry starts
			' with no description, sets or repetitions, and ".cmp" is appended to the picture
			' name.
			E = Exercises.AddExercise(DsExercises.Fields("Exercise_Counter").Value, DsExercises.Fields("Exercise_Code").Value, IIf(NameType = "C", True, False), "M", -1)
			E.Picture = DsExercises.Fields("Picture").Value & ".cmp"
			E.Alignment = DsExercises.Fields("Alignment").Value
			E.Exercise_Description = ""
			E.Sets = 0
			E.Repetitions = 0
			' The common name is shown only when that name option is checked and the field holds
			' more than one character. Otherwise the first column of the recordset row is shown.
			If BForm._ABSearchName_1.Checked And PIC.DBLen(DsExercises.Fields("CommonName").Value) > 1 Then
				If Location = -1 Then
					BForm.LBSelect.Items.Add(DsExercises.Fields("CommonName").Value)
				Else
					BForm.LBSelect.Items.Insert(Location, DsExercises.Fields("CommonName").Value)
				End If
			Else
				If Location = -1 Then
					BForm.LBSelect.Items.Add(DsExercises.Fields(0).Value)
				Else
					BForm.LBSelect.Items.Insert(Location, DsExercises.Fields(0).Value)
				End If
				
			End If
		End If
		
		' Selects the entry just placed, which is the last item when appending and the inserted
		' position otherwise.
		If Location = -1 Then
			BForm.LBSelect.SelectedIndex = FBase.LBSelect.Items.Count - 1
		Else
			BForm.LBSelect.SelectedIndex = Location
		End If
		
		FBase.CPicSelect.BuildPage(-1)
		
		Exercises.CheckOrder(FBase.LBSelect)
		LB.Focus()
		Exit Sub
		
' Error 3167 shows a notice and the sub ends. Any other error from 3001 to 3499 shows its number
' and text, and then End stops the whole program. Every remaining error resumes at the statement
' after the one that failed.
ErrHandler: 
		If Err.Number = 3167 Then
			MsgBox("Selected row has been deleted by user.  Updating list.", MsgBoxStyle.OkOnly, Security.Title)
		ElseIf Err.Number > 3000 And Err.Number < 3500 Then 
			MsgBox("Error in MoveSearchRow. Error - " & Str(Err.Number) & ": " & ErrorToString(), MsgBoxStyle.OkOnly, Security.Title)
			End
		Else
			Resume Next
		End If
	End Sub
	
	' This subroutine moves an item either from the protocol table (as an exercise group ) or
	'from the exercise table. In both cases, it moves exercises and names of exercise groups.
	Private Sub MoveProtocolItem(ByVal S As String, ByVal Location As Short, ByVal ProtNum As Short)
		Dim ADORs As New CADORecordset
        Dim StrSQL As String
        Dim standardFlag As Boolean
		Dim E As CExercise
		Dim T As CTopic
		
		If Exercises.ExerciseCount >= 75 Then
			MsgBox("Unable to add more than 75 exercises to an exercise program.", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		
		' S is a one-character prefix followed by a counter. "P12" selects Standard_Text row 12,
		' while "B34" selects the exercise with code B and counter 34. CInt raises an error if the
		' rest is not numeric, and this sub has no error handler.
		If S.Substring(0, 1) = "P" Then
			'this is a standard text row
			StrSQL = "Select Description, Text_Counter from Standard_Text Where "
			StrSQL = StrSQL & "Text_Counter = " & CInt(S.Substring(1))
			ADORs.Open(StrSQL, DB, False)
			' A key with no matching row adds nothing and skips the page rebuild at the end.
			If ADORs.EOF Then Exit Sub
			If Location = -1 Then
				FBase.LBSelect.Items.Add(ADORs.Fields("Description").Value)
				T = Exercises.AddTopic(ADORs.Fields("Text_Counter").Value)
				FBase.LBSelect.SelectedIndex = FBase.LBSelect.Items.Count - 1
			Else
				FBase.LBSelect.Items.Insert(Location, ADORs.Fields("Description").Value)
				T = Exercises.InsertTopic(ADORs.Fields("Text_Counter").Value, Location)
				FBase.LBSelect.SelectedIndex = Location
			End If
			T.Description = ADORs.Fields("Description").Value
		Else
			'this is an exercise row
            StrSQL = "Select Exercise.Exercise_Counter, Exercise.Exercise_Code, Exercise_Description, "
            StrSQL = StrSQL & "CommonName, Picture, Alignment "
            ' Quotes in the code character are doubled before it goes into the SQL literal. The
            ' join keeps only the Picture row with Picture_Seq 0, which supplies the picture and
            ' alignment.
            StrSQL = StrSQL & "From Exercise, Picture where Exercise.Exercise_Code = '" & Replace(S.Substring(0, 1), "'", "''")
            StrSQL = StrSQL & "' and Exercise.Exercise_Counter = " & CInt(S.Substring(1)) & " and "
            StrSQL = StrSQL & "Exercise.Exercise_Counter = Picture.Exercise_Counter and "
            StrSQL = StrSQL & "Exercise.Exercise_Code = Picture.Exercise_Code and Picture_Seq = 0 "
            ADORs.Open(StrSQL, DB, False)
            If ADORs.EOF Then Exit Sub
            If Location = -1 Then
                ' In this path any NameType other than "A" sets the standard flag. ProtNum is
                ' passed to Exercises unchanged, and when inserting, the Exercises entry uses the
                ' same Location as the list box.
                standardFlag = IIf(NameType = "A", False, True)
                E = Exercises.AddExercise(ADORs.Fields("Exercise_Counter").Value, ADORs.Fields("Exercise_Code").Value, standardFlag, "M", ProtNum)
            Else
                standardFlag = IIf(NameType = "A", False, True)
                E = Exercises.InsertExercise(ADORs.Fields("Exercise_Counter").Value, ADORs.Fields("Exercise_Code").Value, Location, standardFlag, "M", ProtNum)
            End If

            E.Picture = ADORs.Fields("Picture").Value & ".cmp"
            E.Alignment = ADORs.Fields("Alignment").Value
            E.Exercise_Description = ""
            E.Sets = 0
            E.Repetitions = 0

            ' The displayed name is chosen by the same rule as in MoveSearchRow, but the fallback
            ' here is Exercise_Description.
            If FBase._ABSearchName_1.Checked And PIC.DBLen(ADORs.Fields("CommonName").Value) > 1 Then
                If Location = -1 Then
                    FBase.LBSelect.Items.Add(ADORs.Fields("CommonName").Value)
                    FBase.LBSelect.SelectedIndex = FBase.LBSelect.Items.Count - 1
                Else
                    FBase.LBSelect.Items.Insert(Location, ADORs.Fields("CommonName").Value)
                    FBase.LBSelect.SelectedIndex = Location
                End If
            Else
                If Location = -1 Then
                    FBase.LBSelect.Items.Add(ADORs.Fields("Exercise_Description").Value)
                    FBase.LBSelect.SelectedIndex = FBase.LBSelect.Items.Count - 1
                Else
                    FBase.LBSelect.Items.Insert(Location, ADORs.Fields("Exercise_Description").Value)
                    FBase.LBSelect.SelectedIndex = Location
                End If
            End If
        End If
		
		' Runs only after a row was found, so the page and order checks always see the new entry.
		FBase.CPicSelect.BuildPage(-1)
		Exercises.CheckOrder(FBase.LBSelect)
		TR.Focus()
	End Sub
	
	Public Sub MoveProtocolRow(ByVal S As String, ByVal Location As Short)
		' This function moves an item from the protocol table into the place in the list box
		' selected by the user.
		' If the protocol has been from the tree view, the number is tagged in the node object.
		' If the protocol comes from the list view, the number is the first part of the string
		' passed stripped from the third char to the end of the string.
		
        Dim StrSQL As String
        Dim ADORs As New CADORecordset
        Dim protocol_Index As Short
        Dim itemCount As Integer
		
        If Exercises.ExerciseCount() >= 75 Then
            MsgBox("Unable to add more than 75 exercises to an exercise program.", MsgBoxStyle.OkOnly, Security.Title)
        Else
            ' A "|" marks a single item picked under a protocol node in the tree. The text before
            ' it is the item key, so "B34|x" gives "B34", and the protocol number is the parent
            ' node's Tag after its first character.
            If InStr(S, "|") Then
                S = S.Substring(0, InStr(S, "|") - 1)
                protocol_Index = CInt(TR.SelectedNode.Parent.Tag.Substring(1))
                MoveProtocolItem(S, Location, protocol_Index)
            Else
                'this is a protocol being moved.  We do this by taking each
                'element of the protocol and moving it.
                'MoveProtocolItem receives to letter code of the exercise


                StrSQL = "Select Exercise_Code, Exercise_Counter, Standard_Flag, Exercise_Seq, Comment "
                ' Otherwise S is a protocol key, and the text after its first character is
                ' Protocol_Counter. Rows are read in Exercise_Seq order, so items are added in
                ' protocol order.
                StrSQL = StrSQL & "from Protocol where Language_Code = 0 and Protocol_Counter = " & CInt(S.Substring(1))
                StrSQL = StrSQL & " order by Exercise_Seq "
                ADORs.Open(StrSQL, DB, False)

                ' Every item goes through MoveProtocolItem, which checks the 75 limit again. Once
                ' the count reaches 75, each remaining item shows the message and is skipped.
                While Not ADORs.EOF()
                    itemCount = FBase.LBSelect.Items.Count
                    ' Standard text rows become "P" keys and exercise rows become
                    ' code-plus-counter keys, which are the two formats MoveProtocolItem parses.
                    ' The protocol number is passed as text and converted to Short.
                    If ADORs.Fields("Standard_Flag").Value Then
                        MoveProtocolItem("P" & CStr(ADORs.Fields("Exercise_Counter").Value), Location, S.Substring(1))
                    Else
                        MoveProtocolItem(ADORs.Fields("Exercise_Code").Value & CStr(ADORs.Fields("Exercise_Counter").Value), Location, S.Substring(1))
                    End If
                    ' Each non-empty comment replaces Exercises.Comment, so when several rows have
                    ' comments the last one is kept.
                    If Not IsDBNull(ADORs.Fields("Comment").Value) AndAlso Len(ADORs.Fields("Comment").Value) > 0 Then
                        Exercises.Comment = ADORs.Fields("Comment").Value
                    End If
                    ' When inserting, Location moves past whatever was just added so the next item
                    ' lands after it. For example, inserting at 3 adds one item and the next goes
                    ' to 4. A skipped item leaves Location unchanged, and appending needs no
                    ' adjustment.
                    If Location <> -1 Then Location = CShort(Location + (FBase.LBSelect.Items.Count - itemCount))
                    ADORs.MoveNext()
                End While
            End If
        End If
		
	End Sub
	
	Public Sub RefreshMenu() Implements ITab.RefreshMenu
		'	Don't do anything if the parents FBase object is not loaded.
		'	All that will happen is that we will get an error because the
		'	parents objects are undefined.
		If Not ParentFBase Then Exit Sub

		' Search mode 0 enables the three list options and checks exactly one of them: SearchType
		' "L" checks the first, "N" the second and any other value the third. ABUndo is updated
		' only in this mode. Other modes disable and clear all three options.
		If CmSearch.SelectedIndex = 0 Then
            FBase.ABSearchList0.Enabled = True
            FBase.ABSearchList1.Enabled = True
            FBase.ABSearchList2.Enabled = True
            FBase.ABUndo.Enabled = UndoFlag
			
			If SearchType = "L" Then
                FBase.ABSearchList0.Checked = True
                FBase.ABSearchList1.Checked = False
                FBase.ABSearchList2.Checked = False
			ElseIf SearchType = "N" Then 
                FBase.ABSearchList0.Checked = False
                FBase.ABSearchList1.Checked = True
                FBase.ABSearchList2.Checked = False
			Else
                FBase.ABSearchList0.Checked = False
                FBase.ABSearchList1.Checked = False
                FBase.ABSearchList2.Checked = True
			End If
		Else
            FBase.ABSearchList0.Enabled = False
            FBase.ABSearchList1.Enabled = False
            FBase.ABSearchList2.Enabled = False
            FBase.ABSearchList0.Checked = False
            FBase.ABSearchList1.Checked = False
            FBase.ABSearchList2.Checked = False
		End If
		
		' The name options apply in modes 0 and 1. NameType "A" checks option 0 and any other
		' value checks option 1, and MoveProtocolItem reads FBase._ABSearchName_1 to choose the
		' displayed name.
		If CmSearch.SelectedIndex = 0 Or CmSearch.SelectedIndex = 1 Then
            FBase._ABSearchName_0.Enabled = True
            FBase._ABSearchName_1.Enabled = True
			If NameType = "A" Then
                FBase._ABSearchName_0.Checked = True
                FBase._ABSearchName_1.Checked = False
			Else
                FBase._ABSearchName_0.Checked = False
                FBase._ABSearchName_1.Checked = True
			End If
		Else
            FBase._ABSearchName_0.Enabled = False
            FBase._ABSearchName_1.Enabled = False
            FBase._ABSearchName_0.Checked = False
            FBase._ABSearchName_1.Checked = False
		End If
	End Sub
End Class
