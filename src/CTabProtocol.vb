' Builds and runs one protocol search tab. The constructor reads the tab's settings from the Tabs
' table, lays out a criteria pane, buttons, a tree of found protocols, a picture viewer and a
' thumbnail list, and attaches one shared context menu. Search turns the criteria into SQL and
' fills the tree with protocols; under each it lists that protocol's exercises and standard text
' in sequence order. Node tags carry the keys every other handler parses: a protocol as code and
' counter ("P300"), a child as code, counter, "|" and picture name. Double clicks, Enter, Space
' and drags pass those tags to MoveProtocolRow, which adds items to the program held in Exercises
' and to the parent form's LBSelect list.
Option Strict Off
Option Explicit On
Imports Leadtools.WinForms
Imports Leadtools
Public Class CTabProtocol
	Implements ITab
	
	
	
	''' <summary>
	''' The tab page this object fills; its Width and Height drive every layout computation, and its
	''' Tag holds the TabId as text.
	''' </summary>
	Private TP As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
	''' <summary>
	''' Builds and owns the criteria controls inside paneTP, and supplies the criteria fragment, the
	''' undo state and the width that the label and picture are placed against.
	''' </summary>
	Private CSearchGroups As CSearchGroups
	
	''' <summary>
	''' Single large picture shown when one exercise node is selected; its Tag holds that node's tag
	''' and its Text the parent protocol's tag, both read by IM_DoubleClick.
	''' </summary>
	Private IM As RasterImageViewer
	
	
	''' <summary>
	''' Thumbnails of every child of the selected protocol; each item's Tag is the child node's tag
	''' and its Text the protocol's tag.
	''' </summary>
	Private IMList As RasterImageList
	
	''' <summary>
	''' Found list: top-level nodes are protocols, and their children are the exercises and standard
	''' text items of each protocol.
	''' </summary>
	Private TR As System.Windows.Forms.TreeView
	
	''' <summary>
	''' Empty frame shown in the picture area when neither IM nor IMList is visible.
	''' </summary>
	Private PHolder As System.Windows.Forms.GroupBox
	
	''' <summary>
	''' Result count label; it is only placed on pages wider than 700, though its Text is still set
	''' otherwise.
	''' </summary>
	Private L As System.Windows.Forms.Label
	
	''' <summary>
	''' Two-pixel rule drawn under the name options; TR is placed 10 below its top.
	''' </summary>
	Private L1 As Infragistics.Win.Misc.UltraGroupBox
	
	Private GNameType As Infragistics.Win.Misc.UltraGroupBox
	
	Private RBNameType As Infragistics.Win.UltraWinEditors.UltraOptionSet
	
	''' <summary>
	''' Also handed out by GetAcceptButton.
	''' </summary>
	Private PBSearch As System.Windows.Forms.Button
	
	Private PBClear As System.Windows.Forms.Button
	Private PBView As System.Windows.Forms.Button
	Private PBIM As System.Windows.Forms.Button
	Private PBSearchCrit As System.Windows.Forms.Button
	''' <summary>
	''' Last protocol result set; Search reuses it if it exists, and Clear drops it.
	''' </summary>
	Private DsProtocols As CADORecordset
	''' <summary>
	''' Which name to show and store: "A" gives the description column, "C" the common name when
	''' that has more than one character.
	''' </summary>
	Private NameType As String
	
	Private TTip As System.Windows.Forms.ToolTip
	Private Exercises As CExercises
	''' <summary>
	''' Set True by Clear, so RefreshMenu enables undo; Undo resets it.
	''' </summary>
	Private UndoFlag As Boolean
	
	''' <summary>
	''' One context menu shared by TR, IM and IMList; MMSelect_Popup sets its items for whichever
	''' control opened it.
	''' </summary>
	Private Menu As System.Windows.Forms.ContextMenu
	
	Private ABBookmark As System.Windows.Forms.MenuItem
	Private ABView As System.Windows.Forms.MenuItem
	Private ABColor As System.Windows.Forms.MenuItem
	Private ABFavorite As System.Windows.Forms.MenuItem
	
	''' <summary>
	''' True when the tab control sits on the form named FmBase; it enables the picture page rebuild
	''' after adding items and the menu mirroring in MenuChange.
	''' </summary>
	Private ParentFBase As Boolean
	''' <summary>
	''' Parent of the tab control, late bound, used for its LBSelect list and ClearSelect.
	''' </summary>
	Private BForm As Object
	
	Private colorPics As Boolean = False
	''' <summary>
	''' Covers the whole tab page and holds the criteria; while it is visible the criteria show, and
	''' when it is hidden the found list and pictures beneath it show.
	''' </summary>
	Private paneSearch As Infragistics.Win.Misc.UltraPanel
	Private paneTP As Infragistics.Win.UltraWinTabControl.UltraTabPageControl

	Public ReadOnly Property TPName() As String Implements ITab.TPName
		Get
			TPName = TP.Name
		End Get
	End Property
	
	
	
	''' <summary>
	''' A negative TabId gives the plain Protocols tab with anatomical names; any other id takes its
	''' name and default name type from the Tabs row with that id.
	''' </summary>
	Public Sub New(ByVal TabId As Short, ByRef TB As Infragistics.Win.UltraWinTabControl.UltraTab, ByRef Exers As CExercises)
		MyBase.New()

		Dim ADORs As New CADORecordset
		
		
		TP = TB.TabPage
		TB.Appearance.ForeColor = Color.White
		TB.ActiveAppearance.ForeColor = Color.White
		Exercises = Exers
		
		' The parent's name decides whether the FmBase-only features run.
		If TB.TabControl.Parent.Name = "FmBase" Then
			ParentFBase = True
		Else
			ParentFBase = False
		End If
		
		BForm = TB.TabControl.Parent
		
		Dim SSQL As String = "Select Name, Criteria, Description, DropDownFlag, MusclesFlag, "
		SSQL = SSQL & "PictureFlag, ProtocolFlag, MusclesGroupFlag, DefaultNameType "
		SSQL = SSQL & "from Tabs where "
		SSQL = SSQL & "TabId = " & TabId
		ADORs.Open(SSQL, DB, False)
		
		' A negative TabId skips the row's DefaultNameType and starts with anatomical names.
		NameType = IIf(TabId < 0, "A", ADORs.Fields("DefaultNameType").Value)
		
		'Set the name of the Tab Page
		TP.Name = IIf(TabId < 0, "TPProtocols", "TP" & ADORs.Fields("Name").Value)
		TP.Text = IIf(TabId < 0, "Protocols", ADORs.Fields("Name").Value)
		TB.Text = TP.Text
		TP.Tag = CStr(TabId)
		
		
		' Created before the Add calls because AddButtons and AddTR attach bubble help to it.
		TTip = New ToolTip
		' Order matters: AddPullDown places paneTP under GNameType, which AddOptions creates;
		' CSearchGroups is built into paneTP; AddButtons places against its pane; AddMenu must run
		' before AddTR and AddPic so their ContextMenu is not Nothing; AddPic places against the
		' three buttons.
		AddOptions(TabId)
		AddPullDown(TabId)

		' The criteria groups go into paneTP at the full page size.
		CSearchGroups = New CSearchGroups(TabId, paneTP, 1, 1, TP.Width, TP.Height, True)
		AddButtons(TabId)
		
		'Add L to the page
		AddLabel(TabId)
		
		'Add Menu to all controls except L
		AddMenu()
		
		''Add TR to the page
		AddTR(TabId)
		
		'Add Pic to the page
		AddPic(TabId)
		
		' The stored Anatomical setting overrides the tab's DefaultNameType. Setting CheckedIndex
		' raises ValueChanged, whose handler calls ChangeSearchType; that call does nothing yet
		' because onLoad is still True.
		Dim S As String = "Anatomical"
		Dim s2 As String = "True"
		If GetReg(S, s2) = "True" Then
			NameType = "A"
			RBNameType.CheckedIndex = 0
		Else
			NameType = "C"
			RBNameType.CheckedIndex = 1
		End If
		' From here on, name type changes may clear or re-search.
		onLoad = False
		
		
	End Sub
	''' <summary>
	''' Builds the top row: the toggle button between criteria and results, the Anatomical/Common
	''' option set inside its group box, and a thin rule across the page.
	''' </summary>
	Private Sub AddOptions(ByVal Tabid As Short)
		
		PBSearchCrit = New System.Windows.Forms.Button
		PBSearchCrit.Width = 162
		PBSearchCrit.Height = 44
		PBSearchCrit.Top = 2
		PBSearchCrit.Left = 15
		PBSearchCrit.Visible = True
		PBSearchCrit.Image = My.Resources._160x42ClickHereForSearchResults
		PBSearchCrit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		PBSearchCrit.FlatAppearance.BorderSize = 0
		PBSearchCrit.UseVisualStyleBackColor = False
		PBSearchCrit.BackColor = System.Drawing.Color.FromArgb(CType(232, Byte), CType(236, Byte), CType(238, Byte))
		' The same button either shows the criteria or runs the search, depending on paneSearch;
		' paneSearch_VisibleChanged swaps its image.
		AddHandler PBSearchCrit.Click, New System.EventHandler(AddressOf PBSearchCrit_Click)
		TP.Controls.Add(PBSearchCrit)
		
		GNameType = New Infragistics.Win.Misc.UltraGroupBox
		GNameType.Width = 180
		GNameType.Height = 40
		GNameType.Top = 3
		' Placed 10 to the right of the toggle button: 15 + 162 + 10 = 187.
		GNameType.Left = PBSearchCrit.Left + PBSearchCrit.Width + 10
		GNameType.Font = New System.Drawing.Font("Arial", 10)
		GNameType.UseAppStyling = False
		GNameType.BorderStyle = CType(8, Infragistics.Win.Misc.GroupBoxBorderStyle)
		GNameType.Visible = True
		GNameType.Text = "Search Name Options:"
		TP.Controls.Add(GNameType)
		
		RBNameType = New Infragistics.Win.UltraWinEditors.UltraOptionSet
		RBNameType.Width = 150
		RBNameType.Height = 20
		' Sits over the group box but is added to TP, not to the box; BringToFront keeps it above
		' the box, which was added first and so lies higher in the z-order.
		RBNameType.Top = GNameType.Top + 28
		RBNameType.Left = GNameType.Left + 15
		RBNameType.BackColor = System.Drawing.Color.FromArgb(CType(226, Byte), CType(230, Byte), CType(232, Byte))
		RBNameType.UseFlatMode = Infragistics.Win.DefaultableBoolean.True
		RBNameType.UseOsThemes = Infragistics.Win.DefaultableBoolean.False
		RBNameType.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
		' Item order fixes CheckedIndex: 0 is Anatomical ("A") and 1 is Common ("C"), as the
		' constructor and the change handler assume.
		RBNameType.Items.Add(New Infragistics.Win.ValueListItem("Anatomical"))
		RBNameType.Items.Add(New Infragistics.Win.ValueListItem("Common"))
		RBNameType.GlyphInfo = New Infragistics.Win.RadioButtonImageGlyphInfo(New Size(16, 16), My.Resources.RBUnchecked, My.Resources.RBChecked, My.Resources.RBUnchecked, My.Resources.RBChecked, My.Resources.RBUnchecked, My.Resources.RBChecked, My.Resources.RBUnchecked, My.Resources.RBChecked, My.Resources.RBUnchecked, My.Resources.RBChecked)
		AddHandler RBNameType.ValueChanged, New System.EventHandler(AddressOf RBNameType_CheckedChanged)
		TP.Controls.Add(RBNameType)
		RBNameType.BringToFront()
		
		L1 = New Infragistics.Win.Misc.UltraGroupBox
		L1.Text = ""
		L1.UseAppStyling = False
		L1.BorderStyle = CType(1, Infragistics.Win.Misc.GroupBoxBorderStyle)
		' Top at 3 + 40 + 14 = 57.
		L1.Top = GNameType.Top + GNameType.Height + 14
		L1.Left = 15
		L1.Width = TP.Width - 30
		L1.BackColor = System.Drawing.Color.FromArgb(CType(164, Byte), CType(168, Byte), CType(171, Byte))
		L1.Height = 2
		TP.Controls.Add(L1)
		
	End Sub
	Private Sub AddLabel(ByVal TabId As Short)
		L = New System.Windows.Forms.Label
		L.Name = "LFound" & TabId
		L.Width = TP.Width - CSearchGroups.GetWidth() - 3
		L.Height = 20
		L.Top = 1
		L.ForeColor = Color.Black
		L.Left = CSearchGroups.GetWidth() + 2
		L.Tag = "LFound"
		L.Text = "Found List:"
		L.Visible = True
		L.ForeColor = Color.Black
		If TP.Width > 700 Then TP.Controls.Add(L)
		
	End Sub	
	
	''' <summary>
	''' Sets up the picture viewer as the largest square that fits the picture area, plus its video
	''' button, the placeholder frame and the thumbnail list. It needs PBView, PBClear and PBSearch
	''' from AddButtons and Menu from AddMenu.
	''' </summary>
	Private Sub AddPic(ByVal TabId As Short)
		Dim IMHeight As Integer
		Dim IMWidth As Integer
		Dim IMLeft As Integer
		Dim IMTop As Integer
		Dim mWidth As Integer
		Dim mHeight As Integer
		
		IM = New RasterImageViewer
		' Narrow pages give a 128 wide column below PBView; wider pages derive the size from the
		' search group width and the pane height.
		If TP.Width < 700 Then
			mWidth = 128
			mHeight = TP.Height - (PBView.Top + PBView.Height + 1)
		Else
			mWidth = CSearchGroups.GetWidth - PBClear.Left - PBClear.Width - 40
			mHeight = TP.Height - CSearchGroups.Height - 40
		End If
		
		' The unsquared size is kept for IMList.
		IMWidth = mWidth
		IMHeight = mHeight
		
		'figure out the largest dimension
		If mHeight > mWidth Then
			' Taller than wide: the square takes mWidth as its side and moves down by half the
			' excess. Example: 200 wide and 300 high gives a 200 square placed 50 below
			' PBSearch.Top.
			IMTop = PBSearch.Top + (mHeight - mWidth) \ 2
			IMLeft = PBClear.Left + PBClear.Width + 2
			mHeight = mWidth
		Else
			' Wider than tall: the square takes mHeight as its side and is centred horizontally by
			' half the excess, to the right of PBClear.
			IMTop = PBSearch.Top
			IMLeft = PBClear.Left + PBClear.Width + (mWidth - mHeight) \ 2
			mWidth = mHeight
		End If
		IM.Tag = "ImView"
		' Hidden until TR_AfterSelect loads an exercise picture.
		IM.Visible = False
		IM.Top = IMTop
		IM.Left = IMLeft
		IM.Width = mWidth
		IM.Height = mHeight
		
		IM.SizeMode = CType(2, RasterPaintSizeMode)
		IM.InteractiveMode = RasterViewerInteractiveMode.None
		
		' Must follow AddMenu, or the viewer gets no context menu.
		IM.ContextMenu = Menu
		
		' Both handlers matter: MouseDown starts a drag and then forwards a second click to
		' IM_DoubleClick itself.
		AddHandler IM.DoubleClick, AddressOf IM_DoubleClick
		AddHandler IM.MouseDown, AddressOf IM_MouseDown
		AddHandler IM.GiveFeedback, AddressOf LB_GiveFeedback
		TP.Controls.Add(IM)
		
		''Add PBIM to the page
		PBIM = New System.Windows.Forms.Button
		With PBIM
			.Name = "PBIM"
			.FlatStyle = Windows.Forms.FlatStyle.Flat
			.FlatAppearance.BorderSize = 0
			.Width = 22
			.Height = 22
			' Placed 27 in from the viewer's bottom right corner; TR_AfterSelect repeats this
			' after resizing IM.
			.Left = IM.Width - 27
			.Top = IM.Height - 27
			.Image = My.Resources._20x20Picture
			.ImageAlign = ContentAlignment.MiddleCenter
			.Visible = False
		End With
		AddHandler PBIM.Click, AddressOf PBIM_Click
		' A child of IM, so it moves and hides with the viewer.
		IM.Controls.Add(PBIM)
		PHolder = New System.Windows.Forms.GroupBox
		PHolder.Tag = "PicHolder"
		PHolder.Top = IM.Top
		PHolder.Left = IM.Left
		PHolder.Width = IM.Width
		PHolder.Height = IM.Height
		PHolder.Visible = True
		
		TP.Controls.Add(PHolder)
		
		IMList = New RasterImageList
		IMList.Tag = "ImList"
		IMList.Name = "ImList"
		IMList.Visible = False
		' Starts just below PBView at the left edge.
		IMList.Top = PBView.Top + PBView.Height + 1
		IMList.Left = 1
		' 58 square items; PopulateProtocolPics draws text items at this size and loads pictures
		' to fit it.
		IMList.ItemImageSize = New System.Drawing.Size(58, 58)
		IMList.ItemSize = New System.Drawing.Size(58, 58)
		IMList.Width = IMWidth
		IMList.Height = IMHeight
		IMList.ItemSpacingSize = New System.Drawing.Size(2, 2)
		IMList.SelectionMode = CType(1, RasterImageListSelectionMode)
		' The selected colours equal the normal ones, so a selection set by MMSelect_Popup does
		' not show.
		IMList.ItemSelectedBackColor = IMList.ItemBackColor
		IMList.ItemSelectedForeColor = IMList.ItemForeColor
		IMList.ShowItemText = False
		
		IMList.ContextMenu = Menu
		AddHandler IMList.DoubleClick, AddressOf IMList_DoubleClick
		AddHandler IMList.MouseDown, AddressOf IMList_MouseDown
		
		AddHandler IMList.GiveFeedback, AddressOf LB_GiveFeedback
		TP.Controls.Add(IMList)
		
	End Sub
	
	''' <summary>
	''' Creates Clear, View/Edit and Search in one row, 5 below the search groups' pane. Clear and
	''' Search go into paneTP and so hide with the criteria; View/Edit stays on TP with the results.
	''' </summary>
	Private Sub AddButtons(ByVal TabId As Short)
		
		Dim Temp As Integer
		Temp = (TP.Width - TP.Width * 0.67 - 1 - 192) \ 2
		If Temp < 0 Then Temp = 0
		
		PBClear = New System.Windows.Forms.Button
		PBClear.Name = "PBClear" & TabId
		PBClear.AccessibleDescription = "Clear"
		PBClear.ImageAlign = ContentAlignment.MiddleCenter
		PBClear.FlatStyle = FlatStyle.Flat
		PBClear.FlatAppearance.BorderSize = 0
		PBClear.Width = 76
		PBClear.Height = 31
		' 81 from the right: 76 wide plus a 5 margin.
		PBClear.Left = TP.Width - 81
		PBClear.Top = CSearchGroups.Pane.Top + CSearchGroups.Pane.Height + 5
		
		PBClear.Image = My.Resources._74x29Clear
		AddHandler PBClear.Click, AddressOf PBClear_Click
		
		If GetReg("Bubble", "True") = "True" Then TTip.SetToolTip(PBClear, "Clears the Found List and all Search Criteria")
		paneTP.Controls.Add(PBClear)
		
		'Add PBView to the page
		PBView = New System.Windows.Forms.Button
		' Its Left stays at 0 here; Resize sets it to 25 and places TR after it.
		PBView.AccessibleDescription = "View Edit"
		PBView.ImageAlign = ContentAlignment.MiddleCenter
		PBView.Name = "PBView" & TabId
		PBView.Width = 111
		PBView.Height = 31
		PBView.FlatStyle = Windows.Forms.FlatStyle.Flat
		PBView.FlatAppearance.BorderSize = 0
		PBView.Top = CSearchGroups.Pane.Top + CSearchGroups.Pane.Height + 5
		
		PBView.Image = My.Resources._109x29ViewEdit
		AddHandler PBView.Click, AddressOf PBView_Click
		
		If GetReg("Bubble", "True") = "True" Then TTip.SetToolTip(PBView, "View the selected exercise")
		TP.Controls.Add(PBView)
		
		'Add PBSearch to the page
		PBSearch = New System.Windows.Forms.Button
		PBSearch.AccessibleDescription = "Search"
		PBSearch.FlatAppearance.BorderSize = 0
		PBSearch.Name = "PBSearch" & TabId
		PBSearch.ImageAlign = ContentAlignment.MiddleCenter
		PBSearch.FlatStyle = FlatStyle.Flat
		PBSearch.Width = 86
		PBSearch.Height = 31
		' Sits 10 to the left of Clear: on a 1000 wide page, 1000 - 86 - 10 - 76 = 828.
		PBSearch.Left = TP.Width - PBSearch.Width - 10 - PBClear.Width
		PBSearch.Top = CSearchGroups.Pane.Top + CSearchGroups.Pane.Height + 5
		PBSearch.Image = My.Resources._84x29Search
		
		AddHandler PBSearch.Click, AddressOf PBSearch_Click
		
		If GetReg("Bubble", "True") = "True" Then TTip.SetToolTip(PBSearch, "Find the exercises based upon the selected criteria")
		
		paneTP.Controls.Add(PBSearch)
		
		
	End Sub
	''' <summary>
	''' Fills the space to the right of PBView and below the rule, down to the page bottom.
	''' </summary>
	Private Sub AddTR(ByVal TabId As Short)
		TR = New System.Windows.Forms.TreeView
		TR.Name = "TRProtocol" & TabId
		TR.Top = L1.Top + 10
		TR.Left = PBView.Left + PBView.Width + 5
		TR.Height = TP.Height - TR.Top - 5
		TR.Width = TP.Width - TR.Left - 5
		TR.BackColor = System.Drawing.Color.White
		TR.Tag = "TRProtocol"
		TR.ForeColor = Color.Black
		TR.ContextMenu = Menu
		
		' AfterSelect shows pictures; DoubleClick and Enter or Space add the node; ItemDrag drags
		' its tag.
		AddHandler TR.AfterSelect, AddressOf TR_AfterSelect
		AddHandler TR.DoubleClick, AddressOf TR_DoubleClick
		AddHandler TR.KeyDown, AddressOf TR_KeyDown
		AddHandler TR.ItemDrag, AddressOf TR_ItemDrag
		
		AddHandler TR.GiveFeedback, AddressOf TR_GiveFeedback
		
		
		If GetReg("Bubble", "True") = "True" Then TTip.SetToolTip(TR, "Select the protocol by double clicking on it or expand the protocol by clicking on the plus. Individual exercises may be choosen by double clicking on the exercise")
		TP.Controls.Add(TR)
		
	End Sub
	''' <summary>
	''' Four entries: Bookmark, Add to Favorites, View Color Pictures and View/Edit. MMSelect_Popup
	''' sets their Enabled state and the bookmark text each time the menu opens.
	''' </summary>
	Private Sub AddMenu()
		Menu = New System.Windows.Forms.ContextMenu
		AddHandler Menu.Popup, AddressOf MMSelect_Popup
		
		
		ABBookmark = New System.Windows.Forms.MenuItem("Bookmark")
		AddHandler ABBookmark.Click, AddressOf ABBookmark_Click
		Menu.MenuItems.Add(ABBookmark)
		
		' With the Kindred or Physio setting on, Add to Favorites is a single item stored for the
		' current Windows user; otherwise it is a submenu of All Users and the practitioners.
		If GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True" Then
			ABFavorite = New System.Windows.Forms.MenuItem("Add to Favorites", AddressOf ABFavorite_Click)
			Menu.MenuItems.Add(ABFavorite)
		Else
			ABFavorite = New System.Windows.Forms.MenuItem("Add to Favorites")
			Menu.MenuItems.Add(ABFavorite)
			
			ABFavorite.MenuItems.Add("All Users", AddressOf ABUser_Click)
			
			' Only practitioners with a code above 1 are listed; ABUser_Click relies on this same
			' filter and order to map a submenu index back to a code.
			DsPractitioner.MoveFirst()
			Do While Not DsPractitioner.EOF
				If DsPractitioner.Fields("Practitioner_Code").value > 1 Then ABFavorite.MenuItems.Add(DsPractitioner.Fields("Practitioner_Name").value, AddressOf ABUser_Click)
				DsPractitioner.MoveNext()
			Loop 
		End If
		ABColor = New System.Windows.Forms.MenuItem("View Color Pictures")
		AddHandler ABColor.Click, AddressOf ABColor_Click
		Menu.MenuItems.Add(ABColor)
		
		ABView = New System.Windows.Forms.MenuItem("View/Edit")
		
		AddHandler ABView.Click, AddressOf ABViewEdit_Click
		Menu.MenuItems.Add(ABView)
		
		
	End Sub
	''' <summary>
	''' paneSearch is added before TR, IM, IMList and PHolder. Later-added controls sit lower in the
	''' z-order, so the pane covers them while visible, while the toggle button and name options,
	''' added earlier, stay above it.
	''' </summary>
	Private Sub AddPullDown(ByVal TabId As Short)
		paneSearch = New Infragistics.Win.Misc.UltraPanel
		paneTP = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
		With paneSearch
			.Size = TP.Size
			.ClientArea.Controls.Add(paneTP)
			AddHandler .VisibleChanged, AddressOf paneSearch_VisibleChanged
		End With
		With paneTP
			' paneTP starts 20 below the name group (3 + 40 + 20 = 63) and fills the rest of the
			' page height.
			.Top = GNameType.Top + GNameType.Height + 20
			.Size = New Size(TP.Width, TP.Height - paneTP.Top)
		End With
		TP.Controls.Add(paneSearch)
		
		
	End Sub
	

	''' <summary>
	''' True until the constructor ends, so option changes made while building neither clear nor
	''' search.
	''' </summary>
	Dim onLoad As Boolean = True
	''' <summary>
	''' ClearFlag wins and clears without searching. Otherwise SearchFlag re-runs the search with
	''' NoMessage, so an empty criteria set gives no prompt. With both False nothing happens.
	''' </summary>
	Public Sub ChangeSearchType(ByVal ClearFlag As Boolean, ByVal SearchFlag As Boolean) Implements ITab.ChangeSearchType
		If onLoad Then Exit Sub
		If ClearFlag Then
			Clear()
		Else
			If SearchFlag Then
				Search(True)
			End If
		End If
		
	End Sub
	''' <summary>
	''' Resets criteria and results and marks undo as available; if the results view is showing, it
	''' switches back to the criteria pane through the toggle handler.
	''' </summary>
	Public Sub Clear() Implements ITab.Clear
		CSearchGroups.ClearCriteria()
		TR.Nodes.Clear()
		IM.Visible = False
		PBIM.Visible = False
		IMList.Visible = False
		PHolder.Visible = True
		L.Text = "Found List"
		UndoFlag = True
		' Dropping the recordset makes Search open a new one.
		DsProtocols = Nothing
		If paneSearch.Visible = False Then PBSearchCrit_Click(Me, Nothing)
	End Sub
	
	Public Function GetAcceptButton() As System.Windows.Forms.Button Implements ITab.GetAcceptButton
		GetAcceptButton = PBSearch
	End Function
	
	Public Sub LBFocus() Implements ITab.LBFocus
		TR.Focus()
	End Sub
	''' <summary>
	''' Outside FmBase the name type falls back to anatomical, and ChangeSearchType with both flags
	''' False neither clears nor searches. In FmBase the menu's check is copied to the option set,
	''' whose ValueChanged handler then refreshes the menu and re-searches when results are showing.
	''' </summary>
	Public Sub MenuChange() Implements ITab.MenuChange
		If ParentFBase = False Then
			NameType = "A"
			ChangeSearchType(False, False)
		Else
			If FBase._ABSearchName_0.Checked = True Then
				NameType = "A"
				RBNameType.CheckedIndex = 0
			Else
				NameType = "C"
				RBNameType.CheckedIndex = 1
			End If
		End If
	End Sub
	
	''' <summary>
	''' Forwards to MoveProtocolRow; a Location of -1 appends at the end of the list.
	''' </summary>
	Public Sub MoveSearchRow(ByVal S As String, Optional ByVal Location As Short = -1) Implements ITab.MoveSearchRow
		
		MoveProtocolRow(S, Location)
	End Sub
	
	''' <summary>
	''' Adds one item to the program and to LBSelect at Location, or at the end when Location is -1,
	''' then selects it. S is a code letter plus a counter: "P45" is standard text 45, added as a
	''' topic with its description; "E12" is exercise 12 of code E, added with its picture and zero
	''' sets and repetitions. ProtNum records the protocol it came from.
	''' </summary>
	Private Sub MoveProtocolItem(ByVal S As String, ByVal Location As Short, ByVal ProtNum As Short)
		Dim ADORs As New CADORecordset
		Dim Exer As CExercise
		Dim Topic As CTopic = Nothing
		
		
		'Check and see if the maximum number of exercises has been exceeded before adding an exercise
		If Exercises.ExerciseCount >= 75 Then
			MsgBox("Unable to add more than 75 exercises to an exercise program.", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		
		
		'do all of the d/b stuff first
		If S.Substring(0, 1) = "P" Then
			Dim SSQL As String = "Select Description, Text_Counter from Standard_Text Where "
			SSQL = SSQL & "Text_Counter = " & S.Substring(1)
			ADORs.Open(SSQL, DB, False)
			
			' The list and Exercises are updated at the same index so their orders stay matched;
			' CheckOrder then runs over both at the end.
			If Location = -1 Then
				
				BForm.LBSelect.Items.Add(ADORs.Fields("Description").Value)
				Topic = Exercises.AddTopic(ADORs.Fields("Text_Counter").Value)
				BForm.LBSelect.SelectedIndex = BForm.LBSelect.Items.Count - 1
			Else
				
				BForm.LBSelect.Items.Insert(Location, ADORs.Fields("Description").Value)
				Topic = Exercises.InsertTopic(ADORs.Fields("Text_Counter").Value, Location)
				BForm.LBSelect.SelectedIndex = Location
			End If
			Topic.Description = ADORs.Fields("Description").value
		Else
			Dim SSQL As String = "Select Exercise.Exercise_Counter, Exercise.Exercise_Code, Exercise_Description, "
			SSQL = SSQL & "CommonName, Picture, Alignment "
			' Exercise rows join Picture on both counter and code, so an exercise without a
			' picture row yields EOF and nothing is added.
			SSQL = SSQL & "From Exercise, Picture where Exercise.Exercise_Code = '" & S.Substring(0, 1)
			SSQL = SSQL & "' and Exercise.Exercise_Counter = " & S.Substring(1) & " and "
			SSQL = SSQL & "Exercise.Exercise_Counter = Picture.Exercise_Counter and "
			SSQL = SSQL & "Exercise.Exercise_Code = Picture.Exercise_Code "
			ADORs.Open(SSQL, DB, False)
			If ADORs.EOF Then Exit Sub
			
			If Location = -1 Then
				' The flag passed is True only when NameType is "C".
				Exer = Exercises.AddExercise(ADORs.Fields("Exercise_Counter").value, ADORs.Fields("Exercise_Code").value, IIf(NameType = "A", False, True), "M", ProtNum)
			Else
				Exer = Exercises.InsertExercise(ADORs.Fields("Exercise_Counter").value, ADORs.Fields("Exercise_Code").value, Location, IIf(NameType = "A", False, True), "M", ProtNum)
			End If
			' The stored picture name gets the ".cmp" extension used for the picture files.
			Exer.Picture = ADORs.Fields("Picture").Value & ".cmp"
			Exer.Alignment = ADORs.Fields("Alignment").Value
			Exer.Exercise_Description = ""
			Exer.Sets = CStr(0)
			Exer.Repetitions = CStr(0)
			
			
			''Has to be DbLen not len due to possible jibberish chracters in CommonName
			If NameType = "C" And DBLen(ADORs.Fields("CommonName").Value) > 1 Then
				If Location = -1 Then
					BForm.LBSelect.Items.Add(ADORs.Fields("CommonName").value)
					BForm.LBSelect.SelectedIndex = BForm.LBSelect.Items.Count - 1
				Else
					BForm.LBSelect.Items.Insert(Location, ADORs.Fields("CommonName").value)
					BForm.LBSelect.SelectedIndex = Location
				End If
				
			Else
				If Location = -1 Then
					BForm.LBSelect.Items.Add(ADORs.Fields("Exercise_Description").value)
					BForm.LBSelect.SelectedIndex = BForm.LBSelect.Items.Count - 1
				Else
					BForm.LBSelect.Items.Insert(Location, ADORs.Fields("Exercise_Description").value)
					BForm.LBSelect.SelectedIndex = Location
				End If
				
			End If
			
		End If
		
		' Only FmBase has the picture select page to rebuild.
		If ParentFBase = True Then
			FBase.CPicSelect.BuildPage(-1)
		End If
		' Runs for either branch, after both the list and the program have changed.
		Exercises.CheckOrder(BForm.LBSelect)
		' Focus returns to the tree so further double clicks or Enter keep adding.
		TR.Focus()
	End Sub
	
	''' <summary>
	''' An S containing "|" is one child node tag such as "E12|pic": the part before the bar is
	''' added, with the protocol number taken from the selected node or, for a child, from its
	''' parent. Example: a parent tag of "P300" gives ProtNum 300.
	''' </summary>
	Public Sub MoveProtocolRow(ByVal S As String, ByVal Location As Short)
		Dim ADORs As New CADORecordset
		Dim TabId As Short
		Dim SSQL As String
		
		'Check and see if the maximum number of exercises has been exceeded before adding an exercise
		If Exercises.ExerciseCount >= 75 Then
			MsgBox("Unable to add more than 75 exercises to an exercise program.", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		
		' InStr returns a 1-based position, so Substring(0, pos - 1) keeps what precedes the bar:
		' "E12|pic" gives "E12".
		If InStr(S, "|") Then
			S = S.Substring(0, InStr(S, "|") - 1)
			If TR.SelectedNode.Parent Is Nothing Then
				TabId = CInt(TR.SelectedNode.Tag.Substring(1))
			Else
				TabId = CInt(TR.SelectedNode.Parent.Tag.Substring(1))
			End If
			MoveProtocolItem(S, Location, TabId)
		Else
			
			' Without "|" S is a whole protocol. Its rows are added one by one in Exercise_Seq
			' order, Standard_Flag rows as "P" text topics and the rest as exercises; a fixed
			' Location advances by the rows added, so each goes after the one before.
			SSQL = "Select Exercise_Code, Exercise_Counter, Standard_Flag, Exercise_Seq, Comment "
			' Only rows with Language_Code 0 are read; S.Substring(1) is the protocol counter, so
			' "P300" gives 300.
			SSQL = SSQL & "from Protocol where Language_Code = 0 and Protocol_Counter = " & S.Substring(1)
			SSQL = SSQL & " order by Exercise_Seq "
			ADORs.Open(SSQL, DB, False)
			
			Do While Not ADORs.EOF
				' The count taken before the add measures how many rows MoveProtocolItem put in,
				' which is 0 when it returns early.
				Dim Before As Integer = FBase.LBSelect.Items.Count
				If ADORs.Fields("Standard_Flag").Value Then
					MoveProtocolItem("P" & ADORs.Fields("Exercise_Counter").value, Location, CShort(S.Substring(1)))
				Else
					MoveProtocolItem(ADORs.Fields("Exercise_Code").Value & ADORs.Fields("Exercise_Counter").Value, Location, CShort(S.Substring(1)))
				End If
				
				If Not IsDBNull(ADORs.Fields("Comment").Value) Then
					If Len(ADORs.Fields("Comment").Value) > 0 Then Exercises.Comment = ADORs.Fields("Comment").Value
				End If
				' Example: when inserting at 4, a row that added one item moves Location to 5.
				If Location <> -1 Then Location = CShort(Location + FBase.LBSelect.Items.Count - Before)
				ADORs.MoveNext()
			Loop 
		End If
		
	End Sub
	
	''' <summary>
	''' Syncs the main form's menus with this tab: undo follows UndoFlag, the search list items are
	''' disabled and unchecked on this tab, and the name type items are checked to match NameType.
	''' </summary>
	Public Sub RefreshMenu() Implements ITab.RefreshMenu
		''These menus options are always available
		FBase.ABUndo.Enabled = UndoFlag
		FBase.ABBW.Enabled = True
		
		
		'These menus only available for standard search
		''Search List menu items
		FBase.ABSearchList0.Enabled = False
		FBase.ABSearchList1.Enabled = False
		FBase.ABSearchList2.Enabled = False
		
		FBase.ABSearchList0.Checked = False
		FBase.ABSearchList1.Checked = False
		FBase.ABSearchList2.Checked = False
		
		
		''Search Name menu item
		FBase.CBAnatomical.Enabled = True
		FBase.CBCommon.Enabled = True
		FBase._ABSearchName_0.Enabled = True
		FBase._ABSearchName_1.Enabled = True
		If NameType = "A" Then
			FBase._ABSearchName_0.Checked = True
			FBase._ABSearchName_1.Checked = False
		Else
			FBase._ABSearchName_0.Checked = False
			FBase._ABSearchName_1.Checked = True
		End If
		
	End Sub
	
	''' <summary>
	''' Order matters: the criteria are restored before the search reads them, and UndoFlag is
	''' cleared before RefreshMenu disables undo.
	''' </summary>
	Public Sub Undo() Implements ITab.Undo
		CSearchGroups.Undo()
		UndoFlag = False
		Search()
		RefreshMenu()
	End Sub
	
	''' <summary>
	''' Replaces the program that later adds go to.
	''' </summary>
	Public Sub UpdateExercises(ByRef Exers As CExercises) Implements ITab.UpdateExercises
		Exercises = Exers
	End Sub
	
	''' <summary>
	''' Shows the missing-criteria message unless NoMessage is True; re-searching after a name type
	''' change passes True.
	''' </summary>
	Private Sub Search(Optional ByVal NoMessage As Boolean = False)
		Dim ADORs As New CADORecordset
		Dim Temp As String
		Dim Temp2 As String
		Dim Temp3 As String
		Dim SSQL As String
		Dim N, N1 As System.Windows.Forms.TreeNode
		
		IM.Visible = False
		IMList.Visible = False
		PHolder.Visible = True
		
		System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
		TR.Nodes.Clear()
		' The criteria SQL is built before the check; HasOneFlag decides whether any criterion is
		' set.
		SSQL = GetTabCriteria()
		
		' With NoMessage True and no criteria, the search still runs on the base filters alone.
		If Not CSearchGroups.HasOneFlag() And Not NoMessage Then
			MsgBox("At least one criteria must be selected in order to search.", MsgBoxStyle.OkOnly, Security.Title)
			System.Windows.Forms.Cursor.Current = Cursors.Default
			Exit Sub
		End If
		
		If SSQL = "" Then
			System.Windows.Forms.Cursor.Current = Cursors.Default
			Exit Sub
		End If
		
		''Utilize existing recordset if it is available
		If DsProtocols Is Nothing Then DsProtocols = New CADORecordset
		
		DsProtocols.Open(SSQL, DB, False)
		If DsProtocols.EOF Then
			Beep()
			MsgBox("No protocols with this search criteria found.", MsgBoxStyle.OkOnly, Security.Title)
			L.Text = "Found List:"
		Else
			' Once protocols are found, the criteria pane hides and the found list shows.
			paneSearch.Visible = False
			If DsProtocols.RecordCount = 1 Then
				L.Text = "Found List: " & "(1 Protocol)"
			Else
				L.Text = "Found List: " & "(" & DsProtocols.RecordCount & " Protocols)"
			End If
			
			Do While Not DsProtocols.EOF
				' The protocol's key, such as "P300", becomes its node tag; field 0 is the short
				' and long descriptions joined by " - ".
				Temp2 = DsProtocols.Fields("Exercise_Code").Value & DsProtocols.Fields("Exercise_Counter").Value
				' A null title shows as MISSING.
				N = New System.Windows.Forms.TreeNode((IIf(IsDBNull(DsProtocols.Fields(0).Value), "MISSING", DsProtocols.Fields(0).Value)))
				N.Tag = Temp2
				TR.Nodes.Add(N)
				' Second query: the protocol's exercises with their first picture (Picture_Seq 0),
				' unioned with its standard text rows given code 'P', an empty picture and program
				' 'M', all sorted by Exercise_Seq.
				SSQL = "Select Exercise_Description, CommonName, Exercise.Exercise_Counter, "
				SSQL = SSQL & "Exercise.Exercise_Code, Exercise_Seq, Picture, Alignment, Program "
				SSQL = SSQL & "from Exercise, Protocol, Picture where Exercise.Exercise_Counter = "
				SSQL = SSQL & "Protocol.Exercise_Counter and Exercise.Exercise_Code = "
				SSQL = SSQL & "Protocol.Exercise_Code and Picture.Exercise_Counter = "
				SSQL = SSQL & "Exercise.Exercise_Counter and Picture_Seq = 0 and Picture.Exercise_Code = "
				SSQL = SSQL & "Exercise.Exercise_Code and Standard_Flag = 0 and Protocol_Counter = "
				SSQL = SSQL & DsProtocols.Fields("Exercise_Counter").Value & " and Language_Code = 0 Union All "
				SSQL = SSQL & "Select Description, Description, Text_Counter, 'P', Exercise_Seq, '', '', 'M' "
				SSQL = SSQL & "from Protocol, Standard_Text where Text_Counter = Exercise_Counter and "
				SSQL = SSQL & "Standard_Flag <> 0 And Protocol_Counter = "
				SSQL = SSQL & DsProtocols.Fields("Exercise_Counter").Value & " order by Exercise_Seq"
				
				ADORs.Open(SSQL, DB, False)
				
				Do While Not ADORs.EOF
					' Field 7 is Program: "U" and "C" add the Warm Up and Cool Down prefixes.
					If ADORs.Fields(7).Value = "U" Then
						Temp = "Warm Up - "
					ElseIf ADORs.Fields(7).Value = "C" Then 
						Temp = "Cool Down - "
					Else
						Temp = ""
					End If
					
					
					''Has to be DbLen not len due to possible jibberish chracters in CommonName
					If NameType = "C" And DBLen(ADORs.Fields(1).Value) > 1 Then
						Temp = Temp + ADORs.Fields(1).Value
					Else
						Temp = Temp + ADORs.Fields(0).Value
					End If
					
					''Add the picture name for the picture list
					Temp3 = ADORs.Fields("Exercise_Code").Value & ADORs.Fields("Exercise_Counter").Value & "|" & ADORs.Fields("Picture").Value
					
					' Child tags look like "E12|pic" for exercises and "P45|" for text items, the
					' form every handler splits at the bar.
					N1 = New System.Windows.Forms.TreeNode(Temp)
					N1.Tag = Temp3
					N.Nodes.Add(N1)
					ADORs.MoveNext()
				Loop 
				' Closed so the same recordset can open the next protocol's rows.
				ADORs.Close()
				DsProtocols.MoveNext()
			Loop 
			
			System.Windows.Forms.Cursor.Current = Cursors.Default
		End If
	End Sub
	
	Public Function GetCriteria() As String
		GetCriteria = CSearchGroups.GetSearchCriteria()
	End Function
	
	''' <summary>
	''' Builds the protocol query. Protocol rows are Exercise rows with code 'P'; the user criteria
	''' and the program, Theraband and office filters are each appended with "and", and the order by
	''' goes last.
	''' </summary>
	Private Function GetTabCriteria() As String
		Dim SearchSQL As String
		Dim Temp As String
		SearchSQL = "Select Exercise_Short_Description + ' - '+ "
		SearchSQL = SearchSQL & "Exercise_Description, Exercise_Counter,"
		SearchSQL = SearchSQL & "Exercise_Code from Exercise where "
		SearchSQL = SearchSQL & "Exercise_Code = 'P' "
		
		'Add Search criteria
		Temp = GetCriteria
		' Blank or whitespace-only criteria add no clause.
		If Len(Trim(Temp)) > 0 Then
			SearchSQL = SearchSQL & " and " & Temp & " "
		End If
		
		'Exclude the new Physio Protocols
		If Security.Program = "B" Or GetReg("APTA", "False") = "True" Then SearchSQL = SearchSQL & "and Exercise_Counter > 1216 "
		If Security.Program = "E" Or Security.Program = "T" Then SearchSQL = SearchSQL & "and Exercise_Counter > 1200 "
		
		'Exclude Theraband if necessary
		If GetReg("Theraband", "False") = "False" And Not Security.Program = "B" Then
			SearchSQL = SearchSQL & "and Exercise_Short_Description not like 'Thera-Band®%' "
			SearchSQL = SearchSQL & "and Exercise_Description not like 'Pro-Series%' "
			SearchSQL = SearchSQL & "and Exercise_Description not like 'Stability Trainer%' "
			SearchSQL = SearchSQL & "and Exercise_Description not like 'Balance Board%' "
			SearchSQL = SearchSQL & "and Exercise_Description not like 'Thera-Band®%' "
		End If
		
		
		' Kindred or Physio keeps the MASTER protocols and this office's own, with the office
		' name's quotes doubled for the SQL literal; Matrix takes its list from GetMatrixOffice as
		' returned.
		If GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True" Then
			SearchSQL = SearchSQL & "and Office_Code in ('MASTER', '" & Replace(GetReg("Office", "MASTER"), "'", "''") & "') "
		ElseIf GetReg("Matrix", "False") = "True" Then
			SearchSQL = SearchSQL & "and Office_Code in (" & GetMatrixOffice() & ") "
		End If
		
		
		SearchSQL = SearchSQL & " order by Exercise_Short_Description, Exercise_Description"
		
		GetTabCriteria = SearchSQL
	End Function
	
	''' <summary>
	''' Fills IMList with one thumbnail per child of N; with no children the placeholder shows
	''' instead, as for a text item or an empty protocol.
	''' </summary>
	Private Sub PopulateProtocolPics(ByRef N As System.Windows.Forms.TreeNode)
		Dim I As Short
		Dim Count As Short
		Dim X As String
		Dim RI As Leadtools.WinForms.RasterImageListItem
		Dim IMage As Leadtools.RasterImage
		Dim gC As RasterImageGdiPlusGraphicsContainer
		Dim RRect As Rectangle
		Dim g As Graphics
		Dim FNT As System.Drawing.Font
		
		' GetNodeCount(True) counts all descendants; the tree's children here have none, so it
		' equals the direct child count that the loop indexes.
		Count = N.GetNodeCount(True)
		
		If Count = 0 Then
			PHolder.Visible = True
			IMList.Visible = False
			IM.Visible = False
			PBIM.Visible = False
		Else
			IM.Visible = False
			PBIM.Visible = False
			PHolder.Visible = False
			IMList.Visible = True
			
			IMList.Items.Clear()
			
			For I = 0 To Count - 1
				X = N.Nodes.Item(I).Tag
				' Text items have no picture: a white 58 square is drawn with the node's text in 6
				' point Arial, inset 2 on each side (54 by 54).
				If X.Substring(0, 1) = "P" Then
					IMage = New RasterImage(RasterMemoryFlags.Conventional, IMList.ItemSize.Width, IMList.ItemSize.Height, 16, RasterByteOrder.Bgr, RasterViewPerspective.BottomLeft, Nothing, Nothing, 0)
					gC = IMage.CreateGdiPlusGraphics
					g = gC.Graphics
					g.FillRectangle(Brushes.White, 0, 0, IMList.ItemSize.Width, IMList.ItemSize.Height)
					
					RRect.X = 2
					RRect.Y = 2
					RRect.Width = IMList.ItemSize.Width - 4
					RRect.Height = IMList.ItemSize.Height - 4
					FNT = New System.Drawing.Font("Arial", 6)
					g.DrawString(N.Nodes.Item(I).Text, FNT, Brushes.Black, RRect)
					RI = New RasterImageListItem(IMage, 1, "")
					g.Dispose()
				Else
					' The picture name after the bar is uppercased and ".cmp" appended: "E12|ab3h"
					' loads PicPath & "AB3H.cmp".
					X = X.Substring(InStr(X, "|"))
					X = X.ToUpper()
					X = PicPath & X & ".cmp"
					RI = New Leadtools.WinForms.RasterImageListItem(LoadPic(X, IMList.ItemSize), 1, "")
					
				End If
				RI.Tag = N.Nodes.Item(I).Tag
				' Text keeps the protocol tag so IMList_DoubleClick can read the protocol number
				' from it.
				RI.Text = N.Tag
				IMList.Items.Add(RI)
			Next 
		End If
		
	End Sub
	Public Sub PopulateList()
		Search()
		
	End Sub
	
	Private Sub TR_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
		e.UseDefaultCursors = False
		System.Windows.Forms.Cursor.Current = PicCursor
	End Sub
	
	Private Sub PBClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Clear()
	End Sub
	
	Private Sub PBSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Search()
	End Sub
	
	Private Sub LB_GiveFeedback(ByVal sender As Object, ByVal e As GiveFeedbackEventArgs)
		e.UseDefaultCursors = False
		Windows.Forms.Cursor.Current = PicCursor
	End Sub
	''' <summary>
	''' A left press starts a copy drag of the selected tree node's tag; DoDragDrop returns when the
	''' drag ends, and after that a second click is handed to IM_DoubleClick.
	''' </summary>
	Private Sub IM_MouseDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		If e.Button = System.Windows.Forms.MouseButtons.Left Then eventSender.DoDragDrop(CType(TR.SelectedNode, System.Windows.Forms.TreeNode).Tag, System.Windows.Forms.DragDropEffects.Copy)
		If e.Clicks = 2 Then
			IM_DoubleClick(eventSender, e)
		End If
		
	End Sub
	''' <summary>
	''' An IM.Tag of "E12|pic" gives "E12" and an IM.Text of "P300" gives protocol 300; the item is
	''' appended at the end.
	''' </summary>
	Private Sub IM_DoubleClick(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		If e.Button <> System.Windows.Forms.MouseButtons.Left Then Exit Sub
		Dim S As String
		Dim I As Short
		S = IM.Tag.Substring(0, InStr(IM.Tag, "|") - 1)
		I = CInt(IM.Text.Substring(1))
		MoveProtocolItem(S, -1, I)
	End Sub
	
	''' <summary>
	''' A press on empty space exits before the double-click check.
	''' </summary>
	Private Sub IMList_MouseDown(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		Dim RLI As RasterImageListItem
		
		If e.Button = System.Windows.Forms.MouseButtons.Left Then
			RLI = IMList.HitTest(e.X, e.Y)
			If RLI Is Nothing = True Then Exit Sub
			eventSender.DoDragDrop(CType(RLI, Leadtools.WinForms.RasterImageListItem).Tag, System.Windows.Forms.DragDropEffects.Copy)
		End If
		If e.Clicks = 2 Then
			IMList_DoubleClick(eventSender, e)
		End If
		
	End Sub
	''' <summary>
	''' Works like IM_DoubleClick, for the thumbnail under the pointer.
	''' </summary>
	Private Sub IMList_DoubleClick(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		If e.Button <> System.Windows.Forms.MouseButtons.Left Then Exit Sub
		Dim S As String
		Dim I As Short
		Dim RLI As RasterImageListItem
		
		RLI = IMList.HitTest(e.X, e.Y)
		If RLI Is Nothing = True Then Exit Sub
		
		S = RLI.Tag.Substring(0, InStr(RLI.Tag, "|") - 1)
		I = CInt(RLI.Text.Substring(1))
		MoveProtocolItem(S, -1, I)
		
	End Sub
	
	''' <summary>
	''' A protocol node or a text item fills the thumbnail list. An exercise node shows its picture
	''' in IM, sized by the picture name, and the video button shows when HasVideo is true.
	''' </summary>
	Private Sub TR_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
		Dim S As String
		Dim Height As Short
		Dim width As Short
		
		S = e.Node.Tag
		If InStr(S, "|") = 0 Or S.Substring(0, 1) = "P" Then
			PopulateProtocolPics(e.Node)
		Else
			' The width is the space to the left of the tree, less 10.
			width = TR.Left - 10
			Height = TP.Height - PBView.Top - PBView.Height - 10
			
			S = S.Substring(InStr(S, "|"))
			S = S.ToUpper()
			' Any H in the name means horizontal, with height 0.625 of the width (width 200 gives
			' 125); V means vertical, with 1.6 (200 gives 320); anything else is square.
			If InStr(S, "H") Then
				''Horizontal pictures
				IM.Left = 5
				IM.Width = width
				IM.Height = IM.Width * 0.625
				IM.Top = PBView.Top + PBView.Height + 10
			ElseIf InStr(S, "V") Then 
				''Vertical pictures
				IM.Top = PBView.Top + PBView.Height + 10
				IM.Height = width * 1.6
				IM.Width = width
				IM.Left = 5
			Else
				''Square Pictures
				IM.Top = PBView.Top + PBView.Height + 10
				IM.Height = width
				IM.Left = 5
				IM.Width = width
			End If
			' IM_DoubleClick reads these tags; a child node always has a parent here.
			IM.Tag = TR.SelectedNode.Tag
			IM.Text = TR.SelectedNode.Parent.Tag
			LoadPic(IM, PicPath & S & ".cmp")
			IM.Visible = True
			PHolder.Visible = False
			IMList.Visible = False
			
			Dim ADORs As New CADORecordset
			Dim TTT As String
			
			TTT = e.Node.Tag
			TTT = TTT.Substring(0, InStr(TTT, "|") - 1)
			' A tag of "E12|pic" gives counter 12 and code E.
			Dim SSQL As String = "Select HasVideo from Exercise Where Exercise_Counter = " & TTT.Substring(1) & " and Exercise_Code = '" & TTT.Substring(0, 1) & "'"
			ADORs.Open(SSQL, DB, False)
			If ADORs.EOF Then
				PBIM.Visible = False
			Else
				If IM.Visible = True And ADORs(0).Value Then
					PBIM.Top = IM.Height - 27
					PBIM.Left = IM.Width - 27
					PBIM.Visible = True
				Else
					PBIM.Visible = False
				End If
				ADORs.Close()
			End If
		End If
	End Sub
	''' <summary>
	''' A protocol node adds all its rows; an exercise or text node adds one item.
	''' </summary>
	Private Sub TR_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
		If TR.SelectedNode Is Nothing = False Then
			MoveProtocolRow(TR.SelectedNode.Tag, -1)
		End If
	End Sub
	
	''' <summary>
	''' Enter and Space do the same as a double click.
	''' </summary>
	Private Sub TR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
		Dim KeyCode As Short = e.KeyCode
		If KeyCode = System.Windows.Forms.Keys.Enter Or KeyCode = System.Windows.Forms.Keys.Space Then
			If TR.SelectedNode Is Nothing = False Then
				MoveProtocolRow(TR.SelectedNode.Tag, -1)
			End If
		End If
		
	End Sub
	''' <summary>
	''' The drag data is the node's tag string, the same value a double click passes.
	''' </summary>
	Private Sub TR_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs)
		TR.DoDragDrop(e.Item.Tag, Windows.Forms.DragDropEffects.Copy)
	End Sub
	
	''' <summary>
	''' Opens the editor for the selection: a text item opens FmPatEd, a protocol FmProt1, an
	''' exercise FmView. Afterwards the results are refreshed.
	''' </summary>
	Private Sub PBView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		Dim S As String
		Dim TabNum As Long
		Dim FmProt1 As FmProt1
		Dim FmPatEd As FmPatEd
		Dim FmView As FmView
		Dim RLI As RasterImageListItem = Nothing
		
		If TR.SelectedNode Is Nothing = True Then
			MsgBox("A protocol or exercise must be selected to view.", MsgBoxStyle.OkOnly, Security.Title)
			Exit Sub
		End If
		
		S = TR.SelectedNode.Tag
		
		''Is this a standard text item?
		If InStr(S, "|") = 0 Then
			' For a protocol node, a selected thumbnail takes precedence, and TabNum comes from
			' the protocol tag.
			If IMList.SelectedItems.Count = 0 Then
				RLI = Nothing
			Else
				RLI = IMList.SelectedItems.Item(0)
			End If
			''If the term is "TP" it could be a list or an individual item
			If RLI Is Nothing = True And TR.SelectedNode Is Nothing = True Then
				MsgBox("A protocol or exercise must be selected to view.", MsgBoxStyle.OkOnly, Security.Title)
				Exit Sub
			End If
			If RLI Is Nothing = False Then
				S = TR.SelectedNode.Tag
				TabNum = CInt(S.Substring(1))
				S = RLI.Tag
			Else
				S = TR.SelectedNode.Tag
			End If
		Else
			' For an exercise or text node, the protocol number comes from its parent.
			TabNum = CInt(TR.SelectedNode.Parent.Tag.substring(1))
		End If
		
		If S.Substring(0, 1) = "P" And InStr(S, "|") <> 0 Then
			FmPatEd = New FmPatEd
			' Takes the number between P and the bar: "P45|" gives Substring(1, 4 - 2), which is
			' "45".
			FmPatEd.ViewStand = CShort(S.Substring(1, InStr(S, "|") - 2))
			FmPatEd.ShowDialog()
			Search()
		ElseIf S.Substring(0, 1) = "P" Then 
			FmProt1 = New FmProt1
			FmProt1.ProtNum = CShort(S.Substring(1))
			FmProt1.ShowDialog()
			Search()
		Else
			S = S.Substring(0, InStr(S, "|") - 1)
			
			FmView = New FmView
			' The exercise is rebuilt from its key with the name type as its flag, and the
			' protocol number is set before loading from the database.
			FmView.Exercise = New CExercise(CShort(S.Substring(1)), S.Substring(0, 1), "M", IIf(NameType = "C", True, False))
			FmView.Exercise.ProtNum = TabNum
			FmView.Exercise.GetFromDB(True)
			FmView.IsProtocol = True
			FmView.ForceSaveFlag = True ''Always force save the Exercise even if it had not been altered
			FmView.ShowDialog()
			' If the exercise was deleted, the selection is cleared and the list rebuilt;
			' otherwise only the picture is reloaded where it was shown.
			If FmView.DeleteFlag = True Then
				BForm.ClearSelect()
				Search()
			Else
				''Update the picture based on if they decided to view a picture from the protocol or the found list
				If IM.Visible Then
					LoadPic(IM, PicPath & FmView.Exercise.Picture)
				Else
					RLI.Image = LoadPic(PicPath & FmView.Exercise.Picture, IMList.ItemSize)
					RLI.Invalidate()
				End If
			End If
			FmView.Dispose()
		End If
		
	End Sub
	
	Private Sub paneSearch_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		If paneSearch.Visible Then
			PBSearchCrit.Image = My.Resources._160x42ClickHereForSearchResults
		Else
			PBSearchCrit.Image = My.Resources._160x42ClickHeretoSearchForProtocols
		End If
	End Sub
	
	''' <summary>
	''' Clicking while the criteria show runs the search, which hides the pane only when protocols
	''' are found; clicking while results show brings the criteria back.
	''' </summary>
	Private Sub PBSearchCrit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If paneSearch.Visible Then
			PBSearch_Click(Me, Nothing)
		Else
			paneSearch.Visible = True
		End If
	End Sub
	
	''' <summary>
	''' Re-searches only when results are showing, so the tree labels switch to the new name type.
	''' </summary>
	Private Sub RBNameType_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		If RBNameType.CheckedIndex = 0 Then
			NameType = "A"
		Else
			NameType = "C"
		End If
		
		RefreshMenu()
		ChangeSearchType(False, Not paneSearch.Visible)
		
	End Sub
	
	''' <summary>
	''' Opens FmColorPics for an exercise from the tree or from a selected thumbnail, titled with
	''' the name for the current name type; protocols and text items open nothing.
	''' </summary>
	Private Sub PBIM_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim FmColorPics As FmColorPics
		Dim TabNum As Long
		Dim S1 As String
		Dim RLI As RasterImageListItem
		
		FmColorPics = New FmColorPics
		
		S1 = TR.SelectedNode.Tag
		If InStr(S1, "|") = 0 Then
			If IMList.SelectedItems.Count = 0 Then
				RLI = Nothing
			Else
				RLI = IMList.SelectedItems.Item(0)
			End If
			''If the term is "TP" it could be a list or an individual item
			If RLI Is Nothing = True And TR.SelectedNode Is Nothing = True Then
				MsgBox("A protocol or exercise must be selected to view.", MsgBoxStyle.OkOnly, Security.Title)
				Exit Sub
			End If
			If RLI Is Nothing = False Then
				S1 = TR.SelectedNode.Tag
				TabNum = CInt(S1.Substring(1))
				S1 = RLI.Tag
			Else
				S1 = TR.SelectedNode.Tag
			End If
			Dim ADORs As New CADORecordset
			Dim SSQL As String
			' The key is the part of the tag before the bar: "E12|pic" gives counter 12 and code
			' E.
			SSQL = "Select Exercise_Description, CommonName from Exercise Where Exercise_Counter = " & S1.Substring(0, InStr(S1, "|") - 1).Substring(1) & " and Exercise_Code = '" & S1.Substring(0, InStr(S1, "|") - 1).Substring(0, 1) & "'"
			ADORs.Open(SSQL, DB, False)
			If ADORs.EOF Then Exit Sub
			If NameType = "C" Then
				FmColorPics.Exercise_Description = ADORs(1).Value
			Else
				FmColorPics.Exercise_Description = ADORs(0).Value
			End If
			ADORs.Close()
		Else
			TabNum = CInt(TR.SelectedNode.Parent.Tag.substring(1))
			FmColorPics.Exercise_Description = TR.SelectedNode.Text
		End If
		
		
		' Only the last branch, an exercise key, shows the dialog; both P cases fall through.
		If S1.Substring(0, 1) = "P" And InStr(S1, "|") <> 0 Then
		ElseIf S1.Substring(0, 1) = "P" Then 
		Else
			S1 = S1.Substring(0, InStr(S1, "|") - 1)
			FmColorPics.Exercise_Code = S1.Substring(0, 1)
			FmColorPics.Exercise_Counter = CShort(S1.Substring(1))
			FmColorPics.ShowDialog(FBase)
		End If
		
		
	End Sub
	''' <summary>
	''' Sets up the menu for the control it opened over. All thumbnails are deselected and the one
	''' under the pointer is selected, so the click handlers that read IMList.SelectedItems act on
	''' it.
	''' </summary>
	Private Sub MMSelect_Popup(ByVal sender As Object, ByVal e As System.EventArgs)
		
		Dim RS As New CADORecordset
		
		ABBookmark.Text = "Bookmark"
		IMList.SelectAll(False)
		' Late bound: the sender is the context menu, and its SourceControl tells which control
		' was clicked.
		If sender.sourcecontrol.name = IMList.Name Then
			
			Dim Pt As System.Drawing.Point = IMList.PointToClient(System.Windows.Forms.Control.MousePosition)
			Dim RLI As Leadtools.WinForms.RasterImageListItem = IMList.HitTest(Pt.X, Pt.Y)
			
			
			If RLI Is Nothing = True Then
				ABView.Enabled = False
				ABColor.Enabled = False
				ABBookmark.Enabled = False
				ABFavorite.Enabled = False
			Else
				RLI.Selected = True
				ABView.Enabled = True
				ABColor.Enabled = True
				ABBookmark.Enabled = True
				ABFavorite.Enabled = True
				Dim S As String
				S = RLI.Tag.Substring(0, InStr(RLI.Tag, "|") - 1)
				' A standard text item ("P45|") holds a text counter, not an exercise, so it has
				' no bookmark and is no favorite.
				If S.Substring(0, 1) = "P" Then
					ABBookmark.Enabled = False
					ABFavorite.Enabled = False
				End If
				Dim SQL As String
				SQL = "Select Exercise_Description, HasVideo from Exercise Where Exercise_Counter = " & S.Substring(1) & " and Exercise_Code = '" & S.Substring(0, 1) & "'"
				RS.Open(SQL, DB, False)
				If RS.EOF = False Then
					' A leading "*" marks a bookmark, as ABBookmark_Click adds it.
					If RS.Fields(0).value.substring(0, 1) = "*" Then
						ABBookmark.Text = "Remove Bookmark"
					End If
					' Color pictures are offered only when HasVideo is true.
					If RS(1).Value Then
						ABColor.Enabled = True
					Else
						ABColor.Enabled = False
					End If
					RS.Close()
				End If
			End If
		Else
			' With nothing selected every entry is disabled; a protocol node allows only View and
			' Favorites.
			If TR.SelectedNode Is Nothing = True Then
				ABView.Enabled = False
				ABFavorite.Enabled = False
				ABColor.Enabled = False
				ABBookmark.Enabled = False
			ElseIf InStr(TR.SelectedNode.Tag, "|") = 0 Then 
				ABView.Enabled = True
				ABFavorite.Enabled = True
				ABColor.Enabled = False
				ABBookmark.Enabled = False
			Else
				ABView.Enabled = True
				ABBookmark.Enabled = True
				ABFavorite.Enabled = True
				Dim S As String
				S = TR.SelectedNode.Tag
				S = S.Substring(0, InStr(S, "|") - 1)
				If S.Substring(0, 1) = "P" Then
					ABBookmark.Enabled = False
					ABFavorite.Enabled = False
				End If
				Dim SQL As String
				SQL = "Select Exercise_Description, HasVideo from Exercise Where Exercise_Counter = " & S.Substring(1) & " and Exercise_Code = '" & S.Substring(0, 1) & "'"
				RS.Open(SQL, DB, False)
				If RS.EOF = False Then
					' The stored description tells a bookmark, as a Warm Up or Cool Down label
					' starts with its prefix.
					If RS.Fields(0).value.substring(0, 1) = "*" Then
						ABBookmark.Text = "Remove Bookmark"
					End If
					If RS(1).Value Then
						ABColor.Enabled = True
					Else
						ABColor.Enabled = False
					End If
					RS.Close()
				End If
				
			End If
		End If
		
	End Sub
	''' <summary>
	''' Inserts a favorite with practitioner code 0 for the current Windows user, with its quotes
	''' escaped; any error from Execute is caught and dropped, so the user sees nothing.
	''' </summary>
	Private Sub ABFavorite_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim S As String
		Dim SSQL As String
		Dim RLI As RasterImageListItem
		
		IMList.SelectAll(False)
		' A thumbnail under the pointer supplies the key from its tag; otherwise the tree node tag
		' is used, whole for a protocol and before the bar for a child.
		If Menu.SourceControl.Name = IMList.Name Then
			Dim e1 As System.Drawing.Point = IMList.PointToClient(System.Windows.Forms.Control.MousePosition)
			RLI = IMList.HitTest(e1.X, e1.Y)
			S = RLI.Tag.Substring(0, InStr(RLI.Tag, "|") - 1)
		ElseIf InStr(TR.SelectedNode.Tag, "|") = 0 Then 
			S = TR.SelectedNode.Tag
		Else
			S = TR.SelectedNode.Tag.Substring(0, InStr(TR.SelectedNode.Tag, "|") - 1)
		End If
		
		SSQL = "Insert into Favorites (Practitioner_Code, Exercise_Counter, Exercise_Code, UserId) "
		SSQL = SSQL & "Values (0, "
		SSQL = SSQL & S.Substring(1) & ", '"
		SSQL = SSQL & S.Substring(0, 1) & "', '"
		SSQL = SSQL & Replace(System.Security.Principal.WindowsIdentity.GetCurrent().Name.ToString, "'", "''") & "')"
		
		Try
			DC.Execute(SSQL)
		Catch exp As System.Exception
		End Try
	End Sub
	''' <summary>
	''' Stores a favorite for the practitioner chosen from the submenu; the item comes from the
	''' selected thumbnail, or else from the selected tree node.
	''' </summary>
	Private Sub ABUser_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim PractCode As Integer = 0
		Dim S As String
		Dim I As Short
		Dim SSQL As String
		Dim P As Integer
		Dim LI As Leadtools.WinForms.RasterImageListItem
		Dim SS As System.Windows.Forms.MenuItem
		SS = sender
		If IMList.SelectedItems.Count = 0 Then
			LI = Nothing
		Else
			LI = IMList.SelectedItems.Item(0)
		End If
		If LI Is Nothing = True Then
			If InStr(TR.SelectedNode.Tag, "|") = 0 Then
				S = TR.SelectedNode.Tag
			Else
				P = InStr(TR.SelectedNode.Tag, "|")
				S = TR.SelectedNode.Tag.Substring(0, P - 1)
			End If
		Else
			P = InStr(LI.Tag, "|")
			S = LI.Tag.Substring(0, P - 1)
		End If
		' The key splits into counter and code letter: "P300" gives 300 and "P".
		I = CInt(S.Substring(1))
		S = S.Substring(0, 1)
		' Item 0 is All Users and is stored as practitioner code -1. Item n takes the nth row of
		' DsPractitioner whose code is above 1, as the menu lists them.
		If SS.Index = 0 Then
			PractCode = -1
		Else
			DsPractitioner.MoveFirst()
			Dim count As Integer = 0
			Do
				' Example: index 2 stops at the second row with a code above 1.
				If DsPractitioner.Fields("Practitioner_Code").value > 1 Then count = count + 1
				If count = SS.Index Then Exit Do
				DsPractitioner.MoveNext()
			Loop 
			PractCode = DsPractitioner.Fields("Practitioner_Code").value
		End If
		SSQL = "Insert into Favorites (Practitioner_Code, Exercise_Counter, Exercise_Code) "
		SSQL = SSQL & "Values (" & PractCode & ", "
		SSQL = SSQL & I.ToString & ", '"
		SSQL = SSQL & S & "')"
		
		Try
			DC.Execute(SSQL)
		Catch exp As System.Exception
		End Try
	End Sub
	''' <summary>
	''' Toggles a bookmark through a "*" prefix on both the description and the common name of the
	''' exercise, then re-runs the search so the labels change.
	''' </summary>
	Private Sub ABBookmark_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		Dim PractCode As Integer = 0
		Dim S As String
		Dim Code As String
		Dim I As Short
		Dim P As Integer
		Dim LI As Leadtools.WinForms.RasterImageListItem
		Dim SS As System.Windows.Forms.MenuItem
		Dim SSQL As String
		Dim Rs As New CADORecordset
		SS = sender
		
		If IMList.SelectedItems.Count = 0 Then
			LI = Nothing
		Else
			LI = IMList.SelectedItems.Item(0)
		End If
		If LI Is Nothing = True Then
			P = InStr(TR.SelectedNode.Tag, "|")
			S = TR.SelectedNode.Tag.Substring(0, P - 1)
		Else
			P = InStr(LI.Tag, "|")
			S = LI.Tag.Substring(0, P - 1)
		End If
		Code = S.Substring(0, 1)
		I = CInt(S.Substring(1))
		' MMSelect_Popup set this menu text from the current description.
		If SS.Text = "Remove Bookmark" Then
			SSQL = "Select Exercise_Description, CommonName from Exercise where Exercise_Counter = " & I.ToString & " and Exercise_Code = '" & Code & "'"
			Rs.Open(SSQL, DB, False)
			If Rs.EOF = False Then
				SSQL = "Update Exercise Set Exercise_Description = '"
				S = Rs.Fields("Exercise_Description").value
				' Removing drops the first character of each name, so "*Squat" becomes "Squat"; a
				' null common name is left as it is.
				S = S.Substring(1)
				SSQL = SSQL & Replace(S, "'", "''") & "'"
				If Not IsDBNull(Rs.Fields("CommonName").value) Then
					S = Rs.Fields("CommonName").value
					S = S.Substring(1)
					SSQL = SSQL & ", CommonName = '" & Replace(S, "'", "''") & "'"
				End If
				SSQL = SSQL & " where Exercise_Counter = " & I.ToString
				SSQL = SSQL & " and Exercise_Code = '" & Code & "'"
			Else
				Exit Sub
			End If
			Rs.Close()
		Else
			' Adding prefixes both names in SQL within the same statement.
			SSQL = "Update Exercise set Exercise_Description = '*' + Exercise_Description, "
			SSQL = SSQL & "CommonName = '*' + CommonName where "
			SSQL = SSQL & "Exercise_Counter = " & I.ToString
			SSQL = SSQL & " and Exercise_Code = '" & Code & "'"
			
		End If
		DC.Execute(SSQL)
		Search()
	End Sub
	Private Sub ABViewEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		PBView_Click(Me, Nothing)
	End Sub
	Private Sub ABColor_Click(ByVal sender As Object, ByVal e As System.EventArgs)
		PBIM_Click(Me, Nothing)
	End Sub
	
	''' <summary>
	''' Lays the tab out again for the new rectangle: the criteria pane fills it, View/Edit sits at
	''' 25,70, the tree takes the rest to its right, and Search and Clear go under the centred
	''' groups.
	''' </summary>
	Public Sub Resize(ByVal R As Rectangle) Implements ITab.Resize
		' A zero width leaves the layout unchanged.
		If R.Width = 0 Then Exit Sub
		
		
		L1.Width = TP.Width - 3
		paneSearch.Size = New System.Drawing.Size(R.Width, R.Height)
		paneTP.Size = paneSearch.Size
		PBView.Top = 70
		PBView.Left = 25
		TP.Size = R.Size
		TR.Left = PBView.Left + PBView.Width + 25
		TR.Height = TP.Height - TR.Top - 5
		TR.Width = TP.Width - TR.Left - 5
		
		CSearchGroups.Center(TP.Width, 20000)
		
		PBSearch.Top = CSearchGroups.Pane.Top + CSearchGroups.Pane.Height + 5
		' Search ends 5 plus Clear's width before the pane's right edge, and Clear follows 5 after
		' it, so both fit under the pane.
		PBSearch.Left = CSearchGroups.Pane.Left + CSearchGroups.Pane.Width - PBClear.Width - PBSearch.Width - 5
		
		PBClear.Top = PBSearch.Top
		PBClear.Left = PBSearch.Left + PBSearch.Width + 5
		
		' The list spans from below View/Edit to the tree's left edge.
		IMList.Top = PBView.Top + PBView.Height + 5
		IMList.Width = TR.Left - IMList.Left - 1
		IMList.Height = TP.Height - (PBView.Top + PBView.Height + 10)
		
		PHolder.Top = PBView.Top + PBView.Height + 10
		
		' Reselecting the node fires AfterSelect again, so the picture or thumbnails are rebuilt
		' at the new size.
		If Not TR.SelectedNode Is Nothing Then
			Dim N As System.Windows.Forms.TreeNode
			N = TR.SelectedNode
			TR.SelectedNode = Nothing
			TR.SelectedNode = N
		End If
		
	End Sub
End Class
