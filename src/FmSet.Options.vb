' Event handlers for the settings form. They flag options that need a restart, enable the users
' group with the password box, show the translation buttons on FBase and open the language dialog,
' check two numeric day fields, and reveal a hidden tab on a key combination. While LoadFlag is
' set, the restart and translation handlers return at once, so changes made during that time are
' ignored.
Imports Infragistics.Win.UltraWinEditors

Partial Friend Class FmSet
    Inherits System.Windows.Forms.Form

    Private Sub CBBubble_CheckedChanged(ByVal eventSender As System.Object, _
                ByVal eventArgs As System.EventArgs) Handles CBBubble.CheckedChanged, _
                RBSearchType.ValueChanged, RBNameType.ValueChanged, RBListType.ValueChanged, _
                CBSmartSearch.CheckedChanged, CBMetric.CheckedChanged, CBHideToolbar.CheckedChanged
        ' Changes made while LoadFlag is set do not request a restart.
        If LoadFlag Then
            Exit Sub
        End If
        ' This only raises RestartFlag; nothing here clears it.
        RestartFlag = True
    End Sub

    Private Sub CBPassword_CheckedChanged(ByVal eventSender As System.Object, _
                 ByVal eventArgs As System.EventArgs) Handles CBPassword.CheckedChanged
        If CBPassword.Checked Then
            GUsers.Enabled = True
        Else
            GUsers.Enabled = False
        End If
    End Sub

    Private Sub CBTranslate_CheckStateChanged(ByVal eventSender As System.Object, _
                ByVal eventArgs As System.EventArgs) Handles CBTranslate.CheckedChanged
        If LoadFlag Then Exit Sub
        ' Only Unchecked hides the buttons, so an indeterminate state counts as checked.
        If Not CBTranslate.CheckState = CheckState.Unchecked Then
            FBase.ABTranslate.Visible = True
            FBase.ABStatistics.Visible = True
            Dim FSLeng As New FmLanguage
            FSLeng.TranslateFlag = True
            FSLeng.ShowDialog()
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
            FSLeng.Dispose()
        Else
            FBase.ABTranslate.Visible = False
            FBase.ABStatistics.Visible = False
        End If
    End Sub

    Private Sub EnDays_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EnGridDays.TextChanged
        If Trim(EnGridDays.Text) = "" Then Exit Sub
        If Not IsNumeric(EnGridDays.Text) Then
            EnGridDays.Text = ""
            MsgBox("Field must be numeric.", MsgBoxStyle.OkOnly, Security.Title)
            EnGridDays.Focus()
            Exit Sub
        End If
        ' The text is converted to a number for these comparisons. For example, "42" passes, while
        ' "43" and "0.5" are cleared.
        If EnGridDays.Text < 1 Or EnGridDays.Text > 42 Then
            EnGridDays.Text = ""
            MsgBox("Number of days in the grid must be at least 1 and less than 43.", MsgBoxStyle.OkOnly, Security.Title)
            EnGridDays.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub EnGridStart_TextChanged(ByVal eventSender As System.Object, _
                ByVal eventArgs As System.EventArgs)
        If Trim(EnGridDate.Text) = "" Then Exit Sub
        If Not IsNumeric(EnGridDate.Text) Then
            EnGridDate.Text = ""
            MsgBox("Field must be numeric.", MsgBoxStyle.OkOnly, Security.Title)
            EnGridDate.Focus()
            Exit Sub
        End If
        ' Values from 0 through 99 inclusive are accepted.
        If EnGridDate.Text < 0 Or EnGridDate.Text > 99 Then
            EnGridDate.Text = ""
            MsgBox("Number of days must be at least 0 and less than 99.", MsgBoxStyle.OkOnly, Security.Title)
            EnGridDate.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub FmSet_KeyDown(ByVal eventSender As System.Object, _
                ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Dividing by &H10000 shifts the modifier bits down. Alt (&H40000) alone gives 4, and
        ' Ctrl+Alt gives 6.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If Shift = 4 Or KeyCode = 27 Then
            ' Escape passes the outer test but not this one. Only Alt with Z (90) or F11 (122)
            ' shows and selects tab 8, and only while it is hidden.
            If (KeyCode = 90 Or KeyCode = 122) And Not TBMain.Tabs(8).Visible Then
                TBMain.Tabs(8).Visible = True
                TBMain.SelectedTab = TBMain.Tabs(8)
            End If
        End If
    End Sub
End Class
