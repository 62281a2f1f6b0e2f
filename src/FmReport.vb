' Lets the user pick search criteria and then print or preview either a protocol summary or an
' exercise summary report. The caller sets ReportType before the form loads, and Load builds the
' CSearchGroups criteria panel that both buttons read. Print and View each require at least one
' selected criterion. They copy the report type and the criteria SQL into a CRptSettings and
' choose the thumbnail or plain report from the check box. Print runs the report and prints it
' directly, while View passes the settings to a modal preview form.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports GrapeCity.ActiveReports
Friend Class FmReport
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' "P" selects the protocol summary; any other value is treated as the exercise summary.
	''' </summary>
	Public ReportType As String 'Protocol or exercise summary report
	Dim CSearchGroups As CSearchGroups
	
	Private Sub CBThumbnail_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CBThumbnail.CheckStateChanged
		' Clearing the box here also covers the exercise default set in Load, so demo users never
		' start with thumbnails on.
		If CBThumbnail.Checked And (Security.Demo = True) Then
			MsgBox("Thumbnail pictures may not be printed during the demo. Please purchase the program to print thumbnail pictures.", MsgBoxStyle.OkOnly, Security.Title)
			CBThumbnail.Checked = False
		End If
	End Sub
	
	Private Sub FmReport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		If ReportType = "P" Then
			Text = "Print Protocol Summary"
			' Protocol reports never offer thumbnails, so the box stays unchecked and hidden.
			CBThumbnail.Visible = False
		Else
			Text = "Print Exercise Summary"
			CBThumbnail.Checked = True
		End If
		' Built on every load, after ReportType has decided whether the thumbnail box is visible.
		CSearchGroups = New CSearchGroups(CShort(-7), Me, 15, 19, Me.DisplayRectangle.Width, CBThumbnail.Top - 1, True)
        Refresh()
	End Sub
	
	Private Sub PBCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click
		Close()
	End Sub
	
	Private Sub PBHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBHelp.Click
		If ReportType = "P" Then
			Call Help.ShowHelp(Me, HelpPath, "reports_admin_protsumm.htm")
		Else
			Call Help.ShowHelp(Me, HelpPath, "reports_admin_exersumm.htm")
		End If
	End Sub
	
	Private Sub PBPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBPrint.Click
		Dim RptSettings As New CRptSettings
        Dim rptSummary As rptSummary
        Dim rptPicSummary As rptPicSummary
		If Security.Demo = True Then
			MsgBox("Handouts may not be printed while running the demo. Please call " & GetReg("Supplier", "Sample Supplier Co.") & " at " & GetReg("SupplierPhone", "1-800-555-0199") & " to order to program.", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		' GetCriteria is only read after this check, so the report never runs with an empty
		' criteria set.
		If Not CSearchGroups.HasOneFlag Then
			MsgBox("At least one criteria must be selected for printing.", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		RptSettings.rptType = ReportType
		RptSettings.SQLQ = CSearchGroups.GetCriteria
		' The slower picture report needs explicit confirmation; answering No leaves the form open
		' with nothing printed.
		If CBThumbnail.Checked Then
			If MsgBox("Warning. This report can take as long as 15 minutes to run depending upon the number of criteria selected. Do you still want to run the report?", MsgBoxStyle.YesNo, Security.Title) = MsgBoxResult.Yes Then
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                rptPicSummary = New rptPicSummary
                rptPicSummary.rptSettings = RptSettings
                rptPicSummary.Run()
                rptPicSummary.Document.Name = ""
                rptPicSummary.Document.Print(True, False)
                System.Windows.Forms.Cursor.Current = Cursors.Default
            End If
		Else
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            rptSummary = New rptSummary
            rptSummary.rptSettings = RptSettings
            rptSummary.Run()
            rptSummary.Document.Name = ""
            rptSummary.Document.Print(True, False)
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End If
	End Sub
	''' <summary>
	''' Gets the window title, truncated to 255 characters. A title such as "Print" (5 characters,
	''' no "find") gets WM_CLOSE, while "Find Text" or a 3-character title is left open.
	''' </summary>
	Shared Sub ProcessWindow1(ByVal hwnd As IntPtr)
		Dim s As New System.Text.StringBuilder(256)
		PIC.GetWindowText(hwnd, s, 255) 'get the window's text
        Const WM_CLOSE As UInt32 = &H10
        Dim cds As PIC.CopyData
        If s.ToString.Length > 3 Then
            If Not s.ToString.ToLower.Contains("find") Then
                PIC.SendMessage(hwnd, WM_CLOSE, 0, cds)
            End If
        End If
	End Sub
	
	Private Sub PBView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBView.Click
		Dim previewForm As FmPreview
		Dim RptSettings As New CRptSettings
		Dim hook As CWindowInterceptor = Nothing
		If Not CSearchGroups.HasOneFlag Then
			MsgBox("At least one criteria must be selected for printing.", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		previewForm = New FmPreview
		If Security.Demo = True Then
			' ProcessWindow1 is passed as the interceptor's callback for the preview window, and
			' only in demo mode.
			hook = New CWindowInterceptor(previewForm.Handle, AddressOf ProcessWindow1)
		End If
		RptSettings.rptType = ReportType
		RptSettings.SQLQ = CSearchGroups.GetCriteria
		previewForm.RptSettings = RptSettings
		If CBThumbnail.Checked Then
			If MsgBox("Warning. This report can take as long as 15 minutes to run depending upon the number of criteria selected. Do you still want to run the report?", MsgBoxStyle.YesNo, Security.Title) = MsgBoxResult.Yes Then
				' The flag set here tells the preview form which of the two reports to build.
				previewForm.RptSettings.rptPicSummary = True
			Else
				Exit Sub
			End If
		Else
			previewForm.RptSettings.rptSummary = True
		End If
		previewForm.ShowDialog(Me)
		' Uses the same demo test as above, because hook stays Nothing outside demo mode.
		If Security.Demo = True Then
			hook.StopHook()
		End If
		' ShowDialog does not dispose the form when it closes, so it is released here.
		previewForm.Dispose()
	End Sub
End Class
