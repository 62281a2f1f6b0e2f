' Windows Forms dialog class holding OK, Cancel and Help buttons, a tab control and several
' Boolean state flags, which releases its designer-created components when disposed.
Partial Friend Class FmSet
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents PBHelp As System.Windows.Forms.Button
    Public WithEvents PBCancel As System.Windows.Forms.Button
    Public WithEvents PBOK As System.Windows.Forms.Button
    Friend WithEvents TBMain As Infragistics.Win.UltraWinTabControl.UltraTabControl

    Public MailSet As Boolean = False
    Private LoadFlag As Boolean = True
    Private SkipFlag As Boolean = False
    Private RestartFlag As Boolean = False

    Private TP As TabPage

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Components are released only on an explicit Dispose call, not when Disposing is False
        ' during finalization.
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

End Class
