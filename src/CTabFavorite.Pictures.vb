' Lays out a grid of exercise pictures from the DsExercises recordset on TP, builds thumbnail
' tiles for a tree node's children in ImList, builds the SQL for the favorites query, and handles
' the search-mode, list-type and tree events. PopulatePictures sizes the grid from TP's
' dimensions, skips Start records, and reuses or creates a viewer, a video button and an optional
' label for each record. It then calls SelectPicture to reset highlight borders. SearchType and
' NameType are set by the radio handlers and read by PopulatePictures. TR_AfterSelect routes a
' node either to PopulateProtocolPics or to GetPicture, depending on the "|" and "P" markers in
' its Tag.
Option Strict Off
Option Explicit On

Imports TxTextControl
Imports Microsoft.VisualBasic
Imports System.Data.OleDb

Partial Public Class CTabFavorite
	Implements ITab
	'Protocol items

    Function PopulatePictures(ByRef Start As Short) As Boolean
        Dim C As Short
        Dim Image As Leadtools.WinForms.RasterImageViewer
        Dim Row As Short
        Dim Name As Short
        Dim txt As String
        Dim Col As Short
        Dim B As Boolean
        Dim yspace As Short
        Dim xspace As Short

        Dim rowspace As Short
        Dim L As Label
        Dim PB As Button
        Dim PicRows As Short
        Dim PicCols As Short
        Dim width As Short
        Dim extra As Short
        Dim pheight As Short
        Dim pbHeight As Short
        Dim pbWidth As Short
        Dim pictHeight As Short
        Dim pwidth As Short
        Dim PicCoord As Short
        Dim PicCoRow As Short
        Dim ilabel As Boolean 'show labels under pictures

        Call PicturesClear()
        ' Labels under the pictures appear only in search type "N". Otherwise the name is shown as
        ' a tooltip on the picture.
        ilabel = IIf(SearchType = "N", True, False)

        width = TP.Width

        'Space between bottom of pb and row
        yspace = PBView.Top + PBView.Height + 2

        ' pheight is the vertical space left below PBView that the grid may use.
        pheight = TP.Height - yspace - 1

        'Find size of pictures
        If ilabel Then
            ' Each cell needs 115 pixels with a label and 100 without. At least one row is kept
            ' even when TP is very short.
            PicCols = pheight \ 115
            If PicCols < 1 Then PicCols = 1
            PicRows = (width \ 115) * PicCols
        Else
            PicCols = pheight \ 100
            If PicCols < 1 Then PicCols = 1
            PicRows = (width \ 100) * PicCols
        End If
        ' PicCount records the page size for code outside this method.
        PicCount = PicRows

        If ilabel Then
            extra = 15
        Else
            extra = 0
        End If

        ' Under Option Strict Off, the Double results of "/" are rounded when stored into these
        ' Short variables. Cells are square, and the width is shrunk if square cells at this
        ' height would overflow TP.Width.
        pbHeight = pheight / PicCols - extra

        If pbHeight * (PicRows / PicCols) > width Then
            pbWidth = width / (PicRows / PicCols)
            pbHeight = pbWidth
        Else
            pbWidth = pbHeight
        End If

        ' xspace and rowspace spread the leftover width and height evenly into the gaps on both
        ' sides of each cell and between cells.
        xspace = (width - pbWidth * (PicRows / PicCols)) / (PicRows / PicCols + 1)

        rowspace = ((pheight - (pbHeight * PicCols + extra * PicCols)) / (PicCols + 1))

        C = 0
        If DsExercises Is Nothing Then
            Exit Function
        End If
        ' The recordset is moved forward Start records so that the page begins at that offset.
        DsExercises.MoveFirst()
        While C <> Start
            DsExercises.MoveNext()
            C = C + 1
        End While
        C = 0
        Row = 0

        'Pictures and labels sized according to height
        'pb width=pb height based on height of screen divided by number of rows+height of labels

        Do Until DsExercises.EOF Or C = PicRows
            Col = C - (Row * (PicRows / PicCols))
            ' Controls are looked up by key and created only when the lookup throws. "&" binds
            ' looser than "+", so the key is the prefix followed by the number C + Name * 100, and
            ' repeated pages reuse the same controls.
            Try
                Image = ImPic("A" & C + Name * 100)
            Catch ex As Exception
                Image = AddPictures("A" & C + Name * 100)
            End Try

            ' With no picture the full square cell is used. An "H" picture keeps the cell width,
            ' takes a height of width * 2.5 \ 4 and is centred vertically. A "V" picture mirrors
            ' this horizontally. Example for pbWidth = 110: the short side is 275 \ 4 = 68, and
            ' the offset is (110 - 68) / 2 = 21.
            If IsDBNull(DsExercises.Fields("Picture").Value) Then
                pictHeight = pbHeight
                pwidth = pbWidth
                PicCoRow = (yspace + (Row * (pbHeight + extra))) + rowspace * (Row + 1)
                PicCoord = Col * pbWidth + xspace * (Col + 1) + 1
            ElseIf DsExercises.Fields("Alignment").Value = "H" Then
                pwidth = pbWidth
                pictHeight = ((pbWidth * 2.5) \ 4)

                PicCoord = Col * pbWidth + xspace * (Col + 1) + 1
                PicCoRow = (yspace + (Row * (pbHeight + extra))) + rowspace * (Row + 1) + (pbHeight - pictHeight) / 2

            ElseIf DsExercises.Fields("Alignment").Value = "V" Then
                pictHeight = pbHeight
                pwidth = ((pbWidth * 2.5) \ 4)

                PicCoRow = (yspace + (Row * (pbHeight + extra))) + rowspace * (Row + 1)
                PicCoord = Col * pbWidth + xspace * (Col + 1) + (pbWidth - pwidth) \ 2 + 1
            Else
                pictHeight = pbHeight
                pwidth = pbWidth
                PicCoRow = (yspace + (Row * (pbHeight + extra))) + rowspace * (Row + 1)
                PicCoord = Col * pbWidth + xspace * (Col + 1) + 1

            End If

            ' The common name is used only in name mode "C" and when its DBLen exceeds 1.
            ' Otherwise the text comes from field 0, which is Exercise_Description in
            ' GetTabCriteria's query.
            If NameType = "C" And PIC.DBLen(DsExercises.Fields("CommonName").Value) > 1 Then
                txt = DsExercises.Fields("CommonName").Value
            Else
                txt = DsExercises.Fields(0).Value
            End If

            ' Records with video get a 22x22 button in the bottom-right corner of the picture
            ' area. For other records, any existing button under the same key is hidden, and a
            ' missing button is ignored.
            If DsExercises("HasVideo").value Then

                Try
                    PB = PBPic("B" & C + Name * 100)
                Catch ex As Exception
                    PB = AddButton("B" & C + Name * 100)
                End Try
                With PB
                    .Height = 22
                    .Width = 22
                    .Top = PicCoRow + pictHeight - .Height
                    .Left = PicCoord + pwidth - .Width
                    .Visible = True
                    .Image = My.Resources._20x20Picture
                    .ImageAlign = ContentAlignment.MiddleCenter
                    .FlatStyle = FlatStyle.Flat
                    .FlatAppearance.BorderSize = 0
                    .Tag = "PBPic"
                    .Parent = TP
                    .ForeColor = Color.Red 'Color for selection/highlight
                    .Refresh()
                End With
            Else
                Try
                    PB = PBPic("B" & C + Name * 100)
                    PB.Visible = False
                Catch ex As Exception

                End Try
            End If
            ' The viewer is sent to the back so that the video button placed over its corner stays
            ' clickable.
            With Image
                .Height = pictHeight
                .Width = pwidth
                .Top = PicCoRow
                .Left = PicCoord

                If ilabel Then
                    TTip.SetToolTip(Image, "")
                Else
                    TTip.SetToolTip(Image, txt)
                End If


                ' If the picture file fails to load, the viewer is left blank rather than ending
                ' the page.
                If Not IsDBNull(DsExercises.Fields("Picture").Value) Then
                    Try
                        Call PIC.LoadPic(Image, PicPath & DsExercises.Fields("Picture").Value & ".cmp")
                    Catch ex As Exception
                        .Image = Nothing
                    End Try
                End If
                .Visible = True
                .SendToBack()
                .Refresh()
            End With

            If ilabel Then 'create label for picture
                Try
                    L = LPic("A" & C + Name * 100)
                Catch ex As Exception
                    L = AddLabels("A" & C + Name * 100)
                End Try
                ' The label sits in the extra band directly under the cell of its row and is
                ' widened by xspace so that it spans into half of each neighbouring gap.
                With L
                    .Height = extra
                    .Width = pbWidth + xspace - 4
                    .Top = yspace + pbHeight * (Row + 1) + rowspace * (Row + 1) + extra * Row
                    .Left = Col * pbWidth + xspace * (Col + 1) - xspace / 2 + 2 + 1
                    .Visible = True
                    .TextAlign = ContentAlignment.MiddleLeft
                    .Parent = TP
                    .Text = txt
                    .Tag = "LPic"
                    .ForeColor = Color.Black
                    TTip.SetToolTip(L, txt)
                End With

            End If
            DsExercises.MoveNext()
            C = C + 1
            ' Row advances after the last picture of each row, which keeps the Col computation at
            ' the top of the loop within 0 .. PicRows / PicCols - 1.
            If C Mod (PicRows / PicCols) = 0 And C > 0 Then Row = Row + 1
        Loop
        If DsExercises.EOF Then
            B = True
        Else
            B = False
        End If

        ' Clears any previous highlight, since no viewer is passed.
        SelectPicture()
        PopulatePictures = B


    End Function
	
	
	''' <summary>
	''' Fills ImList with one tile for each child of N, or shows PHolder when N has no descendants.
	''' Children whose Tag starts with "P" become a white 16-bit tile with the node's text drawn in
	''' 6-point Arial. Other children are loaded from PicPath using the Tag text after the first
	''' "|", without its last character, in upper case. Example: the Tag "x|ab1c" gives "AB1.cmp".
	''' Each item carries the child's Tag and the parent's Tag, and IMList_DoubleClick later reads
	''' both.
	''' </summary>
	Private Sub PopulateProtocolPics(ByRef N As TreeNode)
		Dim X As Short
		Dim txt As String
		Dim pBitmap As Leadtools.RasterImage
		Dim g As Graphics
		Dim rect As Rectangle
		Dim NodeCount As Short
		Dim LFont As Font
		Dim A As Leadtools.WinForms.RasterImageListItem
        Dim B As Leadtools.RasterImageGdiPlusGraphicsContainer
        Dim ImagePointer As IntPtr

		NodeCount = N.GetNodeCount(True)

        rect = New Rectangle()
        If NodeCount = 0 Then
            PHolder.Visible = True
            ImList.Visible = False
            IM.Visible = False
        Else


            IM.Visible = False
            PHolder.Visible = False
            ImList.Visible = True
            ImList.Items.Clear()


            For X = 0 To NodeCount - 1
                txt = CStr(N.Nodes(X).Tag)
                If txt.Substring(0, 1) = "P" Then

                    pBitmap = New Leadtools.RasterImage(Leadtools.RasterMemoryFlags.Conventional, ImList.ItemSize.Width, ImList.ItemSize.Height, 16, Leadtools.RasterByteOrder.Bgr, Leadtools.RasterViewPerspective.BottomLeft, Nothing, ImagePointer, 0)
                    ' The GDI+ graphics, the font and the container are disposed after each tile.
                    ' The bitmap itself stays with the list item.
                    B = pBitmap.CreateGdiPlusGraphics
                    g = B.Graphics
                    g.FillRectangle(Brushes.White, 0, 0, ImList.ItemSize.Width, ImList.ItemSize.Height)
                    rect.X = 2
                    rect.Y = 2
                    rect.Width = ImList.ItemSize.Width - 4
                    rect.Height = ImList.ItemSize.Height - 4
                    LFont = New Font("Arial", 6)
                    g.DrawString(N.Nodes(X).Text, LFont, Brushes.Black, rect)
                    A = New Leadtools.WinForms.RasterImageListItem(pBitmap, 1, "")
                    g.Dispose()
                    LFont.Dispose()
                    B.Dispose()
                Else
                    ' InStr is 1-based, so passing its result to the 0-based Substring starts just
                    ' after the "|".
                    txt = txt.Substring(InStr(txt, "|"))
                    txt = txt.Substring(0, txt.Length - 1)
                    txt = txt.ToUpper
                    txt = PicPath & txt & ".cmp"
                    A = New Leadtools.WinForms.RasterImageListItem(PIC.LoadPic(txt, ImList.ItemSize), 1, "")
                End If
                A.Tag = N.Nodes(X).Tag
                A.Text = N.Tag
                ImList.Items.Add(A)
            Next
        End If


    End Sub
	
	
	''' <summary>
	''' Buttons are registered in PBPic under their name, which is the key that PopulatePictures
	''' looks up to reuse them. Each button gets the PBPic_Click handler once, at creation.
	''' </summary>
	Function AddButton(ByVal Name As String) As Button
		Dim A As Button
		A = New Button
		A.Name = Name
		A.Tag = "PBPic"
		PBPic.Add(A, Name)
        AddHandler A.Click, AddressOf PBPic_Click

		AddButton = A
	End Function
	
	''' <summary>
	''' With no argument, every visible viewer is reset to white. With a viewer, the viewer of the
	''' same Name gets red colours and a red border, and every other visible viewer is reset to
	''' white. The border is drawn into the loaded image itself, so a later white border paints over
	''' an earlier red one.
	''' </summary>
	Sub SelectPicture(Optional ByRef ImPicHolder As Leadtools.WinForms.RasterImageViewer = Nothing)
		Dim C As Control
        Dim Image As Leadtools.WinForms.RasterImageViewer 'Loop on all pictures
        Dim B As Leadtools.RasterImageGdiPlusGraphicsContainer
        Dim g As Graphics

		For	Each C In TP.Controls
			If C.Tag = "ImPic" Then 
                Image = CType(C, Leadtools.WinForms.RasterImageViewer)
                If ImPicHolder Is Nothing Then
						
						If Image.Visible Then 
							Image.ForeColor = Color.White
							Image.BackColor = Color.White 'Background color for highlight
                            If Not (Image.Image Is Nothing) Then
                                B = Image.Image.CreateGdiPlusGraphics
                                g = B.Graphics
                                g.DrawRectangle(Pens.White, 0, 1, Image.Width - 2, Image.Height - 2)
                                g.Dispose()
                                B.Dispose()
                            End If
                        End If
					Else
                        If C.Name = ImPicHolder.Name Then
                            If Not (Image.Image Is Nothing) Then


                                Image.ForeColor = Color.Red
                                Image.BackColor = Color.Red 'Background color for highlight

                                B = Image.Image.CreateGdiPlusGraphics
                                g = B.Graphics
                                ' For the red border, one pixel more is kept on the longer side.
                                If Image.Height > Image.Width Then
                                    g.DrawRectangle(Pens.Red, 0, 1, Image.Width - 2, Image.Height - 1)
                                ElseIf Image.Width > Image.Height Then
                                    g.DrawRectangle(Pens.Red, 0, 1, Image.Width - 1, Image.Height - 2)
                                Else
                                    g.DrawRectangle(Pens.Red, 0, 1, Image.Width - 2, Image.Height - 2)

                                End If
                                g.Dispose()
                                B.Dispose()

                            End If
                        ElseIf Image.Visible Then
                            Image.ForeColor = Color.White
                            Image.BackColor = Color.White 'Background color for highlight
                            If Not (Image.Image Is Nothing) Then
                                B = Image.Image.CreateGdiPlusGraphics
                                g = B.Graphics
                                g.DrawRectangle(Pens.White, 0, 1, Image.Width - 2, Image.Height - 2)
                                g.Dispose()
                                B.Dispose()
                            End If
                        End If
					End If
			End If
		Next C
	End Sub
	
	
	''' <summary>
	''' Builds the favorites query, joining Exercise to its first picture (Picture_Seq = 0) and to
	''' Favorites, and excluding exercise code 'P'. Under the Kindred or Physio registry flags, it
	''' filters by the current Windows user, with quotes doubled. Otherwise it filters by
	''' practitioner whenever CM's selected Code is not below -1.
	''' </summary>
	Private Function GetTabCriteria() As String
		Dim S As String
		Dim tempStr As String
		S = "SELECT distinct Exercise_Description, CommonName, Exercise.Exercise_Counter, "
		S = S & "Exercise.Exercise_Code, Picture, Alignment, Module0, Module1, "
		S = S & "Module2, Module3, Module4, Module5, Module6, Module7, Module8,"
		S = S & "Module9, Module10, Module11, HasVideo FROM Favorites, Exercise "
		S = S & ", Picture WHERE Exercise.Exercise_Code = Picture.Exercise_Code AND "
		S = S & "Exercise.Exercise_Counter = Picture.Exercise_Counter AND "
		S = S & "Exercise.Exercise_Code <> 'P' and Picture_Seq = 0"
		S = S & " and Exercise.Exercise_Counter = Favorites.Exercise_Counter and "
		S = S & " Exercise.Exercise_Code = Favorites.Exercise_Code "
        If GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True" Then
            S = S & " and UserId = '" & Replace(System.Security.Principal.WindowsIdentity.GetCurrent.Name.ToString, "'", "''") & "' "
        ElseIf CM.SelectedItem.[Code].ToString > -1 Then
            S = S & " and Practitioner_Code = " & CM.SelectedItem.[Code].ToString & " "
        End If

		tempStr = GetCriteria
        ' The tab criteria are appended only when CSearchGroups reports that exactly one flag
        ' applies.
        If Len(Trim(tempStr)) > 0 Then
            If CSearchGroups.HasOneFlag() Then
                S = S & " and " & tempStr & " "
            End If
        End If
		S = S & MODULE11.ModuleSearchCriteria()

        ' The office filter allows MASTER plus the registry office under Kindred or Physio, or the
        ' list from GetMatrixOffice under Matrix. Otherwise, no office filter is added.
        If (GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True") Then 'get rid of this to allow courses to be shared among offices...in theory
        S = S & " and (Office_Code = 'MASTER' or Office_Code = '" & Replace(GetReg("Office", "MASTER"), "'", "''") & "') "
        ElseIf GetReg("Matrix", "False") = "True" Then
        S = S & " and Office_Code in (" & GetMatrixOffice() & ") "
		End If

		S = S & " order by Exercise.Exercise_Description"
		
		GetTabCriteria = S
	End Function
	
    ''' <summary>
    ''' Restricts the query to the exercises linked to the criteria of tab -17 by matching the
    ''' concatenated code and counter. Example: the rows (A, 5) and (B, 7) give " ... in ('A5',
    ''' 'B7') and " followed by the search-group criteria. When no links exist, only the
    ''' search-group criteria are returned.
    ''' </summary>
    Function GetCriteria() As String
        Dim RS As New CADORecordset
        Dim S As String

        S = "Select Exercise_Counter, Exercise_Code from ExerciseCriteriaLink where "
        S = S & "ExerciseCriteriaId in (Select ExerciseCriteriaId from TabExerciseCriteria "
        S = S & "where TabId = -17 )"
        RS.Open(S, DB, False)
        If RS.EOF Then
            GetCriteria = CSearchGroups.GetSearchCriteria
        Else
            S = " Exercise.Exercise_Code + cstr(Exercise.Exercise_Counter) in ("
            While Not RS.EOF
                S = S & "'" & Replace(Trim(RS.Fields("Exercise_Code").Value), "'", "''")
                S = S & RS.Fields("Exercise_Counter").Value & "', "
                RS.MoveNext()
            End While
            ' Removes the trailing ", " before closing the list.
            S = S.Substring(0, Len(S) - 2) + ") and "
            S = S & CSearchGroups.GetSearchCriteria
            GetCriteria = S
        End If
        RS.Close()

    End Function


	''' <summary>
	''' A left double-click on a tile passes the part of the item's Tag before "|", together with
	''' the number after the first character of its Text, to MoveProtocolItem. The Text was set from
	''' the parent node's Tag in PopulateProtocolPics.
	''' </summary>
	Private Sub IMList_DoubleClick(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
		
		Dim txt As String
		Dim ExNum As Short
		Dim X As Leadtools.WinForms.RasterImageListItem
		If e.Button <> System.Windows.Forms.MouseButtons.Left Then Exit Sub
		
		X = ImList.HitTest(e.X, e.Y)
		
		If X Is Nothing Then Exit Sub
		txt = X.Tag.Substring(0, InStr(X.Tag, "|") - 1)
		ExNum = CInt(X.Text.Substring(1))
		Call MoveProtocolItem(txt, -1, ExNum)
	End Sub
	
	
	
	''' <summary>
	''' A double-click, Enter or Space on a selected node moves that node's row with -1 through
	''' MoveProtocolRow.
	''' </summary>
	Private Sub TR_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
		
		If TR.SelectedNode Is Nothing Then Exit Sub
		MoveProtocolRow(CStr(TR.SelectedNode.Tag), -1)
	End Sub
	
	Private Sub TR_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
		Dim KeyCode As Short
        KeyCode = e.KeyCode
		If (KeyCode = System.Windows.Forms.Keys.Return Or KeyCode = System.Windows.Forms.Keys.Space) And TR.SelectedNode Is Nothing = False Then
			MoveProtocolRow(CStr(TR.SelectedNode.Tag), -1)
		End If
	End Sub
	
	''' <summary>
	''' The node's Tag is the drag payload, offered as a copy.
	''' </summary>
	Private Sub TR_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs)
		
		'treeview drag event to handle drags from the tree containing favorites to the protocol
		TR.DoDragDrop(e.Item.Tag, System.Windows.Forms.DragDropEffects.Copy)
		
	End Sub
	
	''' <summary>
	''' Replaces the default drag cursors with PicCursor.
	''' </summary>
	Private Sub TR_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
		e.UseDefaultCursors = False
		Cursor.Current = PicCursor
	End Sub
	
	Private Sub TR_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
		
		Dim Pic As String
		Dim dest As String
		Dim S As String
		
		S = CStr(e.Node.Tag)
		' Tags without "|", or starting with "P", are treated as groups and shown as tiles. Any
		' other node shows a single picture, where the second-to-last character of the Tag is the
		' picture kind and the text after "|", minus its last character, is the name.
		If InStr(S, "|") = 0 Or S.Substring(0, 1) = "P" Then
			PBIM.Visible = False
			Call PopulateProtocolPics(e.Node)
		Else
			Pic = S.Substring(Len(S) - 2, 1)
			Pic = Pic.ToUpper
			dest = S.Substring(InStr(S, "|"))
			dest = dest.Substring(0, dest.Length - 1)
            Call GetPicture(dest, Pic)
            ' A trailing "T" shows PBIM in the bottom-right corner of IM. PBIM's Tag is set to the
            ' Tag text before "|".
            If S.Substring(Len(S) - 1, 1) = "T" Then
                PBIM.Top = IM.Height - 27
                PBIM.Left = IM.Width - 27
                PBIM.Name = "PBIM"
                PBIM.Tag = S.Substring(0, InStr(S, "|") - 1)
                PBIM.Visible = True
                PBIM.BringToFront()
            Else
                PBIM.Visible = False
            End If


        End If
    End Sub

    ''' <summary>
    ''' Index 0 builds search groups for tab -17 with the list view, and index 1 builds them for tab
    ''' -4 with the tree. Any other index shows the GEd criteria panel instead of building new
    ''' groups. Search and Clear are then placed under whichever panel is visible.
    ''' </summary>
    Private Sub CmSearch_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal e As System.EventArgs)
        '4 possibilities 
        'All favorites (-17)
        'Lists (-4)
        '      Part of All Favorites (-17)

        'Splitscreen 


        'Favorites
        'All Favorites
        '       Reg
        '       Ed

        'Lists
        'General Lists		-4 Name Lists
        'Lightbox 
        'Light ED Lists
        'Ed Code Individual
        'Ed Code Favorites 

        'Ed code individual search allows one to search individual. all categories
        CSearchGroups.Clear()
        GEd.Visible = False
        If CmSearch.SelectedIndex = 0 Then

            CSearchGroups = New CSearchGroups(-17, paneTP, 1, 30, TP.Width, TP.Height, True)
            ''''list screen

            GListType.Enabled = True
            RBListType.Enabled = True
            GNameType.Enabled = True
            RBNameType.Enabled = True
            LB.Visible = True
            TR.Visible = False
        ElseIf CmSearch.SelectedIndex = 1 Then
            GListType.Enabled = False
            RBListType.Enabled = False
            GNameType.Enabled = True
            RBNameType.Enabled = True
            LB.Visible = False
            TR.Visible = True
            CSearchGroups = New CSearchGroups(-4, paneTP, 1, 30, TP.Width, TP.Height, True)

            '''tree screen
        Else 'searching by criteria
            GListType.Enabled = False
            RBListType.Enabled = False
            GNameType.Enabled = False
            RBNameType.Enabled = False
            GEd.Visible = True
            LB.Visible = True
            TR.Visible = False
            IM.Visible = False
            PHolder.Visible = False
        End If
        ChangeSearchType(False, False)
        RefreshMenu()
        If GEd.Visible Then
            PBSearch.Top = GEd.Top + GEd.Height + 5
            PBSearch.Left = GEd.Left + GEd.Width - PBClear.Width - PBSearch.Width - 5
        Else
            PBSearch.Top = CSearchGroups.Pane.Top + CSearchGroups.Pane.Height + 5
            PBSearch.Left = CSearchGroups.Pane.Left + CSearchGroups.Pane.Width - PBClear.Width - PBSearch.Width - 5
        End If

        PBClear.Top = PBSearch.Top
        PBClear.Left = PBSearch.Left + PBSearch.Width + 5
    End Sub

    ''' <summary>
    ''' Index 0 selects name mode "A" and any other index selects "C". PopulatePictures reads this
    ''' mode to choose the CommonName field.
    ''' </summary>
    Private Sub RBNameType_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RBNameType.CheckedIndex = 0 Then
            NameType = "A"
        Else
            NameType = "C"
        End If

        RefreshMenu()
        ChangeSearchType(False, Not paneSearch.Visible)

    End Sub

    ''' <summary>
    ''' Index 0 gives "L", index 1 gives "N" and any other index gives "P". Only "N" makes
    ''' PopulatePictures draw labels under the pictures.
    ''' </summary>
    Private Sub RBList_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If RBListType.CheckedIndex = 0 Then
            SearchType = "L"
        ElseIf RBListType.CheckedIndex = 1 Then
            SearchType = "N"
        Else
            SearchType = "P"
        End If

        RefreshMenu()
        ChangeSearchType(False, Not paneSearch.Visible)

    End Sub
End Class
