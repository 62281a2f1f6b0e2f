Imports System.Data.OleDb
''' <summary>
''' Shows the text and special instructions of one supplied exercise in two languages side by
''' side, stepping through the exercises by number, so a translation can be checked against its
''' source.
''' </summary>
Public Class FmCompare

    ''' <summary>
    ''' -1 means no exercise has been shown yet. The language handler skips ShowExercise until then.
    ''' Next from here finds the lowest counter above -1, which is the first supplied exercise.
    ''' </summary>
    Private Counter As Integer = -1


    Private Sub FmCompare_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combo index is the language code, as FmView assumes of DsLanguage.
        DsLanguage.MoveFirst()
        Do Until DsLanguage.EOF
            CmLanguage1.Items.Add(DsLanguage.Fields("Description").Value & "")
            CmLanguage2.Items.Add(DsLanguage.Fields("Description").Value & "")
            DsLanguage.MoveNext()
        Loop
        If CmLanguage1.Items.Count > 0 Then CmLanguage1.SelectedIndex = 0
        ' The second language starts at the stored TranslateCode, capped at the last index. With
        ' only one language it stays unselected (-1), so the query for it matches Language_Code =
        ' -1 and the right-hand boxes stay blank. Setting it raises SelectedIndexChanged, but
        ' Counter is still -1, so nothing is queried.
        If CmLanguage2.Items.Count > 1 Then CmLanguage2.SelectedIndex = Math.Min(Val(GetReg("TranslateCode", "1")), CmLanguage2.Items.Count - 1)
    End Sub

    Private Sub ShowExercise()
        Dim T As DataTable
        Dim Pairs()() As TextBox = {New TextBox() {EnText1, EnSpecial1}, New TextBox() {EnText2, EnSpecial2}}
        Dim Langs() As ComboBox = {CmLanguage1, CmLanguage2}
        EnNumber.Text = CStr(Counter)
        ' A missing Exercise row only changes the description label. The two text panes are still
        ' filled from Exercise_Text.
        T = Query("Select Exercise_Description from Exercise where Exercise_Code = 'E' and Exercise_Counter = ?", Counter)
        LDescription.Text = If(T.Rows.Count = 0, "Exercise not found.", T.Rows(0)(0) & "")
        For I As Integer = 0 To 1
            ' The combo index is passed as the language code. A language with no row for this
            ' exercise shows empty boxes rather than an error.
            T = Query("Select Exercise_Text, Exercise_Special_Instructions from Exercise_Text where Exercise_Code = 'E' and Exercise_Counter = ? and Language_Code = ?", Counter, Langs(I).SelectedIndex)
            Pairs(I)(0).Text = If(T.Rows.Count = 0, "", T.Rows(0)(0) & "")
            Pairs(I)(1).Text = If(T.Rows.Count = 0, "", T.Rows(0)(1) & "")
        Next
    End Sub

    ''' <summary>Moves to the nearest supplied exercise after (Up) or before the current one.</summary>
    Private Sub StepExercise(ByVal Up As Boolean)
        Dim T As DataTable
        If Up Then
            ' Steps go through Exercise_Text, so only counters with text in some language are
            ' visited. With texts at 3, 5 and 9 and Counter = 5, Next gives 9 and Back gives 3.
            T = Query("Select Min(Exercise_Counter) from Exercise_Text where Exercise_Code = 'E' and Exercise_Counter > ?", Counter)
        Else
            T = Query("Select Max(Exercise_Counter) from Exercise_Text where Exercise_Code = 'E' and Exercise_Counter < ?", Counter)
        End If
        ' An aggregate query returns one row even when nothing matches, with a null value. That
        ' null is the end-of-list case.
        If T.Rows.Count = 0 OrElse IsDBNull(T.Rows(0)(0)) Then
            MsgBox(If(Up, "You are already on the last exercise.", "You are already on the first exercise."), MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        Counter = T.Rows(0)(0)
        ShowExercise()
    End Sub

    Private Sub PBShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBShow.Click
        If Not IsNumber(EnNumber.Text) Then
            MsgBox("A valid number must be entered.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        Counter = CInt(EnNumber.Text)
        ShowExercise()
    End Sub

    Private Sub PBBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBBack.Click
        StepExercise(False)
    End Sub

    Private Sub PBNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBNext.Click
        StepExercise(True)
    End Sub

    Private Sub CmLanguage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmLanguage1.SelectedIndexChanged, CmLanguage2.SelectedIndexChanged
        If Counter >= 0 Then ShowExercise()
    End Sub

    Private Sub PBDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBDone.Click
        Me.Close()
    End Sub

End Class
