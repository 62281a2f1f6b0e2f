' Lets the user build or replace an exercise picture: a canvas in ExPicture is either started
' blank or filled from an image file, then scaled to a square, horizontal or vertical size. A
' stock picture can be floated over the canvas in the runtime-created ImPic viewer. Load fills the
' stock list, creates ImPic and either starts a new canvas (AddFlag) or loads the stored pictures.
' The New and Load buttons set PictureChanged and Alignment, which PBOk_Click reads when it saves.
' In add mode it numbers the exercise and inserts Picture rows; in edit mode it asks before
' calling SavePicture.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Leadtools
Imports Leadtools.Codecs
Partial Friend Class FmAddPic
	Inherits System.Windows.Forms.Form
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' Shared Graphics that PBNew_Click fills the canvas through and then disposes; PBLoad_Click
	''' uses its own local g instead.
	''' </summary>
	Dim g As System.Drawing.Graphics
	''' <summary>
	''' Set True by PBNew_Click and PBLoad_Click; PBOk_Click refuses to add a non-master exercise
	''' while it is False, and in edit mode asks about saving only when it is True.
	''' </summary>
	Dim PictureChanged As Boolean
	''' <summary>
	''' Floating viewer created in FmAddPic_Load, parented to ExPicture and hidden until a stock
	''' picture is chosen.
	''' </summary>
	Dim ImPic As Leadtools.WinForms.RasterImageViewer
	''' <summary>
	''' Holds True (-1) while FmAddPic_Load runs and 0 afterwards, so the PBNew_Click call made
	''' during loading skips the erase prompt.
	''' </summary>
	Dim LoadFlag As Short
	Dim PicName As String
	''' <summary>
	''' One-letter shape code (S, H or V) after New or Load; PBOk_Click rebuilds it into the saved
	''' file name, e.g. "US0007AS".
	''' </summary>
	Dim Alignment As String
	Public Exercise As CExercise
    Public WithEvents PBBack As System.Windows.Forms.Button
    Public WithEvents LExerciseCounter As System.Windows.Forms.Label
    Public WithEvents ExPicture As Leadtools.WinForms.RasterImageViewer
    Public WithEvents PBNew As System.Windows.Forms.Button
    Public WithEvents PBCancel As System.Windows.Forms.Button
    Friend WithEvents TBTools As System.Windows.Forms.ToolBar
    Friend WithEvents PBPicSquare As System.Windows.Forms.ToolBarButton
    Friend WithEvents PBPicVert As System.Windows.Forms.ToolBarButton
    Friend WithEvents PBPicHorz As System.Windows.Forms.ToolBarButton
    Friend WithEvents PBNormal As System.Windows.Forms.ToolBarButton
    Friend WithEvents PBPoint As System.Windows.Forms.ToolBarButton
    Friend WithEvents PBLine As System.Windows.Forms.ToolBarButton
    Friend WithEvents PBSquare As System.Windows.Forms.ToolBarButton
    Friend WithEvents PBCircle As System.Windows.Forms.ToolBarButton
    Friend WithEvents PBText As System.Windows.Forms.ToolBarButton
    Friend WithEvents CMStock As System.Windows.Forms.ComboBox
    Friend WithEvents MenuFloat As System.Windows.Forms.ContextMenu
	
    ''' <summary>
    ''' Clears the shared Dragging, SizingX and SizingY flags on button release, ending any drag or
    ''' resize begun in the other ImPic mouse handlers.
    ''' </summary>
    Private Sub ImPic_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dragging = False
        SizingX = False
        SizingY = False
    End Sub

    ''' <summary>
    ''' Restores the default cursor once the pointer leaves the floating viewer, so a cursor set
    ''' while over it does not stay on the rest of the form.
    ''' </summary>
    Private Sub ImPic_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub
	
    ''' <summary>
    ''' Draws eight 6x6 handles at the corners and edge midpoints of ImPic onto the control's
    ''' surface, not into its RasterImage, so the picture's pixels are unchanged. For a 200x100
    ''' control, the handles sit at x 0, 97 and 194 and at y 0, 47 and 94.
    ''' </summary>
    Private Sub DrawRectangles()
        Dim g As Graphics
        g = ImPic.CreateGraphics
        g.DrawRectangle(Pens.Black, 0, 0, 5, 5)
        g.DrawRectangle(Pens.Black, 0, (ImPic.Height \ 2) - 3, 5, 5)
        g.DrawRectangle(Pens.Black, (ImPic.Width \ 2) - 3, 0, 5, 5)
        g.DrawRectangle(Pens.Black, 0, (ImPic.Height) - 6, 5, 5)
        g.DrawRectangle(Pens.Black, (ImPic.Width) - 6, 0, 5, 5)
        g.DrawRectangle(Pens.Black, (ImPic.Width) - 6, (ImPic.Height \ 2) - 3, 5, 5)
        g.DrawRectangle(Pens.Black, (ImPic.Width \ 2) - 3, (ImPic.Height) - 6, 5, 5)
        g.DrawRectangle(Pens.Black, (ImPic.Width) - 6, (ImPic.Height) - 6, 5, 5)
        g.Dispose()
    End Sub
	
    ''' <summary>
    ''' Gives ImPic the on-screen size its image has at ExPicture's current scale, so the floating
    ''' picture matches the canvas. ImPic.Image must already be set. Adding the border (outer minus
    ''' client size) makes the client area exactly the scaled size: a 100 px image at scale 0.5 with
    ''' a 4 px border gives Width 54.
    ''' </summary>
    Private Sub SizeImPic()
        ImPic.Left = 0
        ImPic.Top = 0
        Dim trans As Transformer
        trans = New Transformer(ExPicture.Transform)
        With ImPic
            .Height = trans.LengthToPhysical(ImPic.Image.Height)
            .Height = .Height + (.Height - .ClientSize.Height)
            .Width = trans.LengthToPhysical(ImPic.Image.Width)
            .Width = .Width + (.Width - .ClientSize.Width)
            .BringToFront()
        End With
        DrawRectangles()
        ImPic.Refresh()
        ExPicture.Refresh()
    End Sub
	
	''' <summary>
	''' "&lt;None&gt;" means no choice. Any other name is found in DsStock, and its ID gives the
	''' file name "S" plus five zero-padded digits plus ".cmp".
	''' </summary>
	Private Sub CMStock_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CMStock.SelectedIndexChanged
		Dim Image As RasterImage
		Dim Message As Exception
		Dim strFile As String
		Dim pCodecs As RasterCodecs
		Dim DRow As DataRow
		pCodecs = New RasterCodecs
        If Not CMStock.Text = "<None>" Then
            DsStock.MoveFirst()
            ' Single quotes are doubled so that a name containing an apostrophe still forms a
            ' valid Find filter.
            DRow = DsStock.Find("Name = '" & CMStock.Text.Replace("'", "''") & "'")
            ' Str adds a leading space for positive numbers, which Trim removes; ID 42 gives
            ' "0000042", whose right five characters give "S00042.cmp".
            strfile = PicPath & "S" & RightStr("00000" & Trim(Str(DRow("ID"))), 5) & ".cmp"
            Try
                ' A missing or unreadable file leaves ImPic as it was and only shows a message.
                Image = pCodecs.Load(strfile)
            Catch Message
                MsgBox("Unable to find picture.", , Security.Title)
                Exit Sub
            End Try
            ImPic.Image = Image
            SizeImPic()
            ImPic.Visible = True
            ' Resetting the text may raise this handler again, and the "<None>" check at the top
            ' makes that pass do nothing; the same stock picture can then be chosen again. The
            ' tool buttons are then reset to Normal.
            CMStock.Text = "<None>"
            PBLine.Pushed = False
            PBCircle.Pushed = False
            PBBand.Pushed = False
            PBSquare.Pushed = False
            PBText.Pushed = False
            PBNormal.Pushed = True
            PBPoint.Pushed = False
        End If
    End Sub
	
	''' <summary>
	''' LoadFlag is set first so the PBNew_Click call below does not ask to erase. Interactive mode
	''' None turns off the viewers' built-in mouse handling.
	''' </summary>
	Private Sub FmAddPic_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		LoadFlag = True
		PBBack.Visible = False
		PictureChanged = False
		ExPicture.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None
		ExColor1.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None
		ExColor2.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None
		ExColor3.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None
		ExColor4.InteractiveMode = Leadtools.WinForms.RasterViewerInteractiveMode.None
		Dim temp As String
		' Tooltips stay on unless the stored "Bubble" setting is exactly "False"; a missing
		' setting defaults to "True".
		temp = GetReg("Bubble", "True")
		If temp = "False" Then
			ToolTip1.Active = False
		End If
		' Only stock pictures with Language_Code 0 are listed, sorted by name, after a leading
		' "<None>" entry.
		DsStock.Open("Select Name, Id, Language_Code from Stock where Language_Code = 0 order by Name", DB, False)
		CMStock.Items.Add("<None>")
		Do While Not DsStock.EOF
			CMStock.Items.Add(DsStock.Fields("Name").Value)
			DsStock.MoveNext()
		Loop 
		CMStock.Text = "<None>"
        ' ImPic is not declared WithEvents, so its mouse events are wired by AddHandler. Parenting
        ' it to ExPicture makes its position relative to the canvas, and FitAlways scales the
        ' image to the size SizeImPic gives the control.
        ImPic = New Leadtools.WinForms.RasterImageViewer
        With ImPic
            AddHandler .MouseMove, New System.Windows.Forms.MouseEventHandler(AddressOf ImPic_MouseMove)
            AddHandler .MouseDown, New System.Windows.Forms.MouseEventHandler(AddressOf ImPic_MouseDown)
            AddHandler .MouseUp, New System.Windows.Forms.MouseEventHandler(AddressOf ImPic_MouseUp)
            AddHandler .MouseLeave, New System.EventHandler(AddressOf ImPic_MouseLeave)

            .CreateControl()
            .Top = 0
            .Left = 0
            .Parent = ExPicture
            .Tag = "ImPic"
            .Name = "ImPic"
            .SizeMode = RasterPaintSizeMode.FitAlways
            .AutoScroll = False
            .Visible = False
            .ContextMenu = MenuFloat
        End With
		' In add mode the canvas starts as a blank square, and Back replaces Cancel. In edit mode
		' the exercise's stored main and colour pictures are loaded instead.
		If AddFlag Then
			PBPicSquare.Pushed = True
			PBBack.Visible = True
			PBCancel.Visible = False
			PBNew_Click(PBNew, New System.EventArgs)
			Me.Text = "Add Exercise Picture"
		Else
			LExerciseCounter.Text = "#" & Str(Exercise.Exercise_Counter)
			SelectPicture(False)
			SelectColorPictures(False)
		End If
		PBPoint_Click(1)
		RBPicture.CheckedIndex = 0
		' Ends the loading phase, so that later New clicks can prompt before erasing.
		LoadFlag = 0
	End Sub
	
	''' <summary>
	''' Loads the colour pictures (Picture_Seq &gt; 0) of the current exercise into the viewers
	''' ExColor1 to ExColor4 by sequence number; rows with other sequence numbers are read but not
	''' shown.
	''' </summary>
	Private Sub SelectColorPictures(ByVal Restore As Boolean)
        Dim pDsPicture As New CADORecordset
        Dim pCodecs As New Leadtools.Codecs.RasterCodecs
		Dim Image As RasterImage
        Dim SQL As String
        Dim strFile As String
        SQL = "Select * from Picture where Exercise_Counter = "
		SQL = SQL & Str(Exercise.Exercise_Counter) & " and Exercise_Code = '"
		SQL = SQL & Exercise.Exercise_Code & "' and Picture_Seq > 0 order by Picture_Seq"
		pDsPicture.Open(SQL, DB, False)
		Do While Not pDsPicture.EOF
            Try
                strFile = CStr(pDsPicture.Fields("Picture").Value)
                ' A stored ".jpg" name, in any case, is read from its ".cmp" file instead:
                ' "photo.JPG" keeps "photo." and becomes "photo.cmp".
                If strFile.Substring(strFile.Length - 4).ToUpper = ".JPG" Then
                    strFile = strFile.Substring(0, strFile.Length - 3) & "cmp"
                End If
                Image = pCodecs.Load(PicPath & strFile)
                If pDsPicture.Fields("Picture_Seq").Value = 1 Then
                    ExColor1.Image = Image
                ElseIf pDsPicture("Picture_Seq").value = 2 Then
                    ExColor2.Image = Image
                ElseIf pDsPicture("Picture_Seq").value = 3 Then
                    ExColor3.Image = Image
                ElseIf pDsPicture("Picture_Seq").value = 4 Then
                    ExColor4.Image = Image
                End If
            Catch
                If pDsPicture.Fields("Picture_Seq").Value = 1 Then
                    ExColor1.Image = Nothing
                ElseIf pDsPicture("Picture_Seq").value = 2 Then
                    ExColor2.Image = Nothing
                ElseIf pDsPicture("Picture_Seq").value = 3 Then
                    ExColor3.Image = Nothing
                ElseIf pDsPicture("Picture_Seq").value = 4 Then
                    ExColor4.Image = Nothing
                End If
            End Try
            pDsPicture.MoveNext()
        Loop
        pDsPicture.Close()
    End Sub
	
	Private Sub PBBack_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBBack.Click
		' Sets the shared BackFlag before closing; Cancel closes without setting it.
		BackFlag = True
		Me.Close()
	End Sub
	
	Private Sub PBCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBCancel.Click
		Me.Close()
	End Sub
	
    Private Sub PBHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBHelp.Click
        Help.ShowHelp(Me, HelpPath, "exercise_addpicture.htm")
    End Sub

    ''' <summary>
    ''' Fits a source of SW x SH into a target of TW x TH, keeping the aspect ratio and anchoring at
    ''' 0,0. It first fills the longer target side, then switches to the other side if that
    ''' overflows. For target 800x500 and source 1600x1200: width 800 gives height 600, which is
    ''' over 500, so height becomes 500 and width 666.67, stored as 667.
    ''' </summary>
    Private Function GetTargetRectangle(ByVal TW As Long, ByVal TH As Long, _
                ByVal SW As Long, ByVal SH As Long) As System.Drawing.Rectangle
        Dim T_H As Long
        Dim T_W As Long
        If TW > TH Then
            'Size Assuming Full Width
            T_W = TW
            T_H = TW / SW * SH
            If T_H > TH Then
                'Size Assuming Full Height
                T_H = TH
                T_W = TH / SH * SW
            End If
        Else
            'Size Assuming Full Height
            T_H = TH
            T_W = TH / SH * SW
            If T_W > TW Then
                'Size assuming full width
                T_W = TW
                T_H = TW / SW * SH
            End If
        End If
        If T_W > TW Or T_H > TH Then
            MsgBox("Picture Truncated.", , Security.Title)
        End If
        GetTargetRectangle.Width = T_W
        GetTargetRectangle.Height = T_H
        GetTargetRectangle.X = 0
        GetTargetRectangle.Y = 0
    End Function

    ''' <summary>
    ''' Replaces the canvas with a picked image file. The shape is chosen from the image, the canvas
    ''' is resized and painted white, and the image is converted to the canvas format, scaled to fit
    ''' and pasted at the top-left corner.
    ''' </summary>
    Private Sub PBLoad_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBLoad.Click
        Const T_Width As Integer = 700
        Const T_Height As Integer = 700
        Dim pCodecs As New RasterCodecs
        Dim pLoad As New Leadtools.WinForms.CommonDialogs.File.RasterOpenDialog(pCodecs)
        Dim g As Graphics
        Dim DialogResult As Integer
        Dim Image As RasterImage
        Dim Message As Exception
        WarningMessage("P")
        With pLoad
            .Multiselect = False
            .Title = "Please select your picture"
            .InitialDirectory = PicPath
            .ShowMultipage = False
            .ShowProgressive = False
            .ShowPreview = True
            .ShowDeletePage = False
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = New _
                Leadtools.WinForms.CommonDialogs.File.RasterOpenDialogLoadFormat() _
                { _
                New Leadtools.WinForms.CommonDialogs.File.RasterOpenDialogLoadFormat _
                    ("All Files", "*.*"), _
                New Leadtools.WinForms.CommonDialogs.File.RasterOpenDialogLoadFormat _
                    ("JPEG", "*.jpg"), _
                New Leadtools.WinForms.CommonDialogs.File.RasterOpenDialogLoadFormat _
                    ("Windows BMP", "*.bmp"), _
                New Leadtools.WinForms.CommonDialogs.File.RasterOpenDialogLoadFormat _
                    ("LEAD", "*.cmp") _
                }
        End With

        Try
            ' Errors from showing the dialog itself end the click with a message.
            DialogResult = pLoad.ShowDialog(Me)
        Catch Message
            MsgBox("Unable to load picture.", , Security.Title)
            Exit Sub
        End Try
        If DialogResult = vbOK Then
            PictureChanged = True
            Try
                Image = pCodecs.Load(pLoad.FileName)
            Catch
                MsgBox("Unable to load picture.", , Security.Title)
                Exit Sub
            End Try
            Dim sizeCommand As New Leadtools.ImageProcessing.SizeCommand
            ' The shape test allows 10% slack. 1000x950 is square (1000 > 855 and 950 > 900),
            ' 1000x600 is horizontal, and 600x1000 is vertical. The canvas becomes 700x700,
            ' 800x500 or 500x800 to match.
            If Image.Width > Image.Height - Image.Height \ 10 And _
                        Image.Height > Image.Width - Image.Width \ 10 Then
                Alignment = "S"
                PBPicSquare.Pushed = True
                PBPicSquare_Click()
                sizeCommand.Width = T_Width
                sizeCommand.Height = T_Height
            ElseIf Image.Width > Image.Height - Image.Height \ 10 Then
                Alignment = "H"
                PBPicHorz.Pushed = True
                PBPicHorz_Click()
                sizeCommand.Width = 800
                sizeCommand.Height = 500
            ElseIf Image.Height > Image.Width - Image.Width \ 10 Then
                Alignment = "V"
                PBPicVert.Pushed = True
                PBPicVert_Click()
                sizeCommand.Width = 500
                sizeCommand.Height = 800
            Else
                Alignment = "S"
                PBPicSquare.Pushed = True
                PBPicSquare_Click()
                sizeCommand.Width = 700
                sizeCommand.Height = 700
            End If
            ' Resizes the current canvas image to the chosen shape; its old content is then
            ' painted over with white.
            sizeCommand.Run(ExPicture.Image)

            Dim gc As LeadTools.RasterImageGdiPlusGraphicsContainer = ExPicture.Image.CreateGdiPlusGraphics
            g = gc.Graphics
            g.FillRectangle(Brushes.White, 0, 0, ExPicture.Image.Width, ExPicture.Image.Height)
            g.Dispose()

            Dim combineCmd As New Leadtools.ImageProcessing.CombineFastCommand
            Dim p1, p2 As Point
            Dim destinationRectangle As Rectangle
            p1 = New Point(0, 0)
            p2 = New Point(Image.Width, Image.Height)
            destinationRectangle = New Rectangle(p1.X, p1.Y, p2.X - p1.X, p2.Y - p1.Y)
            p1 = New Point(0, 0)
            Try
                ' When the bit depths differ, the loaded image is converted to the canvas's bit
                ' depth and palette, so the combine copies pixels in the canvas's own format.
                If Image.BitsPerPixel <> ExPicture.Image.BitsPerPixel Then
                    Dim crc As New LeadTools.ImageProcessing.ColorResolutionCommand
                    If Image.BitsPerPixel > ExPicture.Image.BitsPerPixel Then
                        crc.BitsPerPixel = ExPicture.Image.BitsPerPixel
                        crc.SetPalette(ExPicture.Image.GetPalette())
                        crc.Run(Image)
                    Else
                        crc.BitsPerPixel = ExPicture.Image.BitsPerPixel
                        crc.SetPalette(ExPicture.Image.GetPalette())
                        crc.Run(Image)
                    End If
                End If
                combineCmd.DestinationImage = ExPicture.Image
                ' The loaded image is scaled to exactly the fitted rectangle, so the combine
                ' copies it one to one from source point 0,0 into the canvas's top-left area.
                combineCmd.DestinationRectangle = GetTargetRectangle(ExPicture.Image.Width, ExPicture.Image.Height, _
                    Image.Width, Image.Height)
                sizeCommand.Height = combineCmd.DestinationRectangle.Height
                sizeCommand.Width = combineCmd.DestinationRectangle.Width
                sizeCommand.Run(Image)
                If ExPicture.Image.BitsPerPixel = 1 Then
                    combineCmd.Flags = LeadTools.ImageProcessing.CombineFastCommandFlags.None
                Else
                    combineCmd.Flags = LeadTools.ImageProcessing.CombineFastCommandFlags.None
                End If


                combineCmd.SourcePoint = p1
                combineCmd.Run(Image)
            Catch ex As Exception
                MsgBox("Unable to paste object. Error: " & ex.Message)
            End Try
            ExPicture.Refresh()
            PictureChanged = True
        End If
    End Sub

    Private Sub PBNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBNew.Click
        'Allow the user to create a new picture
        Dim BlankImage As RasterImage
        Dim Message As Exception
        Dim pCodecs As New RasterCodecs
        Dim gc As LeadTools.RasterImageGdiPlusGraphicsContainer
        ' The erase prompt appears only outside loading and only when PicName is non-empty;
        ' answering No leaves the canvas untouched.
        Cursor.Current() = Cursors.WaitCursor

        If PicName <> "" And Not LoadFlag Then
            If MsgBox("Do you really want to erase the current " & _
                        "picture and start over?", vbQuestion + vbYesNo, "Erase Picture") = vbNo Then
                Cursor.Current() = Cursors.Default
                Exit Sub
            End If
        End If
        'Turn off the pic image control
        ExPicture.Visible = False
        'Create a blank image and new graphics object for it
        If PBPicSquare.Pushed Then
            PBPicSquare_Click()
            Alignment = "S"
        ElseIf PBPicVert.Pushed Then
            PBPicVert_Click()
            Alignment = "V"
        Else
            PBPicHorz_Click()
            Alignment = "H"
        End If
        ' If the canvas has no usable image, Blank.cmp is loaded and sized to the viewer control.
        ' If that file cannot be loaded either, End stops the whole application.
        Try
            gc = ExPicture.Image.CreateGdiPlusGraphics
            g = gc.Graphics
        Catch
            Try
                BlankImage = pCodecs.Load(PicPath & "Blank.cmp")
            Catch Message
                MsgBox("Unable to load picture.", , Security.Title)
                End
            End Try
            Dim SC As New Leadtools.ImageProcessing.SizeCommand
            SC.Height = ExPicture.Height
            SC.Width = ExPicture.Width
            SC.Run(BlankImage)
            ExPicture.Image = BlankImage
            gc = ExPicture.Image.CreateGdiPlusGraphics
            g = gc.Graphics
        End Try
        g.FillRectangle(Brushes.White, 0, 0, ExPicture.Image.Width, ExPicture.Image.Height)
        g.Dispose()
        ExPicture.Refresh()
        ExPicture.Visible = True
        PictureChanged = True
        Cursor.Current() = Cursors.Default
    End Sub

    ''' <summary>
    ''' In add mode, assigns the next exercise number, saves the canvas and inserts the Picture
    ''' rows; in edit mode, asks before saving changes. Any runtime error jumps to ErrorHandler,
    ''' which reports it and ends the application.
    ''' </summary>
    Private Sub PBOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBOk.Click
        Dim RSql As String
        Dim Answer As Short
        Dim pCodeCs As RasterCodecs
        Dim pDsRecordSet As New CADORecordset
        On Error GoTo ErrorHandler
        If AddFlag Then
            ' Master users create "E" exercises; other users create "U" exercises, which need a
            ' picture first.
            If GlobalMaster Then
                RSql = "Select Max(Exercise_Counter) from Exercise " & "where Exercise_Code = 'E'"
                Exercise.Exercise_Code = "E"
            Else
                If Not PictureChanged Then
                    MsgBox("You must add a picture to this exercise in order to save the exercise.", , Security.Title)
                    Exit Sub
                End If
                RSql = "Select Max(Exercise_Counter) from Exercise " & "where Exercise_Code = 'U'"
                Exercise.Exercise_Code = "U"
            End If
            Cursor.Current = Cursors.WaitCursor
            pDsRecordSet.Open(RSql, DB, False)
            ' Max returns NULL when no exercise of that code exists yet, so numbering starts at 1.
            If IsDbNull(pDsRecordSet.Fields(0).Value) Then
                Exercise.Exercise_Counter = 1
            Else
                Exercise.Exercise_Counter = pDsRecordSet.Fields(0).Value + 1
            End If
            If GlobalMaster Then
                Alignment = "EX"
            Else
                Alignment = "US"
            End If
            ' Counter 7 gives "US" plus "0007" plus "A" plus the shape letter, e.g. "US0007AS".
            ' Only the last four digits are kept, so counter 12345 gives "2345".
            Alignment = Alignment & RightStr("000" & Trim(Str(Exercise.Exercise_Counter)), 4) & "A"
            If PBPicSquare.Pushed Then
                Alignment = Alignment & "S"
            ElseIf PBPicVert.Pushed Then
                Alignment = Alignment & "V"
            Else
                Alignment = Alignment & "H"
            End If
            ' Only non-master users write the canvas to disk, as a 24-bit CMP file named after
            ' Alignment.
            If Not GlobalMaster Then
                pCodeCs = New Leadtools.Codecs.RasterCodecs
                pCodecs.Save(ExPicture.Image, PicPath & Alignment & ".cmp", Leadtools.RasterImageFormat.Cmp, 24)
            End If
            RSql = "Insert Into Picture (Exercise_Counter, Exercise_Code, Picture_Seq, Update_Date, "
            RSql = RSql & "Picture, OldPicture, Alignment) " & "Values ("
            RSql = RSql & Str(Exercise.Exercise_Counter) & ", '"
            RSql = RSql & Exercise.Exercise_Code & "', 0, #"
            ' The en-US format keeps the #...# date literal in month/day order, whatever the PC's
            ' regional settings.
            RSql = RSql & Now.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#, '"
            RSql = RSql & Alignment & "', '"
            RSql = RSql & Alignment & "', '"
            ' Character 8 of Alignment is the shape letter, after two prefix letters, four digits
            ' and "A".
            RSql = RSql & Mid(Alignment, 8, 1) & "')"
            DC.Execute(RSql)
            ' Sequence 0 above is the main picture; each colour viewer that holds an image is
            ' saved as sequence 1 to 4.
            If ExColor1.Image IsNot Nothing Then
                SaveColorPicture(1)
            End If
            If ExColor2.Image IsNot Nothing Then
                SaveColorPicture(2)
            End If
            If ExColor3.Image IsNot Nothing Then
                SaveColorPicture(3)
            End If
            If ExColor4.Image IsNot Nothing Then
                SaveColorPicture(4)
            End If
            AddFlag = False
        ElseIf PictureChanged Then
            Answer = MsgBox("The Picture has changed.  Do you wish to save" & " the changes?", vbYesNoCancel, Security.Title)
            ' Yes saves and stays open if SavePicture returns False; No closes without saving;
            ' Cancel keeps the form open.
            If Answer = vbYes Then
                If Not SavePicture() Then
                    Exit Sub
                End If
            ElseIf Answer = vbCancel Then
                Exit Sub
            End If
        End If
        Me.Close()


        Exit Sub
ErrorHandler:
        MsgBox("Error in FmAddPic Ok. Error - " & Str(Err.Number) & ": " & ErrorToString, , Security.Title)
        End
    End Sub

    ''' <summary>
    ''' Makes the toolbar tools act as one exclusive group: all are released, then the button at
    ''' index Shape in TBTools.Buttons is pushed.
    ''' </summary>
    Private Sub PBShape_Click(ByVal Shape As Short)
        PBLine.Pushed = False
        PBCircle.Pushed = False
        PBBand.Pushed = False
        PBSquare.Pushed = False
        PBText.Pushed = False
        PBNormal.Pushed = False
        PBPoint.Pushed = False
        TBTools.Buttons(Shape).Pushed = True
        ExPicture.Refresh()
    End Sub
End Class
