''' <summary>
''' Holds a named entry with a tab id and three module numbers; the constructor sets each module
''' number to -1.
''' </summary>
Public Class CDDValue

    Public Property Name As String
    Public Property TabId As Int16


    Public Property Module0 As Int16
    Public Property Module1 As Int16
    Public Property Module2 As Int16

    Public Sub New()
        Module0 = -1
        Module1 = -1
        Module2 = -1
    End Sub
    ''' <summary>
    ''' Any default string conversion of this object yields Name alone.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Name
    End Function
End Class
