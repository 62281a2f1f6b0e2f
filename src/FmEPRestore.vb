''' <summary>
''' Lets the user restore exercises or protocols from a backup Jet database at DBMPath &amp;
''' "backup\velviza4.mdb" into the live database used through DB and DC. On load, the list box is
''' filled with items whose Update_Date differs from the sentinel date, plus backup items whose
''' counter is missing from the live table. Each list entry ends in 100 spaces followed by the
''' item's counter, and the restore handler reads that counter back from the last 10 characters.
''' Restoring deletes the selected rows and their detail rows from the live database and copies them
''' from the backup, all inside the DTrans transaction. ReportType chooses the mode: "E" means
''' exercises and any other value means protocols, and it must be set before the form loads.
''' </summary>
Friend Class FmEPRestore
	Inherits System.Windows.Forms.Form
	Public ReportType As String

	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub
	
	Private Sub FmEPRestore_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Dim BackDataBase As New System.Data.OleDb.OleDbConnection
		' Dividing KeyData by &H10000 leaves the modifier bits: 1 for Shift, 2 for Control, 4 for
		' Alt.
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000
		
		' A single key code cannot be both Escape and 90 or 122, so only Alt alone with key code
		' 90 or 122 gets past this test.
		If ((Shift = 4) Or KeyCode = System.Windows.Forms.Keys.Escape) AndAlso (KeyCode = 90 Or KeyCode = 122) Then
			BackDataBase.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DBMPath & "backup\velviza4.mdb;"
			BackDataBase.Open()
			Dim BackCommand As New CADOCommand
			' Every Exercise_Text row in the backup gets the sentinel date, which the Load queries
			' use to mean "not changed".
			BackCommand.Execute("Update Exercise_Text Set Update_Date = #1/1/1900 12:00 AM#", BackDataBase)
			BackDataBase.Close()
			
			' In the live database, only rows last updated before the fixed cutoff get the
			' sentinel date. The list shows the result only after the form is opened again.
			DC.Execute("Update Exercise_Text Set Update_Date = #1/1/1900 12:00 AM# where Update_Date < #8/1/13#")
			
			MsgBox("Done. Please exit the window and reload", MsgBoxStyle.OkOnly, Security.Title)
		End If
	End Sub
	
	
	
	Private Sub FmEPRestore_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim BackDataBase As New System.Data.OleDb.OleDbConnection
		Dim DBRecordSet As New CADORecordset
		Dim BackRecordSet As New CADORecordset
		Dim RecordSet As New CADORecordset
		Dim SQLString As String
		
		On Error GoTo ErrorHandler
		
		BackDataBase.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DBMPath & "backup\velviza4.mdb;"
		BackDataBase.Open()
		If ReportType = "E" Then
			Me.Text = "Restore Exercise"
			Label1.Text = "Select the exercises you want to restore:"
			' This first query lists live exercises that have at least one Exercise_Text row with
			' a real update date, sorted by description.
			SQLString = "Select * from Exercise where "
			SQLString = SQLString & "Exercise_Counter in (Select Exercise_Counter "
			SQLString = SQLString & "from Exercise_Text where Update_Date <> "
			SQLString = SQLString & "#1/1/1900 12:00 AM# and Exercise_Code = 'E') and Exercise_Code = 'E' "
			SQLString = SQLString & "order by Exercise_Description"
			DBRecordSet.Open(SQLString, DB)
			DBRecordSet.MoveFirst()
			Do While Not DBRecordSet.EOF
				LBList.Items.Add(CStr(DBRecordSet.Fields("Exercise_Description").Value) & Space(100) & CStr(DBRecordSet.Fields("Exercise_Counter").Value))
				DBRecordSet.MoveNext()
			Loop 
			
            ' Both recordsets are sorted by counter so they can be walked side by side like a
            ' merge. Only the backup cursor drives the loop.
            SQLString = "Select Exercise_Counter, Exercise_Description from Exercise where Exercise_Code = 'E' order by Exercise_Counter"
			RecordSet.Open(SQLString, DB)
			BackRecordSet.Open(SQLString, BackDataBase)
			Do While Not BackRecordSet.EOF
				' Equal counters mean the item exists in both places, so both cursors advance. Any
				' other counter is taken to be a backup row missing from the live table: it is
				' listed, and only the backup cursor moves on.
				If RecordSet.Fields(0).Value = BackRecordSet.Fields(0).Value Then
					RecordSet.MoveNext()
					BackRecordSet.MoveNext()
				Else
					LBList.Items.Add(CStr(BackRecordSet.Fields("Exercise_Description").Value) & Space(100) & Str(BackRecordSet.Fields(0).Value))
					BackRecordSet.MoveNext()
				End If 
				' When the live rows run out first, every remaining backup row is listed.
				If RecordSet.EOF And Not BackRecordSet.EOF Then
					Do While Not BackRecordSet.EOF
						LBList.Items.Add(CStr(BackRecordSet.Fields("Exercise_Description").Value) & Space(100) & Str(BackRecordSet.Fields(0).Value))
						BackRecordSet.MoveNext()
					Loop 
				End If 
			Loop 
		Else
			Me.Text = "Restore Protocol"
			Label1.Text = "Select the protocols you want to restore:"
			' Protocols are listed from the Exercise table itself by Update_Date. Only counters
			' below 1201 are included.
			SQLString = "Select * from Exercise where Update_Date <> #1/1/1900 12:00 AM# "
			SQLString = SQLString & "and Exercise_Code = 'P' and Exercise_Counter < 1201 "
			SQLString = SQLString & "order by Exercise_Short_Description, Exercise_Description"
			DBRecordSet.Open(SQLString, DB)
			DBRecordSet.MoveFirst()
			Do While Not DBRecordSet.EOF
				' The entry text is the short description, a dash and the description, followed by
				' padding and the counter.
				LBList.Items.Add(Trim(DBRecordSet.Fields("Exercise_Short_Description").Value) & " - " & Trim(DBRecordSet.Fields("Exercise_Description").Value) & Space(100) & DBRecordSet.Fields("Exercise_Counter").Value)
				DBRecordSet.MoveNext()
			Loop 

            ' This uses the same side-by-side merge as the exercise branch, but it also carries
            ' the short description for display.
            SQLString = "Select Exercise_Counter, Exercise_Short_Description, Exercise_Description from Exercise where Exercise_Code = 'P' order by Exercise_Counter"
			RecordSet.Open(SQLString, DB)
			BackRecordSet.Open(SQLString, BackDataBase)
			Do While Not BackRecordSet.EOF
				If RecordSet.Fields(0).Value = BackRecordSet.Fields(0).Value Then
					RecordSet.MoveNext()
					BackRecordSet.MoveNext()
				Else
					LBList.Items.Add(Trim(BackRecordSet.Fields("Exercise_Short_Description").Value) & " - " & Trim(BackRecordSet.Fields("Exercise_Description").Value) & Space(100) & Str(BackRecordSet.Fields(0).Value))
					BackRecordSet.MoveNext()
				End If 
				If RecordSet.EOF And Not BackRecordSet.EOF Then
					Do While Not BackRecordSet.EOF
						LBList.Items.Add(Trim(BackRecordSet.Fields("Exercise_Short_Description").Value) & " - " & Trim(BackRecordSet.Fields("Exercise_Description").Value) & Space(100) & Str(BackRecordSet.Fields(0).Value))
						BackRecordSet.MoveNext()
					Loop 
				End If 
			Loop 
		End If 
		DBRecordSet.Close()
		BackRecordSet.Close()
		BackDataBase.Close()
		Exit Sub
ErrorHandler: 
		' Errors 3021 and 68 are skipped by resuming at the next statement, so the list may end up
		' partly filled. Error 5 is reported as a missing backup file. Any other error ends the
		' whole application.
		If Err.Number = 3021 Then
			Resume Next
		End If 
		If Err.Number = 68 Then
			Resume Next
		End If 
		If Err.Number = 5 Then
			MsgBox("Unable to find the velviza4.mdb file in the backup directory.  Unable to restore.")
			Exit Sub
		End If 
		MsgBox("Error in FmEPRest. Error: " & Str(Err.Number) & " " & ErrorToString(), MsgBoxStyle.OkOnly, Security.Title)
		End
	End Sub
	
	Private Sub PBCancel_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click
		Me.Close()
	End Sub
	
	Private Sub PBHelp_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles PBHelp.Click
		If ReportType = "E" Then
			System.Windows.Forms.Help.ShowHelp(Me, HelpPath, "exercises_restore.htm")
		Else
			System.Windows.Forms.Help.ShowHelp(Me, HelpPath, "protocols_restore.htm")
		End If 
	End Sub
	
	Private Sub PBRestore_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles PBRestore.Click
		Dim response As Short
		Dim intCount As Short
		Dim intCount2 As Short
		Dim strCode As String
		Dim strNumbers As String
		Dim Temp As String
		Dim ReturnVal As String
        Dim strIn As String, Data As String

		Dim BackDataBase As New System.Data.OleDb.OleDbConnection
		Dim NewRecord As DataRow
		Dim DBRecordSet As New CADORecordset
		Dim BackRecordSet As New CADORecordset
		Dim DBDetailRecordSet As New CADORecordset
		Dim BackDetailRecordSet As New CADORecordset
		Dim PicDBRecordSet As New CADORecordset
		Dim BackPicRecordSet As New CADORecordset

		On Error GoTo ErrorHandler
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		' SelectedIndex is -1 when nothing is selected.
		If LBList.SelectedIndex = -1 Or LBList.Items.Count = 0 Then
			If ReportType = "E" Then
				MsgBox("You must select at least one exercise in order to restore.", MsgBoxStyle.OkOnly, Security.Title)
			Else
				MsgBox("You must select at least one protocol in order to restore.", MsgBoxStyle.OkOnly, Security.Title)
			End If
			Exit Sub
		End If		
		
		response = MsgBox("All selected information will be overwritten with the orginal information.  Are you sure you wish to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Warning")
		If response = MsgBoxResult.No Then
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			Exit Sub
		End If
		
		BackDataBase.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DBMPath & "backup\velviza4.mdb;"
		BackDataBase.Open()
		Dim strReportType As String
		If ReportType = "E" Then
			strReportType = "E"
		Else
			strReportType = "P"
		End If
		
		strNumbers = ""
		' Each selected entry yields its counter. For example, "Squat" + 100 spaces + " 42" gives
		' the last 10 characters "        42", which trims to "42", so strNumbers becomes "42, ".
		For intCount = 0 To LBList.Items.Count - 1
			If LBList.GetSelected(intCount) = True Then 
				strCode = CStr(LBList.Items.Item(intCount))
				strCode = Trim(strCode.Substring(Len(strCode) - 10, 10))
				strNumbers = strNumbers & strCode & ", "
			End If 
		Next intCount
		
		If Len(strNumbers) < 1 Then
			MsgBox("You must select at least one on exercise in order to restore.", MsgBoxStyle.OkOnly, Security.Title)
			BackDataBase.Close()
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			Exit Sub
		End If
		
		' Every delete and live insert below runs inside this transaction. Only the final Commit
		' makes the changes permanent.
		DTrans = DB.BeginTransaction
		' This drops the trailing ", ", turning "42, 7, " into "42, 7".
		strNumbers = strNumbers.Substring(0, Len(strNumbers) - 2)
		
		Temp = "Select * from Exercise where Exercise_Code = '" & strReportType & "' and Exercise_Counter in ("
		Temp = Temp & strNumbers & ")"
		' Offset 28 is the space just after "where", so Data becomes " Exercise_Code = 'E' and
		' Exercise_Counter in (42, 7)". This lets the same filter be reused after other table
		' names.
		Data = Temp.Substring(28)
		strIn = "Delete from Exercise Where " & Data
		DC.Execute(strIn, DTrans)
		
		' This live query runs after the delete in the same transaction, so the selected rows are
		' already gone. The recordset serves as the target for NewRow and Insert.
		DBRecordSet.Open(Temp, DB, DTrans)
		BackRecordSet.Open(Temp, BackDataBase)
		
		If ReportType = "E" Then
			Data = Temp.Substring(28)
			
			Temp = "Delete From Picture Where " & Data
			DC.Execute(Temp, DTrans)
			Temp = "Select * from Picture Where " & Data
			Temp = Temp & " order by Exercise_Counter"
			PicDBRecordSet.Open(Temp, DB, DTrans)
			BackPicRecordSet.Open(Temp, BackDataBase)
			
			' Fields are copied by position, so the backup and live Picture tables must have the
			' same columns in the same order.
			BackPicRecordSet.MoveFirst()
			Do While Not BackPicRecordSet.EOF
				NewRecord = PicDBRecordSet.NewRow
				intCount2 = 0
				Do While intCount2 <> BackPicRecordSet.Fields.Count
					NewRecord.Item(intCount2) = (BackPicRecordSet.Fields(intCount2).Value)
					intCount2 = intCount2 + 1
				Loop 
				PicDBRecordSet.Insert(NewRecord, "Picture")
				BackPicRecordSet.MoveNext()
			Loop 
			
			Temp = "Delete from Exercise_Text Where " & Data
			DC.Execute(Temp, DTrans)
			Temp = "Select * from Exercise_Text Where " & Data
			Temp = Temp & " order by Exercise_Counter"
		Else
			Dim strSet As String
			' Offset 72 is the space before the opening parenthesis, so Data becomes " (42, 7)",
			' the bare counter list used to filter Protocol_Counter.
			Data = Temp.Substring(72, (Len(Temp) - 72))
			strSet = Data
			Temp = "Delete from Protocol where Protocol_Counter in " & strSet
			DC.Execute(Temp, DTrans)
			Temp = "Select * from Protocol where Protocol_Counter in " & strSet
			Temp = Temp & " order by Protocol_Counter, Exercise_Counter"
		End If
		
		DBDetailRecordSet.Open(Temp, DB, DTrans)
		BackDetailRecordSet.Open(Temp, BackDataBase)
		
		' Each backup Exercise row is copied field by field into a new live row, so the column
		' layouts must match.
		BackRecordSet.MoveFirst()
		Do While Not BackRecordSet.EOF
			NewRecord = DBRecordSet.NewRow
			intCount2 = 0
			Do While intCount2 <> BackRecordSet.Fields.Count
				NewRecord.Item(intCount2) = (BackRecordSet.Fields(intCount2).Value)
				intCount2 = intCount2 + 1
			Loop 
			DBRecordSet.Insert(NewRecord, "Exercise")
			BackRecordSet.MoveNext()
		Loop 
		
		' The detail rows are copied the same way. These are Exercise_Text rows for exercises and
		' Protocol rows for protocols.
		BackDetailRecordSet.MoveFirst()
		Do While Not BackDetailRecordSet.EOF
			NewRecord = DBDetailRecordSet.NewRow
			intCount2 = 0
			Do While intCount2 <> BackDetailRecordSet.Fields.Count
				NewRecord.Item(intCount2) = (BackDetailRecordSet.Fields(intCount2).Value)
				intCount2 = intCount2 + 1
			Loop 
			DBDetailRecordSet.Insert(NewRecord, "Protocol")
			BackDetailRecordSet.MoveNext()
		Loop 
		
		DTrans.Commit()
		
		DBRecordSet.Close()
		BackRecordSet.Close()
		DBDetailRecordSet.Close()
		BackDetailRecordSet.Close()
		BackDataBase.Close()
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		MsgBox("Successfully restored data.", MsgBoxStyle.OkOnly, Security.Title)
		Me.Close()
		Exit Sub
ErrorHandler: 
		' On error 3021, the transaction is rolled back and the user is told that only shipped
		' protocols can be restored. Any other error shows a message and ends the application
		' without a rollback here.
		If Err.Number = 3021 Then
			DTrans.Rollback()
			MsgBox("Unable to find protocol.  Only protocols which shipped with " & Security.Title & " can be restored.", 0 + 64 + 0, Security.Title)
			System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
			Exit Sub
		End If 
		ReturnVal = ErrorToString()
		MsgBox("Error in EPRestore. Error - " & Str(Err.Number) & ": " & ReturnVal, 16417, Security.Title)
		End
	End Sub

    Private Sub LBList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LBList.KeyDown
        ' Control with key value 65 or 97 selects every entry, so all items can be restored at
        ' once.
        If e.Control = True And (e.KeyValue = 65 Or e.KeyValue = 97) Then
            For intCount As Integer = 0 To LBList.Items.Count - 1
                LBList.SetSelected(intCount, True)
            Next
        End If
    End Sub
End Class
