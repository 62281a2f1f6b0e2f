Imports System.Net

Public Class FmDownloadProgress
    ''' <summary>
    ''' Both must be set before the form is shown, because Load starts the download from them.
    ''' </summary>
    Public Source, Target As String
    Dim myWebClient As New WebClient()
    Private Sub FmDownloadProgress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        myWebClient.DownloadFileAsync(New Uri(Source), Target)
        LStatus.Text = "Downloading upgrade patch. After downloading " & Security.Title & " will close and the patch will be run."
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The bar wraps to zero on reaching Maximum, so it only signals activity; the form closes
        ' once the client stops being busy.
        PBar.Value += 1
        If PBar.Value = PBar.Maximum Then PBar.Value = 0
        If myWebClient.IsBusy = False Then Me.Close()
    End Sub

End Class
