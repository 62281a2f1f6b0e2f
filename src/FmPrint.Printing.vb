' Handles the print form's buttons that turn the selected exercise program into output: preview,
' print, save to history and export to PDF, plus helpers for the left/right choice and the time
' estimate. Preview, print and export follow one pattern: validate with ValidScreen, build
' settings with GetRptSettings, produce the report and education topics, then optionally save
' history and write PDF copies to folders named in registry values. After that they notify HL7 and
' a target window, and add an audit entry. PDF copies join report pages and topic pages through
' SaveTopics or the same logic written inline, which merges them with CPdfMerger. The shared
' Exercises object carries the selected items through every step, and CBStay decides whether the
' form closes afterward or keeps a clone in FBase.LastExercises.
Option Strict Off
Option Explicit On
Imports TXTextControl
Imports System.Data.OleDb
Imports GrapeCity.ActiveReports.Export.Pdf.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports GrapeCity.ActiveReports

Partial Friend Class FmPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the report in FmPreview, and only if the user did not cancel and the program is not in
    ''' demo mode goes on to print topics, save history, write the PDF copy and notify other
    ''' programs, the same follow-up steps as PBPrint_Click.
    ''' </summary>
    Private Sub PBPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBPreview.Click
        Dim FmPreview As FmPreview
        Dim StringHolder As String = ""
        ' Created only in demo mode and stopped only in demo mode, so both uses check
        ' Security.Demo the same way.
        Dim intercept As CWindowInterceptor = Nothing
        ' Stays 0 when CBDoNotSave is checked, and that 0 then appears in the PDF file name.
        Dim HistoryNumber As Long

        If ValidScreen() = False Then Exit Sub
        ' The warning appears when a color option is chosen on either radio group and at least one
        ' selected exercise has no color picture; printing still goes ahead.
        If ((RBColor2.CheckedIndex = 0) Or (RBColor.CheckedIndex < 6)) And Not (Exercises.AllColor()) Then
            MsgBox("Not all exercises selected have color pictures, those without color pictures will print with the line drawing on the report.", MsgBoxStyle.OkOnly, Security.Title)
        End If

        FmPreview = New FmPreview
        If Security.Demo = True Then intercept = New CWindowInterceptor(FmPreview.Handle, AddressOf ProcessWindow1)
        ' Runs before GetRptSettings, so the settings are built after the history information has
        ' been gathered.
        SaveHistoryInformation()
        FmPreview.RptSettings = GetRptSettings()

        If Exercises.HasTopic() = True Then
            MsgBox("Education Topics may not be previewed. The topic will print with the program.", MsgBoxStyle.OkOnly, Security.Title)
        End If

        FmPreview.ShowDialog(Me)

        If Security.Demo = True Then intercept.StopHook()
        ' CancelFlag is read after ShowDialog returns, so it reflects what the user did in the
        ' preview window.
        If (FmPreview.CancelFlag = False) And (Security.Demo = False) Then
            Audit.Add("Exercise Program printed for " & CmClient.Text & ".")
            Exercises.PrintTopics(TX)
            If CBDoNotSave.Checked = False Then
                SaveHistoryInformation()
                HistoryNumber = Exercises.SaveHistory(CBBlanks.Checked)
            End If

            If (GetReg("SavePDFDirectory", "").Length > 0) Then
                StringHolder = GetReg("SavePDFDirectory", "")
                ' The registry value is known to be non-empty here, so taking its last character
                ' cannot fail.
                If (StringHolder.Substring(StringHolder.Length - 1) <> "\") Then StringHolder = StringHolder & "\"
                ' Pads the month to two digits by prefixing "0" and keeping the last two
                ' characters: month 7 gives "07", month 12 gives "012" and then "12".
                Dim month As String = "0" + Now.Month.ToString()
                month = month.Substring(month.Length - 2)
                Dim Day As String = "0" + Now.Day.ToString()
                Day = Day.Substring(Day.Length - 2)
                ' The name is year, padded month, padded day, history number and client text run
                ' together, then ".pdf".
                StringHolder = StringHolder & Now.Year.ToString() & month & Day & HistoryNumber.ToString() & CmClient.Text & ".pdf"
                SaveHistoryInformation()
                ' The preview always exports the report, and SaveTopics is then told that reports
                ' exist, so any topics are merged after the report pages.
                Dim report As GrapeCity.ActiveReports.SectionReport = FmPreview.RptSettings.GetReport()
                Dim PdfExporter As PdfExport = New PdfExport()
                PdfExporter.Export(report.Document, StringHolder)
                SaveTopics(StringHolder, True)

                If Not HL7 Is Nothing Then
                    HL7.GenerateMsg(StringHolder)
                End If
                ' HL7 is cleared only inside this branch. When no PDF directory is configured it
                ' stays as it was.
                HL7 = Nothing
            End If

            ' When no PDF directory is configured, StringHolder is still empty here, so the text
            ' sent is just "|" followed by the clipboard information.
            If TargethWndFlag = True Then
                Dim CD As New PIC.CopyData
                StringHolder = StringHolder & "|" & Exercises.GetClipboardInfo()
                CD.lpData = Runtime.InteropServices.Marshal.StringToHGlobalAuto(StringHolder)
                ' Byte count of the characters. For example, 10 characters at a size of 2 gives
                ' 20.
                CD.cbData = StringHolder.Length() * Runtime.InteropServices.Marshal.SystemDefaultCharSize
                PIC.SendMessage(TargethWnd, 74, Me.Handle.ToInt32, CD)
                ' The unmanaged buffer is freed as soon as SendMessage returns, so it lives only
                ' for that call.
                Runtime.InteropServices.Marshal.FreeHGlobal(CD.lpData)
                ' Cleared so the target window receives the data only once.
                TargethWndFlag = False
            End If

            If CBStay.Checked = False Then
                ClearScreen()
                Me.Close()
            Else
                FBase.LastExercises = Exercises.Clone
            End If
        End If
        FmPreview.Dispose()
        FmPreview = Nothing
    End Sub

    ''' <summary>
    ''' Prints the report and topics directly, then writes up to three PDF copies (the history
    ''' folder, a folder keyed by MRN and FIN, and the AlsatixSaveDir folder). It then sends the
    ''' path of the last copy to the target window and audits. StringHolder ends up holding the last
    ''' path written, because each later copy overwrites it.
    ''' </summary>
    Private Sub PBPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBPrint.Click
        Dim StringHolder As String = ""
        Dim Day As String
        Dim month As String
        Dim HistoryNumber As Long
        Dim TopicFileName As String = ""

        If (Security.Demo = True) Then
            If (Exercises.IsValidDemoExercises() = False) Then Exit Sub
        End If

        If ValidScreen() = False Then Exit Sub
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' With no exercises, only topics will print, so the picture, color, date-grid and site
        ' options are forced to fixed values before the settings are built.
        If Not Exercises.HasExercise() Then
            RBLineDrawing.CheckedIndex = 9
            RBColor.CheckedIndex = 6
            CBDateGrid.Checked = False
            CBSite.Checked = False
        End If
        If ((RBColor2.CheckedIndex = 0) Or (RBColor.CheckedIndex < 6)) And Not (Exercises.AllColor()) Then
            MsgBox("Not all exercises selected have color pictures, those without color pictures will print with the line drawing on the report.", MsgBoxStyle.OkOnly, Security.Title)
        End If
        Dim RptSettings As CRptSettings = GetRptSettings()
        'Print Report
        If RptSettings.HasReports() = True Then
            If CBPrintDialog.Checked = True Then
                ' With the dialog shown, a False result (the user cancelled) ends the click before
                ' topics print or history is saved. Without the dialog, the result is ignored.
                If GrapeCity.ActiveReports.PrintExtension.Print(RptSettings.GetReport().Document, True, True) = False Then Exit Sub
            Else
                GrapeCity.ActiveReports.PrintExtension.Print(RptSettings.GetReport().Document, False, True)
            End If
        End If
        Exercises.PrintTopics(TX)

        'Save to database
        If CBDoNotSave.Checked = False Then
            SaveHistoryInformation()
            HistoryNumber = Exercises.SaveHistory(CBBlanks.Checked)
        End If

        If (GetReg("SavePDFDirectory", "").Length > 0) Then
            StringHolder = GetReg("SavePDFDirectory", "")
            If (StringHolder.Substring(StringHolder.Length - 1) <> "\") Then StringHolder = StringHolder & "\"
            month = "0" + Now.Month.ToString()
            month = month.Substring(month.Length - 2)
            Day = "0" + Now.Day.ToString()
            Day = Day.Substring(Day.Length - 2)
            StringHolder = StringHolder & Now.Year.ToString() & month & Day & HistoryNumber.ToString() & CmClient.Text & ".pdf"
            SaveHistoryInformation()
            ' Unlike the preview, the report PDF is written only when exercises exist, and
            ' SaveTopics is given the real HasReports value, so it writes topics alone when there
            ' is no report.
            If Exercises.HasExercise() = True Then
                Dim PdfExporter As PdfExport = New PdfExport
                PdfExporter.Export(RptSettings.GetReport().Document, StringHolder)
            End If

            SaveTopics(StringHolder, RptSettings.HasReports())

            If HL7 IsNot Nothing Then
                HL7.GenerateMsg(StringHolder)
            End If
            HL7 = Nothing
        End If

        ' Asks for MRN and FIN. A blank MRN skips this copy, and StringHolder keeps the earlier
        ' path.
        If (GetReg("CernerPDFDirectory", "").Length > 0) Then
            Dim objFCerner As New FmCerner
            objFCerner.ShowDialog(Me)
            If objFCerner.MRN.Trim <> "" Then
                StringHolder = GetReg("CernerPDFDirectory", "")
                If (StringHolder.Substring(StringHolder.Length - 1) <> "\") Then StringHolder = StringHolder & "\"
                ' The file name is MRN, FIN and "_ExerciseProgram.pdf" joined with underscores.
                StringHolder = StringHolder & objFCerner.MRN.Trim & "_" & objFCerner.FIN.Trim & "_ExerciseProgram.pdf"

                If Exercises.HasExercise() = True Then
                    Dim PdfExporter As PdfExport = New PdfExport
                    PdfExporter.Export(RptSettings.GetReport().Document, StringHolder)
                End If

                If RptSettings.HasReports() = False And Exercises.HasTopic() Then   'If only Education Topics print then rename to StringHolder
                    Exercises.ExportTopics(StringHolder, False, TX, TX2)
                ElseIf Exercises.HasTopic() Then  'Else create file with Education Topics.
                    ' Cuts the last four characters (".pdf") and appends "Topic.pdf":
                    ' "\dir\A_B_ExerciseProgram.pdf" becomes "\dir\A_B_ExerciseProgramTopic.pdf".
                    TopicFileName = StringHolder.Substring(0, StringHolder.Length - 4) + "Topic.pdf"
                    Exercises.ExportTopics(TopicFileName, False, TX, TX2)
                    Dim files As New System.Collections.Generic.List(Of Byte())
                    ' The report bytes go first and the topic bytes second, so the merged file
                    ' shows the report before the topics, and it replaces the report file at the
                    ' same path.
                    If Exercises.HasExercise() Then files.Add(System.IO.File.ReadAllBytes(StringHolder))
                    files.Add(System.IO.File.ReadAllBytes(TopicFileName))
                    System.IO.File.WriteAllBytes(StringHolder, CPdfMerger.MergeFiles(files))
                End If
            End If
        End If

        ' Exercises.StringHolder must split on "|" into exactly three parts, used below as
        ' encounter, MRN and provider ID.
        If GetReg("AlsatixSaveDir", "").Length > 0 And Exercises.StringHolder <> "" Then
            Dim DartFile() As String
            DartFile = Split(Exercises.StringHolder, "|")
            If DartFile.Length <> 3 Then
                MsgBox("Invalid Filename for Alsatix. Exercises: " & Exercises.StringHolder)
                ' Leaving here also skips the target-window message, the audit entry and closing
                ' or keeping the form.
                Exit Sub
            End If
            ' Builds encounter-MRN-provider-timestamp.pdf. The time parts are not zero-padded,
            ' unlike the date stamp above, so their width varies.
            Dim DartFileName As String = DartFile(0) & "-" & DartFile(1) & "-" & DartFile(2) & "-" & Now.Year.ToString & Now.Month.ToString & Now.Day.ToString & Now.Hour.ToString & Now.Minute.ToString & Now.Second.ToString & ".pdf"
            StringHolder = GetReg("AlsatixSaveDir", "")
            If (StringHolder.Substring(StringHolder.Length - 1) <> "\") Then StringHolder = StringHolder & "\"
            StringHolder = StringHolder & DartFileName

            If Exercises.HasExercise() = True Then
                Dim PdfExporter As PdfExport = New PdfExport
                PdfExporter.Export(RptSettings.GetReport().Document, StringHolder)
            End If

            If RptSettings.HasReports() = False And Exercises.HasTopic() Then   'If only Education Topics print then rename to StringHolder
                Exercises.ExportTopics(StringHolder, False, TX, TX2)
            ElseIf Exercises.HasTopic() Then  'If both are needing to print then create file with Education Topics.
                TopicFileName = StringHolder.Substring(0, StringHolder.Length - 4) + "Topic.pdf"
                Exercises.ExportTopics(TopicFileName, False, TX, TX2)
                Dim files As New System.Collections.Generic.List(Of Byte())
                If Exercises.HasExercise() Then files.Add(System.IO.File.ReadAllBytes(StringHolder))
                files.Add(System.IO.File.ReadAllBytes(TopicFileName))
                System.IO.File.WriteAllBytes(StringHolder, CPdfMerger.MergeFiles(files))
            End If
            ' The stored procedure runs after the PDF is written and receives only the file name,
            ' not the folder.
            Dim Dartconnection As New OleDb.OleDbConnection()
            Try
                Dartconnection.ConnectionString = GetReg("AlsatixDSN", "")
                Dartconnection.Open()
                Dim parameters As New CADOParameters
                parameters.Add("@MRN", DartFile(1))
                parameters.Add("@Encounter", DartFile(0))
                parameters.Add("@FileName", DartFileName)
                parameters.Add("@ProviderID", DartFile(2))
                DC.ExecuteStoredProcedure("spExerciseProFileResult", Dartconnection, parameters)
                Dartconnection.Close()
            Catch ex As Exception
                ' A failed open or call is reported in a message box and the click continues with
                ' the remaining steps.
                Dartconnection.Close()
                MsgBox("Alsatix Insert fail - " & ex.Message())
            End Try
        End If

        If (TargethWndFlag = True) Then
            Dim CD As New PIC.CopyData
            ' At this point StringHolder is the last PDF path written, or the empty string if no
            ' copy was made.
            StringHolder = StringHolder & "|" & Exercises.GetClipboardInfo()
            CD.lpData = Runtime.InteropServices.Marshal.StringToHGlobalAuto(StringHolder)
            CD.cbData = StringHolder.Length() * Runtime.InteropServices.Marshal.SystemDefaultCharSize
            PIC.SendMessage(TargethWnd, 74, Me.Handle.ToInt32, CD)
            Runtime.InteropServices.Marshal.FreeHGlobal(CD.lpData)
            TargethWndFlag = False
        End If

        Audit.Add("Exercise Program printed for " & CmClient.Text & ".")
        Cursor.Current = System.Windows.Forms.Cursors.Default
        If CBStay.Checked = True Then
            FBase.LastExercises = Exercises.Clone
        Else
            ClearScreen()
            Me.Close()
        End If
    End Sub

    ' Puts the topics into the PDF StringHolder: alone when no report printed, else merged after the
    ' report's pages.
    Private Sub SaveTopics(ByVal StringHolder As String, ByVal HasReports As Boolean)
        Dim TopicFileName As String
        If HasReports = False And Exercises.HasTopic() Then   'If only Education Topics print then rename to StringHolder
            Exercises.ExportTopics(StringHolder, False, TX, TX2)
        ElseIf Exercises.HasTopic() Then  'Else create file with Education Topics.
            TopicFileName = StringHolder.Substring(0, StringHolder.Length - 4) + "Topic.pdf"
            Exercises.ExportTopics(TopicFileName, False, TX, TX2)
            Dim files As New System.Collections.Generic.List(Of Byte())
            ' With no exercises, only the topic bytes are passed in, so the merged output holds
            ' topics alone.
            If Exercises.HasExercise() Then files.Add(System.IO.File.ReadAllBytes(StringHolder))
            files.Add(System.IO.File.ReadAllBytes(TopicFileName))
            System.IO.File.WriteAllBytes(StringHolder, CPdfMerger.MergeFiles(files))
        End If
    End Sub

    ''' <summary>
    ''' Saves history regardless of CBDoNotSave, keeps the form open and records a clone as the last
    ''' program.
    ''' </summary>
    Private Sub PBSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBSave.Click
        If ValidScreen() = False Then Exit Sub
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        SaveHistoryInformation()
        ' The returned history number is not used here.
        Dim HistoryNumber As Long = Exercises.SaveHistory(CBBlanks.Checked)
        Audit.Add("Exercise Program saved for " & CmClient.Text & ".")
        Cursor.Current = System.Windows.Forms.Cursors.Default
        MsgBox("Exercise Program Saved", MsgBoxStyle.OkOnly, Security.Title)
        FBase.LastExercises = Exercises.Clone
    End Sub

    ''' <summary>
    ''' Lets the user pick file paths for the report and for the topics separately. It then saves
    ''' history, audits and writes the AlsatixSaveDir copy. With no exercises the report dialog is
    ''' skipped and only topics can be exported.
    ''' </summary>
    Private Sub PBExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBExport.Click
        Dim PdfExporter As PdfExport = New PdfExport()
        Dim RptSettings As CRptSettings = Nothing
        Dim SaveDialog As SaveFileDialog
        Dim rpt As GrapeCity.ActiveReports.SectionReport
        Dim pdf As String
        Dim TopicFile As String = ""

        If (Security.Demo = True) Then
            If (Exercises.IsValidDemoExercises() = False) Then Exit Sub
        End If

        If (Not ValidScreen()) Then Exit Sub
        If Exercises.HasExercise() Then
            If ((RBColor2.CheckedIndex = 0) Or (RBColor.CheckedIndex < 6)) And Not (Exercises.AllColor()) Then
                MsgBox("Not all exercises selected have color pictures, those without color pictures will print with the line drawing on the report.", MsgBoxStyle.OkOnly, Security.Title)
            End If

            SaveDialog = New SaveFileDialog()
            SaveDialog.CheckPathExists = True
            SaveDialog.AddExtension = True
            SaveDialog.DefaultExt = ".pdf"
            SaveDialog.FileName = "Exercise Program.pdf"
            SaveDialog.Filter = "PDF Files (*.pdf)|*.pdf"
            SaveDialog.OverwritePrompt = True
            SaveDialog.Title = "Specify where to save the exported program:"
            SaveDialog.ValidateNames = True
            If SaveDialog.ShowDialog() = DialogResult.Cancel Then Exit Sub

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            RptSettings = GetRptSettings()
            ' Set only on this path. The Alsatix report below is built from these settings when
            ' exercises exist.
            RptSettings.ExportFlag = True
            Try
                rpt = RptSettings.GetReport()
                PdfExporter.Export(rpt.Document, SaveDialog.FileName)

            Catch e1 As Exception
                Cursor.Current = System.Windows.Forms.Cursors.Default
                MsgBox("Unable to export. " & e1.Message(), MsgBoxStyle.OkOnly, Security.Title)
                Exit Sub
            End Try
        End If

        If Exercises.HasTopic() Then
            Cursor.Current = System.Windows.Forms.Cursors.Default
            SaveDialog = New SaveFileDialog()
            SaveDialog.CheckPathExists = True
            SaveDialog.AddExtension = True
            SaveDialog.DefaultExt = ".pdf"
            SaveDialog.FileName = "Education Topic.pdf"
            SaveDialog.Filter = "PDF Files (*.pdf)|*.pdf"
            SaveDialog.OverwritePrompt = True
            SaveDialog.Title = "Specify where to save the exported education topics:"
            SaveDialog.ValidateNames = True
            ' Cancelling the topic dialog skips only the topic file. History, audit and Alsatix
            ' still run.
            If SaveDialog.ShowDialog() = DialogResult.Cancel Then GoTo JustSaveOrClose

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Exercises.ExportTopics(SaveDialog.FileName, False, TX, TX2)
        End If

JustSaveOrClose:
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        If CBDoNotSave.Checked = False Then
            SaveHistoryInformation()
            Exercises.SaveHistory(CBBlanks.Checked)
        End If
        Audit.Add("Exercise Program exported for " & CmClient.Text & ".")

        If GetReg("AlsatixSaveDir", "").Length > 0 And Exercises.StringHolder <> "" Then
            Dim DartFile() As String
            DartFile = Split(Exercises.StringHolder, "|")
            If DartFile.Length <> 3 Then
                MsgBox("Invalid Filename for Alsatix. Exercises: " & Exercises.StringHolder)
                ' Leaving here also skips closing or keeping the form, though history and audit
                ' were already written.
                Exit Sub
            End If

            ' The timestamp is built before the name parts are prefixed, giving the same
            ' encounter-MRN-provider-timestamp.pdf form as the print path.
            Dim DartFileName As String = Now.Year.ToString & Now.Month.ToString & Now.Day.ToString & Now.Hour.ToString & Now.Minute.ToString & Now.Second.ToString
            DartFileName = DartFile(0) & "-" & DartFile(1) & "-" & DartFile(2) & "-" & DartFileName & ".pdf"
            ' Here the stored procedure is called before the PDF file is written under that name.
            Dim Dartconnection As New OleDb.OleDbConnection()
            Try
                Dartconnection.ConnectionString = GetReg("AlsatixDSN", "")
                Dartconnection.Open()
                Dim parameters As New CADOParameters
                parameters.Add("@MRN", DartFile(1))
                parameters.Add("@Encounter", DartFile(0))
                parameters.Add("@FileName", DartFileName)
                parameters.Add("@ProviderID", DartFile(2))
                DC.ExecuteStoredProcedure("spExerciseProFileResult", Dartconnection, parameters)
                Dartconnection.Close()
            Catch ex As Exception
                Dartconnection.Close()
                MsgBox("Alsatix Insert fail - " & ex.Message())
            End Try

            pdf = ""
            TopicFile = ""
            pdf = GetReg("AlsatixSaveDir", "")
            If (pdf.Substring(pdf.Length - 1) <> "\") Then pdf = pdf & "\"
            pdf = pdf & DartFileName

            ' RptSettings is still Nothing when there were no exercises, because the report branch
            ' above was skipped.
            If RptSettings Is Nothing Then RptSettings = GetRptSettings()
            If Exercises.HasExercise() = True Then
                Dim DirPdfExporter As PdfExport = New PdfExport
                DirPdfExporter.Export(RptSettings.GetReport().Document, pdf)
            End If
            ' With topics only, they are written straight to the Alsatix name. Otherwise they go
            ' to a separate file that is merged into it.
            If RptSettings.HasReports() = False And Exercises.HasTopic() Then   'If only Education Topics print then rename to pdf
                Exercises.ExportTopics(pdf, False, TX, TX2)
            ElseIf Exercises.HasTopic() Then  'If both are needing to print then create file with Education Topics.
                TopicFile = pdf.Substring(0, pdf.Length - 4) + "Topic.pdf"
                Exercises.ExportTopics(TopicFile, False, TX, TX2)
                Dim files As New System.Collections.Generic.List(Of Byte())
                If Exercises.HasExercise() Then files.Add(System.IO.File.ReadAllBytes(pdf))
                files.Add(System.IO.File.ReadAllBytes(TopicFile))
                System.IO.File.WriteAllBytes(pdf, CPdfMerger.MergeFiles(files))
            End If
        End If

        If Not CBStay.Checked Then
            ClearScreen()
            Cursor.Current = System.Windows.Forms.Cursors.Default
            Me.Close()
        Else
            FBase.LastExercises = Exercises.Clone
        End If
    End Sub


    Private Sub PBHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBHelp.Click
        Help.ShowHelp(Me, HelpPath, "print_program.htm")
    End Sub

    ''' <summary>
    ''' Lets the user set each exercise to left or right, then sets the direction radio to match:
    ''' index 0 when none are right, index 1 when none are left, and no selection when they are
    ''' mixed.
    ''' </summary>
    Private Sub PBCustom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBCustom.Click
        Dim LeftRightCustomF As FmLeftRightCustom
        Dim X As Integer
        Dim LeftCount As Long = 0
        Dim RightCount As Long = 0

        ' Cleared first so that a mixed result leaves no direction selected.
        RBDirection.CheckedIndex = -1

        LeftRightCustomF = New FmLeftRightCustom
        ' The dialog gets the form's own Exercises object, so its changes are already visible in
        ' the loop below.
        LeftRightCustomF.Exercises = Exercises
        LeftRightCustomF.ShowDialog()

        For X = 0 To Exercises.GetCount() - 1
            ' Only entries that IsExercise accepts are counted, so other entries do not affect the
            ' direction.
            If Exercises.IsExercise(X) Then
                If Exercises.GetExercise(X).Left = True Then
                    LeftCount = LeftCount + 1
                Else
                    RightCount = RightCount + 1
                End If
            End If
        Next
        ' With no counted exercises both counts are 0, and this branch picks index 1.
        If LeftCount = 0 Then
            RBDirection.CheckedIndex = 1
        ElseIf RightCount = 0 Then
            RBDirection.CheckedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Appends a time estimate to the comment box, on a new line when the box already has text.
    ''' </summary>
    Private Sub PBTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBTime.Click
        Dim TotalMinutes As Long = Exercises.CalcTime()
        ' Divides by 60 and rounds up: 125 gives 3 and 120 gives 2, and that quotient is what the
        ' text reports as minutes.
        If TotalMinutes Mod 60 > 0 Then
            TotalMinutes = (TotalMinutes \ 60) + 1
        Else
            TotalMinutes = TotalMinutes \ 60
        End If
        If Len(EnComment.Text) > 0 Then
            EnComment.Text &= vbCrLf & "If the directions are followed exactly this program should take approximately " & TotalMinutes.ToString() & " minutes."
        Else
            EnComment.Text = "If the directions are followed exactly this program should take approximately " & TotalMinutes.ToString() & " minutes."
        End If
    End Sub

End Class
