' Sets up the main form when it first loads. It applies an embedded style library, builds the
' exercise collection, then reads registry settings through GetReg to decide which menus, toolbar
' buttons and tab controls are shown or enabled. Licence state from Security drives the trial,
' demo and registration prompts, and the program code and serial number pick icons, captions and
' data rewrites. Site-mode flags combined with the Office setting restrict maintenance commands
' and may fill a facility chooser menu from a second database. The List setting decides whether
' CTabs or CTabs2 is built, and each later tab call makes the same choice, so the two must stay in
' step.
Option Strict Off
Option Explicit On
Imports Infragistics.Win.UltraWinTree
Imports Leadtools.WinForms
Imports Infragistics.Win.UltraWinTabs
Imports System.Security.Principal
Imports System.IO
Imports System.Drawing.Printing
Partial Friend Class FmBase
	Inherits System.Windows.Forms.Form

	Private Sub FmBase_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.Text = Security.Title
		' The style library is read from the assembly's embedded resources; when the resource is
		' absent the stream is Nothing and the default look is kept.
		Dim Strm As System.IO.Stream = System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("Zentemex.Velviza6Look.isl")

		If Strm IsNot Nothing Then
			Infragistics.Win.AppStyling.StyleManager.Load(Strm)
		End If

		' Exercises must exist before either tab object is built further down, since both CTabs
		' constructors receive it.
		Exercises = New CExercises
		PopulateTabTables()
		' GetReg returns its second argument when the setting is absent, so login commands stay
		' enabled only when "PPassword" holds something other than "False".
		If GetReg("PPassword", "False") = "False" Then
			ABLogin.Enabled = False
			ABLogout.Enabled = False
		End If
		' Any date other than the sentinel compared here marks a time-limited full licence, which
		' gets the expiry notice and the Register command; demo licences get the demo dialog
		' instead.
		If Security.ExpireDate <> DateValue("01/01/1900") Then
			MsgBox("Although this is a full version of " & Security.Title & ", your trial period will expire on " & Security.ExpireDate & ".  At this time you will need to contact a " & GetReg("Supplier", "ElteTo Systems, Inc.") & " representative at " & GetReg("SupplierPhone", "(800)555-0100") & " to either purchase the program or have the demonstration period extended.  For more information select File/Register from the Main Menu.", , Security.Title)
			ABRegister.Visible = True
		ElseIf Security.Demo Then
			Dim FmDemoMsg As New FmDemoMsg
			FmDemoMsg.ShowDialog(Me)
			' After the demo dialog closes, pending window messages are processed on both sides of
			' a half-second pause while the wait cursor shows.
			Cursor.Current = Cursors.WaitCursor
			System.Windows.Forms.Application.DoEvents()
			System.Threading.Thread.Sleep(500)
			System.Windows.Forms.Application.DoEvents()

			ABRegister.Visible = True
			' An empty MsgResult from the demo dialog sends the user straight into registration by
			' calling the Register click handler directly; the wait cursor is restored afterwards
			' for the rest of loading.
			If FmDemoMsg.MsgResult = "" Then
				'open registration form
				Cursor.Current = Cursors.Default
				ABRegister_Click(ABRegister, New System.EventArgs())
				System.Threading.Thread.Sleep(500)
				Cursor.Current = Cursors.WaitCursor
			End If
		Else
			ABRegister.Visible = False
		End If
		' Each setting is compared with the exact text "True", so any other stored value hides the
		' related commands.
		If GetReg("Translate", "False") = "True" Then
			ABTranslate.Visible = True
			ABStatistics.Visible = True
			ABReviewTranslations.Visible = True
		Else
			ABTranslate.Visible = False
			ABStatistics.Visible = False
			ABReviewTranslations.Visible = False
		End If

		If GetReg("Review", "False") = "True" Then
			ABReview.Visible = True
			ABPictureReview.Visible = True
		Else
			ABReview.Visible = False
			ABPictureReview.Visible = False
		End If
		' There is no Else here, so ABCompare keeps its designer visibility when "Master" is not
		' "True".
		If GetReg("Master", "False") = "True" Then
			ABCompare.Visible = True
		End If

		' Captions take the supplier name from the registry; the "&" before a letter marks the
		' menu access key.
		ABWeb.Text = GetReg("Supplier", "ElteTo Systems, Inc.") & " Web &Site"
		ABTechSupport.Text = GetReg("Supplier", "ElteTo Systems, Inc.") & " Tech Support on &Web"

		' The three site-mode branches are tested in order and only the first match runs. An unset
		' Office reads as "MASTER", which skips every restriction, and offices other than "ADMIN"
		' also lose the facility commands.
		If GetReg("Matrix", "False") = "True" And GetReg("Office", "MASTER") <> "MASTER" Then
			ABExerciseDefaults.Enabled = False
			ABLists.Enabled = False
			ABRestoreExer.Enabled = False
			ABRestoreProt.Enabled = False
			ABPatientHistory.Enabled = False
			ABRestore.Enabled = False
			ABBackup.Enabled = False
			If GetReg("Office", "MASTER") <> "ADMIN" Then
				ABFacility.Visible = False
				ABHolder6.Visible = False
			End If
		ElseIf GetReg("Kindred", "False") = "True" And GetReg("Office", "MASTER") <> "MASTER" Then
			ABExerciseDefaults.Enabled = False
			ABLists.Enabled = False
			ABRestoreExer.Enabled = False
			ABRestoreProt.Enabled = False
			ABPatientHistory.Enabled = False
			ABRestore.Enabled = False
			ABBackup.Enabled = False
			If GetReg("Office", "MASTER") <> "ADMIN" Then
				ABFacility.Visible = False
				ABHolder6.Visible = False
			End If
			ABMatrix.Visible = False
			ABAdmin.Visible = False
			ABMaintainCustomTabs.Enabled = False
			ABNewPatEd.Enabled = False
			TBarMain.Buttons.Item(19).Enabled = False
			ABNewTab.Enabled = False

			' GetKindredFacilityIds fills DsFacility. More than one row changes the title, and the
			' row count then decides the chooser menu: over five shows the menu without adding
			' items here, two to five fills it below, and one or none leaves it alone.
			Dim DsFacility As New CADORecordset

			GetKindredFacilityIds(DsFacility)

			If DsFacility.RecordCount > 1 Then
				SetKindredTitle()
			End If
			If DsFacility.RecordCount > 5 Then
				ABChooseFacility.Visible = True
				ABChooseFacilityLine.Visible = True

			ElseIf DsFacility.RecordCount > 1 Then
				ABChooseFacility.Visible = True
				ABChooseFacilityLine.Visible = True

				' Get a list of the facilities
				Dim strFacilityId As String = ""

				' The ids are joined into an SQL IN list; for ids 3 and 7 the loop builds "3, 7, "
				' and trimming the last two characters gives "(3, 7)".
				DsFacility.MoveFirst()
				Do While Not DsFacility.EOF
					strFacilityId = strFacilityId + (DsFacility.Fields("Facility_Id").Value & ", ")
					DsFacility.MoveNext()
				Loop
				'remove the extra comma and space after the last facility
				strFacilityId = "(" & strFacilityId.Substring(0, strFacilityId.Length - 2) & ")" ' to take out last comma

				Dim sSql As String = "Select Facility_Name, Facility_Id From Facility_Profile "
				sSql = sSql + "where Facility_Id in " & strFacilityId
				Dim DsKindred As New CADORecordset

				Try
					Dim KDb As New OleDb.OleDbConnection

					' strFacilityId is reused to hold the connection string from the SQLContract
					' entry of the ini file in the startup folder; the id list is already in sSql
					' by then.
					strFacilityId = PIC.GetIni("ElteTo", "SQLContract", Application.StartupPath & "\ElteTo.ini")
					KDb.ConnectionString = strFacilityId

					KDb.Open()

					DsKindred.Open(sSql, KDb, True)
				Catch ex As Exception
					Console.WriteLine(ex.Message)
					WriteEvent("Kindred Open SQLContract in FmBase: " & ex.Message)
				End Try
				Do While Not DsKindred.EOF
					Dim c_ctrl As MenuItem

					' Each facility becomes a menu item whose Tag holds its id for the shared
					' click handler; the item whose id matches the stored Office setting is
					' checked as current.
					c_ctrl = ABChooseFacility.MenuItems.Add(DsKindred.Fields("Facility_Name").value, New System.EventHandler(AddressOf Me.ABChooseFacility_Click))
					c_ctrl.Tag = DsKindred.Fields("Facility_Id").value
					If DsKindred.Fields("Facility_Id").value.ToString = GetReg("Office", "") Then
						c_ctrl.Checked = True
					End If
					DsKindred.MoveNext()
				Loop
			End If

		ElseIf GetReg("Physio", "False") = "True" And GetReg("Office", "MASTER") <> "MASTER" Then
			ABExerciseDefaults.Enabled = False
			ABLists.Enabled = False
			ABRestoreExer.Enabled = False
			ABRestoreProt.Enabled = False
			ABPatientHistory.Enabled = False
			ABRestore.Enabled = False
			ABBackup.Enabled = False

			If GetReg("Office", "MASTER") <> "ADMIN" Then
				ABFacility.Visible = False
				ABHolder6.Visible = False
			End If
			ABMatrix.Visible = False
			ABAdmin.Visible = False
			ABMaintainCustomTabs.Enabled = False
			ABNewPatEd.Enabled = False
			TBarMain.Buttons.Item(19).Enabled = False
			ABNewTab.Enabled = False

			Dim DsFacility As New CADORecordset
			' In this branch the title comes from the stored "Facility" value before the ids are
			' fetched and does not depend on the row count.
			SetPhysioTitle(GetReg("Facility", ""))
			GetPhysioFacilityIds(DsFacility)

			If DsFacility.RecordCount > 5 Then
				ABChooseFacility.Visible = True
				ABChooseFacilityLine.Visible = True

			ElseIf DsFacility.RecordCount > 1 Then
				' DsFacility is closed so the same recordset can be reopened below with only the
				' facilities linked to the current Windows user.
				DsFacility.Close()
				' Get a list of the facilities
				ABChooseFacility.Visible = True
				ABChooseFacilityLine.Visible = True
				'the current Windows user name
				Dim strUser As String
				'this will house the user's name after the backslash
				Dim strLocalUserName As String = ""
				strUser = WindowsIdentity.GetCurrent.Name

				'take the characters after the last backslash, one at a time
				Do While strUser.Substring(Len(strUser) - 1) <> "\"
					strLocalUserName = strUser.Substring(Len(strUser) - 1, 1) & strLocalUserName
					strUser = strUser.Substring(0, Len(strUser) - 1)
					If strUser = "" Then Exit Do
				Loop

				' The connection string comes from the SQLDSN ini entry, and the Finally closes
				' the connection whether or not the stored procedure ran.
				Dim holdCN2 As New OleDb.OleDbConnection
				Try
					holdCN2.ConnectionString = PIC.GetIni("ElteTo", "SQLDSN", Application.StartupPath & "\ElteTo.ini")
					' Connection to Database
					holdCN2.Open()

					' The stored procedure receives the bare user name as @strUsrCD; its FacName
					' and FacCD columns feed the menu items below, with FacCD compared against
					' Office to check the current one.
					Dim hParams As CADOParameters = New CADOParameters

					hParams.Add("@strUsrCD", strLocalUserName)
					DsFacility.OpenStoredProc("uspPTA_GetFacility_ByUser", holdCN2, hParams)

				Catch ex As Exception
					Console.WriteLine(ex.Message)
					WriteEvent("Physio Open SQLPOC - uspPTA_GetFacility_ByUser: " & ex.Message)
				Finally
					holdCN2.Close()
				End Try
				Do While Not DsFacility.EOF
					Dim c_ctrl As MenuItem

					c_ctrl = ABChooseFacility.MenuItems.Add(DsFacility.Fields("FacName").value, New System.EventHandler(AddressOf Me.ABChooseFacility_Click))
					c_ctrl.Tag = DsFacility.Fields("FacCD").value
					If DsFacility.Fields("FacCD").value.ToString = GetReg("Office", "") Then
						c_ctrl.Checked = True
					End If
					DsFacility.MoveNext()
				Loop
			End If

		Else

			ABMatrix.Visible = False
		End If

		' Program codes "E" and "T" share these menu changes; the product title then chooses
		' between two icon and caption sets, the second also hiding the help and manual commands.
		If Security.Program = "E" Or Security.Program = "T" Then
			If Security.Title = "Exercise Expert V6" Then
				Me.Icon = My.Resources.Expert6
				ABVidEMR.Visible = False
				ABVidEMR2.Visible = False
			Else
				Me.Icon = My.Resources.TPTF_Exercise_32
				ABVidEMR.Text = "Making Protocols"
				ABVidEMR2.Text = "Making Protocols"
				ABTutHistory.Text = "Client History"
				ABTutHistory2.Text = "Client History"
				ABHelpContents.Visible = False
				ABHelpQuestions.Visible = False
				ABHolder5.Visible = False
				ABPrintManual.Visible = False
				MenuItem4.Visible = False
				ABTutorial.Visible = False
				TBarMain.Buttons.Item("BBHelp").visible = False
			End If
			ABTutAdd.Text = "&Adding Modules and Exercises"
			ABTutAdd2.Text = "&Adding Modules and Exercises"
			ABNewPatEd.Visible = False
		End If

		' Registering new modules is offered only for the "E" program on a non-demo licence.
		If Security.Program = "E" And Not Security.Demo Then
			ABRegNewMod.Visible = True
			ABRegLine.Visible = True
		End If

		If GetReg("HideToolbar", "False") = "True" Then TBarMain.Hide()
		TBarMain.ShowToolTips = GetReg("Bubble", "True") = "True"
		If GetReg("GlobalBlanks", "False") = "True" Then CBPrintBlank.Checked = True

		' The colour and black-and-white menu items are kept as a pair, one checked and the other
		' cleared, alongside the matching checkbox.
		If GetReg("Color", "False") = "True" Then
			ABColor.Checked = True
			ABBW.Checked = False
			CBColor.Checked = True
		Else
			ABColor.Checked = False
			ABBW.Checked = True
			CBBW.Checked = True
		End If


		Me.Visible = True

		If GetReg("Anatomical", "True") = "True" Then
			_ABSearchName_0.Checked = True
			_ABSearchName_1.Checked = False
		Else
			_ABSearchName_0.Checked = False
			_ABSearchName_1.Checked = True
		End If
		' The debug counters are zeroed here and reported in the message box shown once the tab
		' object has been built.
		If DebugFlag Then
			DebugTotalTime = 0
			DebugQueryCount = 0
			DebugMaxTime = 0
			DebugMinTime = 0
		End If

		If GetReg("Multiline", "True") = "True" Then
			TBMain.TabLayoutStyle = CType(6, TabLayoutStyle)
			TBMain2.TabLayoutStyle = CType(6, TabLayoutStyle)

			TBMain.MultiRowSelectionStyle = MultiRowSelectionStyle.Default
			TBMain2.MultiRowSelectionStyle = MultiRowSelectionStyle.Default
		Else
			TBMain.TabLayoutStyle = CType(0, TabLayoutStyle)
			TBMain2.TabLayoutStyle = CType(0, TabLayoutStyle)
		End If
		' Only one of CTabs and CTabs2 is created, chosen by "List", and the other stays unset;
		' each later use in this method tests "List" the same way, so it never reaches the unset
		' one.
		If GetReg("List", "False") = "True" Then
			CTabs = New CTabs(TBMain, Me, Exercises, True)
		Else

			CTabs2 = New CTabs(TBMain2, Me, Exercises, True)
		End If

		If DebugFlag Then

			MsgBox("Average time per query = " & DebugTotalTime / DebugQueryCount & " milliseconds and Max Time = " & DebugMaxTime & " milliseconds and Min Time = " & DebugMinTime & " milliseconds and Total Queries = " & DebugQueryCount)
		End If
		' Two serial numbers switch to a branded tab set, and the second also hides adding. The
		' setting is stored and the database text below is rewritten each time the form loads.
		If Security.SerialNumber = "50A03" Or Security.SerialNumber = "50A04" Then
			If Security.SerialNumber = "50A04" Then
				MenuItem5.Visible = False
				ABAdd.Visible = False
			End If
			ABNewTab.Visible = False
			SetReg("Theraband", "True")
			Dim sSQL As String

			' The update swaps the first "elastic" in each matching description for the brand
			' name; for "Use elastic band" (length 16, found at 5), Left keeps 4 characters "Use "
			' and Right keeps 16 - 5 - 6 = 5 characters " band".
			sSQL = "Update Exercise Set Exercise_Description = Left(Exercise_Description, "
			sSQL = sSQL & "instr(Exercise_Description, 'elastic') -1) & 'Thera-Band®' & "
			sSQL = sSQL & "Right(Exercise_Description, Len(Exercise_Description) - "
			sSQL = sSQL & "instr(Exercise_description, 'elastic')-6) where Exercise_Description like "
			sSQL = sSQL & "'%elastic%' "
			DC.Execute(sSQL)
			sSQL = "Update SearchCriteria set Name = 'Thera-Band®' where Name = 'Elastic'"
			DC.Execute(sSQL)
			sSQL = "Update ListCode Set Description = 'Thera-Band®' where ListCode = 6 and Code = 2"
			DC.Execute(sSQL)
			sSQL = "Update ListCode Set Description = 'Thera-Band® Stability Trainer' where ListCode = 6 and Code = 27"
			DC.Execute(sSQL)
			sSQL = "Update ListCode Set Description = 'Thera-Band® Balance Board' where ListCode = 6 and Code = 28"
			DC.Execute(sSQL)
			sSQL = "Update Tabs Set [Name] = 'More Thera-Band®' where TabId = 21"
			DC.Execute(sSQL)

			sSQL = "Update Tabs Set [Name] = 'More Ball' where TabId = 22"

			DC.Execute(sSQL)

			'Thera-Band and Ball-Bands
			sSQL = "Update Exercise_Text Set Weight_Code = 29 where Weight_Code = 6"
			DC.Execute(sSQL)

			ABExerciseProTabs.Visible = True
			ABActiveCareTabs.Visible = True
			ABExpertTabs.Visible = True
			ABTherabandTabs.Visible = True
			ABTabsLine.Visible = True
			ABMaintainCustomTabs.Visible = False
			If GetReg("List", "False") = "True" Then
				CTabs.SetTab("Thera-Band®")
			Else
				CTabs2.SetTab("Thera-Band®")
			End If
		ElseIf Security.Program = "E" Then
			If GetReg("List", "False") = "True" And Security.Demo Then
				CTabs.SetTab(GetReg("SearchTab", "Free Exercises"))
			ElseIf GetReg("List", "False") = "True" Then
				CTabs.SetTab(GetReg("SearchTab", "Search For Exercises"))
			Else
				If Security.Demo Then
					CTabs2.SetTab(GetReg("SearchTab", "Free Exercises"))
				Else
					CTabs2.SetTab(GetReg("SearchTab", "Search For Exercises"))
				End If
			End If
		Else
			' Other programs default to a body-area tab, refresh the tab menu, and take the tab's
			' accept button as the form's Enter-key button.
			If GetReg("List", "False") = "True" Then
				CTabs.SetTab(GetReg("SearchTab", "Body Area"))
				CTabs.RefreshMenu()
				Me.AcceptButton = CTabs.GetAcceptButton
			Else
				CTabs2.SetTab(GetReg("SearchTab", "Body Area"))
				CTabs2.RefreshMenu()
				Me.AcceptButton = CTabs2.GetAcceptButton
			End If
		End If
		CPicSelect = New CPicSelect(TBPage)
		TBMain.TabIndex = 0
		ABSearchScreen0.Checked = True
		' The favourites menu starts with an "All Users" entry followed by one entry per
		' practitioner, all routed to the same click handler; DsPractitioner must already be open
		' for MoveFirst.
		ABFavorites.MenuItems.Add("All Users", New System.EventHandler(AddressOf Me.ABUser_Click))

		DsPractitioner.MoveFirst()
		Do While Not DsPractitioner.EOF
			ABFavorites.MenuItems.Add(DsPractitioner.Fields("Practitioner_Name").value, New System.EventHandler(AddressOf Me.ABUser_Click))
			DsPractitioner.MoveNext()
		Loop

		' The first matching setting wins. Because "RExercise6" defaults to "True", index 4 is
		' chosen whenever none of the first four are set, so the 9 and 12 options are reached only
		' when "RExercise6" is stored as something other than "True".
		If GetReg("RExercise1", "False") = "True" Or GetReg("RCExercise1", "False") = "True" Then
			CmPerPage.SelectedIndex = 0
		ElseIf GetReg("RExercise2", "False") = "True" Or GetReg("RCExercise2", "False") = "True" Then
			CmPerPage.SelectedIndex = 1
		ElseIf GetReg("RExercise3", "False") = "True" Or GetReg("RCExercise3", "False") = "True" Then
			CmPerPage.SelectedIndex = 2
		ElseIf GetReg("RExercise4", "False") = "True" Or GetReg("RCExercise4", "False") = "True" Then
			CmPerPage.SelectedIndex = 3
		ElseIf GetReg("RExercise6", "True") = "True" Then
			CmPerPage.SelectedIndex = 4
		ElseIf GetReg("RExercise9", "False") = "True" Or GetReg("RCExercise9", "False") = "True" Then
			CmPerPage.SelectedIndex = 5
		ElseIf GetReg("RExercise12", "False") = "True" Or GetReg("RCExercise12", "False") = "True" Then
			CmPerPage.SelectedIndex = 6
		Else
			CmPerPage.SelectedIndex = 4
		End If
		If GlobalMaster Then
			ABMaintainTabs.Visible = True
		End If
		IsInitializing = False
		If GetReg("List", "False") = "False" Then
			CBVisual.Checked = True
		Else
			TBMain2.Visible = False
		End If
		If GetReg("Bubble", "True") = "False" Then
			ToolTip1.Active = False
		End If
		' An X of "0" or an unset X means maximized. Otherwise each stored value is clamped, so an
		' X of -20 becomes 1 and a width of 5000 on a 1920-pixel primary screen falls back to
		' 1020.
		If GetReg("X", "0") = "0" Then
			Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
		Else
			Me.WindowState = System.Windows.Forms.FormWindowState.Normal
			Dim allowance As Integer
			allowance = CLng(GetReg("X", "0"))
			If allowance < 0 Or allowance > SystemInformation.VirtualScreen.Width Then allowance = 1
			Me.Left = allowance

			allowance = CLng(GetReg("Y", "0"))
			If allowance < 0 Or allowance > SystemInformation.VirtualScreen.Height Then allowance = 1
			Me.Top = allowance

			allowance = CLng(GetReg("Width", "1020"))
			If allowance < 1 Or allowance > Screen.PrimaryScreen.Bounds.Width Then allowance = 1020
			Me.Width = allowance

			allowance = CLng(GetReg("Height", "710"))
			If allowance < 1 Or allowance > Screen.PrimaryScreen.Bounds.Height Then allowance = 710
			Me.Height = allowance

		End If
		' Below code is to set security for the users show the buttons.
		If GlobalUserType = "" Then
			ABLogin.Visible = False
			ABLogout.Visible = False
			ABLoginSeperator.Visible = False
		ElseIf GlobalUserType = "U" Then
			ABAdmin.Enabled = False
			ABBackup.Enabled = False
			ABRestore.Enabled = False
			ABSetup.Enabled = False
		End If

		ImPic.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None
		System.Windows.Forms.Cursor.Current = Cursors.Default


		GetTip(True)

		If GetReg("RefreshTabs", "False") = "True" Then
			TimerRefresh.Enabled = True
		End If

		' The last flag shows its menu command and opens its dialog modally, so this method
		' returns only after that dialog is closed.
		If GetReg("Alsatix", "False") = "True" Then
			ABAlsatix.Visible = True
			Dim FmDartmoutn As New FmAlsatix
			FmDartmoutn.ShowDialog(Me)

		End If

	End Sub

End Class
