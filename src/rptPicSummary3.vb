''' <summary>
''' The exercise summary with thumbnails, two to a row, laid out as rptPicSummary lays out five.
''' </summary>
Public Class rptPicSummary3
    Inherits rptPicSummary

    Public Sub New()
        MyBase.New(2, 3.875!, 3.2!, 9)
    End Sub
End Class
