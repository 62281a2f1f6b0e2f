' Builds a help tab page of labels and clickable links that open tutorial videos, a guide and a
' manual, or a support e-mail, and plugs it into the host through the ITab interface. The
' constructor captures the tab page, notes whether the host form is the one named FmBase, and lays
' out all controls once through AddText. Which links appear and what they open both depend on
' Security.Program and Security.Title, so the layout code and the click handlers test matching
' conditions. Later the host calls Resize to recentre the controls and RefreshMenu to switch off
' menu items that have no use here; several other interface members are left empty.
Imports Infragistics.Win.UltraWinTabControl
Public Class CTabInfo5
    Implements ITab
    Private TP As UltraTabPageControl
    Private Exercises As CExercises
    ''' <summary>
    ''' True only when the tab control's parent is named FmBase; RefreshMenu uses it to decide
    ''' whether there is a shared menu to update.
    ''' </summary>
    Private IsFBase As Boolean
    Private BForm As Object
    Private LText1, LText2, LText3 As Label
    ''' <summary>
    ''' Links are kept at class level so each click handler can mark its own link visited and Resize
    ''' can move them.
    ''' </summary>
    Private LLink1, LLink2, LLink3, LLink4, LLink5, LLink6, LLink7 As LinkLabel
    Public ReadOnly Property TPName As String Implements ITab.TPName
        Get
            TPName = TP.Name
        End Get
    End Property
    ''' <summary>
    ''' Sets both caption colours to white, names the page TPInfo and copies its caption to the tab,
    ''' then builds the controls; TB.TabControl must already have a parent, since its name is read
    ''' here.
    ''' </summary>
    Public Sub New(ByRef TB As UltraTab, ByRef Exers As CExercises)
        Exercises = Exers
        TP = TB.TabPage
        TB.Appearance.ForeColor = Color.White
        TB.ActiveAppearance.ForeColor = Color.White
        TP.Name = "TPInfo"
        TP.Text = "Learn How to Use " & Security.Title & "       "
        TB.Text = TP.Text
        If TB.TabControl.Parent.Name = "FmBase" Then
            IsFBase = True
        Else
            IsFBase = False
        End If
        BForm = TB.TabControl.Parent
        ' Must run after TP is assigned, because every control's width is derived from TP.Width.
        AddText()
    End Sub
    ''' <summary>
    ''' Stacks controls top to bottom: each Top is the previous control's Top plus its Height plus a
    ''' gap of 10 or 15 pixels, so the controls must be created in this order.
    ''' </summary>
    Private Sub AddText()
        Dim FInfo As New Font("Microsoft Sans Serif", 12, FontStyle.Bold)
        LText1 = New Label
        LText1.Left = 5
        LText1.Top = 20
        LText1.Width = TP.Width - 2
        LText1.Font = FInfo
        LText1.Text = "For more information see these video tutorials:"
        ' Setting the height to one font height keeps the heading to a single line.
        LText1.Height = LText1.Font.Height
        LText1.TextAlign = ContentAlignment.TopLeft
        TP.Controls.Add(LText1)
        'Link 1
        LLink1 = New LinkLabel
        LLink1.Left = 20
        LLink1.Top = LText1.Top + LText1.Height + 10
        LLink1.Width = TP.Width - LLink1.Left
        LLink1.Font = FInfo
        LLink1.Text = "1) Search and Print"
        ' Starting the link at index 3 leaves the numbering prefix as plain text; for "1) Search
        ' and Print" (19 characters) the clickable part is the 16 characters from "Search" on.
        LLink1.LinkArea = New LinkArea(3, LLink1.Text.Length - 3)
        AddHandler LLink1.LinkClicked, AddressOf Llink1_LinkClick
        TP.Controls.Add(LLink1)
        'Link 2
        LLink2 = New LinkLabel
        LLink2.Left = 20
        LLink2.Top = LLink1.Top + LLink1.Height + 10
        LLink2.Width = TP.Width - LLink2.Left
        LLink2.Font = FInfo
        If Security.Program = "E" Then
            LLink2.Text = "2) Adding Modules and Exercises"
        Else
            LLink2.Text = "2) Adding Exercises and Editing Content"
        End If
        LLink2.LinkArea = New LinkArea(3, LLink2.Text.Length - 3)
        AddHandler LLink2.LinkClicked, AddressOf Llink2_LinkClick
        TP.Controls.Add(LLink2)
        'Link 3
        LLink3 = New LinkLabel
        LLink3.Left = 20
        LLink3.Top = LLink2.Top + LLink2.Height + 10
        LLink3.Width = TP.Width - LLink3.Left
        LLink3.Font = FInfo
        LLink3.Text = "3) Settings and Administration"
        LLink3.LinkArea = New LinkArea(3, LLink3.Text.Length - 3)
        AddHandler LLink3.LinkClicked, AddressOf Llink3_LinkClick
        TP.Controls.Add(LLink3)
        'Link 4
        LLink4 = New LinkLabel
        LLink4.Left = 20
        LLink4.Top = LLink3.Top + LLink3.Height + 10
        LLink4.Width = TP.Width - LLink4.Left
        LLink4.Font = FInfo
        ' Not binds looser than =, so this is true only for program E with any title other than
        ' the one named; the same test chooses the layout and the file each handler opens.
        If Security.Program = "E" And Not Security.Title = "Exercise Expert V6" Then
            LLink4.Text = "4) Client History"
        Else
            LLink4.Text = "4) Client History and Protocols"
        End If
        LLink4.LinkArea = New LinkArea(3, LLink4.Text.Length - 3)
        AddHandler LLink4.LinkClicked, AddressOf Llink4_LinkClick
        TP.Controls.Add(LLink4)
        'Link 5
        If Security.Program = "E" And Not Security.Title = "Exercise Expert V6" Then
            LLink5 = New LinkLabel
            LLink5.Left = 20
            LLink5.Top = LLink4.Top + LLink4.Height + 10
            LLink5.Width = TP.Width - LLink5.Left
            LLink5.Font = FInfo
            LLink5.Text = "5) Making Protocols"
            LLink5.LinkArea = New LinkArea(3, LLink5.Text.Length - 3)
            AddHandler LLink5.LinkClicked, AddressOf Llink5_LinkClick
            TP.Controls.Add(LLink5)
        End If
        ' Exact negation of the test above, so exactly one of the two blocks runs and LLink5 is
        ' created in either case.
        If Not (Security.Program = "E" And Not Security.Title = "Exercise Expert V6") Then
            LText2 = New Label
            LText2.Left = 5
            LText2.Top = LLink4.Top + LLink4.Height + 15
            LText2.Width = TP.Width - 2
            LText2.Font = FInfo
            LText2.Text = "For a Quick Getting Started Guide see:"
            LText2.Height = LText2.Font.Height * 1.1
            LText2.TextAlign = ContentAlignment.TopLeft
            TP.Controls.Add(LText2)

            LLink5 = New LinkLabel
            LLink5.Left = 20
            LLink5.Top = LText2.Top + LText2.Height + 15
            LLink5.Width = TP.Width - LLink5.Left
            LLink5.Font = FInfo
            LLink5.Text = Security.Title & " Getting Started Guide"
            ' Offset 0 makes the whole caption clickable, as these captions carry no number
            ' prefix.
            LLink5.LinkArea = New LinkArea(0, LLink5.Text.Length - 0)
            AddHandler LLink5.LinkClicked, AddressOf Llink5_LinkClick
            TP.Controls.Add(LLink5)

            LText3 = New Label
            LText3.Left = 5
            LText3.Top = LLink5.Top + LLink5.Height + 15
            LText3.Width = TP.Width - 2
            LText3.Font = FInfo
            LText3.Text = "For the complete manual see:"
            LText3.Height = LText3.Font.Height * 1
            LText3.TextAlign = ContentAlignment.TopLeft
            TP.Controls.Add(LText3)

            LLink6 = New LinkLabel
            LLink6.Left = 20
            LLink6.Top = LText3.Top + LText3.Height + 15
            LLink6.Width = TP.Width - LLink6.Left
            LLink6.Font = FInfo
            LLink6.Text = Security.Title & " Manual"
            LLink6.LinkArea = New LinkArea(0, LLink6.Text.Length - 0)
            AddHandler LLink6.LinkClicked, AddressOf Llink6_LinkClick
            TP.Controls.Add(LLink6)

            LLink7 = New LinkLabel
            LLink7.Font = FInfo
            LLink7.Left = 5
            LLink7.Top = LLink6.Top + LLink6.Height + 15
            LLink7.Width = TP.Width - LLink7.Left - 40
            ' Three font heights with the width cut by 40 let the contact sentence wrap onto more
            ' than one line.
            LLink7.Height = LLink7.Font.Height * 3
            LLink7.Text = "If you have further questions we can be contacted at Support@helpdesk.example."
            ' The text before the address is 53 characters long, so the clickable range begins at
            ' the address and spans 25 characters.
            LLink7.LinkArea = New LinkArea(53, 25)
            AddHandler LLink7.LinkClicked, AddressOf Llink7_LinkClick
            TP.Controls.Add(LLink7)
        Else
            ' These controls are never added to the page, but they must exist because Resize sets
            ' Left on every label and link field.
            LText2 = New Label
            LText3 = New Label
            LLink6 = New LinkLabel
            LLink7 = New LinkLabel
            LLink7.Font = FInfo
            LLink7.Left = 5
            ' In this layout the contact line follows LLink5, which here is the Making Protocols
            ' link.
            LLink7.Top = LLink5.Top + LLink5.Height + 15
            LLink7.Width = TP.Width - LLink7.Left - 40
            LLink7.Height = LLink7.Font.Height * 3
            LLink7.Text = "If you have further questions we can be contacted at Support@helpdesk.example."
            LLink7.LinkArea = New LinkArea(53, 25)
            AddHandler LLink7.LinkClicked, AddressOf Llink7_LinkClick
            TP.Controls.Add(LLink7)
        End If
    End Sub

    ''' <summary>
    ''' Picks the tutorial file from program and title and opens it with StartDoc; the videos are
    ''' looked up under PicPath.
    ''' </summary>
    Private Sub Llink1_LinkClick(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        If Security.Program = "E" Then
            If Security.Title = "Exercise Expert V6" Then
                StartDoc(PicPath & "searching_and_printing.exe")
            Else
                StartDoc(PicPath & "search_and_printing.mp4")
            End If
        Else
            StartDoc(PicPath & "search_and_print.exe")
        End If
        ' Marks the link visited so it is drawn in the visited colour.
        LLink1.LinkVisited = True
    End Sub
    Private Sub Llink2_LinkClick(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        If Security.Program = "E" Then
            If Security.Title = "Exercise Expert V6" Then
                StartDoc(PicPath & "adding_exercises_modules_and_editing_content.exe")
            Else
                StartDoc(PicPath & "adding_exercises.mp4")

            End If
        Else
            StartDoc(PicPath & "adding_exercises_and_editing_content.exe")
        End If
        LLink2.LinkVisited = True
    End Sub
    Private Sub Llink3_LinkClick(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        If Security.Program = "E" Then
            If Security.Title = "Exercise Expert V6" Then
                StartDoc(PicPath & "setting_and_admin.exe")
            Else
                StartDoc(PicPath & "setting_and_admin2.mp4")
            End If

        Else
            StartDoc(PicPath & "settings_admin_logo.exe")
        End If
        LLink3.LinkVisited = True

    End Sub
    Private Sub Llink4_LinkClick(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        If Security.Program = "E" Then
            If Security.Title = "Exercise Expert V6" Then
                StartDoc(PicPath & "protocols_and_client_history.exe")
            Else
                StartDoc(PicPath & "client_history.mp4")
            End If

        Else
            StartDoc(PicPath & "client_history_and_protocols.exe")
        End If
        LLink4.LinkVisited = True
    End Sub
    ''' <summary>
    ''' Serves both meanings of LLink5: the guide PDF when the guide layout was built, the protocol
    ''' video otherwise, since these branches follow the same conditions as AddText.
    ''' </summary>
    Private Sub Llink5_LinkClick(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        If Security.Program = "E" Then
            If Security.Title = "Exercise Expert V6" Then
                ' The PDFs take their folder from GetReg with key PicPath and a fallback
                ' directory, not from PicPath itself.
                StartDoc(GetReg("PicPath", "d:\exerpro\") & "exexpertGSG6.pdf")
            Else
                StartDoc(PicPath & "making_protcols.mp4")
            End If

        Else
            StartDoc(GetReg("PicPath", "d:\exerpro\") & "velvizaGSG6.pdf")
        End If
        LLink5.LinkVisited = True
    End Sub
    Private Sub Llink6_LinkClick(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        If Security.Program = "E" Then
            StartDoc(GetReg("PicPath", "d:\exerpro\") & "exexpertUM6.pdf")
        Else
            StartDoc(GetReg("PicPath", "d:\exerpro\") & "velvizaUM6.pdf")
        End If
        LLink6.LinkVisited = True
    End Sub
    Private Sub Llink7_LinkClick(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        ' Opening a mailto URI hands the address to the default mail program.
        StartDoc("mailto:Support@helpdesk.example")
        LLink7.LinkVisited = True
    End Sub
    '************************************************************************
    '                 Interface Functions and Subs
    '************************************************************************
    Public Sub Undo() Implements ITab.Undo

    End Sub
    Public Sub Clear() Implements ITab.Clear

    End Sub
    Public Sub RefreshMenu() Implements ITab.RefreshMenu
        ' Returns early when the tab is not hosted on FmBase.
        If IsFBase = False Then Exit Sub
        'Control Menu
        FBase.ABUndo.Enabled = False
        FBase.ABBW.Enabled = False
        FBase.ABColor.Enabled = False
        FBase.ABBW.Checked = False
        FBase.ABColor.Checked = False
        'Search Menu
        FBase.ABSearchList0.Enabled = False
        FBase.ABSearchList1.Enabled = False
        FBase.ABSearchList2.Enabled = False
        FBase.ABSearchList0.Checked = False
        FBase.ABSearchList1.Checked = False
        FBase.ABSearchList2.Checked = False
        FBase._ABSearchName_0.Enabled = False
        FBase._ABSearchName_1.Enabled = False
        FBase._ABSearchName_0.Checked = False
        FBase._ABSearchName_1.Checked = False
    End Sub
    Public Sub MoveSearchRow(ByVal S As String, Optional ByVal Location As Short = -1) Implements ITab.MoveSearchRow

    End Sub
    Public Sub Resize(ByVal R As Rectangle) Implements ITab.Resize
        TP.Size = R.Size
        ' Centres a block 450 pixels wide: a width of 850 gives M = 200, placing labels at 205 and
        ' links at 220; anything narrower than 450 clamps M to 0, which restores the positions set
        ' in AddText.
        Dim M As Short = (R.Width - 450) \ 2
        If M < 0 Then M = 0
        LText1.Left = 5 + M
        LText2.Left = 5 + M
        LText3.Left = 5 + M
        LLink7.Left = 5 + M
        LLink1.Left = 20 + M
        LLink2.Left = 20 + M
        LLink3.Left = 20 + M
        LLink4.Left = 20 + M
        LLink5.Left = 20 + M
        LLink6.Left = 20 + M
    End Sub
    Public Function GetAcceptButton() As Button Implements ITab.GetAcceptButton
        ' This tab offers no default button.
        GetAcceptButton = Nothing
    End Function
    Public Sub UpdateExercises(ByRef Exers As CExercises) Implements ITab.UpdateExercises
        ' Replaces the stored exercise collection when the host supplies a new one.
        Exercises = Exers
    End Sub
    Public Sub LBFocus() Implements ITab.LBFocus

    End Sub
    Public Sub MenuChange() Implements ITab.MenuChange

    End Sub
    Public Sub ChangeSearchType(ByVal ClearFlag As Boolean, ByVal SearchFlag As Boolean) Implements ITab.ChangeSearchType

    End Sub
End Class
