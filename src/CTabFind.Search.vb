' Runs the find tab's searches: it reads the query text from EN and the mode from RBFindType,
' builds SQL over the Exercise, Picture, Protocol and Standard_Text tables, and opens it into
' DsExercises or DsProtocols. Results go to list LB, tree TR, or the picture pages. Search is the
' entry point and hands modes 4 and 3 to SearchTopics and SearchProtocols. Filters depend on
' Security.Program and on GetReg settings. LBSearchSelect reads DsExercises again, so that
' recordset must stay open with its rows in the same order as LB's items.
Imports Leadtools
Imports Leadtools.Codecs
Imports Leadtools.WinForms
Imports GrapeCity.ActiveReports

Partial Public Class CTabFind : Implements ITab

    '******************************************************************************
    'Criteria based on the modules that are turned on
    '******************************************************************************
    '******************************************************************************
    Private Function ModuleSearchCriteria() As String

        ' Builds an extra WHERE fragment that keeps rows where any enabled module column is True,
        ' for example "and (Module0 = True or Module3 = True)".
        Dim SQL As String, K As Short

        'if not enhanced get all exercises
        If Security.Program <> "E" Then Return ""

        ' The fragment starts with "and" because it is appended after an existing WHERE clause in
        ' Search.
        SQL = "and ("

        ' Checks module indexes 0 through 29 in turn and adds each enabled one to the OR list.
        For K = 0 To 29

            If Security.GetModule(K) Then
                SQL = SQL & "Module" & Trim(CStr(K)) & " = True or "
            End If

        Next

        ' Removing the last four characters drops the trailing " or " before the group is closed.
        Return SQL.Substring(0, Len(SQL) - 4) & ")"

    End Function

    ''' <summary>
    ''' Lists Standard_Text topics whose Description matches the query, ordered by description, and
    ''' fills LB with one description per row.
    ''' </summary>
    Private Sub SearchTopics()

        Dim S As String

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        ' The cleaned text is written back to EN, so the box shows what was actually searched.
        EN.Text = DeQuote(EN.Text, False)

        S = "Select Text_Counter, Description, FileName, Office_Code from Standard_Text where "
        ' Language_Code = 0 keeps a single language row for each topic.
        S = S & "Language_Code = 0 And " & FreeTextSQL("Description", EN.Text) & " order by Description"

        LB.Items.Clear()

        ' DsExercises is shared with the other searches and with LBSearchSelect, so it is created
        ' only once and then reopened.
        If DsExercises Is Nothing Then DsExercises = New CADORecordset

        DsExercises.Open(S, DB, False)

        ' An empty result beeps and resets the label, but the fill loop below still runs and adds
        ' nothing.
        If DsExercises.EOF Then

            Beep()

            MsgBox("No topics with this search criteria found.", vbOKOnly, Security.Title)

            LFound.Text = "Found List"

        ElseIf DsExercises.RecordCount = 1 Then

            LFound.Text = "Found: (1 Topic)"

        Else

            LFound.Text = "Found: (" & CStr(DsExercises.RecordCount) & " Topics)"

        End If

        Do While DsExercises.EOF = False

            LB.Items.Add(DsExercises.Fields("Description").value.ToString())

            DsExercises.MoveNext()

        Loop

        ' Selecting the first item, when there is one, makes the selection handling show it
        ' straight away.
        If LB.Items.Count > 0 Then LB.SelectedIndex = 0

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Builds a two-level tree in TR. Each matching protocol row is a parent, and its children are
    ''' its exercises and standard texts in Exercise_Seq order.
    ''' </summary>
    Private Sub SearchProtocols()

        IM.Visible = False

        ImList.Visible = False

        PHolder.Visible = True

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        TR.Nodes.Clear()

        Dim D, PKey, EKey As String

        Dim PNode, ENode As TreeNode

        ' Column 0 joins the short and long descriptions with " - ", and that text becomes the
        ' parent node's label.
        Dim S As String = "Select Exercise_Short_Description + ' - '+ "
        S = S & "Exercise_Description, Exercise_Counter,"
        S = S & "Exercise_Code from Exercise where Exercise_Code = 'P' and "

        ' The counter limits are joined by AND, so when both apply the higher limit of 1216
        ' decides.
        If Security.Program = "B" Or GetReg("APTA", "False") = "True" Then

            S = S & "Exercise_Counter > 1216 and "

        End If

        If Security.Program = "E" Or Security.Program = "T" Then

            S = S & "Exercise_Counter > 1200 and "

        End If

        ' When the Theraband setting is off, and Program is not "B", protocols whose descriptions
        ' start with these prefixes are left out.
        If GetReg("Theraband", "False") = "False" And Not (Security.Program = "B") Then

            S = S & "Exercise_Short_Description not like 'Thera-Band®%' and "
            S = S & "Exercise_Description not like 'Pro-Series%' and "
            S = S & "Exercise_Description not like 'Stability Trainer%' and "
            S = S & "Exercise_Description not like 'Balance Board%' and "
            S = S & "Exercise_Description not like 'Thera-Band®%' and "

        End If

        ' Kindred or Physio setups see MASTER rows plus the configured office. Quotes in the
        ' office name are doubled so it stays a valid SQL literal.
        If GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True" Then

            S = S & "Office_Code in ('MASTER', '" & Replace(GetReg("Office", "MASTER"), "'", "''") & "') and "

        ElseIf GetReg("Matrix", "False") = "True" Then

            S = S & "Office_Code in (" & GetMatrixOffice() & ") and "

        End If

        ' Each filter above ends in "and ", so the text match here completes the WHERE clause. A
        ' protocol matches when either description field matches.
        S = S & "(" & FreeTextSQL("Exercise_Short_Description", EN.Text)
        S = S & " or " & FreeTextSQL("Exercise_Description", EN.Text) & ") order by "
        S = S & "Exercise_Short_Description, Exercise_Description "

        If S = "" Then

            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

        Else

            If DsProtocols Is Nothing Then DsProtocols = New CADORecordset

            DsProtocols.Open(S, DB, False)

            If DsProtocols.EOF Then

                Beep()

                MsgBox("No protocols with this search criteria found.", vbOKOnly, Security.Title)

                LFound.Text = "Found List:"

            ElseIf DsProtocols.RecordCount = 1 Then

                LFound.Text = "Found List: (1 Protocol)"

            Else

                LFound.Text = "Found List: (" & CStr(DsProtocols.RecordCount) & " Protocols)"

            End If

            Do While DsProtocols.EOF = False

                ' The parent tag is the code plus the counter, for example "P1250".
                PKey = DsProtocols.Fields("Exercise_Code").Value & CStr(DsProtocols.Fields("Exercise_Counter").Value)

                ' A null description is shown as "MISSING" rather than being passed to CStr.
                PNode = New TreeNode(CStr(IIf(IsDBNull(DsProtocols.Fields(0).Value), "MISSING", DsProtocols.Fields(0).Value)))

                PNode.Tag = PKey

                TR.Nodes.Add(PNode)

                ' The child query unions two sources with one column layout. The first part gives
                ' exercises with their first picture (Picture_Seq = 0) where Standard_Flag = 0.
                ' The second gives Standard_Text rows where Standard_Flag is not 0, with code 'P',
                ' an empty picture and HasVideo False.
                S = "Select Exercise_Description, CommonName, Exercise.Exercise_Counter, "
                S = S & "Exercise.Exercise_Code, Exercise_Seq, Picture, Alignment, HasVideo "
                S = S & "from Exercise, Protocol, Picture where Exercise.Exercise_Counter = "
                S = S & "Protocol.Exercise_Counter and Exercise.Exercise_Code = "
                S = S & "Protocol.Exercise_Code and Picture.Exercise_Counter = "
                S = S & "Exercise.Exercise_Counter and Picture_Seq = 0 and Picture.Exercise_Code = "
                S = S & "Exercise.Exercise_Code and Standard_Flag = 0 and Protocol_Counter = "
                S = S & CStr(DsProtocols.Fields("Exercise_Counter").Value) & " and Language_Code = 0 Union All "
                S = S & "Select Description, Description, Text_Counter, 'P', Exercise_Seq, '', '', False "
                S = S & "from Protocol, Standard_Text where Text_Counter = Exercise_Counter and "
                S = S & "Standard_Flag <> 0 And Protocol_Counter = "
                S = S & CStr(DsProtocols.Fields("Exercise_Counter").Value) & " order by Exercise_Seq"

                ' DsExercises is reused for every protocol's children and closed after each one.
                If DsExercises Is Nothing Then DsExercises = New CADORecordset

                DsExercises.Open(S, DB, False)

                Do While DsExercises.EOF = False

                    ' The common name is used only when the option is checked and the name is
                    ' longer than one character. Otherwise the description in column 0 is used.
                    If FBase._ABSearchName_1.Checked And PIC.DBLen(DsExercises.Fields(1).Value) > 1 Then

                        D = CStr(DsExercises.Fields(1).Value)

                    Else

                        D = CStr(DsExercises.Fields(0).Value)

                    End If

                    ' The child tag is code, counter, "|", picture, then "T" or "F" for video. For
                    ' example, code E, counter 45, picture abc and a video give "E45|abcT". A text
                    ' row gives something like "P7|F".
                    EKey = DsExercises.Fields("Exercise_Code").Value & CStr(DsExercises.Fields("Exercise_Counter").Value) & "|" & _
                        DsExercises.Fields("Picture").Value & IIf(DsExercises("HasVideo").value, "T", "F")

                    ENode = New TreeNode(D)

                    ENode.Tag = EKey

                    PNode.Nodes.Add(ENode)

                    DsExercises.MoveNext()

                Loop

                DsExercises.Close()

                DsProtocols.MoveNext()

            Loop

            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Shows the picture for LB's selected item by walking DsExercises from the first row forward
    ''' SelectedIndex times. This only works because Search adds one LB item per recordset row, in
    ''' order.
    ''' </summary>
    Private Sub LBSearchSelect()

        Dim I As Short

        If LB.SelectedIndex = -1 Then Exit Sub

        ' Topic results (mode 4) have no Picture or Alignment columns, so nothing is shown for
        ' them.
        If RBFindType.CheckedIndex = 4 Then Exit Sub

        If DsExercises Is Nothing Then Exit Sub

        DsExercises.MoveFirst()

        I = 0

        Do

            If I = LB.SelectedIndex Then Exit Do

            DsExercises.MoveNext()

            I += 1

        Loop

        If IsDBNull(DsExercises.Fields("Picture").Value) Then

            IM.Visible = False

            PHolder.Visible = True

            PBIM.Visible = False

        Else

            Call GetPicture(DsExercises.Fields("Picture").Value, DsExercises.Fields("Alignment").Value)

            If DsExercises("HasVideo").value Then

                ' Puts the video marker 27 pixels in from the bottom right corner of the image.
                PBIM.Top = IM.Height - 27

                PBIM.Left = IM.Width - 27

                PBIM.Name = "PBIM" & I.ToString()

                PBIM.Visible = True

                PBIM.BringToFront()

            Else

                PBIM.Visible = False

            End If

        End If

        LB.Focus()

    End Sub

    ''' <summary>
    ''' Handles the exercise modes (0 name, 1 common name, 2 number) and passes modes 3 and 4 to
    ''' their own searches.
    ''' </summary>
    Private Sub Search()

        Dim S, DS As String

        Dim Answer As CADORecordset

        If RBFindType.CheckedIndex = 4 Then SearchTopics() : Exit Sub

        If RBFindType.CheckedIndex = 3 Then SearchProtocols() : Exit Sub

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        EN.Text = DeQuote(EN.Text, False)

        ' The Module columns are fetched so the demo labels further down can be built.
        S = "SELECT Exercise_Description, CommonName, Exercise.Exercise_Counter, "
        S = S & "Exercise.Exercise_Code, Picture, Alignment, Module0, Module1, "
        S = S & "Module2, Module3, Module4, Module5, Module6, Module7, Module8,"
        S = S & "Module9, Module10, Module11, Module12, Module13, Module14, "
        S = S & "Module15, Module16, Module17, Module18, Module19, Module20, "
        S = S & "Module21, Module22, Module23, Module24, Module25, HasVideo FROM Exercise "

        ' With NoNames on, a LEFT JOIN keeps exercises that have no first picture, and Picture
        ' comes back null for them. Otherwise an inner join drops those exercises. In both cases
        ' protocols (code 'P') are left out.
        If GetReg("NoNames", "False") = "True" Then

            S = S & "LEFT JOIN Picture ON (Exercise.Exercise_Code = Picture.Exercise_Code) "

            S = S & "AND (Exercise.Exercise_Counter = Picture.Exercise_Counter) And "

            S = S & "(Picture.Picture_Seq = (Exercise.Exercise_Counter * 0)) WHERE "

            S = S & "Exercise.Exercise_Code <> 'P'  "

        Else

            S = S & ", Picture WHERE Exercise.Exercise_Code = Picture.Exercise_Code AND "

            S = S & "Exercise.Exercise_Counter = Picture.Exercise_Counter AND "

            S = S & "Exercise.Exercise_Code <> 'P' and Picture_Seq = 0 "


        End If

        If Security.Program = "E" Then S = S & ModuleSearchCriteria()

        ' For Program "A" the clause has the shape: and ((cat1 = True or ...) and ((cat3 = False
        ' and ...) or Both_Flag = True) and (cat4 = True or ...)). Category 1 and 4 criteria come
        ' from active rows, and category 3 criteria come from rows marked NotActive.
        If Security.Program = "A" Then

            Answer = New CADORecordset
            S = S & "and (("

            Answer.Open("Select Criteria from SearchCriteria where CategoryId = 1 and NotActive = False", DB, False)

            Do While Answer.EOF = False
                S = S & Answer.Fields("Criteria").Value & " = True or "
                Answer.MoveNext()
            Loop


            S = S.Substring(0, Len(S) - 4) & ") and (("

            Answer.Close()

            Answer.Open("Select Criteria from SearchCriteria where CategoryId = 3 and NotActive = True", DB, False)

            Do While Answer.EOF = False
                S = S & Answer.Fields("Criteria").Value & " = False and "
                Answer.MoveNext()
            Loop

            S = S.Substring(0, Len(S) - 5) & ") or Both_Flag = True) and ("

            Answer.Close()

            Answer.Open("Select Criteria from SearchCriteria where CategoryId = 4 and NotActive = False", DB, False)

            Do While Answer.EOF = False
                S = S & Answer.Fields("Criteria").Value & " = True or "
                Answer.MoveNext()
            Loop

            S = S.Substring(0, Len(S) - 4) & ")) "

            Answer.Close()

        End If

        ' These office filters start with " and " here because they follow the module and criteria
        ' fragments.
        If GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True" Then S = S & " and Office_Code in ('MASTER', '" & Replace(GetReg("Office", "MASTER"), "'", "''") & "') "
        If GetReg("Matrix", "False") = "True" Then S = S & " and Office_Code in (" & GetMatrixOffice() & ") "

        If RBFindType.CheckedIndex = 0 Then 'Exercise Name

            If Len(Trim(EN.Text)) < 1 Then

                MsgBox("Valid text must be entered for the search to function.", vbOKOnly, Security.Title)

                S = ""

            Else

                S = S & "and (" & FreeTextSQL("Exercise.Exercise_Description", EN.Text) & _
                    ") order by Exercise.Exercise_Description"

            End If

        ElseIf RBFindType.CheckedIndex = 1 Then 'Common Name

            If Len(Trim(EN.Text)) < 1 Then

                MsgBox("Valid text must be entered for the search to function.", vbOKOnly, Security.Title)

                S = ""

            Else
                S = S & "and (" & FreeTextSQL("Exercise.CommonName", EN.Text) & _
                    ") order by Exercise.CommonName"

            End If

        Else 'Exercise Number is selected

            ' Number mode accepts either a plain number or text containing U or u. For example,
            ' "u123" becomes counter 123 with code 'U'.
            If IsNumber(Trim(EN.Text)) Or InStr(EN.Text, "U") > 0 Or InStr(EN.Text, "u") > 0 Then

                ' With GlobalMaster set and a plain number, every exercise from that counter
                ' upward is listed in counter order, instead of one exact match.
                If GlobalMaster And IsNumber(EN.Text) Then

                    S = S & "and Exercise.Exercise_Counter >= " & Trim(EN.Text) & " order by Exercise.Exercise_Counter"

                Else

                    If InStr(EN.Text, "U") Or InStr(EN.Text, "u") Then

                        DS = EN.Text.Replace("U", "")

                        DS = DS.Replace("u", "")

                        If IsNumber(DS) = False Then

                            MsgBox("A valid number must be entered for the search to function.", vbOKOnly, Security.Title)

                            S = ""

                        Else

                            S = S & "and Exercise.Exercise_Counter = " & Trim(DS) & " and "

                            S = S & "Exercise.Exercise_Code = 'U' "

                        End If

                    Else

                        S = S & "and Exercise.Exercise_Counter = " & Trim(EN.Text) & " "

                    End If

                End If

            Else

                MsgBox("A valid number must be entered for the search to function.", vbOKOnly, Security.Title)

                S = ""

            End If


        End If

        ' The old results are cleared before the check on S, so a rejected query still empties the
        ' list and the pictures.
        If LB.Visible = True Then

            LB.Items.Clear()

            IM.Visible = False

            PBIM.Visible = False
            ImList.Visible = False

            PHolder.Visible = True
            PicturesClear()

        End If

        ' An empty S means a message has already explained why the input was rejected.
        If S = "" Then Exit Sub

        If DsExercises Is Nothing Then DsExercises = New CADORecordset

        DsExercises.Open(S, DB, False)

        If DsExercises.EOF Then

            Beep()

            MsgBox("No exercises with this search criteria found.", vbOKOnly, Security.Title)

            LFound.Text = "Found List"

        ElseIf DsExercises.RecordCount = 1 Then

            LFound.Text = "Found: (1 Exercise)"

        Else

            LFound.Text = "Found: (" & CStr(DsExercises.RecordCount) & " Exercises)"

        End If

        ' A visible LB means list view. Otherwise the rows are shown as pictures through
        ' PopulatePictures.
        If LB.Visible = True Then

            Do While DsExercises.EOF = False

                ' Common-name display needs RBNameType index 1 and a non-null CommonName.
                ' Otherwise the description is shown.
                If RBNameType.CheckedIndex = 1 And Not IsDBNull(DsExercises.Fields("CommonName").Value) Then

                    S = DsExercises.Fields("CommonName").Value

                Else

                    S = DsExercises.Fields(0).Value

                End If

                If RBFindType.CheckedIndex = 2 Then

                    ' In number mode the label is prefixed with the counter, with "U" in front for
                    ' U-coded rows, for example "U123 - Wall push".
                    S = IIf(DsExercises.Fields("Exercise_Code").Value = "U", "U", "") & CStr(DsExercises.Fields("Exercise_Counter").Value) & " - " & S

                End If

                'Append Module that exercise belongs to for enhanced

                If Security.Program = "E" Then

                    If Security.Demo Then

                        ' Only the first true module in this chain names the label, so a row in
                        ' both Module2 and Module5 shows "(Elastic-Upper)".
                        If DsExercises.Fields("Module0").Value Or DsExercises.Fields("Module1").Value Then

                            S = S & " (Base Mod)"

                        ElseIf DsExercises.Fields("Module2").Value Then

                            S = S & " (Elastic-Upper)"

                        ElseIf DsExercises.Fields("Module3").Value Then

                            S = S & " (Elastic-Lower)"

                        ElseIf DsExercises.Fields("Module4").Value Then

                            S = S & " (Ball)"

                        ElseIf DsExercises.Fields("Module5").Value Then

                            S = S & " (AROM-Upper)"

                        ElseIf DsExercises.Fields("Module6").Value Then

                            S = S & " (AROM-Lower)"

                        ElseIf DsExercises.Fields("Module7").Value Then

                            S = S & " (Stretch)"

                        ElseIf DsExercises.Fields("Module8").Value Then

                            S = S & " (Yoga)"

                        ElseIf DsExercises.Fields("Module9").Value Then

                            S = S & " (Stabilization)"

                        ElseIf DsExercises.Fields("Module10").Value Then

                            S = S & " (Pilates)"

                        ElseIf DsExercises.Fields("Module11").Value Then

                            S = S & " (Aquatics)"

                        End If

                    End If

                End If

                LB.Items.Add(S)

                DsExercises.MoveNext()

            Loop

            If LB.Items.Count > 0 Then

                LB.SelectedIndex = 0

            Else

                IM.Visible = False
                ImList.Visible = False

                PHolder.Visible = True

                LFound.Text = "Found List"

            End If

        Else

            ' Picture paging starts at counter 0, so Prev is disabled. Next is disabled when
            ' PopulatePictures(0) returns True.
            StartCounter = 0

            If PopulatePictures(0) Then

                PBNext.Enabled = False

            Else

                PBNext.Enabled = True

            End If

            PBPrev.Enabled = False

        End If

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

    End Sub

End Class
