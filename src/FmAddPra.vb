' Dialog that collects a staff member's name and an optional email, either blank for adding or
' prefilled for editing. The caller sets PractName and PractEmail before showing it to edit. Load
' moves them into the text boxes and clears the fields. OK writes the trimmed values back before
' closing, so empty fields after closing mean the dialog was cancelled.
Option Strict Off
Option Explicit On

Friend Class FmAddPra
	Inherits System.Windows.Forms.Form
	
    Public PractName As String
    Public PractEmail As String

    Private Sub FmAddPra_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' KeyData keeps the modifier flags above the low 16 bits, so dividing by &H10000 leaves
        ' only them; Alt alone gives 4.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Escape passes this check even without Alt, then reaches the cancel branch below.
        If Shift = 4 Or KeyCode = System.Windows.Forms.Keys.Escape Then

            If KeyCode = Asc("k") Or KeyCode = System.Windows.Forms.Keys.K Then
                PBOk_Click(PBOk, New System.EventArgs())
            ElseIf KeyCode = Asc("h") Or KeyCode = System.Windows.Forms.Keys.H Then
                PBHelp_Click(PBHelp, New System.EventArgs())
            ElseIf KeyCode = Asc("c") Or KeyCode = System.Windows.Forms.Keys.C Or KeyCode = System.Windows.Forms.Keys.Escape Then
                PBCancel_Click(PBCancel, New System.EventArgs())
            End If

        End If

    End Sub

    Private Sub FmAddPra_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' A non-empty name puts the form in edit mode; the title set here also picks the help
        ' topic in PBHelp_Click.
        If Len(PractName) > 0 Then
            Me.Text = "Edit Staff Member"
            EnPract.Text = PractName
            EnEmail.Text = PractEmail
            ' Clearing the fields here makes Cancel return them empty, the same as cancelling an
            ' add.
            PractEmail = ""
            PractName = ""
        End If

    End Sub

    Private Sub PBCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click
        Me.Close()
    End Sub

    Private Sub PBHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBHelp.Click
        If Me.Text = "Edit Staff Member" Then
            System.Windows.Forms.Help.ShowHelp(Me, HelpPath, "staff_edit.htm")
        Else
            System.Windows.Forms.Help.ShowHelp(Me, HelpPath, "staff_add.htm")
        End If

    End Sub

    Private Sub PBOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBOk.Click

        If Len(Trim(EnPract.Text)) < 1 Then
            MsgBox("You must enter a valid name.", MsgBoxStyle.OkOnly, Security.Title)
            EnPract.Focus()
            Exit Sub
        End If

        ' Email is optional and is checked only when something other than spaces was typed.
        If Len(Trim(EnEmail.Text)) > 0 Then
            If Not ValidEmail(EnEmail.Text) Then
                MsgBox("If you decide to enter an email address it must be valid.", MsgBoxStyle.OkOnly, Security.Title)
                EnEmail.Focus()
                Exit Sub
            End If
        End If

        PractName = Trim(EnPract.Text)
        PractEmail = Trim(EnEmail.Text)
        Me.Close()

    End Sub
End Class
