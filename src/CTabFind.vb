' Builds a search tab page at run time from code. It adds option sets for find type, list style
' and name style, a text entry, Search/Clear/View/Next/Previous buttons, and a context menu. The
' constructor reads the tab's row from the Tabs table and names the page. It then calls the Add*
' builders in a fixed order, because each later builder positions its controls from ones built
' earlier (GFindType, GListType, GNameType, L1, EN, PBSearch, PBView, PBNext). Finally it picks
' the default search and name codes, checks the matching option items and calls ChangeSearchType.
Option Strict Off
Option Explicit On

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.Misc
Imports Leadtools.WinForms

Partial Public Class CTabFind
    Implements ITab
    ''' <summary>
    ''' Page that every built control is added to; its Name, Text and Tag are set in the constructor
    ''' from TabId and the Tabs row.
    ''' </summary>
    Private TP As UltraTabPageControl
    Private LB As ListBox
    Private TR As TreeView
    Private IM As RasterImageViewer
    Private ImList As RasterImageList
    Private PHolder As GroupBox
    Private EN As TextBox
    Private LEntry As Label
    Private GFindType As UltraGroupBox
    Private RBFindType As UltraOptionSet
    Private GListType As UltraGroupBox
    Private RBListType As UltraOptionSet
    Private GNameType As UltraGroupBox
    Private RBNameType As UltraOptionSet
    Private LFound As Label
    Private L1 As UltraGroupBox
    Private DsExercises As CADORecordset
    Private DsProtocols As CADORecordset
    ''' <summary>
    ''' One-letter list-style code: "L", "N" or anything else, mapped in the constructor to
    ''' RBListType items 0, 1 and 2.
    ''' </summary>
    Private SearchType As String
    ''' <summary>
    ''' One-letter name-style code; "A" selects RBNameType item 0 and any other value selects item
    ''' 1.
    ''' </summary>
    Private NameType As String
    Private PBNext As Button
    Private PBPrev As Button
    Private PBSearch As Button
    Private PBView As Button
    Private PBClear As Button
    Private PBIM As Button
    Private StartCounter As Short
    Private PicCount As Short
    Private ImPic As New Collection
    Private LPic As New Collection
    Private PBPic As New Collection
    Private TTip As ToolTip
    Private Exercises As CExercises
    Private IsFBase As Boolean
    ''' <summary>
    ''' Held as Object so that, with Option Strict Off, members of the parent form are reached by
    ''' late binding.
    ''' </summary>
    Private BForm As Object
    Private Menu As ContextMenu
    Private ABBookmark As MenuItem
    Private ABView As MenuItem
    Private ABFavorite As MenuItem
    Private ABColor As MenuItem
    Private colorPics As Boolean = False
    Public ReadOnly Property TPName() As String Implements ITab.TPName
        Get
            ' Returns "TPFind" for a negative TabId, otherwise "TP" followed by the tab's Name
            ' from the Tabs row.
            TPName = TP.Name
        End Get

    End Property

    ''' <summary>
    ''' TabId selects the Tabs row; a negative TabId marks the general Find tab, whose defaults come
    ''' from the registry instead of the table.
    ''' </summary>
    Sub New(ByVal TabId As Short, ByRef TB As UltraTab, ByRef Exers As CExercises)
        'Called by Case Find of AddTabs in CForm
        Dim R As New CADORecordset

        ' The UltraTab's existing page is reused, so all controls built below end up on the tab
        ' the caller passed in.
        TP = TB.TabPage
        Exercises = Exers        'Uses the Exercises passed in by the caller
        '  First,  get the name of the Tab
        Dim SSQL As String
        SSQL = "Select Name, Criteria, Description, DropDownFlag, MusclesFlag, "
        SSQL = SSQL & "PictureFlag, ProtocolFlag, MusclesGroupFlag, DefaultSearchType, "
        SSQL = SSQL & "DefaultNameType from Tabs where "
        ' TabId is a Short, so CStr yields a plain numeric literal in the WHERE clause.
        SSQL = SSQL & "TabId = " & CStr(TabId)
        R.Open(SSQL, DB, False)
        SearchType = CType(IIf(TabId < 0, "L", R.Fields("DefaultSearchType").Value), String) 'If the tab is the Find, then L fromthis class, 
        'else it is from the database table " Tabs" as chosen by Admin.
        NameType = CType(IIf(TabId < 0, "A", R.Fields("DefaultNameType").Value), String) 'If the tab is the Find, then A fromthis class, 
        'else it is from the database table " Tabs" as chosen by Admin.
        TP.Name = CStr(IIf(TabId < 0, "TPFind", "TP" & R.Fields("Name").Value))
        ' The same caption goes on the page and on its tab header, so both show either "Find" or
        ' the configured tab name.
        TP.Text = CStr(IIf(TabId < 0, "Find", R.Fields("Name").Value))
        TB.Text = TP.Text
        ' TabId is kept as text in the page Tag.
        TP.Tag = CStr(TabId)

        TTip = New ToolTip()

        'Check if Base Form is Finished Version (IsFBase = True) or Older version (IsFBase = False)
        If TB.TabControl.Parent.Name = "FmBase" Then
            ' IsFBase records whether the tab control sits directly on the form named "FmBase";
            ' any other parent sets it False.
            IsFBase = True
        Else
            IsFBase = False
        End If

        BForm = TB.TabControl.Parent


        ' Order matters: AddOptions places its boxes right of GFindType, AddEntry uses L1 from
        ' AddOptions, and AddButtons positions against EN, GFindType and PBView. Reordering these
        ' calls would read controls that are still Nothing.
        AddFindType(TabId)
        AddOptions(TabId)
        ' AddMenu comes before AddEntry and AddButtons and does not use their controls.
        AddMenu()
        AddEntry(TabId)
        AddButtons(TabId)
        AddLB(TabId)


        AddPic(TabId)

        ' Set default Search Type and Name Type
        If TabId < 0 Then
            ' The registry default is "PicName", so a missing value gives "N". "List" gives "L",
            ' and any other stored text gives "P".
            If GetReg("DefaultTabStyle", "PicName") = "List" Then
                SearchType = "L"
            ElseIf GetReg("DefaultTabStyle", "PicName") = "PicName" Then
                SearchType = "N"
            Else
                SearchType = "P"
            End If

            ' A missing "Anatomical" value defaults to "True", giving "A"; any stored value other
            ' than "True" gives "C".
            If GetReg("Anatomical", "True") = "True" Then
                NameType = "A"
            Else
                NameType = "C"
            End If
        End If

        ' Indexes follow the item order added in AddOptions: List = 0, Pic w/ Name = 1, Picture =
        ' 2. The ValueChanged handlers are already attached at this point, so changing the checked
        ' item here goes through RBList_CheckedChanged.
        If SearchType = "L" Then
            RBListType.CheckedIndex = 0
        ElseIf SearchType = "N" Then
            RBListType.CheckedIndex = 1
        Else
            RBListType.CheckedIndex = 2
        End If

        ' Index 0 is "Anatomical" and 1 is "Common", as added in AddOptions.
        If NameType = "A" Then
            RBNameType.CheckedIndex = 0
        Else
            RBNameType.CheckedIndex = 1
        End If

        ' The find type always starts on "Anatomical Name". ChangeSearchType then runs once, after
        ' every default has been set.
        RBFindType.CheckedIndex = 0
        ChangeSearchType()
    End Sub

    Private Sub AddFindType(ByVal TabId As Short)
        ' Add Find Type Options
        GFindType = New UltraGroupBox
        ' The group box is 120 high for four items and is enlarged below when a fifth is added.
        GFindType.Text = "Find Type:"
        GFindType.Left = 5
        GFindType.Top = 3
        GFindType.Width = 130
        GFindType.Height = 120
        GFindType.BorderStyle = GroupBoxBorderStyle.RoundedSolid
        GFindType.Font = New Font("Arial", 10)
        TP.Controls.Add(GFindType)

        RBFindType = New UltraOptionSet
        RBFindType.Width = 120
        RBFindType.Height = 90
        RBFindType.Top = 20
        RBFindType.Left = 5
        RBFindType.Appearance.FontData.SizeInPoints = 8
        ' Unlike the other option sets, this one is parented inside GFindType, so its Top and Left
        ' are relative to the group box.
        RBFindType.Parent = GFindType
        RBFindType.ItemSpacingVertical = 6
        RBFindType.BackColor = Color.FromArgb(226, 230, 232)
        RBFindType.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
        RBFindType.UseOsThemes = Infragistics.Win.DefaultableBoolean.False
        RBFindType.BorderStyle = Infragistics.Win.UIElementBorderStyle.None

        RBFindType.Items.Add(New ValueListItem("Anatomical Name"))
        RBFindType.Items.Add(New ValueListItem("Common Name"))
        RBFindType.Items.Add(New ValueListItem("Exercise Number"))
        RBFindType.Items.Add(New ValueListItem("Protocols"))
        ' "Education Topics" is offered only when Security.Program is not "E". The option set and
        ' box then grow by 22 and 17 pixels to fit it, which also pushes PBView down in
        ' AddButtons.
        If Security.Program <> "E" Then
            RBFindType.Items.Add(New ValueListItem("Education Topics"))
            RBFindType.Height = 112
            GFindType.Height = 137
        End If

        ' The same unchecked/checked image pair is given for every glyph state, so hover and
        ' disabled states look like the normal ones.
        RBFindType.GlyphInfo = New RadioButtonImageGlyphInfo(New Size(16, 16), My.Resources.RBUnchecked, My.Resources.RBChecked, _
                                                             My.Resources.RBUnchecked, My.Resources.RBChecked, _
                                                             My.Resources.RBUnchecked, My.Resources.RBChecked, _
                                                             My.Resources.RBUnchecked, My.Resources.RBChecked, _
                                                             My.Resources.RBUnchecked, My.Resources.RBChecked)

        AddHandler RBFindType.ValueChanged, AddressOf RBFindType_CheckedChanged
    End Sub

    Private Sub AddOptions(ByVal Tabid As Short)

        GListType = New UltraGroupBox
        GListType.Width = 225
        GListType.Height = 40
        GListType.Top = 3
        ' Left is 5 + 130 + 10 = 145, just right of the find-type box.
        GListType.Left = GFindType.Left + GFindType.Width + 10
        GListType.Visible = True
        GListType.Text = "Search List Options:"
        GListType.UseAppStyling = False
        GListType.BorderStyle = GroupBoxBorderStyle.RoundedSolid
        GListType.Font = New Font("Arial", 10)
        TP.Controls.Add(GListType)

        RBListType = New UltraOptionSet
        RBListType.Width = 190
        RBListType.Height = 20
        ' RBListType is added to TP rather than to GListType, so these are page coordinates: Top 3
        ' + 28 = 31, Left 145 + 15 = 160. They place it over the lower part of the group box.
        RBListType.Top = GListType.Top + 28
        RBListType.Left = GListType.Left + 15
        RBListType.BackColor = Color.FromArgb(226, 230, 232)
        RBListType.Appearance.BackColorDisabled = Color.FromArgb(226, 230, 232)
        RBListType.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
        RBListType.UseOsThemes = Infragistics.Win.DefaultableBoolean.False
        RBListType.BorderStyle = Infragistics.Win.UIElementBorderStyle.None

        RBListType.Items.Add(New ValueListItem("List"))
        RBListType.Items.Add(New ValueListItem("Pic w/ Name"))
        RBListType.Items.Add(New ValueListItem("Picture"))

        RBListType.GlyphInfo = New RadioButtonImageGlyphInfo(New Size(16, 16), My.Resources.RBUnchecked, My.Resources.RBChecked, _
                                                             My.Resources.RBUnchecked, My.Resources.RBChecked, _
                                                             My.Resources.RBUnchecked, My.Resources.RBChecked, _
                                                             My.Resources.RBUnchecked, My.Resources.RBChecked, _
                                                             My.Resources.RBUnchecked, My.Resources.RBChecked)

        AddHandler RBListType.ValueChanged, AddressOf RBList_CheckedChanged

        TP.Controls.Add(RBListType)

        ' Brought to front because GListType was added first and would otherwise be drawn over the
        ' option set.
        RBListType.BringToFront()


        'Name Type Options
        GNameType = New UltraGroupBox
        GNameType.Width = 180
        GNameType.Height = 40
        GNameType.Top = GListType.Top
        ' Left is 145 + 225 + 10 = 380; Top matches GListType so the two boxes form one row.
        GNameType.Left = GListType.Left + GListType.Width + 10
        GNameType.Font = New Font("Arial", 10)
        GNameType.UseAppStyling = False
        GNameType.BorderStyle = GroupBoxBorderStyle.RoundedSolid
        GNameType.Visible = True
        GNameType.Text = "Search Name Options:"
        TP.Controls.Add(GNameType)

        RBNameType = New UltraOptionSet
        RBNameType.Width = 150
        RBNameType.Height = 20
        ' Also placed on TP in page coordinates, at Top 31 and Left 395, over GNameType.
        RBNameType.Top = GNameType.Top + 28
        RBNameType.Left = GNameType.Left + 15
        RBNameType.BackColor = Color.FromArgb(226, 230, 232)
        RBNameType.Appearance.BackColorDisabled = Color.FromArgb(226, 230, 232)
        RBNameType.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
        RBNameType.UseOsThemes = Infragistics.Win.DefaultableBoolean.False
        RBNameType.BorderStyle = Infragistics.Win.UIElementBorderStyle.None

        RBNameType.Items.Add(New ValueListItem("Anatomical"))
        RBNameType.Items.Add(New ValueListItem("Common"))

        RBNameType.GlyphInfo = New RadioButtonImageGlyphInfo(New Size(16, 16), My.Resources.RBUnchecked, My.Resources.RBChecked, _
                                                             My.Resources.RBUnchecked, My.Resources.RBChecked, _
                                                             My.Resources.RBUnchecked, My.Resources.RBChecked, _
                                                             My.Resources.RBUnchecked, My.Resources.RBChecked, _
                                                             My.Resources.RBUnchecked, My.Resources.RBChecked)


        AddHandler RBNameType.ValueChanged, AddressOf RBNameType_CheckedChanged

        TP.Controls.Add(RBNameType)

        RBNameType.BringToFront()


        ' L1 is a 2-pixel-high filled group box used as a horizontal separator line below the
        ' option boxes.
        L1 = New UltraGroupBox
        L1.Text = ""
        L1.UseAppStyling = False
        L1.BorderStyle = GroupBoxBorderStyle.Custom
        ' Top is 3 + 40 + 14 = 57, and AddEntry positions the entry row 10 pixels below this.
        L1.Top = GNameType.Top + GNameType.Height + 14
        L1.Left = GFindType.Left + GFindType.Width + 5
        ' The width uses TP.Width as it is at construction, stretching to 5 pixels from the page's
        ' right edge.
        L1.Width = TP.Width - L1.Left - 5
        L1.BackColor = Color.FromArgb(164, 168, 171)
        L1.Height = 2
        TP.Controls.Add(L1)

    End Sub

    Private Sub AddMenu()
        Menu = New ContextMenu
        ' The popup handler is attached before any items exist; the items below are all added
        ' during this call.
        AddHandler Menu.Popup, AddressOf MMSelect_Popup
        ABBookmark = New MenuItem("Bookmark")
        AddHandler ABBookmark.Click, AddressOf ABBookmark_Click
        Menu.MenuItems.Add(ABBookmark)

        ' Or does not short-circuit, so both registry values are read. If either is "True", one
        ' plain item handled by ABFavorite_Click replaces the per-user submenu.
        If GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True" Then
            ABFavorite = New MenuItem("Add to Favorites", AddressOf ABFavorite_Click)

            Menu.MenuItems.Add(ABFavorite)
        Else
            ' Here "Add to Favorites" has no click handler of its own and acts only as a parent
            ' for the submenu items below.
            ABFavorite = New MenuItem("Add to Favorites")
            Menu.MenuItems.Add(ABFavorite)

            ' "All Users" and every practitioner entry share ABUser_Click.
            ABFavorite.MenuItems.Add("All Users", AddressOf ABUser_Click)

            ' DsPractitioner is a recordset outside this class. It is rewound first and left at
            ' EOF when the loop ends.
            DsPractitioner.MoveFirst()
            Do Until DsPractitioner.EOF
                ' Only practitioners whose code is greater than 1 get an entry, so codes 1 and
                ' below are left off the submenu.
                If DsPractitioner.Fields("Practitioner_Code").value > 1 Then
                    ABFavorite.MenuItems.Add(CStr(DsPractitioner.Fields("Practitioner_Name").value), AddressOf ABUser_Click)
                End If
                DsPractitioner.MoveNext()
            Loop
        End If

        ABView = New MenuItem("View/Edit")
        AddHandler ABView.Click, AddressOf ABViewEdit_Click
        Menu.MenuItems.Add(ABView)

        ABColor = New MenuItem("View Color Photos")
        AddHandler ABColor.Click, AddressOf ABColor_Click
        Menu.MenuItems.Add(ABColor)

    End Sub

    Private Sub AddEntry(ByVal TabId As Short)

        LEntry = New Label
        LEntry.Text = "Find Text:"
        ' Left is 5 + 130 + 5 = 140, aligned with L1; Top is 57 + 10 = 67.
        LEntry.Left = GFindType.Left + GFindType.Width + 5
        LEntry.Top = L1.Top + 10
        LEntry.Width = 54
        LEntry.Height = 23
        LEntry.ForeColor = Color.Black
        TP.Controls.Add(LEntry)

        EN = New TextBox
        ' The name carries TabId so each tab's entry box has a distinct name.
        EN.Name = "EnFind" & CStr(TabId)
        EN.Top = L1.Top + 10
        ' Left is 140 + 54 + 1 = 195, directly after the label.
        EN.Left = LEntry.Left + LEntry.Width + 1
        EN.Width = 290
        EN.Height = 23
        EN.ForeColor = Color.Black
        TP.Controls.Add(EN)


    End Sub

    Private Sub AddButtons(ByVal TabId As Short)
        PBSearch = New Button
        'Add controls PBSearch, PBClear, PBNext, PBPrev, and PBView
        PBSearch.AccessibleDescription = "Search"
        PBSearch.FlatAppearance.BorderSize = 0
        PBSearch.Name = "PBSearch" & CStr(TabId)
        PBSearch.ImageAlign = ContentAlignment.MiddleCenter
        PBSearch.FlatStyle = FlatStyle.Flat
        PBSearch.Width = 86
        PBSearch.Height = 31
        ' Left is 195 + 290 + 5 = 490; Top is 2 above EN so the 31-high image button is centred on
        ' the text box row.
        PBSearch.Left = EN.Left + EN.Width + 5
        PBSearch.Top = EN.Top - 2
        PBSearch.Image = My.Resources._84x29Search
        AddHandler PBSearch.Click, AddressOf PBSearch_Click
        ' Tooltips are attached only when the "Bubble" registry value is "True", which is also its
        ' default. The same check is repeated for each button.
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(PBSearch, "Find the exercises based upon the selected criteria")
        End If

        TP.Controls.Add(PBSearch)

        PBClear = New Button
        PBClear.Name = "PBClear" & CStr(TabId)
        PBClear.AccessibleDescription = "Clear"
        PBClear.ImageAlign = ContentAlignment.MiddleCenter
        PBClear.FlatStyle = FlatStyle.Flat
        PBClear.FlatAppearance.BorderSize = 0
        PBClear.Width = 76
        PBClear.Height = 31
        ' Left is 490 + 86 + 5 = 581, on the same row as PBSearch.
        PBClear.Left = PBSearch.Left + PBSearch.Width + 5
        PBClear.Top = PBSearch.Top
        PBClear.Image = My.Resources._74x29Clear
        AddHandler PBClear.Click, AddressOf PBClear_Click
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(PBClear, "Clears the Found List and all Search Criteria")
        End If

        TP.Controls.Add(PBClear)

        PBView = New Button
        PBView.AccessibleDescription = "View Edit"
        PBView.ImageAlign = ContentAlignment.MiddleCenter
        PBView.Name = "PBView" & CStr(TabId)
        PBView.Width = 111
        PBView.Height = 31
        PBView.FlatStyle = FlatStyle.Flat
        PBView.FlatAppearance.BorderSize = 0
        ' PBView sits under the find-type box: Top 3 + 120 + 5 = 128, or 3 + 137 + 5 = 145 when
        ' the fifth find type was added.
        PBView.Top = GFindType.Top + GFindType.Height + 5
        PBView.Left = 5
        PBView.Image = My.Resources._109x29ViewEdit
        AddHandler PBView.Click, AddressOf PBView_Click
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(PBView, "View the selected exercise")
        End If

        TP.Controls.Add(PBView)

        PBNext = New Button
        PBNext.AccessibleDescription = "Next"
        PBNext.Name = "PBNext"
        PBNext.FlatStyle = FlatStyle.Flat
        PBNext.FlatAppearance.BorderSize = 0
        PBNext.Width = 71
        PBNext.Height = 31
        ' Right-aligned against the page width as it is at construction. PBPrev is placed a
        ' further 76 pixels to the left of it.
        PBNext.Left = TP.Width - 76
        PBNext.Top = PBView.Top
        PBNext.ImageAlign = ContentAlignment.MiddleCenter
        PBNext.Image = My.Resources._69x29Next
        ' Next and Previous start disabled and are enabled only by code outside this constructor.
        PBNext.Enabled = False
        AddHandler PBNext.Click, AddressOf PBNext_Click
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(PBNext, "Gets the next group of found exercises")
        End If
        TP.Controls.Add(PBNext)

        PBPrev = New Button
        PBPrev.AccessibleDescription = "Previous"
        PBPrev.Name = "PBPrev"
        PBPrev.FlatStyle = FlatStyle.Flat
        PBPrev.FlatAppearance.BorderSize = 0
        PBPrev.Width = 71
        PBPrev.Height = 31
        PBPrev.Top = PBNext.Top
        ' PBNext.Left must already be set, since Previous is positioned relative to it.
        PBPrev.Left = PBNext.Left - 76
        PBPrev.ImageAlign = ContentAlignment.MiddleCenter
        PBPrev.Image = My.Resources._69x29Back
        PBPrev.Enabled = False
        AddHandler PBPrev.Click, AddressOf PBPrev_Click
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(PBPrev, "Gets the previous group of found exercises")
        End If
        TP.Controls.Add(PBPrev)

    End Sub

End Class
