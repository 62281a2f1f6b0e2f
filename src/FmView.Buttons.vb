' Handles the buttons of the exercise view form (modify picture, next, OK, restore and save), all
' working on the form's shared Exercise object. Entries are checked by ValidScreen before ViewSave
' writes them; it walks the DsTime, DsWeight and DsTimes recordsets and rejects combo text not
' found in their Description fields. The Next button acts according to whichever of TranslateFlag,
' ReviewFlag or PicReviewFlag is set, and otherwise follows the add path. Each navigation step
' saves, sets the next exercise counter, calls GetFromDB and then re-runs FmView_Load to refresh
' the screen. Office restrictions come from registry values read through GetReg, and unexpected
' errors are shown before the program ends.
Partial Friend Class FmView
	Inherits System.Windows.Forms.Form
	
    Private Sub PBModify_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBModify.Click

        On Error GoTo ErrorHandler

        ' ** Original exercises may only be changed in the MASTER office.
        If IIf(GetReg("Matrix", "False") = "True", True, False) And Not (GetReg("Office", "MASTER") = "MASTER") And Exercise.Exercise_Code = "E" Then
            MsgBox("Original exercises may not be changed. To make changes copy the exercise and change the copied version.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        ' This is the same restriction as above, but triggered by either of two other registry
        ' flags; both tests look at Exercise_Code rather than the office code.
        If ((GetReg("Kindred", "False") = "True") Or (GetReg("Physio", "False") = "True")) And Not (GetReg("Office", "MASTER") = "MASTER") And Exercise.Exercise_Code = "E" Then
            MsgBox("Original exercises may not be changed. To make changes copy the exercise and change the copied version.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        ' ** Done to not allow general modification of exercise by a non-advanced feature user.

        If Security.Program = "E" Then
            ' Module number 14 is only checked when Security.Program is "E"; for other programs
            ' this gate is skipped entirely.
            If Not Security.GetModule(14) Then
                MsgBox("Currently you may not modify the exercise picture because you do not own the Advanced Features Module. To purchase, contact your Sales representative, go to www.DranoVio.com or email ESales@DranoVio.com.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Sub
            End If
        End If

        ' ForceSaveFlag must already be set by whatever opened this form; without it the picture
        ' dialog is never shown.
        If Not ForceSaveFlag Then
            MsgBox("You may not modify the picture. The exercise must be selected from the main search screen in order to modify the picture.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        Dim FmPic As FmAddPic
        FmPic = New FmAddPic
        ' The picture dialog is given this form's own Exercise object rather than a separate one,
        ' and ShowDialog blocks until the user closes it.
        FmPic.Exercise = Exercise
        FmPic.ShowDialog()

        ' ** Done to update picture box to show new picture (if saved).
        GetPictures(Exercise)

        Exit Sub

ErrorHandler:
        ' Any error is reported and then End stops the whole application, not just this form.
        MsgBox("Error in Modify. Error - " & Str(Err.Number) & ": " & ErrorToString(), MsgBoxStyle.OkOnly, Security.Title)
        End
    End Sub

    Private Sub PBNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBNext.Click

        ' ** First things first - check if the screen is valid and get the exercise fields
        On Error GoTo ErrorHandler

        ' The name is captured before any step that can fail, so the error handler can report
        ' which exercise was on screen when the error occurred.
        Dim sCurExercise As String = Exercise.ExerciseName

        If Not ValidScreen() Then Exit Sub

        ' Translate mode steps through the DsTranslate recordset one row at a time, saving the
        ' current exercise before it moves on.
        If TranslateFlag Then
            If DsTranslate.EOF Then
                MsgBox("No more exercises to translate.", MsgBoxStyle.OkOnly, Security.Title)
            Else
                ViewSave(False, True)
                ' Changed is cleared right after saving, because the reload below replaces every
                ' field on the screen.
                Changed = False
                DsTranslate.MoveNext()
                If DsTranslate.EOF Then
                    MsgBox("No more exercises to translate.", MsgBoxStyle.OkOnly, Security.Title)
                Else
                    ' The first field of the recordset row holds the exercise counter; CShort
                    ' limits it to the Short range, so a larger value raises an error into the
                    ' handler.
                    Exercise.Exercise_Counter = CShort(DsTranslate.Fields(0).Value)
                    Exercise.GetFromDB(True)
                    FmView_Load(Me, Nothing)
                End If
            End If

            EnText.Focus()

        ElseIf ReviewFlag Then
            Dim FmCriteria As FmCriteria
            FmCriteria = New FmCriteria
            FmCriteria.Exercise = Exercise
            FmCriteria.ReviewFlag = True
            FmCriteria.ShowDialog(Me)

            If Not FmCriteria.BackFlag Then
                ViewSave(False, True)
                Exercise.Exercise_Counter = Exercise.GetNextExercise
                ' GetNextExercise returns -1 when nothing is left, which closes the form instead
                ' of loading a record.
                If Exercise.Exercise_Counter = -1 Then
                    MsgBox("All exercises complete")
                    Close()
                    Exit Sub
                End If
                ' The screen is cleared before the next exercise is loaded, so the previous
                ' exercise's optional entries are blanked before the reload.
                Call ClearScreen()
                Exercise.GetFromDB(True)
                FmCriteria = Nothing
                Call FmView_Load(Me, Nothing)
            End If

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ElseIf PicReviewFlag Then
            ' Picture review skips the criteria dialog and goes straight to saving and advancing.
            ViewSave(False, True)
            Exercise.Exercise_Counter = Exercise.GetNextExercise
            If Exercise.Exercise_Counter = -1 Then
                MsgBox("All exercises complete")
                Close()
                Exit Sub
            End If
            Call ClearScreen()
            Exercise.GetFromDB(True)
            Call FmView_Load(Me, Nothing)

        Else
            Dim FmCriteria As FmCriteria
            FmCriteria = New FmCriteria
            FmCriteria.Exercise = Exercise
            FmCriteria.AddFlag = True
            FmCriteria.ShowDialog(Me)

            If Not FmCriteria.BackFlag Then
                ViewSave(False, True)
                ' CancelFlag is cleared before Close, the same way the OK button does it.
                CancelFlag = False
                Close()
            End If

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        End If

        Exit Sub

ErrorHandler:
        MsgBox(sCurExercise, MsgBoxStyle.OkOnly, Security.Title)
        MsgBox("Error in View Next. Error - " & Str(Err.Number) & ": " & ErrorToString(), MsgBoxStyle.OkOnly, Security.Title)
        End


    End Sub
	
	''' <summary>
	''' Blanks the rate, hold, rest and use entries, their combos and check boxes, and both text
	''' boxes; sets, repetitions and the frequency combo are not touched.
	''' </summary>
	Private Sub ClearScreen()

        EnUse.Text = ""
        CmWeight.Text = ""
        CBUse.Checked = False
        EnRest.Text = ""
        CmRest.Text = ""
        CBRest.Checked = False
        EnHold.Text = ""
        CmHold.Text = ""
        CBHold.Checked = False
        EnRate.Text = ""
        EnRate2.Text = ""
        CmRate.Text = ""
        CBRate.Checked = False

        EnSpecial.Text = ""
        EnText.Text = ""

    End Sub
	
	Private Sub PBOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBOk.Click
        ' OK does not call ViewSave itself; it only validates, then clears CancelFlag and closes.
        If Not ValidScreen() Then Exit Sub

        CancelFlag = False
        Me.Close()
    End Sub

    Private Sub PBRestore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBRestore.Click
        ' Restore throws away on-screen edits by re-reading the exercise from the database and
        ' re-running the load handler, with no validation and no save.
        Exercise.GetFromDB(True)
        Call FmView_Load(Me, Nothing)
    End Sub
	
    Private Sub PBSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBSave.Click

        'Only allow original exercises to be saved in the original office
        'Physio/Kindred can not change MASTER exercises

        If Not ValidScreen() Then Exit Sub

        If IIf(GetReg("Matrix", "False") = "True", True, False) And Not (GetReg("Office", "MASTER") = "MASTER") And Exercise.Exercise_Code = "E" Then
            MsgBox("Original exercises may not be changed. To make changes copy the exercise and change the copied version.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        ' Unlike the Modify button, this test looks at whether the exercise's Office_Code is
        ' "MASTER" instead of its Exercise_Code.
        If ((GetReg("Kindred", "False") = "True") Or (GetReg("Physio", "False") = "True")) And Not (GetReg("Office", "MASTER") = "MASTER") And Exercise.Office_Code = "MASTER" Then
            MsgBox("Original exercises may not be changed. To make changes copy the exercise and change the copied version.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        ' ** Done to not allow general modification of exercise by a non-advanced feature user.

        If Security.Program = "E" Then
            If Not Security.GetModule(14) Then
                MsgBox("Currently you may not modify the exercise because you do not own the Advanced Features Module. To purchase, contact your Sales representative, go to www.DranoVio.com or email ESales@DranoVio.com.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Sub
            End If
        End If

        ' Save passes True as the first argument to ViewSave, whereas the Next paths pass False.
        ViewSave(True, True)

    End Sub
	
    ''' <summary>
    ''' Returns True only after every check passes; each failure shows a message and exits with the
    ''' False set on the first line. The checks run in a fixed order: rate, hold, rest, use, text,
    ''' sets, repetitions, translated special instructions, then frequency.
    ''' </summary>
    Private Function ValidScreen() As Boolean

        ValidScreen = False

        ' CheckState is used as a Boolean, so any non-zero state, checked or indeterminate,
        ' enables the rate checks.
        If CBRate.CheckState Then
            If Not IsNumber(EnRate.Text) Then
                Beep()
                MsgBox("Valid numeric rate information must be entered for the exercise.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Function
            End If
            If Not IsNumber(EnRate2.Text) Then
                Beep()
                MsgBox("Valid numeric rate information must be entered for the exercise.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Function
            End If
            ' This length test runs after IsNumber, and the combo text is checked here only if
            ' both numbers passed.
            If Len(Trim(CmRate.Text)) < 1 Or Len(Trim(EnRate.Text)) < 1 Or Len(Trim(EnRate2.Text)) < 1 Then
                Beep()
                MsgBox("Valid Rate information must be entered.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Function
            Else
                ' The scan starts from the first record and stops on an exact match with the
                ' trimmed combo text; reaching EOF means no row matched. For example, " Seconds "
                ' becomes "Seconds", which must equal a Description value.
                DsTime.MoveFirst()
                Do While DsTime.EOF = False
                    If DsTime.Fields("Description").Value = Trim(CmRate.Text) Then Exit Do
                    DsTime.MoveNext()
                Loop
                If DsTime.EOF Then
                    MsgBox("The Rate information in the combo box is user defined.  This exercise can not be saved.  In order to save this exercise choose a non user defined description.", MsgBoxStyle.OkOnly, Security.Title)
                    CmRate.Focus()
                    Exit Function
                End If
            End If
        End If

        If CBHold.CheckState Then
            If Not IsNumber(EnHold.Text) Then
                Beep()
                MsgBox("Valid numeric hold information must be entered for the exercise.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Function
            End If
            If Len(Trim(CmHold.Text)) < 1 Or Len(Trim(EnHold.Text)) < 1 Then
                Beep()
                MsgBox("Valid Hold information must be entered.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Function
            Else
                ' The hold and rest checks reuse the same DsTime recordset as the rate check, so
                ' each one rewinds it with MoveFirst.
                DsTime.MoveFirst()
                Do While DsTime.EOF = False
                    If DsTime.Fields("Description").Value = Trim(CmHold.Text) Then Exit Do
                    DsTime.MoveNext()
                Loop
                If DsTime.EOF Then
                    MsgBox("The Hold information in the combo box is user defined.  This exercise can not be saved.  In order to save this exercise choose a non user defined description.", MsgBoxStyle.OkOnly, Security.Title)
                    CmHold.Focus()
                    Exit Function
                End If
            End If
        End If

        If CBRest.CheckState Then
            If Not IsNumber(EnRest.Text) Then
                Beep()
                MsgBox("Valid numeric rest information must be entered for the exercise.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Function
            End If
            If Len(Trim(CmRest.Text)) < 1 Or Len(Trim(EnRest.Text)) < 1 Then
                Beep()
                MsgBox("Valid Rest information must be entered.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Function
            Else
                DsTime.MoveFirst()
                Do While DsTime.EOF = False
                    If DsTime.Fields("Description").Value = Trim(CmRest.Text) Then Exit Do
                    DsTime.MoveNext()
                Loop
                If DsTime.EOF Then
                    MsgBox("The Rest information in the combo box is user defined.  This exercise can not be saved.  In order to save this exercise choose a non user defined description.", MsgBoxStyle.OkOnly, Security.Title)
                    CmRest.Focus()
                    Exit Function
                End If
            End If
        End If


        If CBUse.CheckState Then
            If Len(Trim(CmWeight.Text)) < 1 Then
                Beep()
                MsgBox("Valid Use information must be entered.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Function
            Else
                ' Use has no numeric field; only the weight combo is required and matched against
                ' DsWeight.
                DsWeight.MoveFirst()
                Do While DsWeight.EOF = False
                    If DsWeight.Fields("Description").Value = Trim(CmWeight.Text) Then Exit Do
                    DsWeight.MoveNext()
                Loop
                If DsWeight.EOF Then
                    MsgBox("The Use information in the combo box is user defined.  This exercise can not be saved.  In order to save this exercise choose a non user defined description.", MsgBoxStyle.OkOnly, Security.Title)
                    CmWeight.Focus()
                    Exit Function
                End If
            End If
        End If

        If Len(Trim(EnText.Text)) < 1 Then
            Beep()
            MsgBox("Valid Text information must be entered for the exercise.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Function
        End If

        If Not IsNumber(EnSets.Text) Then
            Beep()
            MsgBox("Valid numeric set information must be entered for the exercise.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Function
        End If

        If Not IsNumber(EnRepetitions.Text) Then
            Beep()
            MsgBox("Valid numeric repetitions information must be entered for the exercise.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Function
        End If
        'When translating, special instructions must be translated if English ones exist
        If TranslateFlag And Len(Trim(EnSpecial.Text)) < 1 And Len(Trim(EnEnglishSpecial.Text)) > 0 Then
            Beep()
            MsgBox("Valid Special instructions must be translated.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Function
        End If
        'If I've got to here then all the information has been entered
        'correctly. Lets check the TIME sections (Set and Reps) first
        If Len(Trim(CmTimes.Text)) < 1 Or Len(Trim((EnRepetitions).Text)) < 1 Or Len(Trim((EnSets).Text)) < 1 Or Len(Trim(CmRepetitions.Text)) < 1 Then
            Beep()
            MsgBox("Valid Set and Repetition information must be entered.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Function
        Else
            DsTimes.MoveFirst()
            Do While DsTimes.EOF = False
                If DsTimes.Fields("Description").Value = Trim(CmTimes.Text) Then Exit Do
                DsTimes.MoveNext()
            Loop
            If DsTimes.EOF Then
                MsgBox("The Frequency information in the combo box is user defined.  This exercise can not be saved.  In order to save this exercise choose a non user defined description.", MsgBoxStyle.OkOnly, Security.Title)
                CmTimes.Focus()
                Exit Function
            End If
        End If
        ' DeQuote runs only after every check has passed, so the text is rewritten only for a
        ' screen that is about to be accepted; special instructions are rewritten only when they
        ' are not blank.
        EnText.Text = DeQuote(EnText.Text, True)
        If Len(Trim(EnSpecial.Text)) > 0 Then
            EnSpecial.Text = DeQuote(EnSpecial.Text, True)
        End If

        ValidScreen = True

    End Function
End Class
