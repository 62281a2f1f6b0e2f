Imports System.Convert
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Threading
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports System.Data.SqlClient

Partial Friend Class FmSet
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Checks every entry in a fixed order, and each failed check shows a message and returns with
	''' the form still open. The checks inside the Try run only after the office password step has
	''' already shown or hidden the facility buttons on FBase, so a later failure leaves that change
	''' in place. Once all checks pass, the settings go to the registry through SetReg, a few also
	''' go to ElteTo.ini through SetIni, the matching globals are updated, and the form closes.
	''' </summary>
	Private Sub PBOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBOK.Click
		
		' Only the trimmed length is tested here, so "C:\" passes and "C:" fails; whether the
		' folder exists is not checked.
		If Len(Trim(EnPicPath.Text)) < 3 Then
			Beep()
			MsgBox("A Valid path for the pictures must be entered.", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		
		If Len(Trim(EnDBM.Text)) < 3 Then
			Beep()
			MsgBox("A Valid path for the database must be entered.", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		
		If Len(Trim(EnHelpPath.Text)) < 3 Then
			Beep()
			MsgBox("A Valid path for the help file must be entered.", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		
        ' Sets and Repetitions are checked against 1 to 50, and the two percent boxes against 0 to
        ' 100, the same bounds the messages give.
        If Not ValidateNumberField(EnSets.Text, 1, 50) Then
            MsgBox("Enter a valid value between 1 and 50 for Sets.", MsgBoxStyle.OkOnly, Security.Title)
            EnSets.Focus()
            Exit Sub
        End If

        If Not ValidateNumberField(EnRepetitions.Text, 1, 50) Then
            MsgBox("Enter a valid value between 1 and 50 for Repetitions.", MsgBoxStyle.OkOnly, Security.Title)
            EnRepetitions.Focus()
            Exit Sub
        End If

        If Not ValidateNumberField(EnRepPercent.Text, 0, 100) Then
            MsgBox("Enter a valid value between 0 and 100 for Repetitions Percent.", MsgBoxStyle.OkOnly, Security.Title)
            EnRepPercent.Focus()
            Exit Sub
        End If

        If Not ValidateNumberField(EnWeightPercent.Text, 0, 100) Then
            MsgBox("Enter a valid value between 0 and 100 for Weight.", MsgBoxStyle.OkOnly, Security.Title)
            EnWeightPercent.Focus()
            Exit Sub
        End If

        ' The office is required only when the registry value "Matrix" reads "True"; with the
        ' default "False" an empty office passes.
        If IIf(GetReg("Matrix", "False") = "True", True, False) And Len(Trim(EnOffice.Text)) < 1 Then
			MsgBox("A Valid office must be entered.", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If

        ' Directory.Exists returns False for an empty string, so a checked box with a blank path
        ' is rejected here as well.
        If CBSavePDF.Checked = True Then
            If Directory.Exists(Me.EnPDFDirectory.Text) = False Then
                MsgBox("A valid directory must be specified for the PDF location.")
                Exit Sub
            End If
        End If

        If CBHL7.Checked = True Then
            If Directory.Exists(Me.EnHL7.Text) = False Then
                MsgBox("A valid directory must be specified for the HL7 message location.")
                Exit Sub
            End If
        End If

        If CBCerner.Checked = True Then
            If Directory.Exists(Me.EnCerner.Text) = False Then
                MsgBox("A valid directory must be specified for the Cerner PDF location.")
                Exit Sub
            End If
        End If
        ' The restart notice is shown before the remaining checks, so it can appear even when a
        ' later check then stops the save.
        If RestartFlag Then
			MsgBox("In order for this change to take place you must exit the program and restart.", MsgBoxStyle.OkOnly, Security.Title)
		End If
		
		Try
			' For "MASTER" or "ADMIN" in any case, Substring(1, 1) takes the second character,
			' giving "A" for "Master" and "D" for "admin", and FmPassword receives it as wMsg.
			If IIf(GetReg("Matrix", "False") = "True", True, False) And (UCase(Trim(EnOffice.Text)) = "MASTER" Or UCase(Trim(EnOffice.Text)) = "ADMIN") Then
				Dim Success As Boolean = False
                Dim Dialog As FmPassword
                Dialog = New FmPassword
                Dialog.wMsg = UCase(Me.EnOffice.Text.Substring(1, 1))
                Dialog.ShowDialog(Me)
                Success = Dialog.LoginSucceeded
                ' A failed or cancelled login returns without saving anything and leaves the form
                ' open.
                If Success = False Then
                    Exit Sub
                End If
                FBase.ABFacility.Visible = True
                FBase.ABHolder6.Visible = True
            Else
                FBase.ABFacility.Visible = False
                FBase.ABHolder6.Visible = False
            End If

			' AndAlso limits the range test to a checked box, so an unchecked timeout can hold any
			' value; 5 and 500 are both accepted.
			If CBTimeout.Checked = True AndAlso (EnTimeout.Value < 5 Or EnTimeout.Value > 500) Then
				MsgBox("The timeout value needs to be between 5 and 500 minutes.", MsgBoxStyle.OkOnly, Security.Title)
				Exit Sub
			End If
			
			If CBForce.Checked = True AndAlso (EnForce.Value < 1 Or EnForce.Value > 500) Then
				MsgBox("The force password change value needs to be between 1 and 500 days.", MsgBoxStyle.OkOnly, Security.Title)
				Exit Sub
			End If

            If CBPassword.Checked = True And LBUsers.Items.Count = 0 Then
                MsgBox("At least one user must be added.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Sub
            End If

            ' This numeric test comes first, so the CSng conversions in the next check are reached
            ' only once all eight boxes have passed IsNumber.
            If IsNumber(Me.EnTop.Text) = False Or IsNumber(Me.EnBottom.Text) = False Or IsNumber(Me.EnLeft.Text) = False Or IsNumber(Me.EnRight.Text) = False Or IsNumber(Me.EnCTop.Text) = False Or IsNumber(Me.EnCBottom.Text) = False Or IsNumber(Me.EnCLeft.Text) = False Or IsNumber(Me.EnCRight.Text) = False Then
                MsgBox("All margin values must be numeric between .25 and 4.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Sub
            End If

            ' Both bounds are inclusive: 0.25 and 4 pass, while 0.2 or 4.01 in any of the eight
            ' boxes fails.
            If CSng(Me.EnTop.Text) < 0.25 Or CSng(Me.EnTop.Text) > 4 Or CSng(Me.EnBottom.Text) < 0.25 Or CSng(Me.EnBottom.Text) > 4 Or CSng(Me.EnLeft.Text) < 0.25 Or CSng(Me.EnLeft.Text) > 4 Or CSng(Me.EnRight.Text) < 0.25 Or CSng(Me.EnRight.Text) > 4 Or CSng(Me.EnCTop.Text) < 0.25 Or CSng(Me.EnCTop.Text) > 4 Or CSng(Me.EnCBottom.Text) < 0.25 Or CSng(Me.EnCBottom.Text) > 4 Or CSng(Me.EnCLeft.Text) < 0.25 Or CSng(Me.EnCLeft.Text) > 4 Or CSng(Me.EnCRight.Text) < 0.25 Or CSng(Me.EnCRight.Text) > 4 Then
                MsgBox("All margin values must be numeric between .25 and 4.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Sub
            End If

            ' Zero backup days needs confirmation, and answering No cancels the whole save.
            If Me.EnBackupDays.Value = 0 Then
                If MsgBox("Are you sure you do not want to use " & Security.Title & " to backup the database?", MsgBoxStyle.YesNo, Security.Title) = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If

            ' The backup directory must exist even when backups are turned off with 0 days.
            If Directory.Exists(Me.EnBackupDirectory.Text) = False Then
                MsgBox("Invalid backup directory entered. Please make sure it exists.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Sub
            End If

            If IsNumber(Me.EnGridDate.Value) = False Or IsNumber(Me.EnGridDays.Value) = False Then
                MsgBox("Grid Start and Grid Days must both be numeric.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Sub
            End If


            ' The existence check above rules out empty text, so the last character can always be
            ' read; "D:\Backup" is stored as "D:\Backup\".
            If Me.EnBackupDirectory.Text.Substring(Len(Me.EnBackupDirectory.Text) - 1) <> "\" Then
                Me.EnBackupDirectory.Text = Me.EnBackupDirectory.Text & "\"
            End If

            ' With 0 days, "Backup" is set 100 years ahead. Otherwise it is reset to now only when
            ' now plus the days is earlier than the stored date: with 7 days and a stored date 30
            ' days ahead it becomes now, and with a stored date 2 days ahead it is left alone.
            If Me.EnBackupDays.Value = 0 Then
                SetReg("Backup", Date.Now.AddYears(100))
            Else
                Dim tDate As Date
                tDate = Date.Now.AddDays(Me.EnBackupDays.Value)
                If tDate < GetReg("Backup", Date.Now) Then
                    SetReg("Backup", Date.Now)
                End If
            End If
            SetReg("BackupDays", Me.EnBackupDays.Value.ToString)
            SetReg("BackupDirectory", Me.EnBackupDirectory.Text)
            SetReg("RefreshTabs", IIf(Me.CBRefresh.Checked, "True", "False"))
			
			SetReg("List", IIf(Me.RBSearchType.CheckedIndex = 0, "True", "False"))
			SetReg("HideToolbar", IIf(Me.CBHideToolbar.Checked, "True", "False"))
			SetReg("SmartSearch", IIf(Me.CBSmartSearch.Checked, "True", "False"))
			SetReg("Bubble", IIf(Me.CBBubble.Checked, "True", "False"))
			SetReg("Metric", IIf(Me.CBMetric.Checked, "True", "False"))
			SetReg("UseActual", IIf(Me.CBActual.Checked, "True", "False"))
			SetReg("CheckUpdate", IIf(Me.CBCheckUpdate.Checked, "True", "False"))
			' Every Exercise_Text row is switched between Weight_Code 1 and 18 to follow the check
			' box. Running this again with the same state changes nothing, because no rows still
			' carry the source code.
			Dim Smetric As String
			If Me.CBMetric.Checked Then
				Smetric = "Update Exercise_Text Set Weight_Code = 18 where Weight_Code = 1"
			Else
				Smetric = "Update Exercise_Text Set Weight_Code = 1 where Weight_Code = 18"
			End If
			DC.Execute(Smetric)
			
			SetReg("SearchTab", CmSearchTab.Items(CmSearchTab.SelectedIndex))
			
			' Index 0 stores "List" and 1 stores "PicName"; any other index, including none
			' checked, stores "Pic".
			If RBListType.CheckedIndex = 0 Then
				SetReg("DefaultTabStyle", "List")
			ElseIf RBListType.CheckedIndex = 1 Then 
				SetReg("DefaultTabStyle", "PicName")
			Else
				SetReg("DefaultTabStyle", "Pic")
			End If
			
			SetReg("Anatomical", IIf(Me.RBNameType.CheckedIndex = 0, "True", "False"))
			SetReg("Sets", Trim(Me.EnSets.Text))
			SetReg("Repetitions", Trim(Me.EnRepetitions.Text))
			SetReg("WPercent", Trim(Me.EnWeightPercent.Text))
			SetReg("RPercent", Trim(Me.EnRepPercent.Text))
			' The nested IIf maps index 0 to "I", 1 to "D", and any other index to "C"; the weight
			' action below uses the same mapping.
			SetReg("RAction", IIf(Me.RBReps.CheckedIndex = 0, "I", IIf(Me.RBReps.CheckedIndex = 1, "D", "C")))
			SetReg("WAction", IIf(Me.RBWeight.CheckedIndex = 0, "I", IIf(Me.RBWeight.CheckedIndex = 1, "D", "C")))
			
			' Exactly one key gets "True", the one at the checked position. The key numbers skip
			' values, so index 4 sets RExercise6 and index 7 sets RExercise24. An index outside 0
			' to 9 leaves every key "False".
			SetReg("RExercise1", IIf(Me.RBLineDrawing.CheckedIndex = 0, "True", "False"))
			SetReg("RExercise2", IIf(Me.RBLineDrawing.CheckedIndex = 1, "True", "False"))
			SetReg("RExercise3", IIf(Me.RBLineDrawing.CheckedIndex = 2, "True", "False"))
			SetReg("RExercise4", IIf(Me.RBLineDrawing.CheckedIndex = 3, "True", "False"))
			SetReg("RExercise6", IIf(Me.RBLineDrawing.CheckedIndex = 4, "True", "False"))
			SetReg("RExercise9", IIf(Me.RBLineDrawing.CheckedIndex = 5, "True", "False"))
			SetReg("RExercise12", IIf(Me.RBLineDrawing.CheckedIndex = 6, "True", "False"))
			SetReg("RExercise24", IIf(Me.RBLineDrawing.CheckedIndex = 7, "True", "False"))
			SetReg("RAerobics", IIf(Me.RBLineDrawing.CheckedIndex = 8, "True", "False"))
			SetReg("RNone", IIf(Me.RBLineDrawing.CheckedIndex = 9, "True", "False"))
			
			' The color keys follow the same scheme with their own positions, so index 4 sets
			' RCExercise9 and index 6 sets RCNone.
			SetReg("RCExercise1", IIf(Me.RBColor.CheckedIndex = 0, "True", "False"))
			SetReg("RCExercise2", IIf(Me.RBColor.CheckedIndex = 1, "True", "False"))
			SetReg("RCExercise3", IIf(Me.RBColor.CheckedIndex = 2, "True", "False"))
			SetReg("RCExercise4", IIf(Me.RBColor.CheckedIndex = 3, "True", "False"))
			SetReg("RCExercise9", IIf(Me.RBColor.CheckedIndex = 4, "True", "False"))
			SetReg("RCExercise12", IIf(Me.RBColor.CheckedIndex = 5, "True", "False"))
			SetReg("RCNone", IIf(Me.RBColor.CheckedIndex = 6, "True", "False"))
			
			' Only the second option of RBColor2 stores "True".
			SetReg("PrintLine", IIf(Me.RBColor2.CheckedIndex = 1, "True", "False"))
			
			SetReg("RDateGrid", IIf(Me.CBDateGrid.Checked, "True", "False"))
			SetReg("RChartPic", IIf(Me.CBChartPic.Checked, "True", "False"))
			SetReg("RChart", IIf(Me.CBChart.Checked, "True", "False"))
			SetReg("RWorkout", IIf(Me.CBWorkout.Checked, "True", "False"))
            SetReg("RWorkoutBPM", IIf(Me.CBWorkoutBPM.Checked, "True", "False"))
            SetReg("RWorkoutBlank", IIf(Me.CBWorkoutBlank.Checked, "True", "False"))
            SetReg("RSite", IIf(Me.CBSite.Checked, "True", "False"))
			SetReg("RCover", IIf(Me.CBCover.Checked, "True", "False"))
			SetReg("PrintDialog", IIf(Me.CBPrintDialog.Checked, "True", "False"))
            SetReg("DateGridDays", Trim(Me.EnGridDays.Value))
            SetReg("DateGridStart", Trim(Me.EnGridDate.Value))
            SetReg("PicLeft", IIf(Me.RBDirection.CheckedIndex = 0, "True", "False"))
            SetReg("Titles", IIf(Me.CBTitles.Checked, "True", "False"))
            SetReg("GlobalCommon", IIf(Me.CBCommon.Checked, "True", "False"))
            SetReg("ExerciseNum", IIf(Me.CBNumber.Checked, "True", "False"))
            SetReg("GlobalBlanks", IIf(Me.CBBlanks.Checked, "True", "False"))
            SetReg("NoDate", IIf(Me.CBDates.Checked, "True", "False"))
            SetReg("NoSignature", IIf(Me.CBNoSignature.Checked, "True", "False"))
            SetReg("Clipboard", IIf(Me.CBClipboard.Checked, "True", "False"))
            SetReg("NoRestOneSet", IIf(Me.CBRest.Checked, "True", "False"))
            SetReg("TimeComment", IIf(Me.CBTimeComment.Checked, "True", "False"))
            ' A folder path is stored only while its box is checked, and an empty string
            ' otherwise. The PDF folder is also written to ElteTo.ini in the startup folder.
            SetReg("SavePDFDirectory", IIf(Me.CBSavePDF.Checked, Me.EnPDFDirectory.Text, ""))
            SetReg("SaveHL7Directory", IIf(Me.CBHL7.Checked, Me.EnHL7.Text, ""))
            SetReg("CernerPDFDirectory", IIf(Me.CBCerner.Checked, Me.EnCerner.Text, ""))
            SetIni("ElteTo", "SavePDFDirectory", Application.StartupPath + "\ElteTo.ini", IIf(Me.CBSavePDF.Checked, Me.EnPDFDirectory.Text, ""))

            SetReg("TopMargin", Me.EnTop.Text)
            SetReg("BottomMargin", Me.EnBottom.Text)
            SetReg("LeftMargin", Me.EnLeft.Text)
            SetReg("RightMargin", Me.EnRight.Text)
            SetReg("CTopMargin", Me.EnCTop.Text)
            SetReg("CBottomMargin", Me.EnCBottom.Text)
            SetReg("CLeftMargin", Me.EnCLeft.Text)
            SetReg("CRightMargin", Me.EnCRight.Text)

            ' Website alone passes False as DeQuote's second argument.
            SetReg("FacilityInfo", DeQuote(EnFacilityInfo.Text, True))
            SetReg("Facility", DeQuote(EnFacility.Text, True))
            SetReg("Slogan", DeQuote(EnSlogan.Text, True))
            SetReg("Address1", DeQuote(EnAddress1.Text, True))
            SetReg("Address2", DeQuote(EnAddress2.Text, True))
            SetReg("Address3", DeQuote(EnAddress3.Text, True))
            SetReg("City", DeQuote(EnCity.Text, True))
            SetReg("State", DeQuote(EnState.Text, True))
            SetReg("Zip", DeQuote(EnZip.Text, True))
            SetReg("Phone", DeQuote(EnPhone.Text, True))
            SetReg("Fax", DeQuote(EnFax.Text, True))
            SetReg("Website", DeQuote(EnWebsite.Text, False))

            ' Choosing no server stores an empty MailServer. The user and password are saved
            ' either way, and CBAuth_CheckedChanged has already cleared them if authentication was
            ' turned off.
            If Me.RBNoServer.Checked Then
                SetReg("MailServer", "")
            Else
                SetReg("MailServer", Trim(Me.EnServer.Text))
            End If
			SetReg("EmailAuth", IIf(Me.CBAuth.Checked, "True", "False"))
			SetReg("EmailUser", Trim(Me.EnUser.Text))
			SetReg("Emailpassword", Trim(Me.EnPassword.Text))
			SetReg("CC", Trim(Me.EnCCAddress.Text))
			SetReg("SendEmail", IIf(Me.CBSend.Checked, "True", "False"))
			SetReg("Master", IIf(Me.CBMaster.Checked, "True", "False"))
			SetReg("Video", IIf(Me.CBVideo.Checked, "True", "False"))
			' The globals change at once as well as in the registry, so PBPicture_Click sees the
			' new GlobalMaster value without a restart.
			GlobalMaster = Me.CBMaster.Checked
			GlobalVideo = Me.CBVideo.Checked
			
			SetReg("NoNames", IIf(Me.CBNoNames.Checked, "True", "False"))
			SetReg("Translate", IIf(Me.CBTranslate.Checked, "True", "False"))
			
			SetReg("Review", IIf(Me.CBReview.Checked, "True", "False"))
			SetReg("Office", Trim(Me.EnOffice.Text))
			SetReg("PicPath", Trim(Me.EnPicPath.Text))
			
            ' The registry and ini file get the trimmed path, while the global PicPath takes the
            ' text as typed. Nothing here adds a trailing separator, and PBPicture_Click appends
            ' "*.cmp" straight onto PicPath.
            SetIni("ElteTo", "PicPath", Application.StartupPath + "\ElteTo.ini", Trim(Me.EnPicPath.Text))
            PicPath = Me.EnPicPath.Text

            SetReg("HelpPath", Trim(Me.EnHelpPath.Text))
            HelpPath = Me.EnHelpPath.Text
            ' The database path is stored only when "SQLServer" is "False" or missing. Otherwise
            ' EnDBM is still required at the start but its value is discarded.
            If GetReg("SQLServer", "False") = "False" Then
                SetReg("DBMPath", Trim(Me.EnDBM.Text))
                SetIni("ElteTo", "DBMPath", Application.StartupPath + "\ElteTo.ini", Trim(Me.EnDBM.Text))
                DBMPath = Me.EnDBM.Text
            End If
            ' An unchecked timeout or forced-change box is stored as "0", and the idle time also
            ' goes to ElteTo.ini.
            SetReg("IdleTime", IIf(Me.CBTimeout.Checked, Me.EnTimeout.Value.ToString, "0"))
            SetReg("ForcePassword", IIf(Me.CBForce.Checked, Me.EnForce.Value.ToString, "0"))

            SetIni("ElteTo", "IdleTime", Application.StartupPath + "\ElteTo.ini", IIf(Me.CBTimeout.Checked, Me.EnTimeout.Value.ToString, "0"))
            SetReg("PPassword", IIf(Me.CBPassword.Checked, "True", "False"))

            SetIni("ElteTo", "PPassword", Application.StartupPath + "\ElteTo.ini", IIf(Me.CBPassword.Checked, "True", "False"))

            ' The language is stored as the list position, so reordering CMLanguage's items
            ' changes which language a saved value means.
            SetReg("Language", Me.CMLanguage.SelectedIndex.ToString)
            SetReg("Autocomplete", IIf(Me.CBAutocomplete.Checked, "True", "False"))

        Catch ex As Exception
            ' Any exception while saving is logged and reported, and the form stays open. Values
            ' already written by SetReg, SetIni or the Weight_Code update are not rolled back.
            Console.WriteLine(ex.Message)
			WriteEvent("FmSet PBOk: " & ex.Message)
			If DebugFlag Then MsgBox(ex.Message)
			MsgBox("The settings could not be saved completely: " & ex.Message, MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End Try
		' The form closes only when every check has passed and every value has been written.
		Me.Close()
		
	End Sub
End Class
