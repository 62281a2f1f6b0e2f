' Migrates a user's data from an older velviza4.mdb Jet database into the current database inside
' one transaction. The old file is located through registry settings chosen by the program
' edition. Rows are read from the old file through cn. Every write, and every lookup of a current
' maximum key, goes through DB with the shared DTrans, so later steps see the rows inserted by
' earlier ones. The order of steps matters: the four ListCode lists are appended first and their
' code shifts are kept for remapping exercise texts; history keys are shifted before
' History_Detail reuses the same shift; and Standard_Text counters are assigned last so that the
' Protocol and History_Detail rows copied earlier can be repointed to them. Picture files are
' copied as well unless fromRestore is set, and success commits and returns True.
Imports System.Data.OleDb

Partial Module MODULE11

    ''' <summary>
    ''' fromRestore only suppresses the file copies; every database step runs either way. The
    ''' function returns True only after the commit, because the failure path ends the program
    ''' instead of returning.
    ''' </summary>
    Public Function ConvertData4(Optional ByVal fromRestore As Boolean = False) As Boolean
        ' -------------------------------------------------------------------------------------
        ' Create database access objects
        ' -------------------------------------------------------------------------------------
        Dim cn As New OleDbConnection
        ' rs walks rows of the old database through cn, while rs1 only runs single-value Max
        ' queries against the current database inside DTrans, so each maximum already counts rows
        ' inserted earlier in this run.
        Dim rs As New CADORecordset
        Dim rs1 As New CADORecordset
        ' Set only from a non-null History date, and emitted only for rows whose own Date is not
        ' null.
        Dim CurrentDate As Date
        Dim strCurrentFile As String
        Dim sql As String
        Dim intCurrentCode As Integer
        Dim intCounter As Integer
        Dim strTheraBand As String
        Dim strVelviZaDesc As String
        ' Reused in turn as the next new code for each ListCode list, the next practitioner code,
        ' the shift added to history keys and the next Standard_Text counter.
        Dim intNewCodeOffset As Integer
        ' Per-list shifts that map old codes above each list's bound onto their new codes: Weight
        ' for list 6, Time for list 7 (rest, hold and rate codes), Times for list 8 and Reps for
        ' list 9.
        Dim intNewCodeOffsetWeight As Integer
        Dim intNewCodeOffsetTime As Integer
        Dim intNewCodeOffsetTimes As Integer
        Dim intNewCodeOffsetReps As Integer
        ' Keeps the history key shift after intNewCodeOffset is reused, so the History_Detail rows
        ' copied in this run can be told apart from rows already in the current database.
        Dim intHistoryKeyOffset As Integer

        Dim strPicNew As String
        Dim strPicOld As String


        ' ---------------------
        ' Setup for TheraBand
        ' ---------------------
        strTheraBand = ""
        strVelviZaDesc = ""

        On Error GoTo ErrorHandler

        ' The edition letter chooses the registry application and section names under which the
        ' old install stored DBMPath and PicPath; every later GetSetting uses this pair.
        If Security.Program = "B" Then
            strTheraBand = "Thera-Band® Exercise Software"
            strVelviZaDesc = "ExerciseExpertTheraband2"
        ElseIf Security.Program = "T" Then
            strTheraBand = "Exercise Expert Thera-Band® Collection"
            strVelviZaDesc = "ExerciseExpertTheraband"
        ElseIf Security.Program = "A" Then
            strTheraBand = "Exercise Pro - Active Care"
            strVelviZaDesc = "ActiveCare"
        ElseIf Security.Program = "E" Then
            strTheraBand = "Exercise Expert"
            strVelviZaDesc = "ExerciseExpert"
        ElseIf Security.Program = "P" Then
            strTheraBand = "Exercise Pro"
            strVelviZaDesc = "ExercisePro"
            ' Edition P falls back to the Active Care names when no DBMPath is stored under the
            ' Exercise Pro names.
            If GetSetting(strTheraBand, strVelviZaDesc, "DBMPath") = "" Then
                strTheraBand = "Exercise Pro - Active Care"
                strVelviZaDesc = "ActiveCare"
            End If
        End If

        ' Old Data Folder
        cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & Trim(GetSetting(strTheraBand, strVelviZaDesc, "DBMPath")) & "velviza4.mdb;"

        ' DBMPath is used as a folder prefix with velviza4.mdb appended directly, so the stored
        ' path must end in a separator.
        cn.Open()
        ' DTrans is shared with every DC.Execute and rs1.Open below; nothing is visible outside it
        ' until the Commit at the end.
        DTrans = DB.BeginTransaction()

        ' Modify standard codes
        sql = "Select ListCode, Code, LanguageCode, Description, Sublist, [Default], Conversion, "
        ' Only codes above 4 are copied. Ordering by Code then LanguageCode keeps all language
        ' rows of one code adjacent, which the renumbering loop depends on.
        sql = sql & "Locked, Other from ListCode where ListCode = 9 and Code > 4 order by Code, LanguageCode "
        rs.Open(sql, cn, False)

        sql = "Select Max(Code) from ListCode where ListCode = 9"
        rs1.Open(sql, DB, DTrans)
        ' New codes start one past the current maximum. The current list must already hold rows,
        ' because Max over an empty list gives Null, and this line does not test for that.
        intNewCodeOffset = rs1.Fields(0).Value + 1
        ' Edited exercise texts copied below still hold the old codes, so they are moved by the
        ' same shift: with the example above, old code 5 becomes 13. One shift per list is exact
        ' while the old codes above the bound have no gaps.
        intNewCodeOffsetReps = intNewCodeOffset - 5
        rs1.Close()

        ' Each language row of one old code gets the same new code. For example, rows (5, language
        ' 0), (5, language 1), (6, language 0) with a start of 13 are inserted as 13, 13 and 14.
        Do While rs.EOF = False
            sql = "Insert into ListCode (ListCode, Code, LanguageCode, Description, SubList, "
            ' The new code is written both as Code and as ListOrder, so the copied entries sort
            ' after the existing ones.
            sql = sql & "[Default], Conversion, Locked, Other, ListOrder) Values (9, " & CStr(intNewCodeOffset)
            sql = sql & ", " & CStr(rs.Fields("LanguageCode").Value) & ", '"
            ' Description is passed through DeQuote because it sits inside a quoted literal. The
            ' other columns are spliced in without quoting.
            sql = sql & DeQuote(rs.Fields("Description").Value, False) & "', " & rs.Fields("SubList").value
            sql = sql & ", " & rs.Fields("Default").value & ", " & rs.Fields("Conversion").value
            ' ValueType is spliced in without added quotes, so it stands for the field's value
            ' written as an SQL literal.
            sql = sql & ", " & rs.Fields("Locked").value & ", " & rs.Fields("Other").valuetype
            sql = sql & ", " & CStr(intNewCodeOffset) & ")"
            DC.Execute(sql, DTrans, False)
            intCurrentCode = rs.Fields("Code").value()
            rs.MoveNext()
            If rs.EOF = False Then
                ' The code advances only when the next row's old code differs. Gaps therefore
                ' collapse: old codes 5 and 7 become 13 and 14.
                If rs.Fields("Code").value <> intCurrentCode Then
                    intNewCodeOffset = intNewCodeOffset + 1
                End If
            End If
        Loop
        rs.Close()

        ' Modify standard codes
        sql = "Select ListCode, Code, LanguageCode, Description, Sublist, [Default], Conversion, "
        ' List 8 keeps codes up to 9, so copying starts at old code 10.
        sql = sql & "Locked, Other from ListCode where ListCode = 8 and Code > 9 order by Code, LanguageCode "
        rs.Open(sql, cn, False)

        sql = "Select Max(Code) from ListCode where ListCode = 8"
        rs1.Open(sql, DB, DTrans)
        intNewCodeOffset = rs1.Fields(0).Value + 1
        ' Times shift: if the current list 8 maximum is 20, new codes start at 21 and the shift is
        ' 11, so old code 10 maps to 21.
        intNewCodeOffsetTimes = intNewCodeOffset - 10
        rs1.Close()

        Do While rs.EOF = False
            sql = "Insert into ListCode (ListCode, Code, LanguageCode, Description, SubList, "
            sql = sql & "[Default], Conversion, Locked, Other, ListOrder) Values (8, " & CStr(intNewCodeOffset)
            sql = sql & ", " & CStr(rs.Fields("LanguageCode").Value) & ", '"
            sql = sql & DeQuote(rs.Fields("Description").Value, False) & "', " & rs.Fields("SubList").value
            sql = sql & ", " & rs.Fields("Default").value & ", " & rs.Fields("Conversion").value
            sql = sql & ", " & rs.Fields("Locked").value & ", " & rs.Fields("Other").valuetype
            sql = sql & ", " & CStr(intNewCodeOffset) & ")"
            DC.Execute(sql, DTrans, False)
            intCurrentCode = rs.Fields("Code").value()
            rs.MoveNext()
            If rs.EOF = False Then
                If rs.Fields("Code").value <> intCurrentCode Then
                    intNewCodeOffset = intNewCodeOffset + 1
                End If
            End If
        Loop
        rs.Close()

        ' Modify standard codes
        sql = "Select ListCode, Code, LanguageCode, Description, Sublist, [Default], Conversion, "
        sql = sql & "Locked, Other from ListCode where ListCode = 7 and Code > 6 order by Code, LanguageCode "
        rs.Open(sql, cn, False)

        sql = "Select Max(Code) from ListCode where ListCode = 7"
        rs1.Open(sql, DB, DTrans)
        intNewCodeOffset = rs1.Fields(0).Value + 1
        ' Time shift for list 7, whose copied codes start above 6. It is later applied to
        ' Rest_Code, Hold_Code and Rate_Code alike.
        intNewCodeOffsetTime = intNewCodeOffset - 7
        rs1.Close()

        Do While rs.EOF = False
            sql = "Insert into ListCode (ListCode, Code, LanguageCode, Description, SubList, "
            sql = sql & "[Default], Conversion, Locked, Other, ListOrder) Values (7, " & CStr(intNewCodeOffset)
            sql = sql & ", " & CStr(rs.Fields("LanguageCode").Value) & ", '"
            sql = sql & DeQuote(rs.Fields("Description").Value, False) & "', " & rs.Fields("SubList").value
            sql = sql & ", " & rs.Fields("Default").value & ", " & rs.Fields("Conversion").value
            sql = sql & ", " & rs.Fields("Locked").value & ", " & rs.Fields("Other").valuetype
            sql = sql & ", " & CStr(intNewCodeOffset) & ")"
            DC.Execute(sql, DTrans, False)
            intCurrentCode = rs.Fields("Code").value()
            rs.MoveNext()
            If rs.EOF = False Then
                If rs.Fields("Code").value <> intCurrentCode Then
                    intNewCodeOffset = intNewCodeOffset + 1
                End If
            End If
        Loop
        rs.Close()

        ' Modify standard codes
        sql = "Select ListCode, Code, LanguageCode, Description, Sublist, [Default], Conversion, "
        ' List 6 keeps codes up to 25, so copying starts at old code 26.
        sql = sql & "Locked, Other from ListCode where ListCode = 6 and Code > 25 order by Code, LanguageCode "
        rs.Open(sql, cn, False)

        sql = "Select Max(Code) from ListCode where ListCode = 6"
        rs1.Open(sql, DB, DTrans)
        intNewCodeOffset = rs1.Fields(0).Value + 1
        ' Weight shift: if the current maximum is 40, the new codes start at 41 and the shift is
        ' 15, so old code 26 maps to 41.
        intNewCodeOffsetWeight = intNewCodeOffset - 26
        rs1.Close()

        Do While rs.EOF = False
            sql = "Insert into ListCode (ListCode, Code, LanguageCode, Description, SubList, "
            sql = sql & "[Default], Conversion, Locked, Other, ListOrder) Values (6, " & CStr(intNewCodeOffset)
            sql = sql & ", " & CStr(rs.Fields("LanguageCode").Value) & ", '"
            sql = sql & DeQuote(rs.Fields("Description").Value, False) & "', " & rs.Fields("SubList").value
            sql = sql & ", " & rs.Fields("Default").value & ", " & rs.Fields("Conversion").value
            sql = sql & ", " & rs.Fields("Locked").value & ", " & rs.Fields("Other").ValueType
            sql = sql & ", " & CStr(intNewCodeOffset) & ")"
            DC.Execute(sql, DTrans, False)
            intCurrentCode = rs.Fields("Code").value()
            rs.MoveNext()
            If rs.EOF = False Then
                If rs.Fields("Code").value <> intCurrentCode Then
                    intNewCodeOffset = intNewCodeOffset + 1
                End If
            End If
        Loop
        rs.Close()

        ' ------------------------------------------
        ' Copy practitioners with new codes
        ' ------------------------------------------
        sql = "Select * from "
        ' Practitioner code 1 is not copied; every higher code is.
        sql = sql & "Practitioner where Practitioner_Code > 1 order by Practitioner_Code"
        rs.Open(sql, cn, False)

        sql = "Select Max(Practitioner_Code) from Practitioner "
        rs1.Open(sql, DB, DTrans)
        ' An empty Practitioner table makes the new codes start at 0.
        If IsDBNull(rs1.Fields(0).Value) Then
            intNewCodeOffset = 0
        Else
            intNewCodeOffset = rs1.Fields(0).Value + 1
        End If
        rs1.Close()

        intCounter = 0
        Dim strFrom As String
        Dim strTo As String

        While rs.EOF = False
            sql = "Insert into Practitioner ("
            ' The column list comes from the old recordset's fields, so the current Practitioner
            ' table must have columns with the same names.
            For intCounter = 0 To rs.Fields.Count - 1
                sql = sql & rs.Fields(intCounter).Name & ", "
            Next
            ' Cuts the trailing comma and space left by the loop. The same trimming closes the
            ' value list below.
            sql = sql.Substring(0, Len(sql) - 2) & ") Values ("

            For intCounter = 0 To rs.Fields.Count - 1
                ' The name match ignores case. Only the code column is replaced; every other value
                ' is copied as it stands.
                If rs.Fields(intCounter).Name.ToLower() = "practitioner_code" Then
                    sql = sql & intNewCodeOffset.ToString() & ", "
                Else
                    sql = sql & rs.Fields(intCounter).ValueType() & ", "
                End If
            Next
            sql = sql.Substring(0, Len(sql) - 2) & ")"
            DC.Execute(sql, DTrans, False)
            ' Each practitioner gets the next code in old-code order. For example, old codes 2, 3
            ' and 7 with a current maximum of 10 become 11, 12 and 13.
            intNewCodeOffset = intNewCodeOffset + 1
            rs.MoveNext()
        End While
        rs.Close()

        ' ------------------------------------------
        ' Copy user-defined exercises
        ' ------------------------------------------
        sql = "Select * from Exercise where Exercise_Code = 'U'"
        ' User exercises keep their keys unchanged, so the Exercise_Text, Picture and MELink rows
        ' copied next still point at them.
        rs.Open(sql, cn, False)

        While rs.EOF = False
            sql = "Insert into Exercise ("
            For intCounter = 0 To rs.Fields.Count - 1
                sql = sql & rs.Fields(intCounter).Name & ", "
            Next
            sql = sql.Substring(0, Len(sql) - 2) & ") Values ("

            For intCounter = 0 To rs.Fields.Count - 1
                ' No column is renamed or remapped here, so each row is copied column for column.
                sql = sql & rs.Fields(intCounter).ValueType() & ", "
            Next
            sql = sql.Substring(0, Len(sql) - 2) & ")"
            DC.Execute(sql, DTrans, False)
            rs.MoveNext()
        End While
        rs.Close()

        sql = "Select * from Exercise_Text where Exercise_Code = 'U'"
        rs.Open(sql, cn, False)

        While rs.EOF = False
            sql = "Insert into Exercise_Text ("
            For intCounter = 0 To rs.Fields.Count - 1
                sql = sql & rs.Fields(intCounter).Name & ", "
            Next
            sql = sql.Substring(0, Len(sql) - 2) & ") Values ("

            For intCounter = 0 To rs.Fields.Count - 1
                sql = sql & rs.Fields(intCounter).ValueType() & ", "
            Next
            sql = sql.Substring(0, Len(sql) - 2) & ")"
            DC.Execute(sql, DTrans, False)
            rs.MoveNext()
        End While
        rs.Close()

        sql = "Select * from Picture where Exercise_Code = 'U'"
        rs.Open(sql, cn, False)

        While rs.EOF = False
            sql = "Insert into Picture ("
            For intCounter = 0 To rs.Fields.Count - 1
                sql = sql & rs.Fields(intCounter).Name & ", "
            Next
            sql = sql.Substring(0, Len(sql) - 2) & ") Values ("

            For intCounter = 0 To rs.Fields.Count - 1
                sql = sql & rs.Fields(intCounter).ValueType() & ", "
            Next
            sql = sql.Substring(0, Len(sql) - 2) & ")"
            DC.Execute(sql, DTrans, False)
            rs.MoveNext()
        End While
        rs.Close()

        sql = "Select Exercise_Counter, Exercise_Code, Muscle_Number from MELink where "
        sql = sql & "Exercise_Code = 'U'"
        ' Only MELink rows of user exercises are copied; rows for other codes are left as the
        ' current database has them.
        rs.Open(sql, cn, False)

        While rs.EOF = False
            sql = "Insert into MELink (Exercise_Counter, Exercise_Code, Muscle_Number) Values ("
            sql = sql & CStr(rs.Fields("Exercise_Counter").Value) & ", '"
            sql = sql & rs.Fields("Exercise_Code").Value & "', "
            sql = sql & CStr(rs.Fields("Muscle_Number").Value) & ")"
            DC.Execute(sql, DTrans, False)
            rs.MoveNext()
        End While
        rs.Close()

        sql = "Select ExerciseCriteriaId, Description from ExerciseCriteria"
        ' Every criteria row is copied with its id unchanged, and the link rows below are copied
        ' for all exercise codes.
        rs.Open(sql, cn, False)

        While rs.EOF = False
            sql = "Insert into ExerciseCriteria (ExerciseCriteriaId, Description) Values ("
            sql = sql & CStr(rs.Fields("ExerciseCriteriaId").Value) & ", '"
            sql = sql & DeQuote(rs.Fields("Description").Value, False) & "') "
            DC.Execute(sql, DTrans, False)
            rs.MoveNext()
        End While
        rs.Close()

        sql = "Select Exercise_Counter, Exercise_Code, ExerciseCriteriaId "
        sql = sql & "from ExerciseCriteriaLink "
        rs.Open(sql, cn, False)

        While rs.EOF = False
            sql = "Insert into ExerciseCriteriaLink (Exercise_Counter, Exercise_Code, "
            sql = sql & "ExerciseCriteriaId) Values ("
            sql = sql & CStr(rs.Fields("Exercise_Counter").Value) & ", '"
            sql = sql & rs.Fields("Exercise_Code").Value & "', "
            sql = sql & CStr(rs.Fields("ExerciseCriteriaId").Value) & ")"
            DC.Execute(sql, DTrans, False)
            rs.MoveNext()
        End While
        rs.Close()

        ' ------------------------------------------
        ' Apply changes made to standard exercises
        ' ------------------------------------------
        sql = "Select * from Exercise where Exercise_Code = 'E' and Update_Date > #1/1/1900# "
        ' The five counters listed are left out of every standard-exercise update below.
        sql = sql & "and Exercise_Counter not in (676, 1565, 1887, 1894, 1896)"
        ' An Update_Date later than 1/1/1900 marks a standard exercise edited in the old database.
        ' Rows left at exactly that date count as unedited.
        rs.Open(sql, cn, True)

        While rs.EOF = False
            sql = "Update Exercise Set "
            ' The columns are written in two UPDATE statements, first fields 0 to 100 and then
            ' field 101 onward. The fixed bound needs the old table to have at least 101 columns.
            ' Both statements skip the two key columns in the SET list and use them in the WHERE
            ' clause.
            For intCounter = 0 To 100
                If Not (rs.Fields(intCounter).Name = "Exercise_Counter" Or rs.Fields(intCounter).Name = "Exercise_Code") Then
                    sql = sql & rs.Fields(intCounter).Name & " = " & rs.Fields(intCounter).ValueType() & ", "
                End If
            Next
            sql = sql.Substring(0, Len(sql) - 2) & " where Exercise_Counter = "
            sql = sql & CStr(rs.Fields("Exercise_Counter").Value) & " and Exercise_Code = '"
            sql = sql & rs.Fields("Exercise_Code").Value & "'"
            DC.Execute(sql, DTrans, False)

            sql = "Update Exercise Set "
            For intCounter = 101 To rs.Fields.Count - 1
                If Not (rs.Fields(intCounter).Name = "Exercise_Counter" Or rs.Fields(intCounter).Name = "Exercise_Code") Then
                    sql = sql & rs.Fields(intCounter).Name & " = " & rs.Fields(intCounter).ValueType() & ", "
                End If
            Next
            sql = sql.Substring(0, Len(sql) - 2) & " where Exercise_Counter = "
            sql = sql & CStr(rs.Fields("Exercise_Counter").Value) & " and Exercise_Code = '"
            sql = sql & rs.Fields("Exercise_Code").Value & "'"
            DC.Execute(sql, DTrans, False)
            rs.MoveNext()
        End While
        rs.Close()

        sql = "Select * from Exercise where Exercise_Code = 'E' and Update_Date = #1/1/1900# "
        sql = sql & "and Exercise_Counter not in (676, 1565, 1887, 1894, 1896) and Left(Exercise_Description,1) = '*' "
        ' For unedited standard exercises whose old description begins with '*', only the star is
        ' carried across, by prefixing it to the current description; no other column is copied.
        rs.Open(sql, cn, True)

        While rs.EOF = False
            sql = "Update Exercise Set Exercise_Description = '*' + Exercise_Description where "
            sql = sql & "Exercise_Code = 'E' and Exercise_Counter = " & rs.Fields("Exercise_Counter").value
            DC.Execute(sql, DTrans, False)
            rs.MoveNext()
        End While
        rs.Close()

        sql = "Select Exercise_Counter, Exercise_Code, Language_Code, Exercise_Text, "
        sql = sql & "Exercise_Special_Instructions, Sets, Repetitions, Times_Code, Weight, "
        sql = sql & "Weight_Code, Rest, Rest_Code, Hold, Hold_Code, Update_Date, Repetitions_Flag, "
        sql = sql & "Rate, Rate_Code, Rate2, Repetition_Code from Exercise_Text where "
        sql = sql & "Exercise_Code <> 'U' and Update_date > #1/1/1900# "
        sql = sql & "and Exercise_Counter not in (676, 1565, 1887, 1894, 1896)"
        ' Exercise_Code <> 'U' covers every non-user code, so edited texts of both standard and
        ' 'P' exercises are applied.
        rs.Open(sql, cn, True)

        While rs.EOF = False
            sql = "Update Exercise_Text Set Exercise_Text = '" & DeQuote(rs.Fields("Exercise_Text").Value, False)
            sql = sql & "', Exercise_Special_Instructions = '" & DeQuote(rs.Fields("Exercise_Special_Instructions").Value, False)
            sql = sql & "', Sets = " & CStr(rs.Fields("Sets").Value) & ", "
            sql = sql & "Repetitions = " & CStr(rs.Fields("Repetitions").Value) & ", "
            ' Only codes above the list's bound are shifted. With a Times shift of 11, code 12
            ' becomes 23 while code 9 stays 9.
            sql = sql & "Times_Code = " & CStr(IIf(rs.Fields("Times_Code").Value > 9, rs.Fields("Times_Code").Value + intNewCodeOffsetTimes, rs.Fields("Times_Code").Value)) & ", "
            sql = sql & "Weight = '" & rs.Fields("Weight").Value & "', "
            sql = sql & "Weight_Code = " & CStr(IIf(rs.Fields("Weight_Code").Value > 25, rs.Fields("Weight_Code").Value + intNewCodeOffsetWeight, rs.Fields("Weight_Code").Value)) & ", "
            sql = sql & "Rest = " & CStr(rs.Fields("Rest").Value) & ", "
            ' Rest, Hold and Rate codes all use the list 7 shift. With a shift of 9, rest code 8
            ' becomes 17 and code 6 stays 6.
            sql = sql & "Rest_Code = " & CStr(IIf(rs.Fields("Rest_Code").Value > 6, rs.Fields("Rest_Code").Value + intNewCodeOffsetTime, rs.Fields("Rest_Code").Value)) & ", "
            sql = sql & "Hold = " & CStr(rs.Fields("Hold").Value) & ", "
            sql = sql & "Hold_Code = " & CStr(IIf(rs.Fields("Hold_Code").Value > 6, rs.Fields("Hold_Code").Value + intNewCodeOffsetTime, rs.Fields("Hold_Code").Value)) & ", "
            ' The en-US format writes the month first inside the # literal, so Jet reads the date
            ' the same way whatever the machine's culture.
            sql = sql & "Update_Date = #" & CDate(rs.Fields("Update_Date").Value).ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#, "
            sql = sql & "Repetitions_Flag = " & CStr(rs.Fields("Repetitions_Flag").Value) & ", "
            sql = sql & "Rate = " & CStr(rs.Fields("Rate").Value) & ", "
            sql = sql & "Rate_Code = " & CStr(IIf(rs.Fields("Rate_Code").Value > 6, rs.Fields("Rate_Code").Value + intNewCodeOffsetTime, rs.Fields("Rate_Code").Value)) & ", "
            sql = sql & "Rate2 = " & CStr(rs.Fields("Rate2").Value) & ", "
            ' A null repetition code in the old row becomes 1.
            If IsDBNull(rs.Fields("Repetition_Code").Value) Then
                sql = sql & "Repetition_Code = 1 "
            Else
                ' Codes above 4 move by the list 9 shift; codes 1 to 4 are kept.
                sql = sql & "Repetition_Code = " & CStr(IIf(rs.Fields("Repetition_Code").Value > 4, rs.Fields("Repetition_Code").Value + intNewCodeOffsetReps, rs.Fields("Repetition_Code").Value)) & " "
            End If
            sql = sql & "Where Exercise_Counter = " & CStr(rs.Fields("Exercise_Counter").Value)
            sql = sql & " and Exercise_Code = '" & rs.Fields("Exercise_Code").Value & "' and "
            sql = sql & "Language_Code = " & CStr(rs.Fields("Language_Code").Value)
            DC.Execute(sql, DTrans, False)

            rs.MoveNext()
        End While
        rs.Close()

        sql = "Select Exercise_Counter, Exercise_Code, Picture_Seq, Update_Date, Picture, "
        sql = sql & "Alignment, OldPicture from Picture where Exercise_Code = 'E' and "
        sql = sql & "Update_Date > #1/1/1900# and Exercise_Counter not in (676, 1565, 1887, 1894, 1896)"
        rs.Open(sql, cn, True)

        While rs.EOF = False
            ' Only Picture rows that already exist in the current database with the same counter,
            ' code and sequence are changed; rows with no match there are not added.
            sql = "Update Picture Set Update_Date = #" & CDate(rs.Fields("Update_Date").Value()).ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat)
            sql = sql & "#, Picture = '" & rs.Fields("Picture").Value() & "', Alignment = '"
            sql = sql & rs.Fields("Alignment").Value & "', OldPicture = '"
            sql = sql & rs.Fields("OldPicture").Value & "' "
            sql = sql & "Where Exercise_Counter = " & CStr(rs.Fields("Exercise_Counter").Value())
            sql = sql & " and Exercise_Code = '" & rs.Fields("Exercise_Code").Value & "' and "
            ' Each source row updates the row with the same Picture_Seq.
            sql = sql & "Picture_Seq = " & CStr(rs.Fields("Picture_Seq").Value) & " "
            DC.Execute(sql, DTrans, False)

            rs.MoveNext()
        End While
        rs.Close()

        sql = "Delete from Exercise where Exercise_Code = 'P'"
        ' Exercises with code 'P' are replaced wholesale: all current rows are deleted, then every
        ' old row is copied.
        DC.Execute(sql, DTrans, False)

        sql = "Select * from Exercise where Exercise_Code = 'P'"
        rs.Open(sql, cn, False)

        While rs.EOF = False

            ' ----------------------
            ' Copy to new exercise
            ' ----------------------
            sql = "Insert into Exercise ("
            For intCounter = 0 To rs.Fields.Count - 1
                sql = sql & rs.Fields(intCounter).Name & ", "
            Next
            sql = sql.Substring(0, Len(sql) - 2) & ") Values ("

            ' ----------------------------------------------------------------
            ' Concatenate ValueType of all fields to make an insert statement
            ' ----------------------------------------------------------------
            For intCounter = 0 To rs.Fields.Count - 1
                sql = sql & rs.Fields(intCounter).ValueType() & ", "
            Next
            sql = sql.Substring(0, Len(sql) - 2) & ")"
            DC.Execute(sql, DTrans, False)
            rs.MoveNext()
        End While
        rs.Close()

        ' Protocol is replaced wholesale as well. As a result, every Protocol row below and every
        ' Protocol update later in this method concerns only rows copied from the old file.
        DC.Execute("Delete from Protocol", DTrans, False)

        ' Program is not read from the old table; every copied row is given 'M' in the insert.
        sql = "Select Protocol_Counter, Protocol.Exercise_Counter, Protocol.Exercise_Code, Exercise_Seq, "
        sql = sql & "Standard_Flag, Protocol.Update_Date, KCriteria, ICD9, [Comment], Protocol.Exercise_Text, "
        sql = sql & "Protocol.Exercise_Special_Instructions, Protocol.Sets, Protocol.Repetitions, Protocol.Times_Code, Protocol.Weight, "
        sql = sql & "Protocol.Weight_Code, Protocol.Rest, Protocol.Rest_Code, Protocol.Hold, Protocol.Hold_Code, Protocol.Rate, Protocol.Rate_Code, Protocol.Rate2, "
        sql = sql & "Protocol.Repetition_Code from Protocol "
        rs.Open(sql, cn, False)
        While rs.EOF = False
            sql = "Insert into Protocol (Protocol_Counter, Exercise_Counter, Exercise_Code, "
            sql = sql & "Exercise_Seq, Standard_Flag, Update_Date, KCriteria, ICD9, Comment, "
            sql = sql & "Exercise_Text, Exercise_Special_Instructions, Sets, Repetitions, "
            sql = sql & "Times_Code, Weight, Weight_Code, Rest, Rest_Code, Hold, Hold_Code, "
            sql = sql & "Rate, Rate_Code, Rate2, Repetition_Code, Program) Values ("
            sql = sql & rs.Fields("Protocol_Counter").Valuetype & ", "
            sql = sql & rs.Fields("Exercise_Counter").ValueType & ", "
            sql = sql & rs.Fields("Exercise_Code").Valuetype & ", "
            sql = sql & rs.Fields("Exercise_Seq").Valuetype & ", "
            sql = sql & rs.Fields("Standard_Flag").Valuetype & ", "
            sql = sql & rs.Fields("Update_Date").Valuetype & ", "
            sql = sql & rs.Fields("KCriteria").Valuetype & ", "
            sql = sql & rs.Fields("ICD9").Valuetype & ", "
            sql = sql & rs.Fields("Comment").Valuetype & ", "
            sql = sql & rs.Fields("Exercise_text").Valuetype & ", "
            sql = sql & rs.Fields("Exercise_Special_Instructions").Valuetype & ", "
            sql = sql & rs.Fields("Sets").Valuetype & ", "
            sql = sql & rs.Fields("Repetitions").Valuetype & ", "
            sql = sql & rs.Fields("Times_Code").Valuetype & ", "
            sql = sql & rs.Fields("Weight").Valuetype & ", "
            sql = sql & rs.Fields("Weight_Code").Valuetype & ", "
            sql = sql & rs.Fields("Rest").Valuetype & ", "
            sql = sql & rs.Fields("Rest_Code").Valuetype & ", "
            sql = sql & rs.Fields("Hold").Valuetype & ", "
            sql = sql & rs.Fields("Hold_Code").Valuetype & ", "
            sql = sql & rs.Fields("Rate").Valuetype & ", "
            sql = sql & rs.Fields("Rate_Code").Valuetype & ", "
            sql = sql & rs.Fields("Rate2").Valuetype & ", "
            sql = sql & rs.Fields("Repetition_Code").ValueType & ", 'M')"
            DC.Execute(sql, DTrans, False)
            rs.MoveNext()
        End While
        rs.Close()

        ' Five exercise counters in the copied protocols are moved to new values. Each statement
        ' reads one counter and writes another, so running them in a different order could send
        ' one counter on to a second target.
        sql = "Update Protocol Set Exercise_Counter = 677 where Exercise_Counter = 676"
        DC.Execute(sql, DTrans, False)

        sql = "Update Protocol Set Exercise_Counter = 1565 where Exercise_Counter = 1566"
        DC.Execute(sql, DTrans, False)

        sql = "Update Protocol Set Exercise_Counter = 1887 where Exercise_Counter = 1888"
        DC.Execute(sql, DTrans, False)

        sql = "Update Protocol Set Exercise_Counter = 1894 where Exercise_Counter = 1893"
        DC.Execute(sql, DTrans, False)

        sql = "Update Protocol Set Exercise_Counter = 1896 where Exercise_Counter = 1895"
        DC.Execute(sql, DTrans, False)

        ' ------------------------------------------
        ' Copy history with new keys
        ' ------------------------------------------
        sql = "Select * from History "
        ' All history rows are read; rows without a key are skipped in the loop.
        rs.Open(sql, cn, False)

        sql = "Select Max(History_Key) from History"
        rs1.Open(sql, DB, DTrans)
        ' An empty current History table gives a shift of 0, so the old keys are kept as they
        ' stand.
        If IsDBNull(rs1.Fields(0).Value) Then
            intNewCodeOffset = 0
        Else
            intNewCodeOffset = rs1.Fields(0).Value + 1
        End If
        rs1.Close()
        intHistoryKeyOffset = intNewCodeOffset

        While rs.EOF = False
            If Not IsDBNull(rs.Fields("Date").value) Then
                CurrentDate = rs.Fields("Date").value
            End If

            If Not IsDBNull(rs.Fields("History_Key").Value) Then
                sql = "Insert into History (First_Name, Last_Name, Practitioner_Name, [Date], [Language], "
                sql = sql & "[Comment], History_Key, Office_Code, GridStart, GridDays, ChartComment, "
                sql = sql & "ClientId, Email, Inactive, ClientGuid) Values ("
                sql = sql & rs.Fields("First_Name").ValueType & ", "
                sql = sql & rs.Fields("Last_Name").ValueType & ", "
                sql = sql & rs.Fields("Practitioner_Name").ValueType & ", "
                ' Only the date part is written, in en-US order. A null Date is written as Null,
                ' and IIf formats CurrentDate either way, so this is harmless for such rows.
                sql = sql & IIf(IsDBNull(rs.Fields("Date").Value), "Null", "#" & CurrentDate.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#") & ", "
                sql = sql & rs.Fields("Language").ValueType & ", "
                sql = sql & rs.Fields("Comment").ValueType & ", "
                ' Keys move by one shift. For example, with a current maximum of 500 the shift is
                ' 501, so old key 3 becomes 504.
                sql = sql & CStr(rs.Fields("History_Key").Value + intNewCodeOffset) & ", "
                sql = sql & rs.Fields("Office_Code").ValueType & ", "
                sql = sql & rs.Fields("GridStart").ValueType & ", "
                sql = sql & rs.Fields("GridDays").ValueType & ", "
                sql = sql & rs.Fields("ChartComment").ValueType & ", "
                sql = sql & rs.Fields("ClientId").ValueType & ", "
                sql = sql & rs.Fields("Email").ValueType & ", "
                ' ClientGuid is written as an empty string for every copied client.
                sql = sql & rs.Fields("Inactive").ValueType & ", '')"
                DC.Execute(sql, DTrans, False)
            End If
            rs.MoveNext()
        End While
        rs.Close()

        ' Non-standard details are joined to their language-0 exercise text, which is copied into
        ' the detail row, so a detail whose exercise has no language-0 text row is not returned.
        ' Standard-flag details get single spaces in the two text columns.
        sql = "Select Standard_Flag, History_Key, History_Detail.Exercise_Counter, "
        sql = sql & "History_Detail.Exercise_Code, Program, History_Detail.Sets, "
        sql = sql & "History_Detail.Repetitions, Repetitions_Code, History_Detail.Times_Units, History_Detail.Weight, History_Detail.Weight_Units, History_Detail.Hold, History_Detail.Hold_Units, History_Detail.Rest, History_Detail.Rest_Units, "
        sql = sql & "History_Detail.Rate, History_Detail.Rate_Units, History_Detail.Rate2, History_Detail.Repetition_Units, ASets, ARepetitions, AWeight, "
        sql = sql & "AHold, ARest, ARate, ARate2, ProgramOrder, Exercise_Text.Exercise_Text, "
        sql = sql & "Exercise_Text.Exercise_Special_Instructions from History_Detail, Exercise_Text "
        sql = sql & "where History_Detail.Exercise_Counter = Exercise_Text.Exercise_Counter and "
        sql = sql & "History_Detail.Exercise_Code = Exercise_Text.Exercise_Code and "
        sql = sql & "Exercise_Text.Language_Code = 0 and Standard_Flag = False "
        sql = sql & "Union All "
        sql = sql & "Select Standard_Flag, History_Key, History_Detail.Exercise_Counter, "
        sql = sql & "History_Detail.Exercise_Code, Program, History_Detail.Sets, "
        sql = sql & "History_Detail.Repetitions, Repetitions_Code, History_Detail.Times_Units, History_Detail.Weight, History_Detail.Weight_Units, History_Detail.Hold, History_Detail.Hold_Units, History_Detail.Rest, History_Detail.Rest_Units, "
        sql = sql & "History_Detail.Rate, History_Detail.Rate_Units, History_Detail.Rate2, History_Detail.Repetition_Units, ASets, ARepetitions, AWeight, "
        sql = sql & "AHold, ARest, ARate, ARate2, ProgramOrder, ' ', "
        sql = sql & "' ' from History_Detail where Standard_Flag = True "
        rs.Open(sql, cn, False)

        While rs.EOF = False
            sql = "Insert into History_Detail (Standard_Flag, History_Key, Exercise_Counter, "
            sql = sql & "Exercise_Code, Program, Sets, Repetitions, Repetitions_Code, Times_Units, "
            sql = sql & "Weight, Weight_Units, Hold, Hold_Units, Rest, Rest_Units, Rate, Rate_Units, "
            sql = sql & "Rate2, Repetition_Units, ASets, ARepetitions, AWeight, AHold, ARest, ARate, "
            sql = sql & "ARate2, ProgramOrder, Exercise_Text, Exercise_Special_Instructions) Values ("
            sql = sql & rs.Fields("Standard_Flag").Valuetype & ", "
            ' The same shift used for History is applied here, because intNewCodeOffset is not
            ' changed between the two loops. This keeps each copied detail attached to its copied
            ' history; changing the offset in between would break that link.
            sql = sql & CStr(rs.Fields("History_Key").Value + intNewCodeOffset) & ", "
            sql = sql & rs.Fields("Exercise_Counter").Valuetype & ", "
            sql = sql & rs.Fields("Exercise_Code").Valuetype & ", "
            sql = sql & rs.Fields("Program").ValueType & ", "
            sql = sql & rs.Fields("Sets").Valuetype & ", "
            sql = sql & rs.Fields("Repetitions").Valuetype & ", "
            sql = sql & rs.Fields("Repetitions_Code").ValueType & ", "
            sql = sql & rs.Fields("Times_Units").Valuetype & ", "
            sql = sql & rs.Fields("Weight").Valuetype & ", "
            sql = sql & rs.Fields("Weight_Units").Valuetype & ", "
            sql = sql & rs.Fields("Hold").Valuetype & ", "
            sql = sql & rs.Fields("Hold_Units").Valuetype & ", "
            sql = sql & rs.Fields("Rest").Valuetype & ", "
            sql = sql & rs.Fields("Rest_Units").Valuetype & ", "
            sql = sql & rs.Fields("Rate").Valuetype & ", "
            sql = sql & rs.Fields("Rate_Units").Valuetype & ", "
            sql = sql & rs.Fields("Rate2").Valuetype & ", "
            sql = sql & rs.Fields("Repetition_Units").Valuetype & ", "
            sql = sql & rs.Fields("ASets").valuetype & ", "
            sql = sql & rs.Fields("ARepetitions").valuetype & ", "
            sql = sql & rs.Fields("AWeight").valuetype & ", "
            sql = sql & rs.Fields("AHold").valuetype & ", "
            sql = sql & rs.Fields("ARest").valuetype & ", "
            sql = sql & rs.Fields("ARate").valuetype & ", "
            sql = sql & rs.Fields("ARate2").valuetype & ", "
            sql = sql & rs.Fields("ProgramOrder").valuetype & ", "
            ' The two text columns are read by position, 27 and 28 counting from Standard_Flag at
            ' 0, because the second branch of the union supplies them as unnamed literals.
            sql = sql & rs.Fields(27).ValueType() & ", "
            sql = sql & rs.Fields(28).ValueType() & ")"
            DC.Execute(sql, DTrans, False)

            rs.MoveNext()
        End While
        rs.Close()

        ' For each counter pair, rows holding the target counter are first removed from any
        ' history that also holds the source counter, then the source is renamed. For example, if
        ' history 504 holds both 676 and 677, its 677 row is dropped and its 676 row becomes 677.
        ' These statements cover the whole table, not only the copied rows.
        sql = "Delete from History_Detail where History_Key in (Select History_Key from "
        sql = sql & "History_Detail where Exercise_Counter = 676) and Exercise_Counter = 677"
        DC.Execute(sql, DTrans, False)

        sql = "Update History_Detail Set Exercise_Counter = 677 where Exercise_Counter = 676"
        DC.Execute(sql, DTrans, False)

        sql = "Delete from History_Detail where History_Key in (Select History_Key from "
        sql = sql & "History_Detail where Exercise_Counter = 1566) and Exercise_Counter = 1565"
        DC.Execute(sql, DTrans, False)

        sql = "Update History_Detail Set Exercise_Counter = 1565 where Exercise_Counter = 1566"
        DC.Execute(sql, DTrans, False)

        sql = "Delete from History_Detail where History_Key in (Select History_Key from "
        sql = sql & "History_Detail where Exercise_Counter = 1888) and Exercise_Counter = 1887"
        DC.Execute(sql, DTrans, False)

        sql = "Update History_Detail Set Exercise_Counter = 1887 where Exercise_Counter = 1888"
        DC.Execute(sql, DTrans, False)

        sql = "Delete from History_Detail where History_Key in (Select History_Key from "
        sql = sql & "History_Detail where Exercise_Counter = 1893) and Exercise_Counter = 1894"
        DC.Execute(sql, DTrans, False)

        sql = "Update History_Detail Set Exercise_Counter = 1894 where Exercise_Counter = 1893"
        DC.Execute(sql, DTrans, False)

        sql = "Delete from History_Detail where History_Key in (Select History_Key from "
        sql = sql & "History_Detail where Exercise_Counter = 1895) and Exercise_Counter = 1896"
        DC.Execute(sql, DTrans, False)

        sql = "Update History_Detail Set Exercise_Counter = 1896 where Exercise_Counter = 1895"
        DC.Execute(sql, DTrans, False)

        ' -------------------------------------------------
        ' Copy user-defined standard text with new counters
        ' -------------------------------------------------
        sql = "Select * from Standard_Text where Update_Date > #1/1/1900#"
        ' Only Standard_Text rows dated after 1/1/1900 are copied.
        rs.Open(sql, cn, True)

        sql = "Select Max(Text_Counter) from Standard_Text"
        rs1.Open(sql, DB, DTrans)

        If IsDBNull(rs1.Fields(0).Value) Then
            intNewCodeOffset = 1
        Else
            ' Copied counters start 100 above the current maximum, or at 1 when the table is
            ' empty.
            intNewCodeOffset = rs1.Fields(0).Value + 100
        End If
        rs1.Close()

        While rs.EOF = False
            sql = "Insert into Standard_Text ("
            For intCounter = 0 To rs.Fields.Count - 1
                sql = sql & rs.Fields(intCounter).Name & ", "
            Next
            sql = sql.Substring(0, Len(sql) - 2) & ") Values ("

            For intCounter = 0 To rs.Fields.Count - 1
                If rs.Fields(intCounter).Name = "Text_Counter" Then
                    ' Each old Text_Counter is replaced by the next new counter. Negating the
                    ' references matters when counters overlap. Suppose a new start of 250 is used
                    ' for old counter 150, and old counter 250 is processed later. The references
                    ' of 150 become -250, so they are not caught again when old 250's references
                    ' are moved to -251.
                    sql = sql & intNewCodeOffset & ", "
                    ' need to update Protocol.Exercise_Counter
                    ' References are held negated until every row is copied, then restored below.
                    DC.Execute("Update Protocol set Exercise_Counter = " & CStr(-intNewCodeOffset) & " where Standard_Flag = -1 and Exercise_Counter = " & CStr(rs.Fields(intCounter).Value), DTrans, False)
                    ' Standard_Flag = -1 is Jet's True. Only details with keys at or above the
                    ' history shift are moved; these are the rows copied in this run, since
                    ' details already in the current database refer to its own counters.
                    DC.Execute("Update History_Detail set Exercise_Counter = " & CStr(-intNewCodeOffset) & " where Standard_Flag = -1 and History_Key >= " & CStr(intHistoryKeyOffset) & " and Exercise_Counter = " & CStr(rs.Fields(intCounter).Value), DTrans, False)
                ElseIf rs.Fields(intCounter).Name = "FileName" Then
                    ' The new file name is PE followed by the last five digits of the counter;
                    ' counter 250 gives PE00250.
                    sql = sql & "'PE" & PIC.RightStr("00000" & intNewCodeOffset, 5) & "', "

                    ' We don't want to do this if it's a restore.
                    ' It will clobber any changes the user made to exercises
                    If Not fromRestore Then
                        ' ========================================================
                        ' Copy the file...
                        ' ========================================================
                        strFrom = GetSetting(strTheraBand, strVelviZaDesc, "PicPath") & rs.Fields(intCounter).Value & ".tx"
                        ' The main file keeps its .tx extension and is renamed after the new
                        ' counter in the current picture folder.
                        strTo = PicPath & "PE" & PIC.RightStr("00000" & intNewCodeOffset, 5) & ".tx"

                        ' The comparison ignores case and skips the copy when both picture folders
                        ' are the same, so a file is never copied onto itself.
                        If strFrom.ToUpper <> strTo.ToUpper Then
                            FileCopy(strFrom, strTo)
                        End If

                        ' ========================================================
                        ' Copy the thumbnail...
                        ' ========================================================
                        strFrom = GetSetting(strTheraBand, strVelviZaDesc, "PicPath") & "PE1" & PIC.RightStr(rs.Fields(intCounter).Value, 4) & ".tx"
                        ' The thumbnail name is PE1 followed by four digits. For example, the old
                        ' thumbnail's digits come from the last four characters of the old
                        ' FileName, and counter 250 gives PE10250.
                        strTo = PicPath & "PE1" & PIC.RightStr("0000" & intNewCodeOffset, 4) & ".tx"

                        If strFrom.ToUpper <> strTo.ToUpper Then
                            FileCopy(strFrom, strTo)
                        End If

                    End If
                Else
                    sql = sql & rs.Fields(intCounter).ValueType() & ", "
                End If
            Next
            sql = sql.Substring(0, Len(sql) - 2) & ")"
            DC.Execute(sql, DTrans, False)

            ' Advances once per copied row, so the new counters are consecutive in the order the
            ' rows are read.
            intNewCodeOffset = intNewCodeOffset + 1

            rs.MoveNext()
        End While
        rs.Close()
        ' Runs once, after every Standard_Text row is copied, turning the negated references back
        ' into positive new counters.
        DC.Execute("Update Protocol set Exercise_Counter = -Exercise_Counter where Standard_Flag = -1 and Exercise_Counter < 0", DTrans, False)
        ' This uses the same key bound as the negating step, so only the copied details are
        ' restored.
        DC.Execute("Update History_Detail set Exercise_Counter = -Exercise_Counter where Standard_Flag = -1 and History_Key >= " & CStr(intHistoryKeyOffset) & " and Exercise_Counter < 0", DTrans, False)


        sql = "Select * from StockComments"
        rs.Open(sql, cn, False)

        While rs.EOF = False
            sql = "Insert into StockComments (CommentId, [Comment], [Default], Description, Office_Code) Values ("
            sql = sql & rs.Fields("CommentId").Valuetype & ", "
            sql = sql & rs.Fields("Comment").Valuetype & ", "
            sql = sql & rs.Fields("Default").Valuetype & ", "
            sql = sql & rs.Fields("Description").Valuetype & ", "
            ' An old StockComments table with only four columns has no Office_Code, and its
            ' comments are given 'MASTER'.
            If rs.Fields().Count > 4 Then
                sql = sql & rs.Fields("Office_Code").Valuetype & ") "
            Else
                sql = sql & "'MASTER')"
            End If
            DC.Execute(sql, DTrans, False)
            rs.MoveNext()
        End While
        rs.Close()

        ' Copy standard pictures (may not be necessary)
        If Not fromRestore Then
            ' Dir returns the first file matching US*.cmp in the old picture folder. Each later
            ' Dir() call returns the next match, and an empty result ends the loop.
            strCurrentFile = Dir(GetSetting(strTheraBand, strVelviZaDesc, "PicPath") & "US*.cmp")
            While strCurrentFile <> ""
                strPicOld = GetSetting(strTheraBand, strVelviZaDesc, "PicPath") & strCurrentFile
                strPicNew = PicPath & strCurrentFile

                ' The same-folder check as for the exercise files stops a file from being copied
                ' onto itself.
                If strPicOld.ToUpper <> strPicNew.ToUpper Then
                    FileCopy(strPicOld, strPicNew)
                End If
                strCurrentFile = Dir()
            End While
        End If

        ' The old connection is closed before the commit; nothing written so far is visible
        ' outside DTrans until the next line.
        cn.Close()
        DTrans.Commit()

        ConvertData4 = True

        Exit Function

ErrorHandler:
        ' Error 53 is the runtime error for a file that is not found. Resume Next continues at the
        ' statement after the failing one, so a missing picture or thumbnail is skipped and the
        ' conversion carries on.
        If Err.Number = 53 Then
            Resume Next
        End If
        ' Any other error shows its number and text, and End then stops the whole program. No
        ' Commit or Rollback is issued on this path, and cn is left open.
        MsgBox("Unable to convert - " & Err.Number & ": " & Err.Description)
        End

    End Function
End Module
