''' <summary>
''' Builds a labelled drop-down of the search criteria that one category offers on one tab, and
''' turns the selection back into SQL filter text. The constructor reads the category and its
''' criteria, then creates and sizes the Label and ComboBox and exposes them through public fields
''' with their combined Width. GetCriteria yields a nonzero test for the chosen criterion and adds
''' GetExclusiveCriteria's terms when the category is exclusive. ClearCriteria and Undo save and
''' restore the selection through an undo list.
''' </summary>
Public Class CSearchDropDown
    Private Const ConstNone As String = "<None>"
    Public DropDown As ComboBox
    Public Label As Label
    Public Exclusive As Boolean
    Public Width As Integer
    Private CategoryId As Short
    Private UndoList As New CUndoList
    Public Sub Clear()

    End Sub

    ''' <summary>
    ''' Control names come from the category name with spaces, hyphens and slashes removed, so
    ''' "Upper Body" gives "CMUpperBody" and "LUpperBody".
    ''' </summary>
    Private Function StripName(ByVal S As String) As String
        S = S.Replace(" ", "")
        S = S.Replace("-", "")
        S = S.Replace("/", "")
        StripName = S
    End Function

    Public Sub New(ByVal CatId As Short, ByVal TabId As Short, ByVal Cols As Short, ByVal X As Integer, ByVal Y As Integer, ByRef TP As Infragistics.Win.UltraWinTabControl.UltraTabPageControl)
        Dim CB As New ComboBox
        Dim RS, RS2 As CADORecordset
        Dim G As System.Drawing.Graphics
        Dim L As New Label
        RS = New CADORecordset
        RS2 = New CADORecordset
        Dim SQL As String
        Dim W As Integer = 0
        CategoryId = CatId
        G = TP.CreateGraphics
        Try
        SQL = "Select Name, Exclusive from SearchCategory where CategoryId = " & CategoryId
        RS.Open(SQL, DB, False)
        CB.Name = "CM" & StripName(RS.Fields("Name").Value)
        L.Name = "L" & StripName(RS.Fields("Name").Value)
        L.Text = RS.Fields("Name").Value & ":"
        Exclusive = RS.Fields("Exclusive").Value
        RS.Close()
        L.Left = X
        L.Top = Y
        ' The label width is its measured text width plus 9 pixels, and the combo box starts one
        ' pixel to its right.
        L.Width = G.MeasureString(L.Text, L.Font).Width + 9
        CB.Top = Y
        CB.Left = L.Left + L.Width + 1
        CB.DropDownStyle = ComboBoxStyle.DropDownList

        SQL = "Select Name, Criteria from SearchCriteria where CategoryId = "
        SQL = SQL & CategoryId
        SQL = SQL & " and CriteriaId in (Select CriteriaId from TabCriteria "
        SQL = SQL & "where TabId = " & TabId & ") "
        ' Criteria 97 and 98 are listed only when GlobalMaster is set.
        If Not GlobalMaster Then
            SQL = SQL & " and CriteriaId not in (97,98) "
        End If
        SQL = SQL & " order by Name"
        RS2.Open(SQL, DB, False)

        ' "<None>" is item 0, so SelectedIndex 0 means no criterion, which HasOneFlag and
        ' ClearCriteria rely on.
        CB.Items.Add(ConstNone)
        While Not RS2.EOF
            If G.MeasureString(RS2.Fields("Name").Value, CB.Font).Width > W Then
                W = G.MeasureString(RS2.Fields("Name").Value, CB.Font).Width
            End If
            CB.Items.Add(RS2.Fields("Name").Value)
            RS2.MoveNext()
        End While
        ' The combo box can only grow: it is widened to the widest measured name plus the
        ' scroll-bar width when that exceeds its current width.
        If W + SystemInformation.VerticalScrollBarWidth > CB.Width Then
            CB.Width = W + SystemInformation.VerticalScrollBarWidth
        End If

        CB.SelectedIndex = 0
        RS2.Close()
        Finally
            ' The Graphics from CreateGraphics is disposed even if a query throws.
            G.Dispose()
        End Try

        Me.Label = L
        Me.DropDown = CB
        Me.Width = L.Width + CB.Width + 1
    End Sub

    Public Function GetCriteria() As String
        Dim RS As CADORecordset
        Dim S As String = ""
        Dim SQL As String
        RS = New CADORecordset

        If DropDown.Items.Item(DropDown.SelectedIndex) <> ConstNone Then
            SQL = "Select Criteria from SearchCriteria where CategoryId = "
            SQL = SQL & CategoryId & " and Name = '" & Replace(CStr(DropDown.Items.Item(DropDown.SelectedIndex)), "'", "''") & "'"
            RS.Open(SQL, DB, False)
            ' The selected criterion's Criteria value is tested as nonzero, giving text such as
            ' "X_Flag <> 0 ".
            S = RS.Fields("Criteria").Value & " <> 0 "
            RS.Close()
        End If

        ' Exclusive categories also require the other criteria to be zero. With "<None>" selected,
        ' S is empty and only the exclusive part is returned, after a leading space.
        If Me.Exclusive Then
            If Len(S) > 0 Then
                S = S & " and " & GetExclusiveCriteria()
            Else
                S = S & " " & GetExclusiveCriteria()
            End If
        End If

        GetCriteria = S
    End Function

    Public Function GetExclusiveCriteria() As String
        Dim RS As CADORecordset
        Dim S As String = "(("
        Dim SQL As String
        RS = New CADORecordset

        SQL = "Select Criteria from SearchCriteria where CategoryId = "
        ' The other criteria come from the whole category, not only those listed for this tab.
        ' With "<None>" selected, every criterion in the category is included.
        SQL = SQL & CategoryId & " and Name <> '" & Replace(CStr(DropDown.Items.Item(DropDown.SelectedIndex)), "'", "''") & "'"
        RS.Open(SQL, DB, False)

        While Not RS.EOF
            S = S & RS.Fields("Criteria").Value & " = 0 and "
            RS.MoveNext()
        End While
        RS.Close()

        ' Trims the final " and " and also admits rows with Both_Flag set. With other criteria X
        ' and Y, the result is "((X = 0 and Y = 0) or (Both_Flag <> 0))". At least one other
        ' criterion must exist, because five characters are trimmed.
        S = S.Substring(0, Len(S) - 5) & ") or (Both_Flag <> 0))"

        GetExclusiveCriteria = S
    End Function

    Public Sub Undo()
        ' Restores the index that ClearCriteria stored as the undo list's first entry.
        DropDown.SelectedIndex = UndoList.GetItemIndex(0)
    End Sub

    Public Sub ClearCriteria(Optional ByVal UndoFlag As Boolean = True)
        ' Passing False keeps the previously saved index, so a later Undo returns to that earlier
        ' selection.
        If UndoFlag Then
            UndoList.Clear()
            UndoList.Add(DropDown.SelectedIndex)
        End If

        DropDown.SelectedIndex = 0
    End Sub

    Public Function HasOneFlag() As Boolean
        If DropDown.SelectedIndex > 0 Then
            HasOneFlag = True
        Else
            HasOneFlag = False
        End If
    End Function

End Class
