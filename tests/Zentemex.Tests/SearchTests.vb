Imports Infragistics.Win.UltraWinTabControl

''' <summary>
''' Each test drives the main window's search tabs by finding controls on the shown page by name or
''' caption. It then sets or presses them like a user and compares the listed results, tab names or
''' database rows with fixed expected values.
''' </summary>
Public Class SearchTests
    ' Opens the main window, selects the named search tab and returns its page; with Cervical, the body area
    ' tab lists what its box "Cervical" finds.
    Private Function OpenTab(ByVal Name As String, Optional ByVal Settings As String = "", Optional ByVal Cervical As Boolean = False) As Control
        ' Settings go to OpenProgram before ShowLogin builds the main window, so a test that needs
        ' a setting such as "Master=True" in force from the start passes it through this
        ' parameter.
        OpenProgram(Settings)
        FStart.ShowLogin()
        Dim P = SelectTab(Name)
        ' List view is chosen before searching so the results land in the ListBox that Items reads
        ' rather than in picture slots. PBSearch1 is the search button of the tab whose page holds
        ' LBSearch1 and whose Tabs row has TabId 1.
        If Cervical Then
            Ctl(Of RadioButton)(P, "List").Checked = True
            Ctl(Of CheckBox)(P, "Cervical").Checked = True
            Ctl(Of Button)(P, "PBSearch1").PerformClick()
        End If
        Return P
    End Function

    Private Function SelectTab(ByVal Name As String) As Control
        Pump()
        ' First throws when no tab caption matches exactly, so a hidden, renamed or differently
        ' spaced tab fails the test here rather than later.
        FBase.TBMain2.SelectedTab = FBase.TBMain2.Tabs.Cast(Of UltraTab).First(Function(X) X.Text = Name)
        Pump()
        ' The page is read back from the control's selected tab, so the caller gets what the
        ' control now shows.
        Return FBase.TBMain2.SelectedTab.TabPage
    End Function

    ' A control of the page found by its name or its text.
    Private Function Ctl(Of T As Control)(ByVal P As Control, ByVal Text As String) As T
        ' Ampersands are stripped so a caption with a mnemonic marker, such as "&List", still
        ' matches "List". Both the designer name and the caption are tried, and when two controls
        ' of type T match, the first one AllControls yields wins.
        Return AllControls(P).OfType(Of T).First(Function(X) X.Name = Text OrElse X.Text.Replace("&", "") = Text)
    End Function

    Private Function Items(ByVal P As Control) As String()
        ' Result lists are found by the "LBSearch" prefix, which the tests pair with the tab id
        ' ("LBSearch1"); the first such ListBox on the page is taken. Each item is turned into its
        ' shown text with CStr.
        Dim L = AllControls(P).OfType(Of ListBox).First(Function(X) X.Name.StartsWith("LBSearch"))
        Return L.Items.Cast(Of Object).Select(Function(X) CStr(X)).ToArray
    End Function

    ' The names under the pictures now shown.
    Private Function PicNames(ByVal P As Control) As String()
        ' Labels under pictures are told apart by a Tag of "LPic", and only visible ones count, so
        ' labels of picture slots not in use are left out.
        Return AllControls(P).OfType(Of Label).Where(Function(X) X.Visible And CStr(X.Tag) = "LPic").Select(Function(X) X.Text).ToArray
    End Function

    <Fact>
    Public Sub BodyAreaSearchFindsTheExercisesOfTheTickedCriteria()
        Dim P = OpenTab("Body Area", Cervical:=True)
        Assert.Equal({"Cervical retraction isometric", "Cervical rotation stretch"}, Items(P))
        ' Boxes of one group are joined with "or", groups with "and".
        Ctl(Of CheckBox)(P, "Face").Checked = True
        Ctl(Of CheckBox)(P, "Stretching").Checked = True
        Ctl(Of Button)(P, "PBSearch1").PerformClick()
        ' Cervical and Face sit in one group and are joined by "or", while Stretching is in
        ' another group and must also match. Of the two cervical rows, only the rotation stretch
        ' passes.
        Assert.Equal({"Cervical rotation stretch"}, Items(P))
        ' Changing the view alone re-shows the current results as named pictures without another
        ' search, so PicNames can read them at once.
        Ctl(Of RadioButton)(P, "Pic w/ Name").Checked = True
        Assert.Equal({"Cervical rotation stretch"}, PicNames(P))
        Ctl(Of CheckBox)(P, "Stretching").Checked = False
        Ctl(Of CheckBox)(P, "Isometrics").Checked = True
        Ctl(Of CheckBox)(P, "Cervical").Checked = False
        ' With Cervical unticked, the criteria become Face and Isometrics, which no exercise
        ' matches. Press("OK") closes the message box, and Answer returns the texts it showed.
        Assert.Equal({"No exercises with this search criteria found."}, Answer(Sub() Ctl(Of Button)(P, "PBSearch1").PerformClick(), Press("OK")))
        Ctl(Of CheckBox)(P, "Face").Checked = False
        Ctl(Of CheckBox)(P, "Isometrics").Checked = False
        ' With every box unticked, the search stops before running and shows this message instead
        ' of an empty list.
        Assert.Equal({"At least one criteria must be selected in order to search."}, Answer(Sub() Ctl(Of Button)(P, "PBSearch1").PerformClick(), Press("OK")))
    End Sub

    <Fact>
    Public Sub FindTabFindsExercisesByNameOrNumberAndProtocolsAndTopicsByName()
        Dim P = OpenTab("Find")
        ' Each find repeats the same steps: empty the box, choose List, pick the find type, type
        ' the text and press the tab's search button.
        Dim Find = Sub(Type As String, Text As String)
                       ' With text in the box a new find type searches at once, so the box is emptied first.
                       Ctl(Of TextBox)(P, "EnFind-1").Text = ""
                       Ctl(Of RadioButton)(P, "List").Checked = True
                       Dim Item = Ctl(Of RadioButton)(P, Type)
                       ' Each find type's radio button must lie inside its parent's client area,
                       ' so a button laid out beyond the visible part fails here, naming the type.
                       Assert.True(Item.Parent.ClientRectangle.Contains(Item.Bounds), Type & " is out of sight")
                       Item.Checked = True
                       Ctl(Of TextBox)(P, "EnFind-1").Text = Text
                       Ctl(Of Button)(P, "PBSearch-1").PerformClick()
                   End Sub
        Find("Anatomical Name", "cervical")
        Assert.Equal({"Cervical retraction isometric", "Cervical rotation stretch"}, Items(P))
        Find("Common Name", "jaw")
        Assert.Equal({"Jaw opening"}, Items(P))
        Find("Exercise Number", "2")
        ' Found by number, an exercise is listed as "number - name".
        Assert.Equal({"2 - Chin tuck"}, Items(P))
        ' Protocol results appear in this TreeView, not in the result ListBox, so the tree is
        ' fetched once and its top-level nodes are compared after the find.
        Dim Tree = Ctl(Of TreeView)(P, "TRProtocol-1")
        Find("Protocols", "neck")
        Assert.Equal({"Neck - Neck pain protocol"}, Tree.Nodes.Cast(Of TreeNode).Select(Function(N) N.Text))
        ' A double press on the picture with no protocol chosen adds nothing.
        Tree.SelectedNode = Nothing
        Dim Picture = AllControls(P).OfType(Of Leadtools.WinForms.RasterImageViewer).First(Function(X) CStr(X.Tag) = "ImView")
        ' OnMouseDown is protected, so it is reached through reflection. MouseEventArgs with a
        ' click count of 2 at point (0, 0) stands for the double press on the picture viewer
        ' tagged "ImView".
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Picture, {New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)})
        ' The program's exercise count stays at 0 because no protocol node is selected.
        Assert.Equal(0, FBase.Exercises.GetCount)
        Find("Education Topics", "posture")
        Assert.Equal({"Good sitting posture"}, Items(P))
        ' "x" is no number, so the find shows this message; Press("OK") answers it.
        Assert.Equal({"A valid number must be entered for the search to function."}, Answer(Sub() Find("Exercise Number", "x"), Press("OK")))
        ' Shown by common name, an exercise without one is listed by its anatomical name.
        Exec("Update Exercise set CommonName = Null where Exercise_Counter = 1 and Exercise_Code = 'E'")
        Find("Anatomical Name", "cervical")
        Ctl(Of RadioButton)(P, "Common").Checked = True
        ' Row 1/E is the one listed as "Cervical rotation stretch" by anatomical name (common name
        ' "Neck turn"). With its common name gone, it falls back to its anatomical name, and the
        ' order stays as the anatomical search returned it.
        Assert.Equal({"Chin tuck", "Cervical rotation stretch"}, Items(P))
    End Sub

    <Fact>
    Public Sub MatrixFiltersLimitTheSearchesToTheTickedOffices()
        ' A neck exercise and a neck protocol, each a favourite, of this office and of an office outside its line.
        OpenProgram("Matrix=True" & vbLf & "Office=CLINIC" & vbLf)
        ' Each string is split on spaces into counter, code and office. For example, "4 E CLINIC"
        ' gives counter 4, code "E" and office CLINIC, and its description becomes "Cervical
        ' CLINIC". Code "P" rows come back from the Protocols searches as "Neck - …".
        For Each R In {"4 E CLINIC", "5 E OTHER", "2 P CLINIC", "3 P OTHER"}.Select(Function(X) X.Split(" "c))
            ' The ? placeholders take the trailing arguments in order. The cervical flag is set so
            ' the Body Area and Library Cervical boxes find these rows.
            Exec("Insert into Exercise (Exercise_Counter, Exercise_Code, Exercise_Short_Description, Exercise_Description, Office_Code, Module0, Cervical_Flag) Values (?, ?, 'Neck', ?, ?, -1, -1)", CInt(R(0)), R(1), "Cervical " & R(2), R(2))
            Exec("Insert into Picture (Exercise_Counter, Exercise_Code, Picture_Seq, Picture, Alignment) Values (?, ?, 0, 'Blank', 'H')", CInt(R(0)), R(1))
            ' A Favorites row for practitioner -1 is added for each row so the Favorites tab lists
            ' them too.
            Exec("Insert into Favorites (Practitioner_Code, Exercise_Counter, Exercise_Code) Values (-1, ?, ?)", CInt(R(0)), R(1))
        Next
        FStart.ShowLogin()
        FBase.ABElteTo.PerformClick()
        FBase.ABProfessional.PerformClick()
        ' With only "Show Clinic Exercises" ticked, every search finds only this office's rows.
        Dim Search = Function(Tab As String, Find As String) As String()
                         ' With a find type given, the Find tab's text box is emptied before the
                         ' type changes and then filled with "cervical". Any other tab except
                         ' Favorites ticks Cervical, since Favorites is searched with no criteria.
                         Dim P = SelectTab(Tab)
                         If Find <> "" Then
                             Ctl(Of TextBox)(P, "EnFind-1").Text = ""
                             Ctl(Of RadioButton)(P, Find).Checked = True
                             Ctl(Of TextBox)(P, "EnFind-1").Text = "cervical"
                         ElseIf Tab <> "Favorites" Then
                             Ctl(Of CheckBox)(P, "Cervical").Checked = True
                         End If
                         ' Not every tab has a List button, so the null-conditional call skips the
                         ' click where none is found.
                         AllControls(P).OfType(Of RadioButton).FirstOrDefault(Function(X) X.Text = "List")?.PerformClick()
                         ' Each tab's search button carries its own tab id in its name, so it is
                         ' found by its AccessibleDescription instead.
                         AllControls(P).OfType(Of Button).First(Function(X) X.AccessibleDescription = "Search").PerformClick()
                         ' A visible TreeView means protocol results; otherwise the ListBox
                         ' results are returned.
                         Dim Tree = AllControls(P).OfType(Of TreeView).FirstOrDefault(Function(X) X.Visible)
                         If Tree IsNot Nothing Then Return Tree.Nodes.Cast(Of TreeNode).Select(Function(N) N.Text).ToArray
                         Return Items(P)
                     End Function
        ' Every search returns only the CLINIC row; the OTHER rows inserted alongside are filtered
        ' out.
        Assert.Equal({"Cervical CLINIC"}, Search("Body Area", ""))
        Assert.Equal({"Cervical CLINIC"}, Search("Library", ""))
        Assert.Equal({"Cervical CLINIC"}, Search("Favorites", ""))
        Assert.Equal({"Neck - Cervical CLINIC"}, Search("Protocols", ""))
        Assert.Equal({"Cervical CLINIC"}, Search("Find", "Anatomical Name"))
        Assert.Equal({"Neck - Cervical CLINIC"}, Search("Find", "Protocols"))
        ' With none ticked the filters ask for one.
        FBase.ABClinic.PerformClick()
        ' Two messages come in order: first the facility filter message, then the empty result.
        ' Each Press("OK") answers one of them.
        Assert.Equal({"You must select at least one search criteria under the Facility Menu setting.", "No exercises with this search criteria found."},
                     Answer(Sub() Search("Body Area", ""), Press("OK"), Press("OK")))
    End Sub

    <Fact>
    Public Sub LibraryTabSearchesTheFreeExercisesAndTheChosenModuleLibrary()
        Dim P = OpenTab("Library")
        Ctl(Of RadioButton)(P, "List").Checked = True
        Ctl(Of CheckBox)(P, "Cervical").Checked = True
        ' The Library tab's id is -19, so its search button is PBSearch-19; the hidden-tab test
        ' reads the same id from Tabs.
        Ctl(Of Button)(P, "PBSearch-19").PerformClick()
        Assert.Equal({"Cervical retraction isometric", "Cervical rotation stretch"}, Items(P))
        ' The button over the results shows the criteria again; the library "Isometric Library" offers only its own criteria.
        P.Controls.OfType(Of Button).First(Function(B) B.Name = "").PerformClick()
        Dim Library = AllControls(P).OfType(Of Infragistics.Win.UltraWinEditors.UltraComboEditor).First
        ' FindIndex compares each item's ToString with the library name. If the name is not listed
        ' it yields -1, and the label check below fails.
        Library.SelectedIndex = Library.Items.Cast(Of Object).ToList.FindIndex(Function(X) X.ToString = "Isometric Library")
        Assert.Equal("Library: Isometric Library", Ctl(Of Label)(P, "LLibrarySelected-19").Text)
        ' No control captioned "Stretching" remains, because the chosen library offers only its
        ' own criteria.
        Assert.False(AllControls(P).Any(Function(C) C.Text = "Stretching"))
        Ctl(Of CheckBox)(P, "Cervical").Checked = True
        Ctl(Of CheckBox)(P, "Isometrics").Checked = True
        Ctl(Of Button)(P, "PBSearch-19").PerformClick()
        Assert.Equal({"Cervical retraction isometric"}, Items(P))
    End Sub

    <Fact>
    Public Sub MenuAndCheckBoxesChangeHowTheResultsAreShown()
        Dim P = OpenTab("Body Area")
        Ctl(Of CheckBox)(P, "Cervical").Checked = True
        Ctl(Of Button)(P, "PBSearch1").PerformClick()
        ' Without a view chosen, this tab shows its results as named pictures.
        Assert.Equal({"Cervical retraction isometric", "Cervical rotation stretch"}, PicNames(P))
        FBase.ABSearchList0.PerformClick()
        Assert.Equal({"Cervical retraction isometric", "Cervical rotation stretch"}, Items(P))
        FBase._ABSearchName_1.PerformClick()
        ' Common names follow the anatomical order: retraction isometric is "Chin tuck" and
        ' rotation stretch is "Neck turn".
        Assert.Equal({"Chin tuck", "Neck turn"}, Items(P))
        ' The tab keeps its choice in its Tabs row.
        Dim Row = Query("select DefaultSearchType2, DefaultNameType2 from Tabs where TabId = 1").Rows(0)
        ' The two columns are joined, so the list view and common names just chosen read "L" & "C"
        ' = "LC".
        Assert.Equal("LC", Row(0) & Row(1))
        FBase.CBPics.Checked = True
        Assert.Empty(PicNames(P))
        ' Both results are shown as pictures; only visible viewers whose names start with "A" are
        ' counted, and there should be 2.
        Assert.Equal(2, AllControls(P).OfType(Of Leadtools.WinForms.RasterImageViewer).Count(Function(V) V.Visible And V.Name.StartsWith("A")))
        FBase.CBAnatomical.Checked = True
        FBase.CBPicNames.Checked = True
        Assert.Equal({"Cervical retraction isometric", "Cervical rotation stretch"}, PicNames(P))
        ' Colour shows the program three to a page; back in black and white the page count returns.
        FBase.ABColor.PerformClick()
        Assert.Equal("Color", FBase.CmPerPage.SelectedItem)
        FBase.ABBW.PerformClick()
        Assert.Equal("6 - page", FBase.CmPerPage.SelectedItem)
        FBase.CmPerPage.SelectedItem = "9 - page"
        ' Choosing "9 - page" lays out nine ImPic controls on the first page tab.
        Assert.Equal(9, AllControls(FBase.TBPage.Tabs(0).TabPage).Count(Function(C) C.Name.StartsWith("ImPic")))
        ' The list screen shows the tabs above the program list.
        FBase.ABSearchScreen0.PerformClick()
        Assert.True(FBase.TBMain.Visible And FBase.LBSelect.Visible)
        Assert.False(FBase.TBMain2.Visible)
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheTabsAndTheProgramAndUndoBringsTheSearchBack()
        Dim P = OpenTab("Body Area", Cervical:=True)
        Dim LB = AllControls(P).OfType(Of ListBox).First(Function(X) X.Name = "LBSearch1")
        ' A double click adds the selected exercise to the program.
        Dim Add = Sub() LB.GetType.GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(LB, {EventArgs.Empty})
        LB.SelectedIndex = 0
        Add()
        Assert.Equal(1, FBase.Exercises.GetCount)
        ' ABClear empties the tab's results, unticks its criteria and removes the exercise from
        ' the program.
        FBase.ABClear.PerformClick()
        Assert.Empty(Items(P))
        Assert.False(Ctl(Of CheckBox)(P, "Cervical").Checked)
        Assert.Equal(0, FBase.Exercises.GetCount)
        FBase.ABUndo.PerformClick()
        Assert.True(Ctl(Of CheckBox)(P, "Cervical").Checked)
        Assert.Equal(2, Items(P).Length)
        ' Undo restores the criteria and both results, then disables itself.
        Assert.False(FBase.ABUndo.Enabled)
        ' The tab's own clear button empties only the tab.
        Add()
        ' PBClear1 is the clear button of tab 1; the program keeps its one exercise until the main
        ' PBClear empties it.
        Ctl(Of Button)(P, "PBClear1").PerformClick()
        Assert.Empty(Items(P))
        Assert.Equal(1, FBase.Exercises.GetCount)
        FBase.PBClear.PerformClick()
        Assert.Equal(0, FBase.Exercises.GetCount)
    End Sub

    <Fact>
    Public Sub BookmarkMarksTheExerciseAndRemoveBookmarkTakesTheMarkAway()
        Dim P = OpenTab("Body Area", Cervical:=True)
        Dim LB = AllControls(P).OfType(Of ListBox).First(Function(X) X.Name = "LBSearch1")
        Dim Bookmark = Sub(Index As Integer)
                           LB.SelectedIndex = Index
                           ' OnPopup is raised through reflection before the click so the menu
                           ' builds its first item for the selected row. That is how its text
                           ' becomes "Remove Bookmark" for a marked row.
                           LB.ContextMenu.GetType.GetMethod("OnPopup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(LB.ContextMenu, {EventArgs.Empty})
                           LB.ContextMenu.MenuItems(0).PerformClick()
                       End Sub
        Bookmark(1)
        ' Index 1 is "Cervical rotation stretch". Marked, it gets a leading "*" and moves to the
        ' top, and the mark is stored in row 1/E's CommonName as "*Neck turn".
        Assert.Equal({"*Cervical rotation stretch", "Cervical retraction isometric"}, Items(P))
        Assert.Equal("*Neck turn", Query("select CommonName from Exercise where Exercise_Counter = 1 and Exercise_Code = 'E'").Rows(0)(0))
        ' After the move, index 0 is the marked row, so the menu now offers to remove the mark;
        ' clicking it restores the order and the stored name.
        Bookmark(0)
        Assert.Equal("Remove Bookmark", LB.ContextMenu.MenuItems(0).Text)
        Assert.Equal({"Cervical retraction isometric", "Cervical rotation stretch"}, Items(P))
        Assert.Equal("Neck turn", Query("select CommonName from Exercise where Exercise_Counter = 1 and Exercise_Code = 'E'").Rows(0)(0))
    End Sub

    <Fact>
    Public Sub PictureButtonShowsTheColourPhotosOfTheExercise()
        Dim P = OpenTab("Body Area", Cervical:=True)
        Dim Shown As New List(Of String)
        ' The handler records the dialog's title and how many visible viewers hold an image, then
        ' closes the dialog. The count goes into the string list as "2".
        Answer(Sub() Ctl(Of Button)(P, "PBIM0").PerformClick(), Sub(F As Form)
                                                                   Shown.Add(F.Text)
                                                                   Shown.Add(AllControls(F).OfType(Of Leadtools.WinForms.RasterImageViewer).Count(Function(V) V.Visible And V.Image IsNot Nothing))
                                                                   F.Close()
                                                               End Sub)
        Assert.Equal({"Color Pictures for Cervical retraction isometric", "2"}, Shown)
        ' In picture mode the button sits on the picture.
        Ctl(Of RadioButton)(P, "Picture").Checked = True
        ' PBIM0 belongs to the list view; in picture mode the dialog opens from B0 instead, and
        ' Close shuts it.
        Answer(Sub() Ctl(Of Button)(P, "B0").PerformClick(), Close)
    End Sub

    Private Function TabNames() As String()
        ' Captions are kept exactly, trailing spaces included, so comparisons must match them.
        Return FBase.TBMain2.Tabs.Cast(Of UltraTab).Select(Function(T) T.Text).ToArray
    End Function

    <Fact>
    Public Sub ShowTabsHidesAndOrdersTheSearchTabs()
        OpenTab("Body Area")
        Answer(Sub() FBase.ABShowTabs.PerformClick(), Sub(F As Form)
                                                          Dim LB = Ctl(Of CheckedListBox)(F, "LBTabs")
                                                          ' Unticking Library hides that tab; the Tabs row
                                                          ' with TabId -19 then holds a false VisibleFlag.
                                                          LB.SetItemChecked(LB.Items.IndexOf("Library"), False)
                                                          LB.SelectedItem = "Favorites"
                                                          Ctl(Of Button)(F, "PBUp").PerformClick()
                                                          LB.SelectedItem = "Body Area"
                                                          Ctl(Of Button)(F, "PBUp").PerformClick()
                                                          ' The selection goes with the tab, so Find moves down twice.
                                                          LB.SelectedItem = "Find"
                                                          Ctl(Of Button)(F, "PBDown").PerformClick()
                                                          Ctl(Of Button)(F, "PBDown").PerformClick()
                                                          Ctl(Of Button)(F, "PBOk").PerformClick()
                                                      End Sub)
        Assert.Equal({"Body Area", "Protocols", "Ed. Topics", "Find", "Favorites", "Client History ", "More Exercises from ElteTo   ", "Client Reimbursement   ",
                      "More Exercises from Fitsysco   ", "Learn How to Use Exercise Pro V6       "}, TabNames())
        Assert.False(CBool(Query("select VisibleFlag from Tabs where TabId = -19").Rows(0)(0)))
    End Sub

    <Fact>
    Public Sub NewCustomTabIsMadeWithTheWizardAndMaintained()
        Dim P = OpenTab("Body Area")
        Dim First As Form = Nothing
        ' Each handler gets the next form to open. Click posts the wizard's button press so the
        ' duplicate-name message reaches the second handler. That handler answers it and renames
        ' the tab on the still-open first step.
        Dim Texts = Answer(Sub() FBase.ABNewTab.PerformClick(),
               Sub(F As Form)
                   First = F
                   Ctl(Of TextBox)(F, "EnTabName").Text = "Body Area"
                   Click(F, "PBNext")
               End Sub,
               Sub(M As Form)
                   Press("OK")(M)
                   Ctl(Of TextBox)(First, "EnTabName").Text = "Neck Work"
                   Click(First, "PBNext")
               End Sub,
               Sub(F As Form) Click(F, "PBNext"),
               Sub(F As Form)
                   Ctl(Of CheckBox)(F, "Cervical").Checked = True
                   Ctl(Of CheckBox)(F, "Stretching").Checked = True
                   Click(F, "PBNext")
               End Sub,
               Sub(F As Form)
                   Ctl(Of CheckBox)(F, "Stretching").Checked = True
                   Ctl(Of CheckedListBox)(F, "LBCustom").SetItemChecked(0, True)
                   Ctl(Of Button)(F, "PBDone").PerformClick()
               End Sub)
        ' Only the duplicate-name warning is a message box, so it is the one text returned.
        Assert.Equal({"Tab Name already exists. Please choose a new name."}, Texts)
        Assert.Contains("Neck Work", TabNames())
        ' The new tab gets id 1000; its two ticked criteria are stored as CriteriaId 2 and 3.
        Assert.Equal({2, 3}, Query("select CriteriaId from TabCriteria where TabId = 1000 order by 1").Rows.Cast(Of DataRow).Select(Function(R) CInt(R(0))))
        ' The new tab offers its own criteria and finds only the exercises of its filter (stretches of the "Home program").
        P = SelectTab("Neck Work")
        Assert.False(AllControls(P).Any(Function(C) C.Text = "Face"))
        Ctl(Of RadioButton)(P, "List").Checked = True
        Ctl(Of CheckBox)(P, "Cervical").Checked = True
        ' PBSearch1000 is the new tab's search button, following the tab id.
        Ctl(Of Button)(P, "PBSearch1000").PerformClick()
        Assert.Equal({"Cervical rotation stretch"}, Items(P))
        ' Maintain: the criteria step changes the criteria; Delete removes the tab.
        Dim Maintain As Form = Nothing, Criteria As Integer
        Texts = Answer(Sub() FBase.ABMaintainCustomTabs.PerformClick(),
               Sub(F As Form)
                   Maintain = F
                   Click(F, "PBCriteria")
               End Sub,
               Sub(C As Form)
                   Ctl(Of CheckBox)(C, "Face").Checked = True
                   Ctl(Of Button)(C, "PBOK").PerformClick()
                   ' Ticking Face raises the tab's criteria rows from 2 to 3; the count is read
                   ' before Delete is pressed.
                   Criteria = Query("select count(*) from TabCriteria where TabId = 1000").Rows(0)(0)
                   Click(Maintain, "PBDelete")
               End Sub,
               Sub(M As Form)
                   ' Yes confirms the delete, and Done closes maintenance; the tab and its
                   ' TabCriteria rows are then gone.
                   Press("Yes")(M)
                   Click(Maintain, "PBDone")
               End Sub)
        Assert.Equal({"Are you sure you want to delete the tab Neck Work?"}, Texts)
        Assert.Equal(3, Criteria)
        Assert.DoesNotContain("Neck Work", TabNames())
        Assert.Equal(0, Query("select count(*) from TabCriteria where TabId = 1000").Rows(0)(0))
    End Sub

    ' Clicks a dialog's button once the reply has returned, so that the dialog it opens gets the next reply.
    Private Sub Click(ByVal F As Form, ByVal Name As String)
        ' BeginInvoke posts the press to F's message loop, so the current handler returns first.
        F.BeginInvoke(New Action(Sub() Ctl(Of Button)(F, Name).PerformClick()))
    End Sub

    <Fact>
    Public Sub TheTheraBandEditionSwitchesBetweenTheTabCollections()
        ' A copy of this edition has the Theraband setting from its earlier starts.
        OpenProgram("Theraband=True")
        ' The serial number is set before ShowLogin so the login sees it.
        Security.SerialNumber = "50A03"
        FStart.ShowLogin()
        Pump()
        Assert.True(FBase.ABTherabandTabs.Visible And FBase.ABTherabandTabs.Checked)
        Assert.Contains("Thera-Band®", TabNames())
        ' Each edition item shows a demonstration message. OK answers it, and only its first text
        ' is returned.
        Dim Demo = Function(Item As MenuItem) Answer(Sub() Item.PerformClick(), Press("OK"))(0)
        ' Even with the demonstration message, the tab collection still switches: the Active Care
        ' tabs appear and the Thera-Band tab stays.
        Assert.StartsWith("This is a demonstration copy of Exercise Pro - Active Care", Demo(FBase.ABActiveCareTabs))
        Assert.Contains("Spine", TabNames())
        Assert.DoesNotContain("Wellness", TabNames())
        Assert.Contains("Thera-Band®", TabNames())
        Demo(FBase.ABExpertTabs)
        Assert.Contains("Wellness", TabNames())
        Assert.DoesNotContain("Spine", TabNames())
        Demo(FBase.ABExerciseProTabs)
        Assert.DoesNotContain("Wellness", TabNames())
        Assert.Contains("Body Area", TabNames())
        FBase.ABTherabandTabs.PerformClick()
        Assert.True(FBase.ABTherabandTabs.Checked And Not FBase.ABExerciseProTabs.Checked)
        ' Returning to the Thera-Band collection unticks the other edition and selects the first
        ' tab.
        Assert.Equal(0, FBase.TBMain2.SelectedTab.Index)
    End Sub

    <Fact>
    Public Sub MasterTabMaintenanceListsEveryTabAndHidesOne()
        OpenTab("Body Area", "Master=True")
        ' The Master setting makes the tab maintenance item visible.
        Assert.True(FBase.ABMaintainTabs.Visible)
        Dim Listed As String() = Nothing
        Answer(Sub() FBase.ABMaintainTabs.PerformClick(), Sub(F As Form)
                                                              Dim LB = Ctl(Of CheckedListBox)(F, "LBTabs")
                                                              Listed = LB.Items.Cast(Of String).ToArray
                                                              LB.SetItemChecked(LB.Items.IndexOf("Favorites"), False)
                                                              Ctl(Of Button)(F, "PBDone").PerformClick()
                                                          End Sub)
        ' Maintenance lists tabs of every collection, so "Wellness" appears though the current one
        ' lacks it.
        Assert.Contains("Wellness", Listed)
        Assert.DoesNotContain("Favorites", TabNames())
    End Sub
End Class
