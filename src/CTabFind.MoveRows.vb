' Moves items from the search results or from a protocol tree into the exercise program being
' built. Each path adds a topic or exercise to Exercises and shows matching text in the LBSelect
' list at the same position. It then rebuilds the picture page with BuildPage(-1) and calls
' CheckOrder against the list. All three entry points refuse to add once Exercises.ExerciseCount
' reaches 75. MoveProtocolRow expands a whole protocol by calling MoveProtocolItem once per
' protocol row, while a single tree item goes straight to MoveProtocolItem.
Imports System.Math
Imports System.Data.SqlClient
Imports Leadtools
Imports Leadtools.WinForms
Imports Leadtools.Codecs
Imports Leadtools.ImageProcessing.Color
Imports PdfSharp
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Partial Public Class CTabFind
    Implements ITab

    ''' <summary>
    ''' Index is the zero-based row in the DsExercises search recordset; location is the list
    ''' position to insert at, or -1 to append at the end.
    ''' </summary>
    Public Sub MoveSearchRow(Index As Integer, location As Short)

        Dim I As Short
        Dim TT As CExercise
        Dim T As CTopic

        ' Errors jump to Err_MoveSearchRow, which either stops, ends the program or resumes at the
        ' next statement, depending on the error number.
        On Error GoTo Err_MoveSearchRow
        I = 0
        If Index = -1 Then Exit Sub
        If DsExercises Is Nothing Then Exit Sub

        ' Refuses once the count reaches 75, so no 76th exercise is added.
        If Exercises.ExerciseCount >= 75 Then
            MsgBox("Unable to add more than 75 exercises to an exercise program.", , Security.Title)

            Exit Sub

        End If
        ' The recordset is walked forward from the first row, one MoveNext per step, until the
        ' counter equals Index; for Index 3 that is three MoveNext calls.
        DsExercises.MoveFirst()
        Do While Not I = Index
            DsExercises.MoveNext()
            I += 1
        Loop
        ' Option 4 of the find type treats the row as standard text, so it becomes a topic keyed
        ' by Text_Counter rather than an exercise.
        If RBFindType.CheckedIndex = 4 Then
            If location = -1 Then
                T = Exercises.AddTopic(DsExercises.Fields("Text_Counter").Value)
                T.Description = DsExercises.Fields("Description").Value
                BForm.LBSelect.Items.Add(DsExercises.Fields("Description").Value)
            Else
                T = Exercises.InsertTopic(DsExercises.Fields("Text_Counter").Value, location)
                T.Description = DsExercises.Fields("Description").Value
                BForm.LBSelect.Items.Insert(location, DsExercises.Fields("Description").Value)
            End If
        Else
            ' The third argument is True only when NameType is "C"; the new exercise starts with
            ' no description and zero sets and repetitions.
            TT = Exercises.AddExercise(DsExercises.Fields("Exercise_Counter").Value,
                                                   DsExercises.Fields("Exercise_Code").Value, IIf(NameType = "C", True, False), "M", -1)
            TT.Picture = DsExercises.Fields("Picture").Value & ".cmp"
            TT.Alignment = DsExercises.Fields("Alignment").Value
            TT.Exercise_Description = ""
            TT.Sets = 0
            TT.Repetitions = 0
            ' The common name is shown only when that option is checked and the name's length
            ' exceeds 1; otherwise the recordset's first field is shown.
            If BForm._ABSearchName_1.Checked And (PIC.DBLen(DsExercises.Fields("CommonName").Value) > 1) Then
                If location = -1 Then
                    BForm.LBSelect.Items.Add(DsExercises.Fields("CommonName").Value)
                Else
                    BForm.LBSelect.Items.Insert(location, DsExercises.Fields("CommonName").Value)
                End If
            Else
                If location = -1 Then
                    BForm.LBSelect.Items.Add(DsExercises.Fields(0).Value)
                Else
                    BForm.LBSelect.Items.Insert(location, DsExercises.Fields(0).Value)
                End If
            End If
        End If
        ' Appending selects the last list row; inserting selects the row just inserted.
        If location = -1 Then
            BForm.LBSelect.SelectedIndex = FBase.LBSelect.Items.Count - 1
        Else
            BForm.LBSelect.SelectedIndex = location
        End If
        FBase.CPicSelect.BuildPage(-1)
        Exercises.CheckOrder(FBase.LBSelect)
        LB.Focus()
        Exit Sub

Err_MoveSearchRow:
        ' Error 3167 means the chosen record was deleted, so the method shows a message and leaves
        ' without adding anything.
        If Err().Number = 3167 Then
            MsgBox("Selected row has been deleted by user.  Updating list.", , Security.Title)
            Exit Sub
        ElseIf Err().Number > 3000 And Err().Number < 3500 Then
            MsgBox("Error in MoveSearchRow. Error - " & Str(Err().Number) & ": " & ErrorToString(), , Security.Title)
            End
        Else
            Resume Next
        End If
    End Sub
    ''' <summary>
    ''' S holds a one-character prefix followed by a number. "P12" means standard text 12; "A105"
    ''' means exercise code A, counter 105. ProtNum is passed through to the new exercise.
    ''' </summary>
    Private Sub MoveProtocolItem(S As String, location As Short, ProtNum As Short)

        Dim DsExercises As CADORecordset, T As CTopic
        Dim SQLStr As String, TT As CExercise

        DsExercises = New CADORecordset
        If Exercises.ExerciseCount >= 75 Then
            MsgBox("Unable to add more than 75 exercises to an exercise program.", , Security.Title)
            Exit Sub
        End If
        ' The "P" prefix adds a topic, and the list text is added before the topic so both share
        ' the same position.
        If S.Substring(0, 1) = "P" Then
            SQLStr = "Select Description, Text_Counter from Standard_Text Where "
            ' CInt of the text after the prefix raises an error if it is not numeric, and this
            ' method has no handler of its own.
            SQLStr += "Text_Counter = " & CInt(S.Substring(1))
            DsExercises.Open(SQLStr, DB, False)
            If location = -1 Then
                FBase.LBSelect.Items.Add(DsExercises.Fields("Description").Value)
                T = Exercises.AddTopic(DsExercises.Fields("Text_Counter").Value)
                FBase.LBSelect.SelectedIndex = FBase.LBSelect.Items.Count - 1
            Else
                FBase.LBSelect.Items.Insert(location, DsExercises.Fields("Description").Value)
                T = Exercises.InsertTopic(DsExercises.Fields("Text_Counter").Value, location)
                FBase.LBSelect.SelectedIndex = location
            End If
            T.Description = DsExercises.Fields("Description").Value
            Return
        End If
        SQLStr = "Select Exercise.Exercise_Counter, Exercise.Exercise_Code, Exercise_Description, "
        SQLStr += "CommonName, Picture, Alignment "
        ' The code letter has any quote doubled before it is placed in the SQL. The join on
        ' Picture_Seq = 0 picks one picture row per exercise.
        SQLStr += "From Exercise, Picture where Exercise.Exercise_Code = '" & Replace(S.Substring(0, 1), "'", "''")
        SQLStr += "' and Exercise.Exercise_Counter = " & CInt(S.Substring(1)) & " and "
        SQLStr += "Exercise.Exercise_Counter = Picture.Exercise_Counter and "
        SQLStr += "Exercise.Exercise_Code = Picture.Exercise_Code and Picture_Seq = 0 "
        DsExercises.Open(SQLStr, DB, False)
        ' No matching exercise-and-picture row means nothing is added, and the list count stays
        ' the same.
        If DsExercises.EOF Then Exit Sub
        If location = -1 Then
            ' Unlike MoveSearchRow, the flag here is False only when NameType is "A".
            TT = Exercises.AddExercise(DsExercises.Fields("Exercise_Counter").Value,
                                                   DsExercises.Fields("Exercise_Code").Value,
                                                    IIf(NameType = "A", False, True), "M",
                                                    ProtNum)
        Else
            TT = Exercises.InsertExercise(DsExercises.Fields("Exercise_Counter").Value,
                                                   DsExercises.Fields("Exercise_Code").Value, location,
                                                    IIf(NameType = "A", False, True), "M",
                                                    ProtNum)
        End If
        TT.Picture = DsExercises.Fields("Picture").Value & ".cmp"
        TT.Alignment = DsExercises.Fields("Alignment").Value
        TT.Exercise_Description = ""
        TT.Sets = 0
        TT.Repetitions = 0
        ' The list shows the common name when that option is on and the name is longer than one
        ' character; otherwise it shows the exercise description.
        If FBase._ABSearchName_1.Checked And (PIC.DBLen(DsExercises.Fields("CommonName").Value) > 1) Then
            If location = -1 Then
                FBase.LBSelect.Items.Add(DsExercises.Fields("CommonName").Value)
                FBase.LBSelect.SelectedIndex = FBase.LBSelect.Items.Count - 1
            Else
                FBase.LBSelect.Items.Insert(location, DsExercises.Fields("CommonName").Value)
                FBase.LBSelect.SelectedIndex = location
            End If
        Else
            If location = -1 Then
                FBase.LBSelect.Items.Add(DsExercises.Fields("Exercise_Description").Value)
                FBase.LBSelect.SelectedIndex = FBase.LBSelect.Items.Count - 1
            Else
                FBase.LBSelect.Items.Insert(location, DsExercises.Fields("Exercise_Description").Value)
                FBase.LBSelect.SelectedIndex = location
            End If
        End If

        FBase.CPicSelect.BuildPage(-1)
        Exercises.CheckOrder(FBase.LBSelect)
        TR.Focus()
    End Sub
    ''' <summary>
    ''' S is either a tree item whose text contains "|" or a protocol tag whose text after the first
    ''' character is the protocol counter.
    ''' </summary>
    Public Sub MoveProtocolRow(S As String, location As Short)
        Dim DsExercises As CADORecordset
        Dim SQLStr As String

        DsExercises = New CADORecordset
        If Exercises.ExerciseCount >= 75 Then
            MsgBox("Unable to add more than 75 exercises to an exercise program.", , Security.Title)
            Exit Sub
        End If
        ' InStr returns 0 when there is no "|", so any nonzero position counts as True.
        If InStr(S, "|") Then
            ' InStr is 1-based, so "A105|x" gives 5, and Substring(0, 4) keeps "A105".
            S = S.Substring(0, InStr(S, "|") - 1)
            ' The protocol number comes from the parent node's tag, with its first character
            ' dropped.
            Dim ProtNum As Short = CInt(TR.SelectedNode.Parent.Tag.Substring(1))
            MoveProtocolItem(S, location, ProtNum)
            Exit Sub
        End If
        SQLStr = "Select Exercise_Code, Exercise_Counter, Standard_Flag, Exercise_Seq, Comment "
        ' Only language 0 rows are read, ordered by Exercise_Seq, so items are added in protocol
        ' sequence.
        SQLStr += "from Protocol where Language_Code = 0 and Protocol_Counter = " & CInt(S.Substring(1))
        SQLStr += " order by Exercise_Seq "
        DsExercises.Open(SQLStr, DB, False)
        Do While Not DsExercises.EOF
            Dim Before As Integer = FBase.LBSelect.Items.Count
            If DsExercises.Fields("Standard_Flag").Value Then
                ' With a fixed position, location advances by the rows added so each item is
                ' inserted after the one before. The 75 check runs per item, so the loop
                ' continues and repeats the message for the remaining rows.
                MoveProtocolItem("P" & CStr(DsExercises.Fields("Exercise_Counter").Value), location, S.Substring(1))
            Else
                MoveProtocolItem(DsExercises.Fields("Exercise_Code").Value &
                    CStr(DsExercises.Fields("Exercise_Counter").Value), location, S.Substring(1))
            End If
            ' The shift equals the rows actually added; for example, location 2 with one row added
            ' becomes 3, and a skipped item leaves it unchanged.
            If location <> -1 Then location = CShort(location + FBase.LBSelect.Items.Count - Before)
            ' Each non-empty comment overwrites Exercises.Comment, so the last such row in
            ' sequence wins.
            If Not IsDBNull(DsExercises.Fields("Comment").Value) Then
                If Len(DsExercises.Fields("Comment").Value) > 0 Then
                    Exercises.Comment = DsExercises.Fields("Comment").Value
                End If
            End If
            DsExercises.MoveNext()
        Loop
    End Sub


    ''' <summary>
    ''' Hides every control on TP whose Tag is one of the seven picture or colour tags; all other
    ''' controls keep their visibility.
    ''' </summary>
    Private Sub PicturesClear()
        Dim Ctl As Control
        For Each Ctl In TP.Controls
            If Ctl.Tag = "ImPic" Or Ctl.Tag = "LPic" Or Ctl.Tag = "ICPic" Or Ctl.Tag = "LCPic" _
                    Or Ctl.Tag = "PBCView" Or Ctl.Tag = "PBColor" Or Ctl.Tag = "PBPic" Then Ctl.Visible = False
        Next

    End Sub

    ''' <summary>
    ''' PBSearch is the button the tab host uses as its accept button.
    ''' </summary>
    Public Function GetAcceptButton() As Button Implements ITab.GetAcceptButton
        Return PBSearch
    End Function
    Public Sub LBFocus() Implements ITab.LBFocus
        LB.Focus()
    End Sub

End Class
