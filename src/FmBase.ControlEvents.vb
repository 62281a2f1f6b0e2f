' Lays out and drives the main form's two search screens: a list screen (TBMain, with the LBSelect
' list of chosen exercises and a picture preview) and a visual screen (TBMain2, with the TBPage
' page pane and tips panel). ResizeScreen places controls for whichever screen is visible and runs
' on form resize and on every screen switch. LBSelect is kept index-aligned with Exercises; moves,
' deletes, clears and printing change Exercises first and then rebuild the list with RepopulateLB
' and the page with CPicSelect.BuildPage. Toggle pairs and groups mirror matching AB menu items
' and call MenuChange, which forwards to CTabs or CTabs2 for the visible screen. IsInitializing is
' the shared flag that makes resize, toggle and tab handlers ignore events during setup and while
' RefreshTabs rebuilds the tabs.
Imports VB = Microsoft.VisualBasic

Partial Friend Class FmBase
	Inherits System.Windows.Forms.Form

    Private Sub ResizeScreen()
        ' LSelected's top marks whether the controls are already shifted up, so repeated Resize
        ' events never shift them twice. The upward shift and the shift back down are both the
        ' toolbar height. For example, with a 28-pixel toolbar, LSelected moves from 33 to 5.
        If Not TBarMain.Visible And Me.LSelected.Top <> 33 - TBarMain.Height Then
            ' The loop covers every direct child of the form, visible or not, so controls on both
            ' screens stay aligned with each other when the toolbar is shown or hidden.
            Dim c As Control
            For Each c In Me.Controls
                If c.Name <> "TBarMain" Then
                    c.Top -= TBarMain.Height
                End If
            Next c
        ElseIf TBarMain.Visible And Me.LSelected.Top = 33 - TBarMain.Height Then
            Dim c As Control
            For Each c In Me.Controls
                If c.Name <> "TBarMain" Then
                    c.Top += TBarMain.Height
                End If
            Next c
        End If

        ' List screen: LBSelect stretches with the form, and the button columns are chained to its
        ' right edge. For example, with a form width of 1000 and LBSelect.Left of 10, LBSelect is
        ' 640 wide and PBUp, PBDown and PBDelete all sit at left 655.
        If TBMain.Visible Then
            LBSelect.Width = Me.Width - (360)
            PBUp.Left = LBSelect.Left + LBSelect.Width + 5
            PBDown.Left = LBSelect.Left + LBSelect.Width + 5
            PBDelete.Left = LBSelect.Left + LBSelect.Width + 5

            ' PBPrint, PBEdit and PBClear form a second column beside PBDelete, starting level
            ' with PBUp and stacked with 2-pixel gaps.
            PBPrint.Top = PBUp.Top
            PBPrint.Left = PBDelete.Left + PBDelete.Width + 2

            PBEdit.Top = PBPrint.Top + PBPrint.Height + 2
            PBEdit.Left = PBPrint.Left

            PBClear.Top = PBEdit.Top + PBEdit.Height + 2
            PBClear.Left = PBPrint.Left

            ' The picture area goes right of the PBEdit column, and PBColor is right-aligned with
            ' ImPic's right edge.
            GPicHolder.Left = PBEdit.Left + PBEdit.Width + 2
            ImPic.Left = GPicHolder.Left
            PBColor.Left = ImPic.Left + ImPic.Width - PBColor.Width
            CBPrintBlank.Top = ImPic.Top + ImPic.Height + 10
            CBPrintBlank.Left = ImPic.Left

            PLine.Left = 1
            PLine.Top = LBSelect.Top + LBSelect.Height + 1
            PLine.Width = Me.DisplayRectangle.Width
            ' TBMain fills the client area below its own top edge; CTabs.Resize is called only
            ' once TBMain has its final size.
            TBMain.Height = Me.DisplayRectangle.Height - TBMain.Top
            TBMain.Width = Me.DisplayRectangle.Width
            CTabs.Resize()
        Else
            ' Visual screen: TBPage is pinned to the right edge and TBMain2 fills the width to its
            ' left. With a display width of 1200 and a TBPage width of 320, TBPage.Left is 880 and
            ' TBMain2 is 879 wide.
            TBPage.Left = Me.DisplayRectangle.Width - TBPage.Width
            TBMain2.Left = 1
            ' TBMain2 starts below the toolbar when it is shown, otherwise at 1.
            TBMain2.Top = VB.IIf(TBarMain.Visible, TBarMain.Height, 1)
            TBMain2.Height = Me.DisplayRectangle.Height - TBMain2.Top
            TBMain2.Width = TBPage.Left - 1

            PLine.Visible = False
            PLine.Left = TBMain2.Left + TBMain2.Width + 1
            PLine.Top = VB.IIf(TBarMain.Visible, TBarMain.Top + TBarMain.Height + 1, 1)

            ' The search toggles run left to right in pairs and groups, with 5 pixels (3 after the
            ' label) between groups and no gap within a group.
            LSearchOptions.Left = 1
            CBVisual.Left = LSearchOptions.Left + LSearchOptions.Width + 3
            CBTabs.Left = CBVisual.Left + CBVisual.Width

            CBBW.Left = CBTabs.Left + CBTabs.Width + 5
            CBColor.Left = CBBW.Left + CBBW.Width

            CBList.Left = CBColor.Left + CBColor.Width + 5
            CBPicNames.Left = CBList.Left + CBList.Width
            CBPics.Left = CBPicNames.Left + CBPicNames.Width

            CBAnatomical.Left = CBPics.Left + CBPics.Width + 5
            CBCommon.Left = CBAnatomical.Left + CBAnatomical.Width

            PLine.Width = TBPage.Width
            ' Print controls move onto the page pane column: CBPrintBlank at the top, then a row
            ' of PBPrint, PBEdit and PBClear, with CmPerPage right-aligned to PBClear's right
            ' edge.
            CBPrintBlank.Top = TBMain2.Top
            CBPrintBlank.Left = TBPage.Left + 5
            PBPrint.Top = CBPrintBlank.Top + CBPrintBlank.Height + 10
            PBPrint.Left = CBPrintBlank.Left
            PBEdit.Top = PBPrint.Top
            PBEdit.Left = PBPrint.Left + PBPrint.Width + 1
            PBClear.Top = PBEdit.Top
            PBClear.Left = PBEdit.Left + PBEdit.Width + 1

            CmPerPage.Top = CBPrintBlank.Top
            CmPerPage.Left = PBClear.Left + PBClear.Width - CmPerPage.Width

            ' TBPage keeps a fixed height under the button row, and pnTips takes whatever client
            ' height remains below it.
            TBPage.Top = PBClear.Top + PBClear.Height + 1
            TBPage.Height = 414
            pnTips.Top = TBPage.Top + TBPage.Height
            pnTips.Left = TBPage.Left
            pnTips.Width = TBPage.Width
            pnTips.Height = Me.DisplayRectangle.Height - pnTips.Top
            CTabs2.Resize()
        End If
    End Sub

    Private Sub FmBase_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        ' RefreshTabs also sets IsInitializing, so resizes while tabs are rebuilt are ignored as
        ' well.
        If IsInitializing Then Exit Sub
        ResizeScreen()
    End Sub

    ''' <summary>
    ''' Removes the same index from Exercises and LBSelect so the two stay aligned. Exercises is
    ''' updated first because removing the selected list item can change SelectedIndex, which the
    ''' second call reads again. The caller must ensure a row is selected.
    ''' </summary>
    Private Sub DeleteRow()

        Exercises.RemoveExercise(LBSelect.SelectedIndex)
        LBSelect.Items.RemoveAt(LBSelect.SelectedIndex)

    End Sub

    Private Sub PBClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBClear.Click
        ClearSelect()
    End Sub

    Friend Sub PBDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBDelete.Click
        If LBSelect.SelectedIndex < 0 Then
            Beep()
            MsgBox("You must select a row in order to remove it.", MsgBoxStyle.OkOnly, Security.Title)
            LBSelect.Focus()
            PBDelete.Focus()
        Else
            DeleteRow()
        End If

    End Sub

    ''' <summary>
    ''' Checks run in order: no selection, last row, the selected row is a topic, the row below is a
    ''' topic. Only an exercise with an exercise beneath it is moved.
    ''' </summary>
    Friend Sub PBDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBDown.Click
        Dim index As Double
        If LBSelect.SelectedIndex = -1 Then
            Beep()
            MsgBox("You must select an exercise in the list to move it down.", MsgBoxStyle.OkOnly, Security.Title)
            LBSelect.Focus()
            PBDown.Focus()
        ElseIf LBSelect.SelectedIndex = LBSelect.Items.Count - 1 Then
            Beep()
            MsgBox("This exercise is already at the bottom of the list.", MsgBoxStyle.OkOnly, Security.Title)
            LBSelect.Focus()
            PBDown.Focus()
        ElseIf Exercises.IsTopic(LBSelect.SelectedIndex) Then
            MsgBox("Education Topics may not be moved.", MsgBoxStyle.OkOnly, Security.Title)
        ElseIf Exercises.IsTopic(LBSelect.SelectedIndex + 1) Then
            MsgBox("Exercises may not be moved below Education Topics.", MsgBoxStyle.OkOnly, Security.Title)
        Else
            ' Exercises moves a row only within its group (warm-up, workout, cool-down), so the list
            ' is rebuilt from it, and the selection follows the row only when it moved.
            Exercises.MoveDown(LBSelect.SelectedIndex)
            ' For example, moving row 3 down gives index 4; after the rebuild, row 4 is selected
            ' only if GetProgram(4) equals GetProgram(3).
            index = LBSelect.SelectedIndex + 1
            Exercises.RepopulateLB(LBSelect)
            If Exercises.GetProgram(index) = Exercises.GetProgram(index - 1) Then LBSelect.SelectedIndex = index
        End If

    End Sub
    ''' <summary>
    ''' The dialog works on a clone of Exercises, so edits made there do not change this form's
    ''' list. ShowDialog does not dispose the form, so it is disposed explicitly.
    ''' </summary>
    Private Sub PBEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBEdit.Click
        Dim CX As New FmProt1

        CX.Exercises = Exercises.Clone
        CX.ShowDialog(Me)
        CX.Dispose()
    End Sub
    ''' <summary>
    ''' Before either branch, the data is reloaded, duplicates are removed against LBSelect and the
    ''' items are reordered. When not printing blank and GetUseInfo is false, no dialog opens and
    ''' only the list and page are rebuilt.
    ''' </summary>
    Private Sub PBPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBPrint.Click
        If LBSelect.Items.Count < 1 Then
            Beep()
            MsgBox("You must select at least one item in order to print.", MsgBoxStyle.OkOnly, Security.Title)
            LBSelect.Focus()
            PBPrint.Focus()
            Exit Sub
        Else
            Exercises.GetFromDB(False)
            Exercises.RemoveDupExercises(True, LBSelect)
            Exercises.Reorder()
            If Not CBPrintBlank.Checked AndAlso Not Exercises.GetUseInfo() Then
                Exercises.RepopulateLB(LBSelect)
                CPicSelect.BuildPage(-1)
            Else
                ' FmPrint receives the form's own Exercises rather than a clone, so its changes
                ' show in the list afterwards, which is rebuilt only if any entries remain.
                Dim FD As New FmPrint
                FD.Exercises = Exercises
                FD.ClientId = ClientId
                FD.PrintBlank = CBPrintBlank.Checked
                ' ToPage is passed only on the visual screen, where LBSelect is hidden.
                If Not LBSelect.Visible Then
                    FD.ToPage = CPicSelect.GetToPage()
                End If
                FD.ShowDialog(Me)
                FD.Dispose()

                If Exercises.GetCount > 0 Then
                    Exercises.RepopulateLB(LBSelect)
                    CPicSelect.BuildPage(-1)
                End If
            End If
        End If

    End Sub
    Friend Sub PBUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBUp.Click
        Dim index As Double

        If LBSelect.SelectedIndex = -1 Then
            Beep()
            MsgBox("You must select an exercise in the list to move it up.", MsgBoxStyle.OkOnly, Security.Title)
            LBSelect.Focus()
            PBUp.Focus()
        ElseIf LBSelect.SelectedIndex = 0 Then
            Beep()
            MsgBox("This exercise is already at the top of the list.", MsgBoxStyle.OkOnly, Security.Title)
            LBSelect.Focus()
            PBUp.Focus()
        ElseIf Exercises.IsTopic(LBSelect.SelectedIndex) Then
            MsgBox("Education Topics may not be moved.", MsgBoxStyle.OkOnly, Security.Title)
        Else
            ' As in PBDown_Click, the row stays in its group and the list is rebuilt from Exercises.
            Exercises.MoveUp(LBSelect.SelectedIndex)
            ' For example, moving row 5 up gives index 4; after the rebuild, row 4 is selected
            ' only if GetProgram(4) equals GetProgram(5).
            index = LBSelect.SelectedIndex - 1
            Exercises.RepopulateLB(LBSelect)
            If Exercises.GetProgram(index) = Exercises.GetProgram(index + 1) Then LBSelect.SelectedIndex = index
        End If

    End Sub
    Private Sub LBSelect_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles LBSelect.DragDrop
        ' The dropped text is handed to CTabs.MoveSearchRow with -1 as its second argument.
        MoveSearchRow(e.Data.GetData(DataFormats.Text).ToString)
    End Sub

    Private Sub LBSelect_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles LBSelect.DragEnter
        ' Only text payloads are accepted, as a copy; any other data gets None, so no drop
        ' follows.
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Empties the list and Exercises together and hides the preview. The placeholder GPicHolder is
    ''' shown again only if a picture was visible.
    ''' </summary>
    Public Sub ClearSelect()
        LBSelect.Items.Clear()
        If ImPic.Visible Then GPicHolder.Visible = True
        ImPic.Visible = False
        PBColor.Visible = False
        Exercises.ClearData()
        CPicSelect.BuildPage(-1)
    End Sub

    ''' <summary>
    ''' The preview is hidden in three cases that each exit early: no selection, a row that is not
    ''' an exercise, or an exercise with no picture. GPicHolder is shown in its place only on the
    ''' list screen.
    ''' </summary>
    Private Sub LBSelect_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBSelect.SelectedIndexChanged
        Dim Cx As Integer
        If LBSelect.SelectedIndex = -1 Then
            If Not TBMain2.Visible Then GPicHolder.Visible = True
            ImPic.Visible = False
            PBColor.Visible = False
            Exit Sub
        ElseIf Not Exercises.IsExercise(LBSelect.SelectedIndex) Then
            If Not TBMain2.Visible Then GPicHolder.Visible = True
            ImPic.Visible = False
            PBColor.Visible = False
            Exit Sub
        End If
        With Exercises.GetExercise(LBSelect.SelectedIndex)
            If .Picture = "" Then
                If Not TBMain2.Visible Then GPicHolder.Visible = True
                ImPic.Visible = False
                PBColor.Visible = False
                Exit Sub
            End If

            ImPic.Top = LBSelect.Top
            ImPic.Height = LBSelect.Height

            ' Cx is the free width right of the PBEdit column, less 5, and the picture is centred
            ' in it. With a LBSelect height of 200, a Cx of 300 and alignment "V", the width is
            ' 125, and Left is PBEdit's right edge plus (300-125)\2 + 5, which is 92.
            Cx = Me.ClientSize.Width - (PBEdit.Left + PBEdit.Width) - 5
            ' "V" gives a width 0.625 times the height, "H" keeps the width and cuts the height to
            ' 0.625 of it, and any other value gives a square.
            If .Alignment = "V" Then
                ImPic.Width = ImPic.Height * 0.625
            ElseIf .Alignment = "H" Then
                ImPic.Width = ImPic.Height
                ImPic.Height = ImPic.Height * 0.625
            Else
                ImPic.Width = ImPic.Height
            End If

            ImPic.Left = PBEdit.Left + PBEdit.Width + (Cx - ImPic.Width) \ 2 + 5

            ' The image path is PicPath followed by the exercise's Picture value.
            PIC.LoadPic(Me.ImPic, PicPath & .Picture)

            GPicHolder.Visible = False
            ' PBColor sits in ImPic's bottom-right corner, and its Tag carries the selected row
            ' index. It is shown only on the list screen.
            If .HasColorPics Then
                PBColor.Left = ImPic.Left + ImPic.Width - PBColor.Width
                PBColor.Top = ImPic.Top + ImPic.Height - PBColor.Height
                PBColor.Tag = LBSelect.SelectedIndex
                If TBMain.Visible Then PBColor.Visible = True Else PBColor.Visible = False
            Else
                PBColor.Visible = False
            End If
            If Not TBMain2.Visible Then
                ImPic.Visible = True
            End If
        End With

    End Sub

    Public Sub MoveSearchRow(ByVal S As String)
        CTabs.MoveSearchRow(S, -1)
    End Sub

    ''' <summary>
    ''' The progress form is shown and DoEvents lets it paint before the blocking rebuild.
    ''' IsInitializing is held true so the tab-change and toggle handlers ignore the events the
    ''' rebuild raises. ABSearchScreen0 picks which helper refreshes. A call made while already
    ''' initializing does nothing.
    ''' </summary>
    Public Sub RefreshTabs()
        Dim FD As FmProgressMsg
        If Not IsInitializing Then
            FD = New FmProgressMsg
            FD.Msg = "Please wait while refreshing tabs."
            FD.Show()
            System.Windows.Forms.Application.DoEvents()
            IsInitializing = True
            PopulateTabTables()
            If ABSearchScreen0.Checked = True Then
                CTabs.RefreshTabs()
                CTabs.MenuChange()
            Else
                CTabs2.RefreshTabs()
                CTabs2.MenuChange()
            End If
            IsInitializing = False
            FD.Close()
        End If
    End Sub

    ''' <summary>
    ''' Both tab controls share this handler. A tab tagged "Custom" is an undefined placeholder, so
    ''' the selection jumps back to the first tab, which raises this event again for tab 0. The
    ''' matching helper then refreshes its menu and supplies the form's default button.
    ''' </summary>
    Private Sub TBMain_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TBMain2.SelectedTabChanged, TBMain.SelectedTabChanged
        Dim Bx As Infragistics.Win.UltraWinTabControl.UltraTabControl

        Bx = sender
        If IsInitializing = False AndAlso Bx.SelectedTab.Index > -1 Then
            If Bx.Tabs(Bx.SelectedTab.Index).Tag = "Custom" Then
                MsgBox("Custom tab has not been defined. Select Add/New Tab from the menu to create a new search tab.", MsgBoxStyle.OkOnly, Security.Title)
                Bx.SelectedTab = Bx.Tabs(0)
            End If

            If Bx.Name = "TBMain" Then
                If Not CTabs Is Nothing Then
                    CTabs.RefreshMenu()
                    Me.AcceptButton = CTabs.GetAcceptButton
                End If
            Else
                If Not CTabs2 Is Nothing Then
                    CTabs2.RefreshMenu()
                    Me.AcceptButton = CTabs2.GetAcceptButton
                End If
            End If
        End If
    End Sub
    Public Sub MenuChange()
        ' Forwards to the helper of the visible screen and is ignored during initialization.
        If IsInitializing = True Then Exit Sub
        If TBMain.Visible Then
            CTabs.MenuChange()
        Else
            CTabs2.MenuChange()
        End If
    End Sub

    ''' <summary>
    ''' CBTabs and CBVisual act as a radio pair. Unchecking one while the other is off forces it
    ''' back on. When CBVisual's handler sets CBTabs to False, this handler runs, sets CBVisual to
    ''' True, which is no change, and skips the unchecked branch.
    ''' </summary>
    Private Sub CBTabs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBTabs.CheckedChanged
        If IsInitializing = True Then Exit Sub
        If Not CBVisual.Checked Then
            CBTabs.Checked = True
            Exit Sub
        End If

        CBVisual.Checked = Not CBTabs.Checked
        If CBTabs.Checked = True Then
            LBSelect.Visible = True
            LSelected.Visible = True
            PBUp.Visible = True
            PBDown.Visible = True
            PBDelete.Visible = True
            If LBSelect.SelectedIndex = -1 Then
                GPicHolder.Visible = True
                ImPic.Visible = False
            Else
                ImPic.Visible = True
            End If

            LSearch.Visible = True
            TBMain.Visible = True
            If CTabs Is Nothing Then
                ' CTabs is created on the first switch to the list screen. SetTab carries over the
                ' tab chosen on the visual screen.
                CTabs = New CTabs(TBMain, Me, Exercises, True)
            End If
            CTabs.SetTab(TBMain2.SelectedTab.Text)
            TBMain2.Visible = False
            CmPerPage.Visible = False
            ' TBPage's size is reset before layout even though it is hidden. ABSearchScreen0 is
            ' what RefreshTabs reads to pick the helper.
            TBPage.Width = 320
            TBPage.Height = 414
            TBPage.Visible = False
            pnTips.Visible = False
            ResizeScreen()
            ABSearchScreen0.Checked = True
            ABSearchScreen1.Checked = False
            CTabs.RefreshMenu()
        End If
    End Sub
    ''' <summary>
    ''' This is the mirror of CBTabs_CheckedChanged: it hides the list controls, shows the page pane
    ''' and creates CTabs2 on first use. The page is rebuilt after ResizeScreen has laid out the
    ''' pane.
    ''' </summary>
    Private Sub CBVisual_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBVisual.CheckedChanged
        If IsInitializing = True Then Exit Sub
        If Not CBTabs.Checked Then
            CBVisual.Checked = True
            Exit Sub
        End If

        CBTabs.Checked = Not CBVisual.Checked
        If CBVisual.Checked = True Then
            LBSelect.Visible = False
            LSelected.Visible = False
            PBUp.Visible = False
            PBDown.Visible = False
            PBDelete.Visible = False
            CmPerPage.Visible = True
            GPicHolder.Visible = False
            ImPic.Visible = False
            PBColor.Visible = False
            LSearch.Visible = False
            TBMain.Visible = False
            TBMain2.Visible = True
            If CTabs2 Is Nothing Then
                CTabs2 = New CTabs(TBMain2, Me, Exercises, True)
            End If
            If Not TBMain.SelectedTab Is Nothing Then
                CTabs2.SetTab(TBMain.SelectedTab.Text.ToString)
            End If

            TBPage.Width = 320
            TBPage.Height = 414
            TBPage.Visible = True
            pnTips.Visible = True

            ResizeScreen()
            ABSearchScreen0.Checked = False
            ABSearchScreen1.Checked = True

            CPicSelect.BuildPage(-1)
            CTabs2.RefreshMenu()
        End If
    End Sub

    ''' <summary>
    ''' CBBW and CBColor use the same radio pattern. Choosing black and white syncs ABBW and ABColor
    ''' and the pushed state of toolbar buttons 10 and 11.
    ''' </summary>
    Private Sub CBBW_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBBW.CheckedChanged
        If Not CBColor.Checked Then
            CBBW.Checked = True
            Exit Sub
        End If
        If CBBW.Checked = True Then
            ABBW.Checked = True
            ABColor.Checked = False
            CBColor.Checked = False
            TBarMain.Buttons(10).Pushed = True
            TBarMain.Buttons(11).Pushed = False
            ' When "Color" is selected, the first registry flag reading "True" in the order 1, 2,
            ' 3, 4, 6, 9, 12 picks index 0 to 6. RExercise6 defaults to "True", so with nothing
            ' stored the result is index 4, which is also the fallback.
            If CmPerPage.SelectedItem = "Color" Then
                If GetReg("RExercise1", "False") = "True" Then
                    CmPerPage.SelectedIndex = 0
                ElseIf GetReg("RExercise2", "False") = "True" Then
                    CmPerPage.SelectedIndex = 1
                ElseIf GetReg("RExercise3", "False") = "True" Then
                    CmPerPage.SelectedIndex = 2
                ElseIf GetReg("RExercise4", "False") = "True" Then
                    CmPerPage.SelectedIndex = 3
                ElseIf GetReg("RExercise6", "True") = "True" Then
                    CmPerPage.SelectedIndex = 4
                ElseIf GetReg("RExercise9", "False") = "True" Then
                    CmPerPage.SelectedIndex = 5
                ElseIf GetReg("RExercise12", "False") = "True" Then
                    CmPerPage.SelectedIndex = 6
                Else
                    CmPerPage.SelectedIndex = 4
                End If
            End If
            MenuChange()
        End If
    End Sub
    Private Sub CBColor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBColor.CheckedChanged
        If Not CBBW.Checked Then
            CBColor.Checked = True
            Exit Sub
        End If
        If CBColor.Checked = True Then
            ABBW.Checked = False
            ABColor.Checked = True
            CBBW.Checked = False


            ' Choosing colour selects the last CmPerPage item, and its SelectedIndexChanged
            ' handler rebuilds the page.
            CmPerPage.SelectedIndex = CmPerPage.Items.Count - 1
            MenuChange()
        End If
    End Sub

    ''' <summary>
    ''' CBList, CBPicNames and CBPics form a three-way group. One can be unchecked only while
    ''' another is checked, and checking one clears the other two and sets the matching ABSearchList
    ''' item.
    ''' </summary>
    Private Sub CBList_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBList.CheckedChanged
        If Not CBPicNames.Checked And Not CBPics.Checked Then
            CBList.Checked = True
            Exit Sub
        End If
        If CBList.Checked = True Then
            ABSearchList0.Checked = True
            ABSearchList1.Checked = False
            ABSearchList2.Checked = False
            CBPicNames.Checked = False
            CBPics.Checked = False
            MenuChange()
        End If
    End Sub
    Private Sub CBPicNames_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBPicNames.CheckedChanged
        If Not CBList.Checked And Not CBPics.Checked Then
            CBPicNames.Checked = True
            Exit Sub
        End If
        If CBPicNames.Checked = True Then
            ABSearchList0.Checked = False
            ABSearchList1.Checked = True
            ABSearchList2.Checked = False
            CBList.Checked = False
            CBPics.Checked = False
            MenuChange()
        End If
    End Sub
    Private Sub CBPics_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBPics.CheckedChanged
        If Not CBPicNames.Checked And Not CBList.Checked Then
            CBPics.Checked = True
            Exit Sub
        End If
        If CBPics.Checked = True Then
            ABSearchList0.Checked = False
            ABSearchList1.Checked = False
            ABSearchList2.Checked = True
            CBList.Checked = False
            CBPicNames.Checked = False
            MenuChange()
        End If
    End Sub

    ''' <summary>
    ''' CBAnatomical and CBCommon use the same radio pattern as the other pairs, mirrored in
    ''' _ABSearchName_0 and _ABSearchName_1.
    ''' </summary>
    Private Sub CBAnatomical_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBAnatomical.CheckedChanged
        If Not CBCommon.Checked Then
            CBAnatomical.Checked = True
            Exit Sub
        End If
        If CBAnatomical.Checked = True Then
            _ABSearchName_0.Checked = True
            _ABSearchName_1.Checked = False
            CBCommon.Checked = False
            MenuChange()
        End If
    End Sub

    Private Sub CBCommon_CheckChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBCommon.CheckedChanged
        If Not CBAnatomical.Checked Then
            CBCommon.Checked = True
            Exit Sub
        End If
        If CBCommon.Checked = True Then
            _ABSearchName_0.Checked = False
            _ABSearchName_1.Checked = True
            CBAnatomical.Checked = False
            MenuChange()
        End If
    End Sub

    Private Sub CmPerPage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmPerPage.SelectedIndexChanged
        ' "Color" builds the page with -1. Otherwise the item's first two characters are read as
        ' the count, so an item starting "12" gives 12.
        If CmPerPage.SelectedItem = "Color" Then
            CPicSelect.BuildPage(Exercises, -1)
        Else
            CPicSelect.BuildPage(Exercises, CInt(CmPerPage.SelectedItem.SubString(0, 2)))
        End If
    End Sub
    Private Sub TBarMain_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBarMain.ButtonClick
        ' Dispatch is by button position, so reordering the toolbar changes which action runs.
        ' Positions not listed do nothing here. Settings opens only when GlobalUserType is not
        ' "U".
        Select Case TBarMain.Buttons.IndexOf(e.Button)
            Case 0   'Clear'
                ABClear_Click(Me, Nothing)
            Case 1 'settings'
                If GlobalUserType <> "U" Then ABSetup_Click(Me, Nothing)
            Case 2 'exit'
                ABExit_Click(Me, Nothing)
            Case 4
                ABPrintNumbers_Click(Me, Nothing)
            Case 5
                ABQuickPrint_Click(Me, Nothing)
            Case 7
                ABNewProtocol_Click(Me, Nothing)
            Case 8
                ABAddExercise_Click(Me, Nothing)
            Case 9
                ABNewPatEd_Click(Me, Nothing)
            Case 11
                ABLastProgram_Click(Me, Nothing)
            Case 13
                ABExerPat_Click(Me, Nothing)
            Case 14
                ABProtocolSum_Click(Me, Nothing)
            Case 15
                ABExerSumm_Click(Me, Nothing)
            Case 17
                ABMaintPract_Click(Me, Nothing)
            Case 18
                ABLists_Click(Me, Nothing)
            Case 19
                ABPatientHistory_Click(Me, Nothing)
            Case 20
                ABRestoreExer_Click(Me, Nothing)
            Case 21
                ABRestoreProt_Click(Me, Nothing)
            Case 22
                ABExerciseDefaults_Click(Me, Nothing)
            Case 24
                ABHelpContents_Click(Me, Nothing)
            Case 25
                ABWeb_Click(Me, Nothing)
            Case 26
                ABTechSupport_Click(Me, Nothing)

        End Select
    End Sub

End Class
