' Archives and restores client history for a chosen date range. On load the form proposes the
' whole calendar month three months back. OK then does one of two things: it copies History rows
' in that range, with their History_Detail and Pyramids rows, to an XML file and deletes them from
' the database, or it reads such a file and inserts its rows back. Both modes use one pattern: an
' adapter fills a table's structure, and a query or the file supplies the rows. The radio choice
' also decides whether the date boxes can be edited.
Option Strict Off
Option Explicit On
Imports System.Globalization

Friend Class FmPatHistory
    Inherits System.Windows.Forms.Form


	Private Sub FmPatHistory_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo ErrorHandler

        ' Index 0 selects archive, the only mode that uses the date range.
        RBHistory.CheckedIndex = 0
		
		Dim tempDate As Object
		
		tempDate = DateAdd(Microsoft.VisualBasic.DateInterval.Month, -3, Now)
		' Subtracting the day of the month and adding one moves to the first day. On 15 May, three
		' months back is 15 February, and minus 15 plus 1 gives 1 February.
		tempDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -Format(tempDate, "dd") + 1, tempDate)
        EnStart.Text = Format(tempDate, "short date")
		
		tempDate = DateAdd(Microsoft.VisualBasic.DateInterval.Month, -2, Now)
		' Without the +1 this lands on the last day of the month before. 15 March minus 15 days is
		' 28 or 29 February, so the default range is one whole month.
		tempDate = DateAdd(Microsoft.VisualBasic.DateInterval.Day, -Format(tempDate, "dd"), tempDate)
        EnEnd.Text = Format(tempDate, "short date")
		
		Exit Sub
		
ErrorHandler: 
		' Error 68 is skipped and execution resumes at the next statement; any other error ends
		' the whole application after the message.
		If Err.Number = 68 Then Resume Next
		MsgBox("Error in FmPatHistory Load.  Error - " & Str(Err.Number) & ": " & ErrorToString())
		End
	End Sub
	
	Private Sub PBCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click
		Me.Close()
	End Sub
	
	Private Sub PBHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBHelp.Click
		Help.ShowHelp(Me, HelpPath, "clienthistory_archiverestore.htm")
	End Sub
	
	Private Sub PBOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBOk.Click
        Dim cb As System.Data.OleDb.OleDbCommandBuilder
        Dim dsHistory As System.Data.DataSet = New System.Data.DataSet("HistoryInfo")
		Dim SaveFile As SaveFileDialog
		Dim OpenFile As OpenFileDialog
        Dim dtHistory As System.Data.DataTable
		Dim lp As Integer
        Dim da As System.Data.OleDb.OleDbDataAdapter
        Dim strSQL As String
		
		System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
		
        ' Index 0 exports the range and then deletes it; any other index restores from a file.
        If RBHistory.CheckedIndex = 0 Then
			
            SaveFile = New SaveFileDialog
			SaveFile.CheckPathExists = True
			SaveFile.AddExtension = True
			SaveFile.DefaultExt = ".dat"
			SaveFile.FileName = "Archive.dat"
			SaveFile.Filter = "Archive Files (*.dat)|*.dat"
			SaveFile.OverwritePrompt = True
			SaveFile.Title = "Specify where to save the archive file:"
			SaveFile.ValidateNames = True
			
			If SaveFile.ShowDialog() = DialogResult.Cancel Then GoTo ExitHere
			If SaveFile.FileName = "" Then GoTo ExitHere
			
			Try
				
                ' The database reads a date inside # delimiters month first, so the range goes in
                ' as en-US dates whatever the machine's culture is.
                Dim FromDate As String = EnStart.DateTime.ToString("MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US").DateTimeFormat)
                Dim ToDate As String = EnEnd.DateTime.ToString("MM/dd/yyyy", CultureInfo.GetCultureInfo("en-US").DateTimeFormat)
                ' Both bounds are inclusive, so rows dated on the first and the last day of the
                ' range are taken.
                strSQL = "Select * from History where Date >= #" & FromDate
				strSQL = strSQL & "# and Date <= #" & ToDate & "#"
				
                da = New System.Data.OleDb.OleDbDataAdapter(strSQL, DB.ConnectionString)
				' The adapter is built from the connection string, so Fill opens and closes its
				' own connection each time.
				da.Fill(dsHistory, "History")
				
                strSQL = "Select * from History_Detail where History_Key in "
                strSQL = strSQL & "(Select History_Key from History where Date >= #" & FromDate
				strSQL = strSQL & "# and Date <= #" & ToDate & "#)"
				
                da = New System.Data.OleDb.OleDbDataAdapter(strSQL, DB.ConnectionString)
				da.Fill(dsHistory, "History_Detail")
				
                ' The file is written before any delete, so History and detail rows are on disk
                ' before they leave the database.
                dsHistory.WriteXml(SaveFile.FileName, System.Data.XmlWriteMode.WriteSchema)
				
				strSQL = "Delete from History_Detail where History_Key in "
                strSQL = strSQL & "(Select History_Key from History where Date >= #" & FromDate
				strSQL = strSQL & "# and Date <= #" & ToDate & "#)"
				
				' Child rows go first because they are found through a subquery on History.
				' Deleting History first would make that subquery match nothing and leave these
				' rows behind.
				DC.Execute(strSQL)
				
                strSQL = "Select * From Pyramids where History_Key in "
                strSQL = strSQL & "(Select History_Key from History where Date >= #" & FromDate
				strSQL = strSQL & "# and Date <= #" & ToDate & "#)"
				
                da = New System.Data.OleDb.OleDbDataAdapter(strSQL, DB.ConnectionString)
				da.Fill(dsHistory, "Pyramids")
				
                ' Writing again overwrites the same file, now with all three tables and the
                ' schema, which is what the restore path reads back.
                dsHistory.WriteXml(SaveFile.FileName, System.Data.XmlWriteMode.WriteSchema)
				
				strSQL = "Delete from Pyramids where History_Key in "
                strSQL = strSQL & "(Select History_Key from History where Date >= #" & FromDate
				strSQL = strSQL & "# and Date <= #" & ToDate & "#)"
				
				DC.Execute(strSQL)
				
                strSQL = "Delete From History where Date >= #" & FromDate
				strSQL = strSQL & "# and Date <= #" & ToDate & "#"
				
				' History rows are deleted last, after both child tables that are found through
				' their keys.
				DC.Execute(strSQL)
				
				
			Catch 
				
				' The message is the only handling; execution then falls through to close the
				' form.
				MsgBox("Error in Archive History. Error: " & Err.Number & " - " & Err.Description)
				
			End Try
			
		Else
			
            OpenFile = New OpenFileDialog
			
			OpenFile.Title = "Select the file to restore:"
			OpenFile.Multiselect = False
			OpenFile.CheckPathExists = True
			OpenFile.CheckFileExists = True
			OpenFile.DefaultExt = ".dat"
			OpenFile.Filter = "Archive Files (*.dat)|*.dat"
			
			' The dialog result is not checked; an empty file name is what stops the restore when
			' the user cancels.
			OpenFile.ShowDialog()
			If OpenFile.FileName = "" Then GoTo ExitHere
			
			Try
				
                'get empty table structures from database...
                strSQL = "Select * from History where History_Key = -1"
                da = New System.Data.OleDb.OleDbDataAdapter(strSQL, DB.ConnectionString)
                ' A key of -1 is expected to match no row, so only the column layout is loaded.
                ' ReadXml with IgnoreSchema then keeps data only for tables and columns already in
                ' the dataset, so this first read brings in History rows alone.
                da.Fill(dsHistory, "History")
				
                'read archive file into History dataset...
                dsHistory.ReadXml(OpenFile.FileName, XmlReadMode.IgnoreSchema)
				
                'loop through History table row by row inserting into database directly...
                dtHistory = New System.Data.DataTable("History")
                dtHistory = dsHistory.Tables("History")

                strSQL = "Insert into History (First_Name, Last_Name, Practitioner_Name, [Date], "
                strSQL = strSQL & "[Language], Comment, History_Key, Office_Code, GridStart, GridDays, "
                strSQL = strSQL & "ChartComment, ClientId, Email, Inactive, ClientGuid) Values "
                ' OleDb binds ? markers by position, so the parameters below must be added in
                ' exactly this column order.
                strSQL = strSQL & "(?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

                Using cnHistory As New System.Data.OleDb.OleDbConnection(DB.ConnectionString)
                    cnHistory.Open()

                    For lp = 0 To dtHistory.Rows.Count - 1
                        Try
                            ' A new command for each row on the one open connection keeps the
                            ' inserts independent, so one failed row does not stop the others.
                            Using cmdInsert As New System.Data.OleDb.OleDbCommand(strSQL, cnHistory)
                                Dim dt As DateTime

                                cmdInsert.Parameters.AddWithValue("?", CStr(IIf(IsEmpty(dtHistory.Rows(lp).Item("First_Name")), " ", dtHistory.Rows(lp).Item("First_Name")) & ""))
                                cmdInsert.Parameters.AddWithValue("?", CStr(IIf(IsEmpty(dtHistory.Rows(lp).Item("Last_Name")), " ", dtHistory.Rows(lp).Item("Last_Name")) & ""))
                                cmdInsert.Parameters.AddWithValue("?", CStr(IIf(IsEmpty(dtHistory.Rows(lp).Item("Practitioner_Name")), " ", dtHistory.Rows(lp).Item("Practitioner_Name")) & ""))

                                dt = CDate(dtHistory.Rows(lp).Item("Date"))
                                ' Only the date part is stored, and any time of day in the file is
                                ' dropped. GridStart below is handled the same way.
                                cmdInsert.Parameters.Add("?", System.Data.OleDb.OleDbType.Date).Value = dt.Date

                                cmdInsert.Parameters.AddWithValue("?", dtHistory.Rows(lp).Item("Language"))
                                cmdInsert.Parameters.AddWithValue("?", CStr(dtHistory.Rows(lp).Item("Comment") & ""))
                                cmdInsert.Parameters.AddWithValue("?", dtHistory.Rows(lp).Item("History_Key"))
                                ' Where IsEmpty is true, the office code falls back to MASTER,
                                ' while the other text columns fall back to a single space.
                                cmdInsert.Parameters.AddWithValue("?", CStr(IIf(IsEmpty(dtHistory.Rows(lp).Item("Office_Code")), "MASTER", dtHistory.Rows(lp).Item("Office_Code")) & ""))

                                dt = CDate(dtHistory.Rows(lp).Item("GridStart"))
                                cmdInsert.Parameters.Add("?", System.Data.OleDb.OleDbType.Date).Value = dt.Date

                                cmdInsert.Parameters.AddWithValue("?", dtHistory.Rows(lp).Item("GridDays"))
                                cmdInsert.Parameters.AddWithValue("?", CStr(IIf(IsEmpty(dtHistory.Rows(lp).Item("ChartComment")), " ", dtHistory.Rows(lp).Item("ChartComment")) & ""))

                                cmdInsert.Parameters.AddWithValue("?", dtHistory.Rows(lp).Item("ClientId"))
                                cmdInsert.Parameters.AddWithValue("?", CStr(IIf(IsEmpty(dtHistory.Rows(lp).Item("Email")), " ", dtHistory.Rows(lp).Item("Email")) & ""))
                                cmdInsert.Parameters.Add("?", System.Data.OleDb.OleDbType.Boolean).Value = CBool(dtHistory.Rows(lp).Item("Inactive"))
                                cmdInsert.Parameters.AddWithValue("?", CStr(IIf(IsEmpty(dtHistory.Rows(lp).Item("ClientGuid")), " ", dtHistory.Rows(lp).Item("ClientGuid")) & ""))

                                cmdInsert.ExecuteNonQuery()
                            End Using
                        Catch
                            ' This error number is taken as an existing History_Key, so that row
                            ' is skipped quietly. Other errors are shown, and the loop goes on
                            ' with the next row.
                            If Err.Number = -2147467259 Then 'duplicate primary key value
                                'do nothing
                            Else
                                MsgBox("Error in Archive History. Error: " & Err.Number & " - " & Err.Description)
                            End If
                        End Try
                    Next
                End Using

                'get empty table history and detail structures from database...
                strSQL = "Select * from History_Detail where History_Key = -1"
                da = New System.Data.OleDb.OleDbDataAdapter(strSQL, DB.ConnectionString)
                da.Fill(dsHistory, "History_Detail")

                'read archive file into History dataset...
                dsHistory.ReadXml(OpenFile.FileName, XmlReadMode.IgnoreSchema)

                'if duplicate History_Key with History.History_Detail then dont add!

                cb = New System.Data.OleDb.OleDbCommandBuilder(da)

                ' The builder derives the INSERT from the adapter's select on History_Detail, so
                ' it must be given the adapter that was just used to fill that table.
                da.InsertCommand = cb.GetInsertCommand()
                ' A row that fails, such as one whose key is already there, is skipped and the rest go in.
                da.ContinueUpdateOnError = True

                Try
                    ' With ContinueUpdateOnError set, failing rows get errors recorded on them
                    ' instead of throwing. The catch covers errors that still escape, and it
                    ' treats numbers 5 and -2147467259 as duplicates.
                    da.Update(dsHistory, "History_Detail")
                Catch
                    'Possible dup records!

                    If Err.Number = -2147467259 Or Err.Number = 5 Then 'duplicate primary key value
                        'do nothing
                    Else
                        MsgBox("Error in Archive History. Error: " & Err.Number & " - " & Err.Description)
                    End If
                End Try

                'Get Pyramids table structure from database
                strSQL = "Select * from Pyramids where History_Key = -1"

                ' The same steps repeat for Pyramids: load its structure, reread the file so its
                ' rows arrive as Added, and insert them through a generated command.
                da = New System.Data.OleDb.OleDbDataAdapter(strSQL, DB.ConnectionString)
                da.Fill(dsHistory, "Pyramids")

                'read archive file into History dataset...
                dsHistory.ReadXml(OpenFile.FileName, XmlReadMode.IgnoreSchema)

                'if duplicate History_Key with History.History_Detail then dont add!

                cb = New System.Data.OleDb.OleDbCommandBuilder(da)

                da.InsertCommand = cb.GetInsertCommand()
                da.ContinueUpdateOnError = True

                Try
                    da.Update(dsHistory, "Pyramids")
                Catch
                    'Possible dup records!

                    If Err.Number = -2147467259 Or Err.Number = 5 Then 'duplicate primary key value
                        'do nothing
                    Else
                        MsgBox("Error in Archive History. Error: " & Err.Number & " - " & Err.Description)
                    End If
                End Try
			Catch 
				' An error outside the per-row and per-table handlers ends the restore at that
				' point, and tables already inserted stay in the database.
				MsgBox("Error in Archive History. Error: " & Err.Number & " - " & Err.Description)
			End Try
		End If

		Cursor.Current = Cursors.Default
		' Both modes close the form after OK, even after an error message.
		Me.Close()
		
ExitHere: 
	End Sub

    ''' <summary>
    ''' Index 1 is restore, which takes every row in the chosen file, so the date boxes are locked.
    ''' </summary>
    Private Sub RBHistory_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBHistory.ValueChanged
        If RBHistory.CheckedIndex = 1 Then
            EnStart.Enabled = False
            EnEnd.Enabled = False
        Else
            EnStart.Enabled = True
            EnEnd.Enabled = True
        End If
    End Sub

End Class
