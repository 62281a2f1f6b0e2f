Partial Friend Class FmSet
    Inherits System.Windows.Forms.Form

    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents RBReps As Infragistics.Win.UltraWinEditors.UltraOptionSet
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents CBTimeout As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Public WithEvents CBPassword As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Public WithEvents CBSend As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Public WithEvents CBAuth As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Public WithEvents CBBubble As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents EnGridDate As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents LLanguage As System.Windows.Forms.Label
    Public WithEvents CMLanguage As System.Windows.Forms.ComboBox
    Public WithEvents CBAutocomplete As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Public WithEvents CBForce As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Public WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents EnRepetitions As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents EnSets As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents EnWeightPercent As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents EnRepPercent As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents EnTimeout As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents EnForce As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Friend WithEvents EnBackupDays As Infragistics.Win.FormattedLinkLabel.UltraFormattedTextEditor
    Public WithEvents PBConvertEx As System.Windows.Forms.Button
    Public WithEvents CBRefresh As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Public WithEvents EnCerner As System.Windows.Forms.TextBox
    Public WithEvents CBCerner As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents TPMaster As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
End Class
