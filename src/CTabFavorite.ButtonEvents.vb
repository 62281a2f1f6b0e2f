' Handles the button, list-box and picture-grid events of the favorites tab. These events page
' through exercise pictures, select and drag rows, and open the view, protocol, pattern and
' color-picture dialogs for the chosen item. Exercises show either in a list box (LB), where
' SelectedIndex is the zero-based row, or in a grid of picture controls (ImPic), where the
' selected control has a red fore color and its row is its position plus StartCounter. Both paths
' reach the record by walking the shared DsExercises recordset: MoveFirst, then one MoveNext per
' row. CmSearch.SelectedIndex picks the source: 1 uses the protocol tree (TR) and image list
' (ImList), 2 uses FmPatEd, and any other value uses exercise views.
Partial Public Class CTabFavorite
    Implements ITab

#Region "Form_Load()"
    ''' <summary>
    ''' The first click only reveals the search pane. A click while the pane is already visible runs
    ''' the search.
    ''' </summary>
    Private Sub PBSearchCrit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If paneSearch.Visible Then
            PBSearch_Click(Me, Nothing)
        Else
            paneSearch.Visible = True
        End If

    End Sub

    Private Sub PBClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Clear()
    End Sub
    ''' <summary>
    ''' Clears the selection before the page changes, so no red marker is left on a control that
    ''' will now show a different row. When PopulatePictures returns True, Next is disabled.
    ''' </summary>
    Private Sub PBNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SelectPicture(Nothing)
        ' With PicCount 12, StartCounter moves from 0 to 12, so the grid shows the rows that start
        ' at 12.
        StartCounter = StartCounter + PicCount
        If PopulatePictures(StartCounter) Then eventSender.Enabled = False
        PBPrev.Enabled = True
    End Sub
    Private Sub PBPrev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        SelectPicture(Nothing)
        ' Going back from 12 with PicCount 12 gives 0, and the test below then disables Prev on
        ' the first page.
        StartCounter = StartCounter - PicCount
        PopulatePictures(StartCounter)
        If StartCounter = 0 Then eventSender.Enabled = False
        PBNext.Enabled = True
    End Sub

#End Region
#Region "ListBoxHandler()"

    Private Sub LB_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        LBSearchSelect()

    End Sub

    Private Sub LB_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        MoveSearchRow(LB.SelectedIndex, -1)
    End Sub
    ''' <summary>
    ''' Key code 13 is Enter and 32 is Space. Either one acts like a double-click, but only when a
    ''' row is selected.
    ''' </summary>
    Private Sub LB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim KeyCode As Short = CShort(e.KeyCode)
        If (KeyCode = 13 Or KeyCode = 32) And sender.SelectedIndex > -1 Then
            MoveSearchRow(LB.SelectedIndex, -1)
        End If
    End Sub

    Private Sub LB_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' DoDragDrop blocks until the drag ends. Its data is the selected index as a string, so a
        ' drop target gets a row number, not the row itself.
        If e.Button = Windows.Forms.MouseButtons.Left Then sender.DoDragDrop(CStr(sender.SelectedIndex), DragDropEffects.Copy)
        ' Clicks 1 and 2 route to the same actions as selection change and double-click.
        If e.Clicks = 1 Then
            LBSearchSelect()
        ElseIf e.Clicks = 2 Then
            MoveSearchRow(LB.SelectedIndex, -1)
        End If
    End Sub


#End Region
    ' open a protocol or single exercise,then create a new view object and display
    Private Sub PBViewProtocols()

        Dim FmPat As FmPatEd
        Dim Fm As FmProt1
        Dim FmV As FmView
        Dim PatNum As Long
        ' A null node is rejected first because every branch below reads TR.SelectedNode.Tag.
        If TR.SelectedNode Is Nothing Then
            MsgBox("A protocol or exercise must be selected to view.", MsgBoxStyle.OkOnly, Zentemex.Security.Title)
            Exit Sub
        End If
        Dim Picture = CStr(TR.SelectedNode.Tag)
        ' A tag without "|" is a protocol node, and its own tag gives PatNum. A tag with "|" is an
        ' exercise under a protocol, so PatNum comes from the parent node's tag.
        If InStr(Picture, "|") = 0 Then
            Dim IM As Leadtools.WinForms.RasterImageListItem = Nothing
            ' When a picture in ImList is selected, its tag replaces the node's tag as the item to
            ' open.
            If ImList.SelectedItems.Count <> 0 Then
                IM = ImList.SelectedItems(0)
            End If
            If (IM Is Nothing) And (TR.SelectedNode Is Nothing) Then
                MsgBox("A protocol or exercise must be selected to view.", MsgBoxStyle.OkOnly, Zentemex.Security.Title)
                Exit Sub
            ElseIf Not IM Is Nothing Then

                Picture = CStr(TR.SelectedNode.Tag)
                PatNum = CInt(Picture.Substring(1))
                Picture = CStr(IM.Tag)
            Else
                Picture = CStr(TR.SelectedNode.Tag)
            End If
        Else
            PatNum = CInt(TR.SelectedNode.Parent.Tag.substring(1))
        End If


        If Picture.Substring(0, 1) = "P" And InStr(Picture, "|") <> 0 Then
            FmPat = New Zentemex.FmPatEd
            ' InStr is 1-based, so the length is InStr-2. For "P15|x", InStr is 4, which gives
            ' Substring(1, 2) = "15".
            FmPat.ViewStand = CShort(Picture.Substring(1, InStr(Picture, "|") - 2))
            FmPat.ShowDialog()
            FmPat.Dispose()
            ' The dialog may have changed the data, so the list is searched again.
            Call Search(False)
        ElseIf Picture.Substring(0, 1) = "P" Then
            Fm = New Zentemex.FmProt1
            Fm.ProtNum = CShort(Picture.Substring(1))
            Fm.ShowDialog()
            Fm.Dispose()
            Call Search(False)
        Else
            ' Keeps the part before "|". For "A123|...", this leaves "A123", which splits into
            ' code "A" and counter 123 below.
            Picture = Picture.Substring(0, InStr(Picture, "|") - 1)
            FmV = New Zentemex.FmView
            FmV.Exercise = New Zentemex.CExercise(CShort(Picture.Substring(1)), Picture.Substring(0, 1), "M", CBool(IIf(NameType = "C", True, False)))
            ' Links the exercise to its protocol before GetFromDB loads it.
            FmV.Exercise.ProtNum = CShort(PatNum)
            FmV.Exercise.GetFromDB(True)
            FmV.IsProtocol = True
            FmV.ForceSaveFlag = True
            FmV.ShowDialog()
            If FmV.DeleteFlag = True Then
                BForm.ClearSelect()
                Call Search(False)
            End If
            FmV.Dispose()

        End If
    End Sub
    Private Sub PBView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim I As Short
        Dim CurrPic As Short = -1
        Dim ColorPicture As Boolean = False

        ' Any runtime error jumps to PBViewError at the end of this method.
        On Error GoTo PBViewError
        If CmSearch.SelectedIndex = 1 Then
            Call PBViewProtocols()
            Exit Sub
        End If
        If LB.Visible Then
            CurrPic = LB.SelectedIndex
        Else
            I = 1
            ' Scans the visible picture controls, 1-based, for the red one. It stops after
            ' PicCount controls or at the end of the control array.
            While I <> PicCount + 1 AndAlso I <= ImPic.Count()
                If CType(ImPic.Item(I).forecolor, Drawing.Color) = Drawing.Color.Red Then
                    ' Turns a grid position into a zero-based row. With StartCounter 12 and I = 3,
                    ' CurrPic is 14.
                    CurrPic = I + StartCounter - 1
                    Exit While
                End If
                I = I + 1
            End While
        End If
        If CurrPic = -1 Then
            Beep()
            MsgBox("An exercise must be selected before it can be viewed.", MsgBoxStyle.OkOnly, Zentemex.Security.Title)
            Exit Sub
        End If
        ' The recordset is walked from the first row rather than jumped to, so CurrPic must count
        ' rows in the recordset's current order.
        Call DsExercises.MoveFirst()
        For J As Short = 0 To CurrPic - 1
            Call DsExercises.MoveNext()
        Next
        If CmSearch.SelectedIndex = 2 Then
            Dim FmP As New FmPatEd
            FmP.ViewStand = CShort(DsExercises.Fields("Text_Counter").Value)
            FmP.ShowDialog()
            Call Search(False)
        Else
            Dim FmV As New FmView
            FmV.Exercise = New Zentemex.CExercise(CShort(DsExercises.Fields("Exercise_Counter").Value), DsExercises.Fields("Exercise_Code").Value, "M", CBool(IIf(NameType = "C", True, False)))
            FmV.Exercise.GetFromDB(True)
            FmV.ForceSaveFlag = True
            FmV.ShowDialog()
            If FmV.DeleteFlag = True Then
                FBase.ClearSelect()
                FBase.Exercises.Clear()
                Call Search(False)
            Else
                If LB.Visible Then
                    GetPicture(FmV.Exercise.Picture, FmV.Exercise.Alignment)
                Else
                    Call LoadPic(ImPic.Item(I), PicPath & FmV.Exercise.Picture)
                End If
            End If
            FmV.Dispose()
        End If
        Exit Sub
PBViewError:
        ' Error 340 is skipped, and execution resumes at the statement after the one that failed.
        If Err.Number = 340 Then
            Resume Next
        End If
        ' Error 3167 gets a message and a fresh search.
        If Err.Number = 3167 Then
            MsgBox("Selected row has been deleted by user.  Updating list.", MsgBoxStyle.OkOnly, Zentemex.Security.Title)
            Call Search(False)
            Exit Sub
        ElseIf Err.Number > 3000 And Err.Number < 3500 Then
            MsgBox("Error in FmSearch.PBView Click. Error - " & Str(Err.Number) & ": " & ErrorToString(), MsgBoxStyle.OkOnly, Zentemex.Security.Title)
            End
        End If
        MsgBox("Error in FmSearch.PBView Click. Error - " & Str(Err.Number) & ": " & ErrorToString(), MsgBoxStyle.OkOnly, Zentemex.Security.Title)
        Exit Sub

    End Sub
    Private Sub ImPic_ClickEvent(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        ' A control that is already red is already selected, so clicking it again does nothing.
        If CType(eventSender.forecolor, Drawing.Color) = Drawing.Color.Red Then Exit Sub
        SelectPicture(eventSender)
        eventSender.focus()
    End Sub

    Private Sub PBPic_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Row, rowmax As Short
        Dim FmI As New FmColorPics
        Dim Temp, exco As String
        Row = 0
        ' In protocol mode, the exercise code and counter come from the "|"-separated tag of the
        ' selected image, the button, or the tree node. In other modes they come from the
        ' DsExercises row.
        If CmSearch.SelectedIndex = 1 Then
            Dim DsEx As CADORecordset
            If ImList.Visible Then
                If ImList.SelectedItems.Count = 0 Then
                    MsgBox("An exercise must be selected before its pictures can be shown.", MsgBoxStyle.OkOnly, Zentemex.Security.Title)
                    FmI.Dispose()
                    Exit Sub
                End If
                Temp = CStr(ImList.SelectedItems(0).Tag)
                exco = Temp.Substring(0, InStr(Temp, "|") - 1)
                FmI.Exercise_Code = exco.Substring(0, 1)
                FmI.Exercise_Counter = CInt(exco.Substring(1))
                DsEx = New CADORecordset
                ' Doubles any single quote in the code before it goes into the SQL string.
                Temp = "Select Exercise_Description, CommonName from Exercise Where Exercise_Counter = " & CInt(exco.Substring(1)) & " and Exercise_Code = '" & Replace(exco.Substring(0, 1), "'", "''") & "'"
                DsEx.Open(Temp, DB, False)
                ' If no matching exercise is found, the dialog is disposed without a message.
                If DsEx.EOF Then
                    DsEx.Close()
                    FmI.Dispose()
                    Exit Sub
                Else
                    ' NameType "C" picks CommonName (column 1). Otherwise Exercise_Description
                    ' (column 0) is used.
                    If NameType = "C" Then
                        Temp = CStr(DsEx(1).Value)
                    Else
                        Temp = CStr(DsEx(0).Value)
                    End If
                    DsEx.Close()
                End If
            ElseIf eventSender.tag Is Nothing Then
                exco = TR.SelectedNode.Tag.Substring(0, InStr(CStr(TR.SelectedNode.Tag), "|") - 1)
                FmI.Exercise_Code = exco.Substring(0, 1)
                FmI.Exercise_Counter = CInt(exco.Substring(1))
                Temp = TR.SelectedNode.Text
            Else
                exco = CStr(eventSender.tag)
                FmI.Exercise_Code = exco.Substring(0, 1)
                FmI.Exercise_Counter = CInt(exco.Substring(1))
                Temp = TR.SelectedNode.Text
            End If
        Else
            If eventSender.tag = "PBPic" Then
                ' Reads the row from the trailing digits of a per-picture button's name, trying 4,
                ' then 3, then 2, then 1 digits. For "PBPic12", "ic12" and "c12" are not numeric,
                ' but "12" is, so Row = StartCounter + 12.
                If eventSender.Name.Length > 3 AndAlso IsNumeric(eventSender.Name.SubString(Len(eventSender.Name) - 4, 4)) Then
                    Row = StartCounter + CInt(eventSender.Name.SubString(Len(eventSender.Name) - 4, 4))
                ElseIf eventSender.Name.Length > 2 AndAlso IsNumeric(eventSender.Name.SubString(Len(eventSender.Name) - 3, 3)) Then
                    Row = StartCounter + CInt(eventSender.Name.SubString(Len(eventSender.Name) - 3, 3))
                ElseIf eventSender.Name.Length > 1 AndAlso IsNumeric(eventSender.Name.SubString(Len(eventSender.Name) - 2, 2)) Then
                    Row = StartCounter + CInt(eventSender.Name.SubString(Len(eventSender.Name) - 2, 2))
                Else
                    Row = StartCounter + CInt(eventSender.Name.SubString(Len(eventSender.Name) - 1, 1))
                End If
            Else
                ' Without a per-picture button, this finds the selected row the same way as
                ' PBView_Click. If nothing is red, Row stays 0.
                If LB.Visible Then
                    Row = LB.SelectedIndex
                Else
                    rowmax = 1
                    While rowmax <> PicCount + 1 AndAlso rowmax <= ImPic.Count
                        If CType(ImPic.Item(rowmax).forecolor, Drawing.Color) = Drawing.Color.Red Then
                            Row = CShort(rowmax + StartCounter - 1)
                            Exit While
                        End If
                        rowmax = rowmax + 1
                    End While
                End If
            End If
            If Not DsExercises Is Nothing Then
                Call DsExercises.MoveFirst()
                For rowmax = 0 To Row - 1
                    Call DsExercises.MoveNext()
                Next
                FmI.Exercise_Code = CStr(DsExercises.Fields("Exercise_Code").value)
                FmI.Exercise_Counter = CShort(DsExercises.Fields("Exercise_Counter").value)
                ' The common name is used only when it is longer than one character. Otherwise
                ' field 0 is used.
                If NameType = "C" And DBLen(DsExercises.Fields("CommonName").Value) > 1 Then
                    Temp = CStr(DsExercises.Fields("CommonName").Value)
                Else
                    Temp = CStr(DsExercises.Fields(0).Value)
                End If
            Else
                FmI.Dispose()
                Exit Sub
            End If
        End If
        FmI.Exercise_Description = Temp
        ' FBase is passed as the owner, so the color-picture dialog is modal over it.
        Call FmI.ShowDialog(FBase)
        FmI.Dispose()
    End Sub
    Private Sub ImPic_MouseDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)


        Dim X As String
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The row number is everything after the first character of the control name.
            X = eventSender.Name.SubString(1)
            If IsNumeric(X) Then
                ' The drag data is a row number string, the same format as the list-box drag,
                ' offset by StartCounter for the current page.
                eventSender.DoDragDrop(CStr(StartCounter + CInt(X)), DragDropEffects.Copy)
            Else
                eventSender.DoDragDrop(CStr(StartCounter + CInt(X.Substring(1, 1))), DragDropEffects.Copy)
            End If
        End If
        ' Mouse-down sends clicks on to the click and double-click handlers, so selection happens
        ' after the drag returns.
        If e.Clicks = 2 Then
            ImPic_DblClick(eventSender, e)
        ElseIf e.Clicks = 1 Then
            ImPic_ClickEvent(eventSender, e)
        End If
    End Sub

End Class
