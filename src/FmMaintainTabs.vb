Imports System.Data.OleDb
''' <summary>
''' Maintains the rows of Tabs: shows or hides, orders, renames and deletes tabs and opens the
''' criteria editors. With Custom set, only the custom tabs (1000, 1001) are listed.
''' </summary>
Public Class FmMaintainTabs

    ''' <summary>
    ''' Read by the Load handler and by every FillList, so it has to be set before the form is
    ''' shown. The window title and the tab filter both come from it.
    ''' </summary>
    Public Custom As Boolean = False

    ''' <summary>
    ''' Ids and Orders are rebuilt in step with LBTabs, so index i of each list describes the i-th
    ''' list item. The TabId and TabOrder for any selected or checked item are looked up by its
    ''' index.
    ''' </summary>
    Private Ids As New List(Of Short)
    Private Orders As New List(Of Integer)
    ''' <summary>
    ''' True while FillList rebuilds the list. Any ItemCheck raised during the rebuild is then
    ''' ignored and does not write back to Tabs.
    ''' </summary>
    Private Loading As Boolean



    ''' <summary>
    ''' Reloads the list in TabOrder, then TabId, order and reselects the item at Selected. Every
    ''' action that changes Tabs ends with this call, so the list and the two index lists never
    ''' drift apart.
    ''' </summary>
    Private Sub FillList(ByVal Selected As Integer)
        Loading = True
        LBTabs.Items.Clear()
        Ids.Clear()
        Orders.Clear()
        For Each R As DataRow In Query("Select TabId, Name, TabOrder, VisibleFlag from Tabs " & IIf(Custom, "where TabId in (1000, 1001) ", "") & "order by TabOrder, TabId").Rows
            Ids.Add(R("TabId"))
            ' A null TabOrder is kept as 0, so MoveTab always has a number to swap.
            Orders.Add(If(IsDBNull(R("TabOrder")), 0, R("TabOrder")))
            ' Appending "" turns a null name into an empty string. VisibleFlag sets the item's
            ' check box.
            LBTabs.Items.Add(R("Name") & "", CBool(R("VisibleFlag")))
        Next
        ' Clearing the items leaves no selection, so an index past the end, or an empty list,
        ' stays unselected.
        If Selected < LBTabs.Items.Count Then LBTabs.SelectedIndex = Selected
        Loading = False
    End Sub

    Private Sub FmMaintainTabs_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Custom Then Me.Text = "Maintain Custom Search Tabs"
        FillList(0)
    End Sub

    ''' <summary>
    ''' Used as a guard by every button: it shows the message and returns False when nothing is
    ''' selected.
    ''' </summary>
    Private Function Selected() As Boolean
        If LBTabs.SelectedIndex = -1 Then MsgBox("A tab must be selected first.", MsgBoxStyle.OkOnly, Security.Title)
        Return LBTabs.SelectedIndex > -1
    End Function

    Private Sub LBTabs_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles LBTabs.ItemCheck
        If Loading Then Exit Sub
        ' e.NewValue is the state the box is about to take, so the row is written with what the
        ' user just clicked.
        Exec("Update Tabs Set VisibleFlag = ? where TabId = ?", e.NewValue = CheckState.Checked, Ids(e.Index))
    End Sub

    Private Sub MoveTab(ByVal Down As Boolean)
        If Not Selected() Then Exit Sub
        Dim I As Integer = LBTabs.SelectedIndex
        Dim J As Integer = I + IIf(Down, 1, -1)
        ' Moving the first tab up (J = -1) or the last tab down (J = Count) does nothing.
        If J < 0 Or J >= LBTabs.Items.Count Then Exit Sub
        ' The two tabs swap their TabOrder; equal orders are first pulled one apart.
        Dim A As Integer = Orders(I), B As Integer = Orders(J)
        If A = B Then B = A + IIf(Down, 1, -1)
        Exec("Update Tabs Set TabOrder = ? where TabId = ?", B, Ids(I))
        Exec("Update Tabs Set TabOrder = ? where TabId = ?", A, Ids(J))
        ' Index J is where the moved tab is expected to land after the swap, so it stays selected.
        FillList(J)
    End Sub

    Private Sub PBUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBUp.Click
        MoveTab(False)
    End Sub

    Private Sub PBDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBDown.Click
        MoveTab(True)
    End Sub

    Private Sub PBRename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBRename.Click
        If Not Selected() Then Exit Sub
        Dim Name As String = Strings.Left(Trim(DeQuote(InputBox("Enter the new name of the tab.", Security.Title, LBTabs.SelectedItem), False)), 15)
        If Name = "" Then Exit Sub
        ' The tab itself is excluded, so saving its unchanged name is allowed.
        If Query("Select TabId from Tabs where Name = ? and TabId <> ?", Name, Ids(LBTabs.SelectedIndex)).Rows.Count > 0 Then
            MsgBox("Tab Name already exists. Please choose a new name.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        Exec("Update Tabs Set Name = ? where TabId = ?", Name, Ids(LBTabs.SelectedIndex))
        FillList(LBTabs.SelectedIndex)
    End Sub

    Private Sub PBDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBDelete.Click
        If Not Selected() Then Exit Sub
        If MsgBox("Are you sure you want to delete the tab " & LBTabs.SelectedItem & "?", MsgBoxStyle.YesNo, Security.Title) = MsgBoxResult.No Then Exit Sub
        ' The TabId is read before anything is deleted. The same Id then clears the tab's rows in
        ' both criteria tables.
        Dim Id As Short = Ids(LBTabs.SelectedIndex)
        Exec("Delete from Tabs where TabId = ?", Id)
        Exec("Delete from TabCriteria where TabId = ?", Id)
        Exec("Delete from TabExerciseCriteria where TabId = ?", Id)
        FillList(0)
    End Sub

    Private Sub PBCriteria_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBCriteria.Click
        If Not Selected() Then Exit Sub
        Dim F As New FmTabCriteria
        F.TabId = Ids(LBTabs.SelectedIndex)
        F.ShowDialog(Me)
    End Sub

    Private Sub PBFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBFilter.Click
        If Not Selected() Then Exit Sub
        Dim F As New FmTabFilter
        F.TabId = Ids(LBTabs.SelectedIndex)
        F.TabType = ""
        F.ShowDialog(Me)
    End Sub

    Private Sub PBDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBDone.Click
        Me.Close()
    End Sub

End Class
