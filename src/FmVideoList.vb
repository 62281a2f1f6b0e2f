' Lets the user edit two database tables through grids: exercise numbers with creation dates, and
' a note per exercise number. On load it creates either table if it is missing, fills each
' DataTable through its adapter and binds it to a grid. The command builders supply the insert,
' update and delete commands used when the form closes. While StartFlag is still True during
' loading, row validation in both grids fills bad cells with placeholders; afterwards it rejects
' rows with a bad date, number or empty note.
Imports System.Data.OleDb

Public Class FmVideoList
    ''' <summary>
    ''' DT, DA and CB serve ExerciseVideo; DT2, DA2 and CB2 serve ExerciseVideoNote.
    ''' </summary>
    Dim DT As New DataTable
    Dim DA As OleDbDataAdapter
    Dim CB As OleDbCommandBuilder
    Dim DT2 As New DataTable
    Dim DA2 As OleDbDataAdapter
    Dim CB2 As OleDbCommandBuilder

    ''' <summary>
    ''' True until FmVideoList_Load finishes binding both grids, so the row validators substitute
    ''' placeholders instead of rejecting rows.
    ''' </summary>
    Dim StartFlag As Boolean = True
    Private Sub FmVideoList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Validate commits the current edit and runs row validation; if a row is rejected the
        ' close is cancelled so unsaved input stays on screen.
        If Not Me.Validate Then
            e.Cancel = True
            Exit Sub
        End If

        Try
            ' Each Update sends rows changed since Fill through the builder's generated commands;
            ' if the first throws, DA2.Update is skipped and the notes are not saved either.
            DA.Update(DT)
            DA2.Update(DT2)
        Catch ex As Exception
            MsgBox("Unable to save data. " & ex.Message)
        End Try

    End Sub

    Private Sub FmVideoList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim RS As New CADORecordset
        Dim S As String
        'Check for existence of table
        If Not RS.Exists("Select Exercise_Counter from ExerciseVideo", DB) Then
            S = "CREATE TABLE ExerciseVideo (Exercise_Counter Long PRIMARY KEY, CreateDate DateTime)"
            DC.Execute(S)
        End If
        If Not RS.Exists("Select Exercise_Counter from ExerciseVideoNote", DB) Then
            S = "CREATE TABLE ExerciseVideoNote (Exercise_Counter Long PRIMARY KEY, Notes Text(255))"
            DC.Execute(S)
        End If

        DA = New OleDbDataAdapter("Select CreateDate, Exercise_Counter from ExerciseVideo order by CreateDate, Exercise_Counter", DB)
        CB = New OleDbCommandBuilder(DA)
        DA.Fill(DT)
        GRExList.DataSource = DT
        GRExList.Columns(0).Width = 100
        DA2 = New OleDbDataAdapter("Select Exercise_Counter, Notes from ExerciseVideoNote order by Exercise_Counter", DB)
        CB2 = New OleDbCommandBuilder(DA2)
        DA2.Fill(DT2)
        GRNotes.DataSource = DT2
        GRNotes.Columns(0).Width = 100
        StartFlag = False
    End Sub

    Private Sub PBOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBOk.Click
        ' And, unlike AndAlso, calls EndEdit on both grids even when the first returns False.
        If GRExList.EndEdit And GRNotes.EndEdit Then
            Me.Close()
        End If
    End Sub
    Private Sub GRExList_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles GRExList.DataError
        MsgBox("Invalid data")
        Exit Sub
    End Sub

    Private Sub GRNotes_RowValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles GRNotes.RowValidating
        If GRNotes.Rows(e.RowIndex).IsNewRow Then Exit Sub
        ' The check runs only when the current cell is the key column, so what is validated
        ' depends on the cell the user leaves the row from.
        If e.ColumnIndex = 0 And Not IsNumber(GRNotes.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
            If StartFlag Then
                ' Placeholder key from the row index: row 3 gets -3 and row 0 gets 0, so rows
                ' filled at load get distinct non-positive numbers.
                GRNotes.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.RowIndex * -1
                Exit Sub
            Else
                MsgBox("A valid exercise number must be entered.")
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' An empty note becomes "A" during loading and is rejected afterwards.
        If Len(GRNotes.Rows(e.RowIndex).Cells(1).Value) <= 0 Then
            If StartFlag Then
                GRNotes.Rows(e.RowIndex).Cells(1).Value = "A"
            Else
                MsgBox("A valid note must be entered.")
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub GRExList_RowValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles GRExList.RowValidating
        If GRExList.Rows(e.RowIndex).IsNewRow Then Exit Sub
        If e.ColumnIndex = 0 And Not IsDate(GRExList.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
            If StartFlag Then
                ' An invalid date becomes 1/1/1900 during loading instead of blocking the grid.
                GRExList.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = "1/1/1900"
                Exit Sub
            Else
                MsgBox("A valid date must be entered.")
                e.Cancel = True
            End If
        End If
        If e.ColumnIndex = 1 And Not IsNumber(GRExList.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
            If StartFlag Then
                ' Same negative-index placeholder as in GRNotes, here for the exercise number in
                ' column 1.
                GRExList.Rows(e.RowIndex).Cells(e.ColumnIndex).Value = e.RowIndex * -1
            Else
                MsgBox("A valid exercise number must be entered.")
                e.Cancel = True
            End If
        End If
    End Sub
End Class
