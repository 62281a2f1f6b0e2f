''' <summary>
''' The exercise summary with thumbnails, three to a row, laid out as rptPicSummary lays out five.
''' </summary>
Public Class rptPicSummary2
    Inherits rptPicSummary

    Public Sub New()
        MyBase.New(3, 2.583!, 2.2!, 9)
    End Sub
End Class
