''' <summary>
''' Keeps one client's exercise sheet as up to four CExercisePrograms groups. Each group is held
''' both in a field (PU, PM, PC, PT for programs "U", "M", "C" or "D", and topics) and in the
''' inherited List. The add, insert and change methods create a group on first use and place it in
''' List so the present groups run U, M, C, T, and both the loops over List and the position lookups
''' rely on that order. A position passed in is a single index across the groups: some methods count
''' every item, others count only exercises. SaveHistory and GetHistory move the whole sheet to and
''' from the History and History_Detail tables, and other methods fill a list box or grid, build
''' clipboard text, export topics to PDF and apply demo printing limits.
''' </summary>
Public Class CExercises
    Inherits CollectionBase
    Implements ICloneable
    ''' <summary>
    ''' Group for program "U". It is created by AddExercise, InsertExercise or ChangeExercise and
    ''' inserted at List index 0, and RemoveExercise sets it back to Nothing once it is emptied.
    ''' </summary>
    Public PU As CExercisePrograms = Nothing
    ''' <summary>
    ''' Group for program "M". It is inserted into List right after PU, or at index 0 when PU is
    ''' absent.
    ''' </summary>
    Public PM As CExercisePrograms = Nothing
    ''' <summary>
    ''' Group shared by programs "C" and "D". It is appended to List, or placed just before PT when
    ''' PT already exists, so topics stay last.
    ''' </summary>
    Public PC As CExercisePrograms = Nothing
    ''' <summary>
    ''' Topic group. AddTopic and InsertTopic create it with CommonName False and append it at the
    ''' end of List.
    ''' </summary>
    Public PT As CExercisePrograms = Nothing
    Public Last_Name As String
    Public Practitioner_Name As String
    ''' <summary>
    ''' New Guid is Guid.Empty, and SaveHistory writes null for that value instead of the Guid text.
    ''' ClearData leaves this field unchanged.
    ''' </summary>
    Public ClientGuid As Guid = New Guid
    ''' <summary>
    ''' SaveHistory computes a fresh key from the History table and does not read this field, and
    ''' GetHistory does not set it. ClearData resets it to 0.
    ''' </summary>
    Public History_Key As Long
    ''' <summary>
    ''' Written as a number into the History row and read back by GetHistory. ClearData leaves it
    ''' unchanged.
    ''' </summary>
    Public Language As Short
    Public Comment As String
    Public ChartComment As String
    ''' <summary>
    ''' ClearData sets this to the current time. SaveHistory stores only its date part, and
    ''' GetHistory falls back to the row's Date column when GridStart is null.
    ''' </summary>
    Public GridStart As Date
    Public GridDays As Short
    Public Office_Code As String
    ''' <summary>
    ''' Starts as a single space. SaveHistory also writes a single space whenever Email is empty, so
    ''' a blank address is stored as " ".
    ''' </summary>
    Public Email As String = " "
    Public ClientId As Short = 0
    Public StringHolder As String = ""

    ''' <summary>
    ''' Item count for one group, or 0 when that group does not exist. "U" and "C" count every item,
    ''' while "M" subtracts its topics so only exercises are counted. Any other key, not just "T",
    ''' returns PT's topic count. Example: PM with 5 items, of which 2 are topics, gives 3.
    ''' </summary>
    Default Public ReadOnly Property CountType(ByVal ExType As String) As Long
        Get
            If ExType = "U" Then
                If Not PU Is Nothing Then Return PU.Count
            ElseIf ExType = "M" Then
                If Not PM Is Nothing Then Return PM.Count - PM.TopicCount
            ElseIf ExType = "C" Then
                If Not PC Is Nothing Then Return PC.Count
            Else
                If Not PT Is Nothing Then Return PT.TopicCount
            End If
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Returns False at the first exercise in PU, PM or PC whose HasColorPics is False, and True
    ''' otherwise, including when every group is missing or empty. Topics and the PT group are not
    ''' examined.
    ''' </summary>
    Public Function AllColor() As Boolean
        Dim TotTime As Long = 0
        Dim I As Short

        If Not PU Is Nothing Then
            For I = 0 To PU.Count - 1
                If PU.IsExercise(I) AndAlso PU.GetExercise(I).HasColorPics = False Then
                    Return False
                End If
            Next I
        End If
        If Not PM Is Nothing Then
            For I = 0 To PM.Count - 1
                If PM.IsExercise(I) AndAlso PM.GetExercise(I).HasColorPics = False Then
                    Return False
                End If
            Next I
        End If
        If Not PC Is Nothing Then
            For I = 0 To PC.Count - 1
                If PC.IsExercise(I) AndAlso PC.GetExercise(I).HasColorPics = False Then
                    Return False
                End If
            Next I
        End If
        Return True
    End Function

    ''' <summary>
    ''' Sums CalcTime over every exercise in PU, PM and PC. Topics and anything in PT add nothing,
    ''' and the result is 0 when none of those groups exists.
    ''' </summary>
    Public Function CalcTime() As Long
        Dim TotTime As Long = 0
        Dim I As Integer

        If Not PU Is Nothing Then
            For I = 0 To PU.Count - 1
                If PU.IsExercise(I) Then TotTime = TotTime + PU.GetExercise(I).CalcTime
            Next I
        End If
        If Not PM Is Nothing Then
            For I = 0 To PM.Count - 1
                If PM.IsExercise(I) Then TotTime = TotTime + PM.GetExercise(I).CalcTime
            Next I
        End If
        If Not PC Is Nothing Then
            For I = 0 To PC.Count - 1
                If PC.IsExercise(I) Then TotTime = TotTime + PC.GetExercise(I).CalcTime
            Next I
        End If
        Return TotTime
    End Function

    ''' <summary>
    ''' ClientGuid and StringHolder are not copied, so the clone keeps their defaults. The group
    ''' fields and List both hold the copy that each group's Clone returns.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim EN As New CExercises

        EN.Last_Name = Last_Name
        EN.Practitioner_Name = Practitioner_Name
        EN.History_Key = History_Key
        EN.Language = Language
        EN.Comment = Comment
        EN.ChartComment = ChartComment
        EN.GridStart = GridStart
        EN.GridDays = GridDays
        EN.Office_Code = Office_Code
        EN.Email = Email
        EN.ClientId = ClientId
        ' Groups are cloned and added in U, M, C, T order, matching the placement the add methods
        ' use, so List indexes and the position lookups line up in the copy.
        If Not PU Is Nothing Then
            EN.PU = CType(PU.Clone, CExercisePrograms)
            EN.List.Add(EN.PU)
        End If
        If Not PM Is Nothing Then
            EN.PM = CType(PM.Clone, CExercisePrograms)
            EN.List.Add(EN.PM)
        End If
        If Not PC Is Nothing Then
            EN.PC = CType(PC.Clone, CExercisePrograms)
            EN.List.Add(EN.PC)
        End If
        If Not PT Is Nothing Then
            EN.PT = CType(PT.Clone, CExercisePrograms)
            EN.List.Add(EN.PT)
        End If
        Return EN
    End Function

    ''' <summary>
    ''' Resets the sheet to empty: text fields become "", counters 0, GridStart the current time,
    ''' and all four group fields Nothing. Language and ClientGuid keep their values.
    ''' </summary>
    Public Sub ClearData()
        Last_Name = ""
        Practitioner_Name = ""
        History_Key = 0
        Comment = ""
        ChartComment = ""
        Email = ""
        Office_Code = ""
        ClientId = 0
        GridStart = Now
        GridDays = 0
        StringHolder = ""
        ' The group fields and List are emptied together, because methods that loop over List and
        ' methods that read the fields must see the same groups.
        PU = Nothing
        PM = Nothing
        PC = Nothing
        PT = Nothing
        [Clear]()
    End Sub

    ''' <summary>
    ''' Appends an exercise to the group for Program, creating the group first if needed. "D" shares
    ''' the PC group, but "D" is still passed on to PC.Add. CommonName is used only when a group is
    ''' created. Any other Program value creates nothing and returns Nothing.
    ''' </summary>
    Public Function AddExercise(ByVal ExNum As Short, ByVal ExCode As String, ByVal CommonName As Boolean, ByVal Program As String, Optional ByVal ProtNum As Short = -1) As CExercise
        Dim EX As CExercise = Nothing

        If Program = "U" Then
            ' A new PU goes to List index 0 so it precedes every other group.
            If PU Is Nothing Then
                PU = New CExercisePrograms("U", CommonName)
                List.Insert(0, PU)
            End If
            EX = PU.Add(ExNum, ExCode, Program, ProtNum)
        ElseIf Program = "M" Then
            If PM Is Nothing Then
                PM = New CExercisePrograms("M", CommonName)
                ' Index 1 is right after PU, because PU sits at 0.
                If PU Is Nothing Then
                    List.Insert(0, PM)
                Else
                    List.Insert(1, PM)
                End If
            End If
            EX = PM.Add(ExNum, ExCode, Program, ProtNum)
        ElseIf Program = "C" Or Program = "D" Then
            If PC Is Nothing Then
                PC = New CExercisePrograms("C", CommonName)
                ' PC goes at the end unless PT exists; in that case List.Count - 1 puts it just
                ' before PT. Example: List holds PU, PM, PT (Count 3), so PC is inserted at 2.
                If PT Is Nothing Then
                    List.Insert(List.Count, PC)
                Else
                    List.Insert(List.Count - 1, PC)
                End If
            End If
            EX = PC.Add(ExNum, ExCode, Program, ProtNum)
        End If
        Return EX
    End Function

    ''' <summary>
    ''' Removes the item at Loc. Loc counts every item, exercise or topic, through PU, then PM, then
    ''' PC; PT items are not reached. Example: PU has 2 items and PM 3, so Loc 3 removes PM item 1.
    ''' Groups stay in place even when emptied, unlike RemoveExercise, which drops an emptied
    ''' group's field.
    ''' </summary>
    Public Sub Remove(ByVal Loc As Short)
        Dim I As Short
        Dim X As Short = 0

        If Not PU Is Nothing Then
            For I = 0 To PU.Count - 1
                If Loc = X Then PU.RemoveAt(I)
                X += 1
            Next I
        End If
        If Not PM Is Nothing Then
            For I = 0 To PM.Count - 1
                If Loc = X Then PM.RemoveAt(I)
                X += 1
            Next I
        End If
        If Not PC Is Nothing Then
            For I = 0 To PC.Count - 1
                If Loc = X Then PC.RemoveAt(I)
                X += 1
            Next I
        End If
    End Sub
    ''' <summary>
    ''' Puts an existing exercise into the group named by its Program, at a position given across
    ''' groups, by subtracting the sizes of the groups in front. Example: PU holds 2 items and PM 3,
    ''' so an exercise with Program "C" at Loc 6 goes to PC index 1. The target group must already
    ''' exist, because this overload never creates one. Every Program other than "U" and "M" goes to
    ''' PC.
    ''' </summary>
    Public Sub InsertExercise(ByRef Ex As CExercise, ByVal Loc As Short)
        If Ex.Program = "U" Then
            PU.Insert(Ex, Loc)
        ElseIf Ex.Program = "M" Then
            ' Loc 0 is passed through unchanged even when PU exists, so the exercise lands at PM's
            ' start instead of at a negative index.
            If Not PU Is Nothing AndAlso Loc > 0 Then
                PM.Insert(Ex, Loc - PU.Count)
            Else
                PM.Insert(Ex, Loc)
            End If
        Else
            Dim I As Short = 0

            ' These counts include topics as well as exercises in PU and PM.
            If Not PU Is Nothing Then I = PU.Count
            If Not PM Is Nothing Then I += PM.Count
            PC.Insert(Ex, Loc - I)
        End If
    End Sub
    ''' <summary>
    ''' Builds and inserts a new exercise, creating and placing the target group the same way
    ''' AddExercise does. Unlike the other overload, Loc goes to the group's Insert unchanged, with
    ''' no subtraction of the earlier groups' sizes. Any Program other than "U" and "M", including
    ''' "T", ends up in PC.
    ''' </summary>
    Public Function InsertExercise(ByVal ExNum As Short, ByVal ExCode As String, ByVal Loc As Short, ByVal CommonName As Boolean, ByVal Program As String, Optional ByVal ProtNum As Short = -1) As CExercise
        If Program = "U" Then
            If PU Is Nothing Then
                PU = New CExercisePrograms("U", CommonName)
                List.Insert(0, PU)
            End If
            Return PU.Insert(ExNum, ExCode, Program, ProtNum, Loc)
        ElseIf Program = "M" Then
            If PM Is Nothing Then
                PM = New CExercisePrograms("M", CommonName)
                If PU Is Nothing Then
                    List.Insert(0, PM)
                Else
                    List.Insert(1, PM)
                End If
            End If
            Return PM.Insert(ExNum, ExCode, Program, ProtNum, Loc)
        Else
            If PC Is Nothing Then
                PC = New CExercisePrograms("C", CommonName)
                If PT Is Nothing Then
                    List.Insert(List.Count, PC)
                Else
                    List.Insert(List.Count - 1, PC)
                End If
            End If
            Return PC.Insert(ExNum, ExCode, Program, ProtNum, Loc)
        End If
    End Function

    ''' <summary>
    ''' Adds topic TNum to PT. If PT does not exist yet, it is created and appended at the end of
    ''' List first.
    ''' </summary>
    Public Function AddTopic(ByVal TNum As Short) As CTopic
        If PT Is Nothing Then
            PT = New CExercisePrograms("T", False)
            List.Insert(List.Count, PT)
        End If
        Return PT.AddTopic(TNum)
    End Function
    ''' <summary>
    ''' Loc arrives as a position across the whole sheet. Subtracting ExerciseCount, which counts
    ''' exercises in all groups, turns it into a PT index, and a result below 0 is clamped to 0.
    ''' Example: 4 exercises and Loc 6 give PT index 2, while Loc 2 gives -2 and becomes 0.
    ''' </summary>
    Public Function InsertTopic(ByVal TNum As Short, ByVal Loc As Short) As CTopic
        If PT Is Nothing Then
            PT = New CExercisePrograms("T", False)
            List.Insert(List.Count, PT)
        End If
        Loc = Loc - Me.ExerciseCount()
        If Loc < 0 Then Loc = 0
        Return PT.InsertTopic(TNum, Loc)
    End Function
    ''' <summary>
    ''' Calls GetFromDB on each group in List order through a late-bound Object, so every element of
    ''' List must expose GetFromDB(Boolean). Overwrite is passed through unchanged.
    ''' </summary>
    Public Sub GetFromDB(ByVal Overwrite As Boolean)
        Dim X As Object
        For Each X In List
            X.GetFromDB(Overwrite)
        Next
    End Sub
    ''' <summary>
    ''' Found is set when any group removes duplicates, and the message and refresh happen only in
    ''' that case.
    ''' </summary>
    Public Sub RemoveDupExercises(ByVal Prompt As Boolean, ByVal LB As ListBox)
        Dim Found As Boolean = False

        ' Each present group is checked even after an earlier one found duplicates, because
        ' AndAlso only guards the Nothing test. PT is not checked.
        If Not PU Is Nothing Then Found = PU.RemoveDupExercises(Prompt)
        If Not PM Is Nothing AndAlso PM.RemoveDupExercises(Prompt) Then Found = True
        If Not PC Is Nothing AndAlso PC.RemoveDupExercises(Prompt) Then Found = True
        If Found Then
            MsgBox("Duplicate exercises/topics removed from list.", , Security.Title)
            ' The list box is rebuilt only if one was passed; the message still appears when LB is
            ' Nothing.
            If Not LB Is Nothing Then RepopulateLB(LB)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the list box text from every group in order. An exercise whose Exercise_Description
    ''' is empty is loaded from the database before its name is read. The previous selection index
    ''' is kept when it still fits.
    ''' </summary>
    Public Sub RepopulateLB(ByVal LB As ListBox)
        Dim I As Integer
        Dim X As Integer = LB.SelectedIndex

        LB.Items.Clear()
        If Not PU Is Nothing Then
            For I = 0 To PU.Count - 1
                If PU.IsExercise(I) Then
                    If PU.GetExercise(I).Exercise_Description = "" Then PU.GetExercise(I).GetFromDB(False)
                    LB.Items.Add(PU.GetExercise(I).ExerciseName)
                Else
                    LB.Items.Add(PU.GetTopic(I).Description)
                End If
                LB.Items(I) = "Warm Up - " & LB.Items(I)
            Next I
        End If
        If Not PM Is Nothing Then
            For I = 0 To PM.Count - 1
                If PM.IsExercise(I) Then
                    If PM.GetExercise(I).Exercise_Description = "" Then PM.GetExercise(I).GetFromDB(False)
                    LB.Items.Add(PM.GetExercise(I).ExerciseName)
                Else
                    LB.Items.Add(PM.GetTopic(I).Description)
                End If
            Next I
        End If
        If Not PC Is Nothing Then
            For I = 0 To PC.Count - 1
                If PC.IsExercise(I) Then
                    If PC.GetExercise(I).Exercise_Description = "" Then PC.GetExercise(I).GetFromDB(False)
                    LB.Items.Add(PC.GetExercise(I).ExerciseName)
                Else
                    LB.Items.Add(PC.GetTopic(I).Description)
                End If
                ' PC rows are the newest in the box at this point, so the last row is the one just
                ' added and gets the "Cool Down - " prefix. PM and PT rows keep their plain text.
                LB.Items(LB.Items.Count - 1) = "Cool Down - " & LB.Items(LB.Items.Count - 1)
            Next I
        End If
        If Not PT Is Nothing Then
            For I = 0 To PT.Count - 1
                If PT.IsExercise(I) Then
                    If PT.GetExercise(I).Exercise_Description = "" Then PT.GetExercise(I).GetFromDB(False)
                    LB.Items.Add(PT.GetExercise(I).ExerciseName)
                Else
                    LB.Items.Add(PT.GetTopic(I).Description)
                End If
            Next I
        End If
        ' When the rebuilt box has fewer rows than the old selection index, the selection is
        ' cleared with -1 instead of pointing past the end. Example: with index 5 selected and 4
        ' rows rebuilt, nothing is selected.
        If X >= LB.Items.Count Then X = -1
        LB.SelectedIndex = X
    End Sub

    ''' <summary>
    ''' Asks for a weight for each exercise that has Qualifier set and no pyramids, walking the
    ''' groups in List order. It returns False as soon as an answer starts with "C", leaving weights
    ''' already set on earlier exercises in place, and True once every exercise has been handled.
    ''' Answers beginning with "A" are remembered by Weight_Code, so later exercises with the same
    ''' code take the stored weight and units without showing the dialog.
    ''' </summary>
    Public Function GetUseInfo() As Boolean
        Dim EP As CExercisePrograms
        Dim I As Short
        Dim J As Short
        Dim EX As CExercise
        Dim X As String
        Dim Dup As Integer = 0
        Dim RCount As Integer = 0
        ' Cache of remembered answers: column 0 holds Weight_Code as text, column 1 the weight and
        ' column 2 the units. Dup is the number of filled rows.
        Dim DupW(60, 3) As String
        Dim FoundW As Boolean

        For I = 0 To List.Count - 1
            EP = CType(List(I), Zentemex.CExercisePrograms)
            For J = 0 To EP.Count - 1
                If EP.IsExercise(J) Then
                    EX = EP.GetExercise(J)
                    If EX.Qualifier And Not EX.HasPyramids Then
                        RCount = 0
                        FoundW = False
                        ' A linear scan over the Dup cached rows. A match copies the stored weight
                        ' and units, and an empty stored weight becomes a single space.
                        Do While RCount < Dup
                            If EX.Weight_Code = DupW(RCount, 0) Then
                                EX.Weight = DupW(RCount, 1)
                                EX.Weight_Units = DupW(RCount, 2)
                                If EX.Weight = "" Then EX.Weight = " "
                                FoundW = True
                            End If
                            RCount += 1
                        Loop
                        If Not FoundW Then
                            Dim FM As New FmMsg
                            FM.MsgDescription = EX.Exercise_Description
                            FM.MsgCode = CStr(EX.Weight_Code)
                            FM.Weight = EX.Weight
                            FM.ShowDialog()

                            X = FM.msgAnswer
                            If Left(X, 1) = "C" Then Return False
                            ' Only "A" answers are cached, and only while fewer than 60 rows are
                            ' filled; after that, answers are still applied, but later exercises
                            ' with those codes prompt again. Example: the answer "A25" stores
                            ' "25", with FM.Weight_Units, under this Weight_Code.
                            If Left(X, 1) = "A" And Dup < 60 Then
                                Dup += 1
                                DupW(Dup - 1, 0) = CStr(EX.Weight_Code)
                                DupW(Dup - 1, 1) = Right(X, Len(X) - 1)
                                DupW(Dup - 1, 2) = FM.Weight_Units
                            End If
                            ' Every answer that does not start with "C" sets the weight to the
                            ' text after its first character, whether or not it was cached.
                            EX.Weight = Right(X, Len(X) - 1)
                            EX.Weight_Units = FM.Weight_Units
                        End If
                    End If
                End If
            Next J
        Next I
        Return True
    End Function

    ''' <summary>
    ''' Asks each present group to reorder its own items; items do not move between groups here.
    ''' </summary>
    Public Sub Reorder()
        If Not PU Is Nothing Then PU.Reorder()
        If Not PM Is Nothing Then PM.Reorder()
        If Not PC Is Nothing Then PC.Reorder()
        If Not PT Is Nothing Then PT.Reorder()
    End Sub

    ''' <summary>
    ''' Writes one History row and the detail rows of every group in one transaction. Returns one
    ''' more than the key used, or 0 if the history could not be saved.
    ''' </summary>
    Public Function SaveHistory(ByVal PrintBlank As Boolean) As Long
        Dim RS As New CADORecordset
        Dim SQL As String
        Dim I As Long
        Dim X As Short
        Dim Ctr As Long = 0

        ' The new key is one above the largest History_Key, or 1 when the table has no rows and
        ' MAX returns null. Example: a largest key of 41 gives 42. This lookup runs before the
        ' transaction starts.
        SQL = "Select max(History_Key) from History"
        RS.Open(SQL, DB)
        If IsDBNull(RS.Fields(0).Value) Then
            I = 1
        Else
            I = RS.Fields(0).Value + 1
        End If
        RS.Close()
        ' DTrans is shared with each group's SaveHistory and with the video inserts below, so the
        ' header, detail and video rows commit or roll back as one.
        DTrans = DB.BeginTransaction
        Try
            SQL = "Insert Into History (Last_Name, Practitioner_Name, History_Key, [Date], [Language], [Comment], "
            SQL &= "ChartComment, GridStart, GridDays, Office_Code, [Email], ClientId, ClientGuid, Inactive) Values ('"
            SQL &= DBQuote(Last_Name) & "', '" & DBQuote(Practitioner_Name) & "', " & CStr(I) & ", #"
            ' Dates are formatted MM/dd/yyyy under en-US and wrapped in #, so the literal does not
            ' depend on the machine's regional settings. Only the date part of Now and GridStart
            ' is stored.
            SQL &= Now.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#, "
            ' Text values pass through DBQuote before being placed between quotes. An empty
            ' ChartComment or Email is written as a single space instead.
            SQL &= Language.ToString & ", '" & DBQuote(Comment) & "', '" & IIf(ChartComment = "", " ", DBQuote(ChartComment)) & "', #"
            SQL &= GridStart.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#, " & GridDays.ToString & ", '" & DBQuote(Office_Code) & "', '"
            SQL &= IIf(Len(Email) = 0, " ", DBQuote(Email)) & "', " & ClientId.ToString & ", "
            ' Guid.Empty, the default for a new sheet, is saved as null rather than as Guid text.
            If ClientGuid.Equals(Guid.Empty) Then
                SQL &= "null, "
            Else
                SQL &= "'" & ClientGuid.ToString & "', "
            End If
            ' Each new history row is stored with Inactive False.
            SQL &= "False) "
            DC.ExecuteOrThrow(SQL, DTrans)
        Catch ex As Exception
            WriteEvent("CExercises.SaveHistory: " & ex.Message)
            MsgBox("Error in Save History - " & ex.Message, , Security.Title)
            DTrans.Rollback()
            Return 0
        End Try

        ' Ctr is handed to each group, and the value each group returns is added to it; PU's
        ' return replaces the initial 0. The groups are saved in U, M, C, T order, all with key I.
        Ctr = 0
        If Not PU Is Nothing Then Ctr = PU.SaveHistory(I, PrintBlank, Ctr, DTrans)
        If Not PM Is Nothing Then Ctr += PM.SaveHistory(I, PrintBlank, Ctr, DTrans)
        If Not PC Is Nothing Then Ctr += PC.SaveHistory(I, PrintBlank, Ctr, DTrans)
        If Not PT Is Nothing Then Ctr += PT.SaveHistory(I, PrintBlank, Ctr, DTrans)
        ' When GlobalVideo is on and PM exists, the user may add each PM exercise to ExerciseVideo
        ' with today's date, inside the same transaction. Topics in PM are skipped, and PU and PC
        ' exercises are not offered.
        If GlobalVideo And Not PM Is Nothing Then
            System.Threading.Thread.Sleep(1000)
            If MsgBox("Do you want to save the exercises to the video list?", MsgBoxStyle.YesNo, Security.Title) = MsgBoxResult.Yes Then
                For X = 0 To PM.Count - 1
                    If PM.IsExercise(X) Then
                        SQL = "Insert into ExerciseVideo (Exercise_Counter, CreateDate) Values (" & PM.GetExercise(X).Exercise_Counter.ToString & ", #"
                        SQL &= Now.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#)"
                        DC.Execute(SQL, DTrans)
                    End If
                Next X
            End If
        End If
        ' A commit failure logs and shows the error, then tries a rollback whose own failure is
        ' ignored, and returns 0.
        Try
            DTrans.Commit()
        Catch ex As Exception
            WriteEvent("CExercises.SaveHistory: " & ex.Message)
            MsgBox("Error in Save History - " & ex.Message, , Security.Title)
            Try
                DTrans.Rollback()
            Catch
            End Try
            Return 0
        End Try

        Return I + 1
    End Function

    ''' <summary>
    ''' Loads the header fields and detail rows for one History_Key into this sheet. Nothing is
    ''' cleared first, so rows are added to any groups already present. History_Key, ClientId and
    ''' ClientGuid are not read back.
    ''' </summary>
    Public Sub GetHistory(ByVal Key As Integer)
        Dim RS As New CADORecordset
        Dim SQL As String
        Dim EX As CExercise
        Dim T As CTopic

        SQL = "Select Last_Name, Practitioner_Name, [Language], Comment, ChartComment, "
        SQL &= "GridStart, GridDays, Office_Code, Email, [Date] from History where History_Key = " & Key
        RS.Open(SQL, DB)
        Last_Name = RS.Fields("Last_Name").Value
        Practitioner_Name = RS.Fields("Practitioner_Name").Value
        Language = RS.Fields("Language").Value
        ' A null Comment becomes "", and a null GridStart falls back to the row's Date column.
        Comment = IIf(IsDBNull(RS.Fields("Comment").Value), "", RS.Fields("Comment").Value)
        ChartComment = RS.Fields("ChartComment").Value
        GridStart = IIf(IsDBNull(RS.Fields("GridStart").Value), RS.Fields("Date").Value, RS.Fields("GridStart").Value)
        GridDays = RS.Fields("GridDays").Value
        Office_Code = RS.Fields("Office_Code").Value
        Email = IIf(IsEmpty(RS.Fields("Email").Value), "", RS.Fields("Email").Value)
        RS.Close()
        ' Details are read sorted by ProgramOrder and then Program descending, so items are added
        ' to their groups in that sequence.
        SQL = "Select Exercise_Counter, Exercise_Code, Standard_Flag, Program from History_Detail where History_Key = "
        SQL &= Key & " order by ProgramOrder, Program DESC "
        RS.Open(SQL, DB)
        Do While Not RS.EOF
            ' Rows with Standard_Flag True are topics keyed by Exercise_Counter and go to PT
            ' through AddTopic. Other rows go through AddExercise with the row's Program, which
            ' creates and places the group on first use, and then load their per-history values
            ' for this key.
            If RS.Fields("Standard_Flag").value = True Then
                T = AddTopic(RS.Fields("Exercise_Counter").value)
                T.GetFromDB(True)
            Else
                EX = AddExercise(RS.Fields("Exercise_Counter").Value, RS.Fields("Exercise_Code").Value, False, RS.Fields("Program").value)
                EX.GetDBHistory(Key, RS.Fields("Program").value)
            End If
            RS.MoveNext()
        Loop
        RS.Close()
    End Sub

    ''' <summary>
    ''' Prints each topic in PT into the given text control, in PT order. Non-topic items in PT are
    ''' skipped, and nothing happens when PT is absent.
    ''' </summary>
    Public Sub PrintTopics(ByRef Tx As TXTextControl.TextControl)
        Dim I As Short
        Dim T As CTopic

        If PT Is Nothing Then Exit Sub
        For I = 0 To PT.Count - 1
            If PT.IsTopic(I) Then
                T = PT.GetTopic(I)
                T.Print(False, Tx, "")
            End If
        Next I
    End Sub

    ''' <summary>
    ''' Builds one PDF of every topic in PT, each starting on a new page. Any exception ends the
    ''' export with a message, and FileName may then not be written.
    ''' </summary>
    Public Sub ExportTopics(ByVal FileName As String, ByVal ShowDialog As Boolean, ByRef TX As TXTextControl.TextControl, ByRef TX2 As TXTextControl.TextControl)
        Dim I As Short
        Dim T As CTopic = Nothing

        If PT Is Nothing Then Exit Sub
        ' Load settings shared by every topic: images resolve from PicPath, and each page margin
        ' is set to 100.
        Dim LS As New TXTextControl.LoadSettings
        Try
            LS.ImageSearchPath = PicPath
            LS.PageMargins.Right = 100.0
            LS.PageMargins.Left = 100.0
            LS.PageMargins.Top = 100.0
            LS.PageMargins.Bottom = 100.0
            ' Showing then hiding the control and calling CreateControl make sure it is created
            ' before Load while it stays hidden. TX collects the output, and TX2 renders each
            ' later topic.
            TX.Visible = True
            TX.Visible = False
            TX.Top = 1
            TX.Left = 1
            TX.CreateControl()
            ' TXImageCreated rewrites image paths to PicPath as documents load. The Finally block
            ' removes both handlers, so repeated exports do not attach them twice.
            AddHandler TX.ImageCreated, AddressOf TXImageCreated
            TX2.Visible = True
            TX2.Visible = False
            TX2.Top = 1
            TX2.Left = 1
            TX2.CreateControl()
            AddHandler TX2.ImageCreated, AddressOf TXImageCreated
            Dim X As String
            For I = 0 To PT.Count - 1
                If PT.IsTopic(I) Then
                    T = PT.GetTopic(I)
                    X = ""
                    ' With a Language_Code above 0, the name is rebuilt from the first two
                    ' characters, the code and the last four characters, and it is used only if
                    ' that .tx file exists in PicPath. Example: "ab0123" with code 2 becomes
                    ' "ab20123". A code of 0 or less uses FileName as it is.
                    If T.Language_Code > 0 Then
                        If System.IO.File.Exists(PicPath & T.FileName.Substring(0, 2) & CStr(T.Language_Code) & Right(T.FileName, 4) & ".tx") Then
                            X = T.FileName.Substring(0, 2) & CStr(T.Language_Code) & Right(T.FileName, 4)
                        End If
                    Else
                        X = T.FileName
                    End If
                    ' The item at PT index 0 is loaded directly into TX. Every later topic is
                    ' loaded into TX2, saved to temp.pdf in PicPath, and appended to TX after a
                    ' form-feed character written at the selection set here, which gives the page
                    ' break. temp.pdf is overwritten for each topic.
                    If I = 0 Then
                        TX.Load(PicPath & X & ".tx", TXTextControl.StreamType.RichTextFormat, LS)
                    Else
                        TX2.Load(PicPath & X & ".tx", TXTextControl.StreamType.RichTextFormat, LS)
                        TX2.Save(PicPath & "temp.pdf", TXTextControl.StreamType.AdobePDF)
                        TX.Selection.Start = -1
                        TX.Selection.Length = 0
                        TX.Selection.Text = ChrW(12)
                        TX.Append(PicPath & "temp.pdf", TXTextControl.StreamType.AdobePDF, CType(8, TXTextControl.AppendSettings))
                    End If
                End If
            Next I
            TX.Save(FileName, TXTextControl.StreamType.AdobePDF)
        Catch ex As Exception
            WriteEvent("CExercises.ExportTopics: " & ex.Message)
            MsgBox("Error in Export Topics - " & ex.Message, , Security.Title)
        Finally
            RemoveHandler TX.ImageCreated, AddressOf TXImageCreated
            RemoveHandler TX2.ImageCreated, AddressOf TXImageCreated
        End Try
    End Sub

    ''' <summary>
    ''' Keeps only the part of the image's file name after the last backslash and prefixes PicPath.
    ''' Example: "C:\docs\img\a.png" becomes PicPath &amp; "a.png". A name with no backslash is kept
    ''' whole. An empty name makes Mid throw, and that exception, like any other here, is ignored,
    ''' leaving the name unchanged.
    ''' </summary>
    Private Sub TXImageCreated(ByVal sender As System.Object, ByVal e As TXTextControl.ImageEventArgs)
        Dim I As Short
        Dim Found As String = ""
        Dim Dir As String
        Dim X As String
        Try
            X = e.Image.FileName
            I = Len(X)
            Do
                Dir = Mid(X, I, 1)
                If Dir <> "\" Then
                    Found = Dir & Found
                End If
                I -= 1
            Loop Until I = 0 Or Dir = "\"
            e.Image.FileName = PicPath & Found
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the Exercise table has a row with this counter and code that also
    ''' satisfies the extra condition text from ModuleSearchCriteria, and False when none does.
    ''' </summary>
    Public Function VerifyExercise(ByVal Num As Short, ByVal Code As String) As Boolean
        Dim RS As New CADORecordset
        Dim SQL As String

        SQL = "Select Exercise_Counter from Exercise where Exercise_Counter = " & Num
        SQL &= " and Exercise_Code = '" & DBQuote(Code) & "' " & ModuleSearchCriteria()
        RS.Open(SQL, DB)
        If RS.EOF Then
            VerifyExercise = False
        Else
            VerifyExercise = True
        End If
        RS.Close()
    End Function
    ''' <summary>
    ''' Builds plain text with CrLf line ends: client and issuer lines, optional comment lines, then
    ''' a blank line. After that, each item in List order contributes either its description and
    ''' GetPerform(False) output or its topic description, followed by a blank line.
    ''' </summary>
    Public Function GetClipboardInfo() As String
        Dim LoopCount As Short
        Dim Info As String
        Dim EP As CExercisePrograms
        Dim I As Short

        Info = "Client Name: " & Last_Name & ControlChars.CrLf
        Info &= "Issued By: " & Practitioner_Name & ControlChars.CrLf
        If Not IsEmpty(Trim(Comment)) Then
            Info &= "Comment: " & Comment & ControlChars.CrLf
        End If
        If Not IsEmpty(Trim(ChartComment)) Then
            Info &= "Chart Comment: " & ChartComment & ControlChars.CrLf
        End If
        Info &= ControlChars.CrLf
        For LoopCount = 0 To List.Count - 1
            EP = CType(List(LoopCount), Zentemex.CExercisePrograms)
            For I = 0 To EP.Count - 1
                If EP.IsExercise(I) Then
                    Info &= "Exercise: " & EP.GetExercise(I).Exercise_Description & ControlChars.CrLf
                    Info &= EP.GetExercise(I).GetPerform(False) & ControlChars.CrLf
                Else
                    Info &= "Topic: " & EP.GetTopic(I).Description & ControlChars.CrLf
                End If
                Info &= ControlChars.CrLf
            Next I
        Next LoopCount
        Return Info
    End Function

    ''' <summary>
    ''' Only PT is searched; a topic in any other group does not count.
    ''' </summary>
    Public Function HasTopic() As Boolean
        Dim I As Short

        If PT Is Nothing Then Return False
        For I = 0 To PT.Count - 1
            If PT.IsTopic(I) Then Return True
        Next I
        Return False
    End Function

    ''' <summary>
    ''' An existing PU or PC returns True without looking at its items. PM must hold at least one
    ''' exercise, and PT is not considered.
    ''' </summary>
    Public Function HasExercise() As Boolean
        Dim I As Short

        If Not PU Is Nothing Or Not PC Is Nothing Then Return True
        If PM Is Nothing Then Return False
        For I = 0 To PM.Count - 1
            If PM.IsExercise(I) Then
                Return True
            End If
        Next I
        Return False
    End Function

    ''' <summary>
    ''' Counts exercises, not topics, across every group in List, PT included. InsertTopic uses it
    ''' to turn a sheet position into a PT index.
    ''' </summary>
    Public Function ExerciseCount() As Long
        Dim X As Short = 0
        Dim I As Short
        Dim EP As CExercisePrograms
        Dim J As Short

        For I = 0 To List.Count - 1
            EP = CType(List(I), Zentemex.CExercisePrograms)
            For J = 0 To EP.Count - 1
                If EP.IsExercise(J) Then
                    X += 1
                End If
            Next J
        Next I
        Return X
    End Function
    ''' <summary>
    ''' Checks every item against the demo limits chosen by Security.Program and shows a message for
    ''' each failure. Topics must have a TextNumber from 172 to 180 inclusive. For exercises, "P"
    ''' needs Face_Flag and "A" needs both Cervical_Flag and Isometrics_Flag. Otherwise, a "Free
    ''' Exercises" tab limits exercises to one fixed list; without that tab, "T" and "B" each use
    ''' their own list, and any other program accepts every exercise.
    ''' </summary>
    Public Function IsValidDemoExercises() As Boolean
        Dim EP As CExercisePrograms
        Dim I As Short
        Dim J As Short
        Dim S As String
        Dim Status As Boolean = True
        Dim RS As New CADORecordset

        For I = 0 To List.Count - 1
            EP = CType(List(I), Zentemex.CExercisePrograms)
            For J = 0 To EP.Count - 1
                If EP.IsTopic(J) Then
                    If EP.GetTopic(J).TextNumber < 172 Or EP.GetTopic(J).TextNumber > 180 Then
                        Status = False
                        MsgBox("Education topics may not be printed while running the demo. Please call " & GetReg("Supplier", "Sample Supplier, Inc.") & " at " & GetReg("SupplierPhone", "1-800-555-0100") & " to order to program.", , Security.Title)
                    End If
                Else
                    If Security.Program = "P" Then
                        S = "Select Face_Flag from Exercise where Exercise_Counter = "
                        S &= CStr(EP.GetExercise(J).Exercise_Counter) & " and Exercise_Code = '" & DBQuote(EP.GetExercise(J).Exercise_Code) & "'"
                        RS.Open(S, DB)
                        ' The flag is read from the first column of the matching Exercise row.
                        If Not RS.Fields(0).Value Then
                            Status = False
                            MsgBox("Only Face exercises may be printed while running the demo. Please go to " & GetReg("SupplierWeb", "www.samplesupplier.example") & " or call " & GetReg("Supplier", "Sample Supplier, Inc.") & " at " & GetReg("SupplierPhone", "1-800-555-0100") & " to order to program.", , Security.Title)
                        End If
                        RS.Close()
                    ElseIf Security.Program = "A" Then
                        S = "Select Cervical_Flag, Isometrics_Flag from Exercise where Exercise_Counter = "
                        S &= CStr(EP.GetExercise(J).Exercise_Counter) & " and Exercise_Code = '" & DBQuote(EP.GetExercise(J).Exercise_Code) & "'"
                        RS.Open(S, DB)
                        If Not RS.Fields(0).Value Or Not RS.Fields(1).Value Then
                            Status = False
                            MsgBox("Only Cervical/Isometric exercises may be printed while running the demo. Please go to " & GetReg("SupplierWeb", "www.samplesupplier.example") & " or call " & GetReg("Supplier", "Sample Supplier, Inc.") & " at " & GetReg("SupplierPhone", "1-800-555-0100") & " to order to program.", , Security.Title)
                        End If
                        RS.Close()
                    Else
                        ' This tab test comes before the "T" and "B" checks, so when a "Free
                        ' Exercises" tab is present those programs use the free list instead of
                        ' their own.
                        If (Not Fbase.CTabs Is Nothing AndAlso Fbase.CTabs.IsTab("Free Exercises")) OrElse (Not Fbase.CTabs2 Is Nothing AndAlso Fbase.CTabs2.IsTab("Free Exercises")) Then
                            S = "Select Exercise_Counter from Exercise where Exercise_Counter = "
                            ' The query also requires Exercise_Code = 'E', so an exercise with any
                            ' other code fails even when its counter is in the list. An empty
                            ' result means the exercise is not allowed.
                            S &= CStr(EP.GetExercise(J).Exercise_Counter) & " and Exercise_Code = '" & DBQuote(EP.GetExercise(J).Exercise_Code) & "' and Exercise_Code = 'E' and Exercise_Counter "
                            S &= "in (192,465,303,265,2537,870,1276,890,2,1534,1675,639,1744,632,1740,1760,1749,2845,2743,2827,2771,2803,2764,2364,2362,2420,2418,2620,2599,2562,2615,2558,150,249,1248,289,1595,859,10,846,1911,671,1849,1030,1504,182,934,1371,1283,1287,1272,1275,251,1794,40)"
                            RS.Open(S, DB)
                            If RS.EOF Then
                                Status = False
                                MsgBox("Only exercises from the Free Exercises tab may be printed while running the demo. Please go to " & GetReg("SupplierWeb", "www.samplesupplier.example") & " or call " & GetReg("Supplier", "Sample Supplier, Inc.") & " at " & GetReg("SupplierPhone", "1-800-555-0100") & " to order to program.", , Security.Title)
                            End If
                            RS.Close()
                        Else
                            If Security.Program = "T" Then
                                S = "Select Exercise_Counter from Exercise where Exercise_Counter = "
                                S &= CStr(EP.GetExercise(J).Exercise_Counter) & " and Exercise_Code = '" & DBQuote(EP.GetExercise(J).Exercise_Code) & "' and Exercise_Code = 'E' and Exercise_Counter "
                                S &= "in (2921,118,10,2922,472,123,2165,1858,1091,899,491,489,2924,150,575,574,153,2941,441,2925,1595,326,87,846,2926,2927,1007,93,2928,2942,2929,121,1093,287,2930,2931,2932,2933,584,1249,2934,681,590,589,2935,1705,319,249,321,322,323,1540,2936,2937,43,703,2938,45,47,860,720,859,2939,861,2707,2708,2940,1984,154,492,493)"
                                RS.Open(S, DB)
                                If RS.EOF Then
                                    Status = False
                                    MsgBox("Only exercises from the Thera-Band® tab may be printed while running the demo. Please go to " & GetReg("SupplierWeb", "www.samplesupplier.example") & " or call " & GetReg("Supplier", "Sample Supplier, Inc.") & " at " & GetReg("SupplierPhone", "1-800-555-0100") & " to order to program.", , Security.Title)
                                End If
                                RS.Close()
                            ElseIf Security.Program = "B" Then
                                S = "Select Exercise_Counter from Exercise where Exercise_Counter = "
                                S &= CStr(EP.GetExercise(J).Exercise_Counter) & " and Exercise_Code = '" & DBQuote(EP.GetExercise(J).Exercise_Code) & "' and Exercise_Code = 'E' and Exercise_Counter "
                                S &= "in (2921,118,10,2922,472,123,2165,1858,1091,899,491,489,2924,150,575,574,153,2941,"
                                S &= "441,2925,1595,326,87,846,2926,2927,1007,93,2928,2942,2929,121,1093,287,2930,"
                                S &= "2931,2932,2933,584,1249,2934,681,590,589,2935,1705,319,249,321,322,323,1540,"
                                S &= "2936,2937,43,703,2938,45,47,860,720,859,2939,861,2707,2708,2940,1984,154,"
                                S &= "492,493,3010,3011,3012,3013,3014,3015,3016,938,524,1026,523,182,1029,1838,"
                                S &= "1918,586,1637,1022,1023,595,1850,1821,1499,2719,2730,1018,1017,521,1504,"
                                S &= "1505,1503,2727,2997,2998,2999,3000,3001,3002,3003,3004,3005,3006,3007,"
                                S &= "3008,3009,2956,2957,2958,2959,2960,2961,2962,2963,2964,2965,2966,2967,2968,"
                                S &= "2969,2970,2971,2972,2973,2974,2975,2976,2977,2978,2979,2980,2981,2982,2983,"
                                S &= "2984,2985,2986,2987,2988,2989,2990,2991,2992,2993,2994,2995,2996,3017)"
                                RS.Open(S, DB)
                                If RS.EOF Then
                                    Status = False
                                    MsgBox("Only exercises from the Thera-Band®, SDS Ball, or Balance tabs may be printed without purchasing further upgrades. Please go to " & GetReg("SupplierWeb", "www.samplesupplier.example") & " or call " & GetReg("Supplier", "Sample Supplier, Inc.") & " at " & GetReg("SupplierPhone", "1-800-555-0100") & " to order to program.", , Security.Title)
                                End If
                                RS.Close()
                            End If
                        End If
                    End If
                End If
                ' Exit For leaves only the inner loop. The outer loop goes on to the next group,
                ' which can show another message, while Status stays False.
                If Not Status Then Exit For
            Next J
        Next I
        Return Status
    End Function

    ''' <summary>
    ''' Rebuilds the list box when a cool-down or topic group exists: the tabs append a new row at
    ''' the end of the list, while Exercises holds it above those groups.
    ''' </summary>
    Public Sub CheckOrder(ByRef LB As ListBox)
        If Not PC Is Nothing Or Not PT Is Nothing Then RepopulateLB(LB)
    End Sub
    ''' <summary>
    ''' Returns True as soon as any exercise in any group, PT included, has Weight_Code 2; topics
    ''' are skipped.
    ''' </summary>
    Public Function HasElastic() As Boolean
        Dim EP As CExercisePrograms
        Dim I As Short
        Dim J As Short

        For I = 0 To List.Count - 1
            EP = CType(List(I), Zentemex.CExercisePrograms)
            For J = 0 To EP.Count - 1
                If EP.IsExercise(J) Then
                    If EP.GetExercise(J).Weight_Code = 2 Then Return True
                End If
            Next J
        Next I
        Return False
    End Function
    ''' <summary>
    ''' Fills the grid from the single group named by Program. An absent group or any other Program,
    ''' including "D", leaves the grid untouched.
    ''' </summary>
    Public Sub PopulateGR(ByRef GR As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal Program As String)
        If Program = "U" AndAlso Not PU Is Nothing Then
            PU.PopulateGR(GR)
        ElseIf Program = "M" AndAlso Not PM Is Nothing Then
            PM.PopulateGR(GR)
        ElseIf Program = "C" AndAlso Not PC Is Nothing Then
            PC.PopulateGR(GR)
        ElseIf Program = "T" AndAlso Not PT Is Nothing Then
            PT.PopulateGR(GR)
        End If
    End Sub
    ''' <summary>
    ''' ExNum counts every item, topics included, through PU, PM and PC, and the group's own index
    ''' is passed on. PT is not searched, and a position past PC returns Nothing. Example: a PU with
    ''' 2 items makes ExNum 2 the first PM item. GetProgram, MoveUp, MoveDown and IsLastExercise
    ''' count exercises only, so the same number can mean a different item there.
    ''' </summary>
    Public Function GetExercise(ByVal ExNum As Short) As CExercise
        Dim X As Short = 0
        Dim I As Short

        If Not PU Is Nothing Then
            For I = 0 To PU.Count - 1
                If ExNum = X Then
                    Return PU.GetExercise(I)
                End If
                X += 1
            Next I
        End If
        If Not PM Is Nothing Then
            For I = 0 To PM.Count - 1
                If ExNum = X Then
                    Return PM.GetExercise(I)
                End If
                X += 1
            Next I
        End If
        If Not PC Is Nothing Then
            For I = 0 To PC.Count - 1
                If ExNum = X Then
                    Return PC.GetExercise(I)
                End If
                X += 1
            Next I
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Uses the same every-item position as GetExercise but runs on into PT. A position beyond the
    ''' last item returns False.
    ''' </summary>
    Public Function IsExercise(ByVal ExNum As Short) As Boolean
        Dim X As Short = 0
        Dim I As Short

        If Not PU Is Nothing Then
            For I = 0 To PU.Count - 1
                If ExNum = X Then
                    Return PU.IsExercise(I)
                End If
                X += 1
            Next I
        End If
        If Not PM Is Nothing Then
            For I = 0 To PM.Count - 1
                If ExNum = X Then
                    Return PM.IsExercise(I)
                End If
                X += 1
            Next I
        End If
        If Not PC Is Nothing Then
            For I = 0 To PC.Count - 1
                If ExNum = X Then
                    Return PC.IsExercise(I)
                End If
                X += 1
            Next I
        End If
        If Not PT Is Nothing Then
            For I = 0 To PT.Count - 1
                If ExNum = X Then
                    Return PT.IsExercise(I)
                End If
                X += 1
            Next I
        End If
        Return False
    End Function
    ''' <summary>
    ''' Mirrors IsExercise over all four groups and returns False past the end.
    ''' </summary>
    Public Function IsTopic(ByVal ExNum As Short) As Boolean
        Dim X As Short = 0
        Dim I As Short

        If Not PU Is Nothing Then
            For I = 0 To PU.Count - 1
                If ExNum = X Then
                    Return PU.IsTopic(I)
                End If
                X += 1
            Next I
        End If
        If Not PM Is Nothing Then
            For I = 0 To PM.Count - 1
                If ExNum = X Then
                    Return PM.IsTopic(I)
                End If
                X += 1
            Next I
        End If
        If Not PC Is Nothing Then
            For I = 0 To PC.Count - 1
                If ExNum = X Then
                    Return PC.IsTopic(I)
                End If
                X += 1
            Next I
        End If
        If Not PT Is Nothing Then
            For I = 0 To PT.Count - 1
                If ExNum = X Then
                    Return PT.IsTopic(I)
                End If
                X += 1
            Next I
        End If
        Return False
    End Function
    ''' <summary>
    ''' Treats the sheet as the PU, PM and PC items followed by PT, so the sizes of the first three
    ''' are subtracted to get a PT index. Example: groups of 2, 3 and 1 items make ExNum 7 the PT
    ''' item at index 1. PT must exist.
    ''' </summary>
    Public Function GetTopic(ByVal ExNum As Short) As CTopic
        Dim X As Short = 0

        If Not PU Is Nothing Then X = PU.Count
        If Not PM Is Nothing Then X += PM.Count
        If Not PC Is Nothing Then X += PC.Count
        Return PT.GetTopic(ExNum - X)
    End Function

    ''' <summary>
    ''' Here ExNum counts only exercises, skipping topics, across all four groups, and the owning
    ''' group's letter is returned. A position past the last exercise returns Nothing. Exercises in
    ''' PC report "C" even when they were added as "D".
    ''' </summary>
    Public Function GetProgram(ByVal ExNum As Short) As String
        Dim X As Short = 0
        Dim I As Short

        If Not PU Is Nothing Then
            For I = 0 To PU.Count - 1
                If PU.IsExercise(I) Then
                    If ExNum = X Then
                        Return "U"
                    End If
                    X += 1
                End If
            Next I
        End If
        If Not PM Is Nothing Then
            For I = 0 To PM.Count - 1
                If PM.IsExercise(I) Then
                    If ExNum = X Then
                        Return "M"
                    End If
                    X += 1
                End If
            Next I
        End If
        If Not PC Is Nothing Then
            For I = 0 To PC.Count - 1
                If PC.IsExercise(I) Then
                    If ExNum = X Then
                        Return "C"
                    End If
                    X += 1
                End If
            Next I
        End If
        If Not PT Is Nothing Then
            For I = 0 To PT.Count - 1
                If PT.IsExercise(I) Then
                    If ExNum = X Then
                        Return "T"
                    End If
                    X += 1
                End If
            Next I
        End If
        Return Nothing
    End Function
    ''' <summary>
    ''' ExNum counts exercises only, across all four groups. The move is delegated to the owning
    ''' group with that group's own index, so it happens within that group.
    ''' </summary>
    Public Sub MoveDown(ByVal ExNum As Short)
        Dim X As Short = 0
        Dim I As Short

        If Not PU Is Nothing Then
            For I = 0 To PU.Count - 1
                If PU.IsExercise(I) Then
                    If ExNum = X Then PU.MoveDown(I)
                    X += 1
                End If
            Next I
        End If
        If Not PM Is Nothing Then
            For I = 0 To PM.Count - 1
                If PM.IsExercise(I) Then
                    If ExNum = X Then PM.MoveDown(I)
                    X += 1
                End If
            Next I
        End If
        If Not PC Is Nothing Then
            For I = 0 To PC.Count - 1
                If PC.IsExercise(I) Then
                    If ExNum = X Then PC.MoveDown(I)
                    X += 1
                End If
            Next I
        End If
        If Not PT Is Nothing Then
            For I = 0 To PT.Count - 1
                If PT.IsExercise(I) Then
                    If ExNum = X Then PT.MoveDown(I)
                    X += 1
                End If
            Next I
        End If
    End Sub
    ''' <summary>
    ''' Uses the same exercise-only position and per-group delegation as MoveDown.
    ''' </summary>
    Public Sub MoveUp(ByVal ExNum As Short)
        Dim X As Short = 0
        Dim I As Short

        If Not PU Is Nothing Then
            For I = 0 To PU.Count - 1
                If PU.IsExercise(I) Then
                    If ExNum = X Then PU.MoveUp(I)
                    X += 1
                End If
            Next I
        End If
        If Not PM Is Nothing Then
            For I = 0 To PM.Count - 1
                If PM.IsExercise(I) Then
                    If ExNum = X Then PM.MoveUp(I)
                    X += 1
                End If
            Next I
        End If
        If Not PC Is Nothing Then
            For I = 0 To PC.Count - 1
                If PC.IsExercise(I) Then
                    If ExNum = X Then PC.MoveUp(I)
                    X += 1
                End If
            Next I
        End If
        If Not PT Is Nothing Then
            For I = 0 To PT.Count - 1
                If PT.IsExercise(I) Then
                    If ExNum = X Then PT.MoveUp(I)
                    X += 1
                End If
            Next I
        End If
    End Sub
    ''' <summary>
    ''' Counts exercises in PU, PM and PC, ignoring topics and PT, and reports whether ExNum, an
    ''' exercise-only position, is the last one. Example: with 5 exercises, ExNum 4 is last.
    ''' </summary>
    Public Function IsLastExercise(ByVal ExNum As Short) As Boolean
        Dim X As Short = 0
        Dim I As Short

        If Not PU Is Nothing Then
            For I = 0 To PU.Count - 1
                If PU.IsExercise(I) Then
                    X += 1
                End If
            Next I
        End If
        If Not PM Is Nothing Then
            For I = 0 To PM.Count - 1
                If PM.IsExercise(I) Then
                    X += 1
                End If
            Next I
        End If
        If Not PC Is Nothing Then
            For I = 0 To PC.Count - 1
                If PC.IsExercise(I) Then
                    X += 1
                End If
            Next I
        End If
        Return X = ExNum + 1
    End Function
    ''' <summary>
    ''' Total items, exercises and topics, across all four groups; this is the range that IsExercise
    ''' and IsTopic walk.
    ''' </summary>
    Public Function GetCount() As Short
        Dim X As Short = 0

        If Not PU Is Nothing Then X += PU.Count
        If Not PM Is Nothing Then X += PM.Count
        If Not PC Is Nothing Then X += PC.Count
        If Not PT Is Nothing Then X += PT.Count
        Return X
    End Function
    ''' <summary>
    ''' Moves the item at an every-item position to the end of the group for Program. The target
    ''' group is created with CommonName False and placed in List the way AddExercise does. Only
    ''' "U", "M" and "C" have a branch.
    ''' </summary>
    Public Sub ChangeExercise(ByVal ExNum As Short, ByVal Program As String)
        Dim EX As CExercise

        ' The exercise is fetched before RemoveExercise runs, because removal shifts the positions
        ' and may set its group to Nothing.
        EX = GetExercise(ExNum)
        RemoveExercise(ExNum)
        If Program = "U" Then
            If PU Is Nothing Then
                PU = New CExercisePrograms("U", False)
                List.Insert(0, PU)
            End If
            PU.Add(EX)
        ElseIf Program = "M" Then
            If PM Is Nothing Then
                PM = New CExercisePrograms("M", False)
                If PU Is Nothing Then
                    List.Insert(0, PM)
                Else
                    List.Insert(1, PM)
                End If
            End If
            PM.Add(EX)
        ElseIf Program = "C" Then
            If PC Is Nothing Then
                PC = New CExercisePrograms("C", False)
                If PT Is Nothing Then
                    List.Insert(List.Count, PC)
                Else
                    List.Insert(List.Count - 1, PC)
                End If
            End If
            PC.Add(EX)
        End If
    End Sub
    ''' <summary>
    ''' Removes the item at an every-item position across all four groups. A group left empty has
    ''' its field set to Nothing, so a later add for that program creates a new group.
    ''' </summary>
    Public Sub RemoveExercise(ByVal ExNum As Short)
        Dim X As Short = 0
        Dim I As Short

        If Not PU Is Nothing Then
            For I = 0 To PU.Count - 1
                If ExNum = X Then
                    PU.Remove(I)
                    If PU.Count = 0 Then PU = Nothing
                End If
                X += 1
            Next I
        End If
        If Not PM Is Nothing Then
            For I = 0 To PM.Count - 1
                If ExNum = X Then
                    PM.Remove(I)
                    If PM.Count = 0 Then PM = Nothing
                End If
                X += 1
            Next I
        End If
        If Not PC Is Nothing Then
            For I = 0 To PC.Count - 1
                If ExNum = X Then
                    PC.Remove(I)
                    If PC.Count = 0 Then PC = Nothing
                End If
                X += 1
            Next I
        End If
        If Not PT Is Nothing Then
            For I = 0 To PT.Count - 1
                If ExNum = X Then
                    PT.Remove(I)
                    If PT.Count = 0 Then PT = Nothing
                End If
                X += 1
            Next I
        End If
    End Sub
End Class
