' Lets the user pick, add or delete the languages kept as ListCode rows with ListCode = 11. Load
' fills LBList from the DsLanguage recordset. PBAdd and PBDelete change the table, requery
' DsLanguage and update LBList by hand so the two stay in step. The handler wired to PBCancel
' looks up the chosen language's code and stores it in the registry when TranslateFlag is True.
' TranslateFlag must be set before the form loads, because Load reads it to choose the prompt
' text.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Friend Class FmLanguage
	Inherits System.Windows.Forms.Form
	Public TranslateFlag As Boolean = False
	
	
    Private Sub FmLanguage_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		DsLanguage.MoveFirst()
		Do Until DsLanguage.EOF
			' Rows with code 0 are skipped, so only nonzero-coded languages are listed.
			If DsLanguage.Fields("Code").Value <> 0 Then
                LBList.Items.Add(DsLanguage.Fields("Description").Value)
			End If 
			DsLanguage.MoveNext()
		Loop 
		' Starting with no selection forces an explicit pick in translate mode.
		LBList.SelectedIndex = -1
		If Not TranslateFlag Then
            LText.Text = "Please enter the new language for translation."
        End If
	End Sub

    Private Sub PBAdd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBAdd.Click


        Dim LMax As Short
        Dim Code As String
        Dim rs As New CADORecordset
        Dim NewLanguage As String

        NewLanguage = InputBox("Please enter the name of the Language.", "Add New Language")

        If NewLanguage = "" Then
            Exit Sub
        End If

        Code = "Select Max(Code) from ListCode Where ListCode = 11"
        rs.Open(Code, DB, False)

        ' The new code is one above the current maximum: a maximum of 3 gives 4.
        LMax = rs.Fields(0).Value
        rs.Close()

        ' Quotes are doubled so a name such as O'Hara stays one SQL literal.
        Code = "Insert Into ListCode (ListCode, Code, Description) Values (11, " & Trim(CStr(LMax + 1)) & ", '" & Replace(Trim(NewLanguage), "'", "''") & "')"

        DC.Execute((Code))

        DsLanguage.Requery()

        ' The trimmed name is added, matching the stored Description.
        LBList.Items.Add(Trim(NewLanguage))

        MsgBox("The next step when adding language support to the program is to translate the lists. Select Admin>Maintain Lists from the main menu to edit and translate the lists. When all lists are translated, edit and translate the exercises.", MsgBoxStyle.OKOnly, Security.Title)

    End Sub

	Private Sub PBOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click
		
		Dim Str As String
		Dim rs As New CADORecordset
		Dim LNumber As Short
		' Outside translate mode, closing with no selection is allowed.
		If LBList.SelectedIndex = - 1 And TranslateFlag = True Then
			MsgBox("You must select a language to translate.")
			Exit Sub
		End If		
		If LBList.SelectedIndex > - 1 Then
			Str = "Select Code from ListCode where ListCode = 11 and Description = '"
			Str = Str & Replace(CStr(LBList.Items(LBList.SelectedIndex)), "'", "''") & "'"
			
			rs.Open((Str), DB, False)
			' The lookup is by description, so a duplicate name yields whichever matching row
			' comes first.
			LNumber = rs.Fields(0).Value
			rs.Close()
			If TranslateFlag = True Then
				' VB.Str pads positive numbers with a leading space: 4 is stored as " 4".
				SetReg("TranslateCode", VB.Str(LNumber))
			End If 
		End If 
		Close()
	End Sub
	
    Private Sub PBDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBDelete.Click
        Dim Code As String

        If LBList.SelectedIndex = -1 Then
            MsgBox("A language must be selected to delete.", MsgBoxStyle.OKOnly, Security.Title)
        Else
            ' Spanish is protected by an exact match on the list text.
            If LBList.SelectedItem = "Spanish" Then
                MsgBox("Spanish may not be deleted.", MsgBoxStyle.OKOnly, Security.Title)
            Else
                Code = "Delete From ListCode where ListCode = 11 and Description = '"
                Code = Code + Replace(CStr(LBList.SelectedItem), "'", "''") + "'"
                DC.Execute(Code)
                DsLanguage.Requery()
                ' SelectedIndex still points at the deleted entry here.
                LBList.Items.RemoveAt(LBList.SelectedIndex)
            End If
        End If

    End Sub

    Private Sub PBHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBHelp.Click
        System.Windows.Forms.Help.ShowHelp(Me, HelpPath, "localizing.htm")
    End Sub
End Class
