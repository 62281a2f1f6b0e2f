' Lets the user set which education-topic categories apply to one Standard_Text record, either
' when adding a new one or when editing an existing one. ViewStand picks the mode: -1 means add,
' where Next reserves a counter, opens FmPatEd and inserts the row afterward. A positive value
' means edit, where PopulateCriteria loads the row and SaveCriteria updates it. The checkboxes are
' built at runtime inside group box G, and each checkbox's Tag holds its database column name. The
' insert, update, load and validation all loop over G.Controls.
Option Strict Off
Option Explicit On
Friend Class FmPECrit
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' -1 selects add mode. A positive value is the Text_Counter of the record being edited.
	''' </summary>
	Public ViewStand As Short
	Dim DsCriteria As New CADORecordset
	''' <summary>
	''' Set only by checkbox changes, so edits to the name or office box do not count as a change.
	''' </summary>
	Dim Changed As Boolean
    Private Structure EdTopics
        Dim Name As String
        Dim Flag As String
    End Structure
    ''' <summary>
    ''' Upper bound 21 gives 22 slots, but only 0 through 20 are filled. AddGroup stops one short,
    ''' so the empty slot never gets a checkbox.
    ''' </summary>
    Dim ETopics(21) As EdTopics
    ''' <summary>
    ''' Must hold only CheckBox controls, because every For Each over G.Controls treats each child
    ''' as a CheckBox.
    ''' </summary>
    Dim G As System.Windows.Forms.GroupBox

    ''' <summary>
    ''' Each Flag must be an existing Standard_Text column name, because it is pasted directly into
    ''' SQL and read back as a field name.
    ''' </summary>
    Private Sub FormatETopics()
        ETopics(0).Name = "ADL's"
        ETopics(0).Flag = "ADL_Flag"

        ETopics(1).Name = "Amputee"
        ETopics(1).Flag = "Amputee_Flag"

        ETopics(2).Name = "Aquatic"
        ETopics(2).Flag = "Aquatic_Flag"

        ETopics(3).Name = "Assist Device"
        ETopics(3).Flag = "Assist_Flag"

        ETopics(4).Name = "Cardiac"
        ETopics(4).Flag = "Cardiac_Flag"

        ETopics(5).Name = "Chiropractic"
        ETopics(5).Flag = "Chiropractic_Flag"

        ETopics(6).Name = "Exercise"
        ETopics(6).Flag = "Exercise_Flag"

        ETopics(7).Name = "Exercise Theory"
        ETopics(7).Flag = "ExerciseTherapy_Flag"

        ETopics(8).Name = "Misc"
        ETopics(8).Flag = "Misc_Flag"

        ETopics(9).Name = "Modalities"
        ETopics(9).Flag = "Modalities_Flag"

        ETopics(10).Name = "Orthopedics"
        ETopics(10).Flag = "Orthopedics_Flag"

        ETopics(11).Name = "Pathology"
        ETopics(11).Flag = "Pathology_Flag"

        ETopics(12).Name = "Pediatrics"
        ETopics(12).Flag = "Pediatrics_Flag"

        ETopics(13).Name = "Pilates"
        ETopics(13).Flag = "Pilates_Flag"

        ETopics(14).Name = "Positioning"
        ETopics(14).Flag = "Positioning_Flag"

        ETopics(15).Name = "Posture/Body Mech"
        ETopics(15).Flag = "Posture_Flag"

        ETopics(16).Name = "Spinal Cord Injury"
        ETopics(16).Flag = "Spinal_Flag"

        ETopics(17).Name = "Splinting"
        ETopics(17).Flag = "Splinting_Flag"

        ETopics(18).Name = "Transfers"
        ETopics(18).Flag = "Transfers_Flag"

        ETopics(19).Name = "Wheelchair"
        ETopics(19).Flag = "Wheelchair_Flag"

        ETopics(20).Name = "Yoga"
        ETopics(20).Flag = "Yoga_Flag"
    End Sub

    Private Sub AddGroup()
        ' Checkboxes fill top to bottom, Cols per column, before moving right. With Cols = 3 the
        ' 21 topics make 7 columns at Y = 15, 34 and 53, and the box height is 3 * 19 + 15 = 72.
        Dim XPos As Integer = 10
        Dim YPos As Integer = 15
        Dim R As Integer
        Dim Temp As System.Windows.Forms.CheckBox
        Dim GraphFont As System.Drawing.Graphics
        Dim ColWidth As Integer
        Dim Cols As Integer
        ColWidth = 0
        Temp = Nothing
        Cols = 3
        G = New System.Windows.Forms.GroupBox
        G.Name = "GEdTopics"
        G.Text = "Education Topics Criteria"
        G.Top = 45
        G.Left = 5
        G.Height = (Cols * 19) + 15
        FormatETopics()
        GraphFont = Me.CreateGraphics
        For R = 0 To ETopics.GetUpperBound(0) - 1
            Temp = New System.Windows.Forms.CheckBox
            Temp.Name = "CB" & R
            Temp.Text = ETopics(R).Name
            Temp.Tag = ETopics(R).Flag
            Temp.Left = XPos
            Temp.Top = YPos
            ' The width is the measured text plus 23 pixels, so each checkbox is as wide as its
            ' own label.
            Temp.Width = GraphFont.MeasureString(ETopics(R).Name, Temp.Font).Width + 23
            Temp.Height = 17
            AddHandler Temp.CheckedChanged, AddressOf CB_CheckedChanged

            G.Controls.Add(Temp)
            If Temp.Width > ColWidth Then ColWidth = Temp.Width
            If (R + 1) Mod Cols = 0 Then
                XPos = XPos + ColWidth + 5
                YPos = 15
                ' The widest width is reset for each new column except after the last item. That
                ' keeps the last column's width for sizing G below.
                If R <> ETopics.GetUpperBound(0) - 1 Then ColWidth = 0
            Else
                YPos = Temp.Top + Temp.Height + 2
            End If
        Next R
        ' Temp is the last checkbox created, so its Left plus the last column's width gives the
        ' group's right edge.
        G.Width = Temp.Left + ColWidth + 5
        GraphFont.Dispose()
        Me.Controls.Add(G)
    End Sub

	Private Sub FmPECrit_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		' The office field and both promote buttons show only when the Matrix setting is "True"
		' and the office is MASTER or ADMIN.
		If GetReg("Matrix", "False") = "True" And (GetReg("Office", "MASTER") = "MASTER" Or GetReg("Office", "MASTER") = "ADMIN") Then
			LOffice.Visible = True
			EnOffice.Visible = True
			PBPromote.Visible = True
			PBPromoteTop.Visible = True
		Else
			LOffice.Visible = False
			EnOffice.Visible = False
			PBPromote.Visible = False
			PBPromoteTop.Visible = False
		End If
		EnOffice.Text = GetReg("Office", "MASTER")
        AddGroup()
		' Add mode hides the edit buttons and leaves only Next. Edit mode hides Next and loads the
		' record.
		If ViewStand = -1 Then
			PBSave.Visible = False
			PBRestore.Visible = False
			PBOk.Visible = False
			LOptions.Visible = False
			LNumber.Visible = False
		Else
			PBNext.Visible = False
			LNumber.Text = "# " & Trim(Str(ViewStand))
			PopulateCriteria()
		End If
        G.TabIndex = 1
		EnName.Focus()
		' Reset last, because loading the record sets the checkboxes, which fires
		' CB_CheckedChanged.
		Changed = False
	End Sub
	
	Private Sub PBCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click
		Me.Close()
	End Sub
	
	Private Sub PBHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBHelp.Click
		If ViewStand = -1 Then
			System.Windows.Forms.Help.ShowHelp(Me, HelpPath, "edtopic_add.htm")
		Else
			System.Windows.Forms.Help.ShowHelp(Me, HelpPath, "educationtopics.htm")
		End If
	End Sub
	
    Private Sub PBNext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBNext.Click
        Dim Temp As System.Windows.Forms.CheckBox
        Dim ItemCounter As Short
        Dim TextName As String

        Dim DsCmd As New CADORecordset
        Dim LocCriteria As String = ""
        Dim SQL As String

        On Error GoTo SysError

        If Not ValidateCriteria() Then Exit Sub
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' The new counter is one more than the table's maximum, or 1 if the table is empty.
        ' ItemCounter is a Short, so a result above 32767 overflows into SysError.
        SQL = "Select Max(Text_Counter) from Standard_Text"
        DsCmd.Open(SQL, DB, False)
        If IsDBNull(DsCmd.Fields(0).Value) Then
            ItemCounter = 1
        Else
            ItemCounter = DsCmd.Fields(0).Value + 1
        End If
        DsCmd.Close()
        ' The counter is passed to FmPatEd as a negative number. The row is inserted only if the
        ' dialog hands back a positive ViewStand.
        ViewStand = ItemCounter * (-1)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Dim NextWin As FmPatEd
        NextWin = New FmPatEd
        NextWin.ViewStand = Me.ViewStand
        NextWin.ShowDialog()
        Me.ViewStand = NextWin.ViewStand
        If Me.ViewStand > 0 Then
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            ' Zero-pads the counter to five digits. For example, 42 becomes "0000042", then
            ' "00042", giving FileName "PE00042".
            LocCriteria = "00000" & Trim(Str(ItemCounter))
            LocCriteria = LocCriteria.Substring(Len(LocCriteria) - 5, 5)
            TextName = "PE" & LocCriteria
            LocCriteria = ""
            SQL = "Insert Into Standard_Text (Text_Counter, Language_Code, Description, FileName, "
            SQL = SQL & "Update_Date, Office_Code, "
            ' Column names and values are built in the same loop, so each -1 (checked) or 0
            ' (unchecked) lines up with its column.
            For Each Temp In G.Controls ' criteria checkboxes
                SQL = SQL & Temp.Tag & ", "
                If Temp.Checked Then
                    LocCriteria = LocCriteria & "-1, "
                Else
                    LocCriteria = LocCriteria & "0, "
                End If
            Next Temp
            ' Drops the trailing ", " and adds Theraband_Flag, which always gets 0. The row is
            ' always saved as Language_Code 0.
            SQL = SQL.Substring(0, Len(SQL) - 2) & ", Theraband_Flag) Values (" & Str(ItemCounter)
            SQL = SQL & ", 0, '" & Trim(DBQuote(DeQuote(EnName.Text, True)))
            SQL = SQL & "', '" & TextName & "', #"
            ' The timestamp uses en-US month/day order inside # delimiters, so the date literal
            ' does not depend on the machine's regional settings.
            SQL = SQL & Now.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#, '" & Replace(Trim(EnOffice.Text), "'", "''") & "', " & LocCriteria
            SQL = SQL.Substring(0, Len(SQL) - 2) & ", 0)"
            DC.Execute(SQL)
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Me.Close()
        End If
        Exit Sub
SysError:
        ' After the message, End shuts down the whole application, not just this form.
        MsgBox("Error in Education Topic Next Procedure. Error - " & Str(Err.Number) & ": " & ErrorToString(), MsgBoxStyle.OkOnly, Security.Title)
        End
    End Sub
	
	Private Sub PBOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBOk.Click
		Dim ABC As Short
		If Changed Then
            ' The style values add up so that OkCancel plus AbortRetryIgnore give YesNoCancel.
            ' Cancel stays on the form, Yes closes only if the save succeeds, and No closes
            ' without saving.
            ABC = MsgBox("Criteria changed. Do you wish to save the changes?", MsgBoxStyle.Question + MsgBoxStyle.OkCancel + MsgBoxStyle.AbortRetryIgnore, Security.Title)
			If ABC = MsgBoxResult.Cancel Then
				Exit Sub
			ElseIf ABC = MsgBoxResult.Yes Then 
				If Not SaveCriteria() Then Exit Sub
			End If
		End If
		Me.Close()
	End Sub
	
	Private Sub PBRestore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBRestore.Click
		PopulateCriteria()
	End Sub
	
	Private Sub PBSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBSave.Click
		Dim ANSWER As Short
		' The result is not used. On failure the form just stays open with the user's edits.
		ANSWER = SaveCriteria()
	End Sub
	
	''' <summary>
	''' Also used by Restore to throw away unsaved edits by reloading the stored row.
	''' </summary>
	Public Sub PopulateCriteria()
		Dim SQL As String
		Dim Temp As System.Windows.Forms.CheckBox
		
		On Error GoTo SysError
		
		SQL = "Select * from Standard_Text where Text_Counter = " & Str(ViewStand)
		SQL = SQL & " and Language_Code = 0"
		
		If DsCriteria IsNot Nothing Then DsCriteria.Close()
		DsCriteria.Open(SQL, DB, False)
		
		EnName.Text = DsCriteria.Fields("Description").Value
		EnOffice.Text = DsCriteria.Fields("Office_Code").Value
        For Each Temp In G.Controls
            ' Each checkbox's Tag names its column, and any true field value checks the box.
            With DsCriteria.Fields(Temp.Tag)
                If .Value Then
                    Temp.Checked = True
                Else
                    Temp.Checked = False
                End If
            End With
        Next Temp
        ' Needed because setting Checked above fires CB_CheckedChanged for each box that changes.
        Changed = False
        Exit Sub
SysError:
		MsgBox("Error in Education Topic Criteria Populate. Error: " & Str(Err.Number) & " - " & ErrorToString(), MsgBoxStyle.OkOnly, Security.Title)
		End
	End Sub
	
	''' <summary>
	''' Returns False only when validation fails. A database error goes to SysError and ends the
	''' application instead.
	''' </summary>
	Public Function SaveCriteria() As Boolean

		On Error GoTo SysError
		
        Dim SQL As String
        Dim Temp As System.Windows.Forms.CheckBox
        If Not ValidateCriteria() Then Exit Function
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		SQL = "Update Standard_Text Set Description = '" & Trim(DBQuote(DeQuote(EnName.Text, True)))
        SQL = SQL & "', Update_Date = #" & Now.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#, Office_Code = '"
        SQL = SQL & Replace(Trim(EnOffice.Text), "'", "''") & "', "
        For Each Temp In G.Controls
            ' CheckState is written as its number, 1 for checked and 0 for unchecked.
            SQL = SQL & Temp.Tag & " = " & CStr(Temp.CheckState) & ", "
        Next Temp

        ' Only the Language_Code 0 row for this counter is updated.
        SQL = SQL.Substring(0, Len(SQL) - 2) & " Where Text_Counter = " & Str(ViewStand) & " and Language_Code = 0"
		
		DC.Execute(SQL)

        Changed = False
        SaveCriteria = True
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Function
SysError:
        MsgBox("Error in Save Education Topic Criteria. Error: " & Str(Err.Number) & " - " & ErrorToString(), MsgBoxStyle.OkOnly, Security.Title)
		End
    End Function

    ''' <summary>
    ''' Checks in order: the name must not be blank, at least one topic must be checked, and the
    ''' office must not be blank, but only while the office box is visible.
    ''' </summary>
    Function ValidateCriteria() As Boolean
        Dim Temp As System.Windows.Forms.CheckBox
        Dim OK As Boolean = False
        If Len(Trim(EnName.Text)) < 1 Then
            MsgBox("An Education Topic Name must be entered.", MsgBoxStyle.OkOnly, Security.Title)
            ValidateCriteria = False
            Exit Function
        Else
            For Each Temp In G.Controls
                If Temp.Checked Then
                    OK = True
                    Exit For
                End If
            Next Temp
            If Not OK Then
                MsgBox("At least one criteria must be selected for all education topics.", MsgBoxStyle.OkOnly, Security.Title)
                ValidateCriteria = False
                Exit Function
            End If
            If EnOffice.Visible And Len(Trim(EnOffice.Text)) < 1 Then
                MsgBox("A valid Office Code must be entered.", MsgBoxStyle.OkOnly, Security.Title)
                ValidateCriteria = False
                Exit Function
            End If
            ValidateCriteria = True
        End If
    End Function
	
	Private Sub PBPromote_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBPromote.Click
		Dim NewParent As String
		Dim SQL As String
		' An empty result means there is no parent office, so nothing is written.
		NewParent = GetMatrixParent(EnOffice.Text)
		If NewParent = "" Then
			MsgBox("You are already at the top.")
		Else
			' Writes straight to the database without going through Save or touching Changed. The
			' Text_Counter filter has no Language_Code condition, so every row with this counter
			' is moved.
			SQL = "Update Standard_Text Set Office_Code = '" & NewParent & "' where Text_Counter = "
			SQL = SQL & ViewStand
			DC.Execute(SQL)
			EnOffice.Text = NewParent
		End If
	End Sub

	Private Sub PBPromoteTop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBPromoteTop.Click
		Dim NewParent As String
		Dim SQL As String
		' Unlike single-step promote, this writes whatever GetMatrixTop returns, with no check for
		' being at the top already.
		NewParent = GetMatrixTop()
		SQL = "Update Standard_Text Set Office_Code = '" & NewParent & "' where Text_Counter = "
		SQL = SQL & ViewStand
		DC.Execute(SQL)
		EnOffice.Text = NewParent
	End Sub
    ''' <summary>
    ''' Attached by AddGroup to every generated checkbox. This is the only place that marks the form
    ''' as changed.
    ''' </summary>
    Private Sub CB_CheckedChanged(sender As Object, e As System.EventArgs)
        Changed = True

    End Sub

End Class
