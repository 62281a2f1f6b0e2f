' Lets the user pick search criteria and manage a list of custom criteria kept in the
' ExerciseCriteria table, then hands both to SaveTab for saving. Load builds the CSearchGroups
' panel, disables the pediatric, yoga and pilates group boxes, and fills LBCustom from the
' database. The add and delete buttons keep the table and LBCustom in step, and CB_Click
' re-enables a group box when its checkbox is ticked. Done reads CSGroups, so Load must run first.
' Prev, Cancel and Done all close the form, and only Prev leaves CancelFlag False.
Imports System.Math
Imports System.Data.OleDb


Public Class FmAddTab4

    ''' <summary>
    ''' Assigned from outside the form; PBDone_Click writes Criteria and LBCustom into it and calls
    ''' Save, so it must be set before Done is clicked.
    ''' </summary>
    Public SaveTab As CSaveTab
    ''' <summary>
    ''' Read after the form closes: True after Cancel or Done, False after Prev.
    ''' </summary>
    Public CancelFlag As Boolean = False
    ''' <summary>
    ''' Created in Load and read only by PBDone_Click.
    ''' </summary>
    Dim CSGroups As CSearchGroups

    ''' <summary>
    ''' Runs only for checkboxes tagged with one of the four flags. It scans the form's top-level
    ''' controls for the group box whose caption matches the clicked box and sets that group's
    ''' Enabled state from the checkbox.
    ''' </summary>
    Friend Sub CB_Click(ByVal sender As Object, ByVal E As System.EventArgs)
        Dim CtlEnum As System.Collections.IEnumerator
        Dim ToggleCB As System.Windows.Forms.CheckBox
        Dim CB As System.Windows.Forms.CheckBox = CType(sender, System.Windows.Forms.CheckBox)
        Dim ctl As Control
        Dim firstCTL As Control
        Dim Secondctl As Control
        'Look for flags being next to Child, Infant, Pilates and Yoga. Don't assume the flag should always be enabled!
        If CB.Tag = "Infant_Flag" Or CB.Tag = "Child_Flag" Or CB.Tag = "Yoga_Flag" Or CB.Tag = "Pilates_Flag" Then
            CtlEnum = Me.Controls.GetEnumerator
            ToggleCB = Nothing
            'See which type of control
            While CtlEnum.MoveNext
                ctl = CType(CtlEnum.Current, Control)
                ' The first group box that matches the clicked box ends the scan through Exit
                ' While.
                If ctl.GetType.ToString = "System.Windows.Forms.GroupBox" Then
                    Dim GB As GroupBox = CType(ctl, Windows.Forms.GroupBox)
                    If ctl.Text = "Pediatric Type:" And CB.Name.StartsWith("CBPed") Then
                        Dim CtlEnum1 As System.Collections.IEnumerator
                        Dim CtlEnum2 As System.Collections.IEnumerator
                        ' A second pass over the form finds the container GSpecialized and takes
                        ' the first CBPed checkbox inside it whose name differs from the clicked
                        ' one, which is its pediatric partner.
                        CtlEnum1 = Me.Controls.GetEnumerator
                        While CtlEnum1.MoveNext
                            firstCTL = CType(CtlEnum1.Current, Control)
                            If firstCTL.Name = "GSpecialized" Then
                                CtlEnum2 = firstCTL.Controls.GetEnumerator
                                While CtlEnum2.MoveNext
                                    Secondctl = CType(CtlEnum2.Current, Control)
                                    If Secondctl.Name.StartsWith("CBPed") And Secondctl.Name <> CB.Name Then
                                        ToggleCB = CType(Secondctl, CheckBox)
                                        Exit While
                                    End If
                                End While
                                Exit While
                            End If
                        End While
                        ' The group stays enabled while either pediatric box is ticked, so
                        ' unticking one box while the other is still ticked leaves Pediatric Type
                        ' enabled.
                        If CB.Checked = True Or ToggleCB.Checked = True Then
                            GB.Enabled = True
                        Else
                            GB.Enabled = False
                        End If
                        Exit While
                    End If
                    'look to see if it is next to Yoga
                    If ctl.Text = "Yoga Pos.:" And CB.Name = "CBYoga" Then
                        If CB.Checked = True Then
                            GB.Enabled = True
                        Else
                            GB.Enabled = False
                        End If
                        Exit While
                    End If
                    'look to see if it is next to Pilates
                    If ctl.Text = "Pilates Level:" And CB.Name = "CBPilates" Then
                        If CB.Checked = True Then
                            GB.Enabled = True
                        Else
                            GB.Enabled = False
                        End If
                        Exit While
                    End If
                End If
            End While
        End If

    End Sub

    Private Sub FmAddTab4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'initalize R and RS on the Database
        Dim rs As New CADORecordset

        ' This must run before PBDone_Click, which calls CSGroups.GetCriteria.
        CSGroups = New CSearchGroups(-9, Me, 1, 1 + 57, 810 - 22, 650 - 100, False)

        Dim ctl As Control
        'Disable children, infants and adults since there is no longer a junction table linking exercises to this data.

        For Each ctl In Me.Controls
            ' Matches by name prefix among top-level controls, while CB_Click finds the same
            ' groups by their captions.
            If ctl.Name.StartsWith("GPed") Or ctl.Name.StartsWith("GYoga") Or ctl.Name.StartsWith("GPilates") Then
                ctl.Enabled = False
            End If
        Next

        Dim sqlstring As String = "Select Description from ExerciseCriteria order by Description"

        rs.Open(sqlstring, DB, False)

        'Fill the listbox
        Do While Not (rs.EOF)
            ' Rows come back ordered by Description, so the list starts out in that order.
            LBCustom.Items.Add(rs.Fields("Description").Value)
            rs.MoveNext()
        Loop
        rs.Close()

    End Sub

    Private Sub PBAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBAdd.Click
        Dim rs As New CADORecordset
        Dim ExCritID As Integer

        Dim NewCrit As String = InputBox("Enter the name of the new search criteria.", "New Search Criteria")
        ' The length check below applies to the text after DeQuote.
        NewCrit = DeQuote(NewCrit, False)

        ' A blank or cancelled prompt adds nothing to the table or the list.
        If Len(NewCrit) < 1 Then
            'cancel add.
        Else
            ' The new ID is the current maximum plus one, for example 7 gives 8. On an empty table
            ' Max returns NULL, so the first ID is 1.
            Dim sqlstring As String = "Select Max(ExerciseCriteriaId) from ExerciseCriteria"
            rs.Open(sqlstring, DB, False)

            If IsDBNull(rs.Fields(0).Value) Then
                ExCritID = 1
            Else
                ExCritID = rs.Fields(0).Value + 1
            End If
            rs.Close()

            ' The list item is added only after the insert runs, which keeps LBCustom matching the
            ' table.
            sqlstring = "Insert into ExerciseCriteria (ExerciseCriteriaId, Description) Values (" & ExCritID & ", '" & NewCrit & "')"
            DC.Execute(sqlstring)
            LBCustom.Items.Add(NewCrit)
        End If
    End Sub

    Private Sub PBDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBDelete.Click
        Dim rs As New CADORecordset
        Dim ExCritID As Integer
        Dim Answer As Integer

        If LBCustom.SelectedIndex = -1 Then
            MsgBox("A custom item must be selected to be deleted.", MsgBoxStyle.OkOnly, Security.Title)
        Else
            Dim sqlstring As String = "Select ExerciseCriteriaId from ExerciseCriteria where Description = '"
            ' Apostrophes are doubled so the SQL literal stays closed, for example Knee's becomes
            ' Knee''s.
            sqlstring = sqlstring & Replace(CStr(LBCustom.SelectedItem), "'", "''") & "'"
            rs.Open(sqlstring, DB, False)
            ' The ID is found by description, so if two rows share a description the first row
            ' returned is used.
            ExCritID = rs.Fields("ExerciseCriteriaId").Value

            sqlstring = "Select Count(Exercise_Counter) from ExerciseCriteriaLink where "
            sqlstring = sqlstring & "ExerciseCriteriaId = " & ExCritID
            rs.Close()
            rs.Open(sqlstring, DB, False)
            ' The link count chooses the prompt. Zero gives a plain confirmation, and for example
            ' 3 warns that 3 exercises lose the criterion.
            If rs.Fields(0).Value = 0 Then
                Answer = MsgBox("Are you sure you want to delete the custom criteria?", MsgBoxStyle.YesNo, Security.Title)
            Else
                Answer = MsgBox("Are you sure you want to delete the custom criteria? In This criteria will be removed permantely from " & rs.Fields(0).Value & " Exercises.", MsgBoxStyle.YesNo, Security.Title)
            End If
            rs.Close()
            If Answer = MsgBoxResult.Yes Then
                ' The criterion row is deleted first, then every link row that uses its ID.
                sqlstring = "Delete from ExerciseCriteria where ExerciseCriteriaId = " & ExCritID
                DC.Execute(sqlstring)

                sqlstring = "Delete from ExerciseCriteriaLink where ExerciseCriteriaId = " & ExCritID
                DC.Execute(sqlstring)

                ' The list item is removed only after both deletes run.
                LBCustom.Items.Remove(LBCustom.SelectedItem)
            End If
        End If
    End Sub

    Private Sub PBPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBPrev.Click
        ' Closes without touching CancelFlag, so the opener sees False.
        Close()
    End Sub
    Private Sub PBCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBCancel.Click
        CancelFlag = True
        Close()
    End Sub

    Private Sub PBDone_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PBDone.Click
        ' Copies the chosen criteria and the custom list into SaveTab before Save runs. CancelFlag
        ' is then set to True, the same as on Cancel.
        SaveTab.Criteria = CSGroups.GetCriteria
        SaveTab.LBCustom = LBCustom
        SaveTab.Save()
        CancelFlag = True
        Close()
    End Sub

End Class
