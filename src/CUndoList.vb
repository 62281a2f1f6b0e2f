' Holds objects in insertion order; CheckBoxes casts each to CCB and checks its CB, so every item
' must be a CCB.
Option Strict Off
Option Explicit On

Public Class CUndoList
    Inherits CollectionBase
    Public Sub Add(ByRef O As Object)
        List.Add(O)
    End Sub

    Public Sub CheckBoxes()
        Dim O As CCB

        For Each O In List
            O.CB.Checked = True
        Next
    End Sub

    Public Function GetItemIndex(ByVal i As Long) As Object
        Return (List.Item(i))
    End Function


End Class
