' Copies the exercise editor's controls back into the shared Exercise object, decides what to do
' with unsaved edits when the form closes, and handles the pyramid buttons, spin buttons and
' accented-key entry. ViewSave is the single path from controls to Exercise; it writes to the
' protocol or exercise database only when asked, and otherwise just refreshes the in-memory
' object. The Changed flag, set by the editor ValueChanged handlers and cleared by ViewSave,
' drives the prompts in FmView_Closing. HasPyramids keeps the Sets, Repetitions and weight editors
' in step with whether the exercise carries pyramids, so ViewSave must skip those editors whenever
' pyramids exist.
Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.FormattedLinkLabel
Partial Friend Class FmView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Message asks for a confirmation before overwriting an existing exercise, one whose
    ''' Exercise_Counter is above -1, and Save controls whether a non-protocol exercise is written
    ''' with SaveToDB; protocol exercises are always written with SaveToProtocolDB.
    ''' </summary>
    Private Sub ViewSave(ByRef Message As Boolean, ByVal Save As Boolean)
        Dim Mgx As Double

        If Message And Exercise.Exercise_Counter > -1 And IsProtocol Then
            Mgx = MsgBox("Are you sure you want to overwrite the parameters for the exercise for this protocol?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Security.Title)
            If Mgx = vbNo Then Exit Sub
        ElseIf Message And Exercise.Exercise_Counter > -1 Then
            Mgx = MsgBox("Are you sure you want to overwrite the parameters for the exercise on the disk?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Security.Title)
            If Mgx = vbNo Then Exit Sub
        End If
        Exercise.Update_Date = Now
        ' When the English text editor is visible, the text boxes hold the second-language text,
        ' so the secondary fields receive it instead of the primary ones.
        If EnEnglishText.Visible Then
            Exercise.Exercise_Text2 = EnText.Text
            Exercise.Exercise_Special_Instructions2 = EnSpecial.Text
        Else
            Exercise.Exercise_Text = EnText.Text
            Exercise.Exercise_Special_Instructions = EnSpecial.Text
        End If
        ' With pyramids the Sets and Repetitions editors are hidden and the pyramid data holds
        ' these values, so the editors are read only when no pyramids exist.
        If Not (Exercise.HasPyramids()) Then Exercise.Sets = CInt(EnSets.Text)
        If Not (Exercise.HasPyramids()) Then Exercise.Repetitions = CInt(EnRepetitions.Text)
        ' Each unit combo shows only a description, so its code is found by walking the lookup
        ' recordset from the first row until a row's Description equals the combo text; the combo
        ' text must match one of those rows.
        DsRep.MoveFirst()
        Do Until CmRepetitions.Text = DsRep.Fields("Description").Value
            DsRep.MoveNext()
        Loop
        Exercise.Repetition_Code = DsRep.Fields("Code").Value
        Exercise.Repetition_Units = CmRepetitions.Text
        DsTimes.MoveFirst()
        Do Until CmTimes.Text = DsTimes.Fields("Description").Value
            DsTimes.MoveNext()
        Loop
        Exercise.Times_Code = DsTimes.Fields("Code").Value
        Exercise.Times_Units = CmTimes.Text
        ' An unchecked option clears the value, the code and the units together, so a saved
        ' exercise never keeps units for a value it does not use.
        If CBUse.CheckState = CheckState.Unchecked Then
            Exercise.Weight = 0
            Exercise.Weight_Code = 0
            Exercise.Weight_Units = ""
        Else
            ' EnUse shows "Pyr" while pyramids exist, which is why the weight value is taken only
            ' without them, while the weight units are still looked up.
            If Not (Exercise.HasPyramids()) Then Exercise.Weight = EnUse.Text
            DsWeight.MoveFirst()
            Do Until CmWeight.Text = DsWeight.Fields("Description").Value
                DsWeight.MoveNext()
            Loop
            Exercise.Weight_Code = DsWeight.Fields("Code").Value
            Exercise.Weight_Units = CmWeight.Text
        End If
        If CBRest.CheckState = CheckState.Unchecked Then
            Exercise.Rest = 0
            Exercise.Rest_Code = 0
            Exercise.Rest_Units = ""
        Else
            Exercise.Rest = EnRest.Text
            ' Rest, Hold and Rate all resolve their units against the same DsTime recordset, so
            ' each lookup first rewinds it with MoveFirst.
            DsTime.MoveFirst()
            Do Until CmRest.Text = DsTime.Fields("Description").Value
                DsTime.MoveNext()
            Loop
            Exercise.Rest_Code = DsTime.Fields("Code").Value
            Exercise.Rest_Units = CmRest.Text
        End If
        If CBHold.CheckState = CheckState.Unchecked Then
            Exercise.Hold = 0
            Exercise.Hold_Code = 0
            Exercise.Hold_Units = ""
        Else
            Exercise.Hold = CInt(EnHold.Text)
            DsTime.MoveFirst()
            Do Until CmHold.Text = DsTime.Fields("Description").Value
                DsTime.MoveNext()
            Loop
            Exercise.Hold_Code = DsTime.Fields("Code").Value
            Exercise.Hold_Units = CmHold.Text
        End If
        If CBRate.CheckState = CheckState.Unchecked Then
            Exercise.RateVal = 0
            Exercise.Rate2 = 0
            Exercise.Rate_Code = 0
            Exercise.Rate_Units = ""
        Else
            Exercise.RateVal = EnRate.Text
            Exercise.Rate2 = EnRate2.Text
            DsTime.MoveFirst()
            Do Until CmRate.Text = DsTime.Fields("Description").Value
                DsTime.MoveNext()
            Loop
            Exercise.Rate_Code = DsTime.Fields("Code").Value
            Exercise.Rate_Units = CmRate.Text
        End If
        If IsProtocol Then
            Exercise.SaveToProtocolDB()
        Else
            If Exercise.HasPyramids() Then MsgBox("Unable to save Exercise Pyramids. Pyramids may only be created at the time of printing.", , Security.Title)

            If Save = True Then Exercise.SaveToDB()
        End If
        ' Remembers the text just stored and resets Changed, so closing right after a save raises
        ' no prompt.
        ExerciseText = EnText.Text
        SpecialText = EnSpecial.Text
        Changed = 0
    End Sub
    ''' <summary>
    ''' Inserts an accented Spanish letter or inverted punctuation mark into the active text
    ''' control; Shift values below 4 do nothing, and 5 selects the uppercase form, as the paired
    ''' characters show.
    ''' </summary>
    Public Sub SpanishKeys(ByRef KeyCode As Short, ByRef Shift As Short)
        Dim InfoSp As Short
        Dim Val2 As Short
        Dim INF As String
        Dim Tx As TXTextControl.TextControl
        Tx = CType(ActiveControl, TXTextControl.TextControl)
        If Shift < 4 Then Exit Sub
        ' Counts the carriage returns in the text before the caret: each pass cuts INF just past
        ' the CR found, since InStr's 1-based position equals the index after it, and bumps I.
        INF = Tx.Text.Substring(0, Tx.Selection.Start)
        Val2 = Tx.Selection.Start
        Dim I As Short
        InfoSp = 0
        While True
            INF = INF.Substring(InfoSp)
            InfoSp = InStr(INF, Chr(13))
            If InfoSp > 0 Then
                I += 1
                Continue While
            End If
            Exit While
        End While
        If KeyCode = 65 Or KeyCode = 97 Then
            If Shift = 5 Then
                ' The insertion index is the selection start plus one per earlier carriage return,
                ' so with two line breaks before the caret the character goes in at Start + 2 in
                ' the Text string.
                Tx.Text = Tx.Text.Insert(Tx.Selection.Start + I, Chr(193)) 'Á
            Else
                Tx.Text = Tx.Text.Insert(Tx.Selection.Start + I, Chr(225)) 'á
            End If
        ElseIf KeyCode = 69 Or KeyCode = 101 Then
            If Shift = 5 Then
                Tx.Text = Tx.Text.Insert(Tx.Selection.Start + I, Chr(201)) 'É
            Else
                Tx.Text = Tx.Text.Insert(Tx.Selection.Start + I, Chr(233)) 'é
            End If
        ElseIf KeyCode = 73 Or KeyCode = 105 Then
            If Shift = 5 Then
                Tx.Text = Tx.Text.Insert(Tx.Selection.Start + I, Chr(205)) 'Í
            Else
                Tx.Text = Tx.Text.Insert(Tx.Selection.Start + I, Chr(237)) 'í
            End If
        ElseIf KeyCode = 79 Or KeyCode = 111 Then
            If Shift = 5 Then
                Tx.Text = Tx.Text.Insert(Tx.Selection.Start + I, Chr(211)) 'Ó
            Else
                Tx.Text = Tx.Text.Insert(Tx.Selection.Start + I, Chr(243)) 'ó
            End If
        ElseIf KeyCode = 85 Or KeyCode = 117 Then
            If Shift = 5 Then
                Tx.Text = Tx.Text.Insert(Tx.Selection.Start + I, Chr(218)) 'Ú
            Else
                Tx.Text = Tx.Text.Insert(Tx.Selection.Start + I, Chr(250)) 'ú
            End If
        ElseIf KeyCode = 89 Or KeyCode = 121 Then
            If Shift = 5 Then
                Tx.Text = Tx.Text.Insert(Tx.Selection.Start + I, Chr(221)) 'Ý
            Else
                Tx.Text = Tx.Text.Insert(Tx.Selection.Start + I, Chr(253)) 'ý
            End If
        ElseIf KeyCode = 78 Or KeyCode = 110 Then
            If Shift = 5 Then
                Tx.Text = Tx.Text.Insert(Tx.Selection.Start + I, Chr(209)) 'Ñ
            Else
                Tx.Text = Tx.Text.Insert(Tx.Selection.Start + I, Chr(241)) 'ñ
            End If
        ElseIf KeyCode = 191 And Shift = 5 Then
            Tx.Text = Tx.Text.Insert(Tx.Selection.Start + I, Chr(191)) '¿
        ElseIf KeyCode = 49 And Shift = 5 Then
            Tx.Text = Tx.Text.Insert(Tx.Selection.Start + I, Chr(161)) '¡
        Else
            Exit Sub
        End If
        ' Replacing Text moves the caret, so it is set back one place after the old selection
        ' start, just past the inserted character.
        Tx.Selection.Start = Val2 + 1
        Tx.Selection.Length = 0
    End Sub

    Private Sub FmView_Closing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Dim TempChg As Long
        Dim Mgx As MsgBoxResult

        On Error GoTo 99
        ' TempChg is true only for a changed form that was not cancelled; it is reused by the
        ' first and last branches below.
        TempChg = CLng(Changed) And CLng(Not (CancelFlag))
        With Exercise
            ' Applies when any of the three registry flags is "True", the office is not "MASTER",
            ' and the exercise code is "E".
            If TempChg And CLng(GetReg("Matrix", "False") = "True" Or GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True") And CLng((GetReg("Office", "MASTER") <> "MASTER") And (.Exercise_Code = "E")) Then
                If ForceSaveFlag Then
                    ' Under a forced save this only warns; choosing Cancel keeps the form open.
                    Mgx = MsgBox("Changes may not be saved to the original exercises.", MsgBoxStyle.OkCancel, Security.Title)
                    If Mgx = MsgBoxResult.Cancel Then
                        e.Cancel = True
                    End If
                Else
                    ' MsgBoxStyle.OkOnly has the value 0, which becomes False for Message, so
                    ' ViewSave runs without a prompt and, with Save False, only updates the
                    ' Exercise object.
                    ViewSave(MsgBoxStyle.OkOnly, False)
                End If
            ElseIf CLng(AddFlag) And Changed Then
                ' Returns early, which also skips the dictionary reset below.
                If Security.Program = "E" And Not (Security.GetModule(14)) Then Exit Sub
                Mgx = MsgBox("Exit without saving this exercise?", MsgBoxStyle.YesNo, Security.Title)
                If Mgx = MsgBoxResult.No Then
                    e.Cancel = True
                End If
            ElseIf Changed And CLng(ForceSaveFlag) Then
                If Security.Program = "E" And Not (Security.GetModule(14)) Then Exit Sub
                If IsProtocol Then
                    Mgx = MsgBox("Changes have been made to this exercise.  Do you wish to save them for this protocol?", MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore, Security.Title)
                Else
                    Mgx = MsgBox("Changes have been made to this exercise.  Do you wish to save them to disk?", MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore, Security.Title)
                End If
                ' Cancel keeps the form open, Yes writes the exercise to the database, and any
                ' other result closes without saving.
                If Mgx = MsgBoxResult.Cancel Then
                    e.Cancel = True
                ElseIf Mgx = MsgBoxResult.Yes Then
                    ViewSave(MsgBoxStyle.OkOnly, True)
                End If
            ElseIf TempChg And CLng(Not (CancelFlag)) Then
                ViewSave(MsgBoxStyle.OkOnly, False)
            End If
        End With
        ' On every normal exit the first two spell-check dictionaries are switched on and a third
        ' and fourth, if present, are switched off.
        FBase.TxSpell.Dictionaries.Item(0).IsSpellCheckingEnabled = True
        FBase.TxSpell.Dictionaries.Item(1).IsSpellCheckingEnabled = True
        If FBase.TxSpell.Dictionaries.Count > 2 Then
            FBase.TxSpell.Dictionaries.Item(2).IsSpellCheckingEnabled = False
            If FBase.TxSpell.Dictionaries.Count > 3 Then FBase.TxSpell.Dictionaries.Item(3).IsSpellCheckingEnabled = False
        End If
        Exit Sub
99:
        ' Error 91 is skipped by resuming at the next statement; any other error is reported and
        ' End stops the whole application.
        If Err.Number = 91 Then Resume Next
        MsgBox("Error Closing FMView.  Error - " & Str(Err.Number) & ": " & ErrorToString, , Security.Title)
        End
    End Sub
    ''' <summary>
    ''' Each editor's ValueChanged handler only sets Changed, which FmView_Closing reads to decide
    ''' whether to prompt or save.
    ''' </summary>
    Private Sub EnSets_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnSets.ValueChanged
        Changed = True
    End Sub

    Private Sub EnRepetitions_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnRepetitions.ValueChanged
        Changed = True
    End Sub
    Private Sub EnRate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnRate.ValueChanged
        Changed = True
    End Sub
    Private Sub EnRate2_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnRate2.ValueChanged
        Changed = True
    End Sub

    Private Sub EnHold_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnHold.ValueChanged
        Changed = True
    End Sub

    Private Sub EnRest_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles EnRest.ValueChanged
        Changed = True
    End Sub

    Private Sub PBPyramids_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBPyramids.Click
        ' Pyramids cannot be edited for a new, force-saved or protocol exercise; otherwise the
        ' dialog edits a reference to Exercise, which is then read back and the editors refreshed.
        If AddFlag Or ForceSaveFlag Or IsProtocol Then
            MsgBox("Pyramids may only be added to exercises at the time of printing.", , Security.Title)
            Exit Sub
        End If
        Dim F As New FmPyramids
        F.Exercise = Exercise
        F.ShowDialog()
        Exercise = F.Exercise
        HasPyramids()
    End Sub
    ''' <summary>
    ''' Swaps the Sets and Repetitions editors for their pyramid labels and locks EnUse on "Pyr";
    ''' without pyramids it restores EnUse from Exercise.Weight.
    ''' </summary>
    Private Sub HasPyramids()
        If Exercise.HasPyramids() Then
            EnSets.Visible = False
            LPyramids1.Visible = True
            EnRepetitions.Visible = False
            LPyramids2.Visible = True
            EnUse.Text = "Pyr"
            EnUse.Enabled = False
        Else
            EnSets.Visible = True
            LPyramids1.Visible = False
            EnRepetitions.Visible = True
            LPyramids2.Visible = False
            EnUse.Text = Exercise.Weight
            EnUse.Enabled = True
        End If
    End Sub
    Private Sub PBRemovePyramids_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBRemovePyramids.Click
        If Not (Exercise.HasPyramids()) Then
            MsgBox("No Pyramids have been associated with the exercise.", , Security.Title)
            Exit Sub
        End If
        ' Clearing Pyramids and calling HasPyramids brings back the editors that ViewSave reads
        ' for Sets, Repetitions and weight.
        Exercise.Pyramids = Nothing
        HasPyramids()
    End Sub

    ''' <summary>
    ''' Shared spin handler for the numeric editors: the button type cast from 1 adds one, any other
    ''' subtracts one but stops at "0", so "3" becomes "4" or "2".
    ''' </summary>
    Private Sub En_EditorSpinButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.SpinButtonClickEventArgs) Handles EnRest.EditorSpinButtonClick, EnHold.EditorSpinButtonClick, EnRate.EditorSpinButtonClick, EnRate2.EditorSpinButtonClick, EnSets.EditorSpinButtonClick, EnRepetitions.EditorSpinButtonClick
        Dim TmSq As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor

        TmSq = CType(sender, UltraFormattedTextEditor)
        If IsNumber(TmSq.Text) Then
            If e.ButtonType = CType(1, SpinButtonItem) Then
                TmSq.Text = CStr(CInt(TmSq.Text) + 1)
            Else
                If TmSq.Text = "0" Then Exit Sub
                TmSq.Text = CStr(CInt(TmSq.Text) - 1)
            End If
        Else
            ' Non-numeric text that is not empty is left alone, and an empty editor starts at "1".
            If TmSq.Text.Length <> 0 Then Exit Sub
            TmSq.Text = "1"
        End If
    End Sub

End Class
