''' <summary>
''' Twelve exercises a page, four to a row, laid out as RPExercises9 lays out nine.
''' </summary>
Public Class RPExercises12
    Inherits RPExercises9

    Public Sub New()
        MyBase.New(4, 1.9375!, 2.95!, 1.5!)
    End Sub
End Class
