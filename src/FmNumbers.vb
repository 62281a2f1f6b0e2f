' Takes a comma-separated list of exercise numbers, some of which may carry a U, and checks each
' one against CExercises before printing. PopulateExercises rebuilds the shared Exercises object
' from the text box. Both print paths call it first and only go on when it returns True. The print
' button then loads details and opens FmPrint. Quick print loads, tidies and prints a handout from
' default settings, then closes this form. The remaining buttons open a thumbnail report, print a
' worksheet or show help.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Export.Pdf


Public Class FmNumbers

#Region "Variables"
    ''' <summary>
    ''' Replaced by each call to PopulateExercises, so it holds only the entry from the latest print
    ''' attempt.
    ''' </summary>
    Private Exercises As CExercises

#End Region


#Region "Events"
    Private Sub PBCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBCancel.Click
        Me.Close()
    End Sub

    Private Sub PBPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBPrint.Click
        'Assigns the exercises on this screen and runs the prescription form.
        If PopulateExercises() Then
            ' Details are loaded only after every number has passed validation, and FmPrint opens
            ' only if GetUseInfo returns True.
            Exercises.GetFromDB(True)
            If Exercises.GetUseInfo Then
                Dim frm As New FmPrint
                frm.Exercises = Exercises
                frm.ShowDialog(Me)
                frm.Dispose()
            End If
        End If
    End Sub

    'Verifies the users entry, then adds the exercises to the exercise class.
    Private Function PopulateExercises() As Boolean
        If Len(Trim(EnNumbers.Text)) = 0 Then
            MsgBox("Valid exercise numbers must be entered.", , Security.Title)
            Return False
        End If

        'Assigns Exercises
        Exercises = Nothing
        Exercises = New CExercises
        Dim ExText As String = Trim(EnNumbers.Text)
        ' Splits on commas and the null character into at most 100 pieces, so any text past the
        ' 99th separator stays in the last element. For example, "12, U7" gives "12" and " U7".
        Dim arrExercises() As String = ExText.Split(New Char() {","c, Nothing}, 100)   'Create array

        'Verify only numbers entered.
        Dim i As Integer
        For i = 0 To arrExercises.Length - 1
            ' An entry containing U or u anywhere has those letters stripped before the number
            ' check. For example, " U7" becomes " 7" and is checked as 7.
            If InStr(arrExercises(i), "U") > 0 Or InStr(arrExercises(i), "u") > 0 Then
                ExText = arrExercises(i).Replace("U", "")
                ExText = ExText.Replace("u", "")
                If Not IsNumber(Trim(ExText)) Then
                    MsgBox(arrExercises(i) & " is not a valid number.", , Security.Title)
                    Return False
                End If
            Else
                If Not IsNumber(Trim(arrExercises(i))) Then
                    MsgBox(arrExercises(i) & " is not a valid number.", , Security.Title)
                    Return False
                End If
            End If

            'Add exercises to class.
            If InStr(arrExercises(i), "U") > 0 Or InStr(arrExercises(i), "u") > 0 Then
                ' ExText still holds the stripped value set earlier in this same iteration, which
                ' is why this branch converts ExText rather than the raw entry.
                If Exercises.VerifyExercise(CInt(ExText), "U") Then
                    Exercises.AddExercise(CInt(ExText), "U", False, "M", -1)
                Else
                    MsgBox("Exercise Number " & arrExercises(i) & " not found.", , Security.Title)
                    Return False
                End If
            Else
                If Exercises.VerifyExercise(CInt(arrExercises(i)), "E") Then
                    Exercises.AddExercise(CInt(arrExercises(i)), "E", False, "M", -1)
                Else
                    MsgBox("Exercise Number " & arrExercises(i) & " not found.", , Security.Title)
                    Return False
                End If
            End If
        Next i

        ' Reached only when every entry passed. Any earlier failure returns False and leaves the
        ' exercises already added inside Exercises.
        Return True
    End Function

    Private Sub PBThumbnails_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBThumbnails.Click
        Dim frm As New FmReport
        frm.ReportType = "E"
        frm.ShowDialog(Me)
        frm.Dispose()
    End Sub

    Private Sub PBWorksheet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBWorksheet.Click
        Dim rpt As New rptWorksheet
        rpt.Run()                               'Run report to get Document
        rpt.Document.Name = ""                  'Set empty string for Windows Name
        PrintExtension.Print(rpt.Document, True, False)      'Print report
    End Sub

    Private Sub PBHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBHelp.Click
        Help.ShowHelp(Me, HelpPath, "quickprint_rapidgenerate.htm")
    End Sub

    Private Sub PBQuickPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBQuickPrint.Click
        'Generate a handout without going through the form.
        Dim rpt As SectionReport
        Dim rptSettings As New CRptSettings

        'Demo Only
        If Security.Demo Then
            MsgBox("Handouts may not be printed while running the demo. Please call " & GetReg("Supplier", "Sample Supplier, Inc.") & " at " & GetReg("SupplierPhone", "1-800-555-0100") & " to order to program.", , Security.Title)
            Return
        End If

        ' Demo builds stop before validation, so nothing is added or loaded.
        If Not PopulateExercises() Then Return
        Cursor.Current = Cursors.WaitCursor

        rptSettings.GetDefaults()

        Exercises.GetFromDB(False)
        ' The order matters here: data is loaded before duplicates are removed and the list is
        ' reordered, and the report is built only after that.
        Exercises.RemoveDupExercises(True, Nothing)
        Exercises.Reorder()

        ' Returning here skips printing and leaves the form open.
        If Not Exercises.GetUseInfo Then Exit Sub

        'Print Report
        rptSettings.Exercises = Exercises
        rpt = rptSettings.GetReport
        rpt.Name = ""                           'Sets empty string for Windows Name
        PrintExtension.Print(rpt.Document, True, True)      'Print report

        Cursor.Current = Cursors.Default
        ' The form closes only after a handout has been sent to print.
        Me.Close()
    End Sub

#End Region

End Class
