Partial Public Class RPDateGrid
    Inherits GrapeCity.ActiveReports.SectionReport

	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RPDateGrid))
		Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader
      Me.ImLogo = New GrapeCity.ActiveReports.SectionReportModel.Picture
      Me.LTitle = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.LDateName = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.LDate = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.LPageName = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.LPage = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.LClientName = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail
      Me.S6 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.S5 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.S4 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.S3 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.S2 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.S1 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.ImageA = New GrapeCity.ActiveReports.SectionReportModel.Picture
      Me.ImageB = New GrapeCity.ActiveReports.SectionReportModel.Picture
      Me.ImageC = New GrapeCity.ActiveReports.SectionReportModel.Picture
      Me.EnExerTitle = New GrapeCity.ActiveReports.SectionReportModel.TextBox
      Me.EnPerform = New GrapeCity.ActiveReports.SectionReportModel.TextBox
      Me.LImageA = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.LImageB = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.LImageC = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.ImageD = New GrapeCity.ActiveReports.SectionReportModel.Picture
      Me.LImageD = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.BLine = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.L1 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L2 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L3 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L4 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L5 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L6 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L7 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L8 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L14 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L13 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L12 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L11 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L10 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L9 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.Shape17 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape15 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape16 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.L15 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.Shape18 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape19 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape20 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape21 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.L21 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L20 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L19 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L18 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L17 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L16 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.Shape24 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape22 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape23 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.L22 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.Shape25 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape26 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape27 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape28 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.L28 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L27 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L26 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L25 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L24 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L23 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.Shape31 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape29 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape30 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.L29 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.Shape32 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape33 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape34 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape35 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.L35 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L34 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L33 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L32 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L31 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L30 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.Shape38 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape36 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape37 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.L36 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.Shape39 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape40 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape41 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape42 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.L42 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L41 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L40 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L39 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L38 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.L37 = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.Shape1 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape2 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape3 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape4 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape5 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape6 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape7 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape8 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape9 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape10 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape11 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape12 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape13 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.Shape14 = New GrapeCity.ActiveReports.SectionReportModel.Shape
      Me.LI1 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI2 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI3 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI4 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI5 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI6 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI7 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI8 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI9 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI10 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI11 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI12 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI18 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI17 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI16 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI15 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI14 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI13 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI24 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI23 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI22 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI21 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI20 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI19 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI30 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI29 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI28 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI27 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI26 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI25 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI36 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI35 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI34 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI33 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI32 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.LI31 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.Line2 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.Line3 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.Line4 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.Line5 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.Line6 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.Line1 = New GrapeCity.ActiveReports.SectionReportModel.Line
      Me.ImPic = New GrapeCity.ActiveReports.SectionReportModel.Picture
      Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter
      Me.Lissued = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.LIssuer = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.LCopyright = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.LFacility = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.LSignature = New GrapeCity.ActiveReports.SectionReportModel.Label
      Me.LWarning = New GrapeCity.ActiveReports.SectionReportModel.TextBox
      CType(Me.ImLogo, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.LTitle, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.LDateName, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.LDate, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.LPageName, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.LPage, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.LClientName, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.ImageA, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.ImageB, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.ImageC, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.EnExerTitle, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.EnPerform, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.LImageA, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.LImageB, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.LImageC, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.ImageD, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.LImageD, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L1, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L2, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L3, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L4, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L5, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L6, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L7, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L8, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L14, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L13, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L12, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L11, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L10, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L9, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L15, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L21, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L20, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L19, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L18, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L17, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L16, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L22, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L28, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L27, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L26, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L25, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L24, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L23, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L29, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L35, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L34, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L33, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L32, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L31, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L30, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L36, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L42, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L41, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L40, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L39, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L38, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.L37, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.ImPic, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.Lissued, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.LIssuer, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.LCopyright, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.LFacility, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.LSignature, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.LWarning, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
      '
      'PageHeader1
      '
      Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.ImLogo, Me.LTitle, Me.LDateName, Me.LDate, Me.LPageName, Me.LPage, Me.LClientName})
      Me.PageHeader1.Height = 0.6666666!
      Me.PageHeader1.Name = "PageHeader1"
      '
      'ImLogo
      '
      Me.ImLogo.Height = 0.638!
      Me.ImLogo.ImageData = Nothing
      Me.ImLogo.Left = 0.0!
      Me.ImLogo.Name = "ImLogo"
      Me.ImLogo.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
      Me.ImLogo.Top = 0.0!
      Me.ImLogo.Width = 1.938!
      '
      'LTitle
      '
      Me.LTitle.Height = 0.2!
      Me.LTitle.HyperLink = Nothing
      Me.LTitle.Left = 3.281!
      Me.LTitle.Name = "LTitle"
      Me.LTitle.Style = "font-size: 9.75pt; font-weight: bold; text-align: center"
      Me.LTitle.Text = "Date Grid For:"
      Me.LTitle.Top = 0.0!
      Me.LTitle.Width = 1.531!
      '
      'LDateName
      '
      Me.LDateName.Height = 0.2!
      Me.LDateName.HyperLink = Nothing
      Me.LDateName.Left = 6.5!
      Me.LDateName.Name = "LDateName"
      Me.LDateName.Style = "text-align: left"
      Me.LDateName.Text = "Date:"
      Me.LDateName.Top = 0.0!
      Me.LDateName.Width = 0.4169998!
      '
      'LDate
      '
      Me.LDate.Height = 0.2!
      Me.LDate.HyperLink = Nothing
      Me.LDate.Left = 6.917!
      Me.LDate.Name = "LDate"
      Me.LDate.Style = "text-align: left"
      Me.LDate.Text = "12/31/2099"
      Me.LDate.Top = 0.0!
      Me.LDate.Width = 0.823!
      '
      'LPageName
      '
      Me.LPageName.Height = 0.2!
      Me.LPageName.HyperLink = Nothing
      Me.LPageName.Left = 6.5!
      Me.LPageName.Name = "LPageName"
      Me.LPageName.Style = "text-align: left"
      Me.LPageName.Text = "Page:"
      Me.LPageName.Top = 0.2!
      Me.LPageName.Width = 0.4169998!
      '
      'LPage
      '
      Me.LPage.Height = 0.2!
      Me.LPage.HyperLink = Nothing
      Me.LPage.Left = 6.917!
      Me.LPage.Name = "LPage"
      Me.LPage.Style = "text-align: left"
      Me.LPage.Text = "1 of 3"
      Me.LPage.Top = 0.2!
      Me.LPage.Width = 0.823!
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
      'Detail1
      '
      Me.Detail1.CanShrink = True
      Me.Detail1.ColumnSpacing = 0.0!
      Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.S6, Me.S5, Me.S4, Me.S3, Me.S2, Me.S1, Me.ImageA, Me.ImageB, Me.ImageC, Me.EnExerTitle, Me.EnPerform, Me.LImageA, Me.LImageB, Me.LImageC, Me.ImageD, Me.LImageD, Me.BLine, Me.L1, Me.L2, Me.L3, Me.L4, Me.L5, Me.L6, Me.L7, Me.L8, Me.L14, Me.L13, Me.L12, Me.L11, Me.L10, Me.L9, Me.Shape17, Me.Shape15, Me.Shape16, Me.L15, Me.Shape18, Me.Shape19, Me.Shape20, Me.Shape21, Me.L21, Me.L20, Me.L19, Me.L18, Me.L17, Me.L16, Me.Shape24, Me.Shape22, Me.Shape23, Me.L22, Me.Shape25, Me.Shape26, Me.Shape27, Me.Shape28, Me.L28, Me.L27, Me.L26, Me.L25, Me.L24, Me.L23, Me.Shape31, Me.Shape29, Me.Shape30, Me.L29, Me.Shape32, Me.Shape33, Me.Shape34, Me.Shape35, Me.L35, Me.L34, Me.L33, Me.L32, Me.L31, Me.L30, Me.Shape38, Me.Shape36, Me.Shape37, Me.L36, Me.Shape39, Me.Shape40, Me.Shape41, Me.Shape42, Me.L42, Me.L41, Me.L40, Me.L39, Me.L38, Me.L37, Me.Shape1, Me.Shape2, Me.Shape3, Me.Shape4, Me.Shape5, Me.Shape6, Me.Shape7, Me.Shape8, Me.Shape9, Me.Shape10, Me.Shape11, Me.Shape12, Me.Shape13, Me.Shape14, Me.LI1, Me.LI2, Me.LI3, Me.LI4, Me.LI5, Me.LI6, Me.LI7, Me.LI8, Me.LI9, Me.LI10, Me.LI11, Me.LI12, Me.LI18, Me.LI17, Me.LI16, Me.LI15, Me.LI14, Me.LI13, Me.LI24, Me.LI23, Me.LI22, Me.LI21, Me.LI20, Me.LI19, Me.LI30, Me.LI29, Me.LI28, Me.LI27, Me.LI26, Me.LI25, Me.LI36, Me.LI35, Me.LI34, Me.LI33, Me.LI32, Me.LI31, Me.Line2, Me.Line3, Me.Line4, Me.Line5, Me.Line6, Me.Line1, Me.ImPic})
      Me.Detail1.Height = 8.751667!
      Me.Detail1.KeepTogether = True
      Me.Detail1.Name = "Detail1"
      '
      'S6
      '
      Me.S6.Height = 0.4169999!
      Me.S6.Left = 4.338!
      Me.S6.Name = "S6"
      Me.S6.RoundingRadius = 9.999999!
      Me.S6.Top = 3.847!
      Me.S6.Width = 2.919!
      '
      'S5
      '
      Me.S5.Height = 0.4169999!
      Me.S5.Left = 4.338!
      Me.S5.Name = "S5"
      Me.S5.RoundingRadius = 9.999999!
      Me.S5.Top = 3.23!
      Me.S5.Width = 2.919!
      '
      'S4
      '
      Me.S4.Height = 0.4169999!
      Me.S4.Left = 4.338!
      Me.S4.Name = "S4"
      Me.S4.RoundingRadius = 9.999999!
      Me.S4.Top = 2.613!
      Me.S4.Width = 2.919!
      '
      'S3
      '
      Me.S3.Height = 0.4169999!
      Me.S3.Left = 4.338!
      Me.S3.Name = "S3"
      Me.S3.RoundingRadius = 9.999999!
      Me.S3.Top = 1.996!
      Me.S3.Width = 2.919!
      '
      'S2
      '
      Me.S2.Height = 0.4169999!
      Me.S2.Left = 4.338!
      Me.S2.Name = "S2"
      Me.S2.RoundingRadius = 9.999999!
      Me.S2.Top = 1.379!
      Me.S2.Width = 2.919!
      '
      'S1
      '
      Me.S1.Height = 0.4169999!
      Me.S1.Left = 4.338!
      Me.S1.Name = "S1"
      Me.S1.RoundingRadius = 9.999999!
      Me.S1.Top = 0.7620001!
      Me.S1.Width = 2.919!
      '
      'ImageA
      '
      Me.ImageA.Height = 2.18!
      Me.ImageA.ImageData = Nothing
      Me.ImageA.Left = 0.0!
      Me.ImageA.LineColor = System.Drawing.Color.Black
      Me.ImageA.LineStyle = GrapeCity.ActiveReports.SectionReportModel.LineStyle.Solid
      Me.ImageA.LineWeight = 1.0!
      Me.ImageA.Name = "ImageA"
      Me.ImageA.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
      Me.ImageA.Top = 1.490116E-08!
      Me.ImageA.Width = 3.88!
      '
      'ImageB
      '
      Me.ImageB.Height = 2.18!
      Me.ImageB.HyperLink = Nothing
      Me.ImageB.ImageData = Nothing
      Me.ImageB.Left = 0.0!
      Me.ImageB.LineColor = System.Drawing.Color.Black
      Me.ImageB.LineStyle = GrapeCity.ActiveReports.SectionReportModel.LineStyle.Solid
      Me.ImageB.LineWeight = 1.0!
      Me.ImageB.Name = "ImageB"
      Me.ImageB.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
      Me.ImageB.Top = 2.18!
      Me.ImageB.Width = 3.88!
      '
      'ImageC
      '
      Me.ImageC.Height = 2.18!
      Me.ImageC.HyperLink = Nothing
      Me.ImageC.ImageData = Nothing
      Me.ImageC.Left = 0.0!
      Me.ImageC.LineColor = System.Drawing.Color.Black
      Me.ImageC.LineStyle = GrapeCity.ActiveReports.SectionReportModel.LineStyle.Solid
      Me.ImageC.LineWeight = 1.0!
      Me.ImageC.Name = "ImageC"
      Me.ImageC.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
      Me.ImageC.Top = 4.36!
      Me.ImageC.Width = 3.88!
      '
      'EnExerTitle
      '
      Me.EnExerTitle.Height = 0.2!
      Me.EnExerTitle.Left = 3.88!
      Me.EnExerTitle.Name = "EnExerTitle"
      Me.EnExerTitle.Style = "font-size: 12pt; font-weight: bold"
      Me.EnExerTitle.Text = "EnExerTitle"
      Me.EnExerTitle.Top = 0.0!
      Me.EnExerTitle.Width = 3.933!
      '
      'EnPerform
      '
      Me.EnPerform.CanShrink = True
      Me.EnPerform.Height = 0.2!
      Me.EnPerform.Left = 3.955!
      Me.EnPerform.Name = "EnPerform"
      Me.EnPerform.Style = "font-size: 12pt; font-weight: normal"
      Me.EnPerform.Text = "EnPerform"
      Me.EnPerform.Top = 0.258!
      Me.EnPerform.Width = 3.679!
      '
      'LImageA
      '
      Me.LImageA.Height = 0.2!
      Me.LImageA.HyperLink = Nothing
      Me.LImageA.Left = 0.0!
      Me.LImageA.Name = "LImageA"
      Me.LImageA.Style = ""
      Me.LImageA.Text = "1)"
      Me.LImageA.Top = 0.0!
      Me.LImageA.Width = 0.187!
      '
      'LImageB
      '
      Me.LImageB.Height = 0.2!
      Me.LImageB.HyperLink = Nothing
      Me.LImageB.Left = 0.0!
      Me.LImageB.Name = "LImageB"
      Me.LImageB.Style = ""
      Me.LImageB.Text = "2)"
      Me.LImageB.Top = 2.18!
      Me.LImageB.Width = 0.187!
      '
      'LImageC
      '
      Me.LImageC.Height = 0.2!
      Me.LImageC.HyperLink = Nothing
      Me.LImageC.Left = 0.0!
      Me.LImageC.Name = "LImageC"
      Me.LImageC.Style = ""
      Me.LImageC.Text = "3)"
      Me.LImageC.Top = 4.379!
      Me.LImageC.Width = 0.187!
      '
      'ImageD
      '
      Me.ImageD.Height = 2.18!
      Me.ImageD.HyperLink = Nothing
      Me.ImageD.ImageData = Nothing
      Me.ImageD.Left = 0.0!
      Me.ImageD.LineColor = System.Drawing.Color.Black
      Me.ImageD.LineStyle = GrapeCity.ActiveReports.SectionReportModel.LineStyle.Solid
      Me.ImageD.LineWeight = 1.0!
      Me.ImageD.Name = "ImageD"
      Me.ImageD.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
      Me.ImageD.Top = 6.54!
      Me.ImageD.Width = 3.88!
      '
      'LImageD
      '
      Me.LImageD.Height = 0.2!
      Me.LImageD.HyperLink = Nothing
      Me.LImageD.Left = 0.0!
      Me.LImageD.Name = "LImageD"
      Me.LImageD.Style = ""
      Me.LImageD.Text = "4)"
      Me.LImageD.Top = 6.54!
      Me.LImageD.Width = 0.187!
      '
      'BLine
      '
      Me.BLine.Height = 0.0!
      Me.BLine.Left = 0.0!
      Me.BLine.LineWeight = 3.0!
      Me.BLine.Name = "BLine"
      Me.BLine.Top = 8.72!
      Me.BLine.Width = 7.813!
      Me.BLine.X1 = 0.0!
      Me.BLine.X2 = 7.813!
      Me.BLine.Y1 = 8.72!
      Me.BLine.Y2 = 8.72!
      '
      'L1
      '
      Me.L1.Height = 0.2!
      Me.L1.HyperLink = Nothing
      Me.L1.Left = 4.338!
      Me.L1.Name = "L1"
      Me.L1.Style = ""
      Me.L1.Text = "12/12"
      Me.L1.Top = 0.562!
      Me.L1.Width = 0.4170003!
      '
      'L2
      '
      Me.L2.Height = 0.2!
      Me.L2.HyperLink = Nothing
      Me.L2.Left = 4.755001!
      Me.L2.Name = "L2"
      Me.L2.Style = ""
      Me.L2.Text = "12/12"
      Me.L2.Top = 0.562!
      Me.L2.Width = 0.4170003!
      '
      'L3
      '
      Me.L3.Height = 0.2!
      Me.L3.HyperLink = Nothing
      Me.L3.Left = 5.172!
      Me.L3.Name = "L3"
      Me.L3.Style = ""
      Me.L3.Text = "12/12"
      Me.L3.Top = 0.562!
      Me.L3.Width = 0.4170003!
      '
      'L4
      '
      Me.L4.Height = 0.2!
      Me.L4.HyperLink = Nothing
      Me.L4.Left = 5.589!
      Me.L4.Name = "L4"
      Me.L4.Style = ""
      Me.L4.Text = "12/12"
      Me.L4.Top = 0.562!
      Me.L4.Width = 0.4170003!
      '
      'L5
      '
      Me.L5.Height = 0.2!
      Me.L5.HyperLink = Nothing
      Me.L5.Left = 6.006001!
      Me.L5.Name = "L5"
      Me.L5.Style = ""
      Me.L5.Text = "12/12"
      Me.L5.Top = 0.562!
      Me.L5.Width = 0.4170003!
      '
      'L6
      '
      Me.L6.Height = 0.2!
      Me.L6.HyperLink = Nothing
      Me.L6.Left = 6.423!
      Me.L6.Name = "L6"
      Me.L6.Style = ""
      Me.L6.Text = "12/12"
      Me.L6.Top = 0.562!
      Me.L6.Width = 0.4170003!
      '
      'L7
      '
      Me.L7.Height = 0.2!
      Me.L7.HyperLink = Nothing
      Me.L7.Left = 6.840001!
      Me.L7.Name = "L7"
      Me.L7.Style = ""
      Me.L7.Text = "12/12"
      Me.L7.Top = 0.562!
      Me.L7.Width = 0.4170003!
      '
      'L8
      '
      Me.L8.Height = 0.2!
      Me.L8.HyperLink = Nothing
      Me.L8.Left = 4.338!
      Me.L8.Name = "L8"
      Me.L8.Style = ""
      Me.L8.Text = "12/12"
      Me.L8.Top = 1.179!
      Me.L8.Width = 0.4170003!
      '
      'L14
      '
      Me.L14.Height = 0.2!
      Me.L14.HyperLink = Nothing
      Me.L14.Left = 6.84!
      Me.L14.Name = "L14"
      Me.L14.Style = ""
      Me.L14.Text = "12/12"
      Me.L14.Top = 1.179!
      Me.L14.Width = 0.4170003!
      '
      'L13
      '
      Me.L13.Height = 0.2!
      Me.L13.HyperLink = Nothing
      Me.L13.Left = 6.422999!
      Me.L13.Name = "L13"
      Me.L13.Style = ""
      Me.L13.Text = "12/12"
      Me.L13.Top = 1.179!
      Me.L13.Width = 0.4170003!
      '
      'L12
      '
      Me.L12.Height = 0.2!
      Me.L12.HyperLink = Nothing
      Me.L12.Left = 6.006!
      Me.L12.Name = "L12"
      Me.L12.Style = ""
      Me.L12.Text = "12/12"
      Me.L12.Top = 1.179!
      Me.L12.Width = 0.4170003!
      '
      'L11
      '
      Me.L11.Height = 0.2!
      Me.L11.HyperLink = Nothing
      Me.L11.Left = 5.589!
      Me.L11.Name = "L11"
      Me.L11.Style = ""
      Me.L11.Text = "12/12"
      Me.L11.Top = 1.179!
      Me.L11.Width = 0.4170003!
      '
      'L10
      '
      Me.L10.Height = 0.2!
      Me.L10.HyperLink = Nothing
      Me.L10.Left = 5.172!
      Me.L10.Name = "L10"
      Me.L10.Style = ""
      Me.L10.Text = "12/12"
      Me.L10.Top = 1.179!
      Me.L10.Width = 0.4170003!
      '
      'L9
      '
      Me.L9.Height = 0.2!
      Me.L9.HyperLink = Nothing
      Me.L9.Left = 4.755!
      Me.L9.Name = "L9"
      Me.L9.Style = ""
      Me.L9.Text = "12/12"
      Me.L9.Top = 1.179!
      Me.L9.Width = 0.4170003!
      '
      'Shape17
      '
      Me.Shape17.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape17.Height = 0.417!
      Me.Shape17.Left = 5.172001!
      Me.Shape17.Name = "Shape17"
      Me.Shape17.RoundingRadius = 9.999999!
      Me.Shape17.Top = 1.996!
      Me.Shape17.Width = 0.417!
      '
      'Shape15
      '
      Me.Shape15.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape15.Height = 0.417!
      Me.Shape15.Left = 4.338001!
      Me.Shape15.Name = "Shape15"
      Me.Shape15.RoundingRadius = 9.999999!
      Me.Shape15.Top = 1.996!
      Me.Shape15.Width = 0.417!
      '
      'Shape16
      '
      Me.Shape16.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape16.Height = 0.417!
      Me.Shape16.Left = 4.755001!
      Me.Shape16.Name = "Shape16"
      Me.Shape16.RoundingRadius = 9.999999!
      Me.Shape16.Top = 1.996!
      Me.Shape16.Width = 0.417!
      '
      'L15
      '
      Me.L15.Height = 0.2!
      Me.L15.HyperLink = Nothing
      Me.L15.Left = 4.338001!
      Me.L15.Name = "L15"
      Me.L15.Style = ""
      Me.L15.Text = "12/12"
      Me.L15.Top = 1.796!
      Me.L15.Width = 0.4170003!
      '
      'Shape18
      '
      Me.Shape18.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape18.Height = 0.417!
      Me.Shape18.Left = 5.589001!
      Me.Shape18.Name = "Shape18"
      Me.Shape18.RoundingRadius = 9.999999!
      Me.Shape18.Top = 1.996!
      Me.Shape18.Width = 0.417!
      '
      'Shape19
      '
      Me.Shape19.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape19.Height = 0.417!
      Me.Shape19.Left = 6.006001!
      Me.Shape19.Name = "Shape19"
      Me.Shape19.RoundingRadius = 9.999999!
      Me.Shape19.Top = 1.996!
      Me.Shape19.Width = 0.417!
      '
      'Shape20
      '
      Me.Shape20.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape20.Height = 0.417!
      Me.Shape20.Left = 6.423!
      Me.Shape20.Name = "Shape20"
      Me.Shape20.RoundingRadius = 9.999999!
      Me.Shape20.Top = 1.996!
      Me.Shape20.Width = 0.417!
      '
      'Shape21
      '
      Me.Shape21.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape21.Height = 0.417!
      Me.Shape21.Left = 6.840001!
      Me.Shape21.Name = "Shape21"
      Me.Shape21.RoundingRadius = 9.999999!
      Me.Shape21.Top = 1.996!
      Me.Shape21.Width = 0.417!
      '
      'L21
      '
      Me.L21.Height = 0.2!
      Me.L21.HyperLink = Nothing
      Me.L21.Left = 6.840001!
      Me.L21.Name = "L21"
      Me.L21.Style = ""
      Me.L21.Text = "12/12"
      Me.L21.Top = 1.796!
      Me.L21.Width = 0.4170003!
      '
      'L20
      '
      Me.L20.Height = 0.2!
      Me.L20.HyperLink = Nothing
      Me.L20.Left = 6.423!
      Me.L20.Name = "L20"
      Me.L20.Style = ""
      Me.L20.Text = "12/12"
      Me.L20.Top = 1.796!
      Me.L20.Width = 0.4170003!
      '
      'L19
      '
      Me.L19.Height = 0.2!
      Me.L19.HyperLink = Nothing
      Me.L19.Left = 6.006001!
      Me.L19.Name = "L19"
      Me.L19.Style = ""
      Me.L19.Text = "12/12"
      Me.L19.Top = 1.796!
      Me.L19.Width = 0.4170003!
      '
      'L18
      '
      Me.L18.Height = 0.2!
      Me.L18.HyperLink = Nothing
      Me.L18.Left = 5.589001!
      Me.L18.Name = "L18"
      Me.L18.Style = ""
      Me.L18.Text = "12/12"
      Me.L18.Top = 1.796!
      Me.L18.Width = 0.4170003!
      '
      'L17
      '
      Me.L17.Height = 0.2!
      Me.L17.HyperLink = Nothing
      Me.L17.Left = 5.172001!
      Me.L17.Name = "L17"
      Me.L17.Style = ""
      Me.L17.Text = "12/12"
      Me.L17.Top = 1.796!
      Me.L17.Width = 0.4170003!
      '
      'L16
      '
      Me.L16.Height = 0.2!
      Me.L16.HyperLink = Nothing
      Me.L16.Left = 4.755001!
      Me.L16.Name = "L16"
      Me.L16.Style = ""
      Me.L16.Text = "12/12"
      Me.L16.Top = 1.796!
      Me.L16.Width = 0.4170003!
      '
      'Shape24
      '
      Me.Shape24.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape24.Height = 0.417!
      Me.Shape24.Left = 5.172001!
      Me.Shape24.Name = "Shape24"
      Me.Shape24.RoundingRadius = 9.999999!
      Me.Shape24.Top = 2.613!
      Me.Shape24.Width = 0.417!
      '
      'Shape22
      '
      Me.Shape22.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape22.Height = 0.417!
      Me.Shape22.Left = 4.338001!
      Me.Shape22.Name = "Shape22"
      Me.Shape22.RoundingRadius = 9.999999!
      Me.Shape22.Top = 2.613!
      Me.Shape22.Width = 0.417!
      '
      'Shape23
      '
      Me.Shape23.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape23.Height = 0.417!
      Me.Shape23.Left = 4.755001!
      Me.Shape23.Name = "Shape23"
      Me.Shape23.RoundingRadius = 9.999999!
      Me.Shape23.Top = 2.613!
      Me.Shape23.Width = 0.417!
      '
      'L22
      '
      Me.L22.Height = 0.2!
      Me.L22.HyperLink = Nothing
      Me.L22.Left = 4.338001!
      Me.L22.Name = "L22"
      Me.L22.Style = ""
      Me.L22.Text = "12/12"
      Me.L22.Top = 2.413!
      Me.L22.Width = 0.4170003!
      '
      'Shape25
      '
      Me.Shape25.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape25.Height = 0.417!
      Me.Shape25.Left = 5.589001!
      Me.Shape25.Name = "Shape25"
      Me.Shape25.RoundingRadius = 9.999999!
      Me.Shape25.Top = 2.613!
      Me.Shape25.Width = 0.417!
      '
      'Shape26
      '
      Me.Shape26.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape26.Height = 0.417!
      Me.Shape26.Left = 6.006001!
      Me.Shape26.Name = "Shape26"
      Me.Shape26.RoundingRadius = 9.999999!
      Me.Shape26.Top = 2.613!
      Me.Shape26.Width = 0.417!
      '
      'Shape27
      '
      Me.Shape27.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape27.Height = 0.417!
      Me.Shape27.Left = 6.423!
      Me.Shape27.Name = "Shape27"
      Me.Shape27.RoundingRadius = 9.999999!
      Me.Shape27.Top = 2.613!
      Me.Shape27.Width = 0.417!
      '
      'Shape28
      '
      Me.Shape28.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape28.Height = 0.417!
      Me.Shape28.Left = 6.840001!
      Me.Shape28.Name = "Shape28"
      Me.Shape28.RoundingRadius = 9.999999!
      Me.Shape28.Top = 2.613!
      Me.Shape28.Width = 0.417!
      '
      'L28
      '
      Me.L28.Height = 0.2!
      Me.L28.HyperLink = Nothing
      Me.L28.Left = 6.840001!
      Me.L28.Name = "L28"
      Me.L28.Style = ""
      Me.L28.Text = "12/12"
      Me.L28.Top = 2.413!
      Me.L28.Width = 0.4170003!
      '
      'L27
      '
      Me.L27.Height = 0.2!
      Me.L27.HyperLink = Nothing
      Me.L27.Left = 6.423!
      Me.L27.Name = "L27"
      Me.L27.Style = ""
      Me.L27.Text = "12/12"
      Me.L27.Top = 2.413!
      Me.L27.Width = 0.4170003!
      '
      'L26
      '
      Me.L26.Height = 0.2!
      Me.L26.HyperLink = Nothing
      Me.L26.Left = 6.006001!
      Me.L26.Name = "L26"
      Me.L26.Style = ""
      Me.L26.Text = "12/12"
      Me.L26.Top = 2.413!
      Me.L26.Width = 0.4170003!
      '
      'L25
      '
      Me.L25.Height = 0.2!
      Me.L25.HyperLink = Nothing
      Me.L25.Left = 5.589001!
      Me.L25.Name = "L25"
      Me.L25.Style = ""
      Me.L25.Text = "12/12"
      Me.L25.Top = 2.413!
      Me.L25.Width = 0.4170003!
      '
      'L24
      '
      Me.L24.Height = 0.2!
      Me.L24.HyperLink = Nothing
      Me.L24.Left = 5.172001!
      Me.L24.Name = "L24"
      Me.L24.Style = ""
      Me.L24.Text = "12/12"
      Me.L24.Top = 2.413!
      Me.L24.Width = 0.4170003!
      '
      'L23
      '
      Me.L23.Height = 0.2!
      Me.L23.HyperLink = Nothing
      Me.L23.Left = 4.755001!
      Me.L23.Name = "L23"
      Me.L23.Style = ""
      Me.L23.Text = "12/12"
      Me.L23.Top = 2.413!
      Me.L23.Width = 0.4170003!
      '
      'Shape31
      '
      Me.Shape31.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape31.Height = 0.417!
      Me.Shape31.Left = 5.172!
      Me.Shape31.Name = "Shape31"
      Me.Shape31.RoundingRadius = 9.999999!
      Me.Shape31.Top = 3.23!
      Me.Shape31.Width = 0.417!
      '
      'Shape29
      '
      Me.Shape29.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape29.Height = 0.417!
      Me.Shape29.Left = 4.338!
      Me.Shape29.Name = "Shape29"
      Me.Shape29.RoundingRadius = 9.999999!
      Me.Shape29.Top = 3.23!
      Me.Shape29.Width = 0.417!
      '
      'Shape30
      '
      Me.Shape30.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape30.Height = 0.417!
      Me.Shape30.Left = 4.755!
      Me.Shape30.Name = "Shape30"
      Me.Shape30.RoundingRadius = 9.999999!
      Me.Shape30.Top = 3.23!
      Me.Shape30.Width = 0.417!
      '
      'L29
      '
      Me.L29.Height = 0.2!
      Me.L29.HyperLink = Nothing
      Me.L29.Left = 4.338!
      Me.L29.Name = "L29"
      Me.L29.Style = ""
      Me.L29.Text = "12/12"
      Me.L29.Top = 3.03!
      Me.L29.Width = 0.4170003!
      '
      'Shape32
      '
      Me.Shape32.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape32.Height = 0.417!
      Me.Shape32.Left = 5.589!
      Me.Shape32.Name = "Shape32"
      Me.Shape32.RoundingRadius = 9.999999!
      Me.Shape32.Top = 3.23!
      Me.Shape32.Width = 0.417!
      '
      'Shape33
      '
      Me.Shape33.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape33.Height = 0.417!
      Me.Shape33.Left = 6.006!
      Me.Shape33.Name = "Shape33"
      Me.Shape33.RoundingRadius = 9.999999!
      Me.Shape33.Top = 3.23!
      Me.Shape33.Width = 0.417!
      '
      'Shape34
      '
      Me.Shape34.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape34.Height = 0.417!
      Me.Shape34.Left = 6.422999!
      Me.Shape34.Name = "Shape34"
      Me.Shape34.RoundingRadius = 9.999999!
      Me.Shape34.Top = 3.23!
      Me.Shape34.Width = 0.417!
      '
      'Shape35
      '
      Me.Shape35.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape35.Height = 0.417!
      Me.Shape35.Left = 6.84!
      Me.Shape35.Name = "Shape35"
      Me.Shape35.RoundingRadius = 9.999999!
      Me.Shape35.Top = 3.23!
      Me.Shape35.Width = 0.417!
      '
      'L35
      '
      Me.L35.Height = 0.2!
      Me.L35.HyperLink = Nothing
      Me.L35.Left = 6.84!
      Me.L35.Name = "L35"
      Me.L35.Style = ""
      Me.L35.Text = "12/12"
      Me.L35.Top = 3.03!
      Me.L35.Width = 0.4170003!
      '
      'L34
      '
      Me.L34.Height = 0.2!
      Me.L34.HyperLink = Nothing
      Me.L34.Left = 6.422999!
      Me.L34.Name = "L34"
      Me.L34.Style = ""
      Me.L34.Text = "12/12"
      Me.L34.Top = 3.03!
      Me.L34.Width = 0.4170003!
      '
      'L33
      '
      Me.L33.Height = 0.2!
      Me.L33.HyperLink = Nothing
      Me.L33.Left = 6.006!
      Me.L33.Name = "L33"
      Me.L33.Style = ""
      Me.L33.Text = "12/12"
      Me.L33.Top = 3.03!
      Me.L33.Width = 0.4170003!
      '
      'L32
      '
      Me.L32.Height = 0.2!
      Me.L32.HyperLink = Nothing
      Me.L32.Left = 5.589!
      Me.L32.Name = "L32"
      Me.L32.Style = ""
      Me.L32.Text = "12/12"
      Me.L32.Top = 3.03!
      Me.L32.Width = 0.4170003!
      '
      'L31
      '
      Me.L31.Height = 0.2!
      Me.L31.HyperLink = Nothing
      Me.L31.Left = 5.172!
      Me.L31.Name = "L31"
      Me.L31.Style = ""
      Me.L31.Text = "12/12"
      Me.L31.Top = 3.03!
      Me.L31.Width = 0.4170003!
      '
      'L30
      '
      Me.L30.Height = 0.2!
      Me.L30.HyperLink = Nothing
      Me.L30.Left = 4.755!
      Me.L30.Name = "L30"
      Me.L30.Style = ""
      Me.L30.Text = "12/12"
      Me.L30.Top = 3.03!
      Me.L30.Width = 0.4170003!
      '
      'Shape38
      '
      Me.Shape38.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape38.Height = 0.417!
      Me.Shape38.Left = 5.172001!
      Me.Shape38.Name = "Shape38"
      Me.Shape38.RoundingRadius = 9.999999!
      Me.Shape38.Top = 3.847!
      Me.Shape38.Width = 0.417!
      '
      'Shape36
      '
      Me.Shape36.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape36.Height = 0.417!
      Me.Shape36.Left = 4.338001!
      Me.Shape36.Name = "Shape36"
      Me.Shape36.RoundingRadius = 9.999999!
      Me.Shape36.Top = 3.847!
      Me.Shape36.Width = 0.417!
      '
      'Shape37
      '
      Me.Shape37.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape37.Height = 0.417!
      Me.Shape37.Left = 4.755001!
      Me.Shape37.Name = "Shape37"
      Me.Shape37.RoundingRadius = 9.999999!
      Me.Shape37.Top = 3.847!
      Me.Shape37.Width = 0.417!
      '
      'L36
      '
      Me.L36.Height = 0.2!
      Me.L36.HyperLink = Nothing
      Me.L36.Left = 4.338001!
      Me.L36.Name = "L36"
      Me.L36.Style = ""
      Me.L36.Text = "12/12"
      Me.L36.Top = 3.647!
      Me.L36.Width = 0.4170003!
      '
      'Shape39
      '
      Me.Shape39.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape39.Height = 0.417!
      Me.Shape39.Left = 5.589001!
      Me.Shape39.Name = "Shape39"
      Me.Shape39.RoundingRadius = 9.999999!
      Me.Shape39.Top = 3.847!
      Me.Shape39.Width = 0.417!
      '
      'Shape40
      '
      Me.Shape40.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape40.Height = 0.417!
      Me.Shape40.Left = 6.006001!
      Me.Shape40.Name = "Shape40"
      Me.Shape40.RoundingRadius = 9.999999!
      Me.Shape40.Top = 3.847!
      Me.Shape40.Width = 0.417!
      '
      'Shape41
      '
      Me.Shape41.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape41.Height = 0.417!
      Me.Shape41.Left = 6.423!
      Me.Shape41.Name = "Shape41"
      Me.Shape41.RoundingRadius = 9.999999!
      Me.Shape41.Top = 3.847!
      Me.Shape41.Width = 0.417!
      '
      'Shape42
      '
      Me.Shape42.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape42.Height = 0.417!
      Me.Shape42.Left = 6.840001!
      Me.Shape42.Name = "Shape42"
      Me.Shape42.RoundingRadius = 9.999999!
      Me.Shape42.Top = 3.847!
      Me.Shape42.Width = 0.417!
      '
      'L42
      '
      Me.L42.Height = 0.2!
      Me.L42.HyperLink = Nothing
      Me.L42.Left = 6.840001!
      Me.L42.Name = "L42"
      Me.L42.Style = ""
      Me.L42.Text = "12/12"
      Me.L42.Top = 3.647!
      Me.L42.Width = 0.4170003!
      '
      'L41
      '
      Me.L41.Height = 0.2!
      Me.L41.HyperLink = Nothing
      Me.L41.Left = 6.423!
      Me.L41.Name = "L41"
      Me.L41.Style = ""
      Me.L41.Text = "12/12"
      Me.L41.Top = 3.647!
      Me.L41.Width = 0.4170003!
      '
      'L40
      '
      Me.L40.Height = 0.2!
      Me.L40.HyperLink = Nothing
      Me.L40.Left = 6.006001!
      Me.L40.Name = "L40"
      Me.L40.Style = ""
      Me.L40.Text = "12/12"
      Me.L40.Top = 3.647!
      Me.L40.Width = 0.4170003!
      '
      'L39
      '
      Me.L39.Height = 0.2!
      Me.L39.HyperLink = Nothing
      Me.L39.Left = 5.589001!
      Me.L39.Name = "L39"
      Me.L39.Style = ""
      Me.L39.Text = "12/12"
      Me.L39.Top = 3.647!
      Me.L39.Width = 0.4170003!
      '
      'L38
      '
      Me.L38.Height = 0.2!
      Me.L38.HyperLink = Nothing
      Me.L38.Left = 5.172001!
      Me.L38.Name = "L38"
      Me.L38.Style = ""
      Me.L38.Text = "12/12"
      Me.L38.Top = 3.647!
      Me.L38.Width = 0.4170003!
      '
      'L37
      '
      Me.L37.Height = 0.2!
      Me.L37.HyperLink = Nothing
      Me.L37.Left = 4.755001!
      Me.L37.Name = "L37"
      Me.L37.Style = ""
      Me.L37.Text = "12/12"
      Me.L37.Top = 3.647!
      Me.L37.Width = 0.4170003!
      '
      'Shape1
      '
      Me.Shape1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape1.Height = 0.417!
      Me.Shape1.Left = 4.338!
      Me.Shape1.Name = "Shape1"
      Me.Shape1.RoundingRadius = 9.999999!
      Me.Shape1.Top = 0.7619998!
      Me.Shape1.Width = 0.417!
      '
      'Shape2
      '
      Me.Shape2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape2.Height = 0.417!
      Me.Shape2.Left = 4.755001!
      Me.Shape2.Name = "Shape2"
      Me.Shape2.RoundingRadius = 9.999999!
      Me.Shape2.Top = 0.7619998!
      Me.Shape2.Width = 0.417!
      '
      'Shape3
      '
      Me.Shape3.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape3.Height = 0.417!
      Me.Shape3.Left = 5.172001!
      Me.Shape3.Name = "Shape3"
      Me.Shape3.RoundingRadius = 9.999999!
      Me.Shape3.Top = 0.7619998!
      Me.Shape3.Width = 0.417!
      '
      'Shape4
      '
      Me.Shape4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape4.Height = 0.417!
      Me.Shape4.Left = 5.589!
      Me.Shape4.Name = "Shape4"
      Me.Shape4.RoundingRadius = 9.999999!
      Me.Shape4.Top = 0.7619998!
      Me.Shape4.Width = 0.417!
      '
      'Shape5
      '
      Me.Shape5.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape5.Height = 0.417!
      Me.Shape5.Left = 6.006001!
      Me.Shape5.Name = "Shape5"
      Me.Shape5.RoundingRadius = 9.999999!
      Me.Shape5.Top = 0.7619998!
      Me.Shape5.Width = 0.417!
      '
      'Shape6
      '
      Me.Shape6.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape6.Height = 0.417!
      Me.Shape6.Left = 6.423!
      Me.Shape6.Name = "Shape6"
      Me.Shape6.RoundingRadius = 9.999999!
      Me.Shape6.Top = 0.7619998!
      Me.Shape6.Width = 0.417!
      '
      'Shape7
      '
      Me.Shape7.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape7.Height = 0.417!
      Me.Shape7.Left = 6.840001!
      Me.Shape7.Name = "Shape7"
      Me.Shape7.RoundingRadius = 9.999999!
      Me.Shape7.Top = 0.7619998!
      Me.Shape7.Width = 0.417!
      '
      'Shape8
      '
      Me.Shape8.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape8.Height = 0.417!
      Me.Shape8.Left = 4.338!
      Me.Shape8.Name = "Shape8"
      Me.Shape8.RoundingRadius = 9.999999!
      Me.Shape8.Top = 1.379!
      Me.Shape8.Width = 0.417!
      '
      'Shape9
      '
      Me.Shape9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape9.Height = 0.417!
      Me.Shape9.Left = 4.755!
      Me.Shape9.Name = "Shape9"
      Me.Shape9.RoundingRadius = 9.999999!
      Me.Shape9.Top = 1.379!
      Me.Shape9.Width = 0.417!
      '
      'Shape10
      '
      Me.Shape10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape10.Height = 0.417!
      Me.Shape10.Left = 5.172!
      Me.Shape10.Name = "Shape10"
      Me.Shape10.RoundingRadius = 9.999999!
      Me.Shape10.Top = 1.379!
      Me.Shape10.Width = 0.417!
      '
      'Shape11
      '
      Me.Shape11.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape11.Height = 0.417!
      Me.Shape11.Left = 5.589!
      Me.Shape11.Name = "Shape11"
      Me.Shape11.RoundingRadius = 9.999999!
      Me.Shape11.Top = 1.379!
      Me.Shape11.Width = 0.417!
      '
      'Shape12
      '
      Me.Shape12.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape12.Height = 0.417!
      Me.Shape12.Left = 6.006!
      Me.Shape12.Name = "Shape12"
      Me.Shape12.RoundingRadius = 9.999999!
      Me.Shape12.Top = 1.379!
      Me.Shape12.Width = 0.417!
      '
      'Shape13
      '
      Me.Shape13.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape13.Height = 0.417!
      Me.Shape13.Left = 6.422999!
      Me.Shape13.Name = "Shape13"
      Me.Shape13.RoundingRadius = 9.999999!
      Me.Shape13.Top = 1.379!
      Me.Shape13.Width = 0.417!
      '
      'Shape14
      '
      Me.Shape14.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
      Me.Shape14.Height = 0.417!
      Me.Shape14.Left = 6.84!
      Me.Shape14.Name = "Shape14"
      Me.Shape14.RoundingRadius = 9.999999!
      Me.Shape14.Top = 1.379!
      Me.Shape14.Width = 0.417!
      '
      'LI1
      '
      Me.LI1.Height = 0.417!
      Me.LI1.Left = 4.755!
      Me.LI1.LineWeight = 1.0!
      Me.LI1.Name = "LI1"
      Me.LI1.Top = 0.762!
      Me.LI1.Width = 0.0009999275!
      Me.LI1.X1 = 4.756!
      Me.LI1.X2 = 4.755!
      Me.LI1.Y1 = 0.762!
      Me.LI1.Y2 = 1.179!
      '
      'LI2
      '
      Me.LI2.Height = 0.417!
      Me.LI2.Left = 5.172!
      Me.LI2.LineWeight = 1.0!
      Me.LI2.Name = "LI2"
      Me.LI2.Top = 0.762!
      Me.LI2.Width = 0.0009999275!
      Me.LI2.X1 = 5.173!
      Me.LI2.X2 = 5.172!
      Me.LI2.Y1 = 0.762!
      Me.LI2.Y2 = 1.179!
      '
      'LI3
      '
      Me.LI3.Height = 0.4169999!
      Me.LI3.Left = 5.589!
      Me.LI3.LineWeight = 1.0!
      Me.LI3.Name = "LI3"
      Me.LI3.Top = 0.7620001!
      Me.LI3.Width = 0.0009999275!
      Me.LI3.X1 = 5.59!
      Me.LI3.X2 = 5.589!
      Me.LI3.Y1 = 0.7620001!
      Me.LI3.Y2 = 1.179!
      '
      'LI4
      '
      Me.LI4.Height = 0.417!
      Me.LI4.Left = 6.005001!
      Me.LI4.LineWeight = 1.0!
      Me.LI4.Name = "LI4"
      Me.LI4.Top = 0.762!
      Me.LI4.Width = 0.0009999275!
      Me.LI4.X1 = 6.006001!
      Me.LI4.X2 = 6.005001!
      Me.LI4.Y1 = 0.762!
      Me.LI4.Y2 = 1.179!
      '
      'LI5
      '
      Me.LI5.Height = 0.417!
      Me.LI5.Left = 6.423!
      Me.LI5.LineWeight = 1.0!
      Me.LI5.Name = "LI5"
      Me.LI5.Top = 0.762!
      Me.LI5.Width = 0.0009999275!
      Me.LI5.X1 = 6.424!
      Me.LI5.X2 = 6.423!
      Me.LI5.Y1 = 0.762!
      Me.LI5.Y2 = 1.179!
      '
      'LI6
      '
      Me.LI6.Height = 0.417!
      Me.LI6.Left = 6.840001!
      Me.LI6.LineWeight = 1.0!
      Me.LI6.Name = "LI6"
      Me.LI6.Top = 0.762!
      Me.LI6.Width = 0.0009999275!
      Me.LI6.X1 = 6.841001!
      Me.LI6.X2 = 6.840001!
      Me.LI6.Y1 = 0.762!
      Me.LI6.Y2 = 1.179!
      '
      'LI7
      '
      Me.LI7.Height = 0.4170001!
      Me.LI7.Left = 4.756001!
      Me.LI7.LineWeight = 1.0!
      Me.LI7.Name = "LI7"
      Me.LI7.Top = 1.379!
      Me.LI7.Width = 0.0009989738!
      Me.LI7.X1 = 4.757!
      Me.LI7.X2 = 4.756001!
      Me.LI7.Y1 = 1.379!
      Me.LI7.Y2 = 1.796!
      '
      'LI8
      '
      Me.LI8.Height = 0.4170001!
      Me.LI8.Left = 5.171!
      Me.LI8.LineWeight = 1.0!
      Me.LI8.Name = "LI8"
      Me.LI8.Top = 1.379!
      Me.LI8.Width = 0.0009999275!
      Me.LI8.X1 = 5.172!
      Me.LI8.X2 = 5.171!
      Me.LI8.Y1 = 1.379!
      Me.LI8.Y2 = 1.796!
      '
      'LI9
      '
      Me.LI9.Height = 0.4170001!
      Me.LI9.Left = 5.588!
      Me.LI9.LineWeight = 1.0!
      Me.LI9.Name = "LI9"
      Me.LI9.Top = 1.379!
      Me.LI9.Width = 0.001000404!
      Me.LI9.X1 = 5.589!
      Me.LI9.X2 = 5.588!
      Me.LI9.Y1 = 1.379!
      Me.LI9.Y2 = 1.796!
      '
      'LI10
      '
      Me.LI10.Height = 0.4170001!
      Me.LI10.Left = 6.006001!
      Me.LI10.LineWeight = 1.0!
      Me.LI10.Name = "LI10"
      Me.LI10.Top = 1.379!
      Me.LI10.Width = 0.0009989738!
      Me.LI10.X1 = 6.007!
      Me.LI10.X2 = 6.006001!
      Me.LI10.Y1 = 1.379!
      Me.LI10.Y2 = 1.796!
      '
      'LI11
      '
      Me.LI11.Height = 0.4170001!
      Me.LI11.Left = 6.422!
      Me.LI11.LineWeight = 1.0!
      Me.LI11.Name = "LI11"
      Me.LI11.Top = 1.379!
      Me.LI11.Width = 0.0009999275!
      Me.LI11.X1 = 6.423!
      Me.LI11.X2 = 6.422!
      Me.LI11.Y1 = 1.379!
      Me.LI11.Y2 = 1.796!
      '
      'LI12
      '
      Me.LI12.Height = 0.4170001!
      Me.LI12.Left = 6.839!
      Me.LI12.LineWeight = 1.0!
      Me.LI12.Name = "LI12"
      Me.LI12.Top = 1.379!
      Me.LI12.Width = 0.0009999275!
      Me.LI12.X1 = 6.84!
      Me.LI12.X2 = 6.839!
      Me.LI12.Y1 = 1.379!
      Me.LI12.Y2 = 1.796!
      '
      'LI18
      '
      Me.LI18.Height = 0.4170001!
      Me.LI18.Left = 6.837001!
      Me.LI18.LineWeight = 1.0!
      Me.LI18.Name = "LI18"
      Me.LI18.Top = 1.996!
      Me.LI18.Width = 0.0009999275!
      Me.LI18.X1 = 6.838001!
      Me.LI18.X2 = 6.837001!
      Me.LI18.Y1 = 1.996!
      Me.LI18.Y2 = 2.413!
      '
      'LI17
      '
      Me.LI17.Height = 0.4170001!
      Me.LI17.Left = 6.420001!
      Me.LI17.LineWeight = 1.0!
      Me.LI17.Name = "LI17"
      Me.LI17.Top = 1.996!
      Me.LI17.Width = 0.0009989738!
      Me.LI17.X1 = 6.421!
      Me.LI17.X2 = 6.420001!
      Me.LI17.Y1 = 1.996!
      Me.LI17.Y2 = 2.413!
      '
      'LI16
      '
      Me.LI16.Height = 0.4170001!
      Me.LI16.Left = 6.004001!
      Me.LI16.LineWeight = 1.0!
      Me.LI16.Name = "LI16"
      Me.LI16.Top = 1.996!
      Me.LI16.Width = 0.001000881!
      Me.LI16.X1 = 6.005002!
      Me.LI16.X2 = 6.004001!
      Me.LI16.Y1 = 1.996!
      Me.LI16.Y2 = 2.413!
      '
      'LI15
      '
      Me.LI15.Height = 0.4170001!
      Me.LI15.Left = 5.586001!
      Me.LI15.LineWeight = 1.0!
      Me.LI15.Name = "LI15"
      Me.LI15.Top = 1.996!
      Me.LI15.Width = 0.0009999275!
      Me.LI15.X1 = 5.587001!
      Me.LI15.X2 = 5.586001!
      Me.LI15.Y1 = 1.996!
      Me.LI15.Y2 = 2.413!
      '
      'LI14
      '
      Me.LI14.Height = 0.4170001!
      Me.LI14.Left = 5.169002!
      Me.LI14.LineWeight = 1.0!
      Me.LI14.Name = "LI14"
      Me.LI14.Top = 1.996!
      Me.LI14.Width = 0.0009999275!
      Me.LI14.X1 = 5.170002!
      Me.LI14.X2 = 5.169002!
      Me.LI14.Y1 = 1.996!
      Me.LI14.Y2 = 2.413!
      '
      'LI13
      '
      Me.LI13.Height = 0.4170001!
      Me.LI13.Left = 4.754002!
      Me.LI13.LineWeight = 1.0!
      Me.LI13.Name = "LI13"
      Me.LI13.Top = 1.996!
      Me.LI13.Width = 0.0009999275!
      Me.LI13.X1 = 4.755002!
      Me.LI13.X2 = 4.754002!
      Me.LI13.Y1 = 1.996!
      Me.LI13.Y2 = 2.413!
      '
      'LI24
      '
      Me.LI24.Height = 0.4170001!
      Me.LI24.Left = 6.836!
      Me.LI24.LineWeight = 1.0!
      Me.LI24.Name = "LI24"
      Me.LI24.Top = 2.613!
      Me.LI24.Width = 0.001000881!
      Me.LI24.X1 = 6.837001!
      Me.LI24.X2 = 6.836!
      Me.LI24.Y1 = 2.613!
      Me.LI24.Y2 = 3.03!
      '
      'LI23
      '
      Me.LI23.Height = 0.4170001!
      Me.LI23.Left = 6.419001!
      Me.LI23.LineWeight = 1.0!
      Me.LI23.Name = "LI23"
      Me.LI23.Top = 2.613!
      Me.LI23.Width = 0.0009989738!
      Me.LI23.X1 = 6.42!
      Me.LI23.X2 = 6.419001!
      Me.LI23.Y1 = 2.613!
      Me.LI23.Y2 = 3.03!
      '
      'LI22
      '
      Me.LI22.Height = 0.4170001!
      Me.LI22.Left = 6.003001!
      Me.LI22.LineWeight = 1.0!
      Me.LI22.Name = "LI22"
      Me.LI22.Top = 2.613!
      Me.LI22.Width = 0.0009999275!
      Me.LI22.X1 = 6.004001!
      Me.LI22.X2 = 6.003001!
      Me.LI22.Y1 = 2.613!
      Me.LI22.Y2 = 3.03!
      '
      'LI21
      '
      Me.LI21.Height = 0.4170001!
      Me.LI21.Left = 5.585001!
      Me.LI21.LineWeight = 1.0!
      Me.LI21.Name = "LI21"
      Me.LI21.Top = 2.613!
      Me.LI21.Width = 0.0009989738!
      Me.LI21.X1 = 5.586!
      Me.LI21.X2 = 5.585001!
      Me.LI21.Y1 = 2.613!
      Me.LI21.Y2 = 3.03!
      '
      'LI20
      '
      Me.LI20.Height = 0.4170001!
      Me.LI20.Left = 5.168001!
      Me.LI20.LineWeight = 1.0!
      Me.LI20.Name = "LI20"
      Me.LI20.Top = 2.613!
      Me.LI20.Width = 0.0009999275!
      Me.LI20.X1 = 5.169001!
      Me.LI20.X2 = 5.168001!
      Me.LI20.Y1 = 2.613!
      Me.LI20.Y2 = 3.03!
      '
      'LI19
      '
      Me.LI19.Height = 0.4170001!
      Me.LI19.Left = 4.753001!
      Me.LI19.LineWeight = 1.0!
      Me.LI19.Name = "LI19"
      Me.LI19.Top = 2.613!
      Me.LI19.Width = 0.0009999275!
      Me.LI19.X1 = 4.754001!
      Me.LI19.X2 = 4.753001!
      Me.LI19.Y1 = 2.613!
      Me.LI19.Y2 = 3.03!
      '
      'LI30
      '
      Me.LI30.Height = 0.417001!
      Me.LI30.Left = 6.835!
      Me.LI30.LineWeight = 1.0!
      Me.LI30.Name = "LI30"
      Me.LI30.Top = 3.23!
      Me.LI30.Width = 0.0009999275!
      Me.LI30.X1 = 6.836!
      Me.LI30.X2 = 6.835!
      Me.LI30.Y1 = 3.23!
      Me.LI30.Y2 = 3.647001!
      '
      'LI29
      '
      Me.LI29.Height = 0.417001!
      Me.LI29.Left = 6.418!
      Me.LI29.LineWeight = 1.0!
      Me.LI29.Name = "LI29"
      Me.LI29.Top = 3.23!
      Me.LI29.Width = 0.0009989738!
      Me.LI29.X1 = 6.418999!
      Me.LI29.X2 = 6.418!
      Me.LI29.Y1 = 3.23!
      Me.LI29.Y2 = 3.647001!
      '
      'LI28
      '
      Me.LI28.Height = 0.417001!
      Me.LI28.Left = 6.002!
      Me.LI28.LineWeight = 1.0!
      Me.LI28.Name = "LI28"
      Me.LI28.Top = 3.23!
      Me.LI28.Width = 0.0009999275!
      Me.LI28.X1 = 6.003!
      Me.LI28.X2 = 6.002!
      Me.LI28.Y1 = 3.23!
      Me.LI28.Y2 = 3.647001!
      '
      'LI27
      '
      Me.LI27.Height = 0.417001!
      Me.LI27.Left = 5.584!
      Me.LI27.LineWeight = 1.0!
      Me.LI27.Name = "LI27"
      Me.LI27.Top = 3.23!
      Me.LI27.Width = 0.0009999275!
      Me.LI27.X1 = 5.585!
      Me.LI27.X2 = 5.584!
      Me.LI27.Y1 = 3.23!
      Me.LI27.Y2 = 3.647001!
      '
      'LI26
      '
      Me.LI26.Height = 0.417001!
      Me.LI26.Left = 5.167!
      Me.LI26.LineWeight = 1.0!
      Me.LI26.Name = "LI26"
      Me.LI26.Top = 3.23!
      Me.LI26.Width = 0.001000404!
      Me.LI26.X1 = 5.168!
      Me.LI26.X2 = 5.167!
      Me.LI26.Y1 = 3.23!
      Me.LI26.Y2 = 3.647001!
      '
      'LI25
      '
      Me.LI25.Height = 0.417001!
      Me.LI25.Left = 4.752!
      Me.LI25.LineWeight = 1.0!
      Me.LI25.Name = "LI25"
      Me.LI25.Top = 3.23!
      Me.LI25.Width = 0.0009999275!
      Me.LI25.X1 = 4.753!
      Me.LI25.X2 = 4.752!
      Me.LI25.Y1 = 3.23!
      Me.LI25.Y2 = 3.647001!
      '
      'LI36
      '
      Me.LI36.Height = 0.4170001!
      Me.LI36.Left = 6.834001!
      Me.LI36.LineWeight = 1.0!
      Me.LI36.Name = "LI36"
      Me.LI36.Top = 3.847!
      Me.LI36.Width = 0.0009999275!
      Me.LI36.X1 = 6.835001!
      Me.LI36.X2 = 6.834001!
      Me.LI36.Y1 = 3.847!
      Me.LI36.Y2 = 4.264!
      '
      'LI35
      '
      Me.LI35.Height = 0.4170001!
      Me.LI35.Left = 6.417001!
      Me.LI35.LineWeight = 1.0!
      Me.LI35.Name = "LI35"
      Me.LI35.Top = 3.847!
      Me.LI35.Width = 0.0009994507!
      Me.LI35.X1 = 6.418!
      Me.LI35.X2 = 6.417001!
      Me.LI35.Y1 = 3.847!
      Me.LI35.Y2 = 4.264!
      '
      'LI34
      '
      Me.LI34.Height = 0.4170001!
      Me.LI34.Left = 6.001001!
      Me.LI34.LineWeight = 1.0!
      Me.LI34.Name = "LI34"
      Me.LI34.Top = 3.847!
      Me.LI34.Width = 0.0009999275!
      Me.LI34.X1 = 6.002001!
      Me.LI34.X2 = 6.001001!
      Me.LI34.Y1 = 3.847!
      Me.LI34.Y2 = 4.264!
      '
      'LI33
      '
      Me.LI33.Height = 0.4170001!
      Me.LI33.Left = 5.583001!
      Me.LI33.LineWeight = 1.0!
      Me.LI33.Name = "LI33"
      Me.LI33.Top = 3.847!
      Me.LI33.Width = 0.0009999275!
      Me.LI33.X1 = 5.584001!
      Me.LI33.X2 = 5.583001!
      Me.LI33.Y1 = 3.847!
      Me.LI33.Y2 = 4.264!
      '
      'LI32
      '
      Me.LI32.Height = 0.4170001!
      Me.LI32.Left = 5.166001!
      Me.LI32.LineWeight = 1.0!
      Me.LI32.Name = "LI32"
      Me.LI32.Top = 3.847!
      Me.LI32.Width = 0.0009999275!
      Me.LI32.X1 = 5.167001!
      Me.LI32.X2 = 5.166001!
      Me.LI32.Y1 = 3.847!
      Me.LI32.Y2 = 4.264!
      '
      'LI31
      '
      Me.LI31.Height = 0.4170001!
      Me.LI31.Left = 4.751001!
      Me.LI31.LineWeight = 1.0!
      Me.LI31.Name = "LI31"
      Me.LI31.Top = 3.847!
      Me.LI31.Width = 0.0009999275!
      Me.LI31.X1 = 4.752001!
      Me.LI31.X2 = 4.751001!
      Me.LI31.Y1 = 3.847!
      Me.LI31.Y2 = 4.264!
      '
      'Line2
      '
      Me.Line2.Height = 0.0!
      Me.Line2.Left = 4.338!
      Me.Line2.LineWeight = 1.0!
      Me.Line2.Name = "Line2"
      Me.Line2.Top = 1.583!
      Me.Line2.Width = 2.919!
      Me.Line2.X1 = 4.338!
      Me.Line2.X2 = 7.257!
      Me.Line2.Y1 = 1.583!
      Me.Line2.Y2 = 1.583!
      '
      'Line3
      '
      Me.Line3.Height = 0.0!
      Me.Line3.Left = 4.338!
      Me.Line3.LineWeight = 1.0!
      Me.Line3.Name = "Line3"
      Me.Line3.Top = 2.232!
      Me.Line3.Width = 2.919!
      Me.Line3.X1 = 4.338!
      Me.Line3.X2 = 7.257!
      Me.Line3.Y1 = 2.232!
      Me.Line3.Y2 = 2.232!
      '
      'Line4
      '
      Me.Line4.Height = 0.0!
      Me.Line4.Left = 4.338!
      Me.Line4.LineWeight = 1.0!
      Me.Line4.Name = "Line4"
      Me.Line4.Top = 2.833!
      Me.Line4.Width = 2.919!
      Me.Line4.X1 = 4.338!
      Me.Line4.X2 = 7.257!
      Me.Line4.Y1 = 2.833!
      Me.Line4.Y2 = 2.833!
      '
      'Line5
      '
      Me.Line5.Height = 0.0!
      Me.Line5.Left = 4.338!
      Me.Line5.LineWeight = 1.0!
      Me.Line5.Name = "Line5"
      Me.Line5.Top = 3.448!
      Me.Line5.Width = 2.919!
      Me.Line5.X1 = 4.338!
      Me.Line5.X2 = 7.257!
      Me.Line5.Y1 = 3.448!
      Me.Line5.Y2 = 3.448!
      '
      'Line6
      '
      Me.Line6.Height = 0.0!
      Me.Line6.Left = 4.338!
      Me.Line6.LineWeight = 1.0!
      Me.Line6.Name = "Line6"
      Me.Line6.Top = 4.052!
      Me.Line6.Width = 2.919!
      Me.Line6.X1 = 4.338!
      Me.Line6.X2 = 7.257!
      Me.Line6.Y1 = 4.052!
      Me.Line6.Y2 = 4.052!
      '
      'Line1
      '
      Me.Line1.Height = 0.0!
      Me.Line1.Left = 4.338!
      Me.Line1.LineWeight = 1.0!
      Me.Line1.Name = "Line1"
      Me.Line1.Top = 0.9620001!
      Me.Line1.Width = 2.919!
      Me.Line1.X1 = 4.338!
      Me.Line1.X2 = 7.257!
      Me.Line1.Y1 = 0.9620001!
      Me.Line1.Y2 = 0.9620001!
      '
      'ImPic
      '
      Me.ImPic.Height = 3.0!
      Me.ImPic.HyperLink = Nothing
      Me.ImPic.ImageData = Nothing
      Me.ImPic.Left = 0.458!
      Me.ImPic.LineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
      Me.ImPic.LineWeight = 1.0!
      Me.ImPic.Name = "ImPic"
      Me.ImPic.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
      Me.ImPic.Top = 0.05!
      Me.ImPic.Visible = False
      Me.ImPic.Width = 3.0!
      '
      'PageFooter1
      '
      Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Lissued, Me.LIssuer, Me.LCopyright, Me.LFacility, Me.LSignature, Me.LWarning})
      Me.PageFooter1.Height = 0.8503333!
      Me.PageFooter1.Name = "PageFooter1"
      '
      'Lissued
      '
      Me.Lissued.Height = 0.2!
      Me.Lissued.HyperLink = Nothing
      Me.Lissued.Left = 0.0!
      Me.Lissued.Name = "Lissued"
      Me.Lissued.Style = "font-size: 9.75pt; font-weight: bold; text-align: left"
      Me.Lissued.Text = "Issued By:"
      Me.Lissued.Top = 0.0!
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
      Me.LIssuer.Top = 0.0!
      Me.LIssuer.Width = 3.824!
      '
      'LCopyright
      '
      Me.LCopyright.Height = 0.159!
      Me.LCopyright.HyperLink = Nothing
      Me.LCopyright.Left = 4.156!
      Me.LCopyright.Name = "LCopyright"
      Me.LCopyright.Style = "font-size: 6.75pt; font-weight: bold"
      Me.LCopyright.Text = "Except as to user supplied materials, Copyright 1995-2019 ElteTo Systems, Inc."
      Me.LCopyright.Top = 0.64!
      Me.LCopyright.Width = 3.584!
      '
      'LFacility
      '
      Me.LFacility.Height = 0.2!
      Me.LFacility.HyperLink = Nothing
      Me.LFacility.Left = 0.0!
      Me.LFacility.Name = "LFacility"
      Me.LFacility.Style = "font-size: 9.75pt; font-weight: bold; text-align: left"
      Me.LFacility.Text = "LFacility"
      Me.LFacility.Top = 0.599!
      Me.LFacility.Width = 4.156!
      '
      'LSignature
      '
      Me.LSignature.Height = 0.2!
      Me.LSignature.HyperLink = Nothing
      Me.LSignature.Left = 4.938!
      Me.LSignature.Name = "LSignature"
      Me.LSignature.Style = "font-size: 9.75pt; font-weight: bold"
      Me.LSignature.Text = "Signature: ____________________________"
      Me.LSignature.Top = 0.0!
      Me.LSignature.Width = 2.875!
      '
      'LWarning
      '
      Me.LWarning.CanShrink = True
      Me.LWarning.Height = 0.35!
      Me.LWarning.Left = 0.006!
      Me.LWarning.Name = "LWarning"
      Me.LWarning.Style = "font-size: 6.75pt; font-weight: bold"
      Me.LWarning.Text = resources.GetString("LWarning.Text")
      Me.LWarning.Top = 0.249!
      Me.LWarning.Width = 7.734!
      '
      'RPDateGrid
      '
      Me.MasterReport = False
      Me.PageSettings.PaperHeight = 11.0!
      Me.PageSettings.PaperWidth = 8.5!
      Me.PrintWidth = 7.813!
      Me.Sections.Add(Me.PageHeader1)
      Me.Sections.Add(Me.Detail1)
      Me.Sections.Add(Me.PageFooter1)
      Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norma" & _
                  "l; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
      Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
      Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ita" & _
                  "lic", "Heading2", "Normal"))
      Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
      CType(Me.ImLogo, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.LTitle, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.LDateName, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.LDate, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.LPageName, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.LPage, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.LClientName, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.ImageA, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.ImageB, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.ImageC, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.EnExerTitle, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.EnPerform, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.LImageA, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.LImageB, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.LImageC, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.ImageD, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.LImageD, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L1, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L2, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L3, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L4, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L5, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L6, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L7, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L8, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L14, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L13, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L12, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L11, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L10, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L9, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L15, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L21, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L20, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L19, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L18, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L17, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L16, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L22, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L28, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L27, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L26, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L25, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L24, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L23, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L29, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L35, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L34, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L33, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L32, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L31, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L30, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L36, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L42, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L41, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L40, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L39, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L38, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.L37, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.ImPic, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.Lissued, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.LIssuer, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.LCopyright, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.LFacility, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.LSignature, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.LWarning, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

   End Sub

End Class
