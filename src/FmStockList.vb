''' <summary>
''' Shows stock comments from the StockComments table in a list box and lets the user pick one or
''' more to return as text, or add, edit and delete them. LBList and the DsComments recordset come
''' from the same query ordered by Description, so list index N matches the Nth record. Each handler
''' reaches a record by walking the recordset from its first row by that index. Every change
''' therefore ends by calling PopulateComments to keep the two aligned. Callers set SelectFlag and
''' may preset SelectText before showing the form, then read SelectText once it closes.
''' </summary>
Public Class FmStockList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read in the Load handler, so it must be set before the form is shown.
    ''' </summary>
    Public SelectFlag As Boolean = True
    ''' <summary>
    ''' Any text set before showing is kept; picked comments are added after it.
    ''' </summary>
    Public SelectText As String = ""
    ''' <summary>
    ''' Stays open after loading so that the button handlers can step through it to the selected
    ''' row.
    ''' </summary>
    Dim DsComments As New CADORecordset

    ''' <summary>
    ''' Rebuilds both the list and the recordset from one query, so their row order cannot differ.
    ''' </summary>
    Private Sub PopulateComments()
        LBList.Items.Clear()

        Dim strSql = "Select CommentId, Description, Comment, [Default], Office_Code from StockComments "
        ' Without either setting every office's comments are listed.
        If GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True" Then
            ' Quotes in the office code are doubled so the value stays inside the SQL string
            ' literal.
            strSql = strSql & " where Office_Code in ('MASTER', '" & Replace(GetReg("Office", "MASTER"), "'", "''") & "') "
        End If
        strSql = strSql & " Order by Description"

        DsComments.Open(strSql, DB, False)
        Do While Not DsComments.EOF
            LBList.Items.Add(DsComments.Fields("Description").Value)
            DsComments.MoveNext()
        Loop

    End Sub

    Private Sub FmStockList_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' With SelectFlag off the dialog only manages comments and returns no text.
        If Not SelectFlag Then
            PBSelect.Visible = False
        End If

        PopulateComments()

    End Sub

    Private Sub PBSelect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBSelect.Click
        Dim I As Short

        If LBList.SelectedIndex = -1 Then
            MsgBox("A comment must be selected.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        DsComments.MoveFirst()
        For I = 0 To LBList.Items.Count - 1
            If LBList.SelectedIndices.Contains(I) Then
                ' Picked comments are joined with a line break, in list order, after any text
                ' already in SelectText.
                If SelectText <> "" Then
                    SelectText = SelectText & vbCrLf
                End If
                SelectText = SelectText + DsComments.Fields("Comment").Value
            End If
            DsComments.MoveNext()
        Next
        ' Closing only on this path leaves SelectText unchanged when the user cancels or picks
        ' nothing.
        Close()
    End Sub

    Private Sub PBDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBDelete.Click
        Dim I As Short

        If LBList.SelectedIndex = -1 Then
            MsgBox("A comment must be selected in order to delete it.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        If MsgBox("Are you sure you want to delete the comment?", MsgBoxStyle.YesNo, Security.Title) <> MsgBoxResult.Yes Then Exit Sub

        ' The recordset moves forward SelectedIndex times; an index of 2 means two MoveNext calls,
        ' landing on the third record.
        DsComments.MoveFirst()
        ' With several items picked, SelectedIndex is the lowest one, so only that comment is
        ' acted on.
        For I = 0 To LBList.SelectedIndex - 1
            DsComments.MoveNext()
        Next

        ' Shared MASTER comments are blocked only in multi-office setups and only for an office
        ' other than MASTER.
        If (GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True") And DsComments.Fields("Office_Code").value = "MASTER" And GetReg("Office", "MASTER") <> "MASTER" Then

            MsgBox("Original comments may not be deleted.", MsgBoxStyle.OkOnly, Security.Title)

        Else
            ' The row is removed by its CommentId, so two comments with the same Description are
            ' still told apart.
            Call DC.Execute("Delete From StockComments where CommentId = " & CStr(DsComments.Fields("CommentId").Value))

            PopulateComments()
        End If

    End Sub


    Private Sub PBCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click
        Close()
    End Sub

    Private Sub PBAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBAdd.Click
        Dim FmStockAdd As New FmStockAdd

        ' Unlike the edit handlers, no existing CommentId is passed; -1 is given instead.
        FmStockAdd.CommentId = -1

        Call FmStockAdd.ShowDialog()

        ' The list is reloaded even if the dialog was cancelled, so that it still lines up row for
        ' row with the recordset.
        PopulateComments()
    End Sub


    Private Sub PBEdit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBEdit.Click
        Dim I As Short
        Dim FmStockAdd As FmStockAdd

        If LBList.SelectedIndex = -1 Then
            MsgBox("A comment must be selected in order to edit it.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        DsComments.MoveFirst()
        For I = 0 To LBList.SelectedIndex - 1
            DsComments.MoveNext()
        Next

        ' This is the same check as in the delete handler, applied here to editing.
        If (GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True") And DsComments.Fields("Office_Code").value = "MASTER" And GetReg("Office", "MASTER") <> "MASTER" Then

            MsgBox("Original comments may not be edited.", MsgBoxStyle.OkOnly, Security.Title)
        Else
            FmStockAdd = New FmStockAdd
            FmStockAdd.CommentId = DsComments.Fields("CommentId").Value

            Call FmStockAdd.ShowDialog()

            ' Reloading keeps the list in step with the recordset if the description or sort
            ' position changed.
            PopulateComments()
        End If

    End Sub

    Private Sub LBList_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LBList.DoubleClick
        Dim I As Short

        ' A double-click that leaves nothing selected is ignored without any message.
        If LBList.SelectedIndex = -1 Then Exit Sub

        DsComments.MoveFirst()
        For I = 0 To LBList.SelectedIndex - 1
            DsComments.MoveNext()
        Next

        If (GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True") And DsComments.Fields("Office_Code").value = "MASTER" And GetReg("Office", "MASTER") <> "MASTER" Then
            MsgBox("Original comments may not be edited.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        ' A double-click always opens the editor, even when the form was opened to pick text.
        Dim FmStockAdd As New FmStockAdd()

        FmStockAdd.CommentId = DsComments.Fields("CommentId").Value

        Call FmStockAdd.ShowDialog()

        PopulateComments()

    End Sub

    Private Sub PBHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBHelp.Click
        ' Opens the help page for this form from the help file at HelpPath.
        Call Help.ShowHelp(Me, HelpPath, "stockcomm_add.htm")
    End Sub
End Class
