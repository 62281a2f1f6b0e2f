' Builds an information tab page out of labels, a panel holding a picture, a button and two link
' labels, and positions them for the page width. The constructor binds the tab page and calls
' AddText, which creates every control once with starting positions; Resize later moves them into
' either a stacked narrow layout or a two-column wide layout. The link labels and the button open
' targets through StartDoc. When the tab control sits on FmBase, RefreshMenu turns off and
' unchecks the main form's search, view, color and toolbar commands. Most other ITab members do
' nothing here.
Option Strict Off
Option Explicit On

Public Class CTabInfo
    Implements Zentemex.ITab

    ''' <summary>
    ''' The page that every control in this class is added to; Resize sets its size.
    ''' </summary>
    Private TP As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private Exercises As CExercises
    ''' <summary>
    ''' True only when the tab control's parent is named "FmBase"; RefreshMenu does nothing
    ''' otherwise.
    ''' </summary>
    Private IsFBase As Boolean
    Private BForm As Object
    Private LText1, LText2, LText3, LText4, LText5 As Label
    Private LWebsite, LEmail As LinkLabel
    Private IMPic As PictureBox
    Private PBPurchase As Button
    Private PPanel As Panel

    ''' <summary>
    ''' Returns "TPInfo", the name the constructor gives the page.
    ''' </summary>
    ReadOnly Property TPName() As String Implements ITab.TPName
        Get
            TPName = TP.Name
        End Get
    End Property
    ''' <summary>
    ''' TP must be assigned before AddText runs, because AddText reads TP.Width and adds its
    ''' controls to TP.
    ''' </summary>
    Public Sub New(ByRef TB As Infragistics.Win.UltraWinTabControl.UltraTab,
                    ByRef Exers As CExercises)

        Exercises = Exers
        TP = TB.TabPage

        'SET TAB COLOR
        TB.Appearance.ForeColor = Color.Green
        TB.ActiveAppearance.ForeColor = Color.Green

        'ADD NAME TO TAB
        '---------------
        TP.Name = "TPInfo"
        TP.Text = "More Exercises from ElteTo   "
        TB.Text = TP.Text

        If TB.TabControl.Parent.Name = "FmBase" Then
            IsFBase = True
        Else
            IsFBase = False
        End If

        BForm = TB.TabControl.Parent

        AddText()


    End Sub


    ''' <summary>
    ''' Each control's Top is the previous control's Top plus its Height plus a gap, so the controls
    ''' stack in creation order. Heights are whole multiples of the font height, giving room for
    ''' that many lines of text.
    ''' </summary>
    Private Sub AddText()

        Dim TextFont As New Font("Microsoft Sans Serif", 12, FontStyle.Bold)

        LText1 = New Label
        LText1.Left = 1
        LText1.Top = 1
        LText1.Width = TP.Width - 2
        LText1.Font = TextFont
        LText1.Text = "Expand your Thera-Band® Collection with thousands of exercises."
        LText1.Height = LText1.Font.Height * 2
        LText1.TextAlign = ContentAlignment.TopCenter
        TP.Controls.Add(LText1)

        ' The panel groups LText2, IMPic and LText3; their positions are relative to the panel,
        ' not to the page.
        PPanel = New Panel
        PPanel.Top = LText1.Top + LText1.Height + 50
        PPanel.Width = 350
        TP.Controls.Add(PPanel)


        LText2 = New Label
        LText2.Left = 1
        LText2.Top = 1
        LText2.Width = 350
        LText2.Text = "To view either the rehabilitation, chiropractic, or personal trainer programs select Search Tabs from the menu above and choose an interface."
        LText2.Height = LText2.Font.Height * 3
        PPanel.Controls.Add(LText2)


        IMPic = New PictureBox
        IMPic.Left = 1
        IMPic.Top = LText2.Top + LText2.Height + 5
        IMPic.Image = My.Resources.Telsatecscreen
        ' AutoSize makes the picture box take the image's size. Both LText3.Top and LText4.Left
        ' are computed from IMPic's resulting dimensions.
        IMPic.SizeMode = PictureBoxSizeMode.AutoSize
        PPanel.Controls.Add(IMPic)


        LText3 = New Label
        LText3.Left = 1
        LText3.Top = IMPic.Top + IMPic.Height + 5
        LText3.Width = 350
        LText3.Text = "To return to the Thera-Band® Collection select Search Tabs from the menu and choose the Thera-Band® Collection."
        LText3.Height = LText3.Font.Height * 2
        PPanel.Controls.Add(LText3)
        ' The panel is made just tall enough for its last label, plus 10 pixels.
        PPanel.Height = LText3.Top + LText3.Height + 10

        LText4 = New Label
        ' Places this label to the right of the picture, level with the second text line below
        ' LText1.
        LText4.Left = IMPic.Left + IMPic.Width + 5
        LText4.Top = LText1.Top + LText1.Height + LText1.Font.Height
        LText4.Width = 300
        LText4.Font = TextFont
        LText4.Text = "To learn more click on the button below."
        LText4.Height = LText4.Font.Height * 3
        LText4.TextAlign = ContentAlignment.TopCenter
        TP.Controls.Add(LText4)


        PBPurchase = New Button
        PBPurchase.AccessibleDescription = "Purchase"
        PBPurchase.Left = LText4.Left + 125
        PBPurchase.Top = LText4.Top + LText4.Height + 10
        PBPurchase.Width = 160 + 2
        PBPurchase.Height = 44
        PBPurchase.Image = My.Resources._160x42LearnMore
        PBPurchase.Image = Nothing
        AddHandler PBPurchase.Click, AddressOf PBPurchase_Click
        TP.Controls.Add(PBPurchase)

        LText5 = New Label
        LText5.Left = LText4.Left
        LText5.Top = PBPurchase.Top + PBPurchase.Height + 10
        LText5.Width = LText4.Width
        ' Builds a bold version of the label's default font; TextFont is reused for it.
        TextFont = New Font(LText5.Font.FontFamily, LText5.Font.Size, FontStyle.Bold)
        LText5.Font = TextFont
        LText5.TextAlign = ContentAlignment.TopCenter
        LText5.Text = "Software starting at $89.95."
        LText5.Height = LText5.Font.Height * 2
        TP.Controls.Add(LText5)

        LWebsite = New LinkLabel
        LWebsite.Left = LText5.Left
        LWebsite.Top = LText5.Top + LText5.Height + LText5.Font.Height
        LWebsite.Width = LText5.Width
        LWebsite.Text = "Visit us at: http://www.vendorco.example"
        LWebsite.Width = 215
        ' LinkArea(13, 27) starts the link after the 13-character "Visit us at: " prefix and
        ' covers the 27 characters that follow, so only the address is clickable.
        LWebsite.LinkArea = New LinkArea(13, 27)
        AddHandler LWebsite.LinkClicked, AddressOf LWebsite_LinkClick
        LWebsite.Height = LWebsite.Font.Height
        TP.Controls.Add(LWebsite)

        LEmail = New LinkLabel
        LEmail.Left = LText5.Width
        LEmail.Top = LWebsite.Top + LWebsite.Height + LWebsite.Font.Height
        LEmail.Width = LWebsite.Width
        LEmail.Text = "Email us at: Sales@vendorco.example"
        ' Same pattern: the 13-character "Email us at: " prefix is skipped and the 22-character
        ' address after it is the link.
        LEmail.LinkArea = New LinkArea(13, 22)
        AddHandler LEmail.LinkClicked, AddressOf LEmail_LinkClick
        LEmail.Height = LEmail.Font.Height
        TP.Controls.Add(LEmail)

    End Sub

    Private Sub LEmail_LinkClick(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)

        ' StartDoc opens the mailto target, then the label is marked visited so it shows the
        ' visited link color.
        StartDoc("mailto:Sales@vendorco.example")
        LEmail.LinkVisited = True

    End Sub

    Private Sub LWebsite_LinkClick(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs)

        StartDoc("http://vendorco.example/telsatec.htm")
        LWebsite.LinkVisited = True

    End Sub

    Private Sub PBPurchase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        StartDoc("http://vendorco.example/telsatec.htm")

    End Sub
    Public Sub Undo() Implements Zentemex.ITab.Undo
    End Sub
    Public Sub Clear() Implements ITab.Clear
    End Sub
    Public Sub RefreshMenu() Implements ITab.RefreshMenu

        ' Only a tab hosted on FmBase reaches the main form's menus and toolbar.
        If Not IsFBase Then Exit Sub

        ' Every command below is both disabled and cleared of its checked or pushed state.
        FBase.ABUndo.Enabled = False
        FBase.ABBW.Enabled = False
        FBase.ABColor.Enabled = False
        FBase.ABBW.Checked = False
        FBase.ABColor.Checked = False
        FBase.CBBW.Enabled = False
        FBase.CBColor.Enabled = False
        FBase.CBBW.Checked = False
        FBase.CBColor.Checked = False
        FBase.TBarMain.Buttons(10).Enabled = False
        FBase.TBarMain.Buttons(11).Pushed = False
        FBase.TBarMain.Buttons(10).Enabled = False
        FBase.TBarMain.Buttons(11).Pushed = False

        FBase.ABSearchList0.Enabled = False
        FBase.ABSearchList1.Enabled = False
        FBase.ABSearchList2.Enabled = False
        FBase.ABSearchList0.Checked = False
        FBase.ABSearchList1.Checked = False
        FBase.ABSearchList2.Checked = False

        FBase.CBList.Enabled = False
        FBase.CBPicNames.Enabled = False
        FBase.CBPics.Enabled = False
        FBase.CBList.Checked = False
        FBase.CBPicNames.Checked = False
        FBase.CBPics.Checked = False

        FBase._ABSearchName_0.Enabled = False
        FBase._ABSearchName_1.Enabled = False
        FBase.CBAnatomical.Enabled = False
        FBase.CBCommon.Enabled = False
        FBase._ABSearchName_0.Checked = False
        FBase._ABSearchName_1.Checked = False
        FBase.CBAnatomical.Checked = False
        FBase.CBCommon.Checked = False

        FBase.TBarMain.Buttons(13).Enabled = False
        FBase.TBarMain.Buttons(13).Pushed = False
        FBase.TBarMain.Buttons(14).Enabled = False
        FBase.TBarMain.Buttons(14).Pushed = False
        FBase.TBarMain.Buttons(15).Enabled = False
        FBase.TBarMain.Buttons(15).Pushed = False
        FBase.TBarMain.Buttons(17).Enabled = False
        FBase.TBarMain.Buttons(17).Pushed = False
        FBase.TBarMain.Buttons(18).Enabled = False
        FBase.TBarMain.Buttons(18).Pushed = False

    End Sub
    Public Sub MoveSearchRow(ByVal S As String, Optional ByVal Location As Short = -1) Implements ITab.MoveSearchRow
    End Sub
    ''' <summary>
    ''' Works in one of two layouts depending on width. Location centers a 450-pixel block and
    ''' Location2 a 750-pixel block, both clamped at 0; e.g. width 600 gives Location 75 and
    ''' Location2 0.
    ''' </summary>
    Public Sub Resize(ByVal R As System.Drawing.Rectangle) Implements ITab.Resize

        Dim Location As Integer
        Dim Location2 As Integer

        TP.Size = R.Size

        Location = (R.Width - 450) \ 2
        Location2 = (R.Width - 750) \ 2
        If Location < 0 Then Location = 0
        If Location2 < 0 Then Location2 = 0

        ' Below 700 pixels the controls stack vertically: title, panel, text, button, price and
        ' links.
        If TP.Width < 700 Then

            LText1.Left = 1 + Location
            LText1.Top = 1
            LText1.Width = 450
            LText1.Height = LText1.Font.Height * 2

            PPanel.Top = LText1.Top + LText1.Height + 2
            PPanel.Left = 1 + Location + 50

            LText4.Left = LText1.Left
            LText4.Top = PPanel.Top + PPanel.Height + 2
            LText4.Width = 450
            LText4.Height = LText4.Font.Height


            ' "/" divides as floating point and the result is rounded back to integer pixels, e.g.
            ' width 600 and button width 162 give 300 - 81 = 219.
            PBPurchase.Left = TP.Width / 2 - PBPurchase.Width / 2
            PBPurchase.Top = LText4.Top + LText4.Height + 5
            LText5.Left = LText4.Left
            LText5.Top = PBPurchase.Top + PBPurchase.Height + 5
            LText5.Width = LText4.Width
            LText5.Height = LText5.Font.Height * 2

            LWebsite.Left = TP.Width / 2 - LWebsite.Width / 2
            LWebsite.Top = LText5.Top + LText5.Height + 5
            LEmail.Left = TP.Width / 2 - LEmail.Width / 2
            LEmail.Top = LWebsite.Top + LWebsite.Height + 5

        Else
            LText1.Left = 75 + Location2
            LText1.Top = 1
            LText1.Width = 600
            LText1.Height = LText1.Font.Height * 2

            PPanel.Top = LText1.Top + LText1.Height + 2
            PPanel.Left = 1 + Location2

            LText4.Left = PPanel.Left + PPanel.Width + 50
            LText4.Top = LText1.Top + LText1.Height + LText1.Font.Height + 25
            LText4.Width = 300
            LText4.Height = LText4.Font.Height * 2

            PBPurchase.Left = LText4.Left + LText4.Width / 2 - PBPurchase.Width / 2
            PBPurchase.Top = LText4.Top + LText4.Height + 10

            LText5.Left = LText4.Left
            LText5.Top = PBPurchase.Top + PBPurchase.Height + 10
            LText5.Width = LText4.Width
            LText5.Height = LText5.Font.Height * 2

            ' Centers the website link under the 300-pixel text column; the email link shares its
            ' left edge.
            LWebsite.Left = LText5.Left + LText4.Width / 2 - LWebsite.Width / 2
            LWebsite.Top = LText5.Top + LText5.Height + 5
            LEmail.Left = LWebsite.Left
            LEmail.Top = LWebsite.Top + LWebsite.Height + 5

        End If

    End Sub
    ''' <summary>
    ''' Returns Nothing because this tab has no accept button.
    ''' </summary>
    Public Function GetAcceptButton() As Button Implements ITab.GetAcceptButton

        Return Nothing

    End Function
    ''' <summary>
    ''' Only stores the new exercises reference; nothing on this page shows exercises, so no refresh
    ''' follows.
    ''' </summary>
    Public Sub UpdateExercises(ByRef Exers As CExercises) Implements ITab.UpdateExercises

        Exercises = Exers

    End Sub
    Public Sub LBFocus() Implements ITab.LBFocus

    End Sub
    Public Sub MenuChange() Implements ITab.MenuChange

    End Sub
    Public Sub ChangeSearchType(ByVal ClearFlag As Boolean, ByVal SearchFlag As Boolean) Implements ITab.ChangeSearchType


    End Sub


End Class
