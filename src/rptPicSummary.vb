Imports GrapeCity.ActiveReports

''' <summary>
''' The exercise summary with thumbnails: the line drawing, number and name of every exercise
''' matching the criteria in rptSettings.SQLQ, five to a row.
''' </summary>
Partial Public Class rptPicSummary

    ''' <summary>
    ''' These are set only in the protected constructor, so each subclass chooses its layout through
    ''' the arguments it passes. The public constructor gives five columns.
    ''' </summary>
    Private ReadOnly Cols As Short, ColWidth As Single, PicHeight As Single, NameSize As Single

    Public rptSettings As CRptSettings
    Private DsList As CADORecordset
    Private RowCount As Short = 0
    Private Page As Short = 1

    Public Sub New()
        Me.New(5, 1.55!, 1.3!, 7)
    End Sub

    ''' <summary>The same summary with fewer, larger thumbnails (rptPicSummary2 and 3).</summary>
    Protected Sub New(ByVal Cols As Short, ByVal ColWidth As Single, ByVal PicHeight As Single, ByVal NameSize As Single)
        MyBase.New()
        Me.Cols = Cols : Me.ColWidth = ColWidth : Me.PicHeight = PicHeight : Me.NameSize = NameSize
        ' Sizes ImPic and EnName to Cols slots before InitializeComponent runs. For example,
        ' rptPicSummary2 passes 3, giving indices 0 to 2.
        ReDim ImPic(Cols - 1), EnName(Cols - 1)
        InitializeComponent()
    End Sub

    Private Sub rptPicSummary_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportStart
        Dim SQL As String
        PageSettings.Margins.Top = 0.5
        PageSettings.Margins.Bottom = 0.5
        PageSettings.Margins.Left = 0.375
        PageSettings.Margins.Right = 0.375
        SQL = "Select Exercise.Exercise_Code, Exercise.Exercise_Counter, Exercise_Description, Picture from Exercise, Picture "
        SQL &= "where Exercise.Exercise_Code = Picture.Exercise_Code and Exercise.Exercise_Counter = Picture.Exercise_Counter "
        ' rptType "P" lists only protocols (code 'P'); any other type lists every other code.
        ' Picture_Seq = 0 keeps one picture per exercise, and the join drops exercises that have
        ' no such picture.
        SQL &= "and Picture_Seq = 0 and Exercise.Exercise_Code " & IIf(rptSettings.rptType = "P", "=", "<>") & " 'P'"
        ' SQLQ is appended as it stands, as an extra condition. It is skipped when it is empty or
        ' only spaces.
        If Len(Trim(rptSettings.SQLQ)) > 0 Then SQL &= " and " & rptSettings.SQLQ
        DsList = New CADORecordset
        DsList.Open(SQL & " order by Exercise_Description", DB)
    End Sub

    Private Sub rptPicSummary_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles MyBase.FetchData
        ' Each record is a row of Cols exercises, starting at row RowCount * Cols of the list.
        eArgs.EOF = RowCount * Cols >= DsList.RecordCount
        ' RowCount advances after the test, so in Detail1_Format the current row starts at list
        ' index (RowCount - 1) * Cols. With 12 records and 5 columns, fetches 1 to 3 test 0, 5 and
        ' 10 against 12 and print rows, and fetch 4 tests 15 and ends.
        RowCount += 1S
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Dim I As Short
        Dim R As DataRow
        For I = 0 To Cols - 1
            ImPic(I).Image = Nothing
            ' Slots past the last record are hidden. In the 12-record example, the third row shows
            ' indices 10 and 11 and hides slots 2 to 4 (indices 12 to 14).
            If (RowCount - 1) * Cols + I >= DsList.RecordCount Then
                ImPic(I).Visible = False
                EnName(I).Visible = False
            Else
                R = DsList.DataTable.Rows((RowCount - 1) * Cols + I)
                ImPic(I).Visible = True
                EnName(I).Visible = True
                ' The name is the number, prefixed with "U" for code "U", then the description.
                ' The picture file is PicPath, then the Picture value, then ".cmp".
                EnName(I).Text = IIf(R(0) = "U", "U", "") & R(1) & " - " & R(2)
                ImPic(I).Image = PIC.GetImage(PicPath & R(3) & ".cmp")
            End If
        Next I
    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format
        LPage.Text = "Page " & Page
        Page += 1S
    End Sub

    Private Sub rptPicSummary_ReportEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ReportEnd
        ' Closes the recordset that ReportStart opened.
        DsList.Close()
    End Sub
End Class
