Imports System.Data.OleDb
Imports System.Net
Imports System.Runtime.InteropServices

Partial Module MODULE11
    ''' <summary>
    ''' FBase, FStart and Security are module-wide references, so every form and routine in the
    ''' program reaches the same instances through this module.
    ''' </summary>
    Public FBase As FmBase
    Public FStart As FmStart
    Public Security As CSecurity
    Public DBMPath As String = ""
    ''' <summary>
    ''' One shared OleDb connection for the main database. The facility and admin routines below do
    ''' not use it; each opens and closes its own connection from the ini settings.
    ''' </summary>
    Public DB As New OleDbConnection
    ''' <summary>
    ''' Module-level command and audit helpers are created once when the module is first touched and
    ''' live for the whole process.
    ''' </summary>
    Public DC As New CADOCommand
    Public Audit As New CAudit
    ''' <summary>
    ''' Each Ds… field holds a shared recordset that stays open between calls, so whichever routine
    ''' reopens one replaces what every other reader sees.
    ''' </summary>
    Public DsPrint As New CADORecordset
    Public DsElastic As New CADORecordset
    Public DsMuscles As New CADORecordset
    Public DsRep As New CADORecordset
    Public DsTime As New CADORecordset
    Public DsTimes As New CADORecordset
    Public DsWeight As New CADORecordset
    Public DsLanguage As New CADORecordset
    Public DsPractitioner As New CADORecordset
    Public DsColors As New CADORecordset
    ''' <summary>
    ''' Transaction object kept at module level so a transaction begun in one routine can be
    ''' committed or rolled back in another.
    ''' </summary>
    Public DTrans As OleDbTransaction
    Public GlobalMaster As Boolean
    Public GlobalVideo As Boolean
    Public PicPath As String
    Public HelpPath As String
    Public PicCursor As Cursor
    ''' <summary>
    ''' User type starts as "A" until something reassigns it.
    ''' </summary>
    Public GlobalUserType As String = "A"
    Public TargethWnd As IntPtr
    Public TargethWndFlag As Boolean = False
    Public ManageExists As Boolean = False
    ''' <summary>
    ''' Timers.Timer raises Elapsed on a thread-pool thread, so handlers that touch forms from these
    ''' timers run off the UI thread.
    ''' </summary>
    Public IdleTimer As Timers.Timer
    Public NetworkTimer As Timers.Timer

    Public HL7 As CHL7 = Nothing

    Public DsTabs As New CADORecordset
    Public DsSearchCategory As New CADORecordset
    Public DsSearchCriteria As New CADORecordset
    Public DsTabCriteria As New CADORecordset

    ''' <summary>
    ''' _MCW_EW selects the floating-point exception-mask bits of the C runtime control word, and
    ''' _EM_INVALID is the invalid-operation bit within that mask.
    ''' </summary>
    Private Const _MCW_EW As Integer = &H8001F
    Private Const _EM_INVALID As Integer = &H10

    ''' <summary>
    ''' Binds to the C runtime's _controlfp, which sets the floating-point control word bits chosen
    ''' by IN_Mask to IN_New and returns the resulting word.
    ''' </summary>
    <DllImport("msvcrt.dll", EntryPoint:="_controlfp")>
    Private Function _controlfp(IN_New As Integer, IN_Mask As Integer) As Integer
    End Function

    ''' <summary>
    ''' Debug timing totals are Doubles, so query counts and elapsed times share one numeric type
    ''' for averaging.
    ''' </summary>
    Public DebugFlag As Boolean = False
    Public DebugTotalTime As Double = 0
    Public DebugQueryCount As Double = 0
    Public DebugMaxTime As Double = 0
    Public DebugMinTime As Double = 0


    ''' <summary>
    ''' Fills DsTemp with the facilities the current Windows user may use, then returns DsTemp.EOF.
    ''' True therefore means no facility row is available. The filled recordset is meant to be
    ''' handed to SetKindredFacility.
    ''' </summary>
    Public Function GetKindredFacilityIds(ByRef DsTemp As CADORecordset) As Boolean
        Dim DBase As New OleDbConnection
        Dim UserName As String
        Dim Mid As String = ""
        Dim MyId As String = System.Security.Principal.WindowsIdentity.GetCurrent.Name
        
        Try
            ' The connection string comes from key SQLPOC in section ElteTo of ElteTo.ini beside
            ' the executable. A failed open is only logged, and the stored procedure call below is
            ' still attempted.
            DBase.ConnectionString = GetIni("ElteTo", "SQLPOC", Application.StartupPath & "\ElteTo.ini")
            DBase.Open()
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            WriteEvent("Kindred Open SQLPOC: " & ex.Message)
        End Try

        UserName = System.Security.Principal.WindowsIdentity.GetCurrent.Name
        While UserName.Substring(Len(UserName) - 1) <> "\"
            Mid = (UserName.Substring(Len(UserName) - 1, 1) & Mid)
            UserName = UserName.Substring(0, Len(UserName) - 1)
            If UserName = "" Then Exit While
        End While

        ' MyId starts as the full account name and is replaced here by the part after the domain,
        ' which is what the procedure expects.
        MyId = Mid


        Try
            Dim Params As New CADOParameters
            Params.Add("@UserName", MyId)
            DsTemp.OpenStoredProc("GetFacilityListForUserElteToSystems", DBase, Params)
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            WriteEvent("Kindred GetFacilityListForUser: " & ex.Message)
        End Try

        ' The connection is closed after the result is read. Whether DsTemp still reads from a
        ' closed connection depends on CADORecordset.
        GetKindredFacilityIds = DsTemp.EOF
        DBase.Close()

    End Function


    Public Function GetPhysioFacilityIds(ByRef DsTemp As CADORecordset) As Boolean
        Dim DBase As New OleDbConnection
        Dim UserName As String
        Dim Mid As String = ""
        Dim MyId As String = System.Security.Principal.WindowsIdentity.GetCurrent.Name

        Try
            ' SQLDSN is a different ini key from the SQLPOC one used by the Kindred routines, so
            ' the two facility lookups can point at different databases.
            DBase.ConnectionString = GetIni("ElteTo", "SQLDSN", Application.StartupPath & "\ElteTo.ini")
            DBase.Open()
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            WriteEvent("Physio Open: " & ex.Message)
        End Try

        UserName = System.Security.Principal.WindowsIdentity.GetCurrent.Name
        While UserName.Substring(Len(UserName) - 1) <> "\"
            Mid = (UserName.Substring(Len(UserName) - 1, 1) & Mid)
            UserName = UserName.Substring(0, Len(UserName) - 1)
            If UserName = "" Then Exit While
        End While

        MyId = Mid


        Try
            Dim Params As New CADOParameters
            Params.Add("@strUsrCD", MyId)
            DsTemp.OpenStoredProc("uspPTA_GetFacility_ByUser", DBase, Params)
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            WriteEvent("Physio uspPTA_GetFacility_ByUser: " & ex.Message)
        End Try

        GetPhysioFacilityIds = DsTemp.EOF
        DBase.Close()

    End Function
    ''' <summary>
    ''' Picks one facility from Ds and copies its profile into the settings read via GetReg. An
    ''' empty Ds clears all those settings instead. Selection order: an explicit Facility_Id wins,
    ''' several rows prompt the user, and a single row is taken directly.
    ''' </summary>
    Public Sub SetKindredFacility(ByRef Ds As CADORecordset, Optional Facility_Id As Long = -1)
        Dim FDs As New CADORecordset
        Dim DBase As New OleDbConnection
        Dim MyId As String = System.Security.Principal.WindowsIdentity.GetCurrent.Name

        If Ds.EOF Then
            WriteEvent("Unable to get the Facility Id for user")
            ' Clearing every key keeps a previous user's facility details from surviving when no
            ' facility is found.
            SetReg("Office", "")
            SetReg("KindredOffice", "")
            SetReg("FacilityInfo", "")
            SetReg("Facility", "")
            SetReg("Address1", "")
            SetReg("City", "")
            SetReg("State", "")
            SetReg("Zip", "")
            SetReg("Phone", "")
            SetReg("Fax", "")
        Else
            ' The empty branch is deliberate: a caller-supplied id is kept unchanged and neither
            ' the dialog nor Ds is consulted.
            If Facility_Id <> -1 Then
            ElseIf Ds.RecordCount > 1 Then
                Dim Fm As New FmFacilities
                Fm.Ds = Ds
                Fm.ShowDialog()
                ' The id is read from the form's recordset after the dialog closes, so the row the
                ' user left current in FmFacilities is the one chosen.
                Facility_Id = Fm.Ds.Fields("Facility_Id").value
            Else
                Facility_Id = Ds.Fields("Facility_Id").value
            End If

            'SAVE FACILITY ID 
            SetReg("Office", Facility_Id)
            ' Office and KindredOffice get the same id here. Only Office may later be overwritten
            ' with "MASTER".
            SetReg("KindredOffice", Facility_Id)


            'RETRIEVE FACILITY NAME
            FDs.Close()

            Try
                DBase.ConnectionString = GetIni("ElteTo", "SQLPOC", Application.StartupPath & "\ElteTo.ini")
                DBase.Open()
                Dim Params As New CADOParameters
                Params.Add("@Facility_ID", Facility_Id)
                FDs.OpenStoredProc("GetFacilityProfileElteToSystems", DBase, Params)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
                WriteEvent("Kindred Open SQLPOC: " & ex.Message)
            End Try

            Try
            ' Facility_Name is stored only when Phone is also non-null, because FacilityInfo
            ' combines both. For example, name "North" and phone 5551234 give FacilityInfo "North
            ' 5551234".
            If Not IsDBNull(FDs.Fields("Facility_Name").value) And Not IsDBNull(FDs.Fields("Phone").value) Then
                SetReg("FacilityInfo", DeQuote(FDs.Fields("Facility_Name").value & " " & CStr(FDs.Fields("Phone").value)))
                SetReg("Facility", DeQuote(FDs.Fields("Facility_Name").value))
            Else
                SetReg("FacilityInfo", "")
                SetReg("Facility", "")
            End If

            ' Each remaining profile column is stored through DeQuote when present and as an empty
            ' string when DBNull. Zip, Phone and Fax pass through CStr first since they may not
            ' come back as strings.
            If Not IsDBNull(FDs.Fields("Address1").value) Then
                SetReg("Address1", DeQuote(FDs.Fields("Address1").value))
            Else
                SetReg("Address1", "")
            End If
            If Not IsDBNull(FDs.Fields("City").value) Then
                SetReg("City", DeQuote(FDs.Fields("City").value))
            Else
                SetReg("City", "")
            End If
            If Not IsDBNull(FDs.Fields("State").value) Then
                SetReg("State", DeQuote(FDs.Fields("State").value))
            Else
                SetReg("State", "")
            End If

            If Not IsDBNull(FDs.Fields("Zip").value) Then
                SetReg("Zip", DeQuote(CStr(FDs.Fields("Zip").value)))
            Else
                SetReg("Zip", "")
            End If
            If Not IsDBNull(FDs.Fields("Phone").value) Then
                SetReg("Phone", DeQuote(CStr(FDs.Fields("Phone").value)))
            Else
                SetReg("Phone", "")
            End If

            If Not IsDBNull(FDs.Fields("Fax").value) Then
                SetReg("Fax", DeQuote(CStr(FDs.Fields("Fax").value)))
            Else
                SetReg("Fax", "")
            End If

            Finally
                ' The Finally has no Catch, so an error reading a field still closes the recordset
                ' and connection, then propagates to the caller.
                FDs.Close()
                DBase.Close()
            End Try
        End If

        ' This check runs even when Ds was empty. An admin therefore always ends with Office set
        ' to "MASTER", while KindredOffice keeps the real id.
        If IsKindredAdmin() = True Then
            SetReg("Office", "MASTER")
        End If

    End Sub
    ''' <summary>
    ''' String-keyed counterpart of SetKindredFacility. An empty Facility_Id means none was
    ''' supplied, and the profile columns carry a Fac prefix.
    ''' </summary>
    Public Sub SetPhysioFacility(ByRef Ds As CADORecordset, Optional Facility_Id As String = "")
        Dim FDs As New CADORecordset
        Dim DBase As New OleDbConnection
        Dim MyId As String = System.Security.Principal.WindowsIdentity.GetCurrent.Name

        If Ds.EOF Then
            WriteEvent("Unable to get the Facility Id for user: " & MyId)
            SetReg("Office", "")
            SetReg("PhysioOffice", "")
            SetReg("FacilityInfo", "")
            SetReg("Facility", "")
            SetReg("Address1", "")
            SetReg("City", "")
            SetReg("State", "")
            SetReg("Zip", "")
            SetReg("Phone", "")
            SetReg("Fax", "")
        Else
            If Facility_Id <> "" Then
                ' When an id is supplied, Ds is rewound and advanced until FacCD matches. The loop
                ' stops only on a match, so the id must be present in Ds.
                Ds.MoveFirst()
                Do While Ds.Fields("FacCD").value <> Facility_Id
                    Ds.MoveNext()
                Loop
            ElseIf Ds.RecordCount > 1 Then
                Dim Fm As New FmFacilities
                Fm.Ds = Ds
                Fm.ShowDialog()
                Facility_Id = Fm.Ds.Fields("FacCD").value
                ' Because Ds is ByRef, the caller's variable now refers to the dialog's recordset,
                ' positioned on the chosen row.
                Ds = Fm.Ds
            Else
                Facility_Id = Ds.Fields("FacCD").value
            End If

            'SAVE FACILITY ID 
            SetReg("Office", Facility_Id)
            ' PhysioOffice keeps the actual facility code, while Office may be replaced with
            ' "MASTER" below.
            SetReg("PhysioOffice", Facility_Id)

            'RETRIEVE FACILITY NAME
            FDs.Close()

            Try
                ' Unlike the Kindred path, these field reads sit outside any Try, so a failure
                ' here skips the Close calls further down.
                DBase.ConnectionString = GetIni("ElteTo", "SQLDSN", Application.StartupPath & "\ElteTo.ini")
                DBase.Open()

                Dim Params As New CADOParameters
                Params.Add("@strFacCD", Facility_Id)

                FDs.OpenStoredProc("uspPTA_GetFacility_Profile", DBase, Params)

            Catch ex As Exception
                Console.WriteLine(ex.Message)
                WriteEvent("Physio Open SQLPOC - uspPTA_GetFacility_Profile: " & ex.Message)
            End Try

            If Not IsDBNull(FDs.Fields("FacName").value) And Not IsDBNull(FDs.Fields("FacPhone").value) Then
                SetReg("FacilityInfo", DeQuote(FDs.Fields("FacName").value & " " & CStr(FDs.Fields("FacPhone").value)))
                SetReg("Facility", DeQuote(FDs.Fields("FacName").value))
            Else
                SetReg("FacilityInfo", "")
                SetReg("Facility", "")
            End If

            If Not IsDBNull(FDs.Fields("FacStreet1").value) Then
                SetReg("Address1", DeQuote(FDs.Fields("FacStreet1").value))
            Else
                SetReg("Address1", "")
            End If
            If Not IsDBNull(FDs.Fields("FacCity").value) Then
                SetReg("City", DeQuote(FDs.Fields("FacCity").value))
            Else
                SetReg("City", "")
            End If
            If Not IsDBNull(FDs.Fields("FacState").value) Then
                SetReg("State", DeQuote(FDs.Fields("FacState").value))
            Else
                SetReg("State", "")
            End If

            If Not IsDBNull(FDs.Fields("FacZip").value) Then
                SetReg("Zip", DeQuote(CStr(FDs.Fields("FacZip").value)))
            Else
                SetReg("Zip", "")
            End If
            If Not IsDBNull(FDs.Fields("FacPhone").value) Then
                SetReg("Phone", DeQuote(CStr(FDs.Fields("FacPhone").value)))
            Else
                SetReg("Phone", "")
            End If

            If Not IsDBNull(FDs.Fields("FacFax").value) Then
                SetReg("Fax", DeQuote(CStr(FDs.Fields("FacFax").value)))
            Else
                SetReg("Fax", "")
            End If

            ' FacLogoPath is stored only on this path, using the same null-to-empty rule as the
            ' other fields.
            If Not IsDBNull(FDs.Fields("FacLogoPath").value) Then
                SetReg("FacLogoPath", DeQuote(CStr(FDs.Fields("FacLogoPath").value)))
            Else
                SetReg("FacLogoPath", "")
            End If

            FDs.Close()
            DBase.Close()
        End If

        ' IsPhysioAdmin runs its own database query each time this Sub is called.
        If IsPhysioAdmin() Then
            SetReg("Office", "MASTER")
        End If

    End Sub
    ''' <summary>
    ''' Admin rights come from Windows group membership rather than the database.
    ''' </summary>
    Private Function IsKindredAdmin() As Boolean
        Dim MyId As String
        Dim MyPrincipal As System.Security.Principal.WindowsPrincipal

        MyPrincipal = New System.Security.Principal.WindowsPrincipal(System.Security.Principal.WindowsIdentity.GetCurrent())
        MyId = MyPrincipal.Identity.Name

        While MyId.Substring(Len(MyId) - 1) <> "\"
            MyId = MyId.Substring(0, Len(MyId) - 1)
            If MyId = "" Then Exit While
        End While


        If MyPrincipal.IsInRole(MyId & "GG_APP_VelviZa_ADM") = True Then
            IsKindredAdmin = True
        Else
            IsKindredAdmin = False
        End If

    End Function

    ''' <summary>
    ''' Admin status comes from the Admin column of the first row returned for the user, and only
    ''' the text "True" counts. Any exception yields False.
    ''' </summary>
    Private Function IsPhysioAdmin() As Boolean
        Dim FDs As New CADORecordset
        Dim DBase As New OleDbConnection
        Dim Mid As String = ""
        Dim MyId As String = ""

        MyId = System.Security.Principal.WindowsIdentity.GetCurrent.Name

        ' Same suffix extraction as in GetPhysioFacilityIds. Mid receives the account name without
        ' its domain.
        While MyId.Substring(Len(MyId) - 1) <> "\"
            Mid = (MyId.Substring(Len(MyId) - 1, 1) & Mid)
            MyId = MyId.Substring(0, Len(MyId) - 1)
            If MyId = "" Then Exit While
        End While

        Try
            DBase.ConnectionString = GetIni("ElteTo", "SQLDSN", Application.StartupPath & "\ElteTo.ini")
            DBase.Open()
            Dim Params As New CADOParameters
            Params.Add("@strUsrCD", Mid)
            FDs.OpenStoredProc("uspPTA_GetFacility_ByUser", DBase, Params)
            ' AndAlso keeps the string comparison from running on DBNull.
            If Not IsDBNull(FDs.Fields("Admin").value) AndAlso FDs.Fields("Admin").value = "True" Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message)
            WriteEvent("Physio Open SQLPOC - uspPTA_GetFacility_Profile: " & ex.Message)
            Return False
        Finally
            FDs.Close()
            DBase.Close()
        End Try

    End Function
    ''' <summary>
    ''' Compares a version string published on the update site with this build's version. If the
    ''' online one is higher, it offers to download and launch the installer. ShowMsg decides
    ''' whether the "latest version" and failure messages appear, so a startup check can stay
    ''' silent.
    ''' </summary>
    Public Sub CheckForUpdate(Optional ShowMsg As Boolean = False)
        Dim UpdateFile As System.IO.StreamReader
        Dim Path As WebClient
        Dim ProductCode As String
        Dim VersionOnline As String
        Dim VersionLocal As String


        Path = New WebClient

        Try
            ' The base address comes from the UpdateWeb setting, falling back to the built-in
            ' default, and the text file name is appended to it.
            UpdateFile = New System.IO.StreamReader(Path.OpenRead(GetReg("UpdateWeb", "http://www.vendor.example/demo/") & "pro6upg.txt"))


            ProductCode = UpdateFile.ReadToEnd()
            UpdateFile.Close()

            ' An empty file is treated as no information, and nothing is shown even when ShowMsg
            ' is True.
            If ProductCode <> "" Then
                VersionOnline = ProductCode
                While InStr(VersionOnline, ".") <> 0
                    VersionOnline = VersionOnline.Remove(InStr(VersionOnline, ".") - 1, 1)
                End While


                ' ProductCode now holds the dot-free online version.
                ProductCode = VersionOnline

                VersionLocal = Application.ProductVersion

                While InStr(VersionLocal, ".") <> 0
                    VersionLocal = VersionLocal.Remove(InStr(VersionLocal, ".") - 1, 1)
                End While


                If CLng(ProductCode) > CLng(VersionLocal) Then
                    If MsgBox("A new version is available on the internet. Would you like to upgrade your software?", vbYesNo, Security.Title) = vbYes Then
                        Dim Fm As New FmDownloadProgress
                        'Add download file
                        Fm.Source = GetReg("UpdateWeb", "http://www.vendor.example/demo/") & "pro6upg.exe"
                        ' The installer is saved to the roaming application data folder. The same
                        ' path is used to launch it below.
                        Fm.Target = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\pro6upg.exe"

                        ' ShowDialog blocks until the download form closes, so the launch below
                        ' happens only afterwards.
                        Fm.ShowDialog()

                        Dim Info As ProcessStartInfo
                        Dim version As OperatingSystem = Environment.OSVersion



                        ' On major version 6 and later the "runas" verb asks Windows for elevation
                        ' before running the installer. Older systems start it directly. In both
                        ' cases the End statement that follows terminates the application
                        ' immediately, presumably so the installer is not running alongside it.
                        If version.Version.Major >= 6 Then
                            'Windows Vista/7
                            Info = New ProcessStartInfo()
                            Info.FileName = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\pro6upg.exe"
                            Info.Verb = "runas"
                            Process.Start(Info)
                        Else
                            Process.Start(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\pro6upg.exe")
                        End If
                        End
                    End If
                Else
                    ' When the online version is not higher, the user is told only on a manual
                    ' check.
                    If ShowMsg = True Then
                        MsgBox("You already have the latest version.", vbOKOnly, Security.Title)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Network, read and parse failures all land here, and they are reported only when
            ' ShowMsg is True.
            If ShowMsg = True Then
                MsgBox("Unable to check for updates: " & ex.Message, vbOKOnly, Security.Title)
            End If
        End Try
    End Sub

End Module
