''' <summary>
''' Shows the exercises from the PU, PM and PC groups of Exercises in a grid with an editable
''' Left/Right column, and previews the active exercise's picture beside it. Load fills and binds a
''' DataTable. Activating a row sizes and fills ImPic. Picking from the drop-down writes the flag
''' back to the exercise and redraws the picture. Exercises must be set before the form loads. OK
''' and Cancel both only close the form.
''' </summary>
Public Class FmLeftRightCustom

    Public Exercises As CExercises

    ''' <summary>
    ''' Stays True until GetGridData finishes, so the close-up handler ignores grid events raised
    ''' while the grid is being built.
    ''' </summary>
    Private LoadFlag As Boolean = True
    Private GridData As New DataTable

    Private Sub PBCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBCancel.Click
        Me.Close()
    End Sub

    Private Sub FmLeftRightCustom_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        GetGridData()
        LoadFlag = False
    End Sub


    Private Sub GetGridData()
        Dim LNewrow As DataRow
        Dim i As Int16
        Dim Valuelist As Infragistics.Win.ValueList

        GR.DisplayLayout.Bands(0).HeaderVisible = False
        GR.DisplayLayout.Bands(0).ColHeadersVisible = True
        GR.DisplayLayout.Override.HeaderAppearance.BackColor = Color.FromArgb(243, 253, 225)
        GR.DisplayLayout.Override.HeaderAppearance.BackColor2 = Color.FromArgb(243, 253, 225)
        GR.DisplayLayout.Override.RowSelectorAppearance.BackColor = Color.FromArgb(209, 224, 241)
        GR.DisplayLayout.Override.RowSelectorAppearance.BackColor2 = Color.FromArgb(209, 224, 241)

        ' Orientation is added second, so it is column index 1, which gets the drop-down list
        ' below.
        GridData.Columns.Add("Exercise")
        GridData.Columns.Add("Orientation")

        ' A group that is Nothing adds no rows. Rows are appended in PU, PM, PC order.
        If Not Exercises.PU Is Nothing Then
            For i = 0 To Exercises.PU.Count - 1
                Try
                    LNewrow = GridData.NewRow
                    LNewrow("Exercise") = Exercises.PU.GetExercise(i).ExerciseName
                    ' The Boolean becomes "Left" or "Right", matching the value list items.
                    LNewrow("Orientation") = IIf(Exercises.PU.GetExercise(i).Left, "Left", "Right")
                    GridData.Rows.Add(LNewrow)
                Catch ex As Exception
                    MsgBox("Err in DataSourceChanged - " + ex.Message, , Security.Title)
                    ' After the error is shown and logged, End stops the whole application rather
                    ' than skipping the row.
                    WriteEvent("FmLeftRightCustom.GetGridData: " + ex.Message)
                    End
                End Try
            Next 'i
        End If


        If Not Exercises.PM Is Nothing Then
            For i = 0 To Exercises.PM.Count - 1
                Try
                    LNewrow = GridData.NewRow
                    LNewrow("Exercise") = Exercises.PM.GetExercise(i).ExerciseName
                    LNewrow("Orientation") = IIf(Exercises.PM.GetExercise(i).Left, "Left", "Right")
                    GridData.Rows.Add(LNewrow)
                Catch ex As Exception
                    MsgBox("Err in DataSourceChanged - " + ex.Message, , Security.Title)
                    WriteEvent("FmLeftRightCustom.GetGridData: " + ex.Message)
                    End
                End Try
            Next 'i
        End If

        If Not Exercises.PC Is Nothing Then
            For i = 0 To Exercises.PC.Count - 1
                Try
                    LNewrow = GridData.NewRow
                    LNewrow("Exercise") = Exercises.PC.GetExercise(i).ExerciseName
                    LNewrow("Orientation") = IIf(Exercises.PC.GetExercise(i).Left, "Left", "Right")
                    GridData.Rows.Add(LNewrow)
                Catch ex As Exception
                    MsgBox("Err in DataSourceChanged - " + ex.Message, , Security.Title)
                    WriteEvent("FmLeftRightCustom.GetGridData: " + ex.Message)
                    End
                End Try
            Next 'i
        End If

        ' Binding after filling makes the grid create its columns from the table, so
        ' Bands(0).Columns(1) exists when the value list is attached.
        GR.DataSource = GridData

        'ColumnType
        Valuelist = New Infragistics.Win.ValueList
        Valuelist.ValueListItems.Add("Left", "Left")
        Valuelist.ValueListItems.Add("Right", "Right")

        GR.DisplayLayout.Bands(0).Columns(1).ValueList = Valuelist

    End Sub

    Private Sub PBOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBOk.Click
        Me.Close()
    End Sub

    Private Sub GR_AfterCellListCloseUp(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles GR.AfterCellListCloseUp
        If LoadFlag Then Exit Sub

        ' The flag is True only when the cell text is exactly "Left".
        Exercises.GetExercise(GR.ActiveRow.Index).Left = (e.Cell.Text = "Left")
        Exercises.GetExercise(GR.ActiveRow.Index).GetPicture(ImPic)
    End Sub

    Private Sub GR_AfterRowActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles GR.AfterRowActivate
        ' An empty Picture hides the preview and skips sizing.
        If Exercises.GetExercise(GR.ActiveRow.Index).Picture = "" Then
            ImPic.Visible = False
            Return
        End If

        ImPic.Top = GR.Top
        ' The preview starts square, filling the space right of the grid less 20 pixels. For
        ' example, a client width of 800 and a grid right edge of 460 give 320. Then "V" gives 200
        ' wide by 320 high, "H" gives 320 by 200, and any other value stays 320 by 320.
        ImPic.Width = Me.ClientSize.Width - (GR.Left + GR.Width) - 20
        ImPic.Height = ImPic.Width

        If Exercises.GetExercise(GR.ActiveRow.Index).Alignment = "V" Then
            ImPic.Width = ImPic.Height * 0.625
        ElseIf Exercises.GetExercise(GR.ActiveRow.Index).Alignment = "H" Then
            ImPic.Width = ImPic.Height
            ImPic.Height = ImPic.Height * 0.625
        Else 'N
            ImPic.Width = ImPic.Height
        End If

        Exercises.GetExercise(GR.ActiveRow.Index).GetPicture(ImPic)
        ImPic.Visible = True

    End Sub
End Class
