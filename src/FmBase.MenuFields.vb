' Declares some of the form's controls: a list box and six menu items. All are public and
' WithEvents, so event handlers anywhere in the partial class can attach to them through Handles
' clauses.
Imports System.Environment
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Windows.Forms.ComponentModel.Com2Interop
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinListView
Imports GrapeCity.ActiveReports
Imports GrapeCity.ActiveReports.Document.Section
Imports GrapeCity.ActiveReports.Export.Pdf
Imports TXTextControl
Imports TXSpell
Imports Zentemex.ClassLibrary
Imports Zentemex.unvell.ReoGrid

Partial Friend Class FmBase
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

	''' <summary>
	''' Because the field is WithEvents, assigning a new control to it moves Handles-bound handlers
	''' to that instance, and assigning Nothing detaches them.
	''' </summary>
	Public WithEvents LBSelect As System.Windows.Forms.ListBox
	Public WithEvents ABAddExercise As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' The numbered suffixes are separate fields, not an array, so each menu item is referenced by
    ''' its own name.
    ''' </summary>
    Public WithEvents ABSearchList0 As System.Windows.Forms.MenuItem
    Public WithEvents ABSearchList1 As System.Windows.Forms.MenuItem
    Public WithEvents ABSearchList2 As System.Windows.Forms.MenuItem
    Public WithEvents ABSearchScreen0 As System.Windows.Forms.MenuItem
    Public WithEvents ABSearchScreen1 As System.Windows.Forms.MenuItem
#End Region


End Class
