' Event handlers for a settings form. One button rebuilds the Picture table's sequence-0 rows from
' the .cmp files in PicPath. Others reset Update_Date stamps, open child dialogs, manage the
' ProUser list and convert image folders with the LEADTOOLS codecs. The remaining handlers enable
' or clear fields when their checkboxes change. Writes go through DC.Execute and reads open a
' CADORecordset on DB. The user list is reloaded by GetUserList after every add, edit or delete.
' LoadFlag and SkipFlag stop the email checkbox handler from acting on its own programmatic
' changes.
Imports VB = Microsoft.VisualBasic
Imports Leadtools
Imports Leadtools.Codecs

Partial Friend Class FmSet
	Inherits System.Windows.Forms.Form

	Private Sub PBPicture_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBPicture.Click
        Dim PicName As String
        Dim RS As CADORecordset
        Dim SqlCmd As String

        'Picture Name
        'Exxxx - Exercise
        'Uxxxx - User

        RS = New CADORecordset
        ' Any runtime error in the scan jumps to UpdateError, which either resumes or ends the
        ' application.
        On Error GoTo UpdateError

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' Every row inserted below has Picture_Seq 0, so clearing those rows first lets the scan
        ' be repeated without duplicating them.
        SqlCmd = "Delete From Picture where Picture_Seq = 0 "
        DC.Execute(SqlCmd)

        ' Dir with a pattern returns the first match, and Dir() with no arguments returns the next
        ' one. An empty string ends the loop.
        PicName = VB.FileSystem.Dir(PicPath & "*.cmp")
        Do While Not PicName = ""

            SqlCmd = ""
            'Exercises
            If PicName.Substring(0, 2).ToUpper = "EX" And IsNumber(PicName.Substring(2, 1)) Then
                Dim ShortPic As String
                ShortPic = PicName.Substring(0, 8)
                SqlCmd = "Insert into Picture (Exercise_Counter, Exercise_Code, Picture, OldPicture, Alignment, Picture_Seq, SearchPic) Values (" & Mid(ShortPic, 3, 4) & ", 'E', '" & ShortPic & "', '" & ShortPic & "', '"
                SqlCmd = SqlCmd & UCase(Mid(PicName, 8, 1)) & "', 0, 0)"
                'Users
            ElseIf PicName.Substring(0, 2).ToUpper = "US" And IsNumber(PicName.Substring(2, 1)) And Not GlobalMaster Then
                Dim ShortPic As String
                ShortPic = PicName.Substring(0, 8)
                SqlCmd = "Insert into Picture (Exercise_Counter, Exercise_Code, Picture, OldPicture, Alignment, Picture_Seq, SearchPic) Values (" & Mid(ShortPic, 3, 4) & ", 'U', '" & ShortPic & "', '" & ShortPic & "', '"
                SqlCmd = SqlCmd & UCase(Mid(PicName, 8, 1)) & "', 0, 0)"
            End If

            If Len(SqlCmd) > 0 Then DC.Execute(SqlCmd)

            PicName = VB.FileSystem.Dir()
        Loop

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub

UpdateError:
        ' Only this error number resumes at the statement after the failing one, so the scan
        ' continues. Any other error shows the message and then End terminates the whole program.
        If VB.Err.Number = -2147467259 Then
            Resume Next
        End If
        VB.MsgBox("Picture Update error. Error: " & VB.Str(VB.Err.Number) & " - " & ErrorToString(), VB.MsgBoxStyle.OKOnly, Security.Title)
        End

    End Sub

	''' <summary>
	''' Sets Update_Date to 1/1/1900 on all rows of five tables, so each row carries the same old
	''' date.
	''' </summary>
	Private Sub PBTimeStamp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBTimeStamp.Click
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor()
		DC.Execute("Update Exercise Set Update_Date = CDate('1/1/1900')")
		DC.Execute("Update Exercise_Text Set Update_Date = CDate('1/1/1900')")
		DC.Execute("Update Picture Set Update_Date = CDate('1/1/1900')")
		DC.Execute("Update Protocol Set Update_Date = CDate('1/1/1900')")
		DC.Execute("Update Standard_Text Set Update_Date = CDate('1/1/1900')")
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
	End Sub

	Private Sub PBStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBStock.Click
		Dim FmStock As New FmStockList()
		' The stock list is opened with SelectFlag False rather than in selection mode.
		FmStock.SelectFlag = False
		FmStock.ShowDialog()
	End Sub

	Private Sub PBLanguage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBLanguage.Click
		Dim FmLang As New FmLanguage()
		FmLang.ShowDialog()
		FmLang.Dispose()
	End Sub

	''' <summary>
	''' Unchecking authentication blanks the user and password, so no stale credentials stay in the
	''' disabled fields.
	''' </summary>
	Private Sub CBAuth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBAuth.CheckedChanged
		If CBAuth.Checked Then
			EnPassword.Enabled = True
			LPassword.Enabled = True
			EnUser.Enabled = True
			LUser.Enabled = True
		Else
			EnPassword.Text = ""
			EnPassword.Enabled = False
			LPassword.Enabled = False
			EnUser.Text = ""
			EnUser.Enabled = False
			LUser.Enabled = False
		End If
	End Sub

	''' <summary>
	''' Setting CBEmail.Checked inside this handler raises CheckedChanged again when the value
	''' really changes. SkipFlag makes that second call return once. Unchecking requires a
	''' successful FmPassword login and then clears the "EPassword" setting. Checking requires
	''' fmAddPas to succeed. On failure the box is set back to its previous state.
	''' </summary>
	Private Sub CBEmail_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBEmail.CheckedChanged
		Dim fd As fmAddPas
        Dim fm As FmPassword
		Dim r As Boolean
		r = False

		' LoadFlag suppresses the prompts while the form fills in its saved values.
		If LoadFlag Then Exit Sub
		If SkipFlag Then
			SkipFlag = False
			Exit Sub
		End If
		If CBEmail.Checked = False Then
			fm = New FmPassword
			fm.wMsg = "E"
			fm.ShowDialog(Me)
			r = fm.LoginSucceeded
			If r = False Then
				SkipFlag = True
				CBEmail.Checked = True
			Else
				SetReg("EPassword", "")
				CBEmail.Checked = False
			End If
		Else
			fd = New fmAddPas
			fd.wMsg = "E"
			fd.ShowDialog(Me)
			r = fd.LoginSucceeded
			If r = False Then
				SkipFlag = True
				CBEmail.Checked = False
			Else
				CBEmail.Checked = True
			End If
		End If
	End Sub

	Private Sub PBLogos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBLogos.Click
		Dim Fm As New FmLogos()
		Fm.ShowDialog(Me)
	End Sub


	Private Sub PBHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBHelp.Click
		' Tab indexes 0–6 each map to their own topic. Any other index falls through to the
		' internet settings page.
		If TBMain.SelectedTab.Index = 0 Then
			System.Windows.Forms.Help.ShowHelp(Me, HelpPath, "settings_general.htm")
		ElseIf TBMain.SelectedTab.Index = 1 Then
			System.Windows.Forms.Help.ShowHelp(Me, HelpPath, "settings_reports.htm")
		ElseIf TBMain.SelectedTab.Index = 2 Then
			System.Windows.Forms.Help.ShowHelp(Me, HelpPath, "settings_reports_margins.html")
		ElseIf TBMain.SelectedTab.Index = 3 Then
			System.Windows.Forms.Help.ShowHelp(Me, HelpPath, "settings_external_doc.html")
		ElseIf TBMain.SelectedTab.Index = 4 Then
			System.Windows.Forms.Help.ShowHelp(Me, HelpPath, "settings_default.htm")
		ElseIf TBMain.SelectedTab.Index = 5 Then
			System.Windows.Forms.Help.ShowHelp(Me, HelpPath, "settings_facility.htm")
		ElseIf TBMain.SelectedTab.Index = 6 Then
			System.Windows.Forms.Help.ShowHelp(Me, HelpPath, "Defining_Security_Settings.htm")
		Else
			System.Windows.Forms.Help.ShowHelp(Me, HelpPath, "settings_internet.htm")
		End If

	End Sub

	Private Sub PBLeftRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBLeftRight.Click
		Dim Fm As New FmLeftRightCustom()
		Fm.Exercises = FBase.Exercises
		Fm.ShowDialog()
	End Sub

	''' <summary>
	''' Unchecking blanks the PDF directory as well as disabling it. The HL7 and EnCerner toggles
	''' below follow the same pattern, while the timeout toggle only disables its field.
	''' </summary>
	Private Sub CBSavePDF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBSavePDF.CheckedChanged
		If CBSavePDF.Checked Then
			EnPDFDirectory.Enabled = True
		Else
			EnPDFDirectory.Enabled = False
			EnPDFDirectory.Text = ""
		End If
	End Sub

	Private Sub CBHL7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBHL7.CheckedChanged
		If CBHL7.Checked Then
			EnHL7.Enabled = True
		Else
			EnHL7.Enabled = False
			EnHL7.Text = ""
		End If
	End Sub

	Private Sub CBTimeout_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBTimeout.CheckedChanged
		If CBTimeout.Checked Then
			EnTimeout.Enabled = True
		Else
			EnTimeout.Enabled = False
		End If
	End Sub


	''' <summary>
	''' Clears and refills LBUsers with CUser objects ordered by UserId. The edit and delete
	''' handlers read SelectedItem back as a CUser.
	''' </summary>
	Private Sub GetUserList()
		Dim RS As CADORecordset
		Dim SqlCmd As String
		Dim User As CUser
		RS = New CADORecordset
		LBUsers.Items.Clear()
		SqlCmd = "Select Userid, UserName, UserType from ProUser order by UserId"
		RS.Open(SqlCmd, DB, False)
		Do Until RS.EOF
			User = New CUser
			User.UserName = RS.Fields("UserName").value
			User.UserId = RS.Fields("UserId").value
			User.UserType = RS.Fields("UserType").value
			LBUsers.Items.Add(User)
			RS.MoveNext()
		Loop
		RS.Close()

	End Sub

	Private Sub PBAddUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBAddUser.Click
		Dim FmAdd As New FmAddUser()
		' Add passes an empty UserId, while edit passes the selected user's id to the same dialog.
		FmAdd.UserId = ""
		FmAdd.ShowDialog(Me)
		GetUserList()
	End Sub

	Private Sub PBEditUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBEditUser.Click
		Dim FmAdd As FmAddUser
		Dim User As CUser
		If LBUsers.SelectedIndex = -1 Then
			VB.MsgBox("A user must be selected before they can be modified.", VB.MsgBoxStyle.OKOnly, Security.Title)
		Else
			FmAdd = New FmAddUser()
			User = LBUsers.SelectedItem
			FmAdd.UserId = User.UserId
			FmAdd.ShowDialog()
			GetUserList()
		End If
	End Sub

	Private Sub PBDeleteUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBDeleteUser.Click
		Dim User As CUser
		Dim RsReg As CADORecordset
		Dim SqlCmd As String
		If LBUsers.SelectedIndex = -1 Then
			VB.MsgBox("A user must be selected before they can be deleted.", VB.MsgBoxStyle.OKOnly, Security.Title)
		Else
			If VB.MsgBox("Are you sure you want to delete this user?", VB.MsgBoxStyle.YesNo, Security.Title) = VB.MsgBoxResult.No Then Exit Sub
			RsReg = New CADORecordset
			User = LBUsers.SelectedItem
			'At least one administrator must remain.
			If User.UserType = "A" Then
				SqlCmd = "Select UserId from ProUser where UserType = 'A' and UserId <> '"
				' Doubling single quotes keeps an id that contains an apostrophe inside the SQL
				' string literal.
				SqlCmd = SqlCmd & Replace(User.UserId, "'", "''") & "'"
				RsReg.Open(SqlCmd, DB, False)
				If RsReg.EOF Then
					VB.MsgBox("At least one user must be an administrator.  You may not delete this user until a new administrator is created.", VB.MsgBoxStyle.OKOnly, Security.Title)
					RsReg.Close()
					Exit Sub
				End If
				RsReg.Close()
			End If
			SqlCmd = "Delete from ProUser where UserId = '" & Replace(User.UserId, "'", "''") & "'"
			DC.Execute(SqlCmd)
			GetUserList()
		End If
	End Sub

	''' <summary>
	''' Resets all eight margin fields, four per group, to .25.
	''' </summary>
	Private Sub PBRestoreDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBRestoreDefaults.Click
		EnLeft.Text = ".25"
		EnRight.Text = ".25"
		EnTop.Text = ".25"
		EnBottom.Text = ".25"
		EnCLeft.Text = ".25"
		EnCRight.Text = ".25"
		EnCTop.Text = ".25"
		EnCBottom.Text = ".25"
	End Sub

	''' <summary>
	''' Each mail-server control follows RBServer.Checked, whichever radio button raised the change.
	''' </summary>
	Private Sub RBNoServer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBNoServer.CheckedChanged

		LServer.Enabled = RBServer.Checked
		EnServer.Enabled = RBServer.Checked
		CBAuth.Enabled = RBServer.Checked
		LUser.Enabled = RBServer.Checked
		EnUser.Enabled = RBServer.Checked
		LPassword.Enabled = RBServer.Checked
		EnPassword.Enabled = RBServer.Checked
		LCC.Enabled = RBServer.Checked
		EnCCAddress.Enabled = RBServer.Checked
		CBSend.Enabled = RBServer.Checked

	End Sub

	Private Sub PBVideo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBVideo.Click
		Dim Fm As New FmVideoList
		Fm.ShowDialog(Me)

	End Sub

	''' <summary>
	''' The path is concatenated directly with the file name, so it must end in a backslash. Each
	''' EC*.jpg is re-saved beside itself in Cmp format. For example, "EC0001.jpg" becomes
	''' "EC0001.cmp", because dropping the last three characters keeps the dot.
	''' </summary>
	Private Sub PBConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBConvert.Click
		Dim RCodecs As New Leadtools.Codecs.RasterCodecs
		Dim FName As String
		Dim RI As RasterImage
		Dim PDir As String
		PDir = InputBox("Enter source path with a \")
		FName = VB.FileSystem.Dir(PDir & "EC*.jpg")
		Do While Not FName = ""
			RI = RCodecs.Load(PDir & FName, 0, CodecsLoadByteOrder.Bgr, 1, 1)
			RCodecs.Options.Jpeg.Save.QualityFactor = 50
			RCodecs.Save(RI, PDir & FName.Substring(0, FName.Length - 3) & "cmp", RasterImageFormat.Cmp, RI.BitsPerPixel)
			RI.Dispose()
			FName = VB.FileSystem.Dir()
		Loop
		MsgBox("Done")
	End Sub

	Private Sub CBForce_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBForce.CheckedChanged
		EnForce.Enabled = CBForce.Checked
	End Sub

	''' <summary>
	''' Shared by nine spin editors. ButtonType 1 adds one, for example "3" becomes "4". Any other
	''' button subtracts one but stops at "0". Non-numeric text is left unchanged.
	''' </summary>
	Private Sub En_EditorSpinButtonClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinEditors.SpinButtonClickEventArgs) Handles EnTimeout.EditorSpinButtonClick, EnForce.EditorSpinButtonClick, EnBackupDays.EditorSpinButtonClick, EnWeightPercent.EditorSpinButtonClick, EnRepPercent.EditorSpinButtonClick, EnRepetitions.EditorSpinButtonClick, EnSets.EditorSpinButtonClick, EnGridDays.EditorSpinButtonClick, EnGridDate.EditorSpinButtonClick
		Dim En As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
		En = sender
		If IsNumber(En.Text) Then
			If e.ButtonType = 1 Then
				En.Text = CInt(En.Text) + 1
			Else
				If En.Text = "0" Then Exit Sub
				En.Text = CInt(En.Text) - 1
			End If
		End If

	End Sub


	''' <summary>
	''' Either prompt left empty cancels. Each EX*.bmp in the source folder is written to the target
	''' folder in Lead1Bit format.
	''' </summary>
	Private Sub PBConvertEx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBConvertEx.Click
		Dim RCodecs As Leadtools.Codecs.RasterCodecs
		Dim FName As String
		Dim RI As RasterImage
		Dim PDir As String

		PDir = InputBox("Enter Source Path with a \")
		If PDir = "" Then Exit Sub
		Dim PDir2 As String
		PDir2 = InputBox("Enter Target Path with a \")
		If PDir2 = "" Then Exit Sub

		RCodecs = New Leadtools.Codecs.RasterCodecs
		FName = VB.FileSystem.Dir(PDir & "EX*.bmp")
		Do While Not FName = ""

			RI = RCodecs.Load(PDir & FName, 0, CodecsLoadByteOrder.Bgr, 1, 1)
			' Inserts "A" after the sixth character: "EX1234R.bmp" becomes "EX1234AR.bmp" and is
			' saved as "EX1234AR.cmp". That is the eight-character layout PBPicture_Click reads,
			' with the alignment letter in position 8.
			FName = FName.Substring(0, 6) & "A" & FName.Substring(6)
			RCodecs.Save(RI, PDir2 & FName.Substring(0, FName.Length - 3) & "cmp", RasterImageFormat.Lead1Bit, RI.BitsPerPixel)
			RI.Dispose()
			FName = VB.FileSystem.Dir()
		Loop
		MsgBox("Done")
		Exit Sub

	End Sub

	Private Sub CBCerner_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBCerner.CheckedChanged
		If CBCerner.Checked Then
			EnCerner.Enabled = True
		Else
			EnCerner.Enabled = False
			EnCerner.Text = ""
		End If
	End Sub


End Class
