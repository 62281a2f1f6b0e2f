' Lays out a printed exercise list as an ActiveReports section report driven entirely by report
' and section events. FetchData hands out one exercise at a time from Exercises, and Detail_Format
' fills that exercise's title, instructions, special instructions, sets and reps, and either one
' picture or up to four colour pictures. Detail_BeforePrint then restacks the text vertically and
' decides whether the separator line prints. Header, group header and footer captions come from
' DsPrint rows matched on LanguageCode and Code. The shared counters RecCounter, PrintCounter,
' PrintedCounter and TotalCounter link PageStart, Detail_Format and Detail_BeforePrint, and
' ReportStart must run first so ColorLefts exists before any detail is formatted.
Imports DDCssLib
Imports GrapeCity.ActiveReports.SectionReportModel
Partial Public Class RPExercises3

    'Class Variables moved to designer code section

    ' Designer Left values of the text and colour picture controls (ColorControls), restored for
    ' each exercise with colour pictures.
    Private ColorLefts() As Single

    ''' <summary>
    ''' Runs before the first FetchData, so TotalCounter and ColorLefts are ready before
    ''' Detail_Format or Detail_BeforePrint reads them, and the Left values are captured before any
    ''' detail moves a control.
    ''' </summary>
    Private Sub rptExercises3_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

        rptSettings.GetMargins(New System.Drawing.Printing.PrinterSettings(), PageSettings)
        TotalCounter = Exercises.ExerciseCount 'Set total number of exercises to be printed
        ' ColorLefts is index-aligned with ColorControls(), so entry i is the designer Left of the
        ' i-th control in that array; Detail_Format relies on that same order when it restores
        ' positions.
        ColorLefts = Array.ConvertAll(ColorControls(), Function(c) c.Left)
    End Sub

    ''' <summary>
    ''' Builds a new array on each call in a fixed order; ReportStart and Detail_Format both depend
    ''' on this order staying the same so that ColorLefts(i) matches Ctls(i).
    ''' </summary>
    Private Function ColorControls() As GrapeCity.ActiveReports.SectionReportModel.ARControl()
        Return New GrapeCity.ActiveReports.SectionReportModel.ARControl() {EnExerTitle, EnInstructions, LSpecial, EnSpecial, EnPerform,
            ImageA, LImageA, ImageB, LImageB, ImageC, LImageC, ImageD, LImageD}
    End Function

    ''' <summary>
    ''' Each call loads the exercise at index Counter and keeps the detail loop going, and the first
    ''' call with Counter at ExerciseCount ends it; with 3 exercises, Counter values 0, 1 and 2 load
    ''' records and the next call sets EOF.
    ''' </summary>
    Private Sub rptExercises3_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData

        If Counter < Exercises.ExerciseCount Then
            Exercise = Exercises.GetExercise(Counter)
            eArgs.EOF = False
        Else
            eArgs.EOF = True
        End If
        Counter = Counter + 1

    End Sub

    ''' <summary>
    ''' PrintCounter holds how many details Detail_BeforePrint counted on the page just ended, so
    ''' comparing it with RecCounter decides whether the new page restarts the column count at 0 or
    ''' at 1.
    ''' </summary>
    Private Sub rptExercises3_PageStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PageStart

        'If it is beginning of a new page start with section one on both columns
        'If it is printing extra exercises, only start with section one if the last page was full

        If RecCounter = PrintCounter Then RecCounter = 0 Else RecCounter = 1
        PrintCounter = 0
        ' Detail_BeforePrint may have hidden the line for the last detail of the previous page, so
        ' it is shown again at every page start.
        Line.Visible = True
    End Sub

    ''' <summary>
    ''' Codes 1, 2 and 3 supply the title, page caption and date caption for the selected language;
    ''' with LanguageCode 0 the designer captions stay.
    ''' </summary>
    Private Sub PageHeader_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

        'Translate the header captions when a language is selected

        If rptSettings.LanguageCode > 0 Then
            ' Rewinding first makes each lookup independent of where an earlier search left the
            ' DsPrint cursor; the loop stops on the first row matching both LanguageCode and Code.
            DsPrint.MoveFirst() : Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 1
                DsPrint.MoveNext()
            Loop
            LTitle.Text = DsPrint.Fields("Description").Value

            DsPrint.MoveFirst() : Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 2
                DsPrint.MoveNext()
            Loop
            LPageName.Text = DsPrint.Fields("Description").Value

            DsPrint.MoveFirst() : Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 3
                DsPrint.MoveNext()
            Loop
            LDateName.Text = DsPrint.Fields("Description").Value
        End If

    End Sub

    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.BeforePrint
        ' The header shows Page before incrementing it, so the first page prints the starting
        ' value of Page.
        LPage.Text = Page
        Page = Page + 1

        ' NoDate hides both the date and its caption; otherwise the date is Now at print time in
        ' VB's named "short date" format.
        If rptSettings.NoDate = True Then
            LDate.Visible = False
            LDateName.Visible = False
        Else
            LDate.Text = Format(Now, "short date")
        End If

        LClientName.Text = rptSettings.ClientName

        ImLogo.Image = rptSettings.GetLogoImage()

    End Sub

    ''' <summary>
    ''' With a non-blank comment the header shows it, under a code 22 caption when a language is
    ''' selected; with a blank or whitespace-only comment every control and the section itself
    ''' shrink to 0.001 and are hidden, so the header takes almost no space.
    ''' </summary>
    Private Sub GroupHeader1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format

        'Format pagehead if necessary
        If Len(Trim(rptSettings.Comment)) > 0 Then

            If rptSettings.LanguageCode > 0 Then
                DsPrint.MoveFirst() : Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 22
                    DsPrint.MoveNext()
                Loop
                LComment.Text = DsPrint.Fields("Description").Value
            End If

            EnComment.Text = rptSettings.Comment
        Else
            EnComment.Visible = False
            LComment.Visible = False
            LComment.Top = 0.001
            EnComment.Height = 0.001
            EnComment.Top = 0.001
            GroupHeader1.Height = 0.001
            GroupHeader1.Visible = False
        End If

    End Sub

    Private Sub Detail_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail1.Format

        'Put code here to fill the Data Fields

        Dim SngHeight As Double

        ' Titles gives the description, plus " (common name)" when Common is set and a common name
        ' exists; Common alone gives the common name, falling back to the description; neither
        ' gives an empty title.
        If rptSettings.Titles = True Then
            EnExerTitle.Text = Exercise.Exercise_Description
            If rptSettings.Common = True AndAlso Len(Exercise.Common_Name) > 0 Then
                EnExerTitle.Text = EnExerTitle.Text & " (" & Exercise.Common_Name & ")"
            End If
        ElseIf rptSettings.Common = True Then
            If Len(Exercise.Common_Name) > 0 Then
                EnExerTitle.Text = Exercise.Common_Name
            Else
                EnExerTitle.Text = Exercise.Exercise_Description
            End If
        Else
            EnExerTitle.Text = ""
        End If

        If rptSettings.ExerciseNumbers = True Then
            ' Str puts a leading space before a positive number, which Trim removes; with code
            ' "U", counter 12 and title "Squat" the result is "U12 - Squat".
            EnExerTitle.Text = IIf(Exercise.Exercise_Code = "U", "U", "") & Trim(Str(Exercise.Exercise_Counter)) & " - " & EnExerTitle.Text
        End If

        If rptSettings.LanguageCode > 0 Then 'Translate verbage
            DsPrint.MoveFirst() : Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 14
                DsPrint.MoveNext()
            Loop
            LSpecial.Text = DsPrint.Fields("Description").Value
        End If

        If rptSettings.PrintText = True Then
            EnInstructions.Text = Exercise.GetInstructions
            If Exercise.HasSpecial = True Then
                EnSpecial.Text = Exercise.GetSpecialInstructions
            Else
                ' Without special instructions the detail is cut down to EnPerform's top; the 2.5
                ' minimum applied further down can raise it again.
                Detail1.Height = EnPerform.Top
            End If

        Else
            EnInstructions.Visible = False
        End If

        If rptSettings.PrintSetsReps = True Then
            EnPerform.Text = Exercise.GetPerform(rptSettings.PrintBlanks)
        Else
            EnPerform.Visible = False
        End If

        ' Controls stack with 0.02 gaps using their current heights; instructions at top 0.3 with
        ' height 0.5 put LSpecial at 0.82.
        If Exercise.HasSpecial = True And rptSettings.PrintText = True Then
            LSpecial.Top = EnInstructions.Top + (EnInstructions.Height) + 0.02
            EnSpecial.Top = LSpecial.Top + (LSpecial.Height) + 0.02
            EnPerform.Top = EnSpecial.Top + EnSpecial.Height + 0.02
            LSpecial.Visible = True
            EnSpecial.Visible = True
        Else
            LSpecial.Visible = False
            EnSpecial.Visible = False
            ' Detail_BeforePrint chooses its layout from EnSpecial.Text, so the text is cleared
            ' whenever the special block is hidden.
            EnSpecial.Text = ""
            EnPerform.Top = EnInstructions.Top + EnInstructions.Height + 0.02
        End If

        If Exercise.HasColorPics = True Then
            ImPic.Visible = False
            ' All four slots are cleared first, so an exercise with fewer pictures does not show the
            ' previous exercise's images.
            Dim Ctls() As GrapeCity.ActiveReports.SectionReportModel.ARControl = ColorControls()
            For i As Integer = 0 To Ctls.Length - 1
                ' Puts every colour-layout control back at its designer Left, undoing the
                ' second-column shift that an earlier detail may have applied.
                Ctls(i).Left = ColorLefts(i)
            Next
            ImageA.Image = Nothing
            ImageB.Image = Nothing
            ImageC.Image = Nothing
            ImageD.Image = Nothing
            ' Image A is always shown, while B to D appear only when their file name is non-empty;
            ' each load has its own Try, so one failed picture is logged and the others still
            ' load.
            Try
                ImageA.Visible = True
                LImageA.Visible = True
                Try
                    Exercise.LoadColorPic(ImageA.Image, PicPath & Exercise.Image1, ImageA.Size)
                Catch ex As Exception
                    WriteEvent(ex.Message)
                End Try

                If Exercise.Image2 Is Nothing OrElse Exercise.Image2.Length = 0 Then
                    ImageB.Visible = False
                    LImageB.Visible = False
                Else
                    ImageB.Visible = True
                    LImageB.Visible = True
                    Try
                        Exercise.LoadColorPic(ImageB.Image, PicPath & Exercise.Image2, ImageB.Size)
                    Catch ex As Exception
                        WriteEvent(ex.Message)
                    End Try
                End If

                If Exercise.Image3 Is Nothing OrElse Exercise.Image3.Length = 0 Then
                    ImageC.Visible = False
                    LImageC.Visible = False
                Else
                    ImageC.Visible = True
                    LImageC.Visible = True
                    Try
                        Exercise.LoadColorPic(ImageC.Image, PicPath & Exercise.Image3, ImageC.Size)
                    Catch ex As Exception
                        WriteEvent(ex.Message)
                    End Try
                End If

                If Exercise.Image4 Is Nothing OrElse Exercise.Image4.Length = 0 Then
                    ImageD.Visible = False
                    LImageD.Visible = False
                Else
                    ImageD.Visible = True
                    LImageD.Visible = True
                    Try
                        Exercise.LoadColorPic(ImageD.Image, PicPath & Exercise.Image4, ImageD.Size)
                    Catch ex As Exception
                        WriteEvent(ex.Message)
                    End Try
                End If

            Catch ex As Exception
            End Try
        Else
            ImPic.Visible = True
            ImageA.Visible = False
            ImageB.Visible = False
            ImageC.Visible = False
            ImageD.Visible = False
            LImageA.Visible = False
            LImageB.Visible = False
            LImageC.Visible = False
            LImageD.Visible = False

            ' "S" keeps a stretched 2.5 by 2.5 picture; "V" narrows it to 2.5 × 0.625 = 1.5625 and
            ' moves it 0.5 right; "H" keeps width 2.5 with height 1.5625; any other value gives a
            ' zoomed 2.5 square.
            ImPic.SizeMode = SizeModes.Stretch
            ImPic.Width = 2.5
            ImPic.Height = 2.5
            ImPic.Left = 0

            If Exercise.Alignment = "S" Then
            ElseIf Exercise.Alignment = "V" Then
                ImPic.Width = ImPic.Width * 0.625
                ImPic.Left = ImPic.Left + 0.5
            ElseIf Exercise.Alignment = "H" Then
                ImPic.Height = ImPic.Width * 0.625
            Else
                ImPic.Width = 2.5
                ImPic.Height = 2.5
                ImPic.SizeMode = SizeModes.Zoom
            End If

            ' Text sits 0.05 right of the picture and fills the rest of PrintWidth less 0.1; a "V"
            ' picture at 0.5 with width 1.5625 puts the title at 2.1125.
            EnExerTitle.Left = ImPic.Left + ImPic.Width + 0.05
            EnExerTitle.Width = PrintWidth - ImPic.Width - ImPic.Left - 0.1
            EnInstructions.Left = EnExerTitle.Left
            EnInstructions.Width = EnExerTitle.Width
            LSpecial.Left = EnExerTitle.Left
            EnSpecial.Left = EnExerTitle.Left
            EnSpecial.Width = EnExerTitle.Width
            EnPerform.Left = EnExerTitle.Left
            EnPerform.Width = EnInstructions.Width

            ImPic.Image = Nothing
            Try
                ' IIf is an ordinary function, so GetExportImage and GetImage are both called, and
                ' ExportFlag only picks which result is used.
                ImPic.Image = IIf(rptSettings.ExportFlag = True, Exercise.GetExportImage, Exercise.GetImage)
            Catch ex As Exception
                WriteEvent(ex.Message)
            End Try

        End If

        Line.Visible = True

        ' The second detail after a page start is mirrored, with text at the left margin and
        ' pictures to its right.
        RecCounter = RecCounter + 1
        If RecCounter = 2 Then
            EnExerTitle.Left = 0.05
            EnInstructions.Left = EnExerTitle.Left
            LSpecial.Left = EnExerTitle.Left
            EnSpecial.Left = EnExerTitle.Left
            EnPerform.Left = EnExerTitle.Left

            ' Colour pictures form a 2 by 2 grid: A and C share a column, and B and D sit one
            ' ImageA.Width further right.
            ImPic.Left = EnInstructions.Left + EnInstructions.Width + 0.05
            ImageA.Left = ImPic.Left
            LImageA.Left = ImageA.Left
            ImageB.Left = ImageA.Left + ImageA.Width
            LImageB.Left = ImageB.Left
            ImageC.Left = ImageA.Left
            LImageC.Left = ImageC.Left
            ImageD.Left = ImageB.Left
            LImageD.Left = ImageD.Left
        End If

        ' The detail never ends up shorter than 2.5, the full picture height; taller designer or
        ' grown heights are kept.
        SngHeight = 2.5
        If SngHeight > Detail1.Height Then Detail1.Height = SngHeight

        If Line.Visible = True Then
            ' The separator line is drawn 0.05 above the bottom of the detail.
            Line.Y1 = Detail1.Height - 0.05
            Line.Y2 = Line.Y1
        End If

    End Sub

    Private Sub Detail_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.BeforePrint

        'Code added to support unique case of printing only one section on the page
        'Basically this code forces the second section which is already set to 
        'NOT Print if it would be blank to print not visible (invisible)
        PrintCounter = PrintCounter + 1
        ' PrintedCounter keeps counting across pages and is compared with TotalCounter to spot the
        ' last exercise.
        PrintedCounter = PrintedCounter + 1

        'Code added to support placing Special instructions immediately under title if printing Special only

        If EnSpecial.Text IsNot Nothing AndAlso EnSpecial.Text.Length > 0 Then

            'These Controls need to be adjusted to fit when printing Special Instructions Only
            EnInstructions.Top = EnExerTitle.Top + EnExerTitle.Height + 0.02
            LSpecial.Top = EnInstructions.Top + EnInstructions.Height + 0.02
            EnSpecial.Top = LSpecial.Top + LSpecial.Height + 0.02
            EnPerform.Top = EnSpecial.Top + EnSpecial.Height + 0.05
        Else
            'These Controls need to be adjusted to fit when printing Simplexes and Special Instructions Not Issued
            EnInstructions.Top = EnExerTitle.Top + EnExerTitle.Height + 0.02
            EnPerform.Top = EnInstructions.Top + EnInstructions.Height + 0.02
        End If

        'Fix top of lower images if upper is invisible
        If ImageC.Visible = True Then
            ImageC.Top = ImageA.Top + ImageA.Height
            LImageC.Top = ImageC.Top
        Else
            ImageC.Top = ImageA.Top
            LImageC.Top = LImageA.Top
        End If

        If ImageD.Visible = True Then
            ImageD.Top = ImageB.Top + ImageB.Height
            LImageD.Top = ImageD.Top
        Else
            ImageD.Top = ImageA.Top
            LImageD.Top = LImageA.Top
        End If

        'Print the line beneath the exercise only if one line has been printed
        If PrintCounter = 3 Then
            'Stretch perform in this case because double column and special instructions
            EnPerform.Height = Detail1.Height - EnPerform.Top - 0.01
            Line.Visible = False
        Else
            ' The line prints only while RecCounter is below 3 and more exercises remain; with 5
            ' exercises, the fifth has PrintedCounter 5, equal to TotalCounter, so it gets no
            ' line.
            If RecCounter < 3 And PrintedCounter < TotalCounter Then
                Line.Visible = True
            Else
                Line.Visible = False
            End If
        End If

    End Sub

    Private Sub PageFooter_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageFooter1.Format

        'Build Footer
        LIssuer.Text = rptSettings.IssuedBy

        Dim FacilityName As String
        Dim SetupProgramName As String

        FacilityName = "FacilityInfo"
        SetupProgramName = ""
        ' LFacility shows whatever GetReg returns for "FacilityInfo" with an empty second
        ' argument.
        LFacility.Text = GetReg(FacilityName, SetupProgramName)

        ' These searches also stop at EOF, so a missing code 6 row leaves LWarning as designed,
        ' and the code 29 text is appended on a new line only when Exercises.HasElastic is set.
        DsPrint.MoveFirst() : Do Until DsPrint.EOF OrElse (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 6)
            DsPrint.MoveNext()
        Loop
        If Not DsPrint.EOF Then LWarning.Text = DsPrint.Fields("Description").Value
        If Exercises.HasElastic Then
            DsPrint.MoveFirst() : Do Until DsPrint.EOF OrElse (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 29)
                DsPrint.MoveNext()
            Loop
            If Not DsPrint.EOF Then LWarning.Text = LWarning.Text + vbCrLf + DsPrint.Fields("Description").Value
        End If


        DsPrint.MoveFirst() : Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 4
            DsPrint.MoveNext()
            If DsPrint.EOF = True Then WriteEvent("Missing Print List Values") : GoTo NextPart
        Loop
        Lissued.Text = DsPrint.Fields("Description").Value

        DsPrint.MoveFirst() : Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 5
            DsPrint.MoveNext()
            If DsPrint.EOF = True Then WriteEvent("Missing Print List Values") : GoTo NextPart
        Loop
        ' NoSignature blanks the signature line; otherwise the caption is followed by an
        ' underscore line to sign on.
        If rptSettings.NoSignature Then
            LSignature.Text = ""
        Else
            LSignature.Text = DsPrint.Fields("Description").Value & " ___________________________"
        End If

        DsPrint.MoveFirst() : Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 7
            DsPrint.MoveNext()
            If DsPrint.EOF = True Then WriteEvent("Missing Print List Values") : GoTo NextPart
        Loop
        LCopyright.Text = DsPrint.Fields("Description").Value & " Copyright 1995-2019 ElteTo Systems, Inc."

NextPart:

    End Sub

    Private Sub rptExercises3_PageEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PageEnd
        ' At the end of every page the detail's page-break setting is reset to none, so no break
        ' request carries over to the next page.
        Detail1.NewPage = NewPage.None
    End Sub


End Class
