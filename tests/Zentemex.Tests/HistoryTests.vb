Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinEditors

''' <summary>Client history, protocols and education topics, driven from the main window.</summary>
Public Class HistoryTests
    ' Opens the main window with the search tab whose page has this name (if any) selected.
    Private Function Start(Optional ByVal Page As String = "", Optional ByVal Settings As String = "", Optional ByVal Open As Boolean = True) As Control
        ' With Open False the helper only selects a tab, for a test that has already called
        ' OpenProgram itself and logged in.
        If Open Then
            ' TNoMessage=True is written into the ini file by this helper, with the caller's
            ' settings on the following line.
            OpenProgram("TNoMessage=True" & vbLf & Settings)
            FStart.ShowLogin()
        End If
        Pump()
        ' No page name means the caller wants the main window only, and Nothing is returned.
        If Page = "" Then Return Nothing
        ' The tab is found by the name of its page, not its caption; First throws if none matches.
        Dim T = FBase.TBMain2.Tabs.Cast(Of Infragistics.Win.UltraWinTabControl.UltraTab).First(Function(X) X.TabPage.Name = Page)
        FBase.TBMain2.SelectedTab = T
        Pump()
        Return T.TabPage
    End Function

    ''' <summary>
    ''' Returns the first control of type T with this exact name anywhere under C; First throws when
    ''' none exists, so a renamed control fails the test at its lookup.
    ''' </summary>
    Private Function Find(Of T As Control)(ByVal C As Control, ByVal Name As String) As T
        Return AllControls(C).OfType(Of T).First(Function(X) X.Name = Name)
    End Function

    Private Function Roots(ByVal Tr As UltraTree) As String()
        ' Reads the first cell of each top-level node, so only the root rows are compared, not
        ' their children.
        Return Tr.Nodes.Cast(Of UltraTreeNode).Select(Function(N) N.Cells(0).Value.ToString).ToArray
    End Function

    ' The text of the PDFs cups-pdf writes after Before that hold Marker (other tests print too).
    Private Function Printed(ByVal Before As DateTime, ByVal Marker As String) As String
        ' PDFs are looked for in a PDF folder under the user's personal folder.
        Dim Dir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF")
        ' Sixty polls half a second apart give up after about thirty seconds.
        For I As Integer = 1 To 60
            Threading.Thread.Sleep(500)
            ' A file must be written no earlier than Before and be more than a second old, so a
            ' PDF still being written is left for a later poll.
            For Each F As String In Directory.GetFiles(Dir, "*.pdf").Where(Function(X) File.GetLastWriteTime(X) >= Before AndAlso Now - File.GetLastWriteTime(X) > TimeSpan.FromSeconds(1))
                Dim T As String = PdfText(F)
                If T.Contains(Marker) Then Return T
            Next
        Next
        ' An empty result makes the callers' Contains checks fail, rather than this helper.
        Return ""
    End Function

    Private Function PdfText(ByVal FileName As String) As String
        ' pdftotext writes to standard output when given -, and -layout keeps the text of each
        ' line together.
        Dim P As Process = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & FileName & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Output is read to the end before waiting, so a full pipe cannot hold the process open.
        Dim T As String = P.StandardOutput.ReadToEnd
        P.WaitForExit()
        Return T
    End Function

    ' Clicks the button once the reply has returned, so the dialog it opens gets the next reply.
    Private Sub Later(ByVal F As Form, ByVal Button As String, Optional ByVal CloseAfter As Boolean = False)
        F.BeginInvoke(New Action(Sub()
                                     Find(Of Button)(F, Button).PerformClick()
                                     ' CloseAfter closes the form after the click returns, for
                                     ' dialogs that stay open once their button is handled.
                                     If CloseAfter Then F.Close()
                                 End Sub))
    End Sub

    ' A reply that presses the dialog's accept button (the print dialog's).
    Private ReadOnly Accept As Action(Of Form) = Sub(F As Form) F.AcceptButton.PerformClick()

    Private Function MenuItem(ByVal Items As Menu.MenuItemCollection, ByVal Text As String) As MenuItem
        For Each M As MenuItem In Items
            ' Captions are compared without their &, so mnemonics do not matter. The search goes
            ' depth first through each submenu and returns the first match, or Nothing when no
            ' item matches, which makes a later PerformClick throw.
            If M.Text.Replace("&", "") = Text Then Return M
            Dim Found As MenuItem = MenuItem(M.MenuItems, Text)
            If Found IsNot Nothing Then Return Found
        Next
        Return Nothing
    End Function

    ' A reply for the file dialog: types the file name and presses its button.
    Private Function FileReply(ByVal FileName As String, ByVal Button As String) As Action(Of Form)
        Return Sub(F As Form)
                   ' Button is the caption of the dialog's confirm button, Save or Open in these
                   ' tests.
                   AllControls(F).OfType(Of ComboBox).First(Function(X) X.DropDownStyle <> ComboBoxStyle.DropDownList).Text = FileName
                   Press(Button)(F)
               End Sub
    End Function

    <Fact>
    Public Sub ClientHistoryTabSearchesReprintsActivatesAndDeletes()
        Start()
        ' The Search Program button only points to the Client History tab, which it also selects,
        ' as the next lines check.
        Assert.Equal({"Use the Client History search tab below."}, Answer(Sub() FBase.ABSearchProgram.PerformClick(), Press("OK")))
        Dim P As Control = FBase.TBMain2.SelectedTab.TabPage
        Assert.Equal("TPClientHistory", P.Name)
        Dim Tr = Find(Of UltraTree)(P, "TRClient")
        Dim SearchType = AllControls(Find(Of Control)(P, "GCriteria")).OfType(Of UltraOptionSet).First
        Dim Status = AllControls(Find(Of Control)(P, "GStatus")).OfType(Of UltraOptionSet).First
        Dim Search As Action = Sub() Find(Of Button)(P, "PBSearch").PerformClick()
        ' VB date literals are month first, so the range is 1 to 5 March 2024 whatever the
        ' culture.
        Find(Of UltraDateTimeEditor)(P, "EnStart").Value = #3/1/2024#
        Find(Of UltraDateTimeEditor)(P, "EnEnd").Value = #3/5/2024#
        Search()
        ' Two clients have history in the range, and the first has two entries under it.
        Assert.Equal({"Smith", "Jones"}, Roots(Tr))
        Assert.Equal(2, Tr.Nodes(0).Nodes.Count)
        ' A double-clicked standard text of a saved program goes into the program.
        CType(CType(Tr.Nodes(0), UltraTreeNode).Nodes(1), UltraTreeNode).Selected = True
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Tr, {EventArgs.Empty})
        Assert.Equal({"Good sitting posture"}, FBase.LBSelect.Items.Cast(Of String))
        ' Status option 1 narrows the result to the first client; option 0 is set back before the
        ' next search type.
        Status.CheckedIndex = 1
        Search()
        Assert.Equal({"Smith"}, Roots(Tr))
        Status.CheckedIndex = 0
        ' Search type 2 matches by staff member, chosen by typing the name into the combo box.
        SearchType.CheckedIndex = 2
        Find(Of ComboBox)(P, "CmStaff").Text = "Lee Aide"
        Search()
        Assert.Equal({"Jones"}, Roots(Tr))
        SearchType.CheckedIndex = 3
        ' A fragment from inside the first client's name is enough for the free-text search.
        Find(Of TextBox)(P, "EnFree").Text = "mit"
        Search()
        Assert.Equal({"Smith"}, Roots(Tr))

        ' The reprint, activate and delete buttons act on the selected root node.
        CType(Tr.Nodes(0), UltraTreeNode).Selected = True
        Dim Client As String = Nothing
        Answer(Sub() Find(Of Button)(P, "PBRePrint").PerformClick(),
               Sub(F As Form)
                   Client = Find(Of Control)(F, "CmClient").Text
                   F.Close()
               End Sub)
        Assert.Equal("Smith", Client)
        ' The client was active, so the button deactivates it and stores -1, the value of True in
        ' VB, in Inactive.
        Assert.Equal({"Client Deactivated"}, Answer(Sub() Find(Of Button)(P, "PBActivate").PerformClick(), Press("OK")))
        Assert.Equal(-1, CInt(Query("select Inactive from History where History_Key = 1").Rows(0)(0)))

        ' A user of type U is refused; the type is then set to A for the real delete.
        GlobalUserType = "U"
        CType(Tr.Nodes(0), UltraTreeNode).Selected = True
        Assert.Equal({"Only Administrator may delete Client History"}, Answer(Sub() Find(Of Button)(P, "PBDelete").PerformClick(), Press("OK")))
        GlobalUserType = "A"
        ' Yes confirms the delete and OK closes its report, after which both the history row and
        ' its details are gone.
        Answer(Sub() Find(Of Button)(P, "PBDelete").PerformClick(), Press("Yes"), Press("OK"))
        Assert.Equal(0, Query("select * from History_Detail where History_Key = 1").Rows.Count)
        Assert.Equal(0, Query("select * from History where History_Key = 1").Rows.Count)
    End Sub

    <Fact>
    Public Sub ClientHistoryReportPrintsTheClientsPrograms()
        Start()
        ' A translation of the topic is not listed beside it.
        Exec("Insert into Standard_Text (Text_Counter, Language_Code, Description) Values (1, 1, 'Buena postura sentado')")
        Dim Before As DateTime = Now
        Answer(Sub() FBase.ABExerPat.PerformClick(),
               Sub(F As Form)
                   Find(Of UltraDateTimeEditor)(F, "EnStart").Value = #3/1/2024#
                   Find(Of UltraDateTimeEditor)(F, "EnEnd").Value = #3/6/2024#
                   Find(Of ComboBox)(F, "CMPatient").Text = "Smith"
                   ' The print click is deferred so that Accept answers the print dialog it opens;
                   ' here the range ends on 6 March.
                   Later(F, "PBPrint")
               End Sub, Accept)
        ' The report's PDF is found by the client's name.
        Dim T As String = Printed(Before, "Smith")
        Assert.Contains("Cervical rotation stretch", T)
        Assert.Contains("Good sitting posture", T)
        Assert.DoesNotContain("Buena postura", T)
        Assert.DoesNotContain("Jones", T)
    End Sub

    <Fact>
    Public Sub ArchiveMovesTheDateRangeToAFileAndRestoreBringsItBack()
        Start()
        ' The archive file goes in the test's own folder, so each run starts without one.
        Dim Archive As String = Folder & "Archive.dat"
        ' A cancelled save dialog archives nothing.
        Answer(Sub() FBase.ABPatientHistory.PerformClick(),
               Sub(F As Form)
                   Find(Of UltraDateTimeEditor)(F, "EnStart").Value = #3/1/2024#
                   Find(Of UltraDateTimeEditor)(F, "EnEnd").Value = #3/5/2024#
                   ' After the cancelled save dialog the form stays open, so it is closed once the
                   ' OK click returns.
                   Later(F, "PBOk", True)
               End Sub, Press("Cancel"))
        ' Nothing was removed: the client and both detail rows are still there.
        Assert.Equal(1, Query("select * from History where Last_Name = 'Smith'").Rows.Count)
        Assert.Equal(2, Query("select * from History_Detail where History_Key = 1").Rows.Count)
        ' On a day-first machine the range is the same.
        Dim Culture = Threading.Thread.CurrentThread.CurrentCulture
        ' The culture is set for the whole archive run and put back in Finally, so a failure does
        ' not leave the thread day-first.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Try
            Answer(Sub() FBase.ABPatientHistory.PerformClick(),
                   Sub(F As Form)
                       Find(Of UltraDateTimeEditor)(F, "EnStart").Value = #3/1/2024#
                       Find(Of UltraDateTimeEditor)(F, "EnEnd").Value = #3/5/2024#
                       Later(F, "PBOk")
                   End Sub, FileReply(Archive, "Save"))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Culture
        End Try
        ' The archive holds the first client's history, which leaves only the second client in the
        ' tables.
        Assert.True(File.Exists(Archive))
        Assert.Equal({"Jones"}, Query("select Last_Name from History").Rows.Cast(Of DataRow).Select(Function(R) R(0).ToString).ToArray)
        Assert.Equal(0, Query("select * from History_Detail where History_Key = 1").Rows.Count)
        Answer(Sub() FBase.ABPatientHistory.PerformClick(),
               Sub(F As Form)
                   ' Option 1 of RBHistory switches the form from archiving to restoring, and the
                   ' file dialog is then answered with Open.
                   AllControls(F).OfType(Of UltraOptionSet).First(Function(X) X.Name = "RBHistory").CheckedIndex = 1
                   Later(F, "PBOk")
               End Sub, FileReply(Archive, "Open"))
        Assert.Equal("Smith", Query("select Last_Name from History where History_Key = 1").Rows(0)(0))
        ' Both detail rows come back under the same History_Key.
        Assert.Equal(2, Query("select * from History_Detail where History_Key = 1").Rows.Count)
    End Sub
    <Fact>
    Public Sub ProtocolIsCreatedSavedRestoredPromotedPrintedAndDeleted()
        ' No tab is selected; Matrix=True goes into the ini file.
        Start("", "Matrix=True")
        GlobalUserType = "A"
        Dim Texts As New List(Of String)
        Answer(Sub() FBase.ABNewProtocol.PerformClick(),
               Sub(F As Form)
                   ' This reply is a plain Sub, so it runs inside the outer timer tick. The nested
                   ' Answer calls start their own timers and count the forms already open, this
                   ' one included, as seen. The outer queue is already empty, so each click's
                   ' dialogs get only the nested replies.
                   Find(Of TextBox)(F, "EnShort").Text = "Knee"
                   Find(Of TextBox)(F, "EnDescription").Text = "Knee protocol"
                   Find(Of TextBox)(F, "EnOffice").Text = "CLINIC"
                   ' With no body area ticked, adding exercises is refused with a message.
                   Texts.AddRange(Answer(Sub() Find(Of Button)(F, "PBExer").PerformClick(), Press("OK")))
                   AllControls(F).OfType(Of CheckBox).First(Function(X) X.Text = "Cervical").Checked = True
                   Answer(Sub() Find(Of Button)(F, "PBExer").PerformClick(),
                          Sub(F2 As Form)
                              ' Exercises 3 and 1 are added in that order, and the Protocol rows
                              ' keep that order as their sequence.
                              Find(Of TextBox)(F2, "EnNumbers").Text = "3, 1"
                              Find(Of Button)(F2, "PBAdd").PerformClick()
                              Find(Of Button)(F2, "PBDone").PerformClick()
                          End Sub)
                   Texts.AddRange(Answer(Sub() Find(Of Button)(F, "PBSave").PerformClick(), Press("OK")))
                   Find(Of TextBox)(F, "EnShort").Text = "Changed"
                   ' Restore goes back to the saved protocol, undoing the unsaved short name.
                   Find(Of Button)(F, "PBRestore").PerformClick()
                   Assert.Equal("Knee", Find(Of TextBox)(F, "EnShort").Text)
                   Assert.Equal(2, Find(Of ListBox)(F, "LBExercise").Items.Count)
                   ' The new protocol is the second, after the one in the data, so promoting it is
                   ' checked on counter 2.
                   Find(Of Button)(F, "PBPromote").PerformClick()
                   Answer(Sub() Find(Of Button)(F, "PBPrint").PerformClick(),
                          Sub(F2 As Form)
                              ' The print form's comment is empty and its grid lists the two
                              ' exercises, giving |2.
                              Texts.Add(Find(Of Control)(F2, "EnComment").Text & "|" & AllControls(F2).OfType(Of Infragistics.Win.UltraWinGrid.UltraGrid).First(Function(X) X.Name = "Grid1").Rows.Count)
                              F2.Close()
                          End Sub)
                   Assert.Equal("MASTER", Query("select Office_Code from Exercise where Exercise_Code = 'P' and Exercise_Counter = 2").Rows(0)(0))
                   Assert.Equal({"E3", "E1"}, Query("select Exercise_Code || Exercise_Counter from Protocol where Protocol_Counter = 2 order by Exercise_Seq").Rows.Cast(Of DataRow).Select(Function(R) R(0).ToString).ToArray)
                   ' Moving an exercise to the warm-up is a change that OK offers to save.
                   Find(Of ListBox)(F, "LBExercise").SelectedIndex = 0
                   CType(F, FmProt1).ABWarmUp.PerformClick()
                   ' Cancel answers the save question, and the disk delete that follows removes
                   ' the protocol and its rows.
                   Texts.AddRange(Answer(Sub() Find(Of Button)(F, "PBOk").PerformClick(), Press("Cancel")))
                   Answer(Sub() Find(Of Button)(F, "PBDiskDelete").PerformClick(), Press("Yes"))
               End Sub)
        Assert.Equal({"You must select a body area for protocol search criteria before exercises can be added or modified.", "Protocol Saved.", "|2", "This protocol has changed to you wish to save the changes?"}, Texts)
        Assert.Equal(0, Query("select * from Exercise where Exercise_Code = 'P' and Exercise_Counter = 2").Rows.Count)
        Assert.Equal(0, Query("select * from Protocol where Protocol_Counter = 2").Rows.Count)
    End Sub

    <Fact>
    Public Sub ProtocolTabFindsProtocolsByCriteria()
        Dim P = Start("TPProtocols")
        ' The tree and search button on this page carry a -13 suffix.
        Dim Tr = Find(Of TreeView)(P, "TRProtocol-13")
        Dim Box As Func(Of String, CheckBox) = Function(T) AllControls(P).OfType(Of CheckBox).First(Function(X) X.Text = T)
        Dim Search As Action = Sub() Find(Of Button)(P, "PBSearch-13").PerformClick()
        ' Searching with nothing ticked, and then with Face only, gives the two messages; Face is
        ' unticked again so only Cervical counts in the real search.
        Assert.Equal({"At least one criteria must be selected in order to search."}, Answer(Search, Press("OK")))
        Box("Face").Checked = True
        Assert.Equal({"No protocols with this search criteria found."}, Answer(Search, Press("OK")))
        Box("Face").Checked = False
        Box("Cervical").Checked = True
        Search()
        ' Each root reads as short name, dash, description, and its children list the protocol's
        ' exercises followed by its standard text.
        Assert.Equal("Neck - Neck pain protocol", Tr.Nodes(0).Text)
        Assert.Equal({"Cervical rotation stretch", "Cervical retraction isometric", "Good sitting posture"}, Tr.Nodes(0).Nodes.Cast(Of TreeNode).Select(Function(N) N.Text).ToArray)
        ' The tree's menu: a standard text is no exercise to bookmark or to make a favourite.
        Dim M = Tr.ContextMenu.MenuItems
        Tr.SelectedNode = Tr.Nodes(0).Nodes(2)
        ' Popup raises the menu's Popup event so its items are set up for the selected node, as a
        ' right-click would.
        Popup(Tr)
        Assert.False(M(0).Enabled Or M(1).Enabled)
        ' A bookmarked warm-up exercise offers to remove the bookmark.
        Exec("Update Protocol set Program = 'U' where Exercise_Counter = 1 and Exercise_Code = 'E'")
        ' The first pass bookmarks the exercise and the second removes the bookmark, so the first
        ' item's caption is expected to switch between the two.
        For Each Expected In {"Bookmark", "Remove Bookmark"}
            Tr.SelectedNode = Tr.Nodes(0).Nodes(0)
            Popup(Tr)
            Assert.Equal(Expected, M(0).Text)
            M(0).PerformClick()
        Next
        ' Bookmarking and then removing the bookmark leave the exercise row as it was.
        Assert.Equal("Cervical rotation stretch", Query("select Exercise_Description from Exercise where Exercise_Counter = 1 and Exercise_Code = 'E'").Rows(0)(0))
        ' With one Add to Favorites item (Physio), the chosen exercise becomes a favourite.
        OpenProgram("TNoMessage=True")
        SetReg("Physio", "True")
        FStart.ShowLogin()
        ' Open False keeps this program and setting; Start only selects the protocol tab.
        P = Start("TPProtocols", Open:=False)
        Tr = Find(Of TreeView)(P, "TRProtocol-13")
        Box("Cervical").Checked = True
        Search()
        Tr.SelectedNode = Tr.Nodes(0).Nodes(1)
        Popup(Tr)
        ' Item 1 is Add to Favorites here; the second child, exercise 2, is stored under
        ' Practitioner_Code 0.
        Tr.ContextMenu.MenuItems(1).PerformClick()
        Assert.Equal(1, Query("select * from Favorites where Practitioner_Code = 0 and Exercise_Counter = 2 and Exercise_Code = 'E'").Rows.Count)
    End Sub

    ' Opens the tree's context menu as a right-click on the tree does.
    Private Sub Popup(ByVal Tr As TreeView)
        Dim Flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        ' The menu's private src_control field is set to the tree so SourceControl names it;
        ' OnPopup is protected and is invoked to raise Popup.
        GetType(ContextMenu).GetField("src_control", Flags).SetValue(Tr.ContextMenu, Tr)
        GetType(ContextMenu).GetMethod("OnPopup", Flags).Invoke(Tr.ContextMenu, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub ProtocolSummaryPrintsTheProtocolsOfTheCriteria()
        Start()
        Dim Before As DateTime = Now
        Answer(Sub() FBase.ABProtocolSum.PerformClick(),
               Sub(F As Form)
                   ' Only Cervical is ticked; the form is closed after printing, and Accept
                   ' answers the print dialog.
                   AllControls(F).OfType(Of CheckBox).First(Function(X) X.Text = "Cervical").Checked = True
                   Later(F, "PBPrint", True)
               End Sub, Accept)
        Assert.Contains("Neck pain protocol", Printed(Before, "Neck pain protocol"))
    End Sub

    <Fact>
    Public Sub DeletedProtocolIsRestoredFromTheBackup()
        Start()
        Directory.CreateDirectory(Folder & "backup")
        ' Protocols 2 and 3 are added before the backup is copied, so the backup also holds them.
        Exec("insert into Exercise (Exercise_Counter, Exercise_Code, Exercise_Short_Description, Exercise_Description) values (2, 'P', 'Knee', 'Knee protocol'), (3, 'P', 'Hip', 'Hip protocol')")
        File.Copy(Folder & "velviza4.mdb", Folder & "backup/velviza4.mdb")
        ' Every protocol exercise row and every Protocol row are removed after the copy, so each
        ' backed-up protocol counts as deleted.
        Exec("delete from Exercise where Exercise_Code = 'P'")
        Exec("delete from Protocol")
        Dim Listed As String() = Nothing
        Dim Texts = Answer(Sub() FBase.ABRestoreProt.PerformClick(),
                           Sub(F As Form)
                               Dim L = Find(Of ListBox)(F, "LBList")
                               ' Only the first word of each item, the short name, is kept for the
                               ' check.
                               Listed = L.Items.Cast(Of Object).Select(Function(X) Split(X.ToString)(0)).ToArray
                               L.SelectedIndex = 0
                               ' The first protocol is selected and Restore is deferred, so Yes
                               ' and OK answer its question and its report.
                               Later(F, "PBRestore")
                           End Sub, Press("Yes"), Press("OK"))
        ' Every protocol deleted since the backup is listed.
        Assert.Equal({"Neck", "Knee", "Hip"}, Listed)
        Assert.Equal("Successfully restored data.", Texts.Last)
        Assert.Equal("Neck pain protocol", Query("select Exercise_Description from Exercise where Exercise_Code = 'P' and Exercise_Counter = 1").Rows(0)(0))
        ' Its three Protocol rows come back with it.
        Assert.Equal(3, Query("select * from Protocol where Protocol_Counter = 1").Rows.Count)
    End Sub

    <Fact>
    Public Sub TopicIsWrittenFoundViewedExportedAndDeleted()
        Dim P = Start("TPEducationTopics")
        Dim Texts As New List(Of String)
        Dim Before As DateTime = Now
        ' The criteria reply opens the editor with PBNext; the nested Answer calls there handle
        ' Save and Print, while the outer queue is already empty.
        Answer(Sub() FBase.ABNewPatEd.PerformClick(),
               Sub(F As Form)
                   Find(Of TextBox)(F, "EnName").Text = "Shoulder care"
                   AllControls(F).OfType(Of CheckBox).First(Function(X) X.Text = "Posture/Body Mech").Checked = True
                   Answer(Sub() Find(Of Button)(F, "PBNext").PerformClick(),
                          Sub(E As Form)
                              ' Setting Text replaces the whole document with the one sentence
                              ' that is saved.
                              Find(Of TXTextControl.TextControl)(E, "TXMain").Text = "Keep your shoulders relaxed and down."
                              Texts.AddRange(Answer(Sub() MenuItem(E.Menu.MenuItems, "Save").PerformClick(), Press("OK")))
                              ' The new topic prints before its editor has closed (printing closes it).
                              Try
                                  Answer(Sub() MenuItem(E.Menu.MenuItems, "Print...").PerformClick(), Accept)
                              Catch Ex As Exception
                                  Texts.Add(Ex.Message)
                                  E.Close()
                              End Try
                          End Sub)
               End Sub)
        Assert.Equal({"Education Topic Saved."}, Texts)
        Assert.Contains("Keep your shoulders relaxed", Printed(Before, "Keep your shoulders relaxed"))
        Assert.Equal("PE00002", Query("select FileName from Standard_Text where Description = 'Shoulder care'").Rows(0)(0))

        ' The first list box on the topics page holds the topics that match the ticked boxes.
        Dim LB = AllControls(P).OfType(Of ListBox).First
        Dim Posture = AllControls(P).OfType(Of CheckBox).First(Function(X) X.Text = "Posture/Body Mech")
        Posture.Checked = True
        Assert.Equal({"Good sitting posture", "Shoulder care"}, LB.Items.Cast(Of Object).Select(Function(X) X.ToString).ToArray)
        ' With two boxes ticked, topics of another language stay out.
        Exec("insert into Standard_Text (Text_Counter, Language_Code, Description, FileName, Office_Code, Posture_Flag) values (6, 1, 'Postura sentada', 'PE10006', 'MASTER', -1)")
        Dim ExBox = AllControls(P).OfType(Of CheckBox).First(Function(X) X.Text = "Exercise")
        ' With Exercise also ticked, the Spanish topic inserted above is still not listed.
        ExBox.Checked = True
        Assert.Equal({"Good sitting posture", "Shoulder care"}, LB.Items.Cast(Of Object).Select(Function(X) X.ToString).ToArray)
        ExBox.Checked = False
        ' Index 1 is the new topic; its view opens the editor, whose text is read before it is
        ' closed.
        LB.SelectedIndex = 1
        Dim Shown As String = Nothing
        Answer(Sub() Find(Of Button)(P, "PBView-6").PerformClick(),
               Sub(E As Form)
                   Shown = Find(Of TXTextControl.TextControl)(E, "TXMain").Text
                   E.Close()
               End Sub)
        Assert.Contains("Keep your shoulders relaxed", Shown)

        Dim Pdf As String = Folder & "Education Topic.pdf"
        LB.SelectedIndex = 1
        ' The double-click puts the selected topic into the program, so Print has it.
        GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(LB, {EventArgs.Empty})
        Answer(Sub() FBase.PBPrint.PerformClick(),
               Sub(F As Form)
                   Dim Pr As FmPrint = F
                   Pr.CmClient.Text = "Smith"
                   Pr.CmPractitioner.Text = "Pat Therapist"
                   ' Export is deferred and the print form is closed afterwards; the save dialog
                   ' that Export opens takes the PDF path.
                   Later(F, "PBExport", True)
               End Sub, FileReply(Pdf, "Save"))
        Assert.Contains("Keep your shoulders relaxed and down.", PdfText(Pdf))

        ' Posture is ticked again so the list holds both topics, and index 1 is the one deleted.
        Posture.Checked = True
        LB.SelectedIndex = 1
        Answer(Sub() Find(Of Button)(P, "PBDelete").PerformClick(), Press("Yes"))
        Assert.Equal({"Good sitting posture"}, LB.Items.Cast(Of Object).Select(Function(X) X.ToString).ToArray)
        Assert.Equal(0, Query("select * from Standard_Text where Description = 'Shoulder care'").Rows.Count)
    End Sub

    <Fact>
    Public Sub TopicEditorAddsALanguageFromAnImportedDocumentAndPrintsIt()
        Dim P = Start("TPEducationTopics")
        ' Language 1 is added as Spanish and the language list is read again, so the editor's menu
        ' offers it.
        Exec("insert into ListCode (ListCode, Code, LanguageCode, Description, SubList, [Default], Conversion, Locked, Other, ListOrder) values (11, 1, 0, 'Spanish', 0, 0, 0, 0, '', 1)")
        DsLanguage.Requery()
        ' Topic 5 gets an English and a Spanish row, but only the English file is copied, so the
        ' Spanish text does not yet exist.
        Exec("insert into Standard_Text (Text_Counter, Language_Code, Description, FileName, Office_Code, Posture_Flag) values (5, 0, 'Desk posture', 'PE00005', 'MASTER', -1), (5, 1, 'Postura de escritorio', 'PE10005', 'MASTER', -1)")
        File.Copy(Folder & "pics/topic1.tx", Folder & "pics/PE00005.tx")
        ' A small RTF document, imported later as the Spanish text.
        File.WriteAllText(Folder & "es.rtf", "{\rtf1\ansi{\fonttbl{\f0 Arial;}}\f0\fs24 Postura en el escritorio\par Siente derecho con los pies en el suelo.\par}")
        AllControls(P).OfType(Of CheckBox).First(Function(X) X.Text = "Posture/Body Mech").Checked = True
        Dim LB = AllControls(P).OfType(Of ListBox).First
        LB.SelectedIndex = LB.Items.IndexOf("Desk posture")
        Dim Texts As New List(Of String)
        Dim Before As DateTime = Now
        Answer(Sub() Find(Of Button)(P, "PBView-6").PerformClick(),
               Sub(E As Form)
                   ' Choosing Spanish asks to add the missing language, and Yes answers it.
                   Texts.AddRange(Answer(Sub() MenuItem(E.Menu.MenuItems, "Spanish").PerformClick(), Press("Yes")))
                   Answer(Sub() MenuItem(E.Menu.MenuItems, "Import...").PerformClick(), FileReply(Folder & "es.rtf", "Open"))
                   Texts.AddRange(Answer(Sub() MenuItem(E.Menu.MenuItems, "Save").PerformClick(), Press("OK")))
                   ' Renaming the topic in its criteria keeps the Spanish name.
                   Answer(Sub() MenuItem(E.Menu.MenuItems, "Edit Criteria...").PerformClick(),
                          Sub(C As Form)
                              Find(Of TextBox)(C, "EnName").Text = "Desk posture at work"
                              Find(Of Button)(C, "PBSave").PerformClick()
                              Find(Of Button)(C, "PBOk").PerformClick()
                          End Sub)
                   ' Choosing the language already shown keeps it.
                   MenuItem(E.Menu.MenuItems, "Spanish").PerformClick()
                   Assert.True(MenuItem(E.Menu.MenuItems, "Spanish").Checked)
                   ' Edits not yet saved are offered for saving before printing.
                   Find(Of TXTextControl.TextControl)(E, "TXMain").Text &= " Mesa baja."
                   ' The print click first asks to save the edited text, answered Yes, and then
                   ' opens the print dialog, answered by Accept.
                   Texts.AddRange(Answer(Sub() MenuItem(E.Menu.MenuItems, "Print...").PerformClick(), Press("Yes"), Accept))
               End Sub)
        Assert.Equal({"This Education Topic does not exist for this language. Would you like to add it?", "Education Topic Saved.", "The text has been changed. Do you wish to save the changes?"}, Texts)
        ' Ordered by Language_Code, the English row carries the new name and the Spanish row keeps
        ' its own.
        Assert.Equal({"Desk posture at work", "Postura de escritorio"}, Query("select Description from Standard_Text where Text_Counter = 5 order by Language_Code").Rows.Cast(Of DataRow).Select(Function(R) CStr(R(0))).ToArray)
        Assert.True(File.Exists(Folder & "pics/PE10005.tx"))
        ' The text added before printing reached the Spanish file through the save.
        Assert.Contains("Mesa baja.", File.ReadAllText(Folder & "pics/PE10005.tx"))
        ' The PDF is found by the imported heading and must hold the imported body text.
        Assert.Contains("Siente derecho", Printed(Before, "Postura en el escritorio"))
    End Sub
End Class
