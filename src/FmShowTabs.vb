Imports System.ComponentModel


Public Class FmShowTabs
   Private Changed As Boolean

#Region "Variables"

   ' Dataset in use for this form.
   Private DsTabs As New CADORecordset

#End Region

#Region "Class Routines"

   Private Sub RefreshTabs()
      Dim s As String

      ' Set string used to get appropriate tabs.
      s = "Select VisibleFlag, Name, TabId, TabOrder from Tabs where "
      If Security.Program = "A" Then
         s = s & "ActiveFlag = True "
      ElseIf Security.Program = "P" Then
         s = s & "ProFlag = True "
      ElseIf Security.Program = "E" Then
         s = s & "ExpertFlag = True "
      ElseIf Security.Program = "T" Then
         s = s & "TherabandFlag = True "
      End If
      s = s & "order by TabOrder"

      ' Get tabs and populate dataset.
      DsTabs.Open(s, DB, False)

      ' Display results.
      LBTabs.Items.Clear()
      While DsTabs.EOF = False
         LBTabs.Items.Add(DsTabs.Fields("Name").value, DsTabs.Fields("VisibleFlag").value)
         DsTabs.MoveNext()
      End While

   End Sub

   Private Sub FmShowTabs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      RefreshTabs()
      Changed = False
   End Sub

   Private Sub PBCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBCancel.Click
      Me.Close()
   End Sub

   Private Sub LBTabs_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LBTabs.SelectedValueChanged
      Changed = True
   End Sub

   Private Sub FmShowTabs_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
      If Changed Then
         If MsgBox("Are you sure you want to close without saving changes?", vbYesNo, Security.Title) = vbNo Then
            e.Cancel = True
         End If
      End If
   End Sub

   Private Sub SaveTabs()
      Dim i As Short
      Dim s As String

      ' Update tabs as appropriate.
      For i = 0 To LBTabs.Items.Count - 1
         ' Set string used to update appropriate tab.
         s = "Update Tabs Set VisibleFlag = " & IIf(LBTabs.GetItemChecked(i), "-1", "0")
         ' Doubling quotes keeps names with apostrophes valid in the SQL literal.
         s += " where Name = '" & Replace(LBTabs.Items(i).ToString(), "'", "''") & "' and "
         ' Must match RefreshTabs so only the current edition's rows are updated.
         If Security.Program = "A" Then
            s = s & "ActiveFlag = True "
         ElseIf Security.Program = "P" Then
            s = s & "ProFlag = True "
         ElseIf Security.Program = "E" Then
            s = s & "ExpertFlag = True "
         ElseIf Security.Program = "T" Then
            s = s & "TherabandFlag = True "
         End If

         ' Save tab choice visibility.
         DC.Execute(s)
      Next

   End Sub

   Private Sub PBOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBOk.Click
      SaveTabs()
      ' Cleared before Close so the Closing prompt is skipped.
      Changed = False
      Me.Close()
   End Sub

   Private Sub PBUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBUp.Click
      Dim i As Integer

      If LBTabs.SelectedIndex = -1 Then
         MsgBox("A tab must be selected in order to move it.", MsgBoxStyle.OkOnly, Security.Title)
         Exit Sub
      End If

      If LBTabs.SelectedIndex = 0 Then
         MsgBox("The tab is already at the top of the list.", MsgBoxStyle.OkOnly, Security.Title)
         Exit Sub
      End If

      ' Move the tab up: the tab and its check are taken out and put back one row higher.
      i = LBTabs.SelectedIndex - 1
      Dim t As Object = LBTabs.SelectedItem
      Dim b As Boolean = LBTabs.GetItemChecked(i + 1)
      LBTabs.Items.RemoveAt(i + 1)
      LBTabs.Items.Insert(i, t)
      LBTabs.SetItemChecked(i, b)

      ' And set the order to reflect the change.
      SetOrder()
      ' RefreshTabs clears the list, which loses the selection.
      LBTabs.SelectedIndex = i

   End Sub

   Private Sub PBDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBDown.Click
      Dim i As Integer

      If LBTabs.SelectedIndex = -1 Then
         MsgBox("A tab must be selected in order to move it.", MsgBoxStyle.OkOnly, Security.Title)
         Exit Sub
      End If

      If LBTabs.SelectedIndex = LBTabs.Items.Count - 1 Then
         MsgBox("The tab is already at the bottom of the list.", MsgBoxStyle.OkOnly, Security.Title)
         Exit Sub
      End If

      ' Move the tab down: the tab and its check are taken out and put back one row lower.
      i = LBTabs.SelectedIndex + 1
      Dim t As Object = LBTabs.SelectedItem
      Dim b As Boolean = LBTabs.GetItemChecked(i - 1)
      LBTabs.Items.RemoveAt(i - 1)
      LBTabs.Items.Insert(i, t)
      LBTabs.SetItemChecked(i, b)

      ' And set the order to reflect the change.
      SetOrder()
      LBTabs.SelectedIndex = i

   End Sub

   ''' <summary>
   ''' Visibility is saved first because RefreshTabs reloads the list from the database and would
   ''' drop unsaved ticks. Both visibility and order are therefore written at once, before OK.
   ''' </summary>
   Private Sub SetOrder()
      Dim i As Integer = 0
      Dim j As Integer = 1
      Dim s As String

      ' The tabs could have been changed as well, so save before we use.
      SaveTabs()

      ' Update tabs as appropriate.
      For i = 0 To LBTabs.Items.Count - 1
         ' The dataset is still in the old TabOrder, so the search restarts at the top for each
         ' list item.
         DsTabs.MoveFirst()
         ' Tabs are matched by Name, so names are taken to be unique within the edition's tabs.
         While DsTabs.Fields("Name").Value <> LBTabs.Items(i)
            DsTabs.MoveNext()
         End While
         s = "Update Tabs Set TabOrder = " & j & " where TabId = "
         s = s & DsTabs.Fields("TabId").Value
         DC.Execute(s)
         j += 1
      Next

      ' And refresh tabs to reorder.
      RefreshTabs()

   End Sub

#End Region
End Class
