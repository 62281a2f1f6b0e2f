Partial Class RPChart
    Inherits GrapeCity.ActiveReports.SectionReport

    'NOTE: The following procedure is required by the ActiveReports Designer
    'It can be modified using the ActiveReports Designer.
    'Do not modify it using the code editor.
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents ImLogo As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents LTitle As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LDateName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LPageName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LPage As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LClientName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Lissued As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LIssuer As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LCopyright As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LFacility As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents GroupHeader1 As GrapeCity.ActiveReports.SectionReportModel.GroupHeader
    Private WithEvents GroupFooter1 As GrapeCity.ActiveReports.SectionReportModel.GroupFooter
    Private WithEvents EnComment As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Private WithEvents LComment As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LNotes As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents EnNotes As GrapeCity.ActiveReports.SectionReportModel.TextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RPChart))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.ImLogo = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.LTitle = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LDateName = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LDate = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LPageName = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LPage = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LClientName = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.Lissued = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LIssuer = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LCopyright = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LFacility = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LSignature = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LWarning = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.GroupHeader1 = New GrapeCity.ActiveReports.SectionReportModel.GroupHeader()
        Me.LComment = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.EnComment = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.LNotes = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.EnNotes = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.GroupFooter1 = New GrapeCity.ActiveReports.SectionReportModel.GroupFooter()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.ImageA = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.ImageB = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.ImageC = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.EnExerTitle = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.EnPerform = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.LImageA = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LImageB = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LImageC = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ImageD = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.LImageD = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Line = New GrapeCity.ActiveReports.SectionReportModel.Line()
        Me.ImPic = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        CType(Me.ImLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LDateName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LPageName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LClientName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Lissued, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LIssuer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LCopyright, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LFacility, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LWarning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LComment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnComment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnNotes, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.ImPic, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.LTitle.Text = "Chart Copy For:"
        Me.LTitle.Top = 0.0!
        Me.LTitle.Width = 1.531!
        '
        'LDateName
        '
        Me.LDateName.Height = 0.2!
        Me.LDateName.HyperLink = Nothing
        Me.LDateName.Left = 6.501!
        Me.LDateName.Name = "LDateName"
        Me.LDateName.Style = "text-align: left"
        Me.LDateName.Text = "Date:"
        Me.LDateName.Top = 0.0!
        Me.LDateName.Width = 0.4159999!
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
        Me.LPageName.Left = 6.501!
        Me.LPageName.Name = "LPageName"
        Me.LPageName.Style = "text-align: left"
        Me.LPageName.Text = "Page:"
        Me.LPageName.Top = 0.2!
        Me.LPageName.Width = 0.4159999!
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
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.Lissued, Me.LIssuer, Me.LCopyright, Me.LFacility, Me.LSignature, Me.LWarning})
        Me.PageFooter1.Height = 0.841!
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
        Me.LIssuer.Width = 3.698!
        '
        'LCopyright
        '
        Me.LCopyright.Height = 0.159!
        Me.LCopyright.HyperLink = Nothing
        Me.LCopyright.Left = 4.156!
        Me.LCopyright.Name = "LCopyright"
        Me.LCopyright.Style = "font-size: 6.75pt; font-weight: bold"
        Me.LCopyright.Text = "Except as to user supplied materials, Copyright 1995-2019 ElteTo Systems, Inc."
        Me.LCopyright.Top = 0.641!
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
        Me.LFacility.Top = 0.641!
        Me.LFacility.Width = 4.156!
        '
        'LSignature
        '
        Me.LSignature.Height = 0.2!
        Me.LSignature.HyperLink = Nothing
        Me.LSignature.Left = 4.865!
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
        Me.LWarning.Top = 0.2!
        Me.LWarning.Width = 7.734!
        '
        'GroupHeader1
        '
        Me.GroupHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.LComment, Me.EnComment, Me.LNotes, Me.EnNotes})
        Me.GroupHeader1.Height = 0.8649163!
        Me.GroupHeader1.Name = "GroupHeader1"
        '
        'LComment
        '
        Me.LComment.Height = 0.2!
        Me.LComment.HyperLink = Nothing
        Me.LComment.Left = 0.0!
        Me.LComment.Name = "LComment"
        Me.LComment.Style = "font-size: 9.75pt; font-weight: bold; text-align: left; text-decoration: underlin" & _
    "e"
        Me.LComment.Text = "Comment:"
        Me.LComment.Top = 0.0!
        Me.LComment.Width = 1.530999!
        '
        'EnComment
        '
        Me.EnComment.Height = 0.2!
        Me.EnComment.Left = 0.0!
        Me.EnComment.Name = "EnComment"
        Me.EnComment.Text = "TextBox1"
        Me.EnComment.Top = 0.2!
        Me.EnComment.Width = 7.74!
        '
        'LNotes
        '
        Me.LNotes.Height = 0.2!
        Me.LNotes.HyperLink = Nothing
        Me.LNotes.Left = 0.0!
        Me.LNotes.Name = "LNotes"
        Me.LNotes.Style = "font-size: 9.75pt; font-weight: bold; text-align: left; text-decoration: underlin" & _
    "e"
        Me.LNotes.Text = "Chart Comment:"
        Me.LNotes.Top = 0.4!
        Me.LNotes.Width = 1.530999!
        '
        'EnNotes
        '
        Me.EnNotes.Height = 0.2!
        Me.EnNotes.Left = 0.0!
        Me.EnNotes.Name = "EnNotes"
        Me.EnNotes.Text = "TextBox1"
        Me.EnNotes.Top = 0.592!
        Me.EnNotes.Width = 7.74!
        '
        'GroupFooter1
        '
        Me.GroupFooter1.Height = 0.0!
        Me.GroupFooter1.Name = "GroupFooter1"
        '
        'Detail1
        '
        Me.Detail1.CanShrink = True
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.ImageA, Me.ImageB, Me.ImageC, Me.EnExerTitle, Me.EnPerform, Me.LImageA, Me.LImageB, Me.LImageC, Me.ImageD, Me.LImageD, Me.Line, Me.ImPic})
        Me.Detail1.Height = 2.25!
        Me.Detail1.KeepTogether = True
        Me.Detail1.Name = "Detail1"
        '
        'ImageA
        '
        Me.ImageA.Height = 1.09!
        Me.ImageA.ImageData = Nothing
        Me.ImageA.Left = 0.0!
        Me.ImageA.LineColor = System.Drawing.Color.Black
        Me.ImageA.LineStyle = GrapeCity.ActiveReports.SectionReportModel.LineStyle.Solid
        Me.ImageA.LineWeight = 1.0!
        Me.ImageA.Name = "ImageA"
        Me.ImageA.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImageA.Top = 1.490116E-08!
        Me.ImageA.Width = 1.94!
        '
        'ImageB
        '
        Me.ImageB.Height = 1.09!
        Me.ImageB.HyperLink = Nothing
        Me.ImageB.ImageData = Nothing
        Me.ImageB.Left = 1.94!
        Me.ImageB.LineColor = System.Drawing.Color.Black
        Me.ImageB.LineStyle = GrapeCity.ActiveReports.SectionReportModel.LineStyle.Solid
        Me.ImageB.LineWeight = 1.0!
        Me.ImageB.Name = "ImageB"
        Me.ImageB.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImageB.Top = 0.0!
        Me.ImageB.Width = 1.94!
        '
        'ImageC
        '
        Me.ImageC.Height = 1.09!
        Me.ImageC.HyperLink = Nothing
        Me.ImageC.ImageData = Nothing
        Me.ImageC.Left = 0.0!
        Me.ImageC.LineColor = System.Drawing.Color.Black
        Me.ImageC.LineStyle = GrapeCity.ActiveReports.SectionReportModel.LineStyle.Solid
        Me.ImageC.LineWeight = 1.0!
        Me.ImageC.Name = "ImageC"
        Me.ImageC.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImageC.Top = 1.09!
        Me.ImageC.Width = 1.94!
        '
        'EnExerTitle
        '
        Me.EnExerTitle.CanShrink = True
        Me.EnExerTitle.Height = 0.2!
        Me.EnExerTitle.Left = 3.88!
        Me.EnExerTitle.Name = "EnExerTitle"
        Me.EnExerTitle.Style = "font-size: 9.75pt; font-weight: bold"
        Me.EnExerTitle.Text = "EnExerTitle"
        Me.EnExerTitle.Top = 0.0!
        Me.EnExerTitle.Width = 3.933!
        '
        'EnPerform
        '
        Me.EnPerform.CanShrink = True
        Me.EnPerform.Height = 0.2!
        Me.EnPerform.Left = 3.934!
        Me.EnPerform.Name = "EnPerform"
        Me.EnPerform.Style = "font-size: 9.75pt; font-weight: normal"
        Me.EnPerform.Text = "EnPerform"
        Me.EnPerform.Top = 0.258!
        Me.EnPerform.Width = 3.879!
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
        Me.LImageB.Left = 1.94!
        Me.LImageB.Name = "LImageB"
        Me.LImageB.Style = ""
        Me.LImageB.Text = "2)"
        Me.LImageB.Top = 0.0!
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
        Me.LImageC.Top = 1.09!
        Me.LImageC.Width = 0.187!
        '
        'ImageD
        '
        Me.ImageD.Height = 1.09!
        Me.ImageD.HyperLink = Nothing
        Me.ImageD.ImageData = Nothing
        Me.ImageD.Left = 1.938!
        Me.ImageD.LineColor = System.Drawing.Color.Black
        Me.ImageD.LineStyle = GrapeCity.ActiveReports.SectionReportModel.LineStyle.Solid
        Me.ImageD.LineWeight = 1.0!
        Me.ImageD.Name = "ImageD"
        Me.ImageD.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImageD.Top = 1.09!
        Me.ImageD.Width = 1.94!
        '
        'LImageD
        '
        Me.LImageD.Height = 0.2!
        Me.LImageD.HyperLink = Nothing
        Me.LImageD.Left = 1.938!
        Me.LImageD.Name = "LImageD"
        Me.LImageD.Style = ""
        Me.LImageD.Text = "4)"
        Me.LImageD.Top = 1.09!
        Me.LImageD.Width = 0.187!
        '
        'Line
        '
        Me.Line.AnchorBottom = True
        Me.Line.Height = 0.0!
        Me.Line.Left = 0.0!
        Me.Line.LineWeight = 3.0!
        Me.Line.Name = "Line"
        Me.Line.Top = 2.232!
        Me.Line.Width = 7.813!
        Me.Line.X1 = 0.0!
        Me.Line.X2 = 7.813!
        Me.Line.Y1 = 2.232!
        Me.Line.Y2 = 2.232!
        '
        'ImPic
        '
        Me.ImPic.Height = 2.1!
        Me.ImPic.HyperLink = Nothing
        Me.ImPic.ImageData = Nothing
        Me.ImPic.Left = 0.937!
        Me.ImPic.LineColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ImPic.LineWeight = 1.0!
        Me.ImPic.Name = "ImPic"
        Me.ImPic.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImPic.Top = 0.05!
        Me.ImPic.Visible = False
        Me.ImPic.Width = 2.1!
        '
        'RPChart
        '
        Me.MasterReport = False
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.74!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.GroupHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.GroupFooter1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: norm" & _
                    "al; font-size: 10pt; color: Black; ddo-char-set: 204", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: ital" & _
                    "ic", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold", "Heading3", "Normal"))
        CType(Me.ImLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LDateName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LPageName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LClientName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Lissued, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LIssuer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LCopyright, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LFacility, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LSignature, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LWarning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LComment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnComment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnNotes, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.ImPic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
End Class
