' Switches the print screen between languages and handles its data entry. ChangeLanguage finds the
' selected language's code, sets which spell-check dictionaries are active, and rebuilds each
' exercise's text language and unit descriptions from the database. The other handlers add a typed
' Issued By name to the Practitioner table, check that the screen is complete before printing or
' saving, and copy the screen's values into the shared Exercises object. That object is read and
' changed throughout, and it is cleared when the form closes. Registry flags read through GetReg
' decide the office code, whether practitioners can be added and whether data goes to the
' clipboard.
Imports System.ComponentModel
Imports TXTextControl.Proofing
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.FormattedLinkLabel

Partial Friend Class FmPrint
    Inherits System.Windows.Forms.Form

#Region "Variables"

#End Region
#Region "Language"

    'This sub handles the handles the changing of languages.  The prompt argument determines if the user is prompted with
    'an are you sure prompt.  It exists primarily because the user may change a language within pathway and we do not want
    'the user to be prompted. Currently this is called when the form loads and when the user selects a different language
    'Everytime a language change is selected (including the first language change that occurs when the form loads) the
    'name and comments have to be erased or the wrong spell check lexicon will be used for that language.
    Private Sub ChangeLanguage(ByRef Suppress As Short)

        ' ResponseKeep holds the answer to the mismatch prompt for the current record, or Yes when
        ' the prompt is skipped.
        Dim ResponseKeep As Short
        Dim ExerciseRec As Short, DRec As Short

        Dim RsExerciseText As New CADORecordset
        Dim RsDateTime As New CADORecordset

        On Error GoTo ErrorHandler
        ' Each normal way out of this sub puts the cursor back to default, including the early
        ' exit when no exercises are selected and the handled error path.
        Cursor.Current = Cursors.WaitCursor()

        'Set the file recordset depending on the language
        DsLanguage.MoveFirst()
        ' Scans DsLanguage row by row for the description shown in the combo. The matching Code is
        ' then used for the dictionaries, the Exercise_Text query, the topics and every unit
        ' lookup below.
        While DsLanguage.Fields("Description").Value <> CMLanguage.Text
            DsLanguage.MoveNext()
        End While
        Dim LanguageCode As Short = DsLanguage.Fields("Code").Value


        ' The spell checker starts with two dictionaries, and the two added here become indexes 2
        ' and 3. After the first call the count is four, so they are added only once.
        If FBase.TxSpell.Dictionaries.Count = 2 Then
            FBase.TxSpell.Dictionaries.Add(New OpenOfficeDictionary("es_ES.dic"))
            FBase.TxSpell.Dictionaries.Add(New OpenOfficeDictionary("fr.dic")) 'TX15
        End If

        ' if the user deletes the text within the comment box we set some variables to
        ' hold them while we change dictionaries.
        Dim text1 As String = EnComment.Text
        Dim text2 As String = EnChartComment.Text

        ' Code 0 turns on dictionaries 0 and 1, code 1 turns on only index 2, and code 2 turns on
        ' only index 3. Code 0 touches indexes 2 and 3 only if they exist.
        If LanguageCode = 0 Then
            FBase.TxSpell.Dictionaries(0).IsSpellCheckingEnabled = True
            FBase.TxSpell.Dictionaries(1).IsSpellCheckingEnabled = True
            If FBase.TxSpell.Dictionaries.Count > 2 Then
                FBase.TxSpell.Dictionaries(2).IsSpellCheckingEnabled =
                    False
                FBase.TxSpell.Dictionaries(3).IsSpellCheckingEnabled = False 'TX15
            End If
        ElseIf LanguageCode = 1 Then
            FBase.TxSpell.Dictionaries(0).IsSpellCheckingEnabled =
                False
            FBase.TxSpell.Dictionaries(1).IsSpellCheckingEnabled = False
            FBase.TxSpell.Dictionaries(2).IsSpellCheckingEnabled =
                True
            FBase.TxSpell.Dictionaries(3).IsSpellCheckingEnabled = False 'TX15
        ElseIf LanguageCode = 2 Then 'TX15
            FBase.TxSpell.Dictionaries(0).IsSpellCheckingEnabled =
                False
            FBase.TxSpell.Dictionaries(1).IsSpellCheckingEnabled = False
            FBase.TxSpell.Dictionaries(2).IsSpellCheckingEnabled =
                False
            FBase.TxSpell.Dictionaries(3).IsSpellCheckingEnabled = True
        Else
            ' For any other language code the two comment editors stop spell checking, and the
            ' dictionary flags keep whatever values they had before.
            EnComment.IsSpellCheckingEnabled = False
            EnChartComment.IsSpellCheckingEnabled = False
        End If

        ' The editors are emptied and then given back the saved text, so the user's comments
        ' survive the dictionary switch.
        EnComment.Text = ""
        EnChartComment.Text = ""


        ' maintain original content of text box - bp-31484
        EnComment.Text = text1
        EnChartComment.Text = text2


        'The first part of the procedure edits all of the exercises on the edit matrix screen
        Dim strTemp As String = "Select Exercise_Counter, Exercise_Text, Exercise_Special_Instructions,"
        strTemp &= " Exercise_Code, Hold_Code, Rest_Code, Weight_Code, Rate_Code, Times_Code, "
        strTemp &= " Language_Code, Update_Date from Exercise_Text "
        strTemp &= " where Language_Code = "
        ' Str puts a leading space before a positive number. For language 1 with one exercise
        ' (counter 5, code A1), the text reads: where Language_Code =  1 and ( (Exercise_Counter =
        ' 5 and Exercise_Code = 'A1') or
        strTemp = strTemp & Str(LanguageCode) & " and ("
        ' The loop runs from 0 through GetCount inclusive. Only entries that IsExercise reports as
        ' exercises add a clause.
        For ExerciseRec = 0 To Exercises.GetCount
            If Exercises.IsExercise(ExerciseRec) = True Then
                strTemp = strTemp & " (Exercise_Counter = " & Str(Exercises.GetExercise(ExerciseRec).Exercise_Counter)
                strTemp = strTemp & " and Exercise_Code = '" & Exercises.GetExercise(ExerciseRec).Exercise_Code & "') or "
            End If
        Next

        'Change all of the educational Materials
        For DRec = 0 To Exercises.GetCount
            ' Educational topics have no rows in Exercise_Text, so their language code is set
            ' directly here.
            If Exercises.IsExercise(DRec) = False Then
                Exercises.GetTopic(DRec).Language_Code = LanguageCode
            End If
        Next

        ' If at least one clause was added, the text ends in "or ". Those three characters are
        ' replaced by the closing parenthesis. If no clause was added, the text ends in "and ("
        ' and the sub returns with topics already updated.
        If Mid(strTemp, Len(strTemp) - 2, 3) = "or " Then
            strTemp = Mid(strTemp, 1, Len(strTemp) - 3) & ")"
        Else
            Cursor.Current = Cursors.Default()
            Exit Sub
        End If


        ' Each row returned is the text for one selected exercise in the chosen language.
        RsExerciseText.Open(strTemp, DB, False)

        'Loop through all of the records
        While RsExerciseText.EOF = False

            ' Finds the list index whose counter and code both match the current row. ExerciseRec
            ' then points at that exercise for the rest of the loop body.
            For ExerciseRec = 0 To Exercises.GetCount
                If Exercises.GetExercise(ExerciseRec).Exercise_Counter =
                   RsExerciseText.Fields("Exercise_Counter").Value And
                   Exercises.IsExercise(ExerciseRec) And Exercises.GetExercise(ExerciseRec).Exercise_Code = RsExerciseText.Fields("Exercise_Code").Value Then
                    Exit For
                End If
            Next

            ' The warning shows only when the exercise's Update_Date differs from the 1/1/1900
            ' default, a language other than the first combo entry is chosen, and Suppress is not
            ' set. The combo handler passes 0, which allows the prompt.
            If Not (DateValue(CStr(Exercises.GetExercise(ExerciseRec).Update_Date)) =
                DateValue("1/1/1900")) And CMLanguage.SelectedIndex > 0 And Not Suppress Then
                ResponseKeep =
                    MsgBox(
                        "The default text has been modified for " & Exercises.GetExercise(ExerciseRec).ExerciseName &
                        ".  Not all language versions of the text match.  Do you still wish to print the exercise in another language?",
                        MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Warning")
            Else
                ' When no prompt is needed, the record is handled as if the user answered Yes.
                ResponseKeep = MsgBoxResult.Yes
            End If

            If ResponseKeep = MsgBoxResult.Yes Then

                ' Only a Yes applies the new language. A null Update_Date is stored as 1/1/1900,
                ' so a later switch for that exercise will not raise the warning.
                Exercises.GetExercise(ExerciseRec).Language_Code =
                    RsExerciseText.Fields("Language_Code").Value
                Exercises.GetExercise(ExerciseRec).Update_Date = IIf(IsDBNull(RsExerciseText.Fields("Update_Date").Value),
                                                                     "1/1/1900", RsExerciseText.Fields("Update_Date").Value)

                'New concatonate the unit
                strTemp = "Select * from ListCode where ListCode = 7 and LanguageCode = " & Str(LanguageCode)

                ' List 7 is opened once per exercise row and serves the hold, rest and rate
                ' lookups. A code of 0 in any of them means there is no unit to translate.
                RsDateTime.Open(strTemp, DB, False)

                If Exercises.GetExercise(ExerciseRec).Hold_Code > 0 Then
                    While Exercises.GetExercise(ExerciseRec).Hold_Code <> RsDateTime.Fields("Code").Value
                        RsDateTime.MoveNext()
                        If RsDateTime.EOF = True Then
                            MsgBox("Unable to find language value for hold units. Make sure all lists are translated.",
                                   MsgBoxStyle.OkOnly, Security.Title)
                            Exit While
                        End If
                    End While

                    Exercises.GetExercise(ExerciseRec).Hold_Units = RsDateTime.Fields("Description").Value
                End If


                If Exercises.GetExercise(ExerciseRec).Rest_Code > 0 Then
                    ' The hold search may have moved the cursor forward, so the rest search starts
                    ' again from the first row.
                    RsDateTime.MoveFirst()
                    While Exercises.GetExercise(ExerciseRec).Rest_Code <> RsDateTime.Fields("Code").Value
                        RsDateTime.MoveNext()
                        If RsDateTime.EOF = True Then
                            MsgBox("Unable to find language value for rest units. Make sure all lists are translated.",
                                   MsgBoxStyle.OkOnly, Security.Title)
                            Exit While
                        End If
                    End While

                    Exercises.GetExercise(ExerciseRec).Rest_Units = RsDateTime.Fields("Description").Value
                End If

                ' Rate units come from the same list 7 recordset, scanned again from the top.
                If Exercises.GetExercise(ExerciseRec).Rate_Code > 0 Then
                    RsDateTime.MoveFirst()
                    While Exercises.GetExercise(ExerciseRec).Rate_Code <> RsDateTime.Fields("Code").Value
                        RsDateTime.MoveNext()
                        If RsDateTime.EOF = True Then
                            MsgBox("Unable to find lange value for weight units. Make sure all lists are translated.",
                                   MsgBoxStyle.OkOnly, Security.Title)
                            Exit While
                        End If
                    End While

                    Exercises.GetExercise(ExerciseRec).Rate_Units = RsDateTime.Fields("Description").Value
                End If

                If Exercises.GetExercise(ExerciseRec).Weight_Code > 0 Then
                    ' Weight units live in list 6, so the list 7 recordset is closed and reopened
                    ' with the new query.
                    RsDateTime.Close()
                    strTemp = "Select * from ListCode where ListCode = 6 and LanguageCode = " & Str(LanguageCode)


                    RsDateTime.Open(strTemp, DB, False)

                    While Exercises.GetExercise(ExerciseRec).Weight_Code <> RsDateTime.Fields("Code").Value
                        RsDateTime.MoveNext()
                        If RsDateTime.EOF = True Then
                            MsgBox("Unable to find language value for weight units. Make sure all lists are translated.",
                                   MsgBoxStyle.OkOnly, Security.Title)
                            Exit While
                        End If
                    End While

                    Exercises.GetExercise(ExerciseRec).Weight_Units = RsDateTime.Fields("Description").Value

                End If

                ' Unlike the other codes, 0 is a valid repetition code. DsRep holds all languages,
                ' so a row must match both the code and the language. Repetition_Units changes
                ' only when a match is found.
                If Exercises.GetExercise(ExerciseRec).Repetition_Code >= 0 Then
                    'Get the rep units
                    DsRep.MoveFirst()
                    While Exercises.GetExercise(ExerciseRec).Repetition_Code <> DsRep.Fields("Code").Value Or
                        DsRep.Fields("LanguageCode").Value <> LanguageCode
                        DsRep.MoveNext()
                        If DsRep.EOF = True Then
                            Exit While
                        End If
                    End While
                    If DsRep.EOF = False Then
                        Exercises.GetExercise(ExerciseRec).Repetition_Units = DsRep.Fields("Description").Value
                    End If
                End If

                If Exercises.GetExercise(ExerciseRec).Times_Code > 0 Then
                    ' Times units come from list 8, which again needs the recordset reopened.
                    RsDateTime.Close()
                    strTemp = "Select * from ListCode where ListCode = 8 and LanguageCode = " & Str(LanguageCode)

                    RsDateTime.Open(strTemp, DB, False)

                    While Exercises.GetExercise(ExerciseRec).Times_Code <> RsDateTime.Fields("Code").Value
                        RsDateTime.MoveNext()
                        If RsDateTime.EOF = True Then
                            MsgBox("Unable to find language value for times units. Make sure all lists are translated.",
                                   MsgBoxStyle.OkOnly, Security.Title)
                            Exit While
                        End If
                    End While

                    Exercises.GetExercise(ExerciseRec).Times_Units = RsDateTime.Fields("Description").Value
                End If

                ' Closing here lets the Open for the next exercise row reuse the same recordset
                ' object.
                RsDateTime.Close()

            End If

            ' Rows the user declined keep their old language and units, and the loop simply moves
            ' on.
            RsExerciseText.MoveNext()

        End While

        ' Fewer returned rows than exercises means some exercises have no text in the chosen
        ' language.
        If RsExerciseText.RecordCount < Exercises.ExerciseCount Then
            MsgBox("No Language Information found for all of the exercises.", MsgBoxStyle.OkOnly, Security.Title)
        End If

        RsExerciseText.Close()

        ' The three grids are redrawn so they show the new language and unit descriptions.
        Grid0.Refresh()
        Grid1.Refresh()
        Grid2.Refresh()

        Cursor.Current = Cursors.Default()
        Exit Sub

        ' Errors are always instances where we do NOT want to continue execution.
ErrorHandler:
        ' The Not Found error is being handled by MoveNext...It means there is nothing more to move...
        If Err().Number <> 3021 Then
            ' Any other error shows its number and message, and then End stops the whole
            ' application rather than returning.
            MsgBox("Error in FmPrint" & " Language.  " & "Error - " & Str(Err().Number) & ": " & ErrorToString(),
                   MsgBoxStyle.OkOnly, Security.Title)
            End
        Else
            Cursor.Current = Cursors.Default()
        End If
    End Sub

    ' 
    'This sub handles all of details of clearing the screen for new data entry
    Private Sub ClearScreen()
        ' A clone of the current list is kept in FBase.LastExercises before ClearData empties it.
        ' Reversing the order would keep an empty copy.
        FBase.LastExercises = CType(Exercises.Clone(), CExercises)
        Exercises.ClearData()
        FBase.ClearSelect()
        If FBase.CTabs IsNot Nothing Then FBase.CTabs.ClearScreen()
        If FBase.CTabs2 IsNot Nothing Then
            FBase.CTabs2.ClearScreen()
        End If
    End Sub

    Private Sub CmLanguage_SelectedIndexChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles CMLanguage.SelectedIndexChanged
        ' LoadFlag keeps index changes made while the form loads from running a language change.
        If Not LoadFlag Then
            ChangeLanguage(0)
        End If
    End Sub

    Private Sub CmPractitioner_Leave(eventSender As System.Object, eventArgs As System.EventArgs) _
        Handles CmPractitioner.Leave

        Dim RsPractitioner As New CADORecordset
        Dim bestresult As Short
        Dim PracName As String
        Dim PracCode As Short
        Dim strTemp As String
        ' Only runs when a name was typed and the Kindred and Physio registry values are both
        ' exactly "False".
        If Len(Trim(CmPractitioner.Text)) <> 0 And GetReg("Kindred", "False") = "False" And
            GetReg("Physio", "False") = "False" Then 'mb-29953
            PracName = Trim(CmPractitioner.Text)
            ' Offers to add the name only when NewItem returns True for it against DsPractitioner
            ' and the Matrix registry value is not "True".
            If NewItem(PracName, DsPractitioner, "Practitioner_Name") = True And Not IIf(GetReg("Matrix", "False") = "True", True, False) Then
                bestresult = MsgBox("This Issued By name does not exist in the list.  Do you wish to add it to the list?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Security.Title)
                If bestresult = MsgBoxResult.No Then Exit Sub

                ' Names over 50 characters are refused, and focus goes back to the combo so the
                ' user can shorten it.
                If Len(PracName) > 50 Then
                    MsgBox("Name of the staff member is too long.  Must be less than 51 characters.",
                           MsgBoxStyle.OkOnly, Security.Title)
                    CmPractitioner.Focus()
                Else
                    ' The new code is one more than the current highest. For example, a maximum of
                    ' 12 gives 13, and an empty table, where Max returns null, gives 1.
                    strTemp = "Select Max(Practitioner_Code) from Practitioner"
                    RsPractitioner.Open(strTemp, DB, False)
                    If IsDBNull(RsPractitioner.Fields(0).Value) = True Then
                        PracCode = 1
                    Else
                        PracCode = RsPractitioner.Fields(0).Value + 1
                    End If
                    RsPractitioner.Close()
                    ' DBQuote is applied to the typed name before it goes into the SQL literal.
                    strTemp =
                        "Insert into Practitioner (Practitioner_Name, Practitioner_Code) Values ('" & DBQuote(CmPractitioner.Text) &
                        "', " & PracCode.ToString & ")"
                    DC.Execute(strTemp)
                    ' The requery updates DsPractitioner, the recordset passed to NewItem. With
                    ' the name also added to the combo's items, later checks will find it.
                    DsPractitioner.Requery()

                    CmPractitioner.Items.Add(CmPractitioner.Text)

                End If
            End If
        End If
    End Sub

#End Region

#Region "Screen Handling Procedures"

    'This sub saves all data for the screen into variables
    Public Sub SaveHistoryInformation()
        ' Empty comments are stored as one space, so Comment and ChartComment are never an empty
        ' string after this.
        If EnComment.Text = "" Then EnComment.Text = " "
        If EnChartComment.Text = "" Then EnChartComment.Text = " "

        'Global Database Information
        Exercises.Last_Name = DeQuote(CmClient.Text, True)
        Exercises.Practitioner_Name = DeQuote(CmPractitioner.Text, True)
        ' Language is saved as the combo's position, not the Code found in DsLanguage.
        Exercises.Language = CMLanguage.SelectedIndex

        Exercises.Comment = DeQuote(EnComment.Text, True)
        Exercises.ChartComment = DeQuote(EnChartComment.Text, True)
        Exercises.GridStart = EnGridDate.Value
        Exercises.GridDays = EnGridDays.Value

        ' Any one of the Matrix, Kindred or Physio flags set to "True" makes the office come from
        ' the registry, with MASTER as the default. Otherwise the office is always MASTER.
        Dim Matrix As Boolean = GetReg("Matrix", "False") = "True"
        Dim Kindred As Boolean = GetReg("Kindred", "False") = "True"
        Dim Physio As Boolean = GetReg("Physio", "False") = "True"

        If Matrix = True Or Kindred = True Or Physio = True Then
            Exercises.Office_Code = GetReg("Office", "MASTER")
        Else
            Exercises.Office_Code = "MASTER"
        End If

        ' When the Clipboard registry flag is "True", the exercise summary from GetClipboardInfo
        ' is also placed on the clipboard.
        If GetReg("Clipboard", "False") = "True" Then
            Clipboard.SetDataObject(Exercises.GetClipboardInfo())
        End If

        ' ClientId is reset once the screen's values are saved.
        ClientId = 0
    End Sub

    'This function determines that if a user wanted to print all of the information is on the screen
    'in a manner sufficient to print a handout in addition to enter the information to the database.
    Private Function ValidScreen() As Boolean
        Dim PRecord As CADORecordset
        Dim bestresult As Short
        Dim PractitionerCode As Short = -1
        Dim strTemp As String
        ' Stays False unless every check below passes. Each failed check shows one message and
        ' skips the rest.
        ValidScreen = False

        'Get the Client Name
        If Len(Trim(CmClient.Text)) < 1 Then
            MsgBox("A client name must be entered.", MsgBoxStyle.OkOnly, Security.Title)
            CmClient.Focus()

            'Get the Practitioner 
        ElseIf Len(Trim(CmPractitioner.Text)) < 1 Then

            MsgBox("An Issued By name must be entered.", MsgBoxStyle.OkOnly, Security.Title)
            CmPractitioner.Focus()
        ElseIf Exercises.GetCount = 0 Then
            MsgBox("No Exercises. Return to main screen and choose exercises and/or education topics.",
                   MsgBoxStyle.OkOnly, Security.Title)
            'Get the Grid Days
        ElseIf IsNumber(EnGridDays.Text) = False Then
            MsgBox("A valid number of Grid Days must be entered.", MsgBoxStyle.OkOnly, Security.Title)
            'Get the Grid Date
        ElseIf IsDate(EnGridDate.Value) = False Then
            MsgBox("A valid Grid Date must be entered.", MsgBoxStyle.OkOnly, Security.Title)
        Else

            ' The extra lookups run only while CBMaker is visible. They match the names against
            ' the Practitioner and Client tables.
            If CBMaker.Visible = True Then
                PRecord = New CADORecordset
                strTemp = "Select PractitionerType, Practitioner_Code from Practitioner where Practitioner_Name = '"
                strTemp = strTemp & DBQuote(CmPractitioner.Text) & "' and Not PractitionerType is null"
                PRecord.Open(strTemp, DB, False)
                ' No practitioner with a PractitionerType means the program will not be linked.
                ' The user may carry on, and PractitionerCode then stays -1.
                If PRecord.EOF = True Then
                    bestresult = MsgBox("The trainer for this exercise program is not in Fitness/Nutrition Maker. You will be unable to find the program in Fitness/Nutrition Maker. Do you still want to Print/Save the program?", MsgBoxStyle.YesNo, Security.Title)
                    If bestresult = MsgBoxResult.No Then
                        PRecord.Close()
                        GoTo MyExit
                    End If
                Else
                    PractitionerCode = PRecord.Fields("Practitioner_Code").Value
                End If
                PRecord.Close()

                ' The client is looked up by name under the practitioner's code. With -1 the query
                ' reads Practitioner_Code = -1.
                strTemp = "Select ClientId from Client where Name = '" & DBQuote(CmClient.Text) & "' and "
                strTemp &= "Practitioner_Code = " & DBQuote(PractitionerCode.ToString)
                PRecord.Open(strTemp, DB, False)
                If PRecord.EOF = True Then
                    bestresult = MsgBox("The client for this exercise program is not in Fitness/Nutrition Maker. You will be unable to find the program in Fitness/Nutrition Maker. Do you still want to Print/Save the program?", MsgBoxStyle.YesNo, Security.Title)
                    If bestresult = MsgBoxResult.No Then
                        PRecord.Close()
                        GoTo MyExit
                    End If
                Else
                    ' A matching client sets Exercises.ClientId. Without one, ClientId keeps its
                    ' current value.
                    Exercises.ClientId = PRecord.Fields("ClientId").Value
                End If
                PRecord.Close()
            End If

            ' Reached only when the basic fields are valid and the user did not answer No to
            ' either prompt.
            ValidScreen = True


        End If

MyExit:
    End Function

#End Region

#Region "Form Handlers"

    'This sub handles the checking or unchecking of the matrix variable when a client and practitioner is updated
    'The code is initially written to handle client and practitioner name changes.  If this code is added for
    'other data fields (not recommended because they are stored referencially) you might have to see if the user
    'clicked on the menu bar while the form is being loaded.  This might result in some cases in the database being
    'updated while the user was viewing a database.
    Private Sub CBMaker_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CBMaker.CheckedChanged
        ' When checked, the combos accept only listed entries, so no new client or practitioner
        ' names can be typed. Unchecking allows free text again. PopulateDropDowns then refills
        ' both lists.
        If CBMaker.Checked Then
            CmClient.DropDownStyle = ComboBoxStyle.DropDownList
            CmPractitioner.DropDownStyle = ComboBoxStyle.DropDownList
        Else
            CmClient.DropDownStyle = ComboBoxStyle.DropDown
            CmPractitioner.DropDownStyle = ComboBoxStyle.DropDown
        End If

        PopulateDropDowns()
    End Sub

    ''' <summary>
    ''' The shared Exercises object outlives the form, so names and comments are blanked to keep
    ''' them from carrying into the next visit.
    ''' </summary>
    Private Sub FmPrint_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles Me.Closing
        Exercises.Practitioner_Name = ""
        Exercises.Last_Name = ""
        Exercises.Comment = ""
        Exercises.ChartComment = ""
    End Sub

    ' lp-14191
    Private Sub En_EditorSpinButtonClick(ByVal sender As Object, ByVal e As SpinButtonClickEventArgs) Handles _
        EnGridDays.EditorSpinButtonClick
        Dim En As UltraFormattedTextEditor
        En = CType(sender, UltraFormattedTextEditor)

        ' Non-numeric text ignores the spin buttons. The up button adds 1, so "3" becomes "4".
        If IsNumber(En.Text) = False Then Exit Sub
        If e.ButtonType = SpinButtonItem.NextItem Then
            En.Text = CInt(En.Text) + 1
        Else
            ' The down button subtracts 1 unless the text is exactly "0", so counting down stops
            ' at zero.
            If En.Text <> "0" Then En.Text = CInt(En.Text) - 1
        End If
    End Sub

    Private Sub RBDirection_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RBDirection.ValueChanged
        Dim I As Integer

        ' CheckedIndex -1 means no option is selected, and the exercises keep their current sides.
        If RBDirection.CheckedIndex = -1 Then
            Exit Sub
        Else
            ' Covers indexes 0 through ExerciseCount - 1 and changes only exercise entries. Left
            ' is True for the first option and False for any other.
            For I = 0 To Exercises.ExerciseCount - 1
                If Exercises.IsExercise(I) Then Exercises.GetExercise(I).Left = (RBDirection.CheckedIndex = 0)
            Next
        End If
    End Sub

#End Region

End Class
