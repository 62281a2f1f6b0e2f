Imports System.Data.OleDb
''' <summary>
''' Maintains the report logos: ListCode 30 rows whose Description is "name|picture file", the
''' picture being read from PicPath. One row may be the default.
''' </summary>
Public Class FmLogos

    ''' <summary>
    ''' Holds the ListCode Code of each LBLogos entry at the same index. Both are rebuilt together
    ''' in FillList.
    ''' </summary>
    Private Codes As New List(Of Integer)



    Private Sub FillList()
        LBLogos.Items.Clear()
        Codes.Clear()
        For Each R As DataRow In Query("Select Code, Description, [Default] from ListCode where ListCode = 30 order by Description").Rows
            Codes.Add(R("Code"))
            ' Shown as "name - file", with " (Default)" added to the default row.
            LBLogos.Items.Add(Replace(R("Description") & "", "|", " - ") & IIf(CBool(R("Default")), " (Default)", ""))
        Next
    End Sub

    Private Sub FmLogos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillList()
    End Sub

    Private Sub PBAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBAdd.Click
        ' Pipes are removed because the pipe separates the name from the file name in Description.
        Dim Name As String = Trim(Replace(EnName.Text, "|", ""))
        Dim File As String
        Dim T As DataTable
        If Name = "" Then
            MsgBox("A name must be entered for the logo.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        If OFDLogo.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        ' Only the file name is stored. If PicPath already holds a file of that name, that file is
        ' kept and the new row refers to it.
        File = System.IO.Path.GetFileName(OFDLogo.FileName)
        ' Reports load the logo from PicPath, so a picture from elsewhere is copied there.
        If Not System.IO.File.Exists(PicPath & File) Then System.IO.File.Copy(OFDLogo.FileName, PicPath & File)
        T = Query("Select Max(Code) from ListCode where ListCode = 30")
        ' The code is the list maximum plus one, or 1 for the first logo.
        Exec("Insert into ListCode (ListCode, Code, LanguageCode, Description, [Default], Locked, ListOrder) Values (30, ?, 0, ?, False, False, 0)",
            If(IsDBNull(T.Rows(0)(0)), 1, T.Rows(0)(0) + 1), Name & "|" & File)
        EnName.Text = ""
        FillList()
    End Sub

    Private Sub PBRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBRemove.Click
        If LBLogos.SelectedIndex = -1 Then
            MsgBox("A logo must be selected to remove it.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        If MsgBox("Are you sure you want to remove this logo?", MsgBoxStyle.YesNo, Security.Title) = MsgBoxResult.No Then Exit Sub
        ' Only the row is deleted. The picture file stays in PicPath.
        Exec("Delete from ListCode where ListCode = 30 and Code = ?", Codes(LBLogos.SelectedIndex))
        FillList()
    End Sub

    Private Sub PBDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBDefault.Click
        If LBLogos.SelectedIndex = -1 Then
            MsgBox("A logo must be selected to make it the default.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        ' Clearing every row first leaves the selected logo as the only default.
        Exec("Update ListCode Set [Default] = False where ListCode = 30")
        Exec("Update ListCode Set [Default] = True where ListCode = 30 and Code = ?", Codes(LBLogos.SelectedIndex))
        FillList()
    End Sub

    Private Sub PBDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBDone.Click
        Me.Close()
    End Sub

End Class
