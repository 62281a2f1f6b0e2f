' Edits the search criteria of one exercise: its names, office code, the "both" option, grouped
' flag checkboxes, linked muscles and custom criteria. Load fills the muscle and custom-criteria
' lists, then picks a mode from the public flags: add or translate shows Back/Next wizard buttons,
' review shows Back/Next and loads the stored criteria, and plain editing shows OK/Cancel and
' loads them. Saving updates the Exercise row in two statements, then rewrites the MELink and
' ExerciseCriteriaLink rows by deleting and reinserting them. In add mode, Next first runs
' FmAddPic and inserts a new Exercise row only if that dialog was not backed out of. Every edit
' handler sets Changed, which OK reads to decide whether to ask before closing; Exercise must be
' assigned before the form loads.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Globalization

Friend Class FmCriteria
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Built in Load; it supplies the flag values for inserts, the SET fragments for updates, and
	''' the HasOneFlag/HasTypeFlag checks used by ValidCriteria.
	''' </summary>
	Private CSGroups As CSearchGroups
	''' <summary>
	''' Set by every edit handler below and cleared at the end of Load and after a successful Save,
	''' so OK only prompts for edits made after the form appeared.
	''' </summary>
	Private Changed As Boolean
	''' <summary>
	''' Its Exercise_Counter and Exercise_Code form the key of every query and update here, so it
	''' must be set before the form is shown.
	''' </summary>
	Public Exercise As CExercise
	''' <summary>
	''' When set, OK saves changes without asking, and Load uses the Back/Next layout as in add
	''' mode.
	''' </summary>
	Public TranslateFlag As Boolean = False
	''' <summary>
	''' Cleared only after Next has inserted the row; while it is still set, closing the form sets
	''' BackFlag.
	''' </summary>
	Public AddFlag As Boolean = False
	''' <summary>
	''' Set by the Back button, or by closing in add mode before the insert happened.
	''' </summary>
	Public BackFlag As Boolean = False
    ''' <summary>
    ''' Next saves the existing row instead of inserting one, and Load hides the custom list and
    ''' turns off check-on-click for muscles.
    ''' </summary>
    Public ReviewFlag As Boolean = False
	
	''' <summary>
	''' This handler and the four after it only mark the form as edited; filling the controls from
	''' the database fires them too, which is why Load clears Changed last.
	''' </summary>
	Private Sub EnCommon_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EnCommon.TextChanged
		Changed = True
	End Sub
	
	Private Sub EnName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EnName.TextChanged
		Changed = True
	End Sub
	
    Private Sub LBCustom_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBCustom.SelectedIndexChanged
        Changed = True
    End Sub

    Friend Sub CB_Click(ByVal sender As Object, ByVal E As System.EventArgs) Handles CBBoth.Click
        Changed = True
    End Sub
	
	Private Sub LBMuscles_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LBMuscles.SelectedIndexChanged
		
		Changed = True
		
	End Sub
	
    Private Sub FmCriteria_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Itm As String
        Dim DsCustom As CADORecordset
        DsCustom = New CADORecordset
        ' SetStar is applied to the Body Area and Exercise Type groups; ValidCriteria later
        ' refuses to save unless an Exercise Type flag is set.
        CSGroups = New CSearchGroups(-3, Me, 1, 70, 800, 380, False)
        With CSGroups
            .SetStar("Body Area:", Me)
            .SetStar("Exercise Type:", Me)
            .SetTabOrder(3)
        End With
        ' All three setting branches need Office to be MASTER or ADMIN and show the office field;
        ' only the Matrix branch also shows the promote buttons. When the field stays hidden,
        ' ValidCriteria skips the office check because it tests EnOffice.Visible.
        If GetReg("Kindred", "False") = "True" And (GetReg("Office", "MASTER") = "MASTER" Or GetReg("Office", "MASTER") = "ADMIN") Then
            LOffice.Visible = True
            EnOffice.Visible = True
            PBPromote.Visible = False
            PBPromoteTop.Visible = False

        ElseIf GetReg("Physio", "False") = "True" And (GetReg("Office", "MASTER") = "MASTER" Or GetReg("Office", "MASTER") = "ADMIN") Then
            LOffice.Visible = True
            EnOffice.Visible = True
            PBPromote.Visible = False
            PBPromoteTop.Visible = False

        ElseIf GetReg("Matrix", "False") = "True" And (GetReg("Office", "MASTER") = "MASTER" Or GetReg("Office", "MASTER") = "ADMIN") Then
            LOffice.Visible = True
            EnOffice.Visible = True
            PBPromote.Visible = True
            PBPromoteTop.Visible = True

        Else
            LOffice.Visible = False
            EnOffice.Visible = False
            PBPromote.Visible = False
            PBPromoteTop.Visible = False
        End If
        ' GetPicture writes the exercise number label, e.g. "#U12" for code U; review and edit
        ' modes overwrite it below with "#" & Str(...), and since Str pads non-negative numbers
        ' with a space that gives "# 12".
        GetPicture(Exercise)
        ' Only a default: review and edit modes replace it with the stored Office_Code in
        ' CriteriaFromDatabase.
        EnOffice.Text = GetReg("Office", "MASTER")

        ' MoveFirst is needed because SaveMuscles also moves through DsMuscles.
        ' CriteriaFromMuscles expects this list to be in the same order as its Muscle_Name-sorted
        ' query.
        DsMuscles.MoveFirst()
        Do While DsMuscles.EOF = False
            LBMuscles.Items.Add(DsMuscles.Fields("Muscle_Name").Value)
            DsMuscles.MoveNext()
        Loop


        'Get the custom Criteria
        Itm = "Select Description from ExerciseCriteria order by Description"
        ' Custom criteria are listed by Description, and later saves and deletes look up
        ' ExerciseCriteriaId by that text.
        DsCustom.Open(Itm, DB, False)
        Do While DsCustom.EOF = False
            LBCustom.Items.Add(DsCustom.Fields("Description").Value)
            DsCustom.MoveNext()
        Loop
        DsCustom.Close()

        ' Add and translate leave the controls empty for a new exercise; the other two modes fill
        ' them from the stored row.
        If AddFlag Or TranslateFlag Then
            GOptions.Visible = False
            PBOK.Visible = False
            PBCancel.Visible = False
            PBNext.Visible = True
            PBBack.Visible = True
        ElseIf ReviewFlag Then
            GOptions.Visible = False
            PBOK.Visible = False
            PBCancel.Visible = False
            PBNext.Visible = True
            PBBack.Visible = True
            CriteriaFromDatabase()
            LExerciseNumber.Text = "#" & Str(Exercise.Exercise_Counter)
            LBMuscles.CheckOnClick = False
            LBCustom.Visible = False
        Else
            PBNext.Visible = False
            PBBack.Visible = False
            CriteriaFromDatabase()
            LExerciseNumber.Text = "#" & Str(Exercise.Exercise_Counter)
        End If
        If Security.Program = "E" Then

        End If
        ' Reset after all controls are filled, because filling them fires the change handlers.
        Changed = False
    End Sub

    Private Sub PBBack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBBack.Click
        ' BackFlag is set before Close so it is already in place when the form finishes closing.
        BackFlag = True
        Me.Close()
    End Sub

    Private Sub PBCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click

        Me.Close()
    End Sub

    Private Sub PBHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBHelp.Click

        Help.ShowHelp(Me, HelpPath, "exercise_addcriteria.htm")
    End Sub

    Private Sub PBNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBNext.Click
        Dim Itm, Cols, Vals, Flds As String
        Dim ctr As Single
        Dim FmPic As FmAddPic
        Flds = ""
        Vals = ""
        ' Any runtime error jumps to the handler, which shows the error and then ends the whole
        ' program with End.
        On Error GoTo ALLES_ERROR
        If ValidCriteria() = False Then
            Exit Sub
        End If
        ' Review mode refuses to continue while a module number is still typed but not applied
        ' with Button1, then saves over the existing row instead of inserting.
        If ReviewFlag Then
            If EnMod.Text <> "" Then
                MsgBox("Module not added.")
                Exit Sub
            End If
            If SaveCriteria() Then
                Me.Close()
            End If
            Exit Sub
        End If
        ' The picture dialog runs modally; its BackFlag decides whether the row is inserted, and
        ' its HasVideo goes into the new row.
        FmPic = New FmAddPic
        FmPic.Exercise = Exercise
        FmPic.AddFlag = True
        FmPic.ShowDialog()

        If EnOffice.Text = "" Then EnOffice.Text = "MASTER"
        If FmPic.BackFlag = False Then
            ' Column names build up in Itm and values in Cols in the same order.
            ' Exercise_Short_Description is always 'E', and the date is written as a #MM/dd/yyyy
            ' HH:mm:ss# literal in en-US format whatever the current culture is.
            Itm = "Insert Into Exercise (Exercise_Counter, Exercise_Code, Exercise_Short_Description, "
            Itm = Itm & "Exercise_Description, Update_Date, Delete_Flag, Office_Code, Both_Flag, "
            Itm = Itm & "CommonName, HasVideo, "
            Cols = ") Values (" & Str(Exercise.Exercise_Counter) & ",'" & Exercise.Exercise_Code & "','E','" & Trim(DBQuote(EnName.Text))
            ' A nonzero CheckState writes -1, otherwise 0.
            Cols = Cols & "', #" & Now.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#, 0, '" & Trim(DBQuote(EnOffice.Text)) & "'," & IIf(CBBoth.CheckState, "-1", "0") & ",'" & Trim(DBQuote(EnCommon.Text)) & "', " & IIf(FmPic.HasVideo, "True", "False") & ", "
            ' GetInsertValues fills Flds and Vals; each list gets a trailing comma so the module
            ' columns can follow.
            CSGroups.GetInsertValues(Flds, Vals)
            Itm = Itm & Flds & ","
            Cols = Cols & Vals & ","

            ' Columns Module0 to Module25 are added with -1: under a Kindred, Matrix or Physio
            ' setting all 26 are added, otherwise only those where Security.GetModule(ctr) is
            ' true. Trim(ctr) turns the Single counter into text such as "5".
            If Security.Program = "E" Or GetReg("Kindred", "False") = "True" Or GetReg("Matrix", "False") = "True" Or GetReg("Physio", "False") = "True" Then
                For ctr = 0 To 25
                    If Security.GetModule(CType(ctr, Short)) Then
                        Itm = Itm & "Module" & Trim(ctr) & ","
                        Cols &= "-1,"
                    ElseIf GetReg("Kindred", "False") = "True" Or GetReg("Matrix", "False") = "True" Or GetReg("Physio", "False") = "True" Then
                        Itm = Itm & "Module" & Trim(ctr) & ","
                        Cols &= "-1,"
                    End If
                Next
            End If
            ' Every segment ends in a comma, so dropping the last character closes both lists;
            ' e.g. "...,Module0," becomes "...,Module0" and the values get ")".
            Itm = Itm.Remove(Len(Itm) - 1, 1)
            Cols = Cols.Remove(Len(Cols) - 1, 1) & ")"
            Itm = Itm & Cols
            DC.Execute(Itm)

            ' The link rows are written only after the Exercise row exists.
            SaveMuscles(LBMuscles, Exercise.Exercise_Counter, Exercise.Exercise_Code)
            SaveCustomCriteria()
            ' Cleared before Close so the Closing handler does not set BackFlag after a finished
            ' insert.
            AddFlag = False
            Me.Close()
        End If
        Exit Sub
ALLES_ERROR:
        MsgBox("Error in Criteria Next. Error - " & Str(Err.Number) & ": " & ErrorToString(), MsgBoxStyle.OkOnly, Security.Title)
        End
    End Sub
	
	Private Sub PBOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBOK.Click
        Dim Results As Short
        ' Unchanged forms just close. Yes saves, No closes without saving, and Cancel or a failed
        ' validation keeps the form open.
        If Changed Then
            If TranslateFlag Then
                Results = CShort(vbYes)
            Else
                Results = CShort(MsgBox("The criteria has changed.  Do you wish to save the changes?", MsgBoxStyle.YesNoCancel, ""))
            End If
            If Results = CShort(vbYes) Then
                If SaveCriteria() = False Then Exit Sub
            ElseIf Results = CShort(vbCancel) Then
                Exit Sub
            End If
        End If
        Me.Close()

    End Sub
	
	Private Sub PBPromote_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBPromote.Click
        Dim Itm, Parent As String
        ' An empty parent means the office is already the top one. Otherwise the row is updated at
        ' once, and EnOffice is updated so a later Save writes the same value.
        Parent = GetMatrixParent(EnOffice.Text)
        Select Case Parent
            Case ""
                MsgBox("You are already at the top.")
            Case Else
                Itm = "Update Exercise Set Office_Code = '" & DBQuote(Parent) & "' where Exercise_Counter = "
                Itm = Itm & Exercise.Exercise_Counter & " and Exercise_Code = '" & Exercise.Exercise_Code & "'"
                DC.Execute(Itm)
                EnOffice.Text = Parent
        End Select
    End Sub
	
	Private Sub PBPromoteTop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBPromoteTop.Click
        Dim Itm, TopOffice As String
        ' Moves the row straight to the top office with no check, even when it is already there.
        TopOffice = GetMatrixTop()
        Itm = "Update Exercise Set Office_Code = '" & DBQuote(TopOffice) & "' where Exercise_Counter = "
        Itm = Itm & Exercise.Exercise_Counter & " and Exercise_Code = '" & Exercise.Exercise_Code & "'"
        DC.Execute(Itm)
        EnOffice.Text = TopOffice
    End Sub
	
	Private Sub PBRestore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBRestore.Click
		
		CriteriaFromDatabase()
		
	End Sub
	
	Private Sub PBSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBSave.Click
		
		' Changed stays set if validation rejects the save, so OK will still prompt.
		If SaveCriteria() Then
			Changed = False
		End If
		
	End Sub
	
	Private Sub CriteriaFromDatabase()
		Dim Itm, Cols As String
		Dim ctr As Integer
		Dim DsCustom As New CADORecordset
        Cols = ""
        ' The handler label is also reached on success, so only a nonzero Err.Number shows the
        ' message and ends the program.
        On Error GoTo ALLES_ERROR
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Changed = False
        ' Cleared first so flags from an earlier load or from unsaved edits do not survive a
        ' Restore.
        CSGroups.ClearCriteria()
		
        Itm = "Select * from Exercise where Exercise_Counter = " & Str(Exercise.Exercise_Counter)
        Itm = Itm & " and Exercise_Code = '" & Exercise.Exercise_Code & "'"
        DsCustom.Open(Itm, DB, False)
		
        EnName.Text = DsCustom.Fields("Exercise_Description").Value
        EnCommon.Text = IIf(IsDBNull(DsCustom.Fields("CommonName").Value), "", DsCustom.Fields("CommonName").Value)
        EnOffice.Text = DsCustom.Fields("Office_Code").Value
        ' A True Both_Flag checks the box, anything else clears it.
        CBBoth.CheckState = IIf(DsCustom.Fields("Both_Flag").Value = True, 1, 0)

        ' Every other column ending in "Flag" whose value is True, including Delete_Flag, becomes
        ' a clause for SetCriteria; e.g. X_Flag true and Y_Flag false give "[X_Flag] = 1, ". Null
        ' and False columns are left out.
        For ctr = 0 To DsCustom.Fields.Count - 1
            If DsCustom.Fields(ctr).Name.EndsWith("Flag") And DsCustom.Fields(ctr).Name <> "Both_Flag" Then
                If Not IsDBNull(DsCustom.Fields(ctr).Value) Then
                    If DsCustom.Fields(ctr).Value = True Then
                        Cols = Cols & "[" & DsCustom.Fields(ctr).Name & "] = 1, "
                    End If
                End If
            End If

        Next

        CSGroups.SetCriteria(Cols)

        ' Custom criteria and muscles are checked from their link tables after the flag groups.
        GetValues()

        CriteriaFromMuscles(LBMuscles, Exercise.Exercise_Counter, Exercise.Exercise_Code)

ALLES_ERROR: 
        If Err.Number > 0 Then
            MsgBox("Error in CriteriaFromDatabase. Error - " & Str(Err.Number) & ": " & ErrorToString(), MsgBoxStyle.OkOnly, Security.Title)
            End
        End If
        ' Runs on both paths, so the recordset is closed and the cursor restored after a
        ' successful load.
        DsCustom.Close()
        System.Windows.Forms.Cursor.Current = Cursors.Default
	End Sub
	
    Private Function SaveCriteria() As Boolean
        Dim Itm As String
        Dim DsSave As New CADORecordset
        On Error GoTo ALLES_ERROR
        ' Validation may show messages or ask the user about duplicates; a refusal returns False
        ' with nothing written.
        If ValidCriteria() = False Then
            SaveCriteria = False
            Exit Function
        End If
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' Two updates with the same key: the first carries the fixed fields plus
        ' GetHalfUpdateCriteria(True), the second only GetHalfUpdateCriteria(False).
        Itm = "Update Exercise Set "
        Itm = Itm & "Exercise_Description = '" & Trim(DBQuote(EnName.Text)) & "', "
        Itm = Itm & "CommonName = '" & Trim(DBQuote(EnCommon.Text)) & "', "
        Itm = Itm & "Update_Date = #" & Now.ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#, "
        Itm = Itm & "Office_Code = '" & Trim(DBQuote(EnOffice.Text)) & "', "
        If CBBoth.CheckState Then
            Itm = Itm & "Both_Flag = -1, "
        Else
            Itm = Itm & "Both_Flag = 0, "
        End If
        Itm = Itm & CSGroups.GetHalfUpdateCriteria(True)
        Itm = Itm & " where Exercise_Counter = " & Str(Exercise.Exercise_Counter)
        Itm = Itm & " and Exercise_Code = '" & Exercise.Exercise_Code & "'"
        DC.Execute(Itm)
        Itm = "Update Exercise Set "
        Itm = Itm & CSGroups.GetHalfUpdateCriteria(False)
        Itm = Itm & " where Exercise_Counter = " & Str(Exercise.Exercise_Counter)
        Itm = Itm & " and Exercise_Code = '" & Exercise.Exercise_Code & "'"
        DC.Execute(Itm)
        ' Needs the form to have an owner; without one this raises an error that reaches the
        ' handler and ends the program.
        Me.Owner.Text = "View/Edit Exercise - " & EnName.Text
        ' Link rows are replaced only after both updates succeed.
        SaveMuscles(LBMuscles, Exercise.Exercise_Counter, Exercise.Exercise_Code)
        SaveCustomCriteria()
        SaveCriteria = True
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Exit Function
' Shows the error, then the SQL text in Itm, before ending the program.
ALLES_ERROR:
        MsgBox("Error in SaveCriteria. Error - " & Str(Err.Number) & ": " & ErrorToString(), MsgBoxStyle.OkOnly, Security.Title)
        MsgBox(Itm, MsgBoxStyle.OkOnly, Security.Title)
        End
    End Function
	
	''' <summary>
	''' Deletes all of the exercise's custom links, then inserts one per checked item, looking up
	''' each id by Description. Always returns True, since any failure raises an error instead.
	''' </summary>
	Private Function SaveCustomCriteria() As Boolean
		Dim Itm As String
		Dim Ctr As Integer
		Dim DsSave As New CADORecordset
		
		'Save ExerciseCriteriaLink
		Itm = "Delete from ExerciseCriteriaLink where Exercise_Counter = " & Exercise.Exercise_Counter
		Itm = Itm & " and Exercise_Code = '" & Exercise.Exercise_Code & "' "
		DC.Execute(Itm)
		
		For Ctr = 0 To LBCustom.CheckedItems.Count - 1
			Itm = "Select ExerciseCriteriaId from ExerciseCriteria where Description = '"
            Itm = Itm & DBQuote(CStr(LBCustom.CheckedItems.Item(Ctr))) & "'"
			DsSave.Open(Itm, DB, False)
			
			Itm = "Insert into ExerciseCriteriaLink (Exercise_Counter, Exercise_Code, "
			Itm = Itm & "ExerciseCriteriaId) Values (" & Exercise.Exercise_Counter & ", '"
			Itm = Itm & Exercise.Exercise_Code & "', " & DsSave.Fields("ExerciseCriteriaId").Value
			Itm = Itm & ") "
			DC.Execute(Itm)
			DsSave.Close()
		Next 
		
		SaveCustomCriteria = True
		
	End Function
	
	''' <summary>
	''' The Exercise parameter is a Short and hides the form's Exercise field inside this function.
	''' Links are replaced by deleting them and inserting one row per checked muscle, using the
	''' Muscle_Number of the DsMuscles row whose name matches; quotes in names are doubled for the
	''' filter.
	''' </summary>
	Private Function SaveMuscles(ByRef LBList As System.Windows.Forms.CheckedListBox, ByVal Exercise As Short, ByVal Code As String) As Boolean
		Dim Found As DataRow
		Dim Itm As String
		Dim Ctr As Short
		
		DC.Execute("Delete from MELink where Exercise_Counter = " & Exercise & " and Exercise_Code = '" & Code & "'")
		
		Ctr = 0
		While Ctr <> LBList.Items.Count
			
			If LBList.GetItemChecked(Ctr) = True Then
				DsMuscles.MoveFirst()
				
				Found = DsMuscles.Find("Muscle_Name = '" & CStr(LBList.Items.Item(Ctr)).Replace("'", "''") & "'")
				
				Itm = "Insert Into MELink (Muscle_Number, Exercise_Counter, Exercise_Code) "
				Itm = Itm & "VALUES (" & Found.Item("Muscle_Number") & ","
				Itm = Itm & CStr(Exercise) & ",'" & Code & "')"
				DC.Execute(Itm)
			End If
			Ctr = Ctr + 1
		End While
		
		SaveMuscles = True
		
	End Function
	
    ''' <summary>
    ''' Walks the list and the sorted link rows together, moving to the next row only on a match.
    ''' E.g. list [Biceps, Deltoid, Triceps] with links [Biceps, Triceps]: Biceps is checked,
    ''' Deltoid does not match Triceps and is cleared, Triceps is checked. If the two orders differ,
    ''' later matches are missed.
    ''' </summary>
    Private Function CriteriaFromMuscles(ByRef LBList As System.Windows.Forms.CheckedListBox, ByRef Exercise As Short, ByRef Code As String) As Boolean
        Dim Itm As String
        Dim DsMLink As New CADORecordset
        Dim ctr As Short
        ctr = 0
        Itm = "Select Muscle_Name from Muscles, MELink where MELink.Muscle_Number = "
        Itm = Itm & "Muscles.Muscle_Number and MELink.Exercise_Counter = " & Exercise
        Itm = Itm & " and MELink.Exercise_Code = '" & Code & "' "
        Itm = Itm & "order by Muscle_Name"
        DsMLink.Open(Itm, DB, False)
        ' Once the link rows run out, every remaining item is cleared.
        While ctr <> LBList.Items.Count()
            If DsMLink.EOF Then
                LBList.SetItemChecked(ctr, False)
            Else
                If LBList.Items(ctr) = DsMLink.Fields("Muscle_Name").Value() Then
                    LBList.SetItemChecked(ctr, True)
                    DsMLink.MoveNext()
                Else
                    LBList.SetItemChecked(ctr, False)
                End If
            End If
            ctr = ctr + 1
        End While
        DsMLink.Close()
        CriteriaFromMuscles = True
    End Function
	
	''' <summary>
	''' Checks run in order and stop at the first failure with a message: demo mode, no flag, no
	''' Exercise Type flag, empty name, empty common name, then an empty office code if that field
	''' is shown. The duplicate checks only ask; answering Yes lets the save go ahead.
	''' </summary>
	Private Function ValidCriteria() As Boolean
		Dim Itm As String
		Dim DsFind As New CADORecordset
		ValidCriteria = False
		If Security.Demo Then
			MsgBox("Exercise criteria may not be changed during the demo.  Please purchase the program in order to use this feature.", MsgBoxStyle.OkOnly, Security.Title)
			
		ElseIf CSGroups.HasOneFlag = False Then 
			MsgBox("At least one criteria must be specified for each exercise.", MsgBoxStyle.OkOnly, Security.Title)
		ElseIf CSGroups.HasTypeFlag = False Then 
			MsgBox("An Exercise Type criteria must be specified for each exercise.", MsgBoxStyle.OkOnly, Security.Title)
		Else
			' Both texts are rewritten through DeQuote before the empty checks, so the user sees
			' the changed text.
			EnName.Text = DeQuote(EnName.Text, True)
			EnCommon.Text = DeQuote(EnCommon.Text, True)
			If Len(Trim(EnName.Text)) < 1 Then
				MsgBox("An Exercise Name must be entered for this exercise.", MsgBoxStyle.OkOnly, Security.Title)
			ElseIf Len(Trim(EnCommon.Text)) < 1 Then 
				MsgBox("An Common Name must be entered for this exercise. Please note it may be the same as the Exercise Name.", MsgBoxStyle.OkOnly, Security.Title)
			ElseIf EnOffice.Visible And Len(Trim(EnOffice.Text)) < 1 Then 
				MsgBox("Valid Office Code information must be entered for this exercise.", MsgBoxStyle.OkOnly, Security.Title)
			Else
				' Always true here, because an empty common name was already rejected above.
				If Len(Trim(EnCommon.Text)) > 0 Then
					Itm = "Select Exercise_Description, Exercise_Counter from Exercise where CommonName = '"
					' Only Exercise_Counter is compared, so a row with the same counter but
					' another Exercise_Code never counts as a duplicate.
					Itm = Itm & Trim(DBQuote(EnCommon.Text)) & "' and Exercise_Counter <> " & Exercise.Exercise_Counter
					DsFind.Open(Itm, DB, False)
					If DsFind.EOF = False Then
                        If MsgBox("This Common Name already exists for " & CStr(DsFind.Fields("Exercise_Counter").Value) & " - " & DsFind.Fields("Exercise_Description").Value & " Exercise Number: " & CStr(DsFind.Fields("Exercise_Counter").Value) & ". Do you wish to save the Exercise anyway?", MsgBoxStyle.YesNo, Security.Title) = MsgBoxResult.No Then
                            ValidCriteria = False
                            DsFind.Close()
                            Exit Function
                        End If
                    End If
                    DsFind.Close()
                End If
                Itm = "Select Exercise_Description, Exercise_Counter from Exercise where Exercise_Description = '"
                Itm = Itm & Trim(DBQuote(EnName.Text)) & "' and Exercise_Counter <> " & Exercise.Exercise_Counter
                DsFind.Open(Itm, DB, False)
                If DsFind.EOF = False Then
                    If MsgBox("This Exercise Name already exists for " & CStr(DsFind.Fields("Exercise_Counter").Value) & " - " & DsFind.Fields("Exercise_Description").Value & ", Exercise Number: " & CStr(DsFind.Fields("Exercise_Counter").Value) & ". Do you wish to save the Exercise anyway?", MsgBoxStyle.YesNo, Security.Title) = MsgBoxResult.No Then
                        DsFind.Close()
                        ValidCriteria = False
                    Else
                        DsFind.Close()
                        ValidCriteria = True
                    End If
                Else
                    DsFind.Close()
                    ValidCriteria = True
                End If
            End If
        End If
    End Function
	
	Private Sub PBAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBAdd.Click
		Dim Pwd As String
		Dim ItemNumber As Integer
		Dim Itm As String
		Dim DsNumber As New CADORecordset
		
		' A name that is empty after DeQuote, including a cancelled prompt, adds nothing.
		Pwd = InputBox("Enter the name of the new search criteria.", "New Search Criteria")
		Pwd = DeQuote(Pwd, False)
		If Len(Pwd) < 1 Then Exit Sub
		
		Itm = "Select Max(ExerciseCriteriaId) from ExerciseCriteria"
		DsNumber.Open(Itm, DB, False)
		
		' Max returns Null on an empty table, so the first id is 1; otherwise it is max + 1, e.g.
		' 7 gives 8.
		If IsDBNull(DsNumber.Fields(0).Value) Then
			ItemNumber = 1
		Else
			ItemNumber = DsNumber.Fields(0).Value + 1
		End If
		DsNumber.Close()
		Itm = "Insert into ExerciseCriteria (ExerciseCriteriaId, Description) Values ("
		Itm = Itm & ItemNumber & ", '" & DBQuote(Pwd) & "')"
		DC.Execute(Itm)
		' Added at the end of the list; it appears in sorted place only when the form next loads.
		LBCustom.Items.Add(Pwd)
	End Sub
	
	Private Sub PBDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBDelete.Click
		Dim Itm As String
		Dim Message, ItemNumber As Integer
		Dim DSFind As New CADORecordset
		
		If LBCustom.SelectedIndex = -1 Then
			MsgBox("A custom item must be selected to be deleted.", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		
		Itm = "Select ExerciseCriteriaId from ExerciseCriteria where Description = '"
		Itm = Itm & DBQuote(CStr(LBCustom.SelectedItem)) & "'"
		DSFind.Open(Itm, DB, False)
		ItemNumber = DSFind.Fields("ExerciseCriteriaId").Value
		' The count of linked exercises is put into the confirmation text so the user sees how
		' many will lose this criterion.
		Itm = "Select Count(Exercise_Counter) from ExerciseCriteriaLink where "
		Itm = Itm & "ExerciseCriteriaId = " & ItemNumber
		DSFind.Close()
		
        DSFind.Open(Itm, DB, False)
        If DSFind.Fields(0).Value = 0 Then
            Message = MsgBox("Are you sure you want to delete the custom criteria?", MsgBoxStyle.YesNo, Security.Title)
        Else
            Message = MsgBox("Are you sure you want to delete the custom criteria? In This criteria will be removed permantely from " & DSFind.Fields(0).Value & " Exercises.", MsgBoxStyle.YesNo, Security.Title)
        End If
        DSFind.Close()
        If Message = CShort(vbYes) Then
            ' The criterion row and all its links are deleted together, then the item leaves the
            ' list.
            Itm = "Delete from ExerciseCriteria where ExerciseCriteriaId = " & ItemNumber
            DC.Execute(Itm)
            Itm = "Delete from ExerciseCriteriaLink where ExerciseCriteriaId = " & ItemNumber
            DC.Execute(Itm)

            LBCustom.Items.Remove(LBCustom.SelectedItem)
        End If


    End Sub

    ''' <summary>
    ''' Clears every custom check, then checks the first item whose text equals each linked
    ''' Description; descriptions with no list entry are ignored.
    ''' </summary>
    Private Sub GetValues()

        Dim DSLook As New CADORecordset
        Dim ctr As Integer
        Dim Itm As String

        'Get the custom Criteria
        Itm = "Select Description from ExerciseCriteria where ExerciseCriteriaId in ("
        Itm = Itm & "Select ExerciseCriteriaId from ExerciseCriteriaLink Where "
        Itm = Itm & "Exercise_Counter = " & Exercise.Exercise_Counter & " and "
        Itm = Itm & "Exercise_Code = '" & Exercise.Exercise_Code & "')"
        For ctr = 0 To LBCustom.Items.Count - 1
            LBCustom.SetItemChecked(ctr, False)
        Next ctr
        DSLook.Open(Itm, DB, False)
        Do While DSLook.EOF = False
            For ctr = 0 To LBCustom.Items.Count - 1
                If LBCustom.Items(ctr) = DSLook.Fields("Description").Value Then
                    LBCustom.SetItemChecked(ctr, True)
                    Exit For
                End If
            Next ctr
            DSLook.MoveNext()
        Loop
        DSLook.Close()
    End Sub

    ''' <summary>
    ''' If AddFlag is still set, nothing was inserted (Back, or the window was closed), so BackFlag
    ''' is set.
    ''' </summary>
    Private Sub FmCriteria_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If AddFlag Then
            BackFlag = True
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim Itm As String
        Dim ModNumber As Integer
        ' NumberStyles.None accepts only digits, with no sign or inner spaces; e.g. "7" sets
        ' Module7, and "-1" or "7a" is rejected.
        If Not Integer.TryParse(Trim(EnMod.Text), NumberStyles.None, CultureInfo.InvariantCulture, ModNumber) Then
            MsgBox("Module not added.")
            Exit Sub
        End If
        ' The update always uses Exercise_Code 'E', whatever the current exercise's code is.
        ' Clearing EnMod afterwards lets Next continue in review mode.
        Itm = "Update Exercise Set Module" & CStr(ModNumber) & " = True where Exercise_Code = "
        Itm = Itm & "'E' and Exercise_Counter = " & Exercise.Exercise_Counter
        DC.Execute(Itm)
        EnMod.Text = ""
    End Sub

    Private Sub GetPicture(ByRef Exercise As CExercise)
        Try
            ' Negative counters leave the label and picture as they are.
            If Exercise.Exercise_Counter > -1 Then
                LExerciseNumber.Text = "#" & IIf(Exercise.Exercise_Code = "U", "U", "") & Trim(Str(Exercise.Exercise_Counter))

                ' Sizes follow Alignment: V is 125 high by 78 wide, H is 78 by 125, anything else
                ' is 125 square; names of one character or less hide the picture.
                If Len(Exercise.Picture) > 1 Then
                    ExPicture.Visible = True
                    If Exercise.Alignment = "V" Then
                        ExPicture.Height = 125
                        ExPicture.Width = 78
                    ElseIf Exercise.Alignment = "H" Then
                        ExPicture.Height = 78
                        ExPicture.Width = 125
                    Else
                        ExPicture.Height = 125
                        ExPicture.Width = 125
                    End If

                    PIC.LoadPic(ExPicture, PicPath & Exercise.Picture)
                Else
                    ExPicture.Visible = False
                End If
            End If
        Catch ex As Exception
            ' A load failure only shows a message; the form keeps opening without the picture.
            MsgBox("Unable to load pictures. Error: " + ex.Message)
        End Try
    End Sub

   
End Class
