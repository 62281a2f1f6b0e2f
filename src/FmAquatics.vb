' Lets the user set a water level on each exercise picture, up to eight exercises per page, then
' writes those levels into each exercise's AquaLine when the last page is confirmed. Load copies
' each AquaLine into ExerLine, indexed by slot and page. GetExercises then fills the current
' page's eight slots through SetControls, LoadPicture and DrawLine. DrawLine is the one place that
' stores a slot's level back into ExerLine, and it runs on every scroll or check change, so paging
' with Next and Prev keeps earlier edits. Exercises must be assigned before the form loads.
Partial Public Class FmAquatics
    Public Exercises As CExercises
    ''' <summary>
    ''' Zero-based page; slot S on page P is exercise S + P * 8.
    ''' </summary>
    Dim Page As Short = 0
    ''' <summary>
    ''' Level per slot (first index) and page (second), with -1 meaning no line; Load enlarges it
    ''' when there is more than one page.
    ''' </summary>
    Dim ExerLine(8, 1) As Short
    ''' <summary>
    ''' Number of leading items in Exercises that are exercises; set by Load and used as the paging
    ''' limit.
    ''' </summary>
    Dim ExerCount As Short
    ''' <summary>
    ''' Sets the picture, scroll bar, check box and label of slot CNum (0 to 7) visible when Hide is
    ''' True and hidden when False; other slot numbers change nothing.
    ''' </summary>
    Private Sub HideShow(ByVal Hide As Boolean, ByVal CNum As Short)
        Select Case CNum
            Case 0
                IM1.Visible = Hide
                VS1.Visible = Hide
                CB1.Visible = Hide
                L1.Visible = Hide
            Case 1
                IM2.Visible = Hide
                VS2.Visible = Hide
                CB2.Visible = Hide
                L2.Visible = Hide
            Case 2
                IM3.Visible = Hide
                VS3.Visible = Hide
                CB3.Visible = Hide
                L3.Visible = Hide
            Case 3
                IM4.Visible = Hide
                VS4.Visible = Hide
                CB4.Visible = Hide
                L4.Visible = Hide
            Case 4
                IM5.Visible = Hide
                VS5.Visible = Hide
                CB5.Visible = Hide
                L5.Visible = Hide
            Case 5
                IM6.Visible = Hide
                VS6.Visible = Hide
                CB6.Visible = Hide
                L6.Visible = Hide
            Case 6
                IM7.Visible = Hide
                VS7.Visible = Hide
                CB7.Visible = Hide
                L7.Visible = Hide
            Case 7
                IM8.Visible = Hide
                VS8.Visible = Hide
                CB8.Visible = Hide
                L8.Visible = Hide
        End Select
    End Sub
    ''' <summary>
    ''' A stored level of 0 or below puts the bar at 50, and only -1 checks the box. The bar is set
    ''' before the box because a change to Checked raises CB_CheckedChanged, whose DrawLine stores
    ''' the bar's current value for the slot.
    ''' </summary>
    Private Sub SetControls(ByVal N As String, ByVal CNum As Short)
        Select Case CNum
            Case 0
                L1.Text = N
                VS1.Value = IIf(ExerLine(0, Page) <= 0, 50, ExerLine(0, Page))
                If ExerLine(0, Page) = -1 Then CB1.Checked = True Else CB1.Checked = False
            Case 1
                L2.Text = N
                VS2.Value = IIf(ExerLine(1, Page) <= 0, 50, ExerLine(1, Page))
                If ExerLine(1, Page) = -1 Then CB2.Checked = True Else CB2.Checked = False
            Case 2
                L3.Text = N
                VS3.Value = IIf(ExerLine(2, Page) <= 0, 50, ExerLine(2, Page))
                If ExerLine(2, Page) = -1 Then CB3.Checked = True Else CB3.Checked = False
            Case 3
                L4.Text = N
                VS4.Value = IIf(ExerLine(3, Page) <= 0, 50, ExerLine(3, Page))
                If ExerLine(3, Page) = -1 Then CB4.Checked = True Else CB4.Checked = False
            Case 4
                L5.Text = N
                VS5.Value = IIf(ExerLine(4, Page) <= 0, 50, ExerLine(4, Page))
                If ExerLine(4, Page) = -1 Then CB5.Checked = True Else CB5.Checked = False
            Case 5
                L6.Text = N
                VS6.Value = IIf(ExerLine(5, Page) <= 0, 50, ExerLine(5, Page))
                If ExerLine(5, Page) = -1 Then CB6.Checked = True Else CB6.Checked = False
            Case 6
                L7.Text = N
                VS7.Value = IIf(ExerLine(6, Page) <= 0, 50, ExerLine(6, Page))
                If ExerLine(6, Page) = -1 Then CB7.Checked = True Else CB7.Checked = False
            Case 7
                L8.Text = N
                VS8.Value = IIf(ExerLine(7, Page) <= 0, 50, ExerLine(7, Page))
                If ExerLine(7, Page) = -1 Then CB8.Checked = True Else CB8.Checked = False
        End Select
    End Sub
    
    ''' <summary>
    ''' Sizes the slot's viewer from the exercise's Alignment before loading the picture: H gives
    ''' 133 wide by 83 high, V gives 83 by 133, anything else a 133 square. Any slot number other
    ''' than 0 to 6 uses the eighth viewer.
    ''' </summary>
    Private Sub LoadPicture(ByVal Pic As String, ByVal CNum As Short)
        Dim E As CExercise
        Dim Img As Leadtools.WinForms.RasterImageViewer
        Select Case CNum
            Case 0
                Img = IM1
            Case 1
                Img = IM2
            Case 2
                Img = IM3
            Case 3
                Img = IM4
            Case 4
                Img = IM5
            Case 5
                Img = IM6
            Case 6
                Img = IM7
            Case Else
                Img = IM8
        End Select
        E = Exercises.GetExercise(CNum + (Page * 8))
        If E.Alignment = "H" Then
            Img.Width = 133
            Img.Height = 83
        ElseIf E.Alignment = "V" Then
            Img.Width = 83
            Img.Height = 133
        Else
            Img.Width = 133
            Img.Height = 133
        End If
        Zentemex.PIC.LoadPic(Img, PicPath & Pic)
    End Sub
    ''' <summary>
    ''' Slots past ExerCount are hidden: with 13 exercises, page 1 shows slots 0 to 4 (exercises 8
    ''' to 12) and hides 5 to 7. LoadPicture runs before DrawLine because the line's place and width
    ''' come from the viewer's new size.
    ''' </summary>
    Private Sub GetExercises()
        Dim I As Integer
        Dim E As CExercise
        For I = 0 To 7
            If I + (Page * 8) >= ExerCount Then
                HideShow(False, I)
            Else
                HideShow(True, I)
                E = Exercises.GetExercise(I + (Page * 8))
                SetControls(E.Exercise_Description, I)
                LoadPicture(E.Picture, I)
                DrawLine(I)
            End If
        Next
    End Sub
    Private Sub FmAquatics_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim I As Short
        ' Sizes the page index to hold every page: 20 exercises give 20 \ 8 = 2, so the bound
        ' becomes 3. With fewer than 8 the default bound of 1 stays.
        If Exercises.GetCount \ 8 > 0 Then ReDim ExerLine(8, Exercises.GetCount \ 8 + 1)
        For I = 0 To Exercises.GetCount - 1
            If Exercises.IsExercise(I) Then
                ' I - (I \ 8) * 8 is the slot and I \ 8 the page, so I = 19 goes to slot 3 on page
                ' 2. An AquaLine of -1 is read in as 0, which SetControls shows as an unchecked
                ' bar at 50.
                ExerLine(I - ((I \ 8) * 8), I \ 8) = IIf(Exercises.GetExercise(I).AquaLine = -1, 0, Exercises.GetExercise(I).AquaLine)
            Else
                Exit For
            End If
        Next
        ExerCount = I
        GetExercises()
        ' A single page, so Next shows the Done image at once.
        If ExerCount < 9 Then PBNext.Image = My.Resources._82x29Done
        PBPrev.Visible = False
    End Sub
    Private Sub VS_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles VS5.Scroll, VS4.Scroll, VS3.Scroll, VS1.Scroll, VS2.Scroll, VS8.Scroll, VS7.Scroll, VS6.Scroll
        ' The slot comes from the control name: "VS3" gives "3", minus 1, so slot 2. This only
        ' works while the names stay VS1 to VS8 with a single digit. Scroll comes before Value
        ' takes the new position, so it is set here for DrawLine to read.
        sender.Value = e.NewValue
        DrawLine(sender.name.substring(2, 1) - 1)
    End Sub
    Private Sub CB_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CB8.CheckedChanged, CB7.CheckedChanged, CB6.CheckedChanged, CB5.CheckedChanged, CB4.CheckedChanged, CB3.CheckedChanged, CB2.CheckedChanged, CB1.CheckedChanged
        ' Also runs when SetControls changes Checked, so the line and stored level follow a page
        ' change.
        DrawLine(sender.name.substring(2, 1) - 1)
    End Sub
    Private Sub PBNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBNext.Click
        Dim I As Integer
        Dim X As Integer
        Dim Exer As CExercise
        ' On the last page (20 exercises give 19 \ 8 = 2), levels go back into AquaLine and the
        ' form closes; with no exercises -1 \ 8 is 0, so it closes at once. Pages never shown keep
        ' the values read at Load.
        If ((ExerCount - 1) \ 8) = Page Then
            For I = 0 To Page
                For X = 0 To 7
                    If I * 8 + X >= ExerCount Then Exit For
                    Exer = Exercises.GetExercise(I * 8 + X)
                    Exer.AquaLine = ExerLine(X, I)
                Next
            Next
            Me.Close()
        Else
            Page += 1
            PBPrev.Visible = True
            GetExercises()
            ' True when this page holds the last exercise: 16 exercises on page 1 give 16 < 17.
            If ExerCount < ((8 * (Page + 1)) + 1) Then PBNext.Image = My.Resources._82x29Done
        End If
    End Sub
    Private Sub PBPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBPrev.Click
        ' Earlier levels stay in ExerLine, so going back redraws them; a later page now exists, so
        ' Next gets its normal image.
        Page -= 1
        If Page = 0 Then PBPrev.Visible = False
        GetExercises()
        PBNext.Image = My.Resources._69x29Next
    End Sub

    Private Sub PBHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBHelp.Click
        Help.ShowHelp(Me, HelpPath, "Converting_Exercises_to_Aquatic.htm")
    End Sub
    ''' <summary>
    ''' Keeps the slot's level in ExerLine (-1 while "Do Not Add Line" is checked) and shows it as
    ''' a blue water line across the picture, at the scroll bar's height.
    ''' </summary>
    Private Sub DrawLine(ByVal Slot As Short)
        ' The + binds tighter than &, so slot 2 finds VS3, CB3, IM3 and LN3.
        Dim VS As VScrollBar = Me.Controls("VS" & Slot + 1)
        Dim CB As Object = Me.Controls("CB" & Slot + 1)
        Dim Img As Control = Me.Controls("IM" & Slot + 1)
        Dim Ln As Control = Me.Controls("LN" & Slot + 1)
        ' The line label is created on first use and named so later calls find it; BringToFront
        ' keeps it above the picture.
        If Ln Is Nothing Then
            Ln = New Label With {.Name = "LN" & Slot + 1, .BackColor = System.Drawing.Color.Blue}
            Me.Controls.Add(Ln)
            Ln.BringToFront()
        End If
        ExerLine(Slot, Page) = IIf(CB.Checked, -1, VS.Value)
        Ln.SetBounds(Img.Left, Img.Top + Img.Height * VS.Value \ VS.Maximum, Img.Width, 2)
        Ln.Visible = Img.Visible And Not CB.Checked
    End Sub
End Class
