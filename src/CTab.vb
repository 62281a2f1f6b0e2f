' Builds and drives one exercise search tab: the constructor finds the tab's row in DsTabs,
' settles the list-or-picture mode and the name mode, works out whether the tab's modules are
' licensed, and creates the option groups, criteria groups, result list, buttons, preview viewer
' and thumbnail viewers on the tab page. Search turns the SQL from GetTabCriteria into DsExercises
' and shows the rows either as names in LB with a preview in IM, or as pages of thumbnails laid
' out by PopulatePictures. Every list position, thumbnail name and drag payload is a row offset
' into DsExercises, and the handlers reach that row by walking the recordset from its first row.
' MoveSearchRow copies the chosen row into Exercises and the parent form's LBSelect, while
' RefreshMenu and MenuChange keep the FmBase menus and this tab's SearchType and NameType in step.
Option Strict Off
Option Explicit On
Imports Infragistics.Win.UltraWinTabControl
Public Class CTab

    Implements ITab
    ''' <summary>
    ''' Returns the Name the constructor gives the page control: "TP" followed by the tab's name
    ''' from DsTabs, or "TPBodyArea" when the tab id is negative.
    ''' </summary>
    Public ReadOnly Property TPName() As String Implements ITab.TPName
        Get
            TPName = TP.Name
        End Get
    End Property
    ''' <summary>
    ''' Page that hosts every control this class creates; its Width and Height drive all of the
    ''' layout arithmetic, both in the Add routines and in Resize.
    ''' </summary>
    Dim TP As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Dim TB As UltraTab
    Dim GListType As GroupBox
    Dim RBList As System.Windows.Forms.RadioButton
    Dim RBNamePic As System.Windows.Forms.RadioButton
    Dim RBPic As System.Windows.Forms.RadioButton
    Dim GNameType As GroupBox
    Dim RBAnatomical As System.Windows.Forms.RadioButton
    Dim RBCommon As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' Criteria groups drawn on the page; their height decides where the buttons and the list
    ''' start, and HasOneFlag decides whether a search may run.
    ''' </summary>
    Dim CSearchGroups As CSearchGroups
    ''' <summary>
    ''' Single preview viewer used in list mode; it shows the picture of the row selected in LB, and
    ''' PBIM sits over its bottom-right corner when the row has a video.
    ''' </summary>
    Dim IM As Leadtools.WinForms.RasterImageViewer
    Dim PBIM As Button
    Dim LB As ListBox
    ''' <summary>
    ''' Group box with the same bounds as IM, shown in its place whenever no picture is on display.
    ''' </summary>
    Dim PHolder As GroupBox
    Dim L As Label
    ''' <summary>
    ''' Top of the Search/View/Clear button row, derived from the criteria group height; AddLabel,
    ''' AddPic, GetPicture and Resize all position controls relative to it.
    ''' </summary>
    Dim BTop As Integer
    ''' <summary>
    ''' Result set of the last Search. List indexes, thumbnail cell numbers plus StartCounter, and
    ''' drag data all count rows from its first row, so it must not be reordered between a search
    ''' and the handlers that use those indexes.
    ''' </summary>
    Dim DsExercises As CADORecordset
    ''' <summary>
    ''' "L" shows results as a name list, "N" as thumbnails with a name label under each, and any
    ''' other value (set as "P") as thumbnails only.
    ''' </summary>
    Dim SearchType As String
    ''' <summary>
    ''' "A" shows the first selected field (Exercise_Description); "C" shows CommonName whenever
    ''' DBLen reports it longer than one character, otherwise it falls back to the first field.
    ''' </summary>
    Dim NameType As String
    Dim PBNext As System.Windows.Forms.Button
    Dim PBPrev As System.Windows.Forms.Button
    Dim PBSearch As System.Windows.Forms.Button
    Dim PBView As System.Windows.Forms.Button
    Dim PBClear As System.Windows.Forms.Button
    ''' <summary>
    ''' Video buttons keyed "B" plus cell number; created on demand by AddButton and reused on later
    ''' pages.
    ''' </summary>
    Dim PBPic As New Collection
    ''' <summary>
    ''' Thumbnail viewers keyed "A" plus cell number; the constructor makes "A0" to "A20" and
    ''' PopulatePictures adds more when a page needs them.
    ''' </summary>
    Dim ImPic As New Collection
    ''' <summary>
    ''' Name labels keyed like the viewers ("A" plus cell number), used only in the "N" mode.
    ''' </summary>
    Dim LPic As New Collection
    Dim LCPic As New Collection
    Dim LC As New Collection
    Dim PBColor As New Collection
    Dim PBCView As New Collection
    ''' <summary>
    ''' Row offset of the first thumbnail on the current page; Search resets it to 0 and the Next
    ''' and Prev buttons move it by PicCount.
    ''' </summary>
    Dim StartCounter As Short = 0
    Dim TTip As ToolTip
    ''' <summary>
    ''' Number of thumbnail cells on one page as computed by PopulatePictures; Clear sets it to 0,
    ''' and Resize and MenuChange treat 0 as "no pictures shown".
    ''' </summary>
    Dim PicCount As Short
    Dim Exercises As CExercises
    Dim Menu As ContextMenu
    Dim ABBookmark As MenuItem
    Dim ABView As MenuItem
    Dim ABFavorite As MenuItem
    ''' <summary>
    ''' True when the tab control sits directly on a form named "FmBase"; only then do RefreshMenu,
    ''' MenuChange and MoveSearchRow touch FBase.
    ''' </summary>
    Dim ParentFBase As Boolean
    ''' <summary>
    ''' The tab control's parent, used late bound for LBSelect, ClearSelect and Exercises.
    ''' </summary>
    Dim BForm As Object
    ''' <summary>
    ''' True when none of the module codes listed for this tab is licensed; MoveSearchRow and
    ''' PBView_Click then show DemoMessage instead of acting.
    ''' </summary>
    Dim Demo As Boolean = False
    ''' <summary>
    ''' Module numbers from this tab's ModuleCode that were found unlicensed, or -1;
    ''' ModuleSearchCriteria limits the search to these modules when Module0 is set.
    ''' </summary>
    Dim Module0 As Short = -1
    Dim Module1 As Short = -1
    Dim Module2 As Short = -1
    Dim TabId As Short
    ''' <summary>
    ''' Set by Clear and reset by Undo, so FBase.ABUndo is only enabled after a clear and only for
    ''' one undo.
    ''' </summary>
    Dim UndoFlag As Boolean = False
    ''' <summary>
    ''' Comes from the GetReg "Color" setting; together with "ColorOnly" it makes GetTabCriteria
    ''' join on picture sequence 1 instead of 0.
    ''' </summary>
    Dim colorPics As Boolean = False
    ''' <summary>
    ''' Constructor: TId is the DsTabs TabId (a negative value builds the "All" body area tab),
    ''' TabCtrl supplies the page, and Exers is the exercise program that MoveSearchRow adds to.
    ''' Controls are built in a fixed order because each Add routine reads positions set by the ones
    ''' before it.
    ''' </summary>
    Sub New(ByVal TId As Short, ByRef TabCtrl As UltraTab, ByRef F As Form, ByRef Exers As CExercises)
        Dim DemoModules(3) As String
        TB = TabCtrl
        TP = TB.TabPage
        If TId >= 1000 Or TId = 28 Or TId = 30 Or TId = 10 Or TId = 37 Or TId = 36 Or TId = 25 Or TId = 21 Or TId = 39 Or TId = 6 Or TId = 22 Or TId = 24 Or TId = 7 Or TId = 13 Or TId = 38 Or TId = 23 Or TId = 29 Or TId = 11 Then

        End If
        Exercises = Exers
        TabId = TId
        If TabId > -1 Then 'If not the BodyArea Tab
            ' Walks DsTabs from its first row and stops on the first row whose TabId matches; the
            ' Name, default and ModuleCode fields below are all read from whatever row the cursor
            ' rests on.
            DsTabs.MoveFirst()
            Do Until DsTabs.EOF
                If DsTabs.Fields("TabId").value <> TabId Then
                    DsTabs.MoveNext()
                Else
                    Exit Do
                End If
            Loop
            TP.Name = "TP" & DsTabs.Fields("Name").Value
            TP.Text = DsTabs.Fields("Name").Value
            ' An ampersand in a tab caption is doubled so that it shows as text; for example "Hip
            ' & Knee" becomes "Hip && Knee" on the tab.
            TB.Text = IIf(TP.Text.Contains("&"), TP.Text.Replace("&", "&&"), TP.Text)
            ' The padding is added before the comparison with the "SearchTab" setting below, so
            ' for these four tabs a stored tab name only matches if it carries the same three
            ' trailing spaces.
            If TabId = 34 Or TabId = 35 Or TabId = 24 Or TabId = 38 Then
                TP.Text += "   "
            End If
            ' For the tab named by the "SearchTab" setting the modes come from the saved user
            ' settings; for other tabs they come from the DsTabs defaults, with "N" and "A" used
            ' when DefaultSearchType is null.
            If GetReg("SearchTab", "Body Area") = TP.Text Then
                If GetReg("DefaultTabStyle", "PicName") = "List" Then
                    SearchType = "L"
                ElseIf GetReg("DefaultTabStyle", "PicName") = "PicName" Then
                    SearchType = "N"
                Else
                    SearchType = "P"
                End If

                If GetReg("Anatomical", "True") = "True" Then
                    NameType = "A"
                Else
                    NameType = "C"
                End If
            Else
                If IsDBNull(DsTabs.Fields("DefaultSearchType").Value) Then
                    SearchType = "N"
                    NameType = "A"
                Else
                    SearchType = DsTabs.Fields("DefaultSearchType").Value
                    NameType = DsTabs.Fields("DefaultNameType").Value
                End If
            End If

            ' Under program "E" the ModuleCode field holds a comma list of module numbers; the tab
            ' counts as licensed as soon as one of them passes security.GetModule. For example
            ' "4,7" with only module 7 licensed first records Module0 = 4, then on the second pass
            ' sets Demo to False and resets all three back to -1.
            If security.Program = "E" And Not IsDBNull(DsTabs.Fields("ModuleCode").Value) Then
                Dim NewBOdDelim(1) As Char
                Dim Modules() As String
                Dim S As String = DsTabs.Fields("ModuleCode").Value
                NewBOdDelim(0) = ","
                ' A count of 3 limits the split to three elements, and the last one keeps any
                ' further commas, so "1,2,3,4" gives "1", "2" and "3,4".
                Modules = S.Split(NewBOdDelim, 3)
                Demo = True
                For i As Integer = 0 To Modules.Length - 1
                    If security.GetModule(Modules(i)) = True Then
                        Demo = False
                        Module0 = -1
                        Module1 = -1
                        Module2 = -1
                        Exit For
                    Else
                        If i = 0 Then
                            ' Under Option Strict Off the module text converts to Short on
                            ' assignment; the stored numbers are later used by
                            ' ModuleSearchCriteria to limit the search to this tab's own modules.
                            Module0 = Modules(0)
                        ElseIf i = 1 Then
                            Module1 = Modules(1)
                        Else
                            Module2 = Modules(2)
                        End If
                    End If
                Next
                ' An unlicensed tab is flagged in its caption with a leading asterisk.
                If Demo Then
                    TB.Text = "*" & TB.Text
                End If
            ElseIf security.Program = "B" And Not IsDBNull(DsTabs.Fields("ModuleCode").Value) Then
                Dim NewBodDelim(1) As Char
                Dim Modules() As String
                Dim S As String = DsTabs.Fields("ModuleCode").Value
                NewBodDelim(0) = ","
                Modules = S.Split(NewBodDelim, 3)
                Demo = True
                For i As Integer = 0 To Modules.Length - 1
                    If security.GetModule(Modules(i)) = True Then
                        Demo = False
                        Exit For
                    End If
                Next
                If Demo Then
                    TB.Text = "*" & TB.Text
                    TB.Appearance.ForeColor = Color.Blue
                    TB.ActiveAppearance.ForeColor = Color.Blue
                End If
            End If
        Else ' BodyArea Tab
            ' The body area tab always starts as an anatomical list named "All".
            TP.Name = "TPBodyArea"
            TP.Text = "All"
            TB.Text = TP.Text
            NameType = "A"
            SearchType = "L"
        End If
        ' Only the direct parent's name is checked, so a tab control nested inside another
        ' container on FmBase gives False.
        If TB.TabControl.Parent.Name = "FmBase" Then
            ParentFBase = True
        Else
            ParentFBase = False
        End If
        BForm = TB.TabControl.Parent
        ' The page Tag carries the TabId as text for code that only has the page.
        TP.Tag = CStr(TabId)
        ' Order matters here: AddLB places the list below GListType and uses
        ' CSearchGroups.GetHeight and TTip, AddMenu assigns LB.ContextMenu, AddPic and AddLabel
        ' need BTop, PBSearch and PBNext from AddButtons, and AddPictures gives each viewer the
        ' Menu built by AddMenu.
        AddOptions(TabId)
        CSearchGroups = New CSearchGroups(TabId, TP, 1, 45, TP.Width, TP.Height, False)
        TTip = New ToolTip
        AddLB(TabId)
        AddButtons(TabId)
        AddMenu()
        AddPic(TabId)
        AddLabel(TabId)
        ' Makes 21 hidden viewers and labels up front ("A0" to "A20"); PopulatePictures creates
        ' any further cells it needs when a collection lookup fails.
        For i As Integer = 0 To 20
            AddPictures("A" & i)
            AddLabels("A" & i)
        Next

        ' These settings are read for every tab and set the final SearchType and NameType,
        ' whatever the DsTabs row or the "SearchTab" branch chose above.
        If GetReg("DefaultTabStyle", "PicName") = "List" Then
            SearchType = "L"
        ElseIf GetReg("DefaultTabStyle", "PicName") = "PicName" Then
            SearchType = "N"
        Else
            SearchType = "P"
        End If
        If GetReg("Anatomical", "True") = "True" Then
            NameType = "A"
        Else
            NameType = "C"
        End If
        If GetReg("Color", "False") = "True" Then
            colorPics = True
        Else
            colorPics = False
        End If

        ' Checking a radio button raises its CheckedChanged handler, which sets the mode again,
        ' calls RefreshMenu and calls ChangeSearchType(False, True); that only searches if
        ' CSearchGroups.HasOneFlag is already set.
        If SearchType = "L" Then
            RBList.Checked = True
        ElseIf SearchType = "N" Then
            RBNamePic.Checked = True
        Else
            RBPic.Checked = True
        End If

        If NameType = "A" Then
            RBAnatomical.Checked = True
        Else
            RBCommon.Checked = True
        End If
        ' Applies the visibility rules for the chosen mode without clearing criteria or searching.
        ChangeSearchType(False, False)
    End Sub
    ''' <summary>
    ''' Builds the two option group boxes at the top of the page and wires each radio button to the
    ''' handler that switches SearchType or NameType. The list group is placed at (TP.Width - 380) /
    ''' 2, roughly centring both groups (220 + 5 + 160 pixels wide); on a 1000-pixel page it starts
    ''' at 310 and the name group at 535.
    ''' </summary>
    Private Sub AddOptions(ByVal Tabid As Short)
        GListType = New GroupBox
        GListType.Width = 220
        GListType.Height = 40
        GListType.Top = 2
        GListType.Left = (TP.Width - 380) / 2
        GListType.Visible = True
        GListType.Text = "Search List Options:"
        RBList = New RadioButton
        RBList.Width = 50
        RBList.Height = 20
        RBList.Top = 15
        RBList.Left = 5
        RBList.Text = "List"
        AddHandler RBList.CheckedChanged, AddressOf RBList_CheckedChanged
        GListType.Controls.Add(RBList)
        RBNamePic = New RadioButton
        RBNamePic.Width = 90
        RBNamePic.Height = 20
        RBNamePic.Top = 15
        RBNamePic.Left = RBList.Left + RBList.Width + 2
        RBNamePic.Text = "Pic w/ Name"
        AddHandler RBNamePic.CheckedChanged, AddressOf RBNamePic_CheckedChanged
        GListType.Controls.Add(RBNamePic)
        RBPic = New RadioButton
        RBPic.Width = 60
        RBPic.Height = 20
        RBPic.Top = 15
        RBPic.Left = RBNamePic.Left + RBNamePic.Width + 2
        RBPic.Text = "Picture"
        AddHandler RBPic.CheckedChanged, AddressOf RBPic_CheckedChanged
        GListType.Controls.Add(RBPic)
        TP.Controls.Add(GListType)
        GNameType = New GroupBox
        GNameType.Width = 160
        GNameType.Height = 40
        GNameType.Top = 2
        GNameType.Left = GListType.Left + GListType.Width + 5
        GNameType.Visible = True
        GNameType.Text = "Search Name Options:"
        RBAnatomical = New RadioButton
        RBAnatomical.Width = 80
        RBAnatomical.Height = 20
        RBAnatomical.Top = 15
        RBAnatomical.Left = 5
        RBAnatomical.Text = "Anatomical"
        AddHandler RBAnatomical.CheckedChanged, AddressOf RBAnatomical_CheckedChanged
        GNameType.Controls.Add(RBAnatomical)
        RBCommon = New RadioButton
        RBCommon.Width = 70
        RBCommon.Height = 20
        RBCommon.Top = 15
        RBCommon.Left = RBAnatomical.Left + RBAnatomical.Width + 2
        RBCommon.Text = "Common"
        AddHandler RBCommon.CheckedChanged, AddressOf RBCommon_CheckedChanged
        GNameType.Controls.Add(RBCommon)
        TP.Controls.Add(GNameType)
    End Sub
    ''' <summary>
    ''' Creates a name label and stores it in LPic under Name; the label gets its parent, position
    ''' and text only when PopulatePictures uses it.
    ''' </summary>
    Private Function AddLabels(ByVal Name As String) As Label
        Dim L As New Label
        LPic.Add(L, Name)
        AddLabels = L
    End Function
    ''' <summary>
    ''' Creates one hidden thumbnail viewer on the page, stores it in ImPic under Name and wires
    ''' click, drag, double-click and key handlers. The Tag "ImPic" is how PicturesClear and
    ''' SelectPicture find these viewers, and the Name ("A" plus cell number) is what the handlers
    ''' parse to recover the cell number.
    ''' </summary>
    Private Function AddPictures(ByVal Name As String) As Leadtools.WinForms.RasterImageViewer
        Dim Pic As New Leadtools.WinForms.RasterImageViewer
        AddHandler Pic.Click, AddressOf ImPic_ClickEvent
        AddHandler Pic.MouseDown, AddressOf ImPic_MouseDown
        AddHandler Pic.DoubleClick, AddressOf ImPic_DblClick
        AddHandler Pic.KeyDown, AddressOf ImPic_KeyDownEvent
        AddHandler Pic.GiveFeedback, AddressOf LB_GiveFeedback
        Pic.Parent = TP
        Pic.Tag = "ImPic"
        Pic.Name = Name
        Pic.BorderStyle = BorderStyle.FixedSingle
        Pic.Visible = False
        Pic.AutoScroll = False
        Pic.SizeMode = Leadtools.RasterPaintSizeMode.FitAlways
        Pic.ContextMenu = Menu
        Pic.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None
        ImPic.Add(Pic, Name)
        AddPictures = Pic
    End Function
    ''' <summary>
    ''' Lays out Search, View and Clear right-aligned in one row, and Prev and Next 40 pixels below.
    ''' Left centres a 192-pixel block in the third of the page to the right of the list: on a
    ''' 900-pixel page, 900 - 603 - 1 - 192 = 104, so Left is 52, Clear starts at 771, View at 659,
    ''' Search at 572, Prev at 656 and Next at 727.
    ''' </summary>
    Private Sub AddButtons(ByVal TabId As Short)
        Dim Left As Integer = ((TP.Width - TP.Width * 0.67 - 1 - 192) \ 2)
        If Left < 0 Then
            Left = 0
        End If
        ' The button row sits 2 pixels below the criteria groups measured over the strip the
        ' buttons occupy.
        BTop = CSearchGroups.GetHeight(TP.Width - 192 - Left, TP.Width - Left) + 2

        PBClear = New Button()
        PBClear.Name = "PBClear" & TabId
        PBClear.AccessibleDescription = "Clear"
        PBClear.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        PBClear.FlatStyle = FlatStyle.Flat
        PBClear.FlatAppearance.BorderSize = 0
        PBClear.Width = 76
        PBClear.Height = 31
        PBClear.Left = TP.Width - PBClear.Width - 1 - Left
        PBClear.Top = BTop
        PBClear.Image = My.Resources._74x29Clear
        AddHandler PBClear.Click, AddressOf PBClear_Click
        ' Each tooltip is only set when the "Bubble" setting is "True" (its default).
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(PBClear, "Clears the Found List and all Search Criteria")
        End If
        TP.Controls.Add(PBClear)

        PBView = New Button()
        PBView.AccessibleDescription = "View Edit"
        PBView.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        PBView.Name = "PBView" & TabId
        PBView.Width = 111
        PBView.Height = 31
        PBView.FlatStyle = FlatStyle.Flat
        PBView.FlatAppearance.BorderSize = 0
        PBView.Top = BTop
        PBView.Image = My.Resources._109x29ViewEdit
        PBView.Left = TP.Width - (PBClear.Width + PBView.Width + 2) - Left
        AddHandler PBView.Click, AddressOf PBView_Click
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(PBView, "View the selected exercise")
        End If
        TP.Controls.Add(PBView)

        PBSearch = New Button()
        PBSearch.AccessibleDescription = "Search"
        PBSearch.FlatAppearance.BorderSize = 0
        PBSearch.Name = "PBSearch" & TabId
        PBSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        PBSearch.FlatStyle = FlatStyle.Flat
        PBSearch.Width = 86
        PBSearch.Height = 31
        PBSearch.Left = TP.Width - (PBSearch.Width + PBClear.Width + PBView.Width + 3) - Left
        PBSearch.Top = BTop
        PBSearch.Image = My.Resources._84x29Search
        AddHandler PBSearch.Click, AddressOf PBSearch_Click
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(PBSearch, "Find the exercises based upon the selected criteria")
        End If
        TP.Controls.Add(PBSearch)

        PBNext = New Button()
        PBNext.AccessibleDescription = "Next"
        PBNext.Name = "PBNext"
        PBNext.FlatStyle = FlatStyle.Flat
        PBNext.FlatAppearance.BorderSize = 0
        PBNext.Width = 71
        PBNext.Height = 31
        PBNext.Top = BTop + 40
        PBNext.Left = TP.Width - 192 - Left + 71
        PBNext.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        PBNext.Image = My.Resources._69x29Next
        ' Paging stays disabled until Search or the paging handlers find more than one page of
        ' rows.
        PBNext.Enabled = False
        AddHandler PBNext.Click, AddressOf PBNext_Click
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(PBNext, "Gets the next group of found exercises")
        End If
        TP.Controls.Add(PBNext)

        PBPrev = New Button()
        PBPrev.AccessibleDescription = "Previous"
        PBPrev.Name = "PBPrev"
        PBPrev.FlatStyle = FlatStyle.Flat
        PBPrev.FlatAppearance.BorderSize = 0
        PBPrev.Width = 71
        PBPrev.Height = 31
        PBPrev.Top = BTop + 40
        PBPrev.Left = TP.Width - 192 - Left
        PBPrev.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        PBPrev.Image = My.Resources._69x29Back
        PBPrev.Enabled = False
        AddHandler PBPrev.Click, AddressOf PBPrev_Click
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(PBPrev, "Gets the previous group of found exercises")
        End If
        TP.Controls.Add(PBPrev)

    End Sub
    ''' <summary>
    ''' Creates the hidden label that shows the found count after a search. Its Left is finally set
    ''' from the same centring offset that AddButtons uses; ChangeSearchType moves it again to sit
    ''' under Search in list mode or beside Next in picture mode.
    ''' </summary>
    Private Sub AddLabel(ByVal TabId As Short)
        L = New Label
        L.Name = "LFound" & TabId
        L.Width = TP.Width - TP.Width * 0.67 - 1
        L.Height = 20
        L.Top = BTop + 40
        If SearchType = "L" Then
            L.Left = PBSearch.Left
        Else
            L.Left = PBNext.Left + PBNext.Width + 1
        End If
        L.Left = (TP.Width * 0.67) + (TP.Width - TP.Width * 0.67 - 1 - 192) \ 2
        L.Tag = "LFound"
        L.Visible = False
        L.ForeColor = Color.Black
        TP.Controls.Add(L)
    End Sub
    ''' <summary>
    ''' Creates the results list at 67% of the page width, narrowed so at least 192 pixels remain on
    ''' the right for the buttons and preview. On a 500-pixel page 335 would leave only 165, so the
    ''' width becomes 500 - 192 - 2 = 306. Its top sits below the option groups and the criteria
    ''' groups, and it fills the remaining height.
    ''' </summary>
    Private Sub AddLB(ByVal TabId As Short)
        LB = New ListBox
        LB.Name = "LBSearch" & TabId
        LB.Left = 1
        LB.IntegralHeight = False
        LB.Width = TP.Width * 0.67
        LB.ForeColor = Color.Black
        ' IntegralHeight is off above so the list can take exactly this height rather than a
        ' multiple of its item height.
        If TP.Width - LB.Width < 192 Then
            LB.Width = TP.Width - 192 - 2
        End If
        LB.Top = GListType.Top + GListType.Height + 3 + CSearchGroups.GetHeight(1, LB.Width + 1) + 2
        LB.Height = TP.Height - LB.Top - 2
        LB.Tag = "LBSearch"
        AddHandler LB.SelectedIndexChanged, AddressOf LB_SelectedIndexChanged
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(LB, "Double clicking or using the space bar will move the exercise to the Print List. Using the arrow keys on the keyboard allows quick movement through the exercises")
        End If
        AddHandler LB.DoubleClick, AddressOf LB_DoubleClick
        AddHandler LB.KeyDown, AddressOf LB_KeyDown
        AddHandler LB.MouseDown, AddressOf LB_MouseDown
        AddHandler LB.GiveFeedback, AddressOf LB_GiveFeedback
        TP.Controls.Add(LB)
    End Sub
    ''' <summary>
    ''' Builds the right-click menu shared by the list, the preview viewer and every thumbnail. With
    ''' the "Kindred" or "Physio" setting on, "Add to Favorites" is a single item; otherwise it is a
    ''' submenu with "All Users" followed by one item per DsPractitioner row whose code is above 1,
    ''' in recordset order, which is the order ABUser_Click relies on to map a menu index back to a
    ''' practitioner.
    ''' </summary>
    Private Sub AddMenu()
        Menu = New ContextMenu
        AddHandler Menu.Popup, AddressOf MMSelect_Popup
        ABBookmark = New MenuItem("Bookmark")
        AddHandler ABBookmark.Click, AddressOf ABBookmark_Click
        Menu.MenuItems.Add(ABBookmark)
        If GetReg("Kindred", "False") = "True" Then
            ABFavorite = New MenuItem("Add to Favorites", AddressOf ABFavorite_Click)
            Menu.MenuItems.Add(ABFavorite)
        ElseIf GetReg("Physio", "False") = "True" Then
            ABFavorite = New MenuItem("Add to Favorites", AddressOf ABFavorite_Click)
            Menu.MenuItems.Add(ABFavorite)
        Else
            ABFavorite = New MenuItem("Add to Favorites")
            Menu.MenuItems.Add(ABFavorite)
            ABFavorite.MenuItems.Add("All Users", AddressOf ABUser_Click)
            DsPractitioner.MoveFirst()
            Do Until DsPractitioner.EOF
                If DsPractitioner.Fields("Practitioner_Code").value > 1 Then
                    ABFavorite.MenuItems.Add(DsPractitioner.Fields("Practitioner_Name").value, AddressOf ABUser_Click)
                End If
                DsPractitioner.MoveNext()
            Loop
        End If
        ABView = New MenuItem("View/Edit")
        AddHandler ABView.Click, AddressOf ABViewEdit_Click
        Menu.MenuItems.Add(ABView)
        LB.ContextMenu = Menu


    End Sub
    ''' <summary>
    ''' Creates the list-mode preview viewer as a square in the right-hand area below the paging
    ''' row, with the video button and a same-sized placeholder box. For a 900 by 400 page with BTop
    ''' 100: the area is 296 wide, the side is 400 - 139 - 1 = 260, the top is 159 and the left is
    ''' 604 + (296 - 260) \ 2 = 622.
    ''' </summary>
    Private Sub AddPic(ByVal TabId As Short)
        Dim V As Integer
        Dim H As Integer
        Dim T As Integer
        IM = New Leadtools.WinForms.RasterImageViewer
        PHolder = New GroupBox

        Dim W As Integer = TP.Width - TP.Width * 0.67 - 1
        V = TP.Height - (BTop + 39) - 1
        T = BTop + 39 + 20
        H = TP.Width * 0.67 + 1 + ((W - V) \ 2)
        W = V
        IM.Tag = "ImView"
        IM.Visible = False
        IM.Top = T
        IM.Left = H
        IM.Width = W
        IM.Height = V
        IM.AutoScroll = False
        IM.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None

        IM.SizeMode = Leadtools.RasterPaintSizeMode.FitAlways
        IM.ContextMenu = Menu
        AddHandler IM.MouseDown, AddressOf Im_MouseDown
        AddHandler IM.DoubleClick, AddressOf Im_DblClick
        AddHandler IM.GiveFeedback, AddressOf LB_GiveFeedback
        TP.Controls.Add(IM)
        PBIM = New Button
        With PBIM
            .Name = "PBIM"
            .FlatStyle = FlatStyle.Flat
            .FlatAppearance.BorderSize = 0
            .Width = 22
            .Height = 22
            ' The video button's position here is only a starting value; LBSearchSelect moves it
            ' to the viewer's bottom-right corner before showing it.
            .Left = IM.Width - 22
            .Top = IM.Height - 22
            .Image = My.Resources._20x20Picture
            .ImageAlign = ContentAlignment.MiddleCenter
            .Visible = False
        End With
        AddHandler PBIM.Click, AddressOf PBPic_Click
        TP.Controls.Add(PBIM)

        PHolder.Tag = "PicHolder"
        PHolder.Top = IM.Top
        PHolder.Left = IM.Left
        PHolder.Width = IM.Width
        PHolder.Height = IM.Height
        PHolder.Visible = True
        TP.Controls.Add(PHolder)
    End Sub
    ''' <summary>
    ''' Applies the visibility rules for SearchType: list mode shows the list, preview and
    ''' placeholder and hides paging, while both picture modes do the reverse. ClearFlag wins over
    ''' SearchFlag; a search only runs when criteria exist, and it runs with messages suppressed.
    ''' </summary>
    Public Sub ChangeSearchType(ByVal ClearFlag As Boolean, ByVal SearchFlag As Boolean) Implements ITab.ChangeSearchType
        If SearchType = "L" Then
            LB.Visible = True
            IM.Visible = True
            PHolder.Visible = True
            PBNext.Visible = False
            PBPrev.Visible = False
            L.Left = PBSearch.Left
        Else
            LB.Visible = False
            IM.Visible = False
            PHolder.Visible = False
            PBIM.Visible = False
            PBNext.Visible = True
            PBPrev.Visible = True
            L.Left = PBNext.Left + PBNext.Width + 1
        End If

        If ClearFlag Then
            Clear()
        ElseIf SearchFlag And CSearchGroups.HasOneFlag Then
            Search(True)
        End If
    End Sub
    ''' <summary>
    ''' Resets criteria and every result display, sets PicCount to 0 and enables undo. The menu is
    ''' refreshed only when this page is the selected tab of whichever of FBase.TBMain or
    ''' FBase.TBMain2 is visible, so clearing a background tab leaves the menus alone.
    ''' </summary>
    Public Sub Clear() Implements ITab.Clear
        CSearchGroups.ClearCriteria()
        IM.Visible = False
        PBIM.Visible = False
        IM.Visible = False
        ' The placeholder only returns in list mode, where the preview area belongs on screen.
        If LB.Visible Then
            PHolder.Visible = True
        End If
        L.Text = ""
        LB.Items.Clear()
        PBNext.Enabled = False
        PBPrev.Enabled = False
        PicCount = 0
        For Each Pic As Leadtools.WinForms.RasterImageViewer In ImPic
            Pic.Visible = False
        Next
        For Each L As Label In LPic
            L.Visible = False
        Next
        For Each PB As Button In PBPic
            PB.Visible = False
        Next
        UndoFlag = True
        If FBase.TBMain.Visible Then
            If FBase.TBMain.SelectedTab.TabPage.Name = TP.Name Then
                RefreshMenu()
            End If
        Else
            If FBase.TBMain2.SelectedTab.TabPage.Name = TP.Name Then
                RefreshMenu()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hands out PBSearch so the caller can use it as the form's accept button for this tab.
    ''' </summary>
    Public Function GetAcceptButton() As System.Windows.Forms.Button Implements ITab.GetAcceptButton
        GetAcceptButton = PBSearch
    End Function
    Public Sub LBFocus() Implements ITab.LBFocus
        LB.Focus()
    End Sub
    ''' <summary>
    ''' Pulls the search and name modes from the FmBase menu items into this tab, saves them to the
    ''' Tabs row, and re-runs the display if anything changed. Outside FmBase the tab is forced to
    ''' an anatomical list without colour pictures.
    ''' </summary>
    Public Sub MenuChange() Implements ITab.MenuChange
        Dim SameFlag As Boolean = True
        If Not ParentFBase Then
            SearchType = "L"
            NameType = "A"
            colorPics = False
            ChangeSearchType(False, False)
        Else
            If FBase.ABSearchList0.Checked Then
                If SearchType <> "L" Then
                    SameFlag = False
                End If
                SearchType = "L"
                ' Setting the radio buttons raises their own CheckedChanged handlers when the
                ' value changes, which refresh the menu and may search before the code below runs.
                RBList.Checked = True
            ElseIf FBase.ABSearchList1.Checked Then
                If SearchType <> "N" Then
                    SameFlag = False
                End If
                SearchType = "N"
                RBNamePic.Checked = True
            Else
                If SearchType <> "P" Then
                    SameFlag = False
                End If
                SearchType = "P"
                RBPic.Checked = True
            End If

            If FBase._ABSearchName_0.Checked Then
                If NameType <> "A" Then
                    SameFlag = False
                End If
                NameType = "A"
                RBAnatomical.Checked = True
            Else
                If NameType <> "C" Then
                    SameFlag = False
                End If
                NameType = "C"
                RBCommon.Checked = True
            End If
            Dim S As String
            ' Tabs hosted in the control named "TBMain2" save to the DefaultSearchType2 and
            ' DefaultNameType2 columns, every other host to DefaultSearchType and DefaultNameType;
            ' the values are single letters and TabId is numeric. The update runs even when
            ' nothing changed.
            If TB.TabControl.Name = "TBMain2" Then
                S = "Update Tabs Set DefaultSearchType2 = '" & SearchType & "', DefaultNameType2 = '"
                S = S & NameType & "' where TabId = " & TabId
            Else
                S = "Update Tabs Set DefaultSearchType = '" & SearchType & "', DefaultNameType = '"
                S = S & NameType & "' where TabId = " & TabId
            End If

            DC.Execute(S)
            If SameFlag Then Exit Sub
            ' With criteria set but nothing shown in the current view the layout is just
            ' refreshed; with criteria and results shown the search is re-run in the new mode;
            ' with no criteria everything is cleared.
            If CSearchGroups.HasOneFlag And LB.Items.Count = 0 And LB.Visible Then
                ChangeSearchType(False, False)
            ElseIf CSearchGroups.HasOneFlag And PicCount = 0 And Not LB.Visible Then
                ChangeSearchType(False, False)
            ElseIf CSearchGroups.HasOneFlag Then
                ChangeSearchType(False, True)
            ElseIf Not CSearchGroups.HasOneFlag Then
                ChangeSearchType(True, False)
            Else
                ChangeSearchType(True, False)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Entry point for drag-drop and callers that hold text: a numeric string is used as the row
    ''' index, otherwise the first character is dropped, so "A3" becomes 3. Both paths call the
    ''' Integer overload with the same Location.
    ''' </summary>
    Public Sub MoveSearchRow(ByVal S As String, Optional ByVal Location As Short = -1) Implements ITab.MoveSearchRow
        If Demo Then
            DemoMessage()
        Else
            If IsNumeric(S) Then
                MoveSearchRow(CInt(S), Location)
            Else
                MoveSearchRow(CInt(S.Substring(1, Len(S) - 1)), Location)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds row Index of DsExercises to the exercise program, appended when Location is -1 or
    ''' inserted at Location, and mirrors it in the parent form's LBSelect. Nothing happens for a
    ''' demo tab, an index of -1, no search yet, or a program that already has 75 exercises.
    ''' </summary>
    Private Sub MoveSearchRow(ByVal Index As Integer, Optional ByVal Location As Short = -1)
        Dim CPic As CExercise
        Dim i As Short
        'Opens datasets to save the current values.  Also addes a 
        'new row then saves the current scroll row's information in the new row (had to set fields
        'individually to get passed code error) after which time the new row becomes the current row.
        'The datasets are closed with an update.
        'Compare complete on 6/7/02

        On Error GoTo ErrorHandler
        If Demo Then
            DemoMessage()
            Exit Sub
        ElseIf Index = -1 Then
            Exit Sub
        ElseIf DsExercises Is Nothing Then
            Exit Sub
        ElseIf Exercises.ExerciseCount >= 75 Then
            MsgBox("Unable to add more than 75 exercises to an exercise program.", , security.Title)
            Exit Sub
        End If
        ' Walks from the first row to row Index; for Index 2 that is two MoveNext calls.
        DsExercises.MoveFirst()
        i = 0
        Do While i <> Index
            DsExercises.MoveNext()
            i = i + 1
        Loop
        If Location = -1 Then
            CPic = Exercises.AddExercise(DsExercises.Fields("Exercise_Counter").Value, DsExercises.Fields("Exercise_Code").Value, IIf(NameType = "C", True, False), "M", -1)
        Else
            CPic = Exercises.InsertExercise(DsExercises.Fields("Exercise_Counter").Value, DsExercises.Fields("Exercise_Code").Value, Location, IIf(NameType = "C", True, False), "M", -1)
        End If

        ' Picture names are stored without an extension in the Exercise data, so ".cmp" is
        ' appended here, as GetPicture and PopulatePictures also do.
        CPic.Picture = DsExercises.Fields("Picture").Value & ".cmp"
        CPic.Alignment = DsExercises.Fields("Alignment").Value
        CPic.Exercise_Description = ""
        CPic.Sets = 0
        CPic.Repetitions = 0
        ' The LBSelect entry uses the same name rule as the search list so both show the same
        ' text; only the anatomical branch also moves LBSelect's selection to the new entry.
        If NameType = "C" And DBLen(DsExercises.Fields("CommonName").Value) > 1 Then
            If Location = -1 Then
                BForm.LBSelect.Items.Add(DsExercises.Fields("CommonName").Value)
            Else
                BForm.LBSelect.Items.Insert(Location, DsExercises.Fields("CommonName").Value)
            End If
        Else
            If Location = -1 Then
                BForm.LBSelect.Items.Add(DsExercises.Fields(0).Value)
                BForm.LBSelect.SelectedIndex = BForm.LBSelect.Items.Count - 1
            Else
                BForm.LBSelect.Items.Insert(Location, DsExercises.Fields(0).Value)
                BForm.LBSelect.SelectedIndex = Location
            End If
        End If
        Exercises.CheckOrder(BForm.lBSelect)
        'Temp code to correct unbound messages.
        If ParentFBase Then
            FBase.CPicSelect.BuildPage(-1)
        End If
        LB.Focus()
        Exit Sub
ErrorHandler:
        ' Error 3167 only shows a message and stops; any other error from 3001 to 3499 shows the
        ' number and text and then ends the whole program; all remaining errors resume at the
        ' statement after the one that failed.
        If Err.Number = 3167 Then
            MsgBox("Selected row has been deleted by user.  Updating list.", , security.Title)
            Exit Sub
        ElseIf Err.Number > 3000 And Err.Number < 3500 Then
            MsgBox("Error in MoveSearchRow. Error - " & Str(Err.Number) & ": " & ErrorToString(), , security.Title)
            End
        Else
            Resume Next
        End If
    End Sub
    ''' <summary>
    ''' Mirrors this tab's state into FBase when hosted there: enables toolbar buttons 10 and 11 and
    ''' the mode menus, checks exactly one of the three list-style items and check boxes to match
    ''' SearchType, exactly one of the two name items to match NameType, and ties ABUndo to
    ''' UndoFlag.
    ''' </summary>
    Public Sub RefreshMenu() Implements ITab.RefreshMenu
        If ParentFBase Then
            FBase.TBarMain.Buttons(10).Enabled = True
            FBase.TBarMain.Buttons(11).Enabled = True
            If colorPics Then
            End If
            FBase.CBList.Enabled = True
            FBase.CBPicNames.Enabled = True
            FBase.CBPics.Enabled = True
            FBase.ABSearchList0.Enabled = True
            FBase.ABSearchList1.Enabled = True
            FBase.ABSearchList2.Enabled = True
            FBase.ABUndo.Enabled = UndoFlag
            If SearchType = "L" Then
                FBase.ABSearchList0.Checked = True
                FBase.ABSearchList1.Checked = False
                FBase.ABSearchList2.Checked = False
                FBase.CBList.Checked = True
                FBase.CBPicNames.Checked = False
                FBase.CBPics.Checked = False
            ElseIf SearchType = "N" Then
                FBase.ABSearchList0.Checked = False
                FBase.ABSearchList1.Checked = True
                FBase.ABSearchList2.Checked = False
                FBase.CBList.Checked = False
                FBase.CBPicNames.Checked = True
                FBase.CBPics.Checked = False
            Else
                FBase.ABSearchList0.Checked = False
                FBase.ABSearchList1.Checked = False
                FBase.ABSearchList2.Checked = True
                FBase.CBList.Checked = False
                FBase.CBPicNames.Checked = False
                FBase.CBPics.Checked = True
            End If
            FBase._ABSearchName_0.Enabled = True
            FBase._ABSearchName_1.Enabled = True
            FBase.CBAnatomical.Enabled = True
            FBase.CBCommon.Enabled = True
            If NameType = "A" Then
                FBase._ABSearchName_0.Checked = True
                FBase._ABSearchName_1.Checked = False
                FBase.CBAnatomical.Checked = True
                FBase.CBCommon.Checked = False
            Else
                FBase._ABSearchName_0.Checked = False
                FBase._ABSearchName_1.Checked = True
                FBase.CBAnatomical.Checked = False
                FBase.CBCommon.Checked = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Restores the previous criteria through CSearchGroups.Undo and searches with them; UndoFlag
    ''' is then cleared so a second undo is not offered until the next Clear.
    ''' </summary>
    Public Sub Undo() Implements ITab.Undo
        CSearchGroups.Undo()
        Search()
        UndoFlag = False
        RefreshMenu()
    End Sub
    ''' <summary>
    ''' Replaces the program that MoveSearchRow adds to, so later additions go to the new Exercises
    ''' object.
    ''' </summary>
    Public Sub UpdateExercises(ByRef Exers As CExercises) Implements ITab.UpdateExercises
        Exercises = Exers
    End Sub
    ''' <summary>
    ''' Hides every control on the page that carries one of the thumbnail tags, so a new page or
    ''' search starts from a blank grid; the controls stay in their collections for reuse.
    ''' </summary>
    Private Sub PicturesClear()
        For Each C As Control In TP.Controls
            If C.Tag = "ImPic" Or C.Tag = "LPic" Or _
                    C.Tag = "ICPic" Or C.Tag = "LCPic" Or _
                    C.Tag = "PBCView" Or C.Tag = "PBColor" Or _
                    C.Tag = "PBPic" Then
                C.Visible = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' Runs the search for the current criteria and fills either the list or the first thumbnail
    ''' page. NoMessage suppresses the "at least one criteria" warning, and in that case the query
    ''' still runs.
    ''' </summary>
    Private Sub Search(Optional ByVal NoMessage As Boolean = False)
        Dim Pic As Leadtools.WinForms.RasterImageViewer
        Dim Lbl As Label
        Dim PB As Button
        Dim S As String
        Dim Temp As String
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        ' The old list and thumbnails are removed before the query so a failed or empty search
        ' never leaves stale results on screen.
        LB.Items.Clear()
        PicturesClear()
        Temp = GetTabCriteria()

        If Not CSearchGroups.HasOneFlag And Not NoMessage Then
            MsgBox("At least one criteria must be selected in order to search.", , security.Title)
            System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            Exit Sub
        Else
            ' The recordset object is created once and reopened for every search, so its identity
            ' persists across searches.
            If DsExercises Is Nothing Then DsExercises = New CADORecordset
            DsExercises.Open(Temp, DB, False)
        End If
        ' An empty result returns the tab to the same state Clear leaves the results in, but keeps
        ' the criteria.
        If DsExercises.EOF Then
            Beep()
            MsgBox("No exercises with this search criteria found.", , security.Title)
            IM.Visible = False
            If LB.Visible Then
                PHolder.Visible = True
            End If
            L.Text = ""
            LB.Items.Clear()
            PBNext.Enabled = False
            PBPrev.Enabled = False
            PicCount = 0
            For Each Pic In ImPic
                Pic.Visible = False
            Next
            For Each PB In PBPic
                PB.Visible = False
            Next
            For Each Lbl In LPic
                Lbl.Visible = False
            Next

            Exit Sub
        End If
        L.Visible = True
        ' PBNext is only visible in picture mode, where the label sits beside the paging buttons,
        ' so a short form such as "12 Exer." is used there and "Found: (12 Exercises)" in list
        ' mode.
        If DsExercises.RecordCount = 1 Then
            If PBNext.Visible Then
                L.Text = "1 Found"
            Else
                L.Text = "Found: (1 Exercise)"
            End If
        Else
            If PBNext.Visible Then
                L.Text = DsExercises.RecordCount & " Exer."
            Else
                L.Text = "Found: (" & DsExercises.RecordCount & " Exercises)"
            End If

        End If

        If LB.Visible Then
            StartCounter = 0
            PBView.Visible = True
            Do While Not DsExercises.EOF
                If NameType = "C" And DBLen(DsExercises.Fields("CommonName").Value) > 1 Then
                    S = DsExercises.Fields("CommonName").Value
                Else
                    S = DsExercises.Fields(0).Value
                End If
                ' In program "E" demo mode each name gets the label of the first module flag that
                ' is set, checked in the order shown; Module0 and Module1 both give " (Base Mod)",
                ' and a row with no flag set keeps its plain name.
                If security.Program = "E" Then
                    If security.Demo Then
                        If DsExercises.Fields("Module0").Value Or DsExercises.Fields("Module1").Value Then
                            S = S & " (Base Mod)"
                        ElseIf DsExercises.Fields("Module2").Value Then
                            S = S & " (Elastic-Upper)"
                        ElseIf DsExercises.Fields("Module3").Value Then
                            S = S & " (Elastic-Lower)"
                        ElseIf DsExercises.Fields("Module4").Value Then
                            S = S & " (Ball)"
                        ElseIf DsExercises.Fields("Module5").Value Then
                            S = S & " (AROM-Upper)"
                        ElseIf DsExercises.Fields("Module6").Value Then
                            S = S & " (AROM-Lower)"
                        ElseIf DsExercises.Fields("Module7").Value Then
                            S = S & " (Stretch)"
                        ElseIf DsExercises.Fields("Module8").Value Then
                            S = S & " (Yoga)"
                        ElseIf DsExercises.Fields("Module9").Value Then
                            S = S & " (Stabilization)"
                        ElseIf DsExercises.Fields("Module10").Value Then
                            S = S & " (Pilates)"
                        ElseIf DsExercises.Fields("Module11").Value Then
                            S = S & " (Aquatics)"
                        End If
                    End If
                End If
                LB.Items.Add(S)
                DsExercises.MoveNext()
            Loop
            ' Selecting index 0 raises SelectedIndexChanged, which loads the first row's preview
            ' through LBSearchSelect.
            If LB.Visible And LB.Items.Count > 0 Then
                LB.SelectedIndex = 0
            Else
                IM.Visible = False
                PHolder.Visible = True
                L.Text = ""
            End If
        Else
            ' PopulatePictures returns True when the rows ran out on this page, in which case
            ' there is nothing for Next to show.
            StartCounter = 0
            If PopulatePictures(0) Then
                PBNext.Enabled = False
            Else
                PBNext.Enabled = True
            End If
            PBPrev.Enabled = False
        End If
        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Arrow
    End Sub
    ''' <summary>
    ''' Shows the not-purchased message for a demo tab. Three specific serial-number groups get
    ''' fixed wording; the others also show the user's serial number. The web and phone text come
    ''' from the "SupplierWeb" and "SupplierPhone" settings.
    ''' </summary>
    Private Sub DemoMessage()
        Dim D() As String
        If security.SerialNumber = "40A01" Or security.SerialNumber = "50A01" Or security.SerialNumber = "60A01" Then
            D = New String(4) {"You are unable to access the exercise because this module has not been purchased. This additional module may be purchased when you purchase Exercise Expert. Purchase online at ", GetReg("SupplierWeb", "www.supplier.example"), " or call ", GetReg("SupplierPhone", "(800) 555-0100"), "."}
            MsgBox(Join(D, ""), , security.Title)
        ElseIf security.SerialNumber = "40A04" Or security.SerialNumber = "50A04" Or security.SerialNumber = "60A04" Then
            MsgBox("You are unable to access the exercise because this module has not been purchased. If you wish to purchase this module please contact ElteTo Systems, Inc. at " & GetReg("SupplierPhone", "(800) 555-0100") & ".", , security.Title)
        Else
            D = New String(6) {"You are unable to access the exercise because this module has not been purchased. If you wish to purchase this module please write down your serial number, ", security.SerialNumber, ", and purchase online at ", GetReg("SupplierWeb", "www.supplier.example"), " or call ", GetReg("SupplierPhone", "(800) 555-0100"), "."}
            MsgBox(Join(D, ""), , security.Title)
        End If
    End Sub
    Private Sub LBSearchSelect()
        'Fills the lower frame with the selected search pic's information and shows the frame.
        'Compare Complete 6/11/02
        Dim i As Short

        ' After the walk, i equals LB.SelectedIndex, so the list position is also the row offset
        ' used below.
        If DsExercises Is Nothing Then Exit Sub
        If LB.SelectedIndex = -1 Then Exit Sub
        DsExercises.MoveFirst()
        i = 0
        Do While i <> LB.SelectedIndex
            DsExercises.MoveNext()
            i = i + 1
        Loop
        ' A row without a picture shows the placeholder and hides the video button.
        If IsDBNull(DsExercises.Fields("Picture").Value) Then
            IM.Visible = False
            PBIM.Visible = False
            PHolder.Visible = True
        Else
            GetPicture(DsExercises.Fields("Picture").Value, DsExercises.Fields("Alignment").Value)
            IM.Visible = True

            ' The video button is renamed with the row index so PBPic_Click can read the row back
            ' from the trailing digits of the name; for row 12 the name is "PBIM12", and its last
            ' two characters give 12. StartCounter is 0 in list mode, so the parsed number is the
            ' row itself.
            If DsExercises("HasVideo").value Then
                PBIM.Top = IM.Top + IM.Height - 25
                PBIM.Left = IM.Left + IM.Width - 25
                PBIM.Name = "PBIM" & i.ToString
                PBIM.Visible = True
                PBIM.BringToFront()
            Else
                PBIM.Visible = False
            End If
        End If

        LB.Focus()
    End Sub
    ''' <summary>
    ''' Sizes the preview viewer for the picture's alignment inside the area right of the list and
    ''' loads it. Inside this routine H holds the free width, V its left edge and T the free height.
    ''' "V" pictures use a 5:8 width-to-height shape, "H" pictures 8:5, and anything else a square;
    ''' each is shrunk to fit and centred along the other axis.
    ''' </summary>
    Public Sub GetPicture(ByVal P As String, ByVal A As String)
        Dim V As Integer
        Dim H As Integer
        Dim T As Integer
        'Positions and sizes the picture in the display frame and loads it.
        If IsDBNull(P) Then
            IM.Visible = False
            PHolder.Visible = True
        Else
            PHolder.Visible = False
            IM.Visible = True
            H = TP.Width - LB.Left - LB.Width - 1
            V = LB.Left + LB.Width + 1
            T = TP.Height - (BTop + 39) - 1 - 20 - 5
            Dim PicTop As Integer = BTop + 39 + 1 + 20
            ' Worked case with H 300 and T 400: for "V", 400 × 0.625 = 250 fits, so the viewer is
            ' 250 by 400 at V + 25; for "H", 300 × 0.625 = 187.5 fits, so it is 300 wide, 187 high
            ' and about 106 pixels below PicTop.
            If A = "V" Then
                If (T * 0.625) > H Then
                    PicTop = PicTop + (T - (H * 1.6)) \ 2
                    T = H * 1.6
                End If
                IM.Height = T
                IM.Width = T * 0.625
                IM.Left = V + ((H - (T * 0.625)) \ 2)
                IM.Top = PicTop
            ElseIf A = "H" Then
                If (H * 0.625) > T Then
                    V = V + ((H - (T * 1.6)) \ 2)
                    H = T * 1.6
                End If
                IM.Height = H * 0.625
                IM.Width = H
                IM.Left = V
                IM.Top = PicTop + ((T - (H * 0.625)) \ 2)
            Else

                If H > T Then
                    IM.Height = T
                    IM.Width = T
                    IM.Left = V + ((H - T) \ 2)
                    IM.Top = PicTop
                Else
                    IM.Height = H
                    IM.Width = H
                    IM.Left = V
                    IM.Top = PicTop + ((T - H) \ 2)
                End If
            End If

            ' The extension test is case-insensitive, so "arm.CMP" is kept as it is and "arm"
            ' becomes "arm.cmp".
            If P.Substring(P.Length - 4).ToUpper <> ".CMP" Then
                P = P & ".cmp"
            End If
            ' If LoadPic reports failure the placeholder takes the viewer's place instead of
            ' leaving an empty frame.
            If Not LoadPic(IM, PicPath & P) Then
                IM.Visible = False
                PHolder.Visible = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Lays out one page of thumbnails starting at row Start of DsExercises and returns True when
    ''' the recordset is exhausted on this page. Cells are 115 pixels with a 15-pixel label band in
    ''' "N" mode and 100 pixels with no band otherwise. PN is the number of rows, TPWidth the number
    ''' of cells on the page (columns times rows), a the cell side, Between the horizontal gap and
    ''' Ab the vertical gap.
    ''' </summary>
    Public Function PopulatePictures(ByRef Start As Short) As Boolean
        'On the Search Tab, populates the TP, it does not retrieve the information
        'from the database, just makes them visible and puts thumbnails in.
        Dim LastPic As Boolean
        Dim S As String
        Dim Count As Short
        Dim PN As Short
        Dim Tag As Short
        Dim Embeded As Boolean = IIf(SearchType = "N", True, False)
        Dim i As Short
        Dim Offset As Short = 1
        Dim Pic As Leadtools.WinForms.RasterImageViewer
        Dim Ab As Short
        Dim L As Label
        Dim PB As Button

        Dim TempWidth As Short = TP.Width

        ' Thumbnails start below whichever is lower, the paging buttons or the criteria groups.
        Dim SearchPicHeight As Short = IIf(PBNext.Top + PBNext.Height > CSearchGroups.Height, _
        PBNext.Top + PBNext.Height + 1, CSearchGroups.Height + 1)
        Dim TPHeight As Short = TP.Height - SearchPicHeight - 1
        Dim TotalHeight As Short
        Dim TPWidth As Short
        Dim a As Short
        PicturesClear()
        If Embeded Then
            ' At least one row is always laid out, even on a page shorter than one cell.
            PN = TPHeight \ 115
            If PN < 1 Then PN = 1
            TPWidth = (TempWidth \ 115) * PN
        Else
            PN = TPHeight \ 100
            If PN < 1 Then PN = 1
            TPWidth = (TempWidth \ 100) * PN
        End If
        PicCount = TPWidth
        If Embeded Then
            Tag = 15
        Else
            Tag = 0
        End If

        ' Worked case for a 920 by 600 page, SearchPicHeight 140, "P" mode: the usable height 459
        ' gives 4 rows and 920 \ 100 = 9 columns, 36 cells. The row height rounds to 115, but 9 ×
        ' 115 exceeds 920, so a becomes 102; Between is (920 - 918) / 10, rounded to 0, and Ab is
        ' (459 - 408) / 5, rounded to 10.
        TotalHeight = TPHeight / PN - Tag
        If TotalHeight * (TPWidth / PN) > TempWidth Then
            a = TempWidth / (TPWidth / PN)
            TotalHeight = a
        Else
            a = TotalHeight
        End If
        Dim Between As Short = (TempWidth - (a * (TPWidth / PN))) / ((TPWidth / PN) + 1)
        Ab = ((TPHeight) - ((TotalHeight * PN) + (Tag * PN))) / (PN + 1)

        Count = 0
        If DsExercises Is Nothing Then Exit Function
        DsExercises.MoveFirst()
        ' Skips Start rows; the cell number used in viewer names is counted from 0 on each page,
        ' so a handler adds StartCounter back to get the row.
        Do While Count <> Start
            DsExercises.MoveNext()
            Count = Count + 1
        Loop
        Count = 0
        Dim j As Short = 0
        Do Until DsExercises.EOF Or Count = TPWidth
            ' PN2 is the column within the current row j; i is never assigned, so the keys below
            ' are just "A" or "B" followed by the cell number.
            Dim PN2 As Short = Count - (j * (TPWidth / PN))
            Dim ImHeight As Short
            Dim ImWidth As Short
            Dim ImTop As Short
            Dim ImLeft As Short
            ' Looking up a missing key in the Collection throws, and that failure is what triggers
            ' creating a new viewer for this cell.
            Try
                Pic = ImPic("A" & Count + i * 100)
            Catch ex As Exception
                Pic = AddPictures("A" & Count + i * 100)
            End Try
            If IsDBNull(DsExercises.Fields("Picture").Value) Then
            ElseIf DsExercises.Fields("Alignment").Value = "H" Then
                ImWidth = a
                ImHeight = (a * 2.5) \ 4
                ImLeft = (PN2 * a) + (Between * (PN2 + 1)) + Offset
                ImTop = SearchPicHeight + (j * (TotalHeight + Tag)) + (Ab * (j + 1)) + (TotalHeight - ImHeight) / 2
            ElseIf DsExercises.Fields("Alignment").Value = "V" Then
                ImHeight = TotalHeight
                ImWidth = (a * 2.5) \ 4
                ImTop = SearchPicHeight + (j * (TotalHeight + Tag)) + (Ab * (j + 1))
                ImLeft = (PN2 * a) + (Between * (PN2 + 1)) + (a - ImWidth) \ 2 + Offset
            Else
                ImHeight = TotalHeight
                ImWidth = a
                ImTop = SearchPicHeight + (j * (TotalHeight + Tag)) + (Ab * (j + 1))
                ImLeft = (PN2 * a) + (Between * (PN2 + 1)) + Offset
            End If

            If NameType = "C" And DBLen(DsExercises.Fields("CommonName").Value) > 1 Then
                S = DsExercises.Fields("CommonName").Value
            Else
                S = DsExercises.Fields(0).Value
            End If
            ' Rows with video get a 22-pixel button on the thumbnail's bottom-right corner; for
            ' rows without one, any button left on this cell from an earlier page is hidden.
            If DsExercises("HasVideo").value Then
                Try
                    PB = PBPic("B" & Count + i * 100)
                Catch ex As Exception
                    PB = AddButton("B" & Count + i * 100)
                End Try
                With PB
                    .Height = 22
                    .Width = 22
                    .Top = ImTop + ImHeight - .Height
                    .Left = ImLeft + ImWidth - .Width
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
                Try
                    PB = PBPic("B" & Count + i * 100)
                    PB.Visible = False
                Catch ex As Exception

                End Try
            End If

            With Pic
                .Height = ImHeight
                .Width = ImWidth
                .Top = ImTop
                .Left = ImLeft
                .Parent = TP
            End With
            ' In picture-only mode the name is only available as a tooltip; in name mode it is
            ' shown in the label, so the viewer's tooltip is cleared.
            If Embeded Then
                TTip.SetToolTip(Pic, "")
            Else
                TTip.SetToolTip(Pic, S)
            End If

            If Not IsDBNull(DsExercises.Fields("Picture").Value) Then
                Try
                    LoadPic(Pic, PicPath & DsExercises.Fields("Picture").Value & ".cmp")
                Catch ex As Exception

                End Try
            Else
                Pic.Image = Nothing
            End If

            Pic.Visible = True
            ' The viewer is sent to the back so the video button drawn over its corner stays
            ' clickable.
            Pic.SendToBack()
            Pic.Refresh()
            If Embeded Then
                Try
                    L = LPic("A" & Count + i * 100)
                Catch ex As Exception
                    L = AddLabels("A" & Count + i * 100)
                End Try
                With L
                    .Height = Tag
                    .Width = a + Between - 4
                    ' The label sits in the band directly below its picture row and is widened
                    ' into the gap so longer names have room.
                    .Top = SearchPicHeight + (TotalHeight * (j + 1)) + (Ab * (j + 1)) + (Tag * j)
                    .Left = (PN2 * a) + (Between * (PN2 + 1)) - (Between / 2) + CSng(2) + Offset
                    .Visible = True
                    .TextAlign = ContentAlignment.MiddleLeft
                    .Parent = TP
                    .Text = S
                    .Tag = "LPic"
                    .ForeColor = Color.Black
                End With

                TTip.SetToolTip(L, S)
            End If
            DsExercises.MoveNext()
            Count = Count + 1
            ' After every full row of columns, layout moves to the next row; for 9 columns this
            ' happens at cells 9, 18 and 27.
            If (Count Mod (TPWidth / PN)) = 0 And Count > 0 Then
                j = j + 1
            End If
        Loop

        If DsExercises.EOF Then
            LastPic = True
        Else
            LastPic = False
        End If

        ' Called without an argument, SelectPicture paints every visible thumbnail white, so a new
        ' page starts with nothing selected.
        SelectPicture()
        Return LastPic
    End Function
    ''' <summary>
    ''' Creates a video button, stores it in PBPic under Name and wires it to PBPic_Click;
    ''' PopulatePictures gives it its parent, look and position.
    ''' </summary>
    Public Function AddButton(ByVal Name As String) As Button
        Dim PB As New Button
        PB.Name = Name
        PBPic.Add(PB, Name)
        AddHandler PB.Click, AddressOf PBPic_Click
        AddButton = PB
    End Function
    ''' <summary>
    ''' Marks one thumbnail as selected and the rest as not, by ForeColor and BackColor and by
    ''' drawing a border into each viewer's image. Red is the selection flag that ImPic_ClickEvent
    ''' and PBView_Click test. With no argument every visible thumbnail becomes white.
    ''' </summary>
    Public Sub SelectPicture(Optional ByRef ImPicHolder As Leadtools.WinForms.RasterImageViewer = Nothing)
        Dim G As Graphics
        Dim Container As Leadtools.RasterImageGdiPlusGraphicsContainer
        Dim IM As Leadtools.WinForms.RasterImageViewer
        For Each C As Control In TP.Controls
            If C.Tag = "ImPic" Then
                IM = C
                If ImPicHolder Is Nothing Then
                    If IM.Visible Then
                        IM.ForeColor = Color.White
                        IM.BackColor = Color.White
                        Try
                            Container = IM.Image.CreateGdiPlusGraphics()
                            G = Container.Graphics
                            ' Drawing onto an image can fail, for example for a viewer with no
                            ' image loaded; such failures are ignored so the colours still change.
                            G.DrawRectangle(Pens.White, 0, 1, IM.Width - 2, IM.Height - 2)
                            Container.Dispose()
                        Catch ex As Exception

                        End Try

                    End If
                ElseIf C.Name = ImPicHolder.Name Then
                    ' A matching viewer with no image stops the whole pass, so viewers later in
                    ' TP.Controls keep their previous marking.
                    If IM.Image Is Nothing Then
                        Exit Sub
                    End If
                    IM.ForeColor = Color.Red
                    IM.BackColor = Color.Red
                    Container = IM.Image.CreateGdiPlusGraphics()
                    G = Container.Graphics
                    ' The border is pulled in by one pixel on the longer side only for portrait
                    ' and landscape viewers, and on both sides for square ones.
                    If IM.Height > IM.Width Then
                        G.DrawRectangle(Pens.Red, 0, 1, IM.Width - 2, IM.Height - 1)
                    ElseIf IM.Width > IM.Height Then
                        G.DrawRectangle(Pens.Red, 0, 1, IM.Width - 1, IM.Height - 2)
                    Else
                        G.DrawRectangle(Pens.Red, 0, 1, IM.Width - 2, IM.Height - 2)
                    End If
                    Container.Dispose()
                Else
                    If IM.Visible Then
                        IM.ForeColor = Color.White
                        IM.BackColor = Color.White
                        Try
                            Container = IM.Image.CreateGdiPlusGraphics()
                            G = Container.Graphics
                            G.DrawRectangle(Pens.White, 0, 1, IM.Width - 2, IM.Height - 2)
                            Container.Dispose()
                        Catch ex As Exception

                        End Try
                    End If
                End If
            End If
        Next
    End Sub
    Private Function GetTabCriteria() As String
        'This is the main search form in which it gathers the criteria needed to 
        'search the database and calls GetCriteria() which returns the search criteria 
        'to pass to the dataset.
        'Compare complete 6/11/02

        Dim Temp As String

        ' The field order is relied on elsewhere: Fields(0) must stay Exercise_Description because
        ' list and label text fall back to it by position.
        Temp = "SELECT Exercise_Description, CommonName, Exercise.Exercise_Counter, "
        Temp = Temp & "Exercise.Exercise_Code, Picture, Alignment, Module0, Module1, "
        Temp = Temp & "Module2, Module3, Module4, Module5, Module6, Module7, Module8,"
        Temp = Temp & "Module9, Module10, Module11, HasVideo FROM Exercise "

        ' With the "NoNames" setting the Picture table is left joined on sequence Exercise_Counter
        ' * 0, which is 0 for any non-null counter, so exercises without a picture row still
        ' appear; otherwise an inner join keeps only exercises with picture sequence 1 (colour
        ' pictures with "ColorOnly") or 0.
        If GetReg("NoNames", "False") = "True" Then
            Temp = Temp & "LEFT JOIN Picture ON (Exercise.Exercise_Code = Picture.Exercise_Code) "
            Temp = Temp & "AND (Exercise.Exercise_Counter = Picture.Exercise_Counter) AND "
            Temp = Temp & "(Picture.Picture_Seq = (Exercise.Exercise_Counter * 0)) WHERE "
            Temp = Temp & "Exercise.Exercise_Code <> 'P' "
        Else
            If colorPics And GetReg("ColorOnly", "False") = "True" Then
                Temp = Temp & ", Picture WHERE Exercise.Exercise_Code = Picture.Exercise_Code AND "
                Temp = Temp & "Exercise.Exercise_Counter = Picture.Exercise_Counter AND "
                Temp = Temp & "Exercise.Exercise_Code <> 'P' and Picture_Seq = 1"
            Else
                Temp = Temp & ", Picture WHERE Exercise.Exercise_Code = Picture.Exercise_Code AND "
                Temp = Temp & "Exercise.Exercise_Counter = Picture.Exercise_Counter AND "
                Temp = Temp & "Exercise.Exercise_Code <> 'P' and Picture_Seq = 0"
            End If
            
        End If

        ' When GlobalVideo is set, exercises that have a row in ExerciseVideo and those with a
        ' nonzero Both_Flag are left out.
        If GlobalVideo Then
            Temp = Temp & " and Exercise.Exercise_Counter not in (Select Exercise_Counter from ExerciseVideo) "
            Temp = Temp & " and Both_Flag = 0 "
        End If
        Dim Criteria As String = GetCriteria()
        If Len(Trim$(Criteria)) > 0 Then
            Temp = Temp & " and " & Criteria & " "
        End If
        ' ModuleSearchCriteria returns either nothing or text starting with "and (", so it can be
        ' appended directly.
        Temp = Temp & ModuleSearchCriteria()
        ' The office filter admits MASTER rows plus the configured "Office" setting, with single
        ' quotes doubled so the setting cannot break the statement.
        If GetReg("Kindred", "False") = "True" Then
            Temp = Temp & " and (Office_Code = 'MASTER' or Office_Code = '" & GetReg("Office", "MASTER").Replace("'", "''") & "') "
        ElseIf GetReg("Physio", "False") = "True" Then
            Temp = Temp & " and (Office_Code = 'MASTER' or Office_Code = '" & GetReg("Office", "MASTER").Replace("'", "''") & "') "
        ElseIf GetReg("Matrix", "False") = "True" Then
            Temp = Temp & " and Office_Code in (" & GetMatrixOffice() & ") "
        End If

        If GlobalVideo Then
            Temp = Temp & " order by Exercise.Exercise_Description"
        ElseIf NameType = "A" Then
            Temp = Temp & " order by Exercise.Exercise_Description"
        Else
            Temp = Temp & " order by Exercise.CommonName"
        End If

        'Returns the final search criteria
        GetTabCriteria = Temp
    End Function
    ''' <summary>
    ''' Returns the WHERE fragment for this tab. If TabExerciseCriteria links the tab to fixed
    ''' criteria, the matching exercises are listed as code-plus-counter strings ahead of the group
    ''' criteria; for rows ("U", 12) and ("L", 5) the result starts " Exercise.Exercise_Code +
    ''' cstr(Exercise.Exercise_Counter) in ('U12', 'L5') and ". Otherwise only
    ''' CSearchGroups.GetSearchCriteria is returned.
    ''' </summary>
    Public Function GetCriteria() As String
        Dim Rs As New CADORecordset
        Dim Criteria As String
        Criteria = "Select Exercise_Counter, Exercise_Code from ExerciseCriteriaLink where "
        Criteria = Criteria & "ExerciseCriteriaId in (Select ExerciseCriteriaId from TabExerciseCriteria "
        Criteria = Criteria & "where TabId = " & TabId & ")"
        Rs.Open(Criteria, DB, False)
        If Rs.EOF Then
            GetCriteria = CSearchGroups.GetSearchCriteria()
        Else
            Criteria = " Exercise.Exercise_Code + cstr(Exercise.Exercise_Counter) in ("
            Do While Not Rs.EOF
                Criteria = Criteria & "'" & Trim(Rs.Fields("Exercise_Code").Value)
                Criteria = Criteria & Rs.Fields("Exercise_Counter").Value & "', "
                Rs.MoveNext()
            Loop
            ' Cuts the trailing ", " left by the loop before closing the list.
            Criteria = Criteria.Substring(0, Len(Criteria) - 2) & ") and "
            Criteria = Criteria & CSearchGroups.GetSearchCriteria()
            GetCriteria = Criteria
        End If
        Rs.Close()
    End Function
    ''' <summary>
    ''' For program "E", except tabs 31 and 32, returns "and (...)" listing the module flags a row
    ''' must have set (-1). When Module0 is -1 every module from 0 to 29 that is licensed, recorded,
    ''' or allowed by security.Demo is listed. Otherwise only this tab's recorded modules are, so
    ''' Module0 = 4 and Module1 = 7 give "and (Module4 = -1 or Module7 = -1)".
    ''' </summary>
    Private Function ModuleSearchCriteria() As String
        'Adds the additional search criteria necessary to just get exercises from modules that were purchased
        'Basically this function returns a WHERE phrase to add on to the SELECT returned in GetTabCriteria
        Dim Criteria As String
        Dim i As Short
        If security.Program = "E" And Not (TabId = 31 Or TabId = 32) Then
            Criteria = "and ("
            If Module0 = -1 Then
                For i = 0 To 29
                    If security.GetModule(i) = True Or Module0 = i Or Module1 = i Or Module2 = i Or security.Demo Then
                        Criteria = Criteria & "Module" & Trim(i) & " = -1 or "
                    End If
                Next
            Else
                Criteria = Criteria & "Module" & Trim(Module0) & " = -1 or "
                If Module1 <> -1 Then
                    Criteria = Criteria & "Module" & Trim(Module1) & " = -1 or "
                End If
                If Module2 <> -1 Then
                    Criteria = Criteria & "Module" & Trim(Module2) & " = -1 or "
                End If
            End If
            ' Removes the last " or " (four characters) before closing the bracket.
            ModuleSearchCriteria = Criteria.Substring(0, Len(Criteria) - 4) & ")"
        Else
            ModuleSearchCriteria = ""
        End If
    End Function
#Region "Events"
    ''' <summary>
    ''' Unchecking the other button also raises CheckedChanged, so each handler acts only for the
    ''' button that became checked; it then updates the menus and re-runs the search when criteria
    ''' exist.
    ''' </summary>
    Private Sub RBAnatomical_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RBAnatomical.Checked Then
            NameType = "A"
            RefreshMenu()
            ChangeSearchType(False, True)
        End If
    End Sub

    Private Sub RBCommon_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RBCommon.Checked Then
            NameType = "C"
            RefreshMenu()
            ChangeSearchType(False, True)
        End If
    End Sub

    Private Sub RBList_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RBList.Checked Then
            SearchType = "L"
            RefreshMenu()
            ChangeSearchType(False, True)
        End If
    End Sub

    Private Sub RBNamePic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RBNamePic.Checked Then
            SearchType = "N"
            RefreshMenu()
            ChangeSearchType(False, True)
        End If
    End Sub

    Private Sub RBPic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RBPic.Checked Then
            SearchType = "P"
            RefreshMenu()
            ChangeSearchType(False, True)
        End If
    End Sub
    Private Sub PBClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Clear()
    End Sub
    ''' <summary>
    ''' Clears the red selection first, then shows the next page; Next disables itself when
    ''' PopulatePictures reports that the rows ran out.
    ''' </summary>
    Private Sub PBNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        'moves to the next set of search pics defined by PicCount
        SelectPicture()
        StartCounter = StartCounter + PicCount
        If PopulatePictures(StartCounter) Then
            eventSender.Enabled = False
        End If
        PBPrev.Enabled = True
    End Sub
    Private Sub PBPrev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        'Moves to the previous set of search pics defined by PicCount
        SelectPicture()
        ' Going back is clamped at row 0, and Prev disables itself on the first page.
        StartCounter = StartCounter - PicCount
        If StartCounter < 0 Then StartCounter = 0
        Call PopulatePictures(StartCounter)
        If StartCounter = 0 Then
            eventSender.Enabled = False
        End If
        PBNext.Enabled = True
    End Sub
    Private Sub LB_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        LBSearchSelect()
    End Sub
    Private Sub LB_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        MoveSearchRow(LB.SelectedIndex)
    End Sub
    ''' <summary>
    ''' Enter or Space adds the selected row, as a double-click does.
    ''' </summary>
    Private Sub LB_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = e.KeyCode
        If (KeyCode = Keys.Enter Or KeyCode = Keys.Space) And sender.SelectedIndex > -1 Then
            MoveSearchRow(LB.SelectedIndex)
        End If
    End Sub
    ''' <summary>
    ''' A left press starts a drag whose data is the selected row index as text, which the public
    ''' MoveSearchRow accepts; the click count is then handled here as a select or an add.
    ''' </summary>
    Private Sub LB_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            sender.DoDragDrop(CStr(sender.SelectedIndex), DragDropEffects.Copy)
        End If
        If e.Clicks = 1 Then
            LBSearchSelect()
        ElseIf e.Clicks = 2 Then
            MoveSearchRow(LB.SelectedIndex)
        End If
    End Sub
    ''' <summary>
    ''' Opens the selected exercise in FmView. In list mode the row is the list selection; in
    ''' picture mode it is the first viewer in ImPic marked red, counted from 1 in creation order,
    ''' so with StartCounter 36 the third viewer ("A2") gives row 38. If the view deletes the
    ''' exercise, the parent's selection and program are cleared and the search is re-run; otherwise
    ''' the displayed picture is reloaded.
    ''' </summary>
    Private Sub PBView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim i As Short
        Dim i2 As Short
        Dim TempColor As Color
        Dim Index As Short = -1
        Dim CPic As CExercise
        Dim RSet As Boolean = False
        On Error GoTo ErrorHandler
        If Demo Then
            DemoMessage()
            Exit Sub
        End If
        If LB.Visible Then
            Index = LB.SelectedIndex
        Else
            For i = 1 To PicCount
                If ImPic(i).forecolor = Color.Red Then
                    Index = i + StartCounter - 1
                    Exit For
                End If
            Next
        End If
        If Index = -1 Then
            Beep()
            MsgBox("An exercise must be selected before it can be viewed.", , security.Title)
            Exit Sub
        End If
        DsExercises.MoveFirst()
        i2 = 0
        Do While i2 <> Index
            DsExercises.MoveNext()
            i2 = i2 + 1
        Loop
        Dim View As New FmView
        View.Exercise = New CExercise(DsExercises.Fields("Exercise_Counter").Value, _
        DsExercises.Fields("Exercise_Code").Value, "M", IIf(NameType = "C", True, False))
        View.Exercise.GetFromDB(True)
        View.ForceSaveFlag = True
        View.ShowDialog()
        If View.DeleteFlag Then
            BForm.ClearSelect()
            BForm.Exercises.Clear()
            Search()
        Else
            If LB.Visible Then
                GetPicture(View.Exercise.Picture, View.Exercise.Alignment)
            Else
                LoadPic(CType(ImPic.Item(i), Leadtools.WinForms.RasterImageViewer), PicPath & View.Exercise.Picture)
            End If
        End If
        View.Dispose()
        Exit Sub
ErrorHandler:
        ' Error 340 is resumed at the next statement; 3167 re-runs the search; any other from 3001
        ' to 3499 ends the program after a message; the rest resume at the next statement.
        If Err.Number = 340 Then Resume Next
        If Err.Number = 3167 Then
            MsgBox("Selected row has been deleted by user.  Updating list.", , security.Title)
            Search()
            Exit Sub
        ElseIf Err.Number > 3000 And Err.Number < 3500 Then
            MsgBox("Error in FmSearch.PBView Click. Error - " & Str(Err.Number) & ": " & ErrorToString(), , security.Title)
            End
        Else
            Resume Next
        End If
    End Sub
    ''' <summary>
    ''' A click on the already-selected (red) thumbnail does nothing; any other click moves the
    ''' selection to it and gives it focus.
    ''' </summary>
    Private Sub ImPic_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        'Handles the clicking action for selecting the search pic, which involves calling
        'SelectPicture() to mark the picture as selected.
        'Compare complete 6/10/02
        If eventSender.forecolor = Color.Red Then
            Exit Sub
        Else
            SelectPicture(eventSender)
            eventSender.focus()
        End If
    End Sub
    ''' <summary>
    ''' Opens FmColorPics for the row behind a video button. The row comes from the trailing digits
    ''' of the button's name, trying four, then three, then two, then one: "B7" gives 7, "B12" gives
    ''' 12, "PBIM12" gives 12, and StartCounter is added to the number found.
    ''' </summary>
    Private Sub PBPic_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Start As Short = 0
        Dim Counter As Short
        If eventSender.Name.Length > 3 Then
            If IsNumeric(eventSender.Name.substring(Len(eventSender.Name) - 4, 4)) Then
                Counter = StartCounter + CInt(eventSender.Name.substring(Len(eventSender.Name) - 4, 4))
                GoTo skip
            End If
        End If
        If eventSender.Name.Length > 2 Then
            If IsNumeric(eventSender.Name.substring(Len(eventSender.Name) - 3, 3)) Then
                Counter = StartCounter + CInt(eventSender.Name.substring(Len(eventSender.Name) - 3, 3))
                GoTo skip
            End If
        End If
        If eventSender.Name.Length > 1 Then
            If IsNumeric(eventSender.Name.substring(Len(eventSender.Name) - 2, 2)) Then
                Counter = StartCounter + CInt(eventSender.Name.substring(Len(eventSender.Name) - 2, 2))
                GoTo skip
            End If
        End If
        Counter = StartCounter + CInt(eventSender.Name.substring(Len(eventSender.Name) - 1, 1))
skip:
        If DsExercises Is Nothing Then
            Exit Sub
        End If
        DsExercises.MoveFirst()
        Do Until Start = Counter
            DsExercises.MoveNext()
            Start = Start + 1
        Loop

        Dim C As New FmColorPics
        C.Exercise_Code = DsExercises.Fields("Exercise_Code").value
        C.Exercise_Counter = DsExercises.Fields("Exercise_Counter").value
        Dim Temp As String
        If NameType = "C" And DBLen(DsExercises.Fields("CommonName").Value) > 1 Then
            Temp = DsExercises.Fields("CommonName").Value
        Else
            Temp = DsExercises.Fields(0).Value
        End If
        C.Exercise_Description = Temp
        C.ShowDialog(FBase)

    End Sub
    Private Sub ImPic_MouseDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Viewer names are "A" plus the cell number, so everything after the letter is read
            ' as the cell number.
            Dim S As String = eventSender.Name.substring(1)
            If IsNumeric(S) Then
                eventSender.DoDragDrop(CStr(StartCounter + CInt(S)), DragDropEffects.Copy)
            Else
                ' For a name whose remainder is not numeric only the second character of the
                ' remainder is used as the cell number.
                eventSender.DoDragDrop(CStr(StartCounter + CInt(S.Substring(1, 1))), DragDropEffects.Copy)
            End If
        End If
        If e.Clicks = 2 Then
            ImPic_DblClick(eventSender, e)
        ElseIf e.Clicks = 1 Then
            ImPic_ClickEvent(eventSender, e)
        End If

    End Sub
    ''' <summary>
    ''' A drag that starts on the preview carries the list's selected index, since the preview
    ''' always shows that row.
    ''' </summary>
    Private Sub Im_MouseDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            LB.DoDragDrop(CStr(LB.SelectedIndex), DragDropEffects.Copy)
        End If
        If e.Clicks = 2 Then
            Im_DblClick(eventSender, e)
        End If
    End Sub
    Private Sub ImPic_DblClick(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' A right-button double-click is ignored so the context menu can be used without adding
        ' the exercise.
        If e.Button = Windows.Forms.MouseButtons.Right Then Exit Sub
        Dim S As String = eventSender.Name.substring(1)

        If IsNumeric(S) Then
            MoveSearchRow(StartCounter + CInt(S))
        Else
            MoveSearchRow(StartCounter + CInt(S.Substring(1, 1)))
        End If
    End Sub
    Private Sub Im_DblClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        MoveSearchRow(LB.SelectedIndex)
    End Sub
    Private Sub ImPic_KeyDownEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Or eventArgs.KeyCode = System.Windows.Forms.Keys.Space Then
            Dim S As String = eventSender.Name.substring(1)
            If IsNumeric(S) Then
                MoveSearchRow(StartCounter + CInt(S))
            Else
                MoveSearchRow(StartCounter + CInt(S.Substring(1, 1)))
            End If
        End If
    End Sub
    ''' <summary>
    ''' All drags from this tab use PicCursor in place of the standard drag cursors.
    ''' </summary>
    Private Sub LB_GiveFeedback(ByVal sender As System.Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
        e.UseDefaultCursors = False
        System.Windows.Forms.Cursor.Current = PicCursor
    End Sub
    Private Sub PBSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Search()
    End Sub
    ''' <summary>
    ''' Prepares the shared menu before it opens. In list mode the items are enabled only when a row
    ''' is selected; in picture mode the row is worked out from the clicked viewer's name plus
    ''' StartCounter. A name beginning with "*" marks a bookmarked exercise, so the item then reads
    ''' "Remove Bookmark", which ABBookmark_Click checks.
    ''' </summary>
    Private Sub MMSelect_Popup(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer
        Dim Index As Integer
        ABBookmark.Text = "Bookmark"
        If LB.Visible Then
            If LB.SelectedIndex = -1 Then
                ABView.Enabled = False
                ABBookmark.Enabled = False
                ABFavorite.Enabled = False
            Else
                ABView.Enabled = True
                ABBookmark.Enabled = True
                ABFavorite.Enabled = True
                Dim temp As String = LB.Items(LB.SelectedIndex)
                If temp.Substring(0, 1) = "*" Then
                    ABBookmark.Text = "Remove Bookmark"
                End If
            End If
        Else
            Dim temp As String = sender.SourceControl.Name
            temp = temp.Substring(1)
            If Not IsNumber(temp) Then
                temp = temp.Substring(Len(temp) - 1, 1)
            End If
            Index = StartCounter + CInt(temp)
            DsExercises.MoveFirst()
            i = 0
            Do While i <> Index
                DsExercises.MoveNext()
                i = i + 1
            Loop
            ABView.Enabled = True
            ABBookmark.Enabled = True
            ABFavorite.Enabled = True
            temp = DsExercises.Fields("Exercise_Description").Value
            If temp.Substring(0, 1) = "*" Then
                ABBookmark.Text = "Remove Bookmark"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Adds the row under the menu to Favorites with practitioner code 0 and the current Windows
    ''' user name, doubling single quotes in the text values; any failure of the insert is ignored.
    ''' </summary>
    Private Sub ABFavorite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Long
        Dim Index As Long
        Dim mnuItem As MenuItem = sender
        If LB.Visible Then
            Index = LB.SelectedIndex
        Else
            Dim temp As String = mnuItem.GetContextMenu.SourceControl.Name
            temp = temp.Substring(1)
            If Not IsNumber(temp) Then
                temp = temp.Substring(Len(temp) - 1, 1)
            End If
            Index = StartCounter + CInt(temp)
        End If
        DsExercises.MoveFirst()
        i = 0
        Do While i <> Index
            DsExercises.MoveNext()
            i = i + 1
        Loop
        Dim S As String = "Insert into Favorites (Practitioner_Code, Exercise_Counter, Exercise_Code, UserId) "
        S = S & "Values (0, "
        S = S & DsExercises.Fields("Exercise_Counter").value.ToString & ", '"
        S = S & DsExercises.Fields("Exercise_Code").value.ToString.Replace("'", "''") & "', '"
        S = S & System.Security.Principal.WindowsIdentity.GetCurrent.Name.ToString.Replace("'", "''") & "')"
        Try
            DC.Execute(S)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ABUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer = 0
        Dim Index As Integer
        Dim Code As Integer
        Dim mnuItem As MenuItem = sender

        If LB.Visible Then
            Index = LB.SelectedIndex
        Else
            Dim temp As String = mnuItem.GetContextMenu.SourceControl.Name
            temp = temp.Substring(1)
            If Not IsNumber(temp) Then
                temp = temp.Substring(Len(temp) - 1, 1)
            End If
            Index = StartCounter + CInt(temp)
        End If
        DsExercises.MoveFirst()
        i = 0
        Do While i <> Index
            DsExercises.MoveNext()
            i = i + 1
        Loop

        ' "All Users" is item 0 and is stored as practitioner -1. Other items are looked up by
        ' their position among the DsPractitioner rows with a code above 1.
        If mnuItem.Index = 0 Then
            Code = -1
        Else
            DsPractitioner.MoveFirst()
            i = 0
            ' Worked case for practitioner codes 1, 3 and 5 in that order: the menu holds "All
            ' Users", code 3 and code 5, and index 2 skips code 1, counts code 3 as the first
            ' entry and stops on code 5.
            Do While DsPractitioner.Fields("Practitioner_Code").value <= 1 Or i <> mnuItem.Index - 1
                If DsPractitioner.Fields("Practitioner_Code").value > 1 Then i = i + 1
                DsPractitioner.MoveNext()
            Loop
            Code = DsPractitioner.Fields("Practitioner_Code").value
        End If

        ' The insert names no user, unlike ABFavorite_Click; failures are again ignored.
        Dim S As String = "Insert into Favorites (Practitioner_Code, Exercise_Counter, Exercise_Code) "
        S = S & "Values (" & Code & ", "
        S = S & DsExercises.Fields("Exercise_Counter").value.ToString & ", '"
        S = S & DsExercises.Fields("Exercise_Code").value.ToString.Replace("'", "''") & "')"
        Try
            DC.Execute(S)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Toggles the bookmark by editing the exercise's stored names: adding puts "*" in front of
    ''' Exercise_Description and CommonName, and removing drops their first character (CommonName
    ''' only if it is not null). The search is re-run so the list and thumbnails show the new names.
    ''' </summary>
    Private Sub ABBookmark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim i As Integer = 0
        Dim Index As Integer
        Dim mnuItem As MenuItem = sender
        Dim temp As String
        If LB.Visible Then
            Index = LB.SelectedIndex
        Else
            temp = mnuItem.GetContextMenu.SourceControl.Name
            temp = temp.Substring(1)
            If Not IsNumber(temp) Then
                temp = temp.Substring(Len(temp) - 1, 1)
            End If
            Index = StartCounter + CInt(temp)
        End If
        DsExercises.MoveFirst()
        i = 0
        Do While i <> Index
            DsExercises.MoveNext()
            i = i + 1
        Loop
        Dim S As String
        If mnuItem.Text = "Remove Bookmark" Then
            temp = DsExercises.Fields("Exercise_Description").Value
            temp = temp.Substring(1, Len(temp) - 1)
            S = "Update Exercise set Exercise_Description = '" & temp.Replace("'", "''")
            S = S & "'"
            If Not IsDBNull(DsExercises.Fields("CommonName").Value) Then
                temp = DsExercises.Fields("CommonName").Value
                temp = temp.Substring(1, Len(temp) - 1)
                S = S & ", CommonName = '" & temp.Replace("'", "''") & "'"
            End If
            S = S & " where "
            S = S & "Exercise_Counter = " & DsExercises.Fields("Exercise_Counter").Value
            S = S & " and Exercise_Code = '" & ("" & DsExercises.Fields("Exercise_Code").Value).Replace("'", "''") & "'"
        Else
            ' Joining with "" turns a null field into empty text, so a null CommonName is saved as
            ' just "*".
            S = "Update Exercise set Exercise_Description = '*" & ("" & DsExercises.Fields("Exercise_Description").Value).Replace("'", "''")
            S = S & "', CommonName = '*" & ("" & DsExercises.Fields("CommonName").Value).Replace("'", "''") & "' where "
            S = S & "Exercise_Counter = " & DsExercises.Fields("Exercise_Counter").Value
            S = S & " and Exercise_Code = '" & ("" & DsExercises.Fields("Exercise_Code").Value).Replace("'", "''") & "'"
        End If
        DC.Execute(S)
        Search()
    End Sub
    ''' <summary>
    ''' Reuses the View button's handler, which does not look at its sender.
    ''' </summary>
    Private Sub ABViewEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        PBView_Click(Me, Nothing)
    End Sub
#End Region
    ''' <summary>
    ''' Re-lays out the whole page for a new size using the real button widths (276 pixels for the
    ''' top row). On a 900-pixel page Left is (900 - 603 - 1 - 276) \ 2 = 10, Search starts at 614,
    ''' View at 701 and Clear at 813. Finally the mode visibility is reapplied and the preview or
    ''' the current thumbnail page is rebuilt.
    ''' </summary>
    Public Sub Resize(ByVal R As Rectangle) Implements ITab.Resize
        Dim H As Integer
        Dim V As Integer
        Dim T As Integer
        Dim Left As Integer = 1

        TP.Size = R.Size
        CSearchGroups.Center(R.Width, 20000)
        Left = ((TP.Width - TP.Width * 0.67 - 1 - (PBSearch.Width + PBView.Width + PBClear.Width + 3)) \ 2)
        If Left < 0 Then Left = 0
        LB.Width = TP.Width * 0.67
        If TP.Width - LB.Width < (PBSearch.Width + PBView.Width + PBClear.Width + 3) Then
            LB.Width = TP.Width - (PBSearch.Width + PBView.Width + PBClear.Width + 3) - 2
        End If
        BTop = CSearchGroups.GetHeight(TP.Width - (PBSearch.Width + PBView.Width + PBClear.Width + 3) - Left, TP.Width - Left) + 2
        ' The button row never rises above the name option group; with that group ending at 42 the
        ' lowest value is 47.
        If BTop < GNameType.Top + GNameType.Height Then BTop = GNameType.Top + GNameType.Height + 5
        PBSearch.Top = BTop
        PBSearch.Left = TP.Width - (PBSearch.Width + PBView.Width + PBClear.Width + 3) - Left
        PBView.Top = PBSearch.Top
        PBView.Left = TP.Width - (PBView.Width + PBClear.Width + 2) - Left
        PBClear.Top = PBSearch.Top
        PBClear.Left = TP.Width - (PBClear.Width + 1) - Left
        PBPrev.Top = PBSearch.Top + PBSearch.Height + 1
        PBPrev.Left = TP.Width - (PBSearch.Width + PBView.Width + PBClear.Width + 3) - Left
        PBNext.Top = PBPrev.Top
        PBNext.Left = TP.Width - (PBSearch.Width + PBView.Width + PBClear.Width + 3) - Left + PBPrev.Width + 1
        L.Top = PBSearch.Top + PBSearch.Height + 1
        L.Left = PBSearch.Left
        ' In picture mode the found label moves beside Next instead of under Search.
        If PBNext.Visible Then
            L.Left = PBNext.Left + PBNext.Width + 1
        End If

        LB.Top = CSearchGroups.GetHeight(1, LB.Width + 1) + 2
        LB.Height = TP.Height - LB.Top - 3

        Dim W As Integer = TP.Width - LB.Left - LB.Width - 1
        V = TP.Height - (BTop + 39) - 1 - 20
        T = BTop + 39 + 20
        ' The preview is a square as tall as the space below the paging row, centred in the free
        ' width; when that width is smaller, the square shrinks to the width and sits against the
        ' list.
        If W - V > 0 Then
            H = LB.Left + LB.Width + 1 + ((W - V) \ 2)
        Else
            H = LB.Left + LB.Width + 1
            V = W
        End If
        W = V
        IM.Top = T
        IM.Left = H
        IM.Width = W
        IM.Height = V

        PHolder.Top = IM.Top
        PHolder.Left = IM.Left
        PHolder.Width = IM.Width
        PHolder.Height = IM.Height
        PHolder.BringToFront()
        ChangeSearchType(False, False)
        ' A visible selection is reloaded so the preview fits the new size; in picture mode the
        ' current page is rebuilt at the same StartCounter.
        If LB.SelectedIndex > -1 And LB.Visible Then
            LBSearchSelect()
        ElseIf Not LB.Visible And PicCount > 0 Then
            PopulatePictures(StartCounter)
        End If
    End Sub
End Class
