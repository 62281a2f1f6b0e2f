Option Strict Off
Option Explicit On

Imports System.Data.OleDb
Imports System.IO

''' <summary>
''' The start form: owns the message loop, runs the licence check, opens the database, logs the
''' user in when setting PPassword is on, takes a seat and opens FmBase. It stays hidden behind
''' FmBase and is shown again on log-out (FmBase.Closing.vb), when it offers the log-in again.
''' </summary>
Partial Class FmStart
    Inherits System.Windows.Forms.Form

    Private FirstStart As Boolean = True

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FmStart_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        FStart = Me
        ' Security must exist before Init, since GetReg (also called by Init) reads its names.
        Security = New CSecurity
        Security.Init("ExercisePro", "Exercise Pro V6")
        ' Not the bare title: a second copy looks for FmBase by that title (Sub Main).
        Text = Security.Title & " - Log In"
        LTitle.Text = Security.Title
        OpenData()
    End Sub

    ''' <summary>What the start does behind the licence check, before the log-in.</summary>
    Public Sub OpenData()
        DBMPath = GetReg("DBMPath", Application.StartupPath & "\data\")
        If Not DBMPath.EndsWith("\") Then DBMPath &= "\"
        PicPath = GetReg("PicPath", Application.StartupPath & "\pics\")
        HelpPath = GetReg("HelpPath", Application.StartupPath & "\help.chm")

        If GetReg("SQLServer", "False") = "True" Then
            DB.ConnectionString = GetReg("SQLDSN", "")
        Else
            ' A restore asked for in FmBase (ABRestore_Click) is done before the database opens.
            If GetReg("Restore", "False") = "True" Then
                Try
                    File.Copy(GetReg("RestoreDir", ""), DBMPath & "velviza4.mdb", True)
                    MsgBox("Your data has been restored.", , Security.Title)
                Catch ex As Exception
                    MsgBox("Unable to restore your data: " & ex.Message, , Security.Title)
                End Try
                SetReg("Restore", "False")
            End If
            DB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" & DBMPath & "velviza4.mdb"
        End If
        Try
            DB.Open()
        Catch ex As Exception
            MsgBox("Unable to open the database in " & DBMPath & ": " & ex.Message, , Security.Title)
            End
        End Try

        ' A linked management program shares this database.
        ManageExists = GetReg("Link", "False") = "True" And GetSetting("Management Maker", "ManagementMaker", "DBMPath", "").ToUpper = DBMPath.ToUpper
        If GetReg("Kindred", "False") = "True" Then
            Dim Ds As New CADORecordset
            GetKindredFacilityIds(Ds)
            SetKindredFacility(Ds)
        ElseIf GetReg("Physio", "False") = "True" Then
            Dim Ds As New CADORecordset
            GetPhysioFacilityIds(Ds)
            SetPhysioFacility(Ds)
        End If

        PopulateGlobalLists()
        GlobalMaster = GetReg("Master", "False") = "True"
        GlobalVideo = GetReg("Video", "False") = "True"
        PicCursor = Cursors.Hand
        Upgrade()
        LinkPrograms()
        If GetReg("CheckUpdate", "True") = "True" Then CheckForUpdate(False)
    End Sub

    Private Sub FmStart_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ShowLogin()
    End Sub

    ''' <summary>After a log-out FmBase shows this form again.</summary>
    Private Sub FmStart_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Visible And Not FirstStart Then BeginInvoke(New MethodInvoker(AddressOf ShowLogin))
    End Sub

    Friend Sub ShowLogin()
        If GetReg("PPassword", "False") = "True" Then
            EnPassword.Text = ""
            PLogin.Visible = True
            EnUser.Focus()
        Else
            StartMain()
        End If
    End Sub

    Private Sub PBLogin_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PBLogin.Click
        Dim T As DataTable = Query("Select UserType, PasswordDate from ProUser where UserId = ? and [Password] = ?", EnUser.Text.Trim, EnPassword.Text.Trim)
        Dim Days As Integer = Val(GetReg("ForcePassword", "0"))
        If T.Rows.Count = 0 Then
            MsgBox("The user or the password is not correct.", MsgBoxStyle.OkOnly, Security.Title)
            EnPassword.Text = ""
            Exit Sub
        End If
        ' A password older than ForcePassword days must be changed before the log-in goes on.
        If Days > 0 AndAlso (IsDBNull(T.Rows(0)("PasswordDate")) OrElse CDate(T.Rows(0)("PasswordDate")).AddDays(Days) < Today) Then
            Dim F As New fmAddPas
            F.wMsg = "C"
            F.UserId = EnUser.Text.Trim
            F.ShowDialog(Me)
            If Not F.LoginSucceeded Then EnPassword.Text = "" : Exit Sub
        End If
        GlobalUserType = T.Rows(0)("UserType") & ""
        PLogin.Visible = False
        StartMain()
    End Sub

    Private Sub StartMain()
        If Not TakeSeat() Then End
        FBase = New FmBase
        FBase.Show()
        Hide()
        If FirstStart Then
            FirstStart = False
            ' The command line may end in "(handle|text)", as Sub Main reads it.
            Dim Cmd As String = Environment.CommandLine.Trim
            Dim P As Integer = Cmd.LastIndexOf("(")
            If Cmd.EndsWith(")") And P >= 0 Then
                Cmd = Cmd.Substring(P + 1, Cmd.Length - P - 2)
                P = InStr(Cmd, "|")
                If P > 1 AndAlso IsNumeric(Cmd.Substring(0, P - 1)) Then TakeMessage(New IntPtr(CLng(Cmd.Substring(0, P - 1))), Cmd.Substring(P))
            End If
        End If
    End Sub

    ''' <summary>
    ''' A hand-off from another program: HL7 text ("HL7|...") or a list of exercise codes; the
    ''' finished program goes back to window H.
    ''' </summary>
    Public Sub TakeMessage(ByVal H As IntPtr, ByVal S As String)
        TargethWnd = H
        TargethWndFlag = True
        If S.StartsWith("HL7|") Then
            HL7 = New CHL7(S)
        ElseIf S.Trim <> "" Then
            FBase.AddExercises(S)
        End If
    End Sub

    ''' <summary>
    ''' Gives this workstation (setting NetworkCode) a row in Network unless the live rows (stamped
    ''' by NetworkTimer every four hours) already fill the licensed copies of the site row.
    ''' </summary>
    Private Function TakeSeat() As Boolean
        Dim Code As String = GetReg("NetworkCode", "")
        Dim Seats As Integer = 1
        Dim Used As Integer = 0
        Dim T As DataTable
        If Code = "" Then
            Code = Guid.NewGuid.ToString("N")
            SetReg("NetworkCode", Code)
        End If
        Try
            Exec("Delete From Network where NetworkCode = ?", Code)
            T = Query("Select NetworkCode from Network where WSFlag = False")
            If T.Rows.Count > 0 Then Seats = Math.Max(CInt(Security.DecryptNetwork(T.Rows(0)(0) & "")), 1)
            For Each R As DataRow In Query("Select CreateDate from Network where WSFlag = True").Rows
                If Not IsDate(R(0)) OrElse CDate(R(0)) > Now.AddHours(-5) Then Used += 1
            Next
        Catch ex As Exception
            WriteEvent("FmStart Network: " & ex.Message)
            Return True
        End Try
        If Used >= Seats Then
            MsgBox("All " & Seats & " licensed copies of " & Security.Title & " are in use. Contact " & GetReg("Supplier", "ElteTo Systems, Inc.") & " at " & GetReg("SupplierPhone", "(800)555-0199") & " to add copies.", MsgBoxStyle.OkOnly, Security.Title)
            Return False
        End If
        Exec("Insert Into Network (NetworkCode, WSFlag, CreateDate) Values (?, True, ?)", Code, Now)
        Return True
    End Function




End Class
