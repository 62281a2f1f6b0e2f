' Holds the print options for one client's exercise program and builds the selected reports into a
' single combined document. Public flags choose which report types run. GetDefaults fills those
' flags from registry settings and picks the default logo through GetLogo. SetReportFromNum
' switches the two exercise-layout flag families by a number. GetReport then creates each selected
' report in a fixed order, gives it this object (and usually the exercise list), and InsertPages
' runs it and appends its pages; the combined document and each report both cache pages to disk
' under DBMPath. GetLogoImage, GetMargins and PrintWatermark supply a logo image, printer-aware
' margins and a diagonal watermark.
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document
Imports System.Drawing.Imaging
Imports MailBee.TextTools
Imports System.IO
Imports Leadtools.Codecs
Imports Leadtools
Imports Leadtools.ImageProcessing.Color
Imports PdfSharp
Imports PdfSharp.Pdf
Imports PdfSharp.Drawing

Public Class CRptSettings
    Public ExerciseNumbers As Boolean = False
    Public PrintBlanks As Boolean = False
    Public NoDate As Boolean = False
    Public NoSignature As Boolean = False
    Public Titles As Boolean = True
    Public Common As Boolean = False
    Public ClientName As String = ""
    Public IssuedBy As String = ""
    Public PicRight As Boolean = False
    Public ColorPics As Boolean = False
    Public ColorReports As Boolean = False
    Public Pictures As Boolean = True
    Public StartDate As Date
    Public EndDate As Date
    Public SQLQ As String
    Public rptType As String
    Public rptActivity As Boolean = False

    ''' <summary>
    ''' Layout flags switched by NoColor and SetColor, or read from the RCExercise registry keys.
    ''' GetReport handles them after all the rptExercises flags. If both rpExercises1 and
    ''' rptExercises1 are set, RPExercises1 is therefore produced twice.
    ''' </summary>
    Public rpExercises1 As Boolean = False
    Public rpExercises2 As Boolean = False
    Public rpExercises3 As Boolean = False
    Public rpExercises4 As Boolean = False
    Public rpExercises9 As Boolean = False
    Public rpExercises12 As Boolean = False

    ''' <summary>
    ''' Flags read by GetReport in a fixed order. SetBW and NoBW drive the exercise-layout ones, and
    ''' HasReports reports whether any flag is set. In GetDefaults, rptExercises40 is read from the
    ''' RExercise24 key.
    ''' </summary>
    Public rptExercises1 As Boolean = False
    Public rptExercises2 As Boolean = False
    Public rptExercises3 As Boolean = False
    Public rptExercises4 As Boolean = False
    Public rptExercises6 As Boolean = False
    Public rptExercises9 As Boolean = False
    Public rptExercises12 As Boolean = False
    Public rptExercises40 As Boolean = False
    Public rptAerobics As Boolean = False
    Public rptDateGrid As Boolean = False
    Public rptChartPic As Boolean = False
    Public rptChart As Boolean = False
    Public rptGrid As Boolean = False
    Public rptGridBPM As Boolean = False
    Public rptGridBlank As Boolean = False
    Public rptSite As Boolean = False
    Public rptCover As Boolean = False
    Public rptClientHistory As Boolean = False
    Public rptSummary As Boolean = False
    Public rptPicSummary As Boolean = False
    Public rptPicSummary2 As Boolean = False
    Public rptPicSummary3 As Boolean = False
    Public rptFrequency As Boolean = False

    ''' <summary>
    ''' Passed to most reports in GetReport. The cover, client history, summary, activity, blank
    ''' grid and frequency reports do not receive it.
    ''' </summary>
    Public Exercises As CExercises
    Public LanguageCode As Int16 = 0
    Public Logo As String

    ''' <summary>
    ''' GetDefaults sets this to today's date, shifted by DateGridStart days, with the time part
    ''' removed. GridDays comes from DateGridDays, which falls back to 14.
    ''' </summary>
    Public GridStart As Date
    Public GridDays As Int16

    Public Comment As String = ""
    Public ChartComment As String = ""

    'Report to export  
    Public ExportFlag As Boolean = False

    Public PrintText As Boolean = True
    Public PrintSetsReps As Boolean = True
    Public PrintUseEtc As Boolean = True
    Public UserId As String = ""

    'Order Form Variables
    Public Items(15) As String
    ''' <summary>
    ''' VB array bounds are upper indexes, so each of these parallel arrays has 16 slots, 0 to 15.
    ''' </summary>
    Public Quantity(15) As Int16
    Public Amount(15) As Double
    Public Color(15) As String
    Public ItemLength As Int16 = 0
    Public FacilityName As String = ""

    ''' <summary>
    ''' Page is ByRef and holds the running count of pages inserted so far, so each report's pages
    ''' land after those of earlier reports. rpt is late-bound, so Document and run are resolved at
    ''' run time. If run throws, the error is logged and Page is left unchanged. If an insert fails
    ''' partway, the pages already inserted stay and the rest are dropped.
    ''' </summary>
    Private Sub InsertPages(ByRef Page As Int16, ByRef rptCombined As SectionReport, ByRef rpt As Object)
        Dim i As Int32
        rpt.Document.CacheToDisk = True
        rpt.Document.CacheToDiskLocation = DBMPath
        Try
            rpt.run(False)
        Catch ex As Exception
            WriteEvent("Insert Pages Error: " & ex.Message)
            Exit Sub
        End Try
        ' Pages are copied one by one, so a report with zero pages adds nothing and leaves Page
        ' unchanged.
        For i = 0 To rpt.Document.Pages.Count - 1
            Try
                ' Because Page equals the combined page count, inserting at it appends. For
                ' example, a two-page cover leaves Page at 2, so the next report's first page goes
                ' in at index 2.
                rptCombined.Document.Pages.Insert(Page, rpt.Document.Pages(i))
                Page += 1
            Catch ex As Exception
                WriteEvent("Insert Pages Error 2: " & ex.Message)
                Exit For
            End Try
        Next i
    End Sub

    ''' <summary>
    ''' Page starts at 0 on each call, so the combined document is built fresh every time. If no
    ''' flag is set, an empty named document is returned.
    ''' </summary>
    Public Function GetReport() As SectionReport
        Dim rpt As Object = Nothing
        Dim Page As Int16 = 0
        ' Cached to the same DBMPath folder as each source report, so a large combined program is
        ' not held entirely in memory.
        Dim rptCombined As New SectionReport
        rptCombined.Document.CacheToDisk = True
        rptCombined.Document.CacheToDiskLocation = DBMPath
        If rptCover = True Then
            rpt = New rptCover
            rpt.RptSettings = Me
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rptExercises1 = True Then
            rpt = New RPExercises1
            rpt.RptSettings = Me
            rpt.Exercises = Exercises
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rptExercises2 = True Then
            rpt = New RPExercises2
            rpt.RptSettings = Me
            rpt.Exercises = Exercises
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rptExercises3 = True Then
            rpt = New RPExercises3
            rpt.RptSettings = Me
            rpt.Exercises = Exercises
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rptExercises4 = True Then
            rpt = New RPExercises4
            rpt.RptSettings = Me
            rpt.Exercises = Exercises
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rptExercises6 = True Then
            rpt = New rptExercises6
            rpt.RptSettings = Me
            rpt.Exercises = Exercises
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rptExercises9 = True Then
            rpt = New RPExercises9
            rpt.RptSettings = Me
            rpt.Exercises = Exercises
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rptExercises12 = True Then
            rpt = New RPExercises12
            rpt.RptSettings = Me
            rpt.Exercises = Exercises
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rptExercises40 = True Then
            rpt = New rptExercises40
            rpt.RptSettings = Me
            rpt.Exercises = Exercises
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rptAerobics = True Then
            rpt = New rptAerobics
            rpt.RptSettings = Me
            rpt.Exercises = Exercises
            Call InsertPages(Page, rptCombined, rpt)
        End If

        If rpExercises1 = True Then
            rpt = New RPExercises1
            rpt.RptSettings = Me
            rpt.Exercises = Exercises
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rpExercises2 = True Then
            rpt = New RPExercises2
            rpt.RptSettings = Me
            rpt.Exercises = Exercises
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rpExercises3 = True Then
            rpt = New RPExercises3
            rpt.RptSettings = Me
            rpt.Exercises = Exercises
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rpExercises4 = True Then
            rpt = New RPExercises4
            rpt.RptSettings = Me
            rpt.Exercises = Exercises
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rpExercises9 = True Then
            rpt = New RPExercises9
            rpt.RptSettings = Me
            rpt.Exercises = Exercises
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rpExercises12 = True Then
            rpt = New RPExercises12
            ' The same cache settings are applied again inside InsertPages, so setting them here
            ' has the same effect as for the other reports.
            rpt.Document.CacheToDisk = True
            rpt.Document.CacheToDiskLocation = DBMPath
            rpt.RptSettings = Me
            rpt.Exercises = Exercises
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rptGrid = True Then
            If ColorReports = True Then
                rpt = New RPGrid
            Else
                rpt = New RPGrid
            End If
            rpt.RptSettings = Me
            rpt.Exercises = Exercises
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rptGridBPM = True Then
            If ColorReports = True Then
                rpt = New RPGrid
            Else
                rpt = New RPGrid
            End If
            ' BPM is set on this grid instance only. The rptGrid instance above is built without
            ' it.
            rpt.BPM = True
            rpt.RptSettings = Me
            rpt.Exercises = Exercises
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rptClientHistory = True Then
            rpt = New rptClientHistory
            rpt.RptSettings = Me
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rptSummary = True Then
            rpt = New rptSummary
            rpt.RptSettings = Me
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rptPicSummary = True Then
            rpt = New rptPicSummary
            rpt.RptSettings = Me
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rptPicSummary2 = True Then
            rpt = New rptPicSummary2
            rpt.RptSettings = Me
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rptPicSummary3 = True Then
            rpt = New rptPicSummary3
            rpt.RptSettings = Me
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rptDateGrid = True Then
            If ColorReports = True Then
                rpt = New RPDateGrid
            Else
                rpt = New RPDateGrid
            End If
            rpt.RptSettings = Me
            rpt.Exercises = Exercises
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rptActivity = True Then
            rpt = New rptActivity
            rpt.RptSettings = Me
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rptChartPic = True Then
            If ColorReports = True Then
                rpt = New RPChart
            Else
                rpt = New RPChart
            End If
            rpt.RptSettings = Me
            rpt.Exercises = Exercises
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rptChart = True Then
            rpt = New RPChart
            rpt.RptSettings = Me
            rpt.Exercises = Exercises
            ' RptSettings is Me here, so this clears Pictures on this settings object itself.
            ' Pictures is set back to its earlier value after the call.
            Dim SavedPictures As Boolean = Pictures
            rpt.RptSettings.Pictures = False
            Call InsertPages(Page, rptCombined, rpt)
            Pictures = SavedPictures
        End If
        If rptSite = True Then
            If ColorReports = True Then
                rpt = New RPSite
            Else
                rpt = New RPSite
            End If
            rpt.RptSettings = Me
            rpt.Exercises = Exercises
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If rptGridBlank = True Then
            ' Only the blank grid gets neither RptSettings nor Exercises, so its pages do not
            ' depend on client data.
            rpt = New rptGridBlank
            Call InsertPages(Page, rptCombined, rpt)
        End If
        If Me.rptFrequency Then
            rpt = New rptExerciseFrequency
            rpt.RptSettings = Me
            Call InsertPages(Page, rptCombined, rpt)
        End If
        ' The document name is built from ClientName. With the default empty ClientName, it ends
        ' after "for ".
        rptCombined.Document.Name = "Exercise Program for " & Me.ClientName
        Return rptCombined
    End Function

    ''' <summary>
    ''' Finds a logo entry (list code 30) whose Description starts with S. Doubling single quotes
    ''' keeps S inside the SQL string literal. The LIKE prefix can match several rows, and only the
    ''' first row returned is used.
    ''' </summary>
    Public Sub GetLogo(ByVal S As String)
        Dim R As New CADORecordset
        Dim SQL As String
        Dim L As String
        SQL = "Select Description from ListCode where ListCode = 30 and Description like '"
        SQL = SQL & Replace(S, "'", "''") & "%'"
        R.Open(SQL, DB, False)
        ' With no matching row, Logo is cleared, and GetLogoImage then returns Nothing on the
        ' non-Physio path.
        If R.EOF = True Then
            Logo = ""
        Else
            L = R.Fields("Description").Value
            ' InStr is 1-based and Substring is 0-based, so passing the bar's position starts just
            ' after the bar. For example, "Main|logo1" gives InStr 5 and Substring(5) = "logo1".
            ' With no bar, InStr returns 0 and the whole description is kept.
            Logo = L.Substring(InStr(L, "|"))
            ' A name with no dot gets ".cmp" appended, so "logo1" becomes "logo1.cmp".
            If Logo.Contains(".") = False Then Logo &= ".cmp"

        End If
        R.Close()
    End Sub

    ''' <summary>
    ''' The returned GDI+ Image is a new object that the caller must dispose. The LEADTOOLS raster
    ''' copy is disposed here.
    ''' </summary>
    Public Function GetLogoImage() As Image
        Dim Codec As New RasterCodecs
        Dim RasterImage As RasterImage
        Try
            ' With the Physio registry setting, the facility logo path in FacLogoPath replaces the
            ' Logo field entirely.
            If GetReg("Physio", "False") = "True" Then
                RasterImage = Codec.Load(GetReg("FacLogoPath", ""))
            Else
                If Logo.Length > 0 Then
                    RasterImage = Codec.Load(PicPath & Logo)
                Else
                    Return Nothing
                End If
            End If
        Catch
            ' Fallback when the load throws: look for the same file under the PicPath stored in
            ' the Management Maker settings, copy it into PicPath, and load it from there.
            Dim tmpPath As String
            tmpPath = GetSetting("Management Maker", "ManagementMaker", "PicPath", "")
            If File.Exists(tmpPath & Logo) Then
                Try
                    ' File.Copy without overwrite throws if the file already exists in PicPath,
                    ' and that path then returns Nothing.
                    System.IO.File.Copy(tmpPath & Logo, PicPath & Logo)
                    RasterImage = Codec.Load(PicPath & Logo)
                Catch ex As Exception
                    Return Nothing
                End Try
            Else
                Return Nothing
            End If
        Finally
            ' Finally also runs on each Return Nothing path, so the codec is disposed in every
            ' case.
            Codec.Dispose()
        End Try
        Dim LogoImage As Image = RasterImage.ConvertToGdiPlusImage
        RasterImage.Dispose()
        Return LogoImage
    End Function

    ''' <summary>
    ''' Each line here only ever sets a flag to True, so flags already set stay set. Call
    ''' ResetReports first when stale selections must not carry over. RExercise3, RDateGrid and
    ''' RChartPic are the only report keys passed "True" as the fallback.
    ''' </summary>
    Public Sub GetDefaults()
        Dim R As New CADORecordset
        Dim SQL As String
        'Exercise Prescription
        If GetReg("PrintLine", "True") = "False" Then ColorReports = True
        If GetReg("NoDate", "False") = "True" Then NoDate = True
        If GetReg("NoSignature", "False") = "True" Then NoSignature = True
        If GetReg("RExercise1", "False") = "True" Then rptExercises1 = True
        If GetReg("RExercise2", "False") = "True" Then rptExercises2 = True
        If GetReg("RExercise3", "True") = "True" Then rptExercises3 = True
        If GetReg("RExercise4", "False") = "True" Then rptExercises4 = True
        If GetReg("RExercise6", "False") = "True" Then rptExercises6 = True
        If GetReg("RExercise9", "False") = "True" Then rptExercises9 = True
        If GetReg("RExercise12", "False") = "True" Then rptExercises12 = True
        If GetReg("RExercise24", "False") = "True" Then rptExercises40 = True
        If GetReg("RAerobics", "False") = "True" Then rptAerobics = True
        If GetReg("RCExercise1", "False") = "True" Then rpExercises1 = True
        If GetReg("RCExercise2", "False") = "True" Then rpExercises2 = True
        If GetReg("RCExercise3", "False") = "True" Then rpExercises3 = True
        If GetReg("RCExercise4", "False") = "True" Then rpExercises4 = True
        If GetReg("RCExercise9", "False") = "True" Then rpExercises9 = True
        If GetReg("RCExercise12", "False") = "True" Then rpExercises12 = True
        If GetReg("RDateGrid", "True") = "True" Then rptDateGrid = True
        If GetReg("RChartPic", "True") = "True" Then rptChartPic = True
        If GetReg("RChart", "False") = "True" Then rptChart = True
        If GetReg("RWorkout", "False") = "True" Then rptGrid = True
        If GetReg("RWorkoutBPM", "False") = "True" Then rptGridBPM = True
        If GetReg("RWorkoutBlank", "False") = "True" Then rptGridBlank = True
        If GetReg("RSite", "False") = "True" Then rptSite = True
        If GetReg("RCover", "False") = "True" Then rptCover = True

        ' Unlike the flags above, PicRight is assigned on both branches, so it always reflects
        ' PicLeft.
        If GetReg("PicLeft", "False") = "True" Then
            PicRight = False
        Else
            PicRight = True
        End If

        If GetReg("Security.Titles", "True") = "True" Then Titles = True

        ' This relies on implicit string-to-Boolean conversion, so the stored text must be "True",
        ' "False" or a number, or the conversion throws.
        If GetReg("PicColor", "False") Then ColorPics = True
        If GetReg("GlobalCommon", "False") = "True" Then Common = True
        If GetReg("ExerciseNum", "False") = "True" Then ExerciseNumbers = True
        ' Adding days to Now and then round-tripping through a short-date string drops the time.
        ' For example, DateGridStart "-2" gives midnight two days ago.
        GridStart = CDate(Format(DateAdd(DateInterval.Day, CInt(GetReg("DateGridStart", "0")), Now()), "short date"))
        GridDays = CInt(GetReg("DateGridDays", "14"))
        ' The full Description of the default row is passed to GetLogo, which matches it again by
        ' prefix and takes the text after the bar.
        SQL = "Select Description, Default from ListCode where ListCode = 30 and Default = True"
        R.Open(SQL, DB, False)
        If R.EOF = False Then
            GetLogo(R.Fields("Description").Value)
        End If
        R.Close()
    End Sub

    ''' <summary>
    ''' Combines the printer's hard margins with the user margins from the registry, taking the
    ''' larger value on each side. Inputs are in inches. PaperSize is in hundredths of an inch,
    ''' hence the 0.01 factor. The results are written into PS.
    ''' </summary>
    Public Sub GetMargins(ByRef P As System.Drawing.Printing.PrinterSettings, ByRef PS As PageSettings)

        Dim TopMargin As Single
        Dim BottomMargin As Single
        Dim LeftMargin As Single
        Dim RightMargin As Single
        Dim PrinterUL, PrinterLL, PrinterUR, PrinterLR As Single
        Dim hwndPrinter As IntPtr
        Dim PrintWidth, PrintHeight As Single
        Try
            ' The printer device context is created, queried and deleted inside one Try. Any
            ' failure falls back to 0.25 for all four hard values.
            hwndPrinter = PIC.CreateDC("WINSPOOL", P.PrinterName, vbNullString, IntPtr.Zero)
            PIC.GetHardMargins(hwndPrinter, PrinterUL, PrinterUR, PrinterLR, PrinterLL)
            PIC.DeleteDC(hwndPrinter)
        Catch ex As Exception
            PrinterUR = 0.25
            PrinterLL = 0.25
            PrinterUL = 0.25
            PrinterLR = 0.25
        End Try
        Try
            TopMargin = CSng(GetReg("TopMargin", ".25"))
            BottomMargin = CSng(GetReg("BottomMargin", ".25"))
            LeftMargin = CSng(GetReg("LeftMargin", ".25"))
            RightMargin = CSng(GetReg("RightMargin", ".25"))
        Catch
            TopMargin = 0.25
            BottomMargin = 0.25
            LeftMargin = 0.25
            RightMargin = 0.25
        End Try
        PrintWidth = CSng(P.DefaultPageSettings.PaperSize.Width * 0.01)
        PrintHeight = CSng(P.DefaultPageSettings.PaperSize.Height * 0.01)
        ' Top takes the larger of the upper value and TopMargin. Left does the same with
        ' PrinterUL.
        PS.Margins.Top = IIf(PrinterUR > TopMargin, PrinterUR, TopMargin)
        ' Bottom and right treat the lower and right hard values as positions measured from the
        ' page origin. For example, on 11-inch paper with PrinterLL 10.75 the gap is 0.25, and a
        ' BottomMargin of 0.5 wins.
        PS.Margins.Bottom = IIf(PrintHeight - PrinterLL > BottomMargin, PrintHeight - PrinterLL, BottomMargin)

        PS.Margins.Left = IIf(PrinterUL > LeftMargin, PrinterUL, LeftMargin)
        PS.Margins.Right = IIf(PrintWidth - PrinterLR > RightMargin, PrintWidth - PrinterLR, RightMargin)


    End Sub

    ''' <summary>
    ''' Builds the outline of the text three times in a path, renders it rotated onto a transparent
    ''' bitmap at 100 pixels per inch, and stretches the bitmap over the whole page. The text
    ''' appears as a thin grey outline, not filled.
    ''' </summary>
    Public Sub PrintWatermark(ByRef CP As GrapeCity.ActiveReports.Document.Section.Page)
        Dim Path As New System.Drawing.Drawing2D.GraphicsPath
        Dim Fam As New FontFamily("Arial")
        ' Three copies at em size 100, with origins at y = 250, 500 and 750, give evenly spaced
        ' lines before rotation. Style 0 is regular.
        For i As Integer = 0 To 2

            Path.AddString("Student Use Only", Fam, 0, 100, New Point(1, (i + 1) * 250), StringFormat.GenericTypographic)
        Next
        Fam.Dispose()
        Dim Bmp As Bitmap
        Dim g As Graphics
        ' The bitmap size matches the page at 100 pixels per inch: 1100 by 850 for landscape 11 by
        ' 8.5 inches, otherwise 850 by 1100.
        If CP.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape Then
            Bmp = New Bitmap(1100, 850)
            Bmp.MakeTransparent()
            g = Graphics.FromImage(Bmp)
            g.TranslateTransform(-150, 250)
        Else
            Bmp = New Bitmap(850, 1100)
            Bmp.MakeTransparent()
            g = Graphics.FromImage(Bmp)
            g.TranslateTransform(-250, 450)
        End If

        ' With default prepend order, points are rotated 45 degrees counterclockwise first and
        ' then shifted by the translation set above. The shift differs by orientation so the
        ' diagonal lines stay on the page.
        g.RotateTransform(-45)
        g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighQuality
        Using WatermarkPen As New Pen(System.Drawing.Color.Gray, 1)
            g.DrawPath(WatermarkPen, Path)
        End Using
        g.Dispose()
        Path.Dispose()
        ' Drawing at 11 by 8.5 or 8.5 by 11 inches maps one bitmap pixel to one hundredth of an
        ' inch.
        If CP.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape Then
            CP.DrawImage(Bmp, 0, 0, 11, 8.5)
        Else
            CP.DrawImage(Bmp, 0, 0, 8.5, 11)
        End If


    End Sub

    ''' <summary>
    ''' Clears every report flag except rptActivity, which keeps its value. HasReports still counts
    ''' rptActivity.
    ''' </summary>
    Public Sub ResetReports()
        rptExercises1 = False
        rptExercises2 = False
        rptExercises3 = False
        rptExercises4 = False
        rptExercises6 = False
        rptExercises9 = False
        rptExercises12 = False
        rptExercises40 = False
        rptAerobics = False

        rpExercises1 = False
        rpExercises2 = False
        rpExercises3 = False
        rpExercises4 = False
        rpExercises9 = False
        rpExercises12 = False
        rptDateGrid = False
        rptChartPic = False
        rptChart = False
        rptGrid = False
        rptGridBPM = False
        rptGridBlank = False
        rptSite = False
        rptCover = False
        rptClientHistory = False
        rptSummary = False
        rptPicSummary = False
        rptPicSummary2 = False
        rptPicSummary3 = False
        rptFrequency = False
    End Sub

    Private Sub NoColor()
        rpExercises1 = False
        rpExercises2 = False
        rpExercises3 = False
        rpExercises4 = False
        rpExercises9 = False
        rpExercises12 = False
    End Sub

    ''' <summary>
    ''' 4 and 6 both select rpExercises4, since this family has no 6 flag. Any other number selects
    ''' nothing, which leaves the family empty after NoColor.
    ''' </summary>
    Private Sub SetColor(ByVal Num As Int16)
        Select Case Num
            Case 1
                rpExercises1 = True
            Case 2
                rpExercises2 = True
            Case 3
                rpExercises3 = True
            Case 4, 6
                rpExercises4 = True
            Case 9
                rpExercises9 = True
            Case 12
                rpExercises12 = True
        End Select
    End Sub

    Private Sub NoBW()
        rptExercises1 = False
        rptExercises2 = False
        rptExercises3 = False
        rptExercises4 = False
        rptExercises6 = False
        rptExercises9 = False
        rptExercises12 = False
        rptExercises40 = False
    End Sub

    ''' <summary>
    ''' Only the listed counts set a flag. rptExercises40 is cleared by NoBW but never set here, so
    ''' it comes only from GetDefaults.
    ''' </summary>
    Private Sub SetBW(ByVal Num As Int16)
        Select Case Num
            Case 1
                rptExercises1 = True
            Case 2
                rptExercises2 = True
            Case 3
                rptExercises3 = True
            Case 4
                rptExercises4 = True
            Case 6
                rptExercises6 = True
            Case 9
                rptExercises9 = True
            Case 12
                rptExercises12 = True
        End Select
    End Sub

    ''' <summary>
    ''' Each family is cleared before the matching flag is set, so only one layout per family
    ''' remains. For example, Num 6 with RCNone and RNone both "False" sets rpExercises4 and
    ''' rptExercises6.
    ''' </summary>
    Public Sub SetReportFromNum(ByVal Num As Int16)
        NoColor()
        ' RCNone falls back to "True", so the color family stays empty unless that setting is
        ' explicitly changed.
        If GetReg("RCNone", "True") <> "True" Then
            SetColor(Num)
        End If
        NoBW()
        If GetReg("RNone", "False") <> "True" Then
            SetBW(Num)
        End If

    End Sub

    ''' <summary>
    ''' True when any report flag is set, including rptActivity and rptFrequency. Or evaluates every
    ''' operand, which is harmless here because they are plain fields.
    ''' </summary>
    Public Function HasReports() As Boolean
        If rptActivity = True Or rpExercises1 = True Or rpExercises2 = True Or rpExercises3 = True Or rpExercises4 = True Or rpExercises9 = True Or rpExercises12 = True Or rptExercises1 = True Or rptExercises2 = True Or rptExercises3 = True Or rptExercises4 = True Or rptExercises6 = True Or rptExercises9 = True Or rptExercises12 = True Or rptExercises40 = True Or rptAerobics = True Or rptDateGrid = True Or rptChartPic = True Or rptChart = True Or rptGrid = True Or rptGridBPM = True Or rptGridBlank = True Or rptSite = True Or rptCover = True Or rptClientHistory = True Or rptSummary = True Or rptPicSummary = True Or rptPicSummary2 = True Or rptPicSummary3 = True Or rptFrequency = True Then Return True Else Return False
    End Function

End Class
