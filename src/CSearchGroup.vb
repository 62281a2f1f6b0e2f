' Builds a group box of check editors, one per search-criterion row of a category, and places it
' on a tab page or form; it then turns the boxes' checked state into SQL text and back. A
' constructor calls Init, which reads the category and criterion data sets and tags each editor
' with its bracketed criterion column. Init wires CheckedChanged handlers according to TabId and
' assigns Group as its last step. GetCriteria, GetUpdateCriteria, GetInsertValues,
' GetExclusiveCriteria and SetCriteria all walk Group.Controls and use each editor's Tag as a
' column name. Group.Controls must therefore hold only check editors, and these methods may run
' only after construction.
Option Strict Off
Option Explicit On

Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win
Imports Infragistics.Win.Misc

''' <summary>
''' Each editor is also wrapped in a CCB and added to the inherited List; ClearCriteria walks List
''' while the other methods walk Group.Controls.
''' </summary>
Public Class CSearchGroup
    Inherits CollectionBase
    ''' <summary>
    ''' The group box built by Init; it stays Nothing until every editor has been added.
    ''' </summary>
    Public Group As Infragistics.Win.Misc.UltraGroupBox
    ''' <summary>
    ''' Number of columns last passed to Resize; it starts at 1 until Resize is called.
    ''' </summary>
    Public Columns As Short = 1
    ''' <summary>
    ''' Read from the category row's Exclusive field; GetCriteria uses it to select every box when
    ''' none is checked.
    ''' </summary>
    Public Exclusive As Boolean
    ''' <summary>
    ''' Negative values pick the kind of owning screen and which handlers are wired; values above -1
    ''' mean a custom tab whose criterion ids come from DsTabCriteria.
    ''' </summary>
    Private TabId As Short
    Private TP As UltraTabPageControl
    ''' <summary>
    ''' Late-bound, which Option Strict Off allows; CB_Click2 calls its SmartSearch method.
    ''' </summary>
    Private Parent As Object
    ''' <summary>
    ''' Holds the CCB wrappers that ClearCriteria unchecked, so that Undo can restore them.
    ''' </summary>
    Private UndoList As New CUndoList
    ''' <summary>
    ''' Set by the constructor before Init runs, because Init, GetCBSize and Resize all size and
    ''' space the editors from it.
    ''' </summary>
    Private NewStyle As Boolean = False

    ''' <summary>
    ''' Detaches the group box from the tab page, or otherwise from whatever parent it has, then
    ''' empties List; Shadows hides the CollectionBase Clear.
    ''' </summary>
    Public Shadows Sub Clear()

        If TP Is Nothing Then
            If Group.Parent IsNot Nothing Then Group.Parent.Controls.Remove(Group)
        Else
            TP.Controls.Remove(Group)
        End If

        MyBase.Clear()

    End Sub
    ''' <summary>
    ''' Width is the measured text plus 30 in new style, where the glyph is 18x18, or plus 20
    ''' otherwise. Height is the measured height plus 2 when the text has a y, j, g, q or p, else
    ''' plus 1. For example, text measuring 60x13 with no such letter gives 80x14 in old style and
    ''' 90x20 in new style.
    ''' </summary>
    Private Function GetCBSize(ByVal [S] As String, ByRef [G] As System.Drawing.Graphics, ByRef [F] As System.Drawing.Font) As System.Drawing.Size


        If NewStyle Then
            GetCBSize.Width = G.MeasureString(S, F).Width + 30
        Else
            GetCBSize.Width = G.MeasureString(S, F).Width + 20
        End If

        If InStr(S, "y") > 0 Or InStr(S, "j") > 0 Or InStr(S, "g") > 0 Or InStr(S, "q") > 0 Or InStr(S, "p") > 0 Then
            GetCBSize.Height = G.MeasureString(S, F).Height + 2
        Else
            GetCBSize.Height = G.MeasureString(S, F).Height + 1
        End If

        ' In new style the height is raised to at least 20.
        If NewStyle And GetCBSize.Height < 20 Then
            GetCBSize.Height = 20
        End If

        ' The Graphics passed in is disposed here, so every caller passes a fresh CreateGraphics
        ' result.
        G.Dispose()

    End Function
    ''' <summary>
    ''' Estimates the group box size before any editor exists. Width is the larger of the caption
    ''' width plus 42 and each criterion name's width plus 27. Height comes from the first name's
    ''' line height times the row count.
    ''' </summary>
    Private Function GetSize(ByVal CategoryId As Short, ByVal TabId As Short, ByRef [G] As System.Drawing.Graphics, ByRef [F] As System.Drawing.Font, ByVal [CatName] As String) As System.Drawing.Size

        Dim LineHeight As Integer = 0
        Dim Lines As Short = 0
        Dim P As DataRowComparer
        Dim D() As DataRow
        Dim K As Short
        Dim TabCrit As String = ""
        Dim Criteria As String
        Dim CoOrdMax As Integer

        '************************
        '* What is Query to Use *
        '************************

        DsSearchCriteria.MoveFirst()
        Criteria = "CategoryId = " + CategoryId.ToString + ""
        If TabId > -1 Then 'Custom Tab
            DsTabCriteria.MoveFirst()
            ' Skips to the first row of this tab; the next loop stops at the first row of another
            ' tab, so a tab's rows must be adjacent in DsTabCriteria.
            Do While DsTabCriteria.Fields("TabId").value <> TabId
                DsTabCriteria.MoveNext()
            Loop
            Do While Not DsTabCriteria.EOF AndAlso DsTabCriteria.Fields("TabId").value = TabId
                TabCrit += DsTabCriteria.Fields("CriteriaId").value & ", "
                DsTabCriteria.MoveNext()
            Loop
            ' Drops the trailing ", ", so "4, 7, " becomes "4, 7".
            TabCrit = TabCrit.Substring(0, TabCrit.Length - 2)
            Criteria += " and CriteriaId in (" + TabCrit + ")"
        End If

        D = DsSearchCriteria.DataTable.Select(Criteria)
        P = New DataRowComparer()
        System.Array.Sort(D, P)

        ' A category with no matching rows yields 0x0, and Init then hides the box.
        If (D.Length = 0) Then
            GetSize.Width = 0
            GetSize.Height = 0
            Exit Function
        End If

        ' Every row is assumed to share the first name's line height.
        LineHeight = G.MeasureString(D(0).Item("Name"), F).Height
        CoOrdMax = G.MeasureString([CatName], F).Width + 42

        For K = 0 To D.GetUpperBound(0)

            Lines = Lines + 1
            With G.MeasureString(D(K).Item("Name"), F)
                If .Width + 27 > CoOrdMax Then CoOrdMax = G.MeasureString(D(K).Item("Name"), F).Width + 27
            End With

        Next K

        ' With 3 rows and a line height of 13, this gives 39 + 3.3 + 20 = 62.3, which is stored as
        ' 62 in the Integer.
        LineHeight = LineHeight * Lines + Lines * 1.1 + 20

        GetSize.Width = CoOrdMax
        GetSize.Height = LineHeight

        G.Dispose()


    End Function
    ''' <summary>
    ''' Removes spaces, hyphens and slashes so a display name can become a control name; "Upper-Body
    ''' / Arm" becomes "UpperBodyArm". CB_Click matches names built this way, such as CBYoga and
    ''' GSpecialized.
    ''' </summary>
    Private Function StripName(ByVal [S] As String) As String

        S = S.Replace(" ", "")
        S = S.Replace("-", "")
        S = S.Replace("/", "")
        StripName = S

    End Function
    ''' <summary>
    ''' Creates the box and its editors in order. It casts the form by TabId, finds the category
    ''' row, sizes and styles the box, and builds the row filter. It then creates, positions, wires
    ''' and possibly disables one editor per sorted row, stacking them downward.
    ''' </summary>
    Private Sub Init(ByVal CategoryId As Short, ByVal TId As Short, ByVal X As Integer, ByVal Y As Integer, ByRef F As System.Windows.Forms.Form, ByRef TabP As UltraTabPageControl)
        Dim I As Short

        Dim C As Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Dim G As System.Drawing.Graphics
        Dim Gb As Infragistics.Win.Misc.UltraGroupBox = New Infragistics.Win.Misc.UltraGroupBox()
        Dim D() As DataRow
        Dim P As DataRowComparer
        Dim K As Short
        Dim W, H As Integer

        Dim TabFilter As FmTabFilter = Nothing
        Dim TabCriteria As FmTabCriteria = Nothing
        Dim FmCriteria As FmCriteria = Nothing
        Dim FmProt1 As FmProt1 = Nothing
        Dim FmReport As FmReport = Nothing
        Dim FmAddTab3 As FmAddTab3 = Nothing
        Dim FmAddTab4 As FmAddTab4 = Nothing
        Dim Q As New CADORecordset
        Dim Criteria As String

        TabId = TId

        TP = TabP
        ' F is converted to a specific screen class so that class's CB_Click can be wired later.
        ' When a tab page is given, F is Nothing and these variables stay Nothing.
        If TabId = -1 Then
            TabFilter = F
        ElseIf TabId = -2 Then
            TabCriteria = F
        ElseIf TabId = -3 Then
            FmCriteria = F
        ElseIf TabId = -6 Then
            FmProt1 = F
        ElseIf TabId = -7 Then
            FmReport = F
        ElseIf TabId = -8 Then
            FmAddTab3 = F
        ElseIf TabId = -9 Then
            FmAddTab4 = F
        End If

        DsSearchCategory.MoveFirst()
        ' Leaves the category recordset positioned on the requested category, whose Name and
        ' Exclusive are read next.
        Do While DsSearchCategory.Fields("CategoryId").value <> CategoryId : DsSearchCategory.MoveNext() : Loop

        '******************************
        '* Create the Group of Buttns *
        '******************************
        Gb.Name = "G" + StripName(DsSearchCategory.Fields("Name").Value)
        Gb.Text = DsSearchCategory.Fields("Name").Value & ":"
        Exclusive = DsSearchCategory.Fields("Exclusive").Value


        '**********************************
        '* Resize if we MUST HAVE SPACE!!! *
        '**********************************
        If TP Is Nothing Then
            ' Measuring uses the form's or the tab page's Graphics; GetSize disposes it.
            Gb.Size = GetSize(CategoryId, TabId, F.CreateGraphics, Gb.Font, Gb.Text)
        Else
            Gb.Size = GetSize(CategoryId, TabId, TP.CreateGraphics, Gb.Font, Gb.Text)
        End If

        Gb.Left = X
        Gb.Top = Y


        Gb.UseAppStyling = False

        If NewStyle Then
            Gb.Appearance.BackColor = Color.White
            Gb.BorderStyle = Misc.GroupBoxBorderStyle.Etched
            Gb.CaptionAlignment = Misc.GroupBoxCaptionAlignment.Justify
            Gb.HeaderAppearance.ForeColor = Color.FromArgb(2, 104, 159)
            Gb.HeaderAppearance.FontData.Bold = DefaultableBoolean.True
            Gb.HeaderAppearance.FontData.SizeInPoints = 10
        Else
            Gb.BorderStyle = Misc.GroupBoxBorderStyle.Standard
            Gb.HeaderAppearance.ForeColor = Color.Black

        End If

        '**************************
        '* What is Query to Use ?? *
        '**************************

        Criteria = "CategoryId = " + CategoryId.ToString

        ' When Security.Program is "E", rows flagged NotExpert are excluded.
        If Security.Program = "E" Then Criteria += " and NotExpert = False"

        ' Custom tabs limit rows to the tab's criterion ids, scanned the same way as in GetSize.
        If TabId > -1 Then 'Custom Tab
            Criteria += " and CriteriaId in ("
            DsTabCriteria.MoveFirst()
            Do While (DsTabCriteria.Fields("TabId").value <> TabId)
                DsTabCriteria.MoveNext()
            Loop
            Do While Not DsTabCriteria.EOF AndAlso DsTabCriteria.Fields("TabId").value = TabId
                Criteria += DsTabCriteria.Fields("CriteriaId").value & ", "
                DsTabCriteria.MoveNext()
            Loop
            Criteria = Criteria.Substring(0, Criteria.Length - 2)
            Criteria += ") "
        ElseIf (TabId = -5 Or TabId = -6 Or TabId = -7) And CategoryId = 3 Then
            ' On screens -5, -6 and -7, two fixed criterion ids are left out for category 3 and
            ' two others for category 9.
            Criteria += " and CriteriaId not in (97,98) "
        ElseIf (TabId = -5 Or TabId = -6 Or TabId = -7) And CategoryId = 9 Then
            Criteria += " and CriteriaId not in (108,109) "
        End If

        ' Position of the first editor: left 4, top 25 in new style or 15 otherwise; Resize starts
        ' from the same offsets.
        W = 4
        If NewStyle Then
            H = 25
        Else
            H = 15
        End If

        D = DsSearchCriteria.DataTable.Select(Criteria)
        P = New DataRowComparer()
        System.Array.Sort(D, P)

        ' With no rows the box is hidden and the loop below runs zero times, because GetUpperBound
        ' is -1.
        If D.Length = 0 Then Gb.Visible = False

        For K = 0 To D.GetUpperBound(0)

            C = New UltraWinEditors.UltraCheckEditor()
            C.ForeColor = Color.Black
            If NewStyle Then
                C.GlyphInfo = New RadioButtonImageGlyphInfo(New System.Drawing.Size(18, 18), My.Resources.Uncheck, My.Resources.Checked, My.Resources.Uncheck, My.Resources.Checked, My.Resources.Uncheck, My.Resources.Checked, My.Resources.Uncheck, My.Resources.Checked, My.Resources.Uncheck, My.Resources.Checked)
            End If

            ' On screen -5 one name is shown with a different label, while Name and Tag still come
            ' from the row.
            If TabId = -5 And D(K).Item("Name") = "Thera-Band®" Then
                C.Text = "Elastic"
            Else
                C.Text = D(K).Item("Name")
            End If
            C.Name = "CB" + StripName(D(K).Item("Name"))
            ' The Criteria column in brackets becomes the SQL column name used by every
            ' query-building method.
            C.Tag = "[" & D(K).Item("Criteria") & "]"
            If TP Is Nothing Then
                ' On a form the row name is measured; on a tab page the displayed text is
                ' measured.
                C.Size = GetCBSize(D(K).Item("Name"), F.CreateGraphics, C.Font)
            Else
                C.Size = GetCBSize(C.Text, TP.CreateGraphics, C.Font)
            End If
            C.Left = W
            C.Top = H


            ' The handler depends on TabId: screens -1, -2, -3, -6, -8 and -9 use their form's
            ' CB_Click, while -4 and -7 get no handler.
            If TabId = -1 Then
                AddHandler C.CheckedChanged, AddressOf TabFilter.CB_Click
            ElseIf TabId = -2 Then
                AddHandler C.CheckedChanged, AddressOf TabCriteria.CB_Click
            ElseIf TabId = -3 Then
                AddHandler C.CheckedChanged, AddressOf FmCriteria.CB_Click
            ElseIf TabId = -4 Then  ' Favorites Search Screen

            ElseIf TabId = -5 Then
                ' CB_Click is wired only for category 3 on screen -5, and it searches TP.Controls,
                ' so this case needs a tab page.
                If CategoryId = 3 Then
                    AddHandler C.CheckedChanged, AddressOf CB_Click
                End If

                ' When the SmartSearch registry value is "True", each change asks Parent to re-run
                ' SmartSearch.
                If GetReg("SmartSearch", "False") = "True" Then
                    AddHandler C.CheckedChanged, AddressOf CB_Click2
                End If

            ElseIf TabId = -6 Then
                AddHandler C.CheckedChanged, AddressOf FmProt1.CB_Click
            ElseIf TabId = -7 Then  ' Report Screen

            ElseIf TabId = -8 Then
                AddHandler C.CheckedChanged, AddressOf FmAddTab3.CB_Click


            ElseIf TabId = -9 Then
                AddHandler C.CheckedChanged, AddressOf FmAddTab4.CB_Click
            Else

                If GetReg("SmartSearch", "False") = "True" Then
                    AddHandler C.CheckedChanged, AddressOf CB_Click2
                End If
            End If
            ' When Security.Program is "A", rows marked NotActive get a disabled editor.
            If (Security.Program = "A") AndAlso D(K).Item("NotActive") Then C.Enabled = False


            '************************************************
            '* Check for "Active Exercises in Modules Owned *
            '************************************************
            If Security.Program = "E" And TabId <> 31 And TabId <> -4 And TabId <> -6 And TabId <> -19 And TabId <> -17 Then

                ' An editor is disabled when no Exercise row has its flag set in any owned module.
                ' With modules 0 and 3 owned and tag [X], the query is "... where [X] = True and
                ' (Module0 = True or Module3 = True)". A tab page whose title starts with "*"
                ' keeps its editors enabled.
                If Not Security.Demo Then
                    Criteria = "Select Exercise_Counter from Exercise where " & C.Tag & " = True and ("
                    For I = 0 To 25
                        If Security.GetModule(I) Then Criteria += "Module" + Trim(I) + " = True or "
                    Next
                    ' Cuts the trailing "or " (3 characters) before closing the parenthesis.
                    Criteria = Criteria.Substring(0, Len(Criteria) - 3) + ")"
                    Q.Open(Criteria, db, False)
                    If Q.EOF Then

                        If TP Is Nothing Then
                            C.Enabled = False
                        Else
                            If TP.Text.Length > 0 Then
                                If TP.Text.Substring(0, 1) <> "*" Then
                                    C.Enabled = False
                                End If
                            End If
                        End If
                    End If
                    Q.Close()
                End If
            End If

            Gb.Controls.Add(C)
            ' The editor goes into the box's Controls and its CCB wrapper into List, giving two
            ' parallel collections.
            List.Add(New CCB(C))

            ' New style adds a 5-pixel gap between editors, except on tab pages shorter than 430.
            If NewStyle Then
                If Not TP Is Nothing AndAlso TP.Height < 430 Then
                    H += C.Size.Height
                Else
                    H += C.Size.Height + 5
                End If
            Else
                H += C.Size.Height
            End If

            ' The box grows with each editor to 4 pixels below the latest one, replacing GetSize's
            ' height estimate.
            Gb.Height = C.Top + C.Height + 4
        Next K
        ' Group is set only once every editor exists.
        Group = Gb

    End Sub

    ''' <summary>
    ''' Calls Parent.SmartSearch with no arguments; Parent must provide such a method at run time.
    ''' </summary>
    Private Sub CB_Click2(ByVal sender As System.Object, ByVal E As System.EventArgs)

        '*********************************
        '* SmartSearch Call GetCriteria!! *
        '*********************************
        Parent.SmartSearch()

    End Sub


    ''' <summary>
    ''' C is an extra WHERE fragment. Each editor is enabled only if some Exercise row has its flag
    ''' and matches C, and for program "E" also belongs to an owned module.
    ''' </summary>
    Public Sub SmartSearch(ByVal [C] As String)

        '*****************************************************
        '* Check to see if Modules Owned have selected exers *
        '*****************************************************

        Dim Q As New CADORecordset
        Dim I As Integer
        Dim St As String

        For Each U As UltraWinEditors.UltraCheckEditor In Group.Controls

            ' An empty fragment re-enables every editor without querying.
            If [C] = "" Then
                U.Enabled = True
            Else

                St = "Select * from Exercise where " & U.Tag & " = True and " & C
                If Security.Program = "E" Then
                    St += " and ("
                    For I = 0 To 25
                        If Security.GetModule(I) Then St += "Module" & I & " = True or "
                    Next
                    ' Removes the trailing " or " (4 characters), so "...Module2 = True or "
                    ' becomes "...Module2 = True) ".
                    St = St.Substring(0, Len(St) - 4) + ") "
                End If
                Q.Open(St, db, False)
                If Q.EOF Then
                    U.Enabled = False
                Else
                    U.Enabled = True
                End If
                Q.Close()
            End If
        Next

    End Sub
    ''' <summary>
    ''' Shows or hides dependent group boxes on the tab page when the sender's tag is the infant,
    ''' child, yoga or pilates flag. Boxes are found by caption text, and any box that gets hidden
    ''' has all its editors unchecked.
    ''' </summary>
    Private Sub CB_Click(ByVal sender As System.Object, ByVal E As System.EventArgs)

        Dim KO As UltraWinEditors.UltraCheckEditor = sender
        Dim Check As UltraWinEditors.UltraCheckEditor = Nothing
        Dim Ck As UltraWinEditors.UltraCheckEditor
        Dim Ub As UltraGroupBox
        Dim Hide1, Hide2 As Boolean
        Hide1 = False
        Hide2 = False

        If KO.Tag = "[Infant_Flag]" Or KO.Tag = "[Child_Flag]" Or KO.Tag = "[Yoga_Flag]" Or KO.Tag = "[Pilates_Flag]" Then

            For Each C As Control In TP.Controls
                ' Group boxes are recognised by their full type name string.
                If C.GetType().ToString = "Infragistics.Win.Misc.UltraGroupBox" Then
                    Ub = C
                    If C.Text = "Pediatric Type:" And KO.Name.StartsWith("CBPed") Then
                        For Each T As Control In TP.Controls
                            If T.Name = "GSpecialized" Then
                                For Each R As Control In T.Controls
                                    ' Check becomes the first other CBPed editor inside the
                                    ' GSpecialized box.
                                    If R.Name.StartsWith("CBPed") And Not R.Name = KO.Name Then Check = R : Exit For
                                Next
                                Exit For
                            End If
                        Next
                        ' Pediatric Type stays visible when the sender is unchecked or the other
                        ' pediatric box is checked; otherwise it is hidden and cleared.
                        If KO.Checked = False Or Check.Checked = True Then
                            Ub.Visible = True
                            Hide1 = True
                        Else
                            Ub.Visible = False
                            Hide1 = False
                            For Each Ck In Ub.Controls
                                Ck.Checked = False
                            Next
                        End If
                        Exit For
                    ElseIf C.Text = "Exercise Type:" And KO.Name.StartsWith("CBPed") Then
                        For Each T As Control In TP.Controls
                            If T.Name = "GSpecialized" Then
                                For Each R As Control In T.Controls
                                    If R.Name.StartsWith("CBPed") And Not R.Name = KO.Name Then Check = R : Exit For
                                Next
                                Exit For
                            End If
                        Next
                        ' Exercise Type uses the opposite test: it is visible only while the
                        ' sender is checked and the other pediatric box is not.
                        If Not (KO.Checked = False Or Check.Checked = True) Then
                            Ub.Visible = True
                            Hide1 = True
                        Else

                            Ub.Visible = False
                            Hide1 = False
                            For Each Ck In Ub.Controls
                                Ck.Checked = False
                            Next
                        End If
                    Else
                        ' Yoga Type and Pilates Level are shown while CBYoga or CBPilates is
                        ' unchecked, and hidden and cleared once it is checked.
                        If C.Text = "Yoga Type:" And KO.Name = "CBYoga" Then
                            If KO.Checked = False Then
                                Ub.Visible = True
                                Hide2 = True
                            Else
                                Ub.Visible = False
                                Hide2 = False
                                For Each Ck In Ub.Controls
                                    Ck.Checked = False
                                Next
                            End If
                            Exit For
                        ElseIf C.Text = "Pilates Level:" And KO.Name = "CBPilates" Then
                            If KO.Checked = False Then
                                Ub.Visible = True
                            Else
                                Ub.Visible = False
                                For Each Ck In Ub.Controls
                                    Ck.Checked = False
                                Next
                            End If
                            Exit For
                        End If
                    End If
                End If
            Next
        End If


    End Sub

    ''' <summary>
    ''' NewStyle and Parent are set before Init because Init reads NewStyle while sizing; the form
    ''' argument is Nothing here.
    ''' </summary>
    Public Sub New(ByVal CategoryId As Short, ByVal TabId As Short, ByVal Cols As Short, ByVal X As Integer, ByVal Y As Integer, ByRef TP As UltraTabPageControl, ByRef P As Object, Optional ByVal NStyle As Boolean = False)

        '*************************************
        '* How do we know what TAB to use!!!!
        '*************************************
        NewStyle = NStyle
        Parent = P
        Init(CategoryId, TabId, X, Y, Nothing, TP)

    End Sub
    ''' <summary>
    ''' Same as the tab-page constructor, but the box is measured against the form and the tab page
    ''' is Nothing.
    ''' </summary>
    Public Sub New(ByVal CategoryId As Short, ByVal TabId As Short, ByVal Cols As Short, ByVal X As Integer, ByVal Y As Integer, ByRef F As System.Windows.Forms.Form, ByRef P As Object, Optional ByVal NStyle As Boolean = False)

        '*************************************
        '* How do we know what TAB to use!!!!
        '*************************************
        NewStyle = NStyle
        Parent = P
        Init(CategoryId, TabId, X, Y, F, Nothing)


    End Sub
    ''' <summary>
    ''' Lays editors out top to bottom in Cols columns, filling each column before moving right.
    ''' With 7 editors and 3 columns, each column holds 3, giving columns of 3, 3 and 1. Cols must
    ''' be at least 1 because it divides the count.
    ''' </summary>
    Public Sub Resize(ByVal Cols As Short)

        Dim C As Infragistics.Win.UltraWinEditors.UltraCheckEditor

        Dim T As Integer, Col As Integer
        Dim Hght As Short = 0
        Dim Rows As Short = 1
        Dim CCount As Short = 0
        Dim W As Short = 0
        Dim Last As Short = 0
        Dim H As Long
        Dim CWidth As Short

        Col = 4
        T = IIf(NewStyle, 25, 15)
        C = Nothing
        H = 1000
        ' Editors per column is the count divided by Cols, rounded up.
        CWidth = (Group.Controls.Count \ Cols)
        If Group.Controls.Count Mod Cols > 0 Then CWidth = CWidth + 1
        For Each C In Group.Controls
            CCount = CCount + 1
            If C.Width > W Then W = C.Width
            C.Left = Col
            C.Top = T

            If CCount = CWidth Then
                ' A finished column moves the next one right by its widest editor plus 1 and
                ' resets the top.
                Col = Col + W + 1
                T = IIf(NewStyle, 25, 15)
                CCount = 0
                Last = W
                W = 0
                Rows += 1
            Else
                ' Within a column the left edge stays the same and the next editor goes below the
                ' last, with 5 extra pixels in new style.
                Col = C.Left
                T = C.Top + C.Height + IIf(NewStyle, 5, 0)
            End If
            If C.Height < H Then H = C.Height
            If C.Top + C.Height > Hght Then Hght = C.Top + C.Height
        Next
        Group.Height = Hght + 3
        ' When the last editor closed a column, W was reset to 0, so Last supplies that column's
        ' width.
        Group.Width = C.Left + IIf(W = 0, Last, W) + 4
        Columns = Cols

    End Sub
    ''' <summary>
    ''' ORs a "&lt;&gt; 0" test for each checked editor, so checked [A] and [B] give "([A] &lt;&gt;
    ''' 0 or [B] &lt;&gt; 0)". It returns "" when nothing qualifies.
    ''' </summary>
    Public Function GetCriteria() As String

        Dim C As Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Dim B As String

        B = ""

        For Each C In Group.Controls
            If C.Checked Then
                B += C.Tag & " <> 0 or "
            End If
        Next
        ' An exclusive group with fewer than 4 editors, nothing checked and TabId below 50 ORs
        ' every editor instead.
        If Group.Controls.Count < 4 And B = "" And Exclusive And TabId < 50 Then
            For Each C In Group.Controls
                B += C.Tag & " <> 0 or "
            Next
        End If


        ' Removes the final " or " (4 characters) and wraps the result in parentheses.
        If Len(B) > 0 Then B = "(" + B.Remove(Len(B) - 4, 4) + ")"
        GetCriteria = B

    End Function
    ''' <summary>
    ''' Builds an UPDATE SET list covering every editor, with -1 for checked and 0 for unchecked,
    ''' such as "[A] = -1, [B] = 0".
    ''' </summary>
    Public Function GetUpdateCriteria() As String

        Dim C As Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Dim B As String

        B = ""

        For Each C In Group.Controls
            If C.Checked Then
                B += C.Tag & " = -1, "
            Else
                B += C.Tag & " = 0, "
            End If
        Next

        If Len(B) > 0 Then B = B.Remove(Len(B) - 2, 2)
        GetUpdateCriteria = B

    End Function
    ''' <summary>
    ''' Fills a column list and a value list in the same order, such as "[A], [B]" and "-1,0"; both
    ''' stay "" when the box is empty.
    ''' </summary>
    Public Sub GetInsertValues(ByRef Flags As String, ByRef Vals As String)


        Flags = ""
        Vals = ""
        Dim C As Infragistics.Win.UltraWinEditors.UltraCheckEditor

        For Each C In Group.Controls
            If C.Checked Then
                Flags += C.Tag & ", "
                Vals = Vals + "-1,"
            Else
                Flags += C.Tag & ", "
                Vals = Vals + "0,"
            End If
        Next

        If Len(Flags) > 0 Then
            Flags = Flags.Remove(Len(Flags) - 2, 2)
            Vals = Vals.Remove(Len(Vals) - 1, 1)
        End If

    End Sub
    ''' <summary>
    ''' Checks each editor whose tag appears in C as a whole word, that is, not touching a letter on
    ''' either side. It never unchecks, and only the first occurrence of each tag is examined.
    ''' </summary>
    Public Sub SetCriteria(ByVal [C] As String)

        '*******************************
        '* Given a criteria Set buttons*
        '*******************************

        Dim Co As Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Dim S As String
        Dim I As Integer

        ' Both sides are upper-cased, so matching ignores case.
        C = C.ToUpper

        For Each Co In Group.Controls
            S = CStr(Co.Tag)
            S = S.ToUpper
            ' InStr is 1-based, so subtracting 1 gives the 0-based index used by Substring and
            ' Char.IsLetter.
            I = InStr(C, S) - 1
            If I >= 0 Then
                ' A match at the very start has no preceding character, so only the following one
                ' is tested.
                If I = 0 And Not Char.IsLetter(C, I + Len(S)) Then
                    Co.Checked = True
                ElseIf Not (Char.IsLetter(C.Substring(I - 1, 1)) Or Char.IsLetter(C.Substring(I + Len(S), 1))) Then
                    Co.Checked = True
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' With more than 3 editors and none checked, returns "(([A] = 0 and [B] = 0 and ...) or
    ''' (Both_Flag &lt;&gt; 0))". Any checked editor, or 3 or fewer editors, gives "".
    ''' </summary>
    Public Function GetExclusiveCriteria() As String

        Dim C As Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Dim S As String

        S = "(("
        If Group.Controls.Count > 3 Then 'Don't allow except for Non-Exclusive lists with more than 3 items.
            For Each C In Group.Controls
                If Not C.Checked Then
                    S += C.Tag & " = 0 and "
                Else
                    GetExclusiveCriteria = ""
                    Exit Function
                End If
            Next
        End If

        If Len(S) > 2 Then
            ' Removes the final " and " (5 characters) before appending the Both_Flag alternative.
            S = S.Substring(0, Len(S) - 5) + ") or (Both_Flag <> 0))"
        Else
            S = ""
        End If

        GetExclusiveCriteria = S

    End Function
    Public Sub ClearCriteria(Optional ByVal UndoFlag As Boolean = True)

        Dim CaC As CCB
        Dim O As Object

        ' A fresh undo set starts on each recorded clear.
        If UndoFlag Then UndoList.Clear()

        For Each CaC In List

            ' Unchecking fires the CheckedChanged handlers wired in Init.
            If CaC.CB.Checked Then
                CaC.CB.Checked = False
                If UndoFlag Then
                    O = CaC
                    UndoList.Add(O)
                    CaC = O
                End If
            End If
            ' Re-enables an editor whose wrapper reports Enabled, undoing disabling done by
            ' SmartSearch.
            If CaC.Enabled And Not CaC.CB.Enabled Then CaC.CB.Enabled = True

        Next

    End Sub
    Public Sub Undo()

        ' Clears without recording, so the saved list survives until it is restored, then empties
        ' it.
        ClearCriteria(False)
        UndoList.CheckBoxes()
        UndoList.Clear()

    End Sub
    ''' <summary>
    ''' True as soon as any editor is checked.
    ''' </summary>
    Public Function HasOneFlag() As Boolean

        Dim CB As UltraWinEditors.UltraCheckEditor
        For Each CB In Group.Controls
            If CB.Checked Then HasOneFlag = True : Exit Function
        Next

        HasOneFlag = False

    End Function
    Public Sub Enable(ByVal F As Boolean)

        Dim KB As UltraWinEditors.UltraCheckEditor

        ' Every editor's Checked is set to F only while the group is still enabled, so disabling
        ' unchecks all. Enabling an already enabled group checks all, and enabling a disabled one
        ' leaves states unchanged.
        If Group.Enabled Then
            For Each KB In Group.Controls
                KB.Checked = F
            Next
        End If
        Group.Enabled = F

    End Sub
    ''' <summary>
    ''' The group takes Start, and its editors are numbered from 0 inside it; Start + 1 is returned
    ''' for the next group.
    ''' </summary>
    Public Function SetTabOrder(ByVal Start As Short) As Short

        Dim K As UltraWinEditors.UltraCheckEditor
        Dim I As Integer = 0

        Group.TabIndex = Start

        For Each K In Group.Controls
            K.TabIndex = I
            I += 1
        Next
        SetTabOrder = Start + 1

    End Function

End Class
