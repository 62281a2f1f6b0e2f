''' <summary>
''' Holds a user's name, id and type code; ToString shows the name, adding " (Administrator)" when
''' the type is "A".
''' </summary>
Public Class CUser
    Public UserName As String
    Public UserId As String
    Public UserType As String


    Public Overrides Function ToString() As String
        Dim RetStr As String = ""

        RetStr = UserName
        If UserType = "A" Then
            RetStr = RetStr & " (Administrator)"
        End If

        Return RetStr
    End Function
End Class
