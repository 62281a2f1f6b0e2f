' Declares the main form's designer-created controls and the state fields it carries between
' events. The controls are menu items, toolbar buttons, check boxes, an image viewer, a text
' control with a spell checker, and a refresh timer. The constructor must build the controls
' before it aliases a menu item under a second name. Dispose releases the designer's component
' container and then the base form. Option Strict Off allows late binding and implicit narrowing
' conversions anywhere in this class, and Option Explicit On still requires every variable to be
' declared.
Option Strict Off
Option Explicit On
Imports Leadtools.WinForms
Imports BscU.ZipCompression.Package
Imports System.Threading
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win
Imports System.Web
Imports TXTextControl

Partial Friend Class FmBase
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
	''' <summary>
	''' The order is required: InitializeComponent creates every control field, so any code that
	''' reads those fields must follow that call.
	''' </summary>
	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
		' The alias has to be set after InitializeComponent, because before it the right-hand
		' field is still Nothing and the alias would stay Nothing. Afterwards both names point to
		' the same MenuItem instance.
		ABTelsatecTabs = ABTherabandTabs ' one menu item: the designer creates it under this name
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		' The component container is released only when Disposing is True. It is skipped when the
		' call comes from finalization, where managed objects may already be gone.
		If Disposing Then
			' components can be Nothing if no designer component needed the container, so it is
			' checked before use.
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		' Runs on both paths so the base form always frees its own window resources.
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Public fields can be reached from outside the form, while the Friend fields below stay
	''' within the assembly.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' WithEvents lets handler methods attach to these items through Handles clauses, and
	''' reassigning such a field moves those handlers to the new object.
	''' </summary>
	Public WithEvents ABClear As System.Windows.Forms.MenuItem
	Public WithEvents ABSetup As System.Windows.Forms.MenuItem
	Public WithEvents ABHolder As System.Windows.Forms.MenuItem
	Public MainMenu1 As System.Windows.Forms.MainMenu
	Friend WithEvents LSelected As System.Windows.Forms.Label
	Friend WithEvents ImPic As Leadtools.WinForms.RasterImageViewer
	Friend WithEvents ABMaintainTabs As System.Windows.Forms.MenuItem
	Friend WithEvents PLine As System.Windows.Forms.Panel
	Friend WithEvents CBAnatomical As System.Windows.Forms.CheckBox
	Friend WithEvents LSearchOptions As System.Windows.Forms.Label
	Friend WithEvents CBPics As System.Windows.Forms.CheckBox
	Friend WithEvents CBCommon As System.Windows.Forms.CheckBox
	Friend WithEvents CBPicNames As System.Windows.Forms.CheckBox
	Friend WithEvents CBList As System.Windows.Forms.CheckBox
	Friend WithEvents CBTabs As System.Windows.Forms.CheckBox
	Friend WithEvents CBVisual As System.Windows.Forms.CheckBox
	Friend WithEvents LSearch As System.Windows.Forms.Label
	Friend WithEvents TBarMain As System.Windows.Forms.ToolBar
	Friend WithEvents MMSelect As System.Windows.Forms.ContextMenu
	Friend WithEvents ABWarmup As System.Windows.Forms.MenuItem
	Friend WithEvents ABWorkout As System.Windows.Forms.MenuItem
	Friend WithEvents ABCoolDown As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem7 As System.Windows.Forms.MenuItem
	Friend WithEvents ABViewEdit As System.Windows.Forms.MenuItem
	Friend WithEvents ABRemove As System.Windows.Forms.MenuItem
	Friend WithEvents ABMoveUp As System.Windows.Forms.MenuItem
	Friend WithEvents ABMoveDown As System.Windows.Forms.MenuItem
	Friend WithEvents CmPerPage As System.Windows.Forms.ComboBox
	Friend WithEvents ABHolder7 As System.Windows.Forms.MenuItem
	Friend WithEvents ABPrintManual As System.Windows.Forms.MenuItem
	Friend WithEvents BBClear As System.Windows.Forms.ToolBarButton
	Friend WithEvents BBPrint As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
	Friend WithEvents BBSettings As System.Windows.Forms.ToolBarButton
	Friend WithEvents BBExit As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
	Friend WithEvents BBAddExercise As System.Windows.Forms.ToolBarButton
	Friend WithEvents BBAddProtocol As System.Windows.Forms.ToolBarButton
	Friend WithEvents BBAddTopic As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
	Friend WithEvents BBLastProgram As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
	Friend WithEvents BBClientReport As System.Windows.Forms.ToolBarButton
	Friend WithEvents BBProtocolReport As System.Windows.Forms.ToolBarButton
	Friend WithEvents BBExerciseReport As System.Windows.Forms.ToolBarButton
	Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
	Friend WithEvents BBStaff As System.Windows.Forms.ToolBarButton
	Friend WithEvents BBLists As System.Windows.Forms.ToolBarButton
	Friend WithEvents BBArchive As System.Windows.Forms.ToolBarButton
	Friend WithEvents BBRestoreExercise As System.Windows.Forms.ToolBarButton
	Friend WithEvents BBRestoreProtocol As System.Windows.Forms.ToolBarButton
	Friend WithEvents BBDefaults As System.Windows.Forms.ToolBarButton
	Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
	Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
	Friend WithEvents BBHelp As System.Windows.Forms.ToolBarButton
	Friend WithEvents BBWeb As System.Windows.Forms.ToolBarButton
	Friend WithEvents BBTechSupport As System.Windows.Forms.ToolBarButton
	Friend WithEvents ABWeb As System.Windows.Forms.MenuItem
	Friend WithEvents ABTechSupport As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
	Friend WithEvents ImIcons As System.Windows.Forms.ImageList
	Friend WithEvents ABReview As System.Windows.Forms.MenuItem
	Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
	Friend WithEvents EnTip As Infragistics.Win.UltraWinEditors.UltraTextEditor
	Friend WithEvents ABCompare As System.Windows.Forms.MenuItem
	Friend WithEvents ABPictureReview As System.Windows.Forms.MenuItem
	Friend WithEvents TxSpell As TXTextControl.Proofing.TXSpellChecker
	Friend WithEvents ABVidEMR As System.Windows.Forms.MenuItem
	Friend WithEvents ABVidEMR2 As System.Windows.Forms.MenuItem
	Friend WithEvents TX As TXTextControl.TextControl
	''' <summary>
	''' Being WithEvents, its Tick event can be handled through a Handles clause.
	''' </summary>
	Friend WithEvents TimerRefresh As System.Windows.Forms.Timer
	Friend WithEvents ABAlsatix As System.Windows.Forms.MenuItem
	Friend WithEvents ABTabsLine As System.Windows.Forms.MenuItem
#End Region

	Public IsInitializing As Boolean = True

	''' <summary>
	''' Both tab fields start as Nothing, so any use before assignment raises
	''' NullReferenceException.
	''' </summary>
	Friend CTabs As CTabs = Nothing
	Friend CTabs2 As CTabs = Nothing
	''' <summary>
	''' Has no initializer, so it is Nothing until assigned.
	''' </summary>
	Friend CPicSelect As CPicSelect

	''' <summary>
	''' Exercises and LastExercises are separate references, and both start as Nothing. Assigning
	''' one does not set the other.
	''' </summary>
	Public Exercises As CExercises

	Public LastExercises As CExercises

	''' <summary>
	''' Starts at zero until a value is assigned.
	''' </summary>
	Public ClientId As Integer = 0

	''' <summary>
	''' Private, so only code inside this class can read or change it.
	''' </summary>
	Private Logout As Boolean = False

	''' <summary>
	''' Unlike the designer menu items, this one is neither WithEvents nor created in
	''' InitializeComponent. Its events must therefore be wired with AddHandler rather than Handles,
	''' and it is Nothing until assigned.
	''' </summary>
	Private ABUser As System.Windows.Forms.MenuItem
End Class
