Imports GrapeCity.ActiveReports.SectionReportModel

Partial Class RPExercises3
    Inherits GrapeCity.ActiveReports.SectionReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Private WithEvents PageHeader1 As PageHeader
    Private WithEvents Detail1 As Detail
    Private WithEvents PageFooter1 As PageFooter
    Private WithEvents ImLogo As Picture
    Private WithEvents LClientName As Label
    Private WithEvents LTitle As Label
    Private WithEvents LDateName As Label
    Private WithEvents LDate As Label
    Private WithEvents LPage As Label
    Private WithEvents LPageName As Label
    Private WithEvents LFacility As Label
    Private WithEvents LCopyright As Label
    Private WithEvents LIssuer As Label
    Private WithEvents Lissued As Label
    Private WithEvents GroupHeader1 As GroupHeader
    Private WithEvents GroupFooter1 As GroupFooter
    Private WithEvents LComment As Label
    Private WithEvents EnComment As TextBox
    Private WithEvents EnExerTitle As TextBox
    Private WithEvents EnInstructions As TextBox
    Private WithEvents LSpecial As TextBox
    Private WithEvents EnSpecial As TextBox
    Private WithEvents EnPerform As TextBox
    Private WithEvents ImageA As Picture
    Private WithEvents ImageB As Picture
    Private WithEvents ImageC As Picture
    Private WithEvents ImageD As Picture
    Private WithEvents LImageA As Label
    Private WithEvents LImageB As Label
    Private WithEvents LImageC As Label
    Private WithEvents LImageD As Label
    Private WithEvents Line As GrapeCity.ActiveReports.SectionReportModel.Line
    Private WithEvents ImPic As Picture
    Public rptSettings As CRptSettings
    Public Exercises As CExercises
    Private Exercise As CExercise
    Private Counter As Short = 0
    Private Page As Short = 1
    Private RecCounter As Short = 0
    Private TotalCounter As Short = 0
    Private PrintCounter As Short = 0
    Private WithEvents LSignature As Label
    Private WithEvents LWarning As TextBox
    Private PrintedCounter As Short = 0
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RPExercises3))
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
        Me.ImPic = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.LFacility = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LCopyright = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LIssuer = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Lissued = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LSignature = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.LComment = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.EnComment = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.LWarning = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        CType(Me.ImLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LClientName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LDateName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LPageName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnExerTitle, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.ImPic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LFacility, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LCopyright, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LIssuer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lissued, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LComment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnComment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.ImLogo, Me.LClientName, Me.LTitle, Me.LDateName, Me.LDate, Me.LPage, Me.LPageName})
        Me.PageHeader1.Height = 0.6796666!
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
        Me.LClientName.Height = 0.2!
        Me.LClientName.HyperLink = Nothing
        Me.LClientName.Left = 1.938!
        Me.LClientName.Name = "LClientName"
        Me.LClientName.Style = "text-align: center"
        Me.LClientName.Text = "LClientName"
        Me.LClientName.Top = 0.2!
        Me.LClientName.Width = 4.323!
        '
        'LTitle
        '
        Me.LTitle.Height = 0.2!
        Me.LTitle.HyperLink = Nothing
        Me.LTitle.Left = 3.281!
        Me.LTitle.Name = "LTitle"
        Me.LTitle.Style = "font-size: 9.75pt; font-weight: bold; text-align: center"
        Me.LTitle.Text = "Exercise Program For:"
        Me.LTitle.Top = 0!
        Me.LTitle.Width = 1.531!
        '
        'LDateName
        '
        Me.LDateName.Height = 0.2!
        Me.LDateName.HyperLink = Nothing
        Me.LDateName.Left = 6.500999!
        Me.LDateName.Name = "LDateName"
        Me.LDateName.Style = "text-align: left"
        Me.LDateName.Text = "Date:"
        Me.LDateName.Top = 0!
        Me.LDateName.Width = 0.4159999!
        '
        'LDate
        '
        Me.LDate.Height = 0.2!
        Me.LDate.HyperLink = Nothing
        Me.LDate.Left = 6.916999!
        Me.LDate.Name = "LDate"
        Me.LDate.Style = "text-align: left"
        Me.LDate.Text = "12/31/2099"
        Me.LDate.Top = 0!
        Me.LDate.Width = 0.823!
        '
        'LPage
        '
        Me.LPage.Height = 0.2!
        Me.LPage.HyperLink = Nothing
        Me.LPage.Left = 6.916999!
        Me.LPage.Name = "LPage"
        Me.LPage.Style = "text-align: left"
        Me.LPage.Text = "1 of 3"
        Me.LPage.Top = 0.2!
        Me.LPage.Width = 0.823!
        '
        'LPageName
        '
        Me.LPageName.Height = 0.2!
        Me.LPageName.HyperLink = Nothing
        Me.LPageName.Left = 6.500999!
        Me.LPageName.Name = "LPageName"
        Me.LPageName.Style = "text-align: left"
        Me.LPageName.Text = "Page:"
        Me.LPageName.Top = 0.2!
        Me.LPageName.Width = 0.4159999!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.EnExerTitle, Me.EnInstructions, Me.LSpecial, Me.EnSpecial, Me.EnPerform, Me.ImageA, Me.ImageB, Me.ImageC, Me.ImageD, Me.LImageA, Me.LImageB, Me.LImageC, Me.LImageD, Me.ImPic, Me.Line})
        Me.Detail1.Height = 2.585417!
        Me.Detail1.KeepTogether = True
        Me.Detail1.Name = "Detail1"
        '
        'EnExerTitle
        '
        Me.EnExerTitle.CanShrink = True
        Me.EnExerTitle.Height = 0.2!
        Me.EnExerTitle.Left = 3.956!
        Me.EnExerTitle.Name = "EnExerTitle"
        Me.EnExerTitle.Style = "font-size: 9.75pt; font-weight: bold"
        Me.EnExerTitle.Text = "EnExerTitle"
        Me.EnExerTitle.Top = 0!
        Me.EnExerTitle.Width = 3.627!
        '
        'EnInstructions
        '
        Me.EnInstructions.CanShrink = True
        Me.EnInstructions.Height = 0.2!
        Me.EnInstructions.Left = 3.956!
        Me.EnInstructions.Name = "EnInstructions"
        Me.EnInstructions.Style = "font-size: 9.75pt; font-weight: normal"
        Me.EnInstructions.Text = "EnInstructions"
        Me.EnInstructions.Top = 0.252!
        Me.EnInstructions.Width = 3.784001!
        '
        'LSpecial
        '
        Me.LSpecial.CanShrink = True
        Me.LSpecial.Height = 0.2!
        Me.LSpecial.Left = 3.956!
        Me.LSpecial.Name = "LSpecial"
        Me.LSpecial.Style = "font-size: 9.75pt; font-weight: bold; text-decoration: underline"
        Me.LSpecial.Text = "Special Instructions:"
        Me.LSpecial.Top = 0.514!
        Me.LSpecial.Width = 3.73!
        '
        'EnSpecial
        '
        Me.EnSpecial.CanShrink = True
        Me.EnSpecial.Height = 0.2!
        Me.EnSpecial.Left = 4.05!
        Me.EnSpecial.Name = "EnSpecial"
        Me.EnSpecial.Style = "font-size: 9.75pt; font-weight: normal"
        Me.EnSpecial.Text = "EnSpecial"
        Me.EnSpecial.Top = 0.714!
        Me.EnSpecial.Width = 3.690001!
        '
        'EnPerform
        '
        Me.EnPerform.CanShrink = True
        Me.EnPerform.Height = 0.2!
        Me.EnPerform.Left = 3.956!
        Me.EnPerform.Name = "EnPerform"
        Me.EnPerform.Style = "font-size: 9.75pt; font-weight: normal"
        Me.EnPerform.Text = "EnPerform"
        Me.EnPerform.Top = 0.976!
        Me.EnPerform.Width = 3.73!
        '
        'ImageA
        '
        Me.ImageA.Height = 1.1!
        Me.ImageA.HyperLink = Nothing
        Me.ImageA.ImageData = Nothing
        Me.ImageA.Left = 0!
        Me.ImageA.LineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ImageA.LineWeight = 1.0!
        Me.ImageA.Name = "ImageA"
        Me.ImageA.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImageA.Top = 0!
        Me.ImageA.Width = 1.94!
        '
        'ImageB
        '
        Me.ImageB.Height = 1.1!
        Me.ImageB.HyperLink = Nothing
        Me.ImageB.ImageData = Nothing
        Me.ImageB.Left = 1.938!
        Me.ImageB.LineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ImageB.LineWeight = 1.0!
        Me.ImageB.Name = "ImageB"
        Me.ImageB.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImageB.Top = 0!
        Me.ImageB.Width = 1.94!
        '
        'ImageC
        '
        Me.ImageC.Height = 1.1!
        Me.ImageC.HyperLink = Nothing
        Me.ImageC.ImageData = Nothing
        Me.ImageC.Left = 0!
        Me.ImageC.LineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ImageC.LineWeight = 1.0!
        Me.ImageC.Name = "ImageC"
        Me.ImageC.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImageC.Top = 1.1!
        Me.ImageC.Width = 1.94!
        '
        'ImageD
        '
        Me.ImageD.Height = 1.1!
        Me.ImageD.HyperLink = Nothing
        Me.ImageD.ImageData = Nothing
        Me.ImageD.Left = 1.94!
        Me.ImageD.LineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ImageD.LineWeight = 1.0!
        Me.ImageD.Name = "ImageD"
        Me.ImageD.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImageD.Top = 1.1!
        Me.ImageD.Width = 1.94!
        '
        'LImageA
        '
        Me.LImageA.Height = 0.2!
        Me.LImageA.HyperLink = Nothing
        Me.LImageA.Left = 0!
        Me.LImageA.Name = "LImageA"
        Me.LImageA.Style = "font-size: 8.25pt"
        Me.LImageA.Text = "1)"
        Me.LImageA.Top = 0!
        Me.LImageA.Width = 0.187!
        '
        'LImageB
        '
        Me.LImageB.Height = 0.2!
        Me.LImageB.HyperLink = Nothing
        Me.LImageB.Left = 1.94!
        Me.LImageB.Name = "LImageB"
        Me.LImageB.Style = "font-size: 8.25pt"
        Me.LImageB.Text = "2)"
        Me.LImageB.Top = 0!
        Me.LImageB.Width = 0.187!
        '
        'LImageC
        '
        Me.LImageC.Height = 0.2!
        Me.LImageC.HyperLink = Nothing
        Me.LImageC.Left = 0!
        Me.LImageC.Name = "LImageC"
        Me.LImageC.Style = "font-size: 8.25pt"
        Me.LImageC.Text = "3)"
        Me.LImageC.Top = 1.1!
        Me.LImageC.Width = 0.187!
        '
        'LImageD
        '
        Me.LImageD.Height = 0.2!
        Me.LImageD.HyperLink = Nothing
        Me.LImageD.Left = 1.938!
        Me.LImageD.Name = "LImageD"
        Me.LImageD.Style = "font-size: 8.25pt"
        Me.LImageD.Text = "4)"
        Me.LImageD.Top = 1.1!
        Me.LImageD.Width = 0.187!
        '
        'ImPic
        '
        Me.ImPic.Height = 2.5!
        Me.ImPic.HyperLink = Nothing
        Me.ImPic.ImageData = Nothing
        Me.ImPic.Left = 0!
        Me.ImPic.LineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ImPic.LineWeight = 1.0!
        Me.ImPic.Name = "ImPic"
        Me.ImPic.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImPic.Top = 0!
        Me.ImPic.Width = 2.5!
        '
        'Line
        '
        Me.Line.Height = 0!
        Me.Line.Left = 0!
        Me.Line.LineWeight = 3.0!
        Me.Line.Name = "Line"
        Me.Line.Top = 2.575!
        Me.Line.Width = 7.75!
        Me.Line.X1 = 0!
        Me.Line.X2 = 7.75!
        Me.Line.Y1 = 2.575!
        Me.Line.Y2 = 2.575!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.LFacility, Me.LCopyright, Me.LIssuer, Me.Lissued, Me.LSignature, Me.LWarning})
        Me.PageFooter1.Height = 0.8200001!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'LFacility
        '
        Me.LFacility.Height = 0.2!
        Me.LFacility.HyperLink = Nothing
        Me.LFacility.Left = 0!
        Me.LFacility.Name = "LFacility"
        Me.LFacility.Style = "font-size: 9.75pt; font-weight: bold; text-align: left"
        Me.LFacility.Text = "LFacility"
        Me.LFacility.Top = 0.55!
        Me.LFacility.Width = 4.156!
        '
        'LCopyright
        '
        Me.LCopyright.Height = 0.159!
        Me.LCopyright.HyperLink = Nothing
        Me.LCopyright.Left = 4.156!
        Me.LCopyright.Name = "LCopyright"
        Me.LCopyright.Style = "font-size: 6.75pt; font-weight: bold"
        Me.LCopyright.Text = "Except as to user supplied materials, Copyright 1995-2019 ElteTo Systems, Inc."
        Me.LCopyright.Top = 0.55!
        Me.LCopyright.Width = 3.584!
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
        Me.LIssuer.Width = 3.626!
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
        'LSignature
        '
        Me.LSignature.Height = 0.1875!
        Me.LSignature.HyperLink = Nothing
        Me.LSignature.Left = 4.74!
        Me.LSignature.Name = "LSignature"
        Me.LSignature.Style = "font-size: 9.75pt; font-weight: bold"
        Me.LSignature.Text = "Signature: ____________________________"
        Me.LSignature.Top = 0.012!
        Me.LSignature.Width = 3.0!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.LComment, Me.EnComment})
        Me.GroupHeader1.Height = 0.4!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'LComment
        '
        Me.LComment.Height = 0.2!
        Me.LComment.HyperLink = Nothing
        Me.LComment.Left = 0!
        Me.LComment.Name = "LComment"
        Me.LComment.Style = "font-size: 9.75pt; font-weight: bold; text-align: left; text-decoration: underline" &
    ""
        Me.LComment.Text = "Comment:"
        Me.LComment.Top = 0!
        Me.LComment.Width = 1.530999!
        '
        'EnComment
        '
        Me.EnComment.Height = 0.2!
        Me.EnComment.Left = 0!
        Me.EnComment.Name = "EnComment"
        Me.EnComment.Text = "TextBox1"
        Me.EnComment.Top = 0.2!
        Me.EnComment.Width = 7.74!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Height = 0!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'LWarning
        '
        Me.LWarning.CanShrink = True
        Me.LWarning.Height = 0.35!
        Me.LWarning.Left = 0!
        Me.LWarning.Name = "LWarning"
        Me.LWarning.Style = "font-size: 6.75pt; font-weight: bold"
        Me.LWarning.Text = resources.GetString("LWarning.Text")
        Me.LWarning.Top = 0.2!
        Me.LWarning.Width = 7.734!
        '
        'RPExercises3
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
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font-si" &
            "ze: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic", "Hea" &
            "ding2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.ImLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LClientName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LDateName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LPageName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnExerTitle, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.ImPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LFacility, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LCopyright, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LIssuer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lissued, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LSignature, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LComment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnComment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub

End Class
