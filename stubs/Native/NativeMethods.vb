' Stand-in for the Windows API functions of Module PIC (kernel32 ini files, shell32, gdi32 printer DCs, user32 windows) that Mono lacks.
Imports System.IO
Imports System.Text

Partial Module PIC

    ' ---- Ini files (kernel32): parsed once, re-read when the file's timestamp changes ----

    Private ReadOnly IniCache As New Dictionary(Of String, KeyValuePair(Of Date, List(Of String)))

    Private Function IniEncoding() As Encoding
        Try
            Return Encoding.GetEncoding(1252)
        Catch ex As Exception
            Return Encoding.GetEncoding(28591)
        End Try
    End Function

    ''' <summary>Backslashes become '/'; a bare file name is looked up beside the program.</summary>
    Private Function IniPath(ByVal lpFileName As String) As String
        Dim f = lpFileName.Replace("\"c, "/"c)
        If Not f.Contains("/") Then f = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, f)
        Return Path.GetFullPath(f)
    End Function

    ''' <summary>The file's lines, from the cache while its timestamp is unchanged.</summary>
    Private Function IniLines(ByVal f As String) As List(Of String)
        Dim stamp = If(File.Exists(f), File.GetLastWriteTimeUtc(f), Date.MinValue)
        Dim entry As KeyValuePair(Of Date, List(Of String))
        If IniCache.TryGetValue(f, entry) AndAlso entry.Key = stamp Then Return entry.Value
        Dim lines = If(stamp = Date.MinValue, New List(Of String), File.ReadAllLines(f, IniEncoding()).ToList())
        IniCache(f) = New KeyValuePair(Of Date, List(Of String))(stamp, lines)
        Return lines
    End Function

    ''' <summary>Index of the line "[section]" (case-insensitive, trimmed), or -1.</summary>
    Private Function IniSection(ByVal lines As List(Of String), ByVal section As String) As Integer
        For i = 0 To lines.Count - 1
            Dim t = lines(i).Trim()
            If t.StartsWith("[") AndAlso t.Contains("]") AndAlso String.Equals(t.Substring(1, t.IndexOf("]"c) - 1).Trim(), section.Trim(), StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>Index of the key's line in the section starting at s, or -1; last is the section's last non-blank line.</summary>
    Private Function IniKey(ByVal lines As List(Of String), ByVal s As Integer, ByVal key As String, ByRef last As Integer) As Integer
        last = s
        For i = s + 1 To lines.Count - 1
            Dim t = lines(i).Trim()
            If t.StartsWith("[") Then Exit For
            If t <> "" Then last = i
            Dim eq = t.IndexOf("="c)
            If eq > 0 AndAlso Not t.StartsWith(";") AndAlso String.Equals(t.Substring(0, eq).Trim(), key.Trim(), StringComparison.OrdinalIgnoreCase) Then Return i
        Next
        Return -1
    End Function

    Private Function GetPrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
        Dim value = If(lpDefault, "").TrimEnd()
        SyncLock IniCache
            Dim lines = IniLines(IniPath(lpFileName))
            Dim s = IniSection(lines, lpApplicationName)
            Dim last As Integer
            Dim k = If(s < 0, -1, IniKey(lines, s, lpKeyName, last))
            If k >= 0 Then
                value = lines(k).Substring(lines(k).IndexOf("="c) + 1).Trim()
                If value.Length >= 2 AndAlso (value(0) = """"c OrElse value(0) = "'"c) AndAlso value(value.Length - 1) = value(0) Then value = value.Substring(1, value.Length - 2)
            End If
        End SyncLock
        If value.Length > nSize - 1 Then value = value.Substring(0, Math.Max(0, nSize - 1))
        lpReturnedString.Length = 0
        lpReturnedString.Append(value)
        Return value.Length
    End Function

    ''' <summary>Sets the key in its section, adding key, section and file when missing; Nothing as the value deletes the key, Nothing as the key the section.</summary>
    Private Function WritePrivateProfileString(ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
        SyncLock IniCache
            Try
                Dim f = IniPath(lpFileName)
                Dim lines = New List(Of String)(IniLines(f))
                Dim s = IniSection(lines, lpApplicationName)
                Dim last As Integer
                If lpKeyName Is Nothing Then
                    If s < 0 Then Return 1
                    IniKey(lines, s, "", last)
                    lines.RemoveRange(s, last - s + 1)
                ElseIf s < 0 Then
                    If lpString Is Nothing Then Return 1
                    lines.Add("[" & lpApplicationName & "]")
                    lines.Add(lpKeyName & "=" & lpString)
                Else
                    Dim k = IniKey(lines, s, lpKeyName, last)
                    If lpString Is Nothing Then
                        If k >= 0 Then lines.RemoveAt(k)
                    ElseIf k >= 0 Then
                        lines(k) = lpKeyName & "=" & lpString
                    Else
                        lines.Insert(last + 1, lpKeyName & "=" & lpString)
                    End If
                End If
                File.WriteAllText(f, String.Join(vbCrLf, lines) & vbCrLf, IniEncoding())
                IniCache(f) = New KeyValuePair(Of Date, List(Of String))(File.GetLastWriteTimeUtc(f), lines)
                Return 1
            Catch ex As IOException
                Return 0
            Catch ex As UnauthorizedAccessException
                Return 0
            End Try
        End SyncLock
    End Function

    ' ---- Opening documents (StartDoc) ----

    ''' <summary>There is no desktop window object here; the value is only passed on to ShellExecute as the parent.</summary>
    Public Function GetDesktopWindow() As Integer
        Return 0
    End Function

    ''' <summary>Opens the document with its associated program (xdg-open under Mono); above 32 on success, 2 when the file is missing, 31 when nothing can open it.</summary>
    Public Function ShellExecute(ByVal hwnd As Integer, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
        Dim f = lpFile.Replace("\"c, "/"c)
        If Not (File.Exists(f) OrElse Directory.Exists(f) OrElse f.Contains(":/") OrElse f.StartsWith("mailto:")) Then Return 2
        Try
            Dim psi As New ProcessStartInfo(f, If(lpParameters, "")) With {.UseShellExecute = True}
            If lpOperation IsNot Nothing Then psi.Verb = lpOperation
            If lpDirectory IsNot Nothing AndAlso Directory.Exists(lpDirectory.Replace("\"c, "/"c)) Then psi.WorkingDirectory = lpDirectory.Replace("\"c, "/"c)
            Try
                Process.Start(psi)
            Catch ex As System.ComponentModel.Win32Exception When Environment.OSVersion.Platform = PlatformID.Unix
                ' Mono 6.8 tries to run a document that is not executable and fails before its own xdg-open fallback
                Process.Start(New ProcessStartInfo("xdg-open", """" & f & """") With {.UseShellExecute = False})
            End Try
            Return 42
        Catch ex As System.ComponentModel.Win32Exception
            Return 31
        End Try
    End Function

    ' ---- Printer device contexts (CRptSettings.GetMargins via GetHardMargins) ----

    Private ReadOnly PrinterDCs As New Dictionary(Of IntPtr, PrinterSettings)
    Private NextPrinterDC As Integer = 1

    ''' <summary>A handle for the named printer's settings, or IntPtr.Zero when there is no such printer.</summary>
    Public Function CreateDC(ByVal lpDriverName As String, ByVal lpDeviceName As String, ByVal lpOutput As String, ByVal lpInitData As IntPtr) As IntPtr
        Dim ps As New PrinterSettings
        Try
            If lpDeviceName IsNot Nothing Then ps.PrinterName = lpDeviceName
        Catch ex As Exception ' Mono fails on an unknown printer name
            Return IntPtr.Zero
        End Try
        If Not ps.IsValid Then Return IntPtr.Zero
        SyncLock PrinterDCs
            Dim h As New IntPtr(NextPrinterDC)
            NextPrinterDC += 1
            PrinterDCs(h) = ps
            Return h
        End SyncLock
    End Function

    ''' <summary>Printable size (pixels, millimetres) and unprintable offset (pixels) of a printer handle; 0 for an unknown handle or index.</summary>
    Public Function GetDeviceCaps(ByVal hDc As IntPtr, ByVal funct As Integer) As Integer
        Dim ps As PrinterSettings = Nothing
        SyncLock PrinterDCs
            If Not PrinterDCs.TryGetValue(hDc, ps) Then Return 0
        End SyncLock
        Dim pg = ps.DefaultPageSettings
        Dim dpiX = If(pg.PrinterResolution.X > 0, pg.PrinterResolution.X, 600), dpiY = If(pg.PrinterResolution.Y > 0, pg.PrinterResolution.Y, dpiX)
        Dim area = pg.PrintableArea ' hundredths of an inch
        If area.Width <= 0 OrElse area.Height <= 0 Then ' Mono gives no printable area: the paper less the hard margins
            Dim w = If(pg.Landscape, pg.PaperSize.Height, pg.PaperSize.Width), h = If(pg.Landscape, pg.PaperSize.Width, pg.PaperSize.Height)
            area = New RectangleF(pg.HardMarginX, pg.HardMarginY, w - 2 * pg.HardMarginX, h - 2 * pg.HardMarginY)
        End If
        Select Case funct
            Case HORZRES : Return CInt(area.Width / 100 * dpiX)
            Case VERTRES : Return CInt(area.Height / 100 * dpiY)
            Case HORZSIZE : Return CInt(area.Width / 100 * 25.4)
            Case VERTSIZE : Return CInt(area.Height / 100 * 25.4)
            Case PHYSICALOFFSETX : Return CInt(pg.HardMarginX / 100 * dpiX)
            Case PHYSICALOFFSETY : Return CInt(pg.HardMarginY / 100 * dpiY)
        End Select
        Return 0
    End Function

    Public Function DeleteDC(ByRef hDC As IntPtr) As Boolean
        SyncLock PrinterDCs
            Return PrinterDCs.Remove(hDC)
        End SyncLock
    End Function

    ' ---- Windows: those of this process are its forms; another program's window cannot be reached here ----

    Private Function OwnControl(ByVal hWnd As IntPtr) As Control
        Dim c = If(hWnd = IntPtr.Zero, Nothing, Control.FromHandle(hWnd))
        Return If(c Is Nothing OrElse c.IsDisposed, Nothing, c)
    End Function

    ''' <summary>WM_CLOSE (16) closes a form of this process. Messages to another program's window (WM_COPYDATA to a running copy or a linked program) are not delivered: nothing happens and 0 is returned.</summary>
    Public Function SendMessage(ByVal hWnd As IntPtr, ByVal Msg As UInteger, ByVal wParam As Integer, ByRef lParam As CopyData) As Integer
        Dim c = OwnControl(hWnd)
        If c Is Nothing OrElse Msg <> 16 Then Return 0
        Dim close As MethodInvoker = Sub()
                                         If TypeOf c Is Form Then DirectCast(c, Form).Close() Else c.Dispose()
                                     End Sub
        If c.InvokeRequired Then c.Invoke(close) Else close()
        Return 0
    End Function

    ''' <summary>The text of a form or control of this process, cut to maxLength - 1 characters; 0 for any other handle.</summary>
    Public Function GetWindowText(ByVal hWnd As IntPtr, ByVal text As System.Text.StringBuilder, ByVal maxLength As Integer) As Integer
        Dim c = OwnControl(hWnd)
        If c Is Nothing OrElse maxLength < 1 Then Return 0
        Dim t = If(c.InvokeRequired, CStr(c.Invoke(New Func(Of String)(Function() c.Text))), c.Text)
        If t.Length > maxLength - 1 Then t = t.Substring(0, maxLength - 1)
        text.Length = 0
        text.Append(t)
        Return t.Length
    End Function

    ''' <summary>A top-level form of this process with this title (and class name, when one is given, matched to its type name); windows of other programs cannot be seen here, so none is found.</summary>
    Public Function FindWindow(ByVal lpClassWindow As String, ByVal lpWindowName As String) As IntPtr
        For Each f As Form In Application.OpenForms
            If (lpWindowName Is Nothing OrElse f.Text = lpWindowName) AndAlso (lpClassWindow Is Nothing OrElse f.GetType().Name = lpClassWindow) Then Return f.Handle
        Next
        Return IntPtr.Zero
    End Function

    Public Function IsWindow(ByVal hWnd As IntPtr) As Boolean
        Return OwnControl(hWnd) IsNot Nothing
    End Function

    Public Function SetForegroundWindow(ByVal hWnd As IntPtr) As Boolean
        Dim f = TryCast(OwnControl(hWnd), Form)
        If f Is Nothing Then Return False
        f.Activate()
        Return True
    End Function

    Public Function IsIconic(ByVal hWnd As IntPtr) As Boolean
        Dim f = TryCast(OwnControl(hWnd), Form)
        Return f IsNot Nothing AndAlso f.WindowState = FormWindowState.Minimized
    End Function

    ''' <summary>Hides (0), restores (1, 9), minimizes (2, 6), maximizes (3) or shows (5) a form of this process; returns whether it was visible.</summary>
    Public Function ShowWindow(ByVal hWnd As IntPtr, ByVal nCmdShow As Long) As Long
        Dim f = TryCast(OwnControl(hWnd), Form)
        If f Is Nothing Then Return 0
        Dim was = f.Visible
        Select Case nCmdShow
            Case 0 : f.Hide()
            Case 1, 9 : f.WindowState = FormWindowState.Normal : f.Show()
            Case 2, 6 : f.WindowState = FormWindowState.Minimized
            Case 3 : f.WindowState = FormWindowState.Maximized : f.Show()
            Case Else : f.Show()
        End Select
        Return If(was, 1, 0)
    End Function

End Module
