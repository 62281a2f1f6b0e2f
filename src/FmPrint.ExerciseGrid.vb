' Gives the print form's four exercise grids their row actions: view or edit, delete, add or clear
' pyramids, and aquatic options, whether from buttons or from a right-click menu. It also appends
' stock or heart-rate text to the comment box and emails the report, first saving a PDF copy if a
' save directory is set. Each grid shows one slice of the single Exercises collection.
' GetExerciseIndex turns a grid's active row into an index in that collection by adding the counts
' of PU, then PM, then PC for each earlier tab. Most handlers therefore need an active row on the
' current tab before they run.
Imports System.ComponentModel
Imports System.Text

Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win
Imports System.IO

Imports Zentemex.MODULE11

Partial Class FmPrint
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Maps the active row of the selected tab to its index in the combined collection. Tabs 0 to 3
	''' hold the PU, PM and PC slices and then whatever follows, in that order. Example: PU has 5
	''' items and PM has 3, and row 1 is active on tab 2, so the result is 5 + 3 + 1 = 9. A Nothing
	''' slice counts as 0. Any tab past 3 returns the sum of all three counts. The grid for the
	''' selected tab must have an ActiveRow.
	''' </summary>
	Private Function GetExerciseIndex() As Short
		' Holds the running total of items on the tabs before the selected one.
		Dim PUOffset As Short = 0
		
		If TBProgram.SelectedTab.Index = 0 Then
			GetExerciseIndex = CShort(Grid0.ActiveRow.Index)
			
		Else
			If Not Exercises.PU Is Nothing Then
				PUOffset = CShort(PUOffset + Exercises.PU.Count)
			End If
			If TBProgram.SelectedTab.Index = 1 Then
				GetExerciseIndex = CShort(PUOffset + Grid1.ActiveRow.Index)
			Else
				If Not Exercises.PM Is Nothing Then
					PUOffset = CShort(PUOffset + Exercises.PM.Count)
				End If
				If TBProgram.SelectedTab.Index = 2 Then
					GetExerciseIndex = CShort(PUOffset + Grid2.ActiveRow.Index)
				Else
					If Not Exercises.PC Is Nothing Then
						PUOffset = CShort(PUOffset + Exercises.PC.Count)
					End If
					If TBProgram.SelectedTab.Index = 3 Then
						GetExerciseIndex = CShort(PUOffset + Grid3.ActiveRow.Index)
					Else
						GetExerciseIndex = PUOffset
					End If
				End If
			End If
		End If
		
	End Function
	
	''' <summary>
	''' Records which item a right-click hit, for the context menu to use. Left clicks leave
	''' GridExercise unchanged.
	''' </summary>
	Private Sub GR_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Grid0.MouseDown, Grid1.MouseDown, Grid2.MouseDown, Grid3.MouseDown
		If e.Button = Windows.Forms.MouseButtons.Right Then
			Dim g As UltraGrid = sender
			Dim p As Point = New Point(e.X, e.Y)
			' Hit-tests the mouse point against the grid's layout to find the element under the
			' pointer.
			Dim elem As Infragistics.Win.UIElement = CType(sender, UltraGrid).DisplayLayout.UIElement.ElementFromPoint(p)
			Dim row As UltraGridRow = elem.GetContext(GetType(UltraGridRow))
			Dim columnHeader As Infragistics.Win.UltraWinGrid.ColumnHeader = elem.GetContext(GetType(Infragistics.Win.UltraWinGrid.ColumnHeader))
			' A click on a column header or on empty space selects no item. A header element can
			' carry a row context too, so the header test is also needed.
			If row Is Nothing OrElse columnHeader IsNot Nothing Then
				GridExercise = -1 ' No Exercise Selected
				
			Else
				' The row must become active first, because GetExerciseIndex reads ActiveRow
				' rather than the clicked row.
				g.ActiveRow = row
				GridExercise = GetExerciseIndex()
			End If
		End If
	End Sub
	
	''' <summary>
	''' Sets the menu items from the item chosen in GR_MouseDown. With no item, every action is
	''' disabled. Tab 3 allows only view and remove. On other tabs, Remove Pyramids is enabled only
	''' when the exercise already has pyramids.
	''' </summary>
	Private Sub ABGridMenu_Opening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ABGridMenu.Opening
		If GridExercise = -1 Then
			ABViewEdit.Enabled = False
			ABAquatic.Enabled = False
			ABRemove.Enabled = False
			ABPyramids.Enabled = False
			ABRemovePyramids.Enabled = False
		ElseIf TBProgram.SelectedTab.Index = 3 Then
			ABViewEdit.Enabled = True
			ABAquatic.Enabled = False
			ABRemove.Enabled = True
			ABPyramids.Enabled = False
			ABRemovePyramids.Enabled = False
		Else
			ABViewEdit.Enabled = True
			ABAquatic.Enabled = True
			ABRemove.Enabled = True
			ABPyramids.Enabled = True
			ABRemovePyramids.Enabled = Exercises.GetExercise(GridExercise).HasPyramids()
		End If
		
	End Sub
	
	''' <summary>
	''' The menu handlers below pass Me and Nothing to the matching button handlers. Those handlers
	''' work on the active row, which the right-click has already moved.
	''' </summary>
	Private Sub ABViewEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABViewEdit.Click
		PBView_Click(Me, Nothing)
	End Sub
	
	Private Sub ABAquatic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABAquatic.Click
		PBAquatic_Click(Me, Nothing)
	End Sub
	
	Private Sub ABRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABRemove.Click
		PBDelete_Click(Me, Nothing)
	End Sub
	
	Private Sub ABPyramids_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABPyramids.Click
		PBPyramids_Click(Me, Nothing)
	End Sub
	
	Private Sub ABRemovePyramids_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABRemovePyramids.Click
		PBRemovePyramids_Click(Me, Nothing)
	End Sub
	
	''' <summary>
	''' Deletes the item in the active row of the current tab after checks and a confirmation, then
	''' refreshes that grid and the tabs.
	''' </summary>
	Private Sub PBDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBDelete.Click
		Dim PUOffset As Short
		
		' And binds tighter than Or, so the test is true only when the selected tab's own grid is
		' empty.
		If Grid0.Rows.Count = 0 And TBProgram.SelectedTab.Index = 0 Or Grid1.Rows.Count = 0 And TBProgram.SelectedTab.Index = 1 Or Grid2.Rows.Count = 0 And TBProgram.SelectedTab.Index = 2 Or Grid3.Rows.Count = 0 And TBProgram.SelectedTab.Index = 3 Then
			MsgBox("No Exercise Selected", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		' Refuses to remove an item when it is the only one left in the whole collection.
		If Exercises.GetCount() = 1 Then
			MsgBox("The last item may not be deleted from this screen.", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		
		If MsgBox("Are you sure you want to remove this item?", MsgBoxStyle.YesNo, Security.Title) = MsgBoxResult.Yes Then
			' The chain of Ifs builds the same offset as GetExerciseIndex: each earlier tab it
			' passes adds that slice's count. Only the branch for the selected tab removes an
			' item.
			PUOffset = 0
			If TBProgram.SelectedTab.Index = 0 Then
				Exercises.RemoveExercise(CShort(Grid0.ActiveRow.Index))
			Else
				If Not Exercises.PU Is Nothing Then
					PUOffset = CShort(Exercises.PU.Count)
				End If
			End If
			If TBProgram.SelectedTab.Index = 1 Then
				Exercises.RemoveExercise(CShort(PUOffset + Grid1.ActiveRow.Index))
			Else
				If Not Exercises.PM Is Nothing Then
					PUOffset = CShort(PUOffset + Exercises.PM.Count)
				End If
			End If
			If TBProgram.SelectedTab.Index = 2 Then
				Exercises.RemoveExercise(CShort(PUOffset + Grid2.ActiveRow.Index))
			Else
				If Not Exercises.PC Is Nothing Then
					PUOffset = CShort(PUOffset + Exercises.PC.Count)
				End If
			End If
			If TBProgram.SelectedTab.Index = 3 Then
				Exercises.RemoveExercise(CShort(PUOffset + Grid3.ActiveRow.Index))
			End If
		Else
			Exit Sub
		End If
		' Only the grid whose slice changed is redrawn. FormatTabs then runs to update the tabs.
		If TBProgram.SelectedTab.Index = 0 Then
			Grid0.Rows.Refresh(RefreshRow.RefreshDisplay, True)
		ElseIf TBProgram.SelectedTab.Index = 1 Then 
			Grid1.Rows.Refresh(RefreshRow.RefreshDisplay, True)
		ElseIf TBProgram.SelectedTab.Index = 2 Then 
			Grid2.Rows.Refresh(RefreshRow.RefreshDisplay, True)
		Else
			Grid3.Rows.Refresh(RefreshRow.RefreshDisplay, True)
		End If
		FormatTabs()
	End Sub
	
	''' <summary>
	''' Opens an exercise in FmView, or opens a topic in FmPatEd by its TextNumber. Afterward it
	''' moves to the next row, so repeated presses step through the list.
	''' </summary>
	Private Sub PBView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBView.Click
		If CBBlanks.Checked Then
			MsgBox("Exercises may not be viewed while printing blanks.", MsgBoxStyle.OkOnly, Security.Title)
			
			Exit Sub
		End If
		
		If Grid0.Rows.Count = 0 And TBProgram.SelectedTab.Index = 0 Or Grid1.Rows.Count = 0 And TBProgram.SelectedTab.Index = 1 Or Grid2.Rows.Count = 0 And TBProgram.SelectedTab.Index = 2 Or Grid3.Rows.Count = 0 And TBProgram.SelectedTab.Index = 3 Then
			MsgBox("No Exercise Selected", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		' GetExerciseIndex is evaluated again in each expression. This is fine because the active
		' row does not change until the dialog closes.
		If Exercises.IsExercise(GetExerciseIndex) Then
			Dim FmeView As New FmView With {
				.Exercise = Exercises.GetExercise(GetExerciseIndex),
				.ForceSaveFlag = False
			}
			FmeView.ShowDialog(Me)
		Else
			Dim CircuitEd As New FmPatEd With {
				.ViewStand = Exercises.GetTopic(GetExerciseIndex).TextNumber
			}
			CircuitEd.ShowDialog()
		End If
		If TBProgram.SelectedTab.Index = 0 Then
			Grid0.Rows.Refresh(RefreshRow.RefreshDisplay, True)
			' The row advances only when a later row exists. On the last row the selection stays
			' put.
			If Grid0.ActiveRow.Index < Grid0.Rows.Count - 1 Then
				Grid0.ActiveRow = Grid0.Rows(Grid0.ActiveRow.Index + 1)
			End If
		ElseIf TBProgram.SelectedTab.Index = 1 Then 
			Grid1.Rows.Refresh(RefreshRow.RefreshDisplay, True)
			If Grid1.ActiveRow.Index < Grid1.Rows.Count - 1 Then
				Grid1.ActiveRow = Grid1.Rows(Grid1.ActiveRow.Index + 1)
			End If
		ElseIf TBProgram.SelectedTab.Index = 2 Then 
			Grid2.Rows.Refresh(RefreshRow.RefreshDisplay, True)
			If Grid2.ActiveRow.Index < Grid2.Rows.Count - 1 Then
				Grid2.ActiveRow = Grid2.Rows(Grid2.ActiveRow.Index + 1)
			End If
		Else
			Grid3.Rows.Refresh(RefreshRow.RefreshDisplay, True)
			If Grid3.ActiveRow.Index < Grid3.Rows.Count - 1 Then
				Grid3.ActiveRow = Grid3.Rows(Grid3.ActiveRow.Index + 1)
			End If
		End If
	End Sub
	
	''' <summary>
	''' Opens FmPyramids for the active exercise. Tab 3 is always refused, as is any topic.
	''' </summary>
	Private Sub PBPyramids_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBPyramids.Click
		If Grid0.Rows.Count = 0 And TBProgram.SelectedTab.Index = 0 Or Grid1.Rows.Count = 0 And TBProgram.SelectedTab.Index = 1 Or Grid2.Rows.Count = 0 And TBProgram.SelectedTab.Index = 2 Or TBProgram.SelectedTab.Index = 3 Then
			MsgBox("No Exercise Selected", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		If Exercises.IsTopic(GetExerciseIndex) Then
			MsgBox("You must select an Exercise to give it Pyramids.", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		Dim PyramidsForm As New FmPyramids With {
			.Exercise = Exercises.GetExercise(GetExerciseIndex)
		}
		PyramidsForm.ShowDialog()
		If TBProgram.SelectedTab.Index = 0 Then
			' Sets the style of the Sets and Reps cells back to default before the refresh.
			' FireInitializeRow then makes Grid_InitializeRow lock or unlock them from their new
			' text.
			Grid0.ActiveRow.Cells("GRSets").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Default
			Grid0.ActiveRow.Cells("GRReps").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Default
			Grid0.Rows.Refresh(RefreshRow.RefreshDisplay, True)
			Grid0.Rows.Refresh(RefreshRow.FireInitializeRow, True)
		ElseIf TBProgram.SelectedTab.Index = 1 Then 
			Grid1.ActiveRow.Cells("GRSets").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Default
			Grid1.ActiveRow.Cells("GRReps").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Default
			Grid1.Rows.Refresh(RefreshRow.RefreshDisplay, True)
			Grid1.Rows.Refresh(RefreshRow.FireInitializeRow, True)
		Else
			Grid2.ActiveRow.Cells("GRSets").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Default
			Grid2.ActiveRow.Cells("GRReps").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.Default
			Grid2.Rows.Refresh(RefreshRow.RefreshDisplay, True)
			Grid2.Rows.Refresh(RefreshRow.FireInitializeRow, True)
		End If
		Exit Sub
	End Sub
	
	''' <summary>
	''' Clears the active exercise's pyramids by setting the Pyramids property to Nothing. It has
	''' the same tab and topic guards as PBPyramids and also requires that pyramids exist.
	''' </summary>
	Private Sub PBRemovePyramids_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBRemovePyramids.Click
		
		If Grid0.Rows.Count = 0 And TBProgram.SelectedTab.Index = 0 Or Grid1.Rows.Count = 0 And TBProgram.SelectedTab.Index = 1 Or Grid2.Rows.Count = 0 And TBProgram.SelectedTab.Index = 2 Or TBProgram.SelectedTab.Index = 3 Then
			MsgBox("No Exercise Selected", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		If Exercises.IsTopic(GetExerciseIndex) Then
			MsgBox("You must select an Exercise to remove Pyramids.", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		If Not Exercises.GetExercise(GetExerciseIndex).HasPyramids Then
			MsgBox("You must select and Exercise with Pyramids to remove them.", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		Exercises.GetExercise(GetExerciseIndex).Pyramids = Nothing
		If TBProgram.SelectedTab.Index = 0 Then
			Grid0.Rows.Refresh(RefreshRow.RefreshDisplay, True)
			Grid0.Rows.Refresh(RefreshRow.FireInitializeRow, True)
		ElseIf TBProgram.SelectedTab.Index = 1 Then 
			Grid1.Rows.Refresh(RefreshRow.RefreshDisplay, True)
			Grid1.Rows.Refresh(RefreshRow.FireInitializeRow, True)
		Else
			Grid2.Rows.Refresh(RefreshRow.RefreshDisplay, True)
			Grid2.Rows.Refresh(RefreshRow.FireInitializeRow, True)
		End If
		Exit Sub
	End Sub
	
	''' <summary>
	''' Opens the aquatic form over the whole Exercises collection, not only the active row.
	''' </summary>
	Private Sub PBAquatic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBAquatic.Click
		Dim AqForm As New FmAquatics
		
		If Grid0.Rows.Count = 0 And TBProgram.SelectedTab.Index = 0 Or Grid1.Rows.Count = 0 And TBProgram.SelectedTab.Index = 1 Or Grid2.Rows.Count = 0 And TBProgram.SelectedTab.Index = 2 Or TBProgram.SelectedTab.Index = 3 Then
			MsgBox("No Exercise Selected", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		' When the program type is "E", the aquatic form needs module 14 to be owned. Otherwise
		' the user sees a message and nothing opens.
		If Security.Program = "E" AndAlso Not Security.GetModule(14) Then
			MsgBox("Currently you may not modify the exercise because you do not own the Advanced Features Module. To purchase, contact your Sales representative, go to www.vendor.example or email sales@vendor.example.", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		AqForm.Exercises = Exercises
		AqForm.ShowDialog(Me)
		
	End Sub
	
	''' <summary>
	''' Adds the text chosen in the stock list to the comment box, on a new line when the box
	''' already has text. Nothing is added if the selection is empty.
	''' </summary>
	Private Sub PBStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBStock.Click
		Dim StForm As New FmStockList()
		StForm.ShowDialog()
		If Len(StForm.SelectText) > 0 Then
			If Len(EnComment.Text) > 0 Then
				EnComment.Text = EnComment.Text & Chr(13) & Chr(10)
			End If
			EnComment.Text = EnComment.Text & StForm.SelectText
		End If
	End Sub
	
	''' <summary>
	''' Shared helper that works only on the window handle it is given and touches no form state. It
	''' reads up to 255 characters of the window's title into the buffer.
	''' </summary>
	Public Shared Sub ProcessWindow1(ByVal hwnd As IntPtr)
		Dim sb As New StringBuilder(256)
		PIC.GetWindowText(hwnd, sb, 255)
		
		Dim cdata As New PIC.CopyData()
		' Message 16 is sent only when the title is longer than 3 characters and does not contain
		' "find" in any letter case.
		If sb.ToString().Length > 3 Then
			If Not sb.ToString().ToLower().Contains("find") Then
				PIC.SendMessage(hwnd, 16, 0, cdata)
			End If
		End If
		
	End Sub
	
	''' <summary>
	''' Passes the client's name and id to the heart-rate form. Any comment text it returns is
	''' appended the same way PBStock_Click appends stock text.
	''' </summary>
	Private Sub PBHeart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBTargetHeartRate.Click
		Dim HForm As New FmTargetHeart
		
		HForm.ClientName = CmClient.Text
		HForm.ClientId = ClientId
		HForm.ShowDialog()
		If Len(HForm.CommentText) > 0 Then
			If Len(EnComment.Text) > 0 Then
				EnComment.Text = EnComment.Text & Chr(13) & Chr(10)
			End If
			EnComment.Text = EnComment.Text & HForm.CommentText
		End If
	End Sub
	
	Private Sub PBCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click
		
		Me.Close()
	End Sub
	
	''' <summary>
	''' Runs its checks in order: demo exercise validity, an "EPassword" registry value that
	''' disables this feature, screen validation, and a warning about colour pictures. It then saves
	''' history, may write a PDF, and shows the email form.
	''' </summary>
	Private Sub PBEmail_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBEmail.Click
		Dim EmForm As FmEmail
		
		Dim Dat As String
		Dim DayText As String
		Dim Lpath As String
		Dim rptSettings As Zentemex.CRptSettings
		Dim PdfExporter As GrapeCity.ActiveReports.Export.Pdf.Section.PdfExport
		Dim OFName As String
		Dim CRCfactor As Long
		
		If Security.Demo Then
			If Not Exercises.IsValidDemoExercises Then
				Exit Sub
			End If
		End If
		If Len(GetReg("EPassword", "")) > 0 Then
			MsgBox("This feature has been disabled. Contact your system administrator to enable it.", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		If Not ValidScreen() Then
			Exit Sub
		End If
		If (RBColor2.CheckedIndex = 0 Or RBColor.CheckedIndex < 6) And Not Exercises.AllColor() Then
			MsgBox("Not all exercises selected have color pictures, those without color pictures will print with the line drawing on the report.", MsgBoxStyle.OkOnly, Security.Title)
		End If
		EmForm = New FmEmail
		If Not CBDoNotSave.Checked Then
			' History is saved before the email form opens, so it is written even if the email is
			' later cancelled.
			SaveHistoryInformation()
		End If
		rptSettings = GetRptSettings()
		Lpath = ""
		OFName = ""
		' A PDF copy is written only when the SavePDFDirectory registry value is set.
		If GetReg("SavePDFDirectory", "").Length > 0 Then
			Lpath = GetReg("SavePDFDirectory", "")
			' Adds a trailing backslash if the path lacks one, so the file name is joined
			' correctly.
			If Lpath.Substring(Lpath.Length - 1) <> "\" Then
				Lpath = Lpath & "\"
			End If
			' Pads the month and day to two digits by prefixing "0" and keeping the last two
			' characters. Example: month 3 gives "03" and becomes "03", while month 11 gives "011"
			' and becomes "11".
			Dat = "0" & Now.Month.ToString
			Dat = Dat.Substring(Dat.Length - 2)
			DayText = "0" & Now.Day.ToString
			DayText = DayText.Substring(DayText.Length - 2)
			Lpath = Lpath & Now.Year.ToString & Dat & DayText & CRCfactor.ToString & CmClient.Text & ".pdf"
			If Exercises.HasExercise Then
				PdfExporter = New GrapeCity.ActiveReports.Export.Pdf.Section.PdfExport
				PdfExporter.Export(rptSettings.GetReport.Document, Lpath)
			End If
			' With no reports but some topics, the topics go straight into the main file. With
			' both, the topics go to a sibling file whose name ends in "Topic.pdf", for example
			' X.pdf becomes XTopic.pdf. That file is then merged after the exercise PDF back into
			' the main path.
			If Not rptSettings.HasReports And Exercises.HasTopic Then
				Exercises.ExportTopics(Lpath, False, TX, TX2)
			ElseIf Exercises.HasTopic Then
				OFName = Lpath.Substring(0, Lpath.Length - 4) & "Topic.pdf"
				Exercises.ExportTopics(OFName, False, TX, TX2)
				Dim files = New List(Of Byte())()
				If Exercises.HasExercise Then
					files.Add(File.ReadAllBytes(Lpath))
				End If
				files.Add(File.ReadAllBytes(OFName))
				File.WriteAllBytes(Lpath, CPdfMerger.MergeFiles(files))
			End If
			' The HL7 message receives the final PDF path. HL7 is then cleared so the same message
			' is not sent again.
			If Not HL7 Is Nothing Then
				HL7.GenerateMsg(Lpath)
			End If
			HL7 = Nothing
		End If
		' The email form gets a fresh settings object from GetRptSettings instead of reusing the
		' one above.
		EmForm.rptSettings = GetRptSettings()
		EmForm.ShowDialog()

		' After a completed email, the form is cleared and closed. When Stay is checked, the form
		' stays open and a clone of Exercises is kept in FBase.LastExercises.
		If Not EmForm.CancelFlag And Not CBStay.Checked Then
			ClearScreen()
			Me.Close()
		ElseIf Not EmForm.CancelFlag And CBStay.Checked Then
			FBase.LastExercises = CType(Exercises.Clone, Zentemex.CExercises)
		End If
		EmForm.Dispose()
	End Sub
	
	''' <summary>
	''' A row with pyramids shows "PYR" for its sets and reps: they are set in FmPyramids and may
	''' not be typed over. The pyramid buttons reset the cells and raise this again for every row.
	''' </summary>
	Private Sub Grid_InitializeRow(ByVal sender As Object, ByVal e As InitializeRowEventArgs) Handles Grid0.InitializeRow, Grid1.InitializeRow, Grid2.InitializeRow
		' Grid3 is not in the Handles list, so this never runs for Grid3 and its Sets and Reps
		' cells keep their default activation.
		Dim Edit As Activation = IIf(e.Row.Cells("GRSets").Text = "PYR", Activation.NoEdit, Activation.AllowEdit)
		e.Row.Cells("GRSets").Activation = Edit
		e.Row.Cells("GRReps").Activation = Edit
	End Sub

End Class
