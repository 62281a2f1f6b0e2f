' Builds a set of tab wrapper objects on an UltraTabControl from the rows of a Tabs table, and
' passes UI commands on to those wrappers. The constructor stores the control, the exercise
' collection and the AllTabs flag before calling CreateTabs, which reads them. RefreshTabs empties
' both the list and the control, then rebuilds them. Most forwarding methods find the wrapper
' whose TPName equals the selected page's name and stop at the first match. ClearScreen,
' TabChange, UpdateExercises and Resize instead act on every wrapper.
Imports Infragistics.Win.UltraWinTabControl

Public Class CTabs
    Inherits CollectionBase

    Private TB As UltraTabControl
    Private Exercises As CExercises
    ''' <summary>
    ''' When False, CreateTabs skips the rows for ids -7, -15, -16, -18 and -20, and skips
    ''' protocol-flagged rows that fall to Case Else, so those tabs are never added.
    ''' </summary>
    Private AllTabs As Boolean
    ''' <summary>
    ''' Sends focus only to the wrapper of the selected page; nothing happens if no wrapper name
    ''' matches.
    ''' </summary>
    Public Sub LBFocus()
        For I As Integer = 0 To List.Count - 1
            If List(I).TPName = TB.SelectedTab.TabPage.Name Then
                List(I).LBFocus()
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Compares the captions of the control's tabs, not the list entries, and returns False when no
    ''' caption matches.
    ''' </summary>
    Public Function IsTab(ByVal S As String) As Boolean
        For I As Integer = 0 To TB.Tabs.Count - 1
            If TB.Tabs(I).Text = S Then
                Return True
            End If
        Next
        Return False
    End Function
    Private Sub CreateTabs()
        Dim rsTabs As New CADORecordset
        Dim ProtocolTab As CTabProtocol = Nothing
        Dim CustomTab1 As Boolean = False
        Dim CustomTab2 As Boolean = False
        Dim SQL As String
        ' Saves the visibility so the control can stay hidden while tabs are added and be shown
        ' again only if it was visible on entry.
        Dim Visible As Boolean = TB.Visible

        TB.Visible = False

        SQL = "Select TabId, ProtocolFlag, Name from Tabs where VisibleFlag = True and "


        ' The first branch that matches picks the filter, so the Theraband menu state with a
        ' checked option overrides the program code. Each of those three menu branches also admits
        ' ids 33, 34 and 35.
        If FBase.ABTherabandTabs.Visible And FBase.ABExpertTabs.Checked Then
            SQL &= "(ExpertFlag <> 0 or TabId in (33,34,35)) "

        ElseIf FBase.ABTherabandTabs.Visible And FBase.ABExerciseProTabs.Checked Then
            SQL &= "(ProFlag <> 0 or TabId in (33,34,35)) "


        ElseIf FBase.ABTherabandTabs.Visible And FBase.ABActiveCareTabs.Checked Then
            SQL &= "(ActiveFlag <> 0 or TabId in (33,34,35)) "

        ElseIf Security.Program = "B" Then
            SQL &= "TabId in (-15,-14,-13,-11,-16,-7,33,34,35) "
        ElseIf Security.Program = "A" Then
            SQL &= "ActiveFlag <> 0 "
        ElseIf Security.Program = "P" Then
            SQL &= "(ProFlag <> 0 "
            If GetReg("Theraband", "False") = "True" Then
                SQL &= "or (TabId in (-15,-14,-11,33,34,35)) "
            End If
            SQL &= ") "
        ElseIf Security.Program = "E" Then
            ' With the Theraband registry value "True" the clause becomes "(ExpertFlag <> 0 or
            ' TabId = 32) and TabId <> 31"; otherwise it becomes "(ExpertFlag <> 0 )". The
            ' parentheses balance either way.
            SQL &= "(ExpertFlag <> 0  "
            If GetReg("Theraband", "False") = "True" Then
                SQL &= "or TabId = 32) and TabId <> 31 "
            Else
                SQL &= ") "
            End If
        ElseIf Security.Program = "T" Then
            SQL &= "TherabandFlag <> 0  "
        Else
            MsgBox("Error in tabs.", , Security.Title)
            End
        End If

        ' Program B sorts by a second ordering column; all other codes use TabOrder.
        If Security.Program = "B" Then
            SQL &= "order by TabOrder2"
        Else
            SQL &= "order by TabOrder"
        End If

        rsTabs.Open(SQL, DB, False)
        ' Each accepted row adds one tab through TB.Tabs.Add inside its wrapper's constructor
        ' call, so the tab order follows the query order. A row skipped by a condition adds no
        ' tab.
        Do Until rsTabs.EOF
            Select Case CInt(rsTabs.Fields("TabId").Value)
                Case -1
                    Dim Tmp As New CTabFind(-1, TB.Tabs.Add, Exercises)

                    List.Add(Tmp)
                ' These ids become protocol tabs whatever AllTabs is. ProtocolTab always holds the
                ' last protocol wrapper created.
                Case -13, -12, -4
                    ProtocolTab = New CTabProtocol(rsTabs.Fields("TabId").Value, TB.Tabs.Add, Exercises)
                    List.Add(ProtocolTab)
                Case -5
                    Dim Tmp As New CTab(-5, TB.Tabs.Add, Nothing, Exercises)

                    List.Add(Tmp)
                Case -6
                    ' The topic tab for id -6 is added only while the APTA registry value is still
                    ' its default "False".
                    If GetReg("APTA", "False") = "False" Then
                        Dim Tmp As New CTabTopic(-6, TB.Tabs.Add, Exercises)
                        List.Add(Tmp)
                    End If
                Case -7
                    If AllTabs Then
                        Dim Tmp As New CTabClient(TB.Tabs.Add, Exercises)


                        List.Add(Tmp)
                    End If
                Case -10
                    Dim Tmp As New CTabInfo(TB.Tabs.Add, Exercises)

                    List.Add(Tmp)
                    CustomTab1 = True
                    CustomTab2 = True
                Case -11
                    Dim Tmp As New CTabTopic(-11, TB.Tabs.Add, Exercises)

                    List.Add(Tmp)
                Case -14
                    Dim Tmp As New CTabTopic(-14, TB.Tabs.Add, Exercises)

                    List.Add(Tmp)
                Case -15
                    If AllTabs Then
                        Dim Tmp As New CTabInfo3(TB.Tabs.Add, Exercises)

                        List.Add(Tmp)
                        CustomTab1 = True
                        CustomTab2 = True
                    End If
                Case -16
                    If AllTabs Then
                        Dim Tmp As New CTabInfo4(TB.Tabs.Add, Exercises)

                        List.Add(Tmp)
                        CustomTab1 = True
                        CustomTab2 = True
                    End If
                Case -17
                    Dim Tmp As New CTabFavorite(TB.Tabs.Add, Exercises)

                    List.Add(Tmp)
                Case -18

                    If AllTabs Then
                        Dim Tmp As New CTabInfo5(TB.Tabs.Add, Exercises)

                        List.Add(Tmp)
                    End If
                Case -19
                    Dim Tmp As New CTabSpecial(-19, TB.Tabs.Add, Nothing, Exercises)

                    List.Add(Tmp)
                Case -20
                    If AllTabs Then
                        Dim Tmp As New CTabSpecial(-20, TB.Tabs.Add, Nothing, Exercises)

                        List.Add(Tmp)
                    End If
                Case 31
                    Dim Tmp As New CTabSpecial(31, TB.Tabs.Add, Nothing, Exercises)

                    List.Add(Tmp)
                Case Else
                    ' Rows flagged as protocol become protocol tabs only when AllTabs is set. All
                    ' remaining rows become plain CTab wrappers that use their own id.
                    If rsTabs.Fields("ProtocolFlag").Value Or rsTabs.Fields("TabId").value = -13 Then
                        If AllTabs Then
                            ProtocolTab = New CTabProtocol(rsTabs.Fields("TabId").Value, TB.Tabs.Add, Exercises)
                            List.Add(ProtocolTab)
                        End If
                    Else
                        If rsTabs.Fields("TabId").Value = 1000 Then
                            CustomTab1 = True
                        ElseIf rsTabs.Fields("TabId").Value = 1001 Then
                            CustomTab2 = True
                        End If

                        Dim Tmp As New CTab(rsTabs.Fields("TabId").Value, TB.Tabs.Add, Nothing, Exercises)
                        List.Add(Tmp)
                    End If
            End Select
            rsTabs.MoveNext()
        Loop

        rsTabs.Close()


        ' Needs at least one protocol row to have been read, because PopulateList is called on the
        ' last protocol wrapper created.
        If (Security.Program = "T" Or Security.Program = "B") And AllTabs Then
            ProtocolTab.PopulateList()
        End If

        ' For program E, outside demo mode, the second tab (index 1) is selected when at least two
        ' tabs exist. This only happens if the control was visible on entry.
        If Visible Then
            TB.Visible = True
            If Security.Program = "E" Then
                If (TB.Tabs.Count > 1) Then
                    If Not Security.Demo Then
                        TB.SelectedTab = TB.Tabs(1)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the new collection so a later rebuild passes it to new wrappers, and also pushes it
    ''' to every existing wrapper.
    ''' </summary>
    Public Sub UpdateExercises(ByRef Exers As CExercises)
        Exercises = Exers
        For I As Int16 = 0 To List.Count - 1
            List(I).UpdateExercises(Exers)
        Next
    End Sub
    ''' <summary>
    ''' TB, AllTabs and Exercises must be set before CreateTabs runs, because it reads all three.
    ''' </summary>
    Sub New(ByRef T As UltraTabControl, ByRef F As Form, ByRef Exers As CExercises, ByVal ATabs As Boolean)
        TB = T
        AllTabs = ATabs

        Exercises = Exers
        CreateTabs()
    End Sub

    ''' <summary>
    ''' Passes the search text and location on to the selected page's wrapper. A Location of -1 is
    ''' the default when none is given.
    ''' </summary>
    Public Sub MoveSearchRow(ByVal S As String, Optional ByVal Location As Short = -1)
        For I As Integer = 0 To List.Count - 1
            If List(I).TPName = TB.SelectedTab.TabPage.Name Then
                List(I).MoveSearchRow(S, Location)
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' When the control was visible, it is hidden first. CreateTabs then sees it as hidden and
    ''' leaves it hidden, so it is shown again only at the end, after selection and resize are done.
    ''' </summary>
    Public Sub RefreshTabs()
        Dim Vis As Boolean = TB.Visible

        If Vis Then
            TB.Visible = False
        End If
        ' Removes entries from the last index down, so the indexes still to be removed stay valid.
        For I = List.Count - 1 To 0 Step -1
            List.Remove(List(I))
        Next

        TB.Tabs.Clear()
        CreateTabs()
        ' Selects the tab whose caption matches the saved SearchTab registry value, defaulting to
        ' "Body Area".
        SetTab(GetReg("SearchTab", "Body Area"))
        Resize()

        If Vis Then
            TB.Visible = True
        End If

    End Sub
    Public Sub RefreshMenu()
        For I As Integer = 0 To List.Count - 1
            If List(I).TPName = TB.SelectedTab.TabPage.Name Then
                List(I).RefreshMenu()
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' When no caption matches, the current selection is left as it was.
    ''' </summary>
    Public Sub SetTab(ByVal S As String)
        For I As Integer = 0 To TB.Tabs.Count - 1
            If TB.Tabs(I).Text = S Then
                TB.SelectedTab = TB.Tabs(I)
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Indexes past the last list entry fall back to the first tab; for example, with 5 entries and
    ''' T = 7, Tabs(0) is selected.
    ''' </summary>
    Public Sub SetTab(ByVal T As Integer)
        If T > List.Count - 1 Then
            TB.SelectedTab = TB.Tabs(0)
            Exit Sub
        End If

        TB.SelectedTab = TB.Tabs(T)
    End Sub
    Public Sub MenuChange()
        For I As Integer = 0 To List.Count - 1
            If List(I).TPName = TB.SelectedTab.TabPage.Name Then
                List(I).MenuChange()
                Exit For
            End If
        Next
    End Sub
    ''' <summary>
    ''' Does nothing while the control is hidden; otherwise undoes on the selected page's wrapper
    ''' only.
    ''' </summary>
    Public Sub Undo()
        If TB.Visible = False Then
        Else
            For I As Integer = 0 To List.Count - 1


                If List(I).TPName = TB.SelectedTab.TabPage.Name Then
                    List(I).Undo()
                    Exit For
                End If
            Next
        End If

    End Sub
    ''' <summary>
    ''' Clears every wrapper, not just the one for the selected page.
    ''' </summary>
    Public Sub ClearScreen()
        For I As Integer = 0 To List.Count - 1
            List(I).Clear()
        Next
    End Sub
    ''' <summary>
    ''' Skipped when the display area has a negative width or height. Otherwise every wrapper is
    ''' sized to the selected page's client rectangle.
    ''' </summary>
    Public Sub Resize()
        If TB.DisplayRectangle.Width < 0 Or TB.DisplayRectangle.Height < 0 Then
            Exit Sub
        End If

        For I As Int16 = 0 To List.Count - 1
            List(I).Resize(TB.SelectedTab.TabPage.ClientRectangle)
        Next
    End Sub
    ''' <summary>
    ''' Returns Nothing when no wrapper matches the selected page.
    ''' </summary>
    Public Function GetAcceptButton() As Button
        For I As Integer = 0 To List.Count - 1
            If List(I).TPName = TB.SelectedTab.TabPage.Name Then
                Return List(I).GetAcceptButton
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' Informs every wrapper of the tab change, whichever page is now selected.
    ''' </summary>
    Sub TabChange()

        For I As Integer = 0 To List.Count - 1
            List(I).TabChange()
        Next
    End Sub
End Class
