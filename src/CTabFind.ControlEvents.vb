' Event handlers for the find tab. The find-type radio group chooses which view is shown: the list
' LB, the thumbnail images ImPic with the preview IM, or the tree TR. Clicks, keys, double-clicks
' and drags on these views become calls to MoveSearchRow, MoveProtocolRow, the exercise view
' dialog or the stand editor. The handlers share the state StartCounter, PicCount, NameType and
' SearchType, and they use LB.Visible to tell the list from the thumbnails. PBNext and PBPrev
' change StartCounter by one page (PicCount) before they call PopulatePictures, so every later
' thumbnail index is offset from the new page start.
#Region "Imports"

Imports Leadtools.WinForms
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinListView
Imports System.Math

#End Region 

Partial Public Class CTabFind
    Implements ITab

#Region "Declare Variables"

#End Region

#Region "Private"

    ''' <summary>
    ''' Opens the selected exercise for viewing. Find type 3 goes to PBViewProtocols. Otherwise the
    ''' zero-based exercise index comes from LB when the list is shown, or from the first thumbnail
    ''' with a red ForeColor, offset by StartCounter. The index stays -1 if nothing is selected.
    ''' </summary>
    Private Sub PBView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim counter As Short
        Dim i As Short
        Dim exercise As Short = -1
        Dim selection As Boolean = False
        
        ' From here on, any runtime error jumps to ErrPBView_Click, which decides whether to
        ' resume, re-run the search or stop.
        On Error GoTo ErrPBView_Click

        If RBFindType.CheckedIndex = 3 Then
            PBViewProtocols()
        Else

            If LB.Visible = True Then
                exercise = LB.SelectedIndex
            Else

                ' ImPic is indexed from 1. The loop stops once counter passes ImPic.Count, so a
                ' last page holding fewer than PicCount thumbnails is never read past its end.
                For counter = 1 To PicCount
                    If ImPic.Count + 1 = counter Then Exit For

                    If CType(ImPic.Item(counter).forecolor, Color) = Color.Red Then
                        ' For example, the third thumbnail on a page starting at StartCounter 12
                        ' gives exercise 3 + 12 - 1 = 14.
                        exercise = counter + StartCounter - 1
                        Exit For
                    End If

                Next counter
            End If

            If exercise = -1 Then
                Beep()
                MsgBox("An exercise must be selected before it can be viewed.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Sub
            End If

            ' Positions the recordset by stepping forward from the first row exercise times, so
            ' exercise 0 stays on the first row.
            DsExercises.MoveFirst()
            For i = 0 To exercise - 1
                DsExercises.MoveNext()
            Next i

            ' Find type 4 opens the stand editor keyed by the row's Text_Counter. Because the
            ' stand may have changed, the whole search is re-run afterwards.
            If RBFindType.CheckedIndex = 4 Then
                My.Forms.FmPatEd = New FmPatEd
                My.Forms.FmPatEd.ViewStand = CType(DsExercises.Fields("Text_Counter").Value, Short)
                My.Forms.FmPatEd.ShowDialog()

                Call Search()
            Else
                Dim FmView As FmView
                FmView = New FmView

                ' The last argument is True only when the name type is "C".
                FmView.Exercise = New CExercise(CType(DsExercises.Fields("Exercise_Counter").Value, Short), _
                                                CType(DsExercises.Fields("Exercise_Code").Value, String), _
                                                "M", _
                                                IIf(NameType = "C", True, False))

                FmView.Exercise.GetFromDb(True)
                FmView.ForceSaveFlag = True

                'This turns offf the on exit save function in the form
                FmView.ShowDialog()

                ' If the dialog deleted the exercise, the current selection and results no longer
                ' match the data, so they are cleared before searching again.
                If FmView.DeleteFlag = True Then
                    'The Search will have to be updated since the
                    'selected row as been deleted
                    FBase.ClearSelect()

                    FBase.Exercises.Clear()

                    Call Search()

                Else
                    'Just kept and saved existing item, update only
                    If LB.Visible = True Then
                        Call GetPicture(FmView.Exercise.Picture, FmView.Exercise.Alignment)
                    Else
                        ' counter still holds the loop value where the red thumbnail was found, so
                        ' only that image is reloaded with the possibly changed picture.
                        Call PIC.LoadPic(CType(ImPic.Item(counter), RasterImageViewer), PicPath & FmView.Exercise.Picture) 'Load selected item
                    End If

                End If

                FmView.Dispose()
            End If
        End If
        
        Exit Sub
' Error 340 resumes at the next line. Error 3167 re-runs the search and leaves. Any other error
' between 3001 and 3499 shows a message and ends the program. All remaining errors resume at the
' next line.
ErrPBView_Click:
        If Err.Number = 340 Then Resume Next
        If Err.Number = 3167 Then
            MsgBox("Selected row has been deleted by user.  Updating list.", MsgBoxStyle.OkOnly, Security.Title)
            Call Search()
            Exit Sub
        End If

        If Err.Number > 3000 And Err.Number < 3500 Then
            MsgBox("Error in FmSearch.PBView Click. Error - " & Str(Err.Number) & ": " & ErrorToString(), MsgBoxStyle.OkOnly, Security.Title)
            End
        Else
            Resume Next
        End If

    End Sub

    Private Sub LB_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
        'Method displays the custom mutiple select mouse cursor when the mouse passes over the control

        e.UseDefaultCursors = False

        ' This works only because UseDefaultCursors was turned off above; otherwise the drag would
        ' put back its own cursor.
        Cursor.Current = PicCursor
    End Sub

    Private Sub LB_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        LBSearchSelect()

    End Sub

    Private Sub LB_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        ' The selected index is passed as a string key with -1 as the second argument, the same
        ' form the key and mouse handlers use.
        MoveSearchRow(CType(LB.SelectedIndex, String), -1)

    End Sub

    Private Sub LB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim keyval As Short = e.KeyCode

        ' Only Enter or Space acts, and only when a row is selected.
        If (keyval = Keys.Enter Or keyval = Keys.Space) And sender.SelectedIndex > -1 Then

            MoveSearchRow(CType(LB.SelectedIndex, String), -1)

        End If

    End Sub

    Private Sub LB_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' DoDragDrop does not return until the drag ends, so the click-count handling below
            ' runs after any drag. The drag payload is the same index string that MoveSearchRow
            ' receives.
            sender.DoDragDrop(CType(sender.SelectedIndex, String), DragDropEffects.Copy)

        End If

        'Code for select on single click and edit on double click
        If e.Clicks = 1 Then

            LBSearchSelect()

        ElseIf e.Clicks = 2 Then

            MoveSearchRow(CType(LB.SelectedIndex, String), -1)

        End If

    End Sub

    Private Sub RBNameType_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Index 0 gives "A" and any other index gives "C". PBView_Click reads this value when it
        ' builds the exercise.
        If RBNameType.CheckedIndex = 0 Then
            NameType = "A"
        Else
            NameType = "C"
        End If

        Call RefreshMenu()

        Call ChangeSearchType()

    End Sub

    ''' <summary>
    ''' All option groups are enabled first, so each branch only has to disable what it does not
    ''' allow. Branches 0 and 1 only set the name type and hide the tree.
    ''' </summary>
    Private Sub RBFindType_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        RBListType.Enabled = True
        GListType.Enabled = True
        RBNameType.Enabled = True
        GNameType.Enabled = True

        If RBFindType.CheckedIndex = 0 Then
            RBNameType.CheckedIndex = 0
            TR.Visible = False

        ElseIf RBFindType.CheckedIndex = 1 Then
            RBNameType.CheckedIndex = 1
            TR.Visible = False

        ElseIf RBFindType.CheckedIndex = 2 Then
            Call Clear(True)
            Call RefreshMenu()
            Call ChangeSearchType()
            TR.Visible = False

        ElseIf RBFindType.CheckedIndex = 3 Then
            ' Protocol mode forces list type "L", shows the tree in place of the list and locks
            ' the list-type choice.
            SearchType = "L"
            RBListType.CheckedIndex = 0
            RBListType.Enabled = False
            GListType.Enabled = False

            Call Clear(False)

            Call RefreshMenu()
            TR.Visible = True
            LB.Visible = False

        Else
            ' Find type 4 and above also force list type "L", show the list and lock both the
            ' list-type and name-type choices.
            SearchType = "L"
            RBListType.CheckedIndex = 0
            Clear(False)

            Call RefreshMenu()
            TR.Visible = False
            LB.Visible = True
            RBListType.Enabled = False
            GListType.Enabled = False
            RBNameType.Enabled = False
            GNameType.Enabled = False

        End If

    End Sub

    Private Sub RBList_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Index 0 maps to "L", index 1 to "N" and any other index to "P".
        If RBListType.CheckedIndex = 0 Then
            SearchType = "L"
        ElseIf RBListType.CheckedIndex = 1 Then
            SearchType = "N"
        Else
            SearchType = "P"
        End If

        Call RefreshMenu()

        Call ChangeSearchType()

    End Sub

    Private Sub TR_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)

        If Not TR.SelectedNode Is Nothing Then
            ' The node Tag is the key passed to MoveProtocolRow. TR_ItemDrag and Im_MouseDown drag
            ' this same value.
            MoveProtocolRow(TR.SelectedNode.Tag, -1)
        End If

    End Sub

    Private Sub TR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim keyval As Short = e.KeyCode

        If (keyval = Keys.Enter Or keyval = Keys.Space) And Not TR.SelectedNode Is Nothing Then

            MoveProtocolRow(TR.SelectedNode.Tag, -1)

        End If

    End Sub

    Private Sub TR_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs)

        TR.DoDragDrop(e.Item.Tag, DragDropEffects.Copy)

    End Sub

    Private Sub TR_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
        'Method displays the custom mutiple select mouse cursor when the mouse passes over the control
        e.UseDefaultCursors = False

        Cursor.Current = PicCursor
    End Sub

    Private Sub TR_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
        Dim Aln As String
        Dim Pic As String

        'The three possible code occurences are;
        'Patient page NO TIP
        'Proc. Stand page NO TIP
        'Exercise with Tip     with comment TRUE/FALSE details  

        Dim Tag As String = e.Node.Tag
        ' A tag with no "|", or one starting with "P", is a page node and shows its protocol
        ' pictures. Any other tag is an exercise whose last character is its tip flag.
        If InStr(Tag, "|") = 0 Or Tag.Substring(0, 1) = "P" Then
            PBIM.Visible = False

            PopulateProtocolPics(e.Node)

        Else
            ' The alignment letter is the second-to-last character of the tag, uppercased. The
            ' picture name is everything after "|" except the final character.
            Aln = Tag.Substring(Len(Tag) - 2, 1)
            Aln = Aln.ToUpper

            Pic = Tag.Substring(InStr(Tag, "|"))
            Pic = Pic.Substring(0, Pic.Length - 1)
            GetPicture(Pic, Aln)


            If Tag.Substring(Len(Tag) - 1, 1) = "T" Then
                ' Places the instruction button 27 pixels in from the bottom-right corner of the
                ' preview image.
                PBIM.Top = IM.Height - 27
                PBIM.Left = IM.Width - 27

                PBIM.Name = "PBIM"
                'Sets the acn variable so that the correct instruction page can
                'be opened when the intructions buttin is clicked on
                PBIM.Tag = Tag.Substring(0, InStr(Tag, "|") - 1)
                PBIM.Visible = True
                PBIM.BringToFront()
            Else
                PBIM.Visible = False

            End If

        End If

    End Sub

    Private Sub ImPic_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' A red ForeColor marks the thumbnail that is already selected, so clicking it again does
        ' nothing.
        If CType(eventSender.forecolor, Color) = Color.Red Then
            Exit Sub
        End If

        Call SelectPicture(eventSender)
        ' Focus moves to the thumbnail so that ImPic_KeyDownEvent receives Enter and Space.
        eventSender.focus()

    End Sub

    Private Sub ImPic_MouseDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim str As String

        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' The thumbnail number is everything after the letter of its name: "A12" gives 12 and
            ' "A112" gives 112.
            str = eventSender.Name.Substring(1)

            ' The number is added to StartCounter to make the row key. For example, the thumbnail
            ' named "A3" on a page starting at 10 drags "13". When the rest of the name is not
            ' numeric, only its single character at position 1 is used.
            If IsNumeric(str) Then
                eventSender.DoDragDrop(CType(StartCounter + CType(str, Integer), String), DragDropEffects.Copy)
            Else
                eventSender.DoDragDrop(CType(StartCounter + CType(str.Substring(1, 1), Integer), String), DragDropEffects.Copy)
            End If

            If e.Clicks = 2 Then
                ImPic_DblClick(eventSender, e)
            ElseIf e.Clicks = 1 Then
                ImPic_ClickEvent(eventSender, e)
            End If

        End If

    End Sub

    Private Sub Im_MouseDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' Drags the same payload the active view uses: the tree node Tag in protocol mode,
        ' otherwise the list index string.
        If RBFindType.CheckedIndex = 3 Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If TR.SelectedNode IsNot Nothing Then IM.DoDragDrop(TR.SelectedNode.Tag, DragDropEffects.Copy)
            End If
        Else
            If e.Button = Windows.Forms.MouseButtons.Left Then
                LB.DoDragDrop(CType(LB.SelectedIndex, String), DragDropEffects.Copy)

            End If

        End If

        If e.Clicks = 2 Then
            Im_DblClick(eventSender, e)

        End If

    End Sub

    Private Sub Im_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' In protocol mode the selected node Tag is passed to MoveSearchRow; otherwise the list
        ' index string is passed.
        If RBFindType.CheckedIndex = 3 Then
            If TR.SelectedNode IsNot Nothing Then MoveSearchRow(CStr(TR.SelectedNode.Tag), -1)
        Else
            MoveSearchRow(CType(LB.SelectedIndex, String), -1)
        End If

    End Sub

    Private Sub ImPic_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Turns the name into a row key the same way ImPic_MouseDown does.
        Dim str As String = eventSender.Name.Substring(1)

        If IsNumeric(str) Then
            MoveSearchRow(CType(StartCounter + CType(str, Integer), String), -1)
        Else
            MoveSearchRow(CType(StartCounter + CType(str.Substring(1, 1), Integer), String), -1)
        End If

    End Sub

    Private Sub ImPic_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim str As String

        ' Enter or Space on a focused thumbnail acts like a double-click on it.
        If (eventArgs.KeyCode = Keys.Enter Or eventArgs.KeyCode = Keys.Space) Then

            str = eventSender.Name.Substring(1)

            If IsNumeric(str) Then
                MoveSearchRow(CType(StartCounter + CType(str, Integer), String), -1)
            Else
                MoveSearchRow(CType(StartCounter + CType(str.Substring(1, 1), Integer), String), -1)
            End If
        End If

    End Sub

    Private Sub PBNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' SelectPicture is called without a thumbnail before the page changes. StartCounter then
        ' advances one page, for example from 0 to 12 when PicCount is 12.
        Call SelectPicture()

        StartCounter = StartCounter + PicCount

        ' Next is disabled when PopulatePictures returns True.
        If PopulatePictures(StartCounter) Then eventSender.Enabled = False

        PBPrev.Enabled = True
    End Sub

    Private Sub PBPrev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Call SelectPicture()

        StartCounter = StartCounter - PicCount

        Call PopulatePictures(StartCounter)

        ' Previous is disabled once the first page (StartCounter 0) is reached. Next is re-enabled
        ' because a later page exists again.
        If StartCounter = 0 Then eventSender.Enabled = False

        PBNext.Enabled = True
    End Sub

#End Region


End Class
