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

    ''' <summary>Runs Action, answering the first modal form of type T that it opens with Answer.</summary>
    Public Sub Answer(Of T As Form)(ByVal Action As Action, ByVal Reply As Action(Of T))
        Dim Done As Boolean = False
        Dim Timer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler Timer.Tick, Sub()
                                   Dim F As T = Application.OpenForms.OfType(Of T).FirstOrDefault
                                   If F IsNot Nothing AndAlso F.Visible And Not Done Then
                                       Done = True
                                       Timer.Stop()
                                       Reply(F)
                                   End If
                               End Sub
        Timer.Start()
        Action()
        Timer.Dispose()
    End Sub

    ''' <summary>Lets the forms handle what is waiting (layout, timers, events).</summary>
    Public Sub Pump()
        For I As Integer = 1 To 5
            Application.DoEvents()
            Thread.Sleep(20)
        Next
    End Sub
End Module
