Imports System.Data.OleDb
''' <summary>
''' Adds (UserId "") or edits one ProUser row. On edit, blank password boxes keep the password.
''' At least one administrator must remain.
''' </summary>
Public Class FmAddUser

    Public UserId As String = ""



    ''' <summary>
    ''' Load and OK both branch on UserId: an empty value means add mode, and any other value locks
    ''' the id box to that user.
    ''' </summary>
    Private Sub FmAddUser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If UserId = "" Then
            Me.Text = "Add User"
            Exit Sub
        End If
        Me.Text = "Edit User"
        Dim T As DataTable = Query("Select UserName, UserType from ProUser where UserId = ?", UserId)
        EnUserId.Text = UserId
        EnUserId.ReadOnly = True
        ' If no row matches, the name stays blank and neither radio button is set here.
        If T.Rows.Count > 0 Then
            ' Appending "" turns a DBNull field into an empty string.
            EnUserName.Text = T.Rows(0)("UserName") & ""
            ' Any UserType other than "A", empty included, shows as a plain user.
            RBAdmin.Checked = (T.Rows(0)("UserType") & "") = "A"
            RBUser.Checked = Not RBAdmin.Checked
        End If
    End Sub

    Private Sub PBOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBOk.Click
        Dim Id As String = Trim(EnUserId.Text)
        Dim UType As String = IIf(RBAdmin.Checked, "A", "U")
        If Id = "" Or Trim(EnUserName.Text) = "" Then
            MsgBox("A user id and a user name must be entered.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        If EnPass1.Text <> EnPass2.Text Then
            MsgBox("Passwords do not match, try again!", MsgBoxStyle.OkOnly, Security.Title)
            EnPass1.Focus()
            Exit Sub
        End If
        ' Trim makes a password of only spaces count as blank.
        If UserId = "" And Trim(EnPass1.Text) = "" Then
            MsgBox("A password must be entered for the new user.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        ' This looks for an administrator other than Id. If Id is the only administrator and is
        ' saved as a plain user, the count is 0 and the save is refused; the same happens when
        ' adding a plain user while no administrator exists.
        If UType = "U" AndAlso Query("Select UserId from ProUser where UserType = 'A' and UserId <> ?", Id).Rows.Count = 0 Then
            MsgBox("At least one user must be an administrator.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        If UserId = "" Then
            ' The duplicate check runs only on add, since the id box is read-only on edit.
            If Query("Select UserId from ProUser where UserId = ?", Id).Rows.Count > 0 Then
                MsgBox("This user id already exists. Please choose a new one.", MsgBoxStyle.OkOnly, Security.Title)
                Exit Sub
            End If
            Exec("Insert into ProUser (UserId, UserName, [Password], PasswordDate, UserType) Values (?, ?, ?, ?, ?)",
                Id, Trim(EnUserName.Text), Trim(EnPass1.Text), Today, UType)
        Else
            Exec("Update ProUser Set UserName = ?, UserType = ? where UserId = ?", Trim(EnUserName.Text), UType, Id)
            ' A blank password box also leaves PasswordDate unchanged.
            If Trim(EnPass1.Text) <> "" Then Exec("Update ProUser Set [Password] = ?, PasswordDate = ? where UserId = ?", Trim(EnPass1.Text), Today, Id)
        End If
        Me.Close()
    End Sub

    Private Sub PBCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBCancel.Click
        Me.Close()
    End Sub

End Class
