Option Strict Off
Option Explicit On

Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports Infragistics.Win.UltraWinTabControl
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports Microsoft.Win32

Partial Friend Class FmBase
    Inherits System.Windows.Forms.Form

End Class
