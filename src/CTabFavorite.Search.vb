' Runs the favorites tab's searches and shows what they find: exercises as a list or a paged
' picture grid, protocols as a two-level tree, and topics as a plain list. Search picks the branch
' from CmSearch's index (2 for topics, 1 for protocols, anything else for exercises). Each branch
' builds a SQL string, opens it into a CADORecordset held in a field, and fills the controls from
' the rows. DsExercises is shared by all three branches, and in list mode its rows must stay in
' step with LB's items, because LBSearchSelect walks the rows to the selected index and passes
' that row's Picture and Alignment to GetPicture. Undo restores the earlier search groups and then
' runs Search again.
Partial Public Class CTabFavorite
    Implements ITab


    ''' <summary>
    ''' The groups are restored before Search runs, so the new query is built from the restored
    ''' criteria, and UndoFlag is already off when RefreshMenu runs.
    ''' </summary>
    Public Sub Undo() Implements ITab.Undo
        CSearchGroups.Undo()
        Search()
        UndoFlag = False
        RefreshMenu()
    End Sub

    ''' <summary>
    ''' Only the field is set; Exers is never reassigned, so ByRef leaves the caller's variable as
    ''' it was.
    ''' </summary>
    Public Sub UpdateExercises(ByRef Exers As CExercises) Implements ITab.UpdateExercises

        Exercises = Exers

    End Sub

    ''' <summary>
    ''' Picture controls are hidden rather than removed, picked out by their Tag; controls in TP
    ''' with any other Tag stay as they are.
    ''' </summary>
    Private Sub PicturesClear()
        For Each Con As Control In TP.Controls
            If Con.Tag = "ImPic" Or Con.Tag = "LPic" Or Con.Tag = "PBPic" Then
                Con.Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Finds favorite topics (Exercise_Code 'T') by ORing one condition per checked box in GEd,
    ''' each box's Tag naming the column to test.
    ''' </summary>
    Private Sub SearchTopics()
        Dim D As Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Dim One As Boolean = False

        Cursor.Current = Cursors.WaitCursor


        Dim CText As String = "Select Text_Counter, Description, FileName, Office_Code from Standard_Text, Favorites where "
        CText += "Language_Code = 0 And Exercise_Code = 'T' and Exercise_Counter = Text_Counter and ("

        ' Each checked box adds "Tag <> 0 or ", so boxes tagged A and B give "(A <> 0 or B <> 0 or
        ' ", which is trimmed below.
        For Each D In GEd.Controls
            If D.CheckState = CheckState.Checked Then
                CText += D.Tag & " <> 0 or "
                One = True
            End If
        Next

        ' With nothing checked the text still ends in "and (", and dropping 5 characters leaves
        ' "...Text_Counter ". Otherwise dropping 4 characters removes the trailing " or " before
        ' the bracket is closed, giving "(A <> 0 or B <> 0) ".
        If CText.Substring(CText.Length - 1) = "(" Then
            CText = CText.Substring(0, Len(CText) - 5)
        Else
            CText = CText.Substring(0, Len(CText) - 4) + ") "
        End If

        ' Limits the results to the favorites of the practitioner selected in CM.
        CText += "and Practitioner_Code = " + CM.SelectedItem.Code.ToString
        CText += " order by Description"

        LB.Items.Clear()

        If DsExercises Is Nothing Then
            DsExercises = New CADORecordset
        End If

        DsExercises.Open(CText, DB, False)

        If DsExercises.EOF Then
            Beep()
            MsgBox("No topics with this search criteria found.", , Security.Title)
            LCount.Text = "Found List"
            Exit Sub
        End If

        paneSearch.Visible = False

        ' Uses the singular label for one match and the plural for any other count.
        If DsExercises.RecordCount = 1 Then
            LCount.Text = "Found: (1 Topic)"
        Else
            LCount.Text = "Found: (" & DsExercises.RecordCount & " Topics)"
        End If
        ' Only Description is listed, since LBSearchSelect returns at once in topic mode and never
        ' reads these rows by index.
        While Not DsExercises.EOF
            LB.Items.Add(DsExercises.Fields("Description").value.ToString)
            DsExercises.MoveNext()
        End While

        If LB.Items.Count > 0 Then
            LB.SelectedIndex = 0
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Builds a tree with one root node per favorite protocol that matches CSearchGroups' criteria,
    ''' and runs a second query per protocol to add its members as child nodes.
    ''' </summary>
    Private Sub SearchProtocols()
        Dim N As TreeNode
        Dim Name, Key As String
        Dim PMain As TreeNode

        IM.Visible = False
        ImList.Visible = False
        PHolder.Visible = True

        Cursor.Current = Cursors.WaitCursor
        TR.Nodes.Clear()

        ' The root's label is the short description and the full description joined by " - ".
        Dim CText As String = "Select Exercise_Short_Description + ' - '+ "
        CText += "Exercise_Description, Exercise.Exercise_Counter,"
        CText += "Exercise.Exercise_Code from Exercise, Favorites where Exercise.Exercise_Code = 'P' and "
        CText += "Exercise.Exercise_Counter = Favorites.Exercise_Counter and Favorites.Exercise_Code = 'P' and "
        CText += Me.CSearchGroups.GetSearchCriteria
        CText += " and Practitioner_Code = " + CM.SelectedItem.Code.ToString
        CText += " order by Exercise_Short_Description, Exercise_Description "

        If CText = "" Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        If DsProtocols Is Nothing Then
            DsProtocols = New CADORecordset
        End If

        DsProtocols.Open(CText, DB, False)

        If DsProtocols.EOF Then
            Beep()
            MsgBox("No protocols with this search criteria found.", , Security.Title)
            LCount.Text = "Found List:"
            Exit Sub
        End If

        If DsProtocols.RecordCount = 1 Then
            LCount.Text = "Found List: (1 Protocol)"
        Else
            LCount.Text = "Found List: (" & DsProtocols.RecordCount & " Protocols)"
        End If

        paneSearch.Visible = False

        While Not DsProtocols.EOF

            ' The root's tag is the code followed by the counter, for example "P" and 12 give
            ' "P12".
            Name = DsProtocols.Fields("Exercise_Code").Value & DsProtocols.Fields("Exercise_Counter").Value

            ' A null label becomes "MISSING", so the tree never holds an empty root.
            PMain = New TreeNode(IIf(IsDBNull(DsProtocols.Fields(0).Value), "MISSING", DsProtocols.Fields(0).Value))
            PMain.Tag = Name
            TR.Nodes.Add(PMain)


            ' The first half returns exercise members (Standard_Flag = 0) with their first picture
            ' (Picture_Seq = 0). The second half adds standard-text members, using constants in
            ' place of the columns they lack: code 'P', an empty picture and alignment, and no
            ' video. Ordering by Exercise_Seq keeps the members in protocol order.
            CText = "Select Exercise_Description, CommonName, Exercise.Exercise_Counter, "
            CText += "Exercise.Exercise_Code, Exercise_Seq, Picture, Alignment, HasVideo "
            CText += "from Exercise, Protocol, Picture where Exercise.Exercise_Counter = "
            CText += "Protocol.Exercise_Counter and Exercise.Exercise_Code = "
            CText += "Protocol.Exercise_Code and Picture.Exercise_Counter = "
            CText += "Exercise.Exercise_Counter and Picture_Seq = 0 and Picture.Exercise_Code = "
            CText += "Exercise.Exercise_Code and Standard_Flag = 0 and Protocol_Counter = "
            CText += DsProtocols.Fields("Exercise_Counter").Value & " and Language_Code = 0 Union All "
            CText += "Select Description, Description, Text_Counter, 'P', Exercise_Seq, '', '', False "
            CText += "from Protocol, Standard_Text where Text_Counter = Exercise_Counter and "
            CText += "Standard_Flag <> 0 And Protocol_Counter = "
            CText += DsProtocols.Fields("Exercise_Counter").Value & " order by Exercise_Seq"

            If DsExercises Is Nothing Then
                DsExercises = New CADORecordset
            End If

            ' DsExercises is reused and closed after each protocol, so after a protocol search it
            ' no longer holds an exercise list.
            DsExercises.Open(CText, DB, False)

            While Not DsExercises.EOF
                ' The common name is used only when the menu option is checked and the name is
                ' longer than one character.
                If FBase._ABSearchName_1.Checked And DBLen(DsExercises.Fields(1).Value) > 1 Then
                    Name = DsExercises.Fields(1).Value
                Else
                    Name = DsExercises.Fields(0).Value
                End If

                ' The key is code+counter, "|", the picture name, then T or F for video. For
                ' example, code E, counter 7, picture knee and video gives "E7|kneeT", and a text
                ' row gives "P<counter>|F".
                Key = DsExercises.Fields("Exercise_Code").Value & DsExercises.Fields("Exercise_Counter").Value & "|" _
                    & DsExercises.Fields("Picture").Value & IIf(CBool(DsExercises("HasVideo").value), "T", "F")

                N = New TreeNode(Name)
                N.Tag = Key
                PMain.Nodes.Add(N)
                DsExercises.MoveNext()
            End While
            DsExercises.Close()

            DsProtocols.MoveNext()

        End While


        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Sends topic and protocol searches to their own methods and handles the exercise search here,
    ''' showing results as a list when LB is visible and as pages of pictures otherwise.
    ''' </summary>
    Private Sub Search(Optional ByVal NoMessage As Boolean = False)
        Dim AString As String
        Dim Viewer As Leadtools.WinForms.RasterImageViewer
        Dim L As Label
        Dim PB As Button
        Dim CText As String


        If CmSearch.SelectedIndex = 2 Then
            SearchTopics()
        ElseIf CmSearch.SelectedIndex = 1 Then
            SearchProtocols()
        Else

            Cursor.Current = Cursors.WaitCursor

            LB.Items.Clear()
            PicturesClear()
            ' GetTabCriteria supplies the complete exercise query.
            CText = GetTabCriteria()

            If (Not CSearchGroups.HasOneFlag()) And (Not NoMessage) Then
            End If

            If DsExercises Is Nothing Then
                DsExercises = New CADORecordset
            End If
            DsExercises.Open(CText, DB, False)
            ' When nothing matches, the count, paging buttons and PicCount are reset, and every
            ' picture viewer, button and label is hidden, so no results from an earlier search
            ' stay on screen.
            If DsExercises.EOF Then
                Beep()
                MsgBox("No exercises with this search criteria found.", , Security.Title)
                IM.Visible = False
                If LB.Visible Then
                    PHolder.Visible = True
                End If
                LCount.Text = ""
                LB.Items.Clear()
                PBNext.Enabled = False
                PBPrev.Enabled = False
                PicCount = 0

                For Each Viewer In ImPic
                    Viewer.Visible = False
                Next

                For Each PB In PBPic
                    PB.Visible = False
                Next
                For Each L In LPic
                    L.Visible = False
                Next
                Exit Sub
            End If
            LCount.Visible = True

            paneSearch.Visible = False

            ' When PBNext is visible, the picture grid is showing, so a shorter label is used.
            If DsExercises.RecordCount = 1 Then
                If PBNext.Visible Then
                    LCount.Text = "1 Found"
                Else
                    LCount.Text = "Found: (1 Exercise)"
                End If
            ElseIf PBNext.Visible Then
                LCount.Text = "(" & DsExercises.RecordCount & " Exercises)"
            Else
                LCount.Text = "Found: (" & DsExercises.RecordCount & " Exercises)"
            End If

            If LB.Visible Then

                While Not DsExercises.EOF
                    ' NameType "C" selects the common name when it is longer than one character;
                    ' otherwise the first column is shown.
                    If NameType = "C" And DBLen(DsExercises.Fields("CommonName").Value) > 1 Then
                        AString = DsExercises.Fields("CommonName").Value
                    Else
                        AString = DsExercises.Fields(0).Value
                    End If

                    ' In demo mode for program "E", the first module flag that is set adds its
                    ' label. The flags are tested in order, so Module0 or Module1 wins over every
                    ' later one.
                    If Security.Program = "E" AndAlso Security.Demo Then
                        If DsExercises.Fields("Module0").Value Or DsExercises.Fields("Module1").Value Then
                            AString += " (Base Mod)"
                        ElseIf DsExercises.Fields("Module2").Value Then
                            AString += " (Elastic-Upper)"
                        ElseIf DsExercises.Fields("Module3").Value Then
                            AString += " (Elastic-Lower)"
                        ElseIf DsExercises.Fields("Module4").Value Then
                            AString += " (Ball)"
                        ElseIf DsExercises.Fields("Module5").Value Then
                            AString += " (AROM-Upper)"
                        ElseIf DsExercises.Fields("Module6").Value Then
                            AString += " (AROM-Lower)"
                        ElseIf DsExercises.Fields("Module7").Value Then
                            AString += " (Stretch)"
                        ElseIf DsExercises.Fields("Module8").Value Then
                            AString += " (Yoga)"
                        ElseIf DsExercises.Fields("Module9").Value Then
                            AString += " (Stabilization)"
                        ElseIf DsExercises.Fields("Module10").Value Then
                            AString += " (Pilates)"
                        ElseIf DsExercises.Fields("Module11").Value Then
                            AString += " (Aquatics)"
                        End If
                    End If


                    LB.Items.Add(AString)
                    DsExercises.MoveNext()
                End While
                ' The first item is selected when the list has entries; otherwise the placeholder
                ' is shown and the count is cleared.
                If LB.Visible And LB.Items.Count > 0 Then
                    LB.SelectedIndex = 0
                Else
                    IM.Visible = False
                    PHolder.Visible = True
                    LCount.Text = ""
                End If
            Else
                ' Paging starts at 0. A True result from PopulatePictures disables Next and False
                ' enables it, and Prev starts disabled on the first page.
                StartCounter = 0
                If PopulatePictures(0) = True Then
                    PBNext.Enabled = False
                Else
                    PBNext.Enabled = True
                End If
                PBPrev.Enabled = False
            End If


            Cursor.Current = Cursors.Arrow
        End If
    End Sub

    ''' <summary>
    ''' Moves DsExercises to the row that matches LB's selection, which works because the list was
    ''' filled in row order. It moves from the first row one step per index, so index 3 takes three
    ''' MoveNext calls.
    ''' </summary>
    Private Sub LBSearchSelect()

        If DsExercises Is Nothing Then
            Exit Sub
        End If

        If LB.SelectedIndex = -1 Then Exit Sub
        ' Topic rows have no picture columns, so topic mode does nothing here.
        If CmSearch.SelectedIndex = 2 Then Exit Sub

        DsExercises.MoveFirst()
        Dim Counter As Short = 0
        While Counter <> LB.SelectedIndex
            DsExercises.MoveNext()
            Counter += 1
        End While

        ' A row with no picture shows the placeholder instead of the viewer.
        If IsDBNull(DsExercises.Fields("Picture").Value) Then
            IM.Visible = False
            PHolder.Visible = True
        Else
            GetPicture(DsExercises.Fields("Picture").Value, DsExercises.Fields("Alignment").Value)
            IM.Visible = True
            ' The video button sits 27 pixels in from IM's bottom-right corner and is renamed with
            ' the row index.
            If CBool(DsExercises("HasVideo").value) Then
                PBIM.Top = IM.Height - 27
                PBIM.Left = IM.Width - 27
                PBIM.Name = "PBIM" + Counter.ToString
                PBIM.Visible = True
            Else
                PBIM.Visible = False
            End If
        End If


        LB.Focus()

    End Sub

    ''' <summary>
    ''' Fits IM into the area to the right of LB, keeping the shape set by the alignment code, then
    ''' loads the picture file into it.
    ''' </summary>
    Public Sub GetPicture(ByVal P As String, ByVal A As String)

        Dim Top, Left, Height, Width As Integer

        If IsDBNull(P) Then
            IM.Visible = False
            ImList.Visible = False
            PHolder.Visible = True
            Exit Sub
        End If

        PHolder.Visible = False
        ImList.Visible = False
        IM.Visible = True

        ' The area starts 5 pixels right of LB and 25 below its top, leaving a 10-pixel margin on
        ' the right and 50 pixels at the bottom.
        Width = TP.Width - LB.Width - LB.Left - 10
        Left = LB.Left + LB.Width + 5
        Top = LB.Top + 25
        Height = TP.Height - LB.Top - 50

        ' "V" is portrait, 5 wide to 8 high. For example, Width 300 and Height 600 gives 375 >
        ' 300, so Height becomes 480 and Top moves down (600-480)\2 = 60, making IM 300 by 480.
        If A = "V" Then
            If Height * 0.625 > Width Then
                Top = Top + (Height - Width * 1.6) \ 2
                Height = CInt(Width * 1.6)
            End If
            IM.Height = Height
            IM.Width = CInt(Height * 0.625)
            IM.Left = Left + (Width - Height * 0.625) \ 2
            IM.Top = Top
        ElseIf A = "H" Then
            If Width * 0.625 > Height Then
                Left = Left + (Width - Height * 1.6) \ 2
                Width = CInt(Height * 1.6)
            End If
            IM.Height = CInt(Width * 0.625)
            IM.Width = Width
            IM.Left = Left
            IM.Top = Top + (Height - Width * 0.625) \ 2
        Else
            If Width > Height Then
                IM.Height = Height
                IM.Width = Height
                IM.Left = Left + (Width - Height) \ 2
                IM.Top = Top
            Else
                IM.Height = Width
                IM.Width = Width
                IM.Left = Left
                IM.Top = Top + (Height - Width) \ 2
            End If
        End If

        ' The extension check ignores case, so "knee" becomes "knee.cmp" and "KNEE.CMP" is left as
        ' it is.
        If P.Substring(P.Length - 4).ToUpper <> ".CMP" Then P += ".cmp"

        ' If loading fails, the viewer is hidden and the placeholder shown.
        If Not LoadPic(IM, PicPath + P) Then
            IM.Visible = False
            PHolder.Visible = True
        End If


    End Sub

End Class
