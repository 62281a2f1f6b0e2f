Imports System.Net
Imports System.Threading

''' <summary>Session, administration, settings, facilities, help and registration jobs of the main window.</summary>
Public Class AdminTests
    ''' <summary>
    ''' Every test that needs the main window starts here. The settings text goes to OpenProgram,
    ''' with settings separated by line feeds as the expired-password test shows. The start form is
    ''' then shown without its Load code, as ShowStart does.
    ''' </summary>
    Private Shared Sub Start(Optional ByVal Settings As String = "")
        OpenProgram(Settings)
        ShowStart()
    End Sub

    ' A reply that types Text into the dialog's first text box (an input box) and presses OK.
    Private Shared Function TypeIn(ByVal Text As String) As Action(Of Form)
        ' The reply runs against the dialog it is given. First throws if that dialog has no text
        ' box. The text is written before OK is pressed, so the dialog's OK handler reads the new
        ' value.
        Return Sub(F As Form)
                   AllControls(F).OfType(Of TextBox).First.Text = Text
                   Press("OK")(F)
               End Sub
    End Function

    ' Shows the start form with its log-in, as after its Load (whose licence check the tests skip).
    Private Shared Sub ShowStart()
        ' Form keeps the key of its Load event in a private static field whose name differs
        ' between runtimes. Both names are tried, and the first field that exists is used; First
        ' throws if neither exists.
        Dim Key As Object = (From N In {"LoadEvent", "EVENT_LOAD"} Let Fi = GetType(Form).GetField(N, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static) Where Fi IsNot Nothing Select Fi.GetValue(Nothing)).First
        ' Component's Events list is not public, so it is read through reflection. It holds the
        ' delegates stored under that key.
        Dim Events As ComponentModel.EventHandlerList = GetType(ComponentModel.Component).GetProperty("Events", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(FStart)
        ' Events(Key) returns the whole combined delegate of the Load handlers, so removing it
        ' takes out every handler at once and Show then raises Load with nothing attached. If no
        ' handler was attached, the lookup gives Nothing and the removal changes nothing.
        Events.RemoveHandler(Key, Events(Key))
        FStart.Show()
        ' Pump lets the messages queued by Show run, so the form and its log-in panel are up
        ' before the test reads them.
        Pump()
    End Sub

    ''' <summary>
    ''' Types the user id and password into the start form and clicks its log-in button, as a user
    ''' would. Callers that expect a dialog or message wrap this call in Answer.
    ''' </summary>
    Private Shared Sub LogIn(ByVal User As String, ByVal Pass As String)
        FStart.EnUser.Text = User
        FStart.EnPassword.Text = Pass
        FStart.PBLogin.PerformClick()
        ' Pumping after the click lets the log-in's follow-up work run before the caller's
        ' asserts, such as the main window being shown.
        Pump()
    End Sub

    ' --- 1. Session ---

    <Fact>
    Public Sub LogoutBacksUpAndAnotherUserLogsIn()
        ' The password setting makes the start form show its log-in panel, which the first assert
        ' checks. Both users are inserted before the start form is shown.
        OpenProgram("PPassword=True")
        ' After log-in, GlobalUserType reports the type stored here: "A" for this user and "U" for
        ' the second. A PasswordDate of today keeps the password from counting as expired.
        Exec("Insert into ProUser (UserId, UserName, [Password], PasswordDate, UserType) Values (?, ?, ?, ?, ?)", "ann", "Ann", "a1", Today, "A")
        Exec("Insert into ProUser (UserId, UserName, [Password], PasswordDate, UserType) Values (?, ?, ?, ?, ?)", "bob", "Bob", "b2", Today, "U")
        ShowStart()
        Assert.True(FStart.PLogin.Visible)
        ' The first user's id paired with the second user's password is refused with a single
        ' message, and OK closes it.
        Assert.Equal({"The user or the password is not correct."}, Answer(Sub() LogIn("ann", "b2"), Press("OK")))
        LogIn("ann", "a1")
        Assert.Equal("A", GlobalUserType)
        Dim First As FmBase = FBase
        ' A logged-in workstation has exactly one Network row flagged True. Logging out removes
        ' it, as the zero count after the logout shows.
        Assert.Equal(1, Query("Select * from Network where WSFlag = True").Rows.Count)
        ' The window is kept in First because FBase is replaced at the next log-in. The asserts
        ' after the logout check that the old window was disposed and that a different one was
        ' created.
        First.ABLogout.PerformClick()
        Pump()
        Assert.True(First.IsDisposed)
        Assert.True(FStart.Visible And FStart.PLogin.Visible)
        ' The backup was due (none made yet): the closing copied the database and set the next date.
        Assert.True(File.Exists(DBMPath & "backup/backup1.mdb"))
        ' After the copy, the next due date is stored under Backup. Being more than 13 days ahead
        ' of now shows the backup is no longer due at once.
        Assert.True(CDate(GetReg("Backup")) > Now.AddDays(13))
        Assert.Equal(0, Query("Select * from Network where WSFlag = True").Rows.Count)
        LogIn("bob", "b2")
        Assert.Equal("U", GlobalUserType)
        Assert.NotSame(First, FBase)
        Assert.True(FBase.Visible)
        ' Two more exits with the backup due write backup2 and backup3 beside backup1.
        For Each N As Integer In {2, 3}
            ' Setting the due date to yesterday makes each logout take another copy. With backup1
            ' already written, the loop expects backup2 and then backup3, so copies are numbered
            ' upward and earlier ones remain.
            SetReg("Backup", Now.AddDays(-1))
            FBase.ABLogout.PerformClick()
            Pump()
            Assert.True(File.Exists(DBMPath & "backup/backup" & N & ".mdb"))
            LogIn("bob", "b2")
        Next
        ' Disposing the window ends the test without another logout, so no further backup is
        ' written.
        FBase.Dispose()
    End Sub

    <Fact>
    Public Sub ExpiredPasswordMustBeChangedToANewOne()
        ' ForcePassword=30 is an age limit in days. The user's PasswordDate, 31 days back, is past
        ' it, so the log-in asks for a new password.
        OpenProgram("PPassword=True" & vbLf & "ForcePassword=30")
        Exec("Insert into ProUser (UserId, UserName, [Password], PasswordDate, UserType) Values (?, ?, ?, ?, ?)", "bob", "Bob", "b2", Today.AddDays(-31), "U")
        ShowStart()
        Dim Texts As New List(Of String)
        ' Fill builds a reply for the new-password dialog that puts the same text in both boxes.
        ' For the old password "b2", the refusal text is collected and the dialog is cancelled;
        ' any other password is simply confirmed.
        Dim Fill = Function(P As String) Sub(F As Form)
                                             Dim A As fmAddPas = F
                                             A.ENPass1.Text = P
                                             A.EnPass2.Text = P
                                             If P = "b2" Then Texts.AddRange(Answer(Sub() A.PBOk.PerformClick(), Press("OK"))) : A.PBCancel.PerformClick() Else A.PBOk.PerformClick()
                                         End Sub
        ' The same password is refused; the dialog then is cancelled, so the log-in stops.
        Answer(Sub() LogIn("bob", "b2"), Fill("b2"))
        Assert.Equal({"You may not use the same password, it needs to be changed."}, Texts)
        ' FBase may not exist yet or may exist unshown. Either state counts as the log-in not
        ' having completed.
        Assert.True(FBase Is Nothing OrElse Not FBase.Visible)
        ' The refused attempt saved nothing, so the same old password triggers the change dialog
        ' again. This time the new password is accepted.
        Answer(Sub() LogIn("bob", "b2"), Fill("n3"))
        Dim T As DataTable = Query("Select [Password], PasswordDate from ProUser where UserId = 'bob'")
        Assert.Equal("n3", T.Rows(0)(0))
        ' Only the date part is compared, so the time at which the row was written does not
        ' matter.
        Assert.Equal(Today, CDate(T.Rows(0)(1)).Date)
        Assert.True(FBase.Visible)
        FBase.Dispose()
    End Sub

    <Fact>
    Public Sub IdleTimeArmsTheTimerCancelKeepsTheProgramAndNetworkIsStamped()
        ' IdleTime is in minutes. The assert below expects 5 × 60,000 = 300,000 milliseconds as
        ' the timer's interval.
        Start("IdleTime=5")
        ' A fresh auto-resetting timer is put into the shared IdleTimer field, so the filter arms
        ' a timer whose state the test knows.
        IdleTimer = New Timers.Timer With {.AutoReset = True}
        Dim M As New Message With {.Msg = &H200}
        ' Passing one message through the message filter is what arms the idle timer.
        ' PreFilterMessage is called directly rather than through an installed filter.
        Call New CMsgFilter().PreFilterMessage(M)
        Assert.True(IdleTimer.Enabled)
        Assert.Equal(300000.0, IdleTimer.Interval)
        ' The timer is stopped so it cannot fire on its own while the test calls the tick handler
        ' by hand.
        IdleTimer.Stop()
        ' The tick handler is called with no sender or arguments and shows the countdown dialog.
        ' Cancel must keep the program running, which the open database afterwards confirms.
        Answer(Sub() IdleTimer_Tick(Nothing, Nothing), Sub(F As Form)
                                                           Assert.Contains("will close in 30 seconds", CType(F, FmTimerMsg).LMsg.Text)
                                                           CType(F, FmTimerMsg).PBCancel.PerformClick()
                                                       End Sub)
        Assert.Equal(ConnectionState.Open, DB.State)
        ' Every Network row is dated two days back, so the stamp written by the network timer's
        ' tick can be told apart from the old value.
        Exec("Update Network Set CreateDate = ?", Now.AddDays(-2))
        NetworkTimer_Tick(Nothing, Nothing)
        ' The workstation's own row, flagged True, must now carry a date within the last minute.
        Assert.True(CDate(Query("Select CreateDate from Network where WSFlag = True").Rows(0)(0)) > Now.AddMinutes(-1))
        FBase.Dispose()
    End Sub

    ' --- 2. Staff ---

    <Fact>
    Public Sub StaffAreAddedEditedAndDeleted()
        Start()
        ' Fill builds a reply for the add/edit dialog that writes a name and an e-mail and presses
        ' OK. An empty e-mail is accepted, while a malformed one is refused.
        Dim Fill = Function(Name As String, Mail As String) Sub(F As Form)
                                                                 Dim A As FmAddPra = F
                                                                 A.EnPract.Text = Name
                                                                 A.EnEmail.Text = Mail
                                                                 A.PBOk.PerformClick()
                                                             End Sub
        Dim Texts As New List(Of String)
        Answer(Sub() FBase.ABMaintPract.PerformClick(), Sub(F As Form)
                                                            Dim P As FmPract = F
                                                            ' An invalid e-mail is refused; the dialog stays until OK with a valid one.
                                                            Answer(Sub() P.PBAdd.PerformClick(), Sub(A As Form)
                                                                                                     ' The bad address goes in first, inside a nested
                                                                                                     ' Answer, so the refusal message is collected. The
                                                                                                     ' dialog stays open, and the second Fill on the same
                                                                                                     ' dialog succeeds.
                                                                                                     Texts.AddRange(Answer(Sub() Fill("Dr Who", "bad@")(A), Press("OK")))
                                                                                                     Fill("Dr Who", "who@example.com")(A)
                                                                                                 End Sub)
                                                            Answer(Sub() P.PBAdd.PerformClick(), Fill("Zoe", ""))
                                                            ' Index 1 is the second entry of the list as it
                                                            ' stands after the two additions. It is renamed and
                                                            ' given no e-mail.
                                                            P.LBPract.SelectedIndex = 1
                                                            Answer(Sub() P.PBEdit.PerformClick(), Fill("Dr Watson", ""))
                                                            ' Edited again, the renamed member shows the e-mail just written.
                                                            P.LBPract.SelectedItem = "Dr Watson"
                                                            Answer(Sub() P.PBEdit.PerformClick(), Sub(A As Form)
                                                                                                      Texts.Add(CType(A, FmAddPra).EnEmail.Text)
                                                                                                      Fill("Dr Watson", "")(A)
                                                                                                  End Sub)
                                                            ' The entry at index 2 is deleted after Yes is
                                                            ' pressed at the confirmation.
                                                            P.LBPract.SelectedIndex = 2
                                                            Answer(Sub() P.PBDelete.PerformClick(), Press("Yes"))
                                                            ' After the delete, Edit opens the person selected.
                                                            P.LBPract.SelectedItem = "Pat Therapist"
                                                            Answer(Sub() P.PBEdit.PerformClick(), Sub(A As Form)
                                                                                                      Texts.Add(CType(A, FmAddPra).EnEmail.Text)
                                                                                                      Fill("Pat Smith", "pat@example.com")(A)
                                                                                                  End Sub)
                                                            P.PBCancel.PerformClick()
                                                        End Sub)
        ' The expected texts, in order: the refusal of the bad address, the empty e-mail shown
        ' when the renamed entry is edited again, and the e-mail already stored for the entry
        ' edited after the delete.
        Assert.Equal({"If you decide to enter an email address it must be valid.", "", "pat.therapist@example.com"}, Texts)
        Dim T As DataTable = Query("Select Practitioner_Name, Email, Office_Code from Practitioner order by Practitioner_Name")
        ' Only two rows remain: the renamed entry and the one edited last. Their names sort them
        ' in that order.
        Assert.Equal(2, T.Rows.Count)
        ' Joining each value with an empty string turns a DBNull into "", so the empty e-mail
        ' compares equal to "". The renamed entry carries MASTER as its office code.
        Assert.Equal({"Dr Watson", "", "MASTER"}, T.Rows(0).ItemArray.Select(Function(X) X & ""))
        Assert.Equal({"Pat Smith", "pat@example.com"}, {T.Rows(1)(0), T.Rows(1)(1)})
        ' The shared practitioner recordset must count the same two rows as the table, so the
        ' dialog's changes reach the in-memory data as well as the database.
        Assert.Equal(2, DsPractitioner.RecordCount)
        FBase.Dispose()
    End Sub

    ' --- 3. Lists ---

    <Fact>
    Public Sub ListItemsAreAddedTranslatedMovedAndDeleted()
        Start()
        ' A second language row, code 1, is added to list 11 so the dialog's language box has a
        ' second choice. Requery makes DsLanguage hold that row before the dialog opens.
        Exec("Insert into ListCode (ListCode, Code, LanguageCode, Description, SubList, [Default], Conversion, Locked, Other, ListOrder) Values (11, 1, 0, 'Spanish', 0, 0, 0, 0, '', 1)")
        DsLanguage.Requery()
        Dim Texts As New List(Of String)
        Answer(Sub() FBase.ABLists.PerformClick(), Sub(F As Form)
                                                       Dim L As FmList = F
                                                       ' A new item is appended at the end. The list had
                                                       ' two items, so "stone" lands at index 2, and Up
                                                       ' then moves it to index 1.
                                                       Answer(Sub() L.PBAdd.PerformClick(), TypeIn("stone"))
                                                       Assert.Equal("stone", L.LBItems.Items(2))
                                                       L.PBUp.PerformClick()
                                                       Assert.Equal("stone", L.LBItems.Items(1))
                                                       ' With the second language chosen, Edit writes a
                                                       ' translation rather than a rename. The table
                                                       ' afterwards holds "libras" for code 1 under
                                                       ' language 1 of list 6.
                                                       L.CmLanguage.SelectedIndex = 1
                                                       L.LBItems.SelectedIndex = 0
                                                       Answer(Sub() L.PBEdit.PerformClick(), TypeIn("libras"))
                                                       Assert.Equal("libras", L.LBItems.Items(0))
                                                       L.LBItems.SelectedIndex = 0
                                                       ' Delete is refused with a message while a
                                                       ' translation language is chosen.
                                                       Texts.AddRange(Answer(Sub() L.PBDelete.PerformClick(), Press("OK")))
                                                       L.CmLanguage.SelectedIndex = 0
                                                       L.LBItems.SelectedIndex = 1
                                                       ' Back in the first language, index 1 holds the
                                                       ' moved new item. It is deleted after Yes, so list 6
                                                       ' has no "stone" row at the end.
                                                       Answer(Sub() L.PBDelete.PerformClick(), Press("Yes"))
                                                       L.PBDone.PerformClick()
                                                   End Sub)
        Assert.Equal({"This item may not be deleted."}, Texts)
        Assert.Equal(0, Query("Select * from ListCode where ListCode = 6 and Description = 'stone'").Rows.Count)
        Assert.Equal("libras", Query("Select Description from ListCode where ListCode = 6 and Code = 1 and LanguageCode = 1").Rows(0)(0))
        ' The weight recordset must count three rows once the dialog is done.
        Assert.Equal(3, DsWeight.RecordCount)
        FBase.Dispose()
    End Sub

    ' --- 4. Exercise defaults ---

    <Fact>
    Public Sub DefaultsShowATypesValuesAndSaveThemToAllItsExercises()
        Start()
        Answer(Sub() FBase.ABExerciseDefaults.PerformClick(), Sub(F As Form)
                                                                  Dim D As FmDef = F
                                                                  ' Stretching: exercise 1 (1 set of 10, hold 10 seconds).
                                                                  Assert.Equal({"1", "10", "10"}, {D.EnSets.Text, D.EnRepetitions.Text, D.EnHold.Text})
                                                                  Assert.True(D.CBHold.Checked)
                                                                  ' Index 6 switches to the isometric type, whose own
                                                                  ' exercise values are shown. Index 0 returns to
                                                                  ' stretching before the edits.
                                                                  D.RBType.CheckedIndex = 6
                                                                  ' Isometrics: exercise 2 (2 sets, rest 30).
                                                                  Assert.Equal({"2", "30"}, {D.EnSets.Text, D.EnRest.Text})
                                                                  D.RBType.CheckedIndex = 0
                                                                  D.EnSets.Text = "3"
                                                                  ' Times index 2 is saved as Times_Code 3. Clearing
                                                                  ' the hold check saves both Hold and Hold_Code as 0.
                                                                  D.CmTimes.SelectedIndex = 2
                                                                  D.CBHold.Checked = False
                                                                  D.PBSave.PerformClick()
                                                              End Sub)
        Dim T As DataTable = Query("Select Sets, Repetitions, Times_Code, Hold, Hold_Code from Exercise_Text where Exercise_Counter = 1")
        ' The saved values for exercise 1 are 3 sets (edited), 10 repetitions (unchanged),
        ' Times_Code 3, and 0 in both hold fields.
        Assert.Equal({3, 10, 3, 0, 0}, T.Rows(0).ItemArray.Select(Function(X) CInt(X)).ToArray)
        ' Exercise 2, of the other type, still has its 2 sets after Save.
        Assert.Equal(2, CInt(Query("Select Sets from Exercise_Text where Exercise_Counter = 2").Rows(0)(0)))
        FBase.Dispose()
    End Sub

    ' --- 5. Backup and restore ---

    ' A reply to a file dialog: types the file name and presses its Save or Open button.
    Private Shared Function FileName(ByVal Name As String, ByVal Button As String) As Action(Of Form)
        ' The reply needs at least two combo boxes in the dialog; ElementAt throws if there are
        ' fewer.
        Return Sub(F As Form)
                   ' The file name box lies between the folder box above and the file type box below.
                   Dim C As Control = AllControls(F).OfType(Of ComboBox).OrderBy(Function(X) X.Top).ElementAt(1)
                   C.Text = Name
                   ' Pressing the button the caller names, "Save" or "Open", lets one helper
                   ' answer both kinds of file dialog.
                   Press(Button)(F)
               End Sub
    End Function

    <Fact>
    Public Sub BackupIsWrittenAtExitAndRestoreAtTheNextStart()
        Start()
        ' The target lies in the test's own folder, not in the backup folder, so the write can be
        ' checked directly.
        Dim Target As String = Folder & "mine.mdb"
        ' Choosing the target brings a message asking for a restart. The file is checked only
        ' after the exit that follows.
        Dim Texts = Answer(Sub() FBase.ABBackup.PerformClick(), FileName(Target, "Save"), Press("OK"))
        Assert.Contains("Please restart", Texts(0))
        ' The row is added after the target is chosen but before the exit. Finding it again after
        ' the restore therefore shows the copy was taken at exit.
        Exec("Insert into Practitioner (Practitioner_Code, Practitioner_Name) Values (9, 'Later')")
        FBase.ABLogout.PerformClick()
        Pump()
        Assert.True(File.Exists(Target))
        ' The chosen file is not stored as the BackupDir setting.
        Assert.Equal("", GetReg("BackupDir"))
        ' The row is removed from the live database, so that only the backup still holds it.
        Exec("Delete from Practitioner where Practitioner_Code = 9")
        ' The replies are, in order, the file dialog, Yes to the confirmation, and OK to the last
        ' message. Texts(1) is that last message because the confirmation's text comes first.
        Texts = Answer(Sub() FBase.ABRestore.PerformClick(), FileName(Target, "Open"), Press("Yes"), Press("OK"))
        Assert.Contains("You must restart", Texts(1))
        FBase.Dispose()
        ' The database is closed so that OpenData can replace it, as at the next start. The
        ' restore happens there, as its message shows, not when the command was chosen.
        DB.Close()
        Assert.Equal({"Your data has been restored."}, Answer(Sub() FStart.OpenData(), Press("OK")))
        Assert.Equal(1, Query("Select * from Practitioner where Practitioner_Code = 9").Rows.Count)
        ' The Restore setting reads "False" once the restore is done, so a later OpenData has no
        ' pending restore.
        Assert.Equal("False", GetReg("Restore"))
    End Sub

    ' --- 6. Settings ---

    ' Clicks a button as a user does, first bringing forward the settings tab page it lies on.
    Private Shared Sub Click(ByVal B As Button)
        ' Each tab page among the button's ancestors is brought forward, so a button on a nested
        ' page becomes visible. Button.PerformClick raises Click only when the button can be
        ' selected, and a control on an unselected page cannot be.
        For Each P As Infragistics.Win.UltraWinTabControl.UltraTabPageControl In AncestorsOf(B).OfType(Of Infragistics.Win.UltraWinTabControl.UltraTabPageControl)()
            ' AncestorsOf yields the nearest parent first, so First picks the tab control directly
            ' above the page.
            Dim T = AncestorsOf(P).OfType(Of Infragistics.Win.UltraWinTabControl.UltraTabControl)().First
            ' The tab whose page is this page is selected; First throws if no tab of the control
            ' matches. A button on no tab page skips the loop and is clicked at once.
            T.SelectedTab = T.Tabs.Cast(Of Infragistics.Win.UltraWinTabControl.UltraTab)().First(Function(X) X.TabPage Is P)
        Next
        B.PerformClick()
    End Sub

    ''' <summary>
    ''' Yields the chain of parents, from the nearest one up to the top-level form. A control
    ''' without a parent yields nothing. Reassigning C changes only this ByVal copy.
    ''' </summary>
    Private Shared Iterator Function AncestorsOf(ByVal C As Control) As IEnumerable(Of Control)
        While C.Parent IsNot Nothing
            C = C.Parent
            Yield C
        End While
    End Function

    ''' <summary>
    ''' Runs Work against the form opened by the main window's setup command. The conversion from
    ''' Form to FmSet throws if a different form appears.
    ''' </summary>
    Private Shared Sub InSettings(ByVal Work As Action(Of FmSet))
        ' The site row (WSFlag False) holds the network licence code; an installed database has it.
        Exec("Insert into Network (NetworkCode, WSFlag) Values ('', False)")
        ' Each call inserts another such site row, so every test using this helper adds one.
        Answer(Sub() FBase.ABSetup.PerformClick(), Sub(F As Form) Work(F))
    End Sub

    <Fact>
    Public Sub SettingsOkChecksTheBackupFolderAndSavesToRegistryAndIni()
        Start()
        Dim Texts As New List(Of String)
        Dim Tab As String = ""
        InSettings(Sub(S)
                       S.EnPicPath.Text = Folder & "newpics/"
                       ' The timeout check and the value 10 are saved as the IdleTime setting,
                       ' which the assert expects to read "10".
                       S.CBTimeout.Checked = True
                       S.CmSearchTab.SelectedIndex = 1
                       Tab = S.CmSearchTab.Text
                       S.EnTimeout.Value = 10
                       ' The first OK is refused because the backup directory shown in the form
                       ' does not exist yet. The form stays open.
                       Texts.AddRange(Answer(Sub() S.PBOK.PerformClick(), Press("OK")))
                       ' Creating the directory the form already shows lets the second OK pass the
                       ' check and save.
                       Directory.CreateDirectory(S.EnBackupDirectory.Text)
                       S.PBOK.PerformClick()
                   End Sub)
        Assert.Equal({"Invalid backup directory entered. Please make sure it exists."}, Texts)
        Assert.Equal(Folder & "newpics/", PicPath)
        Assert.Equal("10", GetReg("IdleTime"))
        ' The search tab is saved by its visible text, read back after index 1 was chosen.
        Assert.Equal(Tab, GetReg("SearchTab"))
        ' SetIni wrote the exe folder's ini; GetReg still reads the ini beside the database first.
        Assert.Equal(Folder & "newpics/", GetIni("ElteTo", "PicPath", Application.StartupPath & "\ElteTo.ini"))
        ' The ini beside the database still holds the earlier picture path, so GetReg returns it
        ' although PicPath changed.
        Assert.Equal(Folder & "pics/", GetReg("PicPath"))
        FBase.Dispose()
    End Sub

    <Fact>
    Public Sub SettingsUsersNeedAnAdministratorAndEmailNeedsItsPassword()
        Start()
        Dim Texts As New List(Of String)
        ' User builds a reply for the add-user dialog. It keeps any id already shown and sets the
        ' name to the id in capitals. It enters "p" twice as the password, picks the role, and
        ' collects any message that OK raises.
        Dim User = Function(Id As String, Admin As Boolean) Sub(F As Form)
                                                                 Dim U As FmAddUser = F
                                                                 If U.EnUserId.Text = "" Then U.EnUserId.Text = Id
                                                                 U.EnUserName.Text = Id.ToUpper
                                                                 U.EnPass1.Text = "p" : U.EnPass2.Text = "p"
                                                                 U.RBAdmin.Checked = Admin : U.RBUser.Checked = Not Admin
                                                                 Texts.AddRange(Answer(Sub() U.PBOk.PerformClick()))
                                                                 ' A refused dialog stays open, so it is closed here;
                                                                 ' an accepted one has already closed.
                                                                 If U.Visible Then U.Close()
                                                             End Sub
        InSettings(Sub(S)
                       ' Password log-in is switched on before any user is added.
                       S.CBPassword.Checked = True
                       ' The first user must be an administrator.
                       Answer(Sub() Click(S.PBAddUser), Sub(F) Texts.AddRange(Answer(Sub() User("bob", False)(F), Press("OK"))))
                       ' Once an administrator exists, the plain user is accepted as well, giving
                       ' two users.
                       Answer(Sub() Click(S.PBAddUser), User("ann", True))
                       Answer(Sub() Click(S.PBAddUser), User("bob", False))
                       Assert.Equal(2, S.LBUsers.Items.Count)
                       S.LBUsers.SelectedIndex = 0
                       ' Deleting the only administrator asks for confirmation first and is then
                       ' refused. Both texts are collected, in that order.
                       Texts.AddRange(Answer(Sub() Click(S.PBDeleteUser), Press("Yes"), Press("OK")))
                       ' E-mail on asks for a new password; off asks for it.
                       Answer(Sub() S.CBEmail.Checked = True, Sub(F)
                                                                  Dim A As fmAddPas = F
                                                                  A.ENPass1.Text = "mail" : A.EnPass2.Text = "mail"
                                                                  A.PBOk.PerformClick()
                                                              End Sub)
                       ' Turning e-mail on stores the new e-mail password under EPassword; the
                       ' test checks only that it is not empty.
                       Assert.NotEqual("", GetReg("EPassword"))
                       Answer(Sub() S.CBEmail.Checked = False, Sub(F)
                                                                   Dim P As FmPassword = F
                                                                   P.EnPassword.Text = "wrong"
                                                                   Texts.AddRange(Answer(Sub() P.PBOk.PerformClick(), Press("OK")))
                                                                   ' After the refusal, the dialog is cancelled, which
                                                                   ' leaves e-mail turned on, as the next assert shows.
                                                                   P.PBCancel.PerformClick()
                                                               End Sub)
                       Assert.True(S.CBEmail.Checked)
                       Answer(Sub() S.CBEmail.Checked = False, Sub(F)
                                                                   Dim P As FmPassword = F
                                                                   P.EnPassword.Text = "mail"
                                                                   ' The right password is accepted, so e-mail turns
                                                                   ' off and EPassword is cleared to "".
                                                                   P.PBOk.PerformClick()
                                                               End Sub)
                       Assert.False(S.CBEmail.Checked)
                       S.PBCancel.PerformClick()
                   End Sub)
        ' The four texts come from the plain first user being refused, the delete confirmation,
        ' the delete refusal, and the wrong e-mail password.
        Assert.Equal({"At least one user must be an administrator.", "Are you sure you want to delete this user?", "At least one user must be an administrator.  You may not delete this user until a new administrator is created.", "Invalid Password, try again!"}, Texts)
        Assert.Equal("", GetReg("EPassword"))
        ' Cancelling the settings form leaves in place the user saved from its own dialog, stored
        ' with type "U".
        Assert.Equal("U", Query("Select UserType from ProUser where UserId = 'bob'").Rows(0)(0))
        FBase.Dispose()
    End Sub

    <Fact>
    Public Sub StockCommentsAndLogosAreMaintained()
        Start()
        Dim Texts As New List(Of String)
        ' The logo file only has to exist to be copied; it holds two bytes.
        File.WriteAllBytes(Folder & "logo.bmp", {66, 77})
        InSettings(Sub(S)
                       Answer(Sub() Click(S.PBStock), Sub(F)
                                                          Dim L As FmStockList = F
                                                          ' Opened from the settings form, the stock list is
                                                          ' for upkeep only, so its Select button is hidden.
                                                          Assert.False(L.PBSelect.Visible)
                                                          Answer(Sub() L.PBAdd.PerformClick(), Sub(A As Form)
                                                                                                   Dim C As FmStockAdd = A
                                                                                                   C.EnDescription.Text = "Ice"
                                                                                                   ' OK with a description but no comment is refused.
                                                                                                   ' The comment is then filled in, and the second OK
                                                                                                   ' saves it.
                                                                                                   Texts.AddRange(Answer(Sub() C.PBOk.PerformClick(), Press("OK")))
                                                                                                   C.EnComment.Text = "Apply ice for 10 minutes."
                                                                                                   C.PBOk.PerformClick()
                                                                                               End Sub)
                                                          ' IndexOf finds the new entry by its text, so the
                                                          ' test does not depend on where the list places it.
                                                          L.LBList.SelectedIndex = L.LBList.Items.IndexOf("Ice")
                                                          Answer(Sub() L.PBEdit.PerformClick(), Sub(A As Form)
                                                                                                    Dim C As FmStockAdd = A
                                                                                                    Assert.Equal("Apply ice for 10 minutes.", C.EnComment.Text)
                                                                                                    C.EnComment.Text = "Apply ice for 20 minutes."
                                                                                                    C.PBOk.PerformClick()
                                                                                                End Sub)
                                                          Assert.Equal("Apply ice for 20 minutes.", Query("Select Comment from StockComments where Description = 'Ice'").Rows(0)(0))
                                                          L.LBList.SelectedIndex = L.LBList.Items.IndexOf("Ice")
                                                          ' Yes at the confirmation removes the entry from the
                                                          ' list shown.
                                                          Answer(Sub() L.PBDelete.PerformClick(), Press("Yes"))
                                                          Assert.DoesNotContain("Ice", L.LBList.Items.Cast(Of String))
                                                          L.PBCancel.PerformClick()
                                                      End Sub)
                       Answer(Sub() Click(S.PBLogos), Sub(F)
                                                          Dim L As FmLogos = F
                                                          L.EnName.Text = "Clinic"
                                                          ' Adding a logo asks for its file through an open
                                                          ' dialog. The file is copied into the picture
                                                          ' folder, as the end of the test checks.
                                                          Answer(Sub() L.PBAdd.PerformClick(), FileName(Folder & "logo.bmp", "Open"))
                                                          L.LBLogos.SelectedIndex = 0
                                                          ' Making the selected logo the default adds
                                                          ' "(Default)" to its entry, which reads name, file
                                                          ' name and mark.
                                                          L.PBDefault.PerformClick()
                                                          Assert.Equal({"Clinic - logo.bmp (Default)"}, L.LBLogos.Items.Cast(Of String))
                                                          L.LBLogos.SelectedIndex = 0
                                                          ' Removing the logo empties the list, while the
                                                          ' copied file stays in the picture folder.
                                                          Answer(Sub() L.PBRemove.PerformClick(), Press("Yes"))
                                                          Assert.Equal(0, L.LBLogos.Items.Count)
                                                          L.PBDone.PerformClick()
                                                      End Sub)
                       S.PBCancel.PerformClick()
                   End Sub)
        Assert.Equal({"A Comment must be entered."}, Texts)
        Assert.True(File.Exists(PicPath & "logo.bmp"))
        FBase.Dispose()
    End Sub

    <Fact>
    Public Sub LeftRightDialogListsTheProgramsExercisesAndTheirSide()
        Start()
        ' Two exercises are added to the program. GetExercise(1) is the second of them: the grid
        ' below shows row 1 as Left, while row 0 keeps Right.
        FBase.AddExercises("E1,E2")
        FBase.Exercises.GetExercise(1).Left = True
        InSettings(Sub(S)
                       Answer(Sub() Click(S.PBLeftRight), Sub(F)
                                                              Dim L As FmLeftRightCustom = F
                                                              Dim G As DataGridView = L.GR
                                                              Assert.Equal({"Cervical rotation stretch", "Right", "Cervical retraction isometric", "Left"},
                                                                           {G.Rows(0).Cells(0).Value, G.Rows(0).Cells(1).Value, G.Rows(1).Cells(0).Value, G.Rows(1).Cells(1).Value})
                                                              L.PBOk.PerformClick()
                                                          End Sub)
                       S.PBCancel.PerformClick()
                   End Sub)
        FBase.Dispose()
    End Sub

    <Fact>
    Public Sub LanguagesAreAddedAndDeleted()
        Start()
        Dim Texts As New List(Of String)
        InSettings(Sub(S)
                       Answer(Sub() S.PBLanguage.PerformClick(), Sub(F)
                                                                     Dim L As FmLanguage = F
                                                                     ' Adding the first extra language returns a message
                                                                     ' about translating the lists, kept as Texts(0).
                                                                     Texts.AddRange(Answer(Sub() L.PBAdd.PerformClick(), TypeIn("Spanish"), Press("OK")))
                                                                     Answer(Sub() L.PBAdd.PerformClick(), TypeIn("German"), Press("OK"))
                                                                     ' English plus the two added languages make three
                                                                     ' rows in the language recordset.
                                                                     Assert.Equal(3, DsLanguage.RecordCount)
                                                                     ' The dialog's list leaves out English. Index 0 is
                                                                     ' Spanish, whose delete is refused. Index 1 is
                                                                     ' German, deleted with no prompt, which leaves
                                                                     ' Spanish alone.
                                                                     L.LBList.SelectedIndex = 0
                                                                     Texts.AddRange(Answer(Sub() L.PBDelete.PerformClick(), Press("OK")))
                                                                     L.LBList.SelectedIndex = 1
                                                                     L.PBDelete.PerformClick()
                                                                     Assert.Equal({"Spanish"}, L.LBList.Items.Cast(Of String))
                                                                     L.PBCancel.PerformClick()
                                                                 End Sub)
                       S.PBCancel.PerformClick()
                   End Sub)
        Assert.Contains("translate the lists", Texts(0))
        Assert.Equal("Spanish may not be deleted.", Texts(1))
        ' Ordered by code, list 11 ends with English and Spanish, so German is gone from the table
        ' too.
        Assert.Equal({"English", "Spanish"}, Query("Select Description from ListCode where ListCode = 11 order by Code").Rows.Cast(Of DataRow).Select(Function(R) R(0)))
        FBase.Dispose()
    End Sub

    <Fact>
    Public Sub TranslateModeNeedsALanguageChosenBeforeDone()
        Start()
        ' As in the list test, a second language is inserted and DsLanguage requeried, so the
        ' dialog has a language to offer.
        Exec("Insert into ListCode (ListCode, Code, LanguageCode, Description, SubList, [Default], Conversion, Locked, Other, ListOrder) Values (11, 1, 0, 'Spanish', 0, 0, 0, 0, '', 1)")
        DsLanguage.Requery()
        Dim Results As New List(Of String)
        Dim Texts As New List(Of String)
        InSettings(Sub(S)
                       ' Checking Translate opens the language dialog at once.
                       Answer(Sub() S.CBTranslate.Checked = True, Sub(F)
                                                                      Dim L As FmLanguage = F
                                                                      ' Cancel with no language selected is refused with a
                                                                      ' message and the dialog stays open, so its
                                                                      ' DialogResult is still None.
                                                                      Texts.AddRange(Answer(Sub() L.PBCancel.PerformClick(), Press("OK")))
                                                                      Results.Add(L.DialogResult.ToString)
                                                                      L.LBList.SelectedIndex = 0
                                                                      ' With a language selected, Cancel closes the dialog
                                                                      ' and the choice is kept. TranslateCode holds the
                                                                      ' chosen language's code 1, stored with a leading
                                                                      ' space.
                                                                      L.PBCancel.PerformClick()
                                                                  End Sub)
                       S.PBCancel.PerformClick()
                   End Sub)
        Assert.Equal({"You must select a language to translate."}, Texts)
        Assert.Equal({"None"}, Results)
        Assert.Equal(" 1", GetReg("TranslateCode", ""))
        FBase.Dispose()
    End Sub

    ' --- 7. Facility menu ---

    <Fact>
    Public Sub FacilityFiltersGiveTheOfficesSearched()
        ' The Office setting names this copy's office, C1, whose facility row is added under
        ' CLINIC below.
        Start("Office=C1")
        ' The schema's hierarchy: MASTER (1) above CLINIC (2); C1 lies under CLINIC.
        Exec("Insert into Facility (FacilityId, ParentId, GarvizaCode) Values (3, 2, 'C1')")
        ' Unchecking all three filters leaves no criterion. GetMatrixOffice then shows a message
        ' and returns "0".
        For Each M As MenuItem In {FBase.ABElteTo, FBase.ABClinic, FBase.ABProfessional}
            M.Checked = False
        Next
        Assert.Equal({"You must select at least one search criteria under the Facility Menu setting."}, Answer(Sub() Assert.Equal("0", GetMatrixOffice()), Press("OK")))
        FBase.ABClinic.PerformClick()
        ' With only the clinic filter, the result is just the copy's own office.
        Assert.Equal("'C1'", GetMatrixOffice())
        FBase.ABElteTo.PerformClick()
        FBase.ABProfessional.PerformClick()
        ' The offices each filter gives are joined with repeats kept, so MASTER appears twice.
        ' Clicking the clinic filter off again drops only 'C1'.
        Assert.Equal("'MASTER','C1','CLINIC','MASTER'", GetMatrixOffice())
        FBase.ABClinic.PerformClick()
        Assert.Equal("'MASTER','CLINIC','MASTER'", GetMatrixOffice())
        FBase.Dispose()
    End Sub

    ' A facility server (a copy of the schema) with the current user's facilities, named in the exe folder's ini.
    Private Shared Function FacilityServer(ByVal Sql As String) As String
        ' GetTempFileName creates an empty file, which SQLite opens as an empty database.
        Dim Server As String = Path.GetTempFileName()
        ' The schema script in the Data folder beside the test assembly is copied next to the new
        ' database, then read back and run.
        File.Copy(Path.Combine(Path.GetDirectoryName(New Uri(GetType(AdminTests).Assembly.CodeBase).LocalPath), "Data", "schema.sql"), Server & ".sql", True)
        Using C As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Server)
            C.Open()
            ' The caller's SQL runs after the schema, so its rows go into the new tables. {user}
            ' becomes the current login name, so the facilities belong to whoever runs the tests.
            Call New Mono.Data.Sqlite.SqliteCommand(File.ReadAllText(Server & ".sql") & Sql.Replace("{user}", Environment.UserName), C).ExecuteNonQuery()
        End Using
        ' All three connection settings point at the same file, so whichever of them the program
        ' reads, it reaches this database.
        For Each K As String In {"SQLPOC", "SQLContract", "SQLDSN"}
            SetIni("ElteTo", K, Application.StartupPath & "\ElteTo.ini", "Data Source=" & Server)
        Next
        Return Server
    End Function

    <Fact>
    Public Sub KindredFacilityIsChosenAtTheStartAndFromTheMenu()
        FacilityServer("Insert into Facility_Profile Values (10, 'North Clinic', '1 North St', 'Alpha', 'NY', '10001', '555-0101', '555-0102'), " &
            "(20, 'South Clinic', '2 South St', 'Beta', 'NJ', '07001', '555-0201', '555-0202'); Insert into FacilityUser Values ('{user}', 10), ('{user}', 20);")
        ' The facility list appears while OpenProgram runs, so the dialog is answered inside
        ' Answer.
        Answer(Sub() OpenProgram("Kindred=True"), Sub(F As Form)
                                                      Dim Fm As FmFacilities = F
                                                      Assert.Equal({"North Clinic", "South Clinic"}, Fm.LB.Items.Cast(Of String))
                                                      Fm.LB.SelectedIndex = 1
                                                      ' Cancel after a choice still keeps it: the settings
                                                      ' then hold facility 20 with its name, address and
                                                      ' phone.
                                                      Fm.PBCancel.PerformClick()
                                                  End Sub)
        Assert.Equal({"20", "South Clinic", "2 South St", "555-0201"}, {GetReg("Office"), GetReg("Facility"), GetReg("Address1"), GetReg("Phone")})
        ShowStart()
        ' The window title is the product title, " - ", and the chosen facility's name.
        Assert.Equal(Security.Title & " - South Clinic", FBase.Text)
        ' The facility menu holds one item per facility, and the current one is checked.
        Dim Items = FBase.ABChooseFacility.MenuItems.Cast(Of MenuItem).ToList
        Assert.Equal({"North Clinic", "South Clinic"}, Items.Select(Function(M) M.Text))
        Assert.True(Items(1).Checked)
        ' Choosing the other facility from the menu stores its code and name, retitles the window
        ' and moves the check mark.
        Items(0).PerformClick()
        Assert.Equal({"10", "North Clinic"}, {GetReg("Office"), GetReg("Facility")})
        Assert.Equal(Security.Title & " - North Clinic", FBase.Text)
        Assert.True(Items(0).Checked And Not Items(1).Checked)
        FBase.Dispose()
    End Sub

    <Fact>
    Public Sub PhysioFacilityIsChosenAtTheStartAndFromTheMenu()
        FacilityServer("Insert into PTA_Facility Values ('E1', 'East Rehab', '3 East St', 'Gamma', 'PA', '19001', '555-0301', '555-0302', 'east.bmp'), " &
            "('W1', 'West Rehab', '4 West St', 'Delta', 'OH', '43001', '555-0401', '555-0402', NULL); Insert into PTA_UserFacility Values ('{user}', 'E1', 0), ('{user}', 'W1', 0);")
        ' This setting reads facilities from the second pair of tables, whose facility codes are
        ' text, such as W1.
        Answer(Sub() OpenProgram("Physio=True"), Sub(F As Form)
                                                     Dim Fm As FmFacilities = F
                                                     Assert.Equal({"East Rehab", "West Rehab"}, Fm.LB.Items.Cast(Of String))
                                                     Fm.LB.SelectedIndex = 1
                                                     Fm.PBCancel.PerformClick()
                                                 End Sub)
        ' The chosen facility's logo column is NULL and is stored as an empty FacLogoPath.
        ' Choosing the first facility later stores its east.bmp.
        Assert.Equal({"W1", "West Rehab", "4 West St", ""}, {GetReg("Office"), GetReg("Facility"), GetReg("Address1"), GetReg("FacLogoPath")})
        ShowStart()
        Assert.Equal(Security.Title & " - West Rehab", FBase.Text)
        Dim Items = FBase.ABChooseFacility.MenuItems.Cast(Of MenuItem).ToList
        Assert.Equal({"East Rehab", "West Rehab"}, Items.Select(Function(M) M.Text))
        Items(0).PerformClick()
        Assert.Equal({"E1", "East Rehab", "east.bmp"}, {GetReg("Office"), GetReg("Facility"), GetReg("FacLogoPath")})
        Assert.Equal(Security.Title & " - East Rehab", FBase.Text)
        Assert.True(Items(0).Checked And Not Items(1).Checked)
        FBase.Dispose()
    End Sub

    <Fact>
    Public Sub AlsatixClientIsTakenFromTheEmrServer()
        ' The temporary file becomes the EMR database. The setting points AlsatixDSN at it, and
        ' velviza4.mdb is then copied over it before the provider and visit rows are added.
        Dim Emr As String = Path.GetTempFileName()
        Start("AlsatixDSN=Data Source=" & Emr)
        File.Copy(Folder & "velviza4.mdb", Emr, True)
        Dim Name As String = System.Security.Principal.WindowsIdentity.GetCurrent().Name
        Using C As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Emr)
            C.Open()
            Call New Mono.Data.Sqlite.SqliteCommand("Insert into ProviderID Values (7, '" & Name.Substring(InStr(Name, "\")) & "', 'Dr Pat'); " &
                "Insert into Encounter (CSN, MRN, PROVIDERID, VISITDATE, CLIENTFIRST, CLIENTLAST, CLIENTDOB) Values ('C55', 'M9', 7, '2026-01-01', 'Ann', 'Smith', '1970-02-03')", C).ExecuteNonQuery()
        End Using
        Answer(Sub() FBase.ABAlsatix.PerformClick(), Sub(F As Form)
                                                         Dim A As FmAlsatix = F
                                                         ' Each client entry reads "Last, First (date of
                                                         ' birth)".
                                                         Assert.Equal({"Smith, Ann (1970-02-03)"}, A.LBClients.Items.Cast(Of String))
                                                         A.LBClients.SelectedIndex = 0
                                                         A.PBOk.PerformClick()
                                                     End Sub)
        ' Choosing the client fills in the program's client name and practitioner. StringHolder
        ' keeps the CSN, MRN and provider id, joined by "|".
        Assert.Equal("Smith, Ann", FBase.Exercises.Last_Name)
        Assert.Equal("Dr Pat", FBase.Exercises.Practitioner_Name)
        Assert.Equal("C55|M9|7", FBase.Exercises.StringHolder)
        FBase.Dispose()
    End Sub

    ' --- 8. Tips panel ---

    <Fact>
    Public Sub TipsPanelStepsThroughTheTipsAndTheRefreshTimerRunsOnce()
        Start("RefreshTabs=True")
        ' The panel opens on the first tip. With two tips, Next wraps from the second back to the
        ' first, and Prev steps back again.
        Assert.Equal("Double-click an exercise to add it to the program.", FBase.EnTip.Text)
        FBase.PBNext.PerformClick()
        Assert.Equal("Use the search tabs to narrow the exercise list by body area and type.", FBase.EnTip.Text)
        FBase.PBNext.PerformClick()
        Assert.Equal("Double-click an exercise to add it to the program.", FBase.EnTip.Text)
        FBase.PBPrev.PerformClick()
        Assert.Equal("Use the search tabs to narrow the exercise list by body area and type.", FBase.EnTip.Text)
        ' The refresh timer, started by the RefreshTabs setting, runs once.
        Pump()
        ' After the pump the timer is disabled, so it stopped itself after its single run.
        Assert.False(FBase.TimerRefresh.Enabled)
        FBase.Dispose()
    End Sub

    <Fact>
    Public Sub TipsVideoButtonStartsTheChosenTutorial()
        Start()
        ' Recorder must run first, because it writes bin/xdg-open, which is copied as the tutorial
        ' program below.
        Dim Log As String = Recorder()
        ' A tutorial is a program beside the pictures; this one records that it ran.
        File.Copy(Folder & "bin/xdg-open", PicPath & "settings_admin_logo.exe")
        ' chmod makes the copy executable so the program can start it.
        Process.Start("chmod", "+x " & PicPath & "settings_admin_logo.exe").WaitForExit()
        Answer(Sub() FBase.PBVideo.PerformClick(), Sub(F As Form)
                                                       Dim V As FmVideos = F
                                                       ' Index 2 picks the tutorial whose program is the
                                                       ' copied script. View starts it, and the script
                                                       ' writes its own path to the log.
                                                       V.RBTutorial.CheckedIndex = 2
                                                       V.PBView.PerformClick()
                                                       V.PBCancel.PerformClick()
                                                   End Sub)
        ' Opened waits for the log because the tutorial runs as a separate process.
        Assert.True(Opened(Log, "settings_admin_logo.exe"))
        FBase.Dispose()
    End Sub

    ' --- 10. Registration ---

    <Fact>
    Public Sub RegistrationRefusesEveryCode()
        Start()
        ' Demo is set so the register dialog shows its demonstration text. It must still be True
        ' after every code has been refused.
        Security.Demo = True
        ' A made-up code long enough to be read as a serial number and expiry.
        Dim Made As String = "0123-4567-89AB-CDEF-0123-4567-89AB-CDEF"
        Dim Texts As New List(Of String)
        ' Code types one code, presses OK and collects the message that follows into Texts.
        Dim Code = Sub(R As FmSerial, C As String)
                       R.EnCode.Text = C
                       Texts.AddRange(Answer(Sub() R.PBOk.PerformClick(), Press("OK")))
                   End Sub
        Answer(Sub() FBase.ABRegister.PerformClick(), Sub(F As Form)
                                                          Dim R As FmSerial = F
                                                          Assert.Contains("demonstration copy", R.Label1.Text)
                                                          ' An empty code gets a message of its own. Each
                                                          ' other code gets one starting "Invalid Code.".
                                                          Code(R, "")
                                                          Code(R, "ABCD-1234-EFGH")
                                                          Code(R, Made)
                                                          R.PBCancel.PerformClick()
                                                      End Sub)
        ' A refused code leaves the copy's serial number and expiry as they were.
        Assert.Equal("", Security.SerialNumber)
        Assert.Equal(#1/1/1900#, Security.ExpireDate)
        Answer(Sub() FBase.ABRegNewMod.PerformClick(), Sub(F As Form)
                                                           Dim R As FmSerial = F
                                                           Assert.Equal("Enter your registration code to activate your additional module(s).", R.Label1.Text)
                                                           Code(R, "1234")
                                                           Code(R, Made)
                                                           R.PBCancel.PerformClick()
                                                       End Sub)
        Assert.Equal("A registration code must be entered.", Texts(0))
        ' Five messages in all: three from the first dialog ("", the short code and Made) and two
        ' from the module dialog. Only the first is the empty-code message, leaving four
        ' invalid-code texts.
        Assert.Equal(5, Texts.Count)
        Assert.All(Texts.Skip(1), Sub(T) Assert.StartsWith("Invalid Code.", T))
        Assert.True(Security.Demo)
        FBase.Dispose()
    End Sub

    ' --- 11. Help, documents, web, update, about ---

    ' A stand-in for the desktop's opener and help viewer: it writes what it is given to a file.
    Private Shared Function Recorder() As String
        ' The bin folder is created under the test folder and put ahead of the rest of PATH below,
        ' so programs started by name find these scripts first.
        Dim Bin As String = Folder & "bin/"
        Directory.CreateDirectory(Bin)
        For Each N As String In {"xdg-open", "viewer"}
            ' Each script appends one line holding its own path and all its arguments to
            ' opened.txt. The log thus names both the program run and the file it was given.
            File.WriteAllText(Bin & N, "#!/bin/sh" & vbLf & "echo ""$0 $@"" >> " & Folder & "opened.txt" & vbLf)
            Process.Start("chmod", "+x " & Bin & N).WaitForExit()
        Next
        ' The change is made to this process's environment, so it stays in effect for later tests
        ' run in the same process.
        Environment.SetEnvironmentVariable("PATH", Bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        ' Pointing the help viewer variable at the second script lets the help tests see what help
        ' opens.
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Bin & "viewer")
        Return Folder & "opened.txt"
    End Function

    Private Shared Function Opened(ByVal Log As String, ByVal Text As String) As Boolean
        ' Polls up to 50 times, 100 ms apart, about five seconds in all, because started programs
        ' write the log in their own time. Returns False if the text never appears.
        For I As Integer = 1 To 50
            If File.Exists(Log) AndAlso File.ReadAllText(Log).Contains(Text) Then Return True
            Thread.Sleep(100)
        Next
        Return False
    End Function

    <Fact>
    Public Sub HelpAndGuidesReachTheirViewerWithTheRightFile()
        Start()
        Dim Log As String = Recorder()
        ' Help contents hands the help file in the test folder to the viewer.
        FBase.ABHelpContents.PerformClick()
        Assert.True(Opened(Log, Folder & "help.chm"))
        ' A dialog's help button opens its own topic.
        Answer(Sub() FBase.ABMaintPract.PerformClick(), Sub(F As Form)
                                                            CType(F, FmPract).PBHelp.PerformClick()
                                                            F.Close()
                                                        End Sub)
        ' The dialog's help button logs its own topic page.
        Assert.True(Opened(Log, "staff_maintain.htm"))
        ' The guide is a document handed to the desktop; without it the program says so.
        Assert.Equal({"Unable to find the tutorial."}, Answer(Sub() FBase.ABTutorial.PerformClick(), Press("OK")))
        ' Writing the guide into the picture folder lets the same command open it. Its content is
        ' a minimal header only.
        File.WriteAllText(PicPath & "velvizaGSG6.pdf", "%PDF-1.4")
        FBase.ABTutorial.PerformClick()
        Assert.True(Opened(Log, "velvizaGSG6.pdf"))
        FBase.Dispose()
    End Sub

    <Fact>
    Public Sub WebSupportTutorialsAndTheTabsLinksOpenOnTheDesktop()
        Start()
        Dim Log As String = Recorder()
        FBase.ABWeb.PerformClick()
        FBase.ABTechSupport.PerformClick()
        ' Program E's tutorials are videos beside the pictures.
        Security.Program = "E"
        For Each V As String In {"search_and_printing.mp4", "client_history.mp4"}
            File.WriteAllText(PicPath & V, "")
        Next
        FBase.ABTutHistory.PerformClick()
        ' The first link of each information tab and the library tab's purchase link.
        For Each T In FBase.TBMain2.Tabs.Cast(Of Infragistics.Win.UltraWinTabControl.UltraTab).Where(Function(X) X.TabPage.Name = "TPInfo" OrElse X.Text = "Library")
            Dim L As LinkLabel = AllControls(T.TabPage).OfType(Of LinkLabel).First
            ' A LinkLabel raises LinkClicked only through its protected OnLinkClicked. It is
            ' called by reflection with the label's first link, as a click on that link would.
            GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(L, {New LinkLabelLinkClickedEventArgs(L.Links(0))})
        Next
        ' Each expected piece must appear in the log. It is also the assert's message, so a
        ' failure names the piece that is missing. The list covers the web and support commands,
        ' the tutorial videos and the tabs' links.
        For Each S As String In {"http://www.vendor.example", "support.aspx", "client_history.mp4", "telsatec.htm", "insurance.asp", "fitsysco.example", "search_and_printing.mp4", "fitwellsupply.example"}
            Assert.True(Opened(Log, S), S)
        Next
        FBase.Dispose()
    End Sub

    <Fact>
    Public Sub UpdateCheckReadsTheVersionFromTheUpdateAddress()
        ' The port is drawn at random from 18000 to 18999, which lowers the chance of a clash with
        ' another listener.
        Dim Port As Integer = 18000 + New Random().Next(1000)
        Dim Version As String = "6.052"
        Using L As New HttpListener
            L.Prefixes.Add("http://127.0.0.1:" & Port & "/")
            L.Start()
            ' The server runs on its own thread so that the update check, made on the test thread,
            ' gets its answer. As a background thread it does not keep the process alive.
            Dim Serve As New Thread(Sub()
                                        Try
                                            While L.IsListening
                                                ' GetContext blocks until a request arrives.
                                                ' Stopping the listener makes it throw, and the
                                                ' empty Catch turns that into the thread's end.
                                                Dim C = L.GetContext()
                                                ' Only the update file's path returns Version. The
                                                ' lambda reads the variable at each request, so
                                                ' setting Version later changes the next reply.
                                                Dim B = Text.Encoding.ASCII.GetBytes(If(C.Request.Url.AbsolutePath = "/upd/pro6upg.txt", Version, ""))
                                                ' An empty body is sent with status 404, which the
                                                ' last check reports as a failure to read the file.
                                                C.Response.StatusCode = If(B.Length = 0, 404, 200)
                                                C.Response.OutputStream.Write(B, 0, B.Length)
                                                C.Response.Close()
                                            End While
                                        Catch
                                        End Try
                                    End Sub) With {.IsBackground = True}
            Serve.Start()
            Start("UpdateWeb=http://127.0.0.1:" & Port & "/upd/")
            ' A newer version asks to upgrade (Yes would download it and end the program).
            Assert.Equal({"A new version is available on the internet. Would you like to upgrade your software?"}, Answer(Sub() FBase.ABCheckForUpdate.PerformClick(), Press("No")))
            ' The program is version 6.0.5.1, as About shows it: 6.051.
            Version = "6.051"
            ' 6.051 equals the program's own version, so the check reports it up to date; the
            ' 6.052 served first was newer.
            Assert.Equal({"You already have the latest version."}, Answer(Sub() FBase.ABCheckForUpdate.PerformClick(), Press("OK")))
            ' A check that cannot read the update file says so.
            Version = ""
            ' With Version empty, the file returns 404. Single also asserts that exactly one
            ' message appears.
            Assert.StartsWith("Unable to check for updates: ", Answer(Sub() FBase.ABCheckForUpdate.PerformClick(), Press("OK")).Single)
            ' Stopping the listener ends the serving thread through the exception GetContext
            ' throws.
            L.Stop()
        End Using
        FBase.Dispose()
    End Sub

    <Fact>
    Public Sub AboutListsTheModulesNotOwned()
        Start()
        ' About lists the modules program E does not own, then a closing line.
        Security.Program = "E"
        Answer(Sub() FBase.ABHelpAbout.PerformClick(), Sub(F As Form)
                                                           Dim A As FmAbout = F
                                                           Assert.Equal(Security.Title, A.Label1.Text)
                                                           ' For program E, the base library appears in two
                                                           ' parts among the modules not owned.
                                                           Assert.Equal({"Base - Base exercise library", "Base - Base exercise library, part 2", "Contact your sales representative to find out about new modules."}, A.LBModule.Items.Cast(Of String))
                                                           A.Close()
                                                       End Sub)
        FBase.Dispose()
    End Sub
End Class
