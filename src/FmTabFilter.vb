''' <summary>
''' Lets the user edit a tab's search criteria and the custom exercise criteria checked for it,
''' either as one step of a Prev/Next sequence or alone with OK. On load the form builds its search
''' groups, fills the custom list and then reads the tab's stored values into both. SaveScreen
''' writes the group criteria to the tab row and rebuilds the tab's custom-criteria links, and every
''' closing button except Help goes through it or through Cancel. The public TabType field carries
''' the mode in ("N" for the sequence) and carries "B" back out when the user chooses Prev. The
''' Changed flag, shared by the handlers, decides whether Cancel asks to save.
''' </summary>
Public Class FmTabFilter
    Public TabId As Short
    Public TabType As String
    ''' <summary>
    ''' Set by any checkbox click or list check, and cleared after loading or a successful save.
    ''' </summary>
    Dim Changed As Boolean
    Dim CSGroups As CSearchGroups
    ''' <summary>
    ''' No Handles clause, so this runs only where it is attached elsewhere; it reacts only to
    ''' checkboxes tagged Infant_Flag, Child_Flag, Yoga_Flag or Pilates_Flag, and enables or
    ''' disables the matching GroupBox found by its caption.
    ''' </summary>
    Friend Sub CB_Click(ByVal sender As System.Object, ByVal E As System.EventArgs)
        Dim FldCB, FldOneCB, c As Control, Gr As GroupBox
        Dim CBOne As CheckBox
        Dim CBOther As CheckBox = Nothing
        CBOne = sender
        Changed = True
        If CBOne.Tag = "Infant_Flag" Or CBOne.Tag = "Child_Flag" Or CBOne.Tag = "Yoga_Flag" Or CBOne.Tag = "Pilates_Flag" Then
            For Each FldCB In Me.Controls
                If FldCB.GetType.ToString = "System.Windows.Forms.GroupBox" Then
                    Gr = FldCB
                    ' The pediatric group stays enabled while either pediatric checkbox is
                    ' checked, so the first other CBPed box inside GSpecialized is found and
                    ' tested along with the clicked one.
                    If FldCB.Text = "Pediatric Type:" And CBOne.Name.StartsWith("CBPed") Then
                        For Each c In Me.Controls
                            If c.Name = "GSpecialized" Then
                                For Each FldOneCB In c.Controls
                                    If FldOneCB.Name.StartsWith("CBPed") And Not FldOneCB.Name = CBOne.Name Then
                                        CBOther = FldOneCB
                                        Exit For
                                    End If
                                Next
                                Exit For
                            End If
                        Next
                        ' E.g. unchecking one pediatric box while the other is still checked keeps
                        ' the group enabled.
                        If CBOne.Checked Or CBOther.Checked Then
                            Gr.Enabled = True
                        Else
                            Gr.Enabled = False
                        End If
                        Exit For
                    ElseIf FldCB.Text = "Yoga Pos.:" And CBOne.Name = "CBYoga" Then
                        If CBOne.Checked Then
                            Gr.Enabled = True
                        Else
                            Gr.Enabled = False
                        End If
                        Exit For
                    ElseIf FldCB.Text = "Pilates:" And CBOne.Name = "CBPilates" Then
                        If CBOne.Checked Then
                            Gr.Enabled = True
                        Else
                            Gr.Enabled = False
                        End If
                        Exit For
                    End If
                End If
            Next
        End If
    End Sub
    Private Sub FmTabFilter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim FldCB As Control
        Dim Rs As New CADORecordset

        ' Must exist before GetValues, which passes the stored criteria into it.
        CSGroups = New CSearchGroups(-1, Me, 1, 40, 788, 550, False)
        For Each FldCB In Me.Controls
            ' These groups start disabled and open only through CB_Click when their checkbox is
            ' clicked.
            If FldCB.Name.StartsWith("GPed") Or FldCB.Name.StartsWith("GYoga") Or FldCB.Name.StartsWith("GPilates") Then
                FldCB.Enabled = False
            End If
        Next
        ' The list is filled before GetValues so that stored links can be matched to list entries
        ' by text.
        Dim Str As String = "Select Description from ExerciseCriteria order by Description"
        Rs.Open(Str, DB, False)
        While Not Rs.EOF
            LBCustom.Items.Add(Rs.Fields("Description").Value)
            Rs.MoveNext()
        End While
        Rs.Close()
        ' In "N" mode the user leaves with Next or Prev; otherwise the form edits an existing tab
        ' and leaves with OK.
        If TabType = "N" Then
            PBOK.Visible = False
        Else
            PBNext.Visible = False
            PBPrev.Visible = False
            Me.Text = "Edit Tab Criteria"
        End If
        Call GetValues()
        ' Cleared so that after closing the field reads "B" only if Prev was used.
        TabType = ""
        ' Reset last because checking items in GetValues raises ItemCheck, which sets Changed.
        Changed = False
    End Sub
    Private Sub GetValues()
        Dim Rs As New CADORecordset, ListIndex As Integer
        Dim Str As String = "Select Criteria from Tabs where TabId = " & TabId
        Rs.Open(Str, DB, False)
        ' A null Criteria column leaves the search groups with whatever state they were created
        ' with.
        If Not IsDBNull(Rs.Fields("Criteria").Value) Then
            CSGroups.SetCriteria(Rs.Fields("Criteria").Value)
        End If
        Rs.Close()
        Str = "Select Description from ExerciseCriteria where ExerciseCriteriaId in ("
        Str = Str & "Select ExerciseCriteriaId from TabExerciseCriteria where TabId = "
        Str = Str & TabId & ") "
        Rs.Open(Str, DB, False)
        While Not Rs.EOF
            ' Matching is by exact description; only the first equal entry is checked.
            For ListIndex = 0 To LBCustom.Items.Count - 1
                If LBCustom.Items(ListIndex) = Rs.Fields("Description").Value Then
                    LBCustom.SetItemChecked(ListIndex, True)
                    Exit For
                End If
            Next
            Rs.MoveNext()
        End While
        Rs.Close()
    End Sub
    Private Sub PBAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBAdd.Click
        Dim Rs As New CADORecordset, NewValue As String, Id As Integer
        NewValue = InputBox("Enter the name of the new search criteria.", "New Search Criteria")
        NewValue = DeQuote(NewValue, False)
        If Len(NewValue) < 1 Then Exit Sub
        ' The new id is one past the highest; e.g. a maximum of 7 gives 8, and an empty table
        ' gives a null maximum and id 1.
        Dim Str As String = "Select Max(ExerciseCriteriaId) from ExerciseCriteria"
        Rs.Open(Str, DB, False)
        If IsDBNull(Rs.Fields(0).Value) Then
            Id = 1
        Else
            Id = Rs.Fields(0).Value + 1
        End If
        Rs.Close()
        Str = "Insert into ExerciseCriteria (ExerciseCriteriaId, Description) Values ("
        Str = Str & Id & ", '" & NewValue & "')"
        DC.Execute(Str)
        LBCustom.Items.Add(NewValue)
    End Sub
    Private Sub PBDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBDelete.Click
        Dim Response As Integer, ECId As Integer, Rs As New CADORecordset
        If LBCustom.SelectedIndex = -1 Then
            MsgBox("A custom item must be selected to be deleted.", , Security.Title)
            Exit Sub
        End If
        ' The selected description is looked up to find its id, and quotes are doubled for the SQL
        ' literal.
        Dim Str As String = "Select ExerciseCriteriaId from ExerciseCriteria where Description = '"
        Str = Str & Replace(LBCustom.SelectedItem & "", "'", "''") & "'"
        Rs.Open(Str, DB, False)
        ECId = Rs.Fields("ExerciseCriteriaId").Value
        Str = "Select Count(Exercise_Counter) from ExerciseCriteriaLink where "
        Str = Str & "ExerciseCriteriaId = " & ECId
        Rs.Close()
        Rs.Open(Str, DB, False)
        ' The count of linked exercises only changes the wording of the confirmation.
        If Rs.Fields(0).Value = 0 Then
            Response = MsgBox("Are you sure you want to delete the custom criteria?", MsgBoxStyle.YesNo, Security.Title)
        Else
            Response = MsgBox("Are you sure you want to delete the custom criteria? In This criteria will be removed permantely from " & Rs.Fields(0).Value & " Exercises.", MsgBoxStyle.YesNo, Security.Title)
        End If
        Rs.Close()
        ' 6 is the Yes result of MsgBox.
        If Response = 6 Then
            Str = "Delete from ExerciseCriteria where ExerciseCriteriaId = " & ECId
            DC.Execute(Str)
            ' Links are removed too, so no exercise keeps a reference to the deleted criteria.
            Str = "Delete from ExerciseCriteriaLink where ExerciseCriteriaId = " & ECId
            DC.Execute(Str)
            LBCustom.Items.Remove(LBCustom.SelectedItem)
        End If
    End Sub
    Private Function SaveScreen() As Boolean
        Dim ListIndex As Integer, Rs As New CADORecordset, Str As String
        Dim NewValue As String = CSGroups.GetCriteria
        ' An empty criteria string is stored as a single space.
        If Len(NewValue) = 0 Then NewValue = " "
        Str = "Update Tabs Set Criteria = '" & Replace(NewValue, "'", "''") & "' where "
        Str = Str & "TabId = " & TabId
        ' A failed update is reported, and the form stays open without rewriting the custom criteria.
        Try
            DC.Execute(Str)
        Catch ex As Exception
            MsgBox(ex.Message, , Security.Title)
            Return False
        End Try
        ' The tab's links are removed first and then one row is inserted per checked item, so the
        ' table ends up matching the list exactly.
        Str = "Delete From TabExerciseCriteria where TabId = " & TabId
        DC.Execute(Str)
        For ListIndex = 0 To LBCustom.CheckedItems.Count - 1
            ' Each checked description is turned back into its id by a lookup.
            Str = "Select ExerciseCriteriaId from ExerciseCriteria where Description = '"
            Str = Str & Replace(LBCustom.CheckedItems(ListIndex) & "", "'", "''") & "'"
            Rs.Open(Str, DB, False)
            Str = "Insert into TabExerciseCriteria (TabId, ExerciseCriteriaId) Values ("
            Str = Str & TabId & ", " & Rs.Fields("ExerciseCriteriaId").Value & ")"
            DC.Execute(Str)
            Rs.Close()
        Next
        Changed = False
        Return True
    End Function
    Private Sub PBNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBNext.Click
        ' Staying open when the save fails lets the user correct the input.
        If Not SaveScreen() Then Exit Sub
        Dim FmOne As New FmTabCriteria
        FmOne.TabId = TabId
        FmOne.TabType = "N"
        FmOne.ShowDialog()
        ' The next form reports "B" when its Prev was used, and this form then stays open instead
        ' of closing.
        If FmOne.TabType = "B" Then Exit Sub
        Me.Close()
    End Sub
    Private Sub LBCustom_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles LBCustom.ItemCheck
        Changed = True
    End Sub
    Private Sub PBOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBOK.Click
        If Not SaveScreen() Then Exit Sub
        Me.Close()
    End Sub
    Private Sub PBPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBPrev.Click
        If Not SaveScreen() Then Exit Sub
        ' Read after the form closes, the same way PBNext reads FmOne.TabType.
        TabType = "B"
        Me.Close()
    End Sub
    Private Sub PBCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBCancel.Click
        If Changed Then
            ' Cancel keeps the form open, Yes saves and closes, and No falls through to discard.
            Select Case MsgBox("Do you want to save before exiting?", MsgBoxStyle.YesNoCancel, Security.Title)
                Case MsgBoxResult.Cancel
                    Exit Sub
                Case MsgBoxResult.Yes
                    If Not SaveScreen() Then Exit Sub
                    Me.Close()
                    Exit Sub
            End Select
        End If
        ' PBPrev is visible only in "N" mode, so leaving without saving there deletes the tab row
        ' and its criteria links as well.
        If PBPrev.Visible Then
            Dim Str As String = "Delete from Tabs Where TabId = " & TabId
            DC.Execute(Str)
            Str = "Delete from TabExerciseCriteria where TabId = " & TabId
            DC.Execute(Str)
        End If
        Me.Close()
    End Sub
    Private Sub PBHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBHelp.Click
    End Sub
End Class
