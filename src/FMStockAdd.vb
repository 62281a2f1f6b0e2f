''' <summary>
''' Form that adds or edits one row of StockComments, chosen by CommentId, which must be set before
''' the form loads: -1 means a new comment. Load fills the controls for an existing row, and the
''' three change handlers raise the Changed flag that Cancel consults. SaveScreen validates the
''' text, then either inserts under a new id or updates the row in place. OK closes only after a
''' successful save, and Cancel offers that save too.
''' </summary>
Public Class FmStockAdd
    ''' <summary>
    ''' -1 selects insert mode; after a successful insert it holds the id just assigned, so a later
    ''' save updates that row.
    ''' </summary>
    Public CommentId As Short
    Dim Changed As Boolean = False


    Private Sub FmStockAdd_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim Temp As New CADORecordset
        Dim SQL As String

        EnComment.SpellChecker = FBase.TxSpell

        If CommentId > -1 Then
            Text = "Edit Stock Comment"
            SQL = "Select Comment, Description, [Default] from StockComments Where CommentId = " & CommentId
            Temp.Open(SQL, DB, False)
            EnDescription.Text = Temp.Fields("Description").Value
            EnComment.Text = Temp.Fields("Comment").Value
            CBDefault.Checked = Temp.Fields("Default").Value
            Temp.Close()
            ' Filling the controls above fires the change handlers, so the flag is cleared here to
            ' treat the loaded values as unchanged.
            Changed = False
        End If
    End Sub

    Private Sub EnDescription_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles EnDescription.TextChanged
        Changed = True
    End Sub

    Private Sub EnComment_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles EnComment.TextChanged
        Changed = True
    End Sub

    Private Sub CBDefault_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles CBDefault.CheckedChanged
        Changed = True
    End Sub

    Private Function SaveScreen() As Boolean
        Dim Temp As New CADORecordset
        Dim SQl As String
        ' Kept so a failed write can restore -1, and a retry inserts again instead of updating a
        ' row that was never written.
        Dim OldId As Short = CommentId

        ' The cleaned text is written back into the controls, so the checks and SQL below use it.
        EnDescription.Text = DeQuote(EnDescription.Text, False)
        EnComment.Text = DeQuote(EnComment.Text, False)

        If Len(EnDescription.Text) < 1 Then
            MsgBox("Comment Description must be entered.", , Security.Title)
            EnDescription.Focus()
            Return False
        End If

        If Len(EnComment.Text) < 1 Then
            MsgBox("A Comment must be entered.", , Security.Title)
            EnComment.Focus()
            Return False
        End If

        ' The new id is one more than the current maximum, or 1 when the table is empty; a maximum
        ' of 7 gives 8.
        If CommentId = -1 Then
            SQl = "Select Max(CommentId) from StockComments"
            Temp.Open(SQl, DB, False)
            If IsDBNull(Temp.Fields(0).Value) Then
                CommentId = 1
            Else
                CommentId = CInt(Temp.Fields(0).Value) + 1
            End If
            Temp.Close()

            SQl = "Insert into StockComments (CommentId, [Description], [Comment], [Default], Office_Code) Values (" & _
                    CommentId & ", '" & EnDescription.Text & "', '" & EnComment.Text & "', " & _
                    IIf(CBDefault.Checked, "True", "False") & ", '" & GetReg("Office", "MASTER") & "')"
        Else
            SQl = "Update StockComments Set [Description] = '" & EnDescription.Text & "', [Comment] = '" & _
                EnComment.Text & "', [Default] = " & IIf(CBDefault.Checked, "True", "False") & ", " & _
                "Office_Code = '" & GetReg("Office", "MASTER") & "' where CommentId = " & CommentId
        End If

        Try
            DC.Execute(SQl)
        Catch ex As Exception
            MsgBox(Err.Description)
            CommentId = OldId
            Return False
        End Try


        Return True
    End Function

    Private Sub PBOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PBOk.Click
        If SaveScreen() Then Close()
    End Sub

    Private Sub PBCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PBCancel.Click
        Dim Response As Integer

        If Changed Then
            Response = MsgBox("Are you sure you want to exit without saving?", MsgBoxStyle.YesNoCancel, Security.Title)
            ' Cancel leaves the form open, Yes discards the edits, and No saves, closing only if
            ' the save succeeds.
            Select Case Response
                Case MsgBoxResult.Cancel
                Case MsgBoxResult.Yes
                    Close()
                Case Else
                    If SaveScreen() Then Close()
            End Select
        Else
            Close()
        End If
    End Sub

    Private Sub PBHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PBHelp.Click
        Help.ShowHelp(Me, HelpPath, "stockcomm_addtoprogram.htm")
    End Sub

End Class
