' Builds the find tab's result controls at run time and keeps their visibility and the main menu's
' search options in step with the tab's search state. AddLB creates the found list, the protocol
' tree and their heading. AddPic then sizes the picture area from those controls, so it must run
' after AddLB. SearchType ("L", "N" or "P"), NameType ("A" or "C") and RBFindType's checked index
' are read by RefreshMenu and ChangeSearchType and set by MenuChange, so the menu and the tab can
' update each other. Clear empties the results, and MoveSearchRow decides from the shape of its
' string whether to move an exercise or a protocol.
Option Strict Off
Option Explicit On
Imports Leadtools
Imports Leadtools.WinForms
Imports Leadtools.Codecs
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTabControl
Partial Public Class CTabFind
    Implements ITab

    ''' <summary>
    ''' Places the list to the right of GFindType and 15 px below PBSearch, then stretches it to
    ''' TP's right and bottom edges. TR and LFound are positioned from LB's final bounds, so LB must
    ''' be sized first.
    ''' </summary>
    Private Sub AddLB(ByVal TabId As Short)
        LB = New System.Windows.Forms.ListBox
        LB.BackColor = Drawing.Color.White
        LB.Left = GFindType.Left + GFindType.Width + 5
        LB.Top = PBSearch.Top + PBSearch.Height + 15
        ' For example, with TP.Width 600 and LB.Left 200 the width is 398, which leaves a 2 px gap
        ' on the right.
        LB.Width = TP.Width - LB.Left - 2
        LB.Height = TP.Height - LB.Top - 1
        LB.Name = "LBSearch"
        LB.Tag = "LBSearch"
        LB.ForeColor = Drawing.Color.Black
        LB.ContextMenu = Menu
        AddHandler LB.SelectedIndexChanged, AddressOf LB_SelectedIndexChanged
        AddHandler LB.DoubleClick, AddressOf LB_DoubleClick
        AddHandler LB.KeyDown, AddressOf LB_KeyDown
        AddHandler LB.MouseDown, AddressOf LB_MouseDown
        AddHandler LB.GiveFeedback, AddressOf LB_GiveFeedback
        'Tool Tips for List display
        If GetReg("Bubble", "True") = "True" Then
            ' The tip is attached only when the stored Bubble setting equals "True"; the tree's
            ' tip below uses the same test.
            TTip.SetToolTip(LB, "Double clicking or using the space bar will move the exercise " & "to the Print List. Using the arrow keys on the keyboard allows quick movement " & "through" & " the exercises")
        End If
        TP.Controls.Add(LB)
        ' The tree takes exactly the list's bounds and starts hidden, so both controls share one
        ' spot on the tab.
        TR = New System.Windows.Forms.TreeView
        ' TabId makes each tab's tree name unique, while the Tag stays the same for all of them.
        TR.Name = "TRProtocol" & CStr(TabId)
        TR.Top = LB.Top
        TR.Left = LB.Left
        TR.Width = LB.Width
        TR.Height = LB.Height
        TR.BackColor = Drawing.Color.White
        TR.Tag = "TRProtocol"
        TR.Visible = False
        TR.ContextMenu = Menu
        TR.ForeColor = Drawing.Color.Black
        AddHandler TR.AfterSelect, AddressOf TR_AfterSelect
        AddHandler TR.DoubleClick, AddressOf TR_DoubleClick
        AddHandler TR.KeyDown, AddressOf TR_KeyDown
        AddHandler TR.ItemDrag, AddressOf TR_ItemDrag
        AddHandler TR.GiveFeedback, AddressOf TR_GiveFeedback

        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(TR, "Select the protocol by double clicking on it or expand the protocol " & "by" & " clicking on the plus. Individual exercises may be choosen by double clicking on the " & "exercise")
        End If

        TP.Controls.Add(TR)

        LFound = New System.Windows.Forms.Label
        LFound.Text = "Found List:"
        LFound.Left = LB.Left
        ' The label sits 14 px above the list and acts as its heading; Clear resets its text.
        LFound.Top = LB.Top - 14
        LFound.AutoSize = True
        LFound.ForeColor = Drawing.Color.Black
        TP.Controls.Add(LFound)
    End Sub

    ''' <summary>
    ''' Uses LB.Height and TR.Left, so AddLB must already have run. The viewer goes in the left
    ''' column under PBView, as wide as GFindType and as tall as LB.
    ''' </summary>
    Private Sub AddPic(ByVal TabId As Short)
        ' Create a new image viewer:
        IM = New Leadtools.WinForms.RasterImageViewer
        PHolder = New System.Windows.Forms.GroupBox
        Dim L, T, newlabel As Integer
        ' Set object properties:
        Dim i As Integer = GFindType.Width
        ' L holds the viewer's height, T its top, newlabel its left edge and i its width.
        L = LB.Height
        T = PBView.Top + PBView.Height + 15
        newlabel = GFindType.Left

        IM.Tag = "ImView"
        IM.Top = T
        IM.Left = newlabel
        IM.Width = i
        IM.Height = L
        IM.ContextMenu = Menu

        IM.SizeMode = RasterPaintSizeMode.FitAlways
        AddHandler IM.MouseDown, AddressOf Im_MouseDown
        AddHandler IM.DoubleClick, AddressOf Im_DblClick
        TP.Controls.Add(IM)
        ' Add a picture button to the viewer.
        PBIM = New System.Windows.Forms.Button
        With PBIM
            .Name = "PBIM"
            .FlatStyle = System.Windows.Forms.FlatStyle.Flat
            .FlatAppearance.BorderSize = 0
            .Width = 22
            .Height = 22
            ' Pins the 22 px button near the viewer's bottom-right corner. For example, a viewer
            ' 180 wide gives Left 153, which leaves 5 px to the edge.
            .Left = IM.Width - 27
            .Top = IM.Height - 27
            .Image = My.Resources.Resources._20x20Picture
            .ImageAlign = Drawing.ContentAlignment.MiddleCenter
            .Visible = False
        End With
        AddHandler PBIM.Click, AddressOf PBPic_Click
        IM.Controls.Add(PBIM)
        ImList = New RasterImageList
        ImList.Tag = "ImList"
        ImList.Name = "ImList"
        ImList.Visible = False
        ImList.ForeColor = Drawing.Color.Black
        ImList.Top = T
        ImList.Left = 1
        ' Thumbnails are 57x57 in a strip from x=1 to 5 px left of the tree, reaching to 5 px
        ' above TP's bottom.
        ImList.ItemImageSize = New System.Drawing.Size(57, 57)
        ImList.ItemSize = New System.Drawing.Size(57, 57)
        ImList.Width = TR.Left - 5
        ImList.Height = TP.Height - ImList.Top - 5
        ImList.ItemSpacingSize = New System.Drawing.Size(2, 2)
        ImList.SelectionMode = RasterImageListSelectionMode.Single
        ' The selected colours equal the normal ones, so a selected thumbnail is not highlighted.
        ImList.ItemSelectedBackColor = ImList.ItemBackColor
        ImList.ItemSelectedForeColor = ImList.ItemForeColor
        ImList.ShowItemText = False
        ImList.ContextMenu = Menu
        AddHandler ImList.DoubleClick, AddressOf ImList_DoubleClick
        TP.Controls.Add(ImList)
        IM.Visible = False
        ' The group box copies the viewer's bounds and is brought to front, so it shows in place
        ' of the viewer while the viewer is hidden.
        PHolder.Tag = "PicHolder"
        PHolder.Top = IM.Top
        PHolder.Left = IM.Left
        PHolder.Width = IM.Width
        PHolder.Height = IM.Height
        TP.Controls.Add(PHolder)
        PHolder.BringToFront()
    End Sub
    Public Sub ChangeSearchType(ClearFlag As Boolean, SearchFlag As Boolean) Implements ITab.ChangeSearchType

    End Sub
    ''' <summary>
    ''' List mode ("L" with find index other than 3) shows LB and the placeholder and hides paging.
    ''' Any other case hides the list and picture parts, and Next/Prev appear only for find indexes
    ''' 0 to 2. The search is rerun when EN has text, except for index 3.
    ''' </summary>
    Private Sub ChangeSearchType()
        ' VB's And does not short-circuit, so both conditions are always evaluated.
        If SearchType = "L" And Not RBFindType.CheckedIndex = 3 Then
            LB.Visible = True
            PHolder.Visible = True
            PBNext.Visible = False
            PBPrev.Visible = False
        Else
            LB.Visible = False
            IM.Visible = False
            PHolder.Visible = False
            PBIM.Visible = False
            If RBFindType.CheckedIndex < 3 Then
                PBNext.Visible = True
                PBPrev.Visible = True
            Else
                PBNext.Visible = False
                PBPrev.Visible = False
            End If
        End If
        If Len(EN.Text) > 0 And Not RBFindType.CheckedIndex = 3 Then Search()
    End Sub
    Public Sub UpdateExercises(ByRef Exers As CExercises) Implements ITab.UpdateExercises
        Exercises = Exers
    End Sub
    ''' <summary>
    ''' Does nothing unless IsFBase is set. Index 3 disables and unchecks the list options but keeps
    ''' the name options. Index 4 disables and unchecks both groups. Any other index checks one list
    ''' option from SearchType and one name option from NameType.
    ''' </summary>
    Public Sub RefreshMenu() Implements ITab.RefreshMenu
        If Not IsFBase Then Exit Sub
        FBase.ABUndo.Enabled = False
        If RBFindType.CheckedIndex = 3 Then

            FBase.ABSearchList0.Enabled = False
            FBase.ABSearchList1.Enabled = False
            FBase.ABSearchList2.Enabled = False
            FBase.ABSearchList0.Checked = False
            FBase.ABSearchList1.Checked = False
            FBase.ABSearchList2.Checked = False

            FBase._ABSearchName_0.Enabled = True
            FBase._ABSearchName_1.Enabled = True

            If NameType = "A" Then
                FBase._ABSearchName_0.Checked = True
                FBase._ABSearchName_1.Checked = False
            Else
                FBase._ABSearchName_0.Checked = False
                FBase._ABSearchName_1.Checked = True
            End If
        ElseIf RBFindType.CheckedIndex = 4 Then

            FBase.ABSearchList0.Enabled = False
            FBase.ABSearchList1.Enabled = False
            FBase.ABSearchList2.Enabled = False
            FBase.ABSearchList0.Checked = False
            FBase.ABSearchList1.Checked = False
            FBase.ABSearchList2.Checked = False

            FBase._ABSearchName_0.Enabled = False
            FBase._ABSearchName_1.Enabled = False
            FBase._ABSearchName_0.Checked = False
            FBase._ABSearchName_1.Checked = False

        Else

            FBase.ABSearchList0.Enabled = True
            FBase.ABSearchList1.Enabled = True
            FBase.ABSearchList2.Enabled = True
            ' "L" maps to item 0 and "N" to item 1; any other value, such as "P", checks item 2.
            If SearchType = "L" Then
                FBase.ABSearchList0.Checked = True
                FBase.ABSearchList1.Checked = False
                FBase.ABSearchList2.Checked = False
            ElseIf SearchType = "N" Then
                FBase.ABSearchList0.Checked = False
                FBase.ABSearchList1.Checked = True
                FBase.ABSearchList2.Checked = False
            Else
                FBase.ABSearchList0.Checked = False
                FBase.ABSearchList1.Checked = False
                FBase.ABSearchList2.Checked = True
            End If

            FBase._ABSearchName_0.Enabled = True
            FBase._ABSearchName_1.Enabled = True
            ' Only "A" checks the first name option; any other NameType checks the second.
            If NameType = "A" Then
                FBase._ABSearchName_0.Checked = True
                FBase._ABSearchName_1.Checked = False
            Else
                FBase._ABSearchName_0.Checked = False
                FBase._ABSearchName_1.Checked = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies the menu checks back into SearchType, NameType and the radio groups. If no list
    ''' option is checked, as RefreshMenu leaves it for index 3, SearchType keeps its old value.
    ''' ChangeSearchType then updates the controls and may search again.
    ''' </summary>
    Public Sub MenuChange() Implements ITab.MenuChange
        If FBase.ABSearchList0.Checked Then
            SearchType = "L"
            RBListType.CheckedIndex = 0
        ElseIf FBase.ABSearchList1.Checked Then
            SearchType = "N"
            RBListType.CheckedIndex = 1
        ElseIf FBase.ABSearchList2.Checked Then
            SearchType = "P"
            RBListType.CheckedIndex = 2
        End If
        If FBase._ABSearchName_0.Checked Then
            NameType = "A"
            RBNameType.CheckedIndex = 0
        ElseIf FBase._ABSearchName_1.Checked Then
            NameType = "C"
            RBNameType.CheckedIndex = 1
        End If
        ChangeSearchType()
    End Sub
    Public Sub Undo() Implements ITab.Undo
    End Sub

    ''' <summary>
    ''' Empties the results. EN is emptied only when ClearText is set. The placeholder is shown
    ''' again only in list mode, when LB is visible.
    ''' </summary>
    Private Sub Clear(ByVal ClearText As Boolean)
        Dim B As Leadtools.WinForms.RasterImageViewer
        Dim L As Label
        Dim B1 As System.Windows.Forms.Button
        LFound.Text = "Found List"
        If ClearText Then
            EN.Text = ""
        End If
        LB.Items.Clear()
        PBIM.Visible = False
        TR.Nodes.Clear()
        IM.Visible = False
        ImList.Visible = False
        If LB.Visible Then PHolder.Visible = True
        ' Paging buttons are disabled but not hidden; their visibility belongs to
        ' ChangeSearchType.
        PBNext.Enabled = False
        PBPrev.Enabled = False
        ' The picture, label and button controls in these collections are hidden, not removed, so
        ' they can be reused.
        For Each B In ImPic
            B.Visible = False
        Next
        For Each L In LPic
            L.Visible = False
        Next
        For Each B1 In PBPic
            B1.Visible = False
        Next
    End Sub
    ''' <summary>
    ''' The interface version always clears the search text as well.
    ''' </summary>
    Public Sub Clear() Implements ITab.Clear
        Clear(True)
    End Sub

    ''' <summary>
    ''' The 75-exercise check runs before S is parsed, so nothing is routed once ExerciseCount
    ''' reaches 75. S must not be empty: IsNumeric("") is False, and Substring(0, 1) then throws.
    ''' </summary>
    Public Sub MoveSearchRow(ByVal S As String, Optional ByVal Location As Int16 = -1) Implements ITab.MoveSearchRow
        If Exercises.ExerciseCount >= 75 Then
            MsgBox("Unable to add more than 75 exercises to an exercise program.", MsgBoxStyle.OkOnly, Security.Title)
        ElseIf IsNumeric(S) Then
            MoveSearchRow(CInt(S), Location)
        ElseIf S.Substring(0, 1) = "P" Then
            MoveProtocolRow(S, Location)
        ElseIf S.Contains("|") Then
            MoveProtocolRow(S, Location)
        Else
            ' Drops the first character and parses the rest, so "E42" moves exercise 42. A
            ' remainder that is not numeric, such as "E4x", makes CInt throw.
            MoveSearchRow(CInt(S.Substring(1, Len(S) - 1)), Location)
        End If
    End Sub
End Class
