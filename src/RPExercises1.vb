Imports GrapeCity.ActiveReports
Imports System.Drawing.Printing
Imports GrapeCity.ActiveReports.Document.Section

''' <summary>
''' Section report that prints one exercise per detail record. The caller must set rptSettings and
''' Exercises before the report runs, because ReportStart, FetchData and every Format and
''' BeforePrint handler read them. Labels in the header, footer, comment heading and
''' special-instructions heading are replaced with rows looked up in DsPrint by LanguageCode and
''' Code.
''' </summary>
Public Class RPExercises1
    Inherits SectionReport

    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    ''' <summary>
    ''' Refilled on every page from the rptSettings logo, or set to Nothing when no logo is named,
    ''' so no earlier image carries over.
    ''' </summary>
    Private WithEvents ImLogo As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents LClientName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LTitle As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LDateName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LPage As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LPageName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents LComment As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents EnComment As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents EnExerTitle As GrapeCity.ActiveReports.SectionReportModel.TextBox
    ''' <summary>
    ''' The single picture used when an exercise has no color pictures. Detail_Format resets its
    ''' size, position and SizeMode for each record before the alignment code changes them.
    ''' </summary>
    Private WithEvents ImPic As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents EnInstructions As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents LSpecial As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents EnSpecial As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents EnPerform As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents Lissued As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LIssuer As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LFacility As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LCopyright As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' ImageA to ImageD form the 2x2 color-picture grid. LImageA to LImageD are the "1)" to "4)"
    ''' captions drawn at the same corners, and each caption is shown or hidden together with its
    ''' picture.
    ''' </summary>
    Private WithEvents ImageA As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents ImageB As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents ImageC As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents ImageD As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents LImageA As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LImageB As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LImageC As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LImageD As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Must be assigned before the report starts. It supplies margins, language code, display
    ''' switches, comment, client name, logo and issuer.
    ''' </summary>
    Public rptSettings As CRptSettings
    ''' <summary>
    ''' Source of the detail records, read by index in FetchData. Its HasElastic flag also decides
    ''' whether the footer warning gets its extra line.
    ''' </summary>
    Public Exercises As CExercises
    ''' <summary>
    ''' The record FetchData fetched last. Detail_Format reads it, so FetchData must run before each
    ''' detail is formatted.
    ''' </summary>
    Private Exercise As CExercise
    ''' <summary>
    ''' Next index to fetch. It starts at 0 and only FetchData changes it, by adding one on every
    ''' call.
    ''' </summary>
    Private Counter As Short = 0
    ''' <summary>
    ''' The page number written into LPage. PageHeader_BeforePrint increments it after each use.
    ''' </summary>
    Private Page As Short = 1
    Private RecCounter As Short = 0
    Private WithEvents LSignature As GrapeCity.ActiveReports.SectionReportModel.Label
    ''' <summary>
    ''' Starts with the text from the resource file. The footer replaces that text only when a code
    ''' 6 row exists for the current language.
    ''' </summary>
    Private WithEvents LWarning As GrapeCity.ActiveReports.SectionReportModel.TextBox

    ''' <summary>
    ''' InitializeComponent builds every section and control, so the public fields still have to be
    ''' assigned after construction.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The disposing branch releases nothing itself; all cleanup is left to SectionReport.
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RPExercises1))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.ImLogo = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.LClientName = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LTitle = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LDateName = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LDate = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LPage = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LPageName = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.EnExerTitle = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.ImPic = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.EnInstructions = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.LSpecial = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.EnSpecial = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.EnPerform = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.ImageA = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.ImageB = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.ImageC = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.ImageD = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.LImageA = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LImageB = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LImageC = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LImageD = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Lissued = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LIssuer = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LFacility = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LCopyright = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LSignature = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LWarning = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.LComment = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.EnComment = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        CType(Me.ImLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LClientName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LDateName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LPageName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnExerTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnInstructions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LSpecial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnSpecial, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnPerform, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LImageA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LImageB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LImageC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LImageD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lissued, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LIssuer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LFacility, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LCopyright, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LComment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnComment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.ImLogo, Me.LClientName, Me.LTitle, Me.LDateName, Me.LDate, Me.LPage, Me.LPageName})
        Me.PageHeader1.Height = 0.6354166!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'ImLogo
        '
        Me.ImLogo.Height = 0.638!
        Me.ImLogo.HyperLink = Nothing
        Me.ImLogo.ImageData = Nothing
        Me.ImLogo.Left = 0!
        Me.ImLogo.Name = "ImLogo"
        Me.ImLogo.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImLogo.Top = 0!
        Me.ImLogo.Width = 1.938!
        '
        'LClientName
        '
        Me.LClientName.Height = 0.252!
        Me.LClientName.HyperLink = Nothing
        Me.LClientName.Left = 1.938!
        Me.LClientName.Name = "LClientName"
        Me.LClientName.Style = "font-size: 14.25pt; text-align: center"
        Me.LClientName.Text = "LClientName"
        Me.LClientName.Top = 0.273!
        Me.LClientName.Width = 4.323!
        '
        'LTitle
        '
        Me.LTitle.Height = 0.273!
        Me.LTitle.HyperLink = Nothing
        Me.LTitle.Left = 2.968!
        Me.LTitle.Name = "LTitle"
        Me.LTitle.Style = "font-size: 14.25pt; font-weight: bold; text-align: center"
        Me.LTitle.Text = "Exercise Program For:"
        Me.LTitle.Top = 0!
        Me.LTitle.Width = 2.282!
        '
        'LDateName
        '
        Me.LDateName.Height = 0.2!
        Me.LDateName.HyperLink = Nothing
        Me.LDateName.Left = 6.261!
        Me.LDateName.Name = "LDateName"
        Me.LDateName.Style = "font-size: 12pt; text-align: right"
        Me.LDateName.Text = "Date:"
        Me.LDateName.Top = 0!
        Me.LDateName.Width = 0.5409989!
        '
        'LDate
        '
        Me.LDate.Height = 0.2!
        Me.LDate.HyperLink = Nothing
        Me.LDate.Left = 6.802001!
        Me.LDate.Name = "LDate"
        Me.LDate.Style = "font-size: 12pt; text-align: left"
        Me.LDate.Text = "12/31/2099"
        Me.LDate.Top = 0!
        Me.LDate.Width = 0.9379998!
        '
        'LPage
        '
        Me.LPage.Height = 0.2!
        Me.LPage.HyperLink = Nothing
        Me.LPage.Left = 6.802001!
        Me.LPage.Name = "LPage"
        Me.LPage.Style = "font-size: 12pt; text-align: left"
        Me.LPage.Text = "1 of 3"
        Me.LPage.Top = 0.2!
        Me.LPage.Width = 0.9379983!
        '
        'LPageName
        '
        Me.LPageName.Height = 0.2!
        Me.LPageName.HyperLink = Nothing
        Me.LPageName.Left = 6.261!
        Me.LPageName.Name = "LPageName"
        Me.LPageName.Style = "font-size: 12pt; text-align: right"
        Me.LPageName.Text = "Page:"
        Me.LPageName.Top = 0.2!
        Me.LPageName.Width = 0.5410004!
        '
        'Detail1
        '
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.EnExerTitle, Me.ImPic, Me.EnInstructions, Me.LSpecial, Me.EnSpecial, Me.EnPerform, Me.ImageA, Me.ImageB, Me.ImageC, Me.ImageD, Me.LImageA, Me.LImageB, Me.LImageC, Me.LImageD})
        Me.Detail1.Height = 6.346084!
        Me.Detail1.KeepTogether = True
        Me.Detail1.Name = "Detail1"
        Me.Detail1.NewPage = GrapeCity.ActiveReports.SectionReportModel.NewPage.After
        '
        'EnExerTitle
        '
        Me.EnExerTitle.CanShrink = True
        Me.EnExerTitle.Height = 0.252!
        Me.EnExerTitle.Left = 0!
        Me.EnExerTitle.Name = "EnExerTitle"
        Me.EnExerTitle.Style = "font-size: 14.25pt; font-weight: bold"
        Me.EnExerTitle.Text = "EnExerTitle"
        Me.EnExerTitle.Top = 0!
        Me.EnExerTitle.Width = 7.74!
        '
        'ImPic
        '
        Me.ImPic.Height = 5.0!
        Me.ImPic.HyperLink = Nothing
        Me.ImPic.ImageData = Nothing
        Me.ImPic.Left = 1.12!
        Me.ImPic.LineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ImPic.LineWeight = 1.0!
        Me.ImPic.Name = "ImPic"
        Me.ImPic.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImPic.Top = 0.252!
        Me.ImPic.Width = 5.0!
        '
        'EnInstructions
        '
        Me.EnInstructions.CanShrink = True
        Me.EnInstructions.Height = 0.2620003!
        Me.EnInstructions.Left = 0!
        Me.EnInstructions.Name = "EnInstructions"
        Me.EnInstructions.Style = "font-size: 14.25pt; font-weight: normal"
        Me.EnInstructions.Text = "EnInstructions"
        Me.EnInstructions.Top = 5.252!
        Me.EnInstructions.Width = 7.74!
        '
        'LSpecial
        '
        Me.LSpecial.CanShrink = True
        Me.LSpecial.Height = 0.2419998!
        Me.LSpecial.Left = 0.02!
        Me.LSpecial.Name = "LSpecial"
        Me.LSpecial.Style = "font-size: 14.25pt; font-weight: bold; text-decoration: underline"
        Me.LSpecial.Text = "Special Instructions:"
        Me.LSpecial.Top = 5.514!
        Me.LSpecial.Width = 3.679!
        '
        'EnSpecial
        '
        Me.EnSpecial.CanShrink = True
        Me.EnSpecial.Height = 0.2310006!
        Me.EnSpecial.Left = 0.093!
        Me.EnSpecial.Name = "EnSpecial"
        Me.EnSpecial.Style = "font-size: 14.25pt; font-weight: normal"
        Me.EnSpecial.Text = "EnSpecial"
        Me.EnSpecial.Top = 5.756!
        Me.EnSpecial.Width = 7.647!
        '
        'EnPerform
        '
        Me.EnPerform.CanShrink = True
        Me.EnPerform.Height = 0.252!
        Me.EnPerform.Left = 0!
        Me.EnPerform.Name = "EnPerform"
        Me.EnPerform.Style = "font-size: 14.25pt; font-weight: normal"
        Me.EnPerform.Text = "EnPerform"
        Me.EnPerform.Top = 6.042!
        Me.EnPerform.Width = 7.76!
        '
        'ImageA
        '
        Me.ImageA.Height = 2.17!
        Me.ImageA.HyperLink = Nothing
        Me.ImageA.ImageData = Nothing
        Me.ImageA.Left = 0!
        Me.ImageA.LineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ImageA.LineWeight = 1.0!
        Me.ImageA.Name = "ImageA"
        Me.ImageA.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImageA.Top = 0.252!
        Me.ImageA.Width = 3.85!
        '
        'ImageB
        '
        Me.ImageB.Height = 2.17!
        Me.ImageB.HyperLink = Nothing
        Me.ImageB.ImageData = Nothing
        Me.ImageB.Left = 3.85!
        Me.ImageB.LineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ImageB.LineWeight = 1.0!
        Me.ImageB.Name = "ImageB"
        Me.ImageB.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImageB.Top = 0.252!
        Me.ImageB.Width = 3.85!
        '
        'ImageC
        '
        Me.ImageC.Height = 2.17!
        Me.ImageC.HyperLink = Nothing
        Me.ImageC.ImageData = Nothing
        Me.ImageC.Left = 0.02!
        Me.ImageC.LineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ImageC.LineWeight = 1.0!
        Me.ImageC.Name = "ImageC"
        Me.ImageC.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImageC.Top = 2.422!
        Me.ImageC.Width = 3.85!
        '
        'ImageD
        '
        Me.ImageD.Height = 2.17!
        Me.ImageD.HyperLink = Nothing
        Me.ImageD.ImageData = Nothing
        Me.ImageD.Left = 3.85!
        Me.ImageD.LineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ImageD.LineWeight = 1.0!
        Me.ImageD.Name = "ImageD"
        Me.ImageD.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImageD.Top = 2.422!
        Me.ImageD.Width = 3.85!
        '
        'LImageA
        '
        Me.LImageA.Height = 0.2!
        Me.LImageA.HyperLink = Nothing
        Me.LImageA.Left = 0.02!
        Me.LImageA.Name = "LImageA"
        Me.LImageA.Style = "font-size: 12pt"
        Me.LImageA.Text = "1)"
        Me.LImageA.Top = 0.2520001!
        Me.LImageA.Width = 0.187!
        '
        'LImageB
        '
        Me.LImageB.Height = 0.2!
        Me.LImageB.HyperLink = Nothing
        Me.LImageB.Left = 3.85!
        Me.LImageB.Name = "LImageB"
        Me.LImageB.Style = "font-size: 12pt"
        Me.LImageB.Text = "2)"
        Me.LImageB.Top = 0.252!
        Me.LImageB.Width = 0.187!
        '
        'LImageC
        '
        Me.LImageC.Height = 0.2!
        Me.LImageC.HyperLink = Nothing
        Me.LImageC.Left = 0!
        Me.LImageC.Name = "LImageC"
        Me.LImageC.Style = "font-size: 12pt"
        Me.LImageC.Text = "3)"
        Me.LImageC.Top = 2.422!
        Me.LImageC.Width = 0.187!
        '
        'LImageD
        '
        Me.LImageD.Height = 0.2!
        Me.LImageD.HyperLink = Nothing
        Me.LImageD.Left = 3.85!
        Me.LImageD.Name = "LImageD"
        Me.LImageD.Style = "font-size: 12pt"
        Me.LImageD.Text = "4)"
        Me.LImageD.Top = 2.422!
        Me.LImageD.Width = 0.187!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Lissued, Me.LIssuer, Me.LFacility, Me.LCopyright, Me.LSignature, Me.LWarning})
        Me.PageFooter1.Height = 0.8515!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'Lissued
        '
        Me.Lissued.Height = 0.2!
        Me.Lissued.HyperLink = Nothing
        Me.Lissued.Left = 0!
        Me.Lissued.Name = "Lissued"
        Me.Lissued.Style = "font-size: 9.75pt; font-weight: bold; text-align: left"
        Me.Lissued.Text = "Issued By:"
        Me.Lissued.Top = 0!
        Me.Lissued.Width = 1.114!
        '
        'LIssuer
        '
        Me.LIssuer.Height = 0.2!
        Me.LIssuer.HyperLink = Nothing
        Me.LIssuer.Left = 1.114!
        Me.LIssuer.Name = "LIssuer"
        Me.LIssuer.Style = "text-align: left"
        Me.LIssuer.Text = "LIssuer"
        Me.LIssuer.Top = 0!
        Me.LIssuer.Width = 3.636!
        '
        'LFacility
        '
        Me.LFacility.Height = 0.2!
        Me.LFacility.HyperLink = Nothing
        Me.LFacility.Left = 0.01000023!
        Me.LFacility.Name = "LFacility"
        Me.LFacility.Style = "font-size: 9.75pt; font-weight: bold; text-align: left"
        Me.LFacility.Text = "LFacility"
        Me.LFacility.Top = 0.61!
        Me.LFacility.Width = 4.156!
        '
        'LCopyright
        '
        Me.LCopyright.Height = 0.159!
        Me.LCopyright.HyperLink = Nothing
        Me.LCopyright.Left = 4.166!
        Me.LCopyright.Name = "LCopyright"
        Me.LCopyright.Style = "font-size: 6.75pt; font-weight: bold"
        Me.LCopyright.Text = "Except as to user supplied materials, Copyright 1995-2019 ElteTo Systems, Inc."
        Me.LCopyright.Top = 0.61!
        Me.LCopyright.Width = 3.584!
        '
        'LSignature
        '
        Me.LSignature.Height = 0.1875!
        Me.LSignature.HyperLink = Nothing
        Me.LSignature.Left = 4.75!
        Me.LSignature.Name = "LSignature"
        Me.LSignature.Style = "font-size: 9.75pt; font-weight: bold"
        Me.LSignature.Text = "Signature: ____________________________"
        Me.LSignature.Top = 0.013!
        Me.LSignature.Width = 3.0!
        '
        'LWarning
        '
        Me.LWarning.CanShrink = True
        Me.LWarning.Height = 0.35!
        Me.LWarning.Left = 0.006!
        Me.LWarning.Name = "LWarning"
        Me.LWarning.Style = "font-size: 6.75pt; font-weight: bold"
        Me.LWarning.Text = resources.GetString("LWarning.Text")
        Me.LWarning.Top = 0.2!
        Me.LWarning.Width = 7.734!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.LComment, Me.EnComment})
        Me.GroupHeader1.Height = 0.4791667!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'LComment
        '
        Me.LComment.Height = 0.2!
        Me.LComment.HyperLink = Nothing
        Me.LComment.Left = 0!
        Me.LComment.Name = "LComment"
        Me.LComment.Style = "font-size: 12pt; font-weight: bold; text-align: left; text-decoration: underline"
        Me.LComment.Text = "Comment:"
        Me.LComment.Top = 0!
        Me.LComment.Width = 1.530999!
        '
        'EnComment
        '
        Me.EnComment.Height = 0.2!
        Me.EnComment.Left = 0.02!
        Me.EnComment.Name = "EnComment"
        Me.EnComment.Style = "font-size: 12pt"
        Me.EnComment.Text = "TextBox1"
        Me.EnComment.Top = 0.252!
        Me.EnComment.Width = 7.74!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Height = 0.0!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'rptExercises1
        '
        Me.MasterReport = False
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.75!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: norm" & _
                    "al; text-decoration: none; font-weight: normal; font-size: 10pt; color: Black; " & _
                    "ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-st" & _
                    "yle: italic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.ImLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LClientName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LDateName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LPageName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnExerTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnInstructions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LSpecial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnSpecial, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnPerform, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LImageA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LImageB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LImageC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LImageD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lissued, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LIssuer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LFacility, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LCopyright, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LSignature, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LComment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnComment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

    ''' <summary>
    ''' Runs once at the start of a run, before any data is fetched or any section is formatted. A
    ''' new PrinterSettings object is passed to GetMargins on each run.
    ''' </summary>
    Private Sub rptExercises1_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        ' Margins are read into PageSettings before any section is laid out.
        rptSettings.GetMargins(New PrinterSettings, Me.PageSettings)
    End Sub

    ''' <summary>
    ''' Fires at the top of every page, before that page's header is formatted.
    ''' </summary>
    Private Sub rptExercises1_PageStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PageStart
        ' RecCounter counts detail records on the current page; TotalCounter counts them across
        ' the whole report.
        RecCounter = 0
    End Sub

    ''' <summary>
    ''' Yields one detail record per exercise, indexes 0 to ExerciseCount - 1. Exercise holds the
    ''' current one for Detail_Format. Counter also advances on the EOF call.
    ''' </summary>
    Private Sub rptExercises1_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
        ' With ExerciseCount 3, the calls with Counter 0, 1 and 2 return records and the call with
        ' Counter 3 sets EOF, which leaves Counter at 4. An ExerciseCount of 0 ends the data on
        ' the first call.
        If Counter < Exercises.ExerciseCount Then
            ' Exercise is assigned before EOF is cleared, so Detail_Format always sees the record
            ' that was just fetched.
            Exercise = Exercises.GetExercise(Counter)
            eArgs.EOF = False
        Else
            eArgs.EOF = True
        End If
        Counter = Counter + 1
    End Sub


    ''' <summary>
    ''' Runs for every page. Each lookup restarts at MoveFirst because the previous scan left the
    ''' cursor on the row it matched.
    ''' </summary>
    Private Sub PageHeader_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        ' Language code 0 keeps the designer's English labels. Otherwise each label comes from the
        ' DsPrint row matching the language and code, scanned from the first row: 1 title, 2 page,
        ' 3 date.
        If rptSettings.LanguageCode > 0 Then
            DsPrint.MoveFirst()
            Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 1
                DsPrint.MoveNext()
            Loop
            LTitle.Text = DsPrint.Fields("Description").Value
            DsPrint.MoveFirst()
            Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 2
                DsPrint.MoveNext()
            Loop
            LPageName.Text = DsPrint.Fields("Description").Value
            DsPrint.MoveFirst()
            Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 3
                DsPrint.MoveNext()
            Loop
            LDateName.Text = DsPrint.Fields("Description").Value

        End If
    End Sub

    ''' <summary>
    ''' Runs after PageHeader_Format on each page, so the values set here sit beside the translated
    ''' labels.
    ''' </summary>
    Private Sub PageHeader_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.BeforePrint
        ' Page starts at 1 and goes up by one each time the header prints, so the label shows only
        ' the current page number.
        LPage.Text = Page
        Page = Page + 1
        ' NoDate hides both the "Date:" caption and the value, not just the value.
        If rptSettings.NoDate Then
            LDate.Visible = False
            LDateName.Visible = False
        Else
            ' Short date follows the current culture.
            LDate.Text = Format(Now, "short date")
        End If
        LClientName.Text = rptSettings.ClientName
        ' An empty logo name sets the image to Nothing, so the picture is cleared rather than left
        ' over from a previous page.
        If rptSettings.Logo.Length > 0 Then
            ImLogo.Image = rptSettings.GetLogoImage
        Else
            ImLogo.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Formats the comment band. It is placed between the page header and the detail in Sections,
    ''' and its only content is the report-wide comment.
    ''' </summary>
    Private Sub GroupHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupHeader1.Format
        ' A blank or all-space comment hides the group header and shrinks it and its controls so
        ' it takes almost no space.
        If Len(Trim(rptSettings.Comment)) > 0 Then
            ' Language code 0 keeps the designer's "Comment:" caption. Otherwise the code 22 row
            ' replaces it.
            If rptSettings.LanguageCode > 0 Then
                DsPrint.MoveFirst()
                Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 22
                    DsPrint.MoveNext()
                Loop
                LComment.Text = DsPrint.Fields("Description").Value
            End If
            EnComment.Text = rptSettings.Comment
        Else
            EnComment.Visible = False
            LComment.Visible = False
            ' Hiding alone would still reserve the band's design height of about 0.48. The band
            ' and its controls are also shrunk to 0.001.
            LComment.Top = 0.001!
            EnComment.Height = 0.001!
            EnComment.Top = 0.001!
            GroupHeader1.Height = 0.001!
            GroupHeader1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Runs once per record. All of the Detail1 controls are shared between records, so every
    ''' visibility, text and position this method uses is set again on each call.
    ''' </summary>
    Private Sub Detail_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        If rptSettings.Titles Then
            ' With Titles and Common, "Wall Squat" and the common name "Squat" print as "Wall
            ' Squat (Squat)". Without Titles, the common name is used when present.
            EnExerTitle.Text = Exercise.Exercise_Description
            If rptSettings.Common Then
                If Len(Exercise.Common_Name) > 0 Then
                    EnExerTitle.Text = EnExerTitle.Text & " (" & Exercise.Common_Name & ")"
                End If
            End If
        Else
            If rptSettings.Common Then
                If Len(Exercise.Common_Name) > 0 Then
                    EnExerTitle.Text = Exercise.Common_Name
                Else
                    EnExerTitle.Text = Exercise.Exercise_Description
                End If
            Else
                ' With Titles and Common both off, the title text is empty. The exercise number
                ' may still be added to it below.
                EnExerTitle.Text = ""
            End If
        End If
        If rptSettings.ExerciseNumbers Then
            ' Str puts a leading space before a positive number and Trim removes it; counter 7 on
            ' a "U" exercise gives "U7 - " plus the title.
            EnExerTitle.Text = IIf(Exercise.Exercise_Code = "U", "U", "") & _
            Trim(Str(Exercise.Exercise_Counter)) & " - " & EnExerTitle.Text
        End If
        If rptSettings.LanguageCode > 0 Then
            DsPrint.MoveFirst()
            ' Code 14 supplies the translated "Special Instructions:" heading. Language code 0
            ' leaves the designer text.
            Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 14
                DsPrint.MoveNext()
            Loop
            LSpecial.Text = DsPrint.Fields("Description").Value
        End If
        ' PrintText governs both the instructions and the special instructions. The special block
        ' is also hidden below when PrintText is off.
        If rptSettings.PrintText Then
            EnInstructions.Text = Exercise.GetInstructions()
            If Exercise.HasSpecial Then
                EnSpecial.Text = Exercise.GetSpecialInstructions
            Else
                ' With no special notes the section is cut to 6.042, the design top of EnPerform,
                ' before EnPerform is moved up below.
                Me.Detail1.Height = EnPerform.Top
            End If
        Else
            EnInstructions.Visible = False
        End If
        If rptSettings.PrintSetsReps Then
            ' PrintBlanks is passed through to GetPerform, which builds the sets and reps text.
            EnPerform.Text = Exercise.GetPerform(rptSettings.PrintBlanks)
        Else
            EnPerform.Visible = False
        End If
        ' Stacks the special label, special text and sets/reps below the instructions with 0.02
        ' gaps; for example 5.252 + 0.262 + 0.02 puts LSpecial at 5.534.
        EnInstructions.Top = 5.252!
        ' The special block is shown only when the exercise has special notes and PrintText is on;
        ' otherwise EnPerform moves up to take its place.
        If Exercise.HasSpecial And rptSettings.PrintText Then
            LSpecial.Top = Me.EnInstructions.Top + Me.EnInstructions.Height + 0.02
            EnSpecial.Top = Me.LSpecial.Top + Me.LSpecial.Height + 0.02
            Me.EnPerform.Top = Me.EnSpecial.Top + Me.EnSpecial.Height + 0.02
            LSpecial.Visible = True
            EnSpecial.Visible = True
        Else
            LSpecial.Visible = False
            EnSpecial.Visible = False
            ' With no special block, EnPerform sits at 5.252 + 0.262 + 0.02 = 5.534.
            Me.EnPerform.Top = Me.EnInstructions.Top + Me.EnInstructions.Height + 0.02
        End If
        ' Color pictures fill a 2x2 grid of 3.85 x 2.17 slots; ImageA is always loaded, and B, C
        ' and D are hidden when their file name is Nothing or empty.
        If Exercise.HasColorPics Then
            ' The picture controls are shared by every detail record, so earlier images are
            ' cleared before this exercise's pictures load.
            ImPic.Visible = False
            ' The four picture slots are cleared first, so a slot that is skipped or fails to load
            ' shows nothing rather than the previous exercise's image.
            ImageA.Image = Nothing
            ImageB.Image = Nothing
            ImageC.Image = Nothing
            ImageD.Image = Nothing
            Try
                ImageA.Visible = True
                LImageA.Visible = True
                Exercise.LoadColorPic(ImageA.Image, PicPath & Exercise.Image1, ImageA.Size)
                ' OrElse stops Length from being read when Image2 is Nothing. Slots C and D use
                ' the same test.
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
                    ' With no third picture the text starts under the top row: 0.252 + 2.17 + 0.25
                    ' = 2.672. This replaces the placement made above, and these rows are stacked
                    ' without the 0.02 gap.
                    EnInstructions.Top = Me.ImageB.Top + Me.ImageB.Height + 0.25
                    ' These rows are stacked from the controls' design heights without gaps. For
                    ' example, LSpecial goes to 2.672 + 0.262 = 2.934.
                    LSpecial.Top = Me.EnInstructions.Top + Me.EnInstructions.Height
                    EnSpecial.Top = Me.LSpecial.Top + Me.LSpecial.Height
                    EnPerform.Top = Me.EnSpecial.Top + Me.EnSpecial.Height
                Else
                    ImageC.Visible = True
                    LImageC.Visible = True
                    Exercise.LoadColorPic(ImageC.Image, PicPath & Exercise.Image3, ImageC.Size)
                    ' With a third picture the text starts under the bottom row: 2.422 + 2.17 +
                    ' 0.05 = 4.642.
                    EnInstructions.Top = Me.ImageC.Top + Me.ImageC.Height + 0.05
                    LSpecial.Top = Me.EnInstructions.Top + Me.EnInstructions.Height
                    EnSpecial.Top = Me.LSpecial.Top + Me.LSpecial.Height
                    EnPerform.Top = Me.EnSpecial.Top + Me.EnSpecial.Height
                End If
                ' The fourth slot does not affect text placement, because the text position is
                ' chosen only by whether Image3 exists.
                If Exercise.Image4 Is Nothing OrElse Exercise.Image4.Length = 0 Then
                    ImageD.Visible = False
                    LImageD.Visible = False
                Else
                    ImageD.Visible = True
                    LImageD.Visible = True
                    Exercise.LoadColorPic(ImageD.Image, PicPath & Exercise.Image4, ImageD.Size)
                End If
            Catch ex As Exception
                ' A failure in any load logs the message and places the text at 4.642, as if a
                ' third picture were present. Slots not yet reached keep the visibility they had
                ' for the previous record, but their images are already cleared.
                WriteEvent(ex.Message)
                EnInstructions.Top = Me.ImageC.Top + Me.ImageC.Height + 0.05
                LSpecial.Top = Me.EnInstructions.Top + Me.EnInstructions.Height
                EnSpecial.Top = Me.LSpecial.Top + Me.LSpecial.Height
                EnPerform.Top = Me.EnSpecial.Top + Me.EnSpecial.Height
            End Try
        Else
            ' The single picture is shown and all four grid slots and their captions are hidden.
            ImPic.Visible = True
            ImageA.Visible = False
            ImageB.Visible = False
            ImageC.Visible = False
            ImageD.Visible = False
            LImageA.Visible = False
            LImageB.Visible = False
            LImageC.Visible = False
            LImageD.Visible = False
            ' Size, position and SizeMode are reset for every record because the alignment
            ' branches below change the shared control.
            ImPic.SizeMode = SectionReportModel.SizeModes.Stretch
            ImPic.Width = 5.0!
            ImPic.Height = 5.0!
            ImPic.Left = 1.12!
            ' Alignment "S" keeps the 5 x 5 stretched size set above.
            If Exercise.Alignment = "S" Then
                'ignore
            ElseIf Exercise.Alignment = "V" Then
                ' A "V" picture is narrowed to 5.0 * 0.625 = 3.125 and moved right to a left of
                ' 1.62.
                ImPic.Width = ImPic.Width * 0.625
                ImPic.Left = ImPic.Left + 0.5
            ElseIf Exercise.Alignment = "H" Then
                ' An "H" picture keeps its 5.0 width and gets a height of 3.125; an unknown
                ' alignment code keeps 5 x 5 but zooms instead of stretching.
                ImPic.Height = ImPic.Width * 0.625
            Else
                ImPic.SizeMode = SectionReportModel.SizeModes.Zoom
            End If
            ' The picture is cleared before the load, so if the load throws, the slot stays empty
            ' instead of showing the previous exercise's picture.
            ImPic.Image = Nothing
            Try
                ' IIf evaluates both arguments, so both GetExportImage and GetImage run before one
                ' result is chosen.
                ImPic.Image = IIf(rptSettings.ExportFlag, Exercise.GetExportImage, Exercise.GetImage)
            Catch ex As Exception
                ' A failed image load is only logged. The record still prints with its text and an
                ' empty picture.
                WriteEvent(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs once for each detail record that is printed, after its Format handler.
    ''' </summary>
    Private Sub Detail1_BeforePrint(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.BeforePrint
        RecCounter = RecCounter + 1
        ' TotalCounter is only incremented in the code shown; nothing resets it.
        TotalCounter = TotalCounter + 1
    End Sub

    ''' <summary>
    ''' Declared after the handler that uses it, which is allowed for class fields in Visual Basic.
    ''' </summary>
    Private TotalCounter As Short = 0

    ''' <summary>
    ''' Runs on every page and repeats all of its DsPrint lookups each time.
    ''' </summary>
    Private Sub PageFooter_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format
        LIssuer.Text = rptSettings.IssuedBy
        ' The second argument, an empty string, is the default passed to GetReg for FacilityInfo.
        LFacility.Text = GetReg("FacilityInfo", "")
        DsPrint.MoveFirst()
        ' EOF is checked first with OrElse, so no field is read past the last row. If no code 6
        ' row exists, LWarning keeps its resource text.
        Do Until DsPrint.EOF OrElse (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 6)
            DsPrint.MoveNext()
        Loop
        If Not DsPrint.EOF Then LWarning.Text = DsPrint.Fields("Description").Value
        ' The code 29 text is added on its own line only when the program includes elastic
        ' exercises.
        If Exercises.HasElastic Then
            DsPrint.MoveFirst()
            Do Until DsPrint.EOF OrElse (DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 29)
                DsPrint.MoveNext()
            Loop
            ' The code 29 row goes on its own line after the code 6 text. Its text is added only
            ' when that row exists.
            If Not DsPrint.EOF Then LWarning.Text = LWarning.Text + vbCrLf + DsPrint.Fields("Description").Value
        End If
        DsPrint.MoveFirst()
        Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 4
            DsPrint.MoveNext()
            ' A missing row for code 4, 5 or 7 is logged and ends the handler, so the footer
            ' labels not yet set keep their earlier text.
            If DsPrint.EOF Then
                WriteEvent("Missing Print List Values")
                Exit Sub
            End If
        Loop
        ' Code 4 supplies the translated "Issued By:" caption.
        Lissued.Text = DsPrint.Fields("Description").Value
        DsPrint.MoveFirst()
        Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 5
            DsPrint.MoveNext()
            If DsPrint.EOF Then
                WriteEvent("Missing Print List Values")
                Exit Sub
            End If
        Loop
        If rptSettings.NoSignature Then
            LSignature.Text = ""
        Else
            ' The translated caption is followed by a fixed underline for the signature.
            LSignature.Text = DsPrint.Fields("Description").Value & " ___________________________"
        End If
        DsPrint.MoveFirst()
        Do Until DsPrint.Fields("LanguageCode").Value = rptSettings.LanguageCode And DsPrint.Fields("Code").Value = 7
            DsPrint.MoveNext()
            If DsPrint.EOF Then
                WriteEvent("Missing Print List Values")
                Exit Sub
            End If
        Loop
        LCopyright.Text = DsPrint.Fields("Description").Value & " Copyright 1995-2019 ElteTo Systems, Inc."
    End Sub

    ''' <summary>
    ''' Fires after every page. After the first page the assignment sets NewPage to the value it
    ''' already has.
    ''' </summary>
    Private Sub RPExercises1_PageEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.PageEnd
        ' Only the first page is followed by the break that Detail1.NewPage forces; from its end
        ' on, no break is forced after a detail record.
        Me.Detail1.NewPage = SectionReportModel.NewPage.None
    End Sub

End Class
