' Lays out an ActiveReports section report that prints one detail block per exercise in Exercises,
' with a page header, an optional comment group header and a footer of warnings, issuer and
' signature lines. The caller must set rptSettings and Exercises before the report runs, because
' ReportStart reads both. FetchData moves the shared Exercise field forward one record per call,
' and Detail_Format then fills and positions the controls for that record, using either one scaled
' picture (ImPic) or up to four colour pictures. Page counters updated in PageStart, Detail_Format
' and Detail_BeforePrint decide which record on a page gets a mirrored layout, a divider line or a
' stretched perform box. Localised labels come from DsPrint rows matched on LanguageCode and Code.
#Region "Imports statements"
Imports GrapeCity.ActiveReports
#End Region

Public Class RPExercises2

#Region "Global variables"
	''' <summary>
	''' Supplies margins, language, print flags and header/footer text to every event handler; it
	''' must be assigned before the report starts or ReportStart fails on the first call.
	''' </summary>
	Public rptSettings As CRptSettings

	Public Exercises As CExercises
	''' <summary>
	''' Current record, set by FetchData and read by the Detail handlers that run after it.
	''' </summary>
	Private Exercise As CExercise
	''' <summary>
	''' Index of the next exercise FetchData will read; it keeps counting past the end on the EOF
	''' call.
	''' </summary>
	Private Counter As Short = 0
	Private Page As Short = 1
	''' <summary>
	''' Detail records formatted on the current page, reset or set to 1 in PageStart; the value 2
	''' switches Detail_Format to the mirrored layout.
	''' </summary>
	Private RecCounter As Short = 0
	''' <summary>
	''' Total exercises, compared with PrintedCounter so no divider line is drawn after the last
	''' record.
	''' </summary>
	Private TotalCounter As Short = 0
    ''' <summary>
    ''' Detail records actually printed on the current page, cleared in PageStart and checked in
    ''' Detail_BeforePrint.
    ''' </summary>
    Private PrintCounter As Short = 0
    ''' <summary>
    ''' Designer left positions of the ColourControls array, captured once so each colour-picture
    ''' record starts from the original layout.
    ''' </summary>
    Private ColourLefts() As Single


#End Region

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Applies the user's margins to PageSettings and records the exercise total before any data is
    ''' fetched.
    ''' </summary>
    Private Sub rptExercises2_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart

        'Get the user's settings
        rptSettings.GetMargins(New System.Drawing.Printing.PrinterSettings(), Me.PageSettings)
        Me.TotalCounter = CShort(Exercises.ExerciseCount())
        ' Keep the designer left positions used by the colour picture layout.
        ColourLefts = Array.ConvertAll(ColourControls(), Function(c) c.Left)

    End Sub

    ''' <summary>
    ''' Fixed control order shared by ReportStart and Detail_Format; positions are saved and
    ''' restored by index, so any control added here is captured and restored together and the order
    ''' must stay stable.
    ''' </summary>
    Private Function ColourControls() As GrapeCity.ActiveReports.SectionReportModel.ARControl()
        Return New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.EnExerTitle, Me.EnInstructions, Me.LSpecial, Me.EnSpecial, Me.EnPerform,
            Me.ImageA, Me.LImageA, Me.ImageB, Me.LImageB, Me.ImageC, Me.LImageC, Me.ImageD, Me.LImageD}
    End Function

    ''' <summary>
    ''' With 3 exercises the calls at Counter 0, 1 and 2 load records and the fourth call sets EOF,
    ''' ending the detail loop.
    ''' </summary>
    Private Sub rptExercises2_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
        'This routine is called each time a data record is needed.
        'Send the event a False to keep it going, a True will stop it
        If Me.Counter < Exercises.ExerciseCount Then
            Exercise = Exercises.GetExercise(Counter)
            eArgs.EOF = False
        Else
            eArgs.EOF = True
        End If
        Me.Counter = CShort(Me.Counter + 1)

    End Sub

    ''' <summary>
    ''' If every formatted record was printed on the previous page, the count starts again at 0;
    ''' otherwise one record was formatted but moved to this page, so it already counts as the
    ''' first. Example: 3 formatted and 2 printed gives RecCounter 1.
    ''' </summary>
    Private Sub rptExercises2_PageStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PageStart

        If Me.RecCounter = Me.PrintCounter Then
            Me.RecCounter = 0
        Else
            Me.RecCounter = 1
        End If
        Me.PrintCounter = 0

        Me.Line.Visible = True

    End Sub

    Private Sub PageHeader_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

        ' With LanguageCode 0 or less the designer text is kept; otherwise each label takes the
        ' Description of the DsPrint row matching the language and Code 1, 2 or 3, and each search
        ' stops only on a match, so those rows must exist.
        If rptSettings.LanguageCode > 0 Then
            'Load PDF header based on user's language
            DsPrint.MoveFirst()
            'Title
            Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 1
                DsPrint.MoveNext()
            Loop
            Me.LTitle.Text = DsPrint.Fields("Description").Value

            'Page
            DsPrint.MoveFirst()
            Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 2
                DsPrint.MoveNext()
            Loop
            Me.LPageName.Text = DsPrint.Fields("Description").Value
            'Date
            DsPrint.MoveFirst()
            Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 3
                DsPrint.MoveNext()
            Loop
            Me.LDateName.Text = DsPrint.Fields("Description").Value
        End If

    End Sub

    ''' <summary>
    ''' Page is raised each time the header prints, so the label shows 1, 2, 3 in page order.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.BeforePrint
        Me.LPage.Text = CStr(Me.Page)
        Me.Page = CShort(Me.Page + 1)
        ' NoDate hides both the date value and its caption; otherwise today's date is shown in the
        ' short date format.
        If rptSettings.NoDate Then
            Me.LDate.Visible = False
            Me.LDateName.Visible = False
        Else
            Me.LDate.Text = Format(Now(), "short date")
        End If

        Me.LClientName.Text = rptSettings.ClientName

        'Load the Logo
        Me.ImLogo.Image = rptSettings.GetLogoImage
    End Sub

    ''' <summary>
    ''' A comment made only of spaces counts as empty because of Trim.
    ''' </summary>
    Private Sub GroupHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format
        'Setup the comment
        If Len(Trim(rptSettings.Comment)) > 0 Then
            'We want to print the comment
            If rptSettings.LanguageCode > 0 Then
                'Load component headings based on user's language
                'Comment Heading
                DsPrint.MoveFirst()
                Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 22
                    DsPrint.MoveNext()
                Loop
                Me.LComment.Text = DsPrint.Fields("Description").Value
            End If
            Me.EnComment.Text = rptSettings.Comment
        Else
            'Don't print the comment
            Me.EnComment.Visible = False
            Me.LComment.Visible = False

            ' Tops and heights are shrunk to 0.001 as well as hidden, so the group header takes
            ' almost no vertical space above the first detail.
            Me.LComment.Top = 0.001F
            Me.EnComment.Height = 0.001F
            Me.EnComment.Top = 0.001F

            Me.GroupHeader1.Height = 0.001F
            Me.GroupHeader1.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Fills and positions every detail control for the current Exercise; a later record can
    ''' inherit the previous one's positions, so each branch sets the values it relies on.
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Dim FlStretch As Double

        ' Example: with Titles and Common set, description X and common name Y give "X (Y)"; with
        ' only Common set and no common name, the description is used; with neither set the title
        ' is blank.
        If rptSettings.Titles Then
            'Print the titles
            Me.EnExerTitle.Text = Exercise.Exercise_Description
            If rptSettings.Common Then
                'Also print the common name if there is one
                If Len(Exercise.Common_Name) > 0 Then
                    Me.EnExerTitle.Text = Me.EnExerTitle.Text & " (" & Exercise.Common_Name & ")"
                End If
            End If
        Else
            If rptSettings.Common Then
                'Print only the common name
                If Len(Exercise.Common_Name) > 0 Then
                    Me.EnExerTitle.Text = Exercise.Common_Name
                Else
                    Me.EnExerTitle.Text = Exercise.Exercise_Description
                End If
            Else
                Me.EnExerTitle.Text = ""
            End If
        End If
        'If print exercies numbers flag use exercise numbers in place of titles
        If rptSettings.ExerciseNumbers Then
            ' Str puts a leading space before positive numbers, which Trim removes; exercise
            ' counter 12 with code U gives "U12 - " before the title.
            Me.EnExerTitle.Text = IIf(Exercise.Exercise_Code = "U", "U", "") & Trim(Str(Exercise.Exercise_Counter)) & " - " & Me.EnExerTitle.Text
        End If

        If rptSettings.LanguageCode > 0 Then
            'Load component headings based on user's language
            'Special instructions
            DsPrint.MoveFirst()
            Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 14
                DsPrint.MoveNext()
            Loop
            Me.LSpecial.Text = DsPrint.Fields("Description").Value
        End If

        'Load the text fields
        If rptSettings.PrintText Then
            Me.EnInstructions.Text = Exercise.GetInstructions()
            If Exercise.HasSpecial Then
                Me.EnSpecial.Text = Exercise.GetSpecialInstructions
            Else
                Me.EnSpecial.Text = ""
                ' Without special instructions the section is cut to where EnPerform begins; the
                ' 4-inch minimum applied later can raise it again.
                Me.Detail1.Height = Me.EnPerform.Top
            End If
        Else
            Me.EnInstructions.Visible = False
        End If

        'Load the sets and reps text
        If rptSettings.PrintSetsReps Then
            Me.EnPerform.Text = Exercise.GetPerform(rptSettings.PrintBlanks)
        Else
            Me.EnPerform.Visible = False
        End If

        If Exercise.HasSpecial And rptSettings.PrintText Then
            Me.LSpecial.Top = Me.EnInstructions.Top + Me.EnInstructions.Height + 0.02
            Me.EnSpecial.Top = Me.LSpecial.Top + Me.LSpecial.Height + 0.02
            Me.EnPerform.Top = Me.EnSpecial.Top + Me.EnSpecial.Height + 0.06
            Me.LSpecial.Visible = True
            Me.EnSpecial.Visible = True
        Else
            Me.LSpecial.Visible = False
            Me.EnSpecial.Visible = False
            Me.EnPerform.Top = Me.EnInstructions.Top + Me.EnInstructions.Height + 0.02
        End If

        'Can we print color pics
        If Exercise.HasColorPics() Then
            Me.ImPic.Visible = False
            Dim Ctls() As GrapeCity.ActiveReports.SectionReportModel.ARControl = ColourControls()
            For i As Integer = 0 To Ctls.Length - 1
                Ctls(i).Left = ColourLefts(i)
            Next
            Me.ImageB.Image = Nothing
            Me.ImageC.Image = Nothing
            Me.ImageD.Image = Nothing
            Try

                Me.ImageA.Visible = True
                Me.LImageA.Visible = True

                ' Image A is always shown; B, C and D are shown only when their file name is
                ' non-empty.
                Exercise.LoadColorPic(Me.ImageA.Image, PicPath & Exercise.Image1, Me.ImageA.Size)

                If Exercise.Image2 Is Nothing OrElse Exercise.Image2.Length = 0 Then
                    Me.ImageB.Visible = False
                    Me.LImageB.Visible = False
                Else
                    Me.ImageB.Visible = True
                    Me.LImageB.Visible = True
                    Exercise.LoadColorPic(Me.ImageB.Image, PicPath & Exercise.Image2, Me.ImageB.Size)
                End If
                If Exercise.Image3 Is Nothing OrElse Exercise.Image3.Length = 0 Then
                    Me.ImageC.Visible = False
                    Me.LImageC.Visible = False
                Else
                    Me.ImageC.Visible = True
                    Me.LImageC.Visible = True
                    Exercise.LoadColorPic(Me.ImageC.Image, PicPath & Exercise.Image3, Me.ImageC.Size)
                End If
                If Exercise.Image4 Is Nothing OrElse Exercise.Image4.Length = 0 Then
                    Me.ImageD.Visible = False
                    Me.LImageD.Visible = False
                Else
                    Me.ImageD.Visible = True
                    Me.LImageD.Visible = True
                    Exercise.LoadColorPic(Me.ImageD.Image, PicPath & Exercise.Image4, Me.ImageD.Size)
                End If

                ' Without image C the layout becomes A stacked over B, each 3.88 by 2.18, with C
                ' and D moved up to A's row; the section ends 0.03 below B.
                If Not Me.ImageC.Visible Then
                    'Stretch image A
                    Me.ImageA.Width = 3.88F
                    Me.ImageA.Height = 2.18F
                    Me.ImageB.Top = Me.ImageA.Top + Me.ImageA.Height
                    Me.ImageB.Left = Me.ImageA.Left
                    Me.ImageB.Width = Me.ImageA.Width
                    Me.ImageB.Height = Me.ImageA.Height
                    Me.LImageB.Top = Me.ImageB.Top
                    Me.LImageB.Left = Me.ImageB.Left

                    Me.ImageC.Top = Me.ImageA.Top
                    Me.LImageC.Top = Me.LImageA.Top
                    Me.ImageD.Top = Me.ImageA.Top
                    Me.LImageD.Top = Me.LImageA.Top


                    Me.Line.Y1 = Me.ImageB.Top + Me.ImageB.Height
                    Me.Line.Y2 = Me.ImageB.Top + Me.ImageB.Height

                    Me.Detail1.Height = Me.ImageB.Top + Me.ImageB.Height + 0.03

                Else
                    Me.Line.Y1 = Me.ImPic.Top + Me.ImPic.Height
                    Me.Line.Y2 = Me.ImPic.Top + Me.ImPic.Height

                    Me.Detail1.Height = Me.ImPic.Top + Me.ImPic.Height + 0.03
                End If
            Catch ex As Exception

            End Try
        Else

            Me.ImPic.Visible = True
            'No color pics
            Me.ImageA.Visible = False
            Me.ImageB.Visible = False
            Me.ImageC.Visible = False
            Me.ImageD.Visible = False
            Me.LImageA.Visible = False
            Me.LImageB.Visible = False
            Me.LImageC.Visible = False
            Me.LImageD.Visible = False

            ' Single picture layout: a 2.5-inch square at the left edge, stretched to fill.
            Me.ImPic.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Stretch
            Me.ImPic.Width = 2.5F
            Me.ImPic.Height = 2.5F
            Me.ImPic.Left = 0.0F
            'Move the exercise title over 
            If Exercise.Alignment = "S" Then
            ElseIf Exercise.Alignment = "V" Then
                'Compress
                Me.ImPic.Width = CSng(Me.ImPic.Width * 0.625)
                Me.ImPic.Left = CSng(Me.ImPic.Left + 0.5)

            ElseIf Exercise.Alignment = "H" Then
                'Compress
                Me.ImPic.Height = CSng(Me.ImPic.Width * 0.625)
            Else
                Me.ImPic.Width = 2.5F
                Me.ImPic.Height = 2.5F
                Me.ImPic.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
            End If
            ' The text column starts 0.05 right of the picture and fills the rest of the print
            ' width less 0.1. Example for S with PrintWidth 7.5: left 2.55 and width 4.9; for V:
            ' left 2.1125 and width 5.3375.
            Me.EnExerTitle.Left = CSng(Me.ImPic.Left + Me.ImPic.Width + 0.05)
            Me.EnExerTitle.Width = CSng(PrintWidth - Me.ImPic.Width - Me.ImPic.Left - 0.1)

            Me.EnInstructions.Left = Me.EnExerTitle.Left
            Me.EnInstructions.Width = Me.EnExerTitle.Width

            Me.LSpecial.Left = Me.EnExerTitle.Left
            Me.EnSpecial.Left = Me.EnExerTitle.Left
            Me.EnSpecial.Width = Me.EnExerTitle.Width


            Me.EnPerform.Left = Me.EnExerTitle.Left
            Me.EnPerform.Width = Me.EnInstructions.Width

            'get the picture
            Try
                ' ExportFlag selects the export image; a failure to get either image leaves the
                ' picture empty.
                If rptSettings.ExportFlag Then
                    Me.ImPic.Image = Exercise.GetExportImage()
                Else
                    Me.ImPic.Image = Exercise.GetImage()
                End If
            Catch ex As Exception
                Me.ImPic.Image = Nothing

            End Try
            
        End If


        Me.Line.Visible = True
        ' The second record formatted on a page is mirrored: text moves to the left edge and the
        ' pictures go to the right of the text column.
        Me.RecCounter = CShort(Me.RecCounter + 1)
        If Me.RecCounter = 2 Then
            Me.EnExerTitle.Left = 0.05F
            Me.EnInstructions.Left = Me.EnExerTitle.Left
            Me.LSpecial.Left = Me.EnExerTitle.Left
            Me.EnSpecial.Left = Me.EnExerTitle.Left
            Me.EnPerform.Left = Me.EnExerTitle.Left

            Me.ImPic.Left = Me.EnInstructions.Left + Me.EnInstructions.Width + 0.05
            Me.ImageA.Left = Me.ImPic.Left
            Me.LImageA.Left = Me.ImageA.Left
            ' With image C shown, the four pictures form a 2 by 2 grid: A and C in the first
            ' column, B and D one image width to the right. Without C, B stays under A in the same
            ' column.
            If Me.ImageC.Visible Then
                Me.ImageB.Left = Me.ImageA.Left + Me.ImageA.Width
                Me.LImageB.Left = Me.ImageB.Left

                Me.ImageC.Left = Me.ImageA.Left
                Me.LImageC.Left = Me.ImageC.Left
                Me.ImageD.Left = Me.ImageB.Left
                Me.LImageD.Left = Me.ImageD.Left
            Else
                Me.ImageB.Left = Me.ImPic.Left
                Me.LImageB.Left = Me.ImageB.Left
            End If

        End If
        ' Restacks the text after the picture layout; EnPerform now sits 0.02 below EnSpecial,
        ' replacing the 0.06 gap set earlier.
        If Exercise.HasSpecial And rptSettings.PrintText Then
            Me.LSpecial.Top = Me.EnInstructions.Top + Me.EnInstructions.Height + 0.02
            Me.EnSpecial.Top = Me.LSpecial.Top + Me.LSpecial.Height + 0.02
            Me.EnPerform.Top = Me.EnSpecial.Top + Me.EnSpecial.Height + 0.02
        Else
            Me.LSpecial.Visible = False
            Me.EnSpecial.Visible = False
            Me.EnPerform.Top = Me.EnInstructions.Top + Me.EnInstructions.Height + 0.02
        End If


        ' Each detail section is at least 4 inches tall; taller sections keep their height.
        FlStretch = 4

        If FlStretch > Me.Detail1.Height Then
            Me.Detail1.Height = CSng(FlStretch)
        End If


        ' The divider sits 0.05 above the section bottom, replacing any line position set in the
        ' colour-picture branch; a 4-inch section puts it at 3.95.
        If CBool(Me.Line.Visible) = True Then
            Me.Line.Y1 = Me.Detail1.Height - 0.05
            Me.Line.Y2 = Me.Line.Y1
        End If
    End Sub

    ''' <summary>
    ''' Runs after formatting, once the record is placed on a page, so the page and report print
    ''' counters and the final text stack are set here.
    ''' </summary>
    Private Sub Detail_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.BeforePrint

        Me.PrintCounter = CShort(Me.PrintCounter + 1)
        Me.PrintedCounter = CShort(Me.PrintedCounter + 1)

        If Me.EnSpecial.Text IsNot Nothing AndAlso Me.EnSpecial.Text.Length > 0 Then
            Me.EnInstructions.Top = Me.EnExerTitle.Top + Me.EnExerTitle.Height + 0.02
            Me.LSpecial.Top = Me.EnInstructions.Top + Me.EnInstructions.Height + 0.02
            Me.EnSpecial.Top = Me.LSpecial.Top + Me.LSpecial.Height + 0.02
            Me.EnPerform.Top = Me.EnSpecial.Top + Me.EnSpecial.Height + 0.07
        Else
            Me.EnInstructions.Top = Me.EnExerTitle.Top + Me.EnExerTitle.Height + 0.02
            Me.EnPerform.Top = Me.EnInstructions.Top + Me.EnInstructions.Height + 0.02

        End If
        ' C is placed under A and D under B, completing the grid or the stacked layout.
        If Me.ImageC.Visible Then
            Me.ImageC.Top = Me.ImageA.Top + Me.ImageA.Height
            Me.LImageC.Top = Me.ImageC.Top
        End If
        If Me.ImageD.Visible Then
            Me.ImageD.Top = Me.ImageB.Top + Me.ImageB.Height
            Me.LImageD.Top = Me.ImageD.Top
        End If

        ' The third record on a page has its perform box stretched to 0.01 above the section
        ' bottom and gets no divider. Only the first record on a page gets a divider, and only if
        ' more records follow in the report.
        If Me.PrintCounter = 3 Then
            Me.EnPerform.Height = Me.Detail1.Height - Me.EnPerform.Top - 0.01
            Me.Line.Visible = False
        Else
            If Me.PrintCounter = 1 And Me.PrintedCounter < Me.TotalCounter Then
                Me.Line.Visible = True
            Else
                Me.Line.Visible = False
            End If
        End If

    End Sub

    Private Sub PageFooter_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format
        'Load the issued by line
        Me.LIssuer.Text = rptSettings.IssuedBy

        'Get the facility information
        Me.LFacility.Text = GetReg("FacilityInfo", "")

        'Load the warning
        DsPrint.MoveFirst()
        Do Until DsPrint.EOF OrElse (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 6)
            DsPrint.MoveNext()
        Loop
        If Not DsPrint.EOF Then Me.LWarning.Text = DsPrint.Fields("Description").Value

        ' The elastic warning is added on a new line after the general warning when any exercise
        ' has HasElastic set.
        If Exercises.HasElastic Then
            'Load the elastic warning
            DsPrint.MoveFirst()
            Do Until DsPrint.EOF OrElse (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 29)
                DsPrint.MoveNext()
            Loop
            If Not DsPrint.EOF Then Me.LWarning.Text = Me.LWarning.Text + vbCrLf + DsPrint.Fields("Description").Value
        End If

        'Load the issued and signed fields
        'Issued By
        DsPrint.MoveFirst()
        Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 4
            DsPrint.MoveNext()
            If DsPrint.EOF Then
                WriteEvent("Missing Print List Values")
                Exit Sub
            End If
        Loop
        Me.Lissued.Text = DsPrint.Fields("Description").Value

        DsPrint.MoveFirst()
        Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 5
            DsPrint.MoveNext()
            If DsPrint.EOF Then
                WriteEvent("Missing Print List Values")
                Exit Sub
            End If
        Loop
        ' NoSignature blanks the signature line; otherwise the caption is followed by a blank rule
        ' for signing.
        If rptSettings.NoSignature Then
            'Clear the signature
            Me.LSignature.Text = ""
        Else
            Me.LSignature.Text = DsPrint.Fields("Description").Value & " ___________________________"
        End If

        'copyright
        DsPrint.MoveFirst()
        Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 7
            DsPrint.MoveNext()
            If DsPrint.EOF Then
                WriteEvent("Missing Print List Values")
                Exit Sub
            End If
        Loop
        Me.LCopyright.Text = DsPrint.Fields("Description").Value & " Copyright 1995-2019 ElteTo Systems, Inc."
    End Sub

    ''' <summary>
    ''' Resets the detail section's NewPage to None at each page end, so a break requested on it
    ''' doesn't carry over to the next page.
    ''' </summary>
    Private Sub rptExercises2_PageEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.PageEnd
        Me.Detail1.NewPage = GrapeCity.ActiveReports.SectionReportModel.NewPage.None
    End Sub


#Region "Local variables"
    ''' <summary>
    ''' Detail records printed since the report started; never reset per page.
    ''' </summary>
    Private PrintedCounter As Short = 0
#End Region


End Class
