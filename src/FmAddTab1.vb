' First step of a tab-creation wizard: it checks the entered name, rejects one already in the Tabs
' table, puts the id and name into a CSaveTab and passes it to FmAddTab2. This form stays hidden
' while the second step runs modally. It then closes or shows again, depending on that step's
' CancelFlag.
Option Strict Off
Option Explicit On

Public Class FmAddTab1
    Inherits System.Windows.Forms.Form

    Public TabId As Short

    Private Sub PBNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBNext.Click
        Dim X As New FmAddTab2
        Dim DRead As New CADORecordset
        Dim Sql As String
        Const ExactTable As Boolean = False

        Dim STab As CSaveTab

        ' The name goes through DeQuote before it is checked and built into the SQL text below.
        EnTabName.Text = DeQuote(EnTabName.Text, False)

        If Len(Trim(EnTabName.Text)) < 1 Then
            MsgBox("A valid name must be entered for the tab.")
            Exit Sub
        End If

        Sql = "Select Ucase(Name) from Tabs where Name = '" & UCase(EnTabName.Text) & "'"
        DRead.Open(Sql, DB, ExactTable)

        If Not DRead.EOF Then
            MsgBox("Tab Name already exists. Please choose a new name.")
            DRead.Close()
            Exit Sub
        End If
        DRead.Close()

        STab = New CSaveTab
        STab.TabId = TabId
        STab.TabName = EnTabName.Text

        X = New FmAddTab2
        X.SaveTab = STab


        Me.Hide()
        X.Owner = FBase
        X.ShowDialog()
        ' Cancelling in the second step ends the whole wizard; any other result shows this form
        ' again.
        If X.CancelFlag = True Then
            Me.Close()
        Else
            Me.Show()
        End If

    End Sub

    Private Sub PBCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBCancel.Click
        Me.Close()
    End Sub

End Class
