' Menu and button event handlers for the main form. Most of them open a modal dialog, flip a check
' mark, or send an action to whichever of two parallel screens is active: CTabs/TBMain or
' CTabs2/TBMain2, chosen by ABSearchScreen0.Checked or by tab visibility. Many menu items also
' have a Popup handler that forwards to the Click handler, so both events run the same code. The
' print handlers share one sequence: stop in demo mode, build a CRptSettings from its defaults,
' load and tidy the shared Exercises collection, then print the report it returns. Backup and
' restore copy no files here; they store a value and a path in the registry and ask the user to
' restart. AddExercises and ABLastProgram keep Exercises, the LBSelect list and the CPicSelect
' page in step with each other.
Imports GrapeCity.ActiveReports.Export.Pdf
Imports System.IO
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTree
Imports System.Data.SqlClient
Imports Infragistics.Win.UltraWinGrid
Imports GrapeCity.ActiveReports
Imports System.Data.OleDb
Imports TXTextControl

Friend Partial Class FmBase
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parses a comma-separated list of exercise codes, each a single letter followed by a number.
    ''' It adds each code to Exercises and lists every one the user can access in LBSelect. Each
    ''' segment must have at least one character after the letter, or Substring(1) throws. So an
    ''' empty S, or an empty segment such as the one between ",,", makes this method fail.
    ''' </summary>
    Public Sub AddExercises(ByVal S As String)
        Dim Exercise As CExercise
        Dim Ex As String
        Dim A As Integer
        ' B is the start of the current segment as a 0-based index. A is the 1-based position
        ' returned by InStr. After a comma at position A, B = A points just past that comma.
        Dim B As Integer = 0
        Do 'Loops through the string and adds exercises found to the recap screen.
            ' A starts at 0, so the first search begins at character 1. Each later search starts
            ' one character past the comma found last.
            A = InStr(A + 1, S, ",") 'Checks for a comma.
            If A = 0 Then 'If there are no more commas only one exercise remains in the string
                Ex = S.Substring(B)
            Else 'Finds the exercise number between the comma locations.
                ' The segment length is A - B - 1 because A is 1-based. For S = "A12,B7", the
                ' first pass finds A = 4 and takes Substring(0, 3) = "A12". It then sets B = 4,
                ' and the next pass takes Substring(4) = "B7".
                Ex = S.Substring(B, A - B - 1)
                B = A
            End If
            ' Ex.Trim allows spaces after commas. Substring(1) gives the number, for example 12
            ' from "A12". Substring(0, 1) gives the letter, for example "A". The third argument is
            ' simply the checked state of _ABSearchName_1.
            Exercise = Exercises.AddExercise(CShort(CInt(Ex.Trim.Substring(1))), Ex.Trim.Substring(0, 1), IIf(_ABSearchName_1.Checked, True, False), "M", -1) 'Adds the exercise to the Collection
            ' The exercise must be loaded from the database before Picture is tested. Before
            ' loading, an empty Picture would not tell an inaccessible exercise from one that was
            ' never read.
            Exercise.GetFromDB(True)
            If Exercise.Picture = "" Then 'If the user doesn't have access to the exercise it removes it from the collection.
                ' The exercise just added is the last of the workout group.
                Exercises.PM.Remove(CShort(Exercises.PM.Count - 1))
            Else
                ' A list entry is added only for an exercise that is kept. This keeps LBSelect and
                ' the collection the same length and in the same order, and selecting the newest
                ' entry shows what was just added.
                LBSelect.Items.Add(Exercise.Exercise_Description)
                LBSelect.SelectedIndex = LBSelect.Items.Count - 1
            End If
        Loop While A <> 0
        ' Runs once after the whole string is parsed, not once per exercise, so the order and the
        ' picture page are rebuilt a single time.
        Exercises.CheckOrder(LBSelect)
        CPicSelect.BuildPage(-1)
    End Sub

    ''' <summary>
    ''' The tutorial handlers pick a file under PicPath by program and title. Program "E" with the
    ''' one title string tested here opens an .exe. Program "E" with any other title opens an .mp4.
    ''' Any other program opens a different .exe. Each handler serves two controls through its
    ''' Handles list.
    ''' </summary>
    Private Sub ABTutSearch_Click(sender As Object, e As EventArgs) Handles ABTutSearch.Click, ABTutSearch2.Click
        If Security.Program = "E" Then
            If Security.Title = "Exercise Expert V6" Then
                StartDoc(PicPath & "searching_and_printing.exe")
            Else
                StartDoc(PicPath & "search_and_printing.mp4")
            End If
        Else
            StartDoc(PicPath & "search_and_print.exe")
        End If
    End Sub

    Private Sub ABTutHistory_Click(sender As Object, e As EventArgs) Handles ABTutHistory.Click, ABTutHistory2.Click
        If Security.Program = "E" Then
            If Security.Title = "Exercise Expert V6" Then
                StartDoc(PicPath & "protocols_and_client_history.exe")
            Else
                StartDoc(PicPath & "client_history.mp4")
            End If
        Else
            StartDoc(PicPath & "client_history_and_protocols.exe")
        End If

    End Sub

    Private Sub ABTutAdd_Click(sender As Object, e As EventArgs) Handles ABTutAdd.Click, ABTutAdd2.Click
        If Security.Program = "E" Then
            If Security.Title = "Exercise Expert V6" Then
                StartDoc(PicPath & "adding_exercises_modules_and_editing_content.exe")
            Else
                StartDoc(PicPath & "adding_exercises.mp4")
            End If
        Else
            StartDoc(PicPath & "adding_exercises_and_editing_content.exe")
        End If

    End Sub

    Private Sub ABTutSet_Click(sender As Object, e As EventArgs) Handles ABTutSet.Click, ABTutSet2.Click
        If Security.Program = "E" Then
            If Security.Title = "Exercise Expert V6" Then
                StartDoc(PicPath & "setting_and_admin.exe")
            Else
                StartDoc(PicPath & "setting_and_admin2.mp4")
            End If
        Else
            StartDoc(PicPath & "settings_admin_logo.exe")
        End If
    End Sub

    ''' <summary>
    ''' Has no title check: program "E" always gets the .mp4 and every other program gets the .exe.
    ''' </summary>
    Private Sub ABVidEMR_Click(sender As Object, e As EventArgs) Handles ABVidEMR.Click, ABVidEMR2.Click
        If Security.Program = "E" Then
            StartDoc(PicPath & "making_protcols.mp4")
        Else
            StartDoc(PicPath & "emr_integration_and_networking.exe")
        End If
    End Sub

    Private Sub ABCheckForUpdate_Click(sender As Object, e As EventArgs) Handles ABCheckForUpdate.Click
        CheckForUpdate(True)
    End Sub

    ''' <summary>
    ''' Logout is set before Close, so it is already True when the form's closing events run.
    ''' ABLogin_Click does the same thing, while ABExit_Click closes without setting it.
    ''' </summary>
    Private Sub ABLogout_Click(sender As Object, e As EventArgs) Handles ABLogout.Click
        Logout = True
        Me.Close()
    End Sub

    Private Sub ABLogin_Click(sender As Object, e As EventArgs) Handles ABLogin.Click
        Logout = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses on ABElteTo_Popup and ABElteTo_Click can bind to
    ''' this menu item.
    ''' </summary>
    Public WithEvents ABElteTo As System.Windows.Forms.MenuItem

    ''' <summary>
    ''' Opening the menu runs the same code as clicking it, so it shows the backup dialog.
    ''' </summary>
    Public Sub ABBackup_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABBackup.Popup
        ABBackup_Click(eventSender, eventArgs)
    End Sub

    ''' <summary>
    ''' Only records the request in the registry: the time under "Backup" and the chosen file under
    ''' "BackupDir". The message tells the user the copy happens after a restart.
    ''' </summary>
    Public Sub ABBackup_Click(eventSender As Object, eventArgs As EventArgs) Handles ABBackup.Click
        Dim CMD As New SaveFileDialog

        CMD.Title = "Please select the directory to backup to."
        ' Mid removes the last ten characters of the executable path and appends "backup". For
        ' C:\App\abcdef.exe, whose file name has ten characters, the result is C:\App\backup. With
        ' a longer or shorter file name, the folder lands elsewhere.
        CMD.InitialDirectory = Mid(Application.ExecutablePath, 1, Len(Application.ExecutablePath) - 10) & "backup"
        CMD.CheckPathExists = True
        CMD.FileName = "Backup.mdb"
        CMD.Filter = "MDB(*.mdb)|*.mdb"
        If CMD.ShowDialog(Me) = DialogResult.OK Then
            MsgBox("Please restart " & Security.Title & " in order to backup the database.  The database will be backed up as '" & CMD.FileName & "'. You may backup this file on a cd or disk to remove the backup from the machine.")
            SetReg("Backup", Now)
            SetReg("BackupDir", CMD.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Forwards to the click handler, so opening this menu also flips its check mark.
    ''' </summary>
    Public Sub ABElteTo_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABElteTo.Popup
        ABElteTo_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABElteTo_Click(eventSender As Object, eventArgs As EventArgs) Handles ABElteTo.Click
        ABElteTo.Checked = Not ABElteTo.Checked
    End Sub

    Public Sub ABClear_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABClear.Popup
        ABClear_Click(eventSender, eventArgs)
    End Sub

    ''' <summary>
    ''' Clears only the active screen's tabs, then calls FBase.ClearSelect. ABNewProtocol_Click
    ''' reuses this handler to start from an empty screen.
    ''' </summary>
    Public Sub ABClear_Click(eventSender As Object, eventArgs As EventArgs) Handles ABClear.Click
        If ABSearchScreen0.Checked = True Then CTabs.ClearScreen() Else CTabs2.ClearScreen()
        FBase.ClearSelect()
    End Sub

    Private Sub ABUndo_Click(sender As Object, e As EventArgs) Handles ABUndo.Click
        If ABSearchScreen0.Checked = True Then CTabs.Undo() Else CTabs2.Undo()
    End Sub

    ''' <summary>
    ''' Forms shown with ShowDialog are not disposed when they close, so this handler disposes the
    ''' dialog itself once it returns.
    ''' </summary>
    Private Sub ABPrintNumbers_Click(sender As Object, e As EventArgs) Handles ABPrintNumbers.Click
        Dim S As New FmNumbers
        S.ShowDialog(Me)
        S.Dispose()
    End Sub

    ''' <summary>
    ''' Prints the full handout. The per-page choice in CmPerPage sets the layout unless "Color" is
    ''' selected, and topics are printed through TX after the report.
    ''' </summary>
    Private Sub ABQuickPrint_Click(sender As Object, e As EventArgs) Handles ABQuickPrint.Click
        Dim DP As GrapeCity.ActiveReports.SectionReport
        Dim CS As New CRptSettings
        If Security.Demo = True Then
            MsgBox("Handouts may not be printed while running the demo. Please call " & GetReg("Supplier", "Sample Supplier Co.") & " at " & GetReg("SupplierPhone", "1-800-555-0100") & " to order to program.", , Security.Title)
            Exit Sub
        End If
        ' An empty program is refused here, before any settings or database work begins.
        If Exercises.GetCount < 1 Then
            MsgBox("At least one exercise must be selected in order to print.", , Security.Title)
            Exit Sub
        End If
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        CS.GetDefaults()
        If CmPerPage.SelectedItem <> "Color" Then
            ' The number comes from the first two characters of the selected item, so an item
            ' whose text begins "06" sets 6.
            CS.SetReportFromNum(CInt(CmPerPage.SelectedItem.SubString(0, 2)))
        End If
        If CBPrintBlank.Checked Then
            CS.PrintBlanks = True
        End If
        ' Runs in this order: load from the database, drop duplicates from both Exercises and
        ' LBSelect, then renumber the order field. Doing this before GetUseInfo means the check
        ' and the report both see the cleaned collection.
        Exercises.GetFromDB(False)
        Exercises.RemoveDupExercises(True, LBSelect) 'Removes any duplicate exercises
        Exercises.Reorder() 'Checks to ensure that the order field has the correct exercise numbers.
        ' When printing blanks, GetUseInfo is skipped. Otherwise a False result stops the print
        ' with nothing sent to the printer.
        If Not CBPrintBlank.Checked Then
            If Not Exercises.GetUseInfo Then
                Exit Sub
            End If
        End If
        CS.Exercises = Exercises
        ' The grid settings are copied from CS onto the collection before GetReport builds the
        ' report from it. Only this handler does this copy.
        CS.Exercises.GridDays = CS.GridDays
        CS.Exercises.GridStart = CS.GridStart
        DP = CS.GetReport
        DP.Name = ""
        PrintExtension.Print(DP.Document, True, True)
        Exercises.PrintTopics(TX)
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Like ABQuickPrint_Click, but ResetReports clears the report choices so that only the grid
    ''' report is produced. It ignores CmPerPage and prints no topics.
    ''' </summary>
    Private Sub ABQuickWorkout_Click(sender As Object, e As EventArgs) Handles ABQuickWorkout.Click
        Dim DP As GrapeCity.ActiveReports.SectionReport
        Dim CS As New CRptSettings
        If Security.Demo = True Then
            MsgBox("Handouts may not be printed while running the demo. Please call " & GetReg("Supplier", "Sample Supplier Co.") & " at " & GetReg("SupplierPhone", "1-800-555-0100") & " to order to program.", , Security.Title)
            Exit Sub
        End If
        If Exercises.GetCount < 1 Then
            MsgBox("At least one exercise must be selected in order to print.", , Security.Title)
            Exit Sub
        End If
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        CS.GetDefaults()
        CS.ResetReports()
        CS.rptGrid = True
        If CBPrintBlank.Checked Then
            CS.PrintBlanks = True
        End If
        Exercises.GetFromDB(False)
        Exercises.RemoveDupExercises(True, LBSelect) 'Removes any duplicate exercises
        Exercises.Reorder() 'Checks to ensure that the order field has the correct exercise numbers.
        If Not CBPrintBlank.Checked Then
            If Not Exercises.GetUseInfo Then
                Exit Sub
            End If
        End If
        CS.Exercises = Exercises
        DP = CS.GetReport
        DP.Name = ""
        PrintExtension.Print(DP.Document, True, True)
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub


    ''' <summary>
    ''' Prints a blank grid. Unlike the other print handlers, it skips the exercise count check and
    ''' the database load, so it works on an empty program.
    ''' </summary>
    Private Sub ABQuickBlank_Click(sender As Object, e As EventArgs) Handles ABQuickBlank.Click
        Dim DP As GrapeCity.ActiveReports.SectionReport
        Dim CS As New CRptSettings
        If Security.Demo = True Then
            MsgBox("Handouts may not be printed while running the demo. Please call " & GetReg("Supplier", "Sample Supplier Co.") & " at " & GetReg("SupplierPhone", "1-800-555-0100") & " to order to program.", , Security.Title)
            Exit Sub
        End If
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        CS.GetDefaults()
        CS.ResetReports()
        CS.rptGridBlank = True
        CS.Exercises = Exercises
        DP = CS.GetReport
        DP.Name = ""
        PrintExtension.Print(DP.Document, True, True)
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Public Sub ABClinic_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABClinic.Popup
        ABClinic_Click(eventSender, eventArgs)
    End Sub

    ''' <summary>
    ''' Only flips the check mark. Because the popup also calls this, opening the menu flips it too.
    ''' </summary>
    Public Sub ABClinic_Click(eventSender As Object, eventArgs As EventArgs) Handles ABClinic.Click
        ABClinic.Checked = Not ABClinic.Checked
    End Sub

    Public Sub ABExerciseDefaults_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABExerciseDefaults.Popup
        ABExerciseDefaults_Click(eventSender, eventArgs)
    End Sub

    ''' <summary>
    ''' Opens the exercise defaults dialog without an owner form.
    ''' </summary>
    Public Sub ABExerciseDefaults_Click(eventSender As Object, eventArgs As EventArgs) Handles ABExerciseDefaults.Click
        Dim EP As New FmDef
        EP.ShowDialog()
    End Sub

    Public Sub ABExerPat_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABExerPat.Popup
        ABExerPat_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABExerPat_Click(eventSender As Object, eventArgs As EventArgs) Handles ABExerPat.Click
        Dim EX As New FmPat

        EX.ShowDialog(Me)

    End Sub

    Public Sub ABExerSumm_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABExerSumm.Popup
        ABExerSumm_Click(eventSender, eventArgs)
    End Sub

    ''' <summary>
    ''' FmReport serves two reports: ReportType "E" here, and "P" in ABProtocolSum_Click.
    ''' </summary>
    Public Sub ABExerSumm_Click(eventSender As Object, eventArgs As EventArgs) Handles ABExerSumm.Click
        Dim SR As New FmReport

        SR.ReportType = "E"
        SR.ShowDialog()
    End Sub

    Private Sub ABFrequencyReport_Click(sender As Object, e As EventArgs) Handles ABFrequencyReport.Click
        Dim FR As New FmRptFrequency
        FR.ShowDialog()
    End Sub

    Public Sub ABExit_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABExit.Popup
        ABExit_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABExit_Click(eventSender As Object, eventArgs As EventArgs) Handles ABExit.Click
        Me.Close()
    End Sub


    Public Sub ABFacility_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABFacility.Popup
        ABFacility_Click(eventSender, eventArgs)
    End Sub

    ''' <summary>
    ''' Has no body, so both its click and its popup do nothing.
    ''' </summary>
    Public Sub ABFacility_Click(eventSender As Object, eventArgs As EventArgs) Handles ABFacility.Click
    End Sub

    Public Sub ABHelpAbout_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABHelpAbout.Popup
        ABHelpAbout_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABHelpAbout_Click(eventSender As Object, eventArgs As EventArgs) Handles ABHelpAbout.Click
        Dim A As New FmAbout
        A.ShowDialog(Me)
    End Sub

    Public Sub ABHelpContents_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABHelpContents.Popup
        ABHelpContents_Click(eventSender, eventArgs)
    End Sub

    ''' <summary>
    ''' Opens the help file at HelpPath. The questions handler opens the same file at the
    ''' faq_general.htm topic.
    ''' </summary>
    Public Sub ABHelpContents_Click(eventSender As Object, eventArgs As EventArgs) Handles ABHelpContents.Click
        Help.ShowHelp(Me, HelpPath)
    End Sub

    Public Sub ABHelpQuestions_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABHelpQuestions.Popup
        ABHelpQuestions_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABHelpQuestions_Click(eventSender As Object, eventArgs As EventArgs) Handles ABHelpQuestions.Click
        Help.ShowHelp(Me, HelpPath, "faq_general.htm")
    End Sub

    Public Sub ABHelpSearch_Popup(eventSender As Object, eventArgs As EventArgs)
        ABHelpSearch_Click(eventSender, eventArgs)
    End Sub

    ''' <summary>
    ''' Opens the help file's search page. It has no Handles clause, so it runs only when called or
    ''' wired elsewhere.
    ''' </summary>
    Public Sub ABHelpSearch_Click(eventSender As Object, eventArgs As EventArgs)
        Help.ShowHelp(Me, HelpPath, HelpNavigator.Find, "")
    End Sub

    Public Sub ABLastProgram_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABLastProgram.Popup
        ABLastProgram_Click(eventSender, eventArgs)
    End Sub

    ''' <summary>
    ''' Restores the exercise program kept in LastExercises and shows a message if none is stored.
    ''' It rebuilds the active tabs, LBSelect, and the picture page when the list is hidden.
    ''' </summary>
    Public Sub ABLastProgram_Click(eventSender As Object, eventArgs As EventArgs) Handles ABLastProgram.Click
        If LastExercises Is Nothing Then
            MsgBox("No previous program in memory.  Unable to restore the exercise program.", , Security.Title)
            Exit Sub
        End If
        ' Exercises is set to LastExercises.Clone rather than to LastExercises itself.
        Exercises = LastExercises.Clone
        If ABSearchScreen0.Checked = True Then CTabs.UpdateExercises(Exercises) Else CTabs2.UpdateExercises(Exercises)
        Exercises.RepopulateLB(LBSelect)
        If LBSelect.Visible = False Then
            ' "Color" builds the page with -1. Any other item uses its first two characters as the
            ' count, the same way ABQuickPrint_Click does.
            If CmPerPage.SelectedItem = "Color" Then
                CPicSelect.BuildPage(Exercises, -1)
            Else
                CPicSelect.BuildPage(Exercises, CInt(CmPerPage.SelectedItem.SubString(0, 2)))
            End If
        End If

    End Sub

    Public Sub ABLists_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABLists.Popup
        ABLists_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABLists_Click(eventSender As Object, eventArgs As EventArgs) Handles ABLists.Click
        Dim S As New FmList

        S.ShowDialog(Me)
        S.Dispose()
    End Sub

    Public Sub ABMaintPract_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABMaintPract.Popup
        ABMaintPract_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABMaintPract_Click(eventSender As Object, eventArgs As EventArgs) Handles ABMaintPract.Click
        Dim P As New FmPract

        ' RefreshTabs runs only after the dialog closes, so the tabs show whatever the
        ' practitioner dialog changed.
        P.ShowDialog(Me)
        RefreshTabs()
    End Sub

    Public Sub ABNewPatEd_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABNewPatEd.Popup
        ABNewPatEd_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABNewPatEd_Click(eventSender As Object, eventArgs As EventArgs) Handles ABNewPatEd.Click
        Dim PE As FmPECrit
        ' Program "E" cannot open education topics. Every other program sees WarningMessage("T")
        ' before the topic dialog opens with ViewStand set.
        If Security.Program = "E" Then
            MsgBox("Education Topics have been disabled in Exercise Expert, please upgrade to Exercise Pro.", , Security.Title)
            Exit Sub
        End If
        WarningMessage("T")
        PE = New FmPECrit
        PE.ViewStand = True
        PE.ShowDialog()
    End Sub

    Public Sub ABNewProtocol_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABNewProtocol.Popup
        ABNewProtocol_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABNewProtocol_Click(eventSender As Object, eventArgs As EventArgs) Handles ABNewProtocol.Click
        ' The clear must run first, so the edit started by PBEdit_Click begins from an empty
        ' screen and selection.
        ABClear_Click(ABClear, New EventArgs)
        PBEdit_Click(Me, Nothing)
    End Sub

    Public Sub ABPatientHistory_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABPatientHistory.Popup
        ABPatientHistory_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABPatientHistory_Click(eventSender As Object, eventArgs As EventArgs) Handles ABPatientHistory.Click
        Dim S As New FmPatHistory

        S.ShowDialog(Me)
        S.Dispose()
    End Sub

    Public Sub ABProfessional_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABProfessional.Popup
        ABProfessional_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABProfessional_Click(eventSender As Object, eventArgs As EventArgs) Handles ABProfessional.Click
        ABProfessional.Checked = Not ABProfessional.Checked
    End Sub

    Public Sub ABProtocolSum_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABProtocolSum.Popup
        ABProtocolSum_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABProtocolSum_Click(eventSender As Object, eventArgs As EventArgs) Handles ABProtocolSum.Click
        Dim SR As New FmReport
        SR.ReportType = "P"
        SR.ShowDialog()
    End Sub

    Public Sub ABRegister_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABRegister.Popup
        ABRegister_Click(eventSender, eventArgs)
    End Sub

    ''' <summary>
    ''' After the serial dialog closes, this compares only the date part of Security.ExpireDate with
    ''' the fixed date literal. On a match outside demo mode, it hides this menu item and runs
    ''' Upgrade and then LinkPrograms.
    ''' </summary>
    Public Sub ABRegister_Click(eventSender As Object, eventArgs As EventArgs) Handles ABRegister.Click
        Dim R As New FmSerial
        R.ShowDialog()
        If DateValue(CStr(Security.ExpireDate)) = DateValue("01/01/1900") And Not Security.Demo Then
            ABRegister.Visible = False
            Upgrade()
            LinkPrograms()
        End If
    End Sub

    Private Sub ABRegNewMod_Click(sender As Object, e As EventArgs) Handles ABRegNewMod.Click
        Dim R As New FmSerial
        ' Uses the same serial form as ABRegister_Click, with AddModule set, and skips the checks
        ' that follow registration.
        R.AddModule = True
        R.ShowDialog()
    End Sub

    Public Sub ABRestore_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABRestore.Popup
        ABRestore_Click(eventSender, eventArgs)
    End Sub

    ''' <summary>
    ''' Like backup, this only records the request. "Restore" and "RestoreDir" are written to the
    ''' registry, and the user must restart.
    ''' </summary>
    Public Sub ABRestore_Click(eventSender As Object, eventArgs As EventArgs) Handles ABRestore.Click
        Dim CMD As New OpenFileDialog
        Dim MSG As Integer
        CMD.Title = "Please select the directory to restore from."
        CMD.InitialDirectory = Mid(Application.ExecutablePath, 1, Len(Application.ExecutablePath) - 10) & "backup"
        CMD.CheckFileExists = True
        CMD.FileName = "Backup.mdb"
        CMD.Filter = "MDB(*.mdb)|*.mdb"
        If CMD.ShowDialog(Me) = DialogResult.OK Then
            MSG = MsgBox("Are you sure that you wish to restore your backup? You will lose all data entered since you made the backup.", MsgBoxStyle.YesNoCancel, Security.Title)
            ' 6 is the Yes result of MsgBox, so the request is saved only on Yes. No and Cancel
            ' both leave the registry unchanged.
            If MSG = 6 Then
                MsgBox("You must restart " & Security.Title & " to restore your data.", , Security.Title)
                SetReg("Restore", "True")
                SetReg("RestoreDir", CMD.FileName)
            End If
        End If
    End Sub

    Public Sub ABRestoreExer_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABRestoreExer.Popup
        ABRestoreExer_Click(eventSender, eventArgs)
    End Sub

    ''' <summary>
    ''' FmEPRestore is shared: "E" here and "P" in ABRestoreProt_Click.
    ''' </summary>
    Public Sub ABRestoreExer_Click(eventSender As Object, eventArgs As EventArgs) Handles ABRestoreExer.Click
        Dim RS As New FmEPRestore
        RS.ReportType = "E"
        RS.ShowDialog()
    End Sub

    Public Sub ABRestoreProt_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABRestoreProt.Popup
        ABRestoreProt_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABRestoreProt_Click(eventSender As Object, eventArgs As EventArgs) Handles ABRestoreProt.Click
        Dim RS As New FmEPRestore
        RS.ReportType = "P"
        RS.ShowDialog()
    End Sub

    ''' <summary>
    ''' Handles both colour menu items and acts only when the clicked item is not already checked,
    ''' so clicking a checked item does nothing. Item.Index is the position within the parent menu:
    ''' index 1 takes the colour branch and any other index takes the black-and-white branch. The
    ''' check boxes CBBW and CBColor are set to match before MenuChange runs.
    ''' </summary>
    Public Sub ABColor_Click(eventSender As Object, eventArgs As EventArgs) Handles ABBW.Click, ABColor.Click
        Dim Item As System.Windows.Forms.MenuItem
        Item = CType(eventSender, System.Windows.Forms.MenuItem)
        If Not Item.Checked Then
            Item.Checked = True
            Select Case Item.Index
                Case 1
                    ABColor.Checked = True
                    CBBW.Checked = False
                    CBColor.Checked = True
                Case Else
                    ABBW.Checked = True
                    CBBW.Checked = True
                    CBColor.Checked = False
            End Select
            MenuChange()
        End If
    End Sub

    Public Sub ABSearchList_Click(eventSender As Object, eventArgs As EventArgs) Handles ABSearchList0.Click, ABSearchList1.Click, ABSearchList2.Click
        Dim Item As System.Windows.Forms.MenuItem
        Item = CType(eventSender, System.Windows.Forms.MenuItem)
        If Not Item.Checked Then
            Item.Checked = True
            ' These branches depend on menu positions 6 and 7, so moving these items in the menu
            ' changes which branch runs. Clicking the item at index 7, for example, unchecks
            ' ABSearchList0 and ABSearchList2.
            Select Case Item.Index
                Case 6
                    ABSearchList1.Checked = False
                    ABSearchList2.Checked = False
                Case 7
                    ABSearchList0.Checked = False
                    ABSearchList2.Checked = False
                Case Else
                    ABSearchList0.Checked = False
                    ABSearchList1.Checked = False

            End Select
            MenuChange()
        End If
    End Sub

    Public Sub ABSearchName_Click(eventSender As Object, eventArgs As EventArgs) Handles _ABSearchName_0.Click, _ABSearchName_1.Click
        Dim Item As System.Windows.Forms.MenuItem
        Item = CType(eventSender, System.Windows.Forms.MenuItem)
        ' Unlike the other handlers, this one has no already-checked guard, so MenuChange runs on
        ' every click. Index 3 leaves _ABSearchName_0 checked. _ABSearchName_1 also decides the
        ' third argument in AddExercises.
        Item.Checked = True
        If Item.Index = 3 Then
            _ABSearchName_1.Checked = False
        Else
            _ABSearchName_0.Checked = False
        End If
        MenuChange()
    End Sub

    Public Sub ABSearchProgram_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABSearchProgram.Popup
        ABSearchProgram_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABSearchProgram_Click(eventSender As Object, eventArgs As EventArgs) Handles ABSearchProgram.Click
        Dim A As Integer = 0

        MsgBox("Use the Client History search tab below.", , Security.Title)
        If TBMain.Visible Then
            ' The search needs a tab whose text is exactly "Client History ", trailing space
            ' included. If no tab matches, A runs past the last tab and the Tabs lookup fails.
            Do Until TBMain.Tabs(A).Text = "Client History "
                A += 1
            Loop
            TBMain.SelectedTab = TBMain.Tabs(A)
        Else
            Do Until TBMain2.Tabs(A).Text = "Client History "
                A += 1
            Loop
            TBMain2.SelectedTab = TBMain2.Tabs(A)
        End If
    End Sub

    Public Sub ABSetup_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABSetup.Popup
        ABSetup_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABSetup_Click(eventSender As Object, eventArgs As EventArgs) Handles ABSetup.Click
        Dim PS As New FmSet

        PS.ShowDialog()
        ' After the settings dialog, the toolbar and ResizeScreen change only when the stored
        ' "HideToolbar" value disagrees with the toolbar's visibility. For example, "True" with a
        ' visible toolbar hides it, while "True" with a hidden toolbar does nothing. A stored
        ' value other than "True" or "False" matches neither test, so nothing changes.
        If (CBool(GetReg("HideToolbar", "False") = "True") And TBarMain.Visible) Or (CBool(GetReg("HideToolbar", "False") = "False") And Not TBarMain.Visible) Then  'Force a change to the Toolbar if settings have changed.
            If CBool(GetReg("HideToolbar", "False") = "True") Then
                TBarMain.Visible = False
            Else
                TBarMain.Visible = True
            End If
            ResizeScreen()
        End If

    End Sub

    ''' <summary>
    ''' Opening the statistics menu runs the same code as clicking it.
    ''' </summary>
    Public Sub ABStatistics_Popup(eventSender As Object, eventArgs As EventArgs) Handles ABStatistics.Popup
        ABStatistics_Click(eventSender, eventArgs)
    End Sub

End Class
