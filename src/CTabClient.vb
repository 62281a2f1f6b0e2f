' Builds a tab that searches saved client exercise programs and lists each program, with its
' exercises, in a tree. The search covers a date range plus an optional client, staff or free-text
' filter. Search fills the tree from the History, History_Detail, Exercise, Picture and
' Standard_Text tables. Selecting a program shows its thumbnails in IMList, and selecting an
' exercise loads one picture into IM. Tree nodes, thumbnails and the viewer all carry the
' bar-separated tags described below, and every action parses them for exercise code, counter and
' history key. Double-click, Enter, Space or a drag passes a tag to MoveSearchRow, which appends
' to the shared Exercises collection and FBase.LBSelect. The constructor builds controls in a
' fixed order because each one is positioned from controls built before it.
Imports Leadtools.WinForms
Imports Leadtools
Imports System.Globalization
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors
''' <summary>
''' Client History tab, with every control built in code. The tree holds one root node per saved
''' program, whose Tag is its History_Key. Its children are tagged Exercise_Code &amp;
''' Exercise_Counter &amp; "|" &amp; picture name, or "P" &amp; Text_Counter
''' &amp; "|" for standard text. Picture list items and IM.Tag append "|" &amp; History_Key, so
''' "A12|PIC|345" means code A, counter 12, picture PIC, program 345.
''' </summary>
Public Class CTabClient
    Implements ITab

    ''' <summary>
    ''' Returns the tab page's Name, which the constructor sets to "TPClientHistory".
    ''' </summary>
    Public ReadOnly Property TPName() As String Implements ITab.TPName
        Get
            TPName = TP.Name()
        End Get
    End Property

    ''' <summary>
    ''' The page taken from the UltraTab passed to the constructor; every control is added to it,
    ''' and tree and list heights are computed from its size.
    ''' </summary>
    Private TP As UltraTabPageControl
    Private TR As UltraTree
    ''' <summary>
    ''' IM, IMList and PHolder fill the same area below the search buttons, and each shown code path
    ''' that changes them leaves one of them visible. IM shows one exercise picture, IMList shows a
    ''' program's thumbnails, and PHolder is an empty frame when there is nothing to show.
    ''' </summary>
    Private IM As RasterImageViewer
    Private IMList As RasterImageList
    Private PHolder As GroupBox
    Private L As Label
    Private G, G2 As UltraGroupBox
    Private RBSearchType As UltraOptionSet
    Private RBClientType As UltraOptionSet
    Private PBSearch, PBReprint, PBDelete, PBClear As Button
    ''' <summary>
    ''' PBActivate.Tag holds "Activate" or "Deactivate", as set by SetButtonText, and
    ''' PBActivate_Click branches on it. PBIM is placed inside IM and opens the color pictures
    ''' dialog.
    ''' </summary>
    Private PBActivate, PBIM As Button
    Private LStart As Label
    Private LEnd As Label
    Private EnStart As UltraDateTimeEditor
    Private EnEnd As UltraDateTimeEditor
    Private LClient As Label
    Private LStaff As Label
    Private LFree As Label
    Private CmClient As ComboBox
    Private CmStaff As ComboBox
    Private EnFree As TextBox
    Private NameType As String 'A for alpha, C for common name
    ''' <summary>
    ''' Recordset of matching History rows, created on the first search and reopened by each later
    ''' one.
    ''' </summary>
    Private DsReport As CADORecordset
    ''' <summary>
    ''' The program being built on the main form; MoveHistoryItem adds to it, and the 75-exercise
    ''' limit is checked against its ExerciseCount.
    ''' </summary>
    Private Exercises As CExercises
    Private TTip As ToolTip
    ''' <summary>
    ''' One context menu is shared by the tree, the viewer and the thumbnail list; MMSelect_Popup
    ''' decides which items are visible and enabled for whichever control opened it.
    ''' </summary>
    Private Menu As ContextMenu
    Private ABBookmark, ABView, ABFavorite, ABColor, ABActivate, ABReprint, ABDelete As MenuItem
    ''' <summary>
    ''' Copied from FBase.ABColor's checked state in MenuChange.
    ''' </summary>
    Private colorPics As Boolean = False

    ''' <summary>
    ''' Controls are built in dependency order. The menu must exist before the tree, viewer and list
    ''' attach it, and the dates are placed below the option groups. The combos are sized from
    ''' EnStart, and RefreshClient reads both date editors. The found label sits right of the client
    ''' combo, the tree below that label, the reprint buttons below the tree, and the picture area
    ''' below PBSearch.
    ''' </summary>
    Sub New(ByRef TB As UltraTab, ByRef Exers As CExercises)
        TP = TB.TabPage
        TB.Appearance.ForeColor = Color.White  'Set up so it works with the new tab control
        TB.ActiveAppearance.ForeColor = Color.White
        Exercises = Exers
        NameType = "A"
        TP.Name = "TPClientHistory"
        TP.Text = "Client History "
        TB.Text = TP.Text
        TTip = New ToolTip
        AddMenu()
        AddGroup()
        AddDates()
        AddDropDowns()
        AddLabel()
        AddTR()
        AddButtons()
        AddPic()
        ' Setting CheckedIndex raises ValueChanged, which runs RBSearch_CheckedChanged and touches
        ' the combos and text box, so these assignments must come after every Add call.
        RBSearchType.CheckedIndex = 0
        RBClientType.CheckedIndex = 0
    End Sub

    ''' <summary>
    ''' Builds the shared context menu. The Favorites entry is either a single item or a submenu
    ''' with one entry per practitioner, chosen from registry settings.
    ''' </summary>
    Private Sub AddMenu()
        Menu = New ContextMenu
        AddHandler Menu.Popup, AddressOf MMSelect_Popup
        ABBookmark = New MenuItem("Bookmark")
        AddHandler ABBookmark.Click, AddressOf ABBookmark_Click
        Menu.MenuItems.Add(ABBookmark)
        ' Under either of these two registry settings, Favorites is one clickable item handled by
        ' ABFavorite_Click, and no practitioner submenu is built.
        If GetReg("Kindred", "False") = "True" Then
            ABFavorite = New MenuItem("Add to Favorites", AddressOf ABFavorite_Click)
            Menu.MenuItems.Add(ABFavorite)
        ElseIf GetReg("Physio", "False") = "True" Then
            ABFavorite = New MenuItem("Add to Favorites", AddressOf ABFavorite_Click)
            Menu.MenuItems.Add(ABFavorite)
        Else
            ABFavorite = New MenuItem("Add to Favorites")
            Menu.MenuItems.Add(ABFavorite)
            ' Submenu index 0 is always "All Users". ABUser_Click finds the practitioner for the
            ' other indexes by walking DsPractitioner in the same order and with the same code
            ' filter as this loop, so the two must stay in step.
            ABFavorite.MenuItems.Add("All Users", AddressOf ABUser_Click)
            DsPractitioner.MoveFirst()
            Do Until DsPractitioner.EOF
                ' Only practitioners whose code is above 1 get a submenu entry; the rest are
                ' skipped here and when ABUser_Click counts rows.
                If DsPractitioner.Fields("Practitioner_Code").value > 1 Then
                    ABFavorite.MenuItems.Add(DsPractitioner.Fields("Practitioner_Name").value, AddressOf ABUser_Click)
                End If
                DsPractitioner.MoveNext()
            Loop
        End If
        ABColor = New MenuItem("View Color Pictures")
        AddHandler ABColor.Click, AddressOf ABColor_Click
        Menu.MenuItems.Add(ABColor)
        ABView = New MenuItem("View/Edit")
        AddHandler ABView.Click, AddressOf ABViewEdit_Click
        Menu.MenuItems.Add(ABView)
        ABReprint = New MenuItem("Reprint")
        AddHandler ABReprint.Click, AddressOf ABReprint_Click
        Menu.MenuItems.Add(ABReprint)
        ABActivate = New MenuItem("Activate")
        AddHandler ABActivate.Click, AddressOf ABActivate_Click
        Menu.MenuItems.Add(ABActivate)
        ABDelete = New MenuItem("Delete Client History")
        AddHandler ABDelete.Click, AddressOf ABDelete_Click
        Menu.MenuItems.Add(ABDelete)
    End Sub

    ''' <summary>
    ''' Builds the two option sets: the search type, indexes 0 to 3 in the order added, and the
    ''' client status filter, All, Active and Inactive. Search and RBSearch_CheckedChanged test both
    ''' by index, so item order matters.
    ''' </summary>
    Private Sub AddGroup()

        G = New UltraGroupBox
        G.Name = "GCriteria"
        G.Text = "Program Search Criteria:"
        G.Left = 1
        G.Top = 1
        G.Width = 155 : G.Height = 107
        G.ForeColor = Color.Black
        RBSearchType = New UltraOptionSet
        RBSearchType.ItemSpacingVertical = 4
        RBSearchType.Width = 145 : RBSearchType.Height = 77
        RBSearchType.Top = 20 : RBSearchType.Left = 5
        RBSearchType.BackColor = Color.FromArgb(&HE2, &HE6, &HE8)
        RBSearchType.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
        RBSearchType.UseOsThemes = Infragistics.Win.DefaultableBoolean.False
        RBSearchType.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        RBSearchType.Items.Add(New Infragistics.Win.ValueListItem("Date Range"))
        RBSearchType.Items.Add(New Infragistics.Win.ValueListItem("Date Range & Client"))
        RBSearchType.Items.Add(New Infragistics.Win.ValueListItem("Date Range & Staff"))
        RBSearchType.Items.Add(New Infragistics.Win.ValueListItem("Date Range & Free Text"))
        ' The same unchecked and checked images are passed for every state pair, so each radio
        ' glyph shows only checked or unchecked.
        RBSearchType.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(New Size(16, 16), My.Resources.RBUnchecked, _
                                                                                My.Resources.RBChecked, My.Resources.RBUnchecked, _
                                                                                My.Resources.RBChecked, My.Resources.RBUnchecked, _
                                                                                My.Resources.RBChecked, My.Resources.RBUnchecked, My.Resources.RBChecked, _
                                                                                My.Resources.RBUnchecked, My.Resources.RBChecked)
        AddHandler RBSearchType.ValueChanged, AddressOf RBSearch_CheckedChanged
        G.Controls.Add(RBSearchType)
        TP.Controls.Add(G)

        G2 = New UltraGroupBox
        G2.Name = "GStatus"
        G2.Text = "Client Status:"
        ' G2 sits 5 px right of G. AddDates uses G2's right edge to size the date editors, so this
        ' group must be built first.
        G2.Left = G.Left + G.Width + 5
        G2.Top = 1
        G2.Width = 90 : G2.Height = 85
        G2.ForeColor = Color.Black
        RBClientType = New UltraOptionSet
        RBClientType.ItemSpacingVertical = 4
        RBClientType.Width = 75 : RBClientType.Height = 60
        RBClientType.Top = 20 : RBClientType.Left = 5
        RBClientType.BackColor = Color.FromArgb(&HE2, &HE6, &HE8)
        RBClientType.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
        RBClientType.UseOsThemes = Infragistics.Win.DefaultableBoolean.False
        RBClientType.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        RBClientType.Items.Add(New Infragistics.Win.ValueListItem("All"))
        RBClientType.Items.Add(New Infragistics.Win.ValueListItem("Active"))
        RBClientType.Items.Add(New Infragistics.Win.ValueListItem("Inactive"))
        RBClientType.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(New Size(16, 16), My.Resources.RBUnchecked, _
                                                                                My.Resources.RBChecked, My.Resources.RBUnchecked, _
                                                                                My.Resources.RBChecked, My.Resources.RBUnchecked, _
                                                                                My.Resources.RBChecked, My.Resources.RBUnchecked, My.Resources.RBChecked, _
                                                                                My.Resources.RBUnchecked, My.Resources.RBChecked)
        ' The status option set shares the search-type handler. Changing status only re-applies
        ' the current search-type layout; it does not run a search.
        AddHandler RBClientType.ValueChanged, AddressOf RBSearch_CheckedChanged
        G2.Controls.Add(RBClientType)
        TP.Controls.Add(G2)
    End Sub

    ''' <summary>
    ''' Builds the start and end date rows below the criteria group. Their values bound every search
    ''' and the client list.
    ''' </summary>
    Private Sub AddDates()
        LStart = New Label
        LStart.Name = "LStart"
        LStart.Text = "Start Date:"
        LStart.TextAlign = ContentAlignment.MiddleRight
        LStart.Top = G.Top + G.Height + 4 : LStart.Left = 1
        LStart.Width = 70 : LStart.Height = 17
        LStart.ForeColor = Color.Black
        TP.Controls.Add(LStart)
        EnStart = New UltraDateTimeEditor()
        EnStart.Name = "EnStart"
        ' The start date defaults to seven days before now, so the first search covers the last
        ' week.
        EnStart.Value = DateAdd(DateInterval.Day, -7, Now)
        EnStart.Top = LStart.Top : EnStart.Left = LStart.Left + LStart.Width + 1
        ' Makes the editor end at G2's right edge. Example: G2.Left = 1 + 155 + 5 = 161 and its
        ' right edge is 251; EnStart.Left = 1 + 70 + 1 = 72, so the width is 179. The combos and
        ' free-text box reuse this width.
        EnStart.Width = G2.Left + G2.Width - EnStart.Left : EnStart.Height = 17
        ' Both date handlers refresh the client combo only when the Client search type is active,
        ' so its names stay limited to the current range.
        AddHandler EnStart.ValueChanged, AddressOf EnStart_ValueChanged
        TP.Controls.Add(EnStart)


        LEnd = New Label
        LEnd.Name = "LEnd"
        LEnd.Text = "End Date:"
        LEnd.TextAlign = ContentAlignment.MiddleRight
        LEnd.Top = LStart.Top + LStart.Height + 4 : LEnd.Left = 1
        LEnd.Width = LStart.Width : LEnd.Height = 17
        LEnd.ForeColor = Color.Black
        TP.Controls.Add(LEnd)
        EnEnd = New UltraDateTimeEditor()
        EnEnd.Name = "EnEnd"
        EnEnd.Top = LEnd.Top : EnEnd.Left = LEnd.Left + LEnd.Width + 1
        EnEnd.Width = EnStart.Width : EnEnd.Height = 17
        AddHandler EnEnd.ValueChanged, AddressOf EnEnd_ValueChanged
        TP.Controls.Add(EnEnd)


    End Sub

    ''' <summary>
    ''' Builds the client and staff combos and the free-text box. Their labels start disabled or
    ''' hidden until RBSearch_CheckedChanged enables the one the search type needs.
    ''' </summary>
    Private Sub AddDropDowns()
        Dim DsTemp As New CADORecordset


        LClient = New Label
        LClient.Name = "LClient"
        LClient.Text = "Client Name:"
        LClient.TextAlign = ContentAlignment.MiddleRight
        LClient.Top = LEnd.Top + LEnd.Height + 4 : LClient.Left = 1
        LClient.Width = LStart.Width : LClient.Height = 17
        LClient.Enabled = False
        TP.Controls.Add(LClient)
        CmClient = New ComboBox()
        CmClient.Name = "CmClient"
        CmClient.Top = LClient.Top : CmClient.Left = LClient.Left + LClient.Width + 1
        CmClient.Width = EnStart.Width : CmClient.Height = 17
        ' SuggestAppend against the list items lets the user type part of a name and complete it
        ' from the names loaded by RefreshClient or RefreshStaff.
        CmClient.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        CmClient.AutoCompleteSource = AutoCompleteSource.ListItems
        CmClient.Enabled = False
        TP.Controls.Add(CmClient)


        LStaff = New Label
        LStaff.Name = "LStaff"
        LStaff.Text = "Staff Name:"
        LStaff.TextAlign = ContentAlignment.MiddleRight
        LStaff.Top = LClient.Top + LClient.Height + 4 : LStaff.Left = 1
        LStaff.Width = LStart.Width : LStaff.Height = 17
        LStaff.Enabled = False
        LStaff.ForeColor = Color.Black
        TP.Controls.Add(LStaff)
        CmStaff = New ComboBox()
        CmStaff.Name = "CmStaff"
        CmStaff.Top = LStaff.Top : CmStaff.Left = LStaff.Left + LStaff.Width + 1
        CmStaff.Width = EnStart.Width : CmStaff.Height = 17
        CmStaff.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        CmStaff.AutoCompleteSource = AutoCompleteSource.ListItems
        CmStaff.Enabled = False
        ' Both lists are filled here so they are ready before the first switch of search type.
        ' RefreshClient reads EnStart and EnEnd, which AddDates has already created.
        RefreshStaff()
        RefreshClient()
        TP.Controls.Add(CmStaff)


        LFree = New Label
        LFree.Name = "LFree"
        LFree.Text = "Free Text:"
        LFree.TextAlign = ContentAlignment.MiddleRight
        ' The free-text row shares the client row's position; RBSearch_CheckedChanged shows either
        ' the free-text pair or the client and staff pairs, never both.
        LFree.Top = LClient.Top : LFree.Left = 1
        LFree.Width = LStart.Width : LFree.Height = 17
        LFree.Visible = False
        LFree.ForeColor = Color.Black
        TP.Controls.Add(LFree)
        EnFree = New TextBox()
        EnFree.Name = "EnFree"
        EnFree.Top = LFree.Top : EnFree.Left = LFree.Left + LFree.Width + 1
        EnFree.Width = EnStart.Width : EnFree.Height = 17
        EnFree.Visible = False
        TP.Controls.Add(EnFree)
    End Sub

    ''' <summary>
    ''' Builds the search and clear buttons under the staff combo and the reprint, activate and
    ''' delete buttons under the tree. Resize later centres the lower three.
    ''' </summary>
    Private Sub AddButtons()
        PBSearch = New Button
        PBSearch.AccessibleDescription = "Search"
        PBSearch.FlatAppearance.BorderSize = 0
        PBSearch.Name = "PBSearch"
        PBSearch.ImageAlign = ContentAlignment.MiddleCenter
        PBSearch.FlatStyle = FlatStyle.Flat
        PBSearch.Width = 86 : PBSearch.Height = 31
        PBSearch.Left = 45 : PBSearch.Top = CmStaff.Top + CmStaff.Height + 5
        PBSearch.Image = My.Resources._84x29Search
        AddHandler PBSearch.Click, AddressOf PBSearch_Click
        ' Tooltips are added only when the registry value "Bubble" reads "True"; a missing value
        ' counts as "True" through the default.
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(PBSearch, "Find the client history based upon the selected criteria")
        End If
        TP.Controls.Add(PBSearch)

        PBClear = New Button
        PBClear.Name = "PBClear"
        PBClear.AccessibleDescription = "Clear"
        PBClear.ImageAlign = ContentAlignment.MiddleCenter
        PBClear.FlatStyle = FlatStyle.Flat
        PBClear.FlatAppearance.BorderSize = 0
        PBClear.Width = 76 : PBClear.Height = 31
        PBClear.Left = PBSearch.Left + PBSearch.Width + 5
        PBClear.Top = PBSearch.Top
        PBClear.Image = My.Resources._74x29Clear
        AddHandler PBClear.Click, AddressOf PBClear_Click
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(PBClear, "Clear the client history information")
        End If
        TP.Controls.Add(PBClear)


        PBReprint = New Button
        PBReprint.AccessibleDescription = "Reprint"
        PBReprint.FlatAppearance.BorderSize = 0
        PBReprint.FlatStyle = FlatStyle.Flat
        PBReprint.Name = "PBRePrint"
        PBReprint.ImageAlign = ContentAlignment.MiddleCenter
        PBReprint.Width = 101 : PBReprint.Height = 31
        ' Positioned from TR, so AddTR must have run; these starting positions hold until Resize
        ' recentres the row.
        PBReprint.Left = TR.Left + 40
        PBReprint.Top = TR.Top + TR.Height + 5
        PBReprint.Image = My.Resources._99x29Reprint
        AddHandler PBReprint.Click, AddressOf PBReprint_Click
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(PBReprint, "Re-print the client exercise program")
        End If
        TP.Controls.Add(PBReprint)

        PBActivate = New Button
        PBActivate.AccessibleDescription = "Activate"
        PBActivate.Name = "PBActivate"
        PBActivate.FlatAppearance.BorderSize = 0
        PBActivate.FlatStyle = FlatStyle.Flat
        PBActivate.ImageAlign = ContentAlignment.MiddleCenter
        PBActivate.Image = My.Resources._89x29Activate
        PBActivate.Width = 91 : PBActivate.Height = 31
        PBActivate.Left = PBReprint.Left + PBReprint.Width + 5
        PBActivate.Top = PBReprint.Top
        ' Starts disabled; TR_AfterSelect enables it only when a program (root) node is selected.
        PBActivate.Enabled = False
        AddHandler PBActivate.Click, AddressOf PBActivate_Click
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(PBActivate, "Activate/De-Activate the selected client")
        End If
        TP.Controls.Add(PBActivate)

        PBDelete = New Button
        PBDelete.AccessibleDescription = "Delete"
        PBDelete.FlatAppearance.BorderSize = 0
        PBDelete.FlatStyle = FlatStyle.Flat
        PBDelete.Name = "PBDelete"
        PBDelete.ImageAlign = ContentAlignment.MiddleCenter
        PBDelete.Width = 91 : PBDelete.Height = 31
        PBDelete.Left = PBActivate.Left + PBActivate.Width + 5
        PBDelete.Top = PBReprint.Top
        PBDelete.Image = My.Resources._89x29Delete
        AddHandler PBDelete.Click, AddressOf PBDelete_Click
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(PBDelete, "Delete the client history")
        End If
        TP.Controls.Add(PBDelete)
    End Sub

    ''' <summary>
    ''' The found-list label starts 3 px right of the client combo and spans the rest of the tab
    ''' page. The tree copies its left edge and width.
    ''' </summary>
    Private Sub AddLabel()
        L = New Label
        L.Name = "LFound"
        L.Left = CmClient.Left + CmClient.Width + 3
        L.Top = 2
        L.Width = TP.Width - L.Left - 3 : L.Height = 17
        L.Tag = "LFound"
        L.Text = "Found List:"
        L.Visible = True
        L.ForeColor = Color.Black
        TP.Controls.Add(L)
    End Sub

    ''' <summary>
    ''' Builds the results tree with two column sets: three columns for program rows and one column
    ''' for exercise rows.
    ''' </summary>
    Private Sub AddTR()
        TR = New UltraTree
        TR.Name = "TRClient"
        TR.Top = L.Top + L.Height + 1
        TR.Left = L.Left
        TR.Appearance.BackColor = Color.White
        TR.Height = TP.Height - TR.Top - 50 : TR.Width = L.Width
        TR.Tag = "TRProtocol"
        TR.ViewStyle = Infragistics.Win.UltraWinTree.ViewStyle.FreeForm
        ' Right-clicking the tree opens the shared menu; which items it shows depends on the
        ' selected node, as decided in MMSelect_Popup.
        TR.ContextMenu = Menu
        AddHandler TR.AfterSelect, AddressOf TR_AfterSelect
        AddHandler TR.DoubleClick, AddressOf TR_DoubleClick
        AddHandler TR.KeyDown, AddressOf TR_KeyDown
        ' Dragging a selected node sends its tag as text with a Copy effect, and GiveFeedback
        ' swaps the cursor for PicCursor during the drag.
        AddHandler TR.SelectionDragStart, AddressOf TR_SelectionDragStart
        AddHandler TR.GiveFeedback, AddressOf TR_GiveFeedback
        TP.Controls.Add(TR)
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(TR, "Select the client program by double clicking on it or expand the client " & _
                            "program by clicking on the plus. Individual exercises may be choosen by double clicking on the exercise")
        End If

        ' The initial label widths are fractions of 95% of the tree width. Example: a 400 px tree
        ' gives 380, so 171, 76 and 95 px. ResizeNodes later replaces these with a 50/20/30 split.
        Dim col1 As New Infragistics.Win.UltraWinTree.UltraTreeNodeColumn
        col1.Key = "Client Name"
        col1.DataType = GetType(String)
        col1.LayoutInfo.PreferredLabelSize = New System.Drawing.Size(CInt(TR.Width * 0.95 * 0.45), 0)
        Dim col2 As New Infragistics.Win.UltraWinTree.UltraTreeNodeColumn
        col2.Key = "Issued Date"
        col2.DataType = GetType(Date)
        col2.Format = "d"
        col2.CellAppearance.TextHAlign = Infragistics.Win.HAlign.Center
        col2.LayoutInfo.PreferredLabelSize = New System.Drawing.Size(CInt(TR.Width * 0.95 * 0.2), 0)
        Dim col3 As New Infragistics.Win.UltraWinTree.UltraTreeNodeColumn
        col3.Key = "Issued By"
        col3.DataType = GetType(String)
        col3.LayoutInfo.PreferredLabelSize = New System.Drawing.Size(CInt(TR.Width * 0.95 * 0.25), 0)
        Dim colSet1 As New Infragistics.Win.UltraWinTree.UltraTreeColumnSet
        colSet1.Columns.Add(col1)
        colSet1.Columns.Add(col2)
        colSet1.Columns.Add(col3)
        colSet1.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        colSet1.ColumnHeaderAppearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(234, Byte), Integer), CType(CType(70, Byte), Integer))
        colSet1.ColumnHeaderAppearance.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(81, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(0, Byte), Integer))
        colSet1.ColumnHeaderAppearance.ForeColor = System.Drawing.Color.White
        colSet1.ColumnHeaderAppearance.BackGradientStyle = Infragistics.Win.GradientStyle.Vertical
        colSet1.LabelPosition = Infragistics.Win.UltraWinTree.NodeLayoutLabelPosition.Top
        colSet1.ShowSortIndicators = Infragistics.Win.DefaultableBoolean.True
        ' ResizeNodes looks this set up by the key "Client Name", so the key must not change.
        colSet1.Key = "Client Name"

        TR.ColumnSettings.ColumnSets.Add(colSet1)
        ' Root nodes, the programs, use this three-column set. Search also assigns it to each root
        ' node explicitly.
        TR.ColumnSettings.RootColumnSet = colSet1

        col1 = New Infragistics.Win.UltraWinTree.UltraTreeNodeColumn
        col1.Key = "Exercise Name"
        col1.DataType = GetType(String)
        col1.LayoutInfo.PreferredLabelSize = New System.Drawing.Size(CInt(TR.Width * 0.75), 0)
        colSet1 = New Infragistics.Win.UltraWinTree.UltraTreeColumnSet
        colSet1.Columns.Add(col1)
        ' Search assigns this set to every exercise and standard-text child by the key "Exercise
        ' Name".
        colSet1.Key = "Exercise Name"
        colSet1.BorderStyleCell = Infragistics.Win.UIElementBorderStyle.None
        colSet1.LabelPosition = Infragistics.Win.UltraWinTree.NodeLayoutLabelPosition.Left
        TR.ColumnSettings.ColumnSets.Add(colSet1)
        ' Level 1 covers the children of program nodes, so they show a single exercise-name
        ' column.
        TR.NodeLevelOverrides(1).ColumnSet = colSet1

    End Sub

    ''' <summary>
    ''' Builds the picture viewer with its color-pictures button, the empty placeholder frame and
    ''' the thumbnail list, all in the column left of the tree.
    ''' </summary>
    Private Sub AddPic()
        IM = New RasterImageViewer
        IM.Tag = "ImView"
        IM.Visible = False
        IM.Top = PBSearch.Top + PBSearch.Height + 5
        IM.Left = 5
        ' The viewer is the largest square that fits both the width left of the tree and the
        ' height below the search buttons. Example: TR.Left 330 gives 320 px of width; TP.Height
        ' 500 with IM.Top 250 gives 245; so IM is 245 × 245.
        If TR.Left - 10 > TP.Height - IM.Top - 5 Then
            IM.Width = TP.Height - IM.Top - 5
            IM.Height = TP.Height - IM.Top - 5
        Else
            IM.Width = (TR.Left - 10)
            IM.Height = IM.Width
        End If
        IM.InteractiveMode = RasterViewerInteractiveMode.None
        IM.SizeMode = RasterPaintSizeMode.Fit
        IM.ContextMenu = Menu
        AddHandler IM.DoubleClick, AddressOf IM_DoubleClick
        AddHandler IM.MouseDown, AddressOf IM_MouseDown
        AddHandler IM.GiveFeedback, AddressOf IM_GiveFeedback
        TP.Controls.Add(IM)

        PBIM = New Button
        With PBIM
            .Name = "PBIM"
            .FlatStyle = FlatStyle.Flat : .FlatAppearance.BorderSize = 0
            .Width = 22 : .Height = 22
            ' PBIM is a child of IM, so these coordinates are inside the viewer, 27 px from its
            ' right and bottom edges. TR_AfterSelect repositions it each time it resizes IM.
            .Left = IM.Width - 27 : .Top = IM.Height - 27
            .Image = My.Resources._20x20Picture
            .ImageAlign = ContentAlignment.MiddleCenter
            .Visible = False
        End With
        AddHandler PBIM.Click, AddressOf PBIM_Click
        IM.Controls.Add(PBIM)


        ' The placeholder takes the viewer's starting bounds; it is what shows when neither a
        ' picture nor a thumbnail list is on screen.
        PHolder = New GroupBox
        PHolder.Tag = "PicHolder"
        PHolder.Top = IM.Top
        PHolder.Left = IM.Left
        PHolder.Width = IM.Width
        PHolder.Height = IM.Height
        PHolder.Visible = True
        TP.Controls.Add(PHolder)

        IMList = New RasterImageList
        IMList.Tag = "ImList"
        IMList.Name = "ImList"
        IMList.Visible = False
        IMList.Top = PBSearch.Top + PBSearch.Height + 5
        IMList.Left = 5
        ' Thumbnails are 57 × 57. PopulateHistoryPics uses ItemSize both to request pictures and
        ' to draw the text tiles for standard-text rows.
        IMList.ItemImageSize = New System.Drawing.Size(57, 57)
        IMList.ItemSize = New System.Drawing.Size(57, 57)
        IMList.Width = TR.Left - 10
        IMList.Height = TP.Height - (PBSearch.Top + PBSearch.Height + 5)
        IMList.ItemSpacingSize = New System.Drawing.Size(2, 2)
        IMList.SelectionMode = RasterImageListSelectionMode.Single
        ' The selected colors are copied from the normal colors so a selected thumbnail looks the
        ' same as the rest.
        IMList.ItemSelectedBackColor = IMList.ItemBackColor
        IMList.ItemSelectedForeColor = IMList.ItemForeColor
        IMList.ShowItemText = False
        IMList.ContextMenu = Menu
        AddHandler IMList.DoubleClick, AddressOf IMList_DoubleClick
        AddHandler IMList.MouseDown, AddressOf IMList_MouseDown
        ' Drags from the list use the viewer's feedback handler, so both show PicCursor.
        AddHandler IMList.GiveFeedback, AddressOf IM_GiveFeedback
        TP.Controls.Add(IMList)
    End Sub

    Public Sub ChangeSearchType(ByVal ClearFlag As Boolean, ByVal SearchFlag As Boolean) Implements ITab.ChangeSearchType

    End Sub

    ''' <summary>
    ''' Resets the tab: it empties the tree and switches back to date-only search, which raises the
    ''' option set's change handler and disables the combos. It also shows the placeholder and
    ''' disables Activate. Date values and combo text are kept.
    ''' </summary>
    Public Sub Clear() Implements ITab.Clear
        TR.Nodes.Clear()
        RBSearchType.CheckedIndex = 0
        IM.Visible = False
        IMList.Visible = False
        PHolder.Visible = True
        PBActivate.Enabled = False
        L.Text = "Found List"
    End Sub

    ''' <summary>
    ''' The host uses PBSearch as the accept button, so Enter on this tab runs a search.
    ''' </summary>
    Public Function GetAcceptButton() As Button Implements ITab.GetAcceptButton
        GetAcceptButton = PBSearch
    End Function

    ''' <summary>
    ''' Gives the tree keyboard focus, where Enter or Space add the selected program or exercise
    ''' through TR_KeyDown.
    ''' </summary>
    Public Sub LBFocus() Implements ITab.LBFocus
        TR.Focus()
    End Sub

    ''' <summary>
    ''' Copies the main form's menu state into this tab. The first name option selects NameType "A"
    ''' and any other selects "C"; the color menu check sets colorPics.
    ''' </summary>
    Public Sub MenuChange() Implements ITab.MenuChange
        If FBase._ABSearchName_0.Checked Then
            NameType = "A"
        Else
            NameType = "C"
        End If
        If FBase.ABColor.Checked Then
            colorPics = True
        Else
            colorPics = False
        End If
    End Sub

    ''' <summary>
    ''' Adds what a tag names to the current program. Tags with a bar name one item. Bare tags are
    ''' program history keys: every detail row of that program is added in ProgramOrder. Location -1
    ''' appends; any other value inserts at that list index.
    ''' </summary>
    Public Sub MoveSearchRow(ByVal S As String, Optional ByVal Location As Int16 = -1) Implements ITab.MoveSearchRow
        Dim DsTemp As New CADORecordset
        ' The limit is checked once here for the whole call and again by MoveHistoryItem for each
        ' item, so adding a whole program stops item by item once the count reaches 75.
        If Exercises.ExerciseCount >= 75 Then
            MsgBox("Unable to add more than 75 exercises to an exercise program.", MsgBoxStyle.OkOnly, Security.Title)
        ElseIf InStr(S, "|") Then
            Dim D As Int16
            Dim PF As String
            Dim HistoryKey As Integer
            ' InStr is 1-based. Example "A12|PIC|345": the first bar is at 4, so PF = "A12". The
            ' search for a second bar starts at 5 and finds 8, so HistoryKey = Substring(8) =
            ' "345", the form used by IM.Tag and thumbnail tags.
            D = CShort(InStr(S, "|"))
            PF = S.Substring(0, D - 1)
            D = CShort(InStr(D + 1, S, "|"))
            ' Tree child tags such as "A12|PIC" have only one bar, so the history key is read from
            ' the selected node's parent. Tags passed with one bar must therefore come from a
            ' selected tree child.
            If D = 0 Then
                HistoryKey = CInt(TR.SelectedNodes(0).Parent.Tag)
            Else
                HistoryKey = S.Substring(D)
            End If
            MoveHistoryItem(PF, Location, HistoryKey)
        Else
            Dim SQL As String

            ' Whole-program path: S is the root node's tag, the History_Key. Each detail row
            ' passes its Program value on, so items keep their saved program rather than the "M"
            ' default.
            SQL = "Select Exercise_Code, Exercise_Counter, Standard_Flag, Program "
            SQL = SQL & "from History_Detail where History_Key = " & S
            SQL = SQL & " order by ProgramOrder "
            DsTemp.Open(SQL, DB, False)
            Do Until DsTemp.EOF
                ' Standard text rows are rebuilt as "P" plus the counter, and exercise rows as
                ' code plus counter. These are the prefixes MoveHistoryItem tests.
                If DsTemp.Fields("Standard_Flag").Value Then
                    MoveHistoryItem("P" & CStr(DsTemp.Fields("Exercise_Counter").Value), Location, S, DsTemp.Fields("Program").value)
                Else
                    MoveHistoryItem(DsTemp.Fields("Exercise_Code").Value & CStr(DsTemp.Fields("Exercise_Counter").Value), Location, S, DsTemp.Fields("Program").value)
                End If
                DsTemp.MoveNext()
            Loop

        End If
    End Sub

    ''' <summary>
    ''' Runs when this tab becomes active. It turns off the main form's search-list and undo items,
    ''' enables both name options and checks the one matching this tab's NameType. It then reloads
    ''' whichever combo the current search type uses.
    ''' </summary>
    Public Sub RefreshMenu() Implements ITab.RefreshMenu
        FBase.ABSearchList0.Enabled = False
        FBase.ABSearchList1.Enabled = False
        FBase.ABSearchList2.Enabled = False
        FBase.ABSearchList0.Checked = False
        FBase.ABSearchList1.Checked = False
        FBase.ABSearchList2.Checked = False
        FBase.ABUndo.Enabled = False
        FBase._ABSearchName_0.Enabled = True
        FBase._ABSearchName_1.Enabled = True
        If NameType = "A" Then
            FBase._ABSearchName_0.Checked = True ' So any change done elsewhere in the software will be remembered
            FBase._ABSearchName_1.Checked = False
        Else
            FBase._ABSearchName_0.Checked = False
            FBase._ABSearchName_1.Checked = True
        End If

        If RBSearchType.CheckedIndex = 1 Then
            RefreshClient()
        ElseIf RBSearchType.CheckedIndex = 2 Then
            RefreshStaff()
        End If
    End Sub

    Public Sub Undo() Implements ITab.Undo

    End Sub

    ''' <summary>
    ''' Replaces the collection reference that MoveHistoryItem appends to and checks the 75 limit
    ''' against.
    ''' </summary>
    Public Sub UpdateExercises(ByRef Exers As CExercises) Implements ITab.UpdateExercises
        Exercises = Exers
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from History rows in the date range plus the chosen filter. It adds one
    ''' root per program and one child per pictured exercise and per standard text. Deactivate only
    ''' suppresses the "no clients found" message, as used after PBActivate_Click.
    ''' </summary>
    Private Sub Search(Optional ByVal Deactivate As Boolean = False)
        Dim SearchLabel As String
        Dim SQL As String
        Dim StartDate As Date
        Dim Endate As Date
        Dim Exercise As String
        Dim DsTemp As CADORecordset
        Dim Node1, Node2 As UltraTreeNode
        Dim NodeEx As String

        Exercise = ""
        DsTemp = Nothing

        ' Any runtime error jumps to PROC_ERR below, including failures converting the date text.
        On Error GoTo PROC_ERR

        TR.Nodes.Clear()
        ' The dates are parsed from the editors' displayed text, not their Value.
        StartDate = EnStart.Text
        Endate = EnEnd.Text

        ' SearchLabel collects a readable form of the criteria, which is written to Audit before
        ' the query runs.
        SearchLabel = "Searched for Client History between " & StartDate & " and " & Endate & " "
        SQL = "Select Last_Name, Practitioner_Name, Date,"
        SQL = SQL & "[Language], Comment, ChartComment, GridStart, GridDays, "

        ' With either registry setting True, dates are written as single-quoted strings; otherwise
        ' they are wrapped in # signs. Both use the en-US "MM/dd/yyyy" form, so the literal is
        ' month-first whatever the user's culture is.
        If GetReg("Matrix", "False") = "True" OrElse GetReg("SQLServer", "False") = "True" Then
            SQL = SQL & "History_Key from History where Date >= '" & StartDate.ToString("MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US").DateTimeFormat)
            ' Appending 11:59:59 PM makes the end date inclusive: a program saved at 3 PM on the
            ' end day still matches.
            SQL = SQL & "' and Date <= '" & Endate.ToString("MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & " 11:59:59 PM' "
        Else
            SQL = SQL & "History_Key from History where Date >= #" & StartDate.ToString("MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US").DateTimeFormat)
            SQL = SQL & "# and Date <= #" & Endate.ToString("MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & " 11:59:59 PM# "
        End If

        ' Each filtered search type exits with a beep and message when its field is blank, before
        ' any query runs or the tree is refilled.
        If RBSearchType.CheckedIndex = 1 Then
            If Len(Trim(CmClient.Text)) < 1 Then
                Beep()
                MsgBox("You must select a valid client in order to view the history.  If no clients are in the list then there are no client programs for this date range.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Sub
            End If
            ' The name is passed through DBQuote before being embedded in the quoted literal; the
            ' staff and free-text filters do the same.
            SQL = SQL & " and Last_Name = '" & DBQuote(CmClient.Text) & "' "
            SearchLabel = SearchLabel & "where Client Name = " & CmClient.Text
        End If

        If RBSearchType.CheckedIndex = 2 Then

            If Len(Trim(CmStaff.Text)) < 1 Then
                Beep()
                MsgBox("You must select a valid staff member in order to view the history.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Sub
            End If
            SQL = SQL & " and Practitioner_Name = '" & DBQuote(CmStaff.Text) & "'"
            SearchLabel = SearchLabel & "where Staff Name = " & CmStaff.Text
        End If

        If RBSearchType.CheckedIndex = 3 Then
            ' DeQuote's result is written back into the text box, so the user sees the cleaned
            ' text, and it is also what the blank check sees.
            EnFree.Text = DeQuote(EnFree.Text, True)
            If Len(Trim(EnFree.Text)) < 1 Then
                Beep()
                MsgBox("You must enter text to view the history.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Sub
            End If
            ' The free text matches anywhere in Last_Name. Example: "son" matches names containing
            ' it at the start, middle or end.
            SQL = SQL & " and Last_Name like '%" & Trim(DBQuote(EnFree.Text)) & "%' "
            SearchLabel = SearchLabel & " and Client Name like *" & Trim(EnFree.Text) & "* "
        End If

        ' Under any of these three registry settings, results are limited to the office code
        ' stored in the "Office" registry value, "MASTER" if unset.
        If GetReg("Matrix", "False") = "True" Or GetReg("Kindred", "False") = "True" OrElse GetReg("Physio", "False") = "True" Then
            SQL = SQL & " and Office_Code in ('" & GetReg("Office", "MASTER") & "') "
        End If
        ' Status index 0 (All) adds no clause. Active and Inactive filter History.Inactive
        ' directly.
        If RBClientType.CheckedIndex = 1 Then
            SQL = SQL & " and Inactive = False "
        ElseIf RBClientType.CheckedIndex = 2 Then
            SQL = SQL & " and Inactive = True "
        End If

        Audit.Add(SearchLabel)

        SQL = SQL & " order by Date,Last_Name,Practitioner_Name"
        Cursor.Current = Cursors.WaitCursor
        ' The recordset is reused across searches; MoveFirst runs before the EOF check.
        If DsReport Is Nothing Then DsReport = New CADORecordset
        DsReport.Open(SQL, DB, False)
        DsReport.MoveFirst()

        If DsReport.EOF Then
            If Not Deactivate Then MsgBox("No clients found for this search criteria.", MsgBoxStyle.OkOnly, Security.Title)
        End If

        ' One iteration per program. Each runs two detail queries through DsTemp, which must be
        ' closed before the next Open.
        Do Until DsReport.EOF
            Node1 = New UltraTreeNode()
            Node1.Override.ColumnSet = TR.ColumnSettings.RootColumnSet
            ' Cells follow the column order Client Name, Issued Date, Issued By, while the query
            ' selects Last_Name, Practitioner_Name, Date. That is why field 2 goes to cell 1 and
            ' field 1 to cell 2.
            Node1.Cells(0).Value = DsReport.Fields(0).Value
            Node1.Cells(1).Value = DsReport.Fields(2).Value
            Node1.Cells(2).Value = DsReport.Fields(1).Value
            ' The root tag is the bare History_Key with no bar. The handlers tell program nodes
            ' from exercise nodes by testing for a bar or, in reprint and delete, a numeric first
            ' character.
            Node1.Tag = DsReport.Fields("History_Key").Value
            TR.Nodes.Add(Node1)

            ' Joins each pictured exercise of the program to its catalogue row and to the picture
            ' with Picture_Seq 0, so each exercise gets one child whose tag carries that picture's
            ' name.
            SQL = "Select Picture, Exercise_Description, Alignment, CommonName, Exercise.Exercise_Counter, "
            SQL = SQL & "Exercise.Exercise_Code, ProgramOrder, Program from Picture, Exercise, History_Detail "
            SQL = SQL & "where Picture.Exercise_Counter = Exercise.Exercise_Counter and "
            SQL = SQL & "Picture.Exercise_Code = Exercise.Exercise_Code and "
            SQL = SQL & "History_Detail.Exercise_Counter = Exercise.Exercise_Counter and "
            SQL = SQL & "History_Detail.Exercise_Code = Exercise.Exercise_Code and Standard_Flag = False "
            SQL = SQL & "and Picture_Seq = 0 and History_Key = " & DsReport.Fields("History_Key").Value
            SQL = SQL & " order by ProgramOrder "
            If DsTemp Is Nothing Then DsTemp = New CADORecordset
            DsTemp.Open(SQL, DB, False)
            Do Until DsTemp.EOF
                ' The common name is used only when NameType is "C" and the name is longer than
                ' one character; otherwise the exercise description is shown.
                If IsDBNull(DsTemp.Fields("CommonName").Value) Then Exercise = "" Else Exercise = DsTemp.Fields("CommonName").Value
                If NameType = "C" And Len(Exercise) > 1 Then
                    Exercise = DsTemp.Fields("CommonName").Value
                Else
                    Exercise = DsTemp.Fields("Exercise_Description").Value
                End If
                ' Example: code "A", counter 12, picture "pic12h" gives the tag "A12|pic12h". The
                ' picture part is later uppercased to find the file.
                NodeEx = DsTemp.Fields("Exercise_Code").Value & CStr(DsTemp.Fields("Exercise_Counter").Value) _
                & "|" & DsTemp.Fields("Picture").Value
                ' The node key joins the history key, ProgramOrder and Program to the tag.
                ' Example: 345, order 2, program "M" gives "3452MA12|pic12h", so the same exercise
                ' under two programs gets different keys.
                Node2 = New UltraTreeNode(CStr(Node1.Tag) & DsTemp.Item("ProgramOrder").value.ToString & DsTemp.Item("Program").value.ToString & NodeEx)
                Node2.Override.ColumnSet = TR.ColumnSettings.ColumnSets("Exercise Name")
                Node2.Cells(0).Value = Exercise
                Node2.Tag = NodeEx
                Node1.Nodes.Add(Node2)

                DsTemp.MoveNext()
            Loop
            DsTemp.Close()

            'ADD STANDARD EXERCISES
            SQL = "Select Standard_Text.Text_Counter, Standard_Text.Description,"
            ' Standard text rows are joined on Exercise_Counter = Text_Counter. They are added
            ' after the pictured exercises, so under each program the exercises come first.
            SQL = SQL & " History_Detail.Standard_Flag, ProgramOrder FROM Standard_Text, History_Detail"
            SQL = SQL & " WHERE Standard_Text.Text_Counter = History_Detail.Exercise_Counter"
            SQL = SQL & " and History_Detail.Standard_Flag = -1 and"
            SQL = SQL & " History_Detail.History_Key = " & DsReport.Fields("History_Key").Value
            DsTemp.Open(SQL, DB, False)
            Do Until DsTemp.EOF
                ' Example: Text_Counter 17 gives "P17|". The empty part after
                ' the bar tells the picture code there is no picture to load.
                NodeEx = "P" & CStr(DsTemp.Fields("Text_Counter").Value) & "|"
                Node2 = New UltraTreeNode(CStr(Node1.Tag) & DsTemp.Item("ProgramOrder").value.ToString & NodeEx)
                Node2.Tag = NodeEx
                Node2.Override.ColumnSet = TR.ColumnSettings.ColumnSets("Exercise Name")
                Node2.Cells(0).Value = DsTemp.Fields("Description").Value
                Node1.Nodes.Add(Node2)
                DsTemp.MoveNext()
            Loop
            DsTemp.Close()
            DsReport.MoveNext()
            ' The loop stops at the point where the recordset's RowValue reaches 1000 and tells
            ' the user to narrow the criteria; the rows already added stay in the tree.
            If DsReport.RowValue = 1000 Then
                MsgBox("The first 1000 records were selected.  Please narrow the search.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Do
            End If
        Loop

        ' A new result list has no selected program, so Activate is disabled until TR_AfterSelect
        ' re-enables it.
        PBActivate.Enabled = False
        ResizeNodes()
        Exit Sub

PROC_ERR:
        ' Two specific error numbers are handled: one shows "No Records Found" and returns, the
        ' other resumes at the next statement. Any other error shows its number and text and then
        ' End stops the whole application.
        If Err.Number = 3021 Then
            MsgBox("No Records Found", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        If Err.Number = 5 Then Resume Next
        MsgBox("Error in ReportSearch.  Error - " & Str(Err.Number) & ": " & ErrorToString(), MsgBoxStyle.OkOnly, Security.Title)
        End
    End Sub

    ''' <summary>
    ''' Splits 95% of the tree width into column widths. Example: a 400 px tree gives 380, so 190,
    ''' 76 and 114 px for the program columns and 304 px for the exercise column. Widths of 10 or
    ''' less are skipped.
    ''' </summary>
    Private Sub ResizeNodes()
        Dim TotalWidth As Short

        TotalWidth = CShort(TR.Width * 0.95)
        If TotalWidth > 10 Then
            TR.ColumnSettings.ColumnSets.Item("Client Name").Columns(0).LayoutInfo.PreferredLabelSize = New System.Drawing.Size(CInt(TotalWidth * 0.5), 0)
            TR.ColumnSettings.ColumnSets.Item("Client Name").Columns(1).LayoutInfo.PreferredLabelSize = New System.Drawing.Size(CInt(TotalWidth * 0.2), 0)
            TR.ColumnSettings.ColumnSets.Item("Client Name").Columns(2).LayoutInfo.PreferredLabelSize = New System.Drawing.Size(CInt(TotalWidth * 0.3), 0)
            TR.ColumnSettings.ColumnSets.Item("Exercise Name").Columns(0).LayoutInfo.PreferredCellSize = New System.Drawing.Size(CInt(TotalWidth * 0.8), 0)
        End If

    End Sub

    ''' <summary>
    ''' Fills the thumbnail list for a program node. Standard-text children become white tiles with
    ''' their text drawn on them; exercise children load the picture file named in their tag. Each
    ''' item's tag gets the program's history key appended.
    ''' </summary>
    Private Sub PopulateHistoryPics(ByRef N As UltraTreeNode)
        Dim FG As String
        Dim NC As Short = CShort(N.GetNodeCount(True))
        Dim X As Short
        Dim G As Graphics
        Dim Item As RasterImageListItem
        Dim Btm As RasterImage
        Dim Rect As New System.Drawing.Rectangle
        Dim F As Font
        Dim r As RasterImageGdiPlusGraphicsContainer

        Rect = System.Drawing.Rectangle.Empty

        IM.Visible = False
        PHolder.Visible = False
        IMList.Visible = True
        IMList.Items.Clear()
        For X = 0 To NC - 1
            FG = N.Nodes(X).Tag
            If FG.Substring(0, 1) = "P" Then
                ' A blank bitmap is created at the thumbnail size and drawn on through a GDI+
                ' graphics container, which is needed because standard text has no picture file.
                Btm = New RasterImage(RasterMemoryFlags.Conventional, IMList.ItemSize.Width, IMList.ItemSize.Height, 16, RasterByteOrder.Bgr, RasterViewPerspective.BottomLeft, Nothing, IntPtr.Zero, 0)
                r = Btm.CreateGdiPlusGraphics()
                G = r.Graphics
                G.FillRectangle(System.Drawing.Brushes.White, 0, 0, IMList.ItemSize.Width, IMList.ItemSize.Height)
                Rect.X = 2
                Rect.Y = 2
                Rect.Width = IMList.ItemSize.Width - 4
                Rect.Height = IMList.ItemSize.Height - 4
                F = New System.Drawing.Font("Arial", 6)
                ' The text wraps inside a rectangle inset 2 px on each side, in 6-point Arial, so
                ' a 57 px tile has a 53 × 53 text area.
                G.DrawString(N.Nodes(X).Text, F, System.Drawing.Brushes.Black, Rect)
                Item = New RasterImageListItem(Btm, 1, "")
                ' The graphics, font and container are disposed on each pass, since one tile is
                ' drawn per standard-text child.
                G.Dispose()
                F.Dispose()
                r.Dispose()
            Else
                ' Example: tag "A12|pic12h" has its bar at 4; Substring(4) gives "pic12h", which
                ' becomes PicPath & "PIC12H.cmp".
                FG = FG.Substring(InStr(FG, "|"))
                FG = FG.ToUpper
                FG = PicPath & FG & ".cmp"
                Item = New RasterImageListItem(PIC.LoadPic(FG, IMList.ItemSize), 1, "")
            End If
            ' Example: "A12|pic12h" under program 345 becomes "A12|pic12h|345", the three-part
            ' form MoveSearchRow and PBView_Click parse for the history key.
            Item.Tag = N.Nodes(X).Tag & "|" & N.Tag
            ' The item text holds the history key; ShowItemText is False, so it is not displayed.
            Item.Text = N.Tag
            IMList.Items.Add(Item)
        Next
    End Sub

    ''' <summary>
    ''' Adds one item to the current program and to FBase.LBSelect at Location, or appends when
    ''' Location is -1. S is "P" plus a standard-text counter, or an exercise code letter followed
    ''' by its counter. Program defaults to "M" when called for a single item.
    ''' </summary>
    Public Sub MoveHistoryItem(ByVal S As String, ByVal Location As Short, ByVal HistoryKey As Long, Optional ByVal Program As String = "M")
        Dim DsTemp As New CADORecordset
        Dim Exercise As String
        Dim Ex As CExercise
        Dim SQL As String

        If Exercises.ExerciseCount >= 75 Then
            MsgBox("Unable to add more than 75 exercises to an exercise program.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        ' "P" marks standard text: the rest of S is the Text_Counter. Example: "P17" reads
        ' Standard_Text row 17.
        If S.Substring(0, 1) = "P" Then
            SQL = "Select Description, Text_Counter from Standard_Text Where "
            SQL = SQL & "Text_Counter = " & S.Substring(1)
            DsTemp.Open(SQL, DB, False)
            If Location = -1 Then
                FBase.LBSelect.Items.Add(DsTemp.Fields("Description").Value)
                FBase.LBSelect.SelectedIndex = FBase.LBSelect.Items.Count - 1
            Else
                FBase.LBSelect.Items.Insert(Location, DsTemp.Fields("Description").Value)
                FBase.LBSelect.SelectedIndex = Location
            End If
            ' The topic gets the text's description and the selection page is rebuilt, which keeps
            ' the list and the collection in the same order as LBSelect.
            Dim T As CTopic = Exercises.AddTopic(DsTemp.Fields("Text_Counter").Value)
            T.Description = DsTemp.Fields("Description").Value
            FBase.CPicSelect.BuildPage(-1)
        Else
            SQL = "Select Exercise.Exercise_Counter, Exercise.Exercise_Code, Exercise_Description, "
            SQL = SQL & "CommonName, Alignment, "
            SQL = SQL & "Picture From Exercise, Picture where Exercise.Exercise_Counter = "
            SQL = SQL & "Picture.Exercise_Counter and Exercise.Exercise_Code = Picture.Exercise_Code and "
            ' Example: "A12" queries Exercise_Code 'A' and Exercise_Counter 12. The code is always
            ' taken as the single first character.
            SQL = SQL & "Exercise.Exercise_Code = '" & S.Substring(0, 1)
            SQL = SQL & "' and Exercise.Exercise_Counter = " & S.Substring(1)
            DsTemp.Open(SQL, DB, False)

            If IsDBNull(DsTemp.Fields("CommonName").Value) Then
                Exercise = ""
            Else
                Exercise = DsTemp.Fields("CommonName").Value
            End If
            ' The same naming rule as in Search: the common name is used only for NameType "C"
            ' with a name longer than one character.
            If NameType = "C" And Len(Exercise) > 1 Then
                If Location = -1 Then
                    FBase.LBSelect.Items.Add(DsTemp.Fields("CommonName").Value)
                Else
                    FBase.LBSelect.Items.Insert(Location, DsTemp.Fields("CommonName").Value)
                End If
            Else
                If Location = -1 Then
                    FBase.LBSelect.Items.Add(DsTemp.Fields("Exercise_Description").Value)
                Else
                    FBase.LBSelect.Items.Insert(Location, DsTemp.Fields("Exercise_Description").Value)
                End If
            End If

            ' The common-name flag is passed as True only when NameType is "C", and the index is
            ' -1.
            Ex = Exercises.AddExercise(CShort(DsTemp.Fields("Exercise_Counter").Value), CStr(DsTemp.Fields("Exercise_Code").Value), IIf(NameType = "C", True, False), Program, -1)
            Ex.Picture = DsTemp.Fields("Picture").Value & ".cmp"
            Ex.Alignment = DsTemp.Fields("Alignment").Value
            ' Description, sets and repetitions are cleared just before GetDBHistory runs with
            ' this program's history key, so only what that call sets remains in them.
            Ex.Exercise_Description = ""
            Ex.Sets = 0
            Ex.Repetitions = 0
            Ex.GetDBHistory(HistoryKey, "")
            If Location = -1 Then
                FBase.LBSelect.SelectedIndex = FBase.LBSelect.Items.Count - 1
            Else
                FBase.LBSelect.SelectedIndex = Location
            End If

            ' Builds the picture page, then rebuilds LBSelect from the collection, so the list
            ' text ends up as the collection produces it.
            FBase.CPicSelect.BuildPage(-1)
            Exercises.RepopulateLB(FBase.LBSelect)
        End If

        ' Focus goes back to the tree so Enter or Space can add the next item straight away.
        TR.Focus()

    End Sub

    ''' <summary>
    ''' Reads the program's InActive flag and sets the button image, its Tag and the menu text to
    ''' the opposite action. An inactive program offers "Activate", an active one "Deactivate".
    ''' </summary>
    Private Sub SetButtonText(ByVal S As String)
        Dim DsTemp As New CADORecordset
        Dim SQL As String

        SQL = "Select InActive from History where History_Key = " & S
        DsTemp.Open(SQL, DB, False)
        If DsTemp.Fields("InActive").Value Then
            PBActivate.Image = My.Resources._89x29Activate
            PBActivate.Tag = "Activate"
            ABActivate.Text = "Activate"
        Else
            PBActivate.Image = My.Resources._89x29Deactivate
            PBActivate.Tag = "Deactivate"
            ABActivate.Text = "Deactivate"
        End If
        DsTemp.Close()

    End Sub

    ''' <summary>
    ''' Lists every distinct practitioner name in History, in alphabetical order and regardless of
    ''' the date range.
    ''' </summary>
    Private Sub RefreshStaff()
        Dim DsTemp As New CADORecordset

        CmStaff.Items.Clear()
        DsTemp.Open("Select distinct Practitioner_Name from History order by Practitioner_Name", DB, False)
        Do Until DsTemp.EOF
            CmStaff.Items.Add(DsTemp.Fields(0).Value)
            DsTemp.MoveNext()
        Loop
        DsTemp.Close()

    End Sub

    ''' <summary>
    ''' Lists distinct client last names with programs in the current date range, using the same
    ''' literal forms as Search. The typed text is kept only when it is still in the new list;
    ''' otherwise it is cleared.
    ''' </summary>
    Private Sub RefreshClient()
        Dim DsTemp As New CADORecordset
        Dim SQL As String
        Dim Found As Boolean = False

        CmClient.Items.Clear()
        If GetReg("Matrix", "False") = "True" OrElse GetReg("SQLServer", "False") = "True" Then
            SQL = "Select Distinct Last_Name from History where Date >= '" & EnStart.DateTime.ToString("MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "' and Date <= '" & EnEnd.DateTime.ToString("MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & " 11:59:59 PM' "
        Else
            SQL = "Select Distinct Last_Name from History where Date >= #" & EnStart.DateTime.ToString("MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "# and Date <= #" & EnEnd.DateTime.ToString("MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & " 11:59:59 PM# "
        End If
        SQL = SQL & "order by Last_Name "
        DsTemp.Open(SQL, DB, False)
        Do Until DsTemp.EOF
            CmClient.Items.Add(DsTemp.Fields(0).Value)
            ' Found becomes True only on an exact match with the current combo text, so a partly
            ' typed name is cleared.
            If DsTemp.Fields(0).Value = CmClient.Text Then Found = True
            DsTemp.MoveNext()
        Loop
        DsTemp.Close()
        If Not Found Then CmClient.Text = ""

    End Sub

    ''' <summary>
    ''' Shows and enables only the inputs the chosen search type uses, and refreshes and focuses
    ''' that input. The free-text type hides the client and staff rows, because the free-text row
    ''' takes the client row's place.
    ''' </summary>
    Private Sub RBSearch_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Date Range Only
        If RBSearchType.CheckedIndex = 0 Then
            LClient.Enabled = False
            CmClient.Enabled = False
            LStaff.Enabled = False
            CmStaff.Enabled = False
            LFree.Visible = False
            EnFree.Visible = False
            LClient.Visible = True
            LStaff.Visible = True
            CmClient.Visible = True
            CmStaff.Visible = True
            'Date Range and Client
        ElseIf RBSearchType.CheckedIndex = 1 Then
            LClient.Enabled = True
            CmClient.Enabled = True
            LStaff.Enabled = False
            CmStaff.Enabled = False
            LFree.Visible = False
            EnFree.Visible = False
            LClient.Visible = True
            LStaff.Visible = True
            CmClient.Visible = True
            CmStaff.Visible = True
            RefreshClient()
            CmClient.Focus()
            'Date Range and Staff
        ElseIf RBSearchType.CheckedIndex = 2 Then
            LClient.Enabled = False
            CmClient.Enabled = False
            LStaff.Enabled = True
            CmStaff.Enabled = True
            LFree.Visible = False
            EnFree.Visible = False
            LClient.Visible = True
            LStaff.Visible = True
            CmClient.Visible = True
            CmStaff.Visible = True
            RefreshStaff()
            CmStaff.Focus()
        ElseIf RBSearchType.CheckedIndex = 3 Then
            'Date Range and Free Search
            LFree.Visible = True
            EnFree.Visible = True
            LClient.Visible = False
            LStaff.Visible = False
            CmClient.Visible = False
            CmStaff.Visible = False
            EnFree.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Start and end changes only matter for the client list, which depends on the date range;
    ''' other search types read the dates only when Search runs.
    ''' </summary>
    Private Sub EnStart_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If RBSearchType.CheckedIndex = 1 Then RefreshClient()
    End Sub

    Private Sub EnEnd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        If RBSearchType.CheckedIndex = 1 Then RefreshClient()
    End Sub

    ''' <summary>
    ''' Resets the picture area and label before searching, so no picture from the previous results
    ''' stays on screen.
    ''' </summary>
    Private Sub PBSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        TR.Nodes.Clear()
        IM.Visible = False
        IMList.Visible = False
        PHolder.Visible = True
        L.Text = "Found List"
        Search()
    End Sub

    Private Sub PBClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Clear()
    End Sub

    ''' <summary>
    ''' Reprints a whole program: the root node's tag is its history key, which is loaded into a
    ''' fresh CExercises and shown in FmPrint as a dialog owned by FBase.
    ''' </summary>
    Private Sub PBReprint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim S As String
        Dim P As CExercises
        Dim F As FmPrint

        If TR.SelectedNodes.Count = 0 Then
            MsgBox("You must search and select a program first.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        S = TR.SelectedNodes(0).Tag
        ' Root tags are numeric history keys, while child tags begin with a code letter or "P", so
        ' a non-digit first character means an exercise or text node.
        If Not IsNumeric(S.Substring(0, 1)) Then
            MsgBox("Select a client program, not an exercise. Indivdual exercises may not be reprinted from this screen.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        'New Method - i.e. by History key
        P = New CExercises
        P.GetHistory(CInt(TR.SelectedNodes(0).Tag))

        F = New FmPrint()
        F.Exercises = P
        F.ShowDialog(FBase)
    End Sub

    ''' <summary>
    ''' Deletes a whole program after checks for a selection, a root node, administrator type "A"
    ''' and a Yes answer. It then reruns the search so the tree drops the program.
    ''' </summary>
    Private Sub PBDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim S As String

        On Error GoTo PROC_ERR

        If TR.SelectedNodes.Count = 0 Then
            MsgBox("You must select a client record before it may be deleted", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        S = TR.SelectedNodes(0).Tag
        If Not IsNumeric(S.Substring(0, 1)) Then
            MsgBox("You must select a client program, not an exercise. Indivdual exercises may not be deleted from this screen.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        If GlobalUserType <> "A" Then
            MsgBox("Only Administrator may delete Client History", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        If MsgBox("Are you sure you want to delete this client record?", MsgBoxStyle.YesNo, Security.Title) = MsgBoxResult.No Then Exit Sub

        ' Removes the History row and its rows in History_Detail and Pyramids, all by the selected
        ' node's history key, then writes the client name to Audit.
        S = "Delete from History where History_Key = " & TR.SelectedNodes(0).Tag
        DC.Execute(S)
        S = "Delete from History_Detail where History_Key = " & TR.SelectedNodes(0).Tag
        DC.Execute(S)
        S = "Delete from Pyramids where History_Key = " & TR.SelectedNodes(0).Tag
        DC.Execute(S)
        Audit.Add("Client History deleted for " & TR.SelectedNodes(0).Text & ".")

        Search()
        Exit Sub

' Any error shows its number and text and End stops the application.
PROC_ERR:
        MsgBox("Error in Patient History Delete. Error - " & Str(Err.Number) & ": " & ErrorToString(), MsgBoxStyle.OkOnly, Security.Title)
        End
    End Sub

    ''' <summary>
    ''' Changes the inactive flag for the selected program's client. Tag decides which way, and the
    ''' search is rerun without the no-results message.
    ''' </summary>
    Private Sub PBActivate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim SQL As String
        Dim S As String

        If TR.SelectedNodes.Count = 0 Then
            Exit Sub
        End If

        If PBActivate.Tag = "Activate" Then
            ' The subquery takes the selected program's Last_Name, so every History row with that
            ' name changes, not just the selected program.
            SQL = "Update History Set Inactive = False where Last_Name = (Select Last_Name from "
            SQL = SQL & "History where History_Key = " & TR.SelectedNodes(0).Tag & ")"
            S = "Client Activated"
        Else
            SQL = "Update History Set Inactive = True where Last_Name = (Select Last_Name from "
            SQL = SQL & "History where History_Key = " & TR.SelectedNodes(0).Tag & ")"
            S = "Client Deactivated"
        End If
        DC.Execute(SQL)
        MsgBox(S, MsgBoxStyle.OkOnly, Security.Title)
        ' Passing True suppresses "No clients found" when the status filter now hides the client
        ' that was just changed.
        Search(True)

    End Sub

    ''' <summary>
    ''' Opens the view/edit dialog for one exercise as it was saved in a program. It takes the
    ''' exercise from the tree child or, when a program node is selected, from the selected
    ''' thumbnail. When the dialog closes it refreshes the picture or reruns the search.
    ''' </summary>
    Private Sub PBView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim S As String
        Dim HistoryKey As Long
        Dim ViewForm As FmView
        Dim Item As RasterImageListItem = Nothing

        If TR.SelectedNodes.Count = 0 Then
            MsgBox("An exercise must be selected to view.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        S = TR.SelectedNodes(0).Tag
        If S.Substring(0) = "P" Then
            MsgBox("An exercise must be selected to view.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        ' A tag without a bar is a program node, so the exercise must come from the selected
        ' thumbnail, whose tag carries the history key as its third part.
        If InStr(S, "|") = 0 Then
            If IMList.SelectedItems.Count = 0 Then
                Item = Nothing
            Else
                Item = IMList.SelectedItems.Item(0)
            End If
            If Item Is Nothing Then
                MsgBox("An exercise must be selected to view.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Sub
            Else
                S = Item.Tag
                ' HistoryKey is reused to hold bar positions. Example "A12|PIC|345": the first bar
                ' is at 4, S1 = "PIC|345", its bar is at 4, and Substring(4) = "345".
                HistoryKey = InStr(S, "|")
                Dim S1 As String
                S1 = S.Substring(HistoryKey)
                HistoryKey = InStr(S1, "|")
                HistoryKey = CInt(S1.Substring(HistoryKey))
            End If
        Else
            HistoryKey = CInt(TR.SelectedNodes(0).Parent.Tag)
        End If

        ' Keeps the part before the first bar. Example: "A12|PIC|345" becomes "A12", which is then
        ' split into counter "12" and code "A".
        S = S.Substring(0, InStr(S, "|") - 1)

        ViewForm = New FmView
        ViewForm.Exercise = New CExercise(S.Substring(1), S.Substring(0, 1), "M", IIf(NameType = "C", True, False))
        ViewForm.Exercise.GetDBHistory(HistoryKey, "")
        ViewForm.ForceSaveFlag = True
        ViewForm.ShowDialog()
        ' When the dialog deleted the exercise, the main form's selection and collection are
        ' cleared and the search rerun. Otherwise the saved picture is reloaded where it is shown:
        ' into the thumbnail if the viewer is hidden, or into IM.
        If ViewForm.DeleteFlag Then
            FBase.ClearSelect()
            FBase.Exercises.Clear()
            Search()
        Else
            If IM.Visible = False Then
                Item.Image = PIC.LoadPic(PicPath & ViewForm.Exercise.Picture, IMList.ItemSize)
                Item.Invalidate()
            Else
                PIC.LoadPic(IM, PicPath & ViewForm.Exercise.Picture)
            End If
        End If
        ViewForm.Dispose()

    End Sub
    ''' <summary>
    ''' Replaces the system drag cursors with PicCursor for drags started from the viewer or the
    ''' thumbnail list.
    ''' </summary>
    Private Sub IM_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
        e.UseDefaultCursors = False
        Cursor.Current = PicCursor
    End Sub

    ''' <summary>
    ''' A left press on the viewer starts a drag of the selected tree node's tag. A press reporting
    ''' two clicks also runs the double-click handler, which adds IM.Tag to the program.
    ''' </summary>
    Private Sub IM_MouseDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            eventSender.DoDragDrop(TR.SelectedNodes(0).Tag, DragDropEffects.Copy)
        End If
        If e.Clicks = 2 Then
            IM_DoubleClick(eventSender, e)
        End If
    End Sub
    ''' <summary>
    ''' IM.Tag is the three-part tag built in TR_AfterSelect, so MoveSearchRow takes the history key
    ''' from its third part.
    ''' </summary>
    Private Sub IM_DoubleClick(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        MoveSearchRow(IM.Tag)
    End Sub

    ''' <summary>
    ''' Drags the thumbnail under the pointer, so the dragged tag carries the history key. A press
    ''' over empty space does nothing.
    ''' </summary>
    Private Sub IMList_MouseDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim Item As RasterImageListItem

        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Item = IMList.HitTest(e.X, e.Y)
            If Item Is Nothing Then Exit Sub
            eventSender.DoDragDrop(Item.Tag, DragDropEffects.Copy)
        End If
        If e.Clicks = 2 Then
            IMList_DoubleClick(eventSender, e)
        End If

    End Sub
    ''' <summary>
    ''' Adds the thumbnail under the pointer, not the selected one, to the current program.
    ''' </summary>
    Private Sub IMList_DoubleClick(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim Item As RasterImageListItem

        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        Item = IMList.HitTest(e.X, e.Y)
        If Item Is Nothing Then Exit Sub

        MoveSearchRow(Item.Tag)

    End Sub

    Private Sub TR_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
        e.UseDefaultCursors = False
        Cursor.Current = PicCursor
    End Sub

    ''' <summary>
    ''' The local TR shadows the field and is taken from sender; the drag sends the first selected
    ''' node's tag.
    ''' </summary>
    Private Sub TR_SelectionDragStart(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim TR As UltraTree = CType(sender, UltraTree)
        TR.DoDragDrop(TR.SelectedNodes(0).Tag, Windows.Forms.DragDropEffects.Copy)
    End Sub

    ''' <summary>
    ''' A program node fills the thumbnail list and turns on Activate with the right label. An
    ''' exercise or text node turns Activate off and stores its three-part tag in IM.Tag. It then
    ''' either shows the placeholder or loads the picture into a viewer shaped by the letters in the
    ''' picture name.
    ''' </summary>
    Private Sub TR_AfterSelect(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinTree.SelectEventArgs)
        Dim PF As String
        Dim DsTemp As CADORecordset
        If e.NewSelections.Count = 0 Then Exit Sub
        PF = e.NewSelections(0).Tag
        If InStr(PF, "|") = 0 Then
            PopulateHistoryPics(e.NewSelections(0))
            PBActivate.Enabled = True
            SetButtonText(PF)
        Else
            PBActivate.Enabled = False 'If an exercise node is clicked the move, I want to deactivate on the activate button
            ' Example: child "A12|pic12h" under 345 gives IM.Tag "A12|pic12h|345", the same form
            ' as thumbnail tags.
            IM.Tag = PF & "|" & e.NewSelections(0).Parent.Tag
            Dim N2 As Short = CShort(TP.Height - (PBSearch.Top + PBSearch.Height + 5))
            Dim N As Short = CShort(TR.Left - 10)
            PF = PF.Substring(InStr(PF, "|"))
            PF = PF.ToUpper
            ' Standard-text tags end with the bar, as in "P17|", so the picture part is empty and
            ' only the placeholder shows.
            If PF = "" Then
                IMList.Visible = False
                IM.Visible = False
                PHolder.Visible = True
            Else
                ' An "H" anywhere in the uppercased name gives a 16:10 landscape viewer; with
                ' TR.Left 330, 320 × 200. A "V" gives a portrait viewer 1.6 times as tall (320 ×
                ' 512) unless that exceeds the space. With 400 px free, it is 250 × 400 instead.
                ' Names with neither letter get the square used in AddPic.
                If InStr(PF, "H") Then
                    IM.Left = 5
                    IM.Width = TR.Left - 10
                    IM.Height = CInt(IM.Width * 0.625)
                    IM.Top = CInt(PBSearch.Top + PBSearch.Height + 5)

                ElseIf InStr(PF, "V") Then
                    IM.Top = CInt(PBSearch.Top + PBSearch.Height + 5)
                    IM.Left = 5
                    If (TR.Left - 10) * 1.6 > TP.Height - IM.Top - 5 Then
                        IM.Width = CInt((TP.Height - IM.Top - 5) * 0.625)
                        IM.Height = TP.Height - IM.Top - 5
                    Else
                        IM.Width = TR.Left - 10
                        IM.Height = CInt(IM.Width * 1.6)
                    End If

                Else
                    IM.Top = CInt(PBSearch.Top + PBSearch.Height + 5)
                    IM.Left = 5
                    If TR.Left - 10 > TP.Height - IM.Top - 5 Then
                        IM.Width = TP.Height - IM.Top - 5
                        IM.Height = TP.Height - IM.Top - 5
                    Else
                        IM.Width = (TR.Left - 10)
                        IM.Height = IM.Width
                    End If
                End If

                PIC.LoadPic(IM, PicPath & PF & ".cmp")

                IM.Visible = True
                PHolder.Visible = False
                IMList.Visible = False

                DsTemp = New CADORecordset
                PF = e.NewSelections(0).Tag
                ' The code and counter are taken from the tag again, since PF now holds only the
                ' picture name.
                PF = PF.Substring(0, InStr(PF, "|") - 1)
                Dim S As String = "Select HasVideo from Exercise Where Exercise_Counter = " & _
                    PF.Substring(1) & " and Exercise_Code = '" & PF.Substring(0, 1) & "'"
                DsTemp.Open(S, DB, False)
                ' PBIM shows only when the exercise row exists and has HasVideo set, and is moved
                ' to 27 px inside the viewer's new bottom-right corner.
                If DsTemp.EOF Then
                    PBIM.Visible = False
                ElseIf IM.Visible And DsTemp(0).Value Then
                    PBIM.Top = IM.Height - 27
                    PBIM.Left = IM.Width - 27
                    PBIM.Visible = True
                    DsTemp.Close()
                Else
                    PBIM.Visible = False
                    DsTemp.Close()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a root adds the whole program, and double-clicking a child adds that one
    ''' item, both through MoveSearchRow.
    ''' </summary>
    Private Sub TR_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If TR.SelectedNodes.Count = 0 Then Exit Sub

        MoveSearchRow(TR.SelectedNodes(0).Tag)
    End Sub

    Private Sub TR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim KeyAscii As Short

        KeyAscii = CShort(e.KeyCode)
        ' KeyCode for Enter equals Asc(vbCr), 13, and for Space equals Asc(" "), 32, so either key
        ' adds the selection.
        If KeyAscii = Asc(vbCr) Or KeyAscii = Asc(" ") Then
            If TR.SelectedNodes.Count = 0 Then Exit Sub
            MoveSearchRow(TR.SelectedNodes(0).Tag)
        End If
    End Sub

    ''' <summary>
    ''' Opens the color pictures dialog for one exercise. For an exercise node it uses the node's
    ''' tag and text. For a program node it uses the selected thumbnail, and the name comes from the
    ''' exercise row according to NameType. The code and counter are split from the tag's first
    ''' part.
    ''' </summary>
    Private Sub PBIM_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim FG As String
        Dim S As String
        Dim R As CADORecordset
        Dim Item As RasterImageListItem
        Dim SQL As String
        Dim Form As New FmColorPics()

        'FIRST DETERMINE IF THE HISTORY OR THE INDIVIDUAL PICTURE IS SELECTED
        FG = TR.SelectedNodes(0).Tag
        'CASE 1 - SEARCH TREE IS SELECTED
        If InStr(FG, "|") = 0 Then
            If IMList.SelectedItems.Count = 0 Then
                Item = Nothing
            Else
                Item = IMList.SelectedItems.Item(0)
            End If
            If Item Is Nothing Then
                If TR.SelectedNodes.Count = 0 Then
                    MsgBox("A program or exercise must be selected to view.", MsgBoxStyle.OkOnly, Security.Title)
                    Exit Sub
                End If
            End If
            If Item Is Nothing Then
                FG = CStr(TR.SelectedNodes(0).Tag)
            Else
                FG = CStr(Item.Tag)
            End If
            R = New CADORecordset
            S = FG.Substring(0, InStr(FG, "|") - 1)
            SQL = "Select Exercise_Description, CommonName from Exercise Where Exercise_Counter = " &
                S.Substring(1) & " and Exercise_Code = '" & S.Substring(0, 1) & "'"
            R.Open(SQL, DB, False)
            If R.EOF Then
                Exit Sub
            Else
                If NameType = "C" Then
                    Form.Exercise_Description = R(1).Value 'Common Name
                Else
                    Form.Exercise_Description = R(0).Value
                End If
            End If
            R.Close()
        Else  'If a picture name is selected Then
            Form.Exercise_Description = TR.SelectedNodes(0).Text
        End If

        ' Example: "A12|pic12h" gives code "A" and counter 12 for the dialog.
        FG = FG.Substring(0, InStr(FG, "|") - 1)
        Form.Exercise_Code = FG.Substring(0, 1)
        Form.Exercise_Counter = CShort(FG.Substring(1))
        Form.ShowDialog(FBase)
    End Sub

    ''' <summary>
    ''' Resets the shared menu to the exercise items, then adjusts it for the control that opened
    ''' it. The thumbnail list uses the item under the pointer. A missing, root or standard-text
    ''' tree selection shows only the program actions. An exercise node keeps the exercise items.
    ''' </summary>
    Private Sub MMSelect_Popup(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim DsTemp As New CADORecordset
        Dim Item As RasterImageListItem
        Dim S As String
        Dim SQL As String
        Dim Pt As Point

        ABBookmark.Text = "Bookmark"
        IMList.SelectAll(False)
        ABFavorite.Visible = True
        ABBookmark.Visible = True
        ABColor.Visible = True
        ABView.Visible = True
        ABActivate.Visible = False
        ABReprint.Visible = False
        ABDelete.Visible = False

        ' The menu's source control is read late-bound through sender, which is the ContextMenu.
        If sender.sourcecontrol.name = IMList.Name Then
            Pt = IMList.PointToClient(Control.MousePosition)
            Item = IMList.HitTest(Pt.X, Pt.Y)
            ' Standard-text thumbnails have tags starting with "P" and no exercise row, so the
            ' exercise items are disabled, as they are over empty space.
            If Item Is Nothing OrElse Item.Tag.substring(0, 1) = "P" Then
                ABView.Enabled = False
                ABBookmark.Enabled = False
                ABFavorite.Enabled = False
                ABColor.Enabled = False
                Exit Sub
            End If
            ' The item under the pointer is selected here because the Favorites and Bookmark
            ' handlers read the selected thumbnail, while SelectAll(False) above cleared any
            ' earlier one.
            Item.Selected = True

            ABView.Enabled = True
            ABColor.Enabled = True
            ABBookmark.Enabled = True
            ABFavorite.Enabled = True
            S = Item.Tag.Substring(0, InStr(Item.Tag, "|") - 1)
            SQL = "Select Exercise_Description, HasVideo from Exercise Where Exercise_Counter = " & _
                S.Substring(1) & " and Exercise_Code = '" & S.Substring(0, 1) & "'"
            DsTemp.Open(SQL, DB, False)
            If DsTemp.EOF Then Exit Sub
            ' A leading "*" on the description marks a bookmarked exercise, so the item offers
            ' removal; ABBookmark_Click branches on this text.
            If DsTemp.Fields(0).Value.substring(0, 1) = "*" Then
                ABBookmark.Text = "Remove Bookmark"
            End If
            ' Color pictures are offered only for exercises whose HasVideo field is set.
            If DsTemp(1).Value Then
                ABColor.Enabled = True
            Else
                ABColor.Enabled = False
            End If
            DsTemp.Close()
        ElseIf TR.SelectedNodes.Count = 0 OrElse InStr(TR.SelectedNodes(0).Tag, "|") = 0 OrElse TR.SelectedNodes(0).Tag.substring(0, 1) = "P" Then
            ABFavorite.Visible = False
            ABBookmark.Visible = False
            ABColor.Visible = False
            ABView.Visible = False
            ABActivate.Visible = True
            ABReprint.Visible = True
            ABDelete.Visible = True
            If TR.SelectedNodes.Count = 0 Then
                ABActivate.Enabled = False
                ABReprint.Enabled = False
                ABDelete.Enabled = False
            Else
                ABActivate.Enabled = True
                ABReprint.Enabled = True
                ABDelete.Enabled = True
            End If
        Else
            ABView.Enabled = True
            ABBookmark.Enabled = True
            ABFavorite.Enabled = True
            ' For an exercise node, the bookmark star is read from the node text rather than from
            ' the database.
            If TR.SelectedNodes(0).Text.Substring(0, 1) = "*" Then
                ABBookmark.Text = "Remove Bookmark"
            End If
            Pt = IMList.PointToClient(Control.MousePosition)
            Item = IMList.HitTest(Pt.X, Pt.Y)
            If Item Is Nothing Then
                S = TR.SelectedNodes(0).Tag.substring(0, InStr(TR.SelectedNodes(0).Tag, "|") - 1)
            Else
                S = Item.Tag.Substring(0, InStr(Item.Tag, "|") - 1)
            End If
            SQL = "Select Exercise_Description, HasVideo from Exercise Where Exercise_Counter = " & _
                S.Substring(1) & " and Exercise_Code = '" & S.Substring(0, 1) & "'"
            DsTemp.Open(SQL, DB, False)
            If DsTemp.EOF Then Exit Sub
            If DsTemp(1).Value Then
                ABColor.Enabled = True
            Else
                ABColor.Enabled = False
            End If
            DsTemp.Close()
        End If

    End Sub

    ''' <summary>
    ''' Used when Favorites has no submenu. It inserts a favorite with practitioner code 0 and the
    ''' current Windows account name, with single quotes doubled. The exercise comes from the item
    ''' under the pointer when the menu opened on the thumbnail list, otherwise from the tree node.
    ''' </summary>
    Private Sub ABFavorite_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim S As String
        Dim Item As RasterImageListItem
        Dim SQL As String
        Dim Pt As Point
        Dim E1 As Exception

        IMList.SelectAll(False)
        If Menu.SourceControl.Name = IMList.Name Then
            Pt = IMList.PointToClient(Control.MousePosition)
            Item = IMList.HitTest(Pt.X, Pt.Y)
            S = Item.Tag.Substring(0, InStr(Item.Tag, "|") - 1)
        Else
            S = TR.SelectedNodes(0).Tag.Substring(0, InStr(TR.SelectedNodes(0).Tag, "|") - 1)
        End If
        SQL = "Insert into Favorites (Practitioner_Code, Exercise_Counter, Exercise_Code, UserId) "
        SQL = SQL & "Values (0, "
        SQL = SQL & S.Substring(1) & ", '"
        SQL = SQL & S.Substring(0, 1) & "', '"
        SQL = SQL & System.Security.Principal.WindowsIdentity.GetCurrent().Name.ToString().Replace("'", "''") & "')"
        ' Any database error from the insert is caught and ignored, so the user sees no message
        ' whether or not the row was added.
        Try
            DC.Execute(SQL)
        Catch E1
            'DO NOTHING
        End Try
    End Sub

    Private Sub ABUser_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim S As String
        Dim SQL As String
        Dim I As Int16
        Dim I2 As Integer
        Dim M As MenuItem
        Dim E1 As Exception
        Dim Item As RasterImageListItem
        Dim Count As Short = 0

        M = CType(sender, MenuItem)
        ' A selected thumbnail takes priority over the tree node; MMSelect_Popup selects the item
        ' under the pointer when the menu opens on the list.
        If IMList.SelectedItems.Count = 0 Then
            Item = Nothing
        Else
            Item = IMList.SelectedItems.Item(0)
        End If
        If Item Is Nothing Then
            I2 = InStr(TR.SelectedNodes(0).Tag, "|")
            S = TR.SelectedNodes(0).Tag.Substring(0, I2 - 1)
        Else
            I2 = InStr(Item.Tag, "|")
            S = Item.Tag.Substring(0, I2 - 1)
        End If
        Dim S1 As String = S.Substring(0, 1)
        I = CShort(S.Substring(1))
        ' Submenu index 0 is All Users and stores Practitioner_Code -1. For any other index the
        ' practitioner recordset is walked to the Index-th row whose code is above 1, as in the
        ' submenu, and that row's code is used. Index 3 reads the third such row.
        If M.Index = 0 Then
            I2 = -1 'I.e. for all users
        Else
            DsPractitioner.MoveFirst()
            Count = 0
            Do
                If DsPractitioner.Fields("Practitioner_Code").value > 1 Then Count = CShort(Count + 1)
                If Count = M.Index Then Exit Do
                DsPractitioner.MoveNext()
            Loop
            I2 = DsPractitioner.Fields("Practitioner_Code").value
        End If

        ' Example: "A12" with "All Users" inserts Practitioner_Code -1, counter 12 and code 'A'.
        ' As with the other favorites insert, any database error is ignored.
        SQL = "Insert into Favorites (Practitioner_Code, Exercise_Counter, Exercise_Code) "
        SQL = SQL & "Values (" & I2 & ", "
        SQL = SQL & I.ToString & ", '"
        SQL = SQL & S1 & "')"

        Try
            DC.Execute(SQL)
        Catch E1
            'DO NOTHING
        End Try
    End Sub

    ''' <summary>
    ''' Toggles the "*" bookmark mark at the front of an exercise's description and common name,
    ''' chosen by the menu text set in MMSelect_Popup. It then reruns the search so the tree shows
    ''' the new names.
    ''' </summary>
    Private Sub ABBookmark_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim S As String
        Dim SQL As String
        Dim I As Int16
        Dim I2 As Integer
        Dim Item As RasterImageListItem
        Dim M As MenuItem
        Dim R As New CADORecordset
        Dim Count As Integer = 0
        M = CType(sender, MenuItem)
        If IMList.SelectedItems.Count = 0 Then
            Item = Nothing
        Else
            Item = IMList.SelectedItems.Item(0)
        End If
        If Item Is Nothing Then
            I2 = InStr(TR.SelectedNodes(0).Tag, "|")
            S = TR.SelectedNodes(0).Tag.Substring(0, I2 - 1)
        Else
            I2 = InStr(Item.Tag, "|")
            S = Item.Tag.Substring(0, I2 - 1)
        End If
        Dim S1 As String = S.Substring(0, 1)
        I = CShort(S.Substring(1))
        If M.Text = "Remove Bookmark" Then
            SQL = "Select Exercise_Description, CommonName from Exercise where Exercise_Counter = " & _
                I.ToString & " and Exercise_Code = '" & S1 & "'"
            R.Open(SQL, DB, False)
            If R.EOF Then
                Exit Sub
            Else
                SQL = "Update Exercise Set Exercise_Description = '"
                S = R.Fields("Exercise_Description").value
                ' Removal drops the first character of each name. Example: "*Squat" becomes
                ' "Squat". Single quotes are doubled before the value goes into the literal.
                S = S.Substring(1)
                SQL = SQL & S.Replace("'", "''") & "'"
                If Not IsDBNull(R.Fields("CommonName").value) Then
                    S = R.Fields("CommonName").value
                    S = S.Substring(1)
                    SQL = SQL & ", " & "CommonName = '" & S.Replace("'", "''") & "'"
                End If
                SQL = SQL & " where Exercise_Counter = " & I.ToString
                SQL = SQL & " and Exercise_Code = '" & S1 & "'"
            End If
            R.Close()
        Else
            ' Adding prefixes "*" in the database itself, so the mark appears wherever these names
            ' are read, including MMSelect_Popup's test.
            SQL = "Update Exercise set Exercise_Description = '*' + Exercise_Description, "
            SQL = SQL & "CommonName = '*' + CommonName where "
            SQL = SQL & "Exercise_Counter = " & I.ToString
            SQL = SQL & " and Exercise_Code = '" & S1 & "'"
        End If

        DC.Execute(SQL)
        Search()
    End Sub

    ''' <summary>
    ''' Each menu handler below calls the matching button handler with Me and Nothing; none of those
    ''' handlers read their arguments.
    ''' </summary>
    Private Sub ABViewEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        PBView_Click(Me, Nothing)
    End Sub

    Private Sub ABColor_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        PBIM_Click(Me, Nothing)
    End Sub

    Private Sub ABReprint_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        PBReprint_Click(Me, Nothing)

    End Sub
    Private Sub ABActivate_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        PBActivate_Click(Me, Nothing)
    End Sub
    Private Sub ABDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        PBDelete_Click(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Lays the tab out for a new client rectangle. The thumbnail list fills the height below the
    ''' search buttons, the tree keeps its left edge and takes the remaining width, and the three
    ''' program buttons are centred under it.
    ''' </summary>
    Public Sub Resize(ByVal R As System.Drawing.Rectangle) Implements ITab.Resize
        IMList.Top = PBSearch.Top + PBSearch.Height + 5
        IMList.Height = R.Height - IMList.Top - 5
        IMList.Width = TR.Left - 10
        IMList.Left = 5
        TP.Size = R.Size
        TR.Height = TP.Height - TR.Top - 50 : TR.Width = TP.Width - L.Left - 3
        ResizeNodes()
        PBReprint.Top = TR.Top + TR.Height + 5
        ' Example: tree left 330, width 500, buttons 101 + 91 + 91 + 10 = 293, so Left = CInt(330
        ' + 103.5) = 434, because CInt rounds 433.5 to the even 434.
        PBReprint.Left = CInt(TR.Left + (TR.Width - (PBReprint.Width + PBActivate.Width + PBDelete.Width + 10)) / 2)
        PBActivate.Top = PBReprint.Top
        PBActivate.Left = PBReprint.Left + PBReprint.Width + 5
        PBDelete.Top = PBReprint.Top
        PBDelete.Left = PBActivate.Left + PBActivate.Width + 5
        ' Clears the selection and selects the same node again, so the selection-driven display is
        ' refreshed for the new layout.
        If TR.SelectedNodes.Count Then
            Dim SN As UltraTreeNode = TR.SelectedNodes(0)
            TR.SelectedNodes.Clear()
            SN.Selected = True
        End If
    End Sub


End Class
