' Handles the main form's menu and button commands. These cover translation statistics, opening
' FmView in review, translate and add modes, adding and maintaining search tabs, switching tab
' sets and search screens, and the context menu for the selected list entry. Most handlers build a
' dialog, set its flags or exercise, show it modally, then call RefreshTabs. Context actions read
' LBSelect.SelectedIndex and go through the shared Exercises collection, so the list box and the
' collection must stay in step. Menu check marks hold state: ABSearchScreen0 decides whether CTabs
' or CTabs2 receives SetTab.
Option Strict Off
Option Explicit On
Imports GrapeCity.ActiveReports
Partial Friend Class FmBase
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Declared WithEvents so the Handles clause on ABTelsatecTabs_Click can bind to it; it is one
    ''' of four tab-set items whose check marks the handlers below keep mutually exclusive.
    ''' </summary>
    Friend WithEvents ABTelsatecTabs As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' Reuses one recordset for four queries, closing it before each reopen. The first two count
    ''' code E exercises in the chosen counter set and those with text in the translation language.
    ''' The last two sum the words of text plus special instructions, first for language 0 and then
    ''' for the translation language. The results are shown in one message box.
    ''' </summary>
    Public Sub ABStatistics_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABStatistics.Click
        Dim Exercise As New CADORecordset
        Dim Sentence As Integer
        Dim Exercises As Short
        Dim ActiveExercises As Integer
        Dim ActiveSentence As Integer
        Dim NumberOfExercisesToCheck As Short

        Dim ExercisesToCheck As String
        Dim SQL As String
        ' The fragment starts with " or" and ends with two closing parentheses: one closes the IN
        ' list, the other closes the parenthesis opened by "(Exercise_Counter >= ". It must
        ' therefore be appended straight after that comparison, giving "(Exercise_Counter >= N or
        ' Exercise_Counter in (...))".
        ExercisesToCheck = " or Exercise_Counter in (" & "3472,3471,3450,3448,3447,3446,3445,3438,3437,3436,3434,3433,3432,3431,3430,3426,3425,3423,3422,3421," _
            & "3417,3416,3411,3392,3390,3382,3381,3379,3378,3377,3376,3373,3366,3365,3363,3360,3355,3352,3351,3347,3346," _
            & "3345,3341,3336,3334,3333,3332,3329,3328,3327,3326,3325,3324,3321,3320,3319,3290,3288,3287,3286,3277,3263," _
            & "3262,3261,3260,3255,3254,3253,3252,3251,3250,3249,3248,3247,3246,3245,3240,3238,3235,3234,3230,3219,3218," _
            & "3214,3213,3212,3204,3203,3197,3196,3195,3189,3188,3187,3186,3184,3182,3181,3180,3167,3166,3164,3162,3161," _
            & "3160,3159,3149,2976,2975,2974,2973,2972,2971,2963,2962,2959,2958,2956,2955,2954,2953,2949,2948,2944,2916," _
            & "2914,2911,2890,2889,2887,2886,2885,2884,2857,2856,2855,2846,2838,2837,2835,2834,2831,2822,2820,2818,2817," _
            & "2815,2814,2813,2811,2810,2809,2805,2804,2803,2802,2801,2797,2796,2795,2794,2789,2788,2777,2774,2768,2767," _
            & "2766,2765,2764,2757,2756,2744,2743,2742,2731,2729,2728,2726,2725,2720,2718,2715,2712,2711,2708,2699,2694," _
            & "2690,2688,2687,2686,2685,2683,2682,2681,2680,2679,2678,2677,2673,2666,2662,2661,2660,2650,2647,2640,2638," _
            & "2630,2628,2625,2624,2617,2616,2611,2609,2608,2605,2604,2603,2602,2577,2574,2573,2572,2571,2570,2569,2567," _
            & "2565,2564,2563,2558,2556,2555,2544,2539,2527,2526,2525,2506,2500,2492,2491,2485,2482,2480,2479,2478,2475," _
            & "2470,2469,2468,2466,2465,2463,2454,2453,2448,2444,2439,2435,2430,2429,2425,2424,2423,2419,2415,2411,2406," _
            & "2392,2390,2383,2376,2373,2372,2370,2369,2365,2327,2326,2319,2318,2315,2277,2249,2240,2154,2144,2077,2055," _
            & "2052,2048,2046,2045,2044,2037,2033,2026,1979,1972,1971,1967,1966,1922,1921,1918,1917,1914,1909,1908,1892," _
            & "1891,1862,1861,1850,1833,1822,1811,1804,1803,1802,1799,1792,1785,1784,1783,1782,1780,1778,1773,1771,1733," _
            & "1724,1723,1719,1718,1716,1715,1713,1711,1709,1697,1691,1688,1687,1683,1680,1668,1666,1663,1660,1656,1654," _
            & "1647,1643,1632,1619,1618,1617,1615,1613,1609,1607,1605,1604,1597,1596,1594,1592,1588,1587,1571,1563,1562," _
            & "1561,1555,1551,1549,1548,1547,1546,1545,1544,1543,1542,1541,1539,1535,1529,1528,1527,1526,1525,1519,1518," _
            & "1517,1516,1515,1514,1512,1511,1510,1509,1508,1506,1505,1504,1502,1501,1490,1484,1478,1466,1464,1463,1454," _
            & "1446,1445,1441,1439,1433,1432,1431,1424,1415,1411,1410,1408,1405,1404,1396,1394,1393,1392,1391,1390,1389," _
            & "1388,1384,1383,1379,1378,1365,1360,1346,1345,1344,1343,1342,1341,1340,1339,1337,1326,1325,1322,1321,1320," _
            & "1319,1315,1304,1296,1295,1294,1293,1274,1259,1258,1246,1245,1244,1238,1236,1232,1230,1227,1226,1225,1224," _
            & "1223,1222,1220,1210,1209,1203,1199,1198,1090,1089,1088,1087,1082,1081,1080,1079,1077,1058,1052,1051,1042," _
            & "1041,1039,1036,1035,1033,1031,1028,1026,1024,1023,1022,1019,1018,1017,1015,1014,1009,1003,961,958,954,938," _
            & "929,919,918,916,915,900,899,894,891,887,885,877,876,873,862,859,858,855,848,846,839,830,829,828,826,825,818," _
            & "816,815,762,755,748,744,743,724,715,711,710,700,696,695,694,692,691,689,682,674,665,664,648,628,626,613,595," _
            & "594,593,587,572,553,525,522,517,513,512,507,504,502,495,492,491,490,489,488,468,467,462,461,426,423,345,344," _
            & "343,329,316,294,286,285,283,276,270,266,265,264,262,261,254,253,252,251,238,226,224,218,188,187,166,137,135," _
            & "117,112,111,109,104,103,100,99,98,97,96,95,93,74,73,64,63,61,59,57,56,40,34,33,30,29,28,26,25,23,16,14,13," _
            & "11,3))"

        'HOW MANY EXERCISES FIRST?
        Cursor.Current = Windows.Forms.Cursors.WaitCursor
        ' Every counter at or above this value is included whatever the fixed list holds; the list
        ' adds the lower counters that also count.
        NumberOfExercisesToCheck = 3473
        ' Str adds a leading space for positive numbers, so Str(3473) gives " 3473"; the SQL is
        ' valid with or without that space, as the plain concatenation in the second query shows.
        SQL = "Select Count(*) from Exercise " _
            & "where Exercise_Code = 'E' and " _
            & "(Exercise_Counter >= " & Str(NumberOfExercisesToCheck) & ExercisesToCheck

        ' Count(*) returns a single row, so Fields(0) is the count; it is stored in a Short, so it
        ' must fit 32767.
        Exercise.Open(SQL, DB, False)
        'TRY TO GET ALL EXERCISES
        Exercises = Exercise.Fields(0).Value
        'HOW MANY ACTIVE EXERCISES ?
        SQL = "Select Count(*) from Exercise_Text " _
        & "where Exercise_Code = 'E' and Language_Code = " _
        & Val(GetReg("TranslateCode", "1")) & " and "
        SQL = SQL & "(Exercise_Counter >= " & NumberOfExercisesToCheck & ExercisesToCheck

        ' The recordset must be closed before Open is called again on the same object.
        Exercise.Close()
        Exercise.Open(SQL, DB, False)
        ActiveExercises = Exercise.Fields(0).Value
        'GET ALL SENTENCES
        SQL = "Select Exercise_Text, Exercise_Special_Instructions from Exercise_Text " _
        & "where Exercise_Code = 'E' and "
        ' Language 0 is the source text; the message labels these totals as English words to
        ' translate.
        SQL = SQL & "Language_Code = 0 and " _
        & "(Exercise_Counter >= " & Str(NumberOfExercisesToCheck) & ExercisesToCheck

        Exercise.Close()
        Exercise.Open(SQL, DB, False)
        Sentence = 0
        ' Only the special instructions column is checked for DBNull; Exercise_Text goes to
        ' WordCount as it stands.
        Do Until (Exercise.EOF)
            Sentence = Sentence + WordCount(Exercise.Fields(0).Value)
            If Not IsDBNull(Exercise.Fields(1).Value) Then
                Sentence = Sentence + WordCount(Exercise.Fields(1).Value)
            End If
            Exercise.MoveNext()
        Loop
        SQL = "Select Exercise_Text, Exercise_Special_Instructions from Exercise_Text " _
        & "where Exercise_Code = 'E' and "
        ' Same filter as the count of translated exercises, so the word total covers exactly those
        ' rows.
        SQL = SQL & "Language_Code = " & Val(GetReg("TranslateCode", "1")) & " and " _
        & "(Exercise_Counter >= " & Str(NumberOfExercisesToCheck) & ExercisesToCheck

        Exercise.Close()
        Exercise.Open(SQL, DB, False)
        ActiveSentence = 0
        Do Until (Exercise.EOF)
            ActiveSentence = ActiveSentence + WordCount(Exercise.Fields(0).Value)
            If Not IsDBNull(Exercise.Fields(1).Value) Then
                ActiveSentence = ActiveSentence + WordCount(Exercise.Fields(1).Value)
            End If
            Exercise.MoveNext()
        Loop
        Exercise.Close()
        ' The wait cursor is reset before the message box so the user is not shown a busy cursor
        ' while reading it.
        Cursor.Current = Windows.Forms.Cursors.Default

        ' Str's leading space separates each number from its label, e.g. "Translated: 12".
        MsgBox("Statistics. Number of Exercises to Translate:" & Str(Exercises) & " Translated:" & Str(ActiveExercises) _
            & " English Words to Translate:" & Str(Sentence) & " Total Words Translated:" & Str(ActiveSentence), , Security.Title)
    End Sub

    ''' <summary>
    ''' Popup forwards to Click so the command runs whichever of the two events the menu item
    ''' raises.
    ''' </summary>
    Public Sub ABTranslate_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABTranslate.Popup
        ABTranslate_Click(eventSender, eventArgs)
    End Sub
    Public Sub ABTranslate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABTranslate.Click
        Dim NewView As New FmView
        ' The flag must be set before ShowDialog, which blocks until the view closes.
        NewView.TranslateFlag = True
        NewView.ShowDialog()
    End Sub
    Public Sub ABTutorial_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABTutorial.Popup
        ABTutorial_Click(eventSender, eventArgs)
    End Sub
    Public Sub ABTutorial_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABTutorial.Click
        ' Program "E" opens one guide; any other value opens the other. Both are looked for in the
        ' folder stored under PicPath, with a built-in default.
        If Security.Program = "E" Then
            StartDoc(GetReg("PicPath", "d:\exerpro\") & "exexpertGSG6.pdf")
        Else
            StartDoc(GetReg("PicPath", "d:\exerpro\") & "velvizaGSG6.pdf")
        End If
    End Sub
    Public Sub ABAddExercise_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABAddExercise.Popup
        ABAddExercise_Click(eventSender, eventArgs)
    End Sub
    ''' <summary>
    ''' Blocked for program E without module 14. Otherwise opens FmView in add mode on a new
    ''' exercise. When GlobalMaster is True it keeps reopening a fresh view until one sets
    ''' CancelFlag, and each new view is prefilled with the text and special instructions of the one
    ''' just closed.
    ''' </summary>
    Public Sub ABAddExercise_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABAddExercise.Click
        Dim ExerciseText, SpecialText As String
        Dim AddExercise As FmView
        ExerciseText = ""
        SpecialText = ""
        ' And evaluates GetModule(14) even when Program is not "E"; the feature is refused only
        ' when both conditions hold.
        If Security.Program = "E" And Not Security.GetModule(14) Then
            MsgBox("The advanced features module must be purchased to enable this feature.", , Security.Title)
            Exit Sub
        End If
        WarningMessage("E")
        AddExercise = New FmView
        AddExercise.Exercise = New CExercise(-1, "", "M", False)
        AddExercise.AddFlag = True
        ' The first view gets its (empty) texts through its own ExerciseText and SpecialText
        ' properties; later passes set them on the Exercise object instead.
        AddExercise.ExerciseText = ExerciseText
        AddExercise.SpecialText = SpecialText
        AddExercise.ShowDialog()
        If GlobalMaster = True Then
            ' If the first dialog already set CancelFlag the loop body never runs.
            Do Until AddExercise.CancelFlag = True
                ExerciseText = AddExercise.Exercise.Exercise_Text
                SpecialText = AddExercise.Exercise.Exercise_Special_Instructions
                ' The old view is dropped so each pass shows a new FmView with a new CExercise
                ' rather than reusing the closed form.
                AddExercise = Nothing
                AddExercise = New FmView
                AddExercise.Exercise = New CExercise(-1, "", "M", False)
                AddExercise.AddFlag = True
                AddExercise.Exercise.Exercise_Text = ExerciseText
                AddExercise.Exercise.Exercise_Special_Instructions = SpecialText
                AddExercise.ShowDialog()
            Loop
        End If
    End Sub
    ''' <summary>
    ''' Custom search tabs use only TabId 1000 and 1001; this picks the free one, or refuses when
    ''' both exist, before showing FmAddTab1.
    ''' </summary>
    Private Sub ABNewTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABNewTab.Click
        Dim NewTab As FmAddTab1
        Dim Exercise As New CADORecordset
        If Security.Program = "E" And Not Security.GetModule(14) Then
            MsgBox("The advanced features module must be purchased to enable this feature.", , Security.Title)
            Exit Sub
        End If
        Exercise.Open("Select TabId from Tabs where TabId in (1000, 1001) order by TabId", DB, False)
        ' Two rows means both custom IDs are taken.
        If Exercise.RecordCount = 2 Then
            MsgBox("Only 2 Custom Search Tabs may be added. To add a new custom search tab " _
            & "remove an existing custom search tab by selecting Search Tabs/Maintain Custom Search " _
            & "Tab from the menu.", , Security.Title)
            Exercise.Close()
            Exit Sub
        End If
        NewTab = New FmAddTab1
        ' Ordering by TabId makes the first row the lowest ID in use. No rows gives 1000; only
        ' 1000 gives 1001; only 1001 means the first row is 1001, which falls to the Else branch
        ' and gives 1000.
        If Exercise.EOF Then
            NewTab.TabId = 1000
        ElseIf Exercise.Fields("TabId").Value = 1000 Then
            NewTab.TabId = 1001
        Else
            NewTab.TabId = 1000
        End If
        Exercise.Close()
        NewTab.ShowDialog()
        ' RefreshTabs runs after the modal dialog closes so the tab controls pick up any tab it
        ' stored.
        RefreshTabs()
    End Sub
    Private Sub ABMaintainTabs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABMaintainTabs.Click
        Dim NewTab As New FmMaintainTabs
        NewTab.ShowDialog()
        RefreshTabs()
    End Sub
    Private Sub ABSearchScreen_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
            Handles ABSearchScreen0.Click, ABSearchScreen1.Click
        ' Index is the item's position within its parent menu. Position 10 selects the first
        ' search screen and sets CBTabs; any other position selects the second and sets CBVisual.
        ' The check boxes always mirror the menu marks.
        Dim SendMenu As MenuItem = sender
        If SendMenu.Index = 10 Then
            ABSearchScreen0.Checked = True
            ABSearchScreen1.Checked = False
            CBVisual.Checked = False
            CBTabs.Checked = True
        Else
            ABSearchScreen0.Checked = False
            ABSearchScreen1.Checked = True
            CBVisual.Checked = True
            CBTabs.Checked = False
        End If
    End Sub
    Private Sub ABWeb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABWeb.Click
        Call StartDoc("http://" & GetReg("SupplierWeb", "www.vendor.example"))
    End Sub
    Private Sub ABTechSupport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABTechSupport.Click
        Call StartDoc(GetReg("SupplierSupport", "http://www.vendor.example/support.aspx"))
    End Sub
    Private Sub ABReview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABReview.Click
        Dim ANumber As String
        Dim ReviewExercise As CExercise
        Dim AView As FmView
        ' Cancelling the input box returns an empty string, which goes through the same IsNumber
        ' check as typed text.
        ANumber = InputBox("Enter the number of the exercise you want to start with.", Security.Title)
        If Not IsNumber(ANumber) Then
            MsgBox("A valid number must be entered.", , Security.Title)
            Exit Sub
        End If
        ' Unlike the add path, the exercise is built with code "E" and then loaded from the
        ' database before the view is shown.
        ReviewExercise = New CExercise(CInt(ANumber), "E", "M", False)
        ReviewExercise.GetFromDB(True)
        AView = New FmView
        AView.ReviewFlag = True
        AView.Exercise = ReviewExercise
        AView.ShowDialog()
    End Sub
    Private Sub ABCompare_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABCompare.Click
        Dim CompareScreen As New FmCompare
        CompareScreen.ShowDialog(Me)
    End Sub
    ''' <summary>
    ''' Same steps as ABReview_Click, but the view is opened with PicReviewFlag instead of
    ''' ReviewFlag.
    ''' </summary>
    Private Sub ABPictureReview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABPictureReview.Click
        Dim ANumber As String
        Dim ReviewExercise As CExercise
        Dim AView As FmView
        ANumber = InputBox("Enter the number of the exercise you want to start with.", Security.Title)
        If Not IsNumber(ANumber) Then
            MsgBox("A valid number must be entered.", , Security.Title)
            Exit Sub
        End If
        ReviewExercise = New CExercise(CInt(ANumber), "E", "M", False)
        ReviewExercise.GetFromDB(True)
        AView = New FmView
        AView.PicReviewFlag = True
        AView.Exercise = ReviewExercise
        AView.ShowDialog()
    End Sub
    Private Sub ABActivityLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABActivityLog.Click
        Dim AActivity As New FmActivity
        AActivity.ShowDialog(Me)
    End Sub
    Private Sub ABReviewTranslations_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABReviewTranslations.Click
        Dim ReviewTranslate As FmView
        ReviewTranslate = New FmView
        ReviewTranslate.TranslateFlag = True
        ' Both flags are set, so the view gets translation mode together with the review flag.
        ReviewTranslate.TranslateReviewFlag = True
        ReviewTranslate.ShowDialog()
    End Sub
    Private Sub ABPrintWorksheet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABPrintWorksheet.Click
        Dim ExerciseWorksheet As New rptWorksheet

        ' Run generates the report pages, so it must come before Document.Print. Print(True,
        ' False) shows the print dialog without the progress dialog.
        ExerciseWorksheet.Run()
        ExerciseWorksheet.Document.Name = "" 'blank name
        ExerciseWorksheet.Document.Print(True, False)
    End Sub
    Private Sub ABMaintainCustomTabs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABMaintainCustomTabs.Click
        Dim NewTab As FmMaintainTabs
        If Security.Program = "E" And Not Security.GetModule(14) Then
            MsgBox("The advanced features module must be purchased to enable this feature.", , Security.Title)
            Exit Sub
        End If
        NewTab = New FmMaintainTabs
        ' The same form opened from ABMaintainTabs_Click runs without Custom; this entry sets it
        ' and is gated by module 14 like the other advanced features.
        NewTab.Custom = True
        NewTab.ShowDialog()
        RefreshTabs()
    End Sub
    Private Sub ABPrintManual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABPrintManual.Click
        If Security.Program = "E" Then
            StartDoc(GetReg("PicPath", "d:\exerpro\") & "exexpertUM6.pdf")
        Else
            StartDoc(GetReg("PicPath", "d:\exerpro\") & "velvizaUM6.pdf")
        End If
    End Sub
    Private Sub ABShowTabs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABShowTabs.Click
        Dim GetTabs As New FmShowTabs

        ' After the dialog, RefreshTabs rebuilds the tabs. Then the tab named under SearchTab
        ' (default "Body Area") is selected on whichever tab control the ABSearchScreen0 mark says
        ' is active.
        GetTabs.ShowDialog(Me)
        RefreshTabs()
        If ABSearchScreen0.Checked Then
            CTabs.SetTab(GetReg("SearchTab", "Body Area"))
        Else
            CTabs2.SetTab(GetReg("SearchTab", "Body Area"))
        End If
    End Sub
    ''' <summary>
    ''' The four tab-set handlers act like radio items: each checks its own item and clears the
    ''' other three before RefreshTabs runs. This handler and the next two also show a demonstration
    ''' notice first.
    ''' </summary>
    Private Sub ABExerciseProTabs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABExerciseProTabs.Click
        ABExerciseProTabs.Checked = True
        ABExpertTabs.Checked = False
        ABActiveCareTabs.Checked = False
        ABTelsatecTabs.Checked = False
        MsgBox("This is a demonstration copy of Exercise Pro for rehabilitation. " _
            & "All content may be viewed but not printed. To return to the Thera-Band® " _
            & "Collection choose Search Tabs from the menu and select Thera-Band® Collection.", , Security.Title)
        RefreshTabs()
        If ABSearchScreen0.Checked Then
            CTabs.SetTab(GetReg("SearchTab", "Body Area"))
        Else
            CTabs2.SetTab(GetReg("SearchTab", "Body Area"))
        End If
    End Sub

    Private Sub ABActiveCareTabs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABActiveCareTabs.Click
        ABExerciseProTabs.Checked = False
        ABExpertTabs.Checked = False
        ABActiveCareTabs.Checked = True
        ABTelsatecTabs.Checked = False
        MsgBox("This is a demonstration copy of Exercise Pro - Active Care for Chiropractic. " _
            & "All content may be viewed but not printed. To return to the Thera-Band® " _
            & "Collection choose Search Tabs from the menu and select Thera-Band® Collection.", , Security.Title)
        RefreshTabs()
        If ABSearchScreen0.Checked Then
            CTabs.SetTab(GetReg("SearchTab", "Body Area"))
        Else
            CTabs2.SetTab(GetReg("SearchTab", "Body Area"))
        End If
    End Sub

    Private Sub ABExpertTabs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABExpertTabs.Click
        ABExerciseProTabs.Checked = False
        ABExpertTabs.Checked = True
        ABActiveCareTabs.Checked = False
        ABTelsatecTabs.Checked = False
        MsgBox("This is a demonstration copy of Exercise Expert for personal training and general wellness. " _
            & "All content may be viewed but not printed. To return to the Thera-Band® " _
            & "Collection choose Search Tabs from the menu and select Thera-Band® Collection.", , Security.Title)
        RefreshTabs()
        If ABSearchScreen0.Checked Then
            CTabs.SetTab(GetReg("SearchTab", "Body Area"))
        Else
            CTabs2.SetTab(GetReg("SearchTab", "Body Area"))
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other three tab-set handlers, this one shows no notice and selects tab 0 by
    ''' position instead of the registry tab name.
    ''' </summary>
    Private Sub ABTelsatecTabs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABTelsatecTabs.Click
        ABExerciseProTabs.Checked = False
        ABExpertTabs.Checked = False
        ABActiveCareTabs.Checked = False
        ABTelsatecTabs.Checked = True
        RefreshTabs()
        If ABSearchScreen0.Checked Then
            CTabs.SetTab(0)
        Else
            CTabs2.SetTab(0)
        End If
    End Sub
    ''' <summary>
    ''' Sets which context-menu items apply to the selected entry. With nothing selected every item
    ''' is disabled. An entry that is neither exercise nor topic also disables all items. A topic
    ''' keeps only the items outside the program, favorites and move group. An exercise gets the
    ''' check mark that matches its program.
    ''' </summary>
    Private Sub MMSelect_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles MMSelect.Popup
        Dim [Single] As MenuItem
        If LBSelect.SelectedIndex = -1 Then
            For Each [Single] In MMSelect.MenuItems
                [Single].Enabled = False
            Next
            Exit Sub
        End If
        For Each [Single] In MMSelect.MenuItems
            [Single].Enabled = True
        Next
        ' Marks are cleared and the three program items re-enabled on each popup, since a topic
        ' selection on an earlier popup left them disabled.
        ABWarmup.Checked = False
        ABWarmup.Enabled = True
        ABWorkout.Checked = False
        ABWorkout.Enabled = True
        ABCoolDown.Checked = False
        ABCoolDown.Enabled = True
        If Not Exercises.IsExercise(LBSelect.SelectedIndex) Then
            If Not Exercises.IsTopic(LBSelect.SelectedIndex) Then
                For Each [Single] In MMSelect.MenuItems
                    [Single].Enabled = False
                Next
            Else
                ABWarmup.Enabled = False
                ABWorkout.Enabled = False
                ABCoolDown.Enabled = False
                ABFavorites.Enabled = False
                ABMoveUp.Enabled = False
                ABMoveDown.Enabled = False
            End If
        Else
            ' "U" checks Warm Up, "C" checks Cool Down, and any other program code checks Workout.
            If Exercises.GetProgram(LBSelect.SelectedIndex) = "U" Then
                ABWarmup.Checked = True
            ElseIf Exercises.GetProgram(LBSelect.SelectedIndex) = "C" Then
                ABCoolDown.Checked = True
            Else
                ABWorkout.Checked = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only for menu items wired to it with AddHandler. Position
    ''' 0 stores practitioner -1. Position k steps DsPractitioner k-1 times from the first record,
    ''' so position 1 takes the first record and position 3 the third.
    ''' </summary>
    Private Sub ABUser_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Index As Integer
        Dim MenuChoice As MenuItem
        Dim PractitionerCode As Integer
        Dim SQL As String

        MenuChoice = sender
        Index = 0
        If MenuChoice.Index = 0 Then
            PractitionerCode = -1
        Else
            DsPractitioner.MoveFirst()
            Index = 0
            Do Until Index = MenuChoice.Index - 1
                DsPractitioner.MoveNext()
                Index = Index + 1
            Loop
            PractitionerCode = DsPractitioner.Fields("Practitioner_Code").value
        End If
        SQL = "Insert into Favorites (Practitioner_Code, Exercise_Counter, Exercise_Code) "
        SQL = SQL & "Values (" & PractitionerCode & ", "
        SQL = SQL & Exercises.GetExercise(LBSelect.SelectedIndex).Exercise_Counter.ToString & ", '"
        ' Single quotes in the code are doubled so the value stays inside its SQL string literal.
        SQL = SQL & Replace(Exercises.GetExercise(LBSelect.SelectedIndex).Exercise_Code, "'", "''") & "')"
        ' Any exception from the insert is discarded, so a failed insert shows no message.
        Try
            DC.Execute(SQL)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ABRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABRemove.Click
        ' The button handlers are called with Me and Nothing, so they must not rely on the event
        ' arguments.
        PBDelete_Click(Me, Nothing)
    End Sub
    Private Sub ABMoveUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABMoveUp.Click
        PBUp_Click(Me, Nothing)
    End Sub
    Private Sub ABMoveDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABMoveDown.Click
        PBDown_Click(Me, Nothing)
    End Sub
    Private Sub ABViewEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABViewEdit.Click
        Dim ReviewScreen As FmView
        Dim PatientScreen As FmPatEd
        If Exercises.IsExercise(LBSelect.SelectedIndex) Then
            ReviewScreen = New FmView
            ' An empty description is treated as a sign that the details are not loaded yet;
            ' GetFromDB(False) loads them through the collection before the exercise is handed to
            ' the view.
            If Exercises.GetExercise(LBSelect.SelectedIndex).Exercise_Description = "" Then
                Exercises.GetFromDB(False)
            End If
            ReviewScreen.Exercise = Exercises.GetExercise(LBSelect.SelectedIndex)
            ReviewScreen.ShowDialog(Me)
        Else
            PatientScreen = New FmPatEd
            ' Topics open the patient-education form on the topic's text number instead of FmView.
            PatientScreen.ViewStand = Exercises.GetTopic(LBSelect.SelectedIndex).TextNumber
            PatientScreen.ShowDialog()
        End If
    End Sub
    Private Sub ABWarmup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABWarmup.Click
        ChangeExercise("U")
    End Sub
    Private Sub ABWorkout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABWorkout.Click
        ChangeExercise("M")
    End Sub
    Private Sub ABCoolDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABCoolDown.Click
        ChangeExercise("C")
    End Sub

    ''' <summary>
    ''' Sets the selected exercise's program to T ("U", "M" or "C") on both the object and the
    ''' collection, and relabels its list entry. For example, T = "C" with name "Squat" gives "Cool
    ''' Down - Squat", while "M" leaves the bare name. Reorder and RepopulateLB run even when the
    ''' entry is not an exercise, refilling the list from the collection.
    ''' </summary>
    Private Sub ChangeExercise(ByVal T As String)
        Dim Ex As CExercise

        If Exercises.IsExercise(LBSelect.SelectedIndex) Then
            Ex = Exercises.GetExercise(LBSelect.SelectedIndex)
            If Ex.Exercise_Description = "" Then
                Exercises.GetFromDB(False)
                ' Ex is fetched again after loading so it refers to what the collection holds
                ' after GetFromDB.
                Ex = Exercises.GetExercise(LBSelect.SelectedIndex)
            End If
            Ex.Program = T
            Exercises.ChangeExercise(LBSelect.SelectedIndex, T)
            If T = "U" Then
                LBSelect.Items(LBSelect.SelectedIndex) = "Warm Up - " & Ex.ExerciseName
            ElseIf T = "M" Then
                LBSelect.Items(LBSelect.SelectedIndex) = Ex.ExerciseName
            Else
                LBSelect.Items(LBSelect.SelectedIndex) = "Cool Down - " & Ex.ExerciseName
            End If
        End If
        Exercises.Reorder()
        Exercises.RepopulateLB(LBSelect)
    End Sub
    ''' <summary>
    ''' Has no Handles clause, so it runs only for submenu items wired to it at run time. The
    ''' registry flag picks one of two facility paths: the first reads the Tag as a Long, the second
    ''' as a String. The loop then leaves a check mark only on the clicked item.
    ''' </summary>
    Private Sub ABChooseFacility_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Ds As New CADORecordset
        If GetReg("Kindred", "False") = "True" Then
            GetKindredFacilityIds(Ds)
            ' With Option Strict Off, sender.Tag is read late-bound, and CLng throws if the Tag is
            ' not numeric.
            SetKindredFacility(Ds, CLng(sender.Tag))
            SetKindredTitle()
        Else
            GetPhysioFacilityIds(Ds)
            SetPhysioFacility(Ds, CStr(sender.Tag))
            SetPhysioTitle(GetReg("Facility", ""))
        End If
        For Each M As MenuItem In ABChooseFacility.MenuItems
            ' Is compares references, so only the clicked item stays checked.
            M.Checked = M Is sender
        Next
    End Sub

    Private Sub SetKindredTitle()
        ' Both facility paths end with the same title built from the Facility registry value.
        SetPhysioTitle(GetReg("Facility", ""))
    End Sub

    Private Sub SetPhysioTitle(ByVal Facility As String)
        ' An empty facility leaves just the title; "North" gives the title followed by " - North".
        Me.Text = Security.Title & IIf(Facility = "", "", " - " & Facility)
    End Sub

    ' The tip text and its marker are kept by FmWMsg.GetTip; the tips panel shows the same tip.
    Private Sub GetTip(ByVal TNext As Boolean)
        ' A temporary FmWMsg is created only to run GetTip; its LDescription text is copied into
        ' EnTip and the form is disposed. True steps forward and False steps back.
        Dim Fm As New FmWMsg
        Fm.GetTip(TNext)
        EnTip.Text = Fm.LDescription.Text
        Fm.Dispose()
    End Sub

    Private Sub PBNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBNext.Click
        GetTip(True)
    End Sub

    Private Sub PBPrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBPrev.Click
        GetTip(False)
    End Sub

    Private Sub PBVideo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBVideo.Click
        Dim Fm As New FmVideos
        Fm.ShowDialog(Me)
    End Sub

    Private Sub PBHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBHelp.Click
        Help.ShowHelp(Me, HelpPath)
    End Sub

    Private Sub PBColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBColor.Click
        Dim C As New FmColorPics
        ' PBColor.Tag is passed to GetExercise, so it must hold the list index of the exercise
        ' whose color pictures are shown.
        With Exercises.GetExercise(PBColor.Tag)
            C.Exercise_Code = .Exercise_Code
            C.Exercise_Counter = .Exercise_Counter
            C.Exercise_Description = .ExerciseName
        End With
        C.ShowDialog(Me)
    End Sub

    Private Sub TimerRefresh_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerRefresh.Tick
        ' The timer is switched off first so the refresh runs once each time the timer is enabled,
        ' not on every interval.
        TimerRefresh.Enabled = False
        RefreshTabs()
    End Sub

    Private Sub ABAlsatix_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABAlsatix.Click
        Dim Fm As New FmAlsatix
        Fm.ShowDialog(Me)
    End Sub
End Class
