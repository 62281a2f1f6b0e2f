' Holds an UltraCheckEditor and a copy of its Enabled value taken at construction; later changes
' to the editor don't update that copy.
Imports System.Windows.Forms
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinEditors

Public Class CCB

    Public CB As UltraCheckEditor
    Public Enabled As Boolean

    Public Sub New(ByVal C As UltraCheckEditor)

        CB = C

        Enabled = CB.Enabled

    End Sub

End Class
