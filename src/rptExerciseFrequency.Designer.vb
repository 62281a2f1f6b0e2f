<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class rptExerciseFrequency
    Inherits GrapeCity.ActiveReports.SectionReport

    'NOTE: The following procedure is required by the Active Reports Designer
    'It can be modified using the Active Reports Designer.
    'Do not modify it using the code editor.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
        End If
        MyBase.Dispose(disposing)
    End Sub
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(rptExerciseFrequency))
        Me.PageHeader1 = New GrapeCity.ActiveReports.SectionReportModel.PageHeader()
        Me.LPage = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LTitle1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LPageName = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LDateName = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.ImLogo = New GrapeCity.ActiveReports.SectionReportModel.Picture()
        Me.LDate = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LTitle2 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label3 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Label1 = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.Detail1 = New GrapeCity.ActiveReports.SectionReportModel.Detail()
        Me.EnName = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.EnCount = New GrapeCity.ActiveReports.SectionReportModel.TextBox()
        Me.PageFooter1 = New GrapeCity.ActiveReports.SectionReportModel.PageFooter()
        Me.LFacility = New GrapeCity.ActiveReports.SectionReportModel.Label()
        Me.LCopyright = New GrapeCity.ActiveReports.SectionReportModel.Label()
        CType(Me.LPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LTitle1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LPageName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LDateName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LTitle2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EnCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LFacility, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LCopyright, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'PageHeader1
        '
        Me.PageHeader1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.LPage, Me.LTitle1, Me.LPageName, Me.LDateName, Me.ImLogo, Me.LDate, Me.LTitle2, Me.Label3, Me.Label1})
        Me.PageHeader1.Height = 0.9270833!
        Me.PageHeader1.Name = "PageHeader1"
        '
        'LPage
        '
        Me.LPage.Border.BottomColor = System.Drawing.Color.Black
        Me.LPage.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LPage.Border.LeftColor = System.Drawing.Color.Black
        Me.LPage.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LPage.Border.RightColor = System.Drawing.Color.Black
        Me.LPage.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LPage.Border.TopColor = System.Drawing.Color.Black
        Me.LPage.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LPage.Height = 0.1875!
        Me.LPage.HyperLink = Nothing
        Me.LPage.Left = 6.979167!
        Me.LPage.Name = "LPage"
        Me.LPage.Style = "font-size: 12pt; "
        Me.LPage.Text = "Label1"
        Me.LPage.Top = 0.1875!
        Me.LPage.Width = 0.9375!
        '
        'LTitle1
        '
        Me.LTitle1.Border.BottomColor = System.Drawing.Color.Black
        Me.LTitle1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LTitle1.Border.LeftColor = System.Drawing.Color.Black
        Me.LTitle1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LTitle1.Border.RightColor = System.Drawing.Color.Black
        Me.LTitle1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LTitle1.Border.TopColor = System.Drawing.Color.Black
        Me.LTitle1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LTitle1.Height = 0.25!
        Me.LTitle1.HyperLink = Nothing
        Me.LTitle1.Left = 1.9375!
        Me.LTitle1.Name = "LTitle1"
        Me.LTitle1.Style = "text-align: center; font-weight: bold; font-size: 14.25pt; "
        Me.LTitle1.Text = "Exercise Frequency by Staff"
        Me.LTitle1.Top = 0.0!
        Me.LTitle1.Width = 4.3125!
        '
        'LPageName
        '
        Me.LPageName.Border.BottomColor = System.Drawing.Color.Black
        Me.LPageName.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LPageName.Border.LeftColor = System.Drawing.Color.Black
        Me.LPageName.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LPageName.Border.RightColor = System.Drawing.Color.Black
        Me.LPageName.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LPageName.Border.TopColor = System.Drawing.Color.Black
        Me.LPageName.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LPageName.Height = 0.25!
        Me.LPageName.HyperLink = Nothing
        Me.LPageName.Left = 6.25!
        Me.LPageName.Name = "LPageName"
        Me.LPageName.Style = "text-align: right; font-size: 12pt; "
        Me.LPageName.Text = "Page:"
        Me.LPageName.Top = 0.1875!
        Me.LPageName.Width = 0.75!
        '
        'LDateName
        '
        Me.LDateName.Border.BottomColor = System.Drawing.Color.Black
        Me.LDateName.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LDateName.Border.LeftColor = System.Drawing.Color.Black
        Me.LDateName.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LDateName.Border.RightColor = System.Drawing.Color.Black
        Me.LDateName.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LDateName.Border.TopColor = System.Drawing.Color.Black
        Me.LDateName.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LDateName.Height = 0.1875!
        Me.LDateName.HyperLink = Nothing
        Me.LDateName.Left = 6.229167!
        Me.LDateName.Name = "LDateName"
        Me.LDateName.Style = "text-align: right; font-size: 12pt; "
        Me.LDateName.Text = "Date:"
        Me.LDateName.Top = 0.0!
        Me.LDateName.Width = 0.7708333!
        '
        'ImLogo
        '
        Me.ImLogo.Border.BottomColor = System.Drawing.Color.Black
        Me.ImLogo.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.ImLogo.Border.LeftColor = System.Drawing.Color.Black
        Me.ImLogo.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.ImLogo.Border.RightColor = System.Drawing.Color.Black
        Me.ImLogo.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.ImLogo.Border.TopColor = System.Drawing.Color.Black
        Me.ImLogo.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.ImLogo.Height = 0.6375001!
        Me.ImLogo.Image = Nothing
        Me.ImLogo.ImageData = Nothing
        Me.ImLogo.Left = 0.0!
        Me.ImLogo.LineColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ImLogo.LineWeight = 0.0!
        Me.ImLogo.Name = "ImLogo"
        Me.ImLogo.SizeMode = GrapeCity.ActiveReports.SectionReportModel.SizeModes.Zoom
        Me.ImLogo.Top = 0.0!
        Me.ImLogo.Width = 1.9375!
        '
        'LDate
        '
        Me.LDate.Border.BottomColor = System.Drawing.Color.Black
        Me.LDate.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LDate.Border.LeftColor = System.Drawing.Color.Black
        Me.LDate.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LDate.Border.RightColor = System.Drawing.Color.Black
        Me.LDate.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LDate.Border.TopColor = System.Drawing.Color.Black
        Me.LDate.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LDate.Height = 0.1875!
        Me.LDate.HyperLink = Nothing
        Me.LDate.Left = 6.979167!
        Me.LDate.Name = "LDate"
        Me.LDate.Style = "font-size: 12pt; "
        Me.LDate.Text = " 6/25/2007"
        Me.LDate.Top = 0.0!
        Me.LDate.Width = 0.9375!
        '
        'LTitle2
        '
        Me.LTitle2.Border.BottomColor = System.Drawing.Color.Black
        Me.LTitle2.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LTitle2.Border.LeftColor = System.Drawing.Color.Black
        Me.LTitle2.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LTitle2.Border.RightColor = System.Drawing.Color.Black
        Me.LTitle2.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LTitle2.Border.TopColor = System.Drawing.Color.Black
        Me.LTitle2.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LTitle2.Height = 0.25!
        Me.LTitle2.HyperLink = Nothing
        Me.LTitle2.Left = 1.9375!
        Me.LTitle2.Name = "LTitle2"
        Me.LTitle2.Style = "text-align: center; font-weight: bold; font-size: 14.25pt; "
        Me.LTitle2.Text = "between 12/31/2008 and 12/31/2008"
        Me.LTitle2.Top = 0.25!
        Me.LTitle2.Width = 4.3125!
        '
        'Label3
        '
        Me.Label3.Border.BottomColor = System.Drawing.Color.Black
        Me.Label3.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label3.Border.LeftColor = System.Drawing.Color.Black
        Me.Label3.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label3.Border.RightColor = System.Drawing.Color.Black
        Me.Label3.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label3.Border.TopColor = System.Drawing.Color.Black
        Me.Label3.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label3.Height = 0.1875!
        Me.Label3.HyperLink = Nothing
        Me.Label3.Left = 0.0!
        Me.Label3.Name = "Label3"
        Me.Label3.Style = "ddo-char-set: 0; font-weight: bold; font-size: 9.75pt; "
        Me.Label3.Text = "Exercise/Topic"
        Me.Label3.Top = 0.6875!
        Me.Label3.Width = 1.3125!
        '
        'Label1
        '
        Me.Label1.Border.BottomColor = System.Drawing.Color.Black
        Me.Label1.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label1.Border.LeftColor = System.Drawing.Color.Black
        Me.Label1.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label1.Border.RightColor = System.Drawing.Color.Black
        Me.Label1.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label1.Border.TopColor = System.Drawing.Color.Black
        Me.Label1.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.Label1.Height = 0.1875!
        Me.Label1.HyperLink = Nothing
        Me.Label1.Left = 4.625!
        Me.Label1.Name = "Label1"
        Me.Label1.Style = "ddo-char-set: 0; font-weight: bold; font-size: 9.75pt; "
        Me.Label1.Text = "Number Of Times Printed"
        Me.Label1.Top = 0.6875!
        Me.Label1.Width = 1.875!
        '
        'Detail1
        '
        Me.Detail1.ColumnSpacing = 0.0!
        Me.Detail1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.EnName, Me.EnCount})
        Me.Detail1.Height = 0.2083333!
        Me.Detail1.Name = "Detail1"
        '
        'EnName
        '
        Me.EnName.Border.BottomColor = System.Drawing.Color.Black
        Me.EnName.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.EnName.Border.LeftColor = System.Drawing.Color.Black
        Me.EnName.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.EnName.Border.RightColor = System.Drawing.Color.Black
        Me.EnName.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.EnName.Border.TopColor = System.Drawing.Color.Black
        Me.EnName.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.EnName.Height = 0.1875!
        Me.EnName.Left = 0.0625!
        Me.EnName.Name = "EnName"
        Me.EnName.Style = ""
        Me.EnName.Text = "TextBox1"
        Me.EnName.Top = 0.03125!
        Me.EnName.Width = 4.8125!
        '
        'EnCount
        '
        Me.EnCount.Border.BottomColor = System.Drawing.Color.Black
        Me.EnCount.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.EnCount.Border.LeftColor = System.Drawing.Color.Black
        Me.EnCount.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.EnCount.Border.RightColor = System.Drawing.Color.Black
        Me.EnCount.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.EnCount.Border.TopColor = System.Drawing.Color.Black
        Me.EnCount.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.EnCount.Height = 0.1875!
        Me.EnCount.Left = 5.25!
        Me.EnCount.Name = "EnCount"
        Me.EnCount.Style = ""
        Me.EnCount.Text = "TextBox1"
        Me.EnCount.Top = 0.03125!
        Me.EnCount.Width = 1.0!
        '
        'PageFooter1
        '
        Me.PageFooter1.Controls.AddRange(New GrapeCity.ActiveReports.SectionReportModel.ARControl() {Me.LFacility, Me.LCopyright})
        Me.PageFooter1.Height = 0.2291667!
        Me.PageFooter1.Name = "PageFooter1"
        '
        'LFacility
        '
        Me.LFacility.Border.BottomColor = System.Drawing.Color.Black
        Me.LFacility.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LFacility.Border.LeftColor = System.Drawing.Color.Black
        Me.LFacility.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LFacility.Border.RightColor = System.Drawing.Color.Black
        Me.LFacility.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LFacility.Border.TopColor = System.Drawing.Color.Black
        Me.LFacility.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LFacility.Height = 0.1875!
        Me.LFacility.HyperLink = Nothing
        Me.LFacility.Left = 0.0!
        Me.LFacility.Name = "LFacility"
        Me.LFacility.Style = "font-weight: bold; font-size: 8.25pt; "
        Me.LFacility.Text = "Facility Name"
        Me.LFacility.Top = 0.0!
        Me.LFacility.Width = 3.375!
        '
        'LCopyright
        '
        Me.LCopyright.Border.BottomColor = System.Drawing.Color.Black
        Me.LCopyright.Border.BottomStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LCopyright.Border.LeftColor = System.Drawing.Color.Black
        Me.LCopyright.Border.LeftStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LCopyright.Border.RightColor = System.Drawing.Color.Black
        Me.LCopyright.Border.RightStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LCopyright.Border.TopColor = System.Drawing.Color.Black
        Me.LCopyright.Border.TopStyle = GrapeCity.ActiveReports.BorderLineStyle.None
        Me.LCopyright.Height = 0.1875!
        Me.LCopyright.HyperLink = Nothing
        Me.LCopyright.Left = 3.40625!
        Me.LCopyright.Name = "LCopyright"
        Me.LCopyright.Style = "font-weight: bold; font-size: 8.25pt; "
        Me.LCopyright.Text = "Except as to user supplied materials, Copyright 1995-2019 ElteTo Systems, Inc."
        Me.LCopyright.Top = 0.0!
        Me.LCopyright.Width = 4.375!
        '
        'rptExerciseFrequency
        '
        Me.MasterReport = False
        Me.PageSettings.PaperHeight = 11.0!
        Me.PageSettings.PaperWidth = 8.5!
        Me.PrintWidth = 7.989583!
        Me.Sections.Add(Me.PageHeader1)
        Me.Sections.Add(Me.Detail1)
        Me.Sections.Add(Me.PageFooter1)
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Arial; font-style: normal; text-decoration: none; font-weight: normal; font" & _
                    "-size: 10pt; color: Black; ", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 16pt; font-weight: bold; ", "Heading1", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-family: Times New Roman; font-size: 14pt; font-weight: bold; font-style: italic; ", "Heading2", "Normal"))
        Me.StyleSheet.Add(New DDCssLib.StyleSheetRule("font-size: 13pt; font-weight: bold; ", "Heading3", "Normal"))
        CType(Me.LPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LTitle1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LPageName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LDateName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LTitle2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EnCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LFacility, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LCopyright, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()

    End Sub
    Private WithEvents PageHeader1 As GrapeCity.ActiveReports.SectionReportModel.PageHeader
    Private WithEvents Detail1 As GrapeCity.ActiveReports.SectionReportModel.Detail
    Private WithEvents PageFooter1 As GrapeCity.ActiveReports.SectionReportModel.PageFooter
    Private WithEvents LPage As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LTitle1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LPageName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LDateName As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents ImLogo As GrapeCity.ActiveReports.SectionReportModel.Picture
    Private WithEvents LDate As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LTitle2 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LFacility As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents LCopyright As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label3 As GrapeCity.ActiveReports.SectionReportModel.Label
    Private WithEvents Label1 As GrapeCity.ActiveReports.SectionReportModel.Label
    Friend WithEvents EnName As GrapeCity.ActiveReports.SectionReportModel.TextBox
    Friend WithEvents EnCount As GrapeCity.ActiveReports.SectionReportModel.TextBox
End Class
