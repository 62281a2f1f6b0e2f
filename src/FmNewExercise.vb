''' <summary>
''' Asks for the name of a copied exercise. The caller shows it again until the name differs from
''' the source; ExName "" means cancelled.
''' </summary>
Public Class FmNewExercise

    Public ExName As String = ""
    Public Common As String = ""

    ' Each showing starts as cancelled, so closing the window counts as Cancel.
    Private Sub FmNewExercise_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Visible Then ExName = "" : EnName.Focus()
    End Sub

    Private Sub PBOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBOk.Click
        If Len(Trim(EnName.Text)) < 1 Then
            MsgBox("A name must be entered for the new exercise.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        ExName = Trim(EnName.Text)
        Common = Trim(EnCommon.Text)
        Me.Close()
    End Sub

    Private Sub PBCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBCancel.Click
        ExName = ""
        Me.Close()
    End Sub

End Class
