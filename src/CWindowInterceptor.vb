Imports System.Linq

''' <summary>
''' Demo-mode preview guard. While it runs, every form that opens in this program (a print or save
''' dialog started from the preview, for example) is passed to the callback by its handle. There are
''' no window hooks under Mono, so Application.OpenForms is polled by a timer instead.
''' </summary>
Public Class CWindowInterceptor
    Private ReadOnly Callback As Action(Of IntPtr)
    Private ReadOnly Known As New HashSet(Of IntPtr)
    Private WithEvents Poll As New Timer With {.Interval = 100}

    Public Sub New(ByVal hWnd As IntPtr, ByVal Callback As Action(Of IntPtr))
        Me.Callback = Callback
        ' Windows already open (the preview itself among them) are left alone.
        Known.Add(hWnd)
        For Each F As Form In Application.OpenForms
            If F.IsHandleCreated Then Known.Add(F.Handle)
        Next
        Poll.Start()
    End Sub

    Private Sub Poll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Poll.Tick
        For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
            If F.IsHandleCreated AndAlso Known.Add(F.Handle) Then Callback(F.Handle)
        Next
    End Sub

    Public Sub StopHook()
        Poll.Stop()
        Poll.Dispose()
    End Sub
End Class
