' Copies report, times, time and weight list codes, practitioners, exercises, texts, pictures,
' protocols, client history and standard texts from an older Jet database into the current
' database DB, all inside the one transaction DTrans. Source rows are read over its own OleDb
' connection, and every target write goes through DC.Execute with DTrans. The order of steps
' matters. The list copies set the code shifts that the Exercise_Text update later applies.
' History sets the key offset that History_Detail reuses. Standard_Text comes last because it
' renumbers references already written to Protocol and History_Detail.
Partial Module MODULE11
''' <summary>
''' Copies the old clinic database into DB inside DTrans. With fromRestore, it reads restorefrom.mdb
''' from DBMPath and skips every file copy. Otherwise velviza3.mdb and the files come from the DBMPath
''' and PicPath in the given INI section. Returns True only after Commit.
''' </summary>
Function ConvertData3(Section As String, FileName As String, Optional fromRestore As Boolean = False) As Boolean
'Section as string - Section of Velviza.INI - Default or Network3
'FileName as string - Name of .INI - Velviza.INI for Network3, possiblly other names for Network Client

    Dim DA As New System.Data.OleDb.OleDbConnection
    ' RS walks the source tables over DA, while RS1 reads single maximum values from DB inside
    ' DTrans; each is closed before it is opened again for the next step.
    Dim RS As New CADORecordset
    Dim RS1 As New CADORecordset

    Dim SQL As String
    Dim Counter As Integer
    ' TotalRecs, TimesRecs, TimeRecs and WeightRecs are the code shifts for lists 9, 8, 7 and 6;
    ' they stay in use after their own loops because the Exercise_Text update remaps stored codes
    ' with them.
    Dim TotalRecs As Integer
    Dim TimesRecs As Integer
    Dim TimeRecs As Integer
    Dim WeightRecs As Integer
    ' LastRecord is reused in turn as the highest list code, the next practitioner code, the
    ' History key offset and the next Standard_Text counter.
    Dim LastRecord As Integer
    ' HistoryShift keeps the History key offset once LastRecord is reused for Standard_Text.
    Dim HistoryShift As Integer

    ' FormTimestamp and FixDate hold History dates so they can be formatted as Jet date literals.
    Dim FormTimestamp As Date
    Dim FixDate As Date
    ' FileCopy1 and NewFile1 are the source and target paths of each text file copy.
    Dim FileCopy1 As String
    Dim NewFile1 As String


    ' Every failure from here on jumps to CVTERR1, where only file-not-found and file-already-open
    ' errors are resumed.
    On Error GoTo CVTERR1

    ' Without fromRestore the trimmed DBMPath from the INI section is joined directly to
    ' velviza3.mdb, so that value must end with a path separator.
    If fromRestore Then
        DA.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DBMPath & "restorefrom.mdb;"
    Else
        DA.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Trim(PIC.GetIni(Section, "DBMPath", FileName)) & "velviza3.mdb;"
    End If

    DA.Open()

    ' Every write to DB and every RS1 read pass DTrans, so nothing becomes permanent until Commit;
    ' reads from the source on DA stay outside it.
    DTrans = DB.BeginTransaction

    ' Only source report codes above 4 are copied; codes 4 and below are not inserted, and the
    ' later remap leaves such codes unchanged.
    SQL = "Select Rep_Code, Language_Code, Rep_Description from Rep_Code "
    SQL = SQL & "where Rep_Code > 4 order by Rep_Code"
    RS.Open(SQL, DA, False)

    ' The highest code of list 9 in the target fixes where the copied codes start.
    SQL = "Select Max(Code) from ListCode where ListCode = 9"
    RS1.Open(SQL, DB, DTrans)
    LastRecord = RS1.Fields(0).Value
    RS1.Close()

    Counter = 1

    If Not RS.EOF Then
        ' Because the source is ordered by Rep_Code, the first row holds the lowest copied code,
        ' and the shift places it just after the target's highest. With target max 12 and first
        ' source code 5, the shift is 12 - 5 + 1 = 8, so 5 becomes 13 and 6 becomes 14. With no
        ' source rows the shift is 0.
        TotalRecs = LastRecord - RS.Fields("Rep_Code").Value + 1
    Else
        TotalRecs = 0
    End If

    Do While Not RS.EOF

        SQL = "Insert into ListCode (ListCode, Code, LanguageCode, Description, SubList, "
        ' Each code is written as its source code plus the shift, and ListOrder receives the shift
        ' itself, so all rows copied into one list in this run share one ListOrder value.
        SQL = SQL & "[Default], Conversion, Locked, Other, ListOrder) Values (9, " & CType(RS.Fields("Rep_Code").Value + TotalRecs, String)
        SQL = SQL & ", " & CType(RS.Fields("Language_Code").Value, String) & ", '"
        ' DeQuote prepares the description for the quoted literal; fixed values fill SubList,
        ' Default, Conversion, Locked and Other.
        SQL += DeQuote(RS.Fields("Rep_Description").Value, False) & "', 0 , False, 0, False, ' ', " & CType(TotalRecs, String) & ")"

        DC.Execute(SQL, DTrans, False)

        RS.MoveNext()
        Counter += 1
    Loop

    RS.Close()


    ' Times codes above 5 go to list 8 by the same shift rule: with target max 9 and first code 6
    ' the shift is 4, so 6 becomes 10.
    SQL = "Select Times_Code, Language_Code, Times_Description, PerWeek from Times_Code "
    SQL = SQL & "where Times_Code > 5 order by Times_Code"
    RS.Open(SQL, DA, False)

    SQL = "Select Max(Code) from ListCode where ListCode = 8"
    RS1.Open(SQL, DB, DTrans)
    LastRecord = RS1.Fields(0).Value
    RS1.Close()

    Counter = 1

    If Not RS.EOF Then
        TimesRecs = LastRecord - RS.Fields("Times_Code").Value + 1
    Else
        TimesRecs = 0
    End If

    Do While Not RS.EOF

        SQL = "Insert into ListCode (ListCode, Code, LanguageCode, Description, SubList, "
        SQL = SQL & "[Default], Conversion, Locked, Other, ListOrder) Values (8, " & CType(RS.Fields("Times_Code").Value + TimesRecs, String)
        SQL = SQL & ", " & CType(RS.Fields("Language_Code").Value, String) & ", '"
        SQL += DeQuote(RS.Fields("Times_Description").Value, False) & "', 0 , False, "
        ' PerWeek is written into the Conversion column for list 8, where the other lists write 0.
        SQL = SQL & CType(RS.Fields("PerWeek").Value, String) & ", False, ' ', " & CType(TimesRecs, String) & ")"

        DC.Execute(SQL, DTrans, False)

        RS.MoveNext()
        Counter += 1
    Loop

    RS.Close()

    ' Time codes above 4 go to list 7; their shift TimeRecs is applied later to the Rest, Hold and
    ' Rate codes of exercise texts.
    SQL = "Select Time_Code, Language_Code, Time_Description from Time_Code "
    SQL = SQL & "where Time_Code > 4 order by Time_Code"
    RS.Open(SQL, DA, False)

    SQL = "Select Max(Code) from ListCode where ListCode = 7"
    RS1.Open(SQL, DB, DTrans)
    LastRecord = RS1.Fields(0).Value
    RS1.Close()

    Counter = 1

    If Not RS.EOF Then
        TimeRecs = LastRecord - RS.Fields("Time_Code").Value + 1
    Else
        TimeRecs = 0
    End If

    Do While Not RS.EOF

        SQL = "Insert into ListCode (ListCode, Code, LanguageCode, Description, SubList, "
        SQL = SQL & "[Default], Conversion, Locked, Other, ListOrder) Values (7, " & CType(RS.Fields("Time_Code").Value + TimeRecs, String)
        SQL = SQL & ", " & CType(RS.Fields("Language_Code").Value, String) & ", '"
        SQL += DeQuote(RS.Fields("Time_Description").Value, False) & "', 0 , False, 0, False, ' ', " & CType(TimeRecs, String) & ")"

        DC.Execute(SQL, DTrans, False)

        RS.MoveNext()
        Counter += 1
    Loop

    RS.Close()

    ' Weight codes above 17 go to list 6, and their shift WeightRecs later remaps Weight_Code.
    SQL = "Select Weight_Code, Language_Code, Weight_Description, Qualifier from Weight_Code "
    SQL = SQL & "where Weight_Code > 17 order by Weight_Code"
    RS.Open(SQL, DA, False)

    SQL = "Select Max(Code) from ListCode where ListCode = 6"
    RS1.Open(SQL, DB, DTrans)
    LastRecord = RS1.Fields(0).Value
    RS1.Close()

    Counter = 1

    If Not RS.EOF Then
        WeightRecs = LastRecord - RS.Fields("Weight_Code").Value + 1
    Else
        WeightRecs = 0
    End If

    Do While Not RS.EOF

        SQL = "Insert into ListCode (ListCode, Code, LanguageCode, Description, SubList, "
        SQL = SQL & "[Default], Conversion, Locked, Other, ListOrder) Values (6, " & CType(RS.Fields("Weight_Code").Value + WeightRecs, String)
        SQL = SQL & ", " & CType(RS.Fields("Language_Code").Value, String) & ", '"
        SQL += DeQuote(RS.Fields("Weight_Description").Value, False) & "', 0 , False, 0, False, "
        ' A true Qualifier is stored as '1' in Other, otherwise a single space.
        SQL += IIf(RS.Fields("Qualifier").Value, "'1'", "' '") & ", " & CType(WeightRecs, String) & ")"

        DC.Execute(SQL, DTrans, False)

        RS.MoveNext()
        Counter += 1
    Loop

    RS.Close()

    ' Source practitioners are appended with new codes after the target's highest one.
    SQL = "Select * from "
    SQL = SQL & "Practitioner order by Practitioner_Code"
    RS.Open(SQL, DA, False)

    SQL = "Select Max(Practitioner_Code) from Practitioner "
    RS1.Open(SQL, DB, DTrans)

    ' An empty target table starts codes at 0, otherwise at max + 1; with Counter starting at 0, a
    ' target max of 3 gives codes 4, 5 and 6 to three source rows.
    If IsDBNull(RS1.Fields(0).Value) Then
        LastRecord = 0
    Else
        LastRecord = RS1.Fields(0).Value + 1
    End If
    RS1.Close()

    Counter = 0

    Do While Not RS.EOF

        SQL = "Insert into Practitioner (Practitioner_Name, Practitioner_Code, Office_Code, "
        SQL += "Email, DeleteFlag, PractitionerType) Values ('" & DeQuote(RS.Fields("Practitioner_Name").Value, False) & "', "
        SQL = SQL & CType(LastRecord + Counter, String) & ", '"

        ' A Null Office_Code is written as a single space.
        SQL += DeQuote(IIf(IsDBNull(RS.Fields("Office_Code").Value), " ", RS.Fields("Office_Code").Value), False) & "' "

        ' Email is read only when the source Practitioner table has more than three columns;
        ' otherwise an empty string is written.
        If RS.Fields.Count > 3 Then
            SQL += ", '" & DeQuote(IIf(IsDBNull(RS.Fields("Email").Value), "", RS.Fields("Email").Value), False) & "', "
        Else
            SQL = SQL & ",'', "
        End If

        ' Every new practitioner gets DeleteFlag False and type 'A'.
        SQL = SQL & "False, 'A')"

        DC.Execute(SQL, DTrans, False)

        RS.MoveNext()
        Counter += 1
    Loop

    RS.Close()

    ' Exercise rows with code 'U' are copied whole. The column list is built from the source field
    ' names, so the target table needs a column of each such name.
    SQL = "Select * from Exercise where Exercise_Code = 'U'"
    RS.Open(SQL, DA, False)
    Do While Not RS.EOF
        SQL = "Insert into Exercise ("

        For Counter = 0 To RS.Fields.Count - 1
            SQL = SQL & RS.Fields(Counter).Name & ", "
        Next
        ' Substring drops the trailing ", " that the loop leaves after the last name.
        SQL = SQL.Substring(0, Len(SQL) - 2) & ") Values ("

        For Counter = 0 To RS.Fields.Count - 1
            ' Each value is the text given by the field's ValueType, placed unquoted, so that text
            ' must already be a valid Jet literal for its column.
            SQL = SQL & RS.Fields(Counter).ValueType & ", "
        Next
        SQL = SQL.Substring(0, Len(SQL) - 2) & ")"

        DC.Execute(SQL, DTrans, False)

        RS.MoveNext()
    Loop

    RS.Close()

    ' The texts of 'U' exercises are copied whole in the same way.
    SQL = "Select * from Exercise_Text where Exercise_Code = 'U' "
    RS.Open(SQL, DA, False)
    Do While Not RS.EOF
        SQL = "Insert into Exercise_Text ("

        For Counter = 0 To RS.Fields.Count - 1
            SQL = SQL & RS.Fields(Counter).Name & ", "
        Next
        SQL = SQL.Substring(0, Len(SQL) - 2) & ") Values ("

        For Counter = 0 To RS.Fields.Count - 1
            SQL = SQL & RS.Fields(Counter).ValueType & ", "
        Next
        SQL = SQL.Substring(0, Len(SQL) - 2) & ")"

        DC.Execute(SQL, DTrans, False)

        RS.MoveNext()
    Loop

    RS.Close()

    ' The pictures of 'U' exercises are copied whole in the same way.
    SQL = "Select * from Picture where Exercise_Code = 'U'"
    RS.Open(SQL, DA, False)
    Do While Not RS.EOF
        SQL = "Insert into Picture ("

        For Counter = 0 To RS.Fields.Count - 1
            SQL = SQL & RS.Fields(Counter).Name & ", "
        Next
        SQL = SQL.Substring(0, Len(SQL) - 2) & ") Values ("

        For Counter = 0 To RS.Fields.Count - 1
            SQL = SQL & RS.Fields(Counter).ValueType & ", "
        Next
        SQL = SQL.Substring(0, Len(SQL) - 2) & ")"

        DC.Execute(SQL, DTrans, False)

        RS.MoveNext()
    Loop

    RS.Close()

    ' MELink rows of 'U' exercises are copied with their counters unchanged.
    SQL = "Select Exercise_Counter, Exercise_Code, Muscle_Number from MELink where "
    SQL = SQL & "Exercise_Code = 'U'"
    RS.Open(SQL, DA, False)
    Do While Not RS.EOF
        SQL = "Insert into MELink (Exercise_Counter, Exercise_Code, Muscle_Number) Values ("
        SQL = SQL & CType(RS.Fields("Exercise_Counter").Value, String) & ", '"
        SQL += RS.Fields("Exercise_Code").Value & "', "
        SQL = SQL & CType(RS.Fields("Muscle_Number").Value, String) & ")"

        DC.Execute(SQL, DTrans, False)

        RS.MoveNext()
    Loop

    RS.Close()


''Now for Exercise records
''In this section we must go to the Exercise_Text file for the text, since that
''is all that is ever printed.  We should also create records in the Print_Protocol
''table of the word old in the Program field so that we have a record of which
''protocol version that each client was printed with.

    SQL = "Select * from Exercise where Exercise_Code = 'E' and Update_Date > #1/1/1900# "
    ' 'E' exercises changed after 1/1/1900 overwrite the target row with the same counter and
    ' code. The five listed counters are left out, and the same numbers appear in the Protocol and
    ' History_Detail renumbering further down.
    SQL = SQL & "and Exercise_Counter not in (676, 1565, 1887, 1894, 1896)"
    RS.Open(SQL, DA, False)
    Do While Not RS.EOF
        SQL = "Update Exercise Set "

        ' Fields 0 to 100 form a first UPDATE and fields from 101 on a second one for the same
        ' row; both skip the two key columns, which the WHERE clause uses instead.
        For Counter = 0 To 100
            If RS.Fields(Counter).Name = "Exercise_Counter" Or
                    RS.Fields(Counter).Name = "Exercise_Code" Then

            Else
                SQL = SQL & RS.Fields(Counter).Name & " = " & RS.Fields(Counter).ValueType & ", "
            End If
        Next
        ' The trailing ", " is cut before the WHERE clause that matches on counter and code.
        SQL = SQL.Substring(0, Len(SQL) - 2) & " where Exercise_Counter = "
        SQL = SQL & CType(RS.Fields("Exercise_Counter").Value, String) & " and Exercise_Code = '"
        SQL += RS.Fields("Exercise_Code").Value & "'"

        DC.Execute(SQL, DTrans, False)

        SQL = "Update Exercise Set "

        For Counter = 101 To RS.Fields.Count - 1
            If RS.Fields(Counter).Name = "Exercise_Counter" Or
                    RS.Fields(Counter).Name = "Exercise_Code" Then

            Else
                SQL = SQL & RS.Fields(Counter).Name & " = " & RS.Fields(Counter).ValueType & ", "
            End If
        Next
        SQL = SQL.Substring(0, Len(SQL) - 2) & " where Exercise_Counter = "
        SQL = SQL & CType(RS.Fields("Exercise_Counter").Value, String) & " and Exercise_Code = '"
        SQL += RS.Fields("Exercise_Code").Value & "'"

        DC.Execute(SQL, DTrans, False)

        RS.MoveNext()
    Loop

    RS.Close()

    ' Non-'U' texts changed after 1/1/1900, minus the same five counters, update the target text
    ' with the same counter, code and language.
    SQL = "Select Exercise_Counter, Exercise_Code, Language_Code, Exercise_Text, "
    SQL = SQL & "Exercise_Special_Instructions, Sets, Repetitions, Times_Code, Weight, "
    SQL = SQL & "Weight_Code, Rest, Rest_Code, Hold, Hold_Code, Update_Date, Repetitions_Flag, "
    SQL = SQL & "Rate, Rate_Code, Rate2, Repetition_Code from Exercise_Text where "
    SQL = SQL & "Exercise_Code <> 'U' and Update_date > #1/1/1900# "
    SQL = SQL & "and Exercise_Counter not in (676, 1565, 1887, 1894, 1896)"
    RS.Open(SQL, DA, False)
    Do While Not RS.EOF
        SQL = "Update Exercise_Text Set Exercise_Text = '" & DeQuote(RS.Fields("Exercise_Text").Value, False)
        SQL = SQL & "', Exercise_Special_Instructions = '" & DeQuote(RS.Fields("Exercise_Special_Instructions").Value, False)
        SQL = SQL & "', Sets = " & CType(RS.Fields("Sets").Value, String) & ", "
        SQL = SQL & "Repetitions = " & CType(RS.Fields("Repetitions").Value, String) & ", "
        ' Each stored list code is remapped with the threshold and shift used when that list was
        ' copied, so the text keeps pointing at the same description. For example, Times_Code 7
        ' with TimesRecs 4 becomes 11, while 5 stays 5.
        SQL = SQL & "Times_Code = " & CType(IIf(RS.Fields("Times_Code").Value > 5, RS.Fields("Times_Code").Value + TimesRecs, RS.Fields("Times_Code").Value), String) & ", "
        SQL += "Weight = '" & DeQuote(RS.Fields("Weight").Value, False) & "', "
        SQL = SQL & "Weight_Code = " & CType(IIf(RS.Fields("Weight_Code").Value > 17, RS.Fields("Weight_Code").Value + WeightRecs, RS.Fields("Weight_Code").Value), String) & ", "
        SQL = SQL & "Rest = " & CType(RS.Fields("Rest").Value, String) & ", "
        ' Rest, Hold and Rate codes all refer to list 7 and get TimeRecs when above 4.
        SQL = SQL & "Rest_Code = " & CType(IIf(RS.Fields("Rest_Code").Value > 4, RS.Fields("Rest_Code").Value + TimeRecs, RS.Fields("Rest_Code").Value), String) & ", "
        SQL = SQL & "Hold = " & CType(RS.Fields("Hold").Value, String) & ", "
        SQL = SQL & "Hold_Code = " & CType(IIf(RS.Fields("Hold_Code").Value > 4, RS.Fields("Hold_Code").Value + TimeRecs, RS.Fields("Hold_Code").Value), String) & ", "
        ' The date is written as a Jet #MM/dd/yyyy HH:mm:ss# literal using en-US formats, so the
        ' statement does not depend on the machine's regional settings.
        SQL += "Update_Date = #" & CDate(RS.Fields("Update_Date").Value).ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#, "
        SQL = SQL & "Repetitions_Flag = " & CType(RS.Fields("Repetitions_Flag").Value, String) & ", "
        SQL = SQL & "Rate = " & CType(RS.Fields("Rate").Value, String) & ", "
        SQL = SQL & "Rate_Code = " & CType(IIf(RS.Fields("Rate_Code").Value > 4, RS.Fields("Rate_Code").Value + TimeRecs, RS.Fields("Rate_Code").Value), String) & ", "
        SQL = SQL & "Rate2 = " & CType(RS.Fields("Rate2").Value, String) & ", "
        ' A Null Repetition_Code becomes 1; otherwise codes above 4 get the list 9 shift
        ' TotalRecs.
        If IsDBNull(RS.Fields("Repetition_Code").Value) Then
            SQL = SQL & "Repetition_Code = 1 "
        Else
            SQL = SQL & "Repetition_Code = " & CType(IIf(RS.Fields("Repetition_Code").Value > 4, RS.Fields("Repetition_Code").Value + TotalRecs, RS.Fields("Repetition_Code").Value), String) & " "
        End If

        SQL = SQL & "Where Exercise_Counter = " & CType(RS.Fields("Exercise_Counter").Value, String)
        SQL += " and Exercise_Code = '" & DeQuote(RS.Fields("Exercise_Code").Value, False) & "' and "
        SQL = SQL & "Language_Code = " & CType(RS.Fields("Language_Code").Value, String)

        DC.Execute(SQL, DTrans, False)

        RS.MoveNext()
    Loop

    RS.Close()

    ' Pictures of 'E' exercises use the same date and counter filter as the exercises themselves.
    SQL = "Select Exercise_Counter, Exercise_Code, Picture_Seq, Update_Date, Picture, "
    SQL &= "Alignment, OldPicture from Picture where Exercise_Code = 'E' and "
    SQL &= "Update_Date > #1/1/1900# and Exercise_Counter not in (676, 1565, 1887, 1894, 1896)"
    RS.Open(SQL, DA, False)
    Do While Not RS.EOF
        ' Every source row updates the row of that exercise in the target with the same
        ' Picture_Seq.
        SQL = "Update Picture Set Update_Date = #" & CDate(RS.Fields("Update_Date").Value).ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat)
        SQL += "#, Picture = '" & DeQuote(RS.Fields("Picture").Value, False) & "', Alignment = '"
        SQL += DeQuote(RS.Fields("Alignment").Value, False) & "', OldPicture = '"
        SQL += DeQuote(RS.Fields("OldPicture").Value, False) & "' "
        SQL = SQL & "Where Exercise_Counter = " & CType(RS.Fields("Exercise_Counter").Value, String)
        SQL += " and Exercise_Code = '" & DeQuote(RS.Fields("Exercise_Code").Value, False) & "' and "
        SQL = SQL & "Picture_Seq = " & CType(RS.Fields("Picture_Seq").Value, String) & " "

        DC.Execute(SQL, DTrans, False)

        RS.MoveNext()
    Loop

    RS.Close()

''Now for Protocol records
''The risk here is that we may be going from 303 records to 297 records - added 4 and deleted 10
''Because we are using autonumber in Protocol_Counter the app does not deal correctly with
''dates as with the other tables.

    SQL = "Select * from Exercise where Exercise_Code = 'P' and Exercise_Counter > 1200"
    ' 'P' exercises above 1200 are inserted rather than updated, with Exercise_Counter raised by
    ' 200, so source 1205 becomes 1405.
    RS.Open(SQL, DA, False)
    Do While Not RS.EOF
        SQL = "Insert into Exercise ("

        For Counter = 0 To RS.Fields.Count - 1
            SQL = SQL & RS.Fields(Counter).Name & ", "
        Next
        SQL = SQL.Substring(0, Len(SQL) - 2) & ") Values ("

        For Counter = 0 To RS.Fields.Count - 1
            ' The name is lowercased before comparing, so any casing of the counter column
            ' matches.
            If RS.Fields(Counter).Name.ToLower = "exercise_counter" Then
                ' The ValueType text is converted to Double before 200 is added, so it must be
                ' numeric text.
                SQL = SQL & CType(CType(RS.Fields(Counter).ValueType, Double) + 200, String) & ", "
            Else
                SQL = SQL & RS.Fields(Counter).ValueType & ", "
            End If
        Next
        SQL = SQL.Substring(0, Len(SQL) - 2) & ")"

        DC.Execute(SQL, DTrans, False)

        RS.MoveNext()
    Loop

    RS.Close()

    ' 'P' exercises at or below 1200 that changed after 1/1/1900 update the existing rows in two
    ' statements, as for 'E'.
    SQL = "Select * from Exercise where Exercise_Code = 'P' and Update_Date > #1/1/1900# and Exercise_Counter <= 1200"
    RS.Open(SQL, DA, False)
    Do While Not RS.EOF
        SQL = "Update Exercise Set "

        For Counter = 0 To 100
            If RS.Fields(Counter).Name = "Exercise_Counter" Or
                    RS.Fields(Counter).Name = "Exercise_Code" Then

            Else
                SQL = SQL & RS.Fields(Counter).Name & " = " & RS.Fields(Counter).ValueType & ", "
            End If
        Next
        SQL = SQL.Substring(0, Len(SQL) - 2) & " where Exercise_Counter = "
        SQL = SQL & CType(RS.Fields("Exercise_Counter").Value, String) & " and Exercise_Code = '"
        SQL += RS.Fields("Exercise_Code").Value & "'"

        DC.Execute(SQL, DTrans, False)

        SQL = "Update Exercise Set "

        For Counter = 101 To RS.Fields.Count - 1
            If RS.Fields(Counter).Name = "Exercise_Counter" Or
                    RS.Fields(Counter).Name = "Exercise_Code" Then

            Else
                SQL = SQL & RS.Fields(Counter).Name & " = " & RS.Fields(Counter).ValueType & ", "
            End If
        Next
        SQL = SQL.Substring(0, Len(SQL) - 2) & " where Exercise_Counter = "
        SQL = SQL & CType(RS.Fields("Exercise_Counter").Value, String) & " and Exercise_Code = '"
        SQL += RS.Fields("Exercise_Code").Value & "'"

        DC.Execute(SQL, DTrans, False)

        RS.MoveNext()
    Loop

    RS.Close()


    'Here is where we need to change the standard program numbers

    SQL = "Select Protocol_Counter, Protocol.Exercise_Counter, Protocol.Exercise_Code, Exercise_Seq, "
    ' Protocol lines above 1200 are joined to the language 0 text of their exercise, so a line
    ' without such a text is not read.
    SQL &= "Standard_Flag, Protocol.Update_Date, KCriteria, ICD9, [Comment], Exercise_Text, "
    SQL &= "Exercise_Special_Instructions, Sets, Repetitions, Times_Code, Weight, "
    SQL &= "Weight_Code, Rest, Rest_Code, Hold, Hold_Code, Rate, Rate_Code, Rate2, "
    SQL &= "Repetition_Code from Protocol, Exercise_Text Where Protocol_Counter > 1200 and "
    SQL &= "Exercise_Text.Exercise_Counter = Protocol.Exercise_Counter and Exercise_Text.Exercise_Code = "
    SQL &= "Protocol.Exercise_Code and Exercise_Text.Language_Code = 0"
    RS.Open(SQL, DA, False)
    Do While Not RS.EOF
        SQL = "Insert into Protocol (Protocol_Counter, Exercise_Counter, Exercise_Code, "
        SQL &= "Exercise_Seq, Standard_Flag, Update_Date, KCriteria, ICD9, Comment, "
        SQL &= "Exercise_Text, Exercise_Special_Instructions, Sets, Repetitions, "
        SQL &= "Times_Code, Weight, Weight_Code, Rest, Rest_Code, Hold, Hold_Code, "
        SQL &= "Rate, Rate_Code, Rate2, Repetition_Code, Program) Values ("
        ' Protocol_Counter gets the same +200 as the exercises above 1200, Exercise_Counter is
        ' copied unchanged, and every inserted line is marked Program 'M'.
        SQL &= CType(RS.Fields("Protocol_Counter").Value + 200, String) & ", "
        SQL &= CType(RS.Fields("Exercise_Counter").Value, String) & ", '"
        SQL += DeQuote(RS.Fields("Exercise_Code").Value, False) & "', "
        SQL &= CType(RS.Fields("Exercise_Seq").Value, String) & ", "
        SQL &= CType(RS.Fields("Standard_Flag").Value, String) & ", #"
        ' Same en-US date literal format as the exercise texts.
        SQL += CDate(RS.Fields("Update_Date").Value).ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#, '"
        SQL += DeQuote(RS.Fields("KCriteria").Value, False) & "', '"
        SQL += DeQuote(RS.Fields("ICD9").Value, False) & "', '"
        SQL &= DeQuote(RS.Fields("Comment").Value, False) & "', '"
        SQL &= DeQuote(RS.Fields("Exercise_text").Value, False) & "', '"
        SQL &= DeQuote(RS.Fields("Exercise_Special_Instructions").Value, False) & "', "
        SQL &= CType(RS.Fields("Sets").Value, String) & ", "
        SQL &= CType(RS.Fields("Repetitions").Value, String) & ", "
        SQL &= CType(RS.Fields("Times_Code").Value, String) & ", '"
        SQL &= DeQuote(RS.Fields("Weight").Value, False) & "', "
        SQL &= CType(RS.Fields("Weight_Code").Value, String) & ", "
        SQL &= CType(RS.Fields("Rest").Value, String) & ", "
        SQL &= CType(RS.Fields("Rest_Code").Value, String) & ", "
        SQL &= CType(RS.Fields("Hold").Value, String) & ", "
        SQL &= CType(RS.Fields("Hold_Code").Value, String) & ", "
        SQL &= CType(RS.Fields("Rate").Value, String) & ", "
        SQL &= CType(RS.Fields("Rate_Code").Value, String) & ", "
        SQL &= CType(RS.Fields("Rate2").Value, String) & ", "
        SQL &= CType(RS.Fields("Repetition_Code").Value, String) & ", 'M')"

        DC.Execute(SQL, DTrans, False)

        RS.MoveNext()
    Loop

    RS.Close()

    ' Protocol lines on the second counter of each of these five pairs are moved to the first. The
    ' updates cover the whole target Protocol table, not only the lines added above.
    SQL = "Update Protocol Set Exercise_Counter = 677 where Exercise_Counter = 676"
    DC.Execute(SQL, DTrans, False)

    SQL = "Update Protocol Set Exercise_Counter = 1565 where Exercise_Counter = 1566"
    DC.Execute(SQL, DTrans, False)

    SQL = "Update Protocol Set Exercise_Counter = 1887 where Exercise_Counter = 1888"
    DC.Execute(SQL, DTrans, False)

    SQL = "Update Protocol Set Exercise_Counter = 1894 where Exercise_Counter = 1893"
    DC.Execute(SQL, DTrans, False)

    SQL = "Update Protocol Set Exercise_Counter = 1896 where Exercise_Counter = 1895"
    DC.Execute(SQL, DTrans, False)

    SQL = "Select * from History "
    ' Every source History row is copied.
    RS.Open(SQL, DA, False)
    SQL = "Select Max(History_Key) from History"
    RS1.Open(SQL, DB, DTrans)

    ' The key offset is 0 for an empty target, otherwise max + 1. For example, target max 40 and
    ' source key 3 give new key 44.
    If IsDBNull(RS1.Fields(0).Value) Then
        LastRecord = 0
    Else
        LastRecord = RS1.Fields(0).Value + 1
    End If
    RS1.Close()

    Do While Not RS.EOF

        ' FormTimestamp is set only from a non-Null date and is only written when the current
        ' row's date is not Null.
        If Not IsDBNull(RS.Fields("Date").Value) Then FormTimestamp = RS.Fields("Date").value

        SQL = "Insert into History (First_Name, Last_Name, Practitioner_Name, [Date], [Language], "
        SQL &= "[Comment], History_Key, Office_Code, GridStart, GridDays, ChartComment, "
        SQL &= "ClientId, Email, Inactive, ClientGuid) Values ('"
        SQL = SQL & DeQuote(RS.Fields("First_Name").Value, False) & "', '"
        SQL += DeQuote(RS.Fields("Last_Name").Value, False) & "', '"
        SQL &= DeQuote(RS.Fields("Practitioner_Name").Value, False) & "', "
        ' Only the date part is written, because the MM/dd/yyyy format drops the time.
        SQL += IIf(IsDBNull(RS.Fields("Date").Value), "Null", "#" & FormTimestamp.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#") & ", "
        SQL &= CType(RS.Fields("Language").Value, String) & ", '"
        SQL &= DeQuote(RS.Fields("Comment").Value, False) & "', "
        ' The key offset keeps converted keys above every key already in the target.
        SQL &= CType(RS.Fields("History_Key").Value + LastRecord, String) & ", '"
        SQL &= DeQuote(CType(RS.Fields("Office_Code").Value, String), False) & "', "
        If IsDBNull(RS.Fields("GridStart").Value) Then
            SQL &= "Null, "
        Else
            FixDate = RS.Fields("GridStart").value
            SQL &= "#" & FixDate.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#, "
        End If
        SQL &= CType(RS.Fields("GridDays").Value, String) & ", '"
        ' ChartComment is written with a trailing space, and ClientId is set to 0.
        SQL &= DeQuote(RS.Fields("ChartComment").Value, False) & " ', 0, '"
        ' Email is read only when the source History table has more than eleven columns. A Null or
        ' empty email, or a missing column, is stored as a single space. Inactive is False and
        ' ClientGuid is an empty string.
        If RS.Fields.Count > 11 Then
            If IsDBNull(RS.Fields("Email").Value) Then
                SQL &= " ', False, '')"
            ElseIf Len(RS.Fields("Email").Value) = 0 Then
                SQL &= " ', False, '')"
            Else
                SQL += DeQuote(RS.Fields("Email").Value, False) & "', False, '')"
            End If
        Else
            SQL &= " ', False, '')"
        End If
        DC.Execute(SQL, DTrans, False)

        RS.MoveNext()
    Loop

    RS.Close()

    ' Detail lines come from two branches. Lines with Standard_Flag False take the language 0 text
    ' of their exercise. Lines with Standard_Flag True are read without a join and carry two empty
    ' strings in place of the texts.
    SQL = "Select Standard_Flag, History_Key, History_Detail.Exercise_Counter, "
    SQL &= "History_Detail.Exercise_Code, History_Detail.Sets, "
    SQL &= "History_Detail.Repetitions, History_Detail.Repetitions_Flag, History_Detail.Times_Units, History_Detail.Weight, History_Detail.Weight_Units, "
    SQL &= "History_Detail.Hold, History_Detail.Hold_Units, History_Detail.Rest, History_Detail.Rest_Units, "
    SQL &= "History_Detail.Rate, History_Detail.Rate_Units, History_Detail.Rate2, History_Detail.Repetition_Units, "
    SQL &= "Exercise_Text.Exercise_Text, Exercise_Text.Exercise_Special_Instructions from History_Detail, Exercise_Text "
    SQL &= "where History_Detail.Exercise_Counter = Exercise_Text.Exercise_Counter and "
    SQL &= "History_Detail.Exercise_Code = Exercise_Text.Exercise_Code and "
    SQL &= "Exercise_Text.Language_Code = 0 and Standard_Flag = False "
    SQL &= "Union All "
    SQL &= "Select Standard_Flag, History_Key, History_Detail.Exercise_Counter, "
    SQL &= "History_Detail.Exercise_Code, History_Detail.Sets, "
    SQL &= "History_Detail.Repetitions, History_Detail.Repetitions_Flag, History_Detail.Times_Units, History_Detail.Weight, "
    SQL &= "History_Detail.Weight_Units, History_Detail.Hold, History_Detail.Hold_Units, History_Detail.Rest, "
    SQL &= "History_Detail.Rest_Units, History_Detail.Rate, History_Detail.Rate_Units, History_Detail.Rate2, "
    SQL &= "History_Detail.Repetition_Units, '', '' from History_Detail where Standard_Flag = True "
    RS.Open(SQL, DA, False)

    Do While Not RS.EOF
        SQL = "Insert into History_Detail (Standard_Flag, History_Key, Exercise_Counter, "
        SQL &= "Exercise_Code, Program, Sets, Repetitions, Repetitions_Code, Times_Units, "
        SQL &= "Weight, Weight_Units, Hold, Hold_Units, Rest, Rest_Units, Rate, Rate_Units, "
        SQL &= "Rate2, Repetition_Units, ProgramOrder, Exercise_Text, Exercise_Special_Instructions) Values ("
        SQL &= CType(RS.Fields("Standard_Flag").Value, String) & ", "
        ' History_Key gets the same offset as the History rows, which keeps each line tied to its
        ' converted header.
        SQL &= CType(RS.Fields("History_Key").Value + LastRecord, String) & ", "
        SQL &= CType(RS.Fields("Exercise_Counter").Value, String) & ", '"
        SQL += DeQuote(RS.Fields("Exercise_Code").Value, False) & "', 'M', "
        SQL &= CType(RS.Fields("Sets").Value, String) & ", "
        SQL &= CType(RS.Fields("Repetitions").Value, String) & ", "
        ' A true Repetitions_Flag becomes Repetitions_Code 2 and a false one becomes 4.
        SQL += IIf(RS.Fields("Repetitions_Flag").Value, "2", "4") & ", '"  ''Move corrected code to 4
        SQL &= DeQuote(RS.Fields("Times_Units").Value, False) & "', '"
        SQL &= DeQuote(RS.Fields("Weight").Value, False) & "', '"
        SQL &= DeQuote(RS.Fields("Weight_Units").Value, False) & "', "
        SQL &= CType(RS.Fields("Hold").Value, String) & ", '"
        SQL &= DeQuote(RS.Fields("Hold_Units").Value, False) & "', "
        SQL &= CType(RS.Fields("Rest").Value, String) & ", '"
        SQL &= DeQuote(RS.Fields("Rest_Units").Value, False) & "', "
        SQL &= CType(RS.Fields("Rate").Value, String) & ", '"
        SQL &= DeQuote(RS.Fields("Rate_Units").Value, False) & "', "
        SQL &= CType(RS.Fields("Rate2").Value, String) & ", '"
        SQL &= DeQuote(RS.Fields("Repetition_Units").Value, False) & "', 0, '" 'ProgramOrder
        ' The texts are read by position. Counting from 0, positions 18 and 19 are the two text
        ' columns of both branches, so adding a column before them shifts these indexes.
        SQL &= DeQuote(RS.Fields(18).Value, False) & "', '" 'Exercise_Text
        SQL &= DeQuote(RS.Fields(19).Value, False) & "') " 'Exercise_Special_Instructions
        DC.Execute(SQL, DTrans, False)
        RS.MoveNext()
    Loop

    RS.Close()

    ' For each pair, histories that already hold a line on the first counter first lose that line,
    ' and then lines on the second counter are renumbered to the first, so no history ends with
    ' two lines on one counter. These statements cover the whole target table.
    SQL = "Delete from History_Detail where History_Key in (Select History_Key from "
    SQL &= "History_Detail where Exercise_Counter = 676) and Exercise_Counter = 677"
    DC.Execute(SQL, DTrans, False)

    SQL = "Update History_Detail Set Exercise_Counter = 677 where Exercise_Counter = 676"
    DC.Execute(SQL, DTrans, False)

    SQL = "Delete from History_Detail where History_Key in (Select History_Key from "
    SQL &= "History_Detail where Exercise_Counter = 1566) and Exercise_Counter = 1565"
    DC.Execute(SQL, DTrans, False)

    SQL = "Update History_Detail Set Exercise_Counter = 1565 where Exercise_Counter = 1566"
    DC.Execute(SQL, DTrans, False)

    SQL = "Delete from History_Detail where History_Key in (Select History_Key from "
    SQL &= "History_Detail where Exercise_Counter = 1888) and Exercise_Counter = 1887"
    DC.Execute(SQL, DTrans, False)

    SQL = "Update History_Detail Set Exercise_Counter = 1887 where Exercise_Counter = 1888"
    DC.Execute(SQL, DTrans, False)

    SQL = "Delete from History_Detail where History_Key in (Select History_Key from "
    SQL &= "History_Detail where Exercise_Counter = 1893) and Exercise_Counter = 1894"
    DC.Execute(SQL, DTrans, False)

    SQL = "Update History_Detail Set Exercise_Counter = 1894 where Exercise_Counter = 1893"
    DC.Execute(SQL, DTrans, False)

    SQL = "Delete from History_Detail where History_Key in (Select History_Key from "
    SQL &= "History_Detail where Exercise_Counter = 1895) and Exercise_Counter = 1896"
    DC.Execute(SQL, DTrans, False)

    SQL = "Update History_Detail Set Exercise_Counter = 1896 where Exercise_Counter = 1895"
    DC.Execute(SQL, DTrans, False)

    SQL = "Select * from Standard_Text where Update_Date > #1/1/1900#"
    RS.Open(SQL, DA, False)
    ' New texts start at max Text_Counter + 1, or at 1 for an empty table.
    HistoryShift = LastRecord
    SQL = "Select Max(Text_Counter) from Standard_Text"
    RS1.Open(SQL, DB, DTrans)

    If IsDBNull(RS1.Fields(0).Value) Then
        LastRecord = 1
    Else
        LastRecord = RS1.Fields(0).Value + 1
    End If
    RS1.Close()

    Do While Not RS.EOF
        SQL = "Insert into Standard_Text ("

        For Counter = 0 To RS.Fields.Count - 1
            SQL = SQL & RS.Fields(Counter).Name & ", "
        Next
        SQL = SQL.Substring(0, Len(SQL) - 2) & ") Values ("

        For Counter = 0 To RS.Fields.Count - 1
            If RS.Fields(Counter).Name = "Text_Counter" Then
                ' The first text gets the starting LastRecord, and the counter grows by one after
                ' each insert.
                SQL = SQL & CType(LastRecord, String) & ", "
                ' Standard_Flag = -1 is Jet's True. As each text is inserted, Protocol and
                ' History_Detail lines that point at the old Text_Counter are given the negated new
                ' one, and the sign is cleared after the loop. This also reaches matching Protocol
                ' rows that were already in the target.
                DC.Execute("Update Protocol set Exercise_Counter = " & CType(-LastRecord, String) & " where Standard_Flag = -1 and Exercise_Counter = " & CType(RS.Fields(Counter).Value, String), DTrans, False)
                ' Limiting to History_Key at or above HistoryShift keeps History_Detail lines that
                ' were already in the target from being renumbered, because their keys are below
                ' the offset.
                DC.Execute("Update History_Detail set Exercise_Counter = " & CType(-LastRecord, String) & " where Standard_Flag = -1 and History_Key >= " & CType(HistoryShift, String) & " and Exercise_Counter = " & CType(RS.Fields(Counter).Value, String), DTrans, False)
            ElseIf RS.Fields(Counter).Name = "FileName" Then
                ' FileName is replaced by 'PE' plus the new counter padded with "00000" and passed
                ' to RightStr with length 5, so counter 7 gives PE00007.
                SQL = SQL & "'PE" & PIC.RightStr("00000" & CType(LastRecord, String), 5) & "', "
                If Not fromRestore Then
                    ' Outside restore mode, the text file is copied from the INI PicPath to
                    ' PicPath under the new name, and the copy is skipped when both paths match
                    ' ignoring case. A missing source raises error 53, which the handler resumes
                    ' past, so the text row is still inserted.
                    FileCopy1 = Trim(PIC.GetIni(Section, "PicPath", FileName)) & RS.Fields(Counter).Value & ".tx"
                    NewFile1 = PicPath & "PE" & PIC.RightStr("00000" & CType(LastRecord, String), 5) & ".tx"
                    If FileCopy1.ToUpper <> NewFile1.ToUpper Then
                        FileCopy(FileCopy1, NewFile1)
                    End If
                    ' A second file, named PE1 plus four characters taken from the old file name
                    ' by RightStr, is copied to PE1 plus the new counter at four characters, so
                    ' counter 7 gives PE10007.tx.
                    FileCopy1 = Trim(PIC.GetIni(Section, "PicPath", FileName)) & "PE1" & PIC.RightStr(CType(RS.Fields(Counter).Value, String), 4) & ".tx"
                    NewFile1 = PicPath & "PE1" & PIC.RightStr("0000" & CType(LastRecord, String), 4) & ".tx"
                    If FileCopy1.ToUpper <> NewFile1.ToUpper Then
                        FileCopy(FileCopy1, NewFile1)
                    End If
                End If
            Else
                SQL = SQL & RS.Fields(Counter).ValueType & ", "
            End If
        Next
        ' The trailing ", " is dropped before the values list is closed.
        SQL = SQL.Substring(0, Len(SQL) - 2) & ")"

        DC.Execute(SQL, DTrans, False)
        LastRecord = LastRecord + 1

        RS.MoveNext()
    Loop

    RS.Close()

    ' While the loop runs, the negative values cannot equal a positive old counter. A line
    ' renumbered for one text is therefore not matched again by a later text whose old counter
    ' equals that new number. These two updates turn every such line positive again.
    DC.Execute("Update Protocol set Exercise_Counter = -Exercise_Counter where Standard_Flag = -1 and Exercise_Counter < 0", DTrans, False)
    DC.Execute("Update History_Detail set Exercise_Counter = -Exercise_Counter where Standard_Flag = -1 and Exercise_Counter < 0", DTrans, False)

    'Move the images to the Zentemex images folder
    If Not fromRestore Then
        Dim StrFiles As String
        ' Every US*.cmp file in the INI PicPath is copied into PicPath under the same name; Dir()
        ' with no argument returns the next match, and an empty string ends the loop.
        StrFiles = Dir(PIC.GetIni(Section, "PicPath", FileName) & "US*.cmp", FileAttribute.Normal)
        Do Until StrFiles = ""
            FileSystem.FileCopy(Trim(PIC.GetIni(Section, "PicPath", FileName)) & StrFiles, PicPath & StrFiles)
            StrFiles = Dir()
        Loop
    End If

    ' The source connection is closed before the target transaction is committed.
    DA.Close()

    ' Commit makes every target change permanent, and only after it does the function return True.
    DTrans.Commit()

    ConvertData3 = True

    Exit Function

CVTERR1:
    ' Errors 53 (file not found) and 55 (file already open) continue at the next statement. Any
    ' other error shows its number and description, and End stops the program, so Commit is never
    ' reached.
    If Err.Number = 53 Or Err.Number = 55 Then
        Resume Next
    Else
        MsgBox("Unable to convert - " & CType(Err.Number, String) & ": " & Err.Description)
        End
    End If

End Function
End Module
