''' <summary>
''' Keeps an ordered list of repetition and weight pairs, one per pyramid step, with helpers that
''' append steps, read each value by position, and copy the whole list element by element.
''' </summary>
Public Class CPyramid : Implements ICloneable

    Public Repetitions As Short
    Public Weight As Short

    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim Pyramid As New CPyramid(Repetitions, Weight)
        Return Pyramid
    End Function

    Public Sub New(Reps As Short, WeightAmt As String)
        Repetitions = Reps
        Weight = WeightAmt
    End Sub

End Class

Public Class CPyramids : Inherits CollectionBase : Implements ICloneable

    Public Sub New()
        MyBase.New()
    End Sub

    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim Pyramids As New CPyramids
        ' Clones each entry as well, so editing the copy's pyramids leaves this list's objects
        ' unchanged.
        For i As Integer = 0 To List.Count - 1
            Pyramids.List.Add(List(i).Clone)
        Next
        Return Pyramids
    End Function

    Public Function AddPyramid(Reps As Short, Weight As Short) As CPyramid
        Dim NewPyramid As New CPyramid(Reps, Weight)
        ' Inserting at the current count appends, so steps keep the order in which they were
        ' added.
        List.Insert(List.Count, NewPyramid)
        Return NewPyramid
    End Function

    Public Function GetReps(PNum As Short) As Short
        ' PNum is a zero-based position in the list, so 0 reads the first step added.
        GetReps = List(PNum).Repetitions
    End Function

    Public Function GetWeight(PNum As Short) As Short
        GetWeight = List(PNum).Weight
    End Function

End Class
