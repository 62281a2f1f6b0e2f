' Builds a printable exercise report in which each fetched exercise fills one detail section, and
' frames those sections as a two-column grid on the page. FetchData hands exercises from Exercises
' to the shared Exercise field one index at a time. Detail_Format turns that exercise into a
' title, instructions, a perform line and pictures. Detail_BeforePrint records each detail's
' rectangle in R and gives both cells of a left/right pair the same height, and PageEnd draws
' borders around the recorded rectangles and resets the slot counter. Header, group header and
' footer labels take their localized text from DsPrint rows matched on LanguageCode and Code.
Imports System.Drawing.Imaging
Imports GrapeCity.ActiveReports.Export.Pdf
Imports System.Drawing.Printing
Imports Infragistics.Win.UltraWinGrid
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document
Imports GrapeCity.ActiveReports.Document.Section

Public Class RPExercises4

    Public rptSettings As CRptSettings
    Public Exercises As CExercises
    Private Exercise As CExercise
    ''' <summary>
    ''' Index of the next exercise that FetchData hands out. It keeps rising after the last one.
    ''' </summary>
    Private Counter As Short = 0
    ''' <summary>
    ''' Page number shown in the header. It goes up by one each time the page header prints.
    ''' </summary>
    Private Page As Short = 1
    ''' <summary>
    ''' Count of details formatted, adjusted at each page start against PrintCounter.
    ''' </summary>
    Private RecCounter As Short = 0
    ''' <summary>
    ''' Set to the exercise count when the report starts.
    ''' </summary>
    Private TotalCounter As Short = 0
    ''' <summary>
    ''' Details printed on the current page. It is reset in PageStart.
    ''' </summary>
    Private PrintCounter As Short = 0
    ''' <summary>
    ''' Details printed across the whole report. It is never reset.
    ''' </summary>
    Private PrintedCounter As Short = 0
    Private R(10) As RectangleF     ' we keep the list of rectangles on the page in here
    ''' <summary>
    ''' Slot in R for the next detail on the current page. PageEnd sets it back to 0.
    ''' </summary>
    Private DetailCounter As Short = 0


    Private Sub rptExercises4_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart

        ' Passes a fresh PrinterSettings for the default printer, along with this report's
        ' PageSettings, to GetMargins before any section is laid out.
        rptSettings.GetMargins(New System.Drawing.Printing.PrinterSettings, Me.PageSettings)

        TotalCounter = Exercises.ExerciseCount
    End Sub

    Private Sub rptExercises4_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData

        ' Indexes run from 0 to ExerciseCount - 1. Once Counter passes the last index, EOF ends
        ' the detail loop, so an empty Exercises list produces no detail sections.
        If (Counter < Exercises.ExerciseCount) Then
            Exercise = Exercises.GetExercise(Counter)
            eArgs.EOF = False
        Else
            eArgs.EOF = True
        End If
        Counter += 1
    End Sub

    Private Sub rptExercises4_PageStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PageStart
        ' RecCounter becomes 0 when it equals the number of details printed on the previous page,
        ' and 1 otherwise, so one formatted but unprinted detail is carried onto the new page.
        If RecCounter = PrintCounter Then
            RecCounter = 0
        Else
            RecCounter = 1
        End If
        PrintCounter = 0
    End Sub

    Private Sub PageHeader_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageHeader1.Format

        ' Localized captions apply only when LanguageCode is positive. Otherwise the designer text
        ' stays. Each lookup rewinds DsPrint and scans for the row with this language and Code 1,
        ' 2 or 3.
        If rptSettings.LanguageCode > 0 Then
            DsPrint.MoveFirst()
            While Not (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 1)
                DsPrint.MoveNext()

            End While

            LTitle.Text = DsPrint.Fields("Description").Value

            DsPrint.MoveFirst()
            While Not (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 2)
                DsPrint.MoveNext()

            End While

            LPageName.Text = DsPrint.Fields("Description").Value

            DsPrint.MoveFirst()
            While Not (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 3)
                DsPrint.MoveNext()

            End While

            LDateName.Text = DsPrint.Fields("Description").Value
        End If


    End Sub

    Private Sub PageHeader_BeforePrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageHeader1.BeforePrint
        ' The page number is written before it is incremented, so the first page shows 1.
        LPage.Text = Page
        Page += 1
        If rptSettings.NoDate Then
            LDate.Visible = False
            LDateName.Visible = False
        Else
            ' Without NoDate, the date label shows today's date in the short date format of the
            ' current culture.
            LDate.Text = Format(Now, "short date")
        End If

        LClientName.Text = rptSettings.ClientName
        ImLogo.Image = rptSettings.GetLogoImage
    End Sub

    Private Sub GroupHeader1_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format

        ' A comment made only of blanks counts as empty. The Else branch then collapses the group
        ' header.
        If Len(Trim(rptSettings.Comment)) > 0 Then
            If rptSettings.LanguageCode > 0 Then
                DsPrint.MoveFirst()
                While Not (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 22)
                    DsPrint.MoveNext()

                End While

                LComment.Text = DsPrint.Fields("Description").Value
            End If

            EnComment.Text = rptSettings.Comment
        Else
            EnComment.Visible = False
            LComment.Visible = False
            ' Tops and heights are shrunk to 0.001 and the section is hidden, so a missing comment
            ' takes almost no vertical space. Detail_BeforePrint also adds this height to the
            ' first page's offset.
            LComment.Top = 0.001
            EnComment.Height = 0.001
            EnComment.Top = 0.001
            GroupHeader1.Height = 0.001
            GroupHeader1.Visible = False
        End If
    End Sub

    Private Sub Detail_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail1.Format

        ' Title rules: Titles gives the description, with the common name in brackets when Common
        ' is set and the name is non-empty. Common alone gives the common name, falling back to
        ' the description. Neither setting gives an empty title.
        If rptSettings.Titles Then
            EnExerTitle.Text = Exercise.Exercise_Description
            If rptSettings.Common AndAlso Len(Exercise.Common_Name) > 0 Then
                EnExerTitle.Text &= " (" & Exercise.Common_Name & ")"
            End If
        ElseIf rptSettings.Common Then
            If Len(Exercise.Common_Name) > 0 Then
                EnExerTitle.Text = Exercise.Common_Name
            Else
                EnExerTitle.Text = Exercise.Exercise_Description
            End If
        Else
            EnExerTitle.Text = ""
        End If

        If rptSettings.ExerciseNumbers Then
            ' The counter is prefixed, and a leading "U" is added for code "U". For example,
            ' counter 12 with code "U" gives "U12 - " followed by the title.
            EnExerTitle.Text = IIf(Exercise.Exercise_Code = "U", "U", "") & Trim(Str(Exercise.Exercise_Counter)) & " - " & EnExerTitle.Text
        End If


        If rptSettings.LanguageCode > 0 Then
            DsPrint.MoveFirst()
            While Not (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 14)
                DsPrint.MoveNext()

            End While

            LSpecial.Text = DsPrint.Fields("Description").Value
        End If

        If rptSettings.PrintText Then
            EnInstructions.Text = Exercise.GetInstructions

            If Exercise.HasSpecial Then
                EnSpecial.Text = Exercise.GetSpecialInstructions
            Else
                EnSpecial.Text = ""
                ' When there is no special text, the section height is cut to the perform box's
                ' current top.
                Detail1.Height = EnPerform.Top
            End If
        Else
            EnInstructions.Visible = False
        End If

        If rptSettings.PrintSetsReps Then
            EnPerform.Text = Exercise.GetPerform(rptSettings.PrintBlanks)
        Else
            EnPerform.Visible = False
        End If

        ' Section controls are reused from one exercise to the next, so slots A to D are cleared
        ' first. Otherwise a previous exercise's pictures would remain.
        If Exercise.HasColorPics Then
            ImPic.Visible = False
            ImageB.Image = Nothing
            ImageC.Image = Nothing
            ImageD.Image = Nothing
            ImageA.Image = Nothing

            Try
                ImageA.Visible = True
                LImageA.Visible = True
                Try
                    ' LoadColorPic receives the control's image, a path built from PicPath and the
                    ' exercise's file name, and the control size.
                    Exercise.LoadColorPic(ImageA.Image, PicPath & Exercise.Image1, ImageA.Size)
                Catch exA As Exception
                    ImageA.Image = Nothing
                End Try
                ' Slots B to D are shown only when their file name is present. Their captions are
                ' hidden together with the images.
                If Exercise.Image2 Is Nothing OrElse Exercise.Image2.Length = 0 Then
                    ImageB.Visible = False
                    LImageB.Visible = False
                Else
                    ImageB.Visible = True
                    LImageB.Visible = True
                    Exercise.LoadColorPic(ImageB.Image, PicPath & Exercise.Image2, ImageB.Size)
                End If
                If Exercise.Image3 Is Nothing OrElse Exercise.Image3.Length = 0 Then
                    ImageC.Visible = False
                    LImageC.Visible = False
                Else
                    ImageC.Visible = True
                    LImageC.Visible = True
                    Exercise.LoadColorPic(ImageC.Image, PicPath & Exercise.Image3, ImageC.Size)
                End If
                If Exercise.Image4 Is Nothing OrElse Exercise.Image4.Length = 0 Then
                    ImageD.Visible = False
                    LImageD.Visible = False
                Else
                    ImageD.Visible = True
                    LImageD.Visible = True
                    Exercise.LoadColorPic(ImageD.Image, PicPath & Exercise.Image4, ImageD.Size)
                End If
            Catch ex As Exception
                'just ignore
            End Try

        Else

            ' This branch handles exercises without color pictures. It uses the single ImPic
            ' control and hides the four-picture slots.
            ImPic.Visible = True
            ImageA.Visible = False
            ImageB.Visible = False
            ImageC.Visible = False
            ImageD.Visible = False
            LImageA.Visible = False
            LImageB.Visible = False
            LImageC.Visible = False
            LImageD.Visible = False

            ImPic.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Stretch
            ' The picture starts as a stretched 2 by 2 box at left 0.75, and the Alignment code
            ' then reshapes it.
            ImPic.Width = 2
            ImPic.Height = 2.0
            ImPic.Left = 0.75

            If Exercise.Alignment = "S" Then

            ElseIf Exercise.Alignment = "V" Then
                ' For "V", the width becomes 2 × 0.625 = 1.25 and left becomes 1.25, keeping a
                ' tall box roughly centred where the 2-wide box was.
                ImPic.Width *= 0.625
                ImPic.Left += 0.5

            ElseIf Exercise.Alignment = "H" Then
                ' For "H", the height becomes 2 × 0.625 = 1.25 and left becomes 0.25, giving a
                ' wide box.
                ImPic.Height = ImPic.Width * 0.625
                ImPic.Left -= 0.5

            Else
                ImPic.Width = 2
                ImPic.Height = 2
                ' An unknown or empty code keeps the 2 by 2 box but zooms, preserving the image's
                ' aspect ratio instead of stretching it.
                ImPic.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom

            End If

            Try
                ' ExportFlag selects the export image over the normal one. Any failure leaves the
                ' picture empty instead of stopping the report.
                ImPic.Image = IIf(rptSettings.ExportFlag, Exercise.GetExportImage, Exercise.GetImage)

            Catch ex As Exception
                ImPic.Image = Nothing
            End Try

            ' The text boxes are stacked below the picture with 0.05 gaps. The special-instruction
            ' block at the end of this method re-spaces the lower boxes with 0.02 gaps.
            EnInstructions.Top = ImPic.Top + ImPic.Height + 0.05
            LSpecial.Top = EnInstructions.Top + EnInstructions.Height + 0.05
            EnSpecial.Top = LSpecial.Top + LSpecial.Height + 0.05
            EnPerform.Top = EnSpecial.Top + EnSpecial.Height + 0.05

        End If
        ' With only the top row of color pictures shown, the instructions move up to where the
        ' second picture row would start.
        If ImageA.Visible And Not ImageC.Visible Then
            EnInstructions.Top = ImageC.Top + 0.05
            LSpecial.Top = EnInstructions.Top + EnInstructions.Height + 0.05
            EnSpecial.Top = LSpecial.Top + LSpecial.Height + 0.05
            EnPerform.Top = EnSpecial.Top + EnSpecial.Height + 0.05
        End If

        RecCounter += 1

        ' Special text is shown only when the exercise has it and text printing is on. Otherwise
        ' the perform box moves up directly under the instructions.
        If Exercise.HasSpecial And rptSettings.PrintText Then
            LSpecial.Top = EnInstructions.Top + EnInstructions.Height + 0.02
            EnSpecial.Top = LSpecial.Top + LSpecial.Height + 0.02
            EnPerform.Top = EnSpecial.Top + EnSpecial.Height + 0.02

            LSpecial.Visible = True
            EnSpecial.Visible = True
        Else
            LSpecial.Visible = False
            EnSpecial.Visible = False
            EnPerform.Top = EnInstructions.Top + EnInstructions.Height + 0.02
        End If

    End Sub

    Private Sub Detail_BeforePrint(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Detail1.BeforePrint

        ' Both counters count details that actually print, unlike RecCounter, which counts
        ' formatted ones.
        PrintCounter += 1
        PrintedCounter += 1
        ' Layout is repeated here from the final special text. At print time the boxes' heights
        ' may have grown to fit their text, which the positions set in Detail_Format could not
        ' include.
        If EnSpecial.Text IsNot Nothing AndAlso EnSpecial.Text.Length > 0 Then
            LSpecial.Top = EnInstructions.Top + EnInstructions.Height + 0.02
            EnSpecial.Top = LSpecial.Top + LSpecial.Height + 0.02
            EnPerform.Top = EnSpecial.Top + EnSpecial.Height + 0.02
        Else
            EnPerform.Top = EnInstructions.Top + EnInstructions.Height + 0.02
        End If

        If ImageC.Visible Then
            ' Second-row pictures sit directly under the first-row picture in the same column.
            ImageC.Top = ImageA.Top + ImageA.Height
            LImageC.Top = ImageC.Top
        End If

        If ImageD.Visible Then
            ImageD.Top = ImageB.Top + ImageB.Height
            LImageD.Top = ImageD.Top
        End If

        R(DetailCounter).Height = Detail1.Height
        R(DetailCounter).Width = PrintWidth / 2
        ' The rectangle's Y starts below the page header, and below the group header too, but only
        ' on page 1.
        R(DetailCounter).Y = PageHeader1.Height + IIf(PageNumber = 1, GroupHeader1.Height, 0)
        ' Even slots form the left column at X 0, and odd slots form the right column at half the
        ' print width. For example, slot 3 gets X = PrintWidth / 2.
        If DetailCounter = 0 Or DetailCounter = 2 Or DetailCounter = 4 Or DetailCounter = 6 Then
            R(DetailCounter).X = 0
        Else
            R(DetailCounter).X = PrintWidth / 2
        End If

        ' Each earlier row adds the height of its right-hand cell. Pairing has already made that
        ' cell the row's full height. For example, if R(0) is 3.0 and R(1) is 2.5, both become
        ' 3.0, and slot 2 gets Y = header + 3.0.
        If DetailCounter > 1 Then R(DetailCounter).Y += R(1).Height
        If DetailCounter > 3 Then R(DetailCounter).Y += R(3).Height
        If DetailCounter > 5 Then R(DetailCounter).Y += R(5).Height

        ' When a right-hand cell prints, the taller height of the pair is copied into both cells,
        ' so the borders of that row line up.
        If DetailCounter = 1 Then
            If R(1).Height > R(0).Height Then
                R(0).Height = R(1).Height
            Else
                R(1).Height = R(0).Height
            End If
        ElseIf DetailCounter = 3 Then
            If R(3).Height > R(2).Height Then
                R(2).Height = R(3).Height
            Else
                R(3).Height = R(2).Height
            End If
        ElseIf DetailCounter = 5 Then
            If R(5).Height > R(4).Height Then
                R(4).Height = R(5).Height
            Else
                R(5).Height = R(4).Height
            End If
        ElseIf DetailCounter = 7 Then
            If R(7).Height > R(6).Height Then
                R(6).Height = R(7).Height
            Else
                R(7).Height = R(6).Height
            End If
        End If

        ' Moving to the next slot here means only printed details occupy rectangles.
        DetailCounter += 1


    End Sub

    Private Sub PageFooter_Format(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageFooter1.Format
        LIssuer.Text = rptSettings.IssuedBy
        ' The facility text comes from the "FacilityInfo" setting read by GetReg, with an empty
        ' string as the default.
        LFacility.Text = GetReg("FacilityInfo", "")
        DsPrint.MoveFirst()
        ' The scans for Code 6 and Code 29 stop at EOF, so a missing row leaves the warning text
        ' unchanged.
        While Not DsPrint.EOF AndAlso Not (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 6)
            DsPrint.MoveNext()

        End While

        If Not DsPrint.EOF Then LWarning.Text = DsPrint.Fields("Description").Value

        ' When any exercise is elastic, the Code 29 text is appended to the warning on a new line.
        If Exercises.HasElastic Then

            DsPrint.MoveFirst()
            While Not DsPrint.EOF AndAlso Not (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 29)
                DsPrint.MoveNext()

            End While

            If Not DsPrint.EOF Then LWarning.Text = LWarning.Text + vbCrLf + DsPrint.Fields("Description").Value
        End If

        DsPrint.MoveFirst()
        While Not (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 4)
            DsPrint.MoveNext()
            ' If the Code 4, 5 or 7 row is missing, an event is logged and the handler jumps to
            ' NoList. The remaining labels, from that one onward, keep their earlier text.
            If DsPrint.EOF Then
                WriteEvent("Missing Print List Values")
                GoTo NoList
            End If
        End While

        Lissued.Text = DsPrint.Fields("Description").Value

        DsPrint.MoveFirst()
        While Not (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 5)
            DsPrint.MoveNext()
            If DsPrint.EOF Then
                WriteEvent("Missing Print List Values")
                GoTo NoList
            End If
        End While
        ' The Code 5 lookup also has to succeed when NoSignature is set, because a missing row
        ' still ends the handler.
        If Not rptSettings.NoSignature Then
            LSignature.Text = DsPrint.Fields("Description").Value & " ___________________________"
        Else
            LSignature.Text = ""

        End If

        DsPrint.MoveFirst()
        While Not (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 7)
            DsPrint.MoveNext()
            If DsPrint.EOF Then
                WriteEvent("Missing Print List Values")
                GoTo NoList
            End If
        End While

        LCopyright.Text = DsPrint.Fields("Description").Value & " Copyright 1995-2019 ElteTo Systems, Inc."
NoList:
    End Sub

    Private Sub rptExercises4_PageEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PageEnd

        ' The rectangles were recorded relative to the printable area, so the page margins are
        ' added before each border is drawn on the rendered page.
        For X As Short = 0 To DetailCounter - 1
            R(X).X += CurrentPage.Margins.Left
            R(X).Y += CurrentPage.Margins.Top
            Dim Border As New GrapeCity.ActiveReports.Border
            Border.BottomColor = Color.Black
            Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Border.LeftColor = Color.Black
            Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Border.RightColor = Color.Black
            Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            Border.TopColor = Color.Black
            Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.Solid
            CurrentPage.DrawBorder(Border, R(X).Left, R(X).Top, R(X).Width, R(X).Height)
        Next

        ' The slot counter is reset so the next page fills R from slot 0.
        DetailCounter = 0
        ' The detail section's NewPage setting is cleared to None at the end of every page.
        Detail1.NewPage = GrapeCity.ActiveReports.SectionReportModel.NewPage.None

    End Sub

End Class
