''' <summary>
''' Report preview. Set RptSettings before ShowDialog: the report it builds (GetReport) is shown page by
''' page and can be printed. CancelFlag stays True unless the report was printed. A demo may not print.
''' </summary>
Public Class FmPreview
    Public RptSettings As CRptSettings
    Public CancelFlag As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FmPreview_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Dim Rpt As GrapeCity.ActiveReports.SectionReport = RptSettings.GetReport()
        ' An empty document name falls back to the application title.
        Text = IIf(Rpt.Document.Name.Length > 0, Rpt.Document.Name, Security.Title)
        Viewer1.LoadDocument(Rpt.Document)
        ' Printing needs a non-demo install and at least one page.
        TBPrint.Enabled = (Security.Demo = False) And (Viewer1.PageCount > 0)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Viewer1_PageChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Viewer1.PageChanged
        ' PageIndex is zero-based, so 1 is added; an empty report shows "Page 0 of 0". A zoom of
        ' 1.0 shows "100%".
        TLPage.Text = "Page " & IIf(Viewer1.PageCount = 0, 0, Viewer1.PageIndex + 1) & " of " & Viewer1.PageCount
        TLZoom.Text = CInt(Viewer1.Zoom * 100) & "%"
    End Sub

    Private Sub TBPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TBPrint.Click
        ' The demo check is repeated here, independent of the button's Enabled state.
        If Security.Demo = True Then Exit Sub
        ' CancelFlag is cleared only when Print returns True.
        If GrapeCity.ActiveReports.PrintExtension.Print(Viewer1.Document, True, True) Then CancelFlag = False
    End Sub

    Private Sub TBFirst_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TBFirst.Click
        Viewer1.PageIndex = 0
    End Sub

    Private Sub TBPrevious_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TBPrevious.Click
        Viewer1.PageIndex -= 1
    End Sub

    Private Sub TBNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TBNext.Click
        Viewer1.PageIndex += 1
    End Sub

    Private Sub TBLast_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TBLast.Click
        Viewer1.PageIndex = Viewer1.PageCount - 1
    End Sub

    Private Sub TBZoomOut_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TBZoomOut.Click
        ' Each click changes the zoom factor by 0.25, for example from 1.0 to 0.75.
        Viewer1.Zoom -= 0.25!
    End Sub

    Private Sub TBZoomIn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TBZoomIn.Click
        Viewer1.Zoom += 0.25!
    End Sub

    Private Sub TBClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TBClose.Click
        Me.Close()
    End Sub
End Class
