''' <summary>
''' A collection of CADOParameter objects; Add wraps a name and value and appends it, so the list
''' keeps the order of the calls.
''' </summary>
Public Class CADOParameters
    Inherits CollectionBase

    Public Sub Add(ByVal Name As String, ByVal Value As Object)
        Dim Parameter As CADOParameter

        Parameter = New CADOParameter(Name, Value)

        List.Add(Parameter)

    End Sub

End Class
