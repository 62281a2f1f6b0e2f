' Lets the user pick search criteria for a tab and passes them on to the next form. On load it
' builds the criteria groups through CSearchGroups and adds a Select All button under each visible
' criteria group box. Select All checks the enabled boxes in its group, and the pediatric and yoga
' boxes then go through CB_Click, which clears a dependent group once its parent choice is
' unchecked. Next writes the criteria into the shared SaveTab and shows FmAddTab4 modally; a
' cancel there or here sets CancelFlag so the caller can discard the report.
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinEditors
Public Class FmAddTab3
    ''' <summary>
    ''' Set by the caller before the form is shown; PBNext writes the criteria into this object and
    ''' hands the same object to FmAddTab4.
    ''' </summary>
    Public SaveTab As CSaveTab
    Public CancelFlag As Boolean = False
    Private Criteria As String = "" 'semi-colon delimited String of all selected criteria
    Private CSGroups As CSearchGroups

    ''' <summary>
    ''' The button's Tag holds the name of the group box it was created for in AddSelectAll, so the
    ''' loop finds that group and checks only its enabled boxes.
    ''' </summary>
    Private Sub PB_Click(ByVal sender As System.Object, ByVal E As System.EventArgs)
        Dim PB As Button = sender
        Dim ctl As Windows.Forms.Control
        For Each ctl In Me.Controls
            If ctl.Name = PB.Tag Then
                If Not ctl.Enabled Then
                    MsgBox("Unable to select check boxes because the specialized category has not been selected.", , Security.Title)
                    Exit Sub
                End If
                Dim ctlcb As UltraCheckEditor
                ' Every child of the group must be an UltraCheckEditor, or the loop's cast fails.
                For Each ctlcb In ctl.Controls
                    If ctlcb.Enabled Then
                        'If want to modify this behavior, please see FDefineRefSource.RSButtonClick
                        ctlcb.Checked = True
                        ' Setting Checked in code does not run CB_Click here, so it is called
                        ' directly to apply the dependent-group rule for yoga and pediatric boxes.
                        If ctlcb.Name = "CBYoga" Or ctlcb.Name.StartsWith("CBPed") Then
                            CB_Click(ctlcb, Nothing)
                        End If
                    End If
                Next
            End If
        Next
    End Sub
    Friend Sub CB_Click(ByVal sender As System.Object, ByVal E As System.EventArgs)
        Dim CB As UltraCheckEditor = sender
        ' Only boxes with these three tags affect another group; any other box is left alone.
        If CB.Tag = "Infant_Flag" Or CB.Tag = "Child_Flag" Or CB.Tag = "Yoga_Flag" Then
            'If want to modify this behavior, please see FDefineRefSource.RSButtonClick
            Dim ctl As Windows.Forms.Control
            Dim ctlIO As Infragistics.Win.UltraWinEditors.UltraCheckEditor = Nothing
            Dim ctloIO As Windows.Forms.Control
            For Each ctl In Me.Controls
                ' The type name is compared as a string, so only a plain GroupBox matches, not a
                ' subclass.
                If ctl.GetType.ToString = "System.Windows.Forms.GroupBox" Then
                    Dim G As GroupBox = ctl
                    If ctl.Text = "Pediatric Type:" And CB.Name.StartsWith("CBPed") Then
                        For Each ctloIO In Me.Controls
                            If ctloIO.Name = "GSpecialized" Then
                                Dim ctlgs As Windows.Forms.Control
                                For Each ctlgs In ctloIO.Controls
                                    If ctlgs.Name.StartsWith("CBPed") And ctlgs.Name <> CB.Name Then
                                        ' Takes the first other CBPed box in GSpecialized; one
                                        ' must exist, because ctlIO is read just below.
                                        ctlIO = ctlgs
                                        Exit For
                                    End If
                                Next
                                Exit For
                            End If
                        Next
                        ' The pediatric group is cleared only when both pediatric boxes are
                        ' unchecked; if either is still checked, nothing changes.
                        If CB.Checked Or ctlIO.Checked Then
                        Else 'the sender was this last item being unchecked out of a list of choices
                            Dim ctlio2 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
                            For Each ctlio2 In G.Controls
                                ctlio2.Checked = False
                            Next
                        End If
                        Exit For
                    ElseIf ctl.Text = "Yoga Pos.:" And CB.Name = "CBYoga" Then
                        If CB.Checked Then
                            'do nothing
                        Else 'the sender was this last item being unchecked out of a list of choices
                            Dim ctlio2 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
                            For Each ctlio2 In G.Controls
                                ctlio2.Checked = False
                            Next
                        End If
                        Exit For
                    End If
                End If
            Next
        End If
    End Sub
    Private Sub AddSelectAll()
        Dim ctlGB As Windows.Forms.Control
        For Each ctlGB In Me.Controls
            ' Search type, results and name groups, as well as hidden groups, get no Select All
            ' button.
            If ctlGB.Name.StartsWith("G") And ctlGB.Name <> "GSearchType" And ctlGB.Name <> "GSearchResults" And ctlGB.Name <> "GName" And ctlGB.Visible Then
                Dim PB As New Button
                PB.Name = "PB" & ctlGB.Name
                PB.Tag = ctlGB.Name
                PB.Top = ctlGB.Top + ctlGB.Height + 1
                ' Centers the 85-wide button under the group, e.g. a group at Left 10 with Width
                ' 285 puts the button at 10 + 100 = 110.
                PB.Left = ctlGB.Left + (ctlGB.Width - 85) \ 2
                PB.Image = My.Resources._83x29SelectAll
                PB.FlatAppearance.BorderSize = 0
                PB.FlatStyle = FlatStyle.Flat
                PB.Width = 85
                PB.Height = 31
                AddHandler PB.Click, AddressOf PB_Click
                Me.Controls.Add(PB)
            End If
        Next
    End Sub

    Private Sub FmAddTab3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' AddSelectAll runs after CSearchGroups is created with this form, and it only scans the
        ' controls present at that moment.
        CSGroups = New CSearchGroups(-8, Me, 1, 25, 788, 590, False)
        AddSelectAll()
        Dim ctlGB As Windows.Forms.Control
        For Each ctlGB In Me.Controls
            If ctlGB.Name.StartsWith("GPed") Or ctlGB.Name.StartsWith("GYoga") Then
            End If
        Next
    End Sub

    ''' <summary>
    ''' Closing without setting CancelFlag lets the calling form treat this as a step back.
    ''' </summary>
    Private Sub PBPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBPrev.Click
        Me.Close()
    End Sub
    Private Sub PBCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBCancel.Click
        CancelFlag = True 'used in the menu item that calls this form to determine if the the report itself should be saved or not
        Me.Close()
    End Sub
    Private Sub PBNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PBNext.Click
        ' This local hides the Criteria field, which is not written here.
        Dim Criteria As String = CSGroups.GetCriteria
        ' An empty criteria string stops the step; the form stays open.
        If Len(Criteria) < 1 Then
            MsgBox("At least one criteria must be selected for the tab.", , Security.Title) : Exit Sub
        End If
        SaveTab.TabCriteria = Criteria
        SaveTab.TabExclusiveCriteria = CSGroups.GetExclusiveCriteria
        Dim FmMV As New FmAddTab4
        FmMV.SaveTab = SaveTab
        FmMV.Owner = FBase
        ' The form is hidden while FmAddTab4 runs; a cancel there closes this form as well,
        ' otherwise the form is shown again so the user can change the selection.
        Me.Hide()
        FmMV.ShowDialog()
        If FmMV.CancelFlag Then CancelFlag = True : Me.Close() : Exit Sub
        Me.Show()
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
