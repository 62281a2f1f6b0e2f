' Copies an older installation's exercise data into the open target database (`DB`), or copies it
' from a restore file. All target writes run through `DC` inside one transaction, `DTrans`, which
' is committed only after every table has been processed. Extra list codes are copied first and
' given new numbers above the target's existing codes. The offsets found there are later used to
' remap the code columns of edited exercise texts. Practitioners, history and standard texts are
' also renumbered past the target's current maximum keys, and the rows that refer to them are
' moved along. Outside a restore, registry settings and picture files are also copied from the
' source program's locations.
Imports System.Data.OleDb

Partial Module MODULE11
    ''' <summary>
    ''' `fromRestore` True reads `restorefrom.mdb` under `DBMPath` instead of the installed
    ''' program's database, and skips the registry and file copies. The result is True only after
    ''' the commit; the unsupported-program exit returns the default False.
    ''' </summary>
    Public Function ConvertData(Optional ByVal fromRestore As Boolean = False) As Boolean
        ' `AS400DB` is the source connection and is only read from. Every write goes to the target
        ' through `DC.Execute` with `DTrans`, and `Ex5T` reads target maxima inside that same
        ' transaction.
        Dim AS400DB As New OleDbConnection
        Dim Ex5 As New CADORecordset
        Dim Ex5T As New CADORecordset
        Dim TempData As String
        Dim i As Integer
        ' In each list copy, `WorkCode` is the next free target code and `PriorCode` is the source
        ' code of the row just written. Later, `WorkCode` is reused as the practitioner, history
        ' and text counter.
        Dim PriorCode, WorkCode As Integer
        Dim Program As String = ""
        Dim Section As String = ""
        Dim CS As String
        Dim WhichTable As String = ""
        Dim ReturnDate As Date
        Dim DayAdd As Integer
        ' These four offsets are set while copying list codes 6 to 9, and are added to source code
        ' values above each list's copy bound when Exercise_Text rows are rewritten. They must
        ' therefore be computed before that update runs.
        Dim CategoryLoc As Integer
        Dim RepetitionLoc As Integer
        Dim TimesLoc As Integer
        Dim HistoryShift As Integer
        ' Every runtime error jumps to `FleError`, where error 53 resumes at the next statement
        ' and any other error ends the program.
        On Error GoTo FleError

        ' Set Program and Section Variables
        If Security.Program = "B" Then
            Program = "Thera-Band® Exercise Software V5"
            Section = "ExerciseExpertTheraband2"
        ElseIf Security.Program = "T" Then
            Program = "Exercise Expert Thera-Band® Collection V5"
            Section = "ExerciseExpertTheraband"
        ElseIf Security.Program = "A" Then
            Program = "Exercise Pro - Active Care V5"
            Section = "ActiveCare"
        ElseIf Security.Program = "E" Then
            Program = "Exercise Expert V5"
            Section = "ExerciseExpert"
        ElseIf Security.Program = "P" Then
            Program = "Exercise Pro V5"
            Section = "ExercisePro"
            ' When the first key pair for program "P" has no `DBMPath`, its settings are read from
            ' the second key pair instead. Every later `GetSetting` call uses the pair chosen
            ' here.
            If GetSetting(Program, Section, "DBMPath", "") = "" Then
                Program = "Exercise Pro - Active Care V5"
                Section = "ActiveCare"
            End If
        Else
            ' No settings or data are touched, and the function returns False.
            MsgBox("Unable to upgrade to this program.", , Security.Title)
            Exit Function
        End If

        If Not fromRestore Then
            ' `GetSetting` stores its values under this `HKEY_CURRENT_USER` path, so enumerating
            ' the key sees every setting of the source program and section.
            With My.Computer.Registry.CurrentUser.OpenSubKey("Software\VB and VBA Program Settings\" & Program & "\" & Section)
                Dim Registry() As String = .GetValueNames
                For i = 0 To Registry.Length - 1
                    ' Paths, serial, facility, network, convert and window-position values are
                    ' left out, so the current installation keeps its own. Only `EXEPATH` is
                    ' compared without regard to case.
                    If Registry(i) <> "DBMPath" And
                        Registry(i) <> "PicPath" And
                        Registry(i) <> "HelpPath" And
                        Registry(i) <> "SerialNumber" And
                        Registry(i).ToUpper <> "EXEPATH" And
                        Registry(i) <> "Facility" And
                        Registry(i) <> "FacilityInfo" And
                        Registry(i) <> "Convert" And
                        Registry(i) <> "NetworkCode" And
                        Registry(i) <> "X" And
                        Registry(i) <> "Y" And
                        Registry(i) <> "Width" And
                        Registry(i) <> "Height" Then
                        ' Each remaining source value is written into the current program's
                        ' settings under the same name.
                        Call SetReg(Registry(i), .GetValue(Registry(i)))
                    End If
                Next i
                .Close()
            End With

            ' The SQLServer setting decides whether SQLDSN holds a full connection string or the
            ' Jet file velviza4.mdb under DBMPath is opened.
            If GetSetting(Program, Section, "SQLServer", "False") = "True" Then
                AS400DB.ConnectionString = GetSetting(Program, Section, "SQLDSN", "")
            Else
                AS400DB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" _
                                            & Trim(GetSetting(Program, Section, "DBMPath", "")) & "velviza4.mdb;"
            End If
        Else
            ' A restore always reads a Jet file, whatever the `SQLServer` setting says.
            AS400DB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" _
                                        & DBMPath & "restorefrom.mdb;"
        End If
        ' The source must open before the transaction starts; a failure here goes to the error
        ' handler with nothing written.
        AS400DB.Open()

        ' Nothing written from here on is committed until the last step, so a failure partway
        ' leaves the target's committed data as it was.
        DTrans = DB.BeginTransaction()

        ' Convert Listcode 9
        CS = "Select ListCode, Code, LanguageCode, Description, Sublist, [Default], Conversion, "
        CS += "Locked, Other from ListCode where ListCode = 9 and Code > 4 order by Code, LanguageCode "
        ' Only list 9 codes above 4 are read; codes 1 to 4 are not copied, and Exercise_Text
        ' values up to 4 are later kept unchanged. Rows are ordered by code, then language, so all
        ' language rows of one code arrive together.
        Ex5.Open(CS, AS400DB, False)

        CS = "Select Max(Code) from ListCode where ListCode = 9"
        Ex5T.Open(CS, DB, DTrans)
        ' The new codes start just above the target's highest list 9 code. Unlike the practitioner
        ' and history maxima, no null check is made here, so the target list is expected to hold
        ' rows.
        WorkCode = Ex5T.Fields(0).Value + 1
        ' Edited exercise texts copied below still hold the old codes, so they are moved by the
        ' same shift: with the example below, old code 5 becomes 13. One shift per list is exact
        ' while the old codes above the bound have no gaps.
        RepetitionLoc = WorkCode - 5
        Ex5T.Close()

        ' Rows sharing a source code get the same new code, which also becomes `ListOrder`. For
        ' example, with `WorkCode` 13, source rows (5, lang 0), (5, lang 1) and (6, lang 0) become
        ' 13, 13 and 14.
        Do While Not Ex5.EOF
            CS = "Insert into ListCode (ListCode, Code, LanguageCode, Description, SubList, "
            CS += "[Default], Conversion, Locked, Other, ListOrder) Values (9, " & WorkCode
            CS += ", " & CStr(Ex5.Fields("LanguageCode").Value) & ", '"
            ' Single quotes in the description are doubled so the text stays one SQL string
            ' literal; appending "" turns a null description into an empty string.
            CS += Replace(Ex5.Fields("Description").Value & "", "'", "''") & "', " & Ex5.Fields("SubList").value
            CS += ", " & Ex5.Fields("Default").value & ", " & Ex5.Fields("Conversion").value
            CS += ", " & Ex5.Fields("Locked").value & ", " & Ex5.Fields("Other").valuetype
            CS += ", " & WorkCode & ")"
            DC.Execute(CS, DTrans, False)
            PriorCode = Ex5.Fields("Code").value
            Ex5.MoveNext()
            ' `WorkCode` advances only when the next row starts a new source code. Checking EOF
            ' first avoids reading a field past the last row.
            If Not Ex5.EOF Then
                If Ex5.Fields("Code").value <> PriorCode Then
                    WorkCode += 1
                End If
            End If
        Loop
        Ex5.Close()

        ' `WhichTable` collects the names of finished steps, so the error message shows how far
        ' the conversion got.
        WhichTable += "Rep Codes,"

        ' Convert Listcode 8
        CS = "Select ListCode, Code, LanguageCode, Description, Sublist, [Default], Conversion, "
        CS += "Locked, Other from ListCode where ListCode = 8 and Code > 9 order by Code, LanguageCode "
        Ex5.Open(CS, AS400DB, False)

        CS = "Select Max(Code) from ListCode where ListCode = 8"
        Ex5T.Open(CS, DB, DTrans)
        WorkCode = Ex5T.Fields(0).Value + 1
        ' List 8 copies codes above 9, so the first of them, source code 10, lands on `WorkCode`.
        ' For example, a target maximum of 15 gives `WorkCode` 16 and `TimesLoc` 6, so source code
        ' 10 becomes 16 and 12 becomes 18.
        TimesLoc = WorkCode - 10
        Ex5T.Close()

        Do While Not Ex5.EOF
            CS = "Insert into ListCode (ListCode, Code, LanguageCode, Description, SubList, "
            CS += "[Default], Conversion, Locked, Other, ListOrder) Values (8, " & WorkCode
            CS += ", " & CStr(Ex5.Fields("LanguageCode").Value) & ", '"
            CS += Replace(Ex5.Fields("Description").Value & "", "'", "''") & "', " & Ex5.Fields("SubList").value
            CS += ", " & Ex5.Fields("Default").value & ", " & Ex5.Fields("Conversion").value
            CS += ", " & Ex5.Fields("Locked").value & ", " & Ex5.Fields("Other").valuetype
            CS += ", " & WorkCode & ")"
            DC.Execute(CS, DTrans, False)
            PriorCode = Ex5.Fields("Code").value
            Ex5.MoveNext()
            If Not Ex5.EOF Then
                If Ex5.Fields("Code").value <> PriorCode Then
                    WorkCode += 1
                End If
            End If
        Loop
        Ex5.Close()

        WhichTable += "Times_Code,"

        ' Convert Listcode 7
        CS = "Select ListCode, Code, LanguageCode, Description, Sublist, [Default], Conversion, "
        CS += "Locked, Other from ListCode where ListCode = 7 and Code > 6 order by Code, LanguageCode "
        Ex5.Open(CS, AS400DB, False)

        CS = "Select Max(Code) from ListCode where ListCode = 7"
        Ex5T.Open(CS, DB, DTrans)
        WorkCode = Ex5T.Fields(0).Value + 1
        ' List 7 copies codes above 6, and `DayAdd` moves source code 7 onto the first new code.
        ' The same offset is applied to Rest_Code, Hold_Code and Rate_Code.
        DayAdd = WorkCode - 7
        Ex5T.Close()

        Do While Not Ex5.EOF
            CS = "Insert into ListCode (ListCode, Code, LanguageCode, Description, SubList, "
            CS += "[Default], Conversion, Locked, Other, ListOrder) Values (7, " & WorkCode
            CS += ", " & CStr(Ex5.Fields("LanguageCode").Value) & ", '"
            CS += Replace(Ex5.Fields("Description").Value & "", "'", "''") & "', " & Ex5.Fields("SubList").value
            CS += ", " & Ex5.Fields("Default").value & ", " & Ex5.Fields("Conversion").value
            CS += ", " & Ex5.Fields("Locked").value & ", " & Ex5.Fields("Other").valuetype
            CS += ", " & WorkCode & ")"
            DC.Execute(CS, DTrans, False)
            PriorCode = Ex5.Fields("Code").value
            Ex5.MoveNext()
            If Not Ex5.EOF Then
                If Ex5.Fields("Code").value <> PriorCode Then
                    WorkCode += 1
                End If
            End If
        Loop
        Ex5.Close()

        WhichTable += "Time Code,"

        ' Convert Listcode 6
        CS = "Select ListCode, Code, LanguageCode, Description, Sublist, [Default], Conversion, "
        CS += "Locked, Other from ListCode where ListCode = 6 and Code > 25 order by Code, LanguageCode "
        Ex5.Open(CS, AS400DB, False)

        CS = "Select Max(Code) from ListCode where ListCode = 6"
        Ex5T.Open(CS, DB, DTrans)
        WorkCode = Ex5T.Fields(0).Value + 1
        ' List 6 copies codes above 25. For example, a target maximum of 40 gives `WorkCode` 41
        ' and `CategoryLoc` 15, so Weight_Code 26 becomes 41.
        CategoryLoc = WorkCode - 26
        Ex5T.Close()

        Do While Not Ex5.EOF
            CS = "Insert into ListCode (ListCode, Code, LanguageCode, Description, SubList, "
            CS += "[Default], Conversion, Locked, Other, ListOrder) Values (6, " & WorkCode
            CS += ", " & CStr(Ex5.Fields("LanguageCode").Value) & ", '"
            CS += Replace(Ex5.Fields("Description").Value & "", "'", "''") & "', " & Ex5.Fields("SubList").value
            CS += ", " & Ex5.Fields("Default").value & ", " & Ex5.Fields("Conversion").value
            CS += ", " & Ex5.Fields("Locked").value & ", " & Ex5.Fields("Other").ValueType
            CS += ", " & WorkCode & ")"
            DC.Execute(CS, DTrans, False)
            PriorCode = Ex5.Fields("Code").value
            Ex5.MoveNext()
            If Not Ex5.EOF Then
                If Ex5.Fields("Code").value <> PriorCode Then
                    WorkCode += 1
                End If
            End If
        Loop
        Ex5.Close()

        WhichTable += "Weight Code,"

        ' Convert Practitioners
        CS = "Select * from "
        CS += "Practitioner where Practitioner_Code > 1 order by Practitioner_Code"
        ' Practitioner codes 1 and below are not copied; the rest are copied in code order.
        Ex5.Open(CS, AS400DB, False)

        CS = "Select Max(Practitioner_Code) from Practitioner "
        Ex5T.Open(CS, DB, DTrans)
        ' An empty target table gives a null maximum, so numbering starts at 0; otherwise it
        ' starts just above the maximum.
        If IsDBNull(Ex5T.Fields(0).Value) Then
            WorkCode = 0
        Else
            WorkCode = Ex5T.Fields(0).Value + 1
        End If
        Ex5T.Close()

        i = 0
        Do While Not Ex5.EOF
            ' A practitioner's favorites are copied before the practitioner row, both under the
            ' same new `WorkCode`, so the link between them survives the renumbering.
            CS = "Select * from Favorites where Practitioner_Code = " & Ex5.Fields("Practitioner_Code").value.ToString
            Ex5T.Open(CS, AS400DB, False)
            Do While Not Ex5T.EOF
                CS = "Insert into Favorites ("
                For i = 0 To Ex5T.Fields.Count - 1
                    CS += Ex5T.Fields(i).Name & ", "
                Next i
                ' Each column loop leaves a trailing ", ", which is cut off before the closing
                ' part of the statement is added.
                CS = CS.Substring(0, Len(CS) - 2) & ") Values ("
                For i = 0 To Ex5T.Fields.Count - 1
                    ' The source practitioner code is replaced by the new one in the Favorites
                    ' row; every other column is copied as its value text.
                    If Ex5T.Fields(i).Name.ToLower = "practitioner_code" Then
                        CS += WorkCode.ToString & ", "
                    Else
                        CS += Ex5T.Fields(i).ValueType & ", "
                    End If
                Next i
                CS = CS.Substring(0, Len(CS) - 2) & ")"
                DC.Execute(CS, DTrans, False)
                Ex5T.MoveNext()
            Loop
            Ex5T.Close()
            CS = "Insert into Practitioner ("
            For i = 0 To Ex5.Fields.Count - 1
                CS += Ex5.Fields(i).Name & ", "
            Next i
            CS = CS.Substring(0, Len(CS) - 2) & ") Values ("
            For i = 0 To Ex5.Fields.Count - 1
                If Ex5.Fields(i).Name.ToLower = "practitioner_code" Then
                    CS += WorkCode.ToString & ", "
                Else
                    CS += Ex5.Fields(i).ValueType & ", "
                End If
            Next i
            CS = CS.Substring(0, Len(CS) - 2) & ")"
            DC.Execute(CS, DTrans, False)

            ' Each practitioner gets a new code, even when it has no favorites.
            WorkCode += 1
            Ex5.MoveNext()
        Loop
        Ex5.Close()

        WhichTable += "Practitioner,"

        CS = "Select * from Exercise where Exercise_Code = 'U'"
        Ex5.Open(CS, AS400DB, False)

        Do While Not Ex5.EOF
            CS = "Insert into Exercise ("
            For i = 0 To Ex5.Fields.Count - 1
                ' With the `SQLServer` setting on, column names are bracketed so that names which
                ' are reserved words are still accepted.
                If GetReg("SQLServer", "False") = "True" Then
                    CS += "[" & Ex5.Fields(i).Name & "], "
                Else
                    CS += Ex5.Fields(i).Name & ", "
                End If
            Next i
            CS = CS.Substring(0, Len(CS) - 2) & ") Values ("
            For i = 0 To Ex5.Fields.Count - 1
                TempData = Ex5.Fields(i).ValueType
                ' A flag or module column whose value text is NULL is written as 0, so the
                ' inserted row gets a number instead of an empty value.
                If (Ex5.Fields(i).Name.ToUpper.Contains("FLAG") Or Ex5.Fields(i).Name.ToUpper.Contains("MODULE")) _
                    And TempData.ToUpper = "NULL" Then
                    TempData = "0"
                End If
                CS += TempData & ", "
            Next i
            CS = CS.Substring(0, Len(CS) - 2) & ")"
            DC.Execute(CS, DTrans, False)
            Ex5.MoveNext()
        Loop
        Ex5.Close()

        WhichTable += "Exercise (U),"

        CS = "Select * from Exercise_Text where Exercise_Code = 'U'"
        Ex5.Open(CS, AS400DB, False)

        Do While Not Ex5.EOF
            CS = "Insert into Exercise_Text ("
            For i = 0 To Ex5.Fields.Count - 1
                CS += Ex5.Fields(i).Name & ", "
            Next i
            CS = CS.Substring(0, Len(CS) - 2) & ") Values ("

            For i = 0 To Ex5.Fields.Count - 1
                ' A null `Repetitions_Flag` on a copied 'U' text is stored as -1, while the 'E'
                ' text update further down writes 0 for the same case.
                If Ex5.Fields(i).Name.ToUpper = "REPETITIONS_FLAG" And _
                    IsDBNull(Ex5.Fields(i).Value) Then
                    CS += "-1, "
                Else
                    CS += Ex5.Fields(i).ValueType & ", "
                End If
            Next i
            CS = CS.Substring(0, Len(CS) - 2) & ")"
            DC.Execute(CS, DTrans, False)
            Ex5.MoveNext()
        Loop
        Ex5.Close()

        WhichTable += "Exercise Text (U),"

        CS = "Select * from Picture where Exercise_Code = 'U'"
        Ex5.Open(CS, AS400DB, False)

        Do While Not Ex5.EOF
            CS = "Insert into Picture ("
            For i = 0 To Ex5.Fields.Count - 1
                CS += Ex5.Fields(i).Name & ", "
            Next i
            CS = CS.Substring(0, Len(CS) - 2) & ") Values ("

            For i = 0 To Ex5.Fields.Count - 1
                CS += Ex5.Fields(i).ValueType & ", "
            Next i
            CS = CS.Substring(0, Len(CS) - 2) & ")"
            DC.Execute(CS, DTrans, False)
            Ex5.MoveNext()
        Loop
        Ex5.Close()

        WhichTable += "Picture (U),"

        ' Links of 'U' exercises keep their source counters, which match the 'U' exercises copied
        ' just above.
        CS = "Select Exercise_Counter, Exercise_Code, Muscle_Number from MELink where "
        CS += "Exercise_Code = 'U'"
        Ex5.Open(CS, AS400DB, False)

        Do While Not Ex5.EOF
            CS = "Insert into MELink (Exercise_Counter, Exercise_Code, Muscle_Number) Values ("
            CS += CStr(Ex5.Fields("Exercise_Counter").Value) & ", '"
            CS += Ex5.Fields("Exercise_Code").Value & "', "
            CS += CStr(Ex5.Fields("Muscle_Number").Value) & ")"
            DC.Execute(CS, DTrans, False)
            Ex5.MoveNext()
        Loop
        Ex5.Close()

        WhichTable += "ME Link (U),"

        ' Convert Criteria

        CS = "Select ExerciseCriteriaId, Description from ExerciseCriteria"
        ' All criteria and all criteria links are copied with their source ids, whatever their
        ' exercise code.
        Ex5.Open(CS, AS400DB, False)

        Do While Not Ex5.EOF
            CS = "Insert into ExerciseCriteria (ExerciseCriteriaId, Description) Values ("
            CS += CStr(Ex5.Fields("ExerciseCriteriaId").Value) & ", '"
            CS += Replace(Ex5.Fields("Description").Value & "", "'", "''") & "') "
            DC.Execute(CS, DTrans, False)
            Ex5.MoveNext()
        Loop
        Ex5.Close()

        WhichTable += "Exercise Criteria,"

        CS = "Select Exercise_Counter, Exercise_Code, ExerciseCriteriaId "
        CS += "from ExerciseCriteriaLink "
        Ex5.Open(CS, AS400DB, False)

        Do While Not Ex5.EOF
            CS = "Insert into ExerciseCriteriaLink (Exercise_Counter, Exercise_Code, "
            CS += "ExerciseCriteriaId) Values ("
            CS += CStr(Ex5.Fields("Exercise_Counter").Value) & ", '"
            CS += Ex5.Fields("Exercise_Code").Value & "', "
            CS += CStr(Ex5.Fields("ExerciseCriteriaId").Value) & ")"
            DC.Execute(CS, DTrans, False)
            Ex5.MoveNext()
        Loop
        Ex5.Close()

        WhichTable += "Exercise Criteria Link,"

        ' Convert E
        CS = "Select * from Exercise where Exercise_Code = 'E' and Update_Date > #1/1/1900# "
        CS += "and Exercise_Counter not in (676, 1565, 1887, 1894, 1896)"
        ' These are the 'E' exercises edited at the source, apart from five listed counters. The
        ' third argument is True only when the source connection string starts with the
        ' 33-character Jet provider prefix.
        Ex5.Open(CS, AS400DB, (AS400DB.ConnectionString.Substring(0, 33) = "Provider=Microsoft.Jet.OLEDB.4.0;"))

        Do While Not Ex5.EOF
            CS = "Update Exercise Set "
            ' Each edited exercise is written in two UPDATEs, one for columns 0 to 100 and one for
            ' column 101 to the last. This relies on the source Exercise table having more than
            ' 101 columns.
            For i = 0 To 100
                If Ex5.Fields(i).Name <> "Exercise_Counter" And Ex5.Fields(i).Name <> "Exercise_Code" Then
                    If GetReg("SQLServer", "False") = "True" Then
                        CS += "[" & Ex5.Fields(i).Name & "] = " & Ex5.Fields(i).ValueType & ", "
                    Else
                        CS += Ex5.Fields(i).Name & " = " & Ex5.Fields(i).ValueType & ", "
                    End If
                End If
            Next i
            ' The key columns are left out of the SET lists and identify the target row here. A
            ' source row with no matching target row changes nothing.
            CS = CS.Substring(0, Len(CS) - 2) & " where Exercise_Counter = "
            CS += CStr(Ex5.Fields("Exercise_Counter").Value) & " and Exercise_Code = '"
            CS += Ex5.Fields("Exercise_Code").Value & "'"

            DC.Execute(CS, DTrans, False)

            CS = "Update Exercise Set "
            For i = 101 To Ex5.Fields.Count - 1
                If Ex5.Fields(i).Name <> "Exercise_Counter" And Ex5.Fields(i).Name <> "Exercise_Code" Then
                    If GetReg("SQLServer", "False") = "True" Then
                        CS += "[" & Ex5.Fields(i).Name & "] = " & Ex5.Fields(i).ValueType & ", "
                    Else
                        CS += Ex5.Fields(i).Name & " = " & Ex5.Fields(i).ValueType & ", "
                    End If
                End If
            Next i
            CS = CS.Substring(0, Len(CS) - 2) & " where Exercise_Counter = "
            CS += CStr(Ex5.Fields("Exercise_Counter").Value) & " and Exercise_Code = '"
            CS += Ex5.Fields("Exercise_Code").Value & "'"

            DC.Execute(CS, DTrans, False)

            Ex5.MoveNext()
        Loop
        Ex5.Close()

        WhichTable += "Exercise (Update),"

        ' Source 'E' exercises that were never edited but whose description starts with '*' get a
        ' '*' put in front of the target description.
        CS = "Select * from Exercise where Exercise_Code = 'E' and Update_Date = #1/1/1900# "
        CS += "and Left(Exercise_Description,1) = '*' "
        Ex5.Open(CS, AS400DB, (AS400DB.ConnectionString.Substring(0, 33) = "Provider=Microsoft.Jet.OLEDB.4.0;"))

        Do While Not Ex5.EOF
            CS = "Update Exercise Set Exercise_Description = '*' + Exercise_Description where "
            CS += "Exercise_Code = 'E' and Exercise_Counter = " & Ex5.Fields("Exercise_Counter").value
            DC.Execute(CS, DTrans, False)
            Ex5.MoveNext()
        Loop
        Ex5.Close()

        WhichTable += "Bookmark,"

        ' Edited texts of every exercise except 'U' overwrite the matching target text. Null
        ' values get fixed defaults, and code values above each list's bound are moved by that
        ' list's offset.
        CS = "Select Exercise_Counter, Exercise_Code, Language_Code, Exercise_Text, "
        CS += "Exercise_Special_Instructions, Sets, Repetitions, Times_Code, Weight, "
        CS += "Weight_Code, Rest, Rest_Code, Hold, Hold_Code, Update_Date, Repetitions_Flag, "
        CS += "Rate, Rate_Code, Rate2, Repetition_Code from Exercise_Text where "
        CS += "Exercise_Code <> 'U' and Update_date > #1/1/1900# "
        Ex5.Open(CS, AS400DB, (AS400DB.ConnectionString.Substring(0, 33) = "Provider=Microsoft.Jet.OLEDB.4.0;"))

        Do While Not Ex5.EOF
            CS = "Update Exercise_Text Set Exercise_Text = '" & DeQuote(Ex5.Fields("Exercise_Text").Value, False)
            CS += "', Exercise_Special_Instructions = '"
            If PIC.IsEmpty(Ex5.Fields("Exercise_Special_Instructions").Value) OrElse
                IsDBNull(Ex5.Fields("Exercise_Special_Instructions").Value) Then
                CS += " "
            Else
                CS += DeQuote(Ex5.Fields("Exercise_Special_Instructions").Value, False)
            End If
            ' A null `Sets` or `Repetitions` is written as 0.
            CS += "', Sets = " & CStr(IIf(IsDBNull(Ex5.Fields("Sets").Value), "0", Ex5.Fields("Sets").Value)) & ", "
            CS += "Repetitions = " & CStr(IIf(IsDBNull(Ex5.Fields("Repetitions").Value), 0, Ex5.Fields("Repetitions").Value)) & ", "
            If IsDBNull(Ex5.Fields("Times_Code").Value) Then
                CS += "Times_Code = 0, "
            Else
                ' Times_Code values above 9 are list 8 codes that were copied and renumbered. With
                ' `TimesLoc` 6, a stored 11 becomes 17, while 9 and below are written unchanged.
                CS += "Times_Code = " & CStr(IIf(Ex5.Fields("Times_Code").ValueType > 9,
                Ex5.Fields("Times_Code").Value + TimesLoc, Ex5.Fields("Times_Code").ValueType)) & ", "
            End If

            If IsDBNull(Ex5.Fields("Weight").Value) Then
                ' A null `Weight` becomes a single-space string; every other null numeric value in
                ' this update becomes 0.
                CS += "Weight = ' ', "
            Else
                CS += "Weight = " & Ex5.Fields("Weight").ValueType & ", "
            End If

            If IsDBNull(Ex5.Fields("Weight_Code").Value) Then
                CS += "Weight_Code = 0, "
            Else
                ' Weight_Code values above 25 are moved by `CategoryLoc`, the list 6 offset.
                CS += "Weight_Code = " & CStr(IIf(Ex5.Fields("Weight_Code").Valuetype > 25,
                Ex5.Fields("Weight_Code").Value + CategoryLoc, Ex5.Fields("Weight_Code").ValueType)) & ", "
            End If

            If IsDBNull(Ex5.Fields("Rest").Value) Then
                CS += "Rest = 0, "
            Else
                CS += "Rest = " & CStr(Ex5.Fields("Rest").ValueType) & ", "
            End If

            If IsDBNull(Ex5.Fields("Rest_Code").Value) Then
                CS += "Rest_Code = 0, "
            Else
                ' Rest_Code, Hold_Code and Rate_Code values above 6 all take the list 7 offset.
                ' With `DayAdd` 3, a Rest_Code of 8 is written as 11.
                CS += "Rest_Code = " & CStr(IIf(Ex5.Fields("Rest_Code").Valuetype > 6,
                Ex5.Fields("Rest_Code").Value + DayAdd, Ex5.Fields("Rest_Code").Valuetype)) & ", "
            End If

            If IsDBNull(Ex5.Fields("Hold").Value) Then
                CS += "Hold = 0, "
            Else
                CS += "Hold = " & CStr(Ex5.Fields("Hold").ValueType) & ", "
            End If

            If IsDBNull(Ex5.Fields("Hold_Code").Value) Then
                CS += "Hold_Code = 0, "
            Else
                CS += "Hold_Code = " & CStr(IIf(Ex5.Fields("Hold_Code").Valuetype > 6,
                Ex5.Fields("Hold_Code").Value + DayAdd, Ex5.Fields("Hold_Code").Valuetype)) & ", "
            End If

            If IsDBNull(Ex5.Fields("Update_Date").Value) Then
                ' A missing date is written as the 1/1/1900 value that the source queries treat as
                ' never updated.
                CS += "Update_Date = '1/1/1900', "
            Else
                CS += "Update_Date = #" & GetProperDate(Ex5.Fields("Update_Date").Value, True) & "#, "
            End If

            If IsDBNull(Ex5.Fields("Repetitions_Flag").Value) Then
                CS += "Repetitions_Flag = 0, "
            Else
                CS += "Repetitions_Flag = " & CStr(Ex5.Fields("Repetitions_Flag").ValueType) & ", "
            End If

            If IsDBNull(Ex5.Fields("Rate").Value) Then
                CS += "Rate = 0, "
            Else
                CS += "Rate = " & CStr(Ex5.Fields("Rate").ValueType) & ", "
            End If


            If IsDBNull(Ex5.Fields("Rate_Code").Value) Then
                CS += "Rate_Code = 0, "
            Else
                CS += "Rate_Code = " & CStr(IIf(Ex5.Fields("Rate_Code").Valuetype > 6,
                Ex5.Fields("Rate_Code").Value + DayAdd, Ex5.Fields("Rate_Code").Valuetype)) & ", "
            End If

            If IsDBNull(Ex5.Fields("Rate2").Value) Then
                CS += "Rate2 = 0, "
            Else
                CS += "Rate2 = " & CStr(Ex5.Fields("Rate2").ValueType) & ", "
            End If

            If IsDBNull(Ex5.Fields("Repetition_Code").Value) Then
                ' A null `Repetition_Code` becomes 1. Values above 4 take `RepetitionLoc`,
                ' matching the list 9 bound.
                CS += "Repetition_Code = 1 "
            Else
                CS += "Repetition_Code = " & CStr(IIf(Ex5.Fields("Repetition_Code").Valuetype > 4,
                Ex5.Fields("Repetition_Code").Value + RepetitionLoc, Ex5.Fields("Repetition_Code").Valuetype)) & " "
            End If

            ' Code and language come from the same source row, so the update replaces exactly one
            ' text per exercise and language.
            CS += "Where Exercise_Counter = " & CStr(Ex5.Fields("Exercise_Counter").ValueType)
            CS += " and Exercise_Code = " & Ex5.Fields("Exercise_Code").ValueType & " and "
            CS += "Language_Code = " & CStr(Ex5.Fields("Language_Code").ValueType)

            DC.Execute(CS, DTrans, False)

            Ex5.MoveNext()
        Loop
        Ex5.Close()

        WhichTable += "Exercise Text Update,"

        CS = "Select Exercise_Counter, Exercise_Code, Picture_Seq, Update_Date, Picture, "
        CS += "Alignment, OldPicture from Picture where Exercise_Code = 'E' and "
        CS += "Update_Date > #1/1/1900# "
        Ex5.Open(CS, AS400DB, (AS400DB.ConnectionString.Substring(0, 33) = "Provider=Microsoft.Jet.OLEDB.4.0;"))

        Do While Not Ex5.EOF
            ' Every source row updates the current row with the same counter, code and
            ' Picture_Seq.
            CS = "Update Picture Set Update_Date = #" & GetProperDate(Ex5.Fields("Update_Date").Value, True) & "# "
            ' Text columns have their quotes doubled, and a null becomes an empty string.
            CS += ", Picture = '" & Replace(Ex5.Fields("Picture").Value & "", "'", "''") & "', Alignment = '"
            CS += Replace(Ex5.Fields("Alignment").Value & "", "'", "''") & "', OldPicture = '"
            CS += Replace(Ex5.Fields("OldPicture").Value & "", "'", "''") & "' "
            CS += "Where Exercise_Counter = " & CStr(Ex5.Fields("Exercise_Counter").Value)
            CS += " and Exercise_Code = '" & Ex5.Fields("Exercise_Code").Value & "' and "
            CS += "Picture_Seq = " & CStr(Ex5.Fields("Picture_Seq").Value) & " "
            DC.Execute(CS, DTrans, False)
            Ex5.MoveNext()
        Loop
        Ex5.Close()

        WhichTable += "Picture Update,"

        ' All target 'P' exercises are removed, and the source's 'P' exercises replace them as
        ' full rows.
        CS = "Delete from Exercise where Exercise_Code = 'P'"
        DC.Execute(CS, DTrans, False)

        ' Convert Ps
        CS = "Select * from Exercise where Exercise_Code = 'P'"
        Ex5.Open(CS, AS400DB, False)

        Do While Not Ex5.EOF
            CS = "Insert into Exercise ("
            For i = 0 To Ex5.Fields.Count - 1
                If GetReg("SQLServer", "False") = "True" Then
                    CS += "[" & Ex5.Fields(i).Name & "], "
                Else
                    CS += Ex5.Fields(i).Name & ", "
                End If
            Next i

            CS = CS.Substring(0, Len(CS) - 2) & ") Values ("
            For i = 0 To Ex5.Fields.Count - 1
                TempData = Ex5.Fields(i).ValueType
                If (Ex5.Fields(i).Name.ToUpper.Contains("FLAG") Or Ex5.Fields(i).Name.ToUpper.Contains("MODULE")) _
                    And TempData.ToUpper = "NULL" Then
                    TempData = "0"
                End If
                CS += TempData & ", "
            Next i
            CS = CS.Substring(0, Len(CS) - 2) & ")"
            DC.Execute(CS, DTrans, False)
            Ex5.MoveNext()
        Loop
        Ex5.Close()

        WhichTable += "Protocol New,"

        ' The target Protocol table is emptied and rebuilt from the source. Its code columns are
        ' copied as stored, with no list offset.
        DC.Execute("Delete from Protocol", DTrans, False)

        CS = "Select Protocol_Counter, Protocol.Exercise_Counter, Protocol.Exercise_Code, Exercise_Seq, "
        'No Language at conversion to Version 5
        CS += "Standard_Flag, Protocol.Update_Date, KCriteria, ICD9, [Comment], Protocol.Exercise_Text, "
        CS += "Protocol.Exercise_Special_Instructions, Protocol.Sets, Protocol.Repetitions, Protocol.Times_Code, Protocol.Weight, "
        CS += "Protocol.Weight_Code, Protocol.Rest, Protocol.Rest_Code, Protocol.Hold, Protocol.Hold_Code, Protocol.Rate, Protocol.Rate_Code, Protocol.Rate2, "
        CS += "Protocol.Repetition_Code from Protocol "
        Ex5.Open(CS, AS400DB, False)

        Do While Not Ex5.EOF

            CS = "Insert into Protocol (Protocol_Counter, Exercise_Counter, Exercise_Code, "
            CS += "Exercise_Seq, Standard_Flag, Update_Date, KCriteria, ICD9, Comment, "
            CS += "Exercise_Text, Exercise_Special_Instructions, Sets, Repetitions, "
            CS += "Times_Code, Weight, Weight_Code, Rest, Rest_Code, Hold, Hold_Code, "
            CS += "Rate, Rate_Code, Rate2, Repetition_Code, Program) Values ("
            ' Each value is written as its field's value text, with no quotes added here, even for
            ' text columns.
            CS += Ex5.Fields("Protocol_Counter").Valuetype & ", "
            CS += Ex5.Fields("Exercise_Counter").ValueType & ", "
            CS += Ex5.Fields("Exercise_Code").Valuetype & ", "
            CS += Ex5.Fields("Exercise_Seq").Valuetype & ", "
            CS += Ex5.Fields("Standard_Flag").Valuetype & ", "
            CS += Ex5.Fields("Update_Date").Valuetype & ", "
            CS += Ex5.Fields("KCriteria").Valuetype & ", "
            CS += Ex5.Fields("ICD9").Valuetype & ", "
            CS += Ex5.Fields("Comment").Valuetype & ", "
            CS += Ex5.Fields("Exercise_text").Valuetype & ", "
            CS += Ex5.Fields("Exercise_Special_Instructions").Valuetype & ", "
            CS += Ex5.Fields("Sets").Valuetype & ", "
            CS += Ex5.Fields("Repetitions").Valuetype & ", "
            CS += Ex5.Fields("Times_Code").Valuetype & ", "
            CS += Ex5.Fields("Weight").Valuetype & ", "
            CS += Ex5.Fields("Weight_Code").Valuetype & ", "
            CS += Ex5.Fields("Rest").Valuetype & ", "
            CS += Ex5.Fields("Rest_Code").Valuetype & ", "
            CS += Ex5.Fields("Hold").Valuetype & ", "
            CS += Ex5.Fields("Hold_Code").Valuetype & ", "
            CS += Ex5.Fields("Rate").Valuetype & ", "
            CS += Ex5.Fields("Rate_Code").Valuetype & ", "
            CS += Ex5.Fields("Rate2").Valuetype & ", "
            ' Every copied protocol row is tagged with program 'M'.
            CS += Ex5.Fields("Repetition_Code").ValueType & ", 'M')"
            DC.Execute(CS, DTrans, False)

            Ex5.MoveNext()
        Loop

        Ex5.Close()

        WhichTable += "Protocol,"

        ' The source query has no language column, so all rows, including any already present, are
        ' set to language 0 afterwards.
        CS = "Update Protocol Set Language_Code = 0 "
        DC.Execute(CS, DTrans, False)

        CS = "Select * from History "
        Ex5.Open(CS, AS400DB, False)

        ' History keys are moved by one fixed offset: the target maximum plus 1, or 0 when the
        ' table is empty. This offset is kept for History_Detail and Standard_Text below.
        CS = "Select Max(History_Key) from History"
        Ex5T.Open(CS, DB, DTrans)
        If IsDBNull(Ex5T.Fields(0).Value) Then
            WorkCode = 0
        Else
            WorkCode = Ex5T.Fields(0).Value + 1
        End If
        Ex5T.Close()

        Do While Not Ex5.EOF
            ' `ReturnDate` is only read when the same field is not null, so a value left over from
            ' an earlier row is never written.
            If Not IsDBNull(Ex5.Fields("Date").value) Then
                ReturnDate = Ex5.Fields("Date").value
            End If
            ' Rows with no History_Key are skipped, and so are not renumbered or linked.
            If Not IsDBNull(Ex5.Fields("History_Key").Value) Then

                CS = "Insert into History (First_Name, Last_Name, Practitioner_Name, [Date], [Language], "
                CS += "[Comment], History_Key, Office_Code, GridStart, GridDays, ChartComment, "
                CS += "ClientId, Email, Inactive, ClientGuid) Values ("
                CS += Ex5.Fields("First_Name").ValueType & ", "
                CS += Ex5.Fields("Last_Name").ValueType & ", "
                CS += Ex5.Fields("Practitioner_Name").ValueType & ", "
                ' Dates are written as `#MM/dd/yyyy#` with en-US formatting, so the literal does
                ' not depend on the machine's regional settings.
                CS += IIf(IsDBNull(Ex5.Fields("Date").Value), "Null", "#" & ReturnDate.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#") & ", "
                CS += Ex5.Fields("Language").Valuetype & ", "
                CS += Ex5.Fields("Comment").ValueType & ", "
                ' For example, a target maximum of 120 gives `WorkCode` 121, and source key 5 is
                ' stored as 126.
                CS += CStr(Ex5.Fields("History_Key").Value + WorkCode) & ", "
                CS += Ex5.Fields("Office_Code").Valuetype & ", "
                If Not IsDBNull(Ex5.Fields("GridStart").value) Then
                    ReturnDate = Ex5.Fields("GridStart").value
                End If
                CS += IIf(IsDBNull(Ex5.Fields("GridStart").Value), "Null", "#" & ReturnDate.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#") & ", "
                CS += Ex5.Fields("GridDays").Valuetype & ", "
                CS += Ex5.Fields("ChartComment").Valuetype & ", "
                CS += Ex5.Fields("ClientId").Valuetype & ", "
                CS += Ex5.Fields("Email").Valuetype & ", "
                CS += Ex5.Fields("Inactive").ValueType & ", '')"
                DC.Execute(CS, DTrans, False)
            End If
            Ex5.MoveNext()
        Loop
        Ex5.Close()

        WhichTable += "History,"

        ' Non-standard detail rows are read only where a language 0 Exercise_Text row exists for
        ' their exercise. Standard rows are read with blank text columns. UNION ALL keeps
        ' duplicates, so every source row is copied.
        CS = "Select Standard_Flag, History_Key, History_Detail.Exercise_Counter, "
        CS += "History_Detail.Exercise_Code, Program, History_Detail.Sets, "
        CS += "History_Detail.Repetitions, Repetitions_Code, History_Detail.Times_Units, History_Detail.Weight, History_Detail.Weight_Units, History_Detail.Hold, History_Detail.Hold_Units, History_Detail.Rest, History_Detail.Rest_Units, "
        CS += "History_Detail.Rate, History_Detail.Rate_Units, History_Detail.Rate2, History_Detail.Repetition_Units, ASets, ARepetitions, AWeight, "
        CS += "AHold, ARest, ARate, ARate2, ProgramOrder, History_Detail.Exercise_Text, "
        CS += "History_Detail.Exercise_Special_Instructions from History_Detail, Exercise_Text "
        CS += "where History_Detail.Exercise_Counter = Exercise_Text.Exercise_Counter and "
        CS += "History_Detail.Exercise_Code = Exercise_Text.Exercise_Code and "
        CS += "Exercise_Text.Language_Code = 0 and Standard_Flag = False "
        CS += "Union All "
        CS += "Select Standard_Flag, History_Key, History_Detail.Exercise_Counter, "
        CS += "History_Detail.Exercise_Code, Program, History_Detail.Sets, "
        CS += "History_Detail.Repetitions, Repetitions_Code, History_Detail.Times_Units, History_Detail.Weight, History_Detail.Weight_Units, History_Detail.Hold, History_Detail.Hold_Units, History_Detail.Rest, History_Detail.Rest_Units, "
        CS += "History_Detail.Rate, History_Detail.Rate_Units, History_Detail.Rate2, History_Detail.Repetition_Units, ASets, ARepetitions, AWeight, "
        CS += "AHold, ARest, ARate, ARate2, ProgramOrder, ' ', "
        CS += "' ' from History_Detail where Standard_Flag = True "
        Ex5.Open(CS, AS400DB, False)

        Do While Not Ex5.EOF
            CS = "Insert into History_Detail (Standard_Flag, History_Key, Exercise_Counter, "
            CS += "Exercise_Code, Program, Sets, Repetitions, Repetitions_Code, Times_Units, "
            CS += "Weight, Weight_Units, Hold, Hold_Units, Rest, Rest_Units, Rate, Rate_Units, "
            CS += "Rate2, Repetition_Units, ASets, ARepetitions, AWeight, AHold, ARest, ARate, "
            CS += "ARate2, ProgramOrder, Exercise_Text, Exercise_Special_Instructions) Values ("
            CS += Ex5.Fields("Standard_Flag").Valuetype & ", "
            ' The same offset as History keeps each detail row linked to its moved History row.
            CS += CStr(Ex5.Fields("History_Key").Value + WorkCode) & ", "
            CS += Ex5.Fields("Exercise_Counter").Valuetype & ", "
            CS += Ex5.Fields("Exercise_Code").Valuetype & ", "
            CS += Ex5.Fields("Program").ValueType & ", "
            CS += Ex5.Fields("Sets").Valuetype & ", "
            CS += Ex5.Fields("Repetitions").Valuetype & ", "
            CS += Ex5.Fields("Repetitions_Code").ValueType & ", "
            CS += Ex5.Fields("Times_Units").Valuetype & ", "
            CS += Ex5.Fields("Weight").Valuetype & ", "
            CS += Ex5.Fields("Weight_Units").Valuetype & ", "
            CS += Ex5.Fields("Hold").Valuetype & ", "
            CS += Ex5.Fields("Hold_Units").Valuetype & ", "
            CS += Ex5.Fields("Rest").Valuetype & ", "
            CS += Ex5.Fields("Rest_Units").Valuetype & ", "
            CS += Ex5.Fields("Rate").Valuetype & ", "
            CS += Ex5.Fields("Rate_Units").Valuetype & ", "
            CS += Ex5.Fields("Rate2").Valuetype & ", "
            CS += Ex5.Fields("Repetition_Units").Valuetype & ", "
            CS += Ex5.Fields("ASets").valuetype & ", "
            CS += Ex5.Fields("ARepetitions").valuetype & ", "
            CS += Ex5.Fields("AWeight").valuetype & ", "
            CS += Ex5.Fields("AHold").valuetype & ", "
            CS += Ex5.Fields("ARest").valuetype & ", "
            CS += Ex5.Fields("ARate").valuetype & ", "
            CS += Ex5.Fields("ARate2").valuetype & ", "
            CS += Ex5.Fields("ProgramOrder").valuetype & ", "
            ' Positions 27 and 28 are the last two select columns: the History_Detail texts in the
            ' first half of the union and the blank literals in the second.
            CS += Ex5.Fields(27).ValueType & ", "
            CS += Ex5.Fields(28).ValueType & ")"
            DC.Execute(CS, DTrans, False)
            Ex5.MoveNext()
        Loop
        Ex5.Close()

        WhichTable += "History Detail,"

        CS = "Select * from Standard_Text where Update_Date > #1/1/1900#"
        Ex5.Open(CS, AS400DB, (AS400DB.ConnectionString.Substring(0, 33) = "Provider=Microsoft.Jet.OLEDB.4.0;"))

        ' `HistoryShift` keeps the history offset before `WorkCode` is reused. Every detail row
        ' just inserted has a key at or above it (source key plus offset), while older target rows
        ' have keys below it.
        HistoryShift = WorkCode
        CS = "Select Max(Text_Counter) from Standard_Text"
        Ex5T.Open(CS, DB, DTrans)
        If IsDBNull(Ex5T.Fields(0).Value) Then
            ' New text counters start 200 above the target maximum, or at 200 for an empty table.
            ' For example, a maximum of 350 gives 550, 551, and so on.
            WorkCode = 200
        Else
            WorkCode = Ex5T.Fields(0).Value + 200
        End If
        Ex5T.Close()

        Do While Not Ex5.EOF
            CS = "Insert into Standard_Text ("
            For i = 0 To Ex5.Fields.Count - 1
                CS += Ex5.Fields(i).Name & ", "
            Next i
            CS = CS.Substring(0, Len(CS) - 2) & ") Values ("


            For i = 0 To Ex5.Fields.Count - 1
                If Ex5.Fields(i).Name = "Text_Counter" Then
                    CS += WorkCode & ", "

                    ' Protocol and History_Detail have already been filled, so their copied standard
                    ' rows (Standard_Flag -1) are moved here from the old counter to the negated new
                    ' one, and the sign is cleared after the loop.
                    DC.Execute("Update Protocol set Exercise_Counter = " & -WorkCode &
                               " where Standard_Flag = -1 and Exercise_Counter = " & CStr(Ex5.Fields(i).Value), DTrans, False)
                    ' The negative value keeps a moved row from being caught again by a later
                    ' text. For example, if old 600 becomes 550 and then old 550 becomes 551, the
                    ' row moved to 550 would otherwise be moved again.
                    DC.Execute("Update History_Detail set Exercise_Counter = " & -WorkCode &
                               " where Standard_Flag = -1 and History_Key >= " & HistoryShift & " and Exercise_Counter = " & CStr(Ex5.Fields(i).Value), DTrans, False)
                ElseIf Ex5.Fields(i).Name = "FileName" Then
                    ' The new file name is "PE" plus `WorkCode` padded to five digits; 550 gives
                    ' PE00550.
                    CS += "'PE" & PIC.RightStr("00000" & WorkCode, 5) & "', "

                    If Not fromRestore Then
                        Dim SFFileName, MyFileName As String
                        ' The source text file is copied to the current `PicPath` under the new
                        ' name. The copy is skipped when both paths are the same file, ignoring
                        ' case.
                        SFFileName = GetSetting(Program, Section, "PicPath", "") & Ex5.Fields(i).Value & ".tx"
                        MyFileName = PicPath & "PE" & PIC.RightStr("00000" & WorkCode, 5) & ".tx"
                        If SFFileName.ToUpper <> MyFileName.ToUpper Then FileCopy(SFFileName, MyFileName)
                        ' A second file is copied, named "PE1" plus the last four characters of
                        ' the old name, under "PE1" plus the last four digits of `WorkCode`; 550
                        ' gives PE10550. A missing source file raises error 53, which the handler
                        ' resumes past.
                        SFFileName = GetSetting(Program, Section, "PicPath", "") & "PE1" & PIC.RightStr(Ex5.Fields(i).Value, 4) & ".tx"
                        MyFileName = PicPath & "PE1" & PIC.RightStr("0000" & WorkCode, 4) & ".tx"
                        If SFFileName.ToUpper <> MyFileName.ToUpper Then FileCopy(SFFileName, MyFileName)
                    End If

                Else
                    TempData = Ex5.Fields(i).ValueType
                    If (Ex5.Fields(i).Name.ToUpper.Contains("FLAG") Or Ex5.Fields(i).Name.ToUpper.Contains("MODULE")) _
                        And TempData.ToUpper = "NULL" Then
                        TempData = "0"
                    End If
                    CS += TempData & ", "
                End If
            Next i
            CS = CS.Substring(0, Len(CS) - 2) & ")"
            DC.Execute(CS, DTrans, False)
            WorkCode += 1
            Ex5.MoveNext()
        Loop
        Ex5.Close()
        ' After every text has been renumbered, the negated counters are made positive again.
        ' History_Detail is limited to the newly copied keys, as it was when they were moved.
        DC.Execute("Update Protocol set Exercise_Counter = -Exercise_Counter where Standard_Flag = -1 and Exercise_Counter < 0", DTrans, False)
        DC.Execute("Update History_Detail set Exercise_Counter = -Exercise_Counter where Standard_Flag = -1 and History_Key >= " & HistoryShift & " and Exercise_Counter < 0", DTrans, False)

        WhichTable += "Standard Text,"

        ' Convert Stock Comments

        CS = "Select * from StockComments"
        Ex5.Open(CS, AS400DB, False)

        Do While Not Ex5.EOF
            CS = "Insert into StockComments (CommentId, [Comment], [Default], Description, Office_Code) Values ("
            CS += Ex5.Fields("CommentId").Valuetype & ", "
            CS += Ex5.Fields("Comment").Valuetype & ", "
            CS += Ex5.Fields("Default").Valuetype & ", "
            CS += Ex5.Fields("Description").Valuetype & ", "
            ' A source table with only four columns has no Office_Code, so every comment is
            ' assigned to 'MASTER'.
            If Ex5.Fields.Count > 4 Then
                CS += Ex5.Fields("Office_Code").Valuetype & ") "
            Else
                CS += "'MASTER')"
            End If
            DC.Execute(CS, DTrans, False)
            Ex5.MoveNext()
        Loop
        Ex5.Close()

        WhichTable += "Stock Comments,"

        If Not fromRestore Then
            ' `Dir` with a pattern returns the first matching file name, and `Dir()` with no
            ' arguments returns the next. An empty string ends the loop, and each file is copied
            ' unless its source and target paths are the same.
            TempData = Dir(GetSetting(Program, Section, "PicPath", "") & "US*.cmp", vbNormal)
            Do Until TempData = ""
                Dim SFFileName, TFFileName As String
                SFFileName = GetSetting(Program, Section, "PicPath", "") & TempData
                TFFileName = PicPath & TempData
                If SFFileName.ToUpper <> TFFileName.ToUpper Then FileCopy(SFFileName, TFFileName)
                TempData = Dir()
            Loop
        End If

        AS400DB.Close()
        ' The commit comes only after every table and file step has finished, so returning True
        ' means the whole conversion was written.
        DTrans.Commit()
        Return True

FleError:
        ' Error 53 comes from a file copy whose source is missing; execution resumes at the next
        ' statement, so the conversion continues without that file.
        If Err.Number = 53 Then
            Resume Next
        End If
        ' The message shows the finished steps from `WhichTable` and the last SQL text built.
        ' `End` then stops the application before the transaction is committed.
        MsgBox("Unable to convert - " & Err.Number & ": " & Err.Description &
               " " & WhichTable & " SQL: " & CS)

        End
        Exit Function

    End Function
End Module
