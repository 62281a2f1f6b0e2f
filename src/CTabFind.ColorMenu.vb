' Finds which exercise the user has selected and opens FmColorPics for it, and keeps the tab's
' controls sized to the page. ABColor_Click reads the selection from one of three places: the list
' box row, the highlighted picture in the picture grid, or the tree and image list. From that it
' gets an exercise code, a counter and a description and passes them to the dialog. Resize
' stretches the controls to the given rectangle and re-runs Search when a search is already in
' progress.
Option Strict Off
Option Explicit On

Imports Leadtools
Imports Leadtools.WinForms

Partial Public Class CTabFind
    Implements Zentemex.ITab

    Private Sub ABColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim i As Short
        Dim Code As String
        Dim Counter As Short
        Dim IDescription As String = ""
        Dim F As New FmColorPics
        Dim Location As Short
        Dim Name As String
        Dim Item As RasterImageListItem
        Dim N As TreeNode

        If Not TR.Visible Then

            If LB.Visible Then
                Location = LB.SelectedIndex
            Else
                ' In picture view the selected picture is the one whose BorderStyle is 0. Its
                ' 1-based slot is turned into a record offset from StartCounter, e.g. StartCounter
                ' 21 and slot 3 give offset 23. If no picture matches, Location stays 0 and the
                ' first record is used.
                For i = 1 To PicCount
                    If ImPic(i).BorderStyle = 0 Then
                        Location = i + StartCounter - 1
                        Exit For
                    End If
                Next
            End If

            'EXERCISES TABLE
            '---------------
            DsExercises.MoveFirst()
            ' Steps forward Location records from the first, so offset 0 leaves the recordset on
            ' the first exercise.
            For i = 0 To Location - 1
                DsExercises.MoveNext()
            Next
            Code = DsExercises.Fields("Exercise_Code").value
            Counter = DsExercises.Fields("Exercise_Counter").value
            ' Index 1 of RBNameType picks the common name; any other choice uses the description
            ' field.
            If RBNameType.CheckedIndex = 1 Then
                IDescription = DsExercises("CommonName").value
            Else
                IDescription = DsExercises("Exercise_Description").value
            End If

        Else
            If ImList.SelectedItems.Count = 0 Then
                Item = Nothing
            Else
                Item = ImList.SelectedItems.Item(0)
            End If

            If Item Is Nothing Then
                ' Tags hold a name, then "|", then more text. InStr is 1-based, so Location - 1 is
                ' the length of the name: for "A12|x", InStr gives 4 and Substring(0, 3) gives
                ' "A12".
                Location = InStr(TR.SelectedNode.Tag, "|")
                Name = TR.SelectedNode.Tag.Substring(0, Location - 1)
                IDescription = TR.SelectedNode.Text
            Else
                Location = InStr(CStr(Item.Tag), "|")
                Name = Item.Tag.Substring(0, Location - 1)
                ' When an image is selected, its description is the text of the child node whose
                ' tag matches the image's tag.
                For Each N In TR.SelectedNode.Nodes
                    If N.Tag = Item.Tag Then
                        IDescription = N.Text
                        Exit For
                    End If
                Next N
            End If
            ' The first character of the name is the exercise code and the rest is the numeric
            ' counter, e.g. "A12" gives code "A" and counter 12.
            Code = Name.Substring(0, 1)
            Counter = CInt(Name.Substring(1))
        End If

        F.Exercise_Counter = Counter
        F.Exercise_Code = Code
        F.Exercise_Description = IDescription

        ' Finally disposes the dialog even when ShowDialog throws.
        Try
            F.ShowDialog(FBase)
        Finally
            F.Dispose()
        End Try

    End Sub

    Public Sub Resize(ByVal R As System.Drawing.Rectangle) Implements ITab.Resize

        ' A zero-width rectangle leaves the layout unchanged.
        If (R.Width = 0) Then Exit Sub

        TP.Size = R.Size

        LB.Width = TP.Width - LB.Left - 2
        LB.Height = TP.Height - LB.Top - 2
        TR.Width = LB.Width
        TR.Height = LB.Height
        L1.Width = R.Width - L1.Left - 5
        PHolder.Left = 1
        PHolder.Width = LB.Left - 5
        ' Height is set equal to width, so the holder stays square.
        PHolder.Height = PHolder.Width

        ImList.Height = R.Height - ImList.Top - 5

        ' The next and previous buttons sit 76 pixels apart, measured in from the right edge of
        ' the page.
        PBNext.Left = TP.Width - 76
        PBPrev.Left = PBNext.Left - 76

        If PBNext.Visible And EN.Text.Length > 0 Then
            Search()
        End If

    End Sub


End Class
