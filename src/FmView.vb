' Declares the designer-side half of a form: the constructor calls InitializeComponent, Dispose
' releases the component container and then the form, and the fields hold the text boxes, combo
' boxes, buttons, image viewers, tab pages and formatted editors together with the flags and texts
' used by the rest of the partial class. Most controls are declared WithEvents so handlers
' elsewhere in the class can attach to them with Handles clauses. Public fields expose these
' controls and flags to code outside the class.
Partial Friend Class FmView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every control field below is Nothing until something assigns it, so InitializeComponent is
    ''' called first, before any other code in the form can reach the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call; from the finalizer it is False, and
        ' other managed objects must not be touched then. The Nothing check covers a form whose
        ' container was never created.
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in both cases, so the form's own resources are released even when the
        ' container is skipped.
        MyBase.Dispose(Disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Without WithEvents, no Handles clause can bind to this tooltip, so any event wiring for it
    ''' would have to use AddHandler.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip

    Public WithEvents EnUse As System.Windows.Forms.TextBox
    Public WithEvents CmRate As System.Windows.Forms.ComboBox
    Public WithEvents EnEnglishSpecial As System.Windows.Forms.TextBox
    Public WithEvents EnEnglishText As System.Windows.Forms.TextBox
    Public WithEvents CMLanguage As System.Windows.Forms.ComboBox
    Public WithEvents CmTimes As System.Windows.Forms.ComboBox
    Public WithEvents FOptions As System.Windows.Forms.GroupBox
    Public WithEvents CmRepetitions As System.Windows.Forms.ComboBox
    Public WithEvents CmWeight As System.Windows.Forms.ComboBox
    Public WithEvents CmHold As System.Windows.Forms.ComboBox
    Public WithEvents CmRest As System.Windows.Forms.ComboBox
    Public WithEvents PBBack As System.Windows.Forms.Button
    Public WithEvents PBNext As System.Windows.Forms.Button
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents LExerciseNumber As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Line1 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LNoPicture As System.Windows.Forms.Label
    ''' <summary>
    ''' One image viewer among several on this form; the others follow further down.
    ''' </summary>
    Friend WithEvents ExPicture As Leadtools.WinForms.RasterImageViewer
    Public WithEvents PBOk As System.Windows.Forms.Button
    Public WithEvents PBCancel As System.Windows.Forms.Button
    Public WithEvents PBDelete As System.Windows.Forms.Button
    Public WithEvents PBCopy As System.Windows.Forms.Button
    Public WithEvents PBModify As System.Windows.Forms.Button
    Public WithEvents PBCriteria As System.Windows.Forms.Button
    Public WithEvents PBRestore As System.Windows.Forms.Button
    Public WithEvents PBSave As System.Windows.Forms.Button
    Friend WithEvents PBHelp As System.Windows.Forms.Button
    Public WithEvents PBPyramids As System.Windows.Forms.Button
    Public WithEvents PBRemovePyramids As System.Windows.Forms.Button
    Public WithEvents LPyramids1 As System.Windows.Forms.Label
    Public WithEvents LPyramids2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    ''' <summary>
    ''' The tab control and its shared-controls page hold the two picture tabs declared next.
    ''' Controls on the shared page are shown on every tab.
    ''' </summary>
    Friend WithEvents TBPic As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents TPLineDrawing As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents TPColor As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents LCNoPicture As System.Windows.Forms.Label
    Friend WithEvents ImageD As Leadtools.WinForms.RasterImageViewer
    Friend WithEvents ImageC As Leadtools.WinForms.RasterImageViewer
    Friend WithEvents ImageB As Leadtools.WinForms.RasterImageViewer
    Friend WithEvents ImageA As Leadtools.WinForms.RasterImageViewer
    Friend WithEvents EnText As TXTextControl.TextControl
    Friend WithEvents EnSpecial As TXTextControl.TextControl
    Friend WithEvents EnRest As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents EnHold As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents EnRate As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents EnRate2 As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents EnSets As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents EnRepetitions As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents ExPictureLeft As Leadtools.WinForms.RasterImageViewer
    Friend WithEvents Label11 As System.Windows.Forms.Label

    ''' <summary>
    ''' Public, so code outside the form can assign the exercise before showing it.
    ''' </summary>
    Public Exercise As CExercise
    Public TranslateFlag As Boolean = False
    Public AddFlag As Boolean = False
    Public ForceSaveFlag As Boolean = False
    Public DeleteFlag As Boolean = False
    ''' <summary>
    ''' The only flag here that starts True, so it stays True unless code sets it to False.
    ''' </summary>
    Public CancelFlag As Boolean = True
    Public IsProtocol As Boolean = False
    Public ReviewFlag As Boolean = False
    Public PicReviewFlag As Boolean = False
    Public TranslateReviewFlag As Boolean = False
    Public ExerciseText As String
    Public SpecialText As String
    ''' <summary>
    ''' Private and typed Double. It is visible only inside this partial class.
    ''' </summary>
    Private Changed As Double

    ''' <summary>
    ''' Private, with no initializer, so it stays Nothing until other code in the class assigns it.
    ''' </summary>
    Private DsTranslate As CADORecordset
    ''' <summary>
    ''' Starts at -1 rather than the Int16 default of 0, so any value the class assigns later can be
    ''' told apart from the initial one.
    ''' </summary>
    Private StartLanguage As Int16 = -1
End Class
