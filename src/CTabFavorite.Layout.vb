' Builds the favorites tab's controls at runtime and switches the tab between its list, picture
' and protocol views. The builders read each other's controls, so AddButtons and AddList must run
' before AddPic, which sizes itself from LB, TR, PBClear and PBSearch. AddButtons needs
' CSearchGroups.Pane and paneTP to exist already. ChangeSearchType shows or hides the views from
' SearchType and CmSearch, then clears or reruns the search. MenuChange copies the main form's
' menu checks into SearchType, NameType and colorPics, saves them to the Tabs table, and calls
' ChangeSearchType only when a setting actually changed.
Imports Leadtools.WinForms
Imports Leadtools
Partial Public Class CTabFavorite
    Implements ITab
    ''' <summary>
    ''' Puts View/Remove and Previous/Next on TP to the right of the list, in two rows 40 px apart,
    ''' and Search/Clear on paneTP. All buttons share one height of 31, and each is 2 px wider than
    ''' its image.
    ''' </summary>
    Private Sub AddButtons()
        Dim L As Integer

        ' L is the left margin inside the strip to the right of the list, which uses 67% of TP.
        ' With TP.Width 600 the strip is about 197 px wide. Taking away 192 leaves 5, and integer
        ' division by 2 gives L = 2.
        L = CInt(((TP.Width - (TP.Width * 0.67) - 1) - (16 * 12)) \ 2)
        ' On a narrow tab the margin would go negative, so it is clamped and the buttons start at
        ' the list's right edge.
        If L < 0 Then L = 0
        ' BTop is a field, and the Previous/Next row below is placed 40 px under it. The top row
        ' sits 5 px under the search criteria pane.
        BTop = CSearchGroups.Pane.Top + CSearchGroups.Pane.Height + 5

        'View/Edit
        PBView = New Button
        PBView.AccessibleDescription = "View Edit"
        PBView.ImageAlign = ContentAlignment.MiddleCenter
        PBView.Name = "PBView"
        PBView.Width = 111
        PBView.Height = 31
        PBView.FlatStyle = FlatStyle.Flat
        PBView.FlatAppearance.BorderSize = 0
        PBView.Top = BTop
        ' LB starts at Left 1 with width CInt(TP.Width * 0.67), so this puts View just past the
        ' list's right edge plus the margin L.
        PBView.Left = CInt(TP.Width * 0.67) + 1 + L
        PBView.Image = My.Resources._109x29ViewEdit
        AddHandler PBView.Click, AddressOf Me.PBView_Click
        ' Tooltips are attached only when GetReg returns "True" for Bubble, with "True" passed as
        ' the fallback. Every tooltip in this file follows the same rule.
        If GetReg("Bubble", "True") = "True" Then TTip.SetToolTip(PBView, "View the selected exercise")
        TP.Controls.Add(PBView)

        'Remove
        PBRemove = New Button
        PBRemove.AccessibleDescription = "Remove"
        PBRemove.ImageAlign = ContentAlignment.MiddleCenter
        PBRemove.Name = "PBRemove"
        PBRemove.Width = 92
        PBRemove.Height = 31
        PBRemove.FlatStyle = FlatStyle.Flat
        PBRemove.FlatAppearance.BorderSize = 0
        PBRemove.Top = BTop
        PBRemove.Left = PBView.Left + PBView.Width + 5
        PBRemove.Image = My.Resources._90x29Remove
        AddHandler PBRemove.Click, AddressOf Me.PBRemove_Click
        If GetReg("Bubble", "True") = "True" Then TTip.SetToolTip(PBRemove, "Remove from favorites")
        TP.Controls.Add(PBRemove)

        'Search
        PBSearch = New Button
        PBSearch.AccessibleDescription = "Search"
        PBSearch.FlatAppearance.BorderSize = 0
        PBSearch.Name = "PBSearch"
        PBSearch.ImageAlign = ContentAlignment.MiddleCenter
        PBSearch.FlatStyle = FlatStyle.Flat
        PBSearch.Width = 86
        PBSearch.Height = 31
        ' Same top as BTop, but Search and Clear are added to paneTP, so their coordinates are
        ' relative to paneTP, not TP.
        PBSearch.Top = CSearchGroups.Pane.Top + CSearchGroups.Pane.Height + 5
        ' Right-aligns the pair: Clear is 76 wide, so Clear's right edge lands exactly on the
        ' pane's right edge after Search and the 5 px gap.
        PBSearch.Left = CSearchGroups.Pane.Left + CSearchGroups.Pane.Width - 76 - PBSearch.Width - 5
        PBSearch.Image = My.Resources._84x29Search
        AddHandler PBSearch.Click, AddressOf Me.PBSearch_Click
        If GetReg("Bubble", "True") = "True" Then TTip.SetToolTip(PBSearch, "Find the exercises based upon the selected criteria")
        paneTP.Controls.Add(PBSearch)

        'Clear
        PBClear = New Button
        PBClear.Name = "PBClear"
        PBClear.AccessibleDescription = "Clear"
        PBClear.ImageAlign = ContentAlignment.MiddleCenter
        PBClear.FlatStyle = FlatStyle.Flat
        PBClear.FlatAppearance.BorderSize = 0
        PBClear.Width = 76
        PBClear.Height = 31
        PBClear.Top = PBSearch.Top
        PBClear.Left = PBSearch.Left + PBSearch.Width + 5
        PBClear.Image = My.Resources._74x29Clear
        AddHandler PBClear.Click, AddressOf Me.PBClear_Click
        If GetReg("Bubble", "True") = "True" Then TTip.SetToolTip(PBClear, "Clears the Found List and all Search Criteria")
        paneTP.Controls.Add(PBClear)

        'Next Button
        PBNext = New Button
        PBNext.AccessibleDescription = "Next"
        PBNext.Name = "PBNext"
        PBNext.FlatStyle = FlatStyle.Flat
        PBNext.FlatAppearance.BorderSize = 0
        PBNext.Width = 71
        PBNext.Height = 31
        PBNext.Top = BTop + 40
        PBNext.ImageAlign = ContentAlignment.MiddleCenter
        PBNext.Image = My.Resources._69x29Next
        ' Paging stays disabled until results exist; Clear disables both buttons again.
        PBNext.Enabled = False
        AddHandler PBNext.Click, AddressOf Me.PBNext_Click
        If GetReg("Bubble", "True") = "True" Then TTip.SetToolTip(PBNext, "Gets the next group of found exercises")
        TP.Controls.Add(PBNext)

        'Previous Button
        PBPrev = New Button
        PBPrev.AccessibleDescription = "Previous"
        PBPrev.Name = "PBPrev"
        PBPrev.FlatStyle = FlatStyle.Flat
        PBPrev.FlatAppearance.BorderSize = 0
        PBPrev.Width = 71
        PBPrev.Height = 31
        PBPrev.Top = BTop + 40
        PBPrev.Left = PBView.Left
        ' PBNext's left can only be set once PBPrev is placed: Previous is 71 wide, plus a 5 px
        ' gap.
        PBNext.Left = PBPrev.Left + PBPrev.Width + 5
        PBPrev.ImageAlign = ContentAlignment.MiddleCenter
        PBPrev.Image = My.Resources._69x29Back
        PBPrev.Enabled = False
        AddHandler PBPrev.Click, AddressOf Me.PBPrev_Click
        If GetReg("Bubble", "True") = "True" Then TTip.SetToolTip(PBPrev, "Gets the previous group of found exercises")
        TP.Controls.Add(PBPrev)

    End Sub
    ''' <summary>
    ''' LB and TR fill the same rectangle, and TR starts hidden, so the list and protocol views swap
    ''' by visibility alone.
    ''' </summary>
    Private Sub AddList()
        'ListBox
        LB = New ListBox
        LB.Name = "LBSearch"
        LB.Left = 1
        LB.IntegralHeight = False
        LB.BackColor = Color.White
        LB.Width = CInt(TP.Width * 0.67)
        LB.ForeColor = Color.Black
        LB.Top = 100
        ' The top is fixed at 100 and the list stretches to 2 px above TP's bottom edge.
        LB.Height = (TP.Height) - LB.Top - 2
        LB.ContextMenu = Menu
        LB.Tag = "LBSearch"
        AddHandler LB.SelectedIndexChanged, AddressOf Me.LB_SelectedIndexChanged
        If GetReg("Bubble", "True") = "True" Then TTip.SetToolTip(LB, "Double clicking or using the space bar will move the exercise to the Print List. Using the arrow keys on the keyboard allows quick movement through the exercises")
        AddHandler LB.DoubleClick, AddressOf Me.LB_DoubleClick
        AddHandler LB.KeyDown, AddressOf Me.LB_KeyDown
        AddHandler LB.MouseDown, AddressOf Me.LB_MouseDown
        AddHandler LB.GiveFeedback, AddressOf Me.LB_GiveFeedback
        TP.Controls.Add(LB)

        TR = New TreeView
        TR.Name = "TRProtocol"
        TR.Top = LB.Top
        TR.Left = LB.Left
        TR.Width = LB.Width
        TR.Height = LB.Height
        TR.BackColor = Color.White
        TR.Tag = "TRProtocol"
        TR.Visible = False
        TR.ContextMenu = Menu
        TR.ForeColor = Color.Black
        AddHandler TR.AfterSelect, AddressOf Me.TR_AfterSelect
        AddHandler TR.DoubleClick, AddressOf Me.TR_DoubleClick
        AddHandler TR.KeyDown, AddressOf Me.TR_KeyDown
        AddHandler TR.ItemDrag, AddressOf Me.TR_ItemDrag
        AddHandler TR.GiveFeedback, AddressOf Me.TR_GiveFeedback
        If GetReg("Bubble", "True") = "True" Then TTip.SetToolTip(TR, "Select the protocol by double clicking on it or expand the protocol by clicking on the plus. Individual exercises may be choosen by double clicking on the exercise")
        TP.Controls.Add(TR)

    End Sub
    ''' <summary>
    ''' One ContextMenu is shared by LB, TR, IM and ImList. Those controls get it only if this
    ''' method has already run, because they copy the Menu field when they are created.
    ''' </summary>
    Private Sub AddMenu()
        Menu = New ContextMenu

        AddHandler Menu.Popup, AddressOf Me.MMSelect_Popup

        ABBookmark = New MenuItem("Bookmark")
        AddHandler ABBookmark.Click, AddressOf Me.ABBookmark_Click
        Menu.MenuItems.Add(ABBookmark)
        ABFavorite = New MenuItem("Remove From Favorites")
        AddHandler ABFavorite.Click, AddressOf Me.ABFavorite_Click
        Menu.MenuItems.Add(ABFavorite)
        ABView = New MenuItem("View/Edit")
        AddHandler ABView.Click, AddressOf Me.ABViewEdit_Click
        Menu.MenuItems.Add(ABView)
        ABColor = New MenuItem("View Color Pictures")
        AddHandler ABColor.Click, AddressOf Me.ABColor_Click
        Menu.MenuItems.Add(ABColor)

    End Sub
    ''' <summary>
    ''' Creates the picture viewer, its corner button, the thumbnail list and the picture holder.
    ''' Every size here comes from controls made by AddButtons and AddList.
    ''' </summary>
    Private Sub AddPic()
        Dim TWidth As Integer
        Dim TTop As Integer
        Dim THeight As Integer
        Dim TLeft As Integer

        IM = New RasterImageViewer
        ' The viewer spans from 5 px right of the list to Clear's right edge.
        TWidth = (PBClear.Left + PBClear.Width) - (LB.Left + LB.Width + 5)
        ' The height runs from TP's height less the bottom of the Search row plus a 5 px gap.
        THeight = TP.Height - (PBSearch.Top + PBSearch.Height + 5)
        TTop = LB.Top
        TLeft = LB.Left + LB.Width + 5

        IM.Tag = "ImView"
        IM.Visible = False
        IM.Top = TTop
        IM.Left = TLeft
        IM.Width = TWidth
        IM.Height = THeight
        IM.ContextMenu = Menu
        IM.SizeMode = RasterPaintSizeMode.FitAlways
        AddHandler IM.MouseDown, AddressOf Me.Im_MouseDown
        AddHandler IM.DoubleClick, AddressOf Me.IM_DoubleClick
        TP.Controls.Add(IM)

        PBIM = New Button
        With PBIM
            .Name = "PBIM"
            .FlatStyle = FlatStyle.Flat
            .FlatAppearance.BorderSize = 0
            .Width = 22
            .Height = 22
            ' PBIM is a child of IM, so these coordinates are inside the viewer. The 22 px button
            ' sits 5 px in from the bottom-right corner.
            .Left = IM.Width - 27
            .Top = IM.Height - 27
            .Image = My.Resources._20x20Picture
            .ImageAlign = ContentAlignment.MiddleCenter
            .Visible = False
        End With
        AddHandler PBIM.Click, AddressOf Me.PBPic_Click
        IM.Controls.Add(PBIM)

        ' Thumbnails are 57x57 with 2 px spacing and no captions. The list sits over the list/tree
        ' area, 5 px narrower than TR.
        ImList = New RasterImageList

        'ListImagine
        ImList.Tag = "ImList"
        ImList.Name = "ImList"
        ImList.Visible = False
        ImList.ForeColor = Color.Black
        ImList.Top = TTop
        ImList.Left = 1
        ImList.ItemImageSize = New System.Drawing.Size(57, 57)
        ImList.ItemSize = New System.Drawing.Size(57, 57)
        ImList.Width = TR.Width - 5
        ImList.Height = TP.Height - ImList.Top - 5
        ImList.ItemSpacingSize = New System.Drawing.Size(2, 2)
        ImList.SelectionMode = RasterImageListSelectionMode.Single
        ' Selected colors are copied from the normal item colors, so a selection draws no
        ' highlight.
        ImList.ItemSelectedBackColor = ImList.ItemBackColor
        ImList.ItemSelectedForeColor = ImList.ItemForeColor
        ImList.ShowItemText = False
        ImList.ContextMenu = Menu
        AddHandler ImList.DoubleClick, AddressOf Me.ImList_DoubleClick
        TP.Controls.Add(ImList)

        'Picture holder (Picture have to be in here in order to scroll.
        PHolder = New GroupBox
        PHolder.Tag = "PicHolder"
        PHolder.Top = IM.Top
        PHolder.Left = IM.Left
        PHolder.Width = IM.Width
        PHolder.Height = IM.Height
        PHolder.Visible = True
        TP.Controls.Add(PHolder)

    End Sub
    ''' <summary>
    ''' paneSearch covers the whole of TP. The paneTP inside it starts 20 px below GListType and
    ''' takes the remaining height.
    ''' </summary>
    Private Sub AddPullDown()

        Me.paneSearch = New Infragistics.Win.Misc.UltraPanel()
        Me.paneTP = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.paneSearch.Size = TP.Size
        Me.paneSearch.ClientArea.Controls.Add(Me.paneTP)
        AddHandler Me.paneSearch.VisibleChanged, AddressOf Me.paneSearch_VisibleChanged

        Me.paneTP.Top = GListType.Top + GListType.Height + 20
        Me.paneTP.Size = New Drawing.Size(TP.Width, TP.Height - Me.paneTP.Top)

        TP.Controls.Add(Me.paneSearch)

    End Sub
    ''' <summary>
    ''' Returns early while CmSearch is Nothing, so PBSearchCrit is read only after the search combo
    ''' exists. The image then reflects whether the search pane is showing.
    ''' </summary>
    Private Sub paneSearch_VisibleChanged(sender As Object, e As EventArgs)
        If Me.CmSearch Is Nothing Then Exit Sub
        If Me.paneSearch.Visible Then
            Me.PBSearchCrit.Image = My.Resources._160x42ClickHereForSearchResults
        Else
            Me.PBSearchCrit.Image = My.Resources._160x42ClickHeretoSearchforFavorites
        End If
    End Sub
    ''' <summary>
    ''' The first branch runs in list mode or when CmSearch has a selection past index 0. It shows
    ''' the list and viewer only for index 0 in list mode, and always hides paging. Otherwise the
    ''' list and viewer are hidden and paging is shown. ClearFlag takes priority over SearchFlag.
    ''' </summary>
    Sub ChangeSearchType(ClearFlag As Boolean, SearchFlag As Boolean) Implements ITab.ChangeSearchType
        'Clears the search entires and the found list when the search type is changed.

        If onLoad Then Exit Sub

        ' Or does not short-circuit, so CmSearch is read even when SearchType is "L"; it must
        ' already exist.
        If SearchType = "L" Or CmSearch.SelectedIndex > 0 Then
            If CmSearch.SelectedIndex = 0 Then
                LB.Visible = True
                IM.Visible = True
                PHolder.Visible = True
            End If
            PBNext.Visible = False
            PBPrev.Visible = False
        Else
            LB.Visible = False
            IM.Visible = False
            PBIM.Visible = False
            PHolder.Visible = False
            PBNext.Visible = True
            PBPrev.Visible = True
        End If

        If ClearFlag Then
            Clear()
        ElseIf SearchFlag Then
            Search(True)
        End If

    End Sub
    ''' <summary>
    ''' Resets the criteria and every result view. It either unchecks GEd's editors or asks
    ''' CSearchGroups to clear, depending on which one is showing.
    ''' </summary>
    Sub Clear() Implements ITab.Clear
        'Clears the found list and clears the criteria.

        Dim IMTemp As RasterImageViewer
        Dim LTemp As Label
        Dim PBTemp As Button
        Dim ICTemp As Infragistics.Win.UltraWinEditors.UltraCheckEditor

        If GEd.Visible Then
            ' Each control in GEd is cast to UltraCheckEditor, so GEd must hold only check editors
            ' or the loop throws.
            For Each ICTemp In GEd.Controls
                ICTemp.Checked = False
            Next ICTemp
        Else
            CSearchGroups.ClearCriteria()
        End If

        IM.Visible = False
        PBIM.Visible = False
        ImList.Visible = False
        ' PHolder comes back only when the list view is active.
        If LB.Visible Then PHolder.Visible = True
        LCount.Text = ""
        LB.Items.Clear()
        PBNext.Enabled = False
        PBPrev.Enabled = False
        PicCount = 0
        ' The dynamic picture viewers, labels and buttons are hidden, not removed, so the ImPic,
        ' LPic and PBPic collections keep them.
        For Each IMTemp In ImPic
            IMTemp.Visible = False
        Next IMTemp
        For Each LTemp In LPic
            LTemp.Visible = False
        Next LTemp
        For Each PBTemp In PBPic
            PBTemp.Visible = False
        Next PBTemp
        For Each PBTemp In PBPic
            PBTemp.Visible = False
        Next PBTemp

        TP.Refresh()
        ' Dropping DsExercises means later paging or viewing has no result set until a new search.
        DsExercises = Nothing
        UndoFlag = True
        ' The menu is refreshed only when this tab is the selected one. TBMain is checked when it
        ' is visible, otherwise TBMain2.
        If FBase.TBMain.Visible Then
            If FBase.TBMain.SelectedTab.TabPage.Name = TP.Name Then
                RefreshMenu()
            End If
        ElseIf FBase.TBMain2.SelectedTab.TabPage.Name = TP.Name Then
            RefreshMenu()
        End If
        ' When the search pane is hidden, the PBSearchCrit click handler is called directly with
        ' Nothing as its event arguments.
        If Not Me.paneSearch.Visible Then Me.PBSearchCrit_Click(Me, Nothing)

    End Sub
    ''' <summary>
    ''' PBSearch is returned for use with Form Key Preview.
    ''' </summary>
    Function GetAcceptButton() As Button Implements ITab.GetAcceptButton
        'Used with Form Key Preview.

        GetAcceptButton = PBSearch

    End Function
    Sub LBFocus() Implements ITab.LBFocus
        'Gives the indicated list box the focus.

        LB.Focus()

    End Sub
    Sub MenuChange() Implements ITab.MenuChange
        'Changes the search type from the menu.

        Dim ChangeFlag As Boolean

        ' ChangeFlag stays True only while every setting matches its current value. Any difference
        ' sets it False, and only then is the view updated. For example, checking ABSearchList1
        ' while SearchType is "L" sets "N", selects index 1 of RBListType and clears ChangeFlag.
        ChangeFlag = True

        ' Without a parent FBase, the tab falls back to list view, alphabetical names and no color
        ' pictures, and nothing is saved.
        If ParentFBase = False Then
            SearchType = "L"
            NameType = "A"
            colorPics = False
            ChangeSearchType(False, False)
        Else
            'Handles color pictures.
            If FBase.ABColor.Checked Then
                If Not colorPics Then ChangeFlag = False
                colorPics = True
            Else
                If colorPics Then ChangeFlag = False
                colorPics = False
            End If

            'Handles list change.
            If FBase.ABSearchList0.Checked Then
                'List  Options
                If SearchType <> "L" Then ChangeFlag = False
                SearchType = "L"
                RBListType.CheckedIndex = 0
            ElseIf FBase.ABSearchList1.Checked Then
                'Picture Options
                If SearchType <> "N" Then ChangeFlag = False
                SearchType = "N"
                RBListType.CheckedIndex = 1
            Else
                'Protocol
                If SearchType <> "P" Then ChangeFlag = False
                SearchType = "P"
                RBListType.CheckedIndex = 2
            End If

            'Handles name
            If FBase._ABSearchName_0.Checked Then
                'Name Alphbabetical
                If NameType <> "A" Then ChangeFlag = False
                NameType = "A"
                RBNameType.CheckedIndex = 0
            Else
                'Name by catergory
                If NameType <> "C" Then ChangeFlag = False
                NameType = "C"
                RBNameType.CheckedIndex = 1
            End If

            Dim Qr As String
            ' The tab's row, TabId -17, holds separate default columns for TBMain2 and for the
            ' other tab control. The columns follow whichever one hosts this tab.
            If TB.TabControl.Name = "TBMain2" Then
                Qr = "Update Tabs Set DefaultSearchType2 = '" & SearchType & "', DefaultNameType2 = '"
                Qr &= NameType & "' where TabId = -17"
            Else
                Qr = "Update Tabs Set DefaultSearchType = '" & SearchType & "', DefaultNameType = '"
                Qr &= NameType & "' where TabId = -17"
            End If
            DC.Execute(Qr)

            ' If criteria exist but nothing has been found yet, the view only switches. This
            ' covers an empty visible list, or PicCount 0 in picture mode. With results showing,
            ' the search reruns in the new layout; with no criteria, everything is cleared.
            If Not ChangeFlag Then
                'Determines what to do with menu change.
                If CSearchGroups.HasOneFlag And (LB.Items.Count = 0 And LB.Visible) Then
                    ChangeSearchType(False, False)
                ElseIf CSearchGroups.HasOneFlag And (PicCount = 0 And Not LB.Visible) Then
                    ChangeSearchType(False, False)
                ElseIf CSearchGroups.HasOneFlag Then
                    ChangeSearchType(False, True)
                Else
                    ChangeSearchType(True, False)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' S must be non-empty. A number such as "42" is passed on as 42. Text starting with "P" or
    ''' containing "|" goes to MoveProtocolRow. Anything else has its first character dropped, so
    ''' "E15" becomes 15, and a non-numeric remainder makes CInt throw.
    ''' </summary>
    Sub MoveSearchRow(ByVal S As String, Optional ByVal Location As Short = -1) Implements ITab.MoveSearchRow
        'Moves a line to the exercise grid from one of the picture or list searches.

        If Exercises.ExerciseCount >= 75 Then
            ' The 75-exercise cap is checked before S is parsed, so nothing is moved once the
            ' program is full.
            MsgBox("Unable to add more than 75 exercises to an exercise program.", , Security.Title)
            Exit Sub
        End If

        If IsNumeric(S) Then
            MoveSearchRow(CInt(S), Location)
        ElseIf S.Substring(0, 1) = "P" Then
            MoveProtocolRow(S, Location)
        ElseIf S.Contains("|") Then
            MoveProtocolRow(S, Location)
        Else
            MoveSearchRow(CInt(S.Substring(1, Len(S) - 1)), Location)
        End If

    End Sub
End Class
