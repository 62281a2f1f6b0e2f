''' <summary>
''' Asks for the medical record number and the encounter (FIN) number that name the PDF copy
''' written to CernerPDFDirectory. Cancel leaves both blank, which means no file.
''' </summary>
Public Class FmCerner

    Public MRN As String = ""
    Public FIN As String = ""

    Private Sub PBOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBOk.Click
        MRN = EnMRN.Text.Trim
        FIN = EnFIN.Text.Trim
        Me.Close()
    End Sub

    Private Sub PBCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBCancel.Click
        MRN = ""
        FIN = ""
        Me.Close()
    End Sub

End Class
