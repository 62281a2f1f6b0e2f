' Event handlers and layout for a favorites tab that shows search results as a list box, a tree,
' an image list or numbered picture controls. Each view's selection is turned into a row index,
' and DsExercises is walked to that row with MoveFirst followed by that many MoveNext calls. The
' handlers then open the row (MoveSearchRow), start a drag, delete a Favorites row, or add or
' remove the "*" prefix that marks a bookmark in the Exercise table, and then call Search(False)
' to refresh. MMSelect_Popup sets the bookmark menu text that ABBookmark_Click later reads, so the
' popup must run before the click. Resize lays out every control from the given rectangle and then
' redraws the current results.
#Region "Imports"

Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinListView
Imports Leadtools.WinForms
Imports Leadtools
Imports TXTextControl
Imports System.Security
Imports Infragistics.Win.Misc
Imports Leadtools.Codecs
Imports Leadtools.ImageProcessing
Imports Infragistics.Win
#End Region

Partial Public Class CTabFavorite
	Implements ITab


    Private Structure EdTopics
        Dim Name As String
        Dim Flag As String
    End Structure



    ''' <summary>
    ''' Opens the search row matching a double-clicked picture control, found from that control's
    ''' name plus StartCounter, the index of the first picture on the current page.
    ''' </summary>
    Private Sub ImPic_DblClick(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs)
        ' Takes everything after the first character of the picture control's name, so "A12"
        ' gives StartCounter + 12.
        Dim TopicNumber As String = eventSender.Name.SubString(1)
        If IsNumeric(TopicNumber) Then
            MoveSearchRow(StartCounter + CInt(TopicNumber), -1)
        Else
            ' When the text after the first character is not numeric, only the character at
            ' position 1 of that remainder is used, so a name such as "AB3" gives "B3", then "3",
            ' then StartCounter + 3.
            MoveSearchRow(StartCounter + CInt(TopicNumber.Substring(1, 1)), -1)

        End If
    End Sub

    ''' <summary>
    ''' Keyboard equivalent of ImPic_DblClick: Enter or Space on a picture opens its row using the
    ''' same name parsing.
    ''' </summary>
    Private Sub ImPic_KeyDownEvent(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Space Then
            Dim TopicNumber As String = eventSender.Name.SubString(1)
            If IsNumeric(TopicNumber) Then
                MoveSearchRow(StartCounter + CInt(TopicNumber), -1)
            Else
                MoveSearchRow(StartCounter + CInt(TopicNumber.Substring(1, 1)), -1)
            End If
        End If
    End Sub

    ''' <summary>
    ''' CmSearch index 1 is the tree mode, where the selected node's Tag is passed to MoveSearchRow
    ''' alone; other modes pass the list box index with -1.
    ''' </summary>
    Private Sub IM_DoubleClick(ByVal eventSender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If CmSearch.SelectedIndex = 1 Then 'treeview
            If TR.SelectedNode IsNot Nothing Then MoveSearchRow(TR.SelectedNode.Tag)
        Else
            MoveSearchRow(LB.SelectedIndex, -1)
        End If
    End Sub


    ''' <summary>
    ''' A left press starts a copy drag of the current selection: the node's Tag in tree mode, or
    ''' the list index as a string otherwise.
    ''' </summary>
    Private Sub Im_MouseDown(ByVal eventSender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If CmSearch.SelectedIndex = 1 Then 'treeview
            If e.Button = Windows.Forms.MouseButtons.Left Then
                If TR.SelectedNode IsNot Nothing Then IM.DoDragDrop(TR.SelectedNode.Tag, DragDropEffects.Copy)
            End If
        Else
            If e.Button = Windows.Forms.MouseButtons.Left Then
                LB.DoDragDrop(CStr(LB.SelectedIndex), DragDropEffects.Copy)
            End If
        End If
        ' This check runs after the drag call, and WinForms DoDragDrop returns only when its drag
        ' loop ends, so a double click opens the row once that loop has finished.
        If e.Clicks = 2 Then IM_DoubleClick(eventSender, e)

    End Sub
    ''' <summary>
    ''' Replaces the system drag cursors with PicCursor for the whole drag.
    ''' </summary>
    Private Sub LB_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
        e.UseDefaultCursors = False
        Cursor.Current = PicCursor
    End Sub
    Private Sub PBSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Search(False)
    End Sub


    ''' <summary>
    ''' Deletes the selected item from the Favorites table and refreshes the results;
    ''' ABFavorite_Click also routes here.
    ''' </summary>
    Private Sub PBRemove_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim iloop As Short
        Dim action As String
        Dim FavID As String
        Dim Favcounter As Short
        Dim temp As String
        Dim topicnumber As Short
        topicnumber = -1

        ' While the tree is visible, a node whose Tag has no "|" is a whole favorite, and its Tag
        ' holds the code and counter; a Tag such as "E42" gives FavID "E" and Favcounter 42.
        If TR.Visible Then   'Protocol choice
            If TR.SelectedNode Is Nothing Then
                MsgBox("A Protocol must be selected to remove it from favorites.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Sub
            End If
            ' Tags that contain "|" belong to exercises nested inside an entry, which cannot be
            ' removed one at a time.
            If InStr(TR.SelectedNode.Tag, "|") = 0 Then
                temp = TR.SelectedNode.Tag
                FavID = temp.Substring(0, 1)
                Favcounter = CInt(temp.Substring(1))
            Else
                MsgBox("An exercise from a protocol may not be removed from favorites, remove the protocol.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Sub
            End If

        Else 'exercise choice

            If LB.Visible Then  'listbox view
                topicnumber = LB.SelectedIndex

            Else 'treeview view
                ' In picture mode, the selected picture is the first one whose ForeColor is red;
                ' picture 1 maps to row StartCounter, so with StartCounter 20 the third picture
                ' gives row 22.
                For iloop = 1 To PicCount
                    If iloop > ImPic.Count Then
                        Exit For
                    End If
                    Dim testColor As System.Drawing.Color = ImPic.Item(iloop).forecolor
                    If testColor = System.Drawing.Color.Red Then
                        topicnumber = (iloop + StartCounter) - 1
                        Exit For
                    End If
                    If iloop = ImPic.Count Then
                        Exit For
                    End If
                Next

            End If

            ' topicnumber stays -1 when nothing is selected in picture mode, or when the list box
            ' has no selection.
            If topicnumber = -1 Then
                Call Beep()
                MsgBox("An exercise must be selected before it can be removed.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Sub
            End If
            ' Positions DsExercises on the chosen row by stepping forward from the first record;
            ' the field reads below depend on this position.
            DsExercises.MoveFirst()
            For iloop = 0 To topicnumber - 1
                DsExercises.MoveNext()
            Next iloop

            ' In exercise mode (index 0) the key is the exercise's own code and counter; any other
            ' mode stores texts under the fixed code "T" with Text_Counter.
            If CmSearch.SelectedIndex = 0 Then
                FavID = DsExercises.Fields("Exercise_Code").value
                Favcounter = DsExercises.Fields("Exercise_Counter").value
            Else
                FavID = "T"
                Favcounter = DsExercises.Fields("Text_Counter").value
            End If
        End If

        ' When either registry flag is "True", favorites are stored under practitioner 0 and
        ' filtered by the current Windows user name; otherwise they are filtered by the
        ' practitioner chosen in CM. Single quotes in string values are doubled before being
        ' joined into the SQL.
        If GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True" Then
            action = "Delete from Favorites where Practitioner_Code = 0 "
            action = action & " and Exercise_Counter = " & Favcounter.ToString
            action = action & " and Exercise_Code = '" & Replace(FavID, "'", "''") & "' "
            action = action & " and UserId = '" & Replace(System.Security.Principal.WindowsIdentity.GetCurrent().Name.ToString, "'", "''") & "'"
        Else
            action = "Delete from Favorites where Practitioner_Code = " & CM.SelectedItem.code.ToString
            action = action & " and Exercise_Counter = " & Favcounter.ToString
            action = action & " and Exercise_Code = '" & Replace(FavID, "'", "''") & "'"
        End If

        ' Runs the delete and then rebuilds the result list, so the removed item disappears and
        ' indexes are recalculated.
        DC.Execute((action))
        Call Search(False)


    End Sub


    ''' <summary>
    ''' Enables or disables the context menu items for the view that is showing, and switches
    ''' ABBookmark to "Remove Bookmark" when the target's description or text starts with "*".
    ''' </summary>
    Private Sub MMSelect_Popup(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim ImageNumber As Short
        Dim Counter As Short
        Dim TopicNumber As String
        ' Resets the text on each popup so a label left from an earlier bookmarked item does not
        ' carry over.
        ABBookmark.Text = "Bookmark"

        If LB.Visible Then 'Listbox

            If LB.Visible Then
                If LB.SelectedIndex = -1 Then
                    ABView.Enabled = False
                    ABBookmark.Enabled = False
                    ABFavorite.Enabled = False
                    ABColor.Enabled = False
                Else
                    ABView.Enabled = True
                    ABFavorite.Enabled = True

                    If CmSearch.SelectedIndex = 0 Then ' exercise choice
                        ABBookmark.Enabled = True
                        ' ABColor is enabled from HasVideo on the row where DsExercises currently
                        ' sits; the recordset is not moved to the selected index here.
                        If DsExercises("HasVideo").value Then
                            ABColor.Enabled = True
                        Else
                            ABColor.Enabled = False
                        End If

                        TopicNumber = CStr(LB.Items(LB.SelectedIndex))
                        ' A leading "*" in the list text is the bookmark marker that
                        ' ABBookmark_Click adds and strips.
                        If TopicNumber.Substring(0, 1) = "*" Then  'The topic is bookmarked
                            ABBookmark.Text = "Remove Bookmark"
                        End If
                    Else ' text choice
                        ABColor.Enabled = False
                        ABBookmark.Enabled = False
                    End If
                End If
            End If
        ElseIf TR.Visible Then 'Treeview

            ' Clears any image list selection so only the item under the mouse ends up selected.
            ImList.SelectAll(False)
            If sender.sourcecontrol.name = ImList.Name Then
                'Deal with exercise level
                Dim pnt As System.Drawing.Point = ImList.PointToClient(Control.MousePosition)
                ' Hit-tests the current mouse position in the image list's client coordinates; an
                ' empty spot returns Nothing and disables all four items.
                Dim lItem As RasterImageListItem = ImList.HitTest(pnt.X, pnt.Y)
                If lItem Is Nothing Then
                    ABView.Enabled = False
                    ABBookmark.Enabled = False
                    ABFavorite.Enabled = False
                    ABColor.Enabled = False
                Else
                    lItem.Selected = True
                    ABView.Enabled = True
                    ABBookmark.Enabled = True
                    ABFavorite.Enabled = True

                    ' A Tag ending in "T" enables ABColor.
                    If lItem.Tag.substring(lItem.Tag.length - 1, 1) = "T" Then
                        ABColor.Enabled = True
                    Else
                        ABColor.Enabled = False
                    End If
                    Dim rs As New CADORecordset
                    ' The Tag part before the first "|" holds the code and counter; "E42|…" gives
                    ' code "E" and counter 42, which are used to read the exercise's description.
                    Dim temp2 As String = lItem.Tag.Substring(0, InStr(lItem.Tag, "|") - 1)

                    'Test for removal of bookmark command
                    temp2 = "Select Exercise_Description from Exercise Where Exercise_Counter = " & temp2.Substring(1) & " and Exercise_Code = '" & Replace(temp2.Substring(0, 1), "'", "''") & "'"
                    rs.Open(temp2, DB, False)
                    ' When no exercise matches, the menu keeps the "Bookmark" text set at the
                    ' start.
                    If rs.EOF Then rs.Close() : Exit Sub
                    If rs.Fields(0).Value.substring(0, 1) = "*" Then 'bookmarked exercise
                        ABBookmark.Text = "Remove Bookmark"
                    End If
                    rs.Close()
                End If
            Else 'Deal with protocol level
                ' No node, or a node whose Tag has no "|", is a whole entry: View and Favorite
                ' follow whether a node exists, and Color and Bookmark are always off.
                If IsNothing(TR.SelectedNode) OrElse InStr(TR.SelectedNode.Tag, "|") = 0 Then
                    If IsNothing(TR.SelectedNode) Then
                        ABView.Enabled = False
                        ABFavorite.Enabled = False

                    Else
                        ABView.Enabled = True
                        ABFavorite.Enabled = True
                    End If
                    ABColor.Enabled = False
                    ABBookmark.Enabled = False

                Else 'Protocol has been selected, setup the menu
                    ' A node nested inside an entry can be viewed and bookmarked, but Favorite is
                    ' disabled to match PBRemove_Click, which refuses nested items.
                    ABView.Enabled = True
                    ABBookmark.Enabled = True
                    ABFavorite.Enabled = False

                    If TR.SelectedNode.Tag.substring(TR.SelectedNode.Tag.length - 1, 1) = "T" Then
                        ABColor.Enabled = True
                    Else
                        ABColor.Enabled = False

                    End If
                    If TR.SelectedNode.Text.Substring(0, 1) = "*" Then 'exercise is bookmarked
                        ABBookmark.Text = "Remove Bookmark"
                    End If

                End If
            End If

        Else              ' pictures are being displayed

            ' In picture mode the row comes from the menu's source control name: the text after
            ' the first character, or just its last character when that text is not numeric ("AB3"
            ' gives 3).
            TopicNumber = CStr(sender.SourceControl.Name)
            TopicNumber = TopicNumber.Substring(1)
            If Not IsNumber(TopicNumber) Then TopicNumber = CStr(TopicNumber.Substring(Len(TopicNumber) - 1, 1))
            ImageNumber = StartCounter + CInt(TopicNumber)
            ' Moves DsExercises to the picture's row so the description checked below belongs to
            ' that picture.
            DsExercises.MoveFirst()
            For Counter = 0 To ImageNumber - 1
                DsExercises.MoveNext()
            Next
            ABView.Enabled = True
            ABBookmark.Enabled = True
            ABFavorite.Enabled = True

            TopicNumber = CStr(DsExercises.Fields("Exercise_Description").Value)
            If TopicNumber.Substring(0, 1) = "*" Then  'The topic is bookmarked
                ABBookmark.Text = "Remove Bookmark"
            End If
        End If
    End Sub

    ''' <summary>
    ''' The menu's Favorite item runs the same removal as the Remove button, with no event
    ''' arguments.
    ''' </summary>
    Private Sub ABFavorite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PBRemove_Click(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Toggles the bookmark on the targeted exercise by adding or removing a leading "*" on
    ''' Exercise_Description and CommonName in the Exercise table.
    ''' </summary>
    Private Sub ABBookmark_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim action As String, temp As String
        Dim Counter As Integer = 0
        Dim ImageNumber As Integer
        Dim menuItem1 As System.Windows.Forms.MenuItem = CType(sender, System.Windows.Forms.MenuItem)

        If LB.Visible Then 'Listbox
            ImageNumber = LB.SelectedIndex
        Else
            ' Without the list box, the row is worked out from the context menu's source control
            ' name, parsed the same way as in MMSelect_Popup.
            temp = menuItem1.GetContextMenu.SourceControl.Name
            temp = temp.Substring(1)
            If Not IsNumber(temp) Then temp = temp.Substring(Len(temp) - 1, 1)
            ImageNumber = StartCounter + CInt(temp)
        End If

        DsExercises.MoveFirst()
        For Counter = 0 To ImageNumber - 1
            DsExercises.MoveNext()
        Next

        ' The add or remove decision depends on the text MMSelect_Popup gave this item.
        If menuItem1.Text = "Remove Bookmark" Then
            temp = DsExercises.Fields("Exercise_Description").Value
            ' Removal drops the first character, so "*Squat" becomes "Squat"; CommonName is
            ' updated only when it is not DBNull.
            temp = temp.Substring(1, Len(temp) - 1)
            action = "Update Exercise set Exercise_Description = '" & Replace(temp, "'", "''")
            action = action & "'"
            If Not IsDBNull(DsExercises.Fields("CommonName").Value) Then
                temp = DsExercises.Fields("CommonName").Value
                temp = temp.Substring(1, Len(temp) - 1)
                action = action & ", CommonName = '" & Replace(temp, "'", "''") & "'"
            End If
            action = action & " where "
            action = action & "Exercise_Counter = " & CStr(DsExercises.Fields("Exercise_Counter").Value)
            action = action & " and Exercise_Code = '" & Replace(DsExercises.Fields("Exercise_Code").Value & "", "'", "''") & "'"
        Else
            ' Adding puts "*" in front of both fields, so "Squat" becomes "*Squat"; a null value
            ' is joined with "" first, so it is stored as "*".
            action = "Update Exercise set Exercise_Description = '*" & Replace(DsExercises.Fields("Exercise_Description").Value & "", "'", "''")
            action = action & "', CommonName = '*" & Replace(DsExercises.Fields("CommonName").Value & "", "'", "''") & "' where "
            action = action & "Exercise_Counter = " & CStr(DsExercises.Fields("Exercise_Counter").Value)
            action = action & " and Exercise_Code = '" & Replace(DsExercises.Fields("Exercise_Code").Value & "", "'", "''") & "'"
        End If


        ' Runs the update and searches again so the list shows the new marker.
        DC.Execute(action)
        Call Search(False)

    End Sub


    ''' <summary>
    ''' The menu's View item runs the View button handler.
    ''' </summary>
    Private Sub ABViewEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        PBView_Click(Me, Nothing)
    End Sub


    ''' <summary>
    ''' The menu's Color item runs PBPic_Click, passing the menu item on as the sender.
    ''' </summary>
    Private Sub ABColor_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        PBPic_Click(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Lays out the tab's controls inside R and then redraws the results at the new sizes.
    ''' </summary>
    Public Sub Resize(ByVal R As Rectangle) Implements ITab.Resize

        ' Nothing compared with an Integer means 0, so a zero-width rectangle returns before any
        ' layout.
        If R.Width = Nothing Then Return

        TP.Size = R.Size
        L1.Width = TP.Width - 30
        Dim Temp1 As Short = ((((TP.Width - TP.Width * 0.67) - 1 - 192) \ 2))
        If Temp1 < 0 Then Temp1 = 0
        Call CSearchGroups.Center(R.Width, R.Height)

        paneSearch.Size = New System.Drawing.Size(R.Width, R.Height)

        paneTP.Size = paneSearch.Size

        ' Below a height of 480, Search and Clear are stacked to the right of the search group
        ' pane. Otherwise they sit side by side under it, right-aligned.
        If R.Height < 480 Then
            PBSearch.Top = (CSearchGroups.Pane.Top) + 50
            PBSearch.Left = CSearchGroups.Pane.Left + CSearchGroups.Pane.Width + 5
            PBClear.Top = PBSearch.Top + PBSearch.Height + 5
            PBClear.Left = PBSearch.Left
            ' The pane's Top is set to 30 only after the buttons have been placed from the
            ' position Center gave it.
            CSearchGroups.Pane.Top = 30
        Else

            PBSearch.Top = (CSearchGroups.Pane.Top + CSearchGroups.Pane.Height) + 5
            PBSearch.Left = CSearchGroups.Pane.Left + CSearchGroups.Pane.Width - PBClear.Width - PBSearch.Width - 5
            PBClear.Top = PBSearch.Top
            PBClear.Left = PBSearch.Left + PBSearch.Width + 5
            CSearchGroups.Pane.Top = 30

        End If


        ' View and Remove sit at the left and Prev and Next at the right of a fixed row at y = 70,
        ' with LCount just left of Prev.
        PBView.Top = 70
        PBView.Left = 25

        PBRemove.Top = 70
        PBRemove.Left = PBView.Left + PBView.Width + 5

        PBPrev.Top = 70
        PBPrev.Left = TP.Width - (PBPrev.Width * 2) - 10

        PBNext.Top = PBPrev.Top
        PBNext.Left = PBPrev.Left + PBPrev.Width + 2

        LCount.Top = PBPrev.Top + 5
        LCount.Left = (PBPrev.Left) - LCount.Width - 5

        LB.Top = PBView.Top + PBView.Height + 2
        ' The list and the tree share the same bounds and take 67% of the tab width; a 1000-pixel
        ' tab gives them 670.
        LB.Width = TP.Width * 0.67
        LB.Height = TP.Height - PBView.Top - PBView.Height - 5

        TR.Top = LB.Top
        TR.Width = LB.Width
        TR.Height = LB.Height

        ' The preview IM is a square filling the space right of the list, and PHolder takes the
        ' same bounds. ImList fills the space right of the tree.
        IM.Top = LB.Top + 25
        IM.Left = LB.Width + LB.Left + 5
        IM.Width = TP.Width - LB.Width - LB.Left - 10
        IM.Height = IM.Width

        ImList.Top = TR.Top
        ImList.Left = TR.Left + TR.Width + 5
        ImList.Height = TR.Height
        ImList.Width = TP.Width - ImList.Left - 10
        PHolder.Top = IM.Top
        PHolder.Left = IM.Left
        PHolder.Width = IM.Width
        PHolder.Height = IM.Height

        CM.Left = TP.Width - CM.Width - 15

        L.Left = CM.Left - L.Width - 2

		' Re-applies the search type, then either re-shows the selected list row or rebuilds the
		' picture page from StartCounter.
		ChangeSearchType(False, False)
		If LB.SelectedIndex > -1 And LB.Visible = True Then
			LBSearchSelect()
		ElseIf LB.Visible = False And PicCount > 0 Then
			PopulatePictures(StartCounter)
		End If


	End Sub
End Class
