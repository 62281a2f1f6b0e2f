' Builds one tab page that searches the Standard_Text table for education topics and lets the user
' add results to the exercise program shown on the host form. The constructor lays out controls in
' a fixed order: the check-box group (only for ordinary tabs), then the result list, then the
' buttons, then the context menu. Each layout step reads positions from controls created before
' it. Search fills the list box from the DsStandard recordset in the same row order, so every
' later action finds its record by stepping through DsStandard to the selected list index. Tab ids
' -11 and -14 skip the check boxes and show a fixed query as soon as they are built.
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors

'Education Topic Tabs Class is used to build a combination of check boxes and ListBoxes
Public Class CTabTopic
    Implements ITab


#Region "Variables"
    ''' <summary>
    ''' Holds the rows from the most recent Search, in the same order as the list box items; it
    ''' stays Nothing until the first search that runs a query.
    ''' </summary>
    Dim DsStandard As CADORecordset
    Dim Exercises As CExercises
    Dim IsFBase As Boolean
    ''' <summary>
    ''' Host form, accessed late-bound; LBSelect and ClearSelect are called on it.
    ''' </summary>
    Dim BForm As Object
    ''' <summary>
    ''' -11 and -14 select the fixed-list layouts, with no check boxes and no Clear or Delete
    ''' buttons; any other value builds the check-box layout.
    ''' </summary>
    Dim TabId As Int16 'Unique ID for the strip to determine populate types
    Dim TTip As ToolTip
    Dim Menu As ContextMenu
    Dim ABView, ABFavorite As MenuItem
    ''' <summary>
    ''' Declared with 22 slots (0 to 21); FormatETopics fills slots 0 to 20, and AddGroup only reads
    ''' those.
    ''' </summary>
    Dim ETopics(21) As EdTopics
    Dim G As UltraGroupBox
    Dim TP As UltraTabPageControl
    Dim LB As ListBox
    Dim PBClear As Button
    Dim PBView As Button
    Dim PBDelete As Button
#End Region

#Region "HandleDragDrop"
    Private Sub LB_GiveFeedback(ByVal sender As System.Object, _
        ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
        ' Turns off the default drag cursors so the cursor set on the next line shows during the
        ' whole drag started in LB_MouseDown.
        e.UseDefaultCursors = False
        System.Windows.Forms.Cursor.Current = PicCursor
    End Sub
#End Region

#Region "ITab Routines"
    Public ReadOnly Property TPName() As String Implements ITab.TPName
        Get
            ' Returns the name the constructor assigned, which depends on the tab id.
            Return TP.Name
        End Get
    End Property
    Sub RefreshMenu() Implements ITab.RefreshMenu
        'This patient tab never applies to the menu routines
        If IsFBase = False Then Exit Sub
        ' These undo and search-list items belong to the host base form, so they are only touched
        ' when the constructor found the parent form is named "FmBase".
        FBase.ABUndo.Enabled = False
        FBase.ABSearchList0.Enabled = False
        FBase.ABSearchList1.Enabled = False
        FBase.ABSearchList2.Enabled = False
        FBase.ABSearchList0.Checked = False
        FBase.ABSearchList1.Checked = False
        FBase.ABSearchList2.Checked = False
        FBase._ABSearchName_0.Enabled = False
        FBase._ABSearchName_1.Enabled = False
        FBase._ABSearchName_0.Checked = False
        FBase._ABSearchName_1.Checked = False
    End Sub
    Sub UpdateExercises(ByRef Exers As CExercises) Implements ITab.UpdateExercises
        ' Later adds go through this new collection, including the 75-item limit check in
        ' MoveStandardRow.
        Exercises = Exers
    End Sub
#End Region

#Region "Format Tab"
    ''' <summary>
    ''' Name is the check-box caption; Flag is a Standard_Text column name that AddGroup stores in
    ''' the box Tag and Search puts straight into the WHERE clause.
    ''' </summary>
    Private Structure EdTopics
        Dim Name As String
        Dim Flag As String
    End Structure
    ''' <summary>
    ''' The array order sets the order the check boxes are laid out, filling each column from top to
    ''' bottom.
    ''' </summary>
    Private Sub FormatETopics()
        ETopics(0).Name = "ADL"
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
        ETopics(8).Name = "Miscellaneous"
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
#End Region

#Region "Add Groups"
    Private Sub AddGroup()
        Dim CB As UltraCheckEditor
        Dim ThisGraphic As Graphics
        Dim I, MaxWidth, StartX, StartY, NumRows As Int32

        StartX = 10
        MaxWidth = 0
        StartY = 25
        CB = Nothing
        NumRows = 4

        'Create the Group
        G = New UltraGroupBox
        G.Name = "GEdTopics"
        G.Text = "Education Topics Criteria:"
        G.Top = 10
        ' With 4 rows this is 4 * 24 + 20 = 116, which leaves room for boxes placed at Y 25, 47,
        ' 69 and 91, each 17 high.
        G.Height = (NumRows * 24) + 20
        G.ForeColor = Color.Black
        G.BorderStyle = GroupBoxBorderStyle.RoundedCorner
        G.Appearance.BackColor = Color.White
        G.Appearance.BackColor2 = Color.White
        G.CaptionAlignment = GroupBoxCaptionAlignment.BaseLine
        G.HeaderAppearance.ForeColor = Color.FromArgb(2, 104, 159)
        G.HeaderAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
        G.HeaderAppearance.FontData.SizeInPoints = 10

        'Load the Education Topic criteria values and flags
        FormatETopics()

        'Get this graphic so that we can measure the check box text lengths
        ThisGraphic = TP.CreateGraphics()

        'Create the check boxes and add them to the group box
        For I = 0 To ETopics.GetUpperBound(0) - 1
            CB = New UltraCheckEditor
            CB.Name = "CB" & I
            CB.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(New Size(18, 18), _
              My.Resources.Uncheck, My.Resources.checked, My.Resources.Uncheck, My.Resources.checked, _
              My.Resources.Uncheck, My.Resources.checked, My.Resources.Uncheck, My.Resources.checked, _
              My.Resources.Uncheck, My.Resources.checked)
            CB.Text = ETopics(I).Name

            CB.Tag = ETopics(I).Flag
            CB.Left = StartX
            CB.Top = StartY
            ' The 23 extra pixels leave room for the 18 by 18 glyph beside the measured caption.
            CB.Width = ThisGraphic.MeasureString(ETopics(I).Name, CB.Font).Width + 23
            'Maximum Width needed on left side
            CB.Height = 17
            CB.ForeColor = Color.Black
            AddHandler CB.CheckedChanged, AddressOf CB_Click
            G.Controls.Add(CB)
            If CB.Width > MaxWidth Then
                MaxWidth = CB.Width
            End If
            'Start a new column after NumRows rows
            If (I + 1) Mod NumRows = 0 Then
                StartX = StartX + MaxWidth + 5
                StartY = 25
                ' MaxWidth is kept only when the final box also ends a column, so the group-width
                ' calculation below can still use it; with 21 boxes the last box (index 20) is
                ' alone in its column and MaxWidth is already its own width.
                If I <> (ETopics.GetUpperBound(0) - 1) Then MaxWidth = 0 'Don't zero if we are on the last row
            Else
                StartY = CB.Top + CB.Height + 5
            End If
        Next
        ' CB is the last box created, so its Left plus the width of its column marks the right
        ' edge of the group.
        G.Width = CB.Left + MaxWidth + 5
        ' Centers the group on the tab page; Resize repeats this when the page size changes.
        G.Left = (TP.Width - G.Width) \ 2
        ThisGraphic.Dispose()
        TP.Controls.Add(G)
    End Sub
#End Region

#Region "CheckBoxClick"
    Private Sub CB_Click(ByVal sender As System.Object, ByVal E As System.EventArgs)
        ' Runs on every check-state change, including each box that Clear unchecks, so the list
        ' always follows the current boxes.
        Search()
    End Sub
#End Region

#Region "Search"
    Private Sub Search()
        Dim CB As UltraCheckEditor
        Dim Value As Boolean = False
        Dim SQl As String
        Cursor.Current = Cursors.WaitCursor

        'Initialize the Search String
        SQl = "Select Text_Counter, Description, FileName, Office_Code from Standard_Text where "
        SQl = SQl & "Language_Code = 0 And ("

        'Education Topics have all the Theraband information in it, thus they are done separately
        If TabId = -14 Then
            SQl = SQl & "Text_Counter in (183,184,185) or "
            Value = True
        ElseIf TabId = -11 Then
            SQl = SQl & "(Theraband_Flag <> 0 and Text_Counter not in (183,184,185)) or "
            Value = True
        Else
            ' Every control in the group is an UltraCheckEditor created by AddGroup; each checked
            ' box adds the flag column held in its Tag.
            For Each CB In G.Controls
                If CB.CheckState = CheckState.Checked Then
                    SQl = SQl & CB.Tag & " <> 0 or "
                    Value = True
                End If
            Next
        End If
        'Subtract the last OR characters from the search string and order the Ed Topics alphabetically
        SQl = SQl.Substring(0, Len(SQl) - 4) & ") order by Description"

        'Clear the listbox items
        LB.Items.Clear()

        If Value = False Then Exit Sub

        If DsStandard Is Nothing Then DsStandard = New CADORecordset
        ' Replaces the earlier rows in DsStandard; from here on, list index N matches recordset
        ' row N.
        DsStandard.Open(SQl, DB, False)

        While Not DsStandard.EOF
            LB.Items.Add(DsStandard.Fields("Description").Value)
            DsStandard.MoveNext()
        End While

        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region "View Edit"
    Private Sub PBView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim I As Int16 = 0

        If LB.SelectedIndex = -1 Then
            MsgBox("An Education Topic must be selected to be viewed.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        ' Steps from the first row to the row matching the list selection, which works because
        ' Search added the items in recordset order.
        DsStandard.MoveFirst()
        While I <> LB.SelectedIndex
            I = I + 1
            DsStandard.MoveNext()
        End While

        Dim EditStand As New FmPatEd
        ' The dialog receives the topic's Text_Counter; the list is searched again afterwards so
        ' edits to the description show up.
        EditStand.ViewStand = DsStandard.Fields("Text_Counter").Value
        EditStand.ShowDialog()
        Search()
    End Sub
#End Region

#Region "Delete"
    Private Sub PBDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SQL As String
        Dim Ds As New CADORecordset
        Dim Confirm, I As Int16
        On Error GoTo ErrorHandler

        If LB.SelectedIndex < 0 Then
            MsgBox("A education topic row must be selected before it can be deleted.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        ' MsgBox returns a MsgBoxResult, stored in an Int16 and compared with MsgBoxResult.No.
        Confirm = MsgBox("This action will remove the education topic from your program permanently. Are you sure you wish to delete this item?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Security.Title)
        If Confirm = MsgBoxResult.No Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        DsStandard.MoveFirst()
        I = 0
        While I <> LB.SelectedIndex
            I = I + 1
            DsStandard.MoveNext()
        End While

        ' When any of the three registry flags is "True" and this office is not "MASTER", rows
        ' whose Office_Code is "MASTER" cannot be deleted.
        If ((GetReg("Matrix", "False") = "True" Or GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True") And Not GetReg("Office", "MASTER") = "MASTER") And DsStandard.Fields("Office_Code").Value = "MASTER" Then
            MsgBox("Original Education Topics may not be deleted.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        'Check to see if topic exists in a protocol
        SQL = "Select Count(*) from Protocol where Exercise_Counter = "
        ' Str puts a leading space before positive numbers, so Trim removes it before the value
        ' joins the SQL.
        SQL = SQL & Trim(Str(DsStandard.Fields("Text_Counter").Value)) & " and Standard_Flag = True"
        Ds.Open(SQL, DB, False)
        If Not IsDBNull(Ds.Fields(0).Value) Then
            If Ds.Fields(0).Value > 0 Then
                Confirm = MsgBox("This Education Topic exists in " & Trim(Str(Ds.Fields(0).Value)) & " protocol(s).  Do you still wish to delete it?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, Security.Title)
                If Confirm = MsgBoxResult.No Then
                    Ds.Close()
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If

                'Remove any orphans
                SQL = "Delete from Protocol where Exercise_Counter = "
                SQL = SQL & Trim(Str(DsStandard.Fields("Text_Counter").Value)) & " and Standard_Flag = True"
                ' Removes every protocol step that points at this topic before the topic itself is
                ' deleted.
                DC.Execute(SQL)

                'Remove Any tags from the Exercise table if the exercise is a protocol
                SQL = "SELECT DISTINCTROW Exercise.Exercise_Counter FROM Exercise LEFT JOIN "
                SQL = SQL & " Protocol ON Exercise.Exercise_Counter = Protocol.Protocol_Counter "
                SQL = SQL & " WHERE (Protocol.Protocol_Counter Is Null) and Exercise.Exercise_Code = 'P' "
                Ds.Open(SQL, DB, False)
                While Not Ds.EOF
                    SQL = "Delete from Exercise where Exercise_Code = 'P' and Exercise_Counter = " & Ds.Fields(0).Value
                    DC.Execute(SQL)
                    Ds.MoveNext()
                End While
            End If
        End If
        Ds.Close()

        'Delete the row
        SQL = "Delete from Standard_Text where Text_Counter = " & DsStandard.Fields("Text_Counter").Value
        DC.Execute(SQL)

        'Re-initialize the search and listbox
        Search()

        'Quick Screen the Search name in Fbase
        BForm.ClearSelect()
        Cursor.Current = Cursors.Default

        Exit Sub
ErrorHandler:
        MsgBox("Error in Education Topic Delete. Error: " & Str(Err.Number) & ": " & ErrorToString(), MsgBoxStyle.OkOnly, Security.Title)
        End

    End Sub
#End Region

#Region "Undo"
    Sub Undo() Implements ITab.Undo

    End Sub
#End Region

#Region "Clear"
    Sub Clear() Implements ITab.Clear
        Dim CB As UltraCheckEditor
        ' The fixed-list tabs have no group box (G is Nothing), so there is nothing to clear and
        ' their fixed results stay shown.
        If TabId = -11 Or TabId = -14 Then Exit Sub


        'Clear the listbox items
        LB.Items.Clear()

        For Each CB In G.Controls
            ' Each box that changes raises CB_Click, which runs Search; once nothing is checked
            ' the list stays empty.
            CB.Checked = False
        Next

    End Sub
    Private Sub PBClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Clear()
    End Sub
#End Region

#Region "AddButtons"
    Private Sub AddButtons()
        'Adds View Edit, Clear & Delete buttons
        PBView = New Button
        PBView.AccessibleDescription = "View Edit"
        PBView.ImageAlign = ContentAlignment.MiddleCenter
        ' The name includes the tab id, while Clear and Delete use fixed names because only the
        ' check-box tab creates them.
        PBView.Name = "PBView" & TabId
        PBView.Width = 111
        PBView.Height = 31
        PBView.FlatStyle = FlatStyle.Flat
        PBView.FlatAppearance.BorderSize = 0
        ' Only the vertical position is set here; Resize sets Left from the list box's right edge.
        PBView.Top = LB.Top
        PBView.Image = My.Resources._109x29ViewEdit
        AddHandler PBView.Click, AddressOf PBView_Click
        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(PBView, "View the selected topic")
        End If
        TP.Controls.Add(PBView)

        ' Clear and Delete exist only on the check-box tab, so Resize checks the same tab-id test
        ' before moving them.
        If TabId <> -11 And TabId <> -14 Then
            PBClear = New Button
            PBClear.Name = "PBClear"
            PBClear.AccessibleDescription = "Clear"
            PBClear.ImageAlign = ContentAlignment.MiddleCenter
            PBClear.FlatStyle = FlatStyle.Flat
            PBClear.FlatAppearance.BorderSize = 0
            PBClear.Width = 76
            PBClear.Height = 31
            PBClear.Left = PBView.Left
            ' Clear and Delete stack under View with 10 pixels between them.
            PBClear.Top = PBView.Top + PBView.Height + 10
            PBClear.Image = My.Resources._74x29Clear
            If GetReg("Bubble", "True") = "True" Then
                TTip.SetToolTip(PBClear, "Clear topics and criteria")
            End If
            AddHandler PBClear.Click, AddressOf PBClear_Click
            TP.Controls.Add(PBClear)

            'Delete Button
            PBDelete = New Button
            PBDelete.AccessibleDescription = "Delete"
            PBDelete.FlatAppearance.BorderSize = 0
            PBDelete.FlatStyle = FlatStyle.Flat
            PBDelete.Name = "PBDelete"
            PBDelete.ImageAlign = ContentAlignment.MiddleCenter
            PBDelete.Width = 91
            PBDelete.Height = 31
            PBDelete.Left = PBView.Left
            PBDelete.Top = PBClear.Top + PBClear.Height + 10
            PBDelete.Image = My.Resources._89x29Delete
            AddHandler PBDelete.Click, AddressOf PBDelete_Click
            If GetReg("Bubble", "True") = "True" Then
                TTip.SetToolTip(PBDelete, "Delete the selected Topic")
            End If
            TP.Controls.Add(PBDelete)
        End If
    End Sub
#End Region

#Region "AddListBox"
    Private Sub AddLB()
        'Adds the Search Results Listbox
        LB = New ListBox
        LB.BackColor = Color.White
        LB.Left = 10
        'Thera-Band and Biofreeze do not have check boxes and therefore have less space
        If TabId = -11 Or TabId = -14 Then
            LB.Top = 10
        Else
            LB.Top = G.Top + G.Height + 10
        End If
        ' The width is fixed here from the page width at build time, leaving 150 pixels on the
        ' right for the buttons; Resize changes only Height and Left.
        LB.Width = TP.Width - 150
        LB.Height = TP.Height - LB.Top - 10
        LB.ForeColor = Color.Black
        TP.Controls.Add(LB)

        AddHandler LB.DoubleClick, AddressOf LB_DoubleClick
        AddHandler LB.MouseDown, AddressOf LB_MouseDown
        AddHandler LB.KeyDown, AddressOf LB_KeyDown
        AddHandler LB.GiveFeedback, AddressOf LB_GiveFeedback

        If GetReg("Bubble", "True") = "True" Then
            TTip.SetToolTip(LB, "Double clicking or using the space bar will move the topic to the Print List. " & _
            "Using the arrow keys on the keyboard allows quick movement through the topics")
        End If
    End Sub
#End Region

#Region "AddMenu"
    Private Sub ABViewEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Reuses the View button handler, so the no-selection message and the re-search afterwards
        ' apply here too.
        PBView_Click(Me, Nothing)
    End Sub
    Private Sub ABFavorite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim SQL As String
        Dim I As Int16 = 0
        'Add to favorites for current user
        DsStandard.MoveFirst()
        While I <> LB.SelectedIndex
            I = I + 1
            DsStandard.MoveNext()
        End While
        SQL = "Insert into Favorites (Practitioner_Code, Exercise_Counter, Exercise_Code, UserId) "
        SQL = SQL & "Values (0, "
        SQL = SQL & DsStandard.Fields("Text_Counter").value.ToString() & ", 'T', '"
        ' Stores the current Windows account name with Practitioner_Code 0; apostrophes are
        ' doubled so the name fits inside the SQL string literal.
        SQL = SQL & Replace(System.Security.Principal.WindowsIdentity.GetCurrent().Name.ToString(), "'", "''") & "')"
        Try
            DC.Execute(SQL)
        Catch ex As Exception
        End Try

    End Sub
    Private Sub ABUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim P As Int32
        Dim I As Int16 = 0

        DsStandard.MoveFirst()
        While I <> LB.SelectedIndex
            I = I + 1
            DsStandard.MoveNext()
        End While

        'Get Practitioner Code
        Dim SQL As String
        Dim M As MenuItem

        M = CType(sender, MenuItem)
        ' Submenu item 0 is "All Users", which is saved as practitioner -1.
        If M.Index = 0 Then
            P = -1
        Else
            DsPractitioner.MoveFirst()
            I = 0
            'Only practitioners with a code above 1 are listed in the menu
            While DsPractitioner.Fields("Practitioner_Code").value <= 1 OrElse I <> M.Index - 1
                If DsPractitioner.Fields("Practitioner_Code").value > 1 Then I = I + 1
                DsPractitioner.MoveNext()
            End While
            P = DsPractitioner.Fields("Practitioner_Code").value
        End If
        SQL = "Insert into Favorites (Practitioner_Code, Exercise_Counter, Exercise_Code) "
        SQL = SQL & "Values (" & P & ", "
        SQL = SQL & DsStandard.Fields("Text_Counter").value.ToString() & ", 'T')"
        Try
            DC.Execute(SQL)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub MMSelect_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs)
        'Select Popup menu
        If LB.SelectedIndex = -1 Then
            ' Both items act on the selected list row, so they are offered only when a row is
            ' selected.
            ABView.Enabled = False
            ABFavorite.Enabled = False
        Else
            ABView.Enabled = True
            ABFavorite.Enabled = True
        End If
    End Sub
    Private Sub AddMenu()
        Menu = New ContextMenu
        AddHandler Menu.Popup, AddressOf MMSelect_Popup

        'Process Drop Down
        ABView = New MenuItem("View/Edit")
        AddHandler ABView.Click, AddressOf ABViewEdit_Click
        Menu.MenuItems.Add(ABView)

        ' When either registry flag is "True", the item saves the favorite for the current Windows
        ' user; otherwise it opens a submenu of "All Users" plus one entry per practitioner.
        If GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True" Then
            ABFavorite = New MenuItem("Add to Favorites", AddressOf ABFavorite_Click)
            Menu.MenuItems.Add(ABFavorite)
        Else
            ABFavorite = New MenuItem("Add to Favorites")
            Menu.MenuItems.Add(ABFavorite)
            ABFavorite.MenuItems.Add("All Users", AddressOf ABUser_Click)
            DsPractitioner.MoveFirst()
            While Not DsPractitioner.EOF
                ' The order these items are added in is the order ABUser_Click relies on when it
                ' maps a menu index back to a practitioner row.
                If DsPractitioner.Fields("Practitioner_Code").value > 1 Then
                    ABFavorite.MenuItems.Add(DsPractitioner.Fields("Practitioner_Name").value, AddressOf ABUser_Click)
                End If
                DsPractitioner.MoveNext()
            End While
        End If

        'Attach the menu to the listbox
        LB.ContextMenu = Menu
    End Sub
#End Region

#Region "Constructors"
    Sub New(ByVal TId As Int16, ByRef TB As UltraTab, ByRef Exers As CExercises)
        TabId = TId
        Exercises = Exers


        'Assign some routine variables
        TP = TB.TabPage
        TB.Appearance.ForeColor = Color.White
        TB.ActiveAppearance.ForeColor = Color.White
        If TabId = -14 Then
            TP.Text = "Biofreeze® Info"
            TP.Name = "TPBiofreezeInfo"
        ElseIf TabId = -11 Then
            TP.Text = "Thera-Band® Info"
            TP.Name = "TPTBandInfo"
        Else
            TP.Text = "Ed. Topics"
            TP.Name = "TPEducationTopics"
        End If
        ' The tab caption copies the page text chosen above.
        TB.Text = TP.Text
        If TB.TabControl.Parent.Name = "FmBase" Then IsFBase = True Else IsFBase = False
        BForm = TB.TabControl.Parent
        TTip = New ToolTip

        ' The layout calls must stay in this order: AddLB reads the group box position, AddButtons
        ' reads LB.Top, and AddMenu attaches to LB.
        If TId <> -11 And TId <> -14 Then  'Theraband and Biofreeze do not have check boxes and therefore have less space
            AddGroup()
        End If
        AddLB()
        AddButtons()
        AddMenu()

        ' The fixed-list tabs have no check boxes to start a search, so their query runs right
        ' away.
        If TabId = -11 Or TabId = -14 Then Search()
    End Sub
#End Region

#Region "Insert or Delete from the Program (S for Strings are easier to create from SQL select statements.)"
    ''' <summary>
    ''' S holds a list index as text, such as the string LB_MouseDown passes as drag data; Location
    ''' -1 means append.
    ''' </summary>
    Public Sub MoveSearchRow(ByVal S As String, Optional ByVal Location As Int16 = -1) Implements ITab.MoveSearchRow
        Dim I As Int16 = CInt(S)
        MoveStandardRow(I, Location)
    End Sub
    Public Sub MoveStandardRow(ByVal Index As Int16, ByVal Location As Int16)
        Dim I As Int16 = 0, T As CTopic

        ' Does nothing before any search has loaded rows, or when no row is selected.
        If DsStandard Is Nothing Or Index = -1 Then Exit Sub

        ' Adding is refused once exercises and topics together reach 75.
        If Exercises.GetCount >= 75 Then
            MsgBox("Unable to add more than 75 exercises/topics to an exercise program.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        Else
            DsStandard.MoveFirst()

            While I <> Index
                I = I + 1
                DsStandard.MoveNext()
            End While

            If Location = -1 Then 'Adds to the end of list
                ' The topic joins the exercise collection and the host form's LBSelect list at the
                ' same position, so the two stay aligned.
                T = Exercises.AddTopic(DsStandard.Fields("Text_Counter").Value)
                T.Description = DsStandard.Fields("Description").Value
                BForm.LBSelect.Items.Add(DsStandard.Fields("Description").Value)
                BForm.LBSelect.SelectedIndex = BForm.LBSelect.Items.Count - 1
            Else 'Insert into list
                ' Location is used as the index both for the collection insert and for the host
                ' list insert.
                T = Exercises.InsertTopic(DsStandard.Fields("Text_Counter").Value, Location)
                T.Description = DsStandard.Fields("Description").Value
                BForm.LBSelect.Items.Insert(Location, DsStandard.Fields("Description").Value)
                BForm.LBSelect.SelectedIndex = Location
            End If

            If IsFBase = True Then
                ' The picture page is rebuilt only when the host is the base form.
                FBase.CPicSelect.BuildPage(-1)
            End If

            ' Focus goes back to the result list so the user can keep moving with the arrow keys
            ' and adding more topics.
            LB.Focus()
        End If
    End Sub
#End Region

#Region "Events handling"
    Private Sub LB_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        MoveStandardRow(LB.SelectedIndex, -1)
    End Sub
    Private Sub LB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        Dim Code As Int16 = e.KeyCode
        If (Code = 13 Or Code = 32) And sender.SelectedIndex > -1 Then 'Enter or Space Bar
            MoveStandardRow(LB.SelectedIndex, -1)
        End If
    End Sub
    Private Sub LB_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' A left press starts a copy drag whose data is the selected index as a string; the
            ' call returns only after the drag is dropped or cancelled.
            sender.DoDragDrop(CStr(sender.SelectedIndex), DragDropEffects.Copy)
        End If

        If e.Clicks = 1 Then
        ElseIf e.Clicks = 2 Then
            MoveStandardRow(LB.SelectedIndex, -1)
        End If

    End Sub
#End Region

#Region "Form Resize"
    Sub Resize(ByVal R As Rectangle) Implements ITab.Resize
        If R.Width = 0 Then Exit Sub
        TP.Size = R.Size

        'Check if the tab width is less than the control width
        Dim Offset As Int32 = (R.Width - 750) \ 2
        If Offset < 0 Then Offset = 0

        If TabId <> -11 And TabId <> -14 Then
            ' The group box keeps the width AddGroup gave it, so only its centering changes.
            G.Left = (TP.Width - G.Width) \ 2
        End If

        LB.Height = TP.Height - LB.Top - 10
        LB.Left = 10 + Offset
        ' The buttons follow the list's new Left, because the list width itself never changes
        ' after construction.
        PBView.Left = LB.Left + LB.Width + 5
        If TabId <> -11 And TabId <> -14 Then
            PBClear.Left = LB.Left + LB.Width + 5
            PBDelete.Left = LB.Left + LB.Width + 5
        End If
    End Sub
#End Region

#Region "Miscellaneous ITab Routines"
    Public Function GetAcceptButton() As System.Windows.Forms.Button Implements ITab.GetAcceptButton
        ' This tab has no accept button, so the host gets Nothing.
        Return Nothing
    End Function
    Public Sub LBFocus() Implements ITab.LBFocus
        LB.Focus()
    End Sub
    Public Sub MenuChange() Implements ITab.MenuChange
    End Sub
    Public Sub ChangeSearchType(ByVal ClearFlag As Boolean, ByVal SearchFlag As Boolean) Implements ITab.ChangeSearchType
    End Sub
#End Region

End Class
