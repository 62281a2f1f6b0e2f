' Lays out a program's exercises as a paged grid of picture tiles on a tab control and lets the
' user reorder, reclassify and manage them with the mouse. BuildPage creates one tab page per
' PerPage items and calls PopPage to fill each page with named controls whose Tag holds the item's
' index in the whole list. RefreshPage finds those controls again by name prefix and loads
' pictures, topic text and colour-picture buttons for the selected page only, while TP_Paint draws
' the grid lines and coloured outlines. Mouse-down records the pressed item in MouseOverExercise,
' which the context menu and drag-and-drop handlers then act on. The two-argument BuildPage must
' run before anything else, since it sets PerPage, Cols, Rows and Exercises.
Imports System.Windows.Forms
Public Class CPicSelect
    Dim TB As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Dim PerPage As Short
    Dim Cols, Rows As Short
    Dim Exercises As CExercises
    Dim Menu As ContextMenu
    Dim ABWarmup, ABWorkout, ABCooldown, ABFavorites, ABUser As MenuItem
    Dim ABMoveUp, ABMoveDown As MenuItem
    ''' <summary>
    ''' Index of the item last pressed with a mouse button, or -1 when the press fell beyond the
    ''' list; every context-menu handler acts on this value, so it must be set by ImPic_MouseDown
    ''' before the menu pops up.
    ''' </summary>
    Dim MouseOverExercise As Short = -1
    Dim TTip As ToolTip
    ''' <summary>
    ''' Pen for the grid lines in TP_Paint; its width is reset to 1 on each paint.
    ''' </summary>
    Dim myPen As New Pen(Color.Black)
    Dim F As New Font("Arial", 8)
    ''' <summary>
    ''' True only when the two-argument BuildPage was called with -1, which also forces three items
    ''' per page; PopPage then adds the extra colour-picture viewers and RefreshPage and TP_Paint
    ''' switch to the side-by-side colour layout.
    ''' </summary>
    Dim colorPics As Boolean = False

    ''' <summary>
    ''' Wires drag-and-drop on the tab control and builds one shared context menu that every picture
    ''' viewer uses. The Favorites submenu gets "All Users" first and then one item per practitioner
    ''' row in dataset order, and ABUser_Click depends on that exact order to map a submenu index
    ''' back to a row.
    ''' </summary>
    Sub New(ByVal TabC As Infragistics.Win.UltraWinTabControl.UltraTabControl)
        TB = TabC
        TB.AllowDrop = True
        TB.ShowToolTips = True
        TTip = New ToolTip
        TTip.ShowAlways = True
        AddHandler TB.DragDrop, AddressOf TB_DragDrop
        AddHandler TB.DragEnter, AddressOf TB_DragEnter
        AddHandler TB.DragOver, AddressOf TB_DragOver
        Menu = New ContextMenu
        AddHandler Menu.Popup, AddressOf MMSelect_Popup
        ABWarmup = New MenuItem("Warm Up")
        AddHandler ABWarmup.Click, AddressOf ABWarmup_Click
        Menu.MenuItems.Add(ABWarmup)
        ABWorkout = New MenuItem("Workout")
        AddHandler ABWorkout.Click, AddressOf ABWorkout_Click
        Menu.MenuItems.Add(ABWorkout)
        ABCooldown = New MenuItem("Cool Down")
        AddHandler ABCooldown.Click, AddressOf ABCoolDown_Click
        Menu.MenuItems.Add(ABCooldown)
        Menu.MenuItems.Add(New MenuItem("-"))
        ABFavorites = New MenuItem("Add to Favorites")
        Menu.MenuItems.Add(ABFavorites)
        Menu.MenuItems.Add(New MenuItem("-"))
        Dim ABFavorites2 As New MenuItem("View/Edit")
        AddHandler ABFavorites2.Click, AddressOf ABViewEdit_Click
        Menu.MenuItems.Add(ABFavorites2)
        Dim ABFavorites3 As New MenuItem("Remove")
        AddHandler ABFavorites3.Click, AddressOf ABRemove_Click
        Menu.MenuItems.Add(ABFavorites3)
        ABMoveUp = New MenuItem("Move Up")
        AddHandler ABMoveUp.Click, AddressOf ABMoveUp_Click
        Menu.MenuItems.Add(ABMoveUp)
        ABMoveDown = New MenuItem("Move Down")
        AddHandler ABMoveDown.Click, AddressOf ABMoveDown_Click
        Menu.MenuItems.Add(ABMoveDown)
        ABFavorites.MenuItems.Add("All Users", AddressOf ABUser_Click)
        DsPractitioner.MoveFirst()
        While DsPractitioner.EOF = False
            ABFavorites.MenuItems.Add(DsPractitioner.Fields("Practitioner_Name").value, AddressOf ABUser_Click)
            DsPractitioner.MoveNext()
        End While
    End Sub
    ''' <summary>
    ''' Adds the pressed exercise to the Favorites table for the chosen practitioner. Submenu index
    ''' 0 is "All Users" and is stored as code -1; any other index n is resolved by walking the
    ''' practitioner dataset from its first row n-1 times, so index 3 lands on the third row.
    ''' </summary>
    Private Sub ABUser_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim I As Integer = 0
        Dim MI As MenuItem
        Dim PracCode As Integer
        MI = DirectCast(sender, MenuItem)
        If MI.Index = 0 Then
            PracCode = -1
        Else
            DsPractitioner.MoveFirst()
            I = 0
            While I <> MI.Index - 1
                I = I + 1
                DsPractitioner.MoveNext()
            End While
            PracCode = DsPractitioner.Fields("Practitioner_Code").value
        End If
        ' Single quotes in the exercise code are doubled so the value stays inside its SQL string
        ' literal; the two numbers are written unquoted.
        Dim SQL As String = "Insert into Favorites (Practitioner_Code, Exercise_Counter, Exercise_Code) "
        SQL = SQL & "Values (" & PracCode & ", "
        SQL = SQL & Exercises.GetExercise(MouseOverExercise).Exercise_Counter.ToString & ", '"
        SQL = SQL & Replace(Exercises.GetExercise(MouseOverExercise).Exercise_Code, "'", "''") & "')"
        ' Any exception from the insert is discarded, so the menu gives the user no feedback
        ' either way.
        Try
            DC.Execute(SQL)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Picks the grid shape from the page size: 1 to 3 items give one column, 4 or 6 give two
    ''' columns, 9 or 12 give three, and any other value gives six columns with PerPage\2 rows. For
    ''' example PerPage 6 gives 2 columns by 3 rows.
    ''' </summary>
    Private Sub SetColsRows()
        If PerPage < 4 Then
            Cols = 1
            Rows = PerPage
        ElseIf PerPage = 4 Or PerPage = 6 Then
            Cols = 2
            Rows = PerPage \ 2
        ElseIf PerPage = 9 Or PerPage = 12 Then
            Cols = 3
            Rows = PerPage \ 3
        Else
            Cols = 6
            Rows = PerPage \ 2
        End If
    End Sub

    ''' <summary>
    ''' Returns the top-left corner of a cell's number label. PicNum is the index in the whole list,
    ''' so the page's first index, (Tag-1)*PerPage, is subtracted first; with PerPage 6, Cols 2,
    ''' page "2" and PicNum 9, Pos is 3, X is Width\2+1 and Y is (3\2)*(389\3)+3 = 132.
    ''' </summary>
    Private Function GetLabelLocation(ByVal PicNum As Short, ByVal TP As Infragistics.Win.UltraWinTabControl.UltraTabPageControl) As Point
        Dim Pos As Integer
        Pos = PicNum - (CInt(TP.Tag) - 1) * PerPage
        GetLabelLocation.X = CInt(Pos Mod Cols) * (TP.Width \ Cols) + 1
        ' Rows always divide a fixed height of 389 pixels rather than the page height, which keeps
        ' the grid the same height when the page is resized; TP_Paint and GetExercise use the same
        ' figure.
        GetLabelLocation.Y = CInt(Pos \ Cols) * (389 \ Rows) + 3
    End Function
    ''' <summary>
    ''' Works out a picture's size from its cell: the cell less a 10-pixel margin, squared to the
    ''' shorter side, then narrowed to 62.5% for "V", flattened to 62.5% for "H", or replaced for
    ''' "C" by half the page width at a 0.5625 height ratio. For a 600-wide page with 2 columns and
    ''' 3 rows the square is 119, "V" gives 74 by 119 and "C" gives 300 by 169.
    ''' </summary>
    Private Function GetPicSize(ByRef TP As Infragistics.Win.UltraWinTabControl.UltraTabPageControl, ByVal A As String) As Size
        Dim X, Y As Integer
        X = (TP.Width \ Cols) - 10
        Y = (389 \ Rows) - 10
        If X > Y Then
            X = Y
        Else
            Y = X
        End If
        If A = "V" Then
            X = CInt(X * 0.625)
        ElseIf A = "H" Then
            Y = CInt(Y * 0.625)
        ElseIf A = "C" Then
            X = TP.Width \ 2
            Y = CInt(X * 0.5625)
        End If
        GetPicSize = New Size(X, Y)
    End Function
    ''' <summary>
    ''' Returns where a picture goes so it is centred in its cell. The same square as GetPicSize is
    ''' computed and the spare width or height is split evenly; in the 600-wide example Left is
    ''' (290-119)\2 = 85, and "V" moves it right by half the width it lost so the narrower picture
    ''' stays centred.
    ''' </summary>
    Private Function GetPicLocation(ByVal PicNum As Short, ByRef TP As Infragistics.Win.UltraWinTabControl.UltraTabPageControl, ByVal A As String) As Point
        Dim W, H, Left, Top As Integer
        Dim Pos As Integer
        W = (TP.Width \ Cols) - 10
        H = (389 \ Rows) - 10
        If W > H Then
            Top = 5
            Left = (W - H) \ 2
            W = H
        Else
            Left = 5
            Top = (H - W) \ 2
            H = W
        End If

        If A = "V" Then
            Left = Left + (W - (W * 0.625)) \ 2
        ElseIf A = "H" Then
            Top = Top + (H - (H * 0.625)) \ 2
        End If
        Pos = PicNum - (CInt(TP.Tag) - 1) * PerPage
        GetPicLocation.X = CInt(Pos Mod Cols) * (TP.Width \ Cols) + Left
        GetPicLocation.Y = CInt(Pos \ Cols) * (389 \ Rows) + Top
    End Function
    ''' <summary>
    ''' Repeats GetPicLocation's placement and then adds the picture's size less 20, giving the
    ''' top-left of a 20-pixel button sitting inside the picture's bottom-right corner; it must stay
    ''' in step with GetPicLocation and with the button size set in PopPage.
    ''' </summary>
    Private Function GetPBLocation(ByVal PicNum As Short, ByRef TP As Infragistics.Win.UltraWinTabControl.UltraTabPageControl, ByVal A As String) As Point
        Dim W, H, Left, Top As Integer
        Dim Pos As Integer
        Dim sz As Size
        W = (TP.Width \ Cols) - 10
        H = (389 \ Rows) - 10
        If W > H Then
            Top = 5
            Left = (W - H) \ 2
            W = H
        Else
            Left = 5
            Top = (H - W) \ 2
            H = W
        End If
        If A = "V" Then
            Left = Left + (W - (W * 0.625)) \ 2
        ElseIf A = "H" Then
            Top = Top + (H - (H * 0.625)) \ 2
        End If
        Pos = PicNum - (CInt(TP.Tag) - 1) * PerPage
        sz = GetPicSize(TP, A)
        GetPBLocation.X = CInt(Pos Mod Cols) * (TP.Width \ Cols) + Left + sz.Width - 20
        GetPBLocation.Y = CInt(Pos \ Cols) * (389 \ Rows) + Top + sz.Height - 20

    End Function
    ''' <summary>
    ''' Places one of the two side-by-side colour pictures: the first at X 1, the second just past
    ''' the middle of the column, both 30 pixels below the top of the item's row. Pos is held in a
    ''' Short, so the row index is computed there before the multiply.
    ''' </summary>
    Private Function GetColorPicLocation(ByVal PicNum As Short, ByRef TP As Infragistics.Win.UltraWinTabControl.UltraTabPageControl, ByVal FirstPic As Boolean) As Point
        Dim W As Short = TP.Width \ Cols
        Dim H As Short = (389 \ Rows) - 10
        Dim Pos As Short = PicNum - (CInt(TP.Tag) - 1) * PerPage
        If FirstPic Then
            GetColorPicLocation.X = 1
        Else
            GetColorPicLocation.X = (W \ 2) + 2
        End If
        GetColorPicLocation.Y = (Pos \ Cols) * (389 \ Rows) + 30
    End Function

    ''' <summary>
    ''' The button's Tag is the item's index in the whole list, so the colour-pictures dialog is
    ''' opened for that exercise, owned by the main form.
    ''' </summary>
    Private Sub PBPic_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs)
        Dim Ex As CExercise
        Dim FmP As New FmColorPics
        Ex = Exercises.GetExercise(CInt(eventSender.tag))
        FmP.Exercise_Code = Ex.Exercise_Code
        FmP.Exercise_Counter = Ex.Exercise_Counter
        FmP.Exercise_Description = Ex.ExerciseName
        FmP.ShowDialog(FBase)
    End Sub
    ''' <summary>
    ''' Creates the controls for every cell of one page, whether or not an item exists there yet;
    ''' RefreshPage later fills or blanks them. Names are a fixed five-character prefix followed by
    ''' the global index, and RefreshPage depends on both parts to find a cell's picture, button,
    ''' label and colour viewers.
    ''' </summary>
    Private Sub PopPage(ByRef TP As Infragistics.Win.UltraWinTabControl.UltraTabPageControl)
        Dim I As Integer
        Dim Icon As Leadtools.WinForms.RasterImageViewer
        Dim LabelController As Label
        Dim Imcolor As Leadtools.WinForms.RasterImageViewer
        Dim Bttn As Button
        For I = 0 To PerPage - 1
            Icon = New Leadtools.WinForms.RasterImageViewer
            Icon.Name = "ImPic" & (CInt(TP.Tag) - 1) * PerPage + I
            Icon.Tag = CStr((CInt(TP.Tag) - 1) * PerPage + I)
            Icon.Size = GetPicSize(TP, "S")
            Icon.AutoScroll = False
            Icon.BorderStyle = BorderStyle.None
            Icon.SizeMode = Leadtools.RasterPaintSizeMode.FitAlways
            Icon.Visible = True
            ' All viewers share the one context menu; MouseDown runs first and sets
            ' MouseOverExercise, so the menu knows which item it is for.
            Icon.ContextMenu = Menu
            Icon.Location = GetPicLocation((CInt(TP.Tag) - 1) * PerPage + I, TP, "S")
            AddHandler Icon.MouseDown, AddressOf ImPic_MouseDown
            AddHandler Icon.GiveFeedback, AddressOf ImPic_GiveFeedback
            TP.Controls.Add(Icon)

            ' The colour-picture button is created hidden and only shown by RefreshPage for
            ' exercises that have colour pictures.
            Bttn = New Button
            With Bttn
                .Name = "PBPic" & (CInt(TP.Tag) - 1) * PerPage + I
                .Height = 20
                .Width = 20
                .Top = Icon.Top + Icon.Height - 20
                .Left = Icon.Left + Icon.Width - 20
                .Visible = False
                .Image = My.Resources.colorpicture
                .Tag = CStr((CInt(TP.Tag) - 1) * PerPage + I)
                .ForeColor = Color.FromArgb(0, 134, 194)
            End With
            AddHandler Bttn.Click, AddressOf PBPic_Click
            TP.Controls.Add(Bttn)
            ' Brought to the front so it stays clickable over the picture it overlaps.
            Bttn.BringToFront()

            LabelController = New Label
            ' Every label gets the same name; RefreshPage recognises labels by this five-character
            ' name and finds their cell through Tag.
            LabelController.Name = "Label"
            LabelController.Tag = CStr((CInt(TP.Tag) - 1) * PerPage + I)
            ' Labels show a 1-based number, so index 14 is shown as "15.".
            LabelController.Text = CStr((CInt(TP.Tag) - 1) * PerPage + I + 1) & "."
            LabelController.BackColor = Color.FromArgb(232, 236, 238)
            LabelController.Location = GetLabelLocation((CInt(TP.Tag) - 1) * PerPage + I, TP)
            LabelController.AutoSize = True
            TP.Controls.Add(LabelController)
            ' Colour viewers exist only in the three-per-page colour mode; RefreshPage checks for
            ' them by name before touching them.
            If (PerPage = 3 And colorPics = True) Then
                'color pic
                Imcolor = New Leadtools.WinForms.RasterImageViewer
                Imcolor.Name = "ICPic" & (CInt(TP.Tag) - 1) * PerPage + I
                Imcolor.Tag = CStr((CInt(TP.Tag) - 1) * PerPage + I)
                Imcolor.Size = GetPicSize(TP, "C")
                Imcolor.AutoScroll = False
                Imcolor.BorderStyle = BorderStyle.None
                Imcolor.SizeMode = Leadtools.RasterPaintSizeMode.FitAlways
                Imcolor.Visible = True
                Imcolor.ContextMenu = Menu
                Imcolor.Location = GetColorPicLocation((CInt(TP.Tag) - 1) * PerPage + I, TP, True)
                AddHandler Imcolor.MouseDown, AddressOf ImPic_MouseDown
                AddHandler Imcolor.GiveFeedback, AddressOf ImPic_GiveFeedback
                TP.Controls.Add(Imcolor)

                Imcolor = New Leadtools.WinForms.RasterImageViewer
                ' The second viewer's "ICPicB" prefix still begins with "ICPic", so RefreshPage
                ' skips both colour viewers in its own loop and reaches them only through their
                ' matching ImPic viewer.
                Imcolor.Name = "ICPicB" & (CInt(TP.Tag) - 1) * PerPage + I
                Imcolor.Tag = CStr((CInt(TP.Tag) - 1) * PerPage + I)
                Imcolor.Size = GetPicSize(TP, "C")
                Imcolor.AutoScroll = False
                Imcolor.BorderStyle = BorderStyle.None
                Imcolor.SizeMode = Leadtools.RasterPaintSizeMode.FitAlways
                Imcolor.Visible = True
                Imcolor.ContextMenu = Menu
                Imcolor.Location = GetColorPicLocation((CInt(TP.Tag) - 1) * PerPage + I, TP, False)
                AddHandler Imcolor.MouseDown, AddressOf ImPic_MouseDown
                AddHandler Imcolor.GiveFeedback, AddressOf ImPic_GiveFeedback
                TP.Controls.Add(Imcolor)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Brings the selected tab page up to date with Exercises; other pages are left as they are
    ''' until they become selected. Each control is classified by the first five characters of its
    ''' name, so every control placed on a page needs a name of at least five characters.
    ''' </summary>
    Private Sub RefreshPage()
        Dim Ctrl As Control
        Dim Label As Label
        Dim Picture As Leadtools.WinForms.RasterImageViewer
        Dim pb As Button
        Dim F As Font
        Dim Img As Leadtools.RasterImage
        Dim I As IntPtr
        Dim TP As Infragistics.Win.UltraWinTabControl.UltraTabPageControl

        If TB.SelectedTab Is Nothing Then Exit Sub
        TP = TB.SelectedTab.TabPage
        If TP Is Nothing Then Exit Sub
        With TP
            For Each Ctrl In .Controls
                If Ctrl.Name.Substring(0, 5) = "ImPic" Then
                    Picture = CType(Ctrl, Leadtools.WinForms.RasterImageViewer)
                    ' Each ImPic viewer becomes one of three things: an exercise picture, a
                    ' rendered topic description, or an empty square.
                    If Exercises.IsExercise(CInt(Picture.Tag)) Then
                        ' An exercise with no description yet is loaded from the database before
                        ' its pictures and alignment are read.
                        If Exercises.GetExercise(CInt(Picture.Tag)).Exercise_Description = "" Then _
                            Exercises.GetExercise(CInt(Picture.Tag)).GetFromDB(False)
                        ' In colour mode an exercise with colour pictures hides its normal viewer
                        ' and shows the first colour viewer, plus the second one only when a
                        ' second search picture is named.
                        If Exercises.GetExercise(CInt(Picture.Tag)).HasColorPics And colorPics Then
                            Picture.Visible = False
                            Picture = CType(.Controls("ICPic" & Ctrl.Name.Substring(5)), Leadtools.WinForms.RasterImageViewer)
                            Picture.Visible = True
                            Picture.Size = GetPicSize(TP, "C")
                            Picture.Location = GetColorPicLocation(CInt(Picture.Tag), TP, True)
                            LoadPic(Picture, PicPath & Exercises.GetExercise(CInt(Picture.Tag)).SearchPic1)
                            If Exercises.GetExercise(CInt(Picture.Tag)).SearchPic2 <> "" Then
                                Picture = CType(.Controls("ICPicB" & Ctrl.Name.Substring(5)), Leadtools.WinForms.RasterImageViewer)
                                Picture.Visible = True
                                Picture.Size = GetPicSize(TP, "C")
                                Picture.Location = GetColorPicLocation(CInt(Picture.Tag), TP, False)
                                LoadPic(Picture, PicPath & Exercises.GetExercise(CInt(Picture.Tag)).SearchPic2)
                            End If
                        Else
                            ' Colour viewers are hidden only if this page has them, since they
                            ' exist only in colour mode; the picture is then sized and placed by
                            ' the exercise's alignment.
                            If .Controls("ICPic" & Ctrl.Name.Substring(5)) IsNot Nothing Then
                                .Controls("ICPic" & Ctrl.Name.Substring(5)).Visible = False
                                .Controls("ICPicB" & Ctrl.Name.Substring(5)).Visible = False
                            End If
                            Picture.Visible = True
                            Picture.Size = GetPicSize(TP, Exercises.GetExercise(CInt(Picture.Tag)).Alignment)
                            Picture.Location = GetPicLocation(CInt(Picture.Tag), TP, Exercises.GetExercise(CInt(Picture.Tag)).Alignment)
                            LoadPic(Picture, PicPath & Exercises.GetExercise(CInt(Picture.Tag)).Picture)
                        End If
                        TTip.SetToolTip(Picture, Exercises.GetExercise(CInt(Picture.Tag)).ExerciseName)
                    ElseIf Exercises.IsTopic(CInt(Picture.Tag)) AndAlso Picture.Width > 0 Then
                        Dim TextBox As RectangleF
                        Img = New Leadtools.RasterImage(Leadtools.RasterMemoryFlags.Conventional, Picture.Width, Picture.Height, 16, Leadtools.RasterByteOrder.Bgr, Leadtools.RasterViewPerspective.BottomLeft, CType(Nothing, Leadtools.RasterColor()), I, 0)

                        Dim g As Graphics = Img.CreateGdiPlusGraphics().Graphics
                        g.FillRectangle(Brushes.White, 0, 0, Picture.Width, Picture.Height)
                        TextBox.X = 2
                        TextBox.Y = 2
                        TextBox.Width = Picture.Width - 4
                        TextBox.Height = Picture.Height - 4
                        F = New Font("Arial", 8)
                        g.DrawString(Exercises.GetTopic(CInt(Picture.Tag)).Description, F, Brushes.Black, TextBox)
                        F.Dispose()
                        Picture.Image = Img
                        g.Dispose()
                        TTip.SetToolTip(Picture, Exercises.GetTopic(CInt(Picture.Tag)).Description)
                    Else
                        ' An index past the list resets the cell to an empty square and clears any
                        ' colour viewers so old images from a longer list do not remain.
                        Picture.Size = GetPicSize(TP, "S")
                        Picture.Location = GetPicLocation(CInt(Picture.Tag), TP, "S")
                        Picture.Image = Nothing
                        If .Controls("ICPic" & Ctrl.Name.Substring(5)) IsNot Nothing Then
                            Picture = CType(.Controls("ICPic" & Ctrl.Name.Substring(5)), Leadtools.WinForms.RasterImageViewer)
                            Picture.Image = Nothing
                            Picture = CType(.Controls("ICPicB" & Ctrl.Name.Substring(5)), Leadtools.WinForms.RasterImageViewer)
                            Picture.Image = Nothing
                        End If
                        TTip.SetToolTip(Picture, "")
                    End If

                ElseIf Ctrl.Name.Substring(0, 5) = "Label" Then
                    Label = CType(Ctrl, Label)
                    ' Labels are moved on every refresh because their position depends on the page
                    ' width.
                    Label.Location = GetLabelLocation(CInt(Label.Tag), TP)
                    Label.BringToFront()
                ElseIf Ctrl.Name.Substring(0, 5) = "PBPic" Then
                    pb = CType(Ctrl, Button)
                    ' The button is shown, moved to the picture's bottom-right and raised only for
                    ' an exercise with colour pictures; in every other case it is hidden.
                    If Exercises.IsExercise(CInt(pb.Tag)) AndAlso Exercises.GetExercise(pb.Tag).HasColorPics = True Then
                        pb.Location = GetPBLocation(CInt(pb.Tag), TP, Exercises.GetExercise(CInt(pb.Tag)).Alignment)
                        pb.Visible = True
                        pb.BringToFront()
                        Continue For
                    Else
                        pb.Visible = False
                    End If
                End If
            Next
        End With
    End Sub
    ''' <summary>
    ''' Runs on each change of active tab so the newly shown page is filled.
    ''' </summary>
    Private Sub TB_TabIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        RefreshPage()
    End Sub
    ''' <summary>
    ''' While dragging, the tab under the cursor is selected, which lets an item be dropped onto a
    ''' different page.
    ''' </summary>
    Private Sub TB_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim Tab As Infragistics.Win.UltraWinTabControl.UltraTab
        Dim p As Point = New Point(e.X, e.Y)
        Tab = TB.TabFromPoint(TB.PointToClient(p))
        If Tab Is Nothing Then Exit Sub
        TB.SelectedTab = Tab
    End Sub
    ''' <summary>
    ''' Swaps in another exercise collection without rebuilding tabs or refreshing the page.
    ''' </summary>
    Public Sub UpdateExercises(ByRef ex As CExercises)
        Exercises = ex
    End Sub
    ''' <summary>
    ''' Makes the number of tabs match the list and selects a tab. The target tab count is
    ''' GetCount\PerPage+1, so 13 items at 6 per page give 3 tabs, and exactly 12 also give 3,
    ''' leaving an empty last page for new items. Pos, when given, is a position in the list and
    ''' selects the page holding it.
    ''' </summary>
    Public Sub BuildPage(Optional ByVal Pos As Short = -1)
        Dim Tab As Short
        Dim I, J As Integer
        Dim TP As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Dim prev As Boolean

        Tab = 0
        ' The index of the selected tab is kept so the same page can be reselected after tabs
        ' change.
        If Not TB.SelectedTab Is Nothing Then Tab = CShort(TB.SelectedTab.Index)

        prev = TB.Visible
        ' New tabs are numbered from 1 and their Tag holds that page number, which every position
        ' calculation in this class reads.
        If TB.Tabs.Count < (Exercises.GetCount \ PerPage) + 1 Then
            I = TB.Tabs.Count
            For J = I To Exercises.GetCount \ PerPage
                TB.Tabs.Add(CStr(J + 1), "Page " & CStr(J + 1))
                TP = TB.Tabs.Item(J).TabPage
                TP.BackColor = Color.White
                TP.Tag = CStr(J + 1)

                AddHandler TP.Paint, AddressOf TP_Paint
                AddHandler TP.Resize, AddressOf TP_Resize
                PopPage(TP)
                Tab = J - 1
            Next J
            TB.Visible = prev
        ElseIf TB.Tabs.Count > (Exercises.GetCount \ PerPage) + 1 Then
            ' Surplus tabs are removed from the end down to the target count.
            For J = TB.Tabs.Count To (Exercises.GetCount \ PerPage) + 2 Step -1
                TB.Tabs.RemoveAt(J - 1)
            Next
        End If
        If Pos <> -1 Then
            ' Pos\PerPage is reduced by one when Pos is an exact multiple of PerPage: Pos 6 at 6
            ' per page selects the first tab, Pos 7 the second, and Pos 0 would give -1 and so
            ' falls back to the first tab.
            If CShort(Pos \ PerPage) - IIf((Pos Mod PerPage) = 0, 1, 0) < 0 Then
                TB.SelectedTab = TB.Tabs(0)
            Else
                TB.SelectedTab = TB.Tabs.Item(CShort(Pos \ PerPage) - IIf((Pos Mod PerPage) = 0, 1, 0))
            End If
        ElseIf CShort(Exercises.GetCount Mod PerPage) > 0 Or Tab = -1 Or Tab >= TB.Tabs.Count Then
            TB.SelectedTab = TB.Tabs(TB.Tabs.Count - 1)
        ElseIf TB.SelectedTab.Index <> Tab Then
            TB.SelectedTab = TB.Tabs.Item(Tab)
        End If

        If TB.SelectedTab.Index = -1 Then
            TB.SelectedTab = TB.Tabs(0)
        End If
        RefreshPage()
        TB.SelectedTab.TabPage.Invalidate()
        TB.Visible = prev
        ' Returns focus to the main form's list once the page is rebuilt, when that second tab set
        ' exists.
        If FBase.CTabs2 IsNot Nothing Then
            FBase.CTabs2.LBFocus()
        End If
    End Sub

    ''' <summary>
    ''' Starts a fresh layout: ExPerPage -1 means three items per page in colour mode, any other
    ''' value is the page size. All tabs are cleared and rebuilt by the one-argument BuildPage.
    ''' </summary>
    Public Sub BuildPage(ByRef Ex As CExercises, ByVal ExPerPage As Short)
        If ExPerPage = -1 Then
            PerPage = 3
            colorPics = True
        Else
            PerPage = ExPerPage
            colorPics = False
        End If
        Exercises = Ex
        TB.Tabs.Clear()
        AddHandler TB.ActiveTabChanged, AddressOf TB_TabIndexChanged
        SetColsRows()
        BuildPage()
    End Sub
    ''' <summary>
    ''' A page of zero width or height is ignored; otherwise the selected page is refreshed, which
    ''' may differ from the page that was resized.
    ''' </summary>
    Private Sub TP_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Tab As Infragistics.Win.UltraWinTabControl.UltraTabPageControl = sender
        With Tab
            If .Width <= 0 Or .Height <= 0 Then Exit Sub
            RefreshPage()
            .Invalidate()
        End With
    End Sub

    ''' <summary>
    ''' Draws each page's decorations: a red outline around warm-up items, a blue outline around
    ''' cool-down items, and grid lines between cells. Outlines use the same size and location
    ''' functions as RefreshPage, so they frame the picture as it is actually shown.
    ''' </summary>
    Private Sub TP_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim A As String
        Dim G As Graphics = e.Graphics
        Dim I, offset As Integer
        Dim tl As Point
        Dim sz As Size
        Dim Tab As Infragistics.Win.UltraWinTabControl.UltraTabPageControl = sender
        Dim r As Rectangle
        offset = PerPage * (CInt(Tab.Tag) - 1)
        For I = 0 To PerPage - 1
            If Exercises.GetProgram(I + offset) = "U" Then
                If Exercises.IsExercise(I + offset) Then
                    ' Alignment is chosen the same way as in RefreshPage: colour layout when both
                    ' the exercise and the mode allow it, otherwise the exercise's own alignment,
                    ' and "S" for topics.
                    If Exercises.GetExercise(I + offset).HasColorPics And colorPics Then A = "C" Else A = Exercises.GetExercise(I + offset).Alignment
                Else
                    A = "S"
                End If
                If A = "C" Then
                    tl = GetColorPicLocation(I + offset, Tab, True)
                    sz = GetPicSize(Tab, A)
                    ' A colour layout spans two pictures plus the gap between them, hence double
                    ' the width plus 2.
                    sz.Width *= 2
                    sz.Width += 2
                Else
                    tl = GetPicLocation(I + offset, Tab, A)
                    sz = GetPicSize(Tab, A)
                End If
                ' The outline is drawn one pixel outside the picture on every side.
                r.X = tl.X - 1
                r.Y = tl.Y - 1
                r.Width = sz.Width + 2
                r.Height = sz.Height + 2
                G.DrawRectangle(Pens.Red, r)
            ElseIf Exercises.GetProgram(I + offset) = "C" Then
                If Exercises.IsExercise(I + offset) Then
                    If Exercises.GetExercise(I + offset).HasColorPics And colorPics Then A = "C" Else A = Exercises.GetExercise(I + offset).Alignment
                Else
                    A = "S"
                End If
                If A = "C" Then
                    tl = GetColorPicLocation(I + offset, Tab, True)
                    sz = GetPicSize(Tab, A)
                    sz.Width *= 2
                    sz.Width += 2
                Else
                    tl = GetPicLocation(I + offset, Tab, A)
                    sz = GetPicSize(Tab, A)
                End If
                r.X = tl.X - 1
                r.Y = tl.Y - 1
                r.Width = sz.Width + 2
                r.Height = sz.Height + 2
                G.DrawRectangle(Pens.Blue, r)
            End If
        Next
        myPen.Width = 1
        ' Vertical lines are drawn only for two or three columns.
        If Cols = 2 Then
            G.DrawLine(myPen, Tab.Width \ 2, 1, Tab.Width \ 2, 389)
        ElseIf Cols = 3 Then
            G.DrawLine(myPen, Tab.Width \ 3, 1, Tab.Width \ 3, 389)
            G.DrawLine(myPen, (Tab.Width \ 3) * 2, 1, (Tab.Width \ 3) * 2, 389)
        End If

        ' One horizontal line is drawn between each pair of rows, using PerPage\Cols as the row
        ' count; 6 per page in 2 columns gives lines at 130 and 259.
        For I = 1 To (PerPage \ Cols) - 1 Step +1
            G.DrawLine(myPen, 1, ((389 \ (PerPage \ Cols)) * I) + 1, Tab.Width, ((389 \ (PerPage \ Cols)) * I) + 1)
        Next
        ' When the page is taller than 400 pixels, the area below the 389-pixel grid is filled in
        ' silver.
        If Tab.Height > 400 Then
            G.FillRectangle(Brushes.Silver, 1, 390, Tab.Width - 1, Tab.Height - 390)
        End If
    End Sub

    ''' <summary>
    ''' Sets the menu up for the item under the mouse: everything is enabled first, then an empty
    ''' cell disables every item, a topic keeps only View/Edit, Remove and the separators, and an
    ''' exercise gets a check on its current section.
    ''' </summary>
    Private Sub MMSelect_Popup(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim X As MenuItem
        ABWarmup.Checked = False
        ABWorkout.Checked = False
        ABCooldown.Checked = False
        For Each X In Me.Menu.MenuItems
            X.Enabled = True
        Next
        If Exercises.IsExercise(MouseOverExercise) = False Then
            If Exercises.IsTopic(MouseOverExercise) = False Then
                For Each X In Me.Menu.MenuItems
                    X.Enabled = False
                Next
            Else
                Me.ABWarmup.Enabled = False
                Me.ABWorkout.Enabled = False
                Me.ABCooldown.Enabled = False
                Me.ABFavorites.Enabled = False
                Me.ABMoveUp.Enabled = False
                Me.ABMoveDown.Enabled = False
            End If
        Else
            If Exercises.GetProgram(MouseOverExercise) = "U" Then
                Me.ABWarmup.Checked = True
            ElseIf Exercises.GetProgram(MouseOverExercise) = "C" Then
                Me.ABCooldown.Checked = True
            Else
                Me.ABWorkout.Checked = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Selects the pressed item in the main form's list and reuses the main form's delete handler,
    ''' so removal follows the same path as the form's own button.
    ''' </summary>
    Private Sub ABRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        FBase.LBSelect.SelectedIndex = MouseOverExercise
        FBase.PBDelete_Click(Me, Nothing)
        RefreshPage()

    End Sub
    ''' <summary>
    ''' Moves the pressed item up through the main form's list and its up handler, then redraws the
    ''' page.
    ''' </summary>
    Private Sub ABMoveUp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        FBase.LBSelect.SelectedIndex = MouseOverExercise
        FBase.PBUp_Click(Me, Nothing)
        RefreshPage()
    End Sub
    ''' <summary>
    ''' Moves the pressed item down through the main form's list and its down handler, then redraws
    ''' the page.
    ''' </summary>
    Private Sub ABMoveDown_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        FBase.LBSelect.SelectedIndex = MouseOverExercise
        FBase.PBDown_Click(Me, Nothing)
        RefreshPage()
    End Sub
    ''' <summary>
    ''' Opens an exercise in its view dialog, loading its details first when its description is
    ''' empty, or opens the topic's text in the editor.
    ''' </summary>
    Private Sub ABViewEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim F As FmView
        Dim F2 As FmPatEd
        If Exercises.IsExercise(MouseOverExercise) Then
            F = New FmView
            If Exercises.GetExercise(MouseOverExercise).Exercise_Description = "" Then Exercises.GetFromDB(False)
            F.Exercise = Exercises.GetExercise(MouseOverExercise)
            F.ShowDialog()
        Else
            F2 = New FmPatEd
            F2.ViewStand = Exercises.GetTopic(MouseOverExercise).TextNumber
            F2.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' "U" is the warm-up section code used by ChangeExercise, TP_Paint and MMSelect_Popup.
    ''' </summary>
    Private Sub ABWarmup_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ChangeExercise("U")
    End Sub
    ''' <summary>
    ''' "M" is the workout section code.
    ''' </summary>
    Private Sub ABWorkout_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ChangeExercise("M")
    End Sub
    ''' <summary>
    ''' "C" is the cool-down section code.
    ''' </summary>
    Private Sub ABCoolDown_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ChangeExercise("C")
    End Sub
    ''' <summary>
    ''' Moves the pressed exercise into section T and relabels its list row with a "Warm Up - " or
    ''' "Cool Down - " prefix, or none for the workout. The list is then reordered and repopulated,
    ''' so the item may end up at another position and on another page.
    ''' </summary>
    Private Sub ChangeExercise(ByVal T As String)
        Dim Ex As CExercise
        If Exercises.IsExercise(MouseOverExercise) Then
            Ex = Exercises.GetExercise(MouseOverExercise)
            Exercises.ChangeExercise(MouseOverExercise, T)
            ' The exercise object is fetched again after loading from the database so its name is
            ' taken from the loaded data.
            If Ex.Exercise_Description = "" Then
                Exercises.GetFromDB(False)
                Ex = Exercises.GetExercise(MouseOverExercise)
            End If
            Ex.Program = T
            If T = "U" Then
                FBase.LBSelect.Items.Item(MouseOverExercise) = "Warm Up - " & Ex.ExerciseName
            ElseIf T = "M" Then
                FBase.LBSelect.Items.Item(MouseOverExercise) = Ex.ExerciseName
            Else
                FBase.LBSelect.Items.Item(MouseOverExercise) = "Cool Down - " & Ex.ExerciseName
            End If
        End If
        Exercises.Reorder()
        Exercises.RepopulateLB(FBase.LBSelect)
        RefreshPage()
        TB.SelectedTab.TabPage.Invalidate()
    End Sub

    ''' <summary>
    ''' Maps a point on a page to an index in the whole list, or -1 for a point outside the grid or
    ''' past the end. Column and row are found by testing each band; bounds are inclusive on both
    ''' sides, so on a 600-wide page with 2 columns X 300 counts as the first column. Page "2", row
    ''' 2, column 1 at 6 per page give 6+2+0 = 8.
    ''' </summary>
    Private Function GetExercise(ByVal X As Integer, ByVal Y As Integer, ByRef TP As Infragistics.Win.UltraWinTabControl.UltraTabPageControl) As Short
        Dim E1, Tmp1, Tmp2 As Short
        Dim I As Integer
        E1 = -1
        Tmp2 = -1
        For I = 0 To Cols - 1
            If X >= (I * (TP.Width \ Cols)) And X <= ((I + 1) * (TP.Width \ Cols)) Then
                E1 = I + 1
                Exit For
            End If
        Next
        For I = 0 To Rows - 1
            If Y >= (I * (389 \ Rows)) And Y <= ((I + 1) * (389 \ Rows)) Then
                Tmp2 = I + 1
                Exit For
            End If
        Next
        If E1 = -1 Or Tmp2 = -1 Then
            Tmp1 = -1
        Else
            Tmp1 = CShort(PerPage * (CInt(TP.Tag) - 1) + ((Tmp2 - 1) * Cols) + E1 - 1)
            If Tmp1 >= Exercises.GetCount Then
                Tmp1 = -1
            End If
        End If

        GetExercise = Tmp1
    End Function

    ''' <summary>
    ''' A press on a cell past the list clears MouseOverExercise so the menu disables everything. A
    ''' left press starts a drag carrying "M" and the item's index as text, which TB_DragDrop reads
    ''' to tell an internal move from a drop from the search list.
    ''' </summary>
    Private Sub ImPic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If CInt(sender.tag) > Exercises.GetCount - 1 Then
            MouseOverExercise = -1
            Exit Sub
        End If
        MouseOverExercise = CInt(sender.tag)
        If e.Button = Windows.Forms.MouseButtons.Left Then
            sender.DoDragDrop("M" & CStr(sender.tag), DragDropEffects.Copy)
        End If
    End Sub
    ''' <summary>
    ''' Replaces the drag cursor with the shared picture cursor for the whole drag.
    ''' </summary>
    Private Sub ImPic_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs)
        e.UseDefaultCursors = False
        Cursor.Current = PicCursor
    End Sub

    ''' <summary>
    ''' Handles a drop on the selected page; the target position comes from the drop point through
    ''' GetExercise. Text starting with "M" is a move within this grid and any other text goes to
    ''' the search list's move routine. Only a drop onto the item's own cell, a section mismatch or
    ''' Cancel leave early; the page is then rebuilt at the new position and the main list
    ''' repopulated.
    ''' </summary>
    Private Sub TB_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim P As New Point(e.X, e.Y)
        Dim MovingExercise As Short
        Dim NewPos As Short
        Dim ReturnID As Integer
        Dim CFrom, CTo As CExercise
        P = TB.SelectedTab.TabPage.PointToClient(P)
        NewPos = GetExercise(P.X, P.Y, TB.SelectedTab.TabPage)
        If e.Data.GetData(DataFormats.Text).ToString.Substring(0, 1) = "M" Then 'completely within pic select box.
            MovingExercise = CInt(e.Data.GetData(DataFormats.Text).ToString.Substring(1))
            If MovingExercise = NewPos Then Exit Sub
            If NewPos > (Exercises.Count - 1) Or NewPos = -1 Then
                MsgBox("Exercises must be in order. Blank squares are not allowed.", , Security.Title)
            ElseIf Exercises.GetExercise(NewPos).Program <> Exercises.GetExercise(MovingExercise).Program Then
                MsgBox("Unable to move exercises between the warmup, workout and cool down.  Please right click on exercise and choose warmup, workout or cool down.", , Security.Title)
                Exit Sub
            ElseIf Not (Exercises.IsExercise(MovingExercise) And Exercises.IsExercise(NewPos)) Then
                MsgBox("Topics may not be moved. They will print out at the end of the program.", , Security.Title)
            Else
                ' Yes swaps the two exercises and No moves the dragged one to the target; when no
                ' question was asked ReturnID stays 0 and the move is a plain reorder.
                ReturnID = MsgBox("Select Yes if you wish to swap these two exercises or No to reorder to page.", MsgBoxStyle.YesNoCancel, Security.Title)
                If ReturnID = MsgBoxResult.Cancel Then
                    Exit Sub
                End If
            End If
            ' When moving forward, the old copy is still in the list during the insert and is
            ' removed after it, so the insert point is one further on.
            If NewPos > MovingExercise Then NewPos += 1
            If Exercises.IsExercise(MovingExercise) And _
                Exercises.IsExercise(IIf(NewPos > MovingExercise, NewPos - 1, NewPos)) Then
                ' The dragged exercise is inserted at its new place and the old copy removed, its
                ' index shifted by one when the insert came before it. Moving index 2 to 5 inserts
                ' at 6 and removes 2, leaving it at 5.
                CFrom = Exercises.GetExercise(MovingExercise)
                Exercises.InsertExercise(CFrom, NewPos)
                If MovingExercise > NewPos Then
                    Exercises.Remove(MovingExercise + 1)
                Else
                    Exercises.Remove(MovingExercise)
                End If
                ' For a swap the original target, shifted by the first move, is put back where the
                ' dragged item was and its shifted copy removed; in the 2-to-5 example the target
                ' at 4 is inserted at 2 and the copy at 5 removed.
                If ReturnID = MsgBoxResult.Yes Then 'swap exercises
                    If MovingExercise > NewPos Then
                        CTo = Exercises.GetExercise(NewPos + 1)
                        Exercises.InsertExercise(CTo, MovingExercise + 1)
                        Exercises.Remove(NewPos + 1)
                    Else
                        CTo = Exercises.GetExercise(NewPos - 2)
                        Exercises.InsertExercise(CTo, MovingExercise)
                        Exercises.Remove(NewPos - 1)
                    End If
                End If
            End If
        Else ' dragged from search box.
            FBase.CTabs2.MoveSearchRow(e.Data.GetData(DataFormats.Text).ToString, NewPos)
        End If
        BuildPage(NewPos)
        Exercises.RepopulateLB(FBase.LBSelect)
    End Sub

    ''' <summary>
    ''' Any drag carrying text is accepted as a copy; the payload is checked only on drop.
    ''' </summary>
    Private Sub TB_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub
    ''' <summary>
    ''' Returns the page size in use, which is 3 when colour mode was requested with -1.
    ''' </summary>
    Public Function GetToPage() As Short
        GetToPage = PerPage
    End Function

End Class
