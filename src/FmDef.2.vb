Partial Class FmDef
    Inherits System.Windows.Forms.Form

    Private Sub En_EditorSpinButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.SpinButtonClickEventArgs) Handles EnSets.EditorSpinButtonClick, EnHold.EditorSpinButtonClick, EnRest.EditorSpinButtonClick, EnRepetitions.EditorSpinButtonClick, EnRate.EditorSpinButtonClick, EnRate2.EditorSpinButtonClick
        Dim En As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor = CType(sender, Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor)
        If IsNumber(En.Text) Then
            If e.ButtonType = Infragistics.Win.UltraWinEditors.SpinButtonItem.NextItem Then
                En.Text = CInt(En.Text) + 1
            Else
                If En.Text <> "0" Then En.Text = CInt(En.Text) - 1
            End If
        Else
            If En.Text Is Nothing OrElse En.Text = "" Then En.Text = "0"
        End If
    End Sub


End Class
