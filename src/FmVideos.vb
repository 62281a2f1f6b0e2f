''' <summary>
''' Offers a list of tutorial videos and launches the chosen one as an executable under PicPath,
''' picking one of two file names per topic depending on whether Security.Program is "E".
''' </summary>
Public Class FmVideos
    Private Sub FmVideos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        RBTutorial.CheckedIndex = 0
        ' Removing the fifth entry for "E" means the final Else in PBView_Click is reached only
        ' for other programs, through index 4.
        If Security.Program = "E" Then RBTutorial.Items.RemoveAt(4)
    End Sub

    Private Sub PBView_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBView.Click
        ' Indexes 0 to 3 map to the same topics for both programs; only the file names differ.
        If RBTutorial.CheckedIndex = 0 Then
            If Security.Program = "E" Then
                StartDoc(PicPath & "searching_and_printing.exe")
            Else
                StartDoc(PicPath & "search_and_print.exe")
            End If
        ElseIf RBTutorial.CheckedIndex = 1 Then
            If Security.Program = "E" Then
                StartDoc(PicPath & "adding_exercises_modules_and_editing_content.exe")
            Else
                StartDoc(PicPath & "adding_exercises_and_editing_content.exe")
            End If
        ElseIf RBTutorial.CheckedIndex = 2 Then
            If Security.Program = "E" Then
                StartDoc(PicPath & "setting_and_admin.exe")
            Else
                StartDoc(PicPath & "settings_admin_logo.exe")
            End If
        ElseIf RBTutorial.CheckedIndex = 3 Then
            If Security.Program = "E" Then
                StartDoc(PicPath & "protocols_and_client_history.exe")
            Else
                StartDoc(PicPath & "client_history_and_protocols.exe")
            End If
        Else
            StartDoc(PicPath & "emr_integration_and_networking.exe")
        End If
    End Sub

    Private Sub PBCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PBCancel.Click
        Me.Close()
    End Sub
End Class
