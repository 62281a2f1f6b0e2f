' Sets up the exercise view/edit form: the load handler copies one exercise into the screen's text
' boxes and unit combo boxes, and in translate mode it first builds a recordset of the exercise
' counters to step through. Unit combos are filled from the shared recordsets DsTime, DsWeight,
' DsTimes and DsRep, keeping only rows in the exercise's language. Each stored unit text is then
' matched against the list to pick the selected entry. The Back button moves to an earlier
' exercise and reruns the load handler to refresh the screen. Cancel saves or confirms in
' translate mode, restores the starting language and closes the form.
#Region "Imports"
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTree
Imports Leadtools
Imports Leadtools.Codecs
Imports Leadtools.ImageProcessing
Imports Leadtools.WinForms
Imports PdfSharp.Pdf
Imports TXTextControl
Imports TxSpell
Imports GrapeCity.ActiveReports
#End Region

Partial Friend Class FmView
	Inherits System.Windows.Forms.Form

#Region "Var"


#End Region
#Region "Form Handlers"

	''' <summary>
	''' Runs when the form loads and again each time PBBack_Click calls it directly to redraw the
	''' screen for another exercise, so every step here must be safe to repeat.
	''' </summary>
	Private Sub FmView_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim NewExerciseNumber As String
		Dim Sql As String
		Dim StartLanguage As Integer
		Dim ListCursor As Integer

        ' Both editors share the one spell checker held by FBase; the medical dictionary is added
        ' to it further down.
        EnText.SpellChecker = FBase.TxSpell
        EnSpecial.SpellChecker = FBase.TxSpell

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		If Not Exercise Is Nothing Then Exercise.Language_Code = 0 'to avoid problems calling Getpicture
        LNoPicture.Visible = False
        LCNoPicture.Visible = False
        EnUse.Visible = False

        ' The default "True" means tooltips stay on unless the registry value "Bubble" holds
        ' exactly "False".
        Dim s As String = "Bubble"
        Dim r As String = "True"

        If GetReg(s, r) = "False" Then 'display tool tips
            ToolTip1.Active = False
        End If


		' From here on, errors jump to ErrorHandler; errors 3021 and 20010 resume at the next
		' statement instead of stopping the load.
		On Error GoTo ErrorHandler

        ' The counter list is built only while DsTranslate is Nothing, so reloads from PBBack
        ' reuse the open recordset and keep its current position.
        If TranslateFlag = True And DsTranslate Is Nothing Then
            If TranslateReviewFlag Then
                ' In translate-review mode the user chooses the first exercise counter to start
                ' from.
                NewExerciseNumber = InputBox("Enter the number of the exercise you want to start with.", Security.Title)

                ' A non-numeric entry closes the form without building the list.
                If Not IsNumber(NewExerciseNumber) Then
                    MsgBox("A valid number must be entered.", vbOKOnly, Security.Title)
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    Me.Close()
                    Exit Sub
                End If

                ' Picks 'E' exercises whose counter is at or above the entered number and that
                ' have a text row. Str(Val("25")) gives " 25", and the leading space is harmless
                ' in the SQL.
                Sql = "Select Exercise_Counter From Exercise where Exercise_Code = 'E' "
                Sql = Sql & "and Exercise_Counter in (Select Exercise_Counter from "
                Sql = Sql & "Exercise_Text where Exercise_Counter >= " & Str(Val(NewExerciseNumber)) & " and "
                Sql = Sql & "Exercise_Code = 'E') "

                s = "NoNames"
                r = "False"

                ' When "NoNames" is "True", the list is narrowed to exercises that also have a
                ' picture row.
                If GetReg(s, r) = "True" Then
                    Sql = Sql & "and Exercise_Counter in (Select Exercise_Counter from picture "
                    Sql = Sql & "where Exercise_Code = 'E') "
                End If

                Sql = Sql & " order by Exercise_Counter"
            Else

                ' Plain translate mode lists 'E' exercises that lack a text longer than 10
                ' characters in the target language. That language code is read from the registry
                ' value "TranslateCode", which defaults to 1.
                Sql = "Select Exercise_Counter From Exercise where Exercise_Code = 'E' "
                Sql = Sql & "and Exercise_Counter not in (Select Exercise_Counter from "
                Sql = Sql & "Exercise_Text where (" & "Len(Exercise_Text)>10" & ") and Exercise_Code = 'E' and Language_Code = " & GetReg("TranslateCode", "1") & ") "

                s = "NoNames"
                r = "False"

                If GetReg(s, r) = "True" Then
                    Sql = Sql & "and Exercise_Counter in (Select Exercise_Counter from picture "
                    Sql = Sql & "where Exercise_Code = 'E') "
                End If

                Sql = Sql & " order by Exercise_Counter"

            End If

            DsTranslate = New CADORecordset
            DsTranslate.Open(Sql, DB, False)
            ' An empty result means nothing is left to translate, so exercise counter 1 is loaded
            ' so the form still has content.
            If DsTranslate.EOF Then
                MsgBox("All current exercises have been translated.", vbOKOnly, Security.Title)
                Exercise = New CExercise(1, "E", "M", False)
                Exercise.GetFromDB(True)
            Else
                ' Starts on the first counter in the ordered list; PBBack later moves backward
                ' through the same recordset.
                Exercise = New CExercise(DsTranslate.Fields("Exercise_Counter").Value, "E", "M", False)
                Exercise.GetFromDB(True)
            End If
            Me.Text = "Translate Exercise"

            PBBack.Visible = True
            PBNext.Visible = True
            PBOk.Visible = False
            PBHelp.Visible = False
            FOptions.Visible = False

            ' Puts the two editors first in the tab order, ahead of the navigation buttons.
            EnText.TabIndex = 0
            EnSpecial.TabIndex = 1
            PBNext.TabIndex = 2
            PBBack.TabIndex = 3

        End If
        'Set Language combo to values from recordset.
        'If not translating, change language to default language
        'of exercise.
        DsLanguage.MoveFirst()
        ' Combo positions follow the recordset's row order. SelectedIndex is later set straight
        ' from Language_Code, so language code n selects the n-th row.
        CMLanguage.Items.Clear()
        Do Until DsLanguage.EOF
            CMLanguage.Items.Add(DsLanguage.Fields("Description").Value)
            DsLanguage.MoveNext()
        Loop



        'Size boxes for English only review
        EnEnglishSpecial.Visible = False
        ' Hides the English copies and lets EnText and EnSpecial fill the freed space.
        EnEnglishText.Visible = False
        EnText.Height = 150
        EnText.Top = Label6.Top
        EnSpecial.Height = 110
        ' Places EnSpecial two pixels below EnText, at Label6.Top + 150 + 2.
        EnSpecial.Top = EnText.Top + EnText.Height + 2


        'Determine start language
        CmRest.Items.Clear()
        CmHold.Items.Clear()
        CmRate.Items.Clear()
        DsTime.MoveFirst()
        ' The local copy filters the unit lists below. The form's field keeps the same value so
        ' PBCancel_Click can restore it if the user switches language.
        StartLanguage = Exercise.Language_Code
        Me.StartLanguage = Exercise.Language_Code


        Do Until DsTime.EOF

            ' Rows with Code 0 are left out, and only rows in the exercise's language are kept.
            ' The same DsTime rows feed the rest, hold and rate combos alike.
            If Not (DsTime.Fields("Code").Value = 0) And DsTime.Fields("LanguageCode").Value = StartLanguage Then
                CmRest.Items.Add(DsTime.Fields("Description").Value)
                CmHold.Items.Add(DsTime.Fields("Description").Value)
                CmRate.Items.Add(DsTime.Fields("Description").Value)
            End If
            DsTime.MoveNext()

        Loop
        CmWeight.Items.Clear()
        DsWeight.MoveFirst()

        Do Until DsWeight.EOF

            If Not (DsWeight.Fields("Code").Value = 0) And DsWeight.Fields("LanguageCode").Value = StartLanguage Then
                CmWeight.Items.Add(DsWeight.Fields("Description").Value)
            End If
            DsWeight.MoveNext()

        Loop

        CmTimes.Items.Clear()
        DsTimes.MoveFirst()

        Do Until DsTimes.EOF

            If Not (DsTimes.Fields("Code").Value = 0) And DsTimes.Fields("LanguageCode").Value = StartLanguage Then
                CmTimes.Items.Add(DsTimes.Fields("Description").Value)
            End If
            DsTimes.MoveNext()

        Loop

        CmRepetitions.Items.Clear()
        DsRep.MoveFirst()

        Do Until DsRep.EOF

            If Not (DsRep.Fields("Code").Value = 0) And DsRep.Fields("LanguageCode").Value = StartLanguage Then
                CmRepetitions.Items.Add(DsRep.Fields("Description").Value)
            End If
            DsRep.MoveNext()

        Loop

        ' A counter of -1 marks a new exercise: the detail inputs are disabled, placeholder labels
        ' replace the images, and only Next leads on.
        If Exercise.Exercise_Counter = -1 Then 'New Exercise
            PBNext.Visible = True
            FOptions.Visible = False
            PBOk.Visible = False
            Me.Text = "Add New Exercise"
            CmWeight.Enabled = False
            EnHold.Enabled = False
            CmHold.Enabled = False
            EnRest.Enabled = False
            CmRest.Enabled = False
            EnRate.Enabled = False
            EnRate2.Enabled = False
            CmRate.Enabled = False
            LNoPicture.Visible = True
            LCNoPicture.Visible = True
            ImageA.Visible = False
            ImageB.Visible = False
            ImageC.Visible = False
            ImageD.Visible = False

            ' For GlobalMaster, a new exercise starts at once a day, one set of one repetition.
            If GlobalMaster Then
                Exercise.Times_Code = 0
                Exercise.Times_Units = "once a day"
                Exercise.Repetition_Code = 0
                Exercise.Repetition_Units = "Repetitions"
                Exercise.Sets = CStr(1)
                Exercise.Repetitions = CStr(1)
            End If
        End If
        Call GetPictures(Exercise)
        ' The exercise name goes in the title only outside translate mode and only for an exercise
        ' already saved.
        If TranslateFlag <> True AndAlso Exercise.Exercise_Counter <> -1 Then Me.Text = "View/Edit Exercise - " & Exercise.ExerciseName

        EnText.Text = Exercise.Exercise_Text
        EnSpecial.Text = Exercise.Exercise_Special_Instructions
        EnSets.Text = Exercise.Sets
        EnRepetitions.Text = Exercise.Repetitions

        'Loop through DsRep to find  Exercise.Repetition_code. On EOF, add
        'Exercise.repetition_units to combo box.
        DsRep.MoveFirst()
        ' Scans DsRep for the row with the exercise's code and language. If it reaches EOF without
        ' a match, the stored units text is appended so it can still be selected. If the first row
        ' already matches, the loop body never runs.
        Do While Not (DsRep.Fields("Code").Value = Exercise.Repetition_Code And DsRep.Fields("LanguageCode").Value = Exercise.Language_Code)
            DsRep.MoveNext()
            If DsRep.EOF Then
                If Not Exercise.Repetition_Units Is Nothing Then
                    CmRepetitions.Items.Add(Exercise.Repetition_Units)
                End If
                Exit Do
            End If
        Loop


        ListCursor = 0

        ' Linear search for the stored text in the combo. It yields its index, or -1 when absent,
        ' which leaves nothing selected. For example, items {"Repetitions","Sets"} with units
        ' "Sets" give 1.
        Do While Not Exercise.Repetition_Units = CmRepetitions.Items.Item(ListCursor)
            ListCursor = ListCursor + 1
            If ListCursor = CmRepetitions.Items.Count() Then
                ListCursor = -1
                Exit Do
            End If
        Loop
        Me.CmRepetitions.SelectedIndex = ListCursor

        'Should not be any problems here, as text was entered from combo box.
        'It must be in the list.
        DsTimes.MoveFirst()
        ' Same search-then-append pattern as for repetitions, applied to DsTimes and CmTimes.
        Do While Not (DsTimes.Fields("Code").Value = Exercise.Times_Code And DsTimes.Fields("LanguageCode").Value = Exercise.Language_Code)
            DsTimes.MoveNext()
            If DsTimes.EOF() Then
                If Not Exercise.Times_Units Is Nothing Then
                    CmTimes.Items.Add(Exercise.Times_Units)
                End If
                Exit Do
            End If
        Loop

        ListCursor = 0
        Do While Not Exercise.Times_Units = CmTimes.Items.Item(ListCursor)
            ListCursor = ListCursor + 1
            If ListCursor = CmTimes.Items.Count() Then
                ListCursor = -1
                Exit Do
            End If
        Loop
        Me.CmTimes.SelectedIndex = ListCursor

        ' A Weight_Code above zero means a weight is recorded. The checkbox is ticked, the unit is
        ' located as above, and the combo is enabled; otherwise it stays disabled.
        If Exercise.Weight_Code > 0 Then
            CBUse.CheckState = CheckState.Checked
            EnUse.Text = Exercise.Weight
            DsWeight.MoveFirst()

            'Text may not be in current langage list.
            Do While Not (Exercise.Weight_Code = DsWeight.Fields("Code").Value And DsWeight.Fields("LanguageCode").Value = Exercise.Language_Code)
                DsWeight.MoveNext()
                If DsWeight.EOF() Then
                    If Not Exercise.Weight_Units Is Nothing Then
                        CmWeight.Items.Add(Exercise.Weight_Units)
                    End If
                    Exit Do
                End If
            Loop

            ListCursor = 0
            Do While Not Exercise.Weight_Units = CmWeight.Items.Item(ListCursor)
                ListCursor = ListCursor + 1
                If ListCursor = CmWeight.Items.Count() Then
                    ListCursor = -1
                    Exit Do
                End If
            Loop
            Me.CmWeight.SelectedIndex = ListCursor
            CmWeight.Enabled = True
        Else
            CmWeight.Enabled = False
        End If
        ' Rest, hold and rate all look their units up in DsTime, each moving the shared cursor
        ' back to the first row before its own scan.
        If Exercise.Rest_Code > 0 Then
            Me.CBRest.CheckState = CheckState.Checked
            EnRest.Text = Exercise.Rest
            DsTime.MoveFirst()

            'Text may not be in current langage list.
            Do While Not (Exercise.Rest_Code = DsTime.Fields("Code").Value And DsTime.Fields("LanguageCode").Value = Exercise.Language_Code)
                DsTime.MoveNext()
                If DsTime.EOF() Then
                    If Not Exercise.Rest_Units Is Nothing Then
                        CmRest.Items.Add(Exercise.Rest_Units)
                    End If
                    Exit Do
                End If
            Loop

            ListCursor = 0
            Do While Not Exercise.Rest_Units = CmRest.Items.Item(ListCursor)
                ListCursor = ListCursor + 1
                If ListCursor = CmRest.Items.Count() Then
                    ListCursor = -1
                    Exit Do
                End If
            Loop
            Me.CmRest.SelectedIndex = ListCursor
            CmRest.Enabled = True
            EnRest.Enabled = True

        Else
            CmRest.Enabled = False
            EnRest.Enabled = False
        End If

        If Exercise.Hold_Code > 0 Then
            Me.CBHold.CheckState = CheckState.Checked
            EnHold.Text = Exercise.Hold
            DsTime.MoveFirst()

            'Text may not be in current langage list.
            Do While Not (Exercise.Hold_Code = DsTime.Fields("Code").Value And DsTime.Fields("LanguageCode").Value = Exercise.Language_Code)
                DsTime.MoveNext()
                If DsTime.EOF() Then
                    If Not Exercise.Hold_Units Is Nothing Then
                        CmHold.Items.Add(Exercise.Hold_Units)
                    End If
                    Exit Do
                End If
            Loop

            ListCursor = 0


            ' An empty hold unit skips the search, so nothing is selected in CmHold here even
            ' though the checkbox is ticked.
            If Exercise.Hold_Units <> "" Then
                Do While Not Exercise.Hold_Units = CmHold.Items.Item(ListCursor)
                    ListCursor = ListCursor + 1
                    If ListCursor = CmHold.Items.Count() Then
                        ListCursor = -1
                        Exit Do
                    End If
                Loop
                Me.CmHold.SelectedIndex = ListCursor
            End If
            EnHold.Enabled = True
            CmHold.Enabled = True
        Else
            EnHold.Enabled = False
            CmHold.Enabled = False
        End If

        ' Rate fills two value boxes, EnRate and EnRate2, that share the one unit combo.
        If Exercise.Rate_Code > 0 Then
            Me.CBRate.CheckState = CheckState.Checked
            EnRate.Text = Exercise.RateVal
            EnRate2.Text = Exercise.Rate2
            DsTime.MoveFirst()

            'Text may not be in current langage list.
            Do While Not (Exercise.Rate_Code = DsTime.Fields("Code").Value And DsTime.Fields("LanguageCode").Value = Exercise.Language_Code)
                DsTime.MoveNext()
                If DsTime.EOF() Then
                    If Not Exercise.Rate_Units Is Nothing Then
                        CmRate.Items.Add(Exercise.Rate_Units)
                    End If
                    Exit Do
                End If
            Loop
            ListCursor = 0
            Do While Not Exercise.Rate_Units = CmRate.Items.Item(ListCursor)
                ListCursor = ListCursor + 1
                If ListCursor = CmRate.Items.Count() Then
                    ListCursor = -1
                    Exit Do
                End If
            Loop
            Me.CmRate.SelectedIndex = ListCursor
            EnRate.Enabled = True
            EnRate2.Enabled = True
            CmRate.Enabled = True
        Else
            EnRate.Enabled = False
            EnRate2.Enabled = False
            CmRate.Enabled = False
        End If


        ' Review modes show both navigation buttons and hide the options frame.
        If ReviewFlag Or PicReviewFlag Then
            PBBack.Visible = True
            PBNext.Visible = True
            FOptions.Visible = False
        End If

        ' Cleared only after every control has been filled from Exercise.
        Changed = 0


        ' In program "E", the language combo is locked unless module 13 is present.
        If Security.Program = "E" Then
            If Security.GetModule(13) = False Then
                CMLanguage.Enabled = False
            End If
        End If

        ' The count check keeps repeated loads from adding the dictionary again. Index 1 is the
        ' newly added entry when exactly one dictionary existed before.
        If FBase.TxSpell.Dictionaries.Count < 2 Then
            FBase.TxSpell.Dictionaries.Add(New TXTextControl.Proofing.OpenOfficeDictionary("en_US_OpenMedSpel.dic"))
            FBase.TxSpell.Dictionaries(1).IsSpellCheckingEnabled = True
        End If

        If TranslateFlag = True Then
            ' In translate mode the target language comes from the registry. The change handler is
            ' called directly so the screen switches to that language right away.
            CMLanguage.SelectedIndex = GetReg("TranslateCode", "1")
            CmLanguage_SelectedIndexChanged(CMLanguage, Nothing)
        Else
            CMLanguage.SelectedIndex = Exercise.Language_Code
        End If

        HasPyramids()

		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		Exit Sub
' Errors 3021 and 20010 resume at the statement after the failure, and 20010 also shows the
' no-picture label. Any other error shows its number, and End then stops the whole application.
ErrorHandler: 
		If Err.Number = 3021 Then Resume Next
		If Err.Number = 20010 Then
			LNoPicture.Visible = True
			Resume Next
		End If
		MsgBox("Error in FMView Load procedure.  Error - " & Str(Err.Number) & ": " & ErrorToString, MsgBoxStyle.OkOnly, Security.Title)
		End
	End Sub

	''' <summary>
	''' In translate mode, Back steps the counter recordset back one row. RowValue 0 means the
	''' cursor is already on its first row.
	''' </summary>
	Private Sub PBBack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBBack.Click

        If TranslateFlag = True Then
            If DsTranslate.RowValue = 0 Then
                MsgBox("You are already on the first exercise.", MsgBoxStyle.OkOnly, Security.Title)
            Else
                DsTranslate.MovePrevious()
                Exercise.Exercise_Counter = DsTranslate.Fields(0).Value
                Exercise.GetFromDB(True)
                ' The reload skips building the query again because DsTranslate is already set.
                FmView_Load(Me, New System.EventArgs())
            End If
        Else

            If ReviewFlag Or PicReviewFlag Then
                ' The counter is saved first so it can be put back when GetPrevExercise returns
                ' -1, meaning there is no earlier exercise.
                Dim CurrentCounter As Integer = Exercise.Exercise_Counter
                Exercise.Exercise_Counter = Exercise.GetPrevExercise
                If Exercise.Exercise_Counter = -1 Then
                    MsgBox("You are already on the first exercise.", MsgBoxStyle.OkOnly, Security.Title)
                    Exercise.Exercise_Counter = CurrentCounter
                    Exit Sub
                End If
                Exercise.GetFromDB(True)
                ' Only the review path clears the screen before reloading.
                Call ClearScreen()
                FmView_Load(Me, New System.EventArgs())
            End If
            EnText.Focus()

        End If
	End Sub

    Private Sub PBCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click
        Dim Msg As Short

        ' The flag is set before anything else, so it stays True even if the user then answers No
        ' and remains on the form.
        CancelFlag = True

        'Manage Translation Screen Here

        If GetReg("Translate", "False") = "True" Then
            ' In translate mode, a valid screen is saved without asking; otherwise the user must
            ' confirm leaving without saving.
            If ValidScreen() = True Then
                ViewSave(False, True)
            Else
                Msg = MsgBox("Do you wish to leave this exercise without saving it?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Security.Title)
                If Msg = MsgBoxResult.No Then Exit Sub
            End If
            If Not DsTranslate Is Nothing Then DsTranslate.Close()
        End If

        'if a different language was initially selected, rechange (after the translation is saved)

        If StartLanguage > -1 And StartLanguage <> CMLanguage.SelectedIndex Then
            Exercise.Language_Code = StartLanguage
        End If

        Me.Close()

    End Sub


#End Region

End Class
