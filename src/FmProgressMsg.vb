Public Class FmProgressMsg

    Public Msg As String

    Private Sub FmProgressMsg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' this is to display a status msg that remains for the whole program process
        ' seems the main form does not reflect on the doevents event.
        ' do stuff each time so it updates to the user
        Me.Text = Security.Title
        Me.LMsg.Text = Msg
        ' Lets the label paint before the caller's long task keeps the UI thread busy.
        Application.DoEvents()
    End Sub
End Class
