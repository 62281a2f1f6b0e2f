' Holds part of a print form: a Dispose override that releases the designer's component container,
' control fields declared WithEvents so Handles clauses in the class can bind to their events, a
' constructor that builds those controls, and form-level state fields with initial values.
' InitializeComponent must run before any control field is used.
Option Explicit On

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.FormattedLinkLabel
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinEditors
Imports TXTextControl
Imports GrapeCity.ActiveReports.Data

Partial Friend Class FmPrint
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' The component container is released only when Disposing is True, which is the explicit
        ' Dispose path rather than finalization; the base call still runs in both cases.
        If Disposing Then
            ' The container stays Nothing when no container-owned components were created, so this
            ' check prevents a NullReferenceException.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Always reached, so the base form releases its own handle and child controls after the
        ' container.
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can bind to this tooltip's events.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CMLanguage As System.Windows.Forms.ComboBox
    Public WithEvents LDailyNotes As System.Windows.Forms.Label
    Public WithEvents LIssuedBy As System.Windows.Forms.Label
    Public WithEvents LLanguage As System.Windows.Forms.Label
    Public WithEvents PBPrint As System.Windows.Forms.Button
    Public WithEvents PBEmail As System.Windows.Forms.Button
    Public WithEvents PBPreview As System.Windows.Forms.Button
    Public WithEvents PBSave As System.Windows.Forms.Button
    Public WithEvents PBCancel As System.Windows.Forms.Button
    Public WithEvents PBHelp As System.Windows.Forms.Button
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GReports As System.Windows.Forms.GroupBox
    Friend WithEvents CBExercise1 As System.Windows.Forms.CheckBox
    Friend WithEvents CBExercise3 As System.Windows.Forms.CheckBox
    Friend WithEvents CBExercise6 As System.Windows.Forms.CheckBox
    Friend WithEvents CBExercise9 As System.Windows.Forms.CheckBox
    Friend WithEvents CBExercise12 As System.Windows.Forms.CheckBox
    Friend WithEvents GOptions As System.Windows.Forms.GroupBox
    Public WithEvents LGridStartDate As System.Windows.Forms.Label
    Public WithEvents LGridDays As System.Windows.Forms.Label
    Friend WithEvents GPictures As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents PBDelete As System.Windows.Forms.Button
    Public WithEvents PBView As System.Windows.Forms.Button
    Public WithEvents PBPyramids As System.Windows.Forms.Button
    Public WithEvents PBTargetHeartRate As System.Windows.Forms.Button
    Public WithEvents PBStock As System.Windows.Forms.Button
    Friend WithEvents CBAerobics As System.Windows.Forms.CheckBox
    Public WithEvents PBRemovePyramids As System.Windows.Forms.Button
    Public WithEvents PBExport As System.Windows.Forms.Button
    Friend WithEvents CmLogo As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LClientComment As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents TX As TXTextControl.TextControl

#Region "Constructor"

    ''' <summary>
    ''' Each control field is Nothing until InitializeComponent creates and assigns it, so any setup
    ''' that touches controls must come after this call.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#Region "Variables"

    ''' <summary>
    ''' Has no initializer, so it is Nothing until assigned.
    ''' </summary>
    Public Exercises As CExercises
    Public PrintBlank As Boolean = False
    Public ToPage As Short = 0
    Public ClientId As Integer = 0
    ''' <summary>
    ''' Created with the form, so it is never Nothing, but it starts with no columns or rows.
    ''' </summary>
    Private GridData As New DataTable
    ''' <summary>
    ''' Starts at -1 rather than the default 0 for Short, so -1 can be told apart from a real 0.
    ''' </summary>
    Private LoadFlag As Short = -1
    Private LoadFlag2 As Short = -1
    Private CancelTab As Boolean = False
    Private GridExercise As Short = -1

#End Region

End Class
