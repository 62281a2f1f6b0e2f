' Builds and runs the Favorites tab page (the Tabs row with TabId -17) inside a host tab control.
' The constructor reads default list and name styles from the database, then calls the builder
' methods in a fixed order, because later builders position their controls from ones made earlier.
' It then overrides those defaults from registry settings and sets the radio buttons to match.
' SearchType ("L", "N" or "P") and NameType ("A" or "C") are the state shared across the builders.
' The picture and label factories register each new control by name in keyed collections so it can
' be found later.
Partial Public Class CTabFavorite
    Implements ITab

    ''' <summary>
    ''' 22 slots (0 To 21): FormatETopics fills indices 0 through 20, and AddGroup loops to
    ''' GetUpperBound(0) - 1 = 20, so both cover the same 21 topics.
    ''' </summary>
    Private ETopics(0 To 21) As EdTopics
    Private TP As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private TB As Infragistics.Win.UltraWinTabControl.UltraTab
    Private Exercises As CExercises
    ''' <summary>
    ''' "A" for anatomical names or "C" for common names, matching RBNameType index 0 or 1.
    ''' </summary>
    Private NameType As String

    Private CSearchGroups As CSearchGroups
    Private TTip As ToolTip

    Private L As Label
    Private LCount As Label
    Private L1 As Infragistics.Win.Misc.UltraGroupBox
    Private CM As ComboBox
    Private CmSearch As ComboBox
    Private LSearch As Label
    Private GEd As Infragistics.Win.Misc.UltraGroupBox
    Private GListType As Infragistics.Win.Misc.UltraGroupBox
    Private RBListType As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Private GNameType As Infragistics.Win.Misc.UltraGroupBox
    Private RBNameType As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Private PBSearch As Button
    Private PBView As Button
    Private PBClear As Button
    Private PBRemove As Button
    Private PBNext As Button
    Private PBPrev As Button
    Private PBIM As Button
    Private PBSearchCrit As Button

    Private IM As Leadtools.WinForms.RasterImageViewer
    Private ImList As Leadtools.WinForms.RasterImageList
    Private TR As TreeView
    Private PHolder As GroupBox
    Private LB As ListBox

    Private DsExercises As New CADORecordset
    Private DsProtocols As New CADORecordset
    ''' <summary>
    ''' Vertical reference point; AddLabel places the count label 40 pixels below it.
    ''' </summary>
    Private BTop As Integer

    ''' <summary>
    ''' Keyed collections: AddPictures stores viewers in ImPic and AddLabels stores labels in LPic,
    ''' each under the caller's name, so a repeated name makes Collection.Add throw.
    ''' </summary>
    Private PBPic As New Collection
    Private ImPic As New Collection
    Private LPic As New Collection
    Private StartCounter As Short = 0
    Private PicCount As Short
    Private Menu As System.Windows.Forms.ContextMenu
    ''' <summary>
    ''' "L" = plain list, "N" = picture with name, "P" = picture only; these map to RBListType
    ''' indices 0, 1 and 2.
    ''' </summary>
    Private SearchType As String
    Private UndoFlag As Boolean = False
    ''' <summary>
    ''' True only when the tab control's parent is named "FmBase".
    ''' </summary>
    Private ParentFBase As Boolean
    ''' <summary>
    ''' Kept as Object, so any member access on it is late-bound.
    ''' </summary>
    Private BForm As Object
    Private ABBookmark As MenuItem
    Private ABView As MenuItem
    Private ABFavorite As MenuItem
    Private ABColor As MenuItem


    Private colorPics As Boolean = False

    Private paneSearch As Infragistics.Win.Misc.UltraPanel
    Private paneTP As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    ''' <summary>
    ''' Stays True until the last statement of New, so code that runs while the radio buttons are
    ''' first set can tell it is still loading.
    ''' </summary>
    Private onLoad As Boolean = True

    ''' <summary>
    ''' Reads "TPFavorite" once the constructor has renamed the page.
    ''' </summary>
    Public ReadOnly Property TPName() As String Implements ITab.TPName
        Get
            Return TP.Name
        End Get
    End Property

    ''' <summary>
    ''' Both ByRef arguments are only read; the tab and its page are kept in TB and TP for every
    ''' later builder.
    ''' </summary>
    Public Sub New(ByRef Tabctrl As Infragistics.Win.UltraWinTabControl.UltraTab, _
                   ByRef Exers As CExercises)
        Dim DsTabs As New CADORecordset
        Dim SQL As String

        TP = Tabctrl.TabPage
        TB = Tabctrl
        TB.Appearance.ForeColor = Color.White
        TB.ActiveAppearance.ForeColor = Color.White
        Exercises = Exers
        If TB.TabControl.Parent.Name = "FmBase" Then
            ParentFBase = True
        Else
            ParentFBase = False
        End If
        BForm = TB.TabControl.Parent
        ' Reads only the Default* columns below; a missing row for TabId -17 would fail at the
        ' first Fields access.
        SQL = "Select Name, Criteria, Description, DropDownFlag, MusclesFlag, "
        SQL = SQL & "PictureFlag, ProtocolFlag, MusclesGroupFlag, DefaultNameType, "
        SQL = SQL & "DefaultSearchType2, DefaultSearchType, DefaultNameType2 "
        SQL = SQL & "from Tabs where "
        SQL = SQL & "TabId = -17"
        DsTabs.Open(SQL, DB, False)
        TP.Name = "TPFavorite"
        TP.Text = "Favorites"
        TB.Text = TP.Text
        ' The "TBMain2" control uses the ...2 columns. Only the search-type column is
        ' null-checked: a null there gives "L" and "A" without the name column being read.
        If TB.TabControl.Name = "TBMain2" Then
            If IsDBNull(DsTabs.Fields("DefaultSearchType2").Value) Then
                SearchType = "L"
                NameType = "A"
            Else
                SearchType = DsTabs.Fields("DefaultSearchType2").Value
                NameType = DsTabs.Fields("DefaultNameType2").Value
            End If
        Else
            If IsDBNull(DsTabs.Fields("DefaultSearchType").Value) Then
                SearchType = "L"
                NameType = "A"
            Else
                SearchType = DsTabs.Fields("DefaultSearchType").Value
                NameType = DsTabs.Fields("DefaultNameType").Value
            End If
        End If
        DsTabs.Close()

        ' Matches the TabId used in the query and passed to CSearchGroups.
        TP.Tag = "-17"
        TTip = New ToolTip

        AddOptions()
        AddPullDown()
        'Add Search Criteria Box
        Me.CSearchGroups = New CSearchGroups(-17, paneTP, 1, IIf(paneTP.Height < 430, 1, 30), TP.Width, TP.Height, True)

        ' AddLabel reads PBPrev and BTop, so it must follow AddButtons. GEd is built last and
        ' hidden because CmSearch starts on "Exercises", not "Education Topics".
        AddDropDown()
        AddButtons()
        AddMenu()
        AddList()
        AddPic()
        AddLabel()
        AddSearchType()
        AddGroup()
        GEd.Visible = False
        ChangeSearchType(False, False)

        ' The registry style replaces the database default: "List" gives "L", "PicName" gives "N",
        ' and any other text gives "P". For example, "PicName" yields "N" and then CheckedIndex 1.
        SQL = GetReg("DefaultTabStyle", "PicName")
        If SQL = "List" Then
            SearchType = "L"
        Else
            SQL = GetReg("DefaultTabStyle", "PicName")
            If SQL = "PicName" Then
                SearchType = "N"
            Else
                SearchType = "P"
            End If
        End If
        ' Likewise replaces the database name type: only the exact text "True" gives "A"; anything
        ' else gives "C".
        SQL = GetReg("Anatomical", "True")
        If SQL = "True" Then
            NameType = "A"
        Else
            NameType = "C"
        End If
        ' Assigning CheckedIndex can raise the ValueChanged handlers wired in AddOptions, which
        ' happens while onLoad is still True.
        If SearchType = "L" Then
            RBListType.CheckedIndex = 0
        ElseIf SearchType = "N" Then
            RBListType.CheckedIndex = 1
        Else
            RBListType.CheckedIndex = 2
        End If
        If NameType = "A" Then
            RBNameType.CheckedIndex = 0
        Else
            RBNameType.CheckedIndex = 1
        End If
        onLoad = False
    End Sub

    ''' <summary>
    ''' The count label is added to TP rather than paneTP and starts hidden; it is left-aligned with
    ''' PBPrev, so PBPrev must already exist.
    ''' </summary>
    Private Sub AddLabel()
        LCount = New Label
        LCount.Name = "LFound"
        LCount.AutoSize = True
        LCount.Height = 20
        LCount.Top = BTop + 40
        LCount.Left = PBPrev.Left
        LCount.Tag = "LFound"
        LCount.Visible = False
        LCount.ForeColor = Color.Black
        TP.Controls.Add(LCount)

    End Sub

    ''' <summary>
    ''' Lays out a row from left to right: button at x=15 (width 162), list group at 15+162+10 = 187
    ''' (width 225), name group at 187+225+10 = 422. The radio sets are added to TP, not into the
    ''' group boxes, so each is offset by 28 down and 15 right and brought to the front to draw over
    ''' its box.
    ''' </summary>
    Private Sub AddOptions()


        'Add Search Criteria Button
        PBSearchCrit = New Button
        PBSearchCrit.Width = 162
        PBSearchCrit.Height = 44
        PBSearchCrit.Top = 2
        PBSearchCrit.Left = 15
        PBSearchCrit.Visible = True
        PBSearchCrit.Image = My.Resources._160x42ClickHereForSearchResults
        PBSearchCrit.FlatStyle = FlatStyle.Flat
        PBSearchCrit.FlatAppearance.BorderSize = 0
        PBSearchCrit.UseVisualStyleBackColor = False
        PBSearchCrit.BackColor = Color.FromArgb(232, 236, 238)
        AddHandler PBSearchCrit.Click, AddressOf PBSearchCrit_Click
        TP.Controls.Add(PBSearchCrit)

        'Add List Options Box
        GListType = New Infragistics.Win.Misc.UltraGroupBox
        GListType.Width = 225
        GListType.Height = 40
        GListType.Top = 3
        GListType.Left = PBSearchCrit.Left + PBSearchCrit.Width + 10
        GListType.Visible = True
        GListType.Text = "Search List Options:"
        GListType.UseAppStyling = False
        GListType.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.ColumnSet
        GListType.Font = New Font("Arial", 10)
        TP.Controls.Add(GListType)


        'Add List Options Radio Buttons (Inside Box)
        RBListType = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        RBListType.Width = 190
        RBListType.Height = 20
        RBListType.Top = GListType.Top + 28
        RBListType.Left = GListType.Left + 15
        RBListType.BackColor = Color.FromArgb(226, 230, 232)
        RBListType.Appearance.BackColorDisabled = Color.FromArgb(226, 230, 232)
        RBListType.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
        RBListType.UseOsThemes = Infragistics.Win.DefaultableBoolean.False
        RBListType.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        ' The insertion order fixes the indices 0/1/2 that the constructor maps to "L"/"N"/"P".
        RBListType.Items.Add(New Infragistics.Win.ValueListItem("List"))
        RBListType.Items.Add(New Infragistics.Win.ValueListItem("Pic w/ Name"))
        RBListType.Items.Add(New Infragistics.Win.ValueListItem("Picture"))
        RBListType.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(New Size(16, 16), My.Resources.RBUnchecked, My.Resources.RBChecked, My.Resources.RBUnchecked, My.Resources.RBChecked, _
                                                                              My.Resources.RBUnchecked, My.Resources.RBChecked, My.Resources.RBUnchecked, My.Resources.RBChecked, My.Resources.RBUnchecked, My.Resources.RBChecked)
        AddHandler RBListType.ValueChanged, AddressOf RBList_CheckedChanged
        TP.Controls.Add(RBListType)
        RBListType.BringToFront()

        'Add Name Options Box
        GNameType = New Infragistics.Win.Misc.UltraGroupBox
        GNameType.Width = 180
        GNameType.Height = 40
        GNameType.Top = GListType.Top
        GNameType.Left = GListType.Left + GListType.Width + 10
        GNameType.Font = New Font("Arial", 10)
        GNameType.UseAppStyling = False
        GNameType.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.ColumnSet
        GNameType.Visible = True
        GNameType.Text = "Search Name Options:"
        TP.Controls.Add(GNameType)

        'Add Name Option Radio Buttons (Inside Group Box)
        RBNameType = New Infragistics.Win.UltraWinEditors.UltraOptionSet
        RBNameType.Width = 150
        RBNameType.Height = 20
        RBNameType.Top = GNameType.Top + 28
        RBNameType.Left = GNameType.Left + 15
        RBNameType.BackColor = Color.FromArgb(226, 230, 232)
        RBNameType.Appearance.BackColorDisabled = Color.FromArgb(226, 230, 232)
        RBNameType.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
        RBNameType.UseOsThemes = Infragistics.Win.DefaultableBoolean.False
        RBNameType.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        ' Index 0 is anatomical ("A") and index 1 is common ("C").
        RBNameType.Items.Add(New Infragistics.Win.ValueListItem("Anatomical"))
        RBNameType.Items.Add(New Infragistics.Win.ValueListItem("Common"))
        RBNameType.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(New Size(16, 16), My.Resources.RBUnchecked, My.Resources.RBChecked, My.Resources.RBUnchecked, My.Resources.RBChecked, _
                                                                              My.Resources.RBUnchecked, My.Resources.RBChecked, My.Resources.RBUnchecked, My.Resources.RBChecked, My.Resources.RBUnchecked, My.Resources.RBChecked)
        AddHandler RBNameType.ValueChanged, AddressOf RBNameType_CheckedChanged
        TP.Controls.Add(RBNameType)
        RBNameType.BringToFront()

        'Add a separator line
        L1 = New Infragistics.Win.Misc.UltraGroupBox
        L1.Text = ""
        L1.UseAppStyling = False
        L1.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Standard
        ' With the name group at top 3 and height 40, the 2-pixel separator sits at 3 + 40 + 14 =
        ' 57.
        L1.Top = GNameType.Top + GNameType.Height + 14
        L1.Left = 15
        L1.Width = TP.Width - 30

        L1.BackColor = Color.FromArgb(164, 168, 171)    'DarkGray
        L1.Height = 2
        TP.Controls.Add(L1)

    End Sub

    ''' <summary>
    ''' "All Users" with code -1 always comes first, even when the query returns no rows. If either
    ''' registry flag is "True", it is the only entry; otherwise practitioners with code above 1
    ''' follow, sorted by name.
    ''' </summary>
    Private Sub PopulateStaff()
        Dim DsStaff As New CADORecordset
        Dim SQL As String
        Dim NewP As CPractitioner

        CM.Items.Clear()
        If GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True" Then
            NewP = New CPractitioner("All Users", -1)
            CM.Items.Add(NewP)
        Else
            SQL = "Select Practitioner_Name, Practitioner_Code from "
            SQL = SQL & "Practitioner where Practitioner_Code > 1 "
            SQL = SQL & "order by Practitioner_Name"
            DsStaff.Open(SQL, DB, False)
            NewP = New CPractitioner("All Users", -1)
            CM.Items.Add(NewP)
            Do Until DsStaff.EOF
                NewP = New CPractitioner(DsStaff.Fields("Practitioner_Name").value, DsStaff.Fields("Practitioner_Code").value)
                CM.Items.Add(NewP)
                DsStaff.MoveNext()
            Loop
            DsStaff.Close()
        End If
        ' Selecting index 0 makes "All Users" the starting choice in every branch.
        CM.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' The label and combo go on paneTP. "Education Topics" exists as item 2 only when
    ''' Security.Program is not "E".
    ''' </summary>
    Private Sub AddSearchType()
        LSearch = New Label
        LSearch.Text = "Search For:"
        LSearch.TextAlign = ContentAlignment.MiddleRight
        LSearch.Top = 5
        LSearch.AutoSize = True
        LSearch.ForeColor = Color.FromArgb(2, 104, 159)
        LSearch.Font = New Font("Arial", 10, FontStyle.Bold)
        LSearch.Left = 2
        paneTP.Controls.Add(LSearch)


        'Add a drop down list to pick who to search for
        CmSearch = New ComboBox
        CmSearch.DropDownStyle = ComboBoxStyle.DropDownList
        CmSearch.Height = 17
        CmSearch.Width = 125
        CmSearch.Left = LSearch.Left + LSearch.Width + 2
        CmSearch.Top = 5
        paneTP.Controls.Add(CmSearch)
        CmSearch.Items.Add("Exercises")
        CmSearch.Items.Add("Protocols")
        If Security.Program <> "E" Then
            CmSearch.Items.Add("Education Topics")
        End If
        CmSearch.SelectedIndex = 0
        ' The handler is attached after SelectedIndex = 0, so the initial selection does not raise
        ' it.
        AddHandler CmSearch.SelectedIndexChanged, AddressOf CmSearch_SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' Name becomes a checkbox caption and Flag becomes that checkbox's Tag in AddGroup.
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

    ''' <summary>
    ''' Arranges the 21 topic checkboxes into columns of 4 rows, giving the box height 4*24 + 20 =
    ''' 116. Rows sit at y = 25, 47, 69 and 91 (each step is 17 high + 5). Indices 0–19 fill five
    ''' columns and index 20 starts a sixth column on its own.
    ''' </summary>
    Private Sub AddGroup()
        Dim i As Integer
        Dim CB As Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Dim X1, Y1, MaxWidth As Integer
        Dim G As System.Drawing.Graphics
        Dim Rows As Integer

        X1 = 10
        Y1 = 25
        MaxWidth = 0
        i = 0
        CB = Nothing
        Rows = 4
        GEd = New Infragistics.Win.Misc.UltraGroupBox
        GEd.Name = "GEdTopics"
        GEd.Text = "Education Topics Criteria:"
        GEd.Top = 30
        GEd.Height = (Rows * 24) + 20
        GEd.ForeColor = Color.Black
        GEd.BorderStyle = Infragistics.Win.Misc.GroupBoxBorderStyle.Rounded
        GEd.Appearance.BackColor = Color.White
        GEd.Appearance.BackColor2 = Color.White
        GEd.CaptionAlignment = Infragistics.Win.Misc.GroupBoxCaptionAlignment.Far
        GEd.HeaderAppearance.ForeColor = Color.FromArgb(2, 104, 159)
        GEd.HeaderAppearance.FontData.Bold = Infragistics.Win.DefaultableBoolean.True
        GEd.HeaderAppearance.FontData.SizeInPoints = 10
        FormatETopics()
        ' A Graphics object from the tab page is needed to measure caption widths; it is disposed
        ' after the loop.
        G = TP.CreateGraphics
        For i = 0 To ETopics.GetUpperBound(0) - 1
            CB = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
            CB.Name = "CB" & i
            CB.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(New Size(18, 18), My.Resources.Uncheck, My.Resources.checked, My.Resources.Uncheck, My.Resources.checked, My.Resources.Uncheck, My.Resources.checked, My.Resources.Uncheck, My.Resources.checked, My.Resources.Uncheck, My.Resources.checked)
            CB.Text = ETopics(i).Name
            CB.Tag = ETopics(i).Flag
            CB.Left = X1
            CB.Top = Y1
            ' Text width plus 23 pixels leaves room for the 18-pixel glyph and its gap.
            CB.Width = CInt(G.MeasureString(ETopics(i).Name, CB.Font).Width + 23)
            CB.Height = 17
            CB.ForeColor = Color.Black
            GEd.Controls.Add(CB)
            If CB.Width > MaxWidth Then
                MaxWidth = CB.Width
            End If
            ' After every fourth box (i = 3, 7, 11, ...), the next column starts at x + widest box
            ' in this column + 5, and y goes back to 25.
            If (i + 1) Mod Rows = 0 Then
                X1 = X1 + MaxWidth + 5
                Y1 = 25
                ' MaxWidth is kept when the last box closes a column, so the width calculation
                ' after the loop still sees that column's width.
                If i <> ETopics.GetUpperBound(0) - 1 Then
                    MaxWidth = 0
                End If
            Else
                Y1 = CB.Top + CB.Height + 5
            End If
        Next
        ' Uses the last box's Left plus the widest box in the final column. With 21 topics that
        ' column holds only index 20, because MaxWidth was reset after index 19.
        GEd.Width = CB.Left + MaxWidth + 5

        ' Centers the box horizontally in the tab page using integer division.
        GEd.Left = (TP.Width - GEd.Width) \ 2
        G.Dispose()
        paneTP.Controls.Add(GEd)

    End Sub

    ''' <summary>
    ''' The combo is right-aligned at TP.Width - 125 - 15. Its label is placed 28 pixels to the left
    ''' of the combo, using the label's AutoSize width.
    ''' </summary>
    Private Sub AddDropDown()
        'Add a drop down list to pick the Practitioner that you want
        CM = New ComboBox
        CM.DropDownStyle = ComboBoxStyle.DropDownList
        CM.Height = 17
        CM.Width = 125
        CM.Left = TP.Width - CM.Width - 15
        CM.Top = 5
        paneTP.Controls.Add(CM)
        PopulateStaff()

        'Add a label for the Practitioner drop down list
        L = New Label
        L.Text = "Practitioner Name:"
        L.TextAlign = ContentAlignment.MiddleRight
        L.Top = 5
        L.AutoSize = True
        L.ForeColor = Color.FromArgb(2, 104, 159)
        L.Font = New Font("Arial", 10, FontStyle.Bold)
        L.Left = CM.Left - L.Width - 28
        paneTP.Controls.Add(L)
    End Sub

    ''' <summary>
    ''' Creates a label and registers it in LPic under Name without adding it to any container. A
    ''' repeated Name makes Collection.Add throw before the label is returned.
    ''' </summary>
    Private Function AddLabels(ByVal Name As String) As Label
        Dim NewL As Label

        NewL = New Label
        LPic.Add(NewL, Name)
        AddLabels = NewL
    End Function

    ''' <summary>
    ''' Creates a hidden viewer parented to TP and wires its mouse, key and drag-feedback events. It
    ''' registers the viewer in ImPic under Name, where a repeated Name throws.
    ''' </summary>
    Private Function AddPictures(ByVal Name As String) As Leadtools.WinForms.RasterImageViewer
        Dim NewIm As Leadtools.WinForms.RasterImageViewer

        NewIm = New Leadtools.WinForms.RasterImageViewer
        AddHandler NewIm.Click, AddressOf ImPic_ClickEvent
        AddHandler NewIm.MouseDown, AddressOf ImPic_MouseDown
        AddHandler NewIm.DoubleClick, AddressOf ImPic_DblClick
        AddHandler NewIm.KeyDown, AddressOf ImPic_KeyDownEvent
        AddHandler NewIm.GiveFeedback, AddressOf LB_GiveFeedback

        NewIm.Parent = TP
        NewIm.Tag = "ImPic"
        NewIm.Name = Name
        NewIm.BorderStyle = BorderStyle.FixedSingle
        NewIm.Visible = False
        NewIm.AutoScroll = False
        NewIm.SizeMode = Leadtools.RasterPaintSizeMode.FitAlways
        ' Menu is read at call time, so viewers made before the context menu exists get no menu.
        NewIm.ContextMenu = Menu
        ' Interactive mode None leaves clicks and drags to the handlers above, instead of built-in
        ' panning or zooming.
        NewIm.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None

        ImPic.Add(NewIm, Name)
        Return NewIm
    End Function
End Class
