' Handles the find tab's picture clicks and its right-click menu: it opens a colour picture dialog
' for an exercise, enables menu entries to suit what was clicked, adds favourites and adds or
' removes bookmarks. Exercises are shown in one of three views: the list box LB, the tree TR with
' its image list ImList, or a grid of picture controls. Each handler first finds the exercise. In
' the list and picture views it walks DsExercises from the first row to a position, given by the
' list index or by StartCounter plus the number at the end of the control's name. In the tree view
' it parses a tag made of the code letter, the counter and a "|". MMSelect_Popup must run before
' ABBookmark_Click, because it sets the ABBookmark text that the click handler reads to choose
' between adding and removing a bookmark.
Imports System.Data.OleDb
Imports System.Drawing
Imports Leadtools.WinForms
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win.UltraWinTabControl

Partial Public Class CTabFind
    Implements ITab

#Region "Form Variables"

#End Region

#Region "Picture Menu Events"


    ''' <summary>
    ''' Opens FmColorPics for the clicked picture. In the non-tree views the row number comes from
    ''' the digits at the end of the sender's name, tried four, three, two and then one character
    ''' long. For example, with StartCounter 20, the name "PB12" fails the four- and three-character
    ''' tests ("PB12", "B12"), passes on "12" and gives row 32.
    ''' </summary>
    Private Sub PBPic_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim Cnt As Short = 0
        Dim CounterValue As Short

        Dim ColorExerciseDlg As New FmColorPics
        Dim ExerciseDescription As String
        Dim StringCounter As String

        If RBFindType.CheckedIndex = 3 Then ' treeview show only selected picture and info
            StringCounter = eventSender.tag
            ' The tag holds the code letter followed by the counter, so a tag "A17" gives code "A"
            ' and counter 17.
            ColorExerciseDlg.Exercise_Code = StringCounter.Substring(0, 1)
            ColorExerciseDlg.Exercise_Counter = CInt(StringCounter.Substring(1))
            ExerciseDescription = TR.SelectedNode.Text
        Else

            If eventSender.Name.Length > 3 Then
                If IsNumeric(eventSender.Name.SubString(Len(eventSender.Name) - 4, 4)) Then
                    CounterValue = StartCounter + CInt(eventSender.Name.SubString(Len(eventSender.Name) - 4, 4))
                    GoTo EndHere
                End If
            End If

            If eventSender.Name.Length > 2 Then
                If IsNumeric(eventSender.Name.SubString(Len(eventSender.Name) - 3, 3)) Then
                    CounterValue = StartCounter + CInt(eventSender.Name.SubString(Len(eventSender.Name) - 3, 3))
                    GoTo EndHere
                End If
            End If

            If eventSender.Name.Length > 1 Then
                If IsNumeric(eventSender.Name.SubString(Len(eventSender.Name) - 2, 2)) Then
                    CounterValue = StartCounter + CInt(eventSender.Name.SubString(Len(eventSender.Name) - 2, 2))
                    GoTo EndHere
                End If
            End If

            ' Fallback when none of the longer suffixes is numeric: only the last character of the
            ' name is converted.
            CounterValue = StartCounter + CInt(eventSender.Name.SubString(Len(eventSender.Name) - 1, 1))
EndHere:
            ' With no recordset the handler jumps past ShowDialog, so the dialog is disposed
            ' without being shown.
            If DsExercises Is Nothing Then GoTo ExitHere
            ' The recordset cursor is moved CounterValue rows from the first row, so picture
            ' positions must match the recordset order.
            DsExercises.MoveFirst()


            While Cnt <> CounterValue
                DsExercises.MoveNext()
                Cnt = Cnt + 1
            End While

            ColorExerciseDlg.Exercise_Code = DsExercises.Fields("Exercise_Code").value
            ColorExerciseDlg.Exercise_Counter = DsExercises.Fields("Exercise_Counter").value
            ' The common name is used only when NameType is "C" and DBLen reports more than one
            ' character; otherwise field 0 gives the description.
            If NameType = "C" And PIC.DBLen(DsExercises.Fields("CommonName").Value) > 1 Then
                ExerciseDescription = DsExercises.Fields("CommonName").Value
            Else
                ExerciseDescription = DsExercises.Fields(0).Value
            End If

            ' activate the colored form
        End If


        ColorExerciseDlg.Exercise_Description = ExerciseDescription
        ' Shown modally with FBase as owner; both the tree path and the list path reach the
        ' Dispose below.
        ColorExerciseDlg.ShowDialog(FBase)
ExitHere:
        ColorExerciseDlg.Dispose()
    End Sub
#End Region

#Region "Selected Menu Events"
    ' common right_ click menu pop up for treeview and for listbox
    Private Sub MMSelect_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim Prefixcounter As Short = 0
        Dim realcounter As Short
        Dim scanPnt As Leadtools.WinForms.RasterImageListItem

        ' The label is reset on every popup because "Remove Bookmark" is set only under conditions
        ' below, and ABBookmark_Click acts on this text.
        ABBookmark.Text = "Bookmark"
        If LB.Visible Then
            ' With nothing selected in the list, all four menu entries are disabled.
            If LB.Visible = True And LB.SelectedIndex = -1 Then
                ABView.Enabled = False
                ABBookmark.Enabled = False
                ABFavorite.Enabled = False
                ABColor.Enabled = False
            Else
                ABView.Enabled = True
                ABBookmark.Enabled = True
                ABFavorite.Enabled = True
                ' Assumes the list items are in the same order as the DsExercises rows, so the
                ' selected index is also the row offset.
                DsExercises.MoveFirst()
                While Prefixcounter <> LB.SelectedIndex
                    DsExercises.MoveNext()
                    Prefixcounter = Prefixcounter + 1
                End While
                ' The colour entry is enabled only for rows whose HasVideo field is true.
                If DsExercises("HasVideo").value Then
                    ABColor.Enabled = True
                Else
                    ABColor.Enabled = False
                End If
                Dim stringvalue As String = LB.Items(LB.SelectedIndex)
                ' A leading "*" in the displayed text marks an exercise that is already
                ' bookmarked.
                If stringvalue.Substring(0, 1) = "*" Then
                    ABBookmark.Text = "Remove Bookmark"
                End If
            End If


        ElseIf TR.Visible Then
            ' Clears the image-list selection so that only the item under the mouse ends up
            ' selected; ABUser_Click and ABBookmark_Click read SelectedItems(0).
            ImList.SelectAll(False)
            If sender.sourcecontrol.name = ImList.Name Then

                ' Control.MousePosition is in screen coordinates, so it is converted to ImList
                ' client coordinates before the hit test.
                Dim pos As Point = ImList.PointToClient(Control.MousePosition)
                scanPnt = ImList.HitTest(pos.X, pos.Y)
                If scanPnt Is Nothing Then
                    ABView.Enabled = False
                    ABBookmark.Enabled = False
                    ABFavorite.Enabled = False
                    ABColor.Enabled = False
                Else
                    scanPnt.Selected = True
                    ABView.Enabled = True
                    ABBookmark.Enabled = True
                    ABFavorite.Enabled = True
                    ' An item tag ending in "T" enables the colour entry.
                    If scanPnt.Tag.substring(scanPnt.Tag.length - 1, 1) = "T" Then
                        ABColor.Enabled = True
                    Else
                        ABColor.Enabled = False
                    End If

                    Dim rsbook As New CADORecordset
                    Dim findString As String
                    ' The part of the tag before "|" is the code letter plus the counter; for
                    ' "A17|...", findString is "A17", giving counter 17 and code "A".
                    findString = scanPnt.Tag.Substring(0, InStr(scanPnt.Tag, "|") - 1)
                    rsbook.Open("Select Exercise_Description from Exercise" & _
                                " Where Exercise_Counter = " & CInt(findString.Substring(1)) & _
                                " and Exercise_Code = '" & Replace(findString.Substring(0, 1), "'", "''") & "'", DB, False)
                    ' If no exercise row matches, the handler returns with the entries left
                    ' enabled and the label unchanged.
                    If rsbook.EOF Then
                        rsbook.Close()
                        Exit Sub
                    End If
                    If rsbook.Fields(0).Value.substring(0, 1) = "*" Then
                        ABBookmark.Text = "Remove Bookmark"
                    End If
                    rsbook.Close()
                End If


            ElseIf TR.SelectedNode Is Nothing OrElse InStr(TR.SelectedNode.Tag, "|") = 0 Then
                If TR.SelectedNode Is Nothing Then
                    ABView.Enabled = False
                    ABFavorite.Enabled = False
                Else
                    ABView.Enabled = True
                    ABFavorite.Enabled = True
                End If
                ABBookmark.Enabled = False
            Else
                ABView.Enabled = True
                ABBookmark.Enabled = True
                ABFavorite.Enabled = True
                If TR.SelectedNode.Text.Substring(0, 1) = "*" Then
                    ABBookmark.Text = "Remove Bookmark"
                End If
            End If
        Else

            ' Picture controls are named "A" plus their number, so the number is read after the letter.
            Dim stringvalue As String = sender.SourceControl.Name
            ' Drops the leading letter of the control name. If IsNumber rejects the remainder,
            ' only its last character is used, so "A12" gives 12 and "Ab3" gives 3.
            stringvalue = stringvalue.Substring(1)
            If Not IsNumber(stringvalue) Then
                stringvalue = stringvalue.Substring(Len(stringvalue) - 1, 1)
            End If
            realcounter = StartCounter + CInt(stringvalue)
            DsExercises.MoveFirst()
            While Prefixcounter <> realcounter
                DsExercises.MoveNext()
                Prefixcounter = Prefixcounter + 1
            End While
            ABView.Enabled = True
            ABBookmark.Enabled = True
            ABFavorite.Enabled = True
            ABColor.Enabled = False
            ' The bookmark label in the picture view is decided from the stored description of the
            ' row the cursor now points at.
            stringvalue = DsExercises.Fields("Exercise_Description").Value
            If stringvalue.Substring(0, 1) = "*" Then
                ABBookmark.Text = "Remove Bookmark"
            End If
        End If
    End Sub

    ' adding item to the Favorite Data table
    Private Sub ABFavorite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Adds the selected exercise to Favorites with practitioner code 0, tagged with the
        ' current Windows account name. The row is found by list index or by the number in the
        ' menu's source-control name.
        Dim Cnt As Long
        Dim CounterValue As Long
        Dim IMenu As MenuItem
        Dim stringvalue As String

        IMenu = CType(sender, MenuItem)
        If LB.Visible Then
            CounterValue = LB.SelectedIndex
        Else
            stringvalue = (CType(IMenu.GetContextMenu, ContextMenu)).SourceControl.Name
            stringvalue = stringvalue.Substring(1)
            If Not IsNumber(stringvalue) Then
                stringvalue = stringvalue.Substring(Len(stringvalue) - 1, 1)
            End If
            CounterValue = StartCounter + CInt(stringvalue)
        End If

        DsExercises.MoveFirst()
        Cnt = 0
        While Cnt <> CounterValue
            DsExercises.MoveNext()
            Cnt = Cnt + 1
        End While
        ' Single quotes in the code and the user name are doubled so that the values stay inside
        ' their SQL string literals.
        stringvalue = "Insert into Favorites (Practitioner_Code, Exercise_Counter, Exercise_Code, UserId) "
        stringvalue = stringvalue & "Values (0, "
        stringvalue = stringvalue & DsExercises.Fields("Exercise_Counter").value.ToString & ", '"
        stringvalue = stringvalue & Replace(DsExercises.Fields("Exercise_Code").value.ToString, "'", "''") & "', '"
        stringvalue = stringvalue & Replace(System.Security.Principal.WindowsIdentity.GetCurrent.Name.ToString, "'", "''") & "')"
        ' Any failure of the insert is shown to the user.
        Try
            ' Any failure from DC.Execute is reported in a message box and not rethrown.
            DC.Execute(stringvalue)
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Adds the selected exercise to Favorites for a practitioner chosen by the index of the
    ''' clicked menu entry, with no UserId column.
    ''' </summary>
    Private Sub ABUser_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer = 0
        Dim Cnt As Integer
        Dim stringvalue As String
        Dim realcounter As Short

        Dim scanPnt As Leadtools.WinForms.RasterImageListItem


        Dim IMenu As MenuItem = CType(sender, MenuItem)
        Dim Type As String
        If Not TR.Visible Then
            If LB.Visible Then
                Cnt = LB.SelectedIndex
            Else
                stringvalue = CType(CType(sender, MenuItem).GetContextMenu, ContextMenu).SourceControl.Name
                stringvalue = stringvalue.Substring(1)
                If Not IsNumber(stringvalue) Then
                    stringvalue = stringvalue.Substring(Len(stringvalue) - 1, 1)
                End If
                Cnt = StartCounter + CInt(stringvalue)
            End If
            DsExercises.MoveFirst()
            i = 0
            While i <> Cnt
                DsExercises.MoveNext()
                i = i + 1
            End While
            ' In text search mode the row's Text_Counter is stored with the fixed type "T" instead
            ' of its exercise code and counter.
            If RBFindType.CheckedIndex = 4 Then ' text
                Type = "T"
                realcounter = DsExercises.Fields("Text_Counter").value
            Else
                Type = DsExercises.Fields("Exercise_Code").value
                realcounter = DsExercises.Fields("Exercise_Counter").value
            End If
        Else
            If ImList.SelectedItems.Count = 0 Then
                scanPnt = Nothing
            Else
                scanPnt = ImList.SelectedItems.Item(0)
            End If
            If scanPnt Is Nothing Then
                ' A node tag without "|" is used whole as the code letter plus the counter.
                If InStr(TR.SelectedNode.Tag, "|") = 0 Then
                    stringvalue = TR.SelectedNode.Tag
                Else
                    Cnt = InStr(TR.SelectedNode.Tag, "|")
                    stringvalue = TR.SelectedNode.Tag.Substring(0, Cnt - 1)
                End If
            Else
                Cnt = InStr(scanPnt.Tag, "|")
                stringvalue = scanPnt.Tag.Substring(0, Cnt - 1)
            End If
            Type = stringvalue.Substring(0, 1)
            realcounter = CInt(stringvalue.Substring(1))
        End If

        ' Menu entry 0 stores practitioner code -1; entry n takes the nth row of DsPractitioner
        ' whose code is above 1, as AddMenu lists them.
        If IMenu.Index = 0 Then
            Cnt = -1
        Else
            ' Counts only rows whose Practitioner_Code is above 1. For example, with codes 0, 1, 5
            ' and 7 and menu index 2, the row with 5 makes i 1 and the row with 7 makes i 2, so 7
            ' is stored.
            DsPractitioner.MoveFirst()
            i = 0
            Do
                If DsPractitioner.Fields("Practitioner_Code").Value > 1 Then i = i + 1
                If i = IMenu.Index Then Exit Do
                DsPractitioner.MoveNext()
            Loop
            Cnt = DsPractitioner.Fields("Practitioner_Code").Value
        End If
        stringvalue = "Insert into Favorites (Practitioner_Code, Exercise_Counter, Exercise_Code) "
        stringvalue = stringvalue & "Values (" & Cnt & ", "
        stringvalue = stringvalue & realcounter.ToString() & ", '"
        stringvalue = stringvalue & Replace(Type, "'", "''") & "')"
        ' Insert failures are shown here too.
        Try
            DC.Execute(stringvalue)
        Catch ex As Exception
            MsgBox(ex.Message)

        End Try

    End Sub



    ' Will set the Code (normally @) to the Title
    Private Sub ABBookmark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Adds or removes the "*" prefix on an exercise's description and common name, then calls
        ' Search. In the picture view the target is the first ImPic whose BorderStyle is 0.
        Dim preFix As Integer
        Dim Cnt As Integer = 0
        Dim rs As New CADORecordset
        Dim Code1, Type As String
        Dim realcounter As Short
        Dim sReplace As String

        Dim scanPnt As Leadtools.WinForms.RasterImageListItem

        Dim IMenu As MenuItem = CType(sender, MenuItem)
        If Not TR.Visible Then
            If LB.Visible Then
                preFix = LB.SelectedIndex
            Else
                ' Picture controls are numbered from 1, so the row is Cnt + StartCounter - 1; with
                ' StartCounter 20, ImPic(3) gives row 22. If no picture matches, preFix stays 0
                ' and the first row is used.
                Cnt = 1
                While Cnt <> (PicCount + 1)
                    If ImPic(Cnt).BorderStyle = 0 Then
                        preFix = Cnt + StartCounter - 1
                        Exit While
                    End If
                    Cnt = Cnt + 1
                End While
            End If
            DsExercises.MoveFirst()
            Cnt = 0
            While Cnt <> preFix
                DsExercises.MoveNext()
                Cnt = Cnt + 1
            End While
            Type = DsExercises.Fields("Exercise_Code").value
            realcounter = DsExercises.Fields("Exercise_Counter").value
        Else
            If ImList.SelectedItems.Count = 0 Then
                scanPnt = Nothing
            Else
                scanPnt = ImList.SelectedItems.Item(0)
            End If
            If scanPnt Is Nothing Then
                preFix = InStr(CType(TR.SelectedNode.Tag, String), "|")
                Code1 = TR.SelectedNode.Tag.Substring(0, preFix - 1)
            Else
                preFix = InStr(scanPnt.Tag, "|")
                Code1 = scanPnt.Tag.Substring(0, preFix - 1)
            End If
            Type = Code1.Substring(0, 1)
            realcounter = CInt(Code1.Substring(1))
        End If


        ' The text was set by MMSelect_Popup from the "*" prefix, so this branch strips the prefix
        ' and the other branch adds it.
        If IMenu.Text = "Remove Bookmark" Then
            sReplace = "Select Exercise_Description, CommonName from Exercise where Exercise_Counter = " & realcounter.ToString
            sReplace = sReplace & " and Exercise_Code = '" & Replace(Type, "'", "''") & "'"

            rs.Open(sReplace, DB, False)
            If Not rs.EOF Then
                sReplace = "Update Exercise Set Exercise_Description = '"
                Code1 = rs.Fields("Exercise_Description").value
                ' Removes the first character, which is the "*" that marks a bookmark.
                Code1 = Code1.Substring(1)
                sReplace = sReplace & Replace(Code1, "'", "''") & "', CommonName = "
                ' A null CommonName is written back as NULL instead of being stripped.
                If IsDBNull(rs.Fields("CommonName").value) Then
                    sReplace = sReplace & "NULL"
                Else
                    Code1 = rs.Fields("CommonName").value
                    Code1 = Code1.Substring(1)
                    sReplace = sReplace & "'" & Replace(Code1, "'", "''") & "'"
                End If
                sReplace = sReplace & " where Exercise_Counter = " & _
                    realcounter.ToString
                sReplace = sReplace & " and Exercise_Code = '" & Replace(Type, "'", "''") & "'"
            Else
                rs.Close()
                ' If no exercise row matches, the handler leaves without any update and without
                ' calling Search.
                GoTo ExitSub
            End If


            rs.Close()
        Else
            ' The prefix is added in SQL by concatenating "*" in front of both columns, so the
            ' current values are not read first.
            sReplace = "Update Exercise set Exercise_Description = '*' + Exercise_Description, "
            sReplace = sReplace & "CommonName = '*' + CommonName where "
            sReplace = sReplace & "Exercise_Counter = " & realcounter.ToString
            sReplace = sReplace & " and Exercise_Code = '" & Replace(Type, "'", "''") & "'"

        End If
        DC.Execute(sReplace)
        ' Search runs only after an update has been executed.
        Search()
ExitSub:
    End Sub

    ' view Pictures
    Private Sub ABViewEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Forwards to PBView_Click with this object as the sender and no event arguments.
        PBView_Click(Me, Nothing)
    End Sub

#End Region
End Class
