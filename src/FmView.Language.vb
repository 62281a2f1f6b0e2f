' Keeps the exercise form's option check boxes, entry fields and unit drop-downs in step, and
' raises the shared Changed flag on every edit so that later code knows the exercise differs from
' what was loaded. CmLanguage_SelectedIndexChanged does most of the work. It offers to save, then
' rearranges the text boxes and spell-check dictionaries for the chosen language, refills the unit
' lists from the language-tagged recordsets, and reloads the fields from the shared Exercise
' object. RestoreLanguage undoes a cancelled switch without re-entering that handler. GetPictures
' fills the picture viewers from PicPath and the Picture table.
Option Strict Off
Option Explicit On

Imports Infragistics.Win
Imports System.IO

Partial Friend Class FmView
    Inherits System.Windows.Forms.Form


    Private Sub CBHold_CheckStateChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles CBHold.CheckedChanged
        ' CheckState is tested as a number: Unchecked is 0 and counts as False, while Checked (1)
        ' and Indeterminate (2) both enable the amount box and the unit list.
        If CBHold.CheckState Then
            EnHold.Enabled = True
            CmHold.Enabled = True
        Else
            EnHold.Enabled = False
            CmHold.Enabled = False
            ' Clearing the selection while unchecked means no unit stays picked for an option that
            ' is switched off.
            CmHold.SelectedIndex = -1
        End If
        Changed = True
    End Sub


    Private Sub CBRate_CheckStateChanged(eventSender As Object, eventArgs As System.EventArgs) Handles CBRate.CheckedChanged
        ' Rate has two amount boxes, EnRate and EnRate2, and both follow the check box together
        ' with CmRate.
        If CBRate.CheckState Then
            EnRate.Enabled = True
            EnRate2.Enabled = True
            CmRate.Enabled = True
        Else
            EnRate.Enabled = False
            CmRate.Enabled = False
            EnRate2.Enabled = False
            CmRate.SelectedIndex = -1
        End If
        Changed = True
    End Sub


    Private Sub CBRest_CheckStateChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles CBRest.CheckedChanged
        If CBRest.CheckState Then
            EnRest.Enabled = True
            CmRest.Enabled = True
        Else
            EnRest.Enabled = False
            CmRest.Enabled = False
            CmRest.SelectedIndex = -1
        End If
        Changed = True
    End Sub


    Private Sub CBUse_CheckStateChanged(eventSender As Object, eventArgs As System.EventArgs) Handles CBUse.CheckedChanged
        If CBUse.CheckState Then
            CmWeight.Enabled = True
            ' EnUse is only switched when it is shown, so a hidden EnUse keeps its enabled state.
            If EnUse.Visible Then EnUse.Enabled = True
        Else
            CmWeight.Enabled = False
            If EnUse.Visible Then EnUse.Enabled = False
            CmWeight.SelectedIndex = -1
        End If
        Changed = True
    End Sub

    Private Sub CMHold_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles CmHold.TextChanged, CmHold.SelectedValueChanged
        Changed = True
    End Sub

    Private Sub CmLanguage_SelectedIndexChanged(eventSender As Object, eventArgs As System.EventArgs) Handles CMLanguage.SelectedIndexChanged
        On Error GoTo PROC_ERR
        Dim z As Short
        Dim X As Short
        Dim BoolTemp As Boolean

        ' Index 0 with the English reference boxes hidden means the English layout is already in
        ' place, so there is nothing to rebuild. This guard also stops the re-entry caused by the
        ' reset to 0 just below.
        If CMLanguage.SelectedIndex = 0 And EnEnglishSpecial.Visible = False Then Exit Sub

        ' A negative counter marks an exercise that has never been saved, so the choice goes back
        ' to the first language.
        If Exercise.Exercise_Counter < 0 Then
            MsgBox("The exercise must be saved before a new language can be added.", 0, Security.Title)
            CMLanguage.SelectedIndex = 0
            Exit Sub
        End If

        If Changed And TranslateFlag = 0 Then
            ' Style 35 is Yes/No/Cancel with a question icon. The reply 2 is Cancel and puts the
            ' old language back, and 6 is Yes and saves first. No (7) carries on without saving.
            z = MsgBox("This exercise has been modified. Do you wish to save the changes before changing the language?", 35, "Save Exercise")
            If z = 2 Then
                RestoreLanguage()
                Exit Sub
            ElseIf z = 6 Then
                If Not ValidScreen() Then
                    RestoreLanguage()
                    Exit Sub
                End If
                ViewSave(False, True)
            End If
        End If
        Cursor.Current = Cursors.WaitCursor

        ' Walks the language rows until Description matches the chosen text, leaving the cursor on
        ' that row so its Code can be read.
        DsLanguage.MoveFirst()

        Do Until DsLanguage.Fields("Description").Value = CMLanguage.Text
            DsLanguage.MoveNext()
        Loop

        EnText.IsSpellCheckingEnabled = True
        EnSpecial.IsSpellCheckingEnabled = True

        ' Any non-zero index is a translation. The list position is replaced by the row's Code,
        ' and that number then serves both as list index and as LanguageCode in the filters below.
        If CMLanguage.SelectedIndex Then
            CMLanguage.SelectedIndex = DsLanguage.Fields("Code").Value
            EnEnglishSpecial.Visible = True
            EnEnglishText.Visible = True
            ' Stacks the boxes top to bottom: English text, translated text, English instructions,
            ' translated instructions. Each gap is 2. For example, EnText.Top becomes
            ' EnEnglishText.Top plus EnEnglishText.Height plus 2.
            EnEnglishText.Top = Label6.Top
            EnText.Height = 70
            EnText.Top = EnEnglishText.Top + EnEnglishText.Height + 2
            EnEnglishSpecial.Top = EnText.Top + EnText.Height + 2
            EnSpecial.Height = 55
            EnSpecial.Top = EnEnglishSpecial.Top + EnEnglishSpecial.Height + 2
            ' A count of 2 means only the first two dictionaries are loaded. The two added here
            ' become indexes 2 and 3, so they are added only once.
            If FBase.TxSpell.Dictionaries.Count = 2 Then
                FBase.TxSpell.Dictionaries.Add(New TXTextControl.Proofing.OpenOfficeDictionary("es_ES.dic"))
                FBase.TxSpell.Dictionaries.Add(New TXTextControl.Proofing.OpenOfficeDictionary("fr.dic"))
            End If

            ' Index 1 turns on only the dictionary at index 2 and index 2 only the one at index 3.
            ' Any other translation turns spell checking off in both edit boxes.
            If CMLanguage.SelectedIndex = 1 Then
                FBase.TxSpell.Dictionaries(0).IsSpellCheckingEnabled = False
                FBase.TxSpell.Dictionaries(1).IsSpellCheckingEnabled = False
                FBase.TxSpell.Dictionaries(2).IsSpellCheckingEnabled = True
                FBase.TxSpell.Dictionaries(3).IsSpellCheckingEnabled = False
            ElseIf CMLanguage.SelectedIndex = 2 Then
                FBase.TxSpell.Dictionaries(0).IsSpellCheckingEnabled = False
                FBase.TxSpell.Dictionaries(1).IsSpellCheckingEnabled = False
                FBase.TxSpell.Dictionaries(2).IsSpellCheckingEnabled = False
                FBase.TxSpell.Dictionaries(3).IsSpellCheckingEnabled = True
            Else
                EnText.IsSpellCheckingEnabled = False
                EnSpecial.IsSpellCheckingEnabled = False
            End If
        Else
            ' Back in English, the first two dictionaries are on again, and the added pair is
            ' switched off only if it was ever loaded.
            FBase.TxSpell.Dictionaries(0).IsSpellCheckingEnabled = True
            FBase.TxSpell.Dictionaries(1).IsSpellCheckingEnabled = True
            If FBase.TxSpell.Dictionaries.Count > 2 Then
                FBase.TxSpell.Dictionaries(2).IsSpellCheckingEnabled = False
                FBase.TxSpell.Dictionaries(3).IsSpellCheckingEnabled = False
            End If

            EnEnglishSpecial.Visible = False
            EnEnglishText.Visible = False
            EnText.Height = 150

            ' Without the English reference boxes, the edit boxes move back to their tops and grow
            ' to 150 and 110.
            EnText.Top = EnEnglishText.Top
            EnSpecial.Height = 110
            EnSpecial.Top = EnEnglishSpecial.Top
        End If

        CmRest.Items.Clear()
        CmHold.Items.Clear()
        CmRate.Items.Clear()
        ' The time-unit rows feed three lists at once: rest, hold and rate. Only rows tagged with
        ' the current language code are added.
        DsTime.MoveFirst()
        Do Until DsTime.EOF
            If DsTime.Fields("LanguageCode").Value = CMLanguage.SelectedIndex Then
                CmRest.Items.Add(DsTime.Fields("Description").Value)
                CmHold.Items.Add(DsTime.Fields("Description").Value)
                CmRate.Items.Add(DsTime.Fields("Description").Value)
            End If
            DsTime.MoveNext()
        Loop

        CmWeight.Items.Clear()
        DsWeight.MoveFirst()
        Do Until DsWeight.EOF
            If DsWeight.Fields("LanguageCode").Value = CMLanguage.SelectedIndex Then
                CmWeight.Items.Add(DsWeight.Fields("Description").Value)
            End If
            DsWeight.MoveNext()
        Loop

        CmTimes.Items.Clear()
        DsTimes.MoveFirst()
        Do Until DsTimes.EOF
            If DsTimes.Fields("LanguageCode").Value = CMLanguage.SelectedIndex Then
                CmTimes.Items.Add(DsTimes.Fields("Description").Value)
            End If
            DsTimes.MoveNext()
        Loop

        CmRepetitions.Items.Clear()
        DsRep.MoveFirst()
        Do Until DsRep.EOF
            If DsRep.Fields("LanguageCode").Value = CMLanguage.SelectedIndex Then
                CmRepetitions.Items.Add(DsRep.Fields("Description").Value)
            End If
            DsRep.MoveNext()
        Loop

        EnText.Text = ""
        EnSpecial.Text = ""

        ' Everything is blanked before reloading. Unchecking the boxes runs their handlers, which
        ' also disable the linked controls and clear their selections.
        CBUse.CheckState = System.Windows.Forms.CheckState.Unchecked
        CmWeight.Enabled = False
        CBRest.CheckState = System.Windows.Forms.CheckState.Unchecked

        EnRest.Text = ""
        EnRest.Enabled = False
        CmRest.Enabled = False
        CBHold.CheckState = System.Windows.Forms.CheckState.Unchecked

        EnHold.Text = ""
        EnHold.Enabled = False
        CmHold.Enabled = False
        CBRate.CheckState = System.Windows.Forms.CheckState.Unchecked

        EnRate.Text = ""
        EnRate.Enabled = False
        EnRate2.Text = ""
        EnRate2.Enabled = False
        CmRate.Enabled = False

        EnSets.Text = ""
        EnRepetitions.Text = ""
        CmRepetitions.SelectedIndex = -1

        CmTimes.SelectedIndex = -1

        ' Stores the new language on the exercise, which is also the value RestoreLanguage goes
        ' back to later.
        Exercise.Language_Code = CMLanguage.SelectedIndex

        ' True only when a translation is shown and the exercise has no translated text. The
        ' notice is skipped when the Translate registry setting reads "True".
        BoolTemp = Exercise.Exercise_Text2 = "" And EnEnglishText.Visible = True

        If BoolTemp And GetReg("Translate", "False") <> "True" Then
            MsgBox("No Language information exists for this exercise.  You may create the new language information.", 0, Security.Title)
        End If

        EnEnglishText.Text = Exercise.Exercise_Text
        ' IIf evaluates both arguments and picks the English text for index 0, otherwise the
        ' translated copy.
        EnText.Text = IIf(CMLanguage.SelectedIndex = 0, Exercise.Exercise_Text, CObj(Exercise.Exercise_Text2))
        EnEnglishSpecial.Text = Exercise.Exercise_Special_Instructions
        EnSpecial.Text = IIf(CMLanguage.SelectedIndex = 0, Exercise.Exercise_Special_Instructions, CObj(Exercise.Exercise_Special_Instructions2))

        LExerciseNumber.Text = Trim(Str(Exercise.Exercise_Counter))

        ' Codes are one-based list positions, and 0 means the option is unused. With five weights,
        ' a Weight_Code of 3 selects index 2, while a Weight_Code of 7 falls back to index 0.
        If Exercise.Weight_Code > 0 Then
            CBUse.CheckState = System.Windows.Forms.CheckState.Checked
            CmWeight.Enabled = True

            If Exercise.Weight_Code > CmWeight.Items.Count Then
                X = 0
            Else
                X = Exercise.Weight_Code - 1
            End If

            CmWeight.SelectedIndex = X
        End If

        If Exercise.Rest_Code > 0 Then
            CBRest.CheckState = System.Windows.Forms.CheckState.Checked
            EnRest.Enabled = True
            EnRest.Text = Exercise.Rest
            CmRest.Enabled = True
            ' Unlike weight, rest, hold and rate codes go straight into SelectedIndex with no
            ' range test, so an index beyond the refilled list raises an error that PROC_ERR
            ' handles.
            CmRest.SelectedIndex = Exercise.Rest_Code - 1
        End If

        If Exercise.Hold_Code > 0 Then
            CBHold.CheckState = System.Windows.Forms.CheckState.Checked
            EnHold.Enabled = True
            EnHold.Text = Exercise.Hold
            CmHold.Enabled = True
            CmHold.SelectedIndex = Exercise.Hold_Code - 1
        End If

        If Exercise.Rate_Code > 0 Then
            CBRate.CheckState = System.Windows.Forms.CheckState.Checked
            EnRate.Enabled = True
            EnRate.Text = Exercise.RateVal
            EnRate2.Enabled = True
            EnRate2.Text = Exercise.Rate2
            CmRate.Enabled = True
            CmRate.SelectedIndex = Exercise.Rate_Code - 1
        End If

        EnSets.Text = Exercise.Sets
        EnRepetitions.Text = Exercise.Repetitions

        DsRep.MoveFirst()

        z = 0
        ' A repetition code of 0 still selects the first item, while Times_Code is used minus one
        ' as it stands.
        CmRepetitions.SelectedIndex = IIf(Exercise.Repetition_Code = 0, 0, Exercise.Repetition_Code - 1)
        CmTimes.SelectedIndex = Exercise.Times_Code - 1

        ' The form is marked changed after every reload, so the new language's fields count as
        ' unsaved.
        Changed = True
        Cursor.Current = Cursors.Default
        Exit Sub
PROC_ERR:
        ' Error 3021 leaves quietly and 20010 resumes at the next statement. Error 5 is reported
        ' as untranslated lists and closes the form. Anything else shows the number and ends the
        ' whole program.
        If Err.Number = 3021 Then
            Cursor.Current = Cursors.Default
            Exit Sub
        ElseIf Err.Number = 20010 Then
            Resume Next
        ElseIf Err.Number = 5 Then
            MsgBox("All lists must be translated first. Go to Admin/Maintain Lists and translate all lists.", 0, Security.Title)
            Cursor.Current = Cursors.Default
            Close()
        Else
            MsgBox("Error in FmPrint Language.  Error - " & Str(Err.Number) & ": " & ErrorToString(), 0, Security.Title)
            End
        End If
    End Sub

    Private Sub RestoreLanguage()
        ' Detaching the handler keeps the reset from running the full language change again.
        RemoveHandler CMLanguage.SelectedIndexChanged, AddressOf CmLanguage_SelectedIndexChanged
        CMLanguage.SelectedIndex = Exercise.Language_Code
        AddHandler CMLanguage.SelectedIndexChanged, AddressOf CmLanguage_SelectedIndexChanged
    End Sub

    Private Sub CmRate_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles CmRate.TextChanged, CmRate.SelectedValueChanged
        Changed = True
    End Sub

    Private Sub CmRepetitions_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles CmRepetitions.TextChanged, CmRepetitions.SelectedValueChanged
        Changed = True
    End Sub

    Private Sub CmRepetitions_DropDown(eventSender As System.Object, eventArgs As System.EventArgs) Handles CmRepetitions.SelectedValueChanged, CmRepetitions.DropDown
        Changed = True

    End Sub

    Private Sub CMRest_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles CmRest.SelectedValueChanged, CmRest.ValueMemberChanged
        Changed = True
    End Sub

    Private Sub CmTimes_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles CmTimes.TextChanged, CmTimes.SelectedValueChanged
        Changed = True
    End Sub

    Private Sub CmWeight_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles CmWeight.SelectedValueChanged, CmWeight.TextChanged
        Changed = True
    End Sub

    Private Sub EnSpecial_TextChanged(eventSender As System.Object, eventArgs As System.EventArgs) Handles EnSpecial.Changed
        Changed = True
    End Sub

    Private Sub EnSpecial_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles EnSpecial.KeyDown
        Dim keypr As Short
        Dim shy As Short
        Dim Key As System.Windows.Forms.Keys = eventArgs.KeyCode
        ' Modifier keys sit above bit 16 of KeyData, so dividing by &H10000 gives Shift as 1,
        ' Control as 2 and Alt as 4, combined by addition. For example, Shift plus Alt gives 5.
        Dim Shift As System.Windows.Forms.Keys = eventArgs.KeyData \ &H10000
        keypr = Key
        shy = Shift

        ' Special-key handling only applies while a translation is being edited.
        If CMLanguage.SelectedIndex Then
            SpanishKeys(keypr, shy)
        End If
    End Sub

    Private Sub EnText_Changed(eventSender As System.Object, eventArgs As System.EventArgs) Handles EnText.Changed
        Changed = True
    End Sub

    Private Sub EnText_KeyDown(eventSender As System.Object, eventArgs As System.Windows.Forms.KeyEventArgs) Handles EnText.KeyDown
        Dim keypr As Short
        Dim shy As Short
        Dim Key As System.Windows.Forms.Keys = eventArgs.KeyCode
        Dim Shift As System.Windows.Forms.Keys = eventArgs.KeyData \ &H10000
        keypr = Key
        shy = Shift

        If CMLanguage.SelectedIndex Then
            SpanishKeys(keypr, shy)
        End If
    End Sub

    ''' <summary>
    ''' Does nothing unless the exercise has been saved, that is, its counter is above -1. Any
    ''' exception from loading is caught at the end and shown in a message box.
    ''' </summary>
    Private Sub GetPictures(ByRef Exercise As CExercise)
        Try
            If Exercise.Exercise_Counter > -1 Then
            ' Str puts a leading space before positive numbers, which Trim removes. Counter 42
            ' with code "U" shows "#U42", and with any other code it shows "#42".
            LExerciseNumber.Text = "#" & IIf(Exercise.Exercise_Code = "U", "U", "") & Trim(Str(Exercise.Exercise_Counter))

            If Len(Exercise.Picture) > 1 Then
                ' "V" gives a 150 by 240 portrait box, "H" gives 240 by 150, and anything else a
                ' 240 square. The same sizes are used for the left-hand picture.
                If Exercise.Alignment = "V" Then
                    ExPicture.Height = 240
                    ExPicture.Width = 150
                ElseIf Exercise.Alignment = "H" Then
                    ExPicture.Height = 150
                    ExPicture.Width = 240
                Else
                    ExPicture.Height = 240
                    ExPicture.Width = 240
                End If

                PIC.LoadPic(ExPicture, PicPath & Exercise.Picture)
            Else
                LNoPicture.Visible = True
            End If

            If PicReviewFlag And Len(Exercise.Picture) > 1 Then
                ' The left-hand image has the same name with the seventh character replaced by
                ' "L", so "abcdefg.jpg" becomes "abcdefL.jpg". Names shorter than seven characters
                ' throw, and the outer Catch reports it.
                Dim g As String = PicPath & Exercise.Picture.Substring(0, 6) + "L" + Exercise.Picture.Substring(7)
                If File.Exists(g) Then
                    If Exercise.Alignment = "V" Then
                        ExPictureLeft.Height = 240
                        ExPictureLeft.Width = 150
                    ElseIf Exercise.Alignment = "H" Then
                        ExPictureLeft.Height = 150
                        ExPictureLeft.Width = 240
                    Else
                        ExPictureLeft.Height = 240
                        ExPictureLeft.Width = 240
                    End If

                    PIC.LoadPic(ExPictureLeft, g)
                    ExPictureLeft.Visible = True
                Else
                    ExPictureLeft.Visible = False
                End If
            Else
                ExPictureLeft.Visible = False
            End If

            If Exercise.HasColorPics() Then
                Dim y As CADORecordset = New CADORecordset
                Dim X As Short = 0, Sql As String
                Dim Viewer As Leadtools.WinForms.RasterImageViewer


                X = 0
                Sql = "Select Picture, Picture_Seq from Picture where Exercise_Counter = " & Exercise.Exercise_Counter.ToString
                ' Single quotes in the exercise code are doubled so that the code stays inside its
                ' SQL string literal. Sequence 0 is left out, and rows are read in sequence order.
                Sql = Sql & " and Exercise_Code = " & "'" & Replace(Exercise.Exercise_Code & "", "'", "''") & "'" & " and Picture_Seq > 0 order by Picture_Seq "

                y.Open(Sql, DB, False)
                Try

                ' Leaving from inside the Try still runs the Finally block, so the recordset is
                ' closed on every exit from this loop.
                If y.EOF Then
                    Exit Sub
                End If

                Do Until y.EOF
                    ' Rows fill ImageA through ImageD in order. A fifth row is logged as an event
                    ' and stops loading, and the first four stay displayed.
                    Select Case X
                        Case 0
                            Viewer = ImageA
                        Case 1
                            Viewer = ImageB
                        Case 2
                            Viewer = ImageC
                        Case 3
                            Viewer = ImageD
                        Case Else
                            WriteEvent("Error FMView - Too Many Pictures Found")
                            Exit Sub

                    End Select

                    PIC.LoadColorPic(Viewer, PicPath & y.Fields("Picture").Value)

                    Viewer.Visible = True

                    X = X + 1

                    y.MoveNext()

                Loop
                Finally
                    y.Close()
                End Try
            Else
                ' Shown when the exercise reports no colour pictures, so no query is run.
                LCNoPicture.Visible = True
            End If

            End If
        Catch ex As Exception
            MsgBox("Unable to load pictures. Error: " & ex.Message)
        End Try
    End Sub


End Class
