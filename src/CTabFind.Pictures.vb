' Builds the find tab's picture displays from three sources: a thumbnail list for a protocol tree
' node, one enlarged picture sized by its alignment, and a paged grid of exercise pictures read
' from DsExercises. Pictures come from ".cmp" files under PicPath through LoadPic. Protocol
' entries get a drawn thumbnail carrying the node text instead. PopulateProtocolPics and
' GetPicture switch PHolder, ImList and IM so only one of them is visible. Grid viewers, video
' buttons and labels are kept in the keyed collections ImPic, PBPic and LPic and reused between
' pages, and SelectPicture marks the chosen viewer with a border. The double-click and view
' handlers parse the "|"-separated tree tags to pick which form to open.
Imports Leadtools.WinForms

Imports Leadtools
Imports Leadtools.Codecs
Imports System.Drawing

Partial Public Class CTabFind
    Implements ITab




    ''' <summary>
    ''' Fills ImList with one thumbnail per child of N, or shows the placeholder when N has no
    ''' nodes. NodeCount comes from GetNodeCount(True), which also counts nested descendants, yet
    ''' only N.Nodes(I) is indexed.
    ''' </summary>
    Private Sub PopulateProtocolPics(ByRef N As TreeNode)
        Dim I As Short
        Dim X As Short
        Dim Pic As Leadtools.WinForms.RasterImageListItem
        Dim Img As RasterImage
        Dim G As System.Drawing.Graphics
        Dim R As Rectangle
        Dim F As Font
        Dim S As String
        Dim RGC As RasterImageGdiPlusGraphicsContainer
        Dim DW As Short
        Dim NodeCount As Short

        NodeCount = CShort(N.GetNodeCount(True))
        R = New Rectangle(0, 0, 0, 0)

        If NodeCount = 0 Then
            PHolder.Visible = True
            ImList.Visible = False
            IM.Visible = False
        Else
            IM.Visible = False
            PHolder.Visible = False
            ImList.Visible = True

            ImList.Items.Clear()

            For I = 0 To CShort(NodeCount - 1)


                S = N.Nodes(I).Tag
                If S.Substring(0, 1) = "P" Then
                    ' A tag starting with "P" has no picture file, so a blank 16-bit image the
                    ' size of a list item is painted white. The node text is drawn in 6 pt Arial
                    ' inside a 2-pixel margin.
                    Img = New RasterImage(RasterMemoryFlags.Conventional, ImList.ItemSize.Width, ImList.ItemSize.Height, 16, RasterByteOrder.Bgr, RasterViewPerspective.BottomLeft, Nothing, Nothing, 0)
                    RGC = Img.CreateGdiPlusGraphics()
                    G = RGC.Graphics
                    G.FillRectangle(Brushes.White, 0, 0, ImList.ItemSize.Width, ImList.ItemSize.Height)
                    R.X = 2
                    R.Y = 2
                    R.Width = ImList.ItemSize.Width - 4
                    R.Height = ImList.ItemSize.Height - 4
                    F = New System.Drawing.Font("Arial", 6)
                    G.DrawString(N.Nodes(I).Text, F, Brushes.Black, R)
                    F.Dispose()
                    ' The GDI+ objects are disposed after the list item is built from Img, so
                    ' drawing on the image is finished before it is handed over.
                    Pic = New Leadtools.WinForms.RasterImageListItem(Img, 1, "")
                    G.Dispose()
                    RGC.Dispose()
                Else

                    ' InStr is 1-based, so passing its result to the 0-based Substring starts just
                    ' after the "|". The next line then drops the last character. For a tag
                    ' "X5|pic1#", this gives "pic1", then "PIC1", then PicPath & "PIC1.cmp".
                    S = S.Substring(InStr(S, "|"))
                    S = S.Substring(0, S.Length - 1)
                    S = S.ToUpper()
                    S = PicPath & S & ".cmp"

                    Pic = New Leadtools.WinForms.RasterImageListItem(LoadPic(S, ImList.ItemSize), 1, "")

                End If
                ' make the tags the same for graying later if chosen
                Pic.Tag = N.Nodes(I).Tag
                ' make the text my page
                Pic.Text = N.Tag
                ' Each item's Text holds the parent node's tag. IMList_DoubleClick later reads the
                ' page number from it after its first character.
                ImList.Items.Add(Pic)

            Next I

        End If

    End Sub

    ''' <summary>
    ''' Shows picture file P in IM, sized inside a square whose side is GFindType's width and placed
    ''' 15 pixels below PBView. A is the alignment: "V" is tall, "H" is wide, and anything else is
    ''' square.
    ''' </summary>
    Public Sub GetPicture(ByVal P As String, ByVal A As String)
        Dim Max As Integer
        Dim Top As Integer
        Dim Left As Integer
        Dim Vert As Integer
        If IsDBNull(P) Then
            IM.Visible = False
            ImList.Visible = False
            PHolder.Visible = True
        Else
            PHolder.Visible = False
            ImList.Visible = False
            IM.Visible = True
            Max = CInt(GFindType.Width)
            Top = Max
            Left = GFindType.Left
            Vert = PBView.Top + PBView.Height + 15

        End If
        ' Portrait uses a width-to-height ratio of 0.625. With Max = 160, IM becomes 100 wide by
        ' 160 high, shifted right by (160 - 100) \ 2 = 30 to centre it.
        If A = "V" Then

            If Top * 0.625 > Max Then
                Top = CInt(Max * 1.6)
                Vert = Vert + (Top - Max * 1.6) \ 2
            End If
            IM.Height = Top
            IM.Width = CInt(Top * 0.625)
            IM.Left = Left + (Max - Top * 0.625) \ 2
            IM.Top = Vert

        ElseIf A = "H" Then
            ' Landscape is the same ratio turned sideways. With Max = 160, IM becomes 160 wide by
            ' 100 high, moved down by 30.
            If Max * 0.625 > Top Then
                Left = Left + (Max - Top * 1.6) \ 2
                Max = CInt(Top * 1.6)
            End If
            IM.Height = CInt(Max * 0.625)
            IM.Width = Max
            IM.Left = Left
            IM.Top = Vert + (Top - Max * 0.625) \ 2
        Else
            IM.Height = Max
            IM.Width = Max
            IM.Left = Left
            IM.Top = Vert + (Top - Max) \ 2


        End If
        ' P must be at least four characters long, or Substring throws. The ".cmp" extension is
        ' added only when it is missing, in any letter case.
        If P.Substring(P.Length - 4).ToUpper <> ".CMP" Then P = P & ".cmp"
        ' If LoadPic reports failure, the placeholder replaces the empty viewer.
        If Not LoadPic(IM, PicPath & P) Then
            IM.Visible = False
            ImList.Visible = False
            PHolder.Visible = True
        End If



    End Sub

    ''' <summary>
    ''' Lays out one page of exercise pictures on TP, starting at record Start of DsExercises. It
    ''' returns True when the recordset reached its end, meaning no later page exists. It returns
    ''' False when DsExercises is Nothing or the page filled before EOF.
    ''' </summary>
    Public Function PopulatePictures(ByRef Start As Short) As Boolean
        Dim X As Short
        Dim Y As Short
        Dim Vert As Short
        Dim H As Short
        Dim M As Short
        Dim Ph As Short
        Dim J As Short
        Dim M0 As Short
        Dim M1 As Short
        Dim PC As Short
        Dim InName As String
        Dim Im2 As Leadtools.WinForms.RasterImageViewer
        Dim Bu As Button
        Dim Horz As Short
        Dim Wid As Short
        Dim Mp As Short
        Dim Lab As Label
        Dim IsEnd As Boolean
        Dim J0 As Short
        Dim J2 As Short
        Dim V0 As Short
        Dim Horz0 As Short
        Dim TPWid As Short
        Dim IsNorm As Boolean
        Dim Pad As Short

        PicturesClear()

        ' Mode "N" uses 115-pixel cells with a 15-pixel name label (V0) under each picture. Other
        ' modes use 100-pixel cells with names only in tooltips.
        IsNorm = IIf(SearchType = "N", True, False)
        Pad = 1

        TPWid = CShort(TP.Width)
        Horz0 = CShort(PBView.Top + PBView.Height + 2)
        Ph = CShort(TP.Height - Horz0 - 1)

        If IsNorm Then
            ' Y is the row count and M the total cell count, so M / Y is the column count.
            ' PicCount records the page size for the caller.
            Y = CShort(Ph \ 115)
            M = CShort((TPWid \ 115) * Y)

        Else
            Y = CShort(Ph \ 100)
            M = CShort((TPWid \ 100) * Y)

        End If

        PicCount = M
        If IsNorm Then
            V0 = 15
        Else
            V0 = 0
        End If

        ' J is the picture height per row, and H its width. If J-sized squares would overflow the
        ' tab width, both shrink to TPWid / columns. For example, TPWid = 520 and Ph = 310 in the
        ' other mode give Y = 3, 5 columns, M = 15 and J = H = 103.
        J = CShort(Ph / Y - V0)

        If J * (M / Y) > TPWid Then
            H = CShort(TPWid / (M / Y))
            J = H
        Else
            H = J
        End If

        ' J2 splits the leftover width into columns + 1 gaps, and J0 does the same vertically. In
        ' the example, J2 = (520 - 515) / 6, which rounds to 1, and J0 = (310 - 309) / 4, which
        ' rounds to 0.
        J2 = CShort((TPWid - H * (M / Y)) / ((M / Y) + 1))

        If Ph < 0 Then
            J0 = 0
        Else
            J0 = CShort((Ph - (J * Y + V0 * Y)) / (Y + 1))
        End If

        X = 0


        If DsExercises Is Nothing Then Exit Function

        ' The recordset is advanced Start records one at a time, so Start counts records from the
        ' first and must not pass the end.
        DsExercises.MoveFirst()
        Do Until X = Start
            DsExercises.MoveNext()
            X = X + 1
        Loop
        X = 0

        M0 = 0
        Do Until DsExercises.EOF Or X = M
            ' M1 is the column and M0 the row of cell X. M0 is increased at the loop's end each
            ' time X fills a row.
            M1 = CShort(X - (M0 * (M / Y)))
            Try
                ' The viewer for this cell is reused by key. When the lookup throws, a new one is
                ' created on TP, wired to the click, mouse, double-click and key handlers, and
                ' stored under the same key.
                Im2 = CType(ImPic.Item("A" & CStr(X + PC * 100)), Leadtools.WinForms.RasterImageViewer)

            Catch InPErr As Exception
                Im2 = New Leadtools.WinForms.RasterImageViewer()
                Im2.Parent = TP
                Im2.Tag = "ImPic"
                Im2.Name = "A" & CStr(X + PC * 100)
                Im2.AutoScroll = False
                Im2.BorderStyle = BorderStyle.FixedSingle
                Im2.SizeMode = RasterPaintSizeMode.FitAlways
                Im2.ContextMenu = Menu
                AddHandler Im2.Click, New System.EventHandler(AddressOf ImPic_ClickEvent)
                AddHandler Im2.MouseDown, New System.Windows.Forms.MouseEventHandler(AddressOf ImPic_MouseDown)
                AddHandler Im2.DoubleClick, New System.EventHandler(AddressOf ImPic_DblClick)
                AddHandler Im2.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf ImPic_KeyDownEvent)

                ImPic.Add(Im2, "A" & CStr(X + PC * 100))

            End Try

            ' For "H", the picture is H wide and Mp = (H * 2.5) \ 4 high, centred vertically in
            ' the row. For H = 103, 257.5 is rounded to 258 before the integer division, giving
            ' 64. "V" turns this sideways and centres horizontally. Any other value fills the
            ' whole H by J cell.
            If DsExercises.Fields("Alignment").Value = "H" Then
                Wid = H
                Mp = CShort((H * 2.5) \ 4)

                Horz = CShort((M1 * H) + (J2 * (M1 + 1)) + Pad)
                Vert = CShort(Horz0 + (M0 * (J + V0)) + (J0 * (M0 + 1)) + (J - Mp) / 2)
            ElseIf DsExercises.Fields("Alignment").Value = "V" Then
                Mp = J
                Wid = CShort((H * 2.5) \ 4)

                Vert = CShort(Horz0 + (M0 * (J + V0)) + (J0 * (M0 + 1)))
                Horz = CShort((M1 * H) + (J2 * (M1 + 1)) + (H - Wid) \ 2 + Pad)
            Else
                Mp = J
                Wid = H
                Vert = CShort(Horz0 + (M0 * (J + V0)) + (J0 * (M0 + 1)))
                Horz = CShort((M1 * H) + (J2 * (M1 + 1)) + Pad)

            End If

            ' The common name is used only in mode "C" and only when it holds more than one
            ' character. Otherwise the first field of the record is used.
            If NameType = "C" And DBLen(DsExercises.Fields("CommonName").Value) > 1 Then
                InName = DsExercises.Fields("CommonName").Value
            Else
                InName = DsExercises.Fields(0).Value

            End If
            ' Records with video get a 22-pixel flat button in the picture's bottom-right corner.
            ' A button left from an earlier page is hidden when the record has none, and a missing
            ' one is ignored.
            If DsExercises("HasVideo").value Then
                Try
                    Bu = CType(PBPic.Item("B" & CStr(X + PC * 100)), System.Windows.Forms.Button)
                Catch InPErr As Exception
                    Bu = AddButton("B" & CStr(X + PC * 100))
                End Try
                With Bu
                    .Height = 22
                    .Width = 22
                    .Top = (Vert + Mp) - .Height
                    .Left = (Horz + Wid) - .Width
                    .Visible = True
                    .Image = My.Resources._20x20Picture
                    .ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
                    .FlatStyle = FlatStyle.Flat
                    .FlatAppearance.BorderSize = 0
                    .Tag = "PBPic"
                    .Parent = TP
                    .ForeColor = Color.Red
                    .Refresh()
                End With
            Else
                Try
                    Bu = CType(PBPic.Item("B" & CStr(X + PC * 100)), System.Windows.Forms.Button)
                    Bu.Visible = False
                Catch InPErr As Exception

                End Try

            End If

            With Im2

                .Height = Mp
                .Width = Wid
                .Top = Vert
                .Left = Horz
                If IsNorm Then
                    ' In mode "N" the label already shows the name, so the tooltip is cleared.
                    TTip.SetToolTip(Im2, "")
                Else
                    TTip.SetToolTip(Im2, InName)
                End If


                If Not IsDBNull(DsExercises.Fields("Picture").Value) Then
                    LoadPic(Im2, PicPath & DsExercises.Fields("Picture").Value & ".cmp")
                End If
                .Visible = True
                ' SendToBack keeps the video button, placed on the same spot, drawn above the
                ' picture.
                .SendToBack()
                .Refresh()

            End With


            ' Norm page catch

            If IsNorm Then

                Try
                    Lab = CType(LPic.Item("A" & CStr(X + PC * 100)), System.Windows.Forms.Label)
                Catch InPErr As Exception
                    Lab = New System.Windows.Forms.Label
                    LPic.Add(Lab, "A" & CStr(X + PC * 100))
                End Try


                With Lab
                    .Height = V0
                    .Width = (H + J2) - 4
                    ' The label sits in the V0-high strip below row M0's pictures, after M0 + 1
                    ' picture heights and vertical gaps. It is shifted left by half a gap and made
                    ' H + J2 - 4 wide to use the space between columns.
                    .Top = Horz0 + J * (M0 + 1) + J0 * (M0 + 1) + (V0 * M0)
                    .Left = (M1 * H) + (J2 * (M1 + 1)) - J2 / 2 + 2 + Pad
                    .Visible = True
                    .Parent = TP
                    .Text = InName
                    .Tag = "LPic"
                    .ForeColor = Color.Black


                End With

                TTip.SetToolTip(Lab, InName)

            End If


            DsExercises.MoveNext()
            X = CShort(X + 1)
            ' M / Y is a Double, so Mod compares against the column count. A new row starts after
            ' every full row.
            If (X Mod (M / Y) = 0 And X > 0) Then
                M0 = CShort(M0 + 1)
            End If
        Loop

        If DsExercises.EOF Then
            IsEnd = True
        Else
            IsEnd = False

        End If

        ' Calling with no argument draws every visible viewer with a white border, clearing any
        ' earlier red selection.
        SelectPicture()

        PopulatePictures = IsEnd


    End Function

    ''' <summary>
    ''' Creates a video button and registers it in PBPic under Name, the key PopulatePictures uses
    ''' to find it again, with PBPic_Click as its handler.
    ''' </summary>
    Public Function AddButton(ByVal Name As String) As Button
        Dim Bu As Button
        Bu = New Button
        Bu.Name = Name
        PBPic.Add(Bu, Name)
        AddHandler Bu.Click, New System.EventHandler(AddressOf PBPic_Click)
        AddButton = Bu
    End Function

    ''' <summary>
    ''' Walks TP's controls tagged "ImPic". The viewer whose Name matches ImPicHolder gets red
    ''' colours and a red rectangle drawn into its image. Every other visible viewer gets white
    ''' ones. With no argument, all visible viewers are whitened. The rectangle is painted onto the
    ''' image pixels, so it lasts until another call paints over it.
    ''' </summary>
    Public Sub SelectPicture(Optional ByRef ImPicHolder As Leadtools.WinForms.RasterImageViewer = Nothing)
        Dim Cont As System.Windows.Forms.Control
        Dim G As System.Drawing.Graphics
        Dim RIm As Leadtools.WinForms.RasterImageViewer
        For Each Cont In TP.Controls ' <---- gives you direct acces to each control

            If Cont.Tag = "ImPic" Then
                RIm = CType(Cont, Leadtools.WinForms.RasterImageViewer)


                If ImPicHolder Is Nothing Then

                    If RIm.Visible Then
                        RIm.ForeColor = Color.White
                        RIm.BackColor = Color.White
                        If Not RIm.Image Is Nothing Then
                            Dim RGC As RasterImageGdiPlusGraphicsContainer = RIm.Image.CreateGdiPlusGraphics()
                            G = RGC.Graphics

                            G.DrawRectangle(Pens.White, 0, 1, RIm.Width - 2, RIm.Height - 2)
                            RGC.Dispose()
                        End If
                    End If
                Else
                    If Cont.Name = ImPicHolder.Name Then


                        If Not RIm.Image Is Nothing Then

                            RIm.ForeColor = Color.Red
                            RIm.BackColor = Color.Red

                            Dim RGC As RasterImageGdiPlusGraphicsContainer = RIm.Image.CreateGdiPlusGraphics()
                            G = RGC.Graphics
                            If RIm.Height > RIm.Width Then
                                G.DrawRectangle(Pens.Red, 0, 1, RIm.Width - 2, RIm.Height - 2)
                            ElseIf RIm.Width > RIm.Height Then
                                G.DrawRectangle(Pens.Red, 0, 1, RIm.Width - 2, RIm.Height - 2)
                            Else
                                G.DrawRectangle(Pens.Red, 0, 1, RIm.Width - 2, RIm.Height - 2)
                            End If
                            RGC.Dispose()

                        End If
                    Else
                        If RIm.Visible Then
                            RIm.ForeColor = Color.White
                            RIm.BackColor = Color.White
                            If Not RIm.Image Is Nothing Then
                                Dim RGC As RasterImageGdiPlusGraphicsContainer = RIm.Image.CreateGdiPlusGraphics()
                                G = RGC.Graphics

                                G.DrawRectangle(Pens.White, 0, 1, RIm.Width - 2, RIm.Height - 2)
                                RGC.Dispose()
                            End If
                        End If
                    End If
                End If

            End If
        Next Cont


    End Sub

    Private Sub IMList_DoubleClick(ByVal eventSender As System.Object, ByVal e As MouseEventArgs)
        Dim Item As Leadtools.WinForms.RasterImageListItem
        Dim SPage As Short
        Dim SIC As String

        If e.Button <> Windows.Forms.MouseButtons.Left Then
            Exit Sub
        End If

        ' HitTest returns Nothing when the click misses every item, and that case is ignored.
        Item = ImList.HitTest(e.X, e.Y)

        If Item Is Nothing Then
            Exit Sub
        End If
        ' The part of the item tag before "|" identifies the entry. The page number comes from the
        ' item's Text, set from the parent node tag in PopulateProtocolPics.
        SIC = Item.Tag.Substring(0, InStr(Item.Tag, "|") - 1)
        SPage = CInt(Item.Text.Substring(1))
        MoveProtocolItem(SIC, -1, SPage)

    End Sub

    Private Sub PBClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Clear(True)
    End Sub

    Private Sub PBSearch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Search()
    End Sub

    ''' <summary>
    ''' Opens the form matching the tree selection. A "P" tag containing "|" opens FmPatEd, "P"
    ''' alone opens FmProt1, and anything else opens FmView for an exercise.
    ''' </summary>
    Private Sub PBViewProtocols()

        Dim SearchString As String
        Dim Fm As FmPatEd
        Dim fp As FmProt1
        Dim FE As FmView
        Dim Li As RasterImageListItem
        Dim SPage As Long

        If TR.SelectedNode Is Nothing Then
            MsgBox("A protocol or exercise must be selected to view.", , Security.Title)
        Else

            SearchString = TR.SelectedNode.Tag

            ' A tag without "|" is a page node. If a thumbnail in ImList is selected, its tag is
            ' used and the page number is read from the node tag after its first character. With
            ' no thumbnail selected, SPage stays 0.
            If InStr(SearchString, "|") = 0 Then

                If ImList.SelectedItems.Count = 0 Then
                    Li = Nothing
                Else
                    Li = ImList.SelectedItems.Item(0)
                End If

                If Li Is Nothing Then
                    If TR.SelectedNode Is Nothing Then
                        MsgBox("A protocol or exercise must be selected to view.", , Security.Title)
                        Exit Sub
                    End If

                    SearchString = TR.SelectedNode.Tag
                Else

                    SearchString = TR.SelectedNode.Tag

                    SPage = CInt(SearchString.Substring(1))

                    SearchString = Li.Tag
                End If

            Else

                ' An item node takes its page number from its parent's tag.
                SPage = CInt(TR.SelectedNode.Parent.Tag.substring(1))

            End If

            If SearchString.Substring(0, 1) = "P" And InStr(SearchString, "|") <> 0 Then

                Fm = New FmPatEd
                ' The text between the leading "P" and the "|" is passed on. For "P42|x", InStr
                ' gives 4, so Substring(1, 2) yields "42".
                Fm.ViewStand = SearchString.Substring(1, InStr(SearchString, "|") - 2)
                Fm.ShowDialog()
                Fm.Dispose()
                ' The search is re-run after the dialog closes so the list reflects any edits made
                ' there.
                Search()

            ElseIf SearchString.Substring(0, 1) = "P" Then

                fp = New FmProt1
                fp.ProtNum = SearchString.Substring(1)
                fp.ShowDialog()
                fp.Dispose()
                Search()


            Else

                ' The part before "|" is a one-character type followed by a number. For example,
                ' "E17|..." becomes CExercise(17, "E", ...), with the name style taken from
                ' NameType.
                SearchString = SearchString.Substring(0, InStr(SearchString, "|") - 1)

                FE = New FmView

                FE.Exercise = New CExercise(CShort(SearchString.Substring(1)), SearchString.Substring(0, 1), "M", IIf(NameType = "C", True, False))
                FE.Exercise.ProtNum = CShort(SPage)
                FE.Exercise.GetFromDB(True)
                FE.IsProtocol = True
                FE.ForceSaveFlag = True

                FE.ShowDialog()
                ' Only a deletion in the viewer clears the selection and re-runs the search.
                If FE.DeleteFlag Then
                    BForm.ClearSelect()
                    Search()
                End If
                FE.Dispose()


            End If
        End If
    End Sub

End Class
