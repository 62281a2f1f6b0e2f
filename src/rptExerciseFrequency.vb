''' <summary>
''' Builds a report of how often each exercise or topic appears in history records within a date
''' range, listed from most to least frequent. The first FetchData call runs one grouped query, and
''' each later call advances that recordset by one row. Detail1_Format then reads the current row
''' and looks up its display name in one of two tables. The page header fills in the title, the date
''' range and a page counter, so RptSettings must be assigned before the report runs.
''' </summary>
Public Class rptExerciseFrequency

    Public RptSettings As CRptSettings
    ''' <summary>
    ''' Shown in the header and then incremented, so each formatted page header takes the next
    ''' number.
    ''' </summary>
    Private Page As Short = 1
    ''' <summary>
    ''' Stays Nothing until the first FetchData call, which is how that handler tells its first call
    ''' from later ones.
    ''' </summary>
    Private DsExercises As CADORecordset

    Private Sub rptExerciseFrequency_ReportStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ReportStart
        RptSettings.GetMargins(New System.Drawing.Printing.PrinterSettings, PageSettings)
    End Sub

    ''' <summary>
    ''' On the first call the result is never checked for EOF, so one detail always renders and
    ''' Detail1_Format shows the empty-result message.
    ''' </summary>
    Private Sub rptExerciseFrequency_FetchData(ByVal sender As Object, ByVal eArgs As GrapeCity.ActiveReports.SectionReport.FetchEventArgs) Handles Me.FetchData
        If DsExercises Is Nothing Then
            DsExercises = New CADORecordset
            Dim sSqlString As String

            sSqlString = "Select Exercise_Counter, Exercise_Code, Standard_Flag, count(*) from "
            sSqlString = sSqlString & "History, History_Detail where History.History_Key = History_Detail.History_Key "
            ' Dates use fixed en-US MM/dd/yyyy inside # delimiters, whatever the machine culture,
            ' and the end bound runs to 11:59:59 PM so the whole end day counts.
            sSqlString = sSqlString & "and [Date] >= #" & RptSettings.StartDate.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "# and "
            sSqlString = sSqlString & "[Date] <= #" & RptSettings.EndDate.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & " 11:59:59 PM# "

            ' Single quotes are doubled so a name containing an apostrophe stays inside the SQL
            ' literal.
            If RptSettings.IssuedBy <> "" Then sSqlString = sSqlString & "and Practitioner_Name = '" & Replace(RptSettings.IssuedBy, "'", "''") & "' "

            If Security.Demo = False Then
                sSqlString = sSqlString & "and Practitioner_Name <> 'Sample Trainer' "
            End If

            ' Sorts on column 4, which is count(*), highest first.
            sSqlString = sSqlString & "group by Exercise_Counter, Exercise_Code, Standard_Flag order by 4 desc"

            DsExercises.Open(sSqlString, DB, False)
            eArgs.EOF = False
        Else
            DsExercises.MoveNext()
            If DsExercises.EOF = True Then
                eArgs.EOF = True
            Else
                eArgs.EOF = False
            End If
        End If

    End Sub


    Private Sub PageHeader1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageHeader1.Format
        LPage.Text = CStr(Page)
        Page = Page + 1

        If RptSettings.IssuedBy = "" Then
            LTitle1.Text = "Frequency Report"
        Else
            LTitle1.Text = "Frequency Report for " & RptSettings.IssuedBy
        End If

        LTitle2.Text = "between " & RptSettings.StartDate.ToShortDateString & " and " & RptSettings.EndDate.ToShortDateString
        If RptSettings.NoDate = True Then
            LDate.Visible = False
            LDateName.Visible = False
        Else
            LDate.Text = Format(Now, "short date")
        End If
        ImLogo.Image = RptSettings.GetLogoImage()
    End Sub

    Private Sub PageFooter1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles PageFooter1.Format
        LFacility.Text = GetReg("FacilityInfo", "")
    End Sub

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Dim DsEnName As New CADORecordset
        Dim sSqlString As String

        If DsExercises.EOF = True Then
            EnName.Text = "No Exercises/Topics Found"
            EnCount.Text = ""
            Exit Sub
        End If

        ' Standard rows take their name from Standard_Text with language code 0, and others from
        ' Exercise, matched by counter and code.
        If DsExercises.Fields("Standard_Flag").value Then
            sSqlString = "Select Description from Standard_Text where Language_Code = 0 and "
            sSqlString = sSqlString & "Text_Counter = " & DsExercises.Fields("Exercise_Counter").value.ToString
        Else
            sSqlString = "Select Exercise_Description from Exercise where Exercise_Counter = "
            sSqlString = sSqlString & DsExercises.Fields("Exercise_Counter").value.ToString & " and "
            sSqlString = sSqlString & "Exercise_Code = '" & Replace(DsExercises.Fields("Exercise_Code").value.ToString, "'", "''") & "' "
        End If
        DsEnName.Open(sSqlString, DB, False)
        If DsEnName.EOF = True Then
            EnName.Text = "Name Not Found"
        Else
            EnName.Text = DsEnName.Fields(0).Value.ToString
        End If
        ' Field index 3 is the count(*) column of the grouped query.
        EnCount.Text = DsExercises.Fields(3).Value.ToString
        DsEnName.Close()
    End Sub


End Class
