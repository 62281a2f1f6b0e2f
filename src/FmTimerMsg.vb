' Shows Msg beside a progress bar that each timer tick advances by one, closing itself once the
' bar reaches TCount. Cancel closes it early and sets CancelFlag, which callers can read afterward
' to tell a cancel from a timeout.
Imports Zentemex.MODULE11

Public Class FmTimerMsg
    Public Msg As String
    Public TCount As Short
    Public CancelFlag As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FmTimerMsg_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Text = Security.Title
        LMsg.Text = Msg
        PBar.Value = 0
        ' Msg and TCount must be set before the form is shown, since they are read only here.
        PBar.Maximum = TCount
        System.Windows.Forms.Application.DoEvents()
    End Sub
    Private Sub PBCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PBCancel.Click
        CancelFlag = True
        Me.Close()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        PBar.Value += 1
        If PBar.Value = PBar.Maximum Then
            Timer1.Stop()
            Me.Close()
        End If
    End Sub
End Class
