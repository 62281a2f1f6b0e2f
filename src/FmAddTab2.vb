''' <summary>
''' Second step of the custom-tab wizard: chooses the kind of tab (CSaveTab.TabType) and goes on
''' to the criteria steps. CancelFlag True tells the first step to close.
''' </summary>
Public Class FmAddTab2

    Public SaveTab As CSaveTab
    Public CancelFlag As Boolean = False

    Private Sub PBNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBNext.Click
        Dim X As New FmAddTab3
        ' "DD" drop-downs, "M" muscles, "B" body picture, "MC" muscle groups, "L" check-box list.
        SaveTab.TabType = IIf(RBDropDown.Checked, "DD", IIf(RBMuscles.Checked, "M", IIf(RBPicture.Checked, "B", IIf(RBMuscleGroups.Checked, "MC", "L"))))
        X.SaveTab = SaveTab
        X.Owner = FBase
        Me.Hide()
        X.ShowDialog()
        If X.CancelFlag Then
            CancelFlag = True
            Me.Close()
        Else
            Me.Show()
        End If
    End Sub

    Private Sub PBPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBPrev.Click
        CancelFlag = False
        Me.Close()
    End Sub

    Private Sub PBCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBCancel.Click
        CancelFlag = True
        Me.Close()
    End Sub

End Class
