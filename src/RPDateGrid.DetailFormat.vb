' Lays out one exercise row of a section report: a picture area, a title line, a sets/reps line
' and a calendar grid of day cells that starts at rptSettings.GridStart. Exercise.HasColorPics
' chooses between one stretched picture and up to four color pictures. The grid hides cells before
' the start weekday and after GridDays, writes a date into each shown label, and hides Shape
' controls on weekdays picked by GetFreq(). Controls are matched by name plus a numeric suffix (L,
' LI, S, Line, Shape) and read late-bound through Object variables, which Option Strict Off
' allows.
Option Strict Off
Option Explicit On

Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.SectionReportModel
Imports GrapeCity.ActiveReports.Export.Pdf

Partial Public Class RPDateGrid
    Inherits SectionReport

    Private Sub Detail1_Format(ByVal sender As Object, ByVal e As System.EventArgs) Handles Detail1.Format
        Dim ctl, enabler As Object
        Dim First, sh As Date
        Dim GridDays As Short
        Dim dayno As Integer

        ' Only visibility is reset for each row. Sizes and positions changed below keep their
        ' values into the next Format call.
        For Each ctl In Detail1.Controls
            ctl.visible = True
        Next
        ' Clearing every slot means a skipped or failed load leaves it empty rather than showing
        ' the previous exercise's picture.
        ImageA.Image = Nothing
        ImageB.Image = Nothing
        ImageC.Image = Nothing
        ImageD.Image = Nothing
        ImPic.Image = Nothing

        If Not Exercise.HasColorPics Then ' no color pic(s)
            ImPic.Visible = True
            ImageA.Visible = False
            LImageA.Visible = False
            ImageB.Visible = False
            LImageB.Visible = False
            ImageC.Visible = False
            LImageC.Visible = False
            ImageD.Visible = False
            LImageD.Visible = False
            ImPic.Left = 0.45
            ImPic.Width = 3
            ImPic.Height = 3
            ImPic.SizeMode = SizeModes.Stretch

            ' With Alignment "S" the box stays 3 x 3. "V" narrows it to 1.875 and moves it right
            ' to 0.95. "H" sets its height to 1.875. Any other value keeps 3 x 3 but switches to
            ' Zoom.
            Select Case Exercise.Alignment
                Case "S"
                Case "V"
                    ImPic.Width = ImPic.Width * 0.625
                    ImPic.Left = ImPic.Left + 0.5
                Case "H"
                    ImPic.Height = ImPic.Width * 0.625
                Case Else
                    ImPic.SizeMode = SizeModes.Zoom
            End Select
            Try
                ' IIf evaluates both GetExportImage and GetImage before ExportFlag picks one, so
                ' an exception from either leaves ImPic empty.
                ImPic.Image = IIf(rptSettings.ExportFlag, Exercise.GetExportImage, Exercise.GetImage)
            Catch ex As Exception
            End Try

            BLine.Top = ImageB.Top + ImageB.Height + 0.05
        Else
            Try
                ' An empty name leaves the slot Nothing. A failed load is ignored and the other
                ' loads still run.
                If Exercise.Image1.Length > 0 Then
                    Exercise.LoadColorPic(ImageA.Image, PicPath & Exercise.Image1, ImageA.Size)
                End If
            Catch ex As Exception
            End Try
            Try
                If Exercise.Image2.Length > 0 Then
                    Exercise.LoadColorPic(ImageB.Image, PicPath & Exercise.Image2, ImageB.Size)
                End If
            Catch ex As Exception
            End Try
            Try
                If Exercise.Image3.Length > 0 Then
                    Exercise.LoadColorPic(ImageC.Image, PicPath & Exercise.Image3, ImageC.Size)
                End If
            Catch ex As Exception
            End Try
            Try
                If Exercise.Image4.Length > 0 Then
                    Exercise.LoadColorPic(ImageD.Image, PicPath & Exercise.Image4, ImageD.Size)
                End If
            Catch ex As Exception
            End Try
            ' ImageA and its label are shown even when its slot stayed empty. B, C and D are shown
            ' only when loaded.
            ImPic.Visible = False
            ImageA.Visible = True
            LImageA.Visible = True

            ' Two-by-two layout at 1.94 x 1.09: B sits right of A, C below A, and D on C's row
            ' under B. Each label follows its image's top-left corner.
            If Not Exercise.HasColorPics Then ' no color pic(s)
                ImageA.Width = 1.94
                ImageA.Height = 1.09
                If ImageB.Image Is Nothing Then
                    ImageB.Visible = False
                    LImageB.Visible = False
                Else
                    ImageB.Visible = True
                    LImageB.Visible = True
                    ImageB.Width = ImageA.Width
                    ImageB.Height = ImageA.Height
                    ImageB.Top = ImageA.Top
                    ImageB.Left = ImageA.Left + ImageA.Width
                    LImageB.Top = ImageB.Top
                    LImageB.Left = ImageB.Left
                End If
                If ImageC.Image Is Nothing Then
                    ImageC.Visible = False
                    LImageC.Visible = False
                Else
                    ImageC.Visible = True
                    LImageC.Visible = True
                    ImageC.Width = ImageA.Width
                    ImageC.Height = ImageA.Height
                    ImageC.Top = ImageA.Top + ImageA.Height
                    ImageC.Left = ImageA.Left
                    LImageC.Top = ImageC.Top
                    LImageC.Left = ImageC.Left
                End If
                If ImageD.Image Is Nothing Then
                    ImageD.Visible = False
                    LImageD.Visible = False
                Else
                    ImageD.Visible = True
                    LImageD.Visible = True
                    ImageD.Width = ImageA.Width
                    ImageD.Height = ImageA.Height
                    ImageD.Top = ImageC.Top
                    ImageD.Left = ImageB.Left
                    LImageD.Top = ImageD.Top
                    LImageD.Left = ImageD.Left
                End If
                BLine.Top = 4
            Else
                ' Vertical stack at 3.88 x 2.18, every slot at left 0, each directly under the
                ' previous one.
                ImageA.Width = 3.88
                ImageA.Height = 2.18
                ImageB.Width = ImageA.Width
                ImageB.Height = ImageA.Height
                ImageB.Left = 0
                ImageB.Top = ImageA.Top + ImageA.Height
                ImageC.Width = ImageA.Width
                ImageC.Height = ImageA.Height
                ImageC.Left = 0
                ImageC.Top = ImageB.Top + ImageB.Height
                ImageD.Width = ImageA.Width
                ImageD.Height = ImageA.Height
                ImageD.Left = 0
                ImageD.Top = ImageC.Top + ImageC.Height
                ' The divider starts under B and moves under C and then D when each is loaded, so
                ' it ends below the lowest loaded one. With B empty and C loaded it lands at A.Top
                ' + 6.59.
                BLine.Top = ImageB.Top + ImageB.Height + 0.05
                If ImageB.Image Is Nothing Then
                    ImageB.Visible = False
                    LImageB.Visible = False
                Else
                    ImageB.Visible = True
                    LImageB.Visible = True
                End If
                If ImageC.Image Is Nothing Then
                    ImageC.Visible = False
                    LImageC.Visible = False
                Else
                    ImageC.Visible = True
                    LImageC.Visible = True
                    BLine.Top = ImageC.Top + ImageC.Height + 0.05
                End If
                If ImageD.Image Is Nothing Then
                    ImageD.Visible = False
                    LImageD.Visible = False
                Else
                    ImageD.Visible = True
                    LImageD.Visible = True
                    BLine.Top = ImageD.Top + ImageD.Height + 0.05
                End If
            End If

        End If

        ' Titles uses the description, with the common name appended in parentheses when Common is
        ' on and the name is non-empty. Without Titles, Common uses the common name or falls back
        ' to the description. With both off the title is blank.
        If rptSettings.Titles Then
            EnExerTitle.Text = Counter & ". " & Exercise.Exercise_Description
            If rptSettings.Common Then If Len(Exercise.Common_Name) > 0 Then EnExerTitle.Text = EnExerTitle.Text & " (" & Exercise.Common_Name & ")"
        Else
            If rptSettings.Common Then
                If Len(Exercise.Common_Name) > 0 Then
                    EnExerTitle.Text = Counter & ". " & Exercise.Common_Name
                Else
                    EnExerTitle.Text = Counter & ". " & Exercise.Exercise_Description
                End If
            Else
                EnExerTitle.Text = ""
            End If
        End If
        If rptSettings.ExerciseNumbers Then
            ' Trim drops the leading space Str gives a non-negative number. Code "U" with counter
            ' 12 turns "3. Desc" into "U12 - 3. Desc", and a blank title still gets "12 - ".
            EnExerTitle.Text = IIf(Exercise.Exercise_Code = "U", "U", "") & Trim(Str(Exercise.Exercise_Counter)) & " - " & EnExerTitle.Text
        End If
        If rptSettings.PrintSetsReps Then
            EnPerform.Text = Exercise.GetPerform(rptSettings.PrintBlanks)
        Else
            EnPerform.Visible = False
        End If

        Dim dow(7) As Boolean
        Dim i As Double = GetFreq()

        GridDays = rptSettings.GridDays
        First = rptSettings.GridStart
        ' The Len checks skip controls named exactly "Line" or "Shape". Codes below 7 and code 10
        ' hide every LineN, codes of 7 and above except 10 hide every ShapeN, and exactly 7 hides
        ' both.
        If i <= 7 Or i = 10 Then
            For Each ctl In Detail1.Controls
                If Len(ctl.Name) > 4 Then If Left(ctl.Name, 4) = "Line" Then ctl.Visible = False
            Next
        End If
        If i >= 7 And Not i = 10 Then

            For Each ctl In Detail1.Controls
                If Len(ctl.Name) > 5 Then If Left(ctl.name, 5) = "Shape" Then ctl.Visible = False
            Next
        End If
        ' Columns run Sunday (0) to Saturday (6) as DayOfWeek numbers them, so cell n is weekday
        ' (n - 1) Mod 7. A Wednesday start hides L1-L3, LI1-LI3 and Shape1-Shape3. A Sunday start
        ' runs no pass.
        For dayno = 0 To (First.DayOfWeek - 1)
            For Each ctl In Detail1.Controls
                If ctl.Name = "L" & (dayno + 1) Then
                    ctl.Visible = False
                ElseIf ctl.Name = "LI" & (dayno + 1) And dayno < 6 Then
                    ctl.Visible = False
                ElseIf ctl.Name = "Shape" & (dayno + 1) Then
                    ctl.Visible = False
                End If
            Next
        Next dayno
        ' The first row bar and Line1 shrink to the shown days. With width 7 and a Wednesday
        ' start, Left moves right by 3 and Width becomes 4.
        Dim tmpleft As Single = S1.Left
        S1.Left = S1.Left + S1.Width / 7 * First.DayOfWeek
        S1.Width = S1.Width - (S1.Left - tmpleft)
        Line1.Left = S1.Left
        Line1.Width = S1.Width
        For dayno = First.DayOfWeek To (First.DayOfWeek + GridDays - 1)
            For Each ctl In detail1.Controls
                If ctl.Name = "L" & (dayno + 1) Then
                    sh = DateAdd(DateInterval.Day, dayno - First.DayOfWeek, First)
                    ' A short date pattern beginning with "d" gives day/month, such as "14/3".
                    ' Otherwise it is month/day, such as "3/14". There is no year and no zero
                    ' padding.
                    If Globalization.CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern.Substring(0, 1) = "d" Then
                        ctl.Text = CDate(sh).Day & "/" & CDate(sh).Month
                    Else
                        ctl.Text = CDate(sh).Month & "/" & CDate(sh).Day
                    End If
                End If
            Next
        Next dayno

        ' Weekdays are found by case-sensitive substring, so "M", "W" and "F" match anywhere in
        ' Times_Units.
        If i = 10 Then
            ' "Su,M,Tu,W,Th,F,Sa"
            If Exercise.Times_Units.Contains("Su") Then dow(0) = True Else dow(0) = False
            If Exercise.Times_Units.Contains("M") Then dow(1) = True Else dow(1) = False
            If Exercise.Times_Units.Contains("Tu") Then dow(2) = True Else dow(2) = False
            If Exercise.Times_Units.Contains("W") Then dow(3) = True Else dow(3) = False
            If Exercise.Times_Units.Contains("Th") Then dow(4) = True Else dow(4) = False
            If Exercise.Times_Units.Contains("F") Then dow(5) = True Else dow(5) = False
            If Exercise.Times_Units.Contains("Sa") Then dow(6) = True Else dow(6) = False
        End If
        ' Suffix n Mod 7 maps 1 to Sunday through 6 to Friday, and 0 to Saturday. Code 1 hides
        ' Wednesday; 2 hides Monday and Thursday; 3 hides Monday, Wednesday and Friday; 4 hides
        ' all but Wednesday, Saturday and Sunday; 5 hides all but Tuesday and Thursday; 6 hides
        ' all but Wednesday. Unlisted codes hide none here.
        For Each enabler In detail1.Controls
            If Left(enabler.Name, 5) = "Shape" Then
                dayno = Right(enabler.Name, Len(enabler.Name) - 5)
                Select Case i
                    Case 1
                        ' freq = 1/wk
                        If (dayno Mod 7) = 4 Then enabler.Visible = False
                    Case 2
                        ' freq = 2/wk
                        If (dayno Mod 7) = 2 Or (dayno Mod 7) = 5 Then enabler.Visible = False
                    Case 3
                        ' freq = 3/wk
                        If (dayno Mod 7) = 2 Or (dayno Mod 7) = 4 Or (dayno Mod 7) = 6 Then enabler.Visible = False
                    ' Every other cell is hidden, starting with the first shown one. A Wednesday
                    ' start (odd) shows Shape4 first and hides even suffixes. A Sunday start hides
                    ' odd ones.
                    Case 3.5
                        ' freq = 1/2 wk
                        If First.DayOfWeek Mod 2 = 1 Then
                            ' start on odd day, do even days
                            If (dayno Mod 2) = 0 Then enabler.Visible = False
                        Else
                            If (dayno Mod 2) = 1 Then enabler.Visible = False
                        End If
                    Case 4
                        ' freq = 4/wk
                        If (dayno Mod 7) = 2 Or (dayno Mod 7) = 3 Or (dayno Mod 7) = 5 Or (dayno Mod 7) = 6 Then enabler.Visible = False

                    Case 5
                        ' freq = 5/wk
                        If (dayno Mod 7) = 1 Or (dayno Mod 7) = 2 Or (dayno Mod 7) = 4 Or (dayno Mod 7) = 6 Or (dayno Mod 7) = 0 Then enabler.Visible = False
                    Case 6
                        'freq = 6/wk
                        If (dayno Mod 7) = 1 Or (dayno Mod 7) = 2 Or (dayno Mod 7) = 3 Or (dayno Mod 7) = 5 Or (dayno Mod 7) = 6 Or (dayno Mod 7) = 0 Then enabler.Visible = False
                    Case 10
                        ' This turns n Mod 7 into a dow index: 1 gives 0 (Sunday), and 0 gives -1,
                        ' which wraps to 6 (Saturday).
                        dayno = (dayno Mod 7) - 1
                        If dayno < 0 Then dayno = 6
                        If dow(dayno) Then
                            enabler.Visible = False
                        End If
                End Select
            End If

        Next
        ' Cells from the day after the grid up to suffix 43 are hidden, along with every row bar
        ' after the row holding that day. For a Wednesday start with 14 days, the loop runs from
        ' 17 and hides L18-L43, Shape18-Shape43, S4-S8 and LI15-LI40, since LI is offset by
        ' GridDays \ 7 = 2.
        For dayno = GridDays + First.DayOfWeek To 42
            For Each ctl In Detail1.Controls
                If ctl.Name = "L" & dayno + 1 Then
                    ctl.Visible = False
                ElseIf ctl.Name = "S" & ((dayno \ 7) + 2) Then
                    ctl.Visible = False
                ElseIf ctl.Name = "Shape" & dayno + 1 Then
                    ctl.Visible = False
                ElseIf ctl.name = "LI" & (dayno - (GridDays \ 7)) Then
                    ctl.visible = False
                End If
            Next
        Next

        ' dayno becomes the row, counted from 1, that holds the day after the grid: (14 + 3) \ 7 +
        ' 1 = 3. That day is a Wednesday, so S3 and Line3 keep 3/7 of their width, covering cells
        ' 14-16. A grid ending on Saturday leaves width 0.
        dayno = ((GridDays + First.DayOfWeek) \ 7) + 1
        For Each ctl In Detail1.Controls
            If ctl.Name = "S" & dayno Then
                ctl.Width = CDate(DateAdd(DateInterval.Day, GridDays, First)).DayOfWeek * (ctl.Width / 7)
            End If
            If ctl.Name = "Line" & dayno Then
                ctl.Width = CDate(DateAdd(DateInterval.Day, GridDays, First)).DayOfWeek * (ctl.Width / 7)
            End If
            If dayno < 2 And ctl.Name = "Line2" Then ctl.Visible = False
            If dayno < 3 And ctl.Name = "Line3" Then ctl.Visible = False
            If dayno < 4 And ctl.Name = "Line4" Then ctl.Visible = False
            If dayno < 5 And ctl.Name = "Line5" Then ctl.Visible = False
            If dayno < 6 And ctl.Name = "Line6" Then ctl.Visible = False
            ' Because & binds looser than +, each suffix is the full sum. For the example this
            ' hides LI16 to LI21, which starts at (3 - 1) * 6 + 3 + 1.
            If ctl.Name = "LI" & (dayno - 1) * 6 + 1 + CDate(DateAdd(DateInterval.Day, GridDays, First)).DayOfWeek Then
                ctl.Visible = False
            End If
            If ctl.Name = "LI" & (dayno - 1) * 6 + 2 + CDate(DateAdd(DateInterval.Day, GridDays, First)).DayOfWeek Then
                ctl.Visible = False
            End If
            If ctl.Name = "LI" & (dayno - 1) * 6 + 3 + CDate(DateAdd(DateInterval.Day, GridDays, First)).DayOfWeek Then
                ctl.Visible = False
            End If
            If ctl.Name = "LI" & (dayno - 1) * 6 + 4 + CDate(DateAdd(DateInterval.Day, GridDays, First)).DayOfWeek Then
                ctl.Visible = False
            End If
            If ctl.Name = "LI" & (dayno - 1) * 6 + 5 + CDate(DateAdd(DateInterval.Day, GridDays, First)).DayOfWeek Then
                ctl.Visible = False
            End If
            If ctl.Name = "LI" & (dayno - 1) * 6 + 6 + CDate(DateAdd(DateInterval.Day, GridDays, First)).DayOfWeek Then
                ctl.Visible = False
            End If
        Next
        ' When the grid reaches row 5 and C is empty or A and B share a top, the divider goes to
        ' ImageD's bottom with no gap, whether or not D is shown.
        If dayno > 4 And (ImageC.Image Is Nothing Or ImageA.Top = ImageB.Top) Then BLine.Top = ImageD.Top + ImageD.Height
    End Sub
End Class
