''' <summary>
''' Holds one name and value pair that the stored-procedure methods add to a command.
''' </summary>
Public Class CADOParameter

    Public Name As String
    Public Value As Object

    Public Sub New(ByVal N As String, ByVal V As Object)

        Name = N
        Value = V

    End Sub

End Class
