' Lays out a printable exercise chart as an ActiveReports section report, with one detail row for
' each entry in the caller-supplied Exercises collection. FetchData walks that collection by index
' and stores the current entry in Exercise. Detail1_Format then renders that entry as a topic
' heading, as a single picture sized by its alignment code, or as up to four color pictures.
' Header, group header and footer text comes from rptSettings and from DsPrint rows matched on
' language code and a numeric code. Exercises and rptSettings must be set before the report runs,
' because the handlers use them without checking.
Imports System.ComponentModel
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section

Partial Public Class RPChart
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Page number written into the header. It starts at 1 and advances once per header print.
    ''' </summary>
    Private Page As Short = 1
    Public Exercises As CExercises
    Public rptSettings As CRptSettings

    ''' <summary>
    ''' Entry for the row being formatted, set by FetchData and read by Detail1_Format. Nothing here
    ''' makes the row a topic heading.
    ''' </summary>
    Private Exercise As CExercise
    ''' <summary>
    ''' Index of the next entry to fetch. After a fetch it also equals the 1-based position of the
    ''' current row.
    ''' </summary>
    Private Counter As Short = 0
    Private WithEvents LSignature As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents ImageA As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents ImageB As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents ImageC As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents EnExerTitle As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents EnPerform As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents LImageA As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LImageB As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LImageC As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents ImageD As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents LImageD As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Line As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents ImPic As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents LWarning As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private DetailCounter As Short

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub RPChart_ReportStart(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ReportStart
        ' All four margins are a quarter inch, set once before any section is laid out.
        PageSettings.Margins.Top = 0.25
        PageSettings.Margins.Bottom = 0.25
        PageSettings.Margins.Left = 0.25
        PageSettings.Margins.Right = 0.25

    End Sub

    Private Sub RPChart_FetchData(ByVal sender As Object, ByVal eArgs As FetchEventArgs) Handles Me.FetchData

        ' With 3 entries, indexes 0, 1 and 2 are fetched; when Counter reaches 3 the data source
        ' reports EOF and the detail rows stop.
        If Counter = Exercises.GetCount Then
            eArgs.EOF = True
        Else
            Exercise = Exercises.GetExercise(Counter)
            eArgs.EOF = False
            ' Incrementing after the read is why Detail1_Format uses Counter - 1 for the current
            ' index and Counter as the printed row number.
            Counter += 1
        End If
    End Sub

    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As EventArgs) Handles PageHeader1.Format
        ' Localized header captions are looked up only for a positive language code; otherwise the
        ' labels keep their design-time text.
        If rptSettings.LanguageCode > 0 Then
            ' DsPrint is searched linearly from the first row for a row matching both language and
            ' code. Each lookup rewinds first because the cursor is left on the previous match.
            DsPrint.MoveFirst()
            While Not DsPrint.EOF AndAlso Not (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 1)
                DsPrint.MoveNext()
            End While
            If DsPrint.EOF Then
                ' A missing code-1 row is logged and the handler returns, leaving all three
                ' captions unchanged.
                WriteEvent("Missing Print List Values")
                Exit Sub
            End If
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

    Private Sub PageHeader1_BeforePrint(ByVal sender As Object, ByVal e As EventArgs) Handles PageHeader1.BeforePrint

        ' The current value is shown before the increment, so the first page prints 1.
        LPage.Text = Page.ToString()
        Page += 1
        If rptSettings.NoDate Then
            LDate.Visible = False
            LDateName.Visible = False
        Else
            ' "short date" is a Visual Basic named format, so the date follows the machine's
            ' regional setting.
            LDate.Text = Format(Now(), "short date")
        End If
        LClientName.Text = rptSettings.ClientName
        ImLogo.Image = rptSettings.GetLogoImage
        DetailCounter = 0

    End Sub

    Private Sub GroupHeader1_Format(ByVal sender As Object, ByVal e As EventArgs) Handles GroupHeader1.Format
        ' An empty or whitespace-only comment hides both the text box and its caption instead of
        ' printing a blank section.
        If Len(Trim(rptSettings.Comment)) > 0 Then
            EnComment.Text = rptSettings.Comment
        Else
            EnComment.Visible = False
            LComment.Visible = False
        End If
        If Len(Trim(rptSettings.ChartComment)) > 0 Then
            EnNotes.Text = rptSettings.ChartComment
        Else
            EnNotes.Visible = False
            LNotes.Visible = False
        End If
        ' When the comment is hidden, the notes move up by its height so no gap is left above
        ' them.
        If Not EnComment.Visible Then
            LNotes.Top = LNotes.Top - EnComment.Height
            EnNotes.Top = EnNotes.Top - EnComment.Height
        End If
        ' The section height ends at the bottom of the lowest visible box. When both are hidden,
        ' 0.001 collapses the header almost to nothing.
        If EnNotes.Visible Then
            GroupHeader1.Height = EnNotes.Top + EnNotes.Height
        ElseIf EnComment.Visible Then
            GroupHeader1.Height = EnComment.Top + EnComment.Height
        Else
            GroupHeader1.Height = 0.001
        End If
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As EventArgs) Handles Detail1.Format
        ' Images B, C and D are cleared on every row so the Is Nothing checks below reflect only
        ' this row's loads.
        ImageB.Image = Nothing
        ImageC.Image = Nothing
        ImageD.Image = Nothing

        ' FetchData stores Nothing when GetExercise yields no entry at that index. The row then
        ' becomes a topic heading, with GetTopic at the same index giving its description, and
        ' every picture is hidden.
        If Exercise Is Nothing Then
            EnExerTitle.Text = "Education Topic: " + Exercises.GetTopic(Counter - 1).Description
            EnPerform.Text = ""
            ImPic.Visible = False
            LImageA.Visible = False
            ImageA.Visible = False
            LImageB.Visible = False
            ImageB.Visible = False
            LImageC.Visible = False
            ImageC.Visible = False
            LImageD.Visible = False
            ImageD.Visible = False
        Else
            If Not Exercise.HasColorPics() Then
                ImPic.Visible = True
                ImageA.Visible = False
                LImageA.Visible = False
                ImageB.Visible = False
                LImageB.Visible = False
                ImageC.Visible = False
                LImageC.Visible = False
                ImageD.Visible = False
                LImageD.Visible = False
                ' The position and size are reset on every row because the V and H branches scale
                ' them in place; without the reset the shrinking would compound from row to row.
                ImPic.Left = 0.937
                ImPic.Width = 2.1
                ImPic.Height = 2.1
                ImPic.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Stretch
                ' Traced with the 2.1-inch base: S keeps 2.1 × 2.1 stretched; V gives width 1.3125
                ' and left 1.437; H gives height 1.3125; any other code keeps 2.1 × 2.1 and zooms,
                ' preserving the aspect ratio.
                If Exercise.Alignment = "S" Then

                ElseIf Exercise.Alignment = "V" Then
                    ImPic.Width = ImPic.Width * 0.625
                    ImPic.Left = ImPic.Left + 0.5
                ElseIf Exercise.Alignment = "H" Then
                    ImPic.Height = ImPic.Width * 0.625
                Else
                    ImPic.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
                End If
                Try
                    ' IIf evaluates both arguments, so GetExportImage and GetImage both run on
                    ' every row and ExportFlag only picks which result is kept.
                    ImPic.Image = IIf(rptSettings.ExportFlag, Exercise.GetExportImage, Exercise.GetImage)
                Catch ex As Exception

                End Try
            Else
                Try
                    If Exercise.Image1.Length > 0 Then
                        ' Only non-empty file names are loaded, each joined to PicPath and fitted
                        ' to its picture box's size.
                        Exercise.LoadColorPic(ImageA.Image, PicPath & Exercise.Image1, ImageA.Size)
                    End If
                    If Exercise.Image2.Length > 0 Then
                        Exercise.LoadColorPic(ImageB.Image, PicPath & Exercise.Image2, ImageB.Size)
                    End If
                    If Exercise.Image3.Length > 0 Then
                        Exercise.LoadColorPic(ImageC.Image, PicPath & Exercise.Image3, ImageC.Size)
                    End If
                    If Exercise.Image4.Length > 0 Then
                        Exercise.LoadColorPic(ImageD.Image, PicPath & Exercise.Image4, ImageD.Size)
                    End If
                Catch ex As Exception

                End Try
                ' Picture A and its label are shown whenever color pictures exist. B, C and D are
                ' shown only if their Image is set after the loads.
                ImPic.Visible = False
                ImageA.Visible = True
                LImageA.Visible = True
                If ImageB.Image Is Nothing Then
                    ImageB.Visible = False
                    LImageB.Visible = False
                Else
                    ImageB.Visible = True
                    LImageB.Visible = True
                End If
                If ImageC.Image Is Nothing Then
                    ImageC.Visible = False
                    LImageC.Visible = False
                Else
                    ImageC.Visible = True
                    LImageC.Visible = True
                End If
                If ImageD.Image Is Nothing Then
                    ImageD.Visible = False
                    LImageD.Visible = False
                Else
                    ImageD.Visible = True
                    LImageD.Visible = True
                End If
            End If
            ' Example with Titles and Common on, row 3, description "Squat" and common name
            ' "Goblet": the title becomes "3. Squat (Goblet)". With only Common on and no common
            ' name, it falls back to the description.
            If rptSettings.Titles Then
                EnExerTitle.Text = Counter & ". " & Exercise.Exercise_Description
                If rptSettings.Common AndAlso Len(Exercise.Common_Name) > 0 Then
                    EnExerTitle.Text &= " (" & Exercise.Common_Name & ")"
                End If
            ElseIf rptSettings.Common Then
                If Len(Exercise.Common_Name) > 0 Then
                    EnExerTitle.Text = Counter & ". " & Exercise.Common_Name
                Else
                    EnExerTitle.Text = Counter & ". " & Exercise.Exercise_Description
                End If
            Else
                EnExerTitle.Text = ""
            End If
            If rptSettings.ExerciseNumbers Then
                ' Str puts a leading space before a positive number, which Trim removes.
                ' Exercise_Counter 12 with code "U" prefixes "U12 - " to the title.
                EnExerTitle.Text = IIf(Exercise.Exercise_Code = "U", "U", "") & Trim(Str(Exercise.Exercise_Counter)) & " - " & EnExerTitle.Text
            End If
            If rptSettings.PrintSetsReps Then
                EnPerform.Text = Exercise.GetPerform(rptSettings.PrintBlanks)
            Else
                EnPerform.Visible = False
            End If
        End If
    End Sub

    Private Sub Detail1_BeforePrint(ByVal sender As Object, ByVal e As EventArgs) Handles Detail1.BeforePrint

        ' The title box is hidden only when none of the three title options is on, because
        ' Detail1_Format leaves its text empty in that case.
        If Not (rptSettings.Titles Or rptSettings.Common Or rptSettings.ExerciseNumbers) Then
            EnExerTitle.Visible = False
        End If
        ' The perform text is placed 0.02 inch below the title's bottom edge, so a grown title
        ' pushes it down.
        EnPerform.Top = EnExerTitle.Top + EnExerTitle.Height + 0.02

    End Sub

    Private Sub PageFooter1_BeforePrint(ByVal sender As Object, ByVal e As EventArgs) Handles PageFooter1.BeforePrint

        LIssuer.Text = rptSettings.IssuedBy
        ' Facility text comes from GetReg with key "FacilityInfo" and an empty default. It is set
        ' both here and in Format.
        LFacility.Text = GetReg("FacilityInfo", "")

    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As EventArgs) Handles PageFooter1.Format

        LFacility.Text = GetReg("FacilityInfo", "")

        ' Each footer caption is a DsPrint row for the report language. Any missing code is logged
        ' and ends the handler, so captions later in the sequence keep their earlier text.
        DsPrint.MoveFirst()
        While Not DsPrint.EOF AndAlso Not (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 6)
            DsPrint.MoveNext()
        End While
        If DsPrint.EOF Then
            WriteEvent("Missing Print List Values")
            Exit Sub
        End If
        LWarning.Text = DsPrint.Fields("Description").Value
        ' When the collection reports HasElastic, the code-29 text is added to the warning on a
        ' new line.
        If Exercises.HasElastic Then
            DsPrint.MoveFirst()
            While Not DsPrint.EOF AndAlso Not (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 29)
                DsPrint.MoveNext()
            End While
            If DsPrint.EOF Then
                WriteEvent("Missing Print List Values")
                Exit Sub
            End If
            LWarning.Text = LWarning.Text + vbCrLf + DsPrint.Fields("Description").Value
        End If
        DsPrint.MoveFirst()
        While Not (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 4)
            If DsPrint.EOF Then
                WriteEvent("Missing Print List Values")
                Exit Sub
            End If
            DsPrint.MoveNext()
        End While
        Lissued.Text = DsPrint.Fields("Description").Value
        DsPrint.MoveFirst()
        While Not (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 5)
            If DsPrint.EOF Then
                WriteEvent("Missing Print List Values")
                Exit Sub
            End If
            DsPrint.MoveNext()
        End While
        ' Code 5 gives the signature caption, followed by a blank line to sign on. NoSignature
        ' clears the label even though the lookup still runs.
        If rptSettings.NoSignature Then
            LSignature.Text = ""
        Else
            LSignature.Text = DsPrint.Fields("Description").Value & " ___________________________"
        End If
        DsPrint.MoveFirst()
        While Not (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 7)
            If DsPrint.EOF Then
                WriteEvent("Missing Print List Values")
                Exit Sub
            End If
            DsPrint.MoveNext()
        End While
        LCopyright.Text = DsPrint.Fields("Description").Value & " Copyright 1995-2019 ElteTo Systems, Inc."
    End Sub

End Class
