Partial Class FmDef
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents GPediatrics As System.Windows.Forms.GroupBox
    Public WithEvents GCatagory As System.Windows.Forms.GroupBox
    Public WithEvents CmRate As System.Windows.Forms.ComboBox
    Public WithEvents CmRepetitions As System.Windows.Forms.ComboBox
    Public WithEvents CMHold As System.Windows.Forms.ComboBox
    Public WithEvents CMRest As System.Windows.Forms.ComboBox
    Public WithEvents CmTimes As System.Windows.Forms.ComboBox
    Public WithEvents GMain As System.Windows.Forms.GroupBox
    Public WithEvents CBRate As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Public WithEvents CBHold As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Public WithEvents CBRest As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents PBHelp As System.Windows.Forms.Button
    Public WithEvents PBCancel As System.Windows.Forms.Button
    Friend WithEvents PBSave As System.Windows.Forms.Button
    Friend WithEvents RBType As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents RBPedi As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents EnRest As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents EnHold As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents EnRepetitions As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents EnSets As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents EnRate2 As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents EnRate As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents RBCategory As Infragistics.Win.UltraWinEditors.UltraOptionSet
End Class
