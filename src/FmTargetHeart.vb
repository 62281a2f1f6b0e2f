''' <summary>
''' Computes a target exercise heart rate and returns it as a sentence to the caller through the
''' public CommentText field. On load, a nonempty ClientName triggers a Client table lookup of the
''' birth date, optionally narrowed by ClientId. If a date is found, the age is filled in and the
''' calculation runs at once. The calculation takes the maximum rate as 220 minus age, applies the
''' chosen fraction, and writes the rounded result into the comment editor. OK copies that text out
''' before closing, while Cancel leaves CommentText empty.
''' </summary>
Public Class FmTargetHeart

    ''' <summary>
    ''' Set by the caller before the form loads; ClientId narrows the lookup only when it is above
    ''' zero.
    ''' </summary>
    Public ClientName As String = System.String.Empty
    ''' <summary>
    ''' Stays empty unless OK is pressed with nonempty comment text, so the caller can tell a cancel
    ''' from a result.
    ''' </summary>
    Public CommentText As String = System.String.Empty
    Public ClientId As Integer = 0

    ''' <summary>
    ''' DateDiff with "yyyy" counts calendar year boundaries, so a birthday not yet reached this
    ''' year costs one year. For example, 24 boundaries with the December birthday still ahead in
    ''' June gives 23.
    ''' </summary>
    Private Function Age(ByVal BDate As Date) As Integer
        Dim Temp As Integer

        Temp = DateDiff("yyyy", BDate, Now)

        If Now < DateSerial(Year(Now), Month(BDate), DateAndTime.Day(BDate)) Then
            Temp = Temp - 1
        End If

        Age = Temp
        Exit Function
    End Function

    Private Sub FmTargetHeart_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim Strsql As String
        Dim Rs As New CADORecordset()

        ' Attach Spell Checker
        EnComment.SpellChecker = FBase.TxSpell
        ' Preselects the 70% option so the automatic calculation below has a rate.
        RBRate.CheckedIndex = 0

        If Len(ClientName) > 0 Then
            ' Doubling single quotes keeps names such as O'Neil valid inside the SQL literal.
            Strsql = "Select DOB, Gender from Client where Name = '" & Replace(ClientName, "'", "''") & "'"
            If ClientId > 0 Then Strsql = Strsql & " and ClientId = " & ClientId
            Rs.Open(Strsql, DB, False)

            If Not Rs.EOF Then
                If IsDate(Rs.Fields("DOB").value) Then
                    EnAge.Text = Age(Rs.Fields("DOB").Value)
                    ' Runs only when the stored DOB parses as a date; otherwise the age box is
                    ' left for the user to fill.
                    PBCalc_Click(Me, Nothing)
                End If
            End If
            Rs.Close()
        End If

    End Sub

    Private Sub PBCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBCalc.Click
        Dim Rate As Double
        Dim MaxRate As Integer

        If Not (IsNumber(EnAge.Text)) Then
            MsgBox("Age must be a valid number between 1 and 150", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        If CInt(EnAge.Text) < 1 Or CInt(EnAge.Text) > 150 Then
            MsgBox("Age must be a valid number between 1 and 150", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        Else
            If RBRate.CheckedIndex = 3 Then
                If Not (IsNumber(EnCustom.Text)) Then
                    MsgBox("A valid number between 0 and 200 must be entered.", MsgBoxStyle.OkOnly, Security.Title)
                    Exit Sub
                End If
                If CInt(EnCustom.Text) < 0 Or CInt(EnCustom.Text) > 200 Then
                    MsgBox("A valid number between 0 and 200 must be entered.", MsgBoxStyle.OkOnly, Security.Title)
                    Exit Sub
                End If
            End If

            ' Age 40 gives a maximum of 180; at 80% the target becomes 144.
            MaxRate = 220 - CInt(EnAge.Text)
            LMax.Text = "Max Heart Rate: " & MaxRate & " BPM"

            If RBRate.CheckedIndex = 0 Then
                Rate = 0.7
            Else
                If RBRate.CheckedIndex = 1 Then
                    Rate = 0.8
                Else
                    If RBRate.CheckedIndex = 2 Then
                        Rate = 0.9
                    Else
                        ' The fourth option treats the custom entry as a percent, so 75 becomes
                        ' 0.75.
                        Rate = CDbl(EnCustom.Text) * 0.01
                    End If
                End If
            End If
        End If

        ' Math.Round to zero places uses round-half-to-even by default.
        EnComment.Text = "While exercising maintain a heart rate of " & System.Math.Round(MaxRate * Rate, 0) & " beats per minute."

    End Sub

    Private Sub PBCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBCancel.Click
        Me.Close()
    End Sub

    Private Sub PBOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBOk.Click
        ' An empty editor means no calculation has filled it, so OK stays blocked until one is
        ' run.
        If Len(EnComment.Text) = 0 Then
            MsgBox("You must calculate the heart rate. To cancel without adding heart rate information click the cancel button.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        CommentText = EnComment.Text
        Me.Close()
    End Sub

    Private Sub PBHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBHelp.Click
        Help.ShowHelp(Me, HelpPath, "target_heartrate.htm")
    End Sub

    ''' <summary>
    ''' The custom entry is editable only while the fourth option is selected.
    ''' </summary>
    Private Sub RBCustom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBRate.ValueChanged
        If Me.RBRate.CheckedIndex = 3 Then
            Me.EnCustom.Enabled = True
        Else
            Me.EnCustom.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Spin buttons step the age by one, the down button stops at "0", and an empty box becomes
    ''' "0".
    ''' </summary>
    Private Sub En_EditorSpinButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.SpinButtonClickEventArgs) Handles EnAge.EditorSpinButtonClick
        Dim TB As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor = CType(sender, Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor)
        If IsNumber(TB.Text) Then
            If e.ButtonType = Infragistics.Win.UltraWinEditors.SpinButtonItem.NextItem Then
                TB.Text = CInt(TB.Text) + 1
            Else
                If TB.Text <> "0" Then TB.Text = CInt(TB.Text) - 1
            End If
        Else
            If TB.Text Is Nothing OrElse TB.Text = "" Then
                TB.Text = "0"
            End If
        End If
    End Sub

End Class
