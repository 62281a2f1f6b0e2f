''' <summary>
''' Holds a practitioner's name and short code, and shows the name wherever the object is converted
''' to text.
''' </summary>
Public Class CPractitioner

    Public Name As String
    Public Code As Short

    Public Overrides Function ToString() As String
        ToString = Name
    End Function

    Public Sub New(N As String, C As Short)
        Name = N
        Code = C
    End Sub

End Class
