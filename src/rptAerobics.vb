Imports GrapeCity.ActiveReports

''' <summary>
''' The aerobics list: one numbered line per exercise with its frequency, duration and intensity.
''' </summary>
Partial Public Class rptAerobics

    Public rptSettings As CRptSettings
    Public Exercises As CExercises
    Private Exercise As CExercise
    Private Counter As Short = 0
    ''' <summary>
    ''' Number counts printed lines only. Counter also counts the topic entries that FetchData
    ''' skips.
    ''' </summary>
    Private Number As Short = 0
    Private Page As Short = 1

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Function GetPrintText(ByVal Code As Short) As String
        DsPrint.MoveFirst()
        ' Linear scan from the first row of DsPrint for the report's language and this code. A
        ' miss returns "", which blanks the label that uses it.
        Do Until DsPrint.EOF OrElse (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = Code)
            DsPrint.MoveNext()
        Loop
        If DsPrint.EOF Then Return ""
        Return DsPrint.Fields("Description").Value
    End Function

    ''' <summary>
    ''' Same naming rules as the other reports: description, common name in brackets, then the
    ''' optional "U" and the number before a " - ".
    ''' </summary>
    Private Function GetTitle(ByVal Ex As CExercise) As String
        Dim T As String = ""
        If rptSettings.Titles Then
            T = Ex.Exercise_Description
            If rptSettings.Common AndAlso Len(Ex.Common_Name) > 0 Then T &= " (" & Ex.Common_Name & ")"
        ElseIf rptSettings.Common Then
            T = IIf(Len(Ex.Common_Name) > 0, Ex.Common_Name, Ex.Exercise_Description)
        End If
        If rptSettings.ExerciseNumbers Then T = IIf(Ex.Exercise_Code = "U", "U", "") & Trim(Str(Ex.Exercise_Counter)) & " - " & T
        Return T
    End Function

    Private Sub rptAerobics_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        rptSettings.GetMargins(New System.Drawing.Printing.PrinterSettings(), Me.PageSettings)
    End Sub

    Private Sub rptAerobics_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
        ' Topics (Nothing) are skipped.
        Exercise = Nothing
        ' Topic entries advance Counter without producing a record. For example, with entries
        ' topic, e1, e2, the report prints two lines and Counter ends at 3.
        Do While Exercise Is Nothing And Counter < Exercises.ExerciseCount
            Exercise = Exercises.GetExercise(Counter)
            Counter += 1S
        Loop
        ' EOF is set when the list runs out without a real exercise, including an empty list on
        ' the first call.
        eArgs.EOF = Exercise Is Nothing
    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        If rptSettings.LanguageCode > 0 Then
            LPageName.Text = GetPrintText(2)
            LDateName.Text = GetPrintText(3)
        End If
    End Sub

    Private Sub PageHeader1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.BeforePrint
        LPage.Text = CStr(Page)
        Page += 1S
        If rptSettings.NoDate Then
            LDate.Visible = False
            LDateName.Visible = False
        Else
            LDate.Text = Format(Now(), "short date")
        End If
        LClientName.Text = rptSettings.ClientName
        ImLogo.Image = rptSettings.GetLogoImage
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        ' With entries topic, e1, e2, the lines are numbered 1 and 2, while Counter has passed 3
        ' entries.
        Number += 1S
        EnNumber.Text = Number & "."
        EnExerTitle.Text = GetTitle(Exercise)
        ' IIf evaluates both arguments, so GetPerform runs even when PrintSetsReps is False, and
        ' its text is then discarded.
        EnPerform.Text = IIf(rptSettings.PrintSetsReps, Exercise.GetPerform(rptSettings.PrintBlanks), "")
    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format
        LIssuer.Text = rptSettings.IssuedBy
        LFacility.Text = GetReg("FacilityInfo", "")
        LWarning.Text = GetPrintText(6)
        ' A missing code 29 still adds the line break, leaving an empty second line.
        If Exercises.HasElastic Then LWarning.Text = LWarning.Text & vbCrLf & GetPrintText(29)
        Lissued.Text = GetPrintText(4)
        ' With NoSignature, the label is blanked. Otherwise, text code 5 is followed by a blank
        ' line for signing, and a missing code 5 leaves only that line.
        LSignature.Text = IIf(rptSettings.NoSignature, "", GetPrintText(5) & " ___________________________")
        LCopyright.Text = GetPrintText(7) & " Copyright 1995-2019 ElteTo Systems, Inc."
    End Sub
End Class
