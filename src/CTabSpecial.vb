''' <summary>
''' Builds and runs one exercise-search tab. The constructor lays out on the tab page the option
''' sets, a search pane holding the CSearchGroups criteria, a result list with a preview beside it,
''' paging buttons and a shared context menu, then restores the saved display choices. Search turns
''' the tab's criteria links, the CSearchGroups text, module filters and office filters into one SQL
''' statement and opens it into DsExercises. The rows then show as a list with a preview (SearchType
''' "L") or as pages of picture viewers (SearchType "N" or "P"), and colorPics switches to a
''' one-row-per-exercise colour layout. Every later action (double click, drag, menu item,
''' view/edit, bookmark, favourite) turns the clicked control back into a row position and walks
''' DsExercises from its first row to reach it. StartCounter, PicCount, the control names and the
''' query's row order must therefore stay in step.
''' </summary>
Public Class CTabSpecial
    Implements ITab

    ''' <summary>
    ''' Tab page taken from the UltraTab passed to New. Its Name becomes "TP" plus the Tabs row
    ''' name, and the list, preview viewers, option sets and paging buttons are added directly to
    ''' it, behind paneSearch.
    ''' </summary>
    Private TP As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private TB As Infragistics.Win.UltraWinTabControl.UltraTab

    ''' <summary>
    ''' Criteria groups drawn on paneTP. Its HasOneFlag decides whether Search and MenuChange treat
    ''' criteria as present, and GetSearchCriteria supplies the text that GetCriteria splices into
    ''' the query. CB_SelectedIndexChanged replaces it with groups for the chosen library.
    ''' </summary>
    Private CSearchGroups As CSearchGroups

    ''' <summary>
    ''' IM is the single preview beside the list. IMA and IMB are the two 16:9 viewers stacked in
    ''' the same place, which LBSearchSelect uses in colour mode when an exercise has search
    ''' pictures.
    ''' </summary>
    Private IM As Leadtools.WinForms.RasterImageViewer
    Private IMA As Leadtools.WinForms.RasterImageViewer
    Private IMB As Leadtools.WinForms.RasterImageViewer
    ''' <summary>
    ''' Small video button placed in IM's bottom-right corner when the selected row has HasVideo
    ''' set. Its Click goes to PBPic_Click, which reads the row number from the trailing digits of
    ''' its Name.
    ''' </summary>
    Private PBIM As System.Windows.Forms.Button
    ''' <summary>
    ''' Result list. Item N is always row N of DsExercises, because Search adds one item per row in
    ''' query order, and LBSearchSelect, MoveSearchRow, the menu handlers and PBView_Click all rely
    ''' on that match.
    ''' </summary>
    Private LB As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Plain group box laid over the preview area whenever there is no picture to show, so the
    ''' empty spot stays blank instead of showing a stale viewer.
    ''' </summary>
    Private PHolder As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Found-count label. Search fills it and right-aligns it against PBPrev, and Clear empties it.
    ''' </summary>
    Private L As System.Windows.Forms.Label
    Private L1 As Infragistics.Win.Misc.UltraGroupBox
    Private LLibrarySelected As System.Windows.Forms.Label
    Private GListType As Infragistics.Win.Misc.UltraGroupBox
    Private RBListType As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Private GNameType As Infragistics.Win.Misc.UltraGroupBox
    Private RBNameType As Infragistics.Win.UltraWinEditors.UltraOptionSet
    ''' <summary>
    ''' Top of the button row, computed in AddButtons from the criteria pane's bottom edge. AddLabel
    ''' reads it, so AddButtons must run first.
    ''' </summary>
    Private BTop As Integer
    ''' <summary>
    ''' Result set of the last search, or Nothing before the first search and after Clear. Row
    ''' positions in it are the shared index for list items, picture names and menu actions, and
    ''' methods that take an index check for Nothing before walking it.
    ''' </summary>
    Private DsExercises As CADORecordset
    ''' <summary>
    ''' Display style: "L" is the list with preview, "N" is pictures with name labels, and "P" is
    ''' pictures only. The values match RBListType indexes 0, 1 and 2.
    ''' </summary>
    Private SearchType As String = "N"
    ''' <summary>
    ''' "A" shows Exercise_Description. "C" shows CommonName, but only when that field is longer
    ''' than one character; otherwise the description is used.
    ''' </summary>
    Private NameType As String = "A"

    Private PBNext As Button
    Private PBPrev As Button
    Private PBSearch As Button
    Private PBView As Button
    Private PBClear As Button
    Private PBSearchCrit As Button

    Private CB As Infragistics.Win.UltraWinEditors.UltraComboEditor

    ''' <summary>
    ''' Per-control collections keyed by control Name so that pages reuse the same controls. PBPic
    ''' holds video buttons "B&lt;n&gt;", and ImPic and LPic hold the viewers and labels
    ''' "A&lt;n&gt;". ICPic holds colour viewers "A&lt;n&gt;" and "B&lt;n&gt;", and LCPic, PBColor
    ''' and PBCView hold the colour labels and buttons "A&lt;n&gt;".
    ''' </summary>
    Private PBPic As New Collection
    Private ImPic As New Collection
    Private LPic As New Collection
    Private ICPic As New Collection 'Collection to hold image places for color pictures
    Private LCPic As New Collection
    Private LC As New Collection
    Private PBColor As New Collection
    Private PBCView As New Collection

    ''' <summary>
    ''' Row position of the first picture on the current page. Handlers add it to the number parsed
    ''' from a control's Name to get the DsExercises row. For example, viewer "A3" on a page
    ''' starting at 16 means row 19.
    ''' </summary>
    Private StartCounter As Short = 0

    Private TTip As ToolTip

    ''' <summary>
    ''' Page size set by PopulatePictures or PopulateColorPictures. It holds the slot count even
    ''' when fewer rows remain. Next and Prev move StartCounter by it, and Clear or an empty search
    ''' reset it to zero.
    ''' </summary>
    Private PicCount As Short

    Private Exercises As CExercises

    ''' <summary>
    ''' One context menu shared by the list, IM, IMA, IMB and every picture viewer. Its Popup
    ''' handler and item handlers use SourceControl to tell which control opened it.
    ''' </summary>
    Private Menu As ContextMenu
    Private ABBookmark As MenuItem
    Private ABView As MenuItem
    Private ABFavorite As MenuItem

    ''' <summary>
    ''' True when the tab control sits on a form named "FmBase". Only then do RefreshMenu,
    ''' MenuChange and MoveSearchRow touch FBase.
    ''' </summary>
    Private ParentFBase As Boolean
    ''' <summary>
    ''' The tab control's parent form, held as Object so that LBSelect, lBSelect, ClearSelect and
    ''' Exercises are resolved late, at run time.
    ''' </summary>
    Private BForm As Object

    ''' <summary>
    ''' True when the library chosen in CB is an item drawn in red. It makes adding, viewing and
    ''' favourites show a purchase message instead of acting.
    ''' </summary>
    Private Demo As Boolean = False
    ''' <summary>
    ''' Module numbers of the chosen library that are not owned, copied from the combo item. A value
    ''' of -1 in Module0 means the library has no unowned module, and ModuleSearchCriteria then
    ''' filters by owned modules instead.
    ''' </summary>
    Private Module0 As Short = -1
    Private Module1 As Short = -1
    Private Module2 As Short = -1

    Private TabId As Short

    ''' <summary>
    ''' Set by Clear and cleared by Undo. RefreshMenu copies it to FBase.ABUndo.Enabled.
    ''' </summary>
    Private UndoFlag As Boolean = False

    ''' <summary>
    ''' Panel the size of the whole tab, holding paneTP, which holds the criteria, the Search and
    ''' Clear buttons, and the library controls. Search hides it to reveal the results drawn on TP
    ''' beneath, and PBSearchCrit_Click shows it again.
    ''' </summary>
    Private paneSearch As Infragistics.Win.Misc.UltraPanel
    Private paneTP As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    ''' <summary>
    ''' When True, picture mode uses PopulateColorPictures and the list preview uses IMA and IMB for
    ''' search pictures. The constructor reads the "Color" setting again after the controls exist.
    ''' </summary>
    Private colorPics As Boolean = IIf(GetReg("Color", "False") = "True", True, False)

    Private LLibrary As Label

    ''' <summary>
    ''' LModule1 shows the word "Red" in red and LModule2 follows it with the purchase link.
    ''' AddDropDown makes both visible only when at least one library item is marked red.
    ''' </summary>
    Private LModule1 As Label
    Private LModule2 As LinkLabel
    Private LMessage As Label

    ''' <summary>
    ''' True only while New runs. ChangeSearchType returns at once while it is set, because setting
    ''' the option sets from saved choices raises their change handlers before the layout is
    ''' complete.
    ''' </summary>
    Private onLoad As Boolean

#Region "Properties"
    ''' <summary>
    ''' Returns the name assigned in New, "TP" followed by the Name field of the matching Tabs row.
    ''' </summary>
    Public ReadOnly Property TPName() As String Implements ITab.TPName
        Get
            Dim NewTPName As String = TP.Name
            Return NewTPName
        End Get
    End Property
#End Region

#Region "Initialized and Added Methods"

    ''' <summary>
    ''' The call order is required. AddOptions must come before AddPullDown, which positions paneTP
    ''' below GListType. AddPullDown must come before CSearchGroups, which needs paneTP, and
    ''' CSearchGroups before AddButtons, which takes BTop from its pane. AddButtons must come before
    ''' AddDropDown and AddMessage, which place labels under PBSearch. AddLB must come before
    ''' AddMenu, which attaches the menu to LB, and AddMenu before AddPic and AddPictures, which
    ''' give each viewer that menu.
    ''' </summary>
    Public Sub New(ByVal TId As Short, ByRef TabCtrl As Infragistics.Win.UltraWinTabControl.UltraTab, ByRef F As Form, ByRef Exers As CExercises)
        Dim I As Integer
        Dim TabNumber, SearchOption1 As String
        Dim Temp(3) As String

        onLoad = True

        'Get index of tab in table to get name of tp.  Tp name comes from database.
        DsTabs.MoveFirst()
        ' Leaves DsTabs positioned on the row whose TabId equals TId, so the Name reads that
        ' follow take that row's name.
        Do While Not DsTabs.EOF AndAlso DsTabs.Fields("TabId").value <> TId
            DsTabs.MoveNext()
        Loop

        TB = TabCtrl
        TP = TB.TabPage
        Exercises = Exers
        TabId = TId
        TP.Name = "TP" & DsTabs.Fields("Name").Value
        TP.Text = DsTabs.Fields("Name").Value
        ' Each ampersand in the header text is doubled so it is shown as a character instead of
        ' being taken as a mnemonic marker. For example, "Neck & Back" becomes "Neck && Back".
        TB.Text = IIf(TP.Text.Contains("&"), TP.Text.Replace("&", "&&"), TP.Text)

        'Determines if the current tab is part of FBase or FMain and sets up return functionality (of tp.tp)

        If TB.TabControl.Parent.Name = "FmBase" Then
            ParentFBase = True
        Else
            ParentFBase = False
        End If

        ' The parent is stored late-bound in BForm because MoveSearchRow and the view handlers
        ' call members that only that form has.
        BForm = TB.TabControl.Parent
        TP.Tag = CStr(TabId)
        AddOptions(TabId)
        AddPullDown(TabId)

        ' The criteria groups start 1 pixel down on a short pane and 30 pixels down otherwise. For
        ' example, a paneTP 400 high gives an offset of 1, and 500 gives 30.
        CSearchGroups = New CSearchGroups(TabId, paneTP, 1, IIf(paneTP.Height < 430, 1, 30), TP.Width, TP.Height, True)

        TTip = New ToolTip

        'Add essential Elements
        AddLB(TabId)
        ' The Search and Clear buttons go on paneTP so they hide with the criteria. View, Next and
        ' Prev go on TP so they remain with the results.
        AddButtons(TabId)

        'Only the fake tabs have the dropdown
        If TabId < 0 Then
            ' Only negative TabIds get the library combo. Other tabs get the fixed free-exercise
            ' message instead, and LLibrary, LModule1, LModule2 and CB stay Nothing, which Resize
            ' checks for.
            AddDropDown(TabId)
        Else
            AddMessage()
        End If

        AddMenu()

        ' AddPic sizes the preview from LB, so it must follow AddLB.
        AddPic(TabId)
        AddLabel(TabId)

        'Add Picture Locations
        For I = 0 To 20
            ' Pre-creates viewers and labels "A0" to "A20". PopulatePictures creates further ones
            ' on demand when a page needs more slots than exist.
            AddPictures("A" & I)
            AddLabels("A" & I)
        Next

        'Get User Preferred Choices
        TabNumber = "DefaultTabStyle"

        SearchOption1 = "PicName"
        ' A saved "List" gives the list style, "PicName" (also the default when nothing is saved)
        ' gives pictures with names, and any other value gives pictures only.
        If GetReg(TabNumber, SearchOption1) = "List" Then
            SearchType = "L"
        Else
            TabNumber = "DefaultTabStyle"
            SearchOption1 = "PicName"
            If GetReg(TabNumber, SearchOption1) = "PicName" Then
                SearchType = "N"
            Else
                SearchType = "P"
            End If
        End If

        TabNumber = "Anatomical"
        SearchOption1 = "True"
        ' The anatomical name is the default. Anything other than "True" selects common names.
        If GetReg(TabNumber, SearchOption1) = "True" Then
            NameType = "A"
        Else
            NameType = "C"
        End If

        TabNumber = "Color"

        SearchOption1 = "False"
        If GetReg(TabNumber, SearchOption1) = "True" Then
            colorPics = True
        Else
            colorPics = False
        End If


        ' When CheckedIndex changes, RBList_CheckedChanged runs and calls RefreshMenu and
        ' ChangeSearchType. ChangeSearchType returns immediately here because onLoad is still
        ' True, so the visibility of the list and paging buttons is first settled by the first
        ' Resize.
        If SearchType = "L" Then
            RBListType.CheckedIndex = 0
        ElseIf SearchType = "N" Then
            RBListType.CheckedIndex = 1
        Else
            RBListType.CheckedIndex = 2
        End If

        If NameType = "A" Then
            RBNameType.CheckedIndex = 0
        Else
            RBNameType.CheckedIndex = 1
        End If
        ' From here on, option changes re-lay the tab and may re-run the search.
        onLoad = False
    End Sub

    ''' <summary>
    ''' The label goes on paneTP so it disappears with the criteria once results are shown. Resize
    ''' later moves it below the criteria pane or the Search button and centres it.
    ''' </summary>
    Private Sub AddMessage()
        LMessage = New Label
        ' Built from the tab's display text, so the message names the tab it appears on.
        LMessage.Text = "This " & TP.Text & " tab provides over 50 free Exercises. For the complete library see the Search for Exercises Tab."
        LMessage.Width = 600

        LMessage.Height = 80

        LMessage.Top = PBSearch.Top + PBSearch.Height + 10
        LMessage.Font = New Font("Arial", 10, FontStyle.Bold)
        LMessage.Left = CSearchGroups.Pane.Left
        LMessage.Visible = True
        LMessage.TextAlign = ContentAlignment.TopLeft
        paneTP.Controls.Add(LMessage)

    End Sub

    ''' <summary>
    ''' Puts the results toggle button and the two option groups in a row across the top of TP,
    ''' above paneSearch. Left edges chain along: 15 plus 162 plus 10 places GListType at 187, and
    ''' 187 plus 225 plus 10 places GNameType at 422.
    ''' </summary>
    Private Sub AddOptions(ByVal Tabid As Short)

        'Add Button Instructions

        PBSearchCrit = New Button
        PBSearchCrit.Width = 162
        PBSearchCrit.Height = 44
        PBSearchCrit.Top = 2
        PBSearchCrit.Left = 15
        PBSearchCrit.Visible = True
        ' This image is shown while the criteria pane is open. paneSearch_VisibleChanged swaps it
        ' to match what the next click will do.
        PBSearchCrit.Image = My.Resources._160x42ClickHereForSearchResults
        PBSearchCrit.FlatStyle = FlatStyle.Flat
        PBSearchCrit.FlatAppearance.BorderSize = 0
        PBSearchCrit.UseVisualStyleBackColor = False
        PBSearchCrit.BackColor = Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(238, Byte), Integer))
        AddHandler PBSearchCrit.Click, AddressOf PBSearchCrit_Click
        TP.Controls.Add(PBSearchCrit)

        'Add Option Buttons

        GListType = New Infragistics.Win.Misc.UltraGroupBox
        GListType.Width = 225
        GListType.Height = 40
        GListType.Top = 3
        GListType.Left = PBSearchCrit.Left + PBSearchCrit.Width + 10
        GListType.Visible = True
        GListType.Text = "Search List Options:"
        GListType.UseAppStyling = False
        GListType.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedRaised
        GListType.Font = New Font("Arial", 10)
        TP.Controls.Add(GListType)

        RBListType = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        With RBListType
            .Width = 190
            .Height = 20
            ' The option set is placed by offset inside the group box's area but added to TP, not
            ' to the box, so BringToFront keeps it drawn above the box.
            .Top = GListType.Top + 28
            .Left = GListType.Left + 15
            .BackColor = Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
            .UseFlatMode = Infragistics.Win.DefaultableBoolean.True
            .UseOsThemes = Infragistics.Win.DefaultableBoolean.False

            .BorderStyle = Infragistics.Win.UIElementBorderStyle.None

            .Items.Add(New Infragistics.Win.ValueListItem("List"))
            .Items.Add(New Infragistics.Win.ValueListItem("Pic w/ Name"))
            .Items.Add(New Infragistics.Win.ValueListItem("Picture"))
            .GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(New System.Drawing.Size(16, 16), My.Resources.RBUnchecked, My.Resources.RBChecked, My.Resources.RBUnchecked, My.Resources.RBChecked, My.Resources.RBUnchecked, My.Resources.RBChecked, My.Resources.RBUnchecked, My.Resources.RBChecked, My.Resources.RBUnchecked, My.Resources.RBChecked)

            ' The only path from the user's choice to SearchType. The handler re-lays the tab and
            ' re-runs the search when results are showing.
            AddHandler .ValueChanged, AddressOf RBList_CheckedChanged

            TP.Controls.Add(RBListType)
            RBListType.BringToFront()
        End With

        GNameType = New Infragistics.Win.Misc.UltraGroupBox
        GNameType.Width = 180
        GNameType.Height = 40
        GNameType.Top = GListType.Top
        GNameType.Left = GListType.Left + GListType.Width + 10
        GNameType.Font = New Font("Arial", 10)
        GNameType.UseAppStyling = False
        GNameType.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.RoundedRaised
        GNameType.Visible = True
        GNameType.Text = "Search Name Options:"
        TP.Controls.Add(GNameType)

        RBNameType = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        With RBNameType
            .Width = 150
            .Height = 20
            .Top = GNameType.Top + 28
            .Left = GNameType.Left + 15
            .BackColor = Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(232, Byte), Integer))
            .UseFlatMode = Infragistics.Win.DefaultableBoolean.True
            .UseOsThemes = Infragistics.Win.DefaultableBoolean.False

            .BorderStyle = Infragistics.Win.UIElementBorderStyle.None

            .Items.Add(New Infragistics.Win.ValueListItem("Anatomical"))
            .Items.Add(New Infragistics.Win.ValueListItem("Common"))
            .GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(New System.Drawing.Size(16, 16), My.Resources.RBUnchecked, My.Resources.RBChecked, My.Resources.RBUnchecked, My.Resources.RBChecked, My.Resources.RBUnchecked, My.Resources.RBChecked, My.Resources.RBUnchecked, My.Resources.RBChecked, My.Resources.RBUnchecked, My.Resources.RBChecked)

            ' Same pattern as the list options: the handler sets NameType and may re-run the
            ' search so that names switch between anatomical and common.
            AddHandler .ValueChanged, AddressOf RBNameType_CheckedChanged

            TP.Controls.Add(RBNameType)
            RBNameType.BringToFront()
        End With

        ' A two-pixel-high rounded box used as a divider line under the option groups, 15 pixels
        ' in from each side. Resize keeps its width equal to TP.Width minus 30.
        L1 = New Infragistics.Win.Misc.UltraGroupBox
        L1.Text = ""
        L1.UseAppStyling = False
        L1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Rounded
        L1.Top = GNameType.Top + GNameType.Height + 14
        L1.Left = 15
        L1.Width = TP.Width - 30
        L1.BackColor = Color.FromArgb(CType(CType(164, Byte), Integer), CType(CType(168, Byte), Integer), CType(CType(171, Byte), Integer))
        L1.Height = 2
        TP.Controls.Add(L1)

    End Sub

    ''' <summary>
    ''' Fills CB with "General" (TabId -19) and every permitted library row from Tabs, ordered by
    ''' name. An item is drawn in red when the program is "E", the row lists module codes and none
    ''' of them is owned. Red items carry their unowned codes in Module0 to Module2 for
    ''' CB_SelectedIndexChanged to copy.
    ''' </summary>
    Private Sub AddDropDown(ByVal TabId As Short)

        Dim CDDV As CDDValue
        Dim R As New CADORecordset
        Dim SQLStatement, ModuleCode As String
        Dim ModuleCodes() As String
        ' This local Demo hides the field of the same name, so the field keeps its value here.
        ' Only CB_SelectedIndexChanged sets the field.
        Dim Demo As Boolean
        Dim Del() As Char

        CB = New Infragistics.Win.UltraWinEditors.UltraComboEditor

        CB.Width = 200
        CB.Height = 30
        ' The combo is right-aligned 15 pixels from the tab edge, and the "Exercise Library:"
        ' label is placed 5 pixels to its left.
        CB.Left = TP.Width - CB.Width - 15
        CB.Top = 5
        CB.DropDownStyle = Infragistics.Win.DropDownStyle.DropDown
        CB.MaxDropDownItems = 30

        'Library Label
        LLibrary = New Label
        LLibrary.Text = "Exercise Library:"
        LLibrary.TextAlign = ContentAlignment.MiddleRight
        LLibrary.BackColor = Color.Transparent
        LLibrary.Width = 117
        LLibrary.Height = 20
        LLibrary.Top = 5
        LLibrary.ForeColor = Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(104, Byte), Integer), CType(CType(159, Byte), Integer))
        LLibrary.Font = New Font("Arial", 10, FontStyle.Bold)
        LLibrary.Left = CB.Left - LLibrary.Width - 5

        'Message showing the other modules available
        LModule1 = New Label
        LModule1.Text = "Red"
        LModule1.AutoSize = True
        LModule1.ForeColor = Color.Red
        ' The purchase labels sit just under the Search button inside paneTP. Resize moves them
        ' whenever the layout changes.
        LModule1.Top = PBSearch.Top + PBSearch.Height + 5
        LModule1.Font = New Font("Arial", 10, FontStyle.Bold)
        LModule1.Left = CSearchGroups.Pane.Left
        LModule1.Visible = False
        LModule1.TextAlign = ContentAlignment.TopLeft

        LModule2 = New LinkLabel
        LModule2.Text = "Libraries are available for purchase from " & GetReg("SupplierWeb", "http://www.fitwellsupply.example") & ". Click here to purchase."
        ' InStr is 1-based, so subtracting 1 gives the zero-based start of "Click". The length 22
        ' is exactly "Click here to purchase", so only that phrase acts as the link.
        LModule2.LinkArea = New System.Windows.Forms.LinkArea(InStr(1, LModule2.Text, "Click") - 1, 22)
        LModule2.AutoSize = True
        LModule2.Top = LModule1.Top + 1
        LModule2.Font = New Font("Arial", 10, FontStyle.Bold)
        LModule2.Left = LModule1.Left + 28
        LModule2.Visible = False
        LModule2.TextAlign = ContentAlignment.TopLeft


        AddHandler LModule2.LinkClicked, AddressOf LModule2_LinkClick

        'Initial item will say General and has a -19 tabid
        CDDV = New CDDValue
        CDDV.Name = "General"
        CDDV.TabId = -19
        CB.ValueList.ValueListItems.Add(CDDV)

        ' The statement ends with "and " so that exactly one flag condition can be appended. The
        ' branch on Security.Program chooses which flag column must be non-zero.
        SQLStatement = "Select TabId, Name, ModuleCode from Tabs where TabId in (2,3,4,6,7,10,11,13,14,15,16,17,20,21,22,23,24,25,28,29,30,35,36,37,38,39,40,41,42,43,44,45,46) and  "
        If Security.Program = "E" Then
            SQLStatement = SQLStatement & "ExpertFlag <> 0 "
        ElseIf Security.Program = "A" Then
            SQLStatement = SQLStatement & "ActiveFlag <> 0 "
        Else
            SQLStatement = SQLStatement & "ProFlag <> 0 "
        End If
        SQLStatement = SQLStatement & "order by Name "
        R.Open(SQLStatement, DB)
        Do While Not R.EOF
            CDDV = New CDDValue
            CDDV.Name = R.Fields(1).Value
            CDDV.TabId = R.Fields(0).Value
            ' A Null ModuleCode is treated as empty, which makes the item a normal, non-demo
            ' entry.
            ModuleCode = IIf(IsDBNull(R.Fields(2).Value), "", R.Fields(2).Value)
            ReDim ModuleCodes(3)
            ReDim Del(1)

            ' An item starts as demo and is cleared when it has no codes, when the program is not
            ' "E", or when any one of its modules is owned.
            Demo = True
            If ModuleCode = "" Or Not Security.Program = "E" Then
                Demo = False
            Else
                Del(0) = ","
                ' Split with a limit of 3 yields at most three parts, and any further commas stay
                ' inside the third. For example, "4,5" gives "4" and "5". If neither is owned,
                ' Module0 becomes 4 and Module1 becomes 5, and Module2 is not set here. If module
                ' 5 were owned, the loop would stop there with all three set to -1.
                ModuleCodes = ModuleCode.Split(Del, 3)
                For I As Short = 0 To ModuleCodes.Length - 1
                    If Security.GetModule(CShort(ModuleCodes(I))) Then
                        Demo = False
                        CDDV.Module0 = -1
                        CDDV.Module1 = -1
                        CDDV.Module2 = -1
                        Exit For
                    Else
                        If I = 0 Then
                            CDDV.Module0 = CShort(ModuleCodes(0))
                        ElseIf I = 1 Then
                            CDDV.Module1 = CShort(ModuleCodes(1))
                        Else
                            CDDV.Module2 = CShort(ModuleCodes(2))
                        End If
                    End If
                Next
            End If

            If Demo Then
                ' The red foreground is the only demo marker stored on the item.
                ' CB_SelectedIndexChanged reads it back to set Demo and the combo colour.
                CB.Items.Add(CDDV).Appearance.ForeColor = Color.Red
                LModule1.Visible = True
                LModule2.Visible = True
            Else
                CB.Items.Add(CDDV)
            End If

            R.MoveNext()
        Loop
        R.Close()


        ' The initial selection is made before the handler is attached, so the constructor does
        ' not rebuild CSearchGroups or call Resize for the default "General" item.
        CB.SelectedIndex = 0
        AddHandler CB.SelectionChanged, AddressOf CB_SelectedIndexChanged

        ' The combo and labels go on paneTP, so they hide along with the criteria when results are
        ' shown.
        paneTP.Controls.Add(CB)
        paneTP.Controls.Add(LLibrary)
        paneTP.Controls.Add(LModule1)
        paneTP.Controls.Add(LModule2)

    End Sub

    Private Function AddLabels(ByVal Name As String) As Label
        Dim Lb As Label = New Label

        'Add Main Picture
        LPic.Add(Lb, Name)
        ' The label is only stored in LPic under Name here. It is not placed on TP until
        ' PopulatePictures sets its Parent. Adding a Name already present in LPic raises an error,
        ' so callers first try the lookup.
        AddLabels = Lb
    End Function

    ''' <summary>
    ''' Colour-mode counterpart of AddLabels: stores the label in LCPic for PopulateColorPictures to
    ''' place.
    ''' </summary>
    Private Function AddColorLabels(ByVal Name As String) As Label
        Dim Lb As Label = New Label

        'Add Main Picture
        LCPic.Add(Lb, Name)
        AddColorLabels = Lb
    End Function

    ''' <summary>
    ''' Stores a View/Edit button in PBCView under Name. Its click is handled by PBCView_Click,
    ''' which turns the Name back into a row.
    ''' </summary>
    Private Function AddColorView(ByVal Name As String) As Button
        Dim Pb As Button = New Button

        Pb.Name = Name
        PBCView.Add(Pb, Name)
        AddHandler Pb.Click, AddressOf PBCView_Click

        AddColorView = Pb

    End Function

    ''' <summary>
    ''' Creates the "Select &gt;&gt;" button for a colour row. Its Click is routed to
    ''' ImPic_DblClick, so pressing it adds that row to the program exactly as double-clicking a
    ''' picture does.
    ''' </summary>
    Private Function AddColorSelect(ByVal Name As String) As Button
        Dim Pb As Button = New Button

        Pb.Name = Name
        PBColor.Add(Pb, Name)
        AddHandler Pb.Click, AddressOf ImPic_DblClick
        AddColorSelect = Pb

    End Function

    ''' <summary>
    ''' Creates a hidden picture viewer on TP, with the shared menu and every mouse, key and drag
    ''' handler attached. The Name given here ("A" plus a number) is all the handlers use to recover
    ''' the row.
    ''' </summary>
    Private Function AddPictures(ByVal Name As String) As Leadtools.WinForms.RasterImageViewer
        Dim Img As Leadtools.WinForms.RasterImageViewer = New Leadtools.WinForms.RasterImageViewer

        'Add Event Handlers
        AddHandler Img.Click, AddressOf ImPic_ClickEvent
        AddHandler Img.MouseDown, AddressOf ImPic_MouseDown
        AddHandler Img.DoubleClick, AddressOf ImPic_DblClick
        AddHandler Img.KeyDown, AddressOf ImPic_KeyDownEvent
        AddHandler Img.GiveFeedback, AddressOf LB_GiveFeedback

        'Set Tag and Name
        Img.Parent = TP
        Img.Tag = "ImPic"
        Img.Name = Name
        Img.BorderStyle = BorderStyle.FixedSingle
        Img.Visible = False
        Img.AutoScroll = False
        Img.SizeMode = Leadtools.RasterPaintSizeMode.FitAlways
        ' Menu must already exist when this runs. New builds it through AddMenu before the loop
        ' that calls this.
        Img.ContextMenu = Menu
        Img.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None

        'Add Main Picture
        ImPic.Add(Img, Name)
        AddPictures = Img
    End Function

    ''' <summary>
    ''' Same as AddPictures but tagged "ICPic" and stored in ICPic. SelectPicture only looks at
    ''' "ImPic" viewers, so colour viewers never get the red selection frame.
    ''' </summary>
    Private Function AddColorPictures(ByVal Name As String) As Leadtools.WinForms.RasterImageViewer
        Dim Img As Leadtools.WinForms.RasterImageViewer = New Leadtools.WinForms.RasterImageViewer

        'Add Event Handlers
        AddHandler Img.Click, AddressOf ImPic_ClickEvent
        AddHandler Img.MouseDown, AddressOf ImPic_MouseDown
        AddHandler Img.DoubleClick, AddressOf ImPic_DblClick
        AddHandler Img.KeyDown, AddressOf ImPic_KeyDownEvent
        AddHandler Img.GiveFeedback, AddressOf LB_GiveFeedback


        'Set Tag and Name
        Img.Tag = "ICPic"
        Img.Name = Name
        Img.BorderStyle = BorderStyle.FixedSingle
        Img.Visible = False
        Img.AutoScroll = False
        Img.SizeMode = Leadtools.RasterPaintSizeMode.FitAlways
        Img.ContextMenu = Menu
        Img.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None
        Img.Parent = TP

        'Add Main Picture
        ICPic.Add(Img, Name)
        AddColorPictures = Img
    End Function

    ''' <summary>
    ''' Places Search and Clear just under the criteria pane and View, Next and Prev below them, at
    ''' BTop plus 40. For example, with TP.Width 900, Clear is at left 819 and Search at 900 minus
    ''' 86 minus 10 minus 76, which is 728. Resize later re-places all of them.
    ''' </summary>
    Private Sub AddButtons(ByVal TabId As Short)
        Dim Offset As Integer

        Offset = (TP.Width - (TP.Width * 0.67) - 1 - 192) \ 2
        If Offset < 0 Then Offset = 0
        ' BTop is the pane's bottom plus 5. AddLabel also uses it, so it must be set here first.
        BTop = CSearchGroups.Pane.Top + CSearchGroups.Pane.Height + 5

        'Add Clear Button
        PBClear = New Button
        PBClear.Name = "PBClear" & TabId
        PBClear.AccessibleDescription = "Clear"
        PBClear.ImageAlign = ContentAlignment.MiddleCenter
        PBClear.FlatStyle = FlatStyle.Flat
        PBClear.FlatAppearance.BorderSize = 0
        PBClear.Width = 76
        PBClear.Height = 31
        PBClear.Left = TP.Width - 81
        PBClear.Top = BTop
        PBClear.Image = My.Resources._74x29Clear
        AddHandler PBClear.Click, AddressOf PBClear_Click
        ' Tooltips are added only when the "Bubble" setting is "True", which is its default.
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(PBClear, "Clears the Found List and all Search Criteria")
        End If
        paneTP.Controls.Add(PBClear)

        'Add View/Edit Button
        PBView = New Button
        PBView.AccessibleDescription = "View Edit"
        PBView.ImageAlign = ContentAlignment.MiddleCenter
        PBView.Name = "PBView" & TabId
        PBView.Width = 111
        PBView.Height = 31
        PBView.FlatStyle = FlatStyle.Flat
        PBView.FlatAppearance.BorderSize = 0
        PBView.Top = BTop
        PBView.Image = My.Resources._109x29ViewEdit
        AddHandler PBView.Click, AddressOf PBView_Click
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(PBView, "View the selected exercise")
        End If
        TP.Controls.Add(PBView)

        'Add Search Button
        PBSearch = New Button
        PBSearch.AccessibleDescription = "Search"
        PBSearch.FlatAppearance.BorderSize = 0
        PBSearch.Name = "PBSearch" & TabId
        PBSearch.ImageAlign = ContentAlignment.MiddleCenter
        PBSearch.FlatStyle = FlatStyle.Flat
        PBSearch.Width = 86
        PBSearch.Height = 31
        PBSearch.Left = TP.Width - PBSearch.Width - 10 - PBClear.Width
        PBSearch.Top = BTop
        PBSearch.Image = My.Resources._84x29Search
        AddHandler PBSearch.Click, AddressOf PBSearch_Click
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(PBSearch, "Find the exercises based upon the selected criteria")
        End If
        paneTP.Controls.Add(PBSearch)


        'Add the Next Button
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
        ' Next and Prev start disabled. Search enables Next only when more rows remain after the
        ' first page, and the paging handlers keep them in step after that.
        PBNext.Enabled = False
        AddHandler PBNext.Click, AddressOf PBNext_Click
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(PBNext, "Gets the next group of found exercises")
        End If
        TP.Controls.Add(PBNext)

        'Add the Previous Button
        PBPrev = New Button
        PBPrev.AccessibleDescription = "Previous"
        PBPrev.Name = "PBPrev"
        PBPrev.FlatStyle = FlatStyle.Flat
        PBPrev.FlatAppearance.BorderSize = 0
        PBPrev.Width = 71
        PBPrev.Height = 31
        PBPrev.Top = BTop + 40
        PBPrev.ImageAlign = ContentAlignment.MiddleCenter
        PBPrev.Image = My.Resources._69x29Back
        PBPrev.Enabled = False
        AddHandler PBPrev.Click, AddressOf PBPrev_Click
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(PBPrev, "Gets the previous group of found exercises")
        End If
        TP.Controls.Add(PBPrev)

    End Sub

    ''' <summary>
    ''' L is hidden until Search has a result count to show. LLibrarySelected is filled with the
    ''' chosen library only when CB exists, that is on negative-id tabs, and CB_SelectedIndexChanged
    ''' updates it later.
    ''' </summary>
    Private Sub AddLabel(ByVal TabId As Short)
        L = New Label
        L.Name = "LFound" & TabId
        L.AutoSize = True
        L.Height = 20
        L.Top = BTop + 40
        L.Left = PBPrev.Left
        L.Tag = "LFound"
        L.Visible = False
        L.ForeColor = Color.Black
        TP.Controls.Add(L)

        'Add Label for Library Selected
        LLibrarySelected = New Label
        LLibrarySelected.Name = "LLibrarySelected" & TabId
        LLibrarySelected.AutoSize = True
        LLibrarySelected.Height = 20
        LLibrarySelected.Top = BTop + 40
        LLibrarySelected.Left = PBView.Left + PBView.Width + 50
        LLibrarySelected.Tag = "LLibrarySelected"
        LLibrarySelected.Visible = True
        LLibrarySelected.ForeColor = Color.Black
        If Not CB Is Nothing Then
            LLibrarySelected.Text = "Library: " & CB.SelectedItem.ToString
        End If
        TP.Controls.Add(LLibrarySelected)
    End Sub

    ''' <summary>
    ''' The list takes the left 67 percent of the tab. For example, a 900-wide tab gives a 603-wide
    ''' list from top 100 down to 2 pixels above the bottom. IntegralHeight is off so the height is
    ''' used exactly.
    ''' </summary>
    Private Sub AddLB(ByVal TabId As Short)

        LB = New System.Windows.Forms.ListBox
        LB.Name = "LBSearch" & TabId
        LB.Left = 1
        LB.IntegralHeight = False
        LB.BackColor = Color.White
        LB.Width = TP.Width * 0.67
        LB.ForeColor = Color.Black
        LB.Top = 100
        LB.Height = TP.Height - LB.Top - 2
        LB.Tag = "LBSearch"
        ' Changing the selection, whether by mouse or arrow keys, runs LBSearchSelect, so the
        ' preview always follows the selected row.
        AddHandler LB.SelectedIndexChanged, AddressOf LB_SelectedIndexChanged

        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(LB, "Double clicking or using the space bar will move the exercise to the Print List. Using the arrow keys on the keyboard allows quick movement through the exercises")
        End If
        ' Double click, Enter or Space, and a double mouse-down each add the selected row to the
        ' program through MoveSearchRow.
        AddHandler LB.DoubleClick, AddressOf LB_DoubleClick
        AddHandler LB.KeyDown, AddressOf LB_KeyDown
        AddHandler LB.MouseDown, AddressOf LB_MouseDown
        AddHandler LB.GiveFeedback, AddressOf LB_GiveFeedback

        TP.Controls.Add(LB)

    End Sub

    ''' <summary>
    ''' Builds the menu shared by the list and every viewer: Bookmark, then Add to Favorites, then
    ''' View/Edit.
    ''' </summary>
    Private Sub AddMenu()

        Menu = New ContextMenu
        AddHandler Menu.Popup, AddressOf MMSelect_Popup

        'Add Build Menu (BL) - (Bookmark, Favorites and PrintList)
        ABBookmark = New MenuItem("Bookmark")
        AddHandler ABBookmark.Click, AddressOf ABBookmark_Click
        Menu.MenuItems.Add(ABBookmark)

        ' With the "Kindred" or "Physio" setting on, favourites is a single item handled by
        ' ABFavorite_Click. Otherwise it is a submenu with "All Users" first and then one item per
        ' practitioner.
        If GetReg("Kindred", "False") = "True" Then
            ABFavorite = New MenuItem("Add to Favorites", AddressOf ABFavorite_Click)
            Menu.MenuItems.Add(ABFavorite)
        Else
            If GetReg("Physio", "False") = "True" Then
                ABFavorite = New MenuItem("Add to Favorites", AddressOf ABFavorite_Click)
                Menu.MenuItems.Add(ABFavorite)
            Else
                ABFavorite = New MenuItem("Add to Favorites")
                Menu.MenuItems.Add(ABFavorite)
                ABFavorite.MenuItems.Add("All Users", AddressOf ABUser_Click)
                DsPractitioner.MoveFirst()
                Do While Not DsPractitioner.EOF
                    ' Only practitioners with a code above 1 get an item. ABUser_Click counts rows
                    ' with the same test to map a submenu index back to a practitioner, so the two
                    ' filters must stay identical.
                    If DsPractitioner.Fields("Practitioner_Code").value > 1 Then
                        ABFavorite.MenuItems.Add(DsPractitioner.Fields("Practitioner_Name").value, AddressOf ABUser_Click)
                    End If
                    DsPractitioner.MoveNext()
                Loop
            End If

        End If

        ABView = New MenuItem("View/Edit")
        AddHandler ABView.Click, AddressOf ABViewEdit_Click
        Menu.MenuItems.Add(ABView)

        LB.ContextMenu = Menu

    End Sub

    ''' <summary>
    ''' Creates the preview viewers beside the list. The preview is a square whose side is the width
    ''' left over by the list. For example, a 900-wide tab gives 900 minus 603 minus 1, which is
    ''' 296. IMA and IMB are each 296 wide and about 166 high (16:9), stacked with a 2-pixel gap.
    ''' </summary>
    Private Sub AddPic(ByVal TabId As Short)

        IM = New Leadtools.WinForms.RasterImageViewer
        IMA = New Leadtools.WinForms.RasterImageViewer
        IMB = New Leadtools.WinForms.RasterImageViewer
        PHolder = New GroupBox()


        Dim Top, width, Left As Integer
        Dim hgt As Integer = TP.Width - (TP.Width * 0.67) - 1
        width = hgt
        Top = LB.Top
        Left = LB.Width + LB.Left + 5

        'The PwB Picture Viewer
        IM.Tag = "ImView"
        IM.Visible = False
        IM.Top = Top
        IM.Left = Left
        IM.Width = hgt
        IM.Height = width
        IM.AutoScroll = False
        IM.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None
        IM.SizeMode = Leadtools.RasterPaintSizeMode.FitAlways
        IM.ContextMenu = Menu

        AddHandler IM.MouseDown, AddressOf Im_MouseDown
        AddHandler IM.DoubleClick, AddressOf Im_DblClick
        AddHandler IM.GiveFeedback, AddressOf LB_GiveFeedback
        TP.Controls.Add(IM)


        'Add (...) Button
        PBIM = New Button
        With PBIM
            .Name = "PBIM"
            .FlatStyle = FlatStyle.Flat
            .FlatAppearance.BorderSize = 0
            .Width = 22
            .Height = 22
            ' PBIM is a child of IM, so its position is in IM's own coordinates. This places it in
            ' IM's bottom-right corner.
            .Left = IM.Width - 22
            .Top = IM.Height - 22
            .Image = My.Resources._20x20Picture
            .ImageAlign = ContentAlignment.MiddleCenter
            .Visible = False
        End With

        AddHandler PBIM.Click, AddressOf PBPic_Click
        IM.Controls.Add(PBIM)

        'The white holder that is placed over the control when no pics
        PHolder.Tag = "PicHolder"
        ' PHolder covers exactly the preview area and starts visible, so an empty result area
        ' shows a blank frame.
        PHolder.Top = IM.Top
        PHolder.Left = IM.Left
        PHolder.Width = IM.Width
        PHolder.Height = IM.Height
        PHolder.Visible = True
        TP.Controls.Add(PHolder)

        'The two fake pictures

        'The first Demo Picture
        IMA.Tag = "ImAView"
        IMA.Visible = False
        IMA.Top = Top
        IMA.Left = Left
        IMA.Width = hgt
        IMA.Height = hgt * 0.5625
        IMA.AutoScroll = False
        IMA.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None
        IMA.SizeMode = Leadtools.RasterPaintSizeMode.FitAlways
        IMA.ContextMenu = Menu

        AddHandler IMA.MouseDown, AddressOf Im_MouseDown
        AddHandler IMA.DoubleClick, AddressOf Im_DblClick
        AddHandler IMA.GiveFeedback, AddressOf LB_GiveFeedback
        TP.Controls.Add(IMA)

        'The second Demo Picture
        IMB.Tag = "ImAView"
        IMB.Visible = False
        ' IMB starts 2 pixels below IMA's bottom edge.
        IMB.Top = Top + IMA.Height + 2
        IMB.Left = Left
        IMB.Width = hgt
        IMB.Height = hgt * 0.5625
        IMB.AutoScroll = False
        IMB.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None
        IMB.SizeMode = Leadtools.RasterPaintSizeMode.FitAlways
        IMB.ContextMenu = Menu

        AddHandler IMB.MouseDown, AddressOf Im_MouseDown
        AddHandler IMB.DoubleClick, AddressOf Im_DblClick
        AddHandler IMB.GiveFeedback, AddressOf LB_GiveFeedback
        TP.Controls.Add(IMB)

    End Sub

    ''' <summary>
    ''' paneSearch covers the whole tab page, and paneTP inside it starts 20 pixels below the
    ''' list-type options. For example, 3 plus 40 plus 20 puts paneTP at top 63. GListType must
    ''' therefore already exist when this runs.
    ''' </summary>
    Private Sub AddPullDown(ByVal TabId As Short)

        paneSearch = New Infragistics.Win.Misc.UltraPanel
        paneTP = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        paneSearch.Size = Me.TP.Size

        paneSearch.ClientArea.Controls.Add(Me.paneTP)
        ' Keeps the toggle button's image in line with whether the criteria pane is showing.
        AddHandler paneSearch.VisibleChanged, AddressOf paneSearch_VisibleChanged
        paneTP.Top = GListType.Top + GListType.Height + 20
        paneTP.Size = New System.Drawing.Size(TP.Width, TP.Height - paneTP.Top)
        TP.Controls.Add(paneSearch)
    End Sub

#End Region

#Region "Update Interface Methods"

    ''' <summary>
    ''' List style shows LB, IM and PHolder and hides paging. Picture styles do the reverse. Then
    ''' ClearFlag takes priority: with it set the results are cleared, otherwise SearchFlag re-runs
    ''' the search without the missing-criteria message. Nothing happens while the constructor runs.
    ''' </summary>
    Public Sub ChangeSearchType(ByVal ClearFlag As Boolean, ByVal SearchFlag As Boolean) Implements ITab.ChangeSearchType
        If onLoad Then Return

        'Remove or Place List Box
        If SearchType = "L" Then
            LB.Visible = True
            IM.Visible = True
            PHolder.Visible = True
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
    ''' Clears the criteria and hides every result control while keeping them in their collections
    ''' for reuse. It drops DsExercises and sets UndoFlag so that Undo can restore the criteria.
    ''' Finally it reopens the criteria pane if it was hidden.
    ''' </summary>
    Public Sub Clear() Implements ITab.Clear

        Dim Img As Leadtools.WinForms.RasterImageViewer
        Dim PB As Button
        Dim Lbl As Label

        CSearchGroups.ClearCriteria()

        IM.Visible = False
        PBIM.Visible = False

        If LB.Visible Then
            PHolder.Visible = True
        End If

        L.Text = ""

        LB.Items.Clear()

        PBNext.Enabled = False
        PBPrev.Enabled = False
        ' PicCount of zero tells Resize there is no page to redraw.
        PicCount = 0
        For Each Img In ImPic
            Img.Visible = False
        Next

        For Each Lbl In LPic
            Lbl.Visible = False
        Next
        For Each PB In PBPic
            PB.Visible = False
        Next
        For Each Img In ICPic
            Img.Visible = False
        Next
        For Each PB In PBCView
            PB.Visible = False
        Next
        For Each PB In PBColor
            PB.Visible = False
        Next
        For Each Lbl In LCPic
            Lbl.Visible = False
        Next
        For Each PB In PBPic
            PB.Visible = False
        Next
        TP.Refresh()
        ' With no result set, the index-based handlers that check for Nothing do nothing until the
        ' next search.
        DsExercises = Nothing

        UndoFlag = True
        ' With the pane hidden, PBSearchCrit_Click only makes it visible. It searches only when
        ' the pane is already showing, which is not the case here.
        If Not paneSearch.Visible Then PBSearchCrit_Click(Me, Nothing)


    End Sub

    ''' <summary>
    ''' Returns PBSearch to the ITab caller as the tab's accept button.
    ''' </summary>
    Public Function GetAcceptButton() As Button Implements ITab.GetAcceptButton
        GetAcceptButton = PBSearch
    End Function

    Public Sub LBFocus() Implements ITab.LBFocus

        LB.Focus()

    End Sub

    ''' <summary>
    ''' Outside FBase, resets to list style with anatomical names and no colour. Inside FBase, takes
    ''' the style and name type from the FBase menu checks, mirrors them into the option sets and
    ''' saves them to the Tabs row. It then re-lays or re-searches only if something changed.
    ''' </summary>
    Public Sub MenuChange() Implements ITab.MenuChange

        Dim NoChange As Boolean = True
        Dim SQLStatement As String

        If Not ParentFBase Then
            SearchType = "L"
            NameType = "A"
            colorPics = False

            ChangeSearchType(False, False)

        Else
            If FBase.ABSearchList0.Checked Then
                If SearchType <> "L" Then NoChange = False
                SearchType = "L"
                ' When this changes CheckedIndex, RBList_CheckedChanged runs first, and it may
                ' re-lay out and search on its own before this method's own ChangeSearchType call
                ' below.
                RBListType.CheckedIndex = 0
            ElseIf FBase.ABSearchList1.Checked Then
                If SearchType <> "N" Then NoChange = False
                SearchType = "N"
                RBListType.CheckedIndex = 1
            Else
                If SearchType <> "P" Then NoChange = False
                SearchType = "P"
                RBListType.CheckedIndex = 2
            End If

            If FBase._ABSearchName_0.Checked Then
                If NameType <> "A" Then NoChange = False
                NameType = "A"
                RBNameType.CheckedIndex = 0
            Else
                If NameType <> "C" Then NoChange = False
                NameType = "C"
                RBNameType.CheckedIndex = 1
            End If


            ' A tab control named "TBMain2" saves into the columns ending in 2, so each tab
            ' control keeps its own defaults for the same TabId.
            If TB.TabControl.Name = "TBMain2" Then
                ' SearchType and NameType can only hold the single letters assigned above, and
                ' TabId is numeric, so the statement contains only those values.
                SQLStatement = "Update Tabs Set DefaultSearchType2 = '" & SearchType & "', DefaultNameType2 = '"
                SQLStatement = SQLStatement & NameType & "' where TabId = " & CStr(TabId)
            Else
                SQLStatement = "Update Tabs Set DefaultSearchType = '" & SearchType & "', DefaultNameType = '"
                SQLStatement = SQLStatement & NameType & "' where TabId = " & CStr(TabId)
            End If
            DC.Execute(SQLStatement)

            ' No change means nothing to do. Criteria with no results in the current style only
            ' re-lay the tab. Criteria with results also re-run the search. No criteria at all
            ' clears the tab.
            If NoChange Then
                Exit Sub
            ElseIf CSearchGroups.HasOneFlag And LB.Items.Count = 0 And LB.Visible Then
                ChangeSearchType(False, False)
            ElseIf CSearchGroups.HasOneFlag And PicCount = 0 And Not LB.Visible Then
                ChangeSearchType(False, False)
            ElseIf CSearchGroups.HasOneFlag Then
                ChangeSearchType(False, True)
            Else
                ChangeSearchType(True, False)
            End If
        End If
    End Sub

    'Enters the exercise into the database if it is found
    Public Sub MoveSearchRow(ByVal S As String, Optional ByVal Location As Short = -1) Implements ITab.MoveSearchRow
        ' String form of an index. A numeric string is used as it is. Otherwise the first
        ' character is dropped, so "A7" becomes row 7.
        If Demo Then
            DemoMessage()
        ElseIf IsNumeric(S) Then
            MoveSearchRow(CInt(S), Location)
        Else
            MoveSearchRow(CInt(S.Substring(1, S.Length - 1)), Location)
        End If
    End Sub

    ''' <summary>
    ''' Adds row Index of DsExercises to the exercise program, appended when Location is -1 and
    ''' inserted at Location otherwise. It fills in the picture file, alignment and zero sets and
    ''' repetitions, mirrors the name into BForm.LBSelect, then has Exercises check the order and
    ''' FBase rebuild its picture page.
    ''' </summary>
    Private Sub MoveSearchRow(ByVal Index As Integer, Optional ByVal Location As Short = -1)
        Dim I As Short
        Dim E As CExercise

        ' Errors jump to ErrorHandler below. Some messages end the program there, and the others
        ' resume at the next statement.
        On Error GoTo ErrorHandler

        I = 0

        If Demo Then
            DemoMessage()
            Exit Sub
        ElseIf Index = -1 Then
            Exit Sub
        ElseIf DsExercises Is Nothing Then
            Exit Sub
        ElseIf Exercises.ExerciseCount >= 75 Then
            MsgBox("Unable to add more than 75 exercises to an exercise program.", , Security.Title)
            Exit Sub
        End If

        DsExercises.MoveFirst()

        ' Index counts rows in query order, the same order used by the list items and picture
        ' pages. For example, Index 3 stops after three MoveNext calls.
        Do Until I = Index
            DsExercises.MoveNext()
            I = I + 1
        Loop

        If Location = -1 Then
            ' The final argument marks the source as "M", and the boolean asks for common names
            ' when NameType is "C".
            E = Exercises.AddExercise(DsExercises.Fields("Exercise_Counter").Value, DsExercises.Fields("Exercise_Code").Value, IIf(NameType = "C", True, False), "M")
        Else
            E = Exercises.InsertExercise(DsExercises.Fields("Exercise_Counter").Value, DsExercises.Fields("Exercise_Code").Value, Location, IIf(NameType = "C", True, False), "M")
        End If

        ' Picture holds the bare file name, so the ".cmp" extension is appended here, just as
        ' PopulatePictures does.
        E.Picture = DsExercises.Fields("Picture").Value & ".cmp"
        E.Alignment = DsExercises.Fields("Alignment").Value
        E.Exercise_Description = ""
        E.Sets = 0
        E.Repetitions = 0

        ' Common name when chosen and longer than one character, otherwise Fields(0), which is
        ' Exercise_Description by the column order of GetTabCriteria. Append adds at the end and
        ' insert puts the name at Location.
        If NameType = "C" And DBLen(DsExercises.Fields("CommonName").Value) > 1 And Location = -1 Then
            BForm.LBSelect.Items.Add(DsExercises.Fields("CommonName").Value)
        ElseIf NameType = "C" And DBLen(DsExercises.Fields("CommonName").Value) > 1 Then
            BForm.LBSelect.Items.Insert(Location, DsExercises.Fields("CommonName").Value)
            BForm.LBSelect.SelectedIndex = Location
        ElseIf Location = -1 Then
            BForm.LBSelect.Items.Add(DsExercises.Fields(0).Value)
            BForm.LBSelect.SelectedIndex = BForm.LBSelect.Items.Count - 1
        Else
            BForm.LBSelect.Items.Insert(Location, DsExercises.Fields(0).Value)
            BForm.LBSelect.SelectedIndex = Location
        End If


        ' Lets Exercises reconcile its order with the names just added to the form's list.
        Exercises.CheckOrder(BForm.lBSelect)
        If ParentFBase Then
            FBase.CPicSelect.BuildPage()
        End If
        ' Focus returns to the list so repeated Enter or Space presses keep adding rows.
        LB.Focus()

        Exit Sub

ErrorHandler:
        ' Error 3167 shows a message and stops. Errors from 3001 to 3499 show the number and text,
        ' then End stops the whole application. Any other error resumes at the statement after the
        ' one that failed.
        If Err.Number = 3167 Then
            MsgBox("Selected row has been deleted by user.  Updating list.", , Security.Title)
            Exit Sub
        ElseIf Err.Number > 3000 And Err.Number < 3500 Then
            MsgBox("Error in MoveSearchRow. Error - " & Str(Err.Number) & ": " & ErrorToString(), , Security.Title)
            End
        End If
        Resume Next
    End Sub

    ''' <summary>
    ''' Mirrors SearchType, NameType and UndoFlag onto the FBase menu items. Exactly one of the
    ''' three list items and one of the two name items end up checked. Outside FBase it does
    ''' nothing.
    ''' </summary>
    Public Sub RefreshMenu() Implements ITab.RefreshMenu

        If Not ParentFBase Then
            Exit Sub

        Else

            If colorPics Then
            End If
            FBase.ABSearchList0.Enabled = True
            FBase.ABSearchList1.Enabled = True
            FBase.ABSearchList2.Enabled = True
            FBase.ABUndo.Enabled = UndoFlag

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
    ''' Restores the criteria cleared by Clear, then turns the FBase undo item off through
    ''' RefreshMenu.
    ''' </summary>
    Public Sub Undo() Implements ITab.Undo

        CSearchGroups.Undo()

        UndoFlag = False

        RefreshMenu()


    End Sub

    ''' <summary>
    ''' Replaces the exercise program that MoveSearchRow adds to. No other state changes.
    ''' </summary>
    Public Sub UpdateExercises(ByRef Exers As CExercises) Implements ITab.UpdateExercises
        Exercises = Exers
    End Sub

#End Region

#Region "Search Methods"

    'Clears pictures and gets ready for a new search
    Private Sub PicturesClear()

        ' Hides every result-page control by its Tag, leaving each one in its collection so the
        ' next page reuses it instead of creating a new one.
        Dim C As Control

        ' Only direct children of TP are checked. Every picture control is parented to TP when it
        ' is created or placed.
        For Each C In TP.Controls
            If C.Tag = "ImPic" Or _
               C.Tag = "LPic" Or _
               C.Tag = "ICPic" Or _
               C.Tag = "LCPic" Or _
               C.Tag = "PBCView" Or _
               C.Tag = "PBColor" Or _
               C.Tag = "PBPic" Then
                C.Visible = False
            End If
        Next
        TP.Refresh()

    End Sub

    'Searches the database for exercises when the search button selected
    Private Sub Search(Optional ByVal NoMessage As Boolean = False)
        ' Runs the query built by GetTabCriteria into DsExercises and shows the rows in the
        ' current style. On no hits it resets the results and leaves the criteria pane open. On
        ' hits it hides the pane, fills the list or the first page, and sets up paging.
        Dim Temp, SearchCriteria As String

        Dim Img As Leadtools.WinForms.RasterImageViewer
        Dim PB As Button
        Dim Lbl As Label
        Cursor.Current = Cursors.WaitCursor

        LB.Items.Clear()

        PicturesClear()

        ' The query is built before the criteria check. When NoMessage is True (calls from
        ' ChangeSearchType), the check is skipped and the query runs even without criteria.
        SearchCriteria = GetTabCriteria()

        If Not CSearchGroups.HasOneFlag And Not NoMessage Then
            MsgBox("At least one criteria must be selected in order to search.", , Security.Title)
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        ' One recordset object is reused and reopened for each search. Clear sets it to Nothing,
        ' so a new one is created after a clear.
        If DsExercises Is Nothing Then DsExercises = New CADORecordset

        DsExercises.Open(SearchCriteria, DB)

        ' With no rows, the preview, count, list and first-page picture controls are reset and
        ' paging is disabled, so nothing from the previous search stays visible.
        If DsExercises.EOF Then
            Beep()
            MsgBox("No exercises with this search criteria found.", , Security.Title)
            IM.Visible = False
            If LB.Visible Then
                PHolder.Visible = True
            End If
            L.Text = ""
            LB.Items.Clear()
            PBNext.Enabled = False
            PBPrev.Enabled = False
            PicCount = 0
            For Each Img In ImPic
                Img.Visible = False
            Next
            For Each PB In PBPic
                PB.Visible = False
            Next
            For Each Lbl In LPic
                Lbl.Visible = False
            Next
        Else
            ' Hiding the search pane reveals the result controls on TP underneath it.
            paneSearch.Visible = False
            L.Visible = True

            ' Picture styles, where Next is visible, get the shorter text. For example, 12 rows
            ' give "(12 Exercises)" in picture style and "Found: (12 Exercises)" in list style,
            ' and a single row gives "(1 Found)" or "Found: (1 Exercise)".
            If DsExercises.RecordCount = 1 Then
                If PBNext.Visible Then
                    L.Text = "(1 Found)"
                Else
                    L.Text = "Found: (1 Exercise)"
                End If
            Else
                If PBNext.Visible Then
                    L.Text = "(" & DsExercises.RecordCount & " Exercises)"
                Else
                    L.Text = "Found: (" & DsExercises.RecordCount & " Exercises)"
                End If
            End If

            ' L is AutoSize, so its width is known only after the text is set, and it is then
            ' right-aligned 5 pixels left of Prev.
            L.Left = PBPrev.Left - L.Width - 5
            If LB.Visible Then
                StartCounter = 0
                PBView.Visible = True
                Do Until DsExercises.EOF
                    If NameType = "C" And DBLen(DsExercises.Fields("CommonName").Value) > 1 Then
                        Temp = DsExercises.Fields("CommonName").Value
                    Else
                        Temp = DsExercises.Fields(0).Value
                    End If

                    ' In the expert demo, each name gets a tag for the first module flag that is
                    ' true, checked from Module0 up to Module11. Module0 and Module1 share the
                    ' same tag.
                    If Security.Program = "E" AndAlso Security.Demo Then
                        If DsExercises.Fields("Module0").Value Or DsExercises.Fields("Module1").Value Then
                            Temp = Temp & " (Base Mod)"
                        ElseIf DsExercises.Fields("Module2").Value Then
                            Temp = Temp & " (Elastic-Upper)"
                        ElseIf DsExercises.Fields("Module3").Value Then
                            Temp = Temp & " (Elastic-Lower)"
                        ElseIf DsExercises.Fields("Module4").Value Then
                            Temp = Temp & " (Ball)"
                        ElseIf DsExercises.Fields("Module5").Value Then
                            Temp = Temp & " (AROM-Upper)"
                        ElseIf DsExercises.Fields("Module6").Value Then
                            Temp = Temp & " (AROM-Lower)"
                        ElseIf DsExercises.Fields("Module7").Value Then
                            Temp = Temp & " (Stretch)"
                        ElseIf DsExercises.Fields("Module8").Value Then
                            Temp = Temp & " (Yoga)"
                        ElseIf DsExercises.Fields("Module9").Value Then
                            Temp = Temp & " (Stabilization)"
                        ElseIf DsExercises.Fields("Module10").Value Then
                            Temp = Temp & " (Pilates)"
                        ElseIf DsExercises.Fields("Module11").Value Then
                            Temp = Temp & " (Aquatics)"
                        End If
                    End If

                    ' One item per row in query order, so list index N is always recordset row N.
                    LB.Items.Add((Temp))
                    DsExercises.MoveNext()
                Loop
                ' Setting SelectedIndex to 0 raises SelectedIndexChanged, so LBSearchSelect shows
                ' the first row's preview.
                If LB.Visible And LB.Items.Count > 0 Then
                    LB.SelectedIndex = 0
                Else
                    IM.Visible = False
                    PHolder.Visible = True
                    L.Text = ""
                End If
            Else
                If colorPics Then
                    StartCounter = 0
                    PBView.Visible = False
                    ' Each page builder returns True when it reached the last row. Next is enabled
                    ' only when rows remain after the first page, and Prev always starts disabled.
                    If PopulateColorPictures(0) Then
                        PBNext.Enabled = False
                    Else
                        PBNext.Enabled = True
                    End If
                    PBPrev.Enabled = False
                Else
                    StartCounter = 0
                    PBView.Visible = True
                    If PopulatePictures(0) Then
                        PBNext.Enabled = False
                    Else
                        PBNext.Enabled = True
                    End If
                    PBPrev.Enabled = False
                End If
            End If
            Cursor.Current = Cursors.Arrow
        End If
    End Sub

    'Displays Demo Message
    Private Sub DemoMessage()
        ' Shows one of three purchase messages chosen by comparing Security.SerialNumber with
        ' fixed values. The last message quotes the serial number itself. The web and phone
        ' details come from GetReg settings, with fixed defaults.
        If Security.SerialNumber = "40A01" Or _
            Security.SerialNumber = "50A01" Or _
            Security.SerialNumber = "60A01" Then
            MsgBox("You are unable to access the exercise because this module has not been purchased. This additional module may be purchased when you purchase Exercise Expert. Purchase online at " & GetReg("SupplierWeb", "www.fitwellsupply.example") & " or call " & GetReg("SupplierPhone", "(800) 555-0142") & ".", , Security.Title)
        ElseIf Security.SerialNumber = "40A04" Or _
            Security.SerialNumber = "50A04" Or _
            Security.SerialNumber = "60A04" Then
            MsgBox("You are unable to access the exercise because this module has not been purchased. If you wish to purchase this module please contact Fitwell Supply Co. at " & GetReg("SupplierPhone", "(800) 555-0142") & ".", , Security.Title)
        Else
            MsgBox("You are unable to access the exercise because this module has not been purchased. If you wish to purchase this module please write down your serial number, " & Security.SerialNumber & ", and purchase online at " & GetReg("SupplierWeb", "www.fitwellsupply.example") & " or call " & GetReg("SupplierPhone", "(800) 555-0142") & ".", , Security.Title)
        End If
    End Sub

    'Selects an exercise from the list of found exercises
    Private Sub LBSearchSelect()
        ' Walks DsExercises to the selected list row and shows its picture. In colour mode it uses
        ' the exercise's search pictures in IMA and IMB, falling back to IM with the main picture.
        ' Otherwise it shows the main picture in IM, plus PBIM when the row has video.
        Dim Dr As String
        Dim I As Short
        Dim R As CADORecordset

        ' Before any search, or after Clear, there is no result set, and the preview is left as it
        ' is.
        If DsExercises Is Nothing Then Exit Sub

        If LB.SelectedIndex <> -1 Then
            DsExercises.MoveFirst()

            I = 0

            Do Until I = LB.SelectedIndex
                DsExercises.MoveNext()
                I = I + 1
            Loop

            If colorPics Then
                IM.Visible = False
                R = New CADORecordset
                ' Counter and Code identify the exercise. Only Picture rows with SearchPic
                ' non-zero are taken, in Picture_Seq order.
                Dr = "Select Picture from Picture where SearchPic <> 0 and Exercise_Counter = " & DsExercises.Fields("Exercise_Counter").value.ToString
                Dr += " and Exercise_Code = '" & DsExercises.Fields("Exercise_Code").value & "' order by Picture_Seq "
                R.Open(Dr, DB)
                ' With no search pictures, it falls back to the main picture in IM, or to the
                ' blank holder when Picture is Null.
                If R.EOF Then
                    IMA.Visible = False
                    IMB.Visible = False
                    If Not IsDBNull(DsExercises.Fields("Picture").Value) Then
                        IM.Visible = True
                        GetPicture(DsExercises.Fields("Picture").Value, DsExercises.Fields("Alignment").Value)
                    Else
                        IM.Visible = False
                        PHolder.Visible = True
                    End If
                Else
                    PHolder.Visible = False
                    ' Both images are cleared first, so the first search picture goes to IMA.
                    ' Every later one loads into IMB, which ends up holding the last row. With a
                    ' single row, IMB stays hidden.
                    IMA.Image = Nothing
                    IMB.Image = Nothing
                    Do Until R.EOF
                        If IMA.Image Is Nothing Then
                            IMA.Visible = True
                            LoadPic(IMA, PicPath & R.Fields("Picture").Value)
                        Else
                            IMB.Visible = True
                            LoadPic(IMB, PicPath & R.Fields("Picture").Value)
                        End If
                        R.MoveNext()
                    Loop
                End If
                R.Close()
            Else
                IMA.Visible = False
                IMB.Visible = False
                If IsDBNull(DsExercises.Fields("Picture").Value) Then
                    IM.Visible = False
                    PBIM.Visible = False
                    PHolder.Visible = True
                Else
                    ' GetPicture resizes IM for the row's alignment before loading the file.
                    GetPicture(DsExercises.Fields("Picture").Value, DsExercises.Fields("Alignment").Value)
                    IM.Visible = True
                    If DsExercises("HasVideo").value Then
                        PBIM.Top = IM.Height - 27
                        PBIM.Left = IM.Width - 27
                        ' The button's Name ends in the list index, and PBPic_Click reads those
                        ' trailing digits back. For example, "PBIM12" gives 12, and StartCounter
                        ' is 0 after a list search.
                        PBIM.Name = "PBIM" & I.ToString
                        PBIM.Visible = True
                    Else
                        PBIM.Visible = False
                    End If

                End If
            End If
            ' Focus goes back to the list so arrow keys keep moving the selection.
            LB.Focus()
        End If
    End Sub

    'Shows the selected picture next to the list
    Public Sub GetPicture(ByVal P As String, ByVal A As String)

        ' Fits IM into the space right of the list, from 25 below the list's top down to 4 above
        ' the tab's bottom. "V" gives a frame whose width is 0.625 of its height, "H" one whose
        ' height is 0.625 of its width, and any other alignment a square. The frame is centred in
        ' that space, and then the file is loaded.
        Dim Height, Width, Top, Left As Integer

        If IsDBNull(P) Then
            IM.Visible = False
            PHolder.Visible = True
            Exit Sub
        Else
            PHolder.Visible = False
            IM.Visible = True
        End If

        ' For example, with a 280-wide, 400-high area and alignment "V", 400 times 0.625 is 250,
        ' which fits, so IM becomes 250 by 400 and is shifted right by (280 minus 250) \ 2, which
        ' is 15.
        Width = TP.Width - LB.Left - LB.Width - 10
        Left = LB.Left + LB.Width + 1
        Top = LB.Top + 25
        Height = TP.Height - Top - 4

        If A = "V" Then
            ' If the 5:8 frame would be wider than the space, the height is reduced to width times
            ' 1.6 and the frame moves down by half the height saved.
            If Height * 0.625 > Width Then
                Top = Top + ((Height - (Width * 1.6)) \ 2)
                Height = Width * 1.6
            End If

            IM.Height = Height
            IM.Width = CInt(Height * 0.625)

            IM.Left = Left + ((Width - Height * 0.625) \ 2)
            IM.Top = Top

        ElseIf A = "H" Then
            ' For "H" with the same 280 by 400 area, 280 times 0.625 is 175, which fits, so IM
            ' becomes 280 by 175 and moves down by (400 minus 175) \ 2, which is 112.
            If Width * 0.625 > Height Then
                Left = Left + (Width - (Height * 1.6)) \ 2
                Width = Height * 1.6
            End If

            IM.Height = CInt(Width * 0.625)
            IM.Width = Width

            IM.Left = Left
            IM.Top = Top + ((Height - (Width * 0.625)) \ 2)
        Else
            If Width > Height Then
                IM.Height = Height
                IM.Width = Height
                IM.Left = Left + ((Width - Height) \ 2)
                IM.Top = Top
            Else
                IM.Height = Width
                IM.Width = Width
                IM.Left = Left
                IM.Top = Top + ((Height - Width) \ 2)
            End If
        End If

        'Gets the Selected Picture
        If CStr(P.Substring(P.Length - 4)).ToUpper <> ".CMP" Then P = P & ".cmp"
        ' LoadPic reports failure through its return value. In that case the preview hides and the
        ' blank holder shows in its place.
        If Not LoadPic(IM, PicPath & P) Then

            IM.Visible = False
            PHolder.Visible = True
        End If

    End Sub

    'Populates the pictures based upon the next next button.
    'True means that there are no more exercises
    Public Function PopulatePictures(ByRef Start As Short) As Boolean
        ' Lays out one page of picture viewers starting at row Start, filling rows left to right
        ' and top to bottom in a grid sized to the area below the View button. It returns True
        ' when the last row has been shown. In colour mode it hands the work to
        ' PopulateColorPictures.
        Dim I, J, Counter, TempStart As Short
        Dim Temp, Temp2, WidthRatio, PicWidth As Short
        Dim ExName As String
        Dim PB As Button
        Dim L As Label
        Dim Img As Leadtools.WinForms.RasterImageViewer
        Dim PicBarTemp, VerticalAlign, PicHeight, NHeight, PLeft, PTop, PWidth As Short

        If colorPics Then
            PopulatePictures = PopulateColorPictures(Start)
        Else
            ' Hides the previous page's controls first, so slots not reused on a shorter final
            ' page stay hidden.
            PicturesClear()

            Dim NParagraph As Boolean = IIf(SearchType = "N", True, False)

            Dim HorizontalIncrement As Short = 1
            Dim TPWidth As Short = TP.Width

            PicBarTemp = PBView.Top + PBView.Height + 2
            ' Height left for the grid, from 2 below the View button to the bottom of the tab.
            VerticalAlign = TP.Height - PicBarTemp - 1

            'Determine most vertical pictures
            'If not paragraph then find max number of pictures vertically 
            If NParagraph Then
                ' WidthRatio is the number of rows and TPWidth \ 115 the slots per row, so Temp
                ' is the page size and Temp / WidthRatio the slots per row. For example,
                ' VerticalAlign 230 gives 2 rows, and TPWidth 920 gives 8 slots per row, so
                ' Temp = 16.
                WidthRatio = VerticalAlign \ 115
                If WidthRatio < 1 Then WidthRatio = 1
                Temp = (TPWidth \ 115) * WidthRatio
            Else
                ' Without name labels the slots are 100 pixels. For example, 230 high by 920 wide
                ' gives 2 rows of 9, a page of 18.
                WidthRatio = VerticalAlign \ 100
                If WidthRatio < 1 Then WidthRatio = 1
                Temp = (TPWidth \ 100) * WidthRatio
            End If

            ' Page size for Next and Prev, even when fewer rows than this remain.
            PicCount = Temp

            'Label height needs to be determined for the label height of each image. 
            If NParagraph Then
                ' The 15 pixels under each picture are reserved for its name label, only in the
                ' named style.
                Temp2 = 15
            Else
                Temp2 = 0
            End If

            'Determine Pic height and Pic Width
            'Get pic height assuming not horizontal limited.  Assumed picwidth
            PicHeight = CInt((VerticalAlign / WidthRatio) - Temp2)

            'If the pic height is to big limited by width then change it.  Pic width is now equal to the pic height.
            If PicHeight * (Temp / WidthRatio) > TPWidth Then
                ' When square pictures of the row height would overflow the width, they shrink to
                ' the width share. For example, with 2 rows of 8 in 920 by 230, the height is 115
                ' minus 15, which is 100. 8 times 100 is 800, which fits 920, so the pictures stay
                ' 100 square. The horizontal gap is then (920 minus 800) / 9, rounded to 13, and
                ' the vertical gap is (230 minus 230) / 3, which is 0.
                PicWidth = CInt(TPWidth / (Temp / WidthRatio))
                PicHeight = PicWidth
            Else
                PicWidth = PicHeight
            End If

            'Determine increment between pictures.
            Dim TempHorIncrement As Short = CInt((TPWidth - (PicWidth * (Temp / WidthRatio))) / ((Temp / WidthRatio) + 1))

            'If the picture is fixed by the height then the leading vertical increment needs to be figured out.
            Dim TempVerIncrement As Short = CInt((VerticalAlign - ((PicHeight * WidthRatio) + (Temp2 * WidthRatio))) / (WidthRatio + 1))

            'The variable initialized here has nothing to do with counters but the picture id number which is in the base off of "A" & i
            I = 0

            'Populate if Recordset exists
            If DsExercises Is Nothing Then Exit Function
            ' Each page starts from the first row and then walks forward Start rows to the page's
            ' first row.
            DsExercises.MoveFirst()

            'If Starting then move forward to populate
            Do Until I = Start
                DsExercises.MoveNext()
                I = I + 1
            Loop

            I = 0
            Counter = 0

            'Loop to populate pictures and add pictures to the collection of pictures
            Do Until DsExercises.EOF Or I = Temp

                ' Column within the grid row. For example, slot 10 with 8 slots per row is in row
                ' 1 at column 2.
                TempStart = I - Counter * (Temp / WidthRatio)

                Try
                    ' J is never assigned and stays 0, so the key is "A" followed by the slot
                    ' number. A missing key throws, and the Catch creates the viewer, which is how
                    ' pages larger than the 21 pre-created slots get their extra viewers.
                    Img = CType(ImPic.Item("A" & I + (J * 100)), Leadtools.WinForms.RasterImageViewer)
                Catch e As Exception
                    Img = AddPictures("A" & I + (J * 100))
                End Try

                ' Rows without a picture keep the size and place from the previous slot, and their
                ' image is cleared further down.
                If IsDBNull(DsExercises.Fields("Picture").Value) Then
                    'Do Nothing
                ElseIf DsExercises.Fields("Alignment").Value = "H" Then
                    PWidth = PicWidth
                    ' "H" pictures are 5:8 high and centred vertically in the cell. For example,
                    ' width 100 gives height 250 \ 4, which is 62, offset (100 minus 62) / 2,
                    ' which is 19.
                    NHeight = PicWidth * 2.5 \ 4
                    ' For example, with column 2, PicWidth 100 and a gap of 13, the left edge is
                    ' 200 plus 13 times 3 plus 1, which is 240.
                    PLeft = TempStart * PicWidth + TempHorIncrement * (TempStart + 1) + HorizontalIncrement
                    PTop = CInt(PicBarTemp + Counter * (PicHeight + Temp2) + TempVerIncrement * (Counter + 1) + (PicHeight - NHeight) / 2)
                ElseIf DsExercises.Fields("Alignment").Value = "V" Then
                    NHeight = PicHeight
                    ' "V" pictures are 5:8 wide and centred horizontally in the cell, giving 62
                    ' wide and shifted 19 for a 100-pixel cell.
                    PWidth = PicWidth * 2.5 \ 4
                    PTop = PicBarTemp + Counter * (PicHeight + Temp2) + TempVerIncrement * (Counter + 1)
                    PLeft = TempStart * PicWidth + TempHorIncrement * (TempStart + 1) + (PicWidth - PWidth) \ 2 + HorizontalIncrement
                Else
                    NHeight = PicHeight
                    PWidth = PicWidth
                    PTop = PicBarTemp + Counter * (PicHeight + Temp2) + TempVerIncrement * (Counter + 1)
                    PLeft = TempStart * PicWidth + TempHorIncrement * (TempStart + 1) + HorizontalIncrement
                End If

                If NameType = "C" And DBLen(DsExercises.Fields("CommonName").Value) > 1 Then
                    ExName = DsExercises.Fields("CommonName").Value
                Else
                    ExName = DsExercises.Fields(0).Value
                End If

                'Add button if picture has video
                If DsExercises("HasVideo").value Then
                    ' The video button is keyed "B" plus the slot number and reused across pages.
                    ' PBPic_Click reads the trailing digits and adds StartCounter to get the row.
                    If PBPic.Contains("B" & I + (J * 100)) Then
                        PB = CType(PBPic.Item("B" & I + (J * 100)), Button)
                    Else
                        PB = AddButton("B" & I + (J * 100))
                    End If
                    With PB
                        .Height = 22
                        .Width = 22
                        ' The button sits inside the picture's bottom-right corner.
                        .Top = PTop + NHeight - .Height
                        .Left = PLeft + PWidth - .Width
                        .Visible = True
                        .Image = My.Resources._20x20Picture
                        .ImageAlign = ContentAlignment.MiddleCenter
                        .FlatStyle = FlatStyle.Flat
                        .FlatAppearance.BorderSize = 0
                        .Tag = "PBPic"
                        .Parent = TP
                        .ForeColor = Color.Red
                        .Refresh()
                    End With
                Else
                    ' Slots without video hide any button left there by an earlier page.
                    Try
                        If PBPic.Contains("B" & I + (J * 100)) Then
                            PB = CType(PBPic.Item("B" & I + (J * 100)), Button)
                            PB.Visible = False
                        End If
                    Catch e As Exception

                    End Try
                End If

                With Img
                    .Height = NHeight
                    .Width = PWidth
                    .Top = PTop
                    .Left = PLeft
                    .Parent = TP
                End With
                ' In the named style the label carries the tooltip, so the picture's own tooltip
                ' is blanked.
                If NParagraph Then
                    TTip.SetToolTip(Img, "")
                Else
                    TTip.SetToolTip(Img, ExName)
                End If
                ' A file that fails to load, or a Null Picture, leaves an empty viewer rather than
                ' the previous page's image.
                If Not IsDBNull(DsExercises.Fields("Picture").Value) Then
                    Try
                        If LoadPic(Img, PicPath & DsExercises.Fields("Picture").Value & ".cmp") = False Then
                            Img.Image = Nothing
                        End If
                    Catch e As Exception

                    End Try
                Else
                    Img.Image = Nothing
                End If
                Img.Visible = True
                ' Sent to the back so that a video button at the same spot stays clickable on top.
                Img.SendToBack()
                Img.Refresh()

                'Add name of exercise under button (if paragraph)
                If NParagraph Then
                    ' Labels follow the viewers' keys and are created on demand the same way.
                    Try
                        L = CType(LPic.Item("A" & I + (J * 100)), Label)
                    Catch e As Exception
                        L = AddLabels("A" & I + (J * 100))
                    End Try

                    With L
                        .Height = Temp2
                        .Width = (PicWidth + TempHorIncrement) - 4
                        ' The label sits just under its row of pictures. Its width spans the cell
                        ' plus one gap, and its left edge is half a gap before the cell.
                        .Top = PicBarTemp + PicHeight * (Counter + 1) + TempVerIncrement * (Counter + 1) + Temp2 * Counter
                        .Left = CInt(TempStart * PicWidth + (TempHorIncrement * (TempStart + 1)) - TempHorIncrement / 2 + 2 + HorizontalIncrement)
                        .Visible = True
                        .TextAlign = ContentAlignment.MiddleLeft
                        .Parent = TP
                        .Text = ExName
                        .Tag = "LPic"
                        .ForeColor = Color.Black
                        TTip.SetToolTip(L, ExName)
                    End With
                End If

                DsExercises.MoveNext()
                I = I + 1

                If I Mod (Temp / WidthRatio) = 0 And I > 0 Then
                    Counter = Counter + 1
                End If
            Loop
            ' True tells the caller to disable Next, because no row follows this page.
            If DsExercises.EOF Then
                PopulatePictures = True
            Else
                PopulatePictures = False
            End If
            ' Clears any red selection frame, so no viewer on the new page starts selected.
            SelectPicture(Nothing)
        End If

        Exit Function
    End Function

    'Adds a button dynamically.  This feature is necessary because the screen resolution change in Windows XP if large font is selected
    Public Function AddButton(ByVal Name As String) As Button
        Dim PB As Button = New Button
        PB.Name = Name
        ' The button is stored in PBPic under Name. Its click opens the colour picture dialog
        ' through PBPic_Click, which reads the row from the Name.
        PBPic.Add(PB, Name)
        AddHandler PB.Click, AddressOf PBPic_Click
        AddButton = PB
    End Function

    'Populates the color pictures based upon the next button
    Public Function PopulateColorPictures(ByRef Start As Short) As Boolean

        ' Colour layout: one exercise per grid row. Each row has up to two search pictures side by
        ' side, then a name label with View/Edit and Select buttons to their right, and a drawn
        ' line above every row but the first. It returns True when the last row has been shown.
        Dim I, J, Counter, TempStart As Short
        Dim Temp, WidthRatio As Short
        Dim ExName As String
        Dim PBPic, PB As Button
        Dim L As Label
        Dim LabelHeight, VerticalAlign, PicHeight, PicHeight1 As Short
        Dim PicWidth, PicTop, PicLeft, PicWidth1, TempHorIncrement As Short
        ' Lines are drawn straight onto the tab's surface through this Graphics object. Such
        ' drawing is not kept, so a repaint of TP erases them.
        Dim G As System.Drawing.Graphics = TP.CreateGraphics()

        PicturesClear()

        Dim NParagraph As Boolean = IIf(SearchType = "N", True, False)
        Dim HorizontalIncrement As Short = 1

        Dim Im1, Im2 As Leadtools.WinForms.RasterImageViewer

        Dim PicBarTemp As Short = PBView.Top + PBView.Height + 5
        Dim TPWidth As Short = TP.Width

        VerticalAlign = TP.Height - PicBarTemp - 1

        'Determine most vertical pictures
        WidthRatio = VerticalAlign \ 112
        ' Rows are 112 pixels. For example, 560 pixels of height gives 5 exercises per page. Temp
        ' equals WidthRatio, so there is one slot per row.
        If WidthRatio < 1 Then WidthRatio = 1
        Temp = WidthRatio

        ' Page size for Next and Prev, as in PopulatePictures.
        PicCount = Temp

        'Label height next to the color pictures
        LabelHeight = 40

        I = 0

        'Populate if recordset is not nothing
        If DsExercises Is Nothing Then Exit Function
        ' Walks forward to row Start, as in PopulatePictures.
        DsExercises.MoveFirst()

        'Increment to starting position if necessary
        Do Until I = Start
            DsExercises.MoveNext()
            I = I + 1
        Loop

        I = 0
        Counter = 0
        ' Search pictures get a fixed 200-pixel cell. CInt rounds 112.5 to the even value 112, so
        ' the height is 112 and rows are spaced 112 plus 5, which is 117, apart.
        PicWidth1 = 200
        PicHeight1 = CInt(PicWidth1 * 0.5625)

        'Loop to populate pictures
        Do Until DsExercises.EOF Or I = Temp

            TempStart = I - Counter * (Temp / WidthRatio)

            Try
                Im1 = CType(ICPic.Item("A" & I + (J * 100)), Leadtools.WinForms.RasterImageViewer)
                Im2 = CType(ICPic.Item("B" & I + (J * 100)), Leadtools.WinForms.RasterImageViewer)
            Catch e As Exception
                ' The "A" and "B" viewers are created together, so one missing key means both are
                ' recreated.
                Im1 = AddColorPictures("A" & I + (J * 100))
                Im2 = AddColorPictures("B" & I + (J * 100))
            End Try

            'add Main Picture and Illustrated picture

            Dim Dr As String
            Dim R As CADORecordset
            R = New CADORecordset
            ' The same search-picture query that LBSearchSelect uses, run once for each row on the
            ' page.
            Dr = "Select Picture from Picture where SearchPic <> 0 and Exercise_Counter = " & DsExercises.Fields("Exercise_Counter").value.ToString
            Dr += " and Exercise_Code = '" & DsExercises.Fields("Exercise_Code").value & "' order by Picture_Seq "
            R.Open(Dr, DB)

            ' With no search pictures, the main picture is sized by alignment and centred in the
            ' 200-wide cell. "H" is 112 high and 179 wide (112 times 4 / 2.5), "V" is 70 wide, and
            ' any other alignment is 112 square.
            If R.EOF Then
                If IsDBNull(DsExercises.Fields("Picture").Value) Then
                    'Do Nothing
                ElseIf DsExercises.Fields("Alignment").Value = "H" Then
                    PicWidth = CInt(PicHeight1 * 4 / 2.5)
                    PicHeight = PicHeight1
                    PicLeft = CInt((PicWidth1 - PicWidth) / 2)
                    PicTop = PicBarTemp + Counter * (PicHeight1 + 5)
                ElseIf DsExercises.Fields("Alignment").Value = "V" Then
                    PicHeight = PicHeight1
                    PicWidth = CInt(PicHeight1 * 0.625)
                    PicTop = PicBarTemp + Counter * (PicHeight1 + 5)
                    PicLeft = CInt((PicWidth1 - PicWidth) / 2)
                Else
                    PicHeight = PicHeight1
                    PicWidth = PicHeight1
                    PicTop = PicBarTemp + Counter * (PicHeight1 + 5)
                    PicLeft = CInt((PicWidth1 - PicWidth) / 2)
                End If
            Else
                PicHeight = PicHeight1
                PicWidth = PicWidth1
                PicTop = PicBarTemp + Counter * (PicHeight1 + 5)
                ' TempHorIncrement is never assigned and so is 0, which makes this left edge 1 for
                ' every row.
                PicLeft = TempStart * PicWidth1 + TempHorIncrement * (TempStart + 1) + HorizontalIncrement
            End If

            If NameType = "C" And DBLen(DsExercises.Fields("CommonName").Value) > 1 Then
                ExName = DsExercises.Fields("CommonName").Value
            Else
                ExName = DsExercises.Fields(0).Value
            End If

            'Place the color pictures side by side
            Do
                ' First pass places Im1 ("A"). After each search picture, Im1 is pointed at Im2
                ' ("B"). Matching names then move it right by the picture width plus 5, so the
                ' second picture sits beside the first. Further search pictures keep reloading
                ' into "B", and with no search pictures the body runs once with the main picture.
                With Im1
                    .Height = PicHeight
                    .Width = PicWidth
                    .Top = PicTop
                    If Im1.Name = Im2.Name Then
                        .Left = PicLeft + PicWidth + 5
                    Else
                        .Left = PicLeft
                    End If

                    If NParagraph Then
                        TTip.SetToolTip(Im1, "")
                    Else
                        TTip.SetToolTip(Im1, ExName)
                    End If

                    ' Search-picture file names are used as stored. The main picture needs ".cmp"
                    ' added, as elsewhere in this class.
                    If Not R.EOF Then
                        If Not IsDBNull(R.Fields("Picture").Value) Then
                            Try
                                LoadPic(Im1, PicPath & R.Fields("Picture").Value)
                            Catch e As Exception

                            End Try
                        End If
                    Else
                        If Not IsDBNull(DsExercises.Fields("Picture").Value) Then
                            Try
                                LoadPic(Im1, PicPath & DsExercises.Fields("Picture").Value & ".cmp")
                            Catch e As Exception

                            End Try
                        End If
                    End If
                    .Visible = True
                    .Refresh()
                End With

                If Not R.EOF Then
                    R.MoveNext()
                    Im1 = Im2
                End If
            Loop Until R.EOF
            R.Close()

            'Add Name next to picture
            'Initializes the label for each picture and then adds text.  These labels are added to a collection of labels.
            Try
                L = CType(LCPic.Item("A" & I + (J * 100)), Label)
            Catch e As Exception
                L = AddColorLabels("A" & I + (J * 100))
            End Try

            With L
                .Height = LabelHeight
                .Width = (PicWidth1 + TempHorIncrement) - 4
                .Top = PicTop + 5
                ' The name and buttons start at 420 pixels (200 times 2 plus 20), just right of
                ' the two possible picture cells.
                .Left = (PicWidth1 * 2 + 20)
                .Visible = True
                .TextAlign = ContentAlignment.MiddleLeft
                .Parent = TP
                .Text = ExName
                .Font = New Font("Arial", 12, FontStyle.Bold)
                .Tag = "LCPic"
                .ForeColor = Color.Black
                TTip.SetToolTip(L, ExName)
                .BackColor = System.Drawing.ColorTranslator.FromOle(&HC0C0C0)
            End With

            ' Draw line above the picture if it is not the first row.
            If PicTop > PicBarTemp + 50 Then
                ' The line is only drawn for rows below the first, detected by a top more than 50
                ' pixels below the picture bar, 2 pixels above the row.
                Using LinePen As New Pen(Color.Black, 2)
                    G.DrawLine(LinePen, New Point(0, PicTop - 2), New Point(TP.Width, PicTop - 2))
                End Using
            End If

            'Initialize button for each picture to view and edit the exercise.
            Try
                PB = CType(PBCView.Item("A" & I + (J * 100)), Button)
            Catch e As Exception
                PB = AddColorView("A" & I + (J * 100))
            End Try

            ' Placed under the name. PBCView_Click turns "A" plus the slot number back into a row
            ' with StartCounter.
            With PB
                .Height = 30
                .Width = 60
                .Text = "View/Edit"
                .Visible = True
                .Tag = "PBCView"
                .Parent = TP
                .Top = PicTop + LabelHeight + 5
                .Left = (PicWidth1 * 2 + 20)
            End With

            Try
                PBPic = CType(PBColor.Item("A" & I + (J * 100)), Button)
            Catch e As Exception
                PBPic = AddColorSelect("A" & I + (J * 100))
            End Try

            ' "Select >>" shares its handler with a double click on a picture, so pressing it adds
            ' this row to the program.
            With PBPic
                .Height = 30
                .Width = 90
                .Text = "Select >>"
                .Visible = True
                .Tag = "PBColor"
                .Parent = TP
                .Top = PicTop + LabelHeight + 5
                .Left = (PicWidth1 * 2 + 85)
            End With

            DsExercises.MoveNext()
            I = I + 1

            If I Mod (Temp / WidthRatio) = 0 And I > 0 Then
                Counter = Counter + 1
            End If
        Loop

        ' True means the page ends at the last row and Next should be disabled.
        If DsExercises.EOF Then
            PopulateColorPictures = True
        Else
            PopulateColorPictures = False
        End If

        G.Dispose()

        SelectPicture(Nothing)
    End Function

    'Unselects all pictures except the parameter
    Public Sub SelectPicture(ByRef ImPicHolder As Leadtools.WinForms.RasterImageViewer)

        ' Gives the viewer passed in a red frame and ForeColor, and every other visible "ImPic"
        ' viewer white. Passing Nothing turns them all white. ForeColor red is the selection
        ' marker read by PBView_Click and ImPic_ClickEvent.
        Dim C As Control
        Dim G As System.Drawing.Graphics
        Dim Img As Leadtools.WinForms.RasterImageViewer
        Dim Container2, Container1, Container As Leadtools.RasterImageGdiPlusGraphicsContainer

        For Each C In TP.Controls
            If C.Tag = "ImPic" Then
                Img = CType(C, Leadtools.WinForms.RasterImageViewer)
                If ImPicHolder Is Nothing Then
                    If Img.Visible Then
                        Img.ForeColor = Color.White
                        Img.BackColor = Color.White
                        Try
                            ' The frame is drawn into the image data through a GDI+ container, not
                            ' just onto the screen. The Try skips viewers that have no image
                            ' loaded.
                            Container = Img.Image.CreateGdiPlusGraphics
                            G = Container.Graphics
                            G.DrawRectangle(Pens.White, 0, 1, Img.Width - 2, Img.Height - 2)
                            Container.Dispose()
                        Catch
                        End Try
                    End If
                ElseIf C.Name = ImPicHolder.Name Then
                    ' If the chosen viewer has no image, the method returns here, and viewers
                    ' later in TP.Controls keep their previous colours.
                    If Img.Image Is Nothing Then
                        Exit Sub
                    End If
                    Img.ForeColor = Color.Red
                    Img.BackColor = Color.Red
                    Container1 = Img.Image.CreateGdiPlusGraphics
                    G = Container1.Graphics
                    If Img.Height > Img.Width Then
                        G.DrawRectangle(Pens.Red, 0, 1, Img.Width - 2, Img.Height - 2)
                    ElseIf Img.Width > Img.Height Then
                        G.DrawRectangle(Pens.Red, 0, 1, Img.Width - 2, Img.Height - 2)
                    Else
                        G.DrawRectangle(Pens.Red, 0, 1, Img.Width - 2, Img.Height - 2)
                    End If
                    Container1.Dispose()
                Else
                    If Img.Visible Then
                        Img.ForeColor = Color.White
                        Img.BackColor = Color.White
                        Try
                            Container2 = Img.Image.CreateGdiPlusGraphics
                            G = Container2.Graphics
                            G.DrawRectangle(Pens.White, 0, 1, Img.Width - 2, Img.Height - 2)
                            Container2.Dispose()
                        Catch
                        End Try
                    End If
                End If
            End If
        Next
    End Sub

    'Gets the Tabs Search Criteria
    Private Function GetTabCriteria() As String
        ' Builds the full search SQL. It selects the columns every handler reads, with
        ' Exercise_Description first so that Fields(0) is the anatomical name. It joins the
        ' picture row, adds the tab and CSearchGroups criteria, module and office filters, and
        ' sorts by the name column in use.
        Dim SQLStatement, Temp, SearchCriteria As String

        'Get complete Search String. Letters with labels will be brought back so this is the way to exclude them.
        SQLStatement = "SELECT Exercise_Description, CommonName, Exercise.Exercise_Counter, "
        SQLStatement = SQLStatement & "Exercise.Exercise_Code, Picture, Alignment, Module0, Module1, "
        SQLStatement = SQLStatement & "Module2, Module3, Module4, Module5, Module6, Module7, Module8,"
        SQLStatement = SQLStatement & "Module9, Module10, Module11, HasVideo FROM Exercise "
        Temp = "NoNames"
        ' With the "NoNames" setting on, Picture is left joined on sequence 0 (Exercise_Counter
        ' times 0 always evaluates to 0), so exercises without a picture row still appear.
        If GetReg(Temp, "False") = "True" Then
            SQLStatement = SQLStatement & "LEFT JOIN Picture ON (Exercise.Exercise_Code = Picture.Exercise_Code) "
            SQLStatement = SQLStatement & "AND (Exercise.Exercise_Counter = Picture.Exercise_Counter) AND "
            SQLStatement = SQLStatement & "(Picture.Picture_Seq = (Exercise.Exercise_Counter * 0)) WHERE "
            SQLStatement = SQLStatement & "Exercise.Exercise_Code <> 'P' "
        ElseIf colorPics And GetReg("ColorOnly", "False") = "True" Then
            ' In colour mode with "ColorOnly" on, only exercises that have a picture with sequence
            ' 1 are returned. The default path joins sequence 0.
            SQLStatement = SQLStatement & ", Picture WHERE Exercise.Exercise_Code = Picture.Exercise_Code AND "
            SQLStatement = SQLStatement & "Exercise.Exercise_Counter = Picture.Exercise_Counter AND "
            SQLStatement = SQLStatement & "Exercise.Exercise_Code <> 'P' and Picture_Seq = 1"
        Else
            SQLStatement = SQLStatement & ", Picture WHERE Exercise.Exercise_Code = Picture.Exercise_Code AND "
            SQLStatement = SQLStatement & "Exercise.Exercise_Counter = Picture.Exercise_Counter AND "
            SQLStatement = SQLStatement & "Exercise.Exercise_Code <> 'P' and Picture_Seq = 0"
        End If

        ' When GlobalVideo is set, exercises whose counter appears in ExerciseVideo are left out.
        If GlobalVideo Then
            SQLStatement = SQLStatement & " and Exercise.Exercise_Counter not in (Select Exercise_Counter from ExerciseVideo) "
        End If

        ' GetCriteria adds the tab's fixed exercise list and the CSearchGroups criteria. Only
        ' non-blank text is added, with a leading "and".
        SearchCriteria = GetCriteria()
        If Len(Trim(SearchCriteria)) > 0 Then
            SQLStatement = SQLStatement & " and " & SearchCriteria & " "
        End If

        ' ModuleSearchCriteria returns either an empty string or text that already begins with
        ' "and (".
        SQLStatement = SQLStatement & ModuleSearchCriteria()

        Temp = "Kindred"
        If GetReg(Temp, "False") = "True" Then
            ' Office limits apply with "Kindred" or "Physio" on: MASTER rows plus the office in
            ' the "Office" setting, with quotes doubled. Otherwise, with "Matrix" on, the office
            ' list comes from GetMatrixOffice.
            SQLStatement = SQLStatement & " and (Office_Code = 'MASTER' or Office_Code = '"
            SQLStatement = SQLStatement & Replace(GetReg("Office", "MASTER"), "'", "''") & "') "
        Else
            Temp = "Physio"
            If GetReg(Temp, "False") = "True" Then
                SQLStatement = SQLStatement & " and (Office_Code = 'MASTER' or Office_Code = '"
                SQLStatement = SQLStatement & Replace(GetReg("Office", "MASTER"), "'", "''") & "') "
            ElseIf GetReg("Matrix", "False") = "True" Then
                SQLStatement = SQLStatement & " and Office_Code in (" & GetMatrixOffice() & ") "
            End If
        End If

        ' Rows are sorted by the name being shown, so list order and page order follow the visible
        ' names. GlobalVideo always sorts by description.
        If GlobalVideo Then
            SQLStatement = SQLStatement & " order by Exercise.Exercise_Description"
        ElseIf NameType = "A" Then
            SQLStatement = SQLStatement & " order by Exercise.Exercise_Description"
        Else
            SQLStatement = SQLStatement & " order by Exercise.CommonName"
        End If

        GetTabCriteria = SQLStatement
    End Function

    'Get the actual criteria needed for this specific tab
    Public Function GetCriteria() As String
        Dim R As New CADORecordset
        Dim SQLStatement As String

        ' Looks up the exercises linked to this tab through its TabExerciseCriteria ids. A tab
        ' with none uses only the CSearchGroups criteria. A tab with some limits the search to
        ' those exercises and then adds the CSearchGroups criteria with "and".
        SQLStatement = "Select Exercise_Counter, Exercise_Code from ExerciseCriteriaLink where "
        SQLStatement = SQLStatement & "ExerciseCriteriaId in (Select ExerciseCriteriaId from TabExerciseCriteria "
        SQLStatement = SQLStatement & "where TabId = " & TabId & ")"
        R.Open(SQLStatement, DB)
        If R.EOF Then
            'Return basic criteria
            GetCriteria = CSearchGroups.GetSearchCriteria
        Else
            'Exercise.Exercise_Code + cstr(Exercise.Exercise_Counter) in ('MB1', 'MB2')
            SQLStatement = " Exercise.Exercise_Code + cstr(Exercise.Exercise_Counter) in ("
            Do Until R.EOF
                ' Each key is the trimmed code followed by the counter, matching the
                ' code-plus-counter expression in the SQL. For example, code "MB" and counter 1
                ' give 'MB1'.
                SQLStatement = SQLStatement & "'" & Trim(R.Fields("Exercise_Code").Value)
                SQLStatement = SQLStatement & R.Fields("Exercise_Counter").Value & "', "
                R.MoveNext()
            Loop

            ' Drops the trailing comma and space after the last key before closing the list.
            SQLStatement = SQLStatement.Substring(0, Len(SQLStatement) - 2) & ") and "
            SQLStatement = SQLStatement & CSearchGroups.GetSearchCriteria
            GetCriteria = SQLStatement
        End If
        R.Close()
    End Function

    'Determine if module is turned on to show demo
    Private Function ModuleSearchCriteria() As String
        ' Returns nothing unless the program is "E" and TabId is neither 31 nor 32. When no
        ' library modules are recorded (Module0 is -1), it allows every module from 0 to 29 that
        ' is owned, or all of them in demo. Otherwise it allows only the library's own unowned
        ' modules.
        Dim Temp As String
        Dim I As Short

        If Security.Program <> "E" Or TabId = 31 Or TabId = 32 Then
            ModuleSearchCriteria = ""
        Else
            Temp = "and ("
            If Module0 = -1 Then
                For I = 0 To 29
                    'Used to figure out if any module needs to be added at all.
                    If Security.GetModule(I) Or Module0 = I Or Module1 = I Or Module2 = I Or Security.Demo Then
                        ' Module0 to Module2 are -1 on this branch, so those comparisons never
                        ' match 0 to 29. Each owned module adds "ModuleN = -1 or ".
                        Temp = Temp & "Module" & Trim(I) & " = -1 or "
                    End If
                Next
            Else
                ' For example, Module0 4 and Module1 5 build "and (Module4 <> 0 or Module5 <> 0 or
                ' ". The final step trims the last " or " and closes the bracket.
                Temp = Temp & "Module" & Trim(Module0) & " <> 0 or "
                If Not Module1 = -1 Then
                    Temp = Temp & "Module" & Trim(Module1) & " <> 0 or "
                End If
                If Not Module2 = -1 Then
                    Temp = Temp & "Module" & Trim(Module2) & " <> 0 or "
                End If
            End If
            ModuleSearchCriteria = Temp.Substring(0, Len(Temp) - 4) & ")"
        End If
    End Function

    Private Sub LModule2_LinkClick(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)
        ' Opens one of two fixed pages through StartDoc, chosen by whether the "SupplierWeb"
        ' setting contains a fixed word, then marks the link as visited.
        If GetReg("SupplierWeb", "www.fitwellsupply.example").ToUpper.Contains("FITWELLSUPPLY") Then
            StartDoc("http://www.fitwellsupply.example/exercise-expert-exercise-list.aspx")
        Else
            StartDoc("http://www.ptreseller.example/exercise-expert-modules")
        End If
        LModule2.LinkVisited = True
    End Sub

#End Region

#Region "Control Events"

    'paneSearch Visible changed
    Private Sub paneSearch_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The image tells the user what the next click does. While the pane is open a click runs
        ' the search, and while it is hidden a click reopens the pane.
        If paneSearch.Visible Then
            PBSearchCrit.Image = My.Resources._160x42ClickHereForSearchResults
        Else
            PBSearchCrit.Image = My.Resources._160x42ClickHeretoSearchforExercises
        End If
    End Sub

    'RBNameType Changed
    Private Sub RBNameType_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Index 0 is anatomical and anything else is common, matching the order the items were
        ' added.
        If RBNameType.CheckedIndex = 0 Then
            NameType = "A"
        Else
            NameType = "C"
        End If
        RefreshMenu()

        ' Re-runs the search only when results are showing, that is when the criteria pane is
        ' hidden. Otherwise it only re-lays the tab.
        ChangeSearchType(False, Not paneSearch.Visible)
    End Sub

    'RBList Changed
    Private Sub RBList_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Index 0, 1 and 2 map to "L", "N" and "P" in the order the items were added.
        If RBListType.CheckedIndex = 0 Then
            SearchType = "L"
        ElseIf RBListType.CheckedIndex = 1 Then
            SearchType = "N"
        Else
            SearchType = "P"
        End If


        RefreshMenu()
        ' As with the name options, the search re-runs only when results are showing, so switching
        ' style redraws the same rows in the new layout.
        ChangeSearchType(False, Not paneSearch.Visible)
    End Sub

    'CB Click
    Private Sub CB_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal e As System.EventArgs)
        ' Switches the tab to the chosen library. The old criteria groups are cleared and replaced
        ' with ones for the library's TabId, always at a top offset of 30. The library's unowned
        ' modules are copied in and Demo is set from the item's red marker. Then the whole tab is
        ' re-laid out.
        Dim CDDV As CDDValue = CType(CB.SelectedItem.DataValue, CDDValue)

        CSearchGroups.Clear()
        CSearchGroups = New CSearchGroups(CDDV.TabId, paneTP, 1, 30, TP.Width, TP.Height, True)
        ' TabId now follows the library, so GetCriteria and ModuleSearchCriteria use the chosen
        ' library's links and modules. The tab page's Tag and name still hold the id passed to
        ' New.
        TabId = CDDV.TabId
        Module0 = CDDV.Module0
        Module1 = CDDV.Module1
        Module2 = CDDV.Module2

        If CB.SelectedItem.Appearance.ForeColor = Color.Red Then
            CB.Appearance.ForeColor = Color.Red
            Demo = True
        Else
            CB.Appearance.ForeColor = Color.Black
            Demo = False
        End If

        LLibrarySelected.Text = "Library: " & CB.SelectedItem.ToString

        ' Resize with the current bounds re-centres the new criteria groups and moves the buttons
        ' and labels around them.
        Me.Resize(New Rectangle(TP.Location, TP.Size))

    End Sub

    'Sets size of screen for search button
    Private Sub PBSearchCrit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)


        ' With the pane open, the click runs the search. With it hidden, the click only shows the
        ' pane again without searching.
        If paneSearch.Visible Then
            PBSearch_Click(Me, Nothing)
        Else
            paneSearch.Visible = True
        End If
    End Sub

    'On Clear button
    Private Sub PBClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Same as the Clear menu path: clears the criteria and results and reopens the criteria
        ' pane.
        Clear()
    End Sub

    'On Next Button
    Private Sub PBNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        SelectPicture(Nothing)
        ' For example, with 16 per page, StartCounter goes from 0 to 16. Next disables itself when
        ' the new page reaches the last row, and Prev is always enabled after moving forward.
        StartCounter = StartCounter + PicCount

        If PopulatePictures(StartCounter) Then eventSender.Enabled = False
        PBPrev.Enabled = True

    End Sub

    'On Previous Button
    Private Sub PBPrev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SelectPicture(Nothing)
        ' Steps back one page. Prev disables itself on reaching the first page, and Next is
        ' re-enabled because a later page exists.
        StartCounter = StartCounter - PicCount
        PopulatePictures(StartCounter)
        If StartCounter = 0 Then eventSender.Enabled = False
        PBNext.Enabled = True
    End Sub

#Region "List Box Events"

    'LBList Changed
    Private Sub LB_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The preview follows every selection change, including ones made in code, such as Search
        ' selecting row 0.
        LBSearchSelect()

    End Sub 'LB_Selected Index Changed

    ''' <summary>
    ''' Adds the selected list row to the program. An index of -1 is ignored by MoveSearchRow.
    ''' </summary>
    Private Sub LB_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        MoveSearchRow(LB.SelectedIndex)
    End Sub

    'LBList Key Down
    Private Sub LB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        Dim I As Short = e.KeyCode

        ' Enter and Space add the selected row, but only when a row is selected.
        If (I = Keys.Enter Or I = Keys.Space) And sender.SelectedIndex > -1 Then
            MoveSearchRow(LB.SelectedIndex)
        End If

    End Sub

    'LBList Mouse Down
    Private Sub LB_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)

        ' Left button starts a drag carrying the selected index as text. DoDragDrop returns only
        ' when the drag ends, so the click handling below runs afterwards.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            sender.DoDragDrop(CStr(sender.SelectedIndex), DragDropEffects.Copy)
        End If

        ' One click refreshes the preview and a double click adds the row to the program.
        If e.Clicks = 1 Then
            LBSearchSelect()
        ElseIf e.Clicks = 2 Then
            MoveSearchRow(LB.SelectedIndex)
        End If

    End Sub

#End Region

#Region "Name View Click"
    'On View Click of color pictures

    Private Sub PBCView_Click(ByVal eventSender As Object, ByVal e As MouseEventArgs)

        ' The row comes from the button Name after its letter: "B12" gives 12, and "B112" gives 112.
        Dim I As Short = 0, PBID As Short
        Dim Temp As String
        Dim FV As FmView

        ' Right clicks are left to the context menu.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If
        ' For example, "A12" gives 12, and with StartCounter 16 that is row 28.
        Temp = eventSender.Name.Substring(1)
        If IsNumeric(Temp) Then
            PBID = StartCounter + CInt(Temp)
        Else
            PBID = StartCounter + CInt(Temp.Substring(1, 1))
        End If

        ' The demo check comes after parsing and before the recordset is walked, so demo libraries
        ' never open the viewer.
        If Demo Then
            DemoMessage()
            Exit Sub
        End If

        DsExercises.MoveFirst()

        Do Until I = PBID
            DsExercises.MoveNext()
            I = I + 1
        Loop

        FV = New FmView
        ' The exercise is identified by counter and code and tagged "M". The boolean asks for
        ' common names when NameType is "C". GetFromDB then loads it before the dialog opens.
        FV.Exercise = New Zentemex.CExercise(DsExercises.Fields("Exercise_Counter").Value, DsExercises.Fields("Exercise_Code").Value, "M", IIf(NameType = "C", True, False))

        FV.Exercise.GetFromDB(True)

        FV.ForceSaveFlag = True

        FV.ShowDialog()

        ' If the exercise was deleted in the dialog, the form's selection and exercise program are
        ' cleared and the search re-runs, so the removed row disappears.
        If FV.DeleteFlag Then
            Me.BForm.ClearSelect()
            Me.BForm.Exercises.Clear()
            Search()
        End If

        FV.Dispose()

        Exit Sub

    End Sub

#End Region

#Region "Picture Events"

    'On View Click of pictures (Picture pull down)
    Private Sub PBView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Finds the selected exercise, opens it in FmView, and afterwards either re-searches after
        ' a delete or refreshes the picture shown for it.
        Dim I As Short
        Dim FV As FmView
        Dim J As Short
        Dim Index As Short = -1
        Dim Flag As Boolean = False

        ' Error 340 resumes at the next statement. Other errors are handled as in MoveSearchRow,
        ' except that 3167 also re-runs the search.
        On Error GoTo ErrorHandler

        If Demo Then
            DemoMessage()
            Exit Sub
        End If

        ' In list style the selection is the list index. In picture style it is the first viewer
        ' framed in red by SelectPicture.
        If LB.Visible Then
            Index = LB.SelectedIndex
        Else
            J = 1
            Do Until J = PicCount + 1
                ' ImPic is walked by 1-based position. Items are stored in creation order, so item
                ' J is viewer "A" followed by J minus 1, and row J plus StartCounter minus 1 is
                ' the matching recordset row. For example, item 2 on a page starting at 16 is row
                ' 17.
                If CType(ImPic.Item(J).Forecolor, Color) = Color.Red Then
                    Index = J + StartCounter - 1
                    Exit Do
                End If
                J = J + 1
            Loop
        End If

        ' Nothing selected, so nothing to view: it beeps and shows a message instead.
        If Index = -1 Then
            Beep()
            MsgBox("An exercise must be selected before it can be viewed.", , Security.Title)
            Exit Sub
        End If


        DsExercises.MoveFirst()

        I = 0

        Do Until I = Index
            DsExercises.MoveNext()
            I = I + 1
        Loop

        FV = New FmView
        FV.Exercise = New Zentemex.CExercise(DsExercises.Fields("Exercise_Counter").Value, DsExercises.Fields("Exercise_Code").Value, "M", IIf(NameType = "C", True, False))

        FV.Exercise.GetFromDB(True)

        FV.ForceSaveFlag = True

        FV.ShowDialog()

        If FV.DeleteFlag Then
            Me.BForm.ClearSelect()
            Me.BForm.Exercises.Clear()
            Search()
        ElseIf LB.Visible Then
            ' In list style GetPicture re-sizes IM for the possibly changed alignment. In picture
            ' style the edited picture file is reloaded into the viewer found above.
            GetPicture(FV.Exercise.Picture, FV.Exercise.Alignment)
        Else
            LoadPic(ImPic.Item(J), PicPath & FV.Exercise.Picture)
        End If

        FV.Dispose()

        Exit Sub

ErrorHandler:
        If Err.Number = 340 Then
            Resume Next
        ElseIf Err.Number = 3167 Then
            ' Error 3167 re-runs the search so the list drops the missing row.
            MsgBox("Selected row has been deleted by user.  Updating list.", , Security.Title)
            Search()
            Exit Sub
        ElseIf Err.Number > 3000 And Err.Number < 3500 Then
            MsgBox("Error in FmSearch.PBView Click. Error - " & Str(Err.Number) & ": " & ErrorToString(), , Security.Title)
            End
        End If
        Resume Next

    End Sub

    Private Sub ImPic_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' A viewer already framed in red is left alone. Otherwise it becomes the only selected
        ' viewer and takes focus, so Enter and Space reach its KeyDown handler.
        If CType(eventSender.ForeColor, Color) = Color.Red Then
            Exit Sub
        End If
        SelectPicture(eventSender)
        eventSender.focus()

    End Sub

    'On dynamic Button Side of pictures (Picture pull down)

    Private Sub PBPic_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Opens the colour-picture dialog for the row whose number ends the button's Name. Up to
        ' four trailing digits are tried first, then three, two and one. For example, "B112" gives
        ' 112, "B7" gives 7 and "PBIM12" gives 12, each plus StartCounter.
        Dim I As Short
        Dim J As Short = 0
        Dim CP As FmColorPics
        Dim Temp As String

        If eventSender.Name.Length > 3 AndAlso IsNumeric(eventSender.Name.SubString(Len(eventSender.Name) - 4, 4)) Then
            I = StartCounter + CInt(eventSender.Name.SubString(Len(eventSender.Name) - 4, 4))
        ElseIf eventSender.Name.Length > 2 AndAlso IsNumeric(eventSender.Name.SubString(Len(eventSender.Name) - 3, 3)) Then
            I = StartCounter + CInt(eventSender.Name.SubString(Len(eventSender.Name) - 3, 3))
        ElseIf eventSender.Name.Length > 1 AndAlso IsNumeric(eventSender.Name.SubString(Len(eventSender.Name) - 2, 2)) Then
            I = StartCounter + CInt(eventSender.Name.SubString(Len(eventSender.Name) - 2, 2))
        Else
            I = StartCounter + CInt(eventSender.Name.SubString(Len(eventSender.Name) - 1, 1))
        End If

        ' Before any search, or after Clear, the click does nothing.
        If DsExercises Is Nothing Then Exit Sub
        DsExercises.MoveFirst()

        Do Until J = I
            DsExercises.MoveNext()
            J = J + 1
        Loop


        ' The dialog gets the exercise's code, counter and shown name, and opens modally with
        ' FBase as its owner.
        CP = New FmColorPics
        CP.Exercise_Code = DsExercises.Fields("Exercise_Code").value
        CP.Exercise_Counter = DsExercises.Fields("Exercise_Counter").value

        If NameType = "C" And DBLen(DsExercises.Fields("CommonName").Value) > 1 Then
            Temp = DsExercises.Fields("CommonName").Value
        Else
            Temp = DsExercises.Fields(0).Value
        End If

        CP.Exercise_Description = Temp
        CP.ShowDialog(FBase)

    End Sub


    'On Capture Mouse Down
    Private Sub ImPic_MouseDown(ByVal eventSender As System.Object, ByVal e As MouseEventArgs)
        ' A left press starts a drag carrying the row number, for example "A5" with StartCounter
        ' 16 gives "21". The click count is then acted on, because the press can be part of a
        ' double click.
        Dim Temp As String

        If e.Button = Windows.Forms.MouseButtons.Left Then
            Temp = eventSender.Name.Substring(1)
            If IsNumeric(Temp) Then
                eventSender.DoDragDrop(CStr(StartCounter + CInt(Temp)), DragDropEffects.Copy)
            Else
                eventSender.DoDragDrop(CStr(StartCounter + CInt(Temp.Substring(1, 1))), DragDropEffects.Copy)
            End If
        End If


        ' Two clicks add the row to the program and one click selects the viewer.
        If e.Clicks = 2 Then
            ImPic_DblClick(eventSender, e)
        ElseIf e.Clicks = 1 Then
            ImPic_ClickEvent(eventSender, e)
        End If


    End Sub

    Private Sub Im_MouseDown(ByVal eventSender As System.Object, ByVal e As MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The preview viewers stand for the list's selected row, so dragging from them carries
            ' the list index.
            LB.DoDragDrop(CStr(LB.SelectedIndex), DragDropEffects.Copy)
        End If

        ' A double press on a preview adds the selected list row, just as Im_DblClick does.
        If e.Clicks = 2 Then
            Im_DblClick(eventSender, e)
        End If


    End Sub

    'On Capture Double Click
    Private Sub ImPic_DblClick(ByVal eventSender As System.Object, ByVal e As MouseEventArgs)
        Dim Temp As String

        ' Right button presses only open the menu and never add rows.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Exit Sub
        End If

        ' For example, "A3" on a page starting at 16 adds row 19. The Select buttons of colour
        ' rows share this path through their "A" names.
        Temp = eventSender.Name.Substring(1)
        If IsNumeric(Temp) Then
            MoveSearchRow(StartCounter + CInt(Temp))
        Else
            MoveSearchRow(StartCounter + CInt(Temp.Substring(1, 1)))
        End If

    End Sub

    ''' <summary>
    ''' Preview double click adds the row currently selected in the list.
    ''' </summary>
    Private Sub Im_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        MoveSearchRow(LB.SelectedIndex)
    End Sub

    'ImPic Signified by clicking on it and pressing enter.  This code page is specifically for Pic not Pic2.
    Private Sub ImPic_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        Dim Temp As String

        ' Enter or Space on a focused viewer adds its row, mirroring the list's key handling.
        If eventArgs.KeyCode = Keys.Enter Or eventArgs.KeyCode = Keys.Space Then
            Temp = eventSender.Name.Substring(1)
            If IsNumeric(Temp) Then
                MoveSearchRow(StartCounter + CInt(Temp))
            Else
                MoveSearchRow(StartCounter + CInt(Temp.Substring(1, 1)))
            End If
        End If
    End Sub

#End Region

    Private Sub LB_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
        ' Replaces the system drag cursors with PicCursor for every drag that starts from the list
        ' or a viewer.
        e.UseDefaultCursors = False
        Cursor.Current = PicCursor
    End Sub

#End Region

#Region "Popup Menu Events"

    'Gets the exercises for the search screen 

    Private Sub PBSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Runs the search with the missing-criteria message enabled.
        Search()
    End Sub

    'Determines which menu items are enabled
    Private Sub MMSelect_Popup(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Sets which menu items are usable for the control that opened the menu. It also relabels
        ' Bookmark as "Remove Bookmark" when the row's name starts with "*", which is the marker
        ' that ABBookmark_Click writes.
        Dim I, K As Integer
        Dim Temp As String

        ABBookmark.Text = "Bookmark"
        ' In list style the items depend only on whether a row is selected, and the method returns
        ' before the picture branch.
        If LB.Visible Then
            If LB.SelectedIndex = -1 Then
                ABView.Enabled = False
                ABBookmark.Enabled = False
                ABFavorite.Enabled = False
            Else
                ABView.Enabled = True
                ABBookmark.Enabled = True
                ABFavorite.Enabled = True

                Temp = LB.Items(LB.SelectedIndex)
                If Temp.Substring(0, 1) = "*" Then ABBookmark.Text = "Remove Bookmark"
            End If
            Exit Sub
        Else
            ' In picture mode the row comes from the name of the viewer that opened the menu,
            ' read after its letter as in the click handlers.
            Temp = sender.sourcecontrol.name

            ' The name after its first character is used when numeric. Otherwise only its last
            ' character is used, as in the item handlers.
            Temp = Temp.Substring(1)
            If Not IsNumber(Temp) Then
                Temp = Temp.Substring(Len(Temp) - 1, 1)
            End If
            K = StartCounter + CInt(Temp)

            ' The row is found by walking from the first row, and its description decides the
            ' Bookmark label.
            DsExercises.MoveFirst()

            I = 0

            Do Until I = K
                DsExercises.MoveNext()
                I = I + 1
            Loop

            ABView.Enabled = True
            ABBookmark.Enabled = True
            ABFavorite.Enabled = True

            Temp = DsExercises.Fields("Exercise_Description").Value

            If Temp.Substring(0, 1) = "*" Then ABBookmark.Text = "Remove Bookmark"

        End If
    End Sub

    ''' <summary>
    ''' Stores a favourite for the current Windows account with Practitioner_Code 0, for the row of
    ''' the selected list item or of the viewer that opened the menu. The account name has quotes
    ''' doubled, and any database error is swallowed, so a duplicate or failed insert passes
    ''' silently.
    ''' </summary>
    Private Sub ABFavorite_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim Temp As String
        Dim Index As Long
        Dim Counter As Long
        Dim M As MenuItem = sender

        If Demo Then
            MsgBox("You are unable to add this exercise to favorites because you have not purchased " & Security.Title & ". If you wish to purchase please go online at " & GetReg("SupplierWeb", "www.fitwellsupply.example") & " or call " & GetReg("SupplierPhone", "(800) 555-0142") & ".", , Security.Title)
            Exit Sub
        End If

        ' Row selection follows the same rule as the other menu handlers: the list index, or
        ' StartCounter plus the number in the viewer's Name.
        If LB.Visible Then
            Index = LB.SelectedIndex
        Else
            Temp = M.GetContextMenu.SourceControl.Name
            Temp = Temp.Substring(1)
            If Not IsNumber(Temp) Then
                Temp = Temp.Substring(Len(Temp) - 1, 1)
            End If
            Index = StartCounter + CInt(Temp)
        End If

        DsExercises.MoveFirst()

        Counter = 0

        Do Until Counter = Index
            DsExercises.MoveNext()
            Counter = Counter + 1
        Loop

        Temp = "Insert into Favorites (Practitioner_Code, Exercise_Counter, Exercise_Code, UserId) "
        Temp = Temp & "Values (0, "
        Temp = Temp & DsExercises.Fields("Exercise_Counter").value.ToString & ", '"
        Temp = Temp & DsExercises.Fields("Exercise_Code").value.ToString & "', '"
        Temp = Temp & Replace(System.Security.Principal.WindowsIdentity.GetCurrent.Name.ToString, "'", "''") & "')"
        Try
            DC.Execute(Temp)
        Catch ex As Exception

        End Try

    End Sub

    'Adds to favorites
    Private Sub ABUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Submenu item 0 ("All Users") stores Practitioner_Code -1. Any other item N is resolved
        ' as the Nth row of DsPractitioner whose code is above 1, matching AddMenu.
        Dim I As Integer = 0
        ' Inserts a favourite for the row the menu was opened on. "All Users" is stored as -1 and
        ' each other item as its practitioner's code. Database errors are ignored.
        Dim Temp As String
        Dim Index As Integer
        Dim M As MenuItem = sender

        If Demo Then
            MsgBox("You are unable to add this exercise to favorites because you have not purchased " & Security.Title & ". If you wish to purchase please go online at " & GetReg("SupplierWeb", "www.fitwellsupply.example") & " or call " & GetReg("SupplierPhone", "(800) 555-0142") & ".", , Security.Title)
            Exit Sub
        End If

        If LB.Visible Then
            Index = LB.SelectedIndex
        Else
            Temp = M.GetContextMenu.SourceControl.Name
            Temp = Temp.Substring(1)
            If Not IsNumber(Temp) Then
                Temp = Temp.Substring(Len(Temp) - 1, 1)
            End If
            Index = StartCounter + CInt(Temp)
        End If

        DsExercises.MoveFirst()
        I = 0
        Do Until I = Index
            DsExercises.MoveNext()
            I = I + 1
        Loop

        If M.Index = 0 Then
            Index = -1
        Else
            DsPractitioner.MoveFirst()
            I = 0
            ' Counts only practitioners with a code above 1, as AddMenu does, and stops at the
            ' item's index. For example, with codes 1, 2 and 5 in order, item 1 is code 2 and item
            ' 2 is code 5.
            Do
                If DsPractitioner.Fields("Practitioner_Code").value > 1 Then I = I + 1
                If I = M.Index Then Exit Do
                DsPractitioner.MoveNext()
            Loop
            Index = DsPractitioner.Fields("Practitioner_Code").value
        End If

        ' Index now holds the practitioner code, not the row position used above.
        Temp = "Insert into Favorites (Practitioner_Code, Exercise_Counter, Exercise_Code) "
        Temp = Temp & "Values (" & Index & ", "
        Temp = Temp & DsExercises.Fields("Exercise_Counter").value.ToString & ", '"
        Temp = Temp & DsExercises.Fields("Exercise_Code").value.ToString & "')"
        Try
            DC.Execute(Temp)
        Catch ex As Exception

        End Try

    End Sub

    'POPUP  Bookmark the dynamic click on label 
    Private Sub ABBookmark_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        'sender is the menu item; the source control is the listbox or the picture
        Dim I As Integer = 0
        ' Toggles a bookmark on the row the menu was opened on. A "*" is added to or removed from
        ' the front of both the description and the common name in Exercise, and then the search
        ' re-runs so the new names and sort order show.
        Dim Temp2 As String
        Dim Temp As String
        Dim Index As Integer
        Dim M As MenuItem = sender

        If LB.Visible Then
            Index = LB.SelectedIndex
        Else
            Temp = M.GetContextMenu.SourceControl.Name
            Temp = Temp.Substring(1)
            If Not IsNumber(Temp) Then
                Temp = Temp.Substring(Len(Temp) - 1, 1)
            End If
            Index = StartCounter + CInt(Temp)
        End If

        DsExercises.MoveFirst()
        I = 0
        Do Until I = Index
            DsExercises.MoveNext()
            I = I + 1
        Loop

        If M.Text = "Remove Bookmark" Then
            Temp = DsExercises.Fields("Exercise_Description").Value
            ' Drops the first character, the "*" added when the bookmark was set. For example,
            ' "*Squat" becomes "Squat".
            Temp = Temp.Substring(1, Len(Temp) - 1)
            Temp2 = "Update Exercise set Exercise_Description = '" & Replace(Temp, "'", "''") & "'"
            ' A Null common name is left untouched when the bookmark is removed.
            If Not IsDBNull(DsExercises.Fields("CommonName").Value) Then
                Temp = DsExercises.Fields("CommonName").Value
                Temp = Temp.Substring(1, Len(Temp) - 1)
                Temp2 = Temp2 & ", CommonName = '" & Replace(Temp, "'", "''") & "'"
            End If
            Temp2 = Temp2 & " where "
            Temp2 = Temp2 & "Exercise_Counter = " & DsExercises.Fields("Exercise_Counter").value
            Temp2 = Temp2 & " and Exercise_Code = '" & DsExercises.Fields("Exercise_Code").Value & "'"
        Else
            ' Appending "" turns a Null field into an empty string before Replace doubles any
            ' quotes, so a missing common name becomes "*".
            Temp2 = "Update Exercise set Exercise_Description = '*" & Replace(DsExercises.Fields("Exercise_Description").value & "", "'", "''")
            Temp2 = Temp2 & "', CommonName = '*" & Replace(DsExercises.Fields("CommonName").Value & "", "'", "''") & "' where "
            Temp2 = Temp2 & "Exercise_Counter = " & DsExercises.Fields("Exercise_Counter").value
            Temp2 = Temp2 & " and Exercise_Code = '" & DsExercises.Fields("Exercise_Code").Value & "'"
        End If
        DC.Execute(Temp2)

        ' The bookmark changes the stored names, so the results are re-queried to show them.
        Search()
    End Sub

    'POPUP view/edit item clicked
    Private Sub ABViewEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same path as the View/Edit button, including the demo check and the required selection.
        PBView_Click(Me, Nothing)
    End Sub

#End Region

#Region "Resize Methods"

    ''' <summary>
    ''' Re-lays every control for new bounds. It places Search and Clear by height, puts View, Prev
    ''' and Next at fixed top 70 with the list and preview beneath, moves the library and message
    ''' labels, re-applies the style's visibility, and then redraws the preview or the current page.
    ''' </summary>
    Public Sub Resize(ByVal R As Rectangle) Implements ITab.Resize
        Dim Offset As Short

        ' A zero width is ignored, so a collapsed tab keeps its last layout.
        If R.Width = 0 Then Exit Sub

        TP.Size = R.Size
        L1.Width = TP.Width - 30

        Offset = (TP.Width - (TP.Width * 0.67) - 1 - 192) \ 2
        If Offset < 0 Then Offset = 0

        ' CSearchGroups re-centres its own groups first. The buttons below are placed relative to
        ' its pane.
        CSearchGroups.Center(R.Width, R.Height)

        paneSearch.Size = New System.Drawing.Size(R.Width, R.Height)

        paneTP.Size = paneSearch.Size

        ' Below 480 pixels high, Search and Clear stack to the right of the criteria pane.
        ' Otherwise they sit side by side under it, right-aligned with its edge.
        If R.Height < 480 Then

            PBSearch.Top = CSearchGroups.Pane.Top + 50
            PBSearch.Left = CSearchGroups.Pane.Left + CSearchGroups.Pane.Width + 5
            PBClear.Top = PBSearch.Top + PBSearch.Height + 5
            PBClear.Left = PBSearch.Left
            CSearchGroups.Pane.Top = 30

        Else
            PBSearch.Top = CSearchGroups.Pane.Top + CSearchGroups.Pane.Height + 5
            PBSearch.Left = CSearchGroups.Pane.Left + CSearchGroups.Pane.Width - PBClear.Width - PBSearch.Width - 5
            PBClear.Top = PBSearch.Top
            PBClear.Left = PBSearch.Left + PBSearch.Width + 5
            CSearchGroups.Pane.Top = 30
        End If

        'Resize Controls if Pictures Still Visible
        PBView.Top = 70
        PBView.Left = 25
        PBPrev.Top = 70
        ' Prev and Next sit together at the right edge, Prev two button widths plus 10 in from the
        ' edge. For example, a 900-wide tab puts Prev at 748 and Next at 821.
        PBPrev.Left = TP.Width - (PBPrev.Width * 2) - 10
        PBNext.Top = PBPrev.Top
        PBNext.Left = PBPrev.Left + PBPrev.Width + 2
        L.Top = PBPrev.Top + 5
        L.Left = PBPrev.Left - L.Width - 5

        LLibrarySelected.Top = PBPrev.Top + 5
        ' Centres the library label in the gap between the View button and Prev.
        LLibrarySelected.Left = PBView.Left + PBView.Width + ((PBPrev.Left - (PBView.Left + PBView.Width + LLibrarySelected.Width)) / 2)

        LB.Top = PBView.Top + PBView.Height + 2
        ' The list keeps 67 percent of the width, and the preview takes what remains, 25 pixels
        ' lower.
        LB.Width = TP.Width * 0.67
        LB.Height = TP.Height - PBView.Top - PBView.Height - 5
        IM.Top = LB.Top + 25
        IM.Left = LB.Width + LB.Left + 2
        IM.Width = TP.Width - LB.Width - LB.Left - 4
        IM.Height = LB.Height
        IMA.Top = IM.Top
        IMA.Left = IM.Left
        IMA.Width = IM.Width
        ' IMA and IMB stay 16:9 for the new preview width, with IMB directly below IMA.
        IMA.Height = IM.Width * 0.5625
        IMB.Top = IMA.Top + IMA.Height + 2
        IMB.Left = IMA.Left
        IMB.Width = IMA.Width
        IMB.Height = IMA.Height

        PHolder.Top = IM.Top
        PHolder.Left = IM.Left
        PHolder.Width = IM.Width
        PHolder.Height = IM.Height

        ' CB exists only on negative-id tabs, and LMessage only on the others, hence the checks.
        If Not CB Is Nothing Then
            CB.Left = TP.Width - CB.Width - 15
            LLibrary.Left = CB.Left - LLibrary.Width - 2
        End If

        If Not LMessage Is Nothing Then
            ' The message goes below whichever is lower, the criteria pane or the Search button,
            ' and is centred across the tab.
            If PBSearch.Top < CSearchGroups.Pane.Top + CSearchGroups.Pane.Height Then
                LMessage.Top = CSearchGroups.Pane.Top + CSearchGroups.Pane.Height + 10
            Else
                LMessage.Top = PBSearch.Top + PBSearch.Height + 10
            End If
            LMessage.Left = (TP.Width - LMessage.Width) \ 2
        End If
        If Not LModule1 Is Nothing Then
            If R.Height < 480 Then
                LModule1.Top = CSearchGroups.Pane.Top + CSearchGroups.Pane.Height + 10
                ' The "Red" word and the link are centred as a pair using their combined width,
                ' with the link 28 pixels after the start of the word.
                LModule1.Left = (TP.Width - LModule1.Width - LModule2.Width) \ 2
                LModule2.Top = LModule1.Top + 1
                LModule2.Left = LModule1.Left + 28
            Else

                LModule1.Top = PBSearch.Top + PBSearch.Height + 10
                LModule1.Left = (TP.Width - LModule1.Width - LModule2.Width) \ 2
                LModule2.Top = LModule1.Top + 1
                LModule2.Left = LModule1.Left + 28
            End If

        End If

        ' Re-applies list or picture visibility without clearing or searching.
        ChangeSearchType(False, False)

        ' Redraws the preview for the selected row, or the current page at StartCounter when a
        ' page has been built, so results fit the new size.
        If LB.SelectedIndex > -1 And LB.Visible Then
            LBSearchSelect()
        ElseIf Not LB.Visible And PicCount > 0 Then
            PopulatePictures(StartCounter)
        End If

    End Sub

#End Region


End Class
