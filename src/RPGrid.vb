''' <summary>
''' Landscape workout grid with one Detail row per exercise: title, planned sets line and one or up
''' to four pictures, followed by nine session groups to fill in by hand.
''' </summary>
Public Class RPGrid
    Inherits GrapeCity.ActiveReports.SectionReport

    ''' <summary>
    ''' Set this before running to have ReportStart ask for a heart-rate target. ReportStart clears
    ''' it if the answer is empty.
    ''' </summary>
    Public BPM As Boolean = False

    ''' <summary>
    ''' Holds "" unless ReportStart gets a non-empty answer from the heart-rate dialog.
    ''' PageHeader_BeforePrint copies it into LBPM on every page.
    ''' </summary>
    Private BPMText As String = ""

    ''' <summary>
    ''' Exercises and RptSettings must be assigned before the report runs, because ReportStart reads
    ''' both.
    ''' </summary>
    Public Exercises As CExercises

    ''' <summary>
    ''' Besides ReportStart, each Detail row, each page header, PageFooter_Format and PageStart read
    ''' these settings, so the object must stay assigned for the whole run. ReportStart may also
    ''' append to its Comment.
    ''' </summary>
    Public RptSettings As CRptSettings


    ''' <summary>
    ''' Current row's exercise, replaced on every FetchData call. Detail_Format and
    ''' Detail_BeforePrint both treat Nothing as a blank numbered row.
    ''' </summary>
    Private Exercise As CExercise

    ''' <summary>
    ''' Counter, TotalCounter and Page are set only here and are not reset in ReportStart, so each
    ''' run needs a new instance.
    ''' </summary>
    Private Counter As Short = 0
    Private Page As Short = 1
    ''' <summary>
    ''' Advances once per Detail_Format call, for exercise rows and blank rows alike, and supplies
    ''' the "n." prefix of each title.
    ''' </summary>
    Private TotalCounter As Short = 0
    ''' <summary>
    ''' Set once in ReportStart to the exercise count padded up to a multiple of three. FetchData
    ''' compares Counter against it.
    ''' </summary>
    Private MaxCounter As Short

    ''' <summary>
    ''' Heavy rule at the bottom of each Detail row, at 1.797 in, which matches the Detail height,
    ''' spanning the 10 in print width.
    ''' </summary>
    Private WithEvents Line5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents LBPM As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Heavy rule closing the page header at 1.1875 in, across the full 10 in width.
    ''' </summary>
    Private WithEvents Line66 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents PageHeader As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private Label29 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label4 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label30 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LClientName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Label31 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line29 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label32 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line30 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label33 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line31 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label34 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line32 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label35 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line33 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label36 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line34 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label37 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line35 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label38 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line36 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label39 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line37 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label40 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line38 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label41 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line39 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label42 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line40 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label43 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line41 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label44 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line42 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label45 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line43 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label46 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line44 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label47 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line45 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label48 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line46 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label49 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line47 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label50 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line48 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label51 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line49 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label52 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line50 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label53 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line51 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private Label54 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private Line52 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Heavy horizontal rule at 0.375 in over the nine column groups, from 3.25 to 10.0 in, under
    ''' which the rotated column labels start.
    ''' </summary>
    Private Line67 As GrapeCity.ActiveReports.SectionReportModel.Line
    ''' <summary>
    ''' Header logo, reloaded from RptSettings.GetLogoImage each time a page header prints.
    ''' </summary>
    Private ImLogo As GrapeCity.ActiveReports.SectionReportModel.Picture
    ''' <summary>
    ''' Single picture used when an exercise has no color pictures. Detail_Format resizes it per
    ''' alignment, and Detail_BeforePrint sets its Top.
    ''' </summary>
    Private ImPic As GrapeCity.ActiveReports.SectionReportModel.Picture
    ''' <summary>
    ''' L1 through L28 are the vertical Detail grid lines at 0.25 in steps from 3.25 to 10.0 in,
    ''' heavy (weight 3) every 0.75 in, each with AnchorBottom set.
    ''' </summary>
    Private L1 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private EnPerform As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private L2 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L3 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L4 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L5 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L6 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L7 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L8 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L9 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L10 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L11 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L12 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L13 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L14 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L15 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L16 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L23 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L24 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L25 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L26 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L27 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L28 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L19 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L18 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L17 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L20 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L21 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private L22 As GrapeCity.ActiveReports.SectionReportModel.Line
    Private EnExerTitle As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private LFacility As GrapeCity.ActiveReports.SectionReportModel.Label
    Private LCopyright As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' LImageA to LImageD carry the designer captions "1)" to "4)" and are always moved and shown
    ''' together with their picture.
    ''' </summary>
    Private WithEvents LImageA As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents ImageA As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents ImageB As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents LImageB As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LImageD As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LImageC As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents ImageC As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents ImageD As GrapeCity.ActiveReports.SectionReportModel.Picture
    ''' <summary>
    ''' Footer warning block, starting from resource text and replaced on each page by the
    ''' print-list lookups in PageFooter_Format.
    ''' </summary>
    Private WithEvents LWarning As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' The constructor only builds the sections and controls. Exercises, RptSettings and BPM are
    ''' left for the caller to set before running.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ' This call is required by the report designer.
        InitializeComponent()
    End Sub
    ' NOTE: The following procedure is required by the ActiveReports Designer
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RPGrid))
        Me.Detail = New GrapeCity.ActiveReports.SectionReportModel.Detail
        Me.ImPic = New GrapeCity.ActiveReports.SectionReportModel.Picture
        Me.L1 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.EnPerform = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.L2 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L3 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L4 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L5 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L6 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L7 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L8 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L9 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L10 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L11 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L12 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L13 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L14 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L15 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L16 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L23 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L24 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L25 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L26 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L27 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L28 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L19 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L18 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L17 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L20 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L21 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.L22 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.EnExerTitle = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.ImageA = New GrapeCity.ActiveReports.SectionReportModel.Picture
        Me.ImageB = New GrapeCity.ActiveReports.SectionReportModel.Picture
        Me.LImageB = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.ImageD = New GrapeCity.ActiveReports.SectionReportModel.Picture
        Me.LImageA = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.ImageC = New GrapeCity.ActiveReports.SectionReportModel.Picture
        Me.LImageC = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.LImageD = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.PageHeader = New GrapeCity.ActiveReports.SectionReportModel.PageHeader
        Me.Label29 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label2 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label4 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label30 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.LClientName = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Label31 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line29 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label32 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line30 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label33 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line31 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label34 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line32 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label35 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line33 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label36 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line34 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label37 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line35 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label38 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line36 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label39 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line37 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label40 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line38 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label41 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line39 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label42 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line40 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label43 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line41 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label44 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line42 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label45 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line43 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label46 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line44 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label47 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line45 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label48 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line46 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label49 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line47 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label50 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line48 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label51 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line49 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label52 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line50 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label53 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line51 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Label54 = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line52 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.Line67 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.ImLogo = New GrapeCity.ActiveReports.SectionReportModel.Picture
        Me.LBPM = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.Line66 = New GrapeCity.ActiveReports.SectionReportModel.Line
        Me.PageFooter = New GrapeCity.ActiveReports.SectionReportModel.PageFooter
        Me.LFacility = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.LCopyright = New GrapeCity.ActiveReports.SectionReportModel.Label
        Me.LWarning = New GrapeCity.ActiveReports.SectionReportModel.TextBox
        CType(Me.ImPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnPerform, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnExerTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LImageB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LImageA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LImageC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LImageD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LClientName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LBPM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LFacility, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LCopyright, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'Detail
        '
        Me.Detail.CanShrink = True
        Me.Detail.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.ImPic, Me.L1, Me.EnPerform, Me.L2, Me.L3, Me.L4, Me.L5, Me.L6, Me.L7, Me.L8, Me.L9, Me.L10, Me.L11, Me.L12, Me.L13, Me.L14, Me.L15, Me.L16, Me.L23, Me.L24, Me.L25, Me.L26, Me.L27, Me.L28, Me.L19, Me.L18, Me.L17, Me.L20, Me.L21, Me.L22, Me.EnExerTitle, Me.Line5, Me.ImageA, Me.ImageB, Me.LImageB, Me.ImageD, Me.LImageA, Me.ImageC, Me.LImageC, Me.LImageD})
        Me.Detail.Height = 1.797083!
        Me.Detail.KeepTogether = True
        Me.Detail.Name = "Detail"
        '
        'ImPic
        '
        Me.ImPic.Height = 0.72!
        Me.ImPic.ImageData = Nothing
        Me.ImPic.Left = 0.187!
        Me.ImPic.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ImPic.Name = "ImPic"
        Me.ImPic.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Stretch
        Me.ImPic.Top = 0.187!
        Me.ImPic.Width = 0.72!
        '
        'L1
        '
        Me.L1.AnchorBottom = True
        Me.L1.Height = 0.85!
        Me.L1.Left = 3.25!
        Me.L1.LineWeight = 3.0!
        Me.L1.Name = "L1"
        Me.L1.Top = 0.0!
        Me.L1.Width = 0.0!
        Me.L1.X1 = 3.25!
        Me.L1.X2 = 3.25!
        Me.L1.Y1 = 0.0!
        Me.L1.Y2 = 0.85!
        '
        'EnPerform
        '
        Me.EnPerform.DataField = "EnPerform"
        Me.EnPerform.Height = 0.738!
        Me.EnPerform.Left = 1.281!
        Me.EnPerform.Name = "EnPerform"
        Me.EnPerform.Style = "font-family: Arial Narrow; font-size: 8.25pt; ddo-char-set: 0"
        Me.EnPerform.Text = "TextBox1"
        Me.EnPerform.Top = 0.208!
        Me.EnPerform.Width = 1.9075!
        '
        'L2
        '
        Me.L2.AnchorBottom = True
        Me.L2.Height = 0.84!
        Me.L2.Left = 3.5!
        Me.L2.LineWeight = 2.0!
        Me.L2.Name = "L2"
        Me.L2.Top = 0.0!
        Me.L2.Width = 0.0!
        Me.L2.X1 = 3.5!
        Me.L2.X2 = 3.5!
        Me.L2.Y1 = 0.0!
        Me.L2.Y2 = 0.84!
        '
        'L3
        '
        Me.L3.AnchorBottom = True
        Me.L3.Height = 0.84!
        Me.L3.Left = 3.75!
        Me.L3.LineWeight = 2.0!
        Me.L3.Name = "L3"
        Me.L3.Top = 0.0!
        Me.L3.Width = 0.0!
        Me.L3.X1 = 3.75!
        Me.L3.X2 = 3.75!
        Me.L3.Y1 = 0.0!
        Me.L3.Y2 = 0.84!
        '
        'L4
        '
        Me.L4.AnchorBottom = True
        Me.L4.Height = 0.84!
        Me.L4.Left = 4.0!
        Me.L4.LineWeight = 3.0!
        Me.L4.Name = "L4"
        Me.L4.Top = 0.0!
        Me.L4.Width = 0.0!
        Me.L4.X1 = 4.0!
        Me.L4.X2 = 4.0!
        Me.L4.Y1 = 0.0!
        Me.L4.Y2 = 0.84!
        '
        'L5
        '
        Me.L5.AnchorBottom = True
        Me.L5.Height = 0.84!
        Me.L5.Left = 4.25!
        Me.L5.LineWeight = 2.0!
        Me.L5.Name = "L5"
        Me.L5.Top = 0.0!
        Me.L5.Width = 0.0!
        Me.L5.X1 = 4.25!
        Me.L5.X2 = 4.25!
        Me.L5.Y1 = 0.0!
        Me.L5.Y2 = 0.84!
        '
        'L6
        '
        Me.L6.AnchorBottom = True
        Me.L6.Height = 0.84!
        Me.L6.Left = 4.5!
        Me.L6.LineWeight = 2.0!
        Me.L6.Name = "L6"
        Me.L6.Top = 0.0!
        Me.L6.Width = 0.0!
        Me.L6.X1 = 4.5!
        Me.L6.X2 = 4.5!
        Me.L6.Y1 = 0.0!
        Me.L6.Y2 = 0.84!
        '
        'L7
        '
        Me.L7.AnchorBottom = True
        Me.L7.Height = 0.84!
        Me.L7.Left = 4.75!
        Me.L7.LineWeight = 3.0!
        Me.L7.Name = "L7"
        Me.L7.Top = 0.0!
        Me.L7.Width = 0.0!
        Me.L7.X1 = 4.75!
        Me.L7.X2 = 4.75!
        Me.L7.Y1 = 0.0!
        Me.L7.Y2 = 0.84!
        '
        'L8
        '
        Me.L8.AnchorBottom = True
        Me.L8.Height = 0.84!
        Me.L8.Left = 5.0!
        Me.L8.LineWeight = 2.0!
        Me.L8.Name = "L8"
        Me.L8.Top = 0.0!
        Me.L8.Width = 0.0!
        Me.L8.X1 = 5.0!
        Me.L8.X2 = 5.0!
        Me.L8.Y1 = 0.0!
        Me.L8.Y2 = 0.84!
        '
        'L9
        '
        Me.L9.AnchorBottom = True
        Me.L9.Height = 0.84!
        Me.L9.Left = 5.25!
        Me.L9.LineWeight = 2.0!
        Me.L9.Name = "L9"
        Me.L9.Top = 0.0!
        Me.L9.Width = 0.0!
        Me.L9.X1 = 5.25!
        Me.L9.X2 = 5.25!
        Me.L9.Y1 = 0.0!
        Me.L9.Y2 = 0.84!
        '
        'L10
        '
        Me.L10.AnchorBottom = True
        Me.L10.Height = 0.84!
        Me.L10.Left = 5.5!
        Me.L10.LineWeight = 3.0!
        Me.L10.Name = "L10"
        Me.L10.Top = 0.0!
        Me.L10.Width = 0.0!
        Me.L10.X1 = 5.5!
        Me.L10.X2 = 5.5!
        Me.L10.Y1 = 0.0!
        Me.L10.Y2 = 0.84!
        '
        'L11
        '
        Me.L11.AnchorBottom = True
        Me.L11.Height = 0.84!
        Me.L11.Left = 5.75!
        Me.L11.LineWeight = 2.0!
        Me.L11.Name = "L11"
        Me.L11.Top = 0.0!
        Me.L11.Width = 0.0!
        Me.L11.X1 = 5.75!
        Me.L11.X2 = 5.75!
        Me.L11.Y1 = 0.0!
        Me.L11.Y2 = 0.84!
        '
        'L12
        '
        Me.L12.AnchorBottom = True
        Me.L12.Height = 0.84!
        Me.L12.Left = 6.0!
        Me.L12.LineWeight = 2.0!
        Me.L12.Name = "L12"
        Me.L12.Top = 0.0!
        Me.L12.Width = 0.0!
        Me.L12.X1 = 6.0!
        Me.L12.X2 = 6.0!
        Me.L12.Y1 = 0.0!
        Me.L12.Y2 = 0.84!
        '
        'L13
        '
        Me.L13.AnchorBottom = True
        Me.L13.Height = 0.84!
        Me.L13.Left = 6.25!
        Me.L13.LineWeight = 3.0!
        Me.L13.Name = "L13"
        Me.L13.Top = 0.0!
        Me.L13.Width = 0.0!
        Me.L13.X1 = 6.25!
        Me.L13.X2 = 6.25!
        Me.L13.Y1 = 0.0!
        Me.L13.Y2 = 0.84!
        '
        'L14
        '
        Me.L14.AnchorBottom = True
        Me.L14.Height = 0.84!
        Me.L14.Left = 6.5!
        Me.L14.LineWeight = 2.0!
        Me.L14.Name = "L14"
        Me.L14.Top = 0.0!
        Me.L14.Width = 0.0!
        Me.L14.X1 = 6.5!
        Me.L14.X2 = 6.5!
        Me.L14.Y1 = 0.0!
        Me.L14.Y2 = 0.84!
        '
        'L15
        '
        Me.L15.AnchorBottom = True
        Me.L15.Height = 0.84!
        Me.L15.Left = 6.75!
        Me.L15.LineWeight = 2.0!
        Me.L15.Name = "L15"
        Me.L15.Top = 0.0!
        Me.L15.Width = 0.0!
        Me.L15.X1 = 6.75!
        Me.L15.X2 = 6.75!
        Me.L15.Y1 = 0.0!
        Me.L15.Y2 = 0.84!
        '
        'L16
        '
        Me.L16.AnchorBottom = True
        Me.L16.Height = 0.84!
        Me.L16.Left = 7.0!
        Me.L16.LineWeight = 3.0!
        Me.L16.Name = "L16"
        Me.L16.Top = 0.0!
        Me.L16.Width = 0.0!
        Me.L16.X1 = 7.0!
        Me.L16.X2 = 7.0!
        Me.L16.Y1 = 0.0!
        Me.L16.Y2 = 0.84!
        '
        'L23
        '
        Me.L23.AnchorBottom = True
        Me.L23.Height = 0.84!
        Me.L23.Left = 8.75!
        Me.L23.LineWeight = 2.0!
        Me.L23.Name = "L23"
        Me.L23.Top = 0.0!
        Me.L23.Width = 0.0!
        Me.L23.X1 = 8.75!
        Me.L23.X2 = 8.75!
        Me.L23.Y1 = 0.0!
        Me.L23.Y2 = 0.84!
        '
        'L24
        '
        Me.L24.AnchorBottom = True
        Me.L24.Height = 0.84!
        Me.L24.Left = 9.0!
        Me.L24.LineWeight = 2.0!
        Me.L24.Name = "L24"
        Me.L24.Top = 0.0!
        Me.L24.Width = 0.0!
        Me.L24.X1 = 9.0!
        Me.L24.X2 = 9.0!
        Me.L24.Y1 = 0.0!
        Me.L24.Y2 = 0.84!
        '
        'L25
        '
        Me.L25.AnchorBottom = True
        Me.L25.Height = 0.84!
        Me.L25.Left = 9.25!
        Me.L25.LineWeight = 3.0!
        Me.L25.Name = "L25"
        Me.L25.Top = 0.0!
        Me.L25.Width = 0.0!
        Me.L25.X1 = 9.25!
        Me.L25.X2 = 9.25!
        Me.L25.Y1 = 0.0!
        Me.L25.Y2 = 0.84!
        '
        'L26
        '
        Me.L26.AnchorBottom = True
        Me.L26.Height = 0.84!
        Me.L26.Left = 9.5!
        Me.L26.LineWeight = 2.0!
        Me.L26.Name = "L26"
        Me.L26.Top = 0.0!
        Me.L26.Width = 0.0!
        Me.L26.X1 = 9.5!
        Me.L26.X2 = 9.5!
        Me.L26.Y1 = 0.0!
        Me.L26.Y2 = 0.84!
        '
        'L27
        '
        Me.L27.AnchorBottom = True
        Me.L27.Height = 0.84!
        Me.L27.Left = 9.75!
        Me.L27.LineWeight = 2.0!
        Me.L27.Name = "L27"
        Me.L27.Top = 0.0!
        Me.L27.Width = 0.0!
        Me.L27.X1 = 9.75!
        Me.L27.X2 = 9.75!
        Me.L27.Y1 = 0.0!
        Me.L27.Y2 = 0.84!
        '
        'L28
        '
        Me.L28.AnchorBottom = True
        Me.L28.Height = 0.84!
        Me.L28.Left = 10.0!
        Me.L28.LineWeight = 3.0!
        Me.L28.Name = "L28"
        Me.L28.Top = 0.0!
        Me.L28.Width = 0.0!
        Me.L28.X1 = 10.0!
        Me.L28.X2 = 10.0!
        Me.L28.Y1 = 0.0!
        Me.L28.Y2 = 0.84!
        '
        'L19
        '
        Me.L19.AnchorBottom = True
        Me.L19.Height = 0.84!
        Me.L19.Left = 7.75!
        Me.L19.LineWeight = 3.0!
        Me.L19.Name = "L19"
        Me.L19.Top = 0.0!
        Me.L19.Width = 0.0!
        Me.L19.X1 = 7.75!
        Me.L19.X2 = 7.75!
        Me.L19.Y1 = 0.0!
        Me.L19.Y2 = 0.84!
        '
        'L18
        '
        Me.L18.AnchorBottom = True
        Me.L18.Height = 0.84!
        Me.L18.Left = 7.5!
        Me.L18.LineWeight = 2.0!
        Me.L18.Name = "L18"
        Me.L18.Top = 0.0!
        Me.L18.Width = 0.0!
        Me.L18.X1 = 7.5!
        Me.L18.X2 = 7.5!
        Me.L18.Y1 = 0.0!
        Me.L18.Y2 = 0.84!
        '
        'L17
        '
        Me.L17.AnchorBottom = True
        Me.L17.Height = 0.84!
        Me.L17.Left = 7.25!
        Me.L17.LineWeight = 2.0!
        Me.L17.Name = "L17"
        Me.L17.Top = 0.0!
        Me.L17.Width = 0.0!
        Me.L17.X1 = 7.25!
        Me.L17.X2 = 7.25!
        Me.L17.Y1 = 0.0!
        Me.L17.Y2 = 0.84!
        '
        'L20
        '
        Me.L20.AnchorBottom = True
        Me.L20.Height = 0.84!
        Me.L20.Left = 8.0!
        Me.L20.LineWeight = 2.0!
        Me.L20.Name = "L20"
        Me.L20.Top = 0.0!
        Me.L20.Width = 0.0!
        Me.L20.X1 = 8.0!
        Me.L20.X2 = 8.0!
        Me.L20.Y1 = 0.0!
        Me.L20.Y2 = 0.84!
        '
        'L21
        '
        Me.L21.AnchorBottom = True
        Me.L21.Height = 0.84!
        Me.L21.Left = 8.25!
        Me.L21.LineWeight = 2.0!
        Me.L21.Name = "L21"
        Me.L21.Top = 0.0!
        Me.L21.Width = 0.0!
        Me.L21.X1 = 8.25!
        Me.L21.X2 = 8.25!
        Me.L21.Y1 = 0.0!
        Me.L21.Y2 = 0.84!
        '
        'L22
        '
        Me.L22.AnchorBottom = True
        Me.L22.Height = 0.84!
        Me.L22.Left = 8.5!
        Me.L22.LineWeight = 3.0!
        Me.L22.Name = "L22"
        Me.L22.Top = 0.0!
        Me.L22.Width = 0.0!
        Me.L22.X1 = 8.5!
        Me.L22.X2 = 8.5!
        Me.L22.Y1 = 0.0!
        Me.L22.Y2 = 0.84!
        '
        'EnExerTitle
        '
        Me.EnExerTitle.CanShrink = True
        Me.EnExerTitle.DataField = "EnSpecial"
        Me.EnExerTitle.Height = 0.1875!
        Me.EnExerTitle.Left = 0.0!
        Me.EnExerTitle.Name = "EnExerTitle"
        Me.EnExerTitle.Style = "font-family: Arial Narrow; font-size: 8.25pt; font-weight: normal; text-align: le" & _
            "ft; ddo-char-set: 0"
        Me.EnExerTitle.Text = "Exercise Title"
        Me.EnExerTitle.Top = 0.0!
        Me.EnExerTitle.Width = 3.25!
        '
        'Line5
        '
        Me.Line5.Height = 0.0!
        Me.Line5.Left = 0.01000023!
        Me.Line5.LineWeight = 3.0!
        Me.Line5.Name = "Line5"
        Me.Line5.Top = 1.797!
        Me.Line5.Width = 10.0!
        Me.Line5.X1 = 10.01!
        Me.Line5.X2 = 0.01000023!
        Me.Line5.Y1 = 1.797!
        Me.Line5.Y2 = 1.797!
        '
        'ImageA
        '
        Me.ImageA.Height = 0.36!
        Me.ImageA.HyperLink = Nothing
        Me.ImageA.ImageData = Nothing
        Me.ImageA.Left = 0.0!
        Me.ImageA.LineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ImageA.LineWeight = 1.0!
        Me.ImageA.Name = "ImageA"
        Me.ImageA.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImageA.Top = 0.213!
        Me.ImageA.Width = 0.64!
        '
        'ImageB
        '
        Me.ImageB.Height = 0.36!
        Me.ImageB.HyperLink = Nothing
        Me.ImageB.ImageData = Nothing
        Me.ImageB.Left = 0.64!
        Me.ImageB.LineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ImageB.LineWeight = 1.0!
        Me.ImageB.Name = "ImageB"
        Me.ImageB.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImageB.Top = 0.213!
        Me.ImageB.Width = 0.64!
        '
        'LImageB
        '
        Me.LImageB.Height = 0.2!
        Me.LImageB.HyperLink = Nothing
        Me.LImageB.Left = 0.6400001!
        Me.LImageB.Name = "LImageB"
        Me.LImageB.Style = "font-family: Arial; font-size: 6.75pt"
        Me.LImageB.Text = "2)"
        Me.LImageB.Top = 0.187!
        Me.LImageB.Width = 0.187!
        '
        'ImageD
        '
        Me.ImageD.Height = 0.36!
        Me.ImageD.HyperLink = Nothing
        Me.ImageD.ImageData = Nothing
        Me.ImageD.Left = 0.6400001!
        Me.ImageD.LineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ImageD.LineWeight = 1.0!
        Me.ImageD.Name = "ImageD"
        Me.ImageD.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImageD.Top = 0.586!
        Me.ImageD.Width = 0.64!
        '
        'LImageA
        '
        Me.LImageA.Height = 0.2!
        Me.LImageA.HyperLink = Nothing
        Me.LImageA.Left = 0.0!
        Me.LImageA.Name = "LImageA"
        Me.LImageA.Style = "font-family: Arial; font-size: 6.75pt"
        Me.LImageA.Text = "1)"
        Me.LImageA.Top = 0.21!
        Me.LImageA.Width = 0.187!
        '
        'ImageC
        '
        Me.ImageC.Height = 0.36!
        Me.ImageC.HyperLink = Nothing
        Me.ImageC.ImageData = Nothing
        Me.ImageC.Left = 0.0!
        Me.ImageC.LineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ImageC.LineWeight = 1.0!
        Me.ImageC.Name = "ImageC"
        Me.ImageC.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImageC.Top = 0.573!
        Me.ImageC.Width = 0.64!
        '
        'LImageC
        '
        Me.LImageC.Height = 0.2!
        Me.LImageC.HyperLink = Nothing
        Me.LImageC.Left = 0.0!
        Me.LImageC.Name = "LImageC"
        Me.LImageC.Style = "font-family: Arial; font-size: 6.75pt"
        Me.LImageC.Text = "3)"
        Me.LImageC.Top = 0.586!
        Me.LImageC.Width = 0.187!
        '
        'LImageD
        '
        Me.LImageD.Height = 0.2!
        Me.LImageD.HyperLink = Nothing
        Me.LImageD.Left = 0.6400001!
        Me.LImageD.Name = "LImageD"
        Me.LImageD.Style = "font-family: Arial; font-size: 6.75pt"
        Me.LImageD.Text = "4)"
        Me.LImageD.Top = 0.586!
        Me.LImageD.Width = 0.187!
        '
        'PageHeader
        '
        Me.PageHeader.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Label29, Me.Line1, Me.Label1, Me.Line2, Me.Label2, Me.Line3, Me.Label3, Me.Line4, Me.Label4, Me.Label30, Me.LClientName, Me.Label31, Me.Line29, Me.Label32, Me.Line30, Me.Label33, Me.Line31, Me.Label34, Me.Line32, Me.Label35, Me.Line33, Me.Label36, Me.Line34, Me.Label37, Me.Line35, Me.Label38, Me.Line36, Me.Label39, Me.Line37, Me.Label40, Me.Line38, Me.Label41, Me.Line39, Me.Label42, Me.Line40, Me.Label43, Me.Line41, Me.Label44, Me.Line42, Me.Label45, Me.Line43, Me.Label46, Me.Line44, Me.Label47, Me.Line45, Me.Label48, Me.Line46, Me.Label49, Me.Line47, Me.Label50, Me.Line48, Me.Label51, Me.Line49, Me.Label52, Me.Line50, Me.Label53, Me.Line51, Me.Label54, Me.Line52, Me.Line67, Me.ImLogo, Me.LBPM, Me.Line66})
        Me.PageHeader.Height = 1.197917!
        Me.PageHeader.Name = "PageHeader"
        '
        'Label29
        '
        Me.Label29.Height = 0.1875!
        Me.Label29.HyperLink = Nothing
        Me.Label29.Left = 0.0!
        Me.Label29.Name = "Label29"
        Me.Label29.Style = "font-family: Arial; font-size: 11.25pt; ddo-char-set: 0"
        Me.Label29.Text = "Workout Grid For:"
        Me.Label29.Top = 0.625!
        Me.Label29.Width = 1.375!
        '
        'Line1
        '
        Me.Line1.Height = 1.125!
        Me.Line1.Left = 3.25!
        Me.Line1.LineWeight = 3.0!
        Me.Line1.Name = "Line1"
        Me.Line1.Top = 0.0625!
        Me.Line1.Width = 0.0!
        Me.Line1.X1 = 3.25!
        Me.Line1.X2 = 3.25!
        Me.Line1.Y1 = 0.0625!
        Me.Line1.Y2 = 1.1875!
        '
        'Label1
        '
        Me.Label1.Angle = 900
        Me.Label1.Height = 0.375!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 3.25!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom; " & _
            "ddo-char-set: 0"
        Me.Label1.Text = "Sets"
        Me.Label1.Top = 0.8125!
        Me.Label1.Width = 0.25!
        '
        'Line2
        '
        Me.Line2.Height = 0.8125!
        Me.Line2.Left = 3.5!
        Me.Line2.LineWeight = 1.0!
        Me.Line2.Name = "Line2"
        Me.Line2.Top = 0.375!
        Me.Line2.Width = 0.0!
        Me.Line2.X1 = 3.5!
        Me.Line2.X2 = 3.5!
        Me.Line2.Y1 = 0.375!
        Me.Line2.Y2 = 1.1875!
        '
        'Label2
        '
        Me.Label2.Angle = 900
        Me.Label2.Height = 0.8125!
        Me.Label2.HyperLink = Nothing
        Me.Label2.Left = 3.5!
        Me.Label2.Name = "Label2"
        Me.Label2.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom; " & _
            "ddo-char-set: 0"
        Me.Label2.Text = "Repetitions"
        Me.Label2.Top = 0.375!
        Me.Label2.Width = 0.25!
        '
        'Line3
        '
        Me.Line3.Height = 0.8125!
        Me.Line3.Left = 3.75!
        Me.Line3.LineWeight = 1.0!
        Me.Line3.Name = "Line3"
        Me.Line3.Top = 0.375!
        Me.Line3.Width = 0.0!
        Me.Line3.X1 = 3.75!
        Me.Line3.X2 = 3.75!
        Me.Line3.Y1 = 0.375!
        Me.Line3.Y2 = 1.1875!
        '
        'Label3
        '
        Me.Label3.Angle = 900
        Me.Label3.Height = 0.5625!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 3.75!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label3.Text = "Weight"
        Me.Label3.Top = 0.625!
        Me.Label3.Width = 0.25!
        '
        'Line4
        '
        Me.Line4.Height = 1.125!
        Me.Line4.Left = 4.0!
        Me.Line4.LineWeight = 3.0!
        Me.Line4.Name = "Line4"
        Me.Line4.Top = 0.0625!
        Me.Line4.Width = 0.0!
        Me.Line4.X1 = 4.0!
        Me.Line4.X2 = 4.0!
        Me.Line4.Y1 = 0.0625!
        Me.Line4.Y2 = 1.1875!
        '
        'Label4
        '
        Me.Label4.Height = 0.1875!
        Me.Label4.HyperLink = Nothing
        Me.Label4.Left = 2.6875!
        Me.Label4.Name = "Label4"
        Me.Label4.Style = "font-family: Arial; font-size: 11.25pt; text-align: right"
        Me.Label4.Text = "Date:"
        Me.Label4.Top = 0.125!
        Me.Label4.Width = 0.5625!
        '
        'Label30
        '
        Me.Label30.Height = 0.1875!
        Me.Label30.HyperLink = Nothing
        Me.Label30.Left = 0.1875!
        Me.Label30.Name = "Label30"
        Me.Label30.Style = "font-family: Arial; font-size: 11.25pt"
        Me.Label30.Text = "Exercise Name"
        Me.Label30.Top = 1.0!
        Me.Label30.Width = 1.1875!
        '
        'LClientName
        '
        Me.LClientName.Height = 0.1875!
        Me.LClientName.HyperLink = Nothing
        Me.LClientName.Left = 0.0!
        Me.LClientName.Name = "LClientName"
        Me.LClientName.Style = "font-family: Arial; font-size: 11.25pt; font-weight: bold"
        Me.LClientName.Text = ""
        Me.LClientName.Top = 0.8125!
        Me.LClientName.Width = 2.8125!
        '
        'Label31
        '
        Me.Label31.Angle = 900
        Me.Label31.Height = 0.375!
        Me.Label31.HyperLink = Nothing
        Me.Label31.Left = 4.0!
        Me.Label31.Name = "Label31"
        Me.Label31.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label31.Text = "Sets"
        Me.Label31.Top = 0.8125!
        Me.Label31.Width = 0.25!
        '
        'Line29
        '
        Me.Line29.Height = 0.8125!
        Me.Line29.Left = 4.25!
        Me.Line29.LineWeight = 1.0!
        Me.Line29.Name = "Line29"
        Me.Line29.Top = 0.375!
        Me.Line29.Width = 0.0!
        Me.Line29.X1 = 4.25!
        Me.Line29.X2 = 4.25!
        Me.Line29.Y1 = 0.375!
        Me.Line29.Y2 = 1.1875!
        '
        'Label32
        '
        Me.Label32.Angle = 900
        Me.Label32.Height = 0.8125!
        Me.Label32.HyperLink = Nothing
        Me.Label32.Left = 4.25!
        Me.Label32.Name = "Label32"
        Me.Label32.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label32.Text = "Repetitions"
        Me.Label32.Top = 0.375!
        Me.Label32.Width = 0.25!
        '
        'Line30
        '
        Me.Line30.Height = 0.8125!
        Me.Line30.Left = 4.5!
        Me.Line30.LineWeight = 1.0!
        Me.Line30.Name = "Line30"
        Me.Line30.Top = 0.375!
        Me.Line30.Width = 0.0!
        Me.Line30.X1 = 4.5!
        Me.Line30.X2 = 4.5!
        Me.Line30.Y1 = 0.375!
        Me.Line30.Y2 = 1.1875!
        '
        'Label33
        '
        Me.Label33.Angle = 900
        Me.Label33.Height = 0.5625!
        Me.Label33.HyperLink = Nothing
        Me.Label33.Left = 4.5!
        Me.Label33.Name = "Label33"
        Me.Label33.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label33.Text = "Weight"
        Me.Label33.Top = 0.625!
        Me.Label33.Width = 0.25!
        '
        'Line31
        '
        Me.Line31.Height = 1.125!
        Me.Line31.Left = 4.75!
        Me.Line31.LineWeight = 3.0!
        Me.Line31.Name = "Line31"
        Me.Line31.Top = 0.0625!
        Me.Line31.Width = 0.0!
        Me.Line31.X1 = 4.75!
        Me.Line31.X2 = 4.75!
        Me.Line31.Y1 = 0.0625!
        Me.Line31.Y2 = 1.1875!
        '
        'Label34
        '
        Me.Label34.Angle = 900
        Me.Label34.Height = 0.375!
        Me.Label34.HyperLink = Nothing
        Me.Label34.Left = 4.75!
        Me.Label34.Name = "Label34"
        Me.Label34.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label34.Text = "Sets"
        Me.Label34.Top = 0.8125!
        Me.Label34.Width = 0.25!
        '
        'Line32
        '
        Me.Line32.Height = 0.8125!
        Me.Line32.Left = 5.0!
        Me.Line32.LineWeight = 1.0!
        Me.Line32.Name = "Line32"
        Me.Line32.Top = 0.375!
        Me.Line32.Width = 0.0!
        Me.Line32.X1 = 5.0!
        Me.Line32.X2 = 5.0!
        Me.Line32.Y1 = 0.375!
        Me.Line32.Y2 = 1.1875!
        '
        'Label35
        '
        Me.Label35.Angle = 900
        Me.Label35.Height = 0.8125!
        Me.Label35.HyperLink = Nothing
        Me.Label35.Left = 5.0!
        Me.Label35.Name = "Label35"
        Me.Label35.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label35.Text = "Repetitions"
        Me.Label35.Top = 0.375!
        Me.Label35.Width = 0.25!
        '
        'Line33
        '
        Me.Line33.Height = 0.8125!
        Me.Line33.Left = 5.25!
        Me.Line33.LineWeight = 1.0!
        Me.Line33.Name = "Line33"
        Me.Line33.Top = 0.375!
        Me.Line33.Width = 0.0!
        Me.Line33.X1 = 5.25!
        Me.Line33.X2 = 5.25!
        Me.Line33.Y1 = 0.375!
        Me.Line33.Y2 = 1.1875!
        '
        'Label36
        '
        Me.Label36.Angle = 900
        Me.Label36.Height = 0.5625!
        Me.Label36.HyperLink = Nothing
        Me.Label36.Left = 5.25!
        Me.Label36.Name = "Label36"
        Me.Label36.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label36.Text = "Weight"
        Me.Label36.Top = 0.625!
        Me.Label36.Width = 0.25!
        '
        'Line34
        '
        Me.Line34.Height = 1.125!
        Me.Line34.Left = 5.5!
        Me.Line34.LineWeight = 3.0!
        Me.Line34.Name = "Line34"
        Me.Line34.Top = 0.0625!
        Me.Line34.Width = 0.0!
        Me.Line34.X1 = 5.5!
        Me.Line34.X2 = 5.5!
        Me.Line34.Y1 = 0.0625!
        Me.Line34.Y2 = 1.1875!
        '
        'Label37
        '
        Me.Label37.Angle = 900
        Me.Label37.Height = 0.375!
        Me.Label37.HyperLink = Nothing
        Me.Label37.Left = 5.5!
        Me.Label37.Name = "Label37"
        Me.Label37.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label37.Text = "Sets"
        Me.Label37.Top = 0.8125!
        Me.Label37.Width = 0.25!
        '
        'Line35
        '
        Me.Line35.Height = 0.8125!
        Me.Line35.Left = 5.75!
        Me.Line35.LineWeight = 1.0!
        Me.Line35.Name = "Line35"
        Me.Line35.Top = 0.375!
        Me.Line35.Width = 0.0!
        Me.Line35.X1 = 5.75!
        Me.Line35.X2 = 5.75!
        Me.Line35.Y1 = 0.375!
        Me.Line35.Y2 = 1.1875!
        '
        'Label38
        '
        Me.Label38.Angle = 900
        Me.Label38.Height = 0.8125!
        Me.Label38.HyperLink = Nothing
        Me.Label38.Left = 5.75!
        Me.Label38.Name = "Label38"
        Me.Label38.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label38.Text = "Repetitions"
        Me.Label38.Top = 0.375!
        Me.Label38.Width = 0.25!
        '
        'Line36
        '
        Me.Line36.Height = 0.8125!
        Me.Line36.Left = 6.0!
        Me.Line36.LineWeight = 1.0!
        Me.Line36.Name = "Line36"
        Me.Line36.Top = 0.375!
        Me.Line36.Width = 0.0!
        Me.Line36.X1 = 6.0!
        Me.Line36.X2 = 6.0!
        Me.Line36.Y1 = 0.375!
        Me.Line36.Y2 = 1.1875!
        '
        'Label39
        '
        Me.Label39.Angle = 900
        Me.Label39.Height = 0.5625!
        Me.Label39.HyperLink = Nothing
        Me.Label39.Left = 6.0!
        Me.Label39.Name = "Label39"
        Me.Label39.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label39.Text = "Weight"
        Me.Label39.Top = 0.625!
        Me.Label39.Width = 0.25!
        '
        'Line37
        '
        Me.Line37.Height = 1.125!
        Me.Line37.Left = 6.25!
        Me.Line37.LineWeight = 3.0!
        Me.Line37.Name = "Line37"
        Me.Line37.Top = 0.0625!
        Me.Line37.Width = 0.0!
        Me.Line37.X1 = 6.25!
        Me.Line37.X2 = 6.25!
        Me.Line37.Y1 = 0.0625!
        Me.Line37.Y2 = 1.1875!
        '
        'Label40
        '
        Me.Label40.Angle = 900
        Me.Label40.Height = 0.375!
        Me.Label40.HyperLink = Nothing
        Me.Label40.Left = 6.25!
        Me.Label40.Name = "Label40"
        Me.Label40.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label40.Text = "Sets"
        Me.Label40.Top = 0.8125!
        Me.Label40.Width = 0.25!
        '
        'Line38
        '
        Me.Line38.Height = 0.8125!
        Me.Line38.Left = 6.5!
        Me.Line38.LineWeight = 1.0!
        Me.Line38.Name = "Line38"
        Me.Line38.Top = 0.375!
        Me.Line38.Width = 0.0!
        Me.Line38.X1 = 6.5!
        Me.Line38.X2 = 6.5!
        Me.Line38.Y1 = 0.375!
        Me.Line38.Y2 = 1.1875!
        '
        'Label41
        '
        Me.Label41.Angle = 900
        Me.Label41.Height = 0.8125!
        Me.Label41.HyperLink = Nothing
        Me.Label41.Left = 6.5!
        Me.Label41.Name = "Label41"
        Me.Label41.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label41.Text = "Repetitions"
        Me.Label41.Top = 0.375!
        Me.Label41.Width = 0.25!
        '
        'Line39
        '
        Me.Line39.Height = 0.8125!
        Me.Line39.Left = 6.75!
        Me.Line39.LineWeight = 1.0!
        Me.Line39.Name = "Line39"
        Me.Line39.Top = 0.375!
        Me.Line39.Width = 0.0!
        Me.Line39.X1 = 6.75!
        Me.Line39.X2 = 6.75!
        Me.Line39.Y1 = 0.375!
        Me.Line39.Y2 = 1.1875!
        '
        'Label42
        '
        Me.Label42.Angle = 900
        Me.Label42.Height = 0.5625!
        Me.Label42.HyperLink = Nothing
        Me.Label42.Left = 6.75!
        Me.Label42.Name = "Label42"
        Me.Label42.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label42.Text = "Weight"
        Me.Label42.Top = 0.625!
        Me.Label42.Width = 0.25!
        '
        'Line40
        '
        Me.Line40.Height = 1.125!
        Me.Line40.Left = 7.0!
        Me.Line40.LineWeight = 3.0!
        Me.Line40.Name = "Line40"
        Me.Line40.Top = 0.0625!
        Me.Line40.Width = 0.0!
        Me.Line40.X1 = 7.0!
        Me.Line40.X2 = 7.0!
        Me.Line40.Y1 = 0.0625!
        Me.Line40.Y2 = 1.1875!
        '
        'Label43
        '
        Me.Label43.Angle = 900
        Me.Label43.Height = 0.375!
        Me.Label43.HyperLink = Nothing
        Me.Label43.Left = 7.0!
        Me.Label43.Name = "Label43"
        Me.Label43.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label43.Text = "Sets"
        Me.Label43.Top = 0.8125!
        Me.Label43.Width = 0.25!
        '
        'Line41
        '
        Me.Line41.Height = 0.8125!
        Me.Line41.Left = 7.25!
        Me.Line41.LineWeight = 1.0!
        Me.Line41.Name = "Line41"
        Me.Line41.Top = 0.375!
        Me.Line41.Width = 0.0!
        Me.Line41.X1 = 7.25!
        Me.Line41.X2 = 7.25!
        Me.Line41.Y1 = 0.375!
        Me.Line41.Y2 = 1.1875!
        '
        'Label44
        '
        Me.Label44.Angle = 900
        Me.Label44.Height = 0.8125!
        Me.Label44.HyperLink = Nothing
        Me.Label44.Left = 7.25!
        Me.Label44.Name = "Label44"
        Me.Label44.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label44.Text = "Repetitions"
        Me.Label44.Top = 0.375!
        Me.Label44.Width = 0.25!
        '
        'Line42
        '
        Me.Line42.Height = 0.8125!
        Me.Line42.Left = 7.5!
        Me.Line42.LineWeight = 1.0!
        Me.Line42.Name = "Line42"
        Me.Line42.Top = 0.375!
        Me.Line42.Width = 0.0!
        Me.Line42.X1 = 7.5!
        Me.Line42.X2 = 7.5!
        Me.Line42.Y1 = 0.375!
        Me.Line42.Y2 = 1.1875!
        '
        'Label45
        '
        Me.Label45.Angle = 900
        Me.Label45.Height = 0.5625!
        Me.Label45.HyperLink = Nothing
        Me.Label45.Left = 7.5!
        Me.Label45.Name = "Label45"
        Me.Label45.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label45.Text = "Weight"
        Me.Label45.Top = 0.625!
        Me.Label45.Width = 0.25!
        '
        'Line43
        '
        Me.Line43.Height = 1.125!
        Me.Line43.Left = 7.75!
        Me.Line43.LineWeight = 3.0!
        Me.Line43.Name = "Line43"
        Me.Line43.Top = 0.0625!
        Me.Line43.Width = 0.0!
        Me.Line43.X1 = 7.75!
        Me.Line43.X2 = 7.75!
        Me.Line43.Y1 = 0.0625!
        Me.Line43.Y2 = 1.1875!
        '
        'Label46
        '
        Me.Label46.Angle = 900
        Me.Label46.Height = 0.375!
        Me.Label46.HyperLink = Nothing
        Me.Label46.Left = 7.75!
        Me.Label46.Name = "Label46"
        Me.Label46.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label46.Text = "Sets"
        Me.Label46.Top = 0.8125!
        Me.Label46.Width = 0.25!
        '
        'Line44
        '
        Me.Line44.Height = 0.8125!
        Me.Line44.Left = 8.0!
        Me.Line44.LineWeight = 1.0!
        Me.Line44.Name = "Line44"
        Me.Line44.Top = 0.375!
        Me.Line44.Width = 0.0!
        Me.Line44.X1 = 8.0!
        Me.Line44.X2 = 8.0!
        Me.Line44.Y1 = 0.375!
        Me.Line44.Y2 = 1.1875!
        '
        'Label47
        '
        Me.Label47.Angle = 900
        Me.Label47.Height = 0.8125!
        Me.Label47.HyperLink = Nothing
        Me.Label47.Left = 8.0!
        Me.Label47.Name = "Label47"
        Me.Label47.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label47.Text = "Repetitions"
        Me.Label47.Top = 0.375!
        Me.Label47.Width = 0.25!
        '
        'Line45
        '
        Me.Line45.Height = 0.8125!
        Me.Line45.Left = 8.25!
        Me.Line45.LineWeight = 1.0!
        Me.Line45.Name = "Line45"
        Me.Line45.Top = 0.375!
        Me.Line45.Width = 0.0!
        Me.Line45.X1 = 8.25!
        Me.Line45.X2 = 8.25!
        Me.Line45.Y1 = 0.375!
        Me.Line45.Y2 = 1.1875!
        '
        'Label48
        '
        Me.Label48.Angle = 900
        Me.Label48.Height = 0.5625!
        Me.Label48.HyperLink = Nothing
        Me.Label48.Left = 8.25!
        Me.Label48.Name = "Label48"
        Me.Label48.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label48.Text = "Weight"
        Me.Label48.Top = 0.625!
        Me.Label48.Width = 0.25!
        '
        'Line46
        '
        Me.Line46.Height = 1.125!
        Me.Line46.Left = 8.5!
        Me.Line46.LineWeight = 3.0!
        Me.Line46.Name = "Line46"
        Me.Line46.Top = 0.0625!
        Me.Line46.Width = 0.0!
        Me.Line46.X1 = 8.5!
        Me.Line46.X2 = 8.5!
        Me.Line46.Y1 = 0.0625!
        Me.Line46.Y2 = 1.1875!
        '
        'Label49
        '
        Me.Label49.Angle = 900
        Me.Label49.Height = 0.375!
        Me.Label49.HyperLink = Nothing
        Me.Label49.Left = 8.5!
        Me.Label49.Name = "Label49"
        Me.Label49.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label49.Text = "Sets"
        Me.Label49.Top = 0.8125!
        Me.Label49.Width = 0.25!
        '
        'Line47
        '
        Me.Line47.Height = 0.8125!
        Me.Line47.Left = 8.75!
        Me.Line47.LineWeight = 1.0!
        Me.Line47.Name = "Line47"
        Me.Line47.Top = 0.375!
        Me.Line47.Width = 0.0!
        Me.Line47.X1 = 8.75!
        Me.Line47.X2 = 8.75!
        Me.Line47.Y1 = 0.375!
        Me.Line47.Y2 = 1.1875!
        '
        'Label50
        '
        Me.Label50.Angle = 900
        Me.Label50.Height = 0.8125!
        Me.Label50.HyperLink = Nothing
        Me.Label50.Left = 8.75!
        Me.Label50.Name = "Label50"
        Me.Label50.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label50.Text = "Repetitions"
        Me.Label50.Top = 0.375!
        Me.Label50.Width = 0.25!
        '
        'Line48
        '
        Me.Line48.Height = 0.8125!
        Me.Line48.Left = 9.0!
        Me.Line48.LineWeight = 1.0!
        Me.Line48.Name = "Line48"
        Me.Line48.Top = 0.375!
        Me.Line48.Width = 0.0!
        Me.Line48.X1 = 9.0!
        Me.Line48.X2 = 9.0!
        Me.Line48.Y1 = 0.375!
        Me.Line48.Y2 = 1.1875!
        '
        'Label51
        '
        Me.Label51.Angle = 900
        Me.Label51.Height = 0.5625!
        Me.Label51.HyperLink = Nothing
        Me.Label51.Left = 9.0!
        Me.Label51.Name = "Label51"
        Me.Label51.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label51.Text = "Weight"
        Me.Label51.Top = 0.625!
        Me.Label51.Width = 0.25!
        '
        'Line49
        '
        Me.Line49.Height = 1.125!
        Me.Line49.Left = 9.25!
        Me.Line49.LineWeight = 3.0!
        Me.Line49.Name = "Line49"
        Me.Line49.Top = 0.0625!
        Me.Line49.Width = 0.0!
        Me.Line49.X1 = 9.25!
        Me.Line49.X2 = 9.25!
        Me.Line49.Y1 = 0.0625!
        Me.Line49.Y2 = 1.1875!
        '
        'Label52
        '
        Me.Label52.Angle = 900
        Me.Label52.Height = 0.375!
        Me.Label52.HyperLink = Nothing
        Me.Label52.Left = 9.25!
        Me.Label52.Name = "Label52"
        Me.Label52.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label52.Text = "Sets"
        Me.Label52.Top = 0.8125!
        Me.Label52.Width = 0.25!
        '
        'Line50
        '
        Me.Line50.Height = 0.8125!
        Me.Line50.Left = 9.5!
        Me.Line50.LineWeight = 1.0!
        Me.Line50.Name = "Line50"
        Me.Line50.Top = 0.375!
        Me.Line50.Width = 0.0!
        Me.Line50.X1 = 9.5!
        Me.Line50.X2 = 9.5!
        Me.Line50.Y1 = 0.375!
        Me.Line50.Y2 = 1.1875!
        '
        'Label53
        '
        Me.Label53.Angle = 900
        Me.Label53.Height = 0.8125!
        Me.Label53.HyperLink = Nothing
        Me.Label53.Left = 9.5!
        Me.Label53.Name = "Label53"
        Me.Label53.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label53.Text = "Repetitions"
        Me.Label53.Top = 0.375!
        Me.Label53.Width = 0.25!
        '
        'Line51
        '
        Me.Line51.Height = 0.8125!
        Me.Line51.Left = 9.75!
        Me.Line51.LineWeight = 1.0!
        Me.Line51.Name = "Line51"
        Me.Line51.Top = 0.375!
        Me.Line51.Width = 0.0!
        Me.Line51.X1 = 9.75!
        Me.Line51.X2 = 9.75!
        Me.Line51.Y1 = 0.375!
        Me.Line51.Y2 = 1.1875!
        '
        'Label54
        '
        Me.Label54.Angle = 900
        Me.Label54.Height = 0.5625!
        Me.Label54.HyperLink = Nothing
        Me.Label54.Left = 9.75!
        Me.Label54.Name = "Label54"
        Me.Label54.Style = "font-family: Arial; font-size: 11.25pt; text-align: left; vertical-align: bottom"
        Me.Label54.Text = "Weight"
        Me.Label54.Top = 0.625!
        Me.Label54.Width = 0.25!
        '
        'Line52
        '
        Me.Line52.Height = 1.125!
        Me.Line52.Left = 10.0!
        Me.Line52.LineWeight = 3.0!
        Me.Line52.Name = "Line52"
        Me.Line52.Top = 0.0625!
        Me.Line52.Width = 0.0!
        Me.Line52.X1 = 10.0!
        Me.Line52.X2 = 10.0!
        Me.Line52.Y1 = 0.0625!
        Me.Line52.Y2 = 1.1875!
        '
        'Line67
        '
        Me.Line67.Height = 0.0!
        Me.Line67.Left = 3.25!
        Me.Line67.LineWeight = 3.0!
        Me.Line67.Name = "Line67"
        Me.Line67.Top = 0.375!
        Me.Line67.Width = 6.75!
        Me.Line67.X1 = 3.25!
        Me.Line67.X2 = 10.0!
        Me.Line67.Y1 = 0.375!
        Me.Line67.Y2 = 0.375!
        '
        'ImLogo
        '
        Me.ImLogo.Height = 0.6375001!
        Me.ImLogo.ImageData = Nothing
        Me.ImLogo.Left = 0.0!
        Me.ImLogo.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ImLogo.Name = "ImLogo"
        Me.ImLogo.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImLogo.Top = 0.0!
        Me.ImLogo.Width = 1.9375!
        '
        'LBPM
        '
        Me.LBPM.Height = 0.4375!
        Me.LBPM.HyperLink = Nothing
        Me.LBPM.Left = 1.9375!
        Me.LBPM.Name = "LBPM"
        Me.LBPM.Style = "font-family: Arial; font-size: 11.25pt; font-weight: bold"
        Me.LBPM.Text = ""
        Me.LBPM.Top = 0.375!
        Me.LBPM.Width = 1.3125!
        '
        'Line66
        '
        Me.Line66.Height = 0.0!
        Me.Line66.Left = 0.0!
        Me.Line66.LineWeight = 3.0!
        Me.Line66.Name = "Line66"
        Me.Line66.Top = 1.1875!
        Me.Line66.Width = 10.0!
        Me.Line66.X1 = 10.0!
        Me.Line66.X2 = 0.0!
        Me.Line66.Y1 = 1.1875!
        Me.Line66.Y2 = 1.1875!
        '
        'PageFooter
        '
        Me.PageFooter.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.LFacility, Me.LCopyright, Me.LWarning})
        Me.PageFooter.Height = 0.683!
        Me.PageFooter.Name = "PageFooter"
        '
        'LFacility
        '
        Me.LFacility.Height = 0.1875!
        Me.LFacility.HyperLink = Nothing
        Me.LFacility.Left = 0.009999752!
        Me.LFacility.Name = "LFacility"
        Me.LFacility.Style = "font-family: Arial; font-size: 8.25pt; font-weight: bold"
        Me.LFacility.Text = "Facility Name"
        Me.LFacility.Top = 0.416!
        Me.LFacility.Width = 3.625!
        '
        'LCopyright
        '
        Me.LCopyright.Height = 0.1875!
        Me.LCopyright.HyperLink = Nothing
        Me.LCopyright.Left = 5.635!
        Me.LCopyright.Name = "LCopyright"
        Me.LCopyright.Style = "font-family: Arial; font-size: 8.25pt; font-weight: bold"
        Me.LCopyright.Text = "Except as to user supplied materials, Copyright 1995-2019 ElteTo Systems, Inc."
        Me.LCopyright.Top = 0.416!
        Me.LCopyright.Width = 4.375!
        '
        'LWarning
        '
        Me.LWarning.CanShrink = True
        Me.LWarning.Height = 0.35!
        Me.LWarning.Left = 0.0!
        Me.LWarning.Name = "LWarning"
        Me.LWarning.Style = "font-family: Arial; font-size: 6.75pt; font-weight: bold"
        Me.LWarning.Text = resources.GetString("LWarning.Text")
        Me.LWarning.Top = 0.0!
        Me.LWarning.Width = 10.01!
        '
        'rpGrid
        '
        Me.MasterReport = False
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 10.0!
        Me.Sections.Add(Me.PageHeader)
        Me.Sections.Add(Me.Detail)
        Me.Sections.Add(Me.PageFooter)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal" & _
                    "; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                    "lic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.ImPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnPerform, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnExerTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LImageB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LImageA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LImageC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LImageD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LClientName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label53, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LBPM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LFacility, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LCopyright, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' FetchData lets exactly MaxCounter rows through and then ends the Detail section. It only
    ''' stores the current exercise in Exercise. Detail_Format and Detail_BeforePrint read it for
    ''' the row being built.
    ''' </summary>
    Private Sub rpGrid_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
        ' Indexes from ExerciseCount up to MaxCounter - 1 are still fetched, and Detail_Format
        ' prints a numbered empty row whenever Exercise is Nothing. Counter also advances on the
        ' call that returns EOF.
        If Counter < MaxCounter Then
            ' The zero-based Counter is the index here. Whatever GetExercise returns, Nothing
            ' included, is what decides whether Detail_Format fills the row or prints a numbered
            ' blank.
            Exercise = Exercises.GetExercise(Counter)
            eArgs.EOF = False
        Else
            ' When MaxCounter is 0 (no exercises), the very first call lands here, so no Detail
            ' row prints at all.
            eArgs.EOF = True
        End If
        ' Example with MaxCounter = 9: calls with Counter 0 through 8 give rows, the tenth call
        ' (Counter 9) sets EOF, and Counter ends at 10.
        Counter += 1S
    End Sub
    ''' <summary>
    ''' Runs per page, so client name, logo and heart-rate text are fetched again for every header,
    ''' and GetLogoImage is called once per page.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader.BeforePrint
        Page += 1S
        LClientName.Text = RptSettings.ClientName
        ImLogo.Image = RptSettings.GetLogoImage
        ' BPMText is fixed once ReportStart ends, so every page shows the same target or a blank
        ' label.
        LBPM.Text = BPMText
    End Sub
    Private Sub PageFooter_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter.BeforePrint
        ' Uses the same "FacilityInfo" key as PageFooter_Format, which gives an empty name when
        ' the key is absent.
        LFacility.Text = GetReg("FacilityInfo", "")
    End Sub

    ''' <summary>
    ''' Runs after Detail_Format for the same row and only repositions what Format already sized and
    ''' loaded, so both events must keep this order of work.
    ''' </summary>
    Private Sub Detail_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.BeforePrint

        'Checks to see if all 3 excercise identifers are turned off
        If RptSettings.Titles = False And RptSettings.Common = False And RptSettings.ExerciseNumbers = False And Exercise Is Nothing = False Then
            ' Only hides the title. Nothing here sets Visible back to True, so once hidden the
            ' title stays hidden for the later rows of this run. Blank rows never reach this
            ' branch.
            EnExerTitle.Visible = False
        End If

        'new implementation of pictures
        ImPic.Top = EnExerTitle.Top + EnExerTitle.Height + 0.02
        ' Tops are recomputed from the title on every row. With the designer values this is 0 +
        ' 0.1875 + 0.02 = 0.2075 in.
        EnPerform.Top = EnExerTitle.Top + EnExerTitle.Height + 0.02
        LImageA.Top = ImPic.Top
        ImageA.Top = ImPic.Top
        ' Because Top was just reset from the title, the 0.25 in drop that Detail_Format applied
        ' is replaced here, not added. Example: 0.2075 + 0.25 = 0.4575 in. Blank rows get no drop.
        If Exercise IsNot Nothing AndAlso Exercise.Alignment <> "S" AndAlso Exercise.Alignment <> "V" Then
            ImPic.Top += 0.25
        End If

        ' Detail_Format has already loaded the images for this row. Without a third picture, B
        ' goes under A. Otherwise A and B share a row, and C and D sit on the row below.
        If ImageC.Image Is Nothing Then
            ' This is the stacked layout. Detail_Format set B under A from A's earlier Top, so it
            ' is redone from the new Top.
            LImageB.Top = ImageA.Top + ImageA.Height
            ImageB.Top = LImageB.Top
        Else
            ' This is the 2x2 layout. Example with A at 0.2075 in and 0.36 in high: C and D land
            ' at 0.5675 in.
            LImageB.Top = ImageA.Top
            ImageB.Top = LImageB.Top
            LImageC.Top = ImageB.Top + ImageB.Height
            ImageC.Top = LImageC.Top
            LImageD.Top = ImageC.Top
            ImageD.Top = LImageD.Top
        End If

        'shortcut for removing lines used to seperate pics
        If GetReg("SubLines", "False") = "False" Then
            ' When SubLines is absent or "False", the thin dividers inside each group are hidden.
            ' Only the heavy lines every 0.75 in remain, matching the header's nine
            ' Sets/Repetitions/Weight groups from 3.25 to 10.0 in.
            L2.Visible = False
            L3.Visible = False
            L5.Visible = False
            L6.Visible = False
            L8.Visible = False
            L9.Visible = False
            L11.Visible = False
            L12.Visible = False
            L14.Visible = False
            L15.Visible = False
            L17.Visible = False
            L18.Visible = False
            L20.Visible = False
            L21.Visible = False
            L23.Visible = False
            L24.Visible = False
            L26.Visible = False
            L27.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Fills one Detail row: numbered title, sets line and either the single picture or up to four
    ''' color pictures. Blank padding rows get only their number.
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail.Format
        If Exercise Is Nothing Then
            ' TotalCounter counts blank rows too, so padding rows continue the numbering, e.g. 8.
            ' and 9. after seven exercises.
            EnExerTitle.Text = CStr(TotalCounter + 1) & "."
            ' Blank rows hide the sets line and all pictures, leaving a numbered row with empty
            ' grid cells.
            EnPerform.Visible = False
            ImageA.Visible = False
            ImageB.Visible = False
            ImageC.Visible = False
            ImageD.Visible = False
            LImageA.Visible = False
            LImageB.Visible = False
            LImageC.Visible = False
            LImageD.Visible = False
            ImPic.Visible = False
            TotalCounter += 1S
        Else
            ' Title choice: with Titles on, the description is used, with the common name in
            ' parentheses when Common is on and the name is non-empty. With only Common on, the
            ' common name is used, or the description when the name is empty. With neither, the
            ' title is empty. Example: third row, Titles and Common on, gives "3. description
            ' (common name)".
            If RptSettings.Titles Then
                EnExerTitle.Text = CStr(TotalCounter + 1) & ". " & Exercise.Exercise_Description
                If RptSettings.Common AndAlso Len(Exercise.Common_Name) > 0 Then
                    EnExerTitle.Text = EnExerTitle.Text & " (" & Exercise.Common_Name & ")"
                End If
            ElseIf RptSettings.Common Then
                If Len(Exercise.Common_Name) > 0 Then
                    EnExerTitle.Text = CStr(TotalCounter + 1) & ". " & Exercise.Common_Name
                Else
                    EnExerTitle.Text = CStr(TotalCounter + 1) & ". " & Exercise.Exercise_Description
                End If
            Else
                ' An empty title here, combined with ExerciseNumbers off, is the case where
                ' Detail_BeforePrint hides the title box.
                EnExerTitle.Text = ""
            End If

            If RptSettings.ExerciseNumbers Then
                ' Str puts a leading space before non-negative numbers, hence the Trim. Example:
                ' counter 12 with code "U" gives the prefix "U12 - ".
                EnExerTitle.Text = IIf(Exercise.Exercise_Code = "U", "U", "") & Trim(Str(Exercise.Exercise_Counter)) & " - " & EnExerTitle.Text
            End If

            'don't show the EnPerform line if we don't want to
            If RptSettings.PrintSetsReps Then
                ' GetPerform receives PrintBlanks. When PrintSetsReps is off, the sets line is
                ' hidden instead.
                EnPerform.Text = Exercise.GetPerform(RptSettings.PrintBlanks)
            Else
                EnPerform.Visible = False
            End If
            'use the single picture when the exercise has no color pictures
            If Exercise.HasColorPics = False Then
                ' Non-color path. All four color pictures and captions are hidden, and ImPic is
                ' reset to 0.25 in left, 0.72 in square before alignment adjusts it.
                ImPic.Visible = True
                ImageA.Visible = False
                LImageA.Visible = False
                ImageB.Visible = False
                LImageB.Visible = False
                ImageC.Visible = False
                LImageC.Visible = False
                ImageD.Visible = False
                LImageD.Visible = False

                'set image size settings for the single picture here
                ImPic.Left = 0.25
                ImPic.Width = 0.72
                ImPic.Height = 0.72
                ImPic.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Stretch

                ' "S" keeps the 0.72 in square. "V" narrows it to 0.45 in and moves it right to
                ' 0.5 in. Any other value keeps it 0.72 in wide, lowers it by 0.25 in and makes it
                ' 0.45 in high.
                If Exercise.Alignment = "S" Then
                ElseIf Exercise.Alignment = "V" Then
                    ' "V" example: 0.72 * 0.625 = 0.45 in wide, and Left 0.25 + 0.25 = 0.5 in.
                    ImPic.Width *= 0.625
                    ImPic.Left += 0.25
                Else
                    ImPic.Top += 0.25
                    ' For other alignments: 0.72 * 0.625 = 0.45 in high. The Top drop above is
                    ' recomputed later in Detail_BeforePrint.
                    ImPic.Height = ImPic.Width * 0.625
                End If

                Try
                    ' IIf evaluates both arguments, so GetExportImage and GetImage are both called
                    ' whichever one is used. An exception from either is swallowed, and ImPic
                    ' is left without an Image.
                    ImPic.Image = IIf(RptSettings.ExportFlag, Exercise.GetExportImage, Exercise.GetImage)
                Catch ex As Exception
                    'Catch any problems with the picture file
                    ImPic.Image = Nothing
                End Try
            Else
                ' The same Detail controls serve every row, so the previous exercise's pictures
                ' are cleared first. Visibility below is decided by whether each Image is still
                ' Nothing after loading.
                ImageA.Image = Nothing
                ' Clearing matters because the visibility checks further down test Image for
                ' Nothing, so a stale picture would otherwise show on the wrong exercise.
                ImageB.Image = Nothing
                ImageC.Image = Nothing
                ImageD.Image = Nothing

                ' An exception here skips the remaining loads, which leaves those images Nothing
                ' and so hidden below. ImageA is shown either way.
                Try

                    ImageA.Visible = True
                    LImageA.Visible = True
                    ' The path is PicPath and the file name joined directly, with no separator
                    ' inserted between them.
                    Exercise.LoadColorPic(ImageA.Image, PicPath & Exercise.Image1, ImageA.Size)
                    ' Image2 to Image4 count as absent when Nothing or zero-length. Visibility set
                    ' here is set again after the Try from the loaded Image values.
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

                End Try

                ' From here on, visibility depends only on which Images are non-Nothing after
                ' loading, whatever happened inside the Try.
                ImPic.Visible = False

                ' ImageA and its caption are shown even when its load left Image as Nothing.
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

                    ' In the two-picture layout, B stacks under A. Example: 3.25 * 0.35 = 1.1375
                    ' in wide and 1.1375 * 0.5625 ≈ 0.64 in high.
                    ImageA.Width = EnExerTitle.Width * 0.35
                    ImageA.Height = ImageA.Width * 0.5625
                    ImageA.Left = 0

                    LImageA.Left = ImageA.Left

                    ImageB.Width = ImageA.Width
                    ImageB.Height = ImageA.Height
                    ImageB.Left = ImageA.Left
                    ' This Top uses ImageA.Top as it stands now. Detail_BeforePrint stacks B again
                    ' after moving A.
                    ImageB.Top = ImageA.Top + ImageA.Height

                    LImageB.Top = ImageB.Top
                    LImageB.Left = ImageB.Left
                Else
                    ImageC.Visible = True
                    LImageC.Visible = True

                    ' In the 2x2 layout A and B go back to the designer size 0.64 x 0.36 in, and B
                    ' sits right of A. Example: 0 + 0.64 = 0.64 in.
                    ImageA.Width = 0.64
                    ImageA.Height = 0.36
                    ImageB.Width = ImageA.Width
                    ImageB.Height = ImageA.Height
                    ImageB.Left = ImageA.Left + ImageA.Width
                    LImageB.Left = ImageB.Left
                End If

                ' D's visibility is decided independently of C, from its own loaded Image.
                If ImageD.Image Is Nothing Then
                    ImageD.Visible = False
                    LImageD.Visible = False
                Else
                    ImageD.Visible = True
                    LImageD.Visible = True
                End If
            End If

            ' Advances once per exercise row, so the next row's number follows on, exactly as it
            ' does for blank rows.
            TotalCounter += 1S
        End If
    End Sub

    Private Sub rpGrid_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' Margins are read before the orientation changes. The designer's 8.5 x 11 in paper turned
        ' to landscape gives room for the 10 in print width.
        RptSettings.GetMargins(New System.Drawing.Printing.PrinterSettings, PageSettings)
        ' Setting landscape only after GetMargins means the margins are taken before the page is
        ' turned.
        PageSettings.Orientation = GrapeCity.ActiveReports.Document.Section.PageOrientation.Landscape

        Dim aCnt As Short
        ' Pads the row count up to a multiple of three so the grid always ends on a full block.
        ' The extra rows print as numbered blanks. Example: 7 exercises give 7 Mod 3 = 1, so aCnt
        ' = 2 and MaxCounter = 9. With 6 exercises MaxCounter stays 6, and with 0 no rows print.
        aCnt = Exercises.ExerciseCount Mod 3
        If aCnt > 0 Then
            aCnt = 3 - aCnt
        End If
        ' MaxCounter is fixed here for the whole run. FetchData reads it, and Counter is never
        ' reset.
        MaxCounter = Exercises.ExerciseCount + aCnt

        Dim frmBPM As FmGridBPM
        If BPM Then
            ' The dialog is modal, so the report does not start rendering until it is closed.
            frmBPM = New FmGridBPM
            frmBPM.ClientName = RptSettings.ClientName
            frmBPM.ShowDialog()
            ' An empty answer turns BPM off and leaves BPMText as "", so the header label prints
            ' blank on every page.
            If frmBPM.Answer = "" Then
                BPM = False
            Else
                BPMText = "Maintain " & frmBPM.Answer & "."
                ' A blank line separates the target from an existing comment that has any
                ' non-space text.
                If RptSettings.Comment.Trim.Length > 0 Then
                    ' Example: Comment "text" becomes "text", two newlines, then "Maintain X."
                    ' when the answer is X.
                    RptSettings.Comment &= ControlChars.NewLine & ControlChars.NewLine & BPMText
                Else
                    RptSettings.Comment &= BPMText
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Runs for every page footer and scans DsPrint from its first record each time. The result
    ''' depends on the current LanguageCode in RptSettings and on Exercises.HasElastic.
    ''' </summary>
    Private Sub PageFooter_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter.Format

        LFacility.Text = GetReg("FacilityInfo", "")
        ' Code 6 supplies the warning text for the report language. Code 29 is appended on its own
        ' line when Exercises.HasElastic is true.
        DsPrint.MoveFirst()
        ' Each scan stops at the first record matching both language and code, or at EOF when none
        ' matches.
        Do Until DsPrint.EOF OrElse (DsPrint.Fields("LanguageCode").Value = RptSettings.LanguageCode And _
            DsPrint.Fields("Code").Value = 6)
            DsPrint.MoveNext()
        Loop
        ' When no Code 6 row exists, LWarning keeps whatever text it already holds.
        If Not DsPrint.EOF Then
            LWarning.Text = DsPrint.Fields("Description").Value
        End If
        If Exercises.HasElastic Then
            DsPrint.MoveFirst()
            Do Until DsPrint.EOF OrElse (DsPrint.Fields("LanguageCode").Value = RptSettings.LanguageCode And _
                DsPrint.Fields("Code").Value = 29)
                DsPrint.MoveNext()
            Loop
            If Not DsPrint.EOF Then
                LWarning.Text = LWarning.Text + ControlChars.NewLine + DsPrint.Fields("Description").Value
            End If
        End If
        DsPrint.MoveFirst()
        ' Here the match is tested before each MoveNext and EOF after it, so every record is
        ' examined, the last one included.
        Do Until DsPrint.Fields("LanguageCode").Value = RptSettings.LanguageCode And _
            DsPrint.Fields("Code").Value = 7
            DsPrint.MoveNext()
            ' Only the Code 7 lookup stops at EOF. It logs the event and jumps to Cont, so
            ' LCopyright keeps its designer text.
            If DsPrint.EOF Then
                WriteEvent("Missing Print List Values")
                GoTo Cont
            End If
        Loop
        LCopyright.Text = DsPrint.Fields("Description").Value & " Copyright 1995-2019 ElteTo Systems, Inc."

' Jump target for the missing Code 7 case, which skips the LCopyright assignment.
Cont:
    End Sub

    ''' <summary>
    ''' Watermarking is decided per page. When Security.Student is set, RptSettings.PrintWatermark
    ''' receives the page now starting.
    ''' </summary>
    Private Sub rpGrid_PageStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PageStart
        If Security.Student Then
            RptSettings.PrintWatermark(CurrentPage)
        End If
    End Sub
End Class
