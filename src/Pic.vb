''' <summary>
''' Gathers Win32 constants, enums, structures and API declarations for hooks, window messages,
''' printer metrics and Terminal Services, alongside stand-alone helpers built on them.
''' GetHardMargins turns printer device metrics into inch margins, and GetIni, SetIni, GetLocaleInfo
''' and WTSUserID wrap profile, locale and session queries. The image routines share one pipeline:
''' load a file with RasterCodecs, optionally convert it to 8-bit grayscale, redraw it through a
''' GDI+ graphics container into a new raster of the target size, and report failures through
''' WriteEvent. The module keeps no shared mutable state, so its members can be called in any order.
''' </summary>
Module PIC
    Public Const SW_SHOWNORMAL As Short = 1
    Public Const SW_RESTORE As Integer = 9
    Public Const TVM_SETBKCOLOR As Short = 4381
    Public Const TVM_GETBKCOLOR As Short = 4383
    Public Const TVS_HASLINES As Short = 2
    Public Const HELP_CONTEXT As Short = 1
    Public Const HELP_QUIT As Short = 2
    Public Const HELP_INDEX As Short = 3
    Public Const HELP_HELPONHELP As Short = 4
    Public Const HELP_SETINDEX As Short = 5
    Public Const HELP_KEY As Short = &H101S
    Public Const HELP_PARTIALKEY As Short = &H105S
    Public Const HELP_MULTIKEY As Short = &H201S
    Public Const FORMAT_MESSAGE_ALLOCATE_BUFFER As Short = &H100
    Public Const FORMAT_MESSAGE_FROM_SYSTEM As Short = &H1000
    Public Const FORMAT_MESSAGE_IGNORE_INSERTS As Short = &H200

    Public Const WM_SHOWWINDOW As Integer = 24S
    Public Const WM_CLOSE As Integer = 16S
    Public Const WM_COPYDATA As Integer = &H4A&
    Public Const WS_MAXIMIZEBOX As Integer = &H10000
    Public Const WS_THICKFRAME As Integer = &H40000
    Public Const WS_BORDER As Integer = &H800000

    Public Const GW_OWNER As Integer = 4
    Public Const GW_CHILD As Integer = 5
    Public Const GW_HWNDNEXT As Integer = 2

    Public Const GWL_STYLE As Integer = (-16S)
    Public Enum WTS_CONFIG_CLASS As Integer
        WTSUserConfigInitialProgram
        WTSUserConfigWorkingDirectory
        WTSUserConfigfInheritInitialProgram
        WTSUserConfigfAllowLogonTerminalServer
        WTSUserConfigTimeoutSettingsConnections
        WTSUserConfigTimeoutSettingsDisconnections
        WTSUserConfigTimeoutSettingsIdle
        WTSUserConfigfDeviceClientDrives
        WTSUserConfigfDeviceClientPrinters
        WTSUserConfigfDeviceClientDefaultPrinter
        WTSUserConfigBrokenTimeoutSettings
        WTSUserConfigReconnectSettings
        WTSUserConfigModemCallbackSettings
        WTSUserConfigModemCallbackPhoneNumber
        WTSUserConfigShadowingSettings
        WTSUserConfigTerminalServerProfilePath
        WTSUserConfigTerminalServerHomeDir
        WTSUserConfigTerminalServerHomeDirDrive
        WTSUserConfigfTerminalServerRemoteHomeDir
    End Enum
    Public Enum WTS_INFO_CLASS As Integer
        WTSInitialProgram
        WTSApplicationName
        WTSWorkingDirectory
        WTSOEMId
        WTSSessionId
        WTSUserName
        WTSWinStationName
        WTSDomainName
        WTSConnectState
        WTSClientBuildNumber
        WTSClientName
        WTSClientDirectory
        WTSClientProductId
        WTSClientHardwareId
        WTSClientAddress
        WTSClientDisplay
        WTSClientProtocolType
    End Enum
    ''' <summary>
    ''' Members take implicit values from 0 upward, so WH_KEYBOARD is 2 and WH_MOUSE_LL is 14; the
    ''' order must stay as is because the value goes straight to SetWindowsHookEx.
    ''' </summary>
    Public Enum HookType
        WH_JOURNALRECORD
        WH_JOURNALPLAYBACK
        WH_KEYBOARD
        WH_GETMESSAGE
        WH_CALLWNDPROC
        WH_CBT
        WH_SYSMSGFILTER
        WH_MOUSE
        WH_HARDWARE
        WH_DEBUG
        WH_SHELL
        WH_FOREGROUNDIDLE
        WH_CALLWNDPROCRET
        WH_KEYBOARD_LL
        WH_MOUSE_LL
    End Enum

    ''' <summary>
    ''' Field order and types mirror the native structure carried by WM_COPYDATA, so reordering the
    ''' fields breaks marshalling.
    ''' </summary>
    Public Structure CopyData
        Public dwData As IntPtr
        Public cbData As Integer
        Public lpData As IntPtr
    End Structure
    ''' <summary>
    ''' Laid out to match the native record that a WH_CALLWNDPROCRET hook receives through lParam,
    ''' with the fields in native order.
    ''' </summary>
    Public Structure CWPRETSTRUCT
        Public lResult As IntPtr
        Public lParam As IntPtr
        Public wParam As IntPtr
        Public message As UInt32
        Public hwnd As IntPtr
    End Structure
    ''' <summary>
    ''' A delegate instance handed to SetWindowsHookEx must stay referenced from managed code for as
    ''' long as the hook is installed, or the garbage collector may reclaim it while native code
    ''' still calls it.
    ''' </summary>
    Public Delegate Function HookProc(ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    ''' <summary>
    ''' Index codes passed to GetDeviceCaps by GetHardMargins.
    ''' </summary>
    Private Const PHYSICALOFFSETX As Integer = 112
    Private Const PHYSICALOFFSETY As Integer = 113
    Private Const HORZRES As Integer = 8
    Private Const VERTRES As Integer = 10
    Private Const HORZSIZE As Integer = 4
    Private Const VERTSIZE As Integer = 6

    Public Declare Function SetWindowsHookEx Lib "user32" Alias "SetWindowsHookExA" (ByVal hook As HookType, ByVal callback As HookProc, ByVal hMod As IntPtr, ByVal dwThreadId As Integer) As Integer
    Public Declare Function GetCurrentThreadId Lib "kernel32.dll" () As UInteger
    Public Declare Function UnhookWindowsHookEx Lib "user32.dll" (ByVal hhk As IntPtr) As IntPtr
    Public Declare Function CallNextHookEx Lib "user32.dll" (ByVal hhk As IntPtr, ByVal nCode As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

    Public Declare Function GetWindow Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal nIndex As Integer) As Integer
    Public Declare Function WSetFocus Lib "user32" Alias "SetFocus" (ByVal hWnd As IntPtr) As IntPtr
    Public Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As Long, ByVal nIndex As Long) As Long
    Public Declare Sub CopyMemory Lib "kernel32" Alias "RtlMoveMemory" (ByVal Destination As Integer, ByVal Source As IntPtr, ByVal Length As Integer)
    Public Declare Function lstrcpy Lib "kernel32" Alias "lstrcpyA" (ByVal lpString1 As String, ByVal lpString2 As String) As Integer
    Public Declare Function GetLastError Lib "kernel32" Alias "GetLastError" () As Integer
    Public Declare Function FormatMessage Lib "kernel32" Alias "FormatMessageA" (ByVal dwFlags As Integer, ByRef lpSource As Integer, ByVal dwMessageId As Integer, ByVal dwLanguageId As Integer, ByVal lpBuffer As String, ByVal nSize As Integer, ByRef Arguments As Integer) As Integer
    Public Declare Function LoadLibrary Lib "kernel32" Alias "LoadLibraryA" (ByVal lpLibFileName As String) As Integer
    Private Declare Function GetLocaleInfoA Lib "kernel32" (ByVal Locale As Integer, ByVal LCType As Integer, ByVal lpLCData As String, ByVal cchData As Integer) As Integer
    Private Const LOCALE_USER_DEFAULT As Integer = &H400
    Public Declare Function WTSFreeMemory Lib "wtsapi32" (ByVal ppBuffer As IntPtr) As Integer
    Public Declare Function WTSQueryUserConfig Lib "wtsapi32" Alias "WTSQueryUserConfigA" (ByVal pServerName As String, ByVal pUserName As String, ByVal WTSConfigClass As WTS_CONFIG_CLASS, ByRef ppBuffer As Integer, ByRef pBytesReturned As Integer) As Integer
    Public Declare Function WTSQuerySessionInformation Lib "wtsapi32" Alias "WTSQuerySessionInformationA" (ByVal hServer As Integer, ByVal SessionID As Integer, ByVal WTSInfoClass As WTS_INFO_CLASS, ByRef lpReturnValue As IntPtr, ByRef pBytesReturned As Integer) As Integer

    ''' <summary>
    ''' Returns margins in inches. Sizes from the device come in millimetres and are divided by
    ''' 25.4; dots per inch is then printable pixels divided by printable inches. For example,
    ''' HORZRES 6000 and HORZSIZE 254 mm give 10 inches and 600 DPI, so an offset of 60 pixels gives
    ''' Left 0.1 and Right 10.1.
    ''' </summary>
    Public Sub GetHardMargins(ByVal hDC As IntPtr, ByRef Left As Single, ByRef Top As Single, ByRef Right As Single, ByRef Bottom As Single)
        Dim POx As Single
        Dim POy As Single
        Dim DPIx As Single
        Dim DPIy As Single
        Dim PRx As Single
        Dim PRy As Single
        Dim SZx As Single
        Dim SZy As Single
        POx = Convert.ToSingle(GetDeviceCaps(hDC, PHYSICALOFFSETX))
        POy = Convert.ToSingle(GetDeviceCaps(hDC, PHYSICALOFFSETY))
        PRx = Convert.ToSingle(GetDeviceCaps(hDC, HORZRES))
        PRy = Convert.ToSingle(GetDeviceCaps(hDC, VERTRES))
        SZx = Convert.ToSingle(GetDeviceCaps(hDC, HORZSIZE)) / 25.4F
        SZy = Convert.ToSingle(GetDeviceCaps(hDC, VERTSIZE)) / 25.4F
        DPIx = PRx / SZx
        DPIy = PRy / SZy
        Left = POx / DPIx
        Top = POy / DPIy
        ' Bottom and Right add the printable extent to the offset, so they mark the far edges of
        ' the printable area rather than the width of the margin.
        Bottom = Top + SZy
        Right = Left + SZx
    End Sub
    ''' <summary>
    ''' Reads at most the 150-character buffer, so longer values come back cut short. The empty
    ''' default is what is returned when the key is absent.
    ''' </summary>
    Public Function GetIni(ByVal Section As String, ByVal Key As String, ByVal Filename As String) As String
        Dim retloc As Integer
        Dim retStr As String
        Dim Result As New System.Text.StringBuilder(150)
        Dim nadda As String
        nadda = ""
        retloc = GetPrivateProfileString(Section, Key, nadda, Result, 150, Filename)
        retStr = Result.ToString

        GetIni = retStr

    End Function

    Public Sub SetIni(ByVal Section As String, ByVal Key As String, ByVal Filename As String, ByVal Val As String)
        Dim reterr As Integer
        ' The API's return code lands in reterr and is never checked, so a failed write is silent.
        reterr = WritePrivateProfileString(Section, Key, Val, Filename)
    End Sub

    ''' <summary>
    ''' Fills a 100-character null buffer and keeps only the text before the first null. For
    ''' example, with a null at position 6, InStr returns 6 and Left keeps 5 characters. With no
    ''' null at all, the whole 100-character buffer is returned.
    ''' </summary>
    Public Function GetLocaleInfo(ByVal LocaleType As Integer) As String
        Dim nLenth As Short
        Dim sLocale As String
        sLocale = New String(Chr(0), 100)
        GetLocaleInfoA(LOCALE_USER_DEFAULT, LocaleType, sLocale, Len(sLocale))
        nLenth = InStr(sLocale, Chr(0))
        If nLenth > 0 Then
            GetLocaleInfo = Left(sLocale, nLenth - 1)
        Else
            GetLocaleInfo = sLocale
        End If
    End Function

    Public Function WTSUserID() As String
        Dim pointer As IntPtr
        Dim bytesreturned As Integer
        Dim nValue As Integer
        Dim sKey As String
        Dim lSession As Integer  '  As WTS_CURRENT_SESSION
        Dim RetVal As Integer

        ' Minus one selects the current session, and the server handle 0 below selects the local
        ' server.
        lSession = -1
        sKey = "wtsapi32"
        ' Loading the library first acts as a probe: if wtsapi32 cannot be loaded, no WTS function
        ' is called and a fixed message is returned in place of a name.
        RetVal = LoadLibrary(sKey)

        If Not (RetVal = 0) Then
            nValue = WTSQuerySessionInformation(0, lSession, PIC.WTS_INFO_CLASS.WTSUserName, pointer, bytesreturned)
            ' The returned ANSI text ends at its terminating null.
            WTSUserID = System.Runtime.InteropServices.Marshal.PtrToStringAnsi(pointer)
            ' The native buffer is freed only after PtrToStringAnsi has copied it into a managed
            ' string.
            nValue = WTSFreeMemory(pointer)
        Else
            WTSUserID = "Not running terminal server!"
        End If

    End Function

    ''' <summary>
    ''' On any error, control jumps to L0, shows the message and falls off the end, so the function
    ''' returns False by default. True is returned only when Shell starts the process.
    ''' </summary>
    Public Function StartDemo(ByRef strDoc As String) As Boolean
        On Error GoTo L0

        Shell(GetReg("ExePath", "d:\exerpro\") & "demo32.exe " & strDoc, AppWinStyle.MaximizedFocus)
        Return True

L0:
        MsgBox("Unable to find tutorial.", , Security.Title)

    End Function

    ''' <summary>
    ''' DBNull and Nothing both count as length 0. Any other value is measured by its ToString text,
    ''' so the number 123 gives 3.
    ''' </summary>
    Public Function DBLen(ByVal S As Object) As Integer
        If IsDBNull(S) Or S Is Nothing Then
            DBLen = 0
        Else
            DBLen = Len(S.ToString)
        End If
    End Function

    ''' <summary>
    ''' A load failure is logged and returns Nothing. A conversion failure also returns Nothing, but
    ''' without a log entry.
    ''' </summary>
    Public Function GetImage(ByVal S As String) As Image
        Dim rc As New Leadtools.Codecs.RasterCodecs
        Dim TempPic As Leadtools.RasterImage

        Try
            TempPic = rc.Load(S)
        Catch
            WriteEvent("Pic.GetImage: " & Err.Description)
            Return Nothing
        End Try

        Try
            GetImage = TempPic.ConvertToGdiPlusImage()
        Catch ex As Exception
            GetImage = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Redraws the loaded picture onto a new raster of the same size with bicubic interpolation,
    ''' then returns that raster as a GDI+ image.
    ''' </summary>
    Public Function GetExportImage(ByVal S As String) As Image

        Dim rc As New Leadtools.Codecs.RasterCodecs
        Dim g As Graphics
        Dim Pic As Image
        Dim TempPic, ExpRI As Leadtools.RasterImage
        Dim gc As Leadtools.RasterImageGdiPlusGraphicsContainer

        ExpRI = Nothing
        Try
            TempPic = rc.Load(S)
        Catch
            GetExportImage = Nothing
            WriteEvent("Unable to export image " & S)
            Exit Function
        End Try

        Try
            Pic = TempPic.ConvertToGdiPlusImage()

            ExpRI = New Leadtools.RasterImage(Pic)
            gc = ExpRI.CreateGdiPlusGraphics

            g = gc.Graphics
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            ' The target rectangle starts one pixel above and left of the canvas and is one pixel
            ' larger, so it spans from -1 to the full width and height and covers every
            ' destination pixel.
            g.DrawImage(Pic, -1, -1, TempPic.Width + 1, TempPic.Height + 1)
            g.Dispose()
            Pic.Dispose()

            GetExportImage = ExpRI.ConvertToGdiPlusImage()

        Catch ex As Exception
            GetExportImage = Nothing
            WriteEvent("Unable to export image " & S)
        End Try
    End Function

    ''' <summary>
    ''' Produces an 8-bit grayscale copy drawn onto a 16-bit canvas sized from Si, then
    ''' gamma-corrected. Load and resize failures are logged and return Nothing, while the gamma
    ''' step sits outside any Try, so its exceptions reach the caller.
    ''' </summary>
    Public Function LoadPic(ByVal S As String, ByVal Si As Size) As Leadtools.RasterImage
        Dim g As Graphics
        Dim Pic As Image
        Dim TempPic, ResPic As Leadtools.RasterImage
        Dim nHeight, nWidth As Short
        Dim imageCommand As New Leadtools.ImageProcessing.CreateGrayscaleImageCommand
        Dim gammaTool As Leadtools.ImageProcessing.Color.GammaCorrectCommand
        Dim gc As Leadtools.RasterImageGdiPlusGraphicsContainer

        ResPic = Nothing
        Try
            Dim rc As New Leadtools.Codecs.RasterCodecs
            TempPic = rc.Load(S)
        Catch ex As Exception
            WriteEvent("Unable to perform codecs.load on " & S & ". Error: " & ex.Message)
            Return Nothing
        End Try

        Try
            ' The path decides the shape, with "H" tested first, so a path holding both letters
            ' takes the first branch. With Si.Width 400, "H" gives 400 by 250, "V" gives 250 by
            ' 400, and otherwise Si is used unchanged.
            If InStr(S, "H") Then
                nWidth = Si.Width
                ' Assigning to a Short rounds the product and throws on values above 32767. That
                ' exception is caught below and returns Nothing.
                nHeight = Si.Width * 0.625
            ElseIf InStr(S, "V") Then
                nWidth = Si.Width * 0.625
                nHeight = Si.Width
            Else
                nWidth = Si.Width
                nHeight = Si.Height
            End If
            imageCommand.BitsPerPixel = 8
            imageCommand.Run(TempPic)
            Pic = TempPic.ConvertToGdiPlusImage
            ResPic = New Leadtools.RasterImage(Leadtools.RasterMemoryFlags.Conventional, nWidth, nHeight, 16,
              Leadtools.RasterByteOrder.Bgr, Leadtools.RasterViewPerspective.BottomLeft, Nothing, Nothing, 0)
            gc = ResPic.CreateGdiPlusGraphics

            g = gc.Graphics
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
            g.DrawImage(Pic, -1, -1, nWidth + 1, nHeight + 1)
            g.Dispose()
            Pic.Dispose()
        Catch ex As Exception
            WriteEvent("Unable to perform picture resize on " & S & ". Error: " & ex.Message)
            Return Nothing
        End Try

        gammaTool = New Leadtools.ImageProcessing.Color.GammaCorrectCommand
        gammaTool.Gamma = 25
        gammaTool.Run(ResPic)
        LoadPic = ResPic
    End Function
    ''' <summary>
    ''' Loads a colour image at the viewer's client size. It does no grayscale conversion, and the
    ''' image command declared here is never run.
    ''' </summary>
    Public Function LoadColorPic(ByVal Pic As Leadtools.WinForms.RasterImageViewer, ByVal S As String) As Boolean
        Dim imageCommand As New Leadtools.ImageProcessing.CreateGrayscaleImageCommand
        Dim TempPic As Leadtools.RasterImage
        Dim rc As Leadtools.Codecs.RasterCodecs
        Dim rsc As Leadtools.ImageProcessing.SizeCommand
        Dim Tex As System.Exception

        TempPic = Nothing

        ' Paths under five characters are rejected before the substring checks below, which index
        ' four characters back from the end. The viewer is cleared only in this case.
        If S.Length < 5 Then
            WriteEvent("Unable to perform codecs.load on " & S & ". Error: S to Short")
            Pic.Image = Nothing
            Return False
        End If

        ' Rewrites the extension with a case-sensitive match: "a.jpg" becomes "a.cmp". A path
        ' whose fourth-from-last character is not a dot gets ".cmp" appended, so "photo" becomes
        ' "photo.cmp".
        If S.Substring(S.Length - 4) = ".jpg" Then S = S.Substring(0, S.Length - 3) & "cmp"
        If S.Substring(S.Length - 4, 1) <> "." Then S = S + ".cmp"

        Try
            rc = New Leadtools.Codecs.RasterCodecs
            TempPic = rc.Load(S)
        Catch Tex
            WriteEvent("Unable to perform codecs.load on " & S & ". Error: " & Tex.Message)
            Return False
        End Try

        Try
            rsc = New Leadtools.ImageProcessing.SizeCommand
            rsc.Height = Pic.ClientSize.Height
            rsc.Width = Pic.ClientSize.Width
            rsc.Flags = Leadtools.RasterSizeFlags.Bicubic
            ' SizeCommand resizes TempPic in place. It is assigned to the viewer only after both
            ' steps succeed, so any failure leaves the viewer's previous image untouched.
            rsc.Run(TempPic)
        Catch Tex
            WriteEvent("Unable to perform codecs.resize on " & S & ". Error: " & Tex.Message)
            Return False
        End Try
        Pic.Image = TempPic
        Return (True)
    End Function

    ''' <summary>
    ''' Same path rewrite as LoadColorPic, but with no length check: S must have at least four
    ''' characters, since the substring calls run before any Try.
    ''' </summary>
    Public Function LoadPic(ByVal Pic As Leadtools.WinForms.RasterImageViewer, ByVal S As String) As Boolean
        Dim rc As New Leadtools.Codecs.RasterCodecs
        Dim g As Graphics
        Dim GdiPic As Image
        Dim TempPic, ResPic As Leadtools.RasterImage
        Dim imageCommand As New Leadtools.ImageProcessing.CreateGrayscaleImageCommand
        Dim gc As Leadtools.RasterImageGdiPlusGraphicsContainer

        ResPic = Nothing

        If S.Substring(S.Length - 4) = ".jpg" Then S = S.Substring(0, S.Length - 3) & "cmp"
        If S.Substring(S.Length - 4, 1) <> "." Then S = S + ".cmp"

        Try
            ' A missing file is turned into an exception, so it follows the same path as a load
            ' failure: the viewer is cleared, the failure is logged and False is returned.
            If IO.File.Exists(S) Then
                TempPic = rc.Load(S)
            Else
                Throw New Exception("Picture: " & S & " not found.")
            End If
        Catch ex As Exception
            Pic.Image = Nothing
            WriteEvent("Unable to perform codecs.load on " & S & ". Error: " & ex.Message)
            Return False
        End Try

        Try
            imageCommand.BitsPerPixel = 8
            imageCommand.Run(TempPic)
            GdiPic = TempPic.ConvertToGdiPlusImage
            ' The canvas uses the viewer's Width and Height, not its ClientSize as LoadColorPic
            ' does.
            ResPic = New Leadtools.RasterImage(Leadtools.RasterMemoryFlags.Conventional, Pic.Width, Pic.Height, 16,
              Leadtools.RasterByteOrder.Bgr, Leadtools.RasterViewPerspective.BottomLeft, Nothing, Nothing, 0)
            gc = ResPic.CreateGdiPlusGraphics

            g = gc.Graphics
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.DrawImage(GdiPic, -1, -1, Pic.Width + 1, Pic.Height + 1)
            g.Dispose()
            GdiPic.Dispose()
        Catch ex As Exception
            ' A resize failure is only logged. Execution continues, the viewer receives ResPic,
            ' which is Nothing if the failure came before it was constructed, and the function
            ' still returns True.
            WriteEvent("Unable to perform picture resize on " & S & ". Error: " & ex.Message)
        End Try

        Pic.Image = ResPic
        LoadPic = True
    End Function

    ''' <summary>
    ''' DBNull counts as empty. Nothing also counts, because VB compares Nothing equal to "".
    ''' </summary>
    Public Function IsEmpty(ByVal S As Object) As Boolean
        If IsDBNull(S) Then
            IsEmpty = True
        ElseIf S = "" Then
            IsEmpty = True
        Else
            IsEmpty = False
        End If
    End Function

    ''' <summary>
    ''' Returns the last i characters. For example, RightStr("report.cmp", 3) starts at index 7 and
    ''' gives "cmp"; an i larger than the string's length throws.
    ''' </summary>
    Public Function RightStr(ByVal S As String, ByVal i As Integer) As String
        RightStr = S.Substring(Len(S) - i, i)
    End Function

End Module
