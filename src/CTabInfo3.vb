' Builds a reimbursement form inside one tab page and prints it as a report. The constructor takes
' over the tab's page and calls AddText, which lays out a group box with three name fields and a
' fixed set of product rows. Each row is a check box, a quantity box, an amount box and, on most
' rows, a colour list. Each row's check box handler switches that row's inputs on or off, and
' PBClear_Click resets everything. PBPrint_Click walks the rows in screen order, validates each
' ticked one and copies it into a CRptSettings object that an rptReimburse report prints. The ITab
' members let the host program read the page name, resize the page and refresh the FBase commands.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Infragistics.Win.UltraWinTabControl
Imports GrapeCity.ActiveReports
''' <summary>
''' Each instance owns one tab page and the controls placed on it. The control fields below are
''' created once in AddText and keep their references for the row handlers, the Clear button and the
''' Print button.
''' </summary>
Public Class CTabInfo3
    Implements ITab    ' Implements the interface for tabs into program
    ''' <summary>
    ''' The tab's page, taken from the tab passed to the constructor. Its Name backs TPName, and its
    ''' size drives where Resize places the group box.
    ''' </summary>
    Private TP As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    ''' <summary>
    ''' Set by the constructor and replaced again each time the host calls UpdateExercises.
    ''' </summary>
    Private Exercises As CExercises
    ''' <summary>
    ''' True only when the tab control's parent is named FmBase; RefreshMenu changes FBase only in
    ''' that case.
    ''' </summary>
    Private IsFBase As Boolean
    Private BForm As Object
    ''' <summary>
    ''' Group box that holds every control of the form. Resize moves only this box, so all the
    ''' controls inside keep their positions relative to one another.
    ''' </summary>
    Private G As GroupBox
    ''' <summary>
    ''' Reads the page name on each call, so it reports the name the constructor gave the page
    ''' unless something renames the page later.
    ''' </summary>
    Public ReadOnly Property TPName() As String Implements ITab.TPName
        Get
            TPName = TP.Name
        End Get
    End Property
    ''' <summary>
    ''' Labels and text boxes for the facility, practitioner and patient names. PBPrint_Click
    ''' requires all three to be non-empty before it builds any report line.
    ''' </summary>
    Private LFacility As Label
    Private EnFacility As TextBox
    Private LPractitioner As Label
    Private EnPractitioner As TextBox
    Private LClient As Label
    Private EnClientName As TextBox
    ''' <summary>
    ''' From here down the fields come in rows: a check box, a Qty label and box, an Amt label and
    ''' box, and on rows with colours a combo box. The handlers, Clear and Print each work one row
    ''' at a time in this same order.
    ''' </summary>
    Private CBElastic As CheckBox
    Private LQElastic As Label
    Private EnQElastic As TextBox
    Private CmElastic As ComboBox
    Private LAElastic As Label
    Private EnAElastic As TextBox
    Private CBTube As CheckBox
    Private LQTube As Label
    Private EnQTube As TextBox
    Private CmTube As ComboBox
    Private LATube As Label
    Private EnATube As TextBox
    Private CBLatex As CheckBox
    Private LQLatex As Label
    Private EnQLatex As TextBox
    Private CmLatex As ComboBox
    Private LALatex As Label
    Private EnALatex As TextBox
    Private CBBall As CheckBox
    Private LQBall As Label
    Private EnQBall As TextBox
    Private LABall As Label
    Private EnABall As TextBox
    Private CmBall As ComboBox
    Private CBStability As CheckBox
    Private LQStability As Label
    Private EnQStability As TextBox
    Private LAStability As Label
    Private EnAStability As TextBox
    Private CmStability As ComboBox
    Private CBFlexBar As CheckBox
    Private LQFlexBar As Label
    Private EnQFlexBar As TextBox
    Private LAFlexBar As Label
    Private EnAFlexBar As TextBox
    Private CmFlexBar As ComboBox
    ''' <summary>
    ''' AddText builds this row without its combo box, so the row handler switches only the two text
    ''' boxes and Print stores an empty colour for it.
    ''' </summary>
    Private CBProg As CheckBox
    Private LQProg As Label
    Private EnQProg As TextBox
    Private LAProg As Label
    Private EnAProg As TextBox
    Private CmProg As ComboBox
    Private CBHand As CheckBox
    Private LQHand As Label
    Private EnQHand As TextBox
    Private LAHand As Label
    Private EnAHand As TextBox
    Private CmHand As ComboBox
    Private CBWeight As CheckBox
    Private LQWeight As Label
    Private EnQWeight As TextBox
    Private LAWeight As Label
    Private EnAWeight As TextBox
    Private CmWeight As ComboBox
    ''' <summary>
    ''' AddText builds this row without a colour list as well, so the amount label is aligned by
    ''' hand to the amount column of the rows above.
    ''' </summary>
    Private CBMat As CheckBox
    Private LQMat As Label
    Private EnQMat As TextBox
    Private LAMat As Label
    Private EnAMat As TextBox
    Private CmMat As ComboBox
    ''' <summary>
    ''' The last four product rows have no colour list at all. Print writes an empty colour for each
    ''' of them.
    ''' </summary>
    Private CBGel As CheckBox
    Private LQGel As Label
    Private EnQGel As TextBox
    Private LAGel As Label
    Private EnAGel As TextBox
    Private CBRollOn As CheckBox
    Private LQRollOn As Label
    Private EnQRollOn As TextBox
    Private LARollOn As Label
    Private EnARollOn As TextBox
    Private CBSpray As CheckBox
    Private LQSpray As Label
    Private EnQSpray As TextBox
    Private LASpray As Label
    Private EnASpray As TextBox
    Private CBProssage As CheckBox
    Private LQProssage As Label
    Private EnQProssage As TextBox
    Private LAProssage As Label
    Private EnAProssage As TextBox
    ''' <summary>
    ''' The Print and Clear buttons and the link label sit together under the last product row.
    ''' </summary>
    Private PBPrint As Button
    Private PBClear As Button
    Private LWebsite As LinkLabel

    ''' <summary>
    ''' Takes the page of the given tab, styles and names both tab and page, and records whether the
    ''' tab control's parent is the form named FmBase. It then builds all controls. TB is never
    ''' reassigned, so ByRef gives the caller nothing beyond what ByVal would.
    ''' </summary>
    Public Sub New(ByRef TB As Infragistics.Win.UltraWinTabControl.UltraTab, ByRef Exers As CExercises)
        Exercises = Exers
        TP = TB.TabPage
        ' Normal and active appearances get the same colour, so the tab caption stays maroon
        ' whether or not the tab is selected.
        TB.Appearance.ForeColor = Color.Maroon
        TB.ActiveAppearance.ForeColor = Color.Maroon

        ' TPName returns this name, so it is set before anything can query the tab.
        TP.Name = "TPInfo"
        ' The trailing spaces are part of the caption, and the tab text is copied from the page
        ' text so both show the same string.
        TP.Text = "Client Reimbursement   "
        TB.Text = TP.Text
        ' Only the parent's name is compared. Any parent with another name leaves IsFBase False,
        ' and RefreshMenu then returns at once.
        If TB.TabControl.Parent.Name = "FmBase" Then IsFBase = True Else IsFBase = False
        BForm = TB.TabControl.Parent
        ' Runs last because AddText reads TP.Height and adds the group box to TP's controls.
        AddText()
    End Sub
    ''' <summary>
    ''' Lays out every control by chaining positions. Each row's Top is the row above's Top plus its
    ''' Height plus 2. Each control's Left is the previous control's Left plus its Width plus a 1 or
    ''' 5 pixel gap. Changing one width or height therefore shifts everything after it. All
    ''' quantity, amount and colour inputs start disabled, so a product's inputs open only when its
    ''' check box handler runs.
    ''' </summary>
    Private Sub AddText()
        Dim F10 As Font
        ' One bold 8 point font object is shared by every label, box, check box and list. Control
        ' heights are taken from its height, so changing the size here changes the whole layout.
        F10 = New Font("Microsoft Sans Serif", 8, FontStyle.Bold)
        G = New GroupBox
        G.Left = 1
        G.Top = 1
        G.Width = 450
        ' Starts two pixels shorter than the page. The check at the end of this method may replace
        ' this height once all rows are placed.
        G.Height = TP.Height - 2
        G.FlatStyle = FlatStyle.Flat
        ' The group box is added to the page first so that each control below can be added
        ' straight into it.
        TP.Controls.Add(G)
        LFacility = New Label
        LFacility.Text = "Facility Name:"
        LFacility.TextAlign = ContentAlignment.TopRight
        LFacility.Width = 125
        LFacility.Top = 10
        LFacility.Left = 25
        LFacility.Font = F10
        ' Height comes from the font, so the label is one text line tall. The text box beside it
        ' and later rows copy this height.
        LFacility.Height = LFacility.Font.Height
        G.Controls.Add(LFacility)

        EnFacility = New TextBox
        EnFacility.Top = LFacility.Top
        ' Worked layout: the label spans 25 to 150, so the box starts at 155. At twice the label
        ' width it is 250 wide and ends at 405, inside the 450 wide group.
        EnFacility.Left = LFacility.Left + LFacility.Width + 5
        EnFacility.Width = LFacility.Width * 2
        EnFacility.Height = LFacility.Height
        EnFacility.Font = F10
        ' Prefilled from GetReg under the Facility key with an empty default. The practitioner and
        ' patient boxes start empty.
        EnFacility.Text = GetReg("Facility", "")
        G.Controls.Add(EnFacility)

        LPractitioner = New Label
        LPractitioner.Text = "Practitioner Name:"
        LPractitioner.TextAlign = ContentAlignment.TopRight
        LPractitioner.Width = 125
        ' Each name row starts 2 pixels below the bottom edge of the box above it.
        LPractitioner.Top = EnFacility.Top + EnFacility.Height + 2
        LPractitioner.Left = 25
        LPractitioner.Font = F10
        LPractitioner.Height = LPractitioner.Font.Height
        G.Controls.Add(LPractitioner)

        EnPractitioner = New TextBox
        EnPractitioner.Top = LPractitioner.Top
        EnPractitioner.Left = LPractitioner.Left + LPractitioner.Width + 5
        EnPractitioner.Width = LPractitioner.Width * 2
        EnPractitioner.Height = LPractitioner.Height
        EnPractitioner.Font = F10
        G.Controls.Add(EnPractitioner)

        LClient = New Label
        LClient.Text = "Patient Name:"
        LClient.TextAlign = ContentAlignment.TopRight
        LClient.Width = 125
        LClient.Top = EnPractitioner.Top + EnPractitioner.Height + 2
        LClient.Left = 25
        LClient.Font = F10
        ' Takes its height from the practitioner label rather than its own font. Both use the same
        ' font, so the result is the same.
        LClient.Height = LPractitioner.Height
        G.Controls.Add(LClient)

        EnClientName = New TextBox
        EnClientName.Top = LClient.Top
        EnClientName.Left = LClient.Left + LClient.Width + 5
        EnClientName.Width = LClient.Width * 2
        EnClientName.Height = LClient.Height
        EnClientName.Font = F10
        G.Controls.Add(EnClientName)

        CBElastic = New CheckBox
        ' First product row. It starts 2 pixels under the patient box, and every later row chains
        ' from the row above.
        CBElastic.Top = EnClientName.Top + EnClientName.Height + 2
        CBElastic.Left = 2
        CBElastic.Width = 220
        CBElastic.Font = F10
        CBElastic.Height = EnClientName.Height
        CBElastic.Text = "Thera-Band® Exercise Band"
        ' The handler ties this row's quantity, amount and colour inputs to the check box state.
        AddHandler CBElastic.CheckedChanged, AddressOf CBElastic_Checked
        G.Controls.Add(CBElastic)

        LQElastic = New Label
        LQElastic.Top = CBElastic.Top
        LQElastic.Width = 25
        LQElastic.Height = CBElastic.Height
        ' Column math for a standard row: the check box spans 2 to 222, the Qty label starts at
        ' 227, the quantity box at 253, the colour list at 279, the Amt label at 364 and the
        ' amount box at 392, which ends at 442 inside the group.
        LQElastic.Left = CBElastic.Left + CBElastic.Width + 5
        LQElastic.Font = F10
        LQElastic.Text = "Qty:"
        G.Controls.Add(LQElastic)

        EnQElastic = New TextBox
        EnQElastic.Top = CBElastic.Top
        EnQElastic.Width = 25
        EnQElastic.Height = CBElastic.Height
        EnQElastic.Left = LQElastic.Left + LQElastic.Width + 1
        EnQElastic.Font = F10
        ' Disabled until the row's check box is ticked, and disabled again when it is cleared.
        EnQElastic.Enabled = False
        G.Controls.Add(EnQElastic)

        ' Print stores whatever this list's Text shows, chosen from the items or typed in. Nothing
        ' checks it against the items.
        CmElastic = New ComboBox
        CmElastic.Top = CBElastic.Top
        CmElastic.Width = 80
        CmElastic.Height = CBElastic.Height
        CmElastic.Left = EnQElastic.Left + EnQElastic.Width + 1
        CmElastic.Font = F10
        CmElastic.Enabled = False
        ' Eight choices, added in display order. Each product row has its own list, so editing one
        ' row's colours leaves the other rows alone.
        CmElastic.Items.Add("Tan")
        CmElastic.Items.Add("Yellow")
        CmElastic.Items.Add("Red")
        CmElastic.Items.Add("Green")
        CmElastic.Items.Add("Blue")
        CmElastic.Items.Add("Black")
        CmElastic.Items.Add("Silver")
        CmElastic.Items.Add("Gold")
        G.Controls.Add(CmElastic)

        LAElastic = New Label
        LAElastic.Top = CBElastic.Top
        LAElastic.Width = 27
        LAElastic.Height = CBElastic.Height
        LAElastic.Left = CmElastic.Left + CmElastic.Width + 5
        LAElastic.Font = F10
        LAElastic.Text = "Amt:"
        G.Controls.Add(LAElastic)

        EnAElastic = New TextBox
        EnAElastic.Top = CBElastic.Top
        EnAElastic.Width = 50
        EnAElastic.Height = CBElastic.Height
        EnAElastic.Left = LAElastic.Left + LAElastic.Width + 1
        EnAElastic.Font = F10
        EnAElastic.Enabled = False
        G.Controls.Add(EnAElastic)

        CBTube = New CheckBox
        ' Starts 2 pixels below the band row's check box, with the same column layout.
        CBTube.Top = CBElastic.Top + CBElastic.Height + 2
        CBTube.Left = 2
        CBTube.Width = 220
        CBTube.Font = F10
        CBTube.Height = EnClientName.Height
        CBTube.Text = "Thera-Band® Exercise Tubing"
        AddHandler CBTube.CheckedChanged, AddressOf CBTube_Checked
        G.Controls.Add(CBTube)

        LQTube = New Label
        LQTube.Top = CBTube.Top
        LQTube.Width = 25
        LQTube.Height = CBTube.Height
        LQTube.Left = CBTube.Left + CBTube.Width + 5
        LQTube.Font = F10
        LQTube.Text = "Qty:"
        G.Controls.Add(LQTube)

        EnQTube = New TextBox
        EnQTube.Top = CBTube.Top
        EnQTube.Width = 25
        EnQTube.Height = CBTube.Height
        EnQTube.Left = LQTube.Left + LQTube.Width + 1
        EnQTube.Font = F10
        EnQTube.Enabled = False
        G.Controls.Add(EnQTube)

        CmTube = New ComboBox
        CmTube.Top = CBTube.Top
        CmTube.Width = 80
        CmTube.Height = CBTube.Height
        CmTube.Left = EnQTube.Left + EnQTube.Width + 1
        CmTube.Font = F10
        CmTube.Enabled = False
        ' Seven choices for this row.
        CmTube.Items.Add("Tan")
        CmTube.Items.Add("Yellow")
        CmTube.Items.Add("Red")
        CmTube.Items.Add("Green")
        CmTube.Items.Add("Blue")
        CmTube.Items.Add("Black")
        CmTube.Items.Add("Silver")
        G.Controls.Add(CmTube)

        LATube = New Label
        LATube.Top = CBTube.Top
        LATube.Width = 27
        LATube.Height = CBTube.Height
        LATube.Left = CmTube.Left + CmTube.Width + 5
        LATube.Font = F10
        LATube.Text = "Amt:"
        G.Controls.Add(LATube)

        EnATube = New TextBox
        EnATube.Top = CBTube.Top
        EnATube.Width = 50
        EnATube.Height = CBTube.Height
        EnATube.Left = LATube.Left + LATube.Width + 1
        EnATube.Font = F10
        EnATube.Enabled = False
        G.Controls.Add(EnATube)

        CBLatex = New CheckBox
        ' Same column layout as the rows above, one row further down.
        CBLatex.Top = CBTube.Top + CBTube.Height + 2
        CBLatex.Left = 2
        CBLatex.Width = 220
        CBLatex.Font = F10
        CBLatex.Height = EnClientName.Height
        CBLatex.Text = "Thera-Band® Latex Free Band"
        AddHandler CBLatex.CheckedChanged, AddressOf CBLatex_Checked
        G.Controls.Add(CBLatex)

        LQLatex = New Label
        LQLatex.Top = CBLatex.Top
        LQLatex.Width = 25
        LQLatex.Height = CBLatex.Height
        LQLatex.Left = CBLatex.Left + CBLatex.Width + 5
        LQLatex.Font = F10
        LQLatex.Text = "Qty:"
        G.Controls.Add(LQLatex)

        EnQLatex = New TextBox
        EnQLatex.Top = CBLatex.Top
        EnQLatex.Width = 25
        EnQLatex.Height = CBLatex.Height
        EnQLatex.Left = LQLatex.Left + LQLatex.Width + 1
        EnQLatex.Font = F10
        EnQLatex.Enabled = False
        G.Controls.Add(EnQLatex)

        CmLatex = New ComboBox
        CmLatex.Top = CBLatex.Top
        CmLatex.Width = 80
        CmLatex.Height = CBLatex.Height
        CmLatex.Left = EnQLatex.Left + EnQLatex.Width + 1
        CmLatex.Font = F10
        CmLatex.Enabled = False
        ' Five choices for this row.
        CmLatex.Items.Add("Yellow")
        CmLatex.Items.Add("Red")
        CmLatex.Items.Add("Green")
        CmLatex.Items.Add("Blue")
        CmLatex.Items.Add("Black")
        G.Controls.Add(CmLatex)

        LALatex = New Label
        LALatex.Top = CBLatex.Top
        LALatex.Width = 27
        LALatex.Height = CBLatex.Height
        LALatex.Left = CmLatex.Left + CmLatex.Width + 5
        LALatex.Font = F10
        LALatex.Text = "Amt:"
        G.Controls.Add(LALatex)

        EnALatex = New TextBox
        EnALatex.Top = CBLatex.Top
        EnALatex.Width = 50
        EnALatex.Height = CBLatex.Height
        EnALatex.Left = LALatex.Left + LALatex.Width + 1
        EnALatex.Font = F10
        EnALatex.Enabled = False
        G.Controls.Add(EnALatex)

        CBBall = New CheckBox
        ' Same column layout, chained from the row above.
        CBBall.Top = CBLatex.Top + CBLatex.Height + 2
        CBBall.Left = 2
        CBBall.Width = 220
        CBBall.Font = F10
        CBBall.Height = EnClientName.Height
        CBBall.Text = "Thera-Band® Pro-Series Exercise Ball"
        AddHandler CBBall.CheckedChanged, AddressOf CBBall_Checked
        G.Controls.Add(CBBall)

        LQBall = New Label
        LQBall.Top = CBBall.Top
        LQBall.Width = 25
        LQBall.Height = CBBall.Height
        LQBall.Left = CBBall.Left + CBBall.Width + 5
        LQBall.Font = F10
        LQBall.Text = "Qty:"
        G.Controls.Add(LQBall)

        EnQBall = New TextBox
        EnQBall.Top = CBBall.Top
        EnQBall.Width = 25
        EnQBall.Height = CBBall.Height
        EnQBall.Left = LQBall.Left + LQBall.Width + 1
        EnQBall.Font = F10
        EnQBall.Enabled = False
        G.Controls.Add(EnQBall)

        CmBall = New ComboBox
        CmBall.Top = CBBall.Top
        CmBall.Width = 80
        CmBall.Height = CBElastic.Height
        CmBall.Left = EnQBall.Left + EnQBall.Width + 1
        CmBall.Font = F10
        CmBall.Enabled = False
        ' Five choices for this row.
        CmBall.Items.Add("Yellow")
        CmBall.Items.Add("Red")
        CmBall.Items.Add("Green")
        CmBall.Items.Add("Blue")
        CmBall.Items.Add("Silver")
        G.Controls.Add(CmBall)

        LABall = New Label
        LABall.Top = CBBall.Top
        LABall.Width = 27
        LABall.Height = CBBall.Height
        LABall.Left = CmBall.Left + CmBall.Width + 5
        LABall.Font = F10
        LABall.Text = "Amt:"
        G.Controls.Add(LABall)

        EnABall = New TextBox
        EnABall.Top = CBBall.Top
        EnABall.Width = 50
        EnABall.Height = CBBall.Height
        EnABall.Left = LABall.Left + LABall.Width + 1
        EnABall.Font = F10
        EnABall.Enabled = False
        G.Controls.Add(EnABall)

        CBStability = New CheckBox
        ' Same column layout, chained from the row above.
        CBStability.Top = CBBall.Top + CBBall.Height + 2
        CBStability.Left = 2
        CBStability.Width = 220
        CBStability.Font = F10
        CBStability.Height = EnClientName.Height
        CBStability.Text = "Thera-Band® Stability Trainer"
        AddHandler CBStability.CheckedChanged, AddressOf CBStability_Checked
        G.Controls.Add(CBStability)

        LQStability = New Label
        LQStability.Top = CBStability.Top
        LQStability.Width = 25
        ' Heights in this row come from the ball row's check box. All rows share the same height,
        ' so this row lines up with the others.
        LQStability.Height = CBBall.Height
        LQStability.Left = CBStability.Left + CBStability.Width + 5
        LQStability.Font = F10
        LQStability.Text = "Qty:"
        G.Controls.Add(LQStability)

        EnQStability = New TextBox
        EnQStability.Top = LQStability.Top
        EnQStability.Width = 25
        EnQStability.Height = CBBall.Height
        EnQStability.Left = LQStability.Left + LQStability.Width + 1
        EnQStability.Font = F10
        EnQStability.Enabled = False
        G.Controls.Add(EnQStability)

        CmStability = New ComboBox
        CmStability.Top = CBStability.Top
        CmStability.Width = 80
        CmStability.Height = CBStability.Height
        CmStability.Left = EnQStability.Left + EnQStability.Width + 1
        CmStability.Font = F10
        CmStability.Enabled = False
        ' Three choices for this row.
        CmStability.Items.Add("Green")
        CmStability.Items.Add("Blue")
        CmStability.Items.Add("Black")
        G.Controls.Add(CmStability)

        LAStability = New Label
        LAStability.Top = LQStability.Top
        LAStability.Width = 27
        LAStability.Height = CBBall.Height
        LAStability.Left = CmStability.Left + CmStability.Width + 5
        LAStability.Font = F10
        LAStability.Text = "Amt:"
        G.Controls.Add(LAStability)

        EnAStability = New TextBox
        EnAStability.Top = LQStability.Top
        EnAStability.Width = 50
        EnAStability.Height = CBBall.Height
        EnAStability.Left = LAStability.Left + LAStability.Width + 1
        EnAStability.Font = F10
        EnAStability.Enabled = False
        G.Controls.Add(EnAStability)

        CBFlexBar = New CheckBox
        ' Chains from the stability row's amount box, which shares that row's Top and height, so
        ' this row still lands 2 pixels below it.
        CBFlexBar.Top = EnAStability.Top + EnAStability.Height + 2
        CBFlexBar.Left = 2
        CBFlexBar.Width = 220
        CBFlexBar.Font = F10
        CBFlexBar.Height = EnClientName.Height
        CBFlexBar.Text = "Thera-Band® FlexBar"
        AddHandler CBFlexBar.CheckedChanged, AddressOf CBFlexBar_Checked
        G.Controls.Add(CBFlexBar)

        LQFlexBar = New Label
        LQFlexBar.Top = CBFlexBar.Top
        LQFlexBar.Width = 25
        LQFlexBar.Height = CBFlexBar.Height
        LQFlexBar.Left = CBFlexBar.Left + CBFlexBar.Width + 5
        LQFlexBar.Font = F10
        LQFlexBar.Text = "Qty:"
        G.Controls.Add(LQFlexBar)

        EnQFlexBar = New TextBox
        EnQFlexBar.Top = CBFlexBar.Top
        EnQFlexBar.Width = 25
        EnQFlexBar.Height = CBFlexBar.Height
        EnQFlexBar.Left = LQFlexBar.Left + LQFlexBar.Width + 1
        EnQFlexBar.Font = F10
        EnQFlexBar.Enabled = False
        G.Controls.Add(EnQFlexBar)

        CmFlexBar = New ComboBox
        CmFlexBar.Top = CBFlexBar.Top
        CmFlexBar.Width = 80
        CmFlexBar.Height = CBFlexBar.Height
        CmFlexBar.Left = EnQFlexBar.Left + EnQFlexBar.Width + 1
        CmFlexBar.Font = F10
        CmFlexBar.Enabled = False
        ' Three choices for this row.
        CmFlexBar.Items.Add("Red")
        CmFlexBar.Items.Add("Green")
        CmFlexBar.Items.Add("Blue")

        G.Controls.Add(CmFlexBar)

        LAFlexBar = New Label
        LAFlexBar.Top = CBFlexBar.Top
        LAFlexBar.Width = 27
        LAFlexBar.Height = CBFlexBar.Height
        LAFlexBar.Left = CmFlexBar.Left + CmFlexBar.Width + 5
        LAFlexBar.Font = F10
        LAFlexBar.Text = "Amt:"
        G.Controls.Add(LAFlexBar)

        EnAFlexBar = New TextBox
        EnAFlexBar.Top = CBFlexBar.Top
        EnAFlexBar.Width = 50
        EnAFlexBar.Height = CBFlexBar.Height
        EnAFlexBar.Left = LAFlexBar.Left + LAFlexBar.Width + 1
        EnAFlexBar.Font = F10
        EnAFlexBar.Enabled = False
        G.Controls.Add(EnAFlexBar)

        CBProg = New CheckBox
        CBProg.Top = CBFlexBar.Top + CBFlexBar.Height + 2
        CBProg.Left = 2
        ' This check box is 5 pixels wider than the others. The Qty label below drops the usual 5
        ' pixel gap, so it still starts at 2 + 225 = 227 and lines up with the other rows.
        CBProg.Width = 225
        CBProg.Font = F10
        CBProg.Height = EnClientName.Height
        CBProg.Text = "Thera-Band® Progressive Hand Trainer"
        AddHandler CBProg.CheckedChanged, AddressOf CBProg_Checked
        G.Controls.Add(CBProg)

        LQProg = New Label
        LQProg.Top = CBProg.Top
        LQProg.Width = 25
        LQProg.Height = CBProg.Height
        LQProg.Left = CBProg.Left + CBProg.Width
        LQProg.Font = F10
        LQProg.Text = "Qty:"
        G.Controls.Add(LQProg)

        EnQProg = New TextBox
        EnQProg.Top = CBProg.Top
        EnQProg.Width = 25
        EnQProg.Height = CBProg.Height
        EnQProg.Left = LQProg.Left + LQProg.Width + 1
        EnQProg.Font = F10
        EnQProg.Enabled = False
        G.Controls.Add(EnQProg)

        LAProg = New Label
        LAProg.Top = CBProg.Top
        LAProg.Width = 27
        LAProg.Height = CBProg.Height
        ' With no colour list on this row, the Amt label takes LABall's Left (279 + 80 + 5 = 364),
        ' so the amount column stays aligned.
        LAProg.Left = LABall.Left
        LAProg.Font = F10
        LAProg.Text = "Amt:"
        G.Controls.Add(LAProg)

        EnAProg = New TextBox
        EnAProg.Top = CBProg.Top
        EnAProg.Width = 50
        EnAProg.Height = CBProg.Height
        EnAProg.Left = LAProg.Left + LAProg.Width + 1
        EnAProg.Font = F10
        EnAProg.Enabled = False
        G.Controls.Add(EnAProg)

        CBHand = New CheckBox
        ' Standard row again, chained from the row above.
        CBHand.Top = CBProg.Top + CBProg.Height + 2
        CBHand.Left = 2
        CBHand.Width = 220
        CBHand.Font = F10
        CBHand.Height = EnClientName.Height
        CBHand.Text = "Thera-Band® Hand Exerciser"
        AddHandler CBHand.CheckedChanged, AddressOf CBHand_Checked
        G.Controls.Add(CBHand)

        LQHand = New Label
        LQHand.Top = CBHand.Top
        LQHand.Width = 25
        LQHand.Height = CBHand.Height
        LQHand.Left = CBHand.Left + CBHand.Width + 5
        LQHand.Font = F10
        LQHand.Text = "Qty:"
        G.Controls.Add(LQHand)

        EnQHand = New TextBox
        EnQHand.Top = CBHand.Top
        EnQHand.Width = 25
        EnQHand.Height = CBHand.Height
        EnQHand.Left = LQHand.Left + LQHand.Width + 1
        EnQHand.Font = F10
        EnQHand.Enabled = False
        G.Controls.Add(EnQHand)

        CmHand = New ComboBox
        CmHand.Top = CBHand.Top
        CmHand.Width = 80
        CmHand.Height = CBHand.Height
        CmHand.Left = EnQHand.Left + EnQHand.Width + 1
        CmHand.Font = F10
        CmHand.Enabled = False
        ' Five choices for this row.
        CmHand.Items.Add("Yellow")
        CmHand.Items.Add("Red")
        CmHand.Items.Add("Green")
        CmHand.Items.Add("Blue")
        CmHand.Items.Add("Black")
        G.Controls.Add(CmHand)

        LAHand = New Label
        LAHand.Top = CBHand.Top
        LAHand.Width = 27
        LAHand.Height = CBHand.Height
        LAHand.Left = CmHand.Left + CmHand.Width + 5
        LAHand.Font = F10
        LAHand.Text = "Amt:"
        G.Controls.Add(LAHand)

        EnAHand = New TextBox
        EnAHand.Top = CBHand.Top
        EnAHand.Width = 50
        EnAHand.Height = CBHand.Height
        EnAHand.Left = LAHand.Left + LAHand.Width + 1
        EnAHand.Font = F10
        EnAHand.Enabled = False
        G.Controls.Add(EnAHand)

        CBWeight = New CheckBox
        ' Standard row again, chained from the row above.
        CBWeight.Top = CBHand.Top + CBHand.Height + 2
        CBWeight.Left = 2
        CBWeight.Width = 220
        CBWeight.Font = F10
        CBWeight.Height = EnClientName.Height
        CBWeight.Text = "Thera-Band® Soft Weight"
        AddHandler CBWeight.CheckedChanged, AddressOf CBWeight_Checked
        G.Controls.Add(CBWeight)

        LQWeight = New Label
        LQWeight.Top = CBWeight.Top
        LQWeight.Width = 25
        LQWeight.Height = CBWeight.Height
        LQWeight.Left = CBWeight.Left + CBWeight.Width + 5
        LQWeight.Font = F10
        LQWeight.Text = "Qty:"
        G.Controls.Add(LQWeight)

        EnQWeight = New TextBox
        EnQWeight.Top = CBWeight.Top
        EnQWeight.Width = 25
        EnQWeight.Height = CBWeight.Height
        EnQWeight.Left = LQWeight.Left + LQWeight.Width + 1
        EnQWeight.Font = F10
        EnQWeight.Enabled = False
        G.Controls.Add(EnQWeight)

        CmWeight = New ComboBox
        CmWeight.Top = CBWeight.Top
        CmWeight.Width = 80
        CmWeight.Height = CBWeight.Height
        CmWeight.Left = EnQWeight.Left + EnQWeight.Width + 1
        CmWeight.Font = F10
        CmWeight.Enabled = False
        ' Six choices for this row.
        CmWeight.Items.Add("Tan")
        CmWeight.Items.Add("Yellow")
        CmWeight.Items.Add("Red")
        CmWeight.Items.Add("Green")
        CmWeight.Items.Add("Blue")
        CmWeight.Items.Add("Black")
        G.Controls.Add(CmWeight)

        LAWeight = New Label
        LAWeight.Top = CBWeight.Top
        LAWeight.Width = 27
        LAWeight.Height = CBWeight.Height
        LAWeight.Left = CmWeight.Left + CmWeight.Width + 5
        LAWeight.Font = F10
        LAWeight.Text = "Amt:"
        G.Controls.Add(LAWeight)

        EnAWeight = New TextBox
        EnAWeight.Top = CBWeight.Top
        EnAWeight.Width = 50
        EnAWeight.Height = CBWeight.Height
        EnAWeight.Left = LAWeight.Left + LAWeight.Width + 1
        EnAWeight.Font = F10
        EnAWeight.Enabled = False
        G.Controls.Add(EnAWeight)

        CBMat = New CheckBox
        ' This row has no colour list; its controls stop after the amount box.
        CBMat.Top = CBWeight.Top + CBWeight.Height + 2
        CBMat.Left = 2
        CBMat.Width = 220
        CBMat.Font = F10
        CBMat.Height = EnClientName.Height
        CBMat.Text = "Thera-Band® Accessories"
        AddHandler CBMat.CheckedChanged, AddressOf CBMat_Checked
        G.Controls.Add(CBMat)

        LQMat = New Label
        LQMat.Top = CBMat.Top
        LQMat.Width = 25
        LQMat.Height = CBMat.Height
        LQMat.Left = CBMat.Left + CBMat.Width + 5
        LQMat.Font = F10
        LQMat.Text = "Qty:"
        G.Controls.Add(LQMat)

        EnQMat = New TextBox
        EnQMat.Top = CBMat.Top
        EnQMat.Width = 25
        EnQMat.Height = CBMat.Height
        EnQMat.Left = LQMat.Left + LQMat.Width + 1
        EnQMat.Font = F10
        EnQMat.Enabled = False
        G.Controls.Add(EnQMat)

        LAMat = New Label
        LAMat.Top = CBMat.Top
        LAMat.Width = 27
        LAMat.Height = CBMat.Height
        ' Borrows the band row's Amt label position (364) so the amount column lines up without a
        ' colour list in between.
        LAMat.Left = LAElastic.Left
        LAMat.Font = F10
        LAMat.Text = "Amt:"
        G.Controls.Add(LAMat)

        EnAMat = New TextBox
        EnAMat.Top = CBMat.Top
        EnAMat.Width = 50
        EnAMat.Height = CBMat.Height
        EnAMat.Left = LAMat.Left + LAMat.Width + 1
        EnAMat.Font = F10
        EnAMat.Enabled = False
        G.Controls.Add(EnAMat)

        CBGel = New CheckBox
        ' The four rows from here have no colour list, so each amount label is placed by copying
        ' LAElastic.Left.
        CBGel.Top = CBMat.Top + CBMat.Height + 2
        CBGel.Left = 2
        CBGel.Width = 220
        CBGel.Font = F10
        CBGel.Height = EnClientName.Height
        CBGel.Text = "Biofreeze® Gel"
        AddHandler CBGel.CheckedChanged, AddressOf CBGel_Checked
        G.Controls.Add(CBGel)

        LQGel = New Label
        LQGel.Top = CBGel.Top
        LQGel.Width = 25
        LQGel.Height = CBGel.Height
        LQGel.Left = CBGel.Left + CBGel.Width + 5
        LQGel.Font = F10
        LQGel.Text = "Qty:"
        G.Controls.Add(LQGel)

        EnQGel = New TextBox
        EnQGel.Top = CBGel.Top
        EnQGel.Width = 25
        EnQGel.Height = CBGel.Height
        EnQGel.Left = LQGel.Left + LQGel.Width + 1
        EnQGel.Font = F10
        EnQGel.Enabled = False
        G.Controls.Add(EnQGel)

        LAGel = New Label
        LAGel.Top = CBGel.Top
        LAGel.Width = 27
        LAGel.Height = CBGel.Height
        ' Aligned to the amount column like the other rows without a colour list.
        LAGel.Left = LAElastic.Left
        LAGel.Font = F10
        LAGel.Text = "Amt:"
        G.Controls.Add(LAGel)

        EnAGel = New TextBox
        EnAGel.Top = CBGel.Top
        EnAGel.Width = 50
        EnAGel.Height = CBGel.Height
        EnAGel.Left = LAGel.Left + LAGel.Width + 1
        EnAGel.Font = F10
        EnAGel.Enabled = False
        G.Controls.Add(EnAGel)

        CBRollOn = New CheckBox
        ' Same layout as the row above: quantity box, then an amount label aligned to LAElastic.
        CBRollOn.Top = CBGel.Top + CBGel.Height + 2
        CBRollOn.Left = 2
        CBRollOn.Width = 220
        CBRollOn.Font = F10
        CBRollOn.Height = EnClientName.Height
        CBRollOn.Text = "Biofreeze® Roll-on"
        AddHandler CBRollOn.CheckedChanged, AddressOf CBRollOn_Checked
        G.Controls.Add(CBRollOn)

        LQRollOn = New Label
        LQRollOn.Top = CBRollOn.Top
        LQRollOn.Width = 25
        LQRollOn.Height = CBRollOn.Height
        LQRollOn.Left = CBRollOn.Left + CBRollOn.Width + 5
        LQRollOn.Font = F10
        LQRollOn.Text = "Qty:"
        G.Controls.Add(LQRollOn)

        EnQRollOn = New TextBox
        EnQRollOn.Top = CBRollOn.Top
        EnQRollOn.Width = 25
        EnQRollOn.Height = CBRollOn.Height
        EnQRollOn.Left = LQRollOn.Left + LQRollOn.Width + 1
        EnQRollOn.Font = F10
        EnQRollOn.Enabled = False
        G.Controls.Add(EnQRollOn)

        LARollOn = New Label
        LARollOn.Top = CBRollOn.Top
        LARollOn.Width = 27
        LARollOn.Height = CBRollOn.Height
        ' Aligned to the amount column like the other rows without a colour list.
        LARollOn.Left = LAElastic.Left
        LARollOn.Font = F10
        LARollOn.Text = "Amt:"
        G.Controls.Add(LARollOn)

        EnARollOn = New TextBox
        EnARollOn.Top = CBRollOn.Top
        EnARollOn.Width = 50
        EnARollOn.Height = CBRollOn.Height
        EnARollOn.Left = LARollOn.Left + LARollOn.Width + 1
        EnARollOn.Font = F10
        EnARollOn.Enabled = False
        G.Controls.Add(EnARollOn)

        CBSpray = New CheckBox
        ' Same layout as the row above, with no colour list.
        CBSpray.Top = CBRollOn.Top + CBRollOn.Height + 2
        CBSpray.Left = 2
        CBSpray.Width = 220
        CBSpray.Font = F10
        CBSpray.Height = EnClientName.Height
        CBSpray.Text = "Biofreeze® Spray"
        AddHandler CBSpray.CheckedChanged, AddressOf CBSpray_Checked
        G.Controls.Add(CBSpray)

        LQSpray = New Label
        LQSpray.Top = CBSpray.Top
        LQSpray.Width = 25
        LQSpray.Height = CBSpray.Height
        LQSpray.Left = CBSpray.Left + CBSpray.Width + 5
        LQSpray.Font = F10
        LQSpray.Text = "Qty:"
        G.Controls.Add(LQSpray)

        EnQSpray = New TextBox
        EnQSpray.Top = CBSpray.Top
        EnQSpray.Width = 25
        EnQSpray.Height = CBSpray.Height
        EnQSpray.Left = LQSpray.Left + LQSpray.Width + 1
        EnQSpray.Font = F10
        EnQSpray.Enabled = False
        G.Controls.Add(EnQSpray)

        LASpray = New Label
        LASpray.Top = CBSpray.Top
        LASpray.Width = 27
        LASpray.Height = CBSpray.Height
        LASpray.Left = LAElastic.Left
        LASpray.Font = F10
        LASpray.Text = "Amt:"
        G.Controls.Add(LASpray)

        EnASpray = New TextBox
        EnASpray.Top = CBSpray.Top
        EnASpray.Width = 50
        EnASpray.Height = CBSpray.Height
        EnASpray.Left = LASpray.Left + LASpray.Width + 1
        EnASpray.Font = F10
        EnASpray.Enabled = False
        G.Controls.Add(EnASpray)

        CBProssage = New CheckBox
        ' Last product row. The buttons and the link label are placed relative to it.
        CBProssage.Top = CBSpray.Top + CBSpray.Height + 2
        CBProssage.Left = 2
        CBProssage.Width = 220
        CBProssage.Font = F10
        CBProssage.Height = EnClientName.Height
        CBProssage.Text = "Prossage®"
        AddHandler CBProssage.CheckedChanged, AddressOf CBProssage_Checked
        G.Controls.Add(CBProssage)

        LQProssage = New Label
        LQProssage.Top = CBProssage.Top
        LQProssage.Width = 25
        LQProssage.Height = CBProssage.Height
        LQProssage.Left = CBProssage.Left + CBProssage.Width + 5
        LQProssage.Font = F10
        LQProssage.Text = "Qty:"
        G.Controls.Add(LQProssage)

        EnQProssage = New TextBox
        EnQProssage.Top = CBProssage.Top
        EnQProssage.Width = 25
        EnQProssage.Height = CBProssage.Height
        EnQProssage.Left = LQProssage.Left + LQProssage.Width + 1
        EnQProssage.Font = F10
        EnQProssage.Enabled = False
        G.Controls.Add(EnQProssage)

        LAProssage = New Label
        LAProssage.Top = CBProssage.Top
        LAProssage.Width = 27
        LAProssage.Height = CBProssage.Height
        ' Aligned to the amount column like the other rows without a colour list.
        LAProssage.Left = LAElastic.Left
        LAProssage.Font = F10
        LAProssage.Text = "Amt:"
        G.Controls.Add(LAProssage)

        EnAProssage = New TextBox
        EnAProssage.Top = CBProssage.Top
        EnAProssage.Width = 50
        EnAProssage.Height = CBProssage.Height
        EnAProssage.Left = LAProssage.Left + LAProssage.Width + 1
        EnAProssage.Font = F10
        EnAProssage.Enabled = False
        G.Controls.Add(EnAProssage)

        PBPrint = New Button
        PBPrint.Text = "Print"
        ' The Print button starts at x 310, 5 pixels below the last row, and is 10 pixels taller
        ' than a row.
        PBPrint.Left = 310
        PBPrint.Width = 65
        PBPrint.Height = EnClientName.Height + 10
        PBPrint.Top = CBProssage.Top + CBProssage.Height + 5
        AddHandler PBPrint.Click, AddressOf PBPrint_Click
        G.Controls.Add(PBPrint)

        PBClear = New Button
        PBClear.Text = "Clear"
        ' Clear sits 5 pixels to the right of Print, with the same size and Top, so it spans 380
        ' to 445.
        PBClear.Left = PBPrint.Left + PBPrint.Width + 5
        PBClear.Width = PBPrint.Width
        PBClear.Height = PBPrint.Height
        PBClear.Top = PBPrint.Top
        AddHandler PBClear.Click, AddressOf PBClear_Click
        G.Controls.Add(PBClear)

        LWebsite = New LinkLabel
        LWebsite.Left = 2
        LWebsite.Top = CBProssage.Top + CBProssage.Height + 5
        ' The link label fills the space left of the buttons, from 2 to 310. It is two font lines
        ' tall so its text can wrap.
        LWebsite.Width = PBPrint.Left - 2
        LWebsite.Text = "For information on coding and reimbursement, visit: " & _
                        "http://www.thera-bandacademy.com/askanexpert/insurance.asp"
        ' The clickable part starts at index 52, the first character after the introductory
        ' wording, so only the address part acts as a link.
        LWebsite.LinkArea = New LinkArea(52, LWebsite.Text.Length)
        AddHandler LWebsite.LinkClicked, AddressOf LWebsite_LinkClick
        LWebsite.Height = LWebsite.Font.Height * 2
        G.Controls.Add(LWebsite)

        ' If the group box, sized from the page, ends above where the link label starts, it is set
        ' to end 5 pixels below the buttons. The page then gets AutoScroll so the lower rows can
        ' be reached.
        If G.Height < LWebsite.Top Then
            G.Height = PBPrint.Top + PBPrint.Height + 5
            TP.AutoScroll = True
        End If

    End Sub
    ''' <summary>
    ''' Passes the fixed address to StartDoc and then marks the link visited, so it is drawn in the
    ''' visited colour.
    ''' </summary>
    Private Sub LWebsite_LinkClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        StartDoc("http://www.thera-bandacademy.com/askanexpert/insurance.asp")
        LWebsite.LinkVisited = True
    End Sub
    ''' <summary>
    ''' Resets the whole form, including the facility name that AddText prefilled; GetReg is not
    ''' read again here. Unchecking a ticked box raises its CheckedChanged handler, which disables
    ''' that row's inputs before the texts are emptied.
    ''' </summary>
    Private Sub PBClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EnClientName.Text = ""
        EnFacility.Text = ""
        EnPractitioner.Text = ""
        CBElastic.Checked = False
        EnQElastic.Text = ""
        EnAElastic.Text = ""
        ' Emptying the list's Text leaves no colour shown. A row ticked again without a new choice
        ' would then be printed with an empty colour.
        CmElastic.Text = ""
        CBTube.Checked = False
        EnQTube.Text = ""
        EnATube.Text = ""
        CmTube.Text = ""
        CBLatex.Checked = False
        EnQLatex.Text = ""
        EnALatex.Text = ""
        CmLatex.Text = ""
        CBBall.Checked = False
        EnQBall.Text = ""
        EnABall.Text = ""
        CmBall.Text = ""
        CBStability.Checked = False
        EnQStability.Text = ""
        EnAStability.Text = ""
        CmStability.Text = ""

        CBFlexBar.Checked = False
        EnQFlexBar.Text = ""
        EnAFlexBar.Text = ""
        CmFlexBar.Text = ""

        ' Rows without a colour list clear only their quantity and amount boxes.
        CBProg.Checked = False
        EnQProg.Text = ""
        EnAProg.Text = ""

        CBHand.Checked = False
        EnQHand.Text = ""
        EnAHand.Text = ""
        CmHand.Text = ""

        CBWeight.Checked = False
        EnQWeight.Text = ""
        EnAWeight.Text = ""
        CmWeight.Text = ""

        CBMat.Checked = False
        EnQMat.Text = ""
        EnAMat.Text = ""

        ' The last four rows follow the same pattern: uncheck, then clear quantity and amount.
        CBGel.Checked = False
        EnQGel.Text = ""
        EnAGel.Text = ""
        CBRollOn.Checked = False
        EnQRollOn.Text = ""
        EnARollOn.Text = ""

        CBSpray.Checked = False
        EnQSpray.Text = ""
        EnASpray.Text = ""
        CBProssage.Checked = False
        EnQProssage.Text = ""
        EnAProssage.Text = ""

    End Sub
    ''' <summary>
    ''' Checks the three name fields, then visits the product rows in screen order. Each ticked row
    ''' must pass its checks before its values are appended; any failure shows a message and returns
    ''' without printing. Rows go into slot ItemLength of the parallel Items, Quantity, Amount and
    ''' Color arrays, and ItemLength then grows by one. It is therefore both the next free slot and
    ''' the final count. Example: with only the tubing and gel rows ticked, tubing goes to slot 0
    ''' and gel to slot 1, and ItemLength ends at 2.
    ''' </summary>
    Private Sub PBPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        '
        ' Get all the data together and run it under rptReimburse, then print it
        ' 02/08/14 - Fixed bug for qty or amt without numbers but check marked
        Dim RptSettings As CRptSettings
        Dim Rpt As rptReimburse

        ' A new settings object is made on each click, so rows gathered during a click that stops
        ' early never reach a later report.
        RptSettings = New CRptSettings
        ' Name fields are checked in the order patient, facility, practitioner, and only the first
        ' empty one is reported. A field holding only spaces passes, since only its length is
        ' tested.
        If EnClientName.Text.Length = 0 Then
            MsgBox("A client name must be entered.", , Security.Title)
            Exit Sub
        End If
        If EnFacility.Text.Length = 0 Then
            MsgBox("A facility must be entered.", , Security.Title)
            Exit Sub
        End If
        If EnPractitioner.Text.Length = 0 Then
            MsgBox("A Practitioner Name must be entered.", , Security.Title)
            Exit Sub
        End If
        ' Unticked rows are skipped entirely, whatever their boxes still hold from earlier typing.
        If CBElastic.Checked Then
            '
            ' is the Q value a number?
            '
            If Not (IsNumber(EnQElastic.Text)) OrElse (EnAElastic.Text <> "" AndAlso Not IsNumeric(EnAElastic.Text)) Then
                MsgBox("A valid quantity and amount must be entered.")
                Exit Sub

            End If
            ' The check box caption becomes the item text in the report, so renaming a caption
            ' changes the printed line.
            RptSettings.Items(RptSettings.ItemLength) = CBElastic.Text
            ' If IsNumber admits a fractional value, CInt rounds it to the nearest whole number,
            ' with halves going to the even neighbour, so 2.5 becomes 2.
            RptSettings.Quantity(RptSettings.ItemLength) = CInt(EnQElastic.Text)
            ' Only an empty amount is turned into 0. Any other text has passed the numeric
            ' check above and goes to CDbl.
            If EnAElastic.Text = "" Then
                RptSettings.Amount(RptSettings.ItemLength) = 0
            Else
                RptSettings.Amount(RptSettings.ItemLength) = CDbl(EnAElastic.Text)
            End If
            ' Whatever the colour list shows is stored, which may be empty if no colour was
            ' chosen.
            RptSettings.Color(RptSettings.ItemLength) = CmElastic.Text
            ' The counter is advanced last, so every array write for this row lands in the same
            ' slot.
            RptSettings.ItemLength = RptSettings.ItemLength + 1
        End If
        ' Handled after the band row, so its slot is 0 or 1 depending on whether the band row was
        ' ticked.
        If CBTube.Checked Then
            '
            ' is the Q value a number?
            '
            If Not (IsNumber(EnQTube.Text)) OrElse (EnATube.Text <> "" AndAlso Not IsNumeric(EnATube.Text)) Then
                MsgBox("A valid quantity and amount must be entered.")
                Exit Sub

            End If
            RptSettings.Items(RptSettings.ItemLength) = CBTube.Text
            RptSettings.Quantity(RptSettings.ItemLength) = CInt(EnQTube.Text)
            If EnATube.Text = "" Then
                RptSettings.Amount(RptSettings.ItemLength) = 0
            Else
                RptSettings.Amount(RptSettings.ItemLength) = CDbl(EnATube.Text)
            End If
            RptSettings.Color(RptSettings.ItemLength) = CmTube.Text
            RptSettings.ItemLength = RptSettings.ItemLength + 1
        End If
        ' Same validation and storage as the rows above, at the next free slot.
        If CBLatex.Checked Then
            '
            ' is the Q value a number?
            '
            If Not (IsNumber(EnQLatex.Text)) OrElse (EnALatex.Text <> "" AndAlso Not IsNumeric(EnALatex.Text)) Then
                MsgBox("A valid quantity and amount must be entered.")
                Exit Sub

            End If
            RptSettings.Items(RptSettings.ItemLength) = CBLatex.Text
            RptSettings.Quantity(RptSettings.ItemLength) = CInt(EnQLatex.Text)
            If EnALatex.Text = "" Then
                RptSettings.Amount(RptSettings.ItemLength) = 0
            Else
                RptSettings.Amount(RptSettings.ItemLength) = CDbl(EnALatex.Text)
            End If
            RptSettings.Color(RptSettings.ItemLength) = CmLatex.Text
            RptSettings.ItemLength = RptSettings.ItemLength + 1
        End If
        ' Checked rows are handled strictly in screen order, so report lines follow the form's row
        ' order, not the order in which boxes were ticked.
        If CBBall.Checked Then
            '
            ' is the Q value a number?
            '
            If Not (IsNumber(EnQBall.Text)) OrElse (EnABall.Text <> "" AndAlso Not IsNumeric(EnABall.Text)) Then
                MsgBox("A valid quantity and amount must be entered.")
                Exit Sub

            End If
            RptSettings.Items(RptSettings.ItemLength) = CBBall.Text
            RptSettings.Quantity(RptSettings.ItemLength) = CInt(EnQBall.Text)
            If EnABall.Text = "" Then
                RptSettings.Amount(RptSettings.ItemLength) = 0
            Else
                RptSettings.Amount(RptSettings.ItemLength) = CDbl(EnABall.Text)
            End If
            RptSettings.Color(RptSettings.ItemLength) = CmBall.Text
            RptSettings.ItemLength = RptSettings.ItemLength + 1
        End If
        ' Same steps at the next free slot; its colour comes from the three-choice list.
        If CBStability.Checked Then
            '
            ' is the Q value a number?
            '
            If Not (IsNumber(EnQStability.Text)) OrElse (EnAStability.Text <> "" AndAlso Not IsNumeric(EnAStability.Text)) Then
                MsgBox("A valid quantity and amount must be entered.")
                Exit Sub

            End If
            RptSettings.Items(RptSettings.ItemLength) = CBStability.Text
            RptSettings.Quantity(RptSettings.ItemLength) = CInt(EnQStability.Text)
            If EnAStability.Text = "" Then
                RptSettings.Amount(RptSettings.ItemLength) = 0
            Else
                RptSettings.Amount(RptSettings.ItemLength) = CDbl(EnAStability.Text)
            End If
            RptSettings.Color(RptSettings.ItemLength) = CmStability.Text
            RptSettings.ItemLength = RptSettings.ItemLength + 1
        End If
        ' Same steps at the next free slot.
        If CBFlexBar.Checked Then
            '
            ' is the Q value a number?
            '
            If Not (IsNumber(EnQFlexBar.Text)) OrElse (EnAFlexBar.Text <> "" AndAlso Not IsNumeric(EnAFlexBar.Text)) Then
                MsgBox("A valid quantity and amount must be entered.")
                Exit Sub

            End If
            RptSettings.Items(RptSettings.ItemLength) = CBFlexBar.Text
            RptSettings.Quantity(RptSettings.ItemLength) = CInt(EnQFlexBar.Text)
            If EnAFlexBar.Text = "" Then
                RptSettings.Amount(RptSettings.ItemLength) = 0
            Else
                RptSettings.Amount(RptSettings.ItemLength) = CDbl(EnAFlexBar.Text)
            End If
            RptSettings.Color(RptSettings.ItemLength) = CmFlexBar.Text
            RptSettings.ItemLength = RptSettings.ItemLength + 1
        End If
        ' Same checks as the rows above, but this row has no colour list.
        If CBProg.Checked Then
            '
            ' is the Q value a number?
            '
            If Not (IsNumber(EnQProg.Text)) OrElse (EnAProg.Text <> "" AndAlso Not IsNumeric(EnAProg.Text)) Then
                MsgBox("A valid quantity and amount must be entered.")
                Exit Sub
            End If
            RptSettings.Items(RptSettings.ItemLength) = CBProg.Text
            RptSettings.Quantity(RptSettings.ItemLength) = CInt(EnQProg.Text)
            If EnAProg.Text = "" Then
                RptSettings.Amount(RptSettings.ItemLength) = 0
            Else
                RptSettings.Amount(RptSettings.ItemLength) = CDbl(EnAProg.Text)
            End If
            ' An explicit empty colour fills this row's Color slot, as for the other rows that
            ' have no list.
            RptSettings.Color(RptSettings.ItemLength) = ""
            RptSettings.ItemLength = RptSettings.ItemLength + 1

        End If
        ' Same steps as the colour rows above, at the next free slot.
        If CBHand.Checked Then
            '
            ' is the Q value a number?
            '
            If Not (IsNumber(EnQHand.Text)) OrElse (EnAHand.Text <> "" AndAlso Not IsNumeric(EnAHand.Text)) Then
                MsgBox("A valid quantity and amount must be entered.")
                Exit Sub
            End If
            RptSettings.Items(RptSettings.ItemLength) = CBHand.Text
            RptSettings.Quantity(RptSettings.ItemLength) = CInt(EnQHand.Text)
            If EnAHand.Text = "" Then
                RptSettings.Amount(RptSettings.ItemLength) = 0
            Else
                RptSettings.Amount(RptSettings.ItemLength) = CDbl(EnAHand.Text)
            End If
            RptSettings.Color(RptSettings.ItemLength) = CmHand.Text
            RptSettings.ItemLength = RptSettings.ItemLength + 1

        End If
        ' Same steps at the next free slot, with the colour taken from this row's six-choice list.
        If CBWeight.Checked Then
            '
            ' is the Q value a number?
            '
            If Not (IsNumber(EnQWeight.Text)) OrElse (EnAWeight.Text <> "" AndAlso Not IsNumeric(EnAWeight.Text)) Then
                MsgBox("A valid quantity and amount must be entered.")
                Exit Sub
            End If
            RptSettings.Items(RptSettings.ItemLength) = CBWeight.Text
            RptSettings.Quantity(RptSettings.ItemLength) = CInt(EnQWeight.Text)
            If EnAWeight.Text = "" Then
                RptSettings.Amount(RptSettings.ItemLength) = 0
            Else
                RptSettings.Amount(RptSettings.ItemLength) = CDbl(EnAWeight.Text)
            End If
            RptSettings.Color(RptSettings.ItemLength) = CmWeight.Text
            RptSettings.ItemLength = RptSettings.ItemLength + 1
        End If
        ' No colour list on this row; an empty colour is stored below.
        If CBMat.Checked Then
            '
            ' is the Q value a number?
            '
            If Not (IsNumber(EnQMat.Text)) OrElse (EnAMat.Text <> "" AndAlso Not IsNumeric(EnAMat.Text)) Then
                MsgBox("A valid quantity and amount must be entered.")
                Exit Sub
            End If
            RptSettings.Items(RptSettings.ItemLength) = CBMat.Text
            RptSettings.Quantity(RptSettings.ItemLength) = CInt(EnQMat.Text)
            If EnAMat.Text = "" Then
                RptSettings.Amount(RptSettings.ItemLength) = 0
            Else
                RptSettings.Amount(RptSettings.ItemLength) = CDbl(EnAMat.Text)
            End If
            RptSettings.Color(RptSettings.ItemLength) = ""
            RptSettings.ItemLength = RptSettings.ItemLength + 1
        End If
        ' The last four rows repeat the no-colour pattern: validate, store text, quantity and
        ' amount, then an empty colour.
        If CBGel.Checked Then
            '
            ' is the Q value a number?
            '
            If Not (IsNumber(EnQGel.Text)) OrElse (EnAGel.Text <> "" AndAlso Not IsNumeric(EnAGel.Text)) Then
                MsgBox("A valid quantity and amount must be entered.")
                Exit Sub
            End If
            RptSettings.Items(RptSettings.ItemLength) = CBGel.Text
            RptSettings.Quantity(RptSettings.ItemLength) = CInt(EnQGel.Text)
            If EnAGel.Text = "" Then
                RptSettings.Amount(RptSettings.ItemLength) = 0
            Else
                RptSettings.Amount(RptSettings.ItemLength) = CDbl(EnAGel.Text)
            End If
            RptSettings.Color(RptSettings.ItemLength) = ""
            RptSettings.ItemLength = RptSettings.ItemLength + 1
        End If
        ' Same no-colour steps at the next free slot.
        If CBRollOn.Checked Then
            '
            ' is the Q value a number?
            '
            If Not (IsNumber(EnQRollOn.Text)) OrElse (EnARollOn.Text <> "" AndAlso Not IsNumeric(EnARollOn.Text)) Then
                MsgBox("A valid quantity and amount must be entered.")
                Exit Sub
            End If
            RptSettings.Items(RptSettings.ItemLength) = CBRollOn.Text
            RptSettings.Quantity(RptSettings.ItemLength) = CInt(EnQRollOn.Text)
            If EnARollOn.Text = "" Then
                RptSettings.Amount(RptSettings.ItemLength) = 0
            Else
                RptSettings.Amount(RptSettings.ItemLength) = CDbl(EnARollOn.Text)
            End If
            RptSettings.Color(RptSettings.ItemLength) = ""
            RptSettings.ItemLength = RptSettings.ItemLength + 1
        End If
        ' Same no-colour steps at the next free slot.
        If CBSpray.Checked Then
            '
            ' is the Q value a number?
            '
            If Not (IsNumber(EnQSpray.Text)) OrElse (EnASpray.Text <> "" AndAlso Not IsNumeric(EnASpray.Text)) Then
                MsgBox("A valid quantity and amount must be entered.")
                Exit Sub
            End If
            RptSettings.Items(RptSettings.ItemLength) = CBSpray.Text
            RptSettings.Quantity(RptSettings.ItemLength) = CInt(EnQSpray.Text)
            If EnASpray.Text = "" Then
                RptSettings.Amount(RptSettings.ItemLength) = 0
            Else
                RptSettings.Amount(RptSettings.ItemLength) = CDbl(EnASpray.Text)
            End If
            RptSettings.Color(RptSettings.ItemLength) = ""
            RptSettings.ItemLength = RptSettings.ItemLength + 1
        End If
        ' Last row checked. After it, ItemLength holds the number of report lines.
        If CBProssage.Checked Then
            '
            ' is the Q value a number?
            '
            If Not (IsNumber(EnQProssage.Text)) OrElse (EnAProssage.Text <> "" AndAlso Not IsNumeric(EnAProssage.Text)) Then
                MsgBox("A valid quantity and amount must be entered.")
                Exit Sub
            End If
            RptSettings.Items(RptSettings.ItemLength) = CBProssage.Text
            RptSettings.Quantity(RptSettings.ItemLength) = CInt(EnQProssage.Text)
            If EnAProssage.Text = "" Then
                RptSettings.Amount(RptSettings.ItemLength) = 0
            Else
                RptSettings.Amount(RptSettings.ItemLength) = CDbl(EnAProssage.Text)
            End If
            RptSettings.Color(RptSettings.ItemLength) = ""
            RptSettings.ItemLength = RptSettings.ItemLength + 1
        End If
        ' Reached only when every ticked row passed, so a zero count here means no box was ticked
        ' at all.
        If RptSettings.ItemLength = 0 Then
            MsgBox("At least one item must be selected.", , Security.Title)
            Exit Sub
        End If
        ' Header fields are copied only after all rows are in, since any earlier exit abandons the
        ' settings object.
        RptSettings.IssuedBy = EnPractitioner.Text
        RptSettings.FacilityName = EnFacility.Text
        RptSettings.ClientName = EnClientName.Text
        ' The report takes its data from RptSettings, so the assignment must come before Run. Run
        ' builds the pages, and Document.Print then sends the finished document to the printer.
        Rpt = New rptReimburse
        Rpt.RptSettings = RptSettings
        Rpt.Run()
        Rpt.Document.Print()

    End Sub
    '
    ' Enable text box when checked
    '
    Private Sub CBElastic_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Ties the row's inputs to the check box state. Unchecking greys them out again but keeps
        ' whatever was typed, and Print skips unticked rows anyway.
        EnQElastic.Enabled = CBElastic.Checked
        EnAElastic.Enabled = CBElastic.Checked
        CmElastic.Enabled = CBElastic.Checked
        ' Focus moves to the quantity box only on checking, so the count can be typed at once.
        If CBElastic.Checked Then EnQElastic.Focus()
    End Sub
    ''' <summary>
    ''' Same switching for the tubing row, including its colour list.
    ''' </summary>
    Private Sub CBTube_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EnQTube.Enabled = CBTube.Checked
        EnATube.Enabled = CBTube.Checked
        CmTube.Enabled = CBTube.Checked
        If CBTube.Checked Then EnQTube.Focus()
    End Sub
    Private Sub CBLatex_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EnQLatex.Enabled = CBLatex.Checked
        EnALatex.Enabled = CBLatex.Checked
        CmLatex.Enabled = CBLatex.Checked
        If CBLatex.Checked Then EnQLatex.Focus()
    End Sub
    Private Sub CBBall_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EnQBall.Enabled = CBBall.Checked
        EnABall.Enabled = CBBall.Checked
        CmBall.Enabled = CBBall.Checked
        If CBBall.Checked Then EnQBall.Focus()
    End Sub
    Private Sub CBStability_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EnQStability.Enabled = CBStability.Checked
        EnAStability.Enabled = CBStability.Checked
        CmStability.Enabled = CBStability.Checked
        If CBStability.Checked Then EnQStability.Focus()
    End Sub
    Private Sub CBFlexBar_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EnQFlexBar.Enabled = CBFlexBar.Checked
        EnAFlexBar.Enabled = CBFlexBar.Checked
        CmFlexBar.Enabled = CBFlexBar.Checked
        If CBFlexBar.Checked Then EnQFlexBar.Focus()
    End Sub
    ''' <summary>
    ''' This row has no colour list, so only the two boxes are switched.
    ''' </summary>
    Private Sub CBProg_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EnQProg.Enabled = CBProg.Checked
        EnAProg.Enabled = CBProg.Checked
        If CBProg.Checked Then EnQProg.Focus()
    End Sub
    Private Sub CBHand_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EnQHand.Enabled = CBHand.Checked
        EnAHand.Enabled = CBHand.Checked
        CmHand.Enabled = CBHand.Checked
        If CBHand.Checked Then EnQHand.Focus()
    End Sub
    Private Sub CBWeight_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EnQWeight.Enabled = CBWeight.Checked
        EnAWeight.Enabled = CBWeight.Checked
        CmWeight.Enabled = CBWeight.Checked
        If CBWeight.Checked Then EnQWeight.Focus()
    End Sub
    ''' <summary>
    ''' No colour list on this row either, so only the two boxes are switched.
    ''' </summary>
    Private Sub CBMat_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EnQMat.Enabled = CBMat.Checked
        EnAMat.Enabled = CBMat.Checked
        If CBMat.Checked Then EnQMat.Focus()
    End Sub
    ''' <summary>
    ''' The last four handlers also switch only quantity and amount, matching rows built without a
    ''' colour list.
    ''' </summary>
    Private Sub CBGel_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EnQGel.Enabled = CBGel.Checked
        EnAGel.Enabled = CBGel.Checked
        If CBGel.Checked Then EnQGel.Focus()
    End Sub
    Private Sub CBRollOn_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EnQRollOn.Enabled = CBRollOn.Checked
        EnARollOn.Enabled = CBRollOn.Checked
        If CBRollOn.Checked Then EnQRollOn.Focus()
    End Sub
    Private Sub CBSpray_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EnQSpray.Enabled = CBSpray.Checked
        EnASpray.Enabled = CBSpray.Checked
        If CBSpray.Checked Then EnQSpray.Focus()
    End Sub
    Private Sub CBProssage_Checked(ByVal sender As System.Object, ByVal e As System.EventArgs)
        EnQProssage.Enabled = CBProssage.Checked
        EnAProssage.Enabled = CBProssage.Checked
        If CBProssage.Checked Then EnQProssage.Focus()
    End Sub
    Public Sub Undo() Implements ITab.Undo
    End Sub
    ''' <summary>
    ''' Has no body, so the form is reset only through the Clear button and PBClear_Click.
    ''' </summary>
    Public Sub Clear() Implements ITab.Clear
    End Sub
    ''' <summary>
    ''' When the tab sits on the form named FmBase, turns off and unchecks a fixed set of FBase menu
    ''' items, check boxes and toolbar buttons, so none of them is usable or shows as selected while
    ''' this tab refreshes the menu.
    ''' </summary>
    Public Sub RefreshMenu() Implements ITab.RefreshMenu
        ' On any other parent this returns at once and FBase is not touched.
        If Not (IsFBase) Then Exit Sub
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
            ' Toolbar buttons are addressed by position, so reordering TBarMain's buttons changes
            ' which ones this turns off.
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
            ' Each of these toolbar buttons is both disabled and released, so none stays shown as
            ' pressed.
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
        End With
    End Sub
    Public Sub MoveSearchRow(ByVal S As String, Optional ByVal Location As Short = -1) Implements ITab.MoveSearchRow
    End Sub
    ''' <summary>
    ''' Sizes the page to the given rectangle and centres the group box across it. On a page
    ''' narrower than 700 it also places the box a third of the free height down; otherwise it pins
    ''' the box 1 pixel from the top. Example: a 600 by 500 page with a 450 by 400 box gives Left 75
    ''' and Top CInt(100 / 3) = 33.
    ''' </summary>
    Public Sub Resize(ByVal R As System.Drawing.Rectangle) Implements ITab.Resize
        '
        ' Resize form a tab
        '
        Dim X As Integer, X1 As Integer
        Dim Y As Integer


        ' The page is resized first because the placement below reads TP.Width and TP.Height.
        TP.Size = R.Size

        X = (R.Width - 450) \ 2
        X1 = (R.Width - 750) \ 2

        If X < 0 Then X = 0
        If X1 < 0 Then X1 = 0
        If TP.Width < 700 Then
            ' CInt rounds halves to even, so a 601 wide page gives (601 - 450) / 2 = 75.5, which
            ' becomes 76.
            G.Left = CInt((TP.Width - G.Width) / 2)
            G.Top = CInt((TP.Height - G.Height) / 3)
        Else
            ' On wide pages only the horizontal position depends on the page; the vertical
            ' position stays fixed.
            G.Left = CInt((TP.Width - G.Width) / 2)
            G.Top = 1

        End If
    End Sub
    ''' <summary>
    ''' Returns Nothing, so this tab offers the host no button to use as its accept button.
    ''' </summary>
    Public Function GetAcceptButton() As System.Windows.Forms.Button Implements ITab.GetAcceptButton
        Dim B As Button
        B = Nothing
        GetAcceptButton = B
    End Function
    ''' <summary>
    ''' Replaces the stored exercise set with the one the host passes, the same field the
    ''' constructor sets.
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
