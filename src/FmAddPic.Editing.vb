' Handles editing on a form that shows a LEADTOOLS image viewer, ExPicture, with a floating clip,
' ImPic, laid over it. Tool buttons set pen colour and tool state. Mouse down, move and up on the
' viewer preview a stroke on screen with pen p, then draw it into the image with pen p2, mapping
' viewer points to image pixels through the viewer transform. The band tool leaves the selection
' rectangle sr behind, which cut, copy and delete use. Copy clones that region into ImPic,
' ABPaste2 shows the clip, the user drags or sizes it, and ABPaste merges it into the image.
' ABSave stores the clip as a stock object in the database, and picture mode swaps the canvas for
' four load and delete slots.
Imports System.ComponentModel
Imports Leadtools.Codecs
Imports Leadtools
Imports Leadtools.ImageProcessing
Imports Leadtools.WinForms

Partial Friend Class FmAddPic
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rubber-band rectangle in viewer coordinates, normalised in ExPicture_MouseMove so width and
    ''' height are never negative. It is repainted in ExPicture_Paint and converted to image pixels
    ''' wherever cut, copy, delete or shape commits need it.
    ''' </summary>
    Dim sr As System.Drawing.Rectangle

    Public WithEvents PBLoad As System.Windows.Forms.Button
    Friend WithEvents PBWhite As System.Windows.Forms.ToolBarButton

    ''' <summary>
    ''' Dispatches on the button's position in the toolbar rather than on the button object, so
    ''' inserting or reordering buttons shifts every case below. Indices with no case only run the
    ''' final step that hides the clip.
    ''' </summary>
    Private Sub TBTools_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles TBTools.ButtonClick

        Select Case TBTools.Buttons.IndexOf(e.Button)

            Case 1
                ' Crop to Square.
                PBPicSquare_Click()

            Case 2
                ' Crop Vertical.
                PBPicVert_Click()

            Case 3
                ' Crop Horizontal.
                PBPicHorz_Click()

            Case 5
                ' Black Line.
                p.Color = System.Drawing.Color.Black
                ' p is the on-screen preview pen and p2 draws into the image, so both must change
                ' together or the preview and the committed stroke would differ in colour.
                p2.Color = System.Drawing.Color.Black
                ' Black and white act as a pair: pushing one releases the other.
                PBWhite.Pushed = False

            Case 6
                ' White Line.
                p.Color = System.Drawing.Color.White
                p2.Color = System.Drawing.Color.White
                PBBlack.Pushed = False

            ' The toolbar index itself is passed on, so PBShape_Click must interpret indices 8 to
            ' 14.
            Case 8, 9, 10, 11, 12, 13, 14
                ' Drawing.
                PBShape_Click(TBTools.Buttons.IndexOf(e.Button))

            ' Passes an ordinal from 1 to 6, not the pixel width named in the case comments.
            Case 16
                ' 1 Pixel.
                PBPoint_Click(1)

            Case 17
                ' 3 Pixel.
                PBPoint_Click(2)

            Case 18
                ' 5 Pixel.
                PBPoint_Click(3)

            Case 19
                ' 9 Pixel.
                PBPoint_Click(4)

            Case 20
                ' 17 Pixel.
                PBPoint_Click(5)

            Case 21
                ' 31 Pixel.
                PBPoint_Click(6)

            Case 23
                ' Flip Horizontal.
                PBFlip_Click()

        End Select

        ' Any toolbar click discards a floating clip that has not been pasted. Errors from hiding
        ' it are swallowed.
        Try
            ImPic.Visible = False
        Catch exc As Exception
        End Try

    End Sub

    Private Sub ExPicture_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExPicture.MouseEnter

        ' The text tool is not listed, so it keeps the default cursor.
        If PBLine.Pushed Or PBPoint.Pushed Or PBCircle.Pushed _
            Or PBSquare.Pushed Or PBBand.Pushed Then
            Me.Cursor = Cursors.Cross
        Else
            Me.Cursor = Cursors.Default
        End If

    End Sub

    Private Sub ExPicture_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExPicture.MouseLeave
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub ABVertical_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABVertical.Click
        ' Flips only the floating clip, not the main picture; the constructor flag picks the
        ' direction, and ABHorizontal passes True.
        Dim cmd As FlipCommand = New FlipCommand(False)

        cmd.Run(ImPic.Image)
        ' The outline around the clip is redrawn after the flip.
        DrawRectangles()
    End Sub

    Private Sub ABHorizontal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABHorizontal.Click
        Dim cmd As FlipCommand = New FlipCommand(True)

        cmd.Run(ImPic.Image)
        DrawRectangles()
    End Sub

    Private Sub ABRotate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABRotate.Click
        Dim cmd As RotateCommand = New RotateCommand
        ' InputBox returns an empty string on Cancel, which fails IsNumeric and shows the message.
        Dim str As String = InputBox("Enter the rotation amount in degrees:", Security.Title)

        If Not IsNumeric(str) Then
            MsgBox("A valid number between -360 and 360 must be entered to rotate the image.", MsgBoxStyle.OkOnly, Security.Title)
        Else
            ' RotateCommand takes hundredths of a degree, so an entry of 45 becomes 4500. CInt
            ' rounds first, so 12.6 becomes 13 and then 1300.
            cmd.Angle = CInt(str) * 100
            cmd.FillColor = RasterColor.FromGdiPlusColor(System.Drawing.Color.White)
            ' Resize enlarges the clip to hold the rotated content, and the new corners are filled
            ' with white.
            cmd.Flags = RotateCommandFlags.Resize

            cmd.Run(ImPic.Image)

            ImPic.Refresh()
            DrawRectangles()
        End If

    End Sub

    ''' <summary>
    ''' Commits the floating clip: finds the image area under ImPic, scales the clip to fit it,
    ''' matches its colour format, then combines it into the main image.
    ''' </summary>
    Private Sub ABPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABPaste.Click
        Dim cmdSize As SizeCommand = New SizeCommand
        Dim cmd As CombineFastCommand = New CombineFastCommand
        Dim ptTL As Point
        Dim ptBR As Point
        Dim rc As Rectangle
        Dim sizPic As Size
        Dim Tr As Transformer

        'Get area to paste object in to
        Tr = New Leadtools.Transformer(ExPicture.Transform)
        ptTL = New Point(ImPic.Left, ImPic.Top)
        ' ImPic's control bounds become image pixels. For example, at 200% zoom with no scrolling,
        ' a clip at (100,50) sized 80x40 maps to a corner at (50,25) and rc of 40x20.
        ptTL = Point.Round(Tr.PointToLogical(New PointF(ptTL.X, ptTL.Y)))
        ptBR = New Point(ImPic.Left + ImPic.Width, ImPic.Top + ImPic.Height)
        ptBR = Point.Round(Tr.PointToLogical(New PointF(ptBR.X, ptBR.Y)))

        rc = New Rectangle(ptTL.X, ptTL.Y, ptBR.X - ptTL.X, ptBR.Y - ptTL.Y)

        'Get size of picture to paste
        ptTL = New Point(0, 0)
        ' ptTL is reused as the source origin, so the whole resized clip is copied from its
        ' top-left pixel.
        sizPic = rc.Size

        Try
            'Size image to fix final cursor pasting area
            cmdSize.Flags = RasterSizeFlags.FavorBlack
            cmdSize.Height = sizPic.Height
            cmdSize.Width = sizPic.Width
            ' The clip is resampled to the target size, so a clip stretched on screen is stretched
            ' in the image too.
            cmdSize.Run(ImPic.Image)

            'Make sure the images have the same bits per pixel 
            Dim clrCmd As Leadtools.ImageProcessing.ColorResolutionCommand = New ColorResolutionCommand
            ' A clip deeper than the picture is reduced to the picture's depth and palette. A
            ' grayscale mismatch also triggers conversion. A shallower clip with the same
            ' grayscale mode is combined unchanged.
            If ImPic.Image.BitsPerPixel > Me.ExPicture.Image.BitsPerPixel Then
                clrCmd.BitsPerPixel = Me.ExPicture.Image.BitsPerPixel
                clrCmd.SetPalette(ExPicture.Image.GetPalette())
                clrCmd.Run(ImPic.Image)
            ElseIf Me.ExPicture.Image.GrayscaleMode <> ImPic.Image.GrayscaleMode Then
                clrCmd.BitsPerPixel = Me.ExPicture.Image.BitsPerPixel
                clrCmd.SetPalette(Me.ExPicture.Image.GetPalette())
                clrCmd.Run(ImPic.Image)
            End If

            cmd.DestinationImage = ExPicture.Image
            cmd.DestinationRectangle = rc
            cmd.Flags = CombineFastCommandFlags.Destination1
            cmd.SourcePoint = ptTL
            ' Copies the clip's pixels into ExPicture.Image over rc.
            cmd.Run(ImPic.Image)

        Catch exc As Exception
            MsgBox("Unable to paste object. Error: " & exc.Message)
        End Try

        ' The clip is hidden and the picture marked changed even when the paste failed.
        ImPic.Visible = False
        PictureChanged = True
    End Sub

    ''' <summary>
    ''' Stores the floating clip as a new stock object: picks the next ID, writes the image file,
    ''' inserts the row, then reloads the stock list and combo.
    ''' </summary>
    Private Sub ABSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ABSave.Click
        Dim DsPic As CADORecordset = New CADORecordset
        Dim sPicFile As String
        Dim sSql As String
        Dim sName As String
        Dim nID As Short

        sName = InputBox("Please enter the name for the new stock object.", "Add Stock Object")

        ' An empty name, including Cancel, does nothing.
        If Len(sName) > 0 Then

            'Get next sequence #
            sSql = "Select Max(ID) from Stock"
            DsPic.Open(sSql, DB, False)

            ' An empty Stock table gives a NULL maximum, so numbering starts at 0.
            If IsDBNull(DsPic.Fields(0).Value) Then
                nID = 0
            Else
                ' nID is a Short, so a maximum ID of 32767 or more overflows here.
                nID = DsPic.Fields(0).Value + 1
            End If
            DsPic.Close()

            'Save picture
            sPicFile = "S" & RightStr("00000" & Trim(Str(nID)), 5) & ".cmp"

            Try
                'save picture
                Dim codecs As New RasterCodecs

                ' Saves as CCITT Group 4 at 1 bit per pixel, a black-and-white format.
                codecs.Save(ImPic.Image, PicPath & sPicFile, RasterImageFormat.CcittGroup4, 1)

            Catch exc As Exception
                MsgBox("Unable to save stock image. Error: " & exc.Message)
                ' Leaving here on a failed save means no Stock row is inserted for a missing file.
                Exit Sub
            End Try

            'Create Record
            sSql = "Insert Into Stock (ID, Name, Language_Code) Values (" _
                & Str(nID) & ", '" & Replace(sName, "'", "''") & "',0)"

            DC.Execute(sSql)

            'refresh array
            DsStock.Close()
            DsStock.Open("Select Id, Name, Language_Code from Stock where " _
                & "Language_Code = 0 order by Name", DB, False)

            ' "<None>" is added first, so combo index i matches record i-1 of DsStock.
            CMStock.Items.Clear()
            CMStock.Items.Add("<None>")

            While Not DsStock.EOF
                CMStock.Items.Add(DsStock.Fields("Name").Value)
                DsStock.MoveNext()
            End While

            'set combo to <none>
            CMStock.Text = "<None>"
        End If

    End Sub

    Private Sub ABRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABRemove.Click
        ImPic.Visible = False
    End Sub

    Private Sub ExPicture_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ExPicture.Paint

        ' Redrawing the band on every paint keeps the selection visible after the Refresh calls
        ' that clear stroke previews.
        If PBBand.Pushed Then e.Graphics.DrawRectangle(hp, sr)

    End Sub

    ''' <summary>
    ''' Whites out the band selection in the image and returns to the normal tool.
    ''' </summary>
    Private Sub ABDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABDelete.Click
        Dim conatiner As RasterImageGdiPlusGraphicsContainer
        Dim ptTL As Point
        Dim ptBL As Point
        Dim t As Transformer

        ptTL = New Point(sr.X, sr.Y)
        ptBL = New Point(sr.X + sr.Width, sr.Y + sr.Height)
        t = New Transformer(ExPicture.Transform)
        ' Both selection corners are converted to image pixels before filling, because the image
        ' is drawn in its own coordinates.
        ptTL = Point.Round(t.PointToLogical(New PointF(ptTL.X, ptTL.Y)))
        ptBL = Point.Round(t.PointToLogical(New PointF(ptBL.X, ptBL.Y)))
        conatiner = ExPicture.Image.CreateGdiPlusGraphics()

        g = conatiner.Graphics
        g.FillRectangle(Brushes.White, ptTL.X, ptTL.Y, ptBL.X - ptTL.X, ptBL.Y - ptTL.Y)

        g.Dispose()
        conatiner.Dispose()

        PBBand.Pushed = False
        PBNormal.Pushed = True
        ExPicture.Refresh()
        PictureChanged = True

    End Sub

    Private Sub ABCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABCopy.Click
        CopySelection()
    End Sub

    ''' <summary>
    ''' Copies the band selection into the floating clip and allows a paste from the right-click
    ''' menu.
    ''' </summary>
    Private Sub CopySelection()
        Dim ptTL As Point
        Dim ptBL As Point
        Dim rc As Rectangle
        Dim t As Transformer
        Dim tempImage As RasterImage
        Dim bChangeBack As Boolean
        Dim oldViewPerspective As RasterViewPerspective

        oldViewPerspective = New RasterViewPerspective
        ptTL = New Point(sr.X, sr.Y)
        ptBL = New Point(sr.X + sr.Width, sr.Y + sr.Height)
        bChangeBack = False

        t = New Transformer(ExPicture.Transform)
        ptTL = Point.Round(t.PointToLogical(New PointF(ptTL.X, ptTL.Y)))
        ptBL = Point.Round(t.PointToLogical(New PointF(ptBL.X, ptBL.Y)))

        'Due to a leadtools weirdness, rc must be Int rectangle
        rc = New Rectangle(ptTL.X, ptTL.Y, ptBL.X - ptTL.X, ptBL.Y - ptTL.Y)

        tempImage = ExPicture.Image
        ' The view perspective is switched to TopLeft for the clone, so rc is read with a top-left
        ' origin like the transformer's output; the original perspective is restored afterwards.
        If tempImage.ViewPerspective <> RasterViewPerspective.TopLeft Then
            oldViewPerspective = tempImage.ViewPerspective
            tempImage.ChangeViewPerspective(RasterViewPerspective.TopLeft)
            bChangeBack = True
        End If

        ' Clone gives ImPic a separate image, so later edits to the clip do not touch the picture.
        ImPic.Image = tempImage.Clone(rc)

        If bChangeBack Then
            tempImage.ChangeViewPerspective(oldViewPerspective)
        End If

        ' SizeImPic is called only after ImPic holds the new clip.
        SizeImPic()

        PBBand.Pushed = False
        PBNormal.Pushed = True
        Drawing = False
        ExPicture.Refresh()
        ' Checked by ExPicture_MouseDown to enable the paste menu item.
        CanPaste = True
    End Sub

    ''' <summary>
    ''' Cut is copy followed by a white fill.
    ''' </summary>
    Private Sub ABCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABCut.Click
        Dim ptTL As Point
        Dim ptBL As Point
        Dim rc As Rectangle
        Dim t As Transformer

        Dim conatiner As RasterImageGdiPlusGraphicsContainer
        Dim tmpGraph As System.Drawing.Graphics

        t = New Transformer(ExPicture.Transform)
        ptTL = New Point(sr.X, sr.Y)
        ptBL = New Point(sr.X + sr.Width, sr.Y + sr.Height)
        ptTL = Point.Round(t.PointToLogical(New PointF(ptTL.X, ptTL.Y)))
        ptBL = Point.Round(t.PointToLogical(New PointF(ptBL.X, ptBL.Y)))
        rc = New Rectangle(ptTL.X, ptTL.Y, ptBL.X - ptTL.X, ptBL.Y - ptTL.Y)
        'Code to copy image
        CopySelection()

        'Code to delete the selection
        conatiner = ExPicture.Image.CreateGdiPlusGraphics()
        tmpGraph = conatiner.Graphics
        tmpGraph.FillRectangle(Brushes.White, rc)

        tmpGraph.Dispose()
        conatiner.Dispose()
        ExPicture.Refresh()
        PictureChanged = True
    End Sub

    ''' <summary>
    ''' Shows the copied clip at the viewer's top-left for positioning. Nothing is written to the
    ''' image until ABPaste runs.
    ''' </summary>
    Private Sub ABPaste2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ABPaste2.Click
        ImPic.Top = 0
        ImPic.Left = 0
        ImPic.Visible = True

        PBBand.Pushed = False
        PBPoint.Pushed = False
        PBLine.Pushed = False
        PBSquare.Pushed = False
        PBCircle.Pushed = False
        PBText.Pushed = False
        ' Every drawing tool is released so mouse actions move the clip instead of drawing.
        PBNormal.Pushed = True

        Drawing = False
        ExPicture.Refresh()
    End Sub

    Private Sub FmAddPic_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If AddFlag = True Then
            ' BackFlag is raised on close only in add mode.
            BackFlag = True
        End If
    End Sub

    ''' <summary>
    ''' Index 0 shows the drawing canvas and its tools. Any other index hides them and shows the
    ''' four picture slots with their load and delete buttons.
    ''' </summary>
    Private Sub RBPicture_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBPicture.ValueChanged

        LPic1.Visible = RBPicture.CheckedIndex <> 0
        LPic2.Visible = RBPicture.CheckedIndex <> 0
        LPic3.Visible = RBPicture.CheckedIndex <> 0
        LPic4.Visible = RBPicture.CheckedIndex <> 0
        ExColor1.Visible = RBPicture.CheckedIndex <> 0
        ExColor2.Visible = RBPicture.CheckedIndex <> 0
        ExColor3.Visible = RBPicture.CheckedIndex <> 0
        ExColor4.Visible = RBPicture.CheckedIndex <> 0
        PBLoad1.Visible = RBPicture.CheckedIndex <> 0
        PBLoad2.Visible = RBPicture.CheckedIndex <> 0
        PBLoad3.Visible = RBPicture.CheckedIndex <> 0
        PBLoad4.Visible = RBPicture.CheckedIndex <> 0
        PBDelete1.Visible = RBPicture.CheckedIndex <> 0
        PBDelete2.Visible = RBPicture.CheckedIndex <> 0
        PBDelete3.Visible = RBPicture.CheckedIndex <> 0
        PBDelete4.Visible = RBPicture.CheckedIndex <> 0

        ExPicture.Visible = RBPicture.CheckedIndex = 0
        PBNew.Enabled = RBPicture.CheckedIndex = 0
        PBLoad.Enabled = RBPicture.CheckedIndex = 0
        TBTools.Enabled = RBPicture.CheckedIndex = 0
        CMStock.Enabled = RBPicture.CheckedIndex = 0

    End Sub

    ''' <summary>
    ''' Shared by the four slot load buttons; the sender's Name picks the slot, and any sender not
    ''' named PBLoad1 to PBLoad3 fills slot 4.
    ''' </summary>
    Private Sub PBLoadPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBLoad1.Click, PBLoad2.Click, PBLoad3.Click, PBLoad4.Click

        Dim codecs As New RasterCodecs
        Dim dlg As New Leadtools.WinForms.CommonDialogs.File.RasterOpenDialog(codecs)
        Dim image As RasterImage

        WarningMessage("P")

        dlg.Multiselect = False
        dlg.Title = "Please select your picture"
        dlg.InitialDirectory = PicPath
        dlg.ShowMultipage = False
        dlg.ShowProgressive = False
        dlg.ShowPreview = True
        dlg.ShowDeletePage = False
        dlg.CheckFileExists = True
        dlg.CheckPathExists = True

        dlg.Filter = New CommonDialogs.File.RasterOpenDialogLoadFormat() {
                     New CommonDialogs.File.RasterOpenDialogLoadFormat("JPEG", "*.jpg"),
                     New CommonDialogs.File.RasterOpenDialogLoadFormat("Windows BMP", "*.bmp"),
                     New CommonDialogs.File.RasterOpenDialogLoadFormat("LEAD", "*.cmp")}


        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' The form is marked changed before loading, so a failed load still leaves
            ' PictureChanged True.
            PictureChanged = True
            Try
                image = codecs.Load(dlg.FileName)
            Catch
                MsgBox("Unable to load picture.", , Security.Title)
                Return
            End Try

            ' sender is an Object, so Name is resolved by late binding at run time.
            If sender.Name = "PBLoad1" Then
                ExColor1.Image = image
            ElseIf sender.name = "PBLoad2" Then
                ExColor2.Image = image
            ElseIf sender.Name = "PBLoad3" Then
                ExColor3.Image = image
            Else
                ExColor4.Image = image
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes a slot's picture: it maps the button to sequence 1 to 4, stops on an empty slot or a
    ''' No answer, deletes the matching Picture row, then clears the slot.
    ''' </summary>
    Private Sub PBDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBDelete1.Click, PBDelete2.Click, PBDelete3.Click, PBDelete4.Click
        Dim pSeq As String
        Dim strSql As String

        If sender.Name = "PBDelete1" Then
            pSeq = "1"
            If ExColor1.Image Is Nothing Then
                MsgBox("No image to delete.", , Security.Title)
                Return
            End If

        ElseIf sender.Name = "PBDelete2" Then
            pSeq = "2"
            If ExColor2.Image Is Nothing Then
                MsgBox("No image to delete.", , Security.Title)
                Return
            End If

        ElseIf sender.Name = "PBDelete3" Then
            pSeq = "3"
            If ExColor3.Image Is Nothing Then
                MsgBox("No image to delete.", , Security.Title)
                Return
            End If

        Else
            pSeq = "4"
            If ExColor4.Image Is Nothing Then
                MsgBox("No image to delete.", , Security.Title)
                Return
            End If
        End If

        If MsgBox("Are you sure you want to delete this picture?", MsgBoxStyle.YesNo, Security.Title) = MsgBoxResult.No Then
            Return
        End If

        'Delete the picture from the database
        strSql = "Delete from Picture where Exercise_Counter = " & Exercise.Exercise_Counter.ToString _
                 & " and Exercise_Code = '"
        ' The row is matched on exercise counter, exercise code with apostrophes doubled, and
        ' sequence number.
        strSql = strSql & Replace(Exercise.Exercise_Code, "'", "''") & "' and Picture_Seq = " & pSeq

        ' Only the database row is deleted, and the slot's image is cleared below.
        DC.Execute(strSql)

        'Clear the image
        Select Case pSeq
            Case "1"
                ExColor1.Image = Nothing
            Case "2"
                ExColor2.Image = Nothing
            Case "3"
                ExColor3.Image = Nothing
            Case "4"
                ExColor4.Image = Nothing
        End Select

    End Sub

    ' Maps a point on the viewer to the image pixel under it.
    Private Function ImagePoint(ByVal Pt As Point) As Point
        ' Point.Round snaps to a whole pixel. At 200% zoom with no scrolling, (100,50) maps to
        ' (50,25).
        Return Point.Round(New Transformer(ExPicture.Transform).PointToLogical(New PointF(Pt.X, Pt.Y)))
    End Function

    ''' <summary>
    ''' The drawing tools: a right click offers cut, copy, paste and delete of the band selection;
    ''' with the text tool a click writes the text asked for; the other tools start a stroke.
    ''' </summary>
    Private Sub ExPicture_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ExPicture.MouseDown
        If ExPicture.Image Is Nothing Then Exit Sub
        If e.Button = MouseButtons.Right Then
            ' Cut, copy and delete need the band tool and a selection with nonzero width. Paste
            ' needs an earlier copy.
            ABCut.Enabled = PBBand.Pushed And sr.Width > 0
            ABCopy.Enabled = ABCut.Enabled
            ABDelete.Enabled = ABCut.Enabled
            ABPaste2.Enabled = CanPaste
            MenuFloat2.Show(ExPicture, e.Location)
        ElseIf PBText.Pushed Then
            Dim S As String = InputBox("Enter the text:", Security.Title)
            If S = "" Then Exit Sub
            Dim G As Graphics = ExPicture.Image.CreateGdiPlusGraphics().Graphics
            ' The font is scaled by the ratio of image pen width to preview pen width, like stroke
            ' thickness; with f.Size 10, p2.Width 6 and p.Width 3, text is drawn at size 20.
            G.DrawString(S, New Font(f.FontFamily, f.Size * p2.Width / p.Width), New SolidBrush(p.Color), ImagePoint(e.Location))
            G.Dispose()
            ExPicture.Refresh()
            PictureChanged = True
        ElseIf PBPoint.Pushed Or PBLine.Pushed Or PBSquare.Pushed Or PBCircle.Pushed Or PBBand.Pushed Then
            ' Every stroke starts with both ends at the click point and fresh paths. gp collects
            ' viewer points for the preview and gp2 image points for the commit.
            StartPoint = e.Location
            EndPoint = e.Location
            gp = New Drawing2D.GraphicsPath
            gp2 = New Drawing2D.GraphicsPath
            Drawing = True
        End If
    End Sub

    Private Sub ExPicture_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ExPicture.MouseMove
        If Not Drawing Then Exit Sub
        ' The freehand stroke appends each segment to both paths and paints gp straight onto the
        ' screen without Refresh, so the trail accumulates.
        If PBPoint.Pushed Then
            gp.AddLine(EndPoint, e.Location)
            gp2.AddLine(ImagePoint(EndPoint), ImagePoint(e.Location))
            EndPoint = e.Location
            ExPicture.CreateGraphics.DrawPath(p, gp)
            Exit Sub
        End If
        EndPoint = e.Location
        ' The rectangle is normalised so any drag direction works: from (50,40) to (20,60) gives
        ' (20,40,30,20).
        sr = New Rectangle(Math.Min(StartPoint.X, EndPoint.X), Math.Min(StartPoint.Y, EndPoint.Y), Math.Abs(EndPoint.X - StartPoint.X), Math.Abs(EndPoint.Y - StartPoint.Y))
        ' Refresh wipes the previous preview, and ExPicture_Paint redraws the band, before the new
        ' preview is drawn with p.
        ExPicture.Refresh()
        Dim G As Graphics = ExPicture.CreateGraphics
        If PBLine.Pushed Then G.DrawLine(p, StartPoint, EndPoint)
        If PBSquare.Pushed Then G.DrawRectangle(p, sr)
        If PBCircle.Pushed Then G.DrawEllipse(p, sr)
        G.Dispose()
    End Sub

    Private Sub ExPicture_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ExPicture.MouseUp
        If Not Drawing Then Exit Sub
        Drawing = False
        ' A band drag only leaves sr as the selection and draws nothing.
        If PBBand.Pushed Then Exit Sub
        Dim TL As Point = ImagePoint(sr.Location)
        ' The size is the image-space bottom-right minus top-left. At 200% zoom, sr (20,40,30,20)
        ' gives TL (10,20), bottom-right (25,30) and a 15x10 rectangle.
        Dim Rc As New Rectangle(TL, New Size(ImagePoint(New Point(sr.Right, sr.Bottom)) - New Size(TL)))
        Dim G As Graphics = ExPicture.Image.CreateGdiPlusGraphics().Graphics
        If PBPoint.Pushed Then G.DrawPath(p2, gp2)
        ' Lines use the start and end points rather than sr, so their direction is kept.
        If PBLine.Pushed Then G.DrawLine(p2, ImagePoint(StartPoint), ImagePoint(EndPoint))
        If PBSquare.Pushed Then G.DrawRectangle(p2, Rc)
        If PBCircle.Pushed Then G.DrawEllipse(p2, Rc)
        G.Dispose()
        ExPicture.Refresh()
        PictureChanged = True
    End Sub

    ''' <summary>
    ''' The floating clip moves with the mouse, or is sized from its right and bottom handles.
    ''' </summary>
    Private Sub ImPic_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The outer 8 pixels on the right and bottom edges act as sizing handles, and the corner
        ' sizes both ways. Anywhere else drags the clip.
        If e.Button <> MouseButtons.Left Then Exit Sub
        StartPoint = e.Location
        SizingX = e.X >= ImPic.Width - 8
        SizingY = e.Y >= ImPic.Height - 8
        Dragging = Not (SizingX Or SizingY)
    End Sub

    Private Sub ImPic_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If Dragging Then
            ' e is relative to ImPic, which moves with the mouse, so the grab offset in StartPoint
            ' stays valid for each move.
            ImPic.Left += e.X - StartPoint.X
            ImPic.Top += e.Y - StartPoint.Y
        ElseIf SizingX Or SizingY Then
            ' Width and height follow the mouse but never drop below 10 pixels.
            If SizingX Then ImPic.Width = Math.Max(e.X, 10)
            If SizingY Then ImPic.Height = Math.Max(e.Y, 10)
            ImPic.Refresh()
            DrawRectangles()
        Else
            ' With no drag or size under way, the cursor shows whether the point is over a sizing
            ' edge or the move area.
            Me.Cursor = IIf(e.X >= ImPic.Width - 8 Or e.Y >= ImPic.Height - 8, Cursors.SizeNWSE, Cursors.SizeAll)
        End If
    End Sub
End Class
