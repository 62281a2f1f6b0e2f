' Lets the form edit an exercise's main picture: pick a pen colour and width, mirror the picture,
' fit it onto a horizontal, square or vertical canvas, and save or restore it. SelectPicture reads
' the exercise's Picture row with sequence 0. LoadPicture then loads that file and replays the
' stored alignment through the matching layout handler. SavePicture writes the image file and its
' row, then hands each filled colour slot to SaveColorPicture. The steps share form-level state,
' chiefly PicName, PicBack, Alignment, PictureChanged and Exercise. Images are processed with
' LEADTOOLS raster commands and stored as CMP files under PicPath.
Imports Leadtools
Imports Leadtools.Codecs
Imports Leadtools.ImageProcessing

Partial Friend Class FmAddPic
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Name of the fallback picture. SavePicture writes it to the OldPicture column, and
    ''' SelectPicture reloads it from there. When a user picture replaces a name starting with "E",
    ''' that earlier name is what gets kept here.
    ''' </summary>
    Dim PicBack As String

    ''' <summary>
    ''' Pen colour toggle, read each time a width is chosen: pushed gives black, raised gives white.
    ''' </summary>
    Friend WithEvents PBBlack As System.Windows.Forms.ToolBarButton
    ''' <summary>
    ''' The six width buttons act as one exclusive group, and PBPoint_Click pushes only the one
    ''' matching the chosen size.
    ''' </summary>
    Friend WithEvents PBPoint1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents PBPoint2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents PBPoint3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents PBPoint4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents PBPoint5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents PBPoint6 As System.Windows.Forms.ToolBarButton

    ''' <summary>
    ''' Builds two pens of the chosen colour. p has width Size+1 for the screen. p2 is scaled by
    ''' image width over displayed width, for drawing in image pixels. Example: size 3 on a
    ''' 1200-pixel-wide image shown 600 wide gives p width 4 and p2 width 8. ExPicture.Image must be
    ''' set, since its width is read. A size outside 1 to 6 leaves every width button raised.
    ''' </summary>
    Private Sub PBPoint_Click(ByVal Size As Short)
        Dim MyColor As System.Drawing.Color
        If PBBlack.Pushed Then
            MyColor = System.Drawing.Color.Black
        Else
            MyColor = System.Drawing.Color.White
        End If
        p = New Pen(MyColor, Size + 1)
        p2 = New Pen(MyColor, (Size + 1) * (ExPicture.Image.Width / ExPicture.ClientSize.Width))
        PBPoint1.Pushed = False
        PBPoint2.Pushed = False
        PBPoint3.Pushed = False
        PBPoint4.Pushed = False
        PBPoint5.Pushed = False
        PBPoint6.Pushed = False
        Select Case Size
            Case 1
                PBPoint1.Pushed = True
            Case 2
                PBPoint2.Pushed = True
            Case 3
                PBPoint3.Pushed = True
            Case 4
                PBPoint4.Pushed = True
            Case 5
                PBPoint5.Pushed = True
            Case 6
                PBPoint6.Pushed = True
        End Select
    End Sub

    ''' <summary>
    ''' Only an already stored exercise can be restored. It sets NewPicFlag, reloads the main
    ''' picture with the restore prompt enabled, then reloads the colour pictures.
    ''' </summary>
    Private Sub PBRestore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBRestore.Click
        If AddFlag Then
            MsgBox("Unable to restore new exercise.", MsgBoxStyle.OkOnly, Security.Title)
        Else
            NewPicFlag = True
            SelectPicture(True)
            SelectColorPictures(True)
        End If
    End Sub

    ''' <summary>
    ''' For a new exercise, saving is left to the OK button; otherwise SavePicture writes the file
    ''' and the database rows.
    ''' </summary>
    Private Sub PBSave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles PBSave.Click
        If AddFlag Then
            MsgBox("To save picture on new exercise click the OK button.", MsgBoxStyle.OkOnly, Security.Title)
        Else
            Dim Result As Short = SavePicture()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the displayed image left to right in place after the orientation notice, then marks
    ''' the picture as changed.
    ''' </summary>
    Private Sub PBFlip_Click()
        MsgBox("Please note that all pictures should be right oriented. You can change the orientation at the time of printing on the final print screen.", MsgBoxStyle.OkOnly, Security.Title)
        Dim Flip As New FlipCommand
        Flip.Horizontal = True
        Flip.Run(ExPicture.Image)
        ExPicture.Refresh()
        PictureChanged = True
    End Sub

    ''' <summary>
    ''' Sets up a 600x375 landscape canvas, centred across the form below the toolbar. A picture
    ''' whose height/width ratio lies between 0.575 and 0.675 is kept as it is. Any other picture is
    ''' fitted inside the canvas with its proportions kept, then pasted onto a white canvas built
    ''' from Blank.cmp, which replaces the displayed image. With no image, only the layout changes,
    ''' but PictureChanged is still set.
    ''' </summary>
    Private Sub PBPicHorz_Click()
        Dim c As RasterCodecs
        Dim img As RasterImage
        Dim gr As RasterImageGdiPlusGraphicsContainer
        Dim Size As SizeCommand
        Dim CR As ColorResolutionCommand
        Dim cfc As CombineFastCommand

        PBPicSquare.Pushed = False
        PBPicVert.Pushed = False
        ExPicture.Top = TBTools.Height + 10
        ExPicture.Width = 600
        ExPicture.Height = ExPicture.Width * 0.625
        ExPicture.Left = (Me.Width - ExPicture.Width) / 2

        If ExPicture.Image Is Nothing Then
        ElseIf ExPicture.Image.Height / ExPicture.Image.Width > 0.675 _
            Or ExPicture.Image.Height / ExPicture.Image.Width < 0.575 Then
            c = New RasterCodecs
            Try
                ' If Blank.cmp can't be loaded, the message is shown and End stops the
                ' application.
                img = c.Load(PicPath & "Blank.cmp")
            Catch
                MsgBox("Unable to load picture.", MsgBoxStyle.OkOnly, Security.Title)
                End
            End Try
            Try
                ' The blank image is resized to the canvas and painted white, so any area the
                ' pasted picture doesn't cover stays white.
                Size = New SizeCommand
                Size.Height = ExPicture.Height
                Size.Width = ExPicture.Width
                Size.Run(img)
                gr = img.CreateGdiPlusGraphics
                g = gr.Graphics

                g.FillRectangle(System.Drawing.Brushes.White, 0, 0, img.Width, img.Height)
                g.Dispose()
                ' Scaled to fit the canvas, keeping proportions: a 1000x1000 picture becomes
                ' 375x375 on the 600x375 canvas.
                If ExPicture.Image.Height / ExPicture.Image.Width < 0.625 Then
                    Size.Width = ExPicture.Width
                    Size.Height = (ExPicture.Width / ExPicture.Image.Width) * ExPicture.Image.Height
                Else
                    Size.Height = ExPicture.Height
                    Size.Width = (ExPicture.Height / ExPicture.Image.Height) * ExPicture.Image.Width
                End If
                Size.Run(ExPicture.Image)
                ' Converts the fitted picture to the blank canvas's bits per pixel and palette
                ' before combining, so both images share one pixel format.
                CR = New ColorResolutionCommand
                CR.BitsPerPixel = img.BitsPerPixel
                CR.SetPalette(img.GetPalette)
                CR.Run(ExPicture.Image)
                ' Pastes the picture from its origin onto the canvas at 0,0, with the destination
                ' rectangle set to the full canvas. An exception anywhere in the Try is caught
                ' without a message, and the canvas still replaces the picture in whatever state
                ' it reached.
                cfc = New CombineFastCommand
                cfc.DestinationImage = img
                cfc.DestinationRectangle = New Rectangle(0, 0, ExPicture.Width, ExPicture.Height)
                cfc.SourcePoint = New Point(0, 0)
                cfc.Flags = CType(48, CombineFastCommandFlags)

                cfc.Run(ExPicture.Image)
            Catch ex As Exception

            End Try
            ExPicture.Image = img
        End If

        PictureChanged = True

    End Sub

    ''' <summary>
    ''' Square 440x440 layout; pictures with a height/width ratio between 0.95 and 1.05 are left
    ''' untouched. Here the resizing runs outside the Try. The paste rectangle takes the resized
    ''' picture's own size rather than the canvas size.
    ''' </summary>
    Private Sub PBPicSquare_Click()
        Dim c As RasterCodecs
        Dim img As RasterImage
        Dim gr As RasterImageGdiPlusGraphicsContainer
        Dim Size As SizeCommand
        PBPicVert.Pushed = False
        PBPicHorz.Pushed = False
        ExPicture.Top = TBTools.Height + 10
        ExPicture.Height = 440
        ExPicture.Width = ExPicture.Height
        ExPicture.Left = (Me.Width - ExPicture.Width) \ 2

        If ExPicture.Image Is Nothing Then
        ElseIf ExPicture.Image.Height / ExPicture.Image.Width > 1.05 _
            Or ExPicture.Image.Height / ExPicture.Image.Width < 0.95 Then
            c = New RasterCodecs
            Try
                img = c.Load(PicPath & "Blank.cmp")
            Catch
                MsgBox("Unable to load picture.", MsgBoxStyle.OkOnly, Security.Title)
                End
            End Try
            Size = New SizeCommand
            Size.Height = ExPicture.Height
            Size.Width = ExPicture.Width
            Size.Run(img)
            gr = img.CreateGdiPlusGraphics
            g = gr.Graphics

            g.FillRectangle(System.Drawing.Brushes.White, 0, 0, img.Width, img.Height)
            g.Dispose()
            ' The longer side is scaled to the canvas side, using img's dimensions, which are
            ' already 440x440. An 880x440 picture becomes 440x220, and a 300x600 one becomes
            ' 220x440.
            If ExPicture.Image.Width < ExPicture.Image.Height Then
                Size.Height = img.Height
                Size.Width = (img.Height / ExPicture.Image.Height) * ExPicture.Image.Width
                Size.Run(ExPicture.Image)
            Else
                Size.Height = (img.Width / ExPicture.Image.Width) * ExPicture.Image.Height
                Size.Width = img.Width
                Size.Run(ExPicture.Image)
            End If
            Try
                Dim CR As ColorResolutionCommand
                CR = New ColorResolutionCommand
                CR.BitsPerPixel = img.BitsPerPixel
                CR.SetPalette(img.GetPalette)
                CR.Run(ExPicture.Image)
                Dim cfc As CombineFastCommand
                cfc = New CombineFastCommand

                cfc.DestinationImage = img
                cfc.DestinationRectangle = New Rectangle(0, 0, ExPicture.Image.Width, ExPicture.Image.Height)
                cfc.SourcePoint = New Point(0, 0)
                cfc.Flags = CType(48, CombineFastCommandFlags)

                cfc.Run(ExPicture.Image)
            Catch ex As Exception

            End Try
            ExPicture.Image = img

        End If

        PictureChanged = True

    End Sub

    ''' <summary>
    ''' Vertical canvas of 275x440, since 440 times 0.625 is 275. The tested ratio is width/height,
    ''' so the accepted 0.575 to 0.675 band mirrors the landscape case. This handler also refreshes
    ''' the control explicitly afterwards.
    ''' </summary>
    Private Sub PBPicVert_Click()
        Dim c As RasterCodecs
        Dim img As RasterImage
        Dim gr As RasterImageGdiPlusGraphicsContainer
        Dim Size As SizeCommand
        Dim CR As ColorResolutionCommand
        Dim cfc As CombineFastCommand
        PBPicSquare.Pushed = False
        PBPicHorz.Pushed = False
        ExPicture.Top = TBTools.Height + 10
        ExPicture.Height = 440
        ExPicture.Width = ExPicture.Height * 0.625
        ExPicture.Left = (Me.Width - ExPicture.Width) / 2

        If ExPicture.Image Is Nothing Then
        ElseIf ExPicture.Image.Width / ExPicture.Image.Height > 0.675 _
            Or ExPicture.Image.Width / ExPicture.Image.Height < 0.575 Then
            c = New RasterCodecs
            Try
                img = c.Load(PicPath & "Blank.cmp")
            Catch
                MsgBox("Unable to load picture.", MsgBoxStyle.OkOnly, Security.Title)
                End
            End Try

            Try
                Size = New SizeCommand
                Size.Height = ExPicture.Height
                Size.Width = ExPicture.Width
                Size.Run(img)
                gr = img.CreateGdiPlusGraphics
                g = gr.Graphics

                g.FillRectangle(System.Drawing.Brushes.White, 0, 0, img.Width, img.Height)
                g.Dispose()
                ' Scaled to fit the 275x440 canvas: a 500x500 picture becomes 275x275.
                If ExPicture.Image.Width / ExPicture.Image.Height < 0.625 Then
                    Size.Height = ExPicture.Height
                    Size.Width = (ExPicture.Height / ExPicture.Image.Height) * ExPicture.Image.Width
                Else
                    Size.Height = (ExPicture.Width / ExPicture.Image.Width) * ExPicture.Image.Height
                    Size.Width = ExPicture.Width
                End If
                Size.Run(ExPicture.Image)
                CR = New ColorResolutionCommand
                CR.BitsPerPixel = img.BitsPerPixel
                CR.SetPalette(img.GetPalette)
                CR.Run(ExPicture.Image)
                cfc = New CombineFastCommand
                cfc.DestinationImage = img
                cfc.DestinationRectangle = New Rectangle(0, 0, ExPicture.Width, ExPicture.Height)
                cfc.SourcePoint = New Point(0, 0)
                cfc.Flags = CType(48, CombineFastCommandFlags)

                cfc.Run(ExPicture.Image)
            Catch ex As Exception

            End Try
            ExPicture.Image = img
        End If

        ExPicture.Refresh()

        PictureChanged = True

    End Sub

    ''' <summary>
    ''' Saves the main picture and returns -1, the Visual Basic True value. The orientation letter
    ''' comes from the pushed layout button; when neither square nor vertical is pushed, it is H.
    ''' The image goes to a 24-bit CMP file, then to the Picture table, then every colour slot
    ''' holding an image is saved. Any runtime error shows a message and End stops the application.
    ''' </summary>
    Private Function SavePicture() As Short
        Dim c As RasterCodecs
        Dim Rs As New CADORecordset
        Dim Newitem As DataRow
        Dim PicOrient As String

        On Error GoTo ErrorHandler
        If PBPicSquare.Pushed Then
            PicOrient = "S"
        ElseIf PBPicVert.Pushed Then
            PicOrient = "V"
        Else
            PicOrient = "H"
        End If
        ' Example for counter 42: Str gives " 42", Trim and the four-character padding make
        ' "0042". A master save, or one with no current name, produces "EX0042AH", which also
        ' becomes its own backup. Otherwise the name is "US0042AH", and a previous name starting
        ' with "E" is remembered as the backup.
        If GlobalMaster = True Or PicName = "" Then
            PicName = "EX" & RightStr("0000" & Trim(Str(Exercise.Exercise_Counter)), 4) & "A" & PicOrient
            PicBack = PicName
        Else
            If PicName.Substring(0, 1) = "E" Then
                PicBack = PicName
            End If
            PicName = "US" & RightStr("0000" & Trim(Str(Exercise.Exercise_Counter)), 4) & "A" & PicOrient
        End If
        c = New RasterCodecs
        ' The file is written before the database is touched. Exercise.Picture gets the extension,
        ' while the table's Picture column stores the bare name.
        c.Save(ExPicture.Image, PicPath & PicName & ".cmp", RasterImageFormat.Cmp, 24)
        Exercise.Picture = PicName & ".cmp"
        ' Matches the exercise's main row while excluding colour rows, whose Alignment is 'C'.
        ' Quotes in the exercise code are doubled so the literal stays intact.
        Dim sql As String = "Select Exercise_Counter, Exercise_Code, " _
                                  + "Picture_Seq, Picture, OldPicture, Update_Date, Alignment " _
                                  + "from Picture where Exercise_Counter = " _
                                  + Str(Exercise.Exercise_Counter) + " and Exercise_Code = '" _
                                  + Replace(Exercise.Exercise_Code, "'", "''")
        sql &= "' and Alignment <> 'C' "
        Rs.Open(sql, DB, False)

        ' With no main row, one is inserted with Picture_Seq 0. Otherwise the sequence-0 row is
        ' updated, with the date written as a #-delimited literal. The date uses the en-US format
        ' so its month-first order doesn't depend on the machine's regional settings.
        If Rs.EOF Then
            Newitem = Rs.NewRow
            Newitem("Exercise_Counter") = Exercise.Exercise_Counter
            Newitem("Exercise_Code") = Exercise.Exercise_Code
            Newitem("Picture_Seq") = 0
            Newitem("Picture") = PicName
            Newitem("OldPicture") = PicBack
            Newitem("Update_Date") = Now()
            Newitem("Alignment") = PicOrient
            Rs.Insert(Newitem, "Picture")
        Else
            sql = "Update Picture Set Picture = '" & PicName _
        & "', OldPicture = '" & Replace(PicBack, "'", "''") & "', Update_Date = #" _
        & Now.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) _
        & "#, " & "Alignment = '" & PicOrient & "' where Exercise_Counter = " _
        & Exercise.Exercise_Counter.ToString & " and Exercise_Code = '" _
        & Replace(Exercise.Exercise_Code, "'", "''") & "' and Picture_Seq = 0 "
            DC.Execute(sql)
        End If
        Rs.Close()

        ' Each of the four colour slots is saved independently, and empty slots are skipped.
        If Not ExColor1.Image Is Nothing Then
            SaveColorPicture(1)
        End If
        If Not ExColor2.Image Is Nothing Then
            SaveColorPicture(2)
        End If
        If Not ExColor3.Image Is Nothing Then
            SaveColorPicture(3)
        End If
        If Not ExColor4.Image Is Nothing Then
            SaveColorPicture(4)
        End If
        NewPicFlag = True


        PictureChanged = False
        Return -1

ErrorHandler:
        MsgBox("Error in Save Picture. Error - " & Str(Err.Number) & ": " & ErrorToString(), MsgBoxStyle.OkOnly, Security.Title)
        End
        Return Nothing

    End Function

    ''' <summary>
    ''' Stores colour slot PicNum, and marks the exercise HasVideo both in the Exercise table and in
    ''' the HasVideo field. The name is "EC" for a master save or "US" otherwise, then the padded
    ''' counter, then BC, CC or DC for slots 1 to 3, or EC for any other number. For example,
    ''' counter 7, slot 2, non-master gives "US0007CC.cmp".
    ''' </summary>
    Private Sub SaveColorPicture(ByVal PicNum As Short)
        Dim c As RasterCodecs
        Dim Rs As New CADORecordset
        Dim sql As String
        Dim PicName1, PicNameBack As String

        If GlobalMaster Then
            PicName1 = "EC" & RightStr("0000" & Trim(Str(Exercise.Exercise_Counter)), 4)
            If PicNum = 1 Then
                PicName1 = PicName1 & "BC"
            ElseIf PicNum = 2 Then
                PicName1 = PicName1 & "CC"
            ElseIf PicNum = 3 Then
                PicName1 = PicName1 & "DC"
            Else
                PicName1 = PicName1 & "EC"
            End If
            PicNameBack = PicName1
        Else
            If Not PicName Is Nothing Then
                If PicName.Substring(0, 1) = "E" Then
                    PicNameBack = PicName
                End If
            End If
            PicName1 = "US" & RightStr("0000" & Trim(Str(Exercise.Exercise_Counter)), 4)
            If PicNum = 1 Then
                PicName1 = PicName1 & "BC"
            ElseIf PicNum = 2 Then
                PicName1 = PicName1 & "CC"
            ElseIf PicNum = 3 Then
                PicName1 = PicName1 & "DC"
            Else
                PicName1 = PicName1 & "EC"
            End If
            PicName1 = PicName1 & ".cmp"
        End If
        sql = "Update Exercise Set HasVideo = -1 where Exercise_Counter = " + Exercise.Exercise_Counter.ToString
        sql = sql & " and Exercise_Code = '" & Replace(Exercise.Exercise_Code, "'", "''") & "' "
        DC.Execute(sql)
        HasVideo = True
        sql = "Select * from Picture where Exercise_Counter = " + Str(Exercise.Exercise_Counter)
        sql = sql & " and Exercise_Code = '" & Replace(Exercise.Exercise_Code, "'", "''") & "' and Picture_Seq = " & PicNum
        Rs.Open(sql, DB, False)
        ' A new row gets the same name for Picture and OldPicture and Alignment 'C'. For an
        ' existing row, OldPicture = Picture takes the column's value before this statement
        ' overwrites it, so the previous name becomes the fallback.
        If Rs.EOF Then
            sql = "Insert into Picture (Exercise_Counter, Exercise_Code, Picture_Seq, Picture, "
            sql = sql & "OldPicture, Update_Date, Alignment) Values (" & Exercise.Exercise_Counter
            sql = sql & ", '" & Replace(Exercise.Exercise_Code, "'", "''") & "', " & PicNum & ", '" & PicName1 & "', '" & PicName1
            sql = sql & "', #" & Now.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) _
        & "#, 'C')"
            DC.Execute(sql)
        Else
            sql = "Update Picture Set Picture = '" & PicName1 & "', OldPicture = Picture, "
            sql = sql & "Update_Date = #" _
        & Now.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) _
        & "# where Exercise_Counter = "
            sql = sql & Exercise.Exercise_Counter & " and Exercise_Code = '"
            sql = sql & Replace(Exercise.Exercise_Code, "'", "''") & "' and Picture_Seq = " & PicNum
            DC.Execute(sql)
        End If
        Rs.Close()
        ' The slot's image file is written after its row; the slot number selects which colour
        ' control's image is saved.
        c = New RasterCodecs
        If PicNum = 1 Then
            c.Save(ExColor1.Image, PicPath & PicName1, RasterImageFormat.Cmp, 24)
        ElseIf PicNum = 2 Then
            c.Save(ExColor2.Image, PicPath & PicName1, RasterImageFormat.Cmp, 24)
        ElseIf PicNum = 3 Then
            c.Save(ExColor3.Image, PicPath & PicName1, RasterImageFormat.Cmp, 24)
        ElseIf PicNum = 4 Then
            c.Save(ExColor4.Image, PicPath & PicName1, RasterImageFormat.Cmp, 24)
        End If

    End Sub

    ''' <summary>
    ''' Reads the sequence-0 row into PicName, PicBack and Alignment and loads the picture. Restore
    ''' only decides whether the restore prompt can appear.
    ''' </summary>
    Private Sub SelectPicture(ByRef Restore As Boolean)
        Dim Rs As New CADORecordset
        Dim sql As String
        Dim Response As Short

        On Error GoTo ErrorHandler
        sql = "Select * from Picture where Exercise_Counter = " _
        & Str(Exercise.Exercise_Counter) & " and Exercise_Code = '"
        sql = sql & Replace(Exercise.Exercise_Code, "'", "''") & "' and Picture_Seq = 0 "
        Rs.Open(sql, DB, False)
        ' With no row, the names and alignment are cleared and the form takes the new-picture path
        ' through PBNew_Click.
        If Rs.EOF Then
            PicName = ""
            PicBack = ""
            Alignment = ""
            PBNew_Click(PBNew, New System.EventArgs())
            Exit Sub
        End If

        ' The prompt appears only for exercise code "E", with Restore set, when the current
        ' picture isn't E-named. OkCancel plus AbortRetryIgnore adds up to the Yes/No/Cancel
        ' buttons. Yes copies OldPicture back into Picture for every row of the exercise, since no
        ' Picture_Seq filter is applied, and Requery rereads the row. No keeps the current
        ' picture. Cancel leaves without loading anything.
        If Exercise.Exercise_Code = "E" And Restore = True _
            And Not CStr(Rs.Fields("Picture").Value).StartsWith("E") Then
            Response = MsgBox("Do you wish to restore the orginal picture which shipped with " _
                       & Security.Title & "?", MsgBoxStyle.Question + MsgBoxStyle.OkCancel _
                       + MsgBoxStyle.AbortRetryIgnore, "Restore Original Picture")
            If Response = MsgBoxResult.Yes Then
                sql = "Update Picture Set Picture = OldPicture where Exercise_Counter = "
                sql = sql & Str(Exercise.Exercise_Counter) & " and Exercise_Code = '" _
                & Replace(Exercise.Exercise_Code, "'", "''") & "'"
                DC.Execute(sql)
                Rs.Requery()
            ElseIf Response = MsgBoxResult.Cancel Then
                Exit Sub
            End If
        End If
        PicName = Rs.Fields("Picture").Value
        PicBack = Rs.Fields("OldPicture").Value
        Alignment = Rs.Fields("Alignment").Value
        ' An empty name skips loading. LoadPicture's layout handlers set PictureChanged, so it is
        ' cleared afterwards: a freshly loaded picture counts as unchanged.
        If PicName <> "" Then
            LoadPicture()
        End If
        Rs.Close()
        PictureChanged = False
        Exit Sub

ErrorHandler:
        ' Error 20010 shows the not-found message and falls back to a new picture. Any other error
        ' shows its number and text, then End stops the application.
        If Err.Number = 20010 Then
            MsgBox("Unable to find existing picture. New picture created.", MsgBoxStyle.OkOnly, Security.Title)
            PBNew_Click(PBNew, New System.EventArgs())
            Exit Sub
        End If

        MsgBox("Error in FmAddPic Load. Error - " & Str(Err.Number) & ": " & ErrorToString(), MsgBoxStyle.OkOnly, Security.Title)
        End
    End Sub

    ''' <summary>
    ''' Loads PicPath &amp; PicName &amp; ".cmp" into the display; a load failure stops the
    ''' application. It then pushes the button matching the stored Alignment and runs that button's
    ''' handler, which applies the canvas layout and refits the picture. Any other alignment value
    ''' leaves the layout as it was.
    ''' </summary>
    Private Sub LoadPicture()
        Dim img As RasterImage
        Dim c As New RasterCodecs

        Try
            img = c.Load(PicPath & PicName & ".cmp")
        Catch
            MsgBox("Unable to load picture.", MsgBoxStyle.OkOnly, Security.Title)
            End
        End Try
        ExPicture.Image = img
        Select Case Alignment
            Case "S"
                PBPicSquare.Pushed = True
                PBPicSquare_Click()
            Case "V"
                PBPicVert.Pushed = True
                PBPicVert_Click()
            Case "H"
                PBPicHorz.Pushed = True
                PBPicHorz_Click()
        End Select

    End Sub
End Class
