Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What every test starts from: a new database made from src/Data/schema.sql in a folder of its
''' own, with ElteTo.ini beside it, opened as FmStart.OpenData opens it. The tests begin behind the
''' licence check: Security is made without Init, set as a registered copy of the program ("P") has it,
''' with no serial number and no module.
''' </summary>
Public Module Fixture
    Public Folder As String

    Public Sub OpenProgram(Optional ByVal Settings As String = "")
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToArray
            F.Dispose()
        Next
        If DB.State = ConnectionState.Open Then DB.Close()
        Folder = Path.Combine(Path.GetTempPath(), "zt" & Guid.NewGuid.ToString("N")) & "/"
        Directory.CreateDirectory(Folder & "pics")
        Dim Data As String = Path.Combine(Path.GetDirectoryName(New Uri(GetType(Fixture).Assembly.CodeBase).LocalPath), "Data")
        For Each F As String In Directory.GetFiles(Path.Combine(Data, "pics"))
            File.Copy(F, Folder & "pics/" & Path.GetFileName(F))
        Next
        Using C As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Folder & "velviza4.mdb")
            C.Open()
            Using Cmd As New Mono.Data.Sqlite.SqliteCommand(File.ReadAllText(Path.Combine(Data, "schema.sql")), C)
                Cmd.ExecuteNonQuery()
            End Using
        End Using
        File.WriteAllText(Folder & "ElteTo.ini", "[ElteTo]" & vbLf & "DBMPath=" & Folder & vbLf & "PicPath=" & Folder & "pics/" & vbLf &
            "HelpPath=" & Folder & "help.chm" & vbLf & "CheckUpdate=False" & vbLf & Settings)
        ' A section of its own keeps each test's registry settings (SetReg) apart.
        Security = New CSecurity With {.Section = "Test" & Guid.NewGuid.ToString("N"), .Title = "Exercise Pro V6", .OldTitle = "Exercise Pro V6", .Program = "P"}
        DBMPath = Folder
        FStart = New FmStart
        FStart.OpenData()
    End Sub

    ''' <summary>
    ''' Runs Action; each form that it opens and shows (dialogs, message boxes) gets the next of
    ''' Replies, which must close it. Returns the texts of the message boxes that were answered.
    ''' </summary>
    Public Function Answer(ByVal Action As Action, ByVal ParamArray Replies() As Action(Of Form)) As List(Of String)
        Dim Seen As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim Texts As New List(Of String)
        Dim Queue As New Queue(Of Action(Of Form))(Replies)
        Dim Timer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler Timer.Tick, Sub()
                                   For Each F As Form In Application.OpenForms.Cast(Of Form).ToArray
                                       If F.Visible And Not Seen.Contains(F) And Queue.Count > 0 Then
                                           Seen.Add(F)
                                           If IsMessageBox(F) Then Texts.Add(MessageText(F))
                                           Queue.Dequeue()(F)
                                       End If
                                   Next
                               End Sub
        Timer.Start()
        Try
            Action()
        Finally
            Timer.Dispose()
        End Try
        Assert.True(Queue.Count = 0, "Not every expected dialog opened; answered: " & String.Join(" | ", Texts))
        Return Texts
    End Function

    ''' <summary>A reply that presses the button with this text (without its &amp;).</summary>
    Public Function Press(ByVal Text As String) As Action(Of Form)
        Return Sub(F As Form)
                   Dim B As Button = AllControls(F).OfType(Of Button).First(Function(X) X.Text.Replace("&", "") = Text)
                   B.PerformClick()
               End Sub
    End Function

    ''' <summary>A reply that closes the form.</summary>
    Public ReadOnly Close As Action(Of Form) = Sub(F As Form) F.Close()

    Public Function AllControls(ByVal C As Control) As IEnumerable(Of Control)
        Return C.Controls.Cast(Of Control).SelectMany(Function(X) (New Control() {X}).Concat(AllControls(X)))
    End Function

    Public Function IsMessageBox(ByVal F As Form) As Boolean
        Return F.GetType.Name = "MessageBoxForm"
    End Function

    ' The text of a message box, kept in a private field of the framework's form.
    Private Function MessageText(ByVal F As Form) As String
        For Each Fi As Reflection.FieldInfo In F.GetType.GetFields(Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            If Fi.FieldType Is GetType(String) AndAlso Fi.Name.ToLower.Contains("text") Then Return Fi.GetValue(F)
        Next
        Return F.Text
    End Function

    ''' <summary>Lets the forms handle what is waiting (layout, timers, events).</summary>
    Public Sub Pump()
        For I As Integer = 1 To 5
            Application.DoEvents()
            Thread.Sleep(20)
        Next
    End Sub
End Module
