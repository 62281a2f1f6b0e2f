' Handles the Delete, Copy, Criteria and Help buttons of the exercise view form, all acting on the
' exercise named by the shared Exercise object's counter and code pair. Delete and Copy first run
' edition, module and selection checks, then build SQL by concatenation, doubling any apostrophe
' in the code before quoting it. Delete does all its removals under one transaction begun on DB
' and committed at the end. Copy writes new Picture, Exercise, MELink and Exercise_Text rows under
' a fresh counter, then repoints Exercise at the copy. Both set DeleteFlag on success, and a
' runtime error in either shows a message and ends the program.
Partial Friend Class FmView
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Permanently removes the current exercise and its dependent rows after a chain of checks,
    ''' each of which returns early with a message and leaves the database untouched.
    ''' </summary>
    Private Sub PBDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBDelete.Click
        Dim Response As Short
        Dim DataSet1 As CADORecordset = New CADORecordset
        Dim SqlString As String

        On Error GoTo ErrorHandler

        ' Exercises with code "E" cannot be deleted when any of the Matrix, Kindred or Physio
        ' registry flags is "True" and the Office setting is not "MASTER". For example, Matrix
        ' "True", Office "BRANCH" and code "E" stops here, while the same exercise with Office
        ' "MASTER" passes.
        If (GetReg("Matrix", "False") = "True" Or GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True") And GetReg("Office", "MASTER") <> "MASTER" And Exercise.Exercise_Code = "E" Then
            MsgBox("Original exercises may not be deleted.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        ' In the "E" program edition, deleting requires Security.GetModule(14) to return True.
        If Security.Program = "E" Then
            'EXPRESS EDITION
            If Security.GetModule(14) = False Then
                MsgBox("Currently you may not delete the exercise because you do not own the Advanced Features Module. To purchase, contact your Sales representative, go to www.vendor.example or email sales@vendor.example.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Sub
            End If
        End If
        ' Only a GlobalUserType of "A" may delete.
        If GlobalUserType <> "A" Then
            MsgBox("Only Administrator may delete Exercises", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        ' ForceSaveFlag must be True. The message ties this to opening the exercise from the main
        ' search screen.
        If ForceSaveFlag = False Then
            MsgBox("You may not delete this exercise.  The exercise must be selected from the main search screen in order to delete it.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        Response = MsgBox("This action will delete the exercise permanently. Are you sure you want to delete the exercise?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "")
        If Response = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The transaction starts before the protocol count, so the count, any protocol removal and
        ' the exercise removal all commit or roll back as one unit.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        DTrans = DB.BeginTransaction
        ' Str puts a leading space before a positive number and Trim strips it, so counter 42
        ' becomes "42" in the SQL.
        SqlString = "Select Count(*) from Protocol where Exercise_Counter = " & Trim(Str(Exercise.Exercise_Counter)) & " and Exercise_Code = '"
        SqlString = SqlString & Replace(Exercise.Exercise_Code, "'", "''") & "'"
        DataSet1.Open(SqlString, DB, DTrans)
        ' A null count or a count of zero skips the protocol step, and the exercise rows are
        ' deleted straight away.
        If Not IsDBNull(DataSet1.Fields(0).Value) Then
            If DataSet1.Fields(0).Value > 0 Then
                Response = MsgBox("This exercise exists in " & Trim(Str(DataSet1.Fields(0).Value)) & " protocol(s).  Do you still wish to delete it?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, Security.Title)
                If Response = MsgBoxResult.No Then
                    ' Declining at this second prompt closes the recordset and rolls back, so
                    ' nothing has been removed yet.
                    DataSet1.Close()
                    DTrans.Rollback()
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
                ' Removes every protocol row that references this exercise before the exercise
                ' itself goes.
                SqlString = "Delete from Protocol where Exercise_Counter = " & Trim(Str(Exercise.Exercise_Counter)) & " and Exercise_Code = '"
                SqlString = SqlString & Replace(Exercise.Exercise_Code, "'", "''") & "'"
                DC.Execute(SqlString, DTrans, False)
                ' Finds exercises of code 'P' that have no Protocol row whose Protocol_Counter
                ' equals their Exercise_Counter. The loop below then deletes each one by its
                ' counter.
                SqlString = "SELECT DISTINCTROW Exercise.Exercise_Counter FROM Exercise LEFT JOIN "
                SqlString = SqlString & " Protocol ON Exercise.Exercise_Counter = Protocol.Protocol_Counter "
                SqlString = SqlString & " WHERE (Protocol.Protocol_Counter Is Null) and Exercise.Exercise_Code = 'P' "
                DataSet1.Open(SqlString, DB, DTrans)
                Do Until DataSet1.EOF
                    SqlString = "Delete from Exercise where Exercise_Code = 'P' and Exercise_Counter = " & DataSet1.Fields(0).Value
                    DC.Execute(SqlString, DTrans, False)
                    DataSet1.MoveNext()
                Loop
            End If
        End If
        DataSet1.Close()
        ' Deletes the exercise and its Picture, Exercise_Text and MELink rows, each matched on the
        ' same counter and code pair.
        SqlString = "Delete From Exercise where Exercise_Counter = " & Trim(Str(Exercise.Exercise_Counter)) & " and Exercise_Code = '"
        SqlString = SqlString & Replace(Exercise.Exercise_Code, "'", "''") & "'"
        DC.Execute(SqlString, DTrans, False)
        SqlString = "Delete From Picture where Exercise_Counter = " & Trim(Str(Exercise.Exercise_Counter)) & " and Exercise_Code = '"
        SqlString = SqlString & Replace(Exercise.Exercise_Code, "'", "''") & "'"
        DC.Execute(SqlString, DTrans, False)
        SqlString = "Delete From Exercise_Text where Exercise_Counter = " & Trim(Str(Exercise.Exercise_Counter)) & " and Exercise_Code = '"
        SqlString = SqlString & Replace(Exercise.Exercise_Code, "'", "''") & "'"
        DC.Execute(SqlString, DTrans, False)
        SqlString = "Delete from MELink where Exercise_Counter = " & Trim(Str(Exercise.Exercise_Counter)) & " and Exercise_Code = '"
        SqlString = SqlString & Replace(Exercise.Exercise_Code, "'", "''") & "'"
        DC.Execute(SqlString, DTrans, False)
        ' DeleteFlag is raised only after the commit succeeds, and then the form closes.
        DTrans.Commit()
        DeleteFlag = True
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Close()

        Exit Sub
ErrorHandler:
        ' Shows the error number and text, then End stops the whole application.
        MsgBox("Error in Exercise View Delete. Error - " & Str(Err.Number) & ": " & ErrorToString(), MsgBoxStyle.OkOnly, Security.Title)
        End
    End Sub

    ''' <summary>
    ''' Duplicates the saved exercise under a new name and a new counter, then switches the form to
    ''' the copy.
    ''' </summary>
    Private Sub PBCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCopy.Click
        Dim RsPic As CADORecordset = New CADORecordset
        Dim RsPic2 As CADORecordset = New CADORecordset
        Dim RsEx As CADORecordset = New CADORecordset
        Dim RsEx2 As CADORecordset = New CADORecordset
        Dim RsMe As CADORecordset = New CADORecordset
        Dim RsMe2 As CADORecordset = New CADORecordset
        Dim DataRow2 As DataRow = Nothing
        Dim DataRow As DataRow
        Dim DataRow3 As DataRow
        Dim DataRow4 As DataRow
        Dim RsTx As CADORecordset = New CADORecordset
        Dim NewName As New FmNewExercise
        Dim Field As Short
        Dim ExCounter As Short
        Dim sqlstring As String
        Dim SaveCode As String
        On Error GoTo ErrorHandler
        ' Kept because Exercise.Exercise_Code is overwritten further down. Only the cancel path
        ' restores it.
        SaveCode = Exercise.Exercise_Code
        If Security.Program = "E" Then

            'EXPRESS EDITION
            If Security.GetModule(14) = False Then
                MsgBox("Currently you may not copy the exercise because you do not own the Advanced Features Module. To purchase, contact your Sales representative, go to www.vendor.example or email sales@vendor.example.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Sub
            End If
        End If
        If ForceSaveFlag = False Then
            MsgBox("You may not copy this exercise. The exercise must be selected from the main search screen in order to copy it.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        If ValidScreen() = False Then
            Exit Sub
        End If
        ' A negative counter marks an exercise that has not been saved.
        If Exercise.Exercise_Counter < 0 Then
            MsgBox("Only saved exercises can be copied.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' The new counter is one above the highest counter in the target code, which is "E" when
        ' GlobalMaster is set and "U" otherwise. A null maximum gives 1, and a maximum of 57 gives
        ' 58.
        sqlstring = "Select Max(Exercise_Counter) from Exercise where Exercise_Code = '"
        If GlobalMaster Then
            sqlstring = sqlstring & "E'"
        Else
            sqlstring = sqlstring & "U'"
        End If
        RsPic.Open(sqlstring, DB, False)
        If IsDBNull(RsPic.Fields(0).Value) Then
            ExCounter = 1
        Else
            ExCounter = RsPic.Fields(0).Value + 1
        End If
        RsPic.Close()
        ' Loads the source exercise's picture rows and its exercise row. The copies are built from
        ' these.
        sqlstring = "Select * from Picture where Exercise_Counter = " & Str(Exercise.Exercise_Counter)
        sqlstring = sqlstring & " and Exercise_Code = '" & Replace(Exercise.Exercise_Code, "'", "''") & "'"
        RsPic.Open(sqlstring, DB, False)
        sqlstring = "Select * from Exercise where Exercise_Counter = " & Str(Exercise.Exercise_Counter)
        sqlstring = sqlstring & " and Exercise_Code = '" & Replace(Exercise.Exercise_Code, "'", "''") & "'"
        RsEx2.Open(sqlstring, DB, False)
        ' Counter -1 is used to open an Exercise recordset whose NewRow gives a row with the
        ' table's columns.
        sqlstring = "Select * from Exercise where Exercise_Counter = -1"
        RsEx.Open(sqlstring, DB, False)
        ' Shows the name dialog repeatedly until it returns a name that differs from the source's
        ' Exercise_Description. An empty name cancels: it closes the open recordsets, restores the
        ' saved code and returns.
        Do
            NewName.ShowDialog(Me)
            If NewName.ExName = "" Then
                RsEx.Close()
                RsEx2.Close()
                RsPic.Close()
                Exercise.Exercise_Code = SaveCode
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            Else
                If NewName.ExName = RsEx2.Fields("Exercise_Description").Value Then
                    MsgBox("The new exercise must have a different name than the source exercise.", MsgBoxStyle.OkOnly, Security.Title)
                Else
                    ' The new row is created here, but all of its fields are overwritten from the
                    ' source at the copy loop below, and the name is applied again afterwards.
                    DataRow2 = RsEx.NewRow
                    DataRow2("Exercise_Description") = NewName.ExName
                    DataRow2("CommonName") = NewName.Common
                End If
            End If
        Loop While NewName.ExName = "" Or NewName.ExName = RsEx2.Fields("Exercise_Description").Value

        ' Each source picture is copied column by column into a freshly opened empty Picture
        ' recordset. Update_Date is set to Now, and the counter and code are replaced so the copy
        ' belongs to the new exercise.
        Do Until RsPic.EOF
            sqlstring = "Select * from Picture where Exercise_Counter = -1"
            RsPic2.Open(sqlstring, DB, False)
            DataRow = RsPic2.NewRow
            For Field = 0 To RsPic.Fields.Count - 1
                If RsPic.Fields(Field).Name = "Update_Date" Then
                    DataRow(Field) = Now
                Else
                    DataRow(Field) = RsPic.Fields(Field).Value
                End If
            Next Field
            DataRow("Exercise_Counter") = ExCounter
            If GlobalMaster Then
                DataRow("Exercise_Code") = "E"
            Else
                DataRow("Exercise_Code") = "U"
            End If
            RsPic2.Insert(DataRow, "Picture")
            RsPic2.Close()
            RsPic.MoveNext()
        Loop

        ' Fields are copied by position, which works because both recordsets come from "Select *"
        ' on Exercise. The name, common name, Office_Code from the registry, counter and code then
        ' override the copied values.
        For Field = 0 To RsEx2.Fields.Count - 1
            DataRow2(Field) = RsEx2.Fields(Field).Value
        Next Field
        DataRow2("Exercise_Description") = NewName.ExName
        DataRow2("CommonName") = NewName.Common
        DataRow2("Office_Code") = GetReg("Office", "MASTER")
        DataRow2("Exercise_Counter") = ExCounter
        If GlobalMaster Then
            DataRow2("Exercise_Code") = "E"
        Else
            DataRow2("Exercise_Code") = "U"
        End If
        RsEx.Insert(DataRow2, "Exercise")
        ' Copies each muscle link of the source, carrying over only Muscle_Number under the new
        ' counter and code.
        sqlstring = "Select * from MELink where Exercise_Counter = " & Exercise.Exercise_Counter
        sqlstring = sqlstring & " and Exercise_Code = '" & Replace(Exercise.Exercise_Code, "'", "''") & "'"
        RsMe.Open(sqlstring, DB, False)
        sqlstring = "Select * from MELink where Exercise_Counter = -1"
        RsMe2.Open(sqlstring, DB, False)
        ' Switches Exercise to the target code here, so the Exercise_Text row below uses it even
        ' when the source has no MELink rows.
        If GlobalMaster Then
            Exercise.Exercise_Code = "E"
        Else
            Exercise.Exercise_Code = "U"
        End If
        If Not RsMe.EOF Then
            Do Until RsMe.EOF
                DataRow4 = RsMe2.NewRow
                DataRow4("Exercise_Counter") = ExCounter
                If GlobalMaster Then
                    DataRow4("Exercise_Code") = "E"
                    Exercise.Exercise_Code = "E"
                Else
                    DataRow4("Exercise_Code") = "U"
                    Exercise.Exercise_Code = "U"
                End If
                DataRow4("Muscle_Number") = RsMe.Fields("Muscle_Number").Value
                RsMe2.Insert(DataRow4, "MELink")
                RsMe.MoveNext()
            Loop
        End If
        ' From here on Exercise refers to the copy, and the text row and form labels use the new
        ' counter.
        Exercise.Exercise_Counter = ExCounter
        ' The single text row is built from the form's current entry fields rather than from the
        ' source Exercise_Text rows, and it is stored with Language_Code 0.
        sqlstring = "Select * from Exercise_Text where Exercise_Counter = -1"
        RsTx.Open(sqlstring, DB, False)
        DataRow3 = RsTx.NewRow
        DataRow3("Exercise_Counter") = Exercise.Exercise_Counter
        DataRow3("Exercise_Code") = Exercise.Exercise_Code
        DataRow3("Language_Code") = 0
        DataRow3("Exercise_Text") = EnText.Text
        DataRow3("Exercise_Special_Instructions") = EnSpecial.Text
        DataRow3("Sets") = EnSets.Text
        DataRow3("Repetitions") = EnRepetitions.Text

        ' Each combo's text is turned into its code by walking the lookup recordset from the first
        ' row until a Description matches, then reading Code from that row.
        DsRep.MoveFirst()
        Do While CmRepetitions.Text <> DsRep.Fields("Description").Value
            DsRep.MoveNext()
        Loop
        DataRow3("Repetition_Code") = DsRep.Fields("Code").Value

        DsTimes.MoveFirst()
        Do While CmTimes.Text <> DsTimes.Fields("Description").Value
            DsTimes.MoveNext()
        Loop
        DataRow3("Times_Code") = DsTimes.Fields("Code").Value
        ' An unchecked box stores 0 for both the value and its code. The same pattern repeats for
        ' rest, hold and rate.
        If CBUse.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            DataRow3("Weight") = 0
            DataRow3("Weight_Code") = 0
        Else
            ' With pyramids EnUse shows "Pyr", so the stored weight is kept, as ViewSave does.
            DataRow3("Weight") = IIf(Exercise.HasPyramids(), Exercise.Weight, EnUse.Text)
            DsWeight.MoveFirst()
            Do While CmWeight.Text <> DsWeight.Fields("Description").Value
                DsWeight.MoveNext()
            Loop
            DataRow3("Weight_Code") = DsWeight.Fields("Code").Value
        End If
        If CBRest.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            DataRow3("Rest") = 0
            DataRow3("Rest_Code") = 0
        Else
            DataRow3("Rest") = EnRest.Text
            DsTime.MoveFirst()
            ' DsTime is shared by the rest, hold and rate lookups, so each one starts again with
            ' MoveFirst.
            Do While CmRest.Text <> DsTime.Fields("Description").Value
                DsTime.MoveNext()
            Loop
            DataRow3("Rest_Code") = DsTime.Fields("Code").Value
        End If
        If CBHold.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            DataRow3("Hold") = 0
            DataRow3("Hold_Code") = 0
        Else
            DataRow3("Hold") = EnHold.Text
            DsTime.MoveFirst()
            Do While CmHold.Text <> DsTime.Fields("Description").Value
                DsTime.MoveNext()
            Loop
            DataRow3("Hold_Code") = DsTime.Fields("Code").Value
        End If
        If CBRate.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            DataRow3("Rate") = 0
            DataRow3("Rate2") = 0
            DataRow3("Rate_Code") = 0
        Else
            ' Rate takes two values but only one unit code.
            DataRow3("Rate") = EnRate.Text
            DataRow3("Rate2") = EnRate2.Text
            DsTime.MoveFirst()
            Do While CmRate.Text <> DsTime.Fields("Description").Value
                DsTime.MoveNext()
            Loop
            DataRow3("Rate_Code") = DsTime.Fields("Code").Value
        End If
        DataRow3("Update_Date") = Now
        DataRow3("Repetitions_Flag") = False
        RsTx.Insert(DataRow3, "Exercise_Text")
        RsPic.Close()
        RsPic2.Close()
        RsEx2.Close()
        RsEx.Close()
        RsMe.Close()
        RsMe2.Close()
        RsTx.Close()
        ' The caption and number label now show the copy's name and new counter. DeleteFlag is
        ' then raised as it is after a delete.
        Me.Text = "View Exercise - " & NewName.ExName
        Me.LExerciseNumber.Text = "#" & Str(Exercise.Exercise_Counter)
        DeleteFlag = True
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub
ErrorHandler:
        ' Same handling as the delete error: a message, then End.
        MsgBox("Error in View Copy. Error - " & Str(Err.Number) & ": " & ErrorToString(), MsgBoxStyle.OkOnly, Security.Title)
        End
    End Sub

    ''' <summary>
    ''' Opens the criteria dialog for the current exercise once its guards pass.
    ''' </summary>
    Private Sub PBCriteria_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCriteria.Click
        Dim Criat As FmCriteria
        Dim matrix As Object

        ' The two guards below show the same message. The first covers Matrix alone, and the
        ' second covers Kindred or Physio. Each blocks only code "E" exercises when the office is
        ' not "MASTER".
        matrix = IIf(GetReg("Matrix", "False") = "True", True, False)
        If matrix And GetReg("Office", "MASTER") <> "MASTER" And Exercise.Exercise_Code = "E" Then
            MsgBox("Original exercises may not be changed. To make changes copy the exercise and change the copied version.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        If (GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True") And GetReg("Office", "MASTER") <> "MASTER" And Exercise.Exercise_Code = "E" Then
            MsgBox("Original exercises may not be changed. To make changes copy the exercise and change the copied version.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        If Security.Program = "E" Then
            'EXPRESS EDITION
            If Security.GetModule(14) = False Then
                MsgBox("Currently you may not modify the exercise critera because you do not own the Advanced Features Module. To purchase, contact your Sales representative, go to www.vendor.example or email sales@vendor.example.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Sub
            End If
        End If
        If ForceSaveFlag = False Then
            MsgBox("You may not modify criteria on this exercise. The exercise must be selected from the main search screen in order to modify criteria.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        ' The dialog receives the shared Exercise object itself and is shown modally over this
        ' form.
        Criat = New FmCriteria
        Criat.Exercise = Exercise
        Criat.ShowDialog(Me)

    End Sub
    ''' <summary>
    ''' Picks the help page by checking the flags in a fixed order: AddFlag first, then IsProtocol,
    ''' then ForceSaveFlag. For example, a protocol exercise that was also opened from search shows
    ''' the protocol page, and a form with none of the flags set falls through to the edit page.
    ''' </summary>
    Private Sub PBHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBHelp.Click
        If AddFlag = True Then
            Help.ShowHelp(Me, HelpPath, "exercise_add.htm")
        ElseIf IsProtocol = True Then
            Help.ShowHelp(Me, HelpPath, "protocols_exercise_edit.htm")
        ElseIf ForceSaveFlag = True Then
            Help.ShowHelp(Me, HelpPath, "exercises_defaultsingle.htm")
        Else
            Help.ShowHelp(Me, HelpPath, "exercise_edit.htm")
        End If
    End Sub
End Class
