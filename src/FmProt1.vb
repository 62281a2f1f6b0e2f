' Edits one exercise protocol in a Windows form. It loads the protocol by ProtNum, lets the user
' reorder, retype, remove and view its exercises and education topics, and writes the result back.
' The Exercises collection is the working copy: FmProt2, FmView, FmPrint and FmColorPics receive
' it or items from it, and FormatList rebuilds the list box from it after edits, so list positions
' are passed straight to the collection as indexes. Edit handlers set the Changed flag, which
' decides whether PBOk_Click asks to save. Saving runs ValidateProtocol and then SaveProt.
' Settings read through GetReg decide which controls show and when a protocol counts as an
' original that may not be changed.
Imports System.Drawing.Image

Imports System.Drawing.Printing


Friend Class FmProt1
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Working copy of the protocol's items. RestoreProtocol replaces it when ProtNum is set, it is
    ''' read back from FmProt2 after that dialog closes, and it is handed to FmPrint for printing.
    ''' </summary>
    Public Exercises As CExercises
    ''' <summary>
    ''' Counter of the protocol being edited, where -1 means not yet saved. SaveProt treats 0 or
    ''' below as new and stores the counter it assigned here on success.
    ''' </summary>
    Public ProtNum As Short = -1
    ''' <summary>
    ''' Body-area criteria panel created in Load. Its flags feed the Insert in SaveProt, the
    ''' HasOneFlag checks and SetCriteria on restore.
    ''' </summary>
    Private CSearchGroups As CSearchGroups
    ''' <summary>
    ''' Dirty flag raised by the edit handlers and cleared after Load, PBRestore and a successful
    ''' SaveProt. PBOk_Click prompts only when it is set.
    ''' </summary>
    Dim Changed As Boolean
    Dim ABUser As MenuItem


    Friend Sub CB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Changed = True
    End Sub


    Private Sub EnDescription_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EnDescription.TextChanged
        Changed = True
    End Sub


    Private Sub EnOffice_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EnOffice.TextChanged
        Changed = True
    End Sub


    Private Sub EnShort_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles EnShort.TextChanged
        Changed = True
    End Sub


    Private Sub FmProt1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Three cases. If Matrix is "True" and the office is MASTER or ADMIN, the office field and
        ' both promote buttons show. If Kindred or Physio is "True" and the office is MASTER, only
        ' the office field shows. Otherwise all four controls are hidden.
        If CBool(IIf(GetReg("Matrix", "False") = "True", True, False)) And (GetReg("Office", "MASTER") = "MASTER" Or GetReg("Office", "MASTER") = "ADMIN") Then
            LOffice.Visible = True : EnOffice.Visible = True
            PBPromote.Visible = True : PBPromoteTop.Visible = True
        Else
            If (GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True") And GetReg("Office", "MASTER") = "MASTER" Then
                LOffice.Visible = True : EnOffice.Visible = True
                PBPromote.Visible = False : PBPromoteTop.Visible = False
            Else
                LOffice.Visible = False : EnOffice.Visible = False
                PBPromote.Visible = False : PBPromoteTop.Visible = False

            End If
        End If

        If GetReg("Bubble", "True") = "False" Then ToolTip1.Active = False

        ' New protocols keep this office; RestoreProtocol overwrites it with the stored
        ' Office_Code for a saved one.
        EnOffice.Text = GetReg("Office", "MASTER")

        ' The panel's top is computed from EnComment's position and height, placing it 20 pixels
        ' below the comment box.
        CSearchGroups = New CSearchGroups(-6S, Me, 50, EnComment.Top + EnComment.Height + 20, 600, 400, True)

        CSearchGroups.SetStar("Body Area:", Me)

        If Security.Program = "B" Then
            CBBoth.Visible = False
        End If
        ' "All Users" sits at menu index 0, and practitioners follow in recordset order.
        ' ABUser_Click depends on this order to map a menu index back to a DsPractitioner record.
        ABFavorites.MenuItems.Add("All Users", AddressOf ABUser_Click)
        DsPractitioner.MoveFirst()
        Do While Not DsPractitioner.EOF
            ABFavorites.MenuItems.Add(DsPractitioner.Fields("Practitioner_Name").value, AddressOf ABUser_Click)
            DsPractitioner.MoveNext()
        Loop
        LBExercise.ContextMenu = MMenu
        ' Restoring fills the text boxes, which fires their TextChanged handlers, so Changed is
        ' cleared afterwards to leave a freshly loaded form unchanged.
        RestoreProtocol()
        Changed = False


    End Sub


    ''' <summary>
    ''' Rebuilds the list box from Exercises, one line per item, in collection order. Groups whose
    ''' Program is "T" contribute topic descriptions. "U" and "C" groups add exercise descriptions
    ''' prefixed with "Warm Up - " or "Cool Down - ", and any other group adds the bare description.
    ''' A missing description becomes an empty line rather than being skipped, so the line count
    ''' still matches the item count.
    ''' </summary>
    Private Sub FormatList()
        Dim Item As Object
        Dim Exercise As CExercise
        Dim Topic As CTopic
        Dim Prefix As String

        LBExercise.Items.Clear()

        For Each Item In Exercises
            If Item.program = "T" Then
                For Each Topic In Item
                    LBExercise.Items.Add(IIf(Topic.Description Is Nothing, "", Topic.Description))
                Next
            ElseIf Item.Program = "U" Then
                For Each Exercise In Item
                    Prefix = "Warm Up - "
                    LBExercise.Items.Add(IIf(Exercise.Exercise_Description Is Nothing, "", Prefix & Exercise.Exercise_Description))
                Next
            ElseIf Item.Program = "C" Then
                For Each Exercise In Item
                    Prefix = "Cool Down - "
                    LBExercise.Items.Add(IIf(Exercise.Exercise_Description Is Nothing, "", Prefix & Exercise.Exercise_Description))
                Next
            Else
                For Each Exercise In Item
                    Prefix = ""
                    LBExercise.Items.Add(IIf(Exercise.Exercise_Description Is Nothing, "", Prefix & Exercise.Exercise_Description))
                Next
            End If
        Next
        ' An empty collection shows the placeholder picture instead of the image viewer.
        If Exercises.GetCount = 0 Then
            PicHolder.Visible = True
            IMView.Visible = False
        Else
            PicHolder.Visible = False
            IMView.Visible = True
        End If
        ' Any rebuild ends with item 0 selected, which is why the move handlers store and restore
        ' the selection around FormatList.
        If Exercises.GetCount > 0 Then LBExercise.SelectedIndex = 0

    End Sub

    Private Sub LBExercise_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles LBExercise.SelectedIndexChanged

        ' A topic, or a position that is not an exercise, shows the placeholder and hides the
        ' colour-picture button.
        If Not Exercises.IsExercise(LBExercise.SelectedIndex) Then
            IMView.Visible = False
            PicHolder.Visible = True
            PBPic.Visible = False
        Else
            With Exercises.GetExercise(LBExercise.SelectedIndex)
                If Len(.Picture) > 0 Then
                    ' Sizing rules. "V" gives a 109 x 175 box centred across the 175-wide area, so
                    ' Left = 625 + (175 - 109) \ 2 = 658. "H" gives 175 x 109 centred vertically,
                    ' so Top = 135 + 33 = 168. Any other alignment fills the 175 x 175 square at
                    ' (625, 135).
                    If .Alignment = "V" Then
                        IMView.Height = 175
                        IMView.Width = 109
                        IMView.Top = 135
                        IMView.Left = 625 + (175 - IMView.Width) \ 2
                    ElseIf .Alignment = "H" Then
                        IMView.Height = 109
                        IMView.Width = 175
                        IMView.Top = 135 + (175 - IMView.Height) \ 2
                        IMView.Left = 625
                    Else
                        IMView.Height = 175
                        IMView.Width = 175
                        IMView.Top = 135
                        IMView.Left = 625
                    End If
                    Call LoadPic(IMView, PicPath & .Picture)

                    IMView.Visible = True
                    PicHolder.Visible = False
                    ' PBPic is pinned to the picture's bottom-right corner, so it is placed only
                    ' after the size branch above has run.
                    If .HasColorPics Then
                        PBPic.Top = IMView.Top + IMView.Height - PBPic.Height
                        PBPic.Left = IMView.Left + IMView.Width - PBPic.Width
                        PBPic.Visible = True
                    Else
                        PBPic.Visible = False
                    End If
                Else
                    IMView.Visible = False
                    PicHolder.Visible = True
                    PBPic.Visible = False
                End If
            End With
        End If

    End Sub


    Private Sub PBCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click
        Close()
    End Sub


    ''' <summary>
    ''' Removal changes only the in-memory collection; nothing is written until a save.
    ''' </summary>
    Private Sub PBDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBDelete.Click
        If LBExercise.SelectedIndex = -1 Then
            Beep()
            MsgBox("You must select an exercise in order to remove it.", MsgBoxStyle.OkOnly, Security.Title)
        Else
            Exercises.RemoveExercise(LBExercise.SelectedIndex)
            Call FormatList()
            Changed = True
        End If
    End Sub


    ''' <summary>
    ''' Deletes a saved protocol from storage. The checks run in order: the original-protocol guard,
    ''' the administrator check, the unsaved check, then a confirmation. After that, the 'P' header
    ''' row in Exercise and the Protocol rows for ProtNum are both removed under DTrans before the
    ''' form closes.
    ''' </summary>
    Private Sub PBDiskDelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBDiskDelete.Click
        Dim Response As Short
        Dim Parameter As String
        Dim SQL As String

        ' Original-protocol rule, repeated in PBOk, PBPrint and PBSave. It applies when Matrix,
        ' Kindred or Physio is "True", the configured office is not MASTER, and the protocol's
        ' office field reads MASTER.
        If (CBool(IIf(GetReg("Matrix", "False") = "True", True, False)) Or GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True") And Not (GetReg("Office", "MASTER") = "MASTER") And Trim(EnOffice.Text) = "MASTER" Then
            MsgBox("Original protocols may not be deleted.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        If Not (GlobalUserType = "A") Then
            MsgBox("Only Administrator may delete Protocols.", MsgBoxStyle.OkOnly, Security.Title)
        Else
            ' A negative ProtNum marks a protocol that was never saved, so there are no rows to
            ' delete.
            If ProtNum < 0 Then
                MsgBox("You can not delete an unsaved protocol.", MsgBoxStyle.OkOnly, Security.Title)
            Else
                Response = MsgBox("Are you sure you want to delete this protocol?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "")
                If Response = MsgBoxResult.No Then
                    Exit Sub
                End If
                ' Str puts a leading space before non-negative numbers, so it is trimmed before
                ' being appended. For example, Str(12) gives " 12".
                Parameter = Trim(Str(ProtNum))
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                DTrans = DB.BeginTransaction
                SQL = "Delete from Exercise where Exercise_Code = 'P' and Exercise_Counter = "
                SQL = SQL & Parameter
                DC.Execute(SQL, DTrans, False)
                SQL = "Delete from Protocol where Protocol_Counter = "
                SQL = SQL & Parameter
                DC.Execute(SQL, DTrans, False)
                Try
                    DTrans.Commit()
                Catch
                End Try
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                Close()
            End If
        End If

    End Sub

    Private Sub PBDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBDown.Click
        Dim Lastpos As Short

        ' Guards in order: no selection, already last, a topic selected, or a topic directly
        ' below. This handler therefore never moves a topic and never moves an exercise down past
        ' one.
        If LBExercise.SelectedIndex = -1 Then
            Beep()
            MsgBox("You must select an exercise in the list to move it down.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        If LBExercise.SelectedIndex = LBExercise.Items.Count - 1 Then
            Beep()
            MsgBox("This exercise is already at the bottom of the list.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        If Exercises.IsTopic(LBExercise.SelectedIndex) Then
            MsgBox("Education Topics may not be moved.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        If Exercises.IsTopic(LBExercise.SelectedIndex + 1) Then
            MsgBox("Exercises may not be moved below Education Topics.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        Lastpos = LBExercise.SelectedIndex
        Exercises.MoveDown(LBExercise.SelectedIndex)
        Call FormatList()
        ' FormatList has reset the selection to 0, so the moved item is reselected at its new
        ' place. For example, moving from 2 selects 3.
        LBExercise.SelectedIndex = Lastpos + 1
        Changed = True
    End Sub


    Private Sub PBExer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBExer.Click
        Dim FFmProt2 As FmProt2

        ' Name, description and at least one body-area flag are required before FmProt2 opens. The
        ' collection is read back from the dialog, and Changed is set whether or not the dialog
        ' altered anything.
        If Len(Trim(EnDescription.Text)) < 1 Or Len(Trim(EnShort.Text)) < 1 Then
            Beep()
            MsgBox("You must enter a protocol description and name in order to add/modify exercises in the protocol.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        If Not CSearchGroups.HasOneFlag Then
            Beep()
            MsgBox("You must select a body area for protocol search criteria before exercises can be added or modified.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        FFmProt2 = New FmProt2
        FFmProt2.Exercises = Exercises

        FFmProt2.ShowDialog(Me)
        Exercises = FFmProt2.Exercises

        Call FormatList()
        Changed = True

    End Sub


    Private Sub PBHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBHelp.Click
        ' A ProtNum of -1 means a new protocol, so the creation page is shown instead of the
        ' editing page.
        If ProtNum = -1 Then
            Help.ShowHelp(Me, HelpPath, "protocols_create.htm")
        Else
            Help.ShowHelp(Me, HelpPath, "protocols_editing.htm")
        End If
    End Sub

    Private Sub PBOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBOk.Click
        Dim Response As Short
        Dim Prompt As String

        ' Unchanged forms simply close. Changed originals get an OK/Cancel notice and close
        ' unsaved on OK. Other changed forms ask whether to save.
        If Changed Then
            If (CBool(IIf(GetReg("Matrix", "False") = "True", True, False)) Or GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True") And Not (GetReg("Office", "MASTER") = "MASTER") And (Trim(EnOffice.Text) = "MASTER") Then
                Response = MsgBox("Changes may not be saved to the original protocols.", MsgBoxStyle.OkCancel, Security.Title)

                If Response = MsgBoxResult.Cancel Then Exit Sub
                Close()
            Else
                If ProtNum < 0 Then
                    Prompt = "This protocol has not yet been saved do you wish to save the protocol?"
                Else
                    Prompt = "This protocol has changed to you wish to save the changes?"
                End If

                ' AbortRetryIgnore (2) Or OkCancel (1) gives style value 3, the same as
                ' YesNoCancel, so the box shows Yes, No and Cancel. No closes without saving.
                Response = MsgBox(Prompt, MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, Security.Title)
                If Response = MsgBoxResult.Cancel Then Exit Sub 'user pressed cancel do nothing.
                If Response = MsgBoxResult.Yes Then
                    If ValidateProtocol() Then
                        ' SaveProt returns 0 when it wrote nothing, which leaves the form open for
                        ' the user to fix.
                        If Not SaveProt() = 0 Then Close()
                    End If
                Else
                    Close() 'user selected to discard saves.
                End If
            End If
        Else
            Close()
        End If


    End Sub


    ''' <summary>
    ''' Returns -1 when the protocol was saved or deleted, and 0 when nothing was written. Order of
    ''' steps: pick or reuse the counter; clear this counter's Protocol rows; have each item save
    ''' itself with its list position as Seq; replace the 'P' header row in Exercise through a fresh
    ''' Insert carrying the search-group columns; finally store the comment on the Protocol rows.
    ''' </summary>
    Private Function SaveProt() As Short

        Dim Rds As New CADORecordset
        Dim Response As Short
        Dim NewProtNum As Short
        Dim Fields As String = ""
        Dim Purpose As String = ""
        Dim SQL As String

        On Error GoTo ErrorHandler

        ' With no items, an existing protocol can only be deleted, and that counts as success so
        ' PBOk_Click closes the form. A new protocol with no items cannot be saved.
        If Exercises.GetCount < 1 Then 'had no exercises to be saved with the protocol.
            If ProtNum > 0 Then 'it's an edit of an existing protocol with no exercises.
                Response = MsgBox("All exercise have been removed from this protocol. Do you wish to delete it?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Delete Protocol?")
                If Response = MsgBoxResult.Yes Then
                    SQL = "Delete From Exercise where Exercise_Code = 'P' and Exercise_Counter = "
                    SQL = SQL & Str(ProtNum)
                    DC.Execute(SQL)
                    SQL = "Delete From Protocol where Protocol_Counter = " & Str(ProtNum)
                    DC.Execute(SQL)
                    Return -1 'return not canceled.
                Else
                    Return 0 'don't delete protocol
                End If
            Else 'no exercises were associated in new protocol.
                Beep()
                MsgBox("You must associate exercises with the protocol in order to save it.", MsgBoxStyle.OkOnly, Security.Title)
                Return 0 'return error
            End If
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' A new counter is one past the highest 'P' counter; for example, a maximum of 41 gives
        ' 42. When no 'P' rows exist, Max yields DBNull and numbering starts at 1.
        If ProtNum <= 0 Then
            SQL = "Select Max(Exercise_Counter) from Exercise where Exercise_Code = 'P'"
            Rds.Open(SQL, DB, False)
            If IsDBNull(Rds.Fields(0).Value) Then
                NewProtNum = 1
            Else
                NewProtNum = Rds.Fields(0).Value + 1
            End If
            Rds.Close()
        Else
            NewProtNum = ProtNum
            ' An existing counter keeps its number, and its Protocol rows are cleared before the
            ' loop below writes the items again.
            SQL = "Delete from Protocol where Protocol_Counter = " & Str(NewProtNum)
            DC.Execute(SQL)
        End If

        ' Response is reused as the loop index. Seq takes the item's position, so the first item
        ' gets 0 and the last gets GetCount - 1.
        For Response = 0 To Exercises.GetCount - 1
            If Exercises.IsExercise(Response) Then
                Exercises.GetExercise(Response).Seq = Response
                Exercises.GetExercise(Response).ProtNum = NewProtNum
                Exercises.GetExercise(Response).SaveToProtocolDB()
            Else
                Exercises.GetTopic(Response).Seq = Response
                Exercises.GetTopic(Response).SaveToProtocolDB(NewProtNum)
            End If
        Next

        If ProtNum > 0 Then
            ' The header row is deleted here so that the Insert below does not add a second 'P'
            ' row for the same counter.
            SQL = "Delete from Exercise where Exercise_Counter = " & ProtNum & " and Exercise_Code = 'P'"
            DC.Execute(SQL)
        End If

        SQL = "Insert Into Exercise (Exercise_Counter, Exercise_Code, Exercise_Short_Description, "
        SQL = SQL & "Exercise_Description, Update_Date, Office_Code, Delete_Flag, Both_Flag, "
        ' GetInsertValues fills Fields and Purpose. Fields is appended to the column list and
        ' Purpose to the value list, so the two must match in count and order.
        Call CSearchGroups.GetInsertValues(Fields, Purpose)
        SQL = SQL & Fields & ") Values ("
        SQL = SQL & NewProtNum & ", 'P', '"
        SQL = SQL & DBQuote(EnShort.Text) & "', '" & DBQuote(EnDescription.Text)
        ' The timestamp uses the en-US month/day/year pattern inside # delimiters, regardless of
        ' the machine's culture.
        SQL = SQL & "', #" & Now.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#, '"
        ' When the office field is hidden, the configured office is stored instead of the text box
        ' contents.
        SQL = SQL & DBQuote(CStr(IIf(EnOffice.Visible, DeQuote(EnOffice.Text, False), GetReg("Office", "MASTER")))) & "', "
        ' Delete_Flag is written as 0; Both_Flag is -1 when CBBoth is checked and 0 otherwise.
        SQL = SQL & "0, " & IIf(CBBoth.Checked, "-1", "0") & ", " & Purpose & ")"
        DC.Execute(SQL)
        'Add Comment
        If Len(Trim(EnComment.Text)) > 0 Then
            ' The comment is written to all Protocol rows of this counter, not to the header row
            ' in Exercise.
            SQL = "Update Protocol Set Comment = '" & DBQuote(EnComment.Text) & "' "
            SQL = SQL & "where Protocol_Counter = " & CStr(NewProtNum)
            DC.Execute(SQL)
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        SaveProt = -1
        Changed = False
        ' Storing the new counter means a later save from this form reuses it instead of
        ' allocating another.
        ProtNum = NewProtNum
        Exit Function

' On Error sends any runtime error in this function here, whatever step had been reached. The End
' statement below then stops the whole program.
ErrorHandler:
        MsgBox("Error in Save Protocol. Error - " & Str(Err.Number) & ": " & ErrorToString, MsgBoxStyle.OkOnly, Security.Title)
        End ' no recovery from error

    End Function


    Private Sub PBPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBPrint.Click
        Dim FrmPrint As FmPrint
        Dim Trash As Short

        ' Printing needs at least one listed item and a valid protocol.
        If LBExercise.Items.Count < 1 Then
            Beep()
            MsgBox("You must have at least one exercise in order to print.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        If Not ValidateProtocol() Then Exit Sub

        ' Saves first unless the protocol is an original. The result lands in Trash and is not
        ' checked, so printing continues whether or not anything was written.
        If Not ((CBool(IIf(GetReg("Matrix", "False") = "True", True, False)) Or GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True") And Not (GetReg("Office", "MASTER") = "MASTER") And (Trim(EnOffice.Text) = "MASTER")) Then Trash = SaveProt()
        ' Before FmPrint gets the collection: reorder the items, attach the comment, refresh them
        ' with GetFromDB(False), and drop duplicates against the list. GetUseInfo decides whether
        ' the print dialog opens.
        Exercises.Reorder()
        Exercises.Comment = EnComment.Text
        Exercises.GetFromDB(False)
        Exercises.RemoveDupExercises(True, LBExercise)
        If Exercises.GetUseInfo Then
            FrmPrint = New FmPrint
            FrmPrint.Exercises = Exercises
            FrmPrint.ShowDialog(Me)
            If Exercises.GetCount < 1 Then Close()
        End If
    End Sub


    Private Sub PBRestore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBRestore.Click

        ' Reloading discards in-memory edits; a protocol that was never saved has nothing to
        ' reload from.
        If ProtNum > -1 Then
            Call RestoreProtocol()
            Changed = False
        Else
            MsgBox("Only protocols which have been saved can be restored.", MsgBoxStyle.OkOnly, Security.Title)
        End If

    End Sub


    Private Sub PBSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBSave.Click

        ' Saving needs a non-original protocol, at least one listed item and a passing
        ' ValidateProtocol. The confirmation appears only when SaveProt returns nonzero.
        If (CBool(IIf(GetReg("Matrix", "False") = "True", True, False)) Or GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True") And Not (GetReg("Office", "MASTER") = "MASTER") And (Trim(EnOffice.Text) = "MASTER") Then
            MsgBox("Original protocols may not be changed. Create a new protocol to achieve the desired result.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If
        If LBExercise.Items.Count < 1 Then
            MsgBox("Unable to save Protocol because it has no exercises.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        If ValidateProtocol() Then
            If Not SaveProt() = 0 Then
                MsgBox("Protocol Saved.", MsgBoxStyle.OkOnly, Security.Title)
            End If
        End If

    End Sub


    Private Sub PBUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBUp.Click
        Dim LastPos As Short

        If LBExercise.SelectedIndex = -1 Then
            Beep()
            MsgBox("You must select an exercise in the list to move it up.", MsgBoxStyle.OkOnly, Security.Title)
            LBExercise.Focus()
            PBUp.Focus()
            Exit Sub
        End If
        If LBExercise.SelectedIndex = 0 Then
            Beep()
            MsgBox("This exercise is already at the top of the list.", MsgBoxStyle.OkOnly, Security.Title)
            LBExercise.Focus()
            PBUp.Focus()
            Exit Sub
        End If
        ' This guard blocks only a selected topic; the item above is not checked.
        If Exercises.IsTopic(LBExercise.SelectedIndex) Then
            MsgBox("Education Topics may not be moved.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        ' The target index is taken before the move because FormatList resets the selection to 0.
        ' For example, moving item 3 up reselects item 2.
        LastPos = LBExercise.SelectedIndex - 1
        Exercises.MoveUp(LBExercise.SelectedIndex)
        Call FormatList()
        LBExercise.SelectedIndex = LastPos
        Changed = True
    End Sub


    Private Sub PBView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBView.Click
        Dim FmPatEd As FmPatEd

        If LBExercise.SelectedIndex < 0 Then
            MsgBox("An exercise must be selected before it can be viewed.", MsgBoxStyle.OkOnly, Security.Title)
        Else
            ' Exercises open in FmView with saving forced, and Changed is set after the dialog
            ' closes. Topics open in FmPatEd by their TextNumber, which leaves Changed as it was.
            If Exercises.IsExercise(LBExercise.SelectedIndex) Then
                Dim View As New FmView
                View.Exercise = Exercises.GetExercise(CShort(LBExercise.SelectedIndex))
                View.ForceSaveFlag = True
                View.IsProtocol = True
                View.ShowDialog(Me)
                Changed = True
            Else
                FmPatEd = New FmPatEd
                FmPatEd.ViewStand = Exercises.GetTopic(LBExercise.SelectedIndex).TextNumber
                FmPatEd.ShowDialog()
            End If
        End If
    End Sub


    ''' <summary>
    ''' For a saved protocol, rebuilds the form from storage in this order: header fields from the
    ''' 'P' Exercise row, search flags, Both_Flag, then the ordered exercises and topics. With
    ''' ProtNum -1 it keeps whatever collection is already in Exercises. In both cases
    ''' GetFromDB(True) runs before FormatList.
    ''' </summary>
    Public Sub RestoreProtocol()
        Dim Rds As New CADORecordset
        Dim I As Integer
        Dim SQL As String
        Dim Purpose As String

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        LBExercise.Items.Clear()
        If ProtNum > -1 Then
            Exercises = New CExercises 'remove all exercise from current protocol.
            SQL = "Select * from Exercise where Exercise_Code = 'P' and Exercise_Counter =" & Str(ProtNum)
            Rds.Open(SQL, DB, False)
            Me.Text = "Edit Protocol - " & Rds.Fields("Exercise_Short_Description").value
            EnShort.Text = Rds.Fields("Exercise_Short_Description").value
            EnDescription.Text = Rds.Fields("Exercise_Description").value
            EnOffice.Text = Rds.Fields("Office_Code").value


            Purpose = ""
            For I = 0 To Rds.Fields().Count - 1
                ' Any column whose name ends in "FLAG", in any case, and whose value is True adds
                ' text of the form "[Name] = value," to the string given to SetCriteria.
                If Rds.Fields(I).Name.Substring(Len(Rds.Fields(I).Name) - 4, 4).ToUpper = "FLAG" Then
                    If Not IsDBNull(Rds.Fields(I).Value) Then
                        If Rds.Fields(I).Value = True Then
                            Purpose = Purpose & "[" & Rds.Fields(I).Name & "] = " & Rds.Fields(I).Value & ","
                        End If
                    End If
                End If
            Next

            CSearchGroups.SetCriteria(Purpose)

            If Not Rds.Fields("Both_Flag").value = 0 Then
                CBBoth.Checked = True
            Else
                CBBoth.Checked = False
            End If

            ' Select exercises and topics in order.
            SQL = "Select A.Exercise_Description, B.Exercise_Seq, A.Office_Code, A.Exercise_Counter, A.Exercise_Code, "
            SQL = SQL & "0, 0, B.KCriteria, B.ICD9, Protocol_Counter, Comment, Program "
            SQL = SQL & "from Exercise A, Protocol B Where "
            SQL = SQL & "A.Exercise_Counter = B.Exercise_Counter and A.Exercise_Code = B.Exercise_Code "
            SQL = SQL & "and B.Standard_Flag = 0 and A.Exercise_Code <> 'P' "
            SQL = SQL & "and B.Protocol_Counter = " & Str(ProtNum) & " "
            ' The first half lists this protocol's exercise rows (Standard_Flag 0, non-'P' codes).
            ' The second half lists its topic rows from Standard_Text, with code 'S', -1 in column
            ' 5 and program 'M'. Order by 2 sorts the combined rows by Exercise_Seq.
            SQL = SQL & "Union "
            SQL = SQL & "Select B.Description, A.Exercise_Seq, B.Office_Code, "
            SQL = SQL & "B.Text_Counter, 'S', -1, 0, '', A.ICD9, Protocol_Counter, Comment, 'M' "
            SQL = SQL & "from Protocol A, Standard_Text B Where "
            SQL = SQL & "A.Exercise_Counter=B.Text_Counter "
            SQL = SQL & "and A.Standard_Flag <> 0 "
            SQL = SQL & "and A.Protocol_Counter = " & Str(ProtNum) & " "
            SQL = SQL & "Order by 2"
            Rds.Open(SQL, DB, False)
            While Not Rds.EOF()
                ' Column 5 is -1 only in the Standard_Text half, so it marks topics. Column 3
                ' carries the exercise or text counter.
                If Rds.Fields(5).Value = -1 Then
                    Exercises.AddTopic(CInt(Rds.Fields(3).Value))
                Else
                    Exercises.AddExercise(CInt(Rds.Fields(3).Value), Rds.Fields(4).Value, False, "M", ProtNum)
                End If
                ' ICD9 and the comment end up holding the values from the last row that has them.
                If Not IsDBNull(Rds.Fields(8).Value) Then EnICD9.Text = Rds.Fields(8).Value
                If Not IsDBNull(Rds.Fields(10).Value) Then
                    If Len(Rds.Fields(10).Value) > 0 Then EnComment.Text = Rds.Fields(10).Value
                End If
                Rds.MoveNext()
            End While
            Rds.Close()

            If Exercises.GetCount > 0 Then 'get comment from protocol rather than exercise.
                ' Only the row with Exercise_Seq 0 is read, and it overrides any comment picked up
                ' in the loop.
                SQL = "Select Comment from Protocol where Exercise_Seq = 0 and Protocol_Counter = "
                SQL = SQL & CStr(ProtNum)
                Rds.Open(SQL, DB, False)
                If Not Rds.EOF Then
                    If Not IsDBNull(Rds.Fields(0).Value) Then EnComment.Text = Rds.Fields(0).Value
                End If
                Rds.Close()
            End If

        End If

        'restore the temp exercise objects.
        Exercises.GetFromDB(True)

        Call FormatList()
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default


    End Sub


    Public Function ValidateProtocol() As Boolean

        ' DeQuote's results are written back into the text boxes, which can raise TextChanged and
        ' mark the form changed before any check runs.
        EnShort.Text = DeQuote(EnShort.Text, True)
        EnDescription.Text = DeQuote(EnDescription.Text, True)

        ' Returns False at the first failed rule: name or description empty, no body area, or an
        ' empty office code when Matrix, Kindred or Physio is "True".
        If Len(Trim(EnDescription.Text)) < 1 Or Len(Trim(EnShort.Text)) < 1 Then
            Beep()
            MsgBox("You must enter a protocol description and name in order to save the protocol.", MsgBoxStyle.OkOnly, Security.Title)
            Return False 'error
        End If


        If Not CSearchGroups.HasOneFlag Then
            Beep()
            MsgBox("You must select a body area for protocol search criteria.", MsgBoxStyle.OkOnly, Security.Title)
            Return False
        Else
            If (CBool(IIf(GetReg("Matrix", "False") = "True", True, False)) Or GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True") And Len(Trim(EnOffice.Text)) < 1 Then
                MsgBox("You must enter a valid Office Code.", MsgBoxStyle.OkOnly, Security.Title)
                Return False
            Else
                Return True
            End If
        End If


    End Function


    Private Sub PBPromote_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBPromote.Click
        Dim Parent As String
        Dim SQL As String

        ' Moves the stored header to GetMatrixParent's office at once through DC.Execute, outside
        ' the save flow and without setting Changed. An empty parent means there is nothing
        ' higher.
        Parent = GetMatrixParent(EnOffice.Text)

        If Parent = "" Then
            MsgBox("You are already at the top.")
        Else
            SQL = "Update Exercise Set Office_Code = '" & DBQuote(Parent) & "' where Exercise_Counter = "
            SQL = SQL & CStr(ProtNum) & " and Exercise_Code = 'P'"
            DC.Execute(SQL)
            EnOffice.Text = Parent
        End If

    End Sub


    Private Sub PBPromoteTop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBPromoteTop.Click
        Dim Top, SQL As String

        ' Same as PBPromote, but moves straight to GetMatrixTop's office with no empty check.
        Top = GetMatrixTop()

        SQL = "Update Exercise Set Office_Code = '" & DBQuote(Top) & "' where Exercise_Counter = "
        SQL = SQL & CStr(ProtNum) & " and Exercise_Code = 'P'"
        DC.Execute(SQL)
        EnOffice.Text = Top

    End Sub

    Private Sub CBBoth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Changed = True
    End Sub

    Private Sub EnComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnComment.TextChanged
        Changed = True
    End Sub

    Private Sub MMenu_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MMenu.Popup
        Dim M As MenuItem

        ' turn menu on/off
        If LBExercise.SelectedIndex = -1 Then
            For Each M In MMenu.MenuItems
                M.Enabled = False
            Next
        Else
            For Each M In MMenu.MenuItems
                M.Enabled = True
            Next

            ABWarmUp.Checked = False
            ABWarmUp.Enabled = True
            ABWorkout.Checked = False
            ABWorkout.Enabled = True
            ABCoolDown.Checked = False
            ABCoolDown.Enabled = True

            ' A position that is neither an exercise nor a topic disables everything again. A
            ' topic keeps everything except the three program items. An exercise gets exactly one
            ' program item checked: "U" is warm up, "C" is cool down, and anything else is
            ' workout.
            If Not Exercises.IsExercise(LBExercise.SelectedIndex) Then
                If Not Exercises.IsTopic(LBExercise.SelectedIndex) Then
                    ' Disable all menu items.
                    For Each M In MMenu.MenuItems
                        M.Enabled = False
                    Next
                Else
                    ' Disable Warm up, Work out, Cooldown.
                    ABWarmUp.Enabled = False
                    ABWorkout.Enabled = False
                    ABCoolDown.Enabled = False
                End If
            Else
                ' Check one of warm up, work out or cooldown.
                If Exercises.GetProgram(LBExercise.SelectedIndex) = "U" Then
                    ABWarmUp.Checked = True
                ElseIf Exercises.GetProgram(LBExercise.SelectedIndex) = "C" Then
                    ABCoolDown.Checked = True
                Else
                    ABWorkout.Checked = True
                End If
            End If


        End If
    End Sub

    Private Sub ABUser_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Pra As Integer
        Dim M As MenuItem
        Dim SQL As String


        M = CType(sender, MenuItem)
        ' Index 0 ("All Users") stores practitioner -1. Index k walks k - 1 records from the
        ' first; for example, index 3 moves twice and reads the third practitioner's code. This
        ' matches the order in which Load built the menu.
        If M.Index = 0 Then
            Pra = -1
        Else
            DsPractitioner.MoveFirst()
            Pra = 0
            While Pra <> M.Index - 1
                DsPractitioner.MoveNext()
                Pra = Pra + 1
            End While
            Pra = DsPractitioner.Fields("Practitioner_Code").value
        End If

        ' Adds a Favorites row linking that practitioner to the selected exercise's counter and
        ' code.
        SQL = "Insert into Favorites (Practitioner_Code, Exercise_Counter, Exercise_Code) "
        SQL = SQL & "Values (" & Pra & ", "
        SQL = SQL & Exercises.GetExercise(LBExercise.SelectedIndex).Exercise_Counter.ToString & ", '"
        SQL = SQL & Exercises.GetExercise(LBExercise.SelectedIndex).Exercise_Code & "')"
        Try
            DC.Execute(SQL)
        Catch ex As Exception
            ' nothing to do, the favorite already exists in the db.
        End Try

    End Sub

    Private Sub ABRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABRemove.Click
        ' The context-menu items call the button handlers, so both paths share the same guards.
        PBDelete_Click(Me, Nothing)
    End Sub

    Private Sub ABMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABMoveUp.Click
        PBUp_Click(Me, Nothing)
    End Sub

    Private Sub ABMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABMoveDown.Click
        PBDown_Click(Me, Nothing)
    End Sub

    Private Sub ABViewEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABViewEdit.Click
        PBView_Click(Me, Nothing)
    End Sub

    Private Sub ABWarmup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABWarmUp.Click
        ChangeExercise("U")
    End Sub

    Private Sub ABWorkout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABWorkout.Click
        ChangeExercise("M")
    End Sub

    Private Sub ABCoolDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABCoolDown.Click
        ChangeExercise("C")
    End Sub


    ''' <summary>
    ''' Sets the selected exercise's Program to "U", "M" or "C". An empty description triggers
    ''' GetFromDB(False) and a fresh lookup before ExerciseName is used for the label. The label is
    ''' edited in place, then Reorder and RepopulateLB rebuild the list; those two calls run even
    ''' when a topic is selected.
    ''' </summary>
    Private Sub ChangeExercise(ByVal T As String)
        Dim Exercise As CExercise

        If Exercises.IsExercise(LBExercise.SelectedIndex) Then
            Exercise = Exercises.GetExercise(LBExercise.SelectedIndex)
            If Exercise.Exercise_Description = "" Then
                Exercises.GetFromDB(False)
                Exercise = Exercises.GetExercise(LBExercise.SelectedIndex)
            End If
            Exercise.Program = T
            Changed = True
            If T = "U" Then
                LBExercise.Items.Item(LBExercise.SelectedIndex) = "Warm Up - " & Exercise.ExerciseName
            ElseIf T = "M" Then
                LBExercise.Items.Item(LBExercise.SelectedIndex) = Exercise.ExerciseName
            Else
                LBExercise.Items.Item(LBExercise.SelectedIndex) = "Cool Down - " & Exercise.ExerciseName
            End If
        End If
        Exercises.Reorder()
        Exercises.RepopulateLB(LBExercise)
    End Sub


    Private Sub PBPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBPic.Click
        ' PBPic is made visible only in the HasColorPics branch of
        ' LBExercise_SelectedIndexChanged. The description passed on is the list text, including
        ' any warm-up or cool-down prefix.
        Dim ColorPicsForm As New FmColorPics

        With CType(Exercises.GetExercise(LBExercise.SelectedIndex), CExercise)
            ColorPicsForm.Exercise_Code = .Exercise_Code
            ColorPicsForm.Exercise_Counter = .Exercise_Counter
        End With

        ColorPicsForm.Exercise_Description = CStr(LBExercise.SelectedItem)

        ColorPicsForm.ShowDialog(Me)
    End Sub
End Class
