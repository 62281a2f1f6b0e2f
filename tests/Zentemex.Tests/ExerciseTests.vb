''' <summary>
''' Drives the exercise features of the main window through their dialogs and checks the database
''' rows, picture files and lists they leave behind. Each test builds a fresh program with
''' OpenProgram, either directly or through Start or SearchAsAdmin. It then passes Answer an action
''' together with replies that handle, in order, each form that becomes visible. Replies made with
''' Work post their clicks through BeginInvoke, so the fixture's timer picks up any dialog a reply
''' opens and gives it the next reply. Helpers find controls by caption or name through AllControls,
''' and call protected framework members by reflection where no public entry exists.
''' </summary>
Public Class ExerciseTests
    ' Opens the main window with exercise 1 in the program list.
    Private Sub Start(Optional ByVal Settings As String = "")
        ' Settings is appended to the new ini file, so a caller can switch features on with lines
        ' such as Review=True; an empty string adds nothing.
        OpenProgram(Settings)
        FStart.ShowLogin()
        ' Pump lets the forms shown by the login handle their pending layout and events before
        ' FBase is used.
        Pump()
        FBase.AddExercises("E1")
    End Sub

    ''' <summary>
    ''' Reads the English row (Language_Code 0) of exercise Counter in library Code, which is 'E'
    ''' unless given; tests also read the user library 'U'. Rows(0) throws when no row matches, so a
    ''' missing exercise fails the test here rather than at an assertion.
    ''' </summary>
    Private Function Text(ByVal Counter As Integer, Optional ByVal Code As String = "E") As DataRow
        Return Query("select * from Exercise_Text where Exercise_Counter = ? and Exercise_Code = ? and Language_Code = 0", Counter, Code).Rows(0)
    End Function

    ' A reply that works the form later, so that the dialogs it opens get their own replies.
    Private Shared Function Work(Of T As Form)(ByVal A As Action(Of T)) As Action(Of Form)
        ' BeginInvoke only posts the call, so the fixture's timer tick returns and keeps watching
        ' for new forms while A runs later from the message loop. F is converted to T when A is
        ' called, so a reply written for another form type fails with a cast error inside the
        ' posted call.
        Return Sub(F As Form) F.BeginInvoke(Sub() A(F))
    End Function

    <Fact>
    Public Sub ViewEditSavesTextAndDosage()
        ' OpenProgram is called directly rather than through Start because the weight must be
        ' written after the database exists and before the exercise is added to the program list.
        OpenProgram()
        ' A stored weight is loaded with the exercise, so saving the dosage keeps it.
        Exec("Update Exercise_Text Set Weight = '5' where Exercise_Counter = 1 and Exercise_Code = 'E' and Language_Code = 0")
        FStart.ShowLogin()
        Pump()
        FBase.AddExercises("E1")
        Dim Shown As String = ""
        ' The FmView reply edits and saves; its save click raises the overwrite question, which
        ' Press("Yes") answers and whose text comes back as Msgs(0).
        Dim Msgs = Answer(Sub() FBase.ABViewEdit.PerformClick(),
            Work(Of FmView)(Sub(V)
                ' Shown is read before any edit, so it holds the library text the dialog loaded.
                Shown = V.EnText.Text
                V.EnText.Text = "Turn your head slowly."
                V.EnSpecial.Text = "Keep the shoulders down."
                V.EnSets.Text = "3"
                V.EnRepetitions.Text = "12"
                V.CBRest.Checked = True
                V.EnRest.Text = "20"
                ' Choosing seconds for the rest is expected to store Rest_Code 1 further down.
                V.CmRest.Text = "seconds"
                V.PBSave.PerformClick()
                V.PBOk.PerformClick()
            End Sub), Press("Yes"))
        Assert.StartsWith("Sit tall. Slowly turn your head", Shown)
        Assert.Contains("overwrite the parameters", Msgs(0))
        Dim R = Text(1)
        Assert.Equal("Turn your head slowly.", R("Exercise_Text"))
        Assert.Equal("Keep the shoulders down.", R("Exercise_Special_Instructions"))
        Assert.Equal(3, CInt(R("Sets")))
        Assert.Equal(12, CInt(R("Repetitions")))
        Assert.Equal(20, CInt(R("Rest")))
        Assert.Equal(1, CInt(R("Rest_Code")))
        Assert.Equal(10, CInt(R("Hold")))
        Assert.Equal("5", R("Weight"))
    End Sub

    ''' <summary>
    ''' Ticks, at any nesting depth of form F, each check box whose caption equals one of Names
    ''' exactly. First throws if a caption is missing, and boxes not named are left as they are.
    ''' </summary>
    Private Shared Sub Tick(ByVal F As Form, ByVal ParamArray Names() As String)
        For Each N In Names
            AllControls(F).OfType(Of CheckBox).First(Function(X) X.Text = N).Checked = True
        Next
    End Sub

    ' Searches the Find tab by anatomical name and gives the names listed.
    Private Function Find(ByVal Name As String) As String()
        Dim T = FBase.TBMain2.Tabs.Cast(Of Infragistics.Win.UltraWinTabControl.UltraTab).First(Function(X) X.Text = "Find")
        FBase.TBMain2.SelectedTab = T
        ' Pump lets the newly selected tab lay out its page before its controls are searched.
        Pump()
        Dim P As Control = T.TabPage
        AllControls(P).OfType(Of RadioButton).First(Function(X) X.Text = "Anatomical Name").Checked = True
        AllControls(P).OfType(Of RadioButton).First(Function(X) X.Text = "List").Checked = True
        ' Controls on this page are matched by their full names, suffix included.
        AllControls(P).First(Function(X) X.Name = "EnFind-1").Text = Name
        CType(AllControls(P).First(Function(X) X.Name = "PBSearch-1"), Button).PerformClick()
        ' The search fills the first list box whose name starts with LBSearch during PerformClick,
        ' so its items can be read right away; each is turned into a string for comparison.
        Return AllControls(P).OfType(Of ListBox).First(Function(X) X.Name.StartsWith("LBSearch")).Items.Cast(Of Object).Select(Function(X) CStr(X)).ToArray
    End Function

    <Fact>
    Public Sub AddedOwnExerciseIsSavedAndFoundBySearch()
        Start()
        ' The first form shown after Add Exercise is closed by Close; the FmView, FmCriteria and
        ' FmAddPic replies then answer, in turn, the dialogs that each Next button opens.
        Answer(Sub() FBase.ABAddExercise.PerformClick(), Close,
            Work(Of FmView)(Sub(V)
                                V.EnText.Text = "Press the palms together."
                                V.EnSets.Text = "2"
                                V.EnRepetitions.Text = "8"
                                ' Index 0 picks the first entry of each drop-down list, so neither
                                ' field is left empty.
                                V.CmRepetitions.SelectedIndex = 0
                                V.CmTimes.SelectedIndex = 0
                                V.PBNext.PerformClick()
                            End Sub),
            Work(Of FmCriteria)(Sub(C)
                                    C.EnName.Text = "Palm press"
                                    C.EnCommon.Text = "Hands together"
                                    Tick(C, "Cervical", "Isometrics")
                                    ' Item 1 of the muscle list is expected to be stored as
                                    ' Muscle_Number 1, and item 0 of the custom list as
                                    ' ExerciseCriteriaId 1, as the queries below check.
                                    C.LBMuscles.SetItemChecked(1, True)
                                    C.LBCustom.SetItemChecked(0, True)
                                    C.PBNext.PerformClick()
                                End Sub),
            Work(Of FmAddPic)(Sub(P) P.PBOk.PerformClick()))
        ' The new exercise is the first in the user library 'U', so it gets counter 1 alongside
        ' library exercise E1.
        Dim E = Query("select * from Exercise where Exercise_Code = 'U'").Rows(0)
        Assert.Equal({"Palm press", "Hands together", "1"}, {E("Exercise_Description"), E("CommonName"), CStr(E("Exercise_Counter"))})
        ' And on the two late-bound flag values is true only when both flags are set.
        Assert.True(E("Cervical_Flag") And E("Isometrics_Flag"))
        Assert.Equal("Press the palms together.", Text(1, "U")("Exercise_Text"))
        Assert.Equal(1, Query("select * from MELink where Exercise_Code = 'U' and Exercise_Counter = 1 and Muscle_Number = 1").Rows.Count)
        ' The library exercise with the same number keeps its muscles.
        Assert.Equal(1, Query("select * from MELink where Exercise_Code = 'E' and Exercise_Counter = 1").Rows.Count)
        Assert.Equal(1, Query("select * from ExerciseCriteriaLink where Exercise_Code = 'U' and Exercise_Counter = 1 and ExerciseCriteriaId = 1").Rows.Count)
        ' The Picture row holds the name without an extension, while the file in pics carries
        ' .cmp.
        Assert.Equal("US0001AS", Query("select Picture from Picture where Exercise_Code = 'U' and Exercise_Counter = 1").Rows(0)(0))
        Assert.True(File.Exists(Folder & "pics/US0001AS.cmp"))
        ' Searching for lower-case palm is expected to find Palm press, so the anatomical search
        ' is expected to ignore case.
        Assert.Equal({"Palm press"}, Find("palm"))
    End Sub

    ' Opens the main window for an administrator, searches the body area tab for cervical exercises and gives its page.
    Private Function SearchAsAdmin() As Control
        ' Each call starts from a new database, so the exercises a test edits or deletes do not
        ' carry over.
        OpenProgram()
        FStart.ShowLogin()
        GlobalUserType = "A" ' as an administrator's log-in leaves it
        ' The tab is chosen by its caption; First throws if none matches.
        Dim T = FBase.TBMain2.Tabs.Cast(Of Infragistics.Win.UltraWinTabControl.UltraTab).First(Function(X) X.Text = "Body Area")
        FBase.TBMain2.SelectedTab = T
        Pump()
        AllControls(T.TabPage).OfType(Of RadioButton).First(Function(X) X.Text = "List").Checked = True
        AllControls(T.TabPage).OfType(Of CheckBox).First(Function(X) X.Text = "Cervical").Checked = True
        ' The search runs inside PerformClick and fills LBSearch1, which View and the tests read
        ' from the returned page.
        CType(AllControls(T.TabPage).First(Function(X) X.Name = "PBSearch1"), Button).PerformClick()
        Return T.TabPage
    End Function

    ' Selects the named exercise in the tab's list and presses View.
    Private Sub View(ByVal P As Control, ByVal Name As String, ByVal ParamArray Replies() As Action(Of Form))
        ' IndexOf gives -1 for a name that is not listed, and setting -1 clears the selection, so
        ' View then acts with nothing selected.
        Dim L = AllControls(P).OfType(Of ListBox).First(Function(X) X.Name = "LBSearch1")
        L.SelectedIndex = L.Items.IndexOf(Name)
        ' Replies go straight to Answer, which expects them in the order the View click opens its
        ' forms.
        Answer(Sub() CType(AllControls(P).First(Function(X) X.Name = "PBView1"), Button).PerformClick(), Replies)
    End Sub

    <Fact>
    Public Sub CopyChangeCriteriaAndDeleteFromTheSearchTab()
        Dim P = SearchAsAdmin()
        Dim Named As String = ""
        ' Exercise 2 gets a weight so the copy made from it can be checked to carry Weight and
        ' Weight_Code over.
        Exec("Update Exercise_Text Set Weight = '5', Weight_Code = 1 where Exercise_Counter = 2 and Exercise_Code = 'E'")
        ' Cervical retraction isometric is exercise 2, whose text the copy is later checked
        ' against.
        View(P, "Cervical retraction isometric",
             Work(Of FmView)(Sub(V)
                                 ' Each click that opens a modal dialog returns only once its
                                 ' reply has closed it, so FmNewExercise, FmCriteria and the final
                                 ' Yes are answered in the order of these three clicks.
                                 V.PBCopy.PerformClick()
                                 V.PBCriteria.PerformClick()
                                 V.PBCancel.PerformClick()
                             End Sub),
             Work(Of FmNewExercise)(Sub(N)
                                        N.EnName.Text = "Chin tuck lying"
                                        N.EnCommon.Text = "Lying chin tuck"
                                        N.PBOk.PerformClick()
                                    End Sub),
             Work(Of FmCriteria)(Sub(C)
                                     ' Named is read before ticking, which shows the criteria
                                     ' dialog opened on the new copy rather than on exercise 2.
                                     Named = C.EnName.Text
                                     Tick(C, "Stretching")
                                     C.PBOK.PerformClick()
                                 End Sub), Press("Yes"))
        Assert.Equal("Chin tuck lying", Named)
        Dim E = Query("select * from Exercise where Exercise_Code = 'U' and Exercise_Counter = 1").Rows(0)
        Assert.Equal({"Chin tuck lying", "Lying chin tuck"}, {E("Exercise_Description"), E("CommonName")})
        ' The copy keeps the Cervical and Isometrics flags of the original and adds the Stretch
        ' flag ticked above.
        Assert.True(E("Cervical_Flag") And E("Isometrics_Flag") And E("Stretch_Flag"))
        Assert.Equal("Sit tall. Draw your chin straight back without tipping your head.", Text(1, "U")("Exercise_Text"))
        Assert.Equal({"5", "1"}, {Text(1, "U")("Weight").ToString, Text(1, "U")("Weight_Code").ToString})
        ' The copy gets no picture of its own; its row holds Blank.
        Assert.Equal("Blank", Query("select Picture from Picture where Exercise_Code = 'U' and Exercise_Counter = 1").Rows(0)(0))
        Assert.Equal(1, Query("select * from MELink where Exercise_Code = 'U' and Exercise_Counter = 1").Rows.Count)
        ' The criteria change reached only the copy: exercise 2 still has no Stretch flag.
        Assert.False(CBool(Query("select Stretch_Flag from Exercise where Exercise_Code = 'E' and Exercise_Counter = 2").Rows(0)(0)))
        Assert.Contains("Chin tuck lying", AllControls(P).OfType(Of ListBox).First(Function(X) X.Name = "LBSearch1").Items.Cast(Of String))

        ' Saved on closing, a rest that is not a number is not stored and the user is told.
        View(P, "Cervical rotation stretch",
             Work(Of FmView)(Sub(V)
                                 ' With Rest checked, the text ten cannot be read as a number.
                                 V.CBRest.Checked = True
                                 V.EnRest.Text = "ten"
                                 V.CmRest.Text = "seconds"
                                 ' Closing the form, instead of pressing a button, takes the save
                                 ' path; Yes answers the save question and OK the message about
                                 ' the rest.
                                 V.Close()
                             End Sub), Press("Yes"), Press("OK"))
        ' Exercise 1, Cervical rotation stretch, keeps its Rest of 0.
        Assert.Equal(0, CInt(Text(1)("Rest")))

        ' Deleting an exercise that a protocol uses asks twice and removes it from the protocol too.
        View(P, "Cervical rotation stretch", Work(Of FmView)(Sub(V) V.PBDelete.PerformClick()), Press("Yes"), Press("Yes"))
        ' Each table is checked for rows of E1; the table name is built from the fixed list here.
        For Each T In {"Exercise", "Exercise_Text", "Picture", "MELink", "Protocol"}
            Assert.Equal(0, Query("select * from " & T & " where Exercise_Code = 'E' and Exercise_Counter = 1").Rows.Count)
        Next
        ' The search list drops the deleted exercise without a new search.
        Assert.DoesNotContain("Cervical rotation stretch", AllControls(P).OfType(Of ListBox).First(Function(X) X.Name = "LBSearch1").Items.Cast(Of String))
    End Sub

    ' Clicks button I of the picture editor's toolbar.
    Private Shared Sub Tool(ByVal A As FmAddPic, ByVal I As Integer)
        GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(A.TBTools, {New ToolBarButtonClickEventArgs(A.TBTools.Buttons(I))})
    End Sub

    Private Shared Function FileReply(ByVal Name As String) As Action(Of Form)
        Return Sub(F As Form)
                   ' The first combo box that accepts typing takes the file name; DropDownList
                   ' boxes, which cannot be typed into, are skipped.
                   AllControls(F).OfType(Of ComboBox).First(Function(X) X.DropDownStyle <> ComboBoxStyle.DropDownList).Text = Name
                   ' Press builds a reply, and calling it with F applies it to this dialog at
                   ' once.
                   Press("Open")(F)
               End Sub
    End Function

    ' True when the picture is dark at the given fraction of its width, half way down.
    Private Shared Function Dark(ByVal I As Leadtools.RasterImage, ByVal X As Double) As Boolean
        Try
            Dim B As Bitmap = I.ConvertToGdiPlusImage()
            ' The pixel column is Width times X, rounded by CInt, and the row is half the height;
            ' for an 800 by 500 image and X 0.75 that is pixel (600, 250). Brightness under 0.5
            ' counts as dark. X must stay below 1, since Width times 1 is past the last column.
            Return B.GetPixel(CInt(B.Width * X), B.Height \ 2).GetBrightness < 0.5
        Catch Ex As NullReferenceException ' a viewer whose picture was released
            Return False
        End Try
    End Function

    <Fact>
    Public Sub PictureLoadedFromJpgIsFlippedSavedAndShownAgain()
        Dim P = SearchAsAdmin()
        Dim Jpg As String = Folder & "photo.jpg"
        ' The JPEG is 800 by 500, with its left half (columns 0 to 399) black and its right half
        ' white, so a flip can be seen from two pixels.
        Using B As New Bitmap(800, 500), G As Graphics = Graphics.FromImage(B)
            G.Clear(Color.White)
            G.FillRectangle(Brushes.Black, 0, 0, 400, 500)
            B.Save(Jpg, Imaging.ImageFormat.Jpeg)
        End Using
        Dim Shown As Leadtools.RasterImage = Nothing
        ' Replies are taken in the order forms appear: first the FmAddPic reply while the Modify
        ' click waits, then Close and FileReply for the two forms that follow the Load click, then
        ' OK and Yes for the message boxes that follow.
        View(P, "Cervical rotation stretch",
             Work(Of FmView)(Sub(V)
                                 V.PBModify.PerformClick()
                                 ' Read after the Modify click returns, so it is the picture the
                                 ' view shows once the editor has closed.
                                 Shown = V.ExPicture.Image
                                 V.PBCancel.PerformClick()
                             End Sub),
             Work(Of FmAddPic)(Sub(A)
                                   A.PBLoad.PerformClick()
                                   ' Toolbar button 23 is clicked after loading; the assertions
                                   ' expect the dark half on the right afterwards.
                                   Tool(A, 23)
                                   A.PBOk.PerformClick()
                               End Sub), Close, FileReply(Jpg), Press("OK"), Press("Yes"))
        ' The Picture row now names the file that was saved, which is then loaded back from pics.
        Assert.Equal("US0001AH", Query("select Picture from Picture where Exercise_Code = 'E' and Exercise_Counter = 1").Rows(0)(0))
        Dim Saved = New Leadtools.Codecs.RasterCodecs().Load(Folder & "pics/US0001AH.cmp")
        ' Dark at three quarters and light at one quarter is the mirror of the JPEG drawn above,
        ' checked both in the saved file and in the view.
        Assert.True(Dark(Saved, 0.75) And Not Dark(Saved, 0.25))
        Assert.True(Dark(Shown, 0.75) And Not Dark(Shown, 0.25))
        ' Pic w/ Name shows the results as pictures; Pump lets the viewers load their images
        ' before they are checked.
        AllControls(P).OfType(Of RadioButton).First(Function(X) X.Text = "Pic w/ Name").Checked = True
        Pump()
        ' Hidden viewers and viewers without an image are skipped; one matching viewer is enough.
        Assert.Contains(AllControls(P).OfType(Of Leadtools.WinForms.RasterImageViewer), Function(X) X.Visible AndAlso X.Image IsNot Nothing AndAlso Dark(X.Image, 0.75) And Not Dark(X.Image, 0.25))
    End Sub

    <Fact>
    Public Sub DeletedExerciseIsRestoredFromTheBackup()
        Start()
        Directory.CreateDirectory(Folder & "backup")
        ' The backup is copied before the deletes, so it still holds exercise 3 with its text and
        ' picture rows.
        File.Copy(Folder & "velviza4.mdb", Folder & "backup/velviza4.mdb")
        For Each T In {"Exercise", "Exercise_Text", "Picture"}
            Exec("Delete from " & T & " where Exercise_Code = 'E' and Exercise_Counter = 3")
        Next
        ' The first Restore click, with nothing selected, gives the error that OK answers. The
        ' second asks Yes to overwrite and then reports success with OK, which gives the three
        ' messages checked next.
        Dim Msgs = Answer(Sub() FBase.ABRestoreExer.PerformClick(),
            Work(Of FmEPRestore)(Sub(R)
                                     R.PBRestore.PerformClick()
                                     ' List items start with the description but hold more, so the
                                     ' index is found by prefix.
                                     R.LBList.SelectedIndex = R.LBList.Items.Cast(Of String).ToList.FindIndex(Function(X) X.StartsWith("Resisted mandibular depression"))
                                     R.PBRestore.PerformClick()
                                 End Sub), Press("OK"), Press("Yes"), Press("OK"))
        Assert.Equal({"You must select at least one exercise in order to restore.", "All selected information will be overwritten with the orginal information.  Are you sure you wish to continue?", "Successfully restored data."}, Msgs)
        Assert.Equal("Resisted mandibular depression", Query("select Exercise_Description from Exercise where Exercise_Code = 'E' and Exercise_Counter = 3").Rows(0)(0))
        Assert.StartsWith("Place your fist", Text(3)("Exercise_Text"))
        ' The restored exercise gets its picture row back, which holds Blank.
        Assert.Equal("Blank", Query("select Picture from Picture where Exercise_Code = 'E' and Exercise_Counter = 3").Rows(0)(0))
    End Sub

    ' A reply to an input box: types the text and presses OK.
    Private Shared Function Type(ByVal Text As String) As Action(Of Form)
        Return Sub(F As Form)
                   ' The first text box of the input box takes the text; the OK button then closes
                   ' it.
                   AllControls(F).OfType(Of TextBox).First.Text = Text
                   Press("OK")(F)
               End Sub
    End Function

    <Fact>
    Public Sub ReviewToolsStepThroughTheExercises()
        ' Both settings go into the ini file as separate lines joined by vbLf.
        Start("Review=True" & vbLf & "Master=True")
        Dim Numbers As New List(Of String)
        ' Type("1") answers the input box for the starting number; the view then steps forward to
        ' #2 and back to #1, and the criteria dialog that opens next gets the Face tick checked
        ' below.
        Answer(Sub() FBase.ABReview.PerformClick(), Type("1"),
            Work(Of FmView)(Sub(V)
                                V.PBNext.PerformClick()
                                Numbers.Add(V.LExerciseNumber.Text)
                                V.PBBack.PerformClick()
                                Numbers.Add(V.LExerciseNumber.Text)
                                V.PBCancel.PerformClick()
                            End Sub),
            Work(Of FmCriteria)(Sub(C)
                                    Tick(C, "Face")
                                    C.PBNext.PerformClick()
                                End Sub))
        Assert.Equal({"#2", "#1"}, Numbers)
        Assert.True(CBool(Query("select Face_Flag from Exercise where Exercise_Code = 'E' and Exercise_Counter = 1").Rows(0)(0)))
        ' A number that cannot be read makes Picture Review show a single validation message.
        Assert.Equal({"A valid number must be entered."}, Answer(Sub() FBase.ABPictureReview.PerformClick(), Type("x"), Press("OK")))

        Dim Shown As New List(Of String)
        Answer(Sub() FBase.ABCompare.PerformClick(),
            Work(Of FmCompare)(Sub(C)
                                   ' Showing exercise 2 and pressing Next moves to exercise 3,
                                   ' whose description is the second entry; one message box is
                                   ' answered by OK before Answer returns.
                                   C.EnNumber.Text = "2"
                                   C.PBShow.PerformClick()
                                   Shown.Add(C.LDescription.Text & "|" & C.EnText1.Text)
                                   C.PBNext.PerformClick()
                                   Shown.Add(C.LDescription.Text)
                                   C.PBNext.PerformClick()
                                   C.PBDone.PerformClick()
                               End Sub), Press("OK"))
        Assert.Equal({"Cervical retraction isometric|Sit tall. Draw your chin straight back without tipping your head.", "Resisted mandibular depression"}, Shown)
    End Sub

    <Fact>
    Public Sub TranslationIsSavedCountedAndShownInViewEdit()
        Start("Translate=True" & vbLf & "TranslateCode=1")
        ' Language 1 is added as Spanish, together with rows in language 1 for four more lists;
        ' one of them, repeticiones, is expected later as the repetitions unit.
        Exec("Insert into ListCode (ListCode, Code, LanguageCode, Description, SubList, [Default], Conversion, Locked, Other, ListOrder) Values " &
             "(11, 1, 0, 'Spanish', 0, 0, 0, 0, '', 1), (6, 1, 1, 'libras', 0, -1, 0, -1, '', 1), (7, 1, 1, 'segundos', 0, -1, 60, -1, '', 1), " &
             "(8, 1, 1, 'una vez al día', 0, -1, 7, -1, '', 1), (9, 1, 1, 'repeticiones', 0, -1, 0, -1, '', 1)")
        ' The five lists are read again so they hold the rows just inserted; otherwise they keep
        ' what they loaded at start-up.
        For Each L In {DsLanguage, DsTime, DsWeight, DsTimes, DsRep}
            L.Requery()
        Next
        Dim Title As String = ""
        ' Next stores the translation of exercise 1, as the query below shows; the two messages
        ' are answered with OK and then Yes, in the order they appear.
        Dim Msgs = Answer(Sub() FBase.ABTranslate.PerformClick(),
            Work(Of FmView)(Sub(V)
                                Title = V.Text
                                V.EnText.Text = "Siéntese derecho."
                                V.PBNext.PerformClick()
                                V.PBCancel.PerformClick()
                            End Sub), Press("OK"), Press("Yes"))
        Assert.Equal({"Valid Text information must be entered for the exercise.", "Do you wish to leave this exercise without saving it?"}, Msgs)
        Assert.Equal("Translate Exercise", Title)
        Assert.Equal("Siéntese derecho.", Query("select Exercise_Text from Exercise_Text where Exercise_Code = 'E' and Exercise_Counter = 1 and Language_Code = 1").Rows(0)(0))
        Msgs = Answer(Sub() FBase.ABStatistics.PerformClick(), Press("OK"))
        ' The expected text fixes both the counts and the spacing of the statistics message.
        Assert.Equal({"Statistics. Number of Exercises to Translate: 1 Translated: 0 English Words to Translate: 14 Total Words Translated: 0"}, Msgs)
        ' The language box of View/Edit shows the translation beside the English text.
        Dim Shown As New List(Of String)
        Answer(Sub() FBase.ABViewEdit.PerformClick(),
            Work(Of FmView)(Sub(V)
                                ' Index 1 of the language box is the Spanish language added above;
                                ' switching to it fills the text with the translation and shows
                                ' the English text in its own box.
                                V.CMLanguage.SelectedIndex = 1
                                Shown.AddRange({V.EnText.Text, V.EnEnglishText.Text, V.CmRepetitions.Text})
                                V.PBCancel.PerformClick()
                            End Sub))
        Assert.Equal({"Siéntese derecho.", Text(1)("Exercise_Text"), "repeticiones"}, Shown)
        ' Cancel saves the translation typed, here of exercise 2, the one left.
        Answer(Sub() FBase.ABTranslate.PerformClick(),
            Work(Of FmView)(Sub(V)
                                ' Exercise 2 is the exercise still without a translation, so
                                ' Translate opens it directly.
                                V.EnText.Text = "Lleve el mentón hacia atrás."
                                V.PBCancel.PerformClick()
                            End Sub))
        Assert.Equal("Lleve el mentón hacia atrás.", Query("select Exercise_Text from Exercise_Text where Exercise_Code = 'E' and Exercise_Counter = 2 and Language_Code = 1").Rows(0)(0))
    End Sub

    ' Sends a mouse event (Down, Move or Up) to a control at X, Y.
    Private Shared Sub Mouse(ByVal C As Control, ByVal Kind As String, ByVal X As Integer, ByVal Y As Integer, Optional ByVal B As MouseButtons = MouseButtons.Left)
        ' The method name is built from Kind, so only Down, Move and Up, written as shown, find
        ' OnMouseDown, OnMouseMove and OnMouseUp. Any other Kind leaves GetMethod with Nothing,
        ' and Invoke then fails. Each event has one click and no wheel delta.
        GetType(Control).GetMethod("OnMouse" & Kind, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(C, {New MouseEventArgs(B, 1, X, Y, 0)})
    End Sub

    Private Shared Function DarkCount(ByVal I As Leadtools.RasterImage) As Integer
        Dim B As Bitmap = I.ConvertToGdiPlusImage()
        Dim N As Integer
        ' Every second column and every second row is sampled, so a 300 by 300 image gives 150
        ' times 150, or 22,500, samples; N counts those with brightness under 0.5.
        For X As Integer = 0 To B.Width - 1 Step 2
            For Y As Integer = 0 To B.Height - 1 Step 2
                If B.GetPixel(X, Y).GetBrightness < 0.5 Then N += 1
            Next
        Next
        Return N
    End Function

    <Fact>
    Public Sub DrawingToolsPasteStockAndColourPhotos()
        Dim P = SearchAsAdmin()
        Dim Jpg As String = Folder & "photo.jpg"
        ' A plain 300 by 300 JPEG is enough here; it is only loaded into the second picture at the
        ' end.
        Using B As New Bitmap(300, 300)
            B.Save(Jpg, Imaging.ImageFormat.Jpeg)
        End Using
        Dim Counts As New List(Of Integer)
        Dim Clip As Point
        View(P, "Cervical rotation stretch",
             Work(Of FmView)(Sub(V)
                                 V.PBModify.PerformClick()
                                 V.PBCancel.PerformClick()
                             End Sub),
             Work(Of FmAddPic)(Sub(A)
                                   ' A drag along y = 40 from x 20 to x 200 with tool 11 is
                                   ' expected to draw a line, so the first count is above zero.
                                   Tool(A, 11)
                                   Mouse(A.ExPicture, "Down", 20, 40)
                                   Mouse(A.ExPicture, "Move", 200, 40)
                                   Mouse(A.ExPicture, "Up", 200, 40)
                                   Counts.Add(DarkCount(A.ExPicture.Image))
                                   ' Tool 9 and the drag from (10, 30) to (120, 50) mark the band
                                   ' that is copied next.
                                   Tool(A, 9)
                                   Mouse(A.ExPicture, "Down", 10, 30)
                                   Mouse(A.ExPicture, "Move", 120, 50)
                                   Mouse(A.ExPicture, "Up", 120, 50)
                                   A.ABCopy.PerformClick()
                                   ' Paste2 puts the copy in a floating ImPic control. Dragging it
                                   ' from (5, 5) to (45, 85) moves it by 40 and 80, and the
                                   ' expected Clip of (40, 80) is that move applied to a control
                                   ' starting at (0, 0).
                                   A.ABPaste2.PerformClick()
                                   Dim Im = AllControls(A).First(Function(X) X.Name = "ImPic")
                                   Mouse(Im, "Down", 5, 5)
                                   Mouse(Im, "Move", 45, 85)
                                   Mouse(Im, "Up", 45, 85)
                                   Clip = Im.Location
                                   ' Paste lays the moved copy onto the picture, so the dark count
                                   ' rises above that of the line alone.
                                   A.ABPaste.PerformClick()
                                   Counts.Add(DarkCount(A.ExPicture.Image))
                                   ' Saving as stock asks for a name in an input box, which
                                   ' Type("Arrow") answers; the name then appears in the stock
                                   ' list.
                                   A.ABSave.PerformClick()
                                   Counts.Add(A.CMStock.Items.IndexOf("Arrow"))
                                   ' Option 1 loads a photo as the second picture; the Close and
                                   ' FileReply replies answer the forms the load opens, and Yes
                                   ' answers the question after OK.
                                   A.RBPicture.CheckedIndex = 1
                                   A.PBLoad1.PerformClick()
                                   A.PBOk.PerformClick()
                               End Sub), Type("Arrow"), Close, FileReply(Jpg), Press("Yes"))
        Assert.True(Counts(0) > 0, "the line is drawn")
        Assert.Equal(New Point(40, 80), Clip)
        Assert.True(Counts(1) > Counts(0), "the copied band is pasted where the clip was moved")
        Assert.True(Counts(2) > 0, "the stock object is listed")
        Assert.Equal("Arrow", Query("select Name from Stock where ID = 0").Rows(0)(0))
        Assert.True(File.Exists(Folder & "pics/S00000.cmp"))
        ' The second picture's row is Picture_Seq 1, and its name is stored here with the .cmp
        ' extension.
        Assert.Equal("US0001BC.cmp", Query("select Picture from Picture where Exercise_Code = 'E' and Exercise_Counter = 1 and Picture_Seq = 1").Rows(0)(0))
        Assert.True(File.Exists(Folder & "pics/US0001BC.cmp"))
    End Sub
End Class
