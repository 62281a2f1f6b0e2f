''' <summary>
''' Saves a custom search tab to the database from public fields that the caller fills in before
''' calling Save. SaveScreen first removes from TabExclusiveCriteria every flag term named in
''' Criteria. It then inserts one Tabs row and one TabCriteria row for each flag name found in
''' TabCriteria. Finally it rebuilds the tab's TabExerciseCriteria rows from the items checked in
''' LBCustom. Lookups open a recordset on DB, and commands run through DC.
''' </summary>
Public Class CSaveTab
    Public TabId As Short
    Public TabName As String
    Public TabType As String
    Public TabCriteria As String
    Public TabExclusiveCriteria As String
    Public Criteria As String = ""
    Public LBCustom As CheckedListBox
    Public CriteriaName As String = ""

    Public Function Save() As Boolean
        Save = SaveScreen()
    End Function

    ''' <summary>
    ''' Splits C into words of letters and underscores. Each word other than "or" or "and" that
    ''' occurs in S has its term cut at its first occurrence, assuming the "Name = 0" terms joined
    ''' by " and " that GetExclusiveCriteria builds. For example, with S "((A_Flag = 0 and B_Flag =
    ''' 0) or (Both_Flag &lt;&gt; 0))" and the word B_Flag, the text " and B_Flag = 0" is cut,
    ''' leaving "((A_Flag = 0) or (Both_Flag &lt;&gt; 0))".
    ''' </summary>
    Private Function RemoveCriteria(ByVal S As String, ByVal C As String) As String
        Dim I As Integer
        Dim CriteriaName As String = ""
        For I = 0 To Len(C) - 1
            If Char.IsLetter(C.Chars(I)) Or C.Chars(I) = "_" Then
                CriteriaName = CriteriaName & C.Chars(I)
            ElseIf InStr(S, CriteriaName) > 0 And Len(CriteriaName) > 0 Then
                If CriteriaName.ToLower() <> "or" And CriteriaName.ToLower <> "and" Then
                    ' InStr is 1-based, so the name starts at index InStr - 1, and this tests the
                    ' character just after its four-character " = 0" suffix, which is ")" when the
                    ' term is last in its group.
                    If S.Chars(InStr(S, CriteriaName) + Len(CriteriaName) + 3) = ")" Then
                        If S.Substring(InStr(S, CriteriaName) - 5, 4) = "and " Then
                            ' The last term preceded by "and " loses the space before "and" as
                            ' well: five characters before the name plus four after it gives Len +
                            ' 9.
                            S = S.Remove(InStr(S, CriteriaName) - 6, Len(CriteriaName) + 9)
                        Else
                            S = S.Remove(InStr(S, CriteriaName) - 1, Len(CriteriaName) + 4)
                        End If
                    Else
                        ' A term that is not last is removed together with its trailing " and ",
                        ' which is nine characters beyond the name.
                        S = S.Remove(InStr(S, CriteriaName) - 1, Len(CriteriaName) + 9)
                    End If
                End If

                CriteriaName = ""
            End If
        Next
        RemoveCriteria = S
    End Function

    Private Function SaveScreen() As Boolean
        Dim S, CriteriaName As String
        Dim CriteriaStart, CriteriaCurrent As Integer
        Dim RS As New CADORecordset
        Dim SQL As String

        Cursor.Current = Cursors.WaitCursor

        S = TabExclusiveCriteria
        S = RemoveCriteria(S, Criteria)

        If Criteria = "" Then
            Criteria = " "
        End If

        SQL = "Insert into Tabs (TabId, Name, Description, TabOrder, ProFlag, ActiveFlag, "
        SQL = SQL & "ExpertFlag, Criteria, ExclusiveCriteria, DropDownFlag, MusclesFlag, "
        SQL = SQL & "PictureFlag, ProtocolFlag, MusclesGroupFlag, DefaultSearchType, "
        SQL = SQL & "DefaultNameType, DefaultSearchType2, DefaultNameType2, VisibleFlag) "
        SQL = SQL & "Values (" & TabId
        ' Description is "Custom 1" for TabId 1000 and "Custom 2" otherwise, and TabId doubles as
        ' TabOrder. Single quotes in text values are doubled so they stay inside the SQL literals.
        SQL = SQL & ", '" & Replace(Trim(TabName), "'", "''") & "', '" & IIf(TabId = 1000, "Custom 1", "Custom 2")
        ' ProFlag, ActiveFlag and ExpertFlag follow Security.Program being "P", "A" or "E". The
        ' TabType codes DD, M, B and MC set DropDownFlag, MusclesFlag, PictureFlag and
        ' MusclesGroupFlag.
        SQL = SQL & "', " & TabId & ", " & IIf(Security.Program = "P", "True", "False")
        SQL = SQL & ", " & IIf(Security.Program = "A", "True", "False") & ", "
        SQL = SQL & IIf(Security.Program = "E", "True", "False") & ", '" & Replace(Criteria, "'", "''")
        SQL = SQL & "', '" & Replace(S, "'", "''") & "', " & IIf(TabType = "DD", "True", "False")
        SQL = SQL & ", " & IIf(TabType = "M", "True", "False") & ", "
        SQL = SQL & IIf(TabType = "B", "True", "False") & ", False, "
        SQL = SQL & IIf(TabType = "MC", "True", "False") & ", '"
        SQL = SQL & IIf(TabType = "DD", "P", "L") & "', 'A', '" & IIf(TabType = "DD", "P", "L") & "', 'A', True)"
        DC.Execute(SQL)

        S = TabCriteria
        ' Extracts each flag name. For "(Chest_Flag <> 0", InStr gives 8, so CriteriaStart is 10,
        ' the 0-based index of the final "g". Walking back to "(" yields "Chest_Flag" once the
        ' delimiter is dropped, and S resumes two characters later, past the "g" and the space.
        Do While InStr(S, "Flag") <> 0
            CriteriaStart = InStr(S, "Flag") + 2
            CriteriaCurrent = CriteriaStart
            CriteriaName = ""
            Do Until CriteriaName.StartsWith(" ") Or CriteriaName.StartsWith("(") Or CriteriaName.StartsWith("[")
                CriteriaName = S.Substring(CriteriaCurrent, 1) & CriteriaName
                CriteriaCurrent = CriteriaCurrent - 1
            Loop
            CriteriaName = CriteriaName.Substring(1)
            S = S.Substring(CriteriaStart + 2)

            SQL = "Select CriteriaId from SearchCriteria where Criteria = '" & Replace(CriteriaName, "'", "''") & "'"
            RS.Open(SQL, DB, False)
            SQL = "Insert Into TabCriteria (TabId, CriteriaId) Values (" & TabId
            SQL = SQL & ", " & RS.Fields("CriteriaId").Value & ")"
            RS.Close()
            DC.Execute(SQL)
        Loop

        'Add exercise criteria
        SQL = "Delete From TabExerciseCriteria where TabId = " & TabId
        DC.Execute(SQL)

        If Not LBCustom Is Nothing Then
            For CriteriaStart = 0 To LBCustom.CheckedItems.Count - 1
                SQL = "Select ExerciseCriteriaId from ExerciseCriteria where Description = '"
                SQL = SQL & Replace(CStr(LBCustom.CheckedItems.Item(CriteriaStart)), "'", "''") & "'"
                RS.Open(SQL, DB, False)

                SQL = "Insert into TabExerciseCriteria (TabId, ExerciseCriteriaId) Values ("
                SQL = SQL & TabId & ", " & RS.Fields("ExerciseCriteriaId").Value & ")"
                DC.Execute(SQL)
                RS.Close()
            Next
        End If

        Cursor.Current = Cursors.Default
        Return True
    End Function
End Class
