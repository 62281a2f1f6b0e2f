' Fills the settings form's controls from stored preferences and from the database when the form
' loads. Most controls come from GetReg calls, each given a key and a fallback value, and the
' stored text is mapped onto check boxes, option indexes and text fields. The search-tab list
' comes from a Tabs query filtered by Security.Program, and the license count from the Network
' table. The language list is read from the shared DsLanguage recordset. LoadFlag is raised at the
' start and cleared at the very end, bracketing every control assignment made here.
Partial Friend Class FmSet
    Inherits System.Windows.Forms.Form

    Private Sub FmSet_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim GNetworkCopies As String
        Dim DsTempSearch As CADORecordset
        Dim DsSearchNetwork As DataRow
        Dim SQLText As String
        Dim TempPath As String

        DsTempSearch = New CADORecordset

        ' Raised before any control is touched and lowered only as the last step, so code that
        ' reads LoadFlag can tell these assignments come from loading, not from the user.
        LoadFlag = True

        ' Program "A" shows the button as designed. "E" swaps its image and hides the network
        ' group. Any other value hides the button.
        If Security.Program = "A" Then
            PBExerPro.Visible = True
        ElseIf Security.Program = "E" Then
            PBExerPro.Image = My.Resources._97x29AddModule
            PBExerPro.Visible = True
            If Security.Program = "E" Then GNetwork.Visible = False
        Else
            PBExerPro.Visible = False
        End If

        If GetReg("Bubble", "True") = "False" Then ToolTip1.Active = False

        ' The edition flag column depends on Program: "P" uses ProFlag, "A" uses ActiveFlag, and
        ' anything else, including "E", uses ExpertFlag. For "A" the query becomes "Select Name
        ' from Tabs where ActiveFlag = True and VisibleFlag = True order by TabOrder".
        SQLText = "Select Name from Tabs where "
        If Security.Program = "P" Then
            SQLText = SQLText & "ProFlag = True "
        ElseIf Security.Program = "A" Then
            SQLText = SQLText & "ActiveFlag = True "
        Else
            SQLText = SQLText & "ExpertFlag = True "
        End If
        SQLText = SQLText & "and VisibleFlag = True order by TabOrder"

        DsTempSearch.Open(SQLText, DB, False)
        ' Tab names are added in TabOrder sequence, which fixes their positions in the drop-down.
        Do While Not DsTempSearch.EOF
            CmSearchTab.Items.Add(DsTempSearch.Fields(0).Value)
            DsTempSearch.MoveNext()
        Loop
        DsTempSearch.Close()

        CmSearchTab.Text = GetReg("SearchTab", "Search For Exercises")
        ' A stored empty string would leave the box blank, so the literal default is applied
        ' again.
        If CmSearchTab.Text = "" Then CmSearchTab.Text = "Search For Exercises"
        ' "List" maps to index 0 and "Pic" to index 2. Any other text, including the fallback
        ' "PicName", selects index 1.
        If (GetReg("DefaultTabStyle", "PicName") = "List") Then
            RBListType.CheckedIndex = 0
        ElseIf (GetReg("DefaultTabStyle", "PicName") = "Pic") Then
            RBListType.CheckedIndex = 2
        Else
            RBListType.CheckedIndex = 1
        End If

        If GetReg("PPassword", "False") = "True" Then CBPassword.Checked = True

        EnBackupDays.Value = CInt(GetReg("BackupDays", "14"))
        If GetReg("BackupDirectory", "") = "" Then
            ' With no stored backup folder, the display falls back to the database path plus
            ' "Backup".
            EnBackupDirectory.Text = DBMPath & "Backup"
        Else
            EnBackupDirectory.Text = GetReg("BackupDirectory", "")
        End If
        GetUserList()

        ' Only the presence of a non-blank stored value is checked here; the value itself is never
        ' shown.
        If Len(Trim(GetReg("EPassword", ""))) > 0 Then CBEmail.Checked = True

        ' A stored "0", or no value at all, leaves the timeout unchecked and its entry disabled.
        ' The second read runs only after the first has returned something other than "0".
        If Trim(GetReg("IdleTime", "0")) <> "0" Then
            CBTimeout.Checked = True
            EnTimeout.Enabled = True
            EnTimeout.Value = CInt(GetReg("IdleTime", ""))
        End If

        If Trim(GetReg("ForcePassword", "0")) <> "0" Then
            CBForce.Checked = True
            EnForce.Enabled = True
            EnForce.Value = CInt(GetReg("ForcePassword", "0"))
        End If

        If GetReg("RefreshTabs", "False") = "True" Then CBRefresh.Checked = True
        If GetReg("CheckUpdate", "True") = "True" Then CBCheckUpdate.Checked = True
        If GetReg("HideToolbar", "False") = "True" Then CBHideToolbar.Checked = True
        If GetReg("SmartSearch", "False") = "True" Then CBSmartSearch.Checked = True
        If GetReg("Bubble", "True") = "True" Then CBBubble.Checked = True
        If GetReg("Metric", "False") = "True" Then CBMetric.Checked = True
        If GetReg("UseActual", "False") = "True" Then CBActual.Checked = True
        If GetReg("List", "False") = "True" Then
            RBSearchType.CheckedIndex = 0
        Else
            RBSearchType.CheckedIndex = 1
        End If

        If GetReg("Anatomical", "True") = "True" Then
            RBNameType.CheckedIndex = 0
        Else
            RBNameType.CheckedIndex = 1
        End If

        ' The network path reads every Network row and uses the first one whose WSFlag is False. A
        ' decrypted value of -1 displays "None". Otherwise Str formats the number, and Str puts a
        ' leading space before positive values, so 5 shows as "Number of Licensed Copies:  5".
        If GetReg("Network", "True") = "True" Then
            LNetworkCopies.Enabled = True
            GNetwork.Enabled = True
            SQLText = "Select NetworkCode, WSFlag from Network"
            DsTempSearch.Open(SQLText, DB, False)
            DsTempSearch.MoveFirst()
            DsSearchNetwork = DsTempSearch.Find("WSFlag = False")
            If Security.DecryptNetwork(DsSearchNetwork("NetworkCode")) = -1 Then
                GNetworkCopies = "None"
            Else
                GNetworkCopies = Str(Security.DecryptNetwork(DsSearchNetwork("NetworkCode")))
            End If
            LNetworkCopies.Text = "Number of Licensed Copies: " & GNetworkCopies
            DsTempSearch.Close()
        Else
            GNetwork.Enabled = False
            LNetworkCopies.Text = "None"
        End If

        EnSets.Text = GetReg("Sets", "3")
        EnRepetitions.Text = GetReg("Repetitions", "10")
        EnWeightPercent.Text = GetReg("WPercent", "25")
        EnRepPercent.Text = GetReg("RPercent", "0")

        ' RAction "C" (also the fallback) maps to index 2, "D" to index 1, and anything else to
        ' index 0.
        TempPath = GetReg("RAction", "C")
        If TempPath = "C" Then
            RBReps.CheckedIndex = 2
        ElseIf TempPath = "D" Then
            RBReps.CheckedIndex = 1
        Else
            RBReps.CheckedIndex = 0
        End If

        ' Uses the same letter mapping as RAction, but the fallback is "D", so index 1 is selected
        ' when nothing is stored.
        TempPath = GetReg("WAction", "D")
        If TempPath = "C" Then
            RBWeight.CheckedIndex = 2
        ElseIf TempPath = "D" Then
            RBWeight.CheckedIndex = 1
        Else
            RBWeight.CheckedIndex = 0
        End If

        ' These checks run in sequence, so when several keys read "True" the last one wins.
        ' RExercise3 falls back to "True", so index 2 is selected unless it is stored as "False"
        ' or a later key is "True". The key suffixes do not match the indexes: RExercise6 maps to
        ' 4 and RExercise24 to 7.
        If GetReg("RExercise1", "False") = "True" Then RBLineDrawing.CheckedIndex = 0
        If GetReg("RExercise2", "False") = "True" Then RBLineDrawing.CheckedIndex = 1
        If GetReg("RExercise3", "True") = "True" Then RBLineDrawing.CheckedIndex = 2
        If GetReg("RExercise4", "False") = "True" Then RBLineDrawing.CheckedIndex = 3
        If GetReg("RExercise6", "False") = "True" Then RBLineDrawing.CheckedIndex = 4
        If GetReg("RExercise9", "False") = "True" Then RBLineDrawing.CheckedIndex = 5
        If GetReg("RExercise12", "False") = "True" Then RBLineDrawing.CheckedIndex = 6
        If GetReg("RExercise24", "False") = "True" Then RBLineDrawing.CheckedIndex = 7
        If GetReg("RAerobics", "False") = "True" Then RBLineDrawing.CheckedIndex = 8
        If GetReg("RNone", "False") = "True" Then RBLineDrawing.CheckedIndex = 9
        ' The same last-wins rule applies here. RCNone falls back to "True", so index 6 overrides
        ' any earlier match unless RCNone is stored as "False".
        If GetReg("RCExercise1", "False") = "True" Then RBColor.CheckedIndex = 0
        If GetReg("RCExercise2", "False") = "True" Then RBColor.CheckedIndex = 1
        If GetReg("RCExercise3", "False") = "True" Then RBColor.CheckedIndex = 2
        If GetReg("RCExercise4", "False") = "True" Then RBColor.CheckedIndex = 3
        If GetReg("RCExercise9", "False") = "True" Then RBColor.CheckedIndex = 4
        If GetReg("RCExercise12", "False") = "True" Then RBColor.CheckedIndex = 5
        If GetReg("RCNone", "True") = "True" Then RBColor.CheckedIndex = 6

        ' A "True" PrintLine selects the second option (index 1), and anything else selects the
        ' first.
        If GetReg("PrintLine", "True") = "True" Then
            RBColor2.CheckedIndex = 1
        Else
            RBColor2.CheckedIndex = 0
        End If
        If GetReg("RDateGrid", "True") = "True" Then CBDateGrid.Checked = True
        If GetReg("RChartPic", "True") = "True" Then CBChartPic.Checked = True
        If GetReg("RChart", "False") = "True" Then CBChart.Checked = True
        If GetReg("RWorkout", "False") = "True" Then CBWorkout.Checked = True
        If GetReg("RWorkoutBPM", "False") = "True" Then CBWorkoutBPM.Checked = True
        If GetReg("RWorkoutBlank", "False") = "True" Then CBWorkoutBlank.Checked = True
        If GetReg("RSite", "False") = "True" Then CBSite.Checked = True
        If GetReg("RCover", "False") = "True" Then CBCover.Checked = True
        If GetReg("PrintDialog", "False") = "True" Then CBPrintDialog.Checked = True
        EnGridDays.Value = CInt(GetReg("DateGridDays", "14"))
        ' The fallback is passed as the number 0, not as the string "0".
        EnGridDate.Value = CInt(GetReg("DateGridStart", 0))
        If GetReg("PicLeft", "False") = "True" Then
            RBDirection.CheckedIndex = 0
        Else
            RBDirection.CheckedIndex = 1
        End If
        If GetReg("Titles", "True") = "True" Then CBTitles.Checked = True

        If GetReg("GlobalCommon", "False") = "True" Then CBCommon.Checked = True
        If GetReg("ExerciseNum", "False") = "True" Then CBNumber.Checked = True
        If GetReg("GlobalBlanks", "False") = "True" Then CBBlanks.Checked = True
        If GetReg("NoDate", "False") = "True" Then CBDates.Checked = True
        If GetReg("NoSignature", "False") = "True" Then CBNoSignature.Checked = True
        If GetReg("Clipboard", "False") = "True" Then CBClipboard.Checked = True
        If GetReg("NoRestOneSet", "True") = "True" Then CBRest.Checked = True
        If GetReg("TimeComment", "False") = "True" Then CBTimeComment.Checked = True
        ' A non-empty stored folder both checks the option and enables its path box. An empty one
        ' leaves the box disabled and unchecked.
        If GetReg("SavePDFDirectory", "") <> "" Then
            CBSavePDF.Checked = True
            EnPDFDirectory.Enabled = True
            EnPDFDirectory.Text = GetReg("SavePDFDirectory", "")
        Else
            EnPDFDirectory.Enabled = False
        End If
        If GetReg("SaveHL7Directory", "") <> "" Then
            CBHL7.Checked = True
            EnHL7.Enabled = True
            EnHL7.Text = GetReg("SaveHL7Directory", "")
        Else
            EnHL7.Enabled = False
        End If
        If GetReg("CernerPDFDirectory", "") <> "" Then
            CBCerner.Checked = True
            EnCerner.Enabled = True
            EnCerner.Text = GetReg("CernerPDFDirectory", "")
        Else
            EnCerner.Enabled = False
        End If
        Try
            ' The fallback margins are written with the current culture's decimal separator, so
            ' ",25" or ".25" matches what the user would type in that culture.
            If System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator = "," Then
                EnTop.Text = GetReg("TopMargin", ",25")
                EnBottom.Text = GetReg("BottomMargin", ",25")
                EnLeft.Text = GetReg("LeftMargin", ",25")
                EnRight.Text = GetReg("RightMargin", ",25")
                EnCTop.Text = GetReg("CTopMargin", ",25")
                EnCBottom.Text = GetReg("CBottomMargin", ",25")
                EnCLeft.Text = GetReg("CLeftMargin", ",25")
                EnCRight.Text = GetReg("CRightMargin", ",25")
            Else
                EnTop.Text = GetReg("TopMargin", ".25")
                EnBottom.Text = GetReg("BottomMargin", ".25")
                EnLeft.Text = GetReg("LeftMargin", ".25")
                EnRight.Text = GetReg("RightMargin", ".25")
                EnCTop.Text = GetReg("CTopMargin", ".25")
                EnCBottom.Text = GetReg("CBottomMargin", ".25")
                EnCLeft.Text = GetReg("CLeftMargin", ".25")
                EnCRight.Text = GetReg("CRightMargin", ".25")
            End If
        Catch
            ' Any exception raised while reading the eight margins resets all of them to 0.25, not
            ' just the one that failed.
            EnTop.Text = 0.25
            EnBottom.Text = 0.25
            EnLeft.Text = 0.25
            EnRight.Text = 0.25
            EnCTop.Text = 0.25
            EnCBottom.Text = 0.25
            EnCLeft.Text = 0.25
            EnCRight.Text = 0.25
        End Try

        EnFacilityInfo.Text = GetReg("FacilityInfo", "")
        EnFacility.Text = GetReg("Facility", "")
        EnSlogan.Text = GetReg("Slogan", "")
        EnAddress1.Text = GetReg("Address1", "")
        EnAddress2.Text = GetReg("Address2", "")
        EnAddress3.Text = GetReg("Address3", "")
        EnCity.Text = GetReg("City", "")
        EnState.Text = GetReg("State", "")
        EnZip.Text = GetReg("Zip", "")
        EnPhone.Text = GetReg("Phone", "")
        EnFax.Text = GetReg("Fax", "")
        EnWebsite.Text = GetReg("Website", "")

        EnServer.Text = GetReg("MailServer", "")
        ' An empty mail server string selects the no-server option, and any text selects the
        ' server option.
        If EnServer.Text = "" Then
            RBNoServer.Checked = True
        Else
            RBServer.Checked = True
        End If
        If GetReg("EmailAuth", "False") = "True" Then CBAuth.Checked = True
        EnUser.Text = GetReg("EmailUser", "")
        ' The stored mail password is shown as text in EnPassword.
        EnPassword.Text = GetReg("EmailPassword", "")
        EnCCAddress.Text = GetReg("CC", "")

        If GetReg("SendEmail", "False") = "True" Then CBSend.Checked = True
        If GetReg("Master", "False") = "True" Then CBMaster.Checked = True
        If GetReg("Video", "False") = "True" Then CBVideo.Checked = True
        If GetReg("NoNames", "False") = "True" Then CBNoNames.Checked = True
        If GetReg("Translate", "False") = "True" Then CBTranslate.Checked = True
        If GetReg("Review", "False") = "True" Then CBReview.Checked = True

        EnOffice.Text = GetReg("Office", "MASTER")
        EnPicPath.Text = PicPath
        EnHelpPath.Text = HelpPath
        ' When SQLServer is "True", the database box shows the fixed label "SQL SERVER" in place
        ' of DBMPath.
        If GetReg("SQLServer", "False") = "True" Then
            EnDBM.Text = "SQL SERVER"
        Else
            EnDBM.Text = DBMPath
        End If
        ' Tab 8 stays visible only when GlobalMaster is set.
        If Not GlobalMaster Then TBMain.Tabs(8).Visible = False

        ' When MailSet is true, the form opens on tab 7; otherwise it opens on the first tab.
        If MailSet Then
            TBMain.SelectedTab = TBMain.Tabs(7)
        Else
            TBMain.SelectedTab = TBMain.Tabs(0)
        End If

        ' DsLanguage is already open and may have been read to its end elsewhere, so it is rewound
        ' before the walk. Its rows are added in recordset order.
        DsLanguage.MoveFirst()
        Do While Not DsLanguage.EOF
            CMLanguage.Items.Add(DsLanguage.Fields("Description").Value)
            DsLanguage.MoveNext()
        Loop
        ' The stored Language value is used as a position in the list filled just above. The value
        ' "0", also the fallback, selects the first description.
        CMLanguage.SelectedIndex = GetReg("Language", "0")
        If GetReg("Autocomplete", "True") = "True" Then CBAutocomplete.Checked = True

        ' Cleared only after every control has its value, so any later change to a control counts
        ' as a user change.
        LoadFlag = False

    End Sub

End Class
