Imports System.Data.OleDb
''' <summary>
''' Maintains the pick lists kept in ListCode (units, times, print texts, colours). Items are
''' listed in the order and codes of language 0; editing in another language writes that
''' language's text, which is how the lists are translated.
''' </summary>
Public Class FmList

    ''' <summary>
    ''' Parallel to the six names added to CmList in FmList_Load, so the two orders must match. For
    ''' example, "Print Text" at index 4 gives ListCode 10.
    ''' </summary>
    Private ReadOnly ListCodes() As Integer = {6, 7, 8, 9, 10, 12}
    Private Items As DataTable
    ''' <summary>
    ''' Code to text in the chosen language. Codes missing here are shown with their language 0
    ''' text.
    ''' </summary>
    Private Texts As New Dictionary(Of Integer, String)



    Private ReadOnly Property LCode() As Integer
        Get
            Return ListCodes(CmList.SelectedIndex)
        End Get
    End Property

    Private ReadOnly Property Lang() As Integer
        Get
            Return CmLanguage.SelectedIndex
        End Get
    End Property

    Private Sub FmList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CmList.Items.AddRange(New Object() {"Weight Units", "Time Units", "Times", "Repetition Units", "Print Text", "Elastic Colors"})
        ' The combo index is the language code, as FmView assumes of DsLanguage.
        DsLanguage.MoveFirst()
        Do Until DsLanguage.EOF
            CmLanguage.Items.Add(DsLanguage.Fields("Description").Value & "")
            DsLanguage.MoveNext()
        Loop
        ' The language is set first. Its change event reaches FillList while CmList is still -1,
        ' so it exits, and the list selection then fills the box once.
        CmLanguage.SelectedIndex = 0
        CmList.SelectedIndex = 0
    End Sub

    Private Sub FillList(ByVal Selected As Integer)
        If CmList.SelectedIndex < 0 Or CmLanguage.SelectedIndex < 0 Then Exit Sub
        Items = Query("Select Code, Description, SubList, [Default], Conversion, Locked, Other, ListOrder from ListCode where ListCode = ? and LanguageCode = 0 order by ListOrder, Code", LCode)
        Texts.Clear()
        For Each R As DataRow In Query("Select Code, Description from ListCode where ListCode = ? and LanguageCode = ?", LCode, Lang).Rows
            Texts(R("Code")) = R("Description") & ""
        Next
        LBItems.Items.Clear()
        For Each R As DataRow In Items.Rows
            LBItems.Items.Add(If(Texts.ContainsKey(R("Code")), Texts(R("Code")), R("Description") & ""))
        Next
        ' -1 leaves nothing selected. An index past the end also leaves nothing selected, because
        ' the box was just cleared.
        If Selected < LBItems.Items.Count Then LBItems.SelectedIndex = Selected
    End Sub

    ' The program's copies of the lists are read again after every change.
    Private Sub Changed(ByVal Selected As Integer)
        ' Each list code refreshes the shared recordset built from it. Code 12 feeds two of them.
        Select Case LCode
            Case 6 : DsWeight.Requery()
            Case 7 : DsTime.Requery()
            Case 8 : DsTimes.Requery()
            Case 9 : DsRep.Requery()
            Case 10 : DsPrint.Requery()
            Case 12 : DsElastic.Requery() : DsColors.Requery()
        End Select
        FillList(Selected)
    End Sub

    Private Sub Cm_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmList.SelectedIndexChanged, CmLanguage.SelectedIndexChanged
        FillList(-1)
    End Sub

    Private Function Code() As Integer
        If LBItems.SelectedIndex = -1 Then
            MsgBox("An item must be selected first.", MsgBoxStyle.OkOnly, Security.Title)
            Return -1
        End If
        Return Items.Rows(LBItems.SelectedIndex)("Code")
    End Function

    Private Sub PBAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBAdd.Click
        Dim S As String = Trim(InputBox("Enter the new item.", Security.Title))
        If S = "" Then Exit Sub
        ' Code and order are taken over all languages of the list, so the new item follows every
        ' existing one. An empty list starts at 1 for both.
        Dim T As DataTable = Query("Select Max(Code), Max(ListOrder) from ListCode where ListCode = ?", LCode)
        Dim NewCode As Integer = If(IsDBNull(T.Rows(0)(0)), 1, T.Rows(0)(0) + 1)
        Dim NewOrder As Integer = If(IsDBNull(T.Rows(0)(1)), 1, T.Rows(0)(1) + 1)
        ' Every language gets the item, in this text until it is translated.
        For L As Integer = 0 To CmLanguage.Items.Count - 1
            Exec("Insert into ListCode (ListCode, Code, LanguageCode, Description, SubList, [Default], Conversion, Locked, Other, ListOrder) Values (?, ?, ?, ?, 0, False, 0, False, ' ', ?)",
                LCode, NewCode, L, S, NewOrder)
        Next
        ' Before the refill, the count equals the index the new item will have. It has the highest
        ' ListOrder, so it comes last and is selected.
        Changed(LBItems.Items.Count)
    End Sub

    Private Sub PBEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBEdit.Click
        Dim C As Integer = Code()
        If C = -1 Then Exit Sub
        ' The default text is what the box shows, which may be the language 0 fallback.
        Dim S As String = Trim(InputBox("Enter the text of the item in " & CmLanguage.Text & ".", Security.Title, LBItems.SelectedItem))
        If S = "" Then Exit Sub
        ' A row for this language exists exactly when Texts has the code. Otherwise a row is
        ' inserted that copies the language 0 settings and order, so the translation sorts and
        ' behaves like its source.
        If Texts.ContainsKey(C) Then
            Exec("Update ListCode Set Description = ? where ListCode = ? and Code = ? and LanguageCode = ?", S, LCode, C, Lang)
        Else
            With Items.Rows(LBItems.SelectedIndex)
                Exec("Insert into ListCode (ListCode, Code, LanguageCode, Description, SubList, [Default], Conversion, Locked, Other, ListOrder) Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                    LCode, C, Lang, S, .Item("SubList"), .Item("Default"), .Item("Conversion"), .Item("Locked"), .Item("Other"), .Item("ListOrder"))
            End With
        End If
        Changed(LBItems.SelectedIndex)
    End Sub

    Private Sub PBDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBDelete.Click
        Dim C As Integer = Code()
        If C = -1 Then Exit Sub
        ' The lock is read from the language 0 row.
        If CBool(Items.Rows(LBItems.SelectedIndex)("Locked")) Then
            MsgBox("This item may not be deleted.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        If MsgBox("Are you sure you want to delete this item in every language?", MsgBoxStyle.YesNo, Security.Title) = MsgBoxResult.No Then Exit Sub
        ' No language filter is used, so the item goes from every language at once. The first item
        ' is then selected.
        Exec("Delete from ListCode where ListCode = ? and Code = ?", LCode, C)
        Changed(0)
    End Sub

    Private Sub MoveItem(ByVal Down As Boolean)
        If Code() = -1 Then Exit Sub
        Dim I As Integer = LBItems.SelectedIndex
        Dim J As Integer = I + IIf(Down, 1, -1)
        ' The first item cannot move up, nor the last move down.
        If J < 0 Or J >= Items.Rows.Count Then Exit Sub
        ' The list is renumbered 1, 2, ... in its new order, in every language.
        Dim Codes As New List(Of Integer)
        For Each R As DataRow In Items.Rows
            Codes.Add(R("Code"))
        Next
        ' Reversing two adjacent entries swaps them. Codes [4, 7, 2] with item 1 moved down become
        ' [4, 2, 7], stored as orders 1, 2, 3.
        Codes.Reverse(Math.Min(I, J), 2)
        For K As Integer = 0 To Codes.Count - 1
            Exec("Update ListCode Set ListOrder = ? where ListCode = ? and Code = ?", K + 1, LCode, Codes(K))
        Next
        ' The moved item stays selected at its new place.
        Changed(J)
    End Sub

    Private Sub PBUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBUp.Click
        MoveItem(False)
    End Sub

    Private Sub PBDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBDown.Click
        MoveItem(True)
    End Sub

    Private Sub PBDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBDone.Click
        Me.Close()
    End Sub

End Class
