Imports GrapeCity.ActiveReports

''' <summary>
''' Nine exercises a page, three to a row: picture (the first colour picture where the exercise has
''' one), title and sets/reps.
''' </summary>
Partial Public Class RPExercises9

    ''' <summary>
    ''' ReadOnly, so these are fixed by the protected constructor for the life of the report.
    ''' RPExercises9 passes 3 columns of 2.583 and RPExercises12 passes 4 of 1.9375, and both rows
    ''' total 7.75 across.
    ''' </summary>
    Private ReadOnly Cols As Short, ColWidth As Single, RowHeight As Single, PicHeight As Single

    Public rptSettings As CRptSettings
    Public Exercises As CExercises
    ''' <summary>
    ''' Row holds the exercises of the current detail record, one slot per column. Slots left
    ''' Nothing are the empty columns of a short last row.
    ''' </summary>
    Private Row() As CExercise
    Private Counter As Short = 0
    Private Page As Short = 1

    Public Sub New()
        Me.New(3, 2.583!, 2.95!, 1.7!)
    End Sub

    ''' <summary>The same layout with another number of columns (RPExercises12).</summary>
    Protected Sub New(ByVal Cols As Short, ByVal ColWidth As Single, ByVal RowHeight As Single, ByVal PicHeight As Single)
        MyBase.New()
        ' The fields are assigned first, then the arrays are sized to Cols, all before
        ' InitializeComponent. This keeps indexes 0 to Cols - 1 in range in FetchData and
        ' Detail1_Format.
        Me.Cols = Cols : Me.ColWidth = ColWidth : Me.RowHeight = RowHeight : Me.PicHeight = PicHeight
        ReDim Row(Cols - 1), ImPic(Cols - 1), EnExerTitle(Cols - 1), EnPerform(Cols - 1)
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Scans DsPrint from its first row for the report's language and the given code. Unlike the
    ''' RPDateGrid version, a miss returns "", so the calling label is blanked instead of keeping
    ''' its designer text.
    ''' </summary>
    Private Function GetPrintText(ByVal Code As Short) As String
        DsPrint.MoveFirst()
        Do Until DsPrint.EOF OrElse (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = Code)
            DsPrint.MoveNext()
        Loop
        If DsPrint.EOF Then Return ""
        Return DsPrint.Fields("Description").Value
    End Function

    ''' <summary>
    ''' Builds the caption from the naming options. For example, with Titles and Common on, a
    ''' description of Squat and a common name of Knee bend give "Squat (Knee bend)". Adding
    ''' ExerciseNumbers with counter 7 and code "U" gives "U7 - Squat (Knee bend)". With Titles and
    ''' Common both off, only the number part remains, e.g. "7 - ".
    ''' </summary>
    Private Function GetTitle(ByVal Exercise As CExercise) As String
        Dim T As String = ""
        If rptSettings.Titles Then
            T = Exercise.Exercise_Description
            If rptSettings.Common AndAlso Len(Exercise.Common_Name) > 0 Then T &= " (" & Exercise.Common_Name & ")"
        ElseIf rptSettings.Common Then
            T = IIf(Len(Exercise.Common_Name) > 0, Exercise.Common_Name, Exercise.Exercise_Description)
        End If
        ' Str puts a leading space before a non-negative number, and Trim removes it.
        If rptSettings.ExerciseNumbers Then T = IIf(Exercise.Exercise_Code = "U", "U", "") & Trim(Str(Exercise.Exercise_Counter)) & " - " & T
        Return T
    End Function

    Private Sub RPExercises9_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        rptSettings.GetMargins(New System.Drawing.Printing.PrinterSettings(), Me.PageSettings)
    End Sub

    ''' <summary>
    ''' Each record is a row of up to Cols exercises; topics (Nothing) are skipped.
    ''' </summary>
    Private Sub RPExercises9_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
        Dim I As Short = 0
        ' Clearing first stops exercises from the previous row from showing in the unused columns
        ' of a shorter row.
        Array.Clear(Row, 0, Cols)
        Do While I < Cols And Counter < Exercises.ExerciseCount
            Row(I) = Exercises.GetExercise(Counter)
            Counter += 1S
            If Row(I) IsNot Nothing Then I += 1S
        Loop
        eArgs.EOF = (I = 0)
    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        If rptSettings.LanguageCode > 0 Then
            LTitle.Text = GetPrintText(1)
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
        Dim I As Short
        For I = 0 To Cols - 1
            ' The image is cleared before loading, so a failed load cannot leave the previous
            ' row's picture in this slot.
            ImPic(I).Image = Nothing
            ImPic(I).Visible = Row(I) IsNot Nothing
            EnExerTitle(I).Visible = Row(I) IsNot Nothing
            EnPerform(I).Visible = Row(I) IsNot Nothing And rptSettings.PrintSetsReps
            If Row(I) Is Nothing Then Continue For
            EnExerTitle(I).Text = GetTitle(Row(I))
            If rptSettings.PrintSetsReps Then EnPerform(I).Text = Row(I).GetPerform(rptSettings.PrintBlanks)
            ' A failed picture leaves the slot empty; the row still prints.
            Try
                If Row(I).HasColorPics() Then
                    ImPic(I).Image = Row(I).GetColorImage(0, rptSettings.PicRight)
                Else
                    ' IIf evaluates both arguments, so both GetExportImage and GetImage run, and
                    ' an exception from either one lands in the Catch.
                    ImPic(I).Image = IIf(rptSettings.ExportFlag, Row(I).GetExportImage, Row(I).GetImage)
                End If
            Catch ex As Exception
            End Try
        Next I
        ' The separator line is drawn only while entries remain after this row, so it is hidden
        ' once Counter reaches ExerciseCount.
        Line.Visible = Counter < Exercises.ExerciseCount
    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format
        LIssuer.Text = rptSettings.IssuedBy
        LFacility.Text = GetReg("FacilityInfo", "")
        LWarning.Text = GetPrintText(6)
        ' A missing code 29 still adds the line break, leaving an empty second line.
        If Exercises.HasElastic Then LWarning.Text = LWarning.Text & vbCrLf & GetPrintText(29)
        Lissued.Text = GetPrintText(4)
        LSignature.Text = IIf(rptSettings.NoSignature, "", GetPrintText(5) & " ___________________________")
        LCopyright.Text = GetPrintText(7) & " Copyright 1995-2019 ElteTo Systems, Inc."
    End Sub
End Class
