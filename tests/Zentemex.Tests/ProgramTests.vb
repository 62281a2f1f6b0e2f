Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid

''' <summary>Building a client's program in the main window: the program list, favourites, last program, numbers, print options, other programs.</summary>
Public Class ProgramTests
    ' Opens the main window in list mode on the tab named TabName and, when Criterion is given, searches it; returns the tab's page.
    Private Function Start(ByVal TabName As String, Optional ByVal Criterion As String = "", Optional ByVal Open As Boolean = True) As Control
        ' Only the first Start in a test opens the program and logs in; later calls pass Open
        ' False so the same main window, with the program built so far, just switches tab.
        If Open Then
            OpenProgram()
            ' FBase is read only after ShowLogin and Pump have run, so this order has to stay.
            FStart.ShowLogin()
            Pump()
            FBase.CBTabs.Checked = True
        End If
        ' Tab text must match exactly and case-sensitively; First throws InvalidOperationException
        ' when no tab has that text.
        Dim T = FBase.TBMain.Tabs.Cast(Of Infragistics.Win.UltraWinTabControl.UltraTab).First(Function(X) X.Text = TabName)
        FBase.TBMain.SelectedTab = T
        Pump()
        ' FirstOrDefault lets tabs with no radio button captioned List keep their own view instead
        ' of failing.
        Dim List = AllControls(T.TabPage).OfType(Of RadioButton).FirstOrDefault(Function(X) X.Text = "List")
        If List IsNot Nothing Then List.Checked = True
        If Criterion <> "" Then
            ' The criterion must be the exact text of a check editor on the page, otherwise First
            ' throws; a tab with no button described as Search gets the tick but no search.
            AllControls(T.TabPage).OfType(Of UltraCheckEditor).First(Function(X) X.Text = Criterion).Checked = True
            Dim Search = AllControls(T.TabPage).OfType(Of Button).FirstOrDefault(Function(X) X.AccessibleDescription = "Search")
            If Search IsNot Nothing Then Search.PerformClick()
        End If
        ' Callers walk the returned page with AllControls to find its list, tree or buttons.
        Return T.TabPage
    End Function

    ' Raises a control's event as the user's mouse or keyboard would (OnDoubleClick, OnKeyDown, OnDragDrop...).
    Private Sub Raise(ByVal C As Control, ByVal Name As String, Optional ByVal E As EventArgs = Nothing)
        ' NonPublic with Instance finds the protected On... members that Control subclasses
        ' inherit; an unknown name makes GetMethod return Nothing and Invoke fail, and E must be
        ' the type that handler takes, such as KeyEventArgs for OnKeyDown.
        C.GetType.GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(C, {If(E, EventArgs.Empty)})
    End Sub

    ''' <summary>
    ''' The program list's row texts as a fresh array; every item must be a String or the cast
    ''' throws.
    ''' </summary>
    Private Function Program() As String()
        Return FBase.LBSelect.Items.Cast(Of String).ToArray
    End Function

    <Fact>
    Public Sub ExercisesGoIntoTheProgramAndAreArranged()
        ' A Cervical search on Body Area lists exactly two exercises, and this order fixes which
        ' row each later SelectedIndex means.
        Dim LB = AllControls(Start("Body Area", "Cervical")).OfType(Of ListBox).First
        Assert.Equal({"Cervical retraction isometric", "Cervical rotation stretch"}, LB.Items.Cast(Of String))
        ' Double-click adds row 1, Enter adds row 0, and the dropped text "1" adds a third row;
        ' the expected list shows the program keeps the order of adding.
        LB.SelectedIndex = 1
        Raise(LB, "OnDoubleClick")
        LB.SelectedIndex = 0
        Raise(LB, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Raise(FBase.LBSelect, "OnDragDrop", New DragEventArgs(New DataObject(DataFormats.Text, "1"), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        Assert.Equal({"Cervical rotation stretch", "Cervical retraction isometric", "Cervical rotation stretch"}, Program)
        ' Moving row 1 up swaps the first two rows, and the counter check shows the exercise data
        ' moved with the text, not just the caption.
        FBase.LBSelect.SelectedIndex = 1
        FBase.PBUp.PerformClick()
        Assert.Equal({"Cervical retraction isometric", "Cervical rotation stretch", "Cervical rotation stretch"}, Program)
        Assert.Equal(2, FBase.Exercises.GetExercise(0).Exercise_Counter)
        ' The selection follows the moved row, so Down can be pressed straight away and carries
        ' counter 2 back to index 1.
        Assert.Equal(0, FBase.LBSelect.SelectedIndex)
        FBase.PBDown.PerformClick()
        Assert.Equal(1, FBase.LBSelect.SelectedIndex)
        Assert.Equal(2, FBase.Exercises.GetExercise(1).Exercise_Counter)
        ' Deleting row 0 removes the first rotation stretch and leaves retraction then rotation.
        FBase.LBSelect.SelectedIndex = 0
        FBase.PBDelete.PerformClick()
        Assert.Equal({"Cervical retraction isometric", "Cervical rotation stretch"}, Program)
        FBase.LBSelect.SelectedIndex = 1
        ' OnPopup is called by reflection, with the same flags Raise uses, so the menu's popup
        ' code runs before its items are clicked, as when the user opens the menu.
        FBase.MMSelect.GetType.GetMethod("OnPopup", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(FBase.MMSelect, {EventArgs.Empty})
        ' Cool-down marks the selected row with the prefix shown, and GetProgram(1) holds "C" for
        ' that row.
        FBase.ABCoolDown.PerformClick()
        Assert.Equal({"Cervical retraction isometric", "Cool Down - Cervical rotation stretch"}, Program)
        Assert.Equal("C", FBase.Exercises.GetProgram(1))
        ' Warm-up on the same row replaces the cool-down mark and moves the row to the top.
        FBase.ABWarmup.PerformClick()
        Assert.Equal({"Warm Up - Cervical rotation stretch", "Cervical retraction isometric"}, Program)
        ' A row stays in its group: an added exercise goes above the cool-down, Up and Down do not
        ' carry a row into another group, and Remove takes the row shown.
        FBase.LBSelect.SelectedIndex = 1
        ' LB is still on row 0 from the earlier Enter, so the double-click adds retraction
        ' isometric, which lands above the new cool-down row.
        FBase.ABCoolDown.PerformClick()
        Raise(LB, "OnDoubleClick")
        Dim Groups = {"Warm Up - Cervical rotation stretch", "Cervical retraction isometric", "Cool Down - Cervical retraction isometric"}
        Assert.Equal(Groups, Program)
        ' Down on the only warm-up row leaves it at index 0, and Up on the cool-down row changes
        ' nothing.
        FBase.LBSelect.SelectedIndex = 0
        FBase.PBDown.PerformClick()
        Assert.Equal(0, FBase.LBSelect.SelectedIndex)
        FBase.LBSelect.SelectedIndex = 2
        FBase.PBUp.PerformClick()
        Assert.Equal(Groups, Program)
        ' Once the warm-up row is removed, the plain exercise now at index 0 reports program "M".
        FBase.LBSelect.SelectedIndex = 0
        FBase.PBDelete.PerformClick()
        Assert.Equal({"Cervical retraction isometric", "Cool Down - Cervical retraction isometric"}, Program)
        Assert.Equal("M", FBase.Exercises.GetProgram(0))
        ' A program holds at most 75 exercises, whichever tab they come from.
        FBase.AddExercises(String.Join(",", Enumerable.Repeat("E1", 73)))
        Dim Full = "Unable to add more than 75 exercises to an exercise program."
        ' The Library tab and the Find tab's typed search both use the same limit; each
        ' double-click must give only the one message.
        LB = AllControls(Start("Library", "Cervical", False)).OfType(Of ListBox).First
        LB.SelectedIndex = 0
        Assert.Equal({Full}, Answer(Sub() Raise(LB, "OnDoubleClick"), Press("OK")))
        Dim P = Start("Find", Open:=False)
        AllControls(P).OfType(Of TextBox).First.Text = "cervical"
        AllControls(P).OfType(Of Button).First(Function(X) X.AccessibleDescription = "Search").PerformClick()
        Dim FL = AllControls(P).OfType(Of ListBox).First
        FL.SelectedIndex = 0
        Assert.Equal({Full}, Answer(Sub() Raise(FL, "OnDoubleClick"), Press("OK")))
        ' Both refused adds left the count at 75.
        Assert.Equal(75, Program.Length)
        ' Each test disposes the main window at its end.
        FBase.Dispose()
    End Sub

    <Fact>
    Public Sub ProtocolsAndTopicsGoIntoTheProgramAndTopicsStayLast()
        ' The first protocol node adds two exercises and the topic Good sitting posture in one
        ' double-click.
        Dim TR = AllControls(Start("Protocols", "Cervical")).OfType(Of TreeView).First
        TR.SelectedNode = TR.Nodes(0)
        Raise(TR, "OnDoubleClick")
        Assert.Equal({"Cervical rotation stretch", "Cervical retraction isometric", "Good sitting posture"}, Program)
        ' An education topic added by Enter goes to the end, and IsTopic(3) confirms the fourth
        ' row is a topic.
        Dim LB = AllControls(Start("Ed. Topics", "Exercise", False)).OfType(Of ListBox).First
        LB.SelectedIndex = 0
        Raise(LB, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal("Good sitting posture", Program.Last)
        Assert.True(FBase.Exercises.IsTopic(3))
        ' Row 2 is the first topic, so Up on it is refused; row 1 is the last exercise, so Down on
        ' it would cross into the topics.
        FBase.LBSelect.SelectedIndex = 2
        Assert.Equal({"Education Topics may not be moved."}, Answer(Sub() FBase.PBUp.PerformClick(), Press("OK")))
        FBase.LBSelect.SelectedIndex = 1
        Assert.Equal({"Exercises may not be moved below Education Topics."}, Answer(Sub() FBase.PBDown.PerformClick(), Press("OK")))
        ' An exercise added after the topics is shown above them, where the program holds it.
        LB = AllControls(Start("Body Area", "Cervical", False)).OfType(Of ListBox).First
        ' The new exercise is inserted at index 2, ahead of both topics, and index 3 still holds a
        ' topic.
        LB.SelectedIndex = 0
        Raise(LB, "OnDoubleClick")
        Assert.Equal({"Cervical rotation stretch", "Cervical retraction isometric", "Cervical retraction isometric", "Good sitting posture", "Good sitting posture"}, Program)
        Assert.True(FBase.Exercises.IsTopic(3))
        FBase.Dispose()
    End Sub

    <Fact>
    Public Sub FavouritesAreAddedShownAndRemoved()
        ' Double-click adds library row 0 (retraction isometric) to the program, and the program
        ' row's favourites menu saves it.
        Dim LB = AllControls(Start("Body Area", "Cervical")).OfType(Of ListBox).First
        Raise(LB, "OnDoubleClick")
        FBase.LBSelect.SelectedIndex = 0
        FBase.ABFavorites.MenuItems(0).PerformClick()
        ' The library's own context submenu saves row 1 (rotation stretch) as a second favourite.
        LB.SelectedIndex = 1
        LB.ContextMenu.MenuItems(1).MenuItems(1).PerformClick()
        ' The two menu paths store different practitioner codes: -1 with counter 2, and 2 with
        ' counter 1; ordering by the first column fixes the expected order.
        Assert.Equal("-1 2 E|2 1 E", String.Join("|", Query("select Practitioner_Code, Exercise_Counter, Exercise_Code from Favorites order by 1").Rows.Cast(Of DataRow).Select(Function(R) String.Join(" ", R.ItemArray))))
        Dim P = Start("Favorites", "", False)
        Dim Button = Function(D As String) AllControls(P).OfType(Of Button).First(Function(X) X.AccessibleDescription = D)
        Dim Fav = AllControls(P).OfType(Of ListBox).First
        Button("Search").PerformClick()
        Assert.Equal({"Cervical retraction isometric", "Cervical rotation stretch"}, Fav.Items.Cast(Of String))
        ' Choosing index 1 instead of All Users limits the list to the practitioner-2 favourite,
        ' rotation stretch.
        AllControls(P).OfType(Of ComboBox).First(Function(X) X.Text = "All Users").SelectedIndex = 1
        P.Controls.OfType(Of Button).First(Function(X) X.Width = 162).PerformClick() ' "Click here to search for favorites" (a picture, no name)
        Button("Search").PerformClick()
        Assert.Equal({"Cervical rotation stretch"}, Fav.Items.Cast(Of String))
        Fav.SelectedIndex = 0
        ' Removing the only favourite shown leaves the filtered list empty, which is what the
        ' message reports; the -1 row stays in the table.
        Assert.Equal({"No exercises with this search criteria found."}, Answer(Sub() Button("Remove").PerformClick(), Press("OK")))
        Assert.Equal(0, Fav.Items.Count)
        Assert.Equal(1, Query("select * from Favorites").Rows.Count)
        ' In the protocol view a double press on the picture with no protocol chosen adds nothing.
        AllControls(P).OfType(Of ComboBox).First(Function(X) X.Items.Contains("Protocols")).SelectedIndex = 1
        Dim Picture = AllControls(P).OfType(Of Leadtools.WinForms.RasterImageViewer).First(Function(X) CStr(X.Tag) = "ImView")
        Raise(Picture, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        ' Still the one exercise added by the double-click at the start.
        Assert.Equal(1, FBase.Exercises.GetCount)
        FBase.Dispose()
    End Sub

    <Fact>
    Public Sub TheLastProgramSavedIsRecalledAfterClearing()
        Dim LB = AllControls(Start("Body Area", "Cervical")).OfType(Of ListBox).First
        ' Before any program has been saved, Last Program only shows this message and changes
        ' nothing.
        Assert.Equal({"No previous program in memory.  Unable to restore the exercise program."}, Answer(Sub() FBase.ABLastProgram.PerformClick(), Press("OK")))
        Raise(LB, "OnDoubleClick")
        Dim Texts As List(Of String) = Nothing
        ' Texts is filled inside the print dialog's handler and checked after it closes.
        Answer(Sub() FBase.PBPrint.PerformClick(), Sub(F As Form)
                                                      Dim P As FmPrint = F
                                                      P.CmClient.Text = "Jane Client"
                                                      P.CmPractitioner.Text = "Pat Therapist"
                                                      Texts = Answer(Sub() P.PBSave.PerformClick(), Press("OK"))
                                                      P.Close()
                                                  End Sub)
        Assert.Equal({"Exercise Program Saved"}, Texts)
        ' Only the newest History row is read; its one detail row must hold counter 2, and the
        ' whole client text is stored as Last_Name.
        Dim Saved = Query("select d.Exercise_Counter, h.Last_Name from History_Detail d, History h where d.History_Key = h.History_Key and h.History_Key = (select max(History_Key) from History)")
        Assert.Equal("2 Jane Client", String.Join("|", Saved.Rows.Cast(Of DataRow).Select(Function(R) String.Join(" ", R.ItemArray))))
        ' Clear empties the list, and Last Program then restores the saved exercise both in the
        ' list and in the exercise count.
        FBase.ABClear.PerformClick()
        Assert.Empty(Program)
        FBase.ABLastProgram.PerformClick()
        Assert.Equal({"Cervical retraction isometric"}, Program)
        Assert.Equal(1, FBase.Exercises.GetCount)
        FBase.Dispose()
    End Sub

    <Fact>
    Public Sub ExerciseNumbersMakeAProgramFast()
        ' No criterion is given, because the numbers dialog works without the library list.
        Start("Body Area")
        ' Starting at -1 makes a print screen that never opened fail the row check.
        Dim Rows As Integer = -1
        Dim Texts As New List(Of String)
        Answer(Sub() FBase.ABPrintNumbers.PerformClick(), Sub(F As Form)
                                                             Dim N As FmNumbers = F
                                                             ' Each bad entry gives one message: empty, a
                                                             ' non-number and an unknown number; the expected
                                                             ' texts keep the space that followed the comma.
                                                             For Each Bad In {"", "3, x", "3, 99"}
                                                                 N.EnNumbers.Text = Bad
                                                                 Texts.AddRange(Answer(Sub() N.PBPrint.PerformClick(), Press("OK")))
                                                             Next
                                                             ' Numbers 3 and 1 open the print screen with exactly
                                                             ' two grid rows.
                                                             N.EnNumbers.Text = "3, 1"
                                                             Answer(Sub() N.PBPrint.PerformClick(), Sub(P As Form)
                                                                                                        Rows = CType(P, FmPrint).Grid1.Rows.Count
                                                                                                        P.Close()
                                                                                                    End Sub)
                                                             ' Thumbnails opens a report window rather than the
                                                             ' print screen.
                                                             Answer(Sub() N.PBThumbnails.PerformClick(), Sub(R As Form)
                                                                                                             Assert.IsType(Of FmReport)(R)
                                                                                                             R.Close()
                                                                                                         End Sub)
                                                             N.Close()
                                                         End Sub)
        Assert.Equal({"Valid exercise numbers must be entered.", " x is not a valid number.", "Exercise Number  99 not found."}, Texts)
        Assert.Equal(2, Rows)
        FBase.Dispose()
    End Sub

    ' The text of the PDFs the printer has written since Before, once all of Expected is there (other tests' prints may come between), or after 30 s.
    Private Function PrintedSince(ByVal Before As DateTime, ByVal ParamArray Expected() As String) As String
        ' Polls up to 60 times at 500 ms and rereads every matching PDF each time; if not all of
        ' Expected ever appear, it returns the last text so the caller's assertions report the
        ' miss.
        Dim Text As String = ""
        For I As Integer = 1 To 60
            Threading.Thread.Sleep(500)
            ' pdftotext with "-" writes a PDF's text to standard output; only files in
            ' Personal\PDF written at or after Before are read.
            Text = String.Join(vbLf, Directory.GetFiles(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF"), "*.pdf").Where(Function(X) File.GetLastWriteTime(X) >= Before).Select(
                Function(X) Process.Start(New ProcessStartInfo("pdftotext", """" & X & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True}).StandardOutput.ReadToEnd))
            If Expected.All(Function(X) Text.Contains(X)) Then Exit For
        Next
        Return Text
    End Function

    <Fact>
    Public Sub ExerciseNumbersPrintAWorksheetAndAQuickHandout()
        Start("Body Area")
        ' Before is set a second early so a PDF written in the same second still passes the >=
        ' filter.
        Dim Before As DateTime = Now.AddSeconds(-1)
        ' Accept clicks whatever the dialog has as AcceptButton; the cast fails if that is not a
        ' Button.
        Dim Accept As Action(Of Form) = Sub(D As Form) CType(D.AcceptButton, Button).PerformClick()
        Answer(Sub() FBase.ABPrintNumbers.PerformClick(), Sub(F As Form)
                                                             Dim N As FmNumbers = F
                                                             ' The worksheet is printed with no numbers typed,
                                                             ' then the quick handout for exercise 3.
                                                             Answer(Sub() N.PBWorksheet.PerformClick(), Accept)
                                                             N.EnNumbers.Text = "3"
                                                             Answer(Sub() N.PBQuickPrint.PerformClick(), Accept)
                                                         End Sub)
        ' Waits until both printouts' texts are present, since they are separate PDFs.
        Dim Text As String = PrintedSince(Before, "Exercise Worksheet", "Place your fist")
        Assert.Contains("Exercise Worksheet", Text)
        Assert.Contains("Place your fist under your chin", Text)
        FBase.Dispose()
    End Sub

    ' Opens the print screen on a program of exercises 1 and 2 (the workout tab's rows), lets Use work on it, then closes it.
    Private Sub OnPrintScreen(ByVal Use As Action(Of FmPrint))
        ' Tests built on this helper leave disposing the main window to it.
        OpenProgram()
        FStart.ShowLogin()
        Pump()
        FBase.AddExercises("E1,E2")
        Answer(Sub() FBase.PBPrint.PerformClick(), Sub(F As Form)
                                                      Dim P As FmPrint = F
                                                      ' Tabs(1) holds both exercises and Tabs(0), the
                                                      ' warm-up, is empty; ActiveRow is the second
                                                      ' exercise, the one the buttons act on.
                                                      P.TBProgram.SelectedTab = P.TBProgram.Tabs(1)
                                                      P.Grid1.ActiveRow = P.Grid1.Rows(1)
                                                      Use(P)
                                                      ' Use may already have closed the form, so Close
                                                      ' runs only when it has not.
                                                      If Not P.IsDisposed Then P.Close()
                                                  End Sub)
        FBase.Dispose()
    End Sub

    <Fact>
    Public Sub PyramidsReplaceAndLockSetsAndReps()
        OnPrintScreen(Sub(P)
                          Answer(Sub() P.PBPyramids.PerformClick(), Sub(F As Form)
                                                                        Dim Y As FmPyramids = F
                                                                        ' Three sets at weight 20 give the active exercise
                                                                        ' three pyramid entries.
                                                                        Y.EnSets.Text = "3"
                                                                        Y.EnWeight.Text = "20"
                                                                        Y.PBCalc.PerformClick()
                                                                        Y.PBOk.PerformClick()
                                                                    End Sub)
                          ' The pyramid row shows "PYR" for reps and locks sets, while row 0 stays
                          ' editable.
                          Dim Row = P.Grid1.Rows(1)
                          Assert.Equal(3, P.Exercises.GetExercise(1).Pyramids.Count)
                          Assert.Equal("PYR", Row.Cells("GRReps").Text)
                          Assert.Equal(Activation.NoEdit, Row.Cells("GRSets").Activation)
                          Assert.Equal(Activation.AllowEdit, P.Grid1.Rows(0).Cells("GRSets").Activation)
                          ' Removing pyramids gives back sets "2" and unlocks reps; a second
                          ' removal finds none and shows the message.
                          P.PBRemovePyramids.PerformClick()
                          Assert.False(P.Exercises.GetExercise(1).HasPyramids)
                          Assert.Equal("2", Row.Cells("GRSets").Text)
                          Assert.Equal(Activation.AllowEdit, Row.Cells("GRReps").Activation)
                          Assert.Equal({"You must select and Exercise with Pyramids to remove them."}, Answer(Sub() P.PBRemovePyramids.PerformClick(), Press("OK")))
                          ' The empty warm-up tab has no exercise to give pyramids.
                          P.TBProgram.SelectedTab = P.TBProgram.Tabs(0)
                          ' On the empty warm-up tab no row is active, so Pyramids refuses.
                          Assert.Equal({"No Exercise Selected"}, Answer(Sub() P.PBPyramids.PerformClick(), Press("OK")))
                      End Sub)
    End Sub

    <Fact>
    Public Sub AquaticWaterLinesFollowTheScrollBars()
        OnPrintScreen(Sub(P)
                          Answer(Sub() P.PBAquatic.PerformClick(), Sub(F As Form)
                                                                       Dim A As FmAquatics = F
                                                                       ' IM3 is hidden because the program has only two
                                                                       ' exercises.
                                                                       Assert.False(A.IM3.Visible)
                                                                       ' ScrollEventArgs(type, old, new) moves the first
                                                                       ' bar from 50 to 30; the line's top is proportional,
                                                                       ' e.g. a 200-high picture with Maximum 100 puts it
                                                                       ' 60 below IM1.Top.
                                                                       Raise(A.VS1, "OnScroll", New ScrollEventArgs(ScrollEventType.ThumbPosition, 50, 30))
                                                                       Dim Ln = A.Controls("LN1")
                                                                       Assert.Equal(A.IM1.Top + A.IM1.Height * 30 \ A.VS1.Maximum, Ln.Top)
                                                                       ' Checking CB2 is "Do Not Add Line" for the second
                                                                       ' exercise, so its line is hidden and its AquaLine
                                                                       ' becomes -1.
                                                                       A.CB2.Checked = True
                                                                       Assert.False(A.Controls("LN2").Visible)
                                                                       A.PBNext.PerformClick()
                                                                   End Sub)
                          Assert.Equal(30, P.Exercises.GetExercise(0).AquaLine)
                          Assert.Equal(-1, P.Exercises.GetExercise(1).AquaLine)
                          ' The pictures the reports print and export: the line across at 30 % of the height, none for "Do Not Add Line".
                          Dim BlueRows = Function(I As Bitmap) Enumerable.Range(0, I.Height).Where(Function(Y) {0, I.Width \ 2, I.Width - 1}.All(Function(X) I.GetPixel(X, Y).ToArgb = Color.Blue.ToArgb)).ToArray
                          For Each Image As Bitmap In {P.Exercises.GetExercise(0).GetImage, P.Exercises.GetExercise(0).GetExportImage}
                              ' The first blue row sits at 30 % of the height and the line is 2 to
                              ' Height\50 rows thick; e.g. a 500-high picture has it from row 150,
                              ' 2 to 10 rows deep.
                              Assert.Equal(Image.Height * 30 \ 100, BlueRows(Image).First)
                              Assert.InRange(BlueRows(Image).Length, 2, Image.Height \ 50)
                          Next
                          Assert.Empty(BlueRows(P.Exercises.GetExercise(1).GetImage))
                          Assert.Empty(BlueRows(P.Exercises.GetExercise(1).GetExportImage))
                      End Sub)
    End Sub

    <Fact>
    Public Sub CommentsComeFromStockTextHeartRateAndTime()
        OnPrintScreen(Sub(P)
                          Answer(Sub() P.PBStock.PerformClick(), Sub(F As Form)
                                                                     Dim L As FmStockList = F
                                                                     ' The stock entry is added, then selected as row 0,
                                                                     ' so its text opens the comment.
                                                                     Answer(Sub() L.PBAdd.PerformClick(), Sub(G As Form)
                                                                                                              Dim A As FmStockAdd = G
                                                                                                              A.EnDescription.Text = "Ice"
                                                                                                              A.EnComment.Text = "Ice for 10 minutes after exercising."
                                                                                                              A.PBOk.PerformClick()
                                                                                                          End Sub)
                                                                     L.LBList.SelectedIndex = 0
                                                                     L.PBSelect.PerformClick()
                                                                 End Sub)
                          Answer(Sub() P.PBTargetHeartRate.PerformClick(), Sub(F As Form)
                                                                               Dim H As FmTargetHeart = F
                                                                               ' Age 40 gives 126, the same figure the BPM grid
                                                                               ' test expects for that age.
                                                                               H.EnAge.Text = "40"
                                                                               H.PBCalc.PerformClick()
                                                                               H.PBOk.PerformClick()
                                                                           End Sub)
                          P.PBTime.PerformClick()
                          ' Stock text, heart rate and time are joined by CRLF in the order their
                          ' buttons were pressed; \d+ allows any time, which depends on the
                          ' exercises.
                          Assert.Matches("^Ice for 10 minutes after exercising.\r\nWhile exercising maintain a heart rate of 126 beats per minute.\r\n" &
                                         "If the directions are followed exactly this program should take approximately \d+ minutes.$", P.EnComment.Text)
                      End Sub)
    End Sub

    <Fact>
    Public Sub TargetHeartRateTakesTheAgeOfTheClientChosenEvenWhenAnotherHasTheSameName()
        Dim Ages As New List(Of String)
        OnPrintScreen(Sub(P)
                          ' Both clients are named Smith; one extra day before the birthday makes
                          ' their ages exactly 30 and 60.
                          Exec("Insert into Client (ClientId, Name, DOB) Values (?, ?, ?)", 1, "Smith", Today.AddYears(-30).AddDays(-1))
                          Exec("Insert into Client (ClientId, Name, DOB) Values (?, ?, ?)", 2, "Smith", Today.AddYears(-60).AddDays(-1))
                          ' ClientId is set before the name, so only the id can tell the two
                          ' Smiths apart.
                          P.ClientId = 2
                          P.CmClient.Text = "Smith"
                          Answer(Sub() P.PBTargetHeartRate.PerformClick(), Sub(F As Form)
                                                                               Dim H As FmTargetHeart = F
                                                                               Ages.Add(H.EnAge.Text)
                                                                               H.PBCancel.PerformClick()
                                                                           End Sub)
                      End Sub)
        ' Checked after the print screen closes, so an empty list means the heart-rate dialog
        ' never opened.
        Assert.Equal({"60"}, Ages)
    End Sub

    <Fact>
    Public Sub LeftAndRightSidesSetThePrintDirection()
        OnPrintScreen(Sub(P)
                          Answer(Sub() P.PBCustom.PerformClick(), Sub(F As Form)
                                                                      Dim C As FmLeftRightCustom = F
                                                                      ' One grid row per exercise; pressing OK with no
                                                                      ' change sets the direction to option 1.
                                                                      Assert.Equal(2, C.GR.Rows.Count)
                                                                      C.PBOk.PerformClick()
                                                                  End Sub)
                          Assert.Equal(1, P.RBDirection.CheckedIndex)
                          Answer(Sub() P.PBCustom.PerformClick(), Sub(F As Form)
                                                                      ' The user picks "Left" in the second row's orientation list.
                                                                      Dim G As DataGridView = CType(F, FmLeftRightCustom).GR
                                                                      ' The cell is set twice because activating the row
                                                                      ' put the first cell current; BeginEdit then exposes
                                                                      ' the ComboBox editing control.
                                                                      G.CurrentCell = G.Rows(1).Cells(1)
                                                                      G.CurrentCell = G.Rows(1).Cells(1) ' once more: activating the row put the first cell current
                                                                      G.BeginEdit(True)
                                                                      Dim Combo As ComboBox = G.EditingControl
                                                                      Combo.SelectedIndex = Combo.FindStringExact("Left")
                                                                      ' Closing the drop-down is raised by hand, as the
                                                                      ' user would close it, so the chosen side is taken
                                                                      ' before OK.
                                                                      Raise(Combo, "OnDropDownClosed")
                                                                      CType(F, FmLeftRightCustom).PBOk.PerformClick()
                                                                  End Sub)
                          ' Only the second exercise is Left; with mixed sides no single direction
                          ' fits, so none is checked (-1).
                          Assert.True(P.Exercises.GetExercise(1).Left)
                          Assert.False(P.Exercises.GetExercise(0).Left)
                          Assert.Equal(-1, P.RBDirection.CheckedIndex)
                      End Sub)
    End Sub

    <Fact>
    Public Sub AnotherProgramsExerciseCodesFillTheProgram()
        Start("Body Area")
        ' Spaces around codes are allowed and the unknown E99 is dropped without a message,
        ' leaving two exercises; the sender's handle is kept in TargethWnd.
        FStart.TakeMessage(New IntPtr(4242), "E3, E1,E99")
        Assert.Equal({"Resisted mandibular depression", "Cervical rotation stretch"}, Program)
        Assert.Equal(2, FBase.Exercises.GetCount)
        Assert.True(TargethWndFlag)
        Assert.Equal(New IntPtr(4242), TargethWnd)
        ' A second start hands "E1,E2" to this copy's main window as WM_COPYDATA (Module1.Main); Mono's
        ' XplatUI.SendMessage delivers the message to the window's WndProc by its handle.
        FBase.ABClear.PerformClick()
        ' cbData is the byte length of the five characters "E1,E2", e.g. 10 bytes when characters
        ' are 2 bytes.
        Dim CD As New PIC.CopyData With {.lpData = Runtime.InteropServices.Marshal.StringToHGlobalAuto("E1,E2"), .cbData = 5 * Runtime.InteropServices.Marshal.SystemDefaultCharSize}
        Dim LParam As IntPtr = Runtime.InteropServices.Marshal.AllocHGlobal(Runtime.InteropServices.Marshal.SizeOf(CD))
        ' False because the freshly allocated block has no old structure to free.
        Runtime.InteropServices.Marshal.StructureToPtr(CD, LParam, False)
        ' WParam 4343 stands for the sender, and the program must store it as the new TargethWnd.
        Dim M As Message = Message.Create(FBase.Handle, PIC.WM_COPYDATA, New IntPtr(4343), LParam)
        ' SendMessage is found by its single ByRef Message parameter and invoked with M in an
        ' argument array.
        GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethod("SendMessage", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static, Nothing, {GetType(Message).MakeByRefType}, Nothing).Invoke(Nothing, {M})
        Assert.Equal({"Cervical rotation stretch", "Cervical retraction isometric"}, Program)
        Assert.Equal(New IntPtr(4343), TargethWnd)
        FBase.Dispose()
    End Sub

    <Fact>
    Public Sub AnotherProgramsHL7NamesTheClientAndGetsItsMessageAfterPrinting()
        ' A new folder per run, named from a GUID, so only this test's PDF and message file are
        ' found there.
        Dim Dir As String = Path.Combine(Path.GetTempPath(), "zt" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Dir)
        ' Both the PDF and HL7 output folders point at the temporary folder.
        OpenProgram("SavePDFDirectory=" & Dir & vbLf & "SaveHL7Directory=" & Dir & vbLf)
        FStart.ShowLogin()
        Pump()
        ' An HL7 message names the client and practitioner but adds no exercises, so the program
        ' stays empty.
        FStart.TakeMessage(New IntPtr(4242), "HL7|P1|MRN7|Client|Jane|19800101|20261215|55|Therapist|Pat")
        Assert.Empty(Program)
        FBase.AddExercises("E2")
        Dim Names As String = ""
        Answer(Sub() FBase.PBPrint.PerformClick(), Sub(F As Form)
                                                      Dim P As FmPrint = F
                                                      Names = P.CmClient.Text & "/" & P.CmPractitioner.Text
                                                      P.PBPrint.PerformClick()
                                                  End Sub)
        ' The names arrive as first name then last name, e.g. "Client|Jane" becomes "Jane Client".
        Assert.Equal("Jane Client/Pat Therapist", Names)
        ' Single fails unless exactly one PDF was written, and its name ends in the client's name.
        Dim Pdf As String = Directory.GetFiles(Dir, "*.pdf").Single
        Assert.EndsWith("Jane Client.pdf", Pdf)
        ' Only the PID and OBX lines are checked: PID carries the record number, name and birth
        ' date, and OBX gives the PDF's full path.
        Assert.Equal({"PID|||MRN7||Client^Jane||19800101", "OBX|1|RP|||" & Dir & "\" & Path.GetFileName(Pdf) & "^^AP^PDF"}, File.ReadAllLines(Path.Combine(Dir, "NextGenMsg.txt")).Where(Function(L) L.StartsWith("PID") Or L.StartsWith("OBX")))
        ' After printing, the HL7 data and the sender flag are both cleared.
        Assert.Null(HL7)
        Assert.False(TargethWndFlag)
        FBase.Dispose()
    End Sub

    <Fact>
    Public Sub TheBPMGridAsksTheTargetHeartRateWhenItPrints()
        ' Before is taken before the print screen opens, so the BPM grid's PDF is newer than it.
        Dim Before As DateTime = Now.AddSeconds(-1)
        OnPrintScreen(Sub(P)
                          P.CmClient.Text = "Jane Client"
                          P.CmPractitioner.Text = "Pat Therapist"
                          ' Line drawing option 9 with the date grid off and the workout BPM grid
                          ' on makes Print ask for an age first.
                          P.RBLineDrawing.CheckedIndex = 9
                          P.CBDateGrid.Checked = False
                          P.CBWorkoutBPM.Checked = True
                          Answer(Sub() P.PBPrint.PerformClick(), Sub(F As Form)
                                                                     Dim B As FmGridBPM = F
                                                                     B.EnAge.Text = "40"
                                                                     B.PBOk.PerformClick()
                                                                 End Sub)
                      End Sub)
        ' Age 40 must print as 126 BPM, the same figure the comment test expects.
        Assert.Contains("Maintain 126 BPM.", PrintedSince(Before, "Maintain 126 BPM."))
    End Sub
End Class
