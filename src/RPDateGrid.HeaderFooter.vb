Imports GrapeCity.ActiveReports

Partial Public Class RPDateGrid
    Inherits SectionReport

    ''' <summary>
    ''' Times per week for the exercise, from its frequency (the Conversion of its Times code):
    ''' 3.5 is every other day, 10 the named weekdays in Times_Units.
    ''' </summary>
    Private Function GetFreq() As Double
        Return CDbl(Exercise.Frequency)
    End Function

    ''' <summary>
    ''' Scans DsPrint from its first row to the first row whose LanguageCode is the report's and
    ''' whose Code is the one asked for, so each call is a fresh linear pass. When nothing matches,
    ''' it logs the miss and returns Nothing. PageFooter1_Format checks for Nothing so that its
    ''' labels keep their designer text, but PageHeader1_Format assigns the result directly.
    ''' </summary>
    Private Function GetPrintText(ByVal Code As Short) As String
        DsPrint.MoveFirst()
        Do Until DsPrint.EOF OrElse (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = Code)
            DsPrint.MoveNext()
        Loop
        If DsPrint.EOF Then
            WriteEvent("Missing Print List Values")
            Return Nothing
        End If
        Return DsPrint.Fields("Description").Value
    End Function

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        ' Code 0 keeps the designer's English captions.
        If rptSettings.LanguageCode > 0 Then
            LPageName.Text = GetPrintText(2)
            LDateName.Text = GetPrintText(3)
        End If
    End Sub

    Private Sub PageHeader1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.BeforePrint
        ' The label shows Page before it is advanced, so the header prints the current page number
        ' and Page then holds the next one.
        LPage.Text = Page.ToString()
        Page += 1S
        If rptSettings.NoDate Then
            LDate.Visible = False
            LDateName.Visible = False
        Else
            LDate.Text = Format(Now(), "short date")
        End If
        LClientName.Text = rptSettings.ClientName
        ImLogo.Image = rptSettings.GetLogoImage
        ' DetailCounter counts the details on the current page, so it restarts at each page
        ' header. RecCounter, advanced beside it in Detail1_BeforePrint, is not reset here and
        ' keeps counting across the whole report.
        DetailCounter = 0
    End Sub

    Private Sub Detail1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.BeforePrint
        ' With none of the three naming options on there is no title to show, so the title box is
        ' hidden. This line only ever hides it.
        If Not (rptSettings.Titles Or rptSettings.Common Or rptSettings.ExerciseNumbers) Then EnExerTitle.Visible = False
        ' The sets text follows the title as it has grown.
        EnPerform.Top = EnExerTitle.Top + EnExerTitle.Height + 0.02
        ' Both counters advance once per printed detail, after the sets text has been placed.
        DetailCounter += 1S
        RecCounter += 1S
    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.BeforePrint
        LIssuer.Text = rptSettings.IssuedBy
        LFacility.Text = GetReg("FacilityInfo", "")
    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format
        Dim S As String
        S = GetPrintText(6)
        If S IsNot Nothing Then LWarning.Text = S
        ' The elastic warning, code 29, goes on a new line under warning code 6.
        If Exercises.HasElastic Then
            S = GetPrintText(29)
            If S IsNot Nothing Then LWarning.Text = LWarning.Text & vbCrLf & S
        End If
        S = GetPrintText(4)
        If S IsNot Nothing Then Lissued.Text = S
        S = GetPrintText(5)
        ' NoSignature blanks the signature line even when text code 5 exists. Otherwise, a missing
        ' code 5 leaves whatever signature text the label already holds.
        If rptSettings.NoSignature Then
            LSignature.Text = ""
        ElseIf S IsNot Nothing Then
            LSignature.Text = S & " ___________________________"
        End If
        S = GetPrintText(7)
        If S IsNot Nothing Then LCopyright.Text = S & " Copyright 1995-2019 ElteTo Systems, Inc."
    End Sub
End Class
