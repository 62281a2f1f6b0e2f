''' <summary>
''' Edits the exercise list of a protocol: adds exercises by number (a "U" marks a user exercise),
''' moves and removes them. The caller reads Exercises back after the dialog.
''' </summary>
Public Class FmProt2

    ''' <summary>
    ''' Set by the caller before the dialog is shown; when it is left unset, Load starts with an
    ''' empty list.
    ''' </summary>
    Public Exercises As CExercises

    Private Sub FmProt2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Exercises Is Nothing Then Exercises = New CExercises
        Exercises.RepopulateLB(LBExercise)
    End Sub

    Private Sub PBAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBAdd.Click
        Dim Code As String
        Dim N As String
        For Each S As String In EnNumbers.Text.Split(","c)
            If Trim(S) <> "" Then
                ' A "U" anywhere in an entry makes it a user exercise: " u12 " gives code "U" and
                ' number "12", while "12" gives code "E".
                Code = IIf(InStr(UCase(S), "U") > 0, "U", "E")
                N = Trim(UCase(S).Replace("U", ""))
                ' The Val test keeps CShort within Short's range of 32767. The first bad entry
                ' stops the loop: earlier entries stay added, later ones are dropped, and the box
                ' is still cleared.
                If Not IsNumber(N) OrElse Val(N) > 32767 OrElse Not Exercises.VerifyExercise(CShort(N), Code) Then
                    MsgBox("Exercise Number " & Trim(S) & " not found.", MsgBoxStyle.OkOnly, Security.Title)
                    Exit For
                End If
                Exercises.AddExercise(CShort(N), Code, False, "M", -1)
            End If
        Next
        EnNumbers.Text = ""
        Exercises.GetFromDB(False)
        Exercises.RepopulateLB(LBExercise)
    End Sub

    Private Sub PBRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBRemove.Click
        If LBExercise.SelectedIndex = -1 Then
            MsgBox("You must select an exercise in order to remove it.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        Exercises.RemoveExercise(LBExercise.SelectedIndex)
        Exercises.RepopulateLB(LBExercise)
    End Sub

    Private Sub MoveItem(ByVal Down As Boolean)
        Dim I As Integer = LBExercise.SelectedIndex
        ' J is worked out before the -1 check, but it is never used when nothing is selected.
        Dim J As Integer = I + IIf(Down, 1, -1)
        If I = -1 Then
            MsgBox("You must select an exercise in the list to move it.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        ' Topics stay where they are, as in FmProt1.
        If J < 0 OrElse J >= LBExercise.Items.Count OrElse Exercises.IsTopic(I) OrElse Exercises.IsTopic(J) Then Exit Sub
        ' The selection then follows the moved item. For example, moving index 2 down reselects
        ' index 3.
        If Down Then Exercises.MoveDown(I) Else Exercises.MoveUp(I)
        Exercises.RepopulateLB(LBExercise)
        LBExercise.SelectedIndex = J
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
