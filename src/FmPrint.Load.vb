' Sets up the print options form when it loads and reads it back when a report is built. The load
' handler restores each check box and radio choice from stored settings read through GetReg. It
' then fills the logo, comment, language and name fields, and fills the grids from Exercises.
' GetRptSettings turns the same controls into a CRptSettings, so the radio indexes chosen at load
' must match the indexes it tests. FormatTabs labels the tabs with item counts, and the
' cell-button handler reorders items in Exercises and reloads the grid that was clicked.
#Region " Imports "
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports MailBee
Imports MailBee.Mime
Imports MailBee.Pop3
#End Region

Partial Friend Class FmPrint
	Inherits System.Windows.Forms.Form

    Private Sub FmPrint_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim DS As New CADORecordset
        Dim Data, SQL As String
        Dim Params As String
        Dim ParamDefault As String

        ' Both comment editors share the one spell checker on FBase, so any dictionary added below
        ' applies to both.
        EnComment.SpellChecker = FBase.TxSpell
        EnChartComment.SpellChecker = FBase.TxSpell

        ' The medical dictionary is added only while fewer than two are present, so opening the
        ' form again does not stack copies; the added dictionary is then enabled at index 1.
        If FBase.TxSpell.Dictionaries.Count < 2 Then
            FBase.TxSpell.Dictionaries.Add(New TXTextControl.Proofing.OpenOfficeDictionary("en_US_OpenMedSpel.dic"))
            FBase.TxSpell.Dictionaries(1).IsSpellCheckingEnabled = True
        End If

        ' With ToPage 0 the line-drawing and color layouts come from settings, and every check
        ' overwrites the one before it, so the last key reading "True" wins; for example, if
        ' RExercise3 (default True) and RExercise9 are both True, index 5 ends up selected.
        If ToPage = 0 Then
            Params = "RExercise1"
            ParamDefault = "False"
            If GetReg(Params, ParamDefault) = "True" Then
                RBLineDrawing.CheckedIndex = 0
            End If

            Params = "RExercise2"
            ParamDefault = "False"
            If GetReg(Params, ParamDefault) = "True" Then
                RBLineDrawing.CheckedIndex = 1
            End If

            Params = "RExercise3"
            ParamDefault = "True"
            If GetReg(Params, ParamDefault) = "True" Then
                RBLineDrawing.CheckedIndex = 2
            End If

            Params = "RExercise4"
            ParamDefault = "False"
            If GetReg(Params, ParamDefault) = "True" Then
                RBLineDrawing.CheckedIndex = 3
            End If

            Params = "RExercise6"
            ParamDefault = "False"
            If GetReg(Params, ParamDefault) = "True" Then
                RBLineDrawing.CheckedIndex = 4
            End If

            Params = "RExercise9"
            ParamDefault = "False"
            If GetReg(Params, ParamDefault) = "True" Then
                RBLineDrawing.CheckedIndex = 5
            End If

            Params = "RExercise12"
            ParamDefault = "False"
            If GetReg(Params, ParamDefault) = "True" Then
                RBLineDrawing.CheckedIndex = 6
            End If

            Params = "RExercise24"
            ParamDefault = "False"
            If GetReg(Params, ParamDefault) = "True" Then
                RBLineDrawing.CheckedIndex = 7
            End If

            Params = "RAerobics"
            ParamDefault = "False"
            If GetReg(Params, ParamDefault) = "True" Then
                RBLineDrawing.CheckedIndex = 8
            End If

            Params = "RCExercise1"
            ParamDefault = "False"
            If GetReg(Params, ParamDefault) = "True" Then
                RBColor.CheckedIndex = 0
            End If

            Params = "RCExercise2"
            ParamDefault = "False"
            If GetReg(Params, ParamDefault) = "True" Then
                RBColor.CheckedIndex = 1
            End If

            Params = "RCExercise3"
            ParamDefault = "False"
            If GetReg(Params, ParamDefault) = "True" Then
                RBColor.CheckedIndex = 2
            End If

            Params = "RCExercise4"
            ParamDefault = "False"
            If GetReg(Params, ParamDefault) = "True" Then
                RBColor.CheckedIndex = 3
            End If

            Params = "RCExercise9"
            ParamDefault = "False"
            If GetReg(Params, ParamDefault) = "True" Then
                RBColor.CheckedIndex = 4
            End If

            Params = "RCExercise12"
            ParamDefault = "False"
            If GetReg(Params, ParamDefault) = "True" Then
                RBColor.CheckedIndex = 5
            End If
        ElseIf ToPage = 1 Then
            RBLineDrawing.CheckedIndex = 0
            RBColor.CheckedIndex = 0
        ElseIf ToPage = 2 Then
            RBLineDrawing.CheckedIndex = 1
            RBColor.CheckedIndex = 1
        ElseIf ToPage = 3 Then
            RBLineDrawing.CheckedIndex = 2
            RBColor.CheckedIndex = 2
        ElseIf ToPage = 4 Then
            RBLineDrawing.CheckedIndex = 3
            RBColor.CheckedIndex = 3
        ElseIf ToPage = 6 Then
            RBLineDrawing.CheckedIndex = 4
            RBColor.CheckedIndex = 3
        ElseIf ToPage = 9 Then
            RBLineDrawing.CheckedIndex = 5
            RBColor.CheckedIndex = 4
        ElseIf ToPage = 12 Then
            RBLineDrawing.CheckedIndex = 6
            RBColor.CheckedIndex = 5
        End If

        ' These two keys are read after the ToPage branch on every load, so they override it.
        ' RCNone defaults to True, so the color group ends on index 6 unless that key is stored as
        ' False. GetRptSettings sets no layout flag for line-drawing index 9 or color index 6.
        Params = "RNone"
        ParamDefault = "False"
        If GetReg(Params, ParamDefault) = "True" Then
            RBLineDrawing.CheckedIndex = 9
        End If

        Params = "RCNone"
        ParamDefault = "True"
        If GetReg(Params, ParamDefault) = "True" Then
            RBColor.CheckedIndex = 6
        End If

        ' PrintLine True selects index 1, and GetRptSettings treats only index 0 as color reports,
        ' so this key chooses line printing over color.
        Params = "PrintLine"
        ParamDefault = "True"
        If GetReg(Params, ParamDefault) = "True" Then
            RBColor2.CheckedIndex = 1
        Else
            RBColor2.CheckedIndex = 0
        End If

        Params = "RDateGrid"
        ParamDefault = "True"
        If GetReg(Params, ParamDefault) = "True" Then
            CBDateGrid.Checked = True
        End If

        Params = "RChartPic"
        ParamDefault = "True"
        If GetReg(Params, ParamDefault) = "True" Then
            CBChartPic.Checked = True
        End If

        Params = "RChart"
        ParamDefault = "False"
        If GetReg(Params, ParamDefault) = "True" Then
            CBChart.Checked = True
        End If

        Params = "RWorkout"
        ParamDefault = "False"
        If GetReg(Params, ParamDefault) = "True" Then
            CBWorkout.Checked = True
        End If

        Params = "RWorkoutBPM"
        ParamDefault = "False"
        If GetReg(Params, ParamDefault) = "True" Then
            CBWorkoutBPM.Checked = True
        End If

        Params = "RWorkoutBlank"
        ParamDefault = "False"
        If GetReg(Params, ParamDefault) = "True" Then
            CBWorkoutBlank.Checked = True
        End If

        Params = "RSite"
        ParamDefault = "False"
        If GetReg(Params, ParamDefault) = "True" Then
            CBSite.Checked = True
        End If

        Params = "RCover"
        ParamDefault = "False"
        If GetReg(Params, ParamDefault) = "True" Then
            CBCover.Checked = True
        End If

        Params = "PrintDialog"
        ParamDefault = "False"
        If GetReg(Params, ParamDefault) = "True" Then
            CBPrintDialog.Checked = True
        End If

        ' PicLeft True selects index 0; any other stored value selects index 1, which
        ' GetRptSettings turns into PicRight.
        Params = "PicLeft"
        ParamDefault = "False"
        If GetReg(Params, ParamDefault) = "True" Then
            RBDirection.CheckedIndex = 0
        Else
            RBDirection.CheckedIndex = 1
        End If

        Params = "Security.Titles"
        ParamDefault = "True"
        If GetReg(Params, ParamDefault) = "True" Then
            CBTitles.Checked = True
        End If

        Params = "GlobalCommon"
        ParamDefault = "False"
        If GetReg(Params, ParamDefault) = "True" Then
            CBCommon.Checked = True
        End If

        Params = "ExerciseNum"
        ParamDefault = "False"
        If GetReg(Params, ParamDefault) = "True" Then
            CBNumber.Checked = True
        End If

        Params = "GlobalBlanks"
        ParamDefault = "False"
        If GetReg(Params, ParamDefault) = "True" Then
            CBBlanks.Checked = True
        End If

        Params = "NoDate"
        ParamDefault = "False"
        If GetReg(Params, ParamDefault) = "True" Then
            CBDates.Checked = True
        End If

        Params = "NoSignature"
        ParamDefault = "False"
        If GetReg(Params, ParamDefault) = "True" Then
            CBNoSignature.Checked = True
        End If

        ' The grid start is today plus a stored day offset, so a DateGridStart of "3" shows the
        ' date three days ahead in short date form; a non-numeric stored value makes CInt throw.
        EnGridDays.Value = CInt(GetReg("DateGridDays", "14"))
        EnGridDate.Value = Format(DateAdd(DateInterval.Day, CInt(GetReg("DateGridStart", "0")), Now), "short date")

        ' The client comment is cleared first because the optional time stamp and the stock
        ' comments below are appended to it.
        EnComment.Text = ""

        Params = "TimeComment"
        ParamDefault = "False"
        If GetReg(Params, ParamDefault) = "True" Then
            ' Runs the time button's click handler directly, as if the user had clicked it.
            Me.PBTime_Click(Me, Nothing)
        End If

        Params = "Bubble"
        ParamDefault = "True"
        If GetReg(Params, ParamDefault) = "False" Then
            ToolTip1.Active = False
        End If

        ' PrintBlank turns blanks on even when the GlobalBlanks setting is False.
        If PrintBlank = True Then CBBlanks.Checked = True

        ' "<None>" stays first and selected unless a logo row is marked default; GetRptSettings
        ' matches this exact text to clear the logo.
        CmLogo.Items.Add("<None>")
        CmLogo.SelectedIndex = 0
        SQL = "Select Description, Default from ListCode where ListCode = 30 order by Description"
        DS.Open(SQL, DB, False)
        Do While Not DS.EOF
            Data = DS.Fields("Description").Value
            ' Each Description must contain "|", and only the text before it is listed, so
            ' "Main|logo" appears as "Main".
            CmLogo.Items.Add(Data.Substring(0, InStr(Data, "|") - 1))
            ' If several rows are marked default, the last one read in description order stays
            ' selected.
            If DS.Fields("Default").Value = True Then
                CmLogo.SelectedIndex = CmLogo.Items.Count - 1
            End If
            DS.MoveNext()
        Loop
        DS.Close()

        ' Default stock comments are joined with a line break between each pair and none after the
        ' last. For Kindred or Physio setups they are limited to MASTER and the stored office,
        ' with single quotes doubled so the SQL literal stays intact.
        SQL = "Select [Comment] from StockComments Where [Default]=True "
        If GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True" Then
            SQL = SQL & " and Office_Code in ('MASTER', '" & Replace(GetReg("Office", "MASTER"), "'", "''") & "') "
        End If
        DS.Open(SQL, DB, False)
        With EnComment
            Do While Not DS.EOF
                .Text = .Text + DS.Fields(0).Value
                DS.MoveNext()
                If Not DS.EOF Then .Text = .Text + vbCrLf
            Loop
        End With
        DS.Close()

        ' DsLanguage is rewound before reading because it is shared and may already be at its end.
        ' List positions follow recordset order, and GetRptSettings passes the selected position
        ' on as LanguageCode.
        DsLanguage.MoveFirst()
        Do Until DsLanguage.EOF
            CMLanguage.Items.Add(DsLanguage.Fields("Description").Value)
            DsLanguage.MoveNext()
        Loop

        ' In program "E" without module 13 the language stays at the stored choice and cannot be
        ' changed.
        If Security.Program = "E" AndAlso Not Security.GetModule(13) Then
            CMLanguage.Enabled = False
        End If


        ' When Link is off, CBMaker is hidden and its 15 pixels are reclaimed: the panels shrink,
        ' and the labels and editors move up while the editors grow by the same amount, so their
        ' bottom edges stay in place.
        If GetReg("Link", "False") <> "False" Then
            CBMaker.Checked = True
        Else
            CBMaker.Visible = False
            UltraPanel1.Height = UltraPanel1.Height - 15
            UltraPanel2.Height = UltraPanel2.Height - 15
            LClientComment.Top = LClientComment.Top - 15
            LDailyNotes.Top = LDailyNotes.Top - 15
            EnComment.Top = EnComment.Top - 15
            EnComment.Height = EnComment.Height + 15
            EnChartComment.Top = EnChartComment.Top - 15
            EnChartComment.Height = EnChartComment.Height + 15
        End If

        PopulateDropDowns()

        ' Name sources are checked in this order: the Kindred, Physio and Alsatix settings, then
        ' ClientId, then HL7, then the program itself. Only the first match applies.
        If GetReg("Kindred", "False") = "True" Then
            ' Name sources are exclusive, and each of these three settings also unticks CBMaker.
            CmClient.Text = Exercises.Last_Name
            CBMaker.Checked = False
        ElseIf GetReg("Physio", "False") = "True" Then
            CmClient.Text = Exercises.Last_Name
            CmPractitioner.Text = Exercises.Practitioner_Name
            CBMaker.Checked = False
        ElseIf GetReg("Alsatix", "False") = "True" Then
            CmClient.Text = Exercises.Last_Name
            CmPractitioner.Text = Exercises.Practitioner_Name
            CBMaker.Checked = False
        ElseIf ClientId > 0 Then
            SQL = "Select Name, Practitioner_Name from Client, Practitioner where "
            SQL = SQL + "Client.Practitioner_Code = Practitioner.Practitioner_Code and ClientId = "
            SQL = SQL & ClientId
            ' The client lookup expects exactly one joined row for ClientId; it reads the first
            ' row without checking EOF.
            DS.Open(SQL, DB, False)
            CmClient.Text = DS.Fields("Name").Value
            CmPractitioner.Text = DS.Fields("Practitioner_Name").Value
            DS.Close()
        ElseIf HL7 IsNot Nothing Then
            If CBMaker.Checked = True Then CBMaker.Checked = False
            CmClient.Text = HL7.ClientName
            CmPractitioner.Text = HL7.IssuedBy
        Else
            If CBMaker.Checked = True Then CBMaker.Checked = False
            ' Autocomplete is off while the name is assigned, so it cannot act on the name being
            ' set; it is then restored, and its final mode comes from the AutoComplete setting
            ' further down.
            CmClient.AutoCompleteMode = AutoCompleteMode.None
            CmClient.Text = Exercises.Last_Name
            CmClient.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            CmPractitioner.Text = Exercises.Practitioner_Name
        End If

        ' A positive GridDays saved in Exercises replaces the grid days and start date restored
        ' from settings.
        If Exercises.GridDays > 0 Then
            EnGridDays.Text = Exercises.GridDays
            EnGridDate.Text = Exercises.GridStart
        End If

        ' Saved comments replace the stock text only when they hold something other than blanks.
        If Len(Trim(Exercises.Comment)) > 0 Then EnComment.Text = Exercises.Comment
        If Len(Trim(Exercises.ChartComment)) > 0 Then EnChartComment.Text = Exercises.ChartComment

        ' The stored Language string is converted to the list index, so it must be numeric and
        ' within the list's range.
        CMLanguage.SelectedIndex = GetReg("Language", "0")
        CmTextOptions.SelectedIndex = 0

        LoadFlag = 0

        FormatTabs()
        ' The codes U, M, C and T fill grids 0 to 3 in the same order as the tab labels from
        ' FormatTabs. Program "E" hides the Education Topics tab and never fills Grid3.
        Exercises.PopulateGR(Grid0, "U")
        Exercises.PopulateGR(Grid1, "M")
        Exercises.PopulateGR(Grid2, "C")
        If Security.Program = "E" Then
            TBProgram.Tabs(3).Visible = False
        Else
            Exercises.PopulateGR(Grid3, "T")
        End If

        ' Opens on the Workout tab and puts the cursor in the client name.
        TBProgram.Tabs(1).Selected = True
        CmClient.AutoCompleteMode = IIf(GetReg("AutoComplete", "True") = "True", AutoCompleteMode.SuggestAppend, AutoCompleteMode.None)
        CmClient.Focus()

    End Sub
    ''' <summary>
    ''' Builds report settings from the current controls. Flags are assigned only when their box is
    ''' ticked, so unticked boxes keep CRptSettings' initial values; Titles works the other way
    ''' round and is only ever set to False.
    ''' </summary>
    Private Function GetRptSettings() As CRptSettings
        Dim RptSettings As New CRptSettings

        If CBBlanks.Checked Then RptSettings.PrintBlanks = True
        If CBDates.Checked Then RptSettings.NoDate = True
        If CBNoSignature.Checked Then RptSettings.NoSignature = True
        If CBNumber.Checked Then RptSettings.ExerciseNumbers = True
        If CBTitles.Checked = False Then RptSettings.Titles = False
        If CBCommon.Checked Then RptSettings.Common = True
        If RBDirection.CheckedIndex = 1 Then RptSettings.PicRight = True

        RptSettings.ClientName = CmClient.Text
        RptSettings.IssuedBy = CmPractitioner.Text
        ' True only for index 0, the color choice; PrintLine True at load therefore gives False
        ' here.
        RptSettings.ColorReports = RBColor2.CheckedIndex = 0

        ' Each index sets one flag; index 9, "none", sets nothing. Index 7 sets rptExercises40,
        ' while the load handler restores index 7 from the RExercise24 key.
        If RBLineDrawing.CheckedIndex = 0 Then RptSettings.rptExercises1 = True
        If RBLineDrawing.CheckedIndex = 1 Then RptSettings.rptExercises2 = True
        If RBLineDrawing.CheckedIndex = 2 Then RptSettings.rptExercises3 = True
        If RBLineDrawing.CheckedIndex = 3 Then RptSettings.rptExercises4 = True
        If RBLineDrawing.CheckedIndex = 4 Then RptSettings.rptExercises6 = True
        If RBLineDrawing.CheckedIndex = 5 Then RptSettings.rptExercises9 = True
        If RBLineDrawing.CheckedIndex = 6 Then RptSettings.rptExercises12 = True
        If RBLineDrawing.CheckedIndex = 7 Then RptSettings.rptExercises40 = True
        If RBLineDrawing.CheckedIndex = 8 Then RptSettings.rptAerobics = True

        ' Indexes 0 to 5 stand for 1, 2, 3, 4, 9 and 12 per page; index 6, "none", sets nothing.
        If RBColor.CheckedIndex = 0 Then RptSettings.rpExercises1 = True
        If RBColor.CheckedIndex = 1 Then RptSettings.rpExercises2 = True
        If RBColor.CheckedIndex = 2 Then RptSettings.rpExercises3 = True
        If RBColor.CheckedIndex = 3 Then RptSettings.rpExercises4 = True
        If RBColor.CheckedIndex = 4 Then RptSettings.rpExercises9 = True
        If RBColor.CheckedIndex = 5 Then RptSettings.rpExercises12 = True

        If CBDateGrid.Checked Then RptSettings.rptDateGrid = True
        If CBChartPic.Checked Then RptSettings.rptChartPic = True
        If CBChart.Checked Then RptSettings.rptChart = True
        If CBWorkout.Checked Then RptSettings.rptGrid = True
        If CBWorkoutBPM.Checked Then RptSettings.rptGridBPM = True
        If CBWorkoutBlank.Checked Then RptSettings.rptGridBlank = True
        If CBSite.Checked Then RptSettings.rptSite = True
        If CBCover.Checked Then RptSettings.rptCover = True

        RptSettings.Exercises = Exercises

        RptSettings.LanguageCode = CMLanguage.SelectedIndex

        ' Any item other than "<None>" is passed to GetLogo by its listed name, the text before
        ' "|".
        If CmLogo.SelectedItem = "<None>" Then
            RptSettings.Logo = ""
        Else
            RptSettings.GetLogo(CmLogo.SelectedItem)
        End If

        RptSettings.GridStart = EnGridDate.Value
        RptSettings.GridDays = EnGridDays.Value
        RptSettings.Comment = EnComment.Text
        RptSettings.ChartComment = EnChartComment.Text

        ' Each text choice turns off the parts it does not name; any other selection leaves all
        ' three flags as the new CRptSettings set them.
        If CmTextOptions.SelectedItem = "Print Picture Only" Then
            RptSettings.PrintSetsReps = False
            RptSettings.PrintText = False
            RptSettings.PrintUseEtc = False
        ElseIf CmTextOptions.SelectedItem = "Print Picture/Sets/Reps Only" Then
            RptSettings.PrintText = False
            RptSettings.PrintUseEtc = False
        ElseIf CmTextOptions.SelectedItem = "Print Picture/Instructions Only" Then
            RptSettings.PrintSetsReps = False
            RptSettings.PrintUseEtc = False
        End If

        Return RptSettings
    End Function
    ''' <summary>
    ''' Each label shows the count that Exercises returns for its section code, singular only for
    ''' one: 1 gives "Warm Up (1 Exercise)" and 0 gives "Warm Up (0 Exercises)".
    ''' </summary>
    Private Sub FormatTabs()
        Dim Num As Long
        Num = Exercises("U")
        TBProgram.Tabs(0).Text = "Warm Up (" & Num.ToString & " Exercise" & IIf(Num = 1, "", "s") & ")"
        Num = Exercises("M")
        TBProgram.Tabs(1).Text = "Workout (" & Num.ToString & " Exercise" & IIf(Num = 1, "", "s") & ")"
        Num = Exercises("C")
        TBProgram.Tabs(2).Text = "Cool Down (" & Num.ToString & " Exercise" & IIf(Num = 1, "", "s") & ")"
        Num = Exercises("T")
        TBProgram.Tabs(3).Text = "Education Topics (" & Num.ToString & " Topic" & IIf(Num = 1, "", "s") & ")"
    End Sub
    ''' <summary>
    ''' Shared by the first three grids: a button in column 0 moves the item up, a button in any
    ''' other column moves it down. The two order checks keep every exercise ahead of every
    ''' education topic. After the move the grid reloads from Exercises and reselects the moved row
    ''' at its new position, so repeated clicks keep moving the same item; the row position is saved
    ''' before the move for this reason.
    ''' </summary>
    Private Sub Grid0_ClickCellButton(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles Grid0.ClickCellButton, Grid1.ClickCellButton, Grid2.ClickCellButton
        Dim Grid As UltraGrid = sender
        Dim CurrentRow As Short

        If e.Cell.Column.Index = 0 Then
            If e.Cell.Row.Index = 0 Then
                MsgBox("This item is already at the top of the list.", , Security.Title)
            ElseIf Exercises.IsTopic(GetExerciseIndex) And Exercises.IsExercise(GetExerciseIndex - 1) Then
                MsgBox("Education Topics may not be moved before Exercises.", , Security.Title)
            Else
                CurrentRow = Grid.ActiveRow.Index
                Exercises.MoveUp(GetExerciseIndex)
                Grid.Rows.Refresh(Infragistics.Win.UltraWinGrid.RefreshRow.ReloadData, True)
                Grid.ActiveRow = Grid.Rows(CurrentRow - 1)
            End If
        Else
            If e.Cell.Row.Index = Grid.Rows.Count - 1 Then
                MsgBox("This item is already at the bottom of the list.", , Security.Title)
            ElseIf Exercises.IsExercise(GetExerciseIndex) And Not Exercises.IsExercise(GetExerciseIndex + 1) Then
                MsgBox("Exercises may not be moved after Education Topics.", , Security.Title)
            Else
                CurrentRow = Grid.ActiveRow.Index
                Exercises.MoveDown(GetExerciseIndex)
                Grid.Rows.Refresh(Infragistics.Win.UltraWinGrid.RefreshRow.ReloadData, True)
                Grid.ActiveRow = Grid.Rows(CurrentRow + 1)
            End If
        End If

    End Sub

End Class
