Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.FormattedLinkLabel

Public Class FmPyramids

    Public Exercise As CExercise
    ''' <summary>
    ''' Set by a recalculation and cleared by SavePyramid. Editing grid cells does not set it.
    ''' </summary>
    Private Changed As Boolean = False

    ''' <summary>
    ''' The grid binds to this table, and SavePyramid reads the rows from it, including any cell
    ''' edits.
    ''' </summary>
    Private GridData As DataTable = New DataTable

    Private Sub FmPyramids_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim WeightAction As String
        'Set the input fields with previous values from the registry (if any)
        EnSets.Text = GetReg("Sets", "3")
        EnRepetitions.Text = GetReg("Repetitions", "10")
        EnWeightPercent.Text = GetReg("WPercent", "25")
        EnRepPercent.Text = GetReg("RPercent", "0")

        'Set the option buttons with the previous settings from the registry
        WeightAction = GetReg("RAction", "C")
        ' Stored action codes map C to Stay Constant (index 2) and D to Decrease (1). Any other
        ' value selects Increase (0).
        If WeightAction = "C" Then
            RBReps.CheckedIndex = 2
        ElseIf WeightAction = "D" Then
            RBReps.CheckedIndex = 1
        Else
            RBReps.CheckedIndex = 0
        End If

        ' The weight comes from the exercise, not the registry. CInt rounds it, and a non-numeric
        ' weight leaves the editor text as it was.
        If IsNumber(Exercise.Weight) Then EnWeight.Text = CStr(CInt(Exercise.Weight))

        WeightAction = GetReg("WAction", "D")
        If WeightAction = "C" Then
            RBWeight.CheckedIndex = 2
        ElseIf WeightAction = "D" Then
            RBWeight.CheckedIndex = 1
        Else
            RBWeight.CheckedIndex = 0
        End If

        'Show the pyramid data for the current exercise (if any)
        If Exercise.HasPyramids() Then
            GetPyramids()
        Else
            ' With no stored pyramid, one is calculated from the inputs. When they validate this
            ' sets Changed, so closing will prompt.
            PBCalc_Click(Me, Nothing)
        End If
    End Sub

    Private Sub FmPyramids_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        'Trap the close event, and if something has changed prompt the user to save when exiting.
        If Changed Then
            Dim Answer As Integer = MsgBox("Do you wish to exit without saving the pyramid information?", MsgBoxStyle.YesNoCancel, Security.Title)
            ' The question asks whether to exit without saving, so No (7) means save first and Yes
            ' closes without saving. If fields fail validation the close is cancelled, and Cancel
            ' (2) also keeps the dialog open.
            If Answer = 7 Then
                'NO
                If ValidFields() Then
                    SavePyramid()
                Else
                    e.Cancel = True
                End If
            ElseIf Answer = 2 Then
                'CANCEL
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub PBCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBCalc.Click
        If ValidFields() Then
            GetGridData()
            Changed = True
        End If
    End Sub

    ''' <summary>
    ''' Checks run in order; the first failure shows its range, focuses that field and returns
    ''' False.
    ''' </summary>
    Private Function ValidFields() As Boolean
        ValidFields = False
        If Not ValidateNumberField(EnSets.Text, 1, 50) Then
            MsgBox("Enter a valid value between 1 and 50 for Sets.", MsgBoxStyle.OkOnly, Security.Title)
            EnSets.Focus()
        ElseIf Not ValidateNumberField(EnRepetitions.Text, 1, 50) Then
            MsgBox("Enter a valid value between 1 and 50 for Repetitions.", MsgBoxStyle.OkOnly, Security.Title)
            EnRepetitions.Focus()
        ElseIf Not ValidateNumberField(EnWeight.Text, 0, 1000) Then
            MsgBox("Enter a valid value between 0 and 1000 for Weight.", MsgBoxStyle.OkOnly, Security.Title)
            EnWeight.Focus()
        ElseIf Not ValidateNumberField(EnRepPercent.Text, 0, 100) Then
            MsgBox("Enter a valid value between 0 and 100 for Repetition Percent.", MsgBoxStyle.OkOnly, Security.Title)
            EnRepPercent.Focus()
        ElseIf Not ValidateNumberField(EnWeightPercent.Text, 0, 100) Then
            MsgBox("Enter a valid value between 0 and 100 for Weight.", MsgBoxStyle.OkOnly, Security.Title)
            EnWeightPercent.Focus()
        Else
            ValidFields = True
        End If
    End Function

    ''' <summary>
    ''' SetNum is zero-based. Decrease gives R - R*p/100*SetNum. Increase mirrors it so the last set
    ''' reaches the maximum: with 10 reps, 20 percent and 3 sets, decrease gives 10, 8, 6 and
    ''' increase gives 6, 8, 10. CInt rounds halves to even, so 25 percent from 10 decreases as 10,
    ''' 8, 5, 2.
    ''' </summary>
    Private Function GetRepetitions(ByVal SetNum As Integer) As Integer
        Dim ThisRep As Integer
        If RBReps.CheckedIndex = 2 Then
            'Constant
            ThisRep = CInt(EnRepetitions.Text)
        ElseIf RBReps.CheckedIndex = 1 Then
            ' Decreasing
            ThisRep = CInt(CInt(EnRepetitions.Text) - CInt(EnRepetitions.Text) * CInt(EnRepPercent.Text) * 0.01 * SetNum)
        Else
            ' Increasing
            ThisRep = CInt(CInt(EnRepetitions.Text) - CInt(EnRepetitions.Text) * CInt(EnRepPercent.Text) * 0.01 * (CInt(EnSets.Text) - SetNum - 1))
        End If
        ' The result is not clamped; 50 percent over 4 sets from 10 gives 10, 5, 0, -5.
        Return ThisRep
    End Function

    ''' <summary>
    ''' Same formula as GetRepetitions. With the load defaults (decrease, 25 percent) a weight of
    ''' 100 over 3 sets gives 100, 75, 50.
    ''' </summary>
    Private Function GetWeight(ByVal SetNum As Integer) As Integer
        Dim ThisWeight As Integer
        If RBWeight.CheckedIndex = 2 Then
            'Constant
            ThisWeight = CInt(EnWeight.Text)
        ElseIf RBWeight.CheckedIndex = 1 Then
            ' Decreasing
            ThisWeight = CInt(CInt(EnWeight.Text) - CInt(EnWeight.Text) * CInt(EnWeightPercent.Text) * 0.01 * SetNum)
        Else
            ' Increasing
            ThisWeight = CInt(CInt(EnWeight.Text) - CInt(EnWeight.Text) * CInt(EnWeightPercent.Text) * 0.01 * (CInt(EnSets.Text) - SetNum - 1))
        End If
        Return ThisWeight
    End Function

    Private Sub PBOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBOk.Click
        If ValidFields() Then
            SavePyramid()
            Me.Close()
        End If
    End Sub

    Private Sub PBCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBCancel.Click
        Me.Close()
    End Sub

    Private Sub PBHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBHelp.Click
        Help.ShowHelp(Me, HelpPath, "pyramids_setting.htm")
    End Sub

    ''' <summary>
    ''' The grid is unbound before the table is rebuilt. Columns are added without a type, so they
    ''' hold strings. The width code below assumes exactly four columns with Weight Units at index
    ''' 3.
    ''' </summary>
    Private Sub GetGridData()
        Dim NewDataRow As DataRow, X As Integer

        'Initialize the Column Width variable
        Dim ColumnWidthMinusLastColumn As Integer = 0

        'Set to nothing so the original source can be changed.
        GRPyramid.DataSource = Nothing
        'The following 2 can come out on take-over
        GridData.Clear()
        GridData.Columns.Clear()
        'Set up the datatable
        GridData.Columns.Add("Set")
        GridData.Columns.Add("Repetitions")
        GridData.Columns.Add("Weight")
        GridData.Columns.Add("Weight Units")

        ' EnSets is only read as a number after ValidFields has passed.
        For N = 0 To CInt(EnSets.Text) - 1
            Try
                NewDataRow = GridData.NewRow()
                NewDataRow("Set") = N + 1
                NewDataRow("Repetitions") = GetRepetitions(N)
                NewDataRow("Weight") = GetWeight(N)
                NewDataRow("Weight Units") = Exercise.Weight_Units
                GridData.Rows.Add(NewDataRow)
            Catch
                ' End terminates the whole application, not only this dialog.
                MsgBox("Err in Data Source - " & Err.Description, MsgBoxStyle.OkOnly, Security.Title)
                End
            End Try
        Next N

        'Now reset the datasource for the grid.
        GRPyramid.DataSource = Me.GridData

        'If there are no columns we have no data and cannot resize the columns,
        'so check for this before proceeding.
        If GRPyramid.DisplayLayout.Bands(0).Columns.Count = 0 Then Exit Sub

        'Set all the columns but the last column width to AutoSize
        For X = 0 To GRPyramid.DisplayLayout.Bands(0).Columns.Count - 2
            GRPyramid.DisplayLayout.Bands(0).Columns(X).AutoSizeMode = ColumnAutoSizeMode.AllRowsInBand
            'Add the column's width that was just set to autosize to get the total of the columns which were autosized
            ColumnWidthMinusLastColumn += GRPyramid.DisplayLayout.Bands(0).Columns(X).Width
        Next X

        'Set the last column's width to take up the remaining space (-21 is for the width of the Vertical Scroll-bar)
        GRPyramid.DisplayLayout.Bands(0).Columns(3).Width = GRPyramid.Width - ColumnWidthMinusLastColumn - 21
        'Lock the last column's width
        GRPyramid.DisplayLayout.Bands(0).Columns(3).LockedWidth = True

    End Sub

    ''' <summary>
    ''' Builds the same four-column layout as GetGridData, filled from the stored pyramid with
    ''' zero-based Short indexes.
    ''' </summary>
    Private Sub GetPyramids()
        Dim NewDataRow As DataRow, X As Integer

        'Initialize the Column Width variable
        Dim ColumnWidthMinusLastColumn As Integer = 0

        'Set to nothing so the original source can be changed.
        GRPyramid.DataSource = Nothing
        'The following 2 can come out on take-over
        GridData.Clear()
        GridData.Columns.Clear()
        'Set up the datatable
        GridData.Columns.Add("Set")
        GridData.Columns.Add("Repetitions")
        GridData.Columns.Add("Weight")
        GridData.Columns.Add("Weight Units")

        For N = 0 To Exercise.Pyramids.Count - 1
            Try
                NewDataRow = GridData.NewRow()
                NewDataRow("Set") = N + 1
                NewDataRow("Repetitions") = Exercise.Pyramids.GetReps(CShort(N))
                NewDataRow("Weight") = Exercise.Pyramids.GetWeight(CShort(N))
                NewDataRow("Weight Units") = Exercise.Weight_Units
                GridData.Rows.Add(NewDataRow)
            Catch
                MsgBox("Err in Data Source - " & Err.Description, MsgBoxStyle.OkOnly, Security.Title)
                End
            End Try
        Next N

        'Now reset the datasource for the grid.
        GRPyramid.DataSource = Me.GridData

        'If there are no columns we have no data and cannot resize the columns,
        'so check for this before proceeding.
        If GRPyramid.DisplayLayout.Bands(0).Columns.Count = 0 Then Exit Sub

        'Set all the columns but the last column width to AutoSize
        For X = 0 To GRPyramid.DisplayLayout.Bands(0).Columns.Count - 2
            GRPyramid.DisplayLayout.Bands(0).Columns(X).AutoSizeMode = ColumnAutoSizeMode.AllRowsInBand
            'Add the column's width that was just set to autosize to get the total of the columns which were autosized
            ColumnWidthMinusLastColumn += GRPyramid.DisplayLayout.Bands(0).Columns(X).Width
        Next X

        'Set the last column's width to take up the remaining space (-21 is for the width of the Vertical Scroll-bar)
        GRPyramid.DisplayLayout.Bands(0).Columns(3).Width = GRPyramid.Width - ColumnWidthMinusLastColumn - 21
        'Lock the last column's width
        GRPyramid.DisplayLayout.Bands(0).Columns(3).LockedWidth = True


    End Sub

    ''' <summary>
    ''' The stored pyramid is cleared and rebuilt from the grid rows in order. CShort converts the
    ''' string cells. This always returns True.
    ''' </summary>
    Private Function SavePyramid() As Boolean
        Dim X As Integer
        Exercise.Pyramids = Nothing
        For X = 0 To GridData.Rows.Count - 1
            Exercise.AddPyramid(CShort(GridData.Rows(X)("Repetitions")), CShort(GridData.Rows(X)("Weight")))
        Next X
        Changed = False
        SavePyramid = True
    End Function

    Private Sub GRPyramid_BeforeCellUpdate(ByVal sender As System.Object, ByVal e As BeforeCellUpdateEventArgs) Handles GRPyramid.BeforeCellUpdate
        ' Columns 1 and 2 are Repetitions and Weight. Set and Weight Units are not checked.
        If (e.Cell.Column.Index = 1 Or e.Cell.Column.Index = 2) And Not IsNumber(e.NewValue) Then
            MsgBox("Field must be numeric.", MsgBoxStyle.OkOnly, Security.Title)
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' ButtonType 1 increments and any other value decrements. Decrementing stops at "0" and there
    ''' is no upper limit here; ValidFields enforces ranges later. Non-numeric text is left
    ''' unchanged.
    ''' </summary>
    Private Sub En_EditorSpinButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.SpinButtonClickEventArgs) Handles EnSets.EditorSpinButtonClick, EnRepetitions.EditorSpinButtonClick, EnWeight.EditorSpinButtonClick, EnRepPercent.EditorSpinButtonClick, EnWeightPercent.EditorSpinButtonClick
        Dim En As UltraFormattedTextEditor = CType(sender, UltraFormattedTextEditor)
        If IsNumber(En.Text) Then
            If e.ButtonType = 1 Then
                En.Text = CStr(CInt(En.Text) + 1)
            Else
                If En.Text <> "0" Then
                    En.Text = CStr(CInt(En.Text) - 1)
                End If
            End If
        End If
    End Sub
End Class
