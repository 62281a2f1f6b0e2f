Partial Class FmDef
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Serves all six numeric editors. A whole-number text moves by one, and the down button stops
    ''' once the text is "0". Blank text becomes "0", and any other non-number is left alone. For
    ''' example, "3" goes to "4" or "2".
    ''' </summary>
    Private Sub En_EditorSpinButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.SpinButtonClickEventArgs) Handles EnSets.EditorSpinButtonClick, EnHold.EditorSpinButtonClick, EnRest.EditorSpinButtonClick, EnRepetitions.EditorSpinButtonClick, EnRate.EditorSpinButtonClick, EnRate2.EditorSpinButtonClick
        Dim En As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor = CType(sender, Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor)
        If IsNumber(En.Text) Then
            If e.ButtonType = Infragistics.Win.UltraWinEditors.SpinButtonItem.NextItem Then
                En.Text = CInt(En.Text) + 1
            Else
                If En.Text <> "0" Then En.Text = CInt(En.Text) - 1
            End If
        Else
            If En.Text Is Nothing OrElse En.Text = "" Then En.Text = "0"
        End If
    End Sub


    ''' <summary>
    ''' The flag column name chosen by GetDefaults. PBSave_Click puts it into its WHERE clause, so
    ''' Save writes to whichever type was loaded last.
    ''' </summary>
    Private DefFlag As String

    ''' <summary>
    ''' The defaults of an exercise type are the values its exercises carry: shown from the first of
    ''' them and saved to all of them. The type's flag column is the Tag of the checked item.
    ''' </summary>
    Private Sub GetDefaults(ByVal Code As String)
        Dim RS As New CADORecordset
        ' Category index 1 takes the pediatric list. Any other index takes the type list.
        DefFlag = IIf(RBCategory.CheckedIndex = 1, RBPedi, RBType).CheckedItem.Tag
        ' Only language 0 rows are read. Ordering by counter makes the first flagged exercise
        ' supply the values shown.
        RS.Open("SELECT Sets, Repetitions, Repetition_Code, Times_Code, Rest, Rest_Code, Hold, Hold_Code, Rate, Rate2, Rate_Code " _
            & "FROM Exercise_Text INNER JOIN Exercise ON Exercise.Exercise_Counter = Exercise_Text.Exercise_Counter and " _
            & "Exercise.Exercise_Code = Exercise_Text.Exercise_Code WHERE Language_Code = 0 and " & DefFlag & " = True " _
            & "ORDER BY Exercise.Exercise_Counter", DB, False)
        ' When no exercise carries the flag, the controls keep whatever they showed before.
        If Not RS.EOF Then
            EnSets.Text = RS.Fields("Sets").Value & ""
            EnRepetitions.Text = RS.Fields("Repetitions").Value & ""
            ' Stored codes are 1-based and combo indexes 0-based. A code of 0 gives index -1,
            ' clearing the combo. So Rest_Code 0 leaves CBRest unchecked and CMRest blank.
            CmRepetitions.SelectedIndex = RS.Fields("Repetition_Code").Value - 1
            CmTimes.SelectedIndex = RS.Fields("Times_Code").Value - 1
            CBRest.Checked = RS.Fields("Rest_Code").Value > 0
            EnRest.Text = RS.Fields("Rest").Value & ""
            CMRest.SelectedIndex = RS.Fields("Rest_Code").Value - 1
            CBHold.Checked = RS.Fields("Hold_Code").Value > 0
            EnHold.Text = RS.Fields("Hold").Value & ""
            CMHold.SelectedIndex = RS.Fields("Hold_Code").Value - 1
            CBRate.Checked = RS.Fields("Rate_Code").Value > 0
            EnRate.Text = RS.Fields("Rate").Value & ""
            EnRate2.Text = RS.Fields("Rate2").Value & ""
            CmRate.SelectedIndex = RS.Fields("Rate_Code").Value - 1
        End If
        RS.Close()
    End Sub

    Private Sub RBCategory_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RBCategory.ValueChanged
        Dim RB As Object = IIf(RBCategory.CheckedIndex = 1, RBPedi, RBType)
        GPediatrics.Visible = RBCategory.CheckedIndex = 1
        GMain.Visible = Not GPediatrics.Visible
        ' With nothing checked, index 0 is chosen. Otherwise the checked item does not change, so
        ' the handler is called directly to reload the defaults for the list now visible.
        If RB.CheckedIndex < 0 Then RB.CheckedIndex = 0 Else RB_CheckedChanged(RB, e)
    End Sub

    Private Sub PBSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBSave.Click
        ' There is no Language_Code filter, so every language's text row of each flagged exercise
        ' gets the same values. An unchecked section saves 0 for both value and code, which
        ' GetDefaults reads back as unchecked. An unselected combo (-1) saves code 0.
        Exec("UPDATE Exercise_Text SET Sets = ?, Repetitions = ?, Repetition_Code = ?, Times_Code = ?, Rest = ?, Rest_Code = ?, " _
            & "Hold = ?, Hold_Code = ?, Rate = ?, Rate2 = ?, Rate_Code = ? WHERE EXISTS (SELECT * FROM Exercise WHERE " _
            & "Exercise.Exercise_Counter = Exercise_Text.Exercise_Counter and Exercise.Exercise_Code = Exercise_Text.Exercise_Code and " _
            & DefFlag & " = True)", Val(EnSets.Text), Val(EnRepetitions.Text), CmRepetitions.SelectedIndex + 1, CmTimes.SelectedIndex + 1,
            IIf(CBRest.Checked, Val(EnRest.Text), 0), IIf(CBRest.Checked, CMRest.SelectedIndex + 1, 0),
            IIf(CBHold.Checked, Val(EnHold.Text), 0), IIf(CBHold.Checked, CMHold.SelectedIndex + 1, 0),
            IIf(CBRate.Checked, Val(EnRate.Text), 0), IIf(CBRate.Checked, Val(EnRate2.Text), 0), IIf(CBRate.Checked, CmRate.SelectedIndex + 1, 0))
        Me.Close()
    End Sub

    Private Sub PBCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBCancel.Click
        Me.Close()
    End Sub

    Private Sub PBHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBHelp.Click
        Help.ShowHelp(Me, HelpPath, "exercises_defaultsingle.htm")
    End Sub

End Class
