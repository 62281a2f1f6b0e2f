' Adds four Infragistics check-box editor fields to the FmView form class.
Imports System.Data.OleDb
Imports Leadtools.WinForms
Imports Leadtools
Imports Infragistics.Win.FormattedLinkLabel
Imports Infragistics.Win.UltraWinEditors

Partial Friend Class FmView
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets Handles clauses in this class bind to these editors' events, and assigning a
    ''' new editor to a field moves those handlers to it.
    ''' </summary>
    Public WithEvents CBUse As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Public WithEvents CBRest As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Public WithEvents CBHold As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Public WithEvents CBRate As Infragistics.Win.UltraWinEditors.UltraCheckEditor

End Class
