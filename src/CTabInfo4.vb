Option Strict Off
Option Explicit On
Public Class CTabInfo4
    Implements ITab
    Private TP As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    ''' <summary>
    ''' Keeps the exercise collection handed in by the constructor; UpdateExercises replaces it
    ''' whenever the host supplies a new one.
    ''' </summary>
    Private Exercises As Zentemex.CExercises   'Holds exercises...

    ''' <summary>
    ''' Set once in the constructor from the parent form's name; RefreshMenu returns immediately
    ''' when this is False, so menu and toolbar state is only touched when the tab sits on the form
    ''' named "FmBase".
    ''' </summary>
    Private IsFBase As Boolean
    Private BForm As Object

    Private LText0 As Label
    Private LText1, LText2, LWebsite, LEmail As LinkLabel

    ''' <summary>
    ''' Returns the page's Name, which the constructor fixes to "TPInfo", so callers can tell this
    ''' tab apart from others.
    ''' </summary>
    Public ReadOnly Property TPName As String Implements ITab.TPName
        Get
            TPName = TP.Name
        End Get
    End Property

    ''' <summary>
    ''' Takes the tab and its page, colours the caption green in both normal and active states, and
    ''' gives tab and page the same caption text. It then records the hosting form and builds the
    ''' labels. TB.TabControl.Parent must already be set, because the form check reads its Name.
    ''' </summary>
    Public Sub New(ByRef TB As Infragistics.Win.UltraWinTabControl.UltraTab, ByRef Exers As Zentemex.CExercises)
        MyBase.New()

        Exercises = Exers

        TP = TB.TabPage

        TB.Appearance.ForeColor = Color.Green
        TB.ActiveAppearance.ForeColor = Color.Green

        TP.Name = "TPInfo"
        TP.Text = "More Exercises from Fitsysco   "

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
    ''' Builds one bold title label and four link labels and adds them to the page. Widths come from
    ''' TP.Width at construction time and heights are whole multiples of the font height; Resize
    ''' later recomputes positions and sizes for the real page size.
    ''' </summary>
    Private Sub AddText()
        Dim FNT As Font
        FNT = New Font("Microsoft Sans Serif", 12, FontStyle.Bold)

        'Create a Label for the Title 
        LText0 = New Label
        LText0.Left = 1
        LText0.Top = 20
        LText0.Width = TP.Width - 2
        LText0.Font = FNT
        LText0.Text = "Upgrade to Exercise Pro and get over 2500 additional exercises and new "
        LText0.Text &= "features!"
        ' Two lines of the bold font, enough for the title to wrap once.
        LText0.Height = LText0.Font.Height * 2
        LText0.TextAlign = ContentAlignment.MiddleCenter
        TP.Controls.Add(LText0)

        FNT = New Font("Microsoft Sans Serif", 12, FontStyle.Regular)
        LText1 = New LinkLabel
        LText1.Left = 1
        ' Leaves one blank font-height gap below the title.
        LText1.Top = LText0.Top + LText0.Height + LText0.Font.Height 'This may need to be adjusted
        LText1.Width = TP.Width - 2
        LText1.Font = FNT
        LText1.Text = "Order Exercise Pro on www.fitsysco.example and use coupon code PROMO7 to receive a $50 discount, you will receive a code that will allow you to upgrade immediately. You can also purchase by calling 800-555-0175. "

        ' LinkArea takes a start index and a length, so only 21 characters from index 21 are
        ' clickable; if the text changes, both numbers must be moved to match.
        LText1.LinkArea = New LinkArea((21), (21))

        AddHandler LText1.LinkClicked, AddressOf LText1_LinkClick

        LText1.Height = LText1.Font.Height * 6

        LText1.TextAlign = ContentAlignment.TopLeft
        TP.Controls.Add(LText1)

        LText2 = New LinkLabel
        LText2.TextAlign = ContentAlignment.TopCenter
        LText2.Left = 1
        LText2.Top = LText1.Top + LText1.Height + LText1.Font.Height 'This may need to be adjusted
        LText2.Width = TP.Width - 2
        LText2.Font = FNT

        LText2.Text = "For more information on Exercise Pro see www.fitsysco.example. "

        ' Marks 21 characters starting at index 40 as the link; the offsets are tied to the exact
        ' wording of the text above.
        LText2.LinkArea = New LinkArea((40), (21))

        AddHandler LText2.LinkClicked, AddressOf LText2_LinkClick

        LText2.Height = LText2.Font.Height * 2
        TP.Controls.Add(LText2)

        LWebsite = New LinkLabel
        LWebsite.Left = LText1.Left
        LWebsite.Top = LText1.Top + LText1.Height + LText1.Font.Height
        LWebsite.Width = LText1.Width
        LWebsite.Text = "Visit us at: http://www.fitsysco.example/"
        ' The fixed 215-pixel width is what Resize uses to centre this label and the email label.
        LWebsite.Width = 215

        ' The clickable span begins at index 13, just after the leading caption text, and runs 27
        ' characters.
        LWebsite.LinkArea = New LinkArea(((13)), (27))

        AddHandler LWebsite.LinkClicked, AddressOf LWebsite_LinkClick
        LWebsite.Height = LWebsite.Font.Height

        TP.Controls.Add(LWebsite)

        LEmail = New LinkLabel
        LEmail.Left = LText1.Width
        LEmail.Top = LWebsite.Top + LWebsite.Height + LWebsite.Font.Height
        LEmail.Width = LWebsite.Width
        LEmail.Text = "Email us at: Sales@fitsysco.example"

        ' The span again begins at index 13 and covers 22 characters.
        LEmail.LinkArea = New LinkArea(((13)), (22))

        AddHandler LEmail.LinkClicked, AddressOf LEmail_LinkClick
        LEmail.Height = LEmail.Font.Height

        TP.Controls.Add(LEmail)

    End Sub

    ''' <summary>
    ''' Each click handler passes its own fixed target to StartDoc and then sets LinkVisited, so the
    ''' label is redrawn in the visited-link colour.
    ''' </summary>
    Private Sub LEmail_LinkClick(sender As Object, e As LinkLabelLinkClickedEventArgs)
        StartDoc("mailto:sales@fitsysco.example")
        LEmail.LinkVisited = True
    End Sub

    Private Sub LWebsite_LinkClick(sender As Object, e As LinkLabelLinkClickedEventArgs)
        StartDoc("http://www.fitsysco.example/")
        LWebsite.LinkVisited = True
    End Sub

    Private Sub LText1_LinkClick(sender As Object, e As LinkLabelLinkClickedEventArgs)
        StartDoc("http://www.fitsysco.example/csitip/shopping_Cart/view_Cart.asp?ProductId=Pro-1&ProductType=Pro&Price=499&ProductDesc=Exercise Pro Software")
        LText1.LinkVisited = True
    End Sub

    Private Sub LText2_LinkClick(sender As Object, e As LinkLabelLinkClickedEventArgs)
        StartDoc("http://www.fitsysco.example/ExercisePro.htm")
        LText2.LinkVisited = True
    End Sub


    Private Sub PBPurchase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        StartDoc("http://fitsysco.example/partner.htm")
    End Sub


    ''' <summary>
    ''' Left empty: these ITab members have nothing to do on a tab that only shows text and links.
    ''' </summary>
    Public Sub Undo() Implements ITab.Undo

    End Sub

    Public Sub Clear() Implements ITab.Clear

    End Sub

    ''' <summary>
    ''' Runs only on the "FmBase" form. It disables the undo item, the two colour-mode items, the
    ''' search-list and search-name items and a set of toolbar buttons, and clears their checked or
    ''' pushed state, so none of them looks active for this tab.
    ''' </summary>
    Public Sub RefreshMenu() Implements ITab.RefreshMenu
        If Not IsFBase Then Exit Sub

        With FBase
            .ABUndo.Enabled = False

            .ABBW.Enabled = False
            .ABColor.Enabled = False

            .ABBW.Checked = False
            .ABColor.Checked = False

            .CBBW.Enabled = False
            .CBColor.Enabled = False

            .CBBW.Checked = False
            .CBColor.Checked = False

            .TBarMain.Buttons(10).Enabled = False
            .TBarMain.Buttons(11).Pushed = False

            .TBarMain.Buttons(10).Enabled = False
            .TBarMain.Buttons(11).Pushed = False

            .ABSearchList0.Enabled = False
            .ABSearchList1.Enabled = False
            .ABSearchList2.Enabled = False

            .ABSearchList0.Checked = False
            .ABSearchList1.Checked = False
            .ABSearchList2.Checked = False


            .CBList.Enabled = False
            .CBPicNames.Enabled = False
            .CBPics.Enabled = False

            .CBList.Checked = False
            .CBPicNames.Checked = False
            .CBPics.Checked = False

            ._ABSearchName_0.Enabled = False
            ._ABSearchName_1.Enabled = False

            .CBAnatomical.Enabled = False
            .CBCommon.Enabled = False

            ._ABSearchName_0.Checked = False
            ._ABSearchName_1.Checked = False

            .CBAnatomical.Checked = False
            .CBCommon.Checked = False

            .TBarMain.Buttons(13).Enabled = False
            .TBarMain.Buttons(13).Pushed = False

            .TBarMain.Buttons(14).Enabled = False
            .TBarMain.Buttons(14).Pushed = False

            .TBarMain.Buttons(15).Enabled = False
            .TBarMain.Buttons(15).Pushed = False

            .TBarMain.Buttons(17).Enabled = False
            .TBarMain.Buttons(17).Pushed = False

            .TBarMain.Buttons(18).Enabled = False
            .TBarMain.Buttons(18).Pushed = False

        End With 'With FBase
    End Sub


    Public Sub MoveSearchRow(ByVal S As String, Optional ByVal Location As Short = -1) Implements Zentemex.ITab.MoveSearchRow

    End Sub

    ''' <summary>
    ''' The page takes the new size first, so TP.Width below equals R.Width. Under 700 pixels wide,
    ''' a 450-pixel column is used, starting at one pixel past half the spare width. At 700 or more,
    ''' a 600-pixel column starts at 75 plus half of R.Width minus 750.
    ''' </summary>
    Public Sub Resize(ByVal R As System.Drawing.Rectangle) Implements ITab.Resize
        TP.Size = R.Size

        Dim L As Integer
        Dim L1 As Integer

        ' Integer division. For example, R.Width = 600 gives L = (600 - 450) \ 2 = 75, so the
        ' column starts at 76.
        L = (R.Width - (450)) \ 2

        ' For R.Width = 800, L1 = (800 - 750) \ 2 = 25, so the column starts at 100 and ends at
        ' 700, centred in the page.
        L1 = (R.Width - (600 + 150)) \ 2

        ' Clamping stops the offsets going negative on pages narrower than the column, so the text
        ' stays pinned near the left edge.
        If (L < 0) Then L = 0

        If (L1 < 0) Then L1 = 0

        If TP.Width < (600 + 100) Then

            LText0.Left = 1 + L
            LText0.Top = 20
            LText0.Width = (450)
            LText0.Height = LText0.Font.Height * 2

            LText1.Left = LText0.Left
            LText1.Top = LText0.Top + LText0.Height + LText0.Font.Height
            LText1.Width = LText0.Width
            LText1.Height = LText1.Font.Height * 4

            LText2.Left = LText1.Left
            LText2.Width = LText0.Width
            LText2.Top = LText1.Top + LText1.Height + LText1.Font.Height
            LText2.Height = LText2.Font.Height * 4

            ' "/" yields a Double, which Option Strict Off rounds back to Integer with banker's
            ' rounding. For example, 600 / 2 - 215 / 2 = 192.5 becomes 192.
            LWebsite.Left = TP.Width / 2 - LWebsite.Width / 2
            LWebsite.Top = LText2.Top + LText2.Height + 5

            LEmail.Left = TP.Width / 2 - LEmail.Width / 2
            LEmail.Top = LWebsite.Top + LWebsite.Height + 5


        Else
            LText0.Left = 75 + L1
            LText0.Top = 10
            LText0.Width = 600
            LText0.Height = LText0.Font.Height * 2

            LText1.Left = LText0.Left
            LText1.Top = LText0.Top + LText0.Height + LText0.Font.Height
            LText1.Width = LText0.Width
            LText1.Height = LText1.Font.Height * 4

            LText2.Left = LText1.Left
            LText2.Top = LText1.Top + LText1.Height + LText1.Font.Height
            LText2.Width = LText1.Width
            LText2.Height = LText2.Font.Height * 4

            ' Centres the website link under the text column rather than the whole page. The email
            ' link reuses the same Left so the two stay aligned.
            LWebsite.Left = LText1.Left + LText1.Width / 2 - LWebsite.Width / 2
            LWebsite.Top = LText2.Top + LText2.Height + 5

            LEmail.Left = LWebsite.Left
            LEmail.Top = LWebsite.Top + LWebsite.Height + 5

        End If

    End Sub

    Public Function GetAcceptButton() As System.Windows.Forms.Button Implements ITab.GetAcceptButton

        ' Returns Nothing, so the host gets no default button while this tab is active.
        GetAcceptButton = Nothing
    End Function

    Public Sub UpdateExercises(ByRef Exers As CExercises) Implements ITab.UpdateExercises
        Exercises = Exers
    End Sub

    Public Sub LBFocus() Implements ITab.LBFocus

    End Sub

    Public Sub MenuChange() Implements ITab.MenuChange

    End Sub


    Public Sub ChangeSearchType(ByVal ClearFlag As Boolean, ByVal SearchFlag As Boolean) Implements Zentemex.ITab.ChangeSearchType

    End Sub
End Class
