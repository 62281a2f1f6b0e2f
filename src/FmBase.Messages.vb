Option Strict Off
Option Explicit On

Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTabControl
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports Microsoft.Win32

Partial Friend Class FmBase
    Inherits System.Windows.Forms.Form

    ' A second start hands its text to this copy with WM_COPYDATA (Module1.Main): cbData bytes of
    ' system-size characters, without a terminating zero, for FStart.TakeMessage as the first start does.
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = WM_COPYDATA Then
            Dim CD As PIC.CopyData = m.GetLParam(GetType(PIC.CopyData))
            FStart.TakeMessage(m.WParam, Runtime.InteropServices.Marshal.PtrToStringAuto(CD.lpData, CD.cbData \ Runtime.InteropServices.Marshal.SystemDefaultCharSize))
        End If
        MyBase.WndProc(m)
    End Sub
End Class
