Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>Printing, previewing, exporting, saving and e-mailing a program from the main window.</summary>
Public Class PrintTests
    ''' <summary>
    ''' Folder where the cups-pdf printer writes its jobs. Printed reads only this folder, so every
    ''' test that goes through a print dialog depends on that printer saving its jobs here.
    ''' </summary>
    Private ReadOnly PdfDir As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF")

    ' Opens the main window with three exercises (and the topic, if asked) in the program.
    Private Sub OpenWithProgram(Optional ByVal Settings As String = "", Optional ByVal Topic As Boolean = False)
        ' Every test that uses this helper first logs in and pumps messages, so FBase exists
        ' before exercises are added to it.
        OpenProgram(Settings)
        FStart.ShowLogin()
        Pump()
        FBase.AddExercises("E1,E2,E3")
        If Topic Then
            ' As the Education Topics list adds a topic.
            FBase.Exercises.AddTopic(1).Description = "Good sitting posture"
            FBase.LBSelect.Items.Add("Good sitting posture")
        End If
    End Sub

    ' The reply that fills the print screen (client, issuer, comment, then Setup) and clicks Button
    ' (after the reply returns, so the dialogs it opens get the next replies); Close closes it after.
    Private Function PrintScreen(ByVal Button As String, Optional ByVal Setup As Action(Of FmPrint) = Nothing, Optional ByVal Close As Boolean = False) As Action(Of Form)
        Return Sub(F As Form)
                   Dim P As FmPrint = TryCast(F, FmPrint)
                   Assert.True(P IsNot Nothing, F.Text & " opened instead of the print screen")
                   ' These fixed values are what AssertProgram and the History checks look for, so
                   ' changing one means changing those checks too.
                   P.CmClient.Text = "Smith"
                   P.CmPractitioner.Text = "Pat Therapist"
                   P.EnComment.Text = "Ice after exercise"
                   ' CBStay is cleared by default. The layout test turns it back on in its Setup
                   ' so the program is kept from one export to the next.
                   P.CBStay.Checked = False
                   If Setup IsNot Nothing Then Setup(P)
                   P.BeginInvoke(New MethodInvoker(Sub()
                                                       ' The button is found by its control Name, such as
                                                       ' "PBPrint" or "PBExport", not by its caption, so
                                                       ' renaming a control in the form breaks this lookup.
                                                       CType(AllControls(P).First(Function(X) X.Name = Button), Button).PerformClick()
                                                       If Close Then P.Close()
                                                   End Sub))
               End Sub
    End Function

    ' Presses the print dialog's button that prints.
    Private ReadOnly PrintOK As Action(Of Form) = Sub(F As Form) AllControls(F).OfType(Of Button).First(Function(X) X.Text.Replace("&", "") = "Print" Or X.Text = "OK").PerformClick()

    ''' <summary>
    ''' Runs pdftotext with -layout and "-" as the output, so the text comes back on standard
    ''' output. It reads all of that output before WaitForExit, because waiting first can hang once
    ''' the pipe buffer fills.
    ''' </summary>
    Private Function PdfText(ByVal FileName As String) As String
        Dim P As Process = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & FileName & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim S As String = P.StandardOutput.ReadToEnd()
        P.WaitForExit()
        Return S
    End Function

    ' The text of the PDFs cups-pdf writes from Before on (waits for the printer to finish).
    Private Function Printed(ByVal Before As DateTime) As String
        ' Up to 60 polls of 500 ms, about 30 seconds in all. The loop stops early once at least
        ' one new PDF exists and each one has not been written to for more than 2 seconds.
        Dim Files As String() = {}
        For I As Integer = 1 To 60
            Thread.Sleep(500)
            Files = Directory.GetFiles(PdfDir, "*.pdf").Where(Function(X) File.GetLastWriteTime(X) >= Before).ToArray
            If Files.Length > 0 AndAlso Files.All(Function(X) Now - File.GetLastWriteTime(X) > TimeSpan.FromSeconds(2)) Then Exit For
        Next
        ' If no file appears in time, the joined text is empty and the caller's Assert.Contains
        ' fails, rather than this method throwing.
        Return String.Join(vbLf, Files.Select(Function(X) PdfText(X)))
    End Function

    Private Function LastHistory() As DataRow
        ' Takes the row with the highest History_Key as the newest save. With an empty History
        ' table, Rows(0) throws.
        Return Query("Select * from History where History_Key = (Select max(History_Key) from History)").Rows(0)
    End Function

    Private Sub AssertProgram(ByVal Text As String, Optional ByVal Client As String = "Smith")
        ' The client name, the three exercise names and two instruction texts must all appear.
        ' This holds for every output: printed, exported, mailed and EMR copies.
        For Each S As String In {Client, "Cervical rotation stretch", "Cervical retraction isometric", "Resisted mandibular depression", "Do 2 sets of 10 repetitions", "Draw your chin"}
            Assert.Contains(S, Text)
        Next
    End Sub

    <Fact>
    Public Sub PrintPrintsTheLayoutsChosenAndSavesTheHistory()
        OpenWithProgram()
        Dim Keys As Integer = Query("Select * from History").Rows.Count
        ' Stepping back one second lets a PDF stamped within the same second as the click still
        ' count as new.
        Dim Before As DateTime = Now.AddSeconds(-1)
        Answer(Sub() FBase.PBPrint.PerformClick(), PrintScreen("PBPrint", Sub(P)
                                                                               P.RBLineDrawing.CheckedIndex = 2
                                                                               P.CBDateGrid.Checked = True
                                                                               P.CBCover.Checked = True
                                                                               P.CBWorkout.Checked = True
                                                                               P.CBSite.Checked = True
                                                                               P.CBChart.Checked = True
                                                                               P.EnGridDays.Value = 5
                                                                               ' Grid row 0 is the first exercise. Its Sets value
                                                                               ' of 4 must show up both in the printed text ("Do 4
                                                                               ' sets") and in History_Detail as Exercise_Counter
                                                                               ' 1.
                                                                               P.Grid1.Rows(0).Cells("GRSets").Value = "4"
                                                                           End Sub))
        Dim Text As String = Printed(Before)
        AssertProgram(Text)
        Assert.Contains("Ice after exercise", Text)
        Assert.Contains("Date Grid For", Text)
        Assert.Contains("Do 4 sets of 10 repetitions", Text)
        Dim H As DataRow = LastHistory()
        ' Exactly one History row is added per print. Its detail rows match the three exercises
        ' added by OpenWithProgram.
        Assert.Equal(Keys + 1, Query("Select * from History").Rows.Count)
        Assert.Equal("Smith", H("Last_Name"))
        Assert.Equal("Pat Therapist", H("Practitioner_Name"))
        Assert.Equal("Ice after exercise", H("Comment"))
        Assert.Equal(5, CInt(H("GridDays")))
        Assert.Equal(3, Query("Select * from History_Detail where History_Key = ?", H("History_Key")).Rows.Count)
        Assert.Equal("4", Query("Select Sets from History_Detail where History_Key = ? and Exercise_Counter = 1", H("History_Key")).Rows(0)(0).ToString)
        Assert.Equal(1, Query("Select * from ClientHistory where Description = ?", "Exercise Program printed for Smith.").Rows.Count)
        ' Read back: the saved program opens again with its exercises.
        Dim E As New CExercises
        ' Loading the saved key into a new CExercises checks that History and History_Detail hold
        ' enough to rebuild the three-exercise program.
        E.GetHistory(H("History_Key"))
        Assert.Equal(3, E.GetCount)
        Assert.Equal("Smith", E.Last_Name)
    End Sub

    <Fact>
    Public Sub PrintHandsThePdfToTheEmrFolders()
        ' A fresh folder per run, ending in "/", so the subfolder names below can simply be
        ' appended.
        Dim Dir As String = Path.GetTempPath & "tprint" & Guid.NewGuid.ToString("N") & "/"
        For Each D As String In {"pdf", "hl7", "cerner", "alsatix"}
            Directory.CreateDirectory(Dir & D)
        Next
        ' The four folder settings are joined with line feeds into the one settings string
        ' OpenWithProgram takes.
        OpenWithProgram("SavePDFDirectory=" & Dir & "pdf" & vbLf & "SaveHL7Directory=" & Dir & "hl7" & vbLf & "CernerPDFDirectory=" & Dir & "cerner" & vbLf &
                        "AlsatixSaveDir=" & Dir & "alsatix", True)
        SetReg("AlsatixDSN", "Data Source=" & Folder & "velviza4.mdb")
        ' The HL7 fields here supply the patient id and name that the NextGen message is checked
        ' for below.
        HL7 = New CHL7("HL7|PR1|PAT9|Smith|Ann|19600101|20261215|DR7|Jones|Pat")
        FBase.Exercises.StringHolder = "ENC5|MRN3|PRV2"   ' as the Alsatix client pick leaves it
        ' Two replies are needed: the print screen, then the form asking for MRN and FIN. Those
        ' two values name the file written to the cerner folder, for example
        ' M77_F88_ExerciseProgram.pdf.
        Answer(Sub() FBase.PBPrint.PerformClick(), PrintScreen("PBPrint"),
               Sub(F As Form)
                   Dim C As FmCerner = F
                   C.EnMRN.Text = "M77"
                   C.EnFIN.Text = "F88"
                   C.PBOk.PerformClick()
               End Sub)
        ' Single fails if the PDF folder holds anything other than exactly one file ending in
        ' Smith.pdf.
        Dim Pdf As String = Directory.GetFiles(Dir & "pdf", "*Smith.pdf").Single
        Dim Text As String = PdfText(Pdf)
        AssertProgram(Text)
        Assert.Contains("Sit tall with your back against the chair", Text)   ' the topic, merged after the exercises
        Assert.Contains("Smith.pdf^^AP^PDF", File.ReadAllText(Dir & "hl7/NextGenMsg.txt"))
        Assert.Contains("PID|||PAT9||Smith^Ann", File.ReadAllText(Dir & "hl7/NextGenMsg.txt"))
        Assert.Contains("Sit tall with your back", PdfText(Dir & "cerner/M77_F88_ExerciseProgram.pdf"))
        ' The FileResult row is looked up by the three values from StringHolder. The order in that
        ' string is encounter, MRN, provider, and it is matched here to the Encounter, MRN and
        ' ProviderID columns.
        Dim R As DataTable = Query("Select FileName from FileResult where MRN = ? and Encounter = ? and ProviderID = ?", "MRN3", "ENC5", "PRV2")
        Assert.Equal(1, R.Rows.Count)
        AssertProgram(PdfText(Dir & "alsatix/" & R.Rows(0)(0)))
        ' With HL7 unticked in the settings no message is written.
        SetIni("ElteTo", "SaveHL7Directory", Folder & "ElteTo.ini", "")
        File.Delete(Dir & "hl7/NextGenMsg.txt")
        ' GenerateMsg is called directly on a new CHL7 after the setting is blanked, so only the
        ' HL7 step is rerun, without printing again.
        Call New CHL7("HL7|PR1|PAT9|Smith|Ann|19600101|20261215|DR7|Jones|Pat").GenerateMsg("a.pdf")
        Assert.False(File.Exists(Dir & "hl7/NextGenMsg.txt"))
    End Sub

    <Fact>
    Public Sub PreviewPrintsAndSavesButNotInTheDemo()
        Dim Dir As String = Path.GetTempPath & "tpreview" & Guid.NewGuid.ToString("N")
        Directory.CreateDirectory(Dir)
        OpenWithProgram("SavePDFDirectory=" & Dir, True)
        Dim Keys As Integer = Query("Select * from History").Rows.Count
        Dim Before As DateTime = Now.AddSeconds(-1)
        ' The replies go in order: print screen (Preview), a message answered OK, the preview
        ' window, then the print dialog that the viewer's print button opens.
        Answer(Sub() FBase.PBPrint.PerformClick(), PrintScreen("PBPreview"), Press("OK"),
               Sub(F As Form)
                   Dim V As FmPreview = F
                   Assert.True(V.Viewer1.PageCount > 0)
                   V.BeginInvoke(New MethodInvoker(Sub()
                                                       ' Posted with BeginInvoke so the reply returns
                                                       ' first. The print dialog opened by TBPrint is then
                                                       ' handled by the next reply, PrintOK.
                                                       V.TBPrint.PerformClick()
                                                       V.Close()
                                                   End Sub))
               End Sub, PrintOK)
        ' Printing from the preview sends both the program and the topic to the printer, as
        ' separate jobs. The saved PDF, by contrast, merges the topic after the exercises.
        Dim Text As String = Printed(Before)
        AssertProgram(Text)
        Assert.Contains("Sit tall with your back against the chair", Text)   ' the topic's own print job
        Text = PdfText(Directory.GetFiles(Dir, "*Smith.pdf").Single)
        AssertProgram(Text)
        Assert.Contains("Sit tall with your back against the chair", Text)   ' the topic, merged after the exercises
        Assert.Equal(Keys + 1, Query("Select * from History").Rows.Count)

        OpenWithProgram()
        ' In demo mode the viewer's print button must be disabled. Demo is switched back off right
        ' afterwards so that later steps run as a normal user.
        Security.Demo = True
        Answer(Sub() FBase.PBPrint.PerformClick(), PrintScreen("PBPreview", Close:=True),
               Sub(F As Form)
                   Dim V As FmPreview = F
                   Assert.False(V.TBPrint.Enabled)
                   V.TBClose.PerformClick()
               End Sub)
        Security.Demo = False
        Assert.Equal(Keys, Query("Select * from History").Rows.Count)
    End Sub

    <Fact>
    Public Sub ExportWritesThePdfAndSaveKeepsTheHistory()
        OpenWithProgram("Clipboard=True")
        Dim Keys As Integer = Query("Select * from History").Rows.Count
        Dim Pdf As String = Folder & "export.pdf"
        ' Save runs first and its message text is collected. Export then adds a second History
        ' row, which is why the count below rises by 2.
        Dim Texts As List(Of String) = Answer(Sub() FBase.PBPrint.PerformClick(), PrintScreen("PBSave", Close:=True), Press("OK"))
        Export(Pdf, True, Sub(P)
                        P.RBLineDrawing.CheckedIndex = 4      ' six a page
                        P.RBColor.CheckedIndex = 4            ' colour, nine a page
                        P.RBColor2.CheckedIndex = 0
                        P.CBWorkoutBlank.Checked = True
                    End Sub)
        Assert.Contains("Exercise Program Saved", Texts)
        AssertProgram(PdfText(Pdf))
        Assert.Equal(Keys + 2, Query("Select * from History").Rows.Count)
        ' With the Clipboard setting on, the client's name is also expected on the clipboard after
        ' saving.
        Assert.Contains("Smith", Clipboard.GetText)
    End Sub

    ' Exports the program from the print screen set up by Setup to the file Pdf; with Colour layouts
    ' the program first warns that not every exercise has a colour picture.
    Private Sub Export(ByVal Pdf As String, ByVal Colour As Boolean, ByVal Setup As Action(Of FmPrint))
        ' The print screen closes itself after the Export click (Close = True), leaving the
        ' remaining replies for the dialogs that follow.
        Dim Replies As New List(Of Action(Of Form)) From {PrintScreen("PBExport", Setup, True)}
        If Colour Then Replies.Add(Press("OK"))
        Replies.Add(Sub(F As Form)
                        ' The file name goes into the save dialog's first editable combo box, then
                        ' Save is pressed.
                        AllControls(F).OfType(Of ComboBox).First(Function(C) C.DropDownStyle = ComboBoxStyle.DropDown).Text = Pdf
                        Press("Save")(F)
                    End Sub)
        Answer(Sub() FBase.PBPrint.PerformClick(), Replies.ToArray)
    End Sub

    <Fact>
    Public Sub EachLayoutPutsTheProgramInItsPdf()
        OpenWithProgram()
        For I As Integer = 0 To 14
            Dim Line As Integer = If(I < 9, I, 9), Colour As Integer = If(I < 9, 6, I - 9)
            Dim Pdf As String = Folder & "layout" & I & ".pdf"
            ' Only colour indices below 6 add the OK reply for the colour-picture warning. Index 6
            ' runs without it.
            Export(Pdf, Colour < 6, Sub(P)
                            P.RBLineDrawing.CheckedIndex = Line
                            P.RBColor.CheckedIndex = Colour
                            P.CBDateGrid.Checked = False
                            P.CBChartPic.Checked = False
                            P.CBStay.Checked = True   ' keeps the program for the next layout
                        End Sub)
            Dim Text As String = PdfText(Pdf)
            For Each S As String In {"Cervical rotation", "Cervical retraction", "Resisted mandibular"}
                Assert.True(Text.Contains(S), "Layout " & I & " lacks " & S & ": " & Text)
            Next
        Next
    End Sub

    <Fact>
    Public Sub EmailSendsTheProgramAsPdf()
        ' Port 0 has the system choose a free port. The chosen port is then read from
        ' LocalEndpoint and put into the MailServer setting.
        Dim Listener As New TcpListener(IPAddress.Loopback, 0)
        Listener.Start()
        Dim Mail As String = ""
        ' A background thread, so a mail server that is never contacted cannot keep the test
        ' process alive. Mail is only read after the Join below.
        Dim Server As New Thread(Sub() Mail = ReceiveOne(Listener)) With {.IsBackground = True}
        Server.Start()
        OpenWithProgram("MailServer=127.0.0.1:" & CType(Listener.LocalEndpoint, IPEndPoint).Port)
        Dim Texts As List(Of String) = Answer(Sub() FBase.PBPrint.PerformClick(), PrintScreen("PBEmail"),
               Sub(F As Form)
                   Dim M As FmEmail = F
                   M.EnFromEmail.Text = "pat.therapist@example.com"
                   M.EnAddress.Text = "smith@example.com"
                   ' PBTo must be pressed before sending. The send click is posted so this reply
                   ' returns first and the progress window can be answered next.
                   M.PBTo.PerformClick()
                   M.BeginInvoke(New MethodInvoker(AddressOf M.PBEmail.PerformClick))
               End Sub, Sub(F As Form) Assert.IsType(Of FmProgress)(F), Press("OK"))   ' the progress window closes itself
        ' Answer returns only the final message's text here; the progress window's reply just
        ' checks its type.
        Assert.Equal({"The message was sent successfully"}, Texts)
        ' Waits up to 30 seconds for the server thread to finish reading the message.
        Server.Join(30000)
        Listener.Stop()
        Assert.Contains("RCPT TO:<smith@example.com>", Mail)
        ' The attachment, base64 after its part's headers, is the program's PDF.
        Dim Part As String = Mail.Substring(Mail.ToLower.IndexOf("application/pdf"))
        ' ReceiveOne ends each line with a line feed, so the first blank line marks the end of the
        ' attachment part's headers.
        Part = Part.Substring(Part.IndexOf(vbLf & vbLf) + 2)
        Dim Pdf As String = Folder & "mailed.pdf"
        ' The base64 body runs up to the next "--" boundary. Line feeds are removed before
        ' decoding.
        File.WriteAllBytes(Pdf, Convert.FromBase64String(Part.Substring(0, Part.IndexOf("--")).Replace(vbLf, "")))
        AssertProgram(PdfText(Pdf))
        ' The recipient address is stored on the newest History row.
        Assert.Equal("smith@example.com", LastHistory()("Email"))
    End Sub

    ' Speaks enough SMTP to take one message; returns what the client sent, one line per line.
    Private Function ReceiveOne(ByVal Listener As TcpListener) As String
        Dim Got As New Text.StringBuilder
        Using C As TcpClient = Listener.AcceptTcpClient(), S As NetworkStream = C.GetStream(),
              R As New StreamReader(S), W As New StreamWriter(S) With {.AutoFlush = True, .NewLine = vbCrLf}
            ' Each reply is written with CRLF line endings and flushed at once, as an SMTP client
            ' waits for each reply before sending more.
            W.WriteLine("220 localhost")
            Dim Data As Boolean = False
            Do
                Dim L As String = R.ReadLine()
                ' ReadLine returns Nothing when the client closes the connection, which also ends
                ' the loop.
                If L Is Nothing Then Exit Do
                Got.Append(L & vbLf)
                ' While inside DATA, lines get no reply. This includes lines that look like
                ' commands. Only the lone "." that ends the message gets "250 OK".
                If Data Then
                    If L = "." Then Data = False : W.WriteLine("250 OK")
                ElseIf L.ToUpper.StartsWith("EHLO") Or L.ToUpper.StartsWith("HELO") Then
                    W.WriteLine("250 localhost")
                ElseIf L.ToUpper = "DATA" Then
                    Data = True : W.WriteLine("354 go on")
                ElseIf L.ToUpper = "QUIT" Then
                    W.WriteLine("221 bye") : Exit Do
                Else
                    ' Every other command, such as MAIL FROM and RCPT TO, is accepted with 250.
                    W.WriteLine("250 OK")
                End If
            Loop
        End Using
        Return Got.ToString
    End Function

    <Fact>
    Public Sub QuickPrintsFromTheMainWindow()
        OpenWithProgram()
        Dim Before As DateTime = Now.AddSeconds(-1)
        ' Each quick button goes straight to the print dialog with no print screen, so the only
        ' reply needed is PrintOK.
        Answer(Sub() FBase.ABQuickPrint.PerformClick(), PrintOK)
        Dim Text As String = Printed(Before)
        Assert.Contains("Cervical rotation stretch", Text)
        Assert.Contains("Resisted mandibular depression", Text)
        Before = Now.AddSeconds(-1)
        Answer(Sub() FBase.ABQuickWorkout.PerformClick(), PrintOK)
        Assert.Contains("Cervical retraction isometric", Printed(Before))
        Before = Now.AddSeconds(-1)
        Answer(Sub() FBase.ABQuickBlank.PerformClick(), PrintOK)
        Assert.Contains("Workout Grid For", Printed(Before))
        Before = Now.AddSeconds(-1)
        Answer(Sub() FBase.ABPrintWorksheet.PerformClick(), PrintOK)
        Assert.Contains("Exercise No.", Printed(Before))
        ' With the per-page box on Color the handout prints in the default layouts.
        FBase.CmPerPage.SelectedIndex = FBase.CmPerPage.Items.Count - 1
        Before = Now.AddSeconds(-1)
        Answer(Sub() FBase.ABQuickPrint.PerformClick(), PrintOK)
        Assert.Contains("Cervical rotation stretch", Printed(Before))
    End Sub

    <Fact>
    Public Sub ReimbursementTabPrintsTheClientsProductsAndTheirTotal()
        OpenProgram()
        FStart.ShowLogin()
        Pump()
        FBase.TBMain2.SelectedTab = FBase.TBMain2.Tabs.Cast(Of Infragistics.Win.UltraWinTabControl.UltraTab).First(Function(X) X.Text.Trim = "Client Reimbursement")
        Dim Page As Control = FBase.TBMain2.SelectedTab.TabPage
        ' Facility, practitioner and client, then each product's quantity and amount.
        Dim Boxes As TextBox() = AllControls(Page).OfType(Of TextBox).ToArray
        Dim Texts As String() = {"Main Street Clinic", "Pat Therapist", "Jane Client", "2", "12.50", "1", "7.25"}
        For I As Integer = 0 To Texts.Length - 1
            Boxes(I).Text = Texts(I)
        Next
        For Each Product As String In {"Thera-Band® Exercise Band", "Thera-Band® Exercise Tubing"}
            AllControls(Page).OfType(Of CheckBox).First(Function(X) X.Text = Product).Checked = True
        Next
        Dim Before As DateTime = Now.AddSeconds(-1)
        Answer(Sub() AllControls(Page).OfType(Of Button).First(Function(X) X.Text = "Print").PerformClick(), PrintOK)
        Dim Text As String = Printed(Before)
        ' 19.75 is 12.50 plus 7.25, so the expected total is the sum of the amounts as typed.
        ' Quantities 2 and 1 do not multiply into it.
        For Each S As String In {"Client: Jane Client", "Thera-Band® Exercise Band", "Thera-Band® Exercise Tubing", "12.50", "7.25", "19.75"}
            Assert.Contains(S, Text)
        Next
        ' An amount that is not a number is refused with a message.
        Boxes(4).Text = "12,50 EUR"
        ' Only the message text is expected. No print dialog is answered, so nothing is printed
        ' for the bad amount.
        Assert.Equal({"A valid quantity and amount must be entered."}, Answer(Sub() AllControls(Page).OfType(Of Button).First(Function(X) X.Text = "Print").PerformClick(), Press("OK")))
        ' The main form is disposed at the end, as this test opens it without the OpenWithProgram
        ' helper.
        FBase.Dispose()
    End Sub
End Class
