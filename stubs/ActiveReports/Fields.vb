' Stand-in for the report data fields: named values filled from DataSource rows or set in FetchData.
Namespace GrapeCity.ActiveReports.Data

    Public Class Field
        Public Property Name As String
        Public Property Value As Object
        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class FieldCollection
        Inherits System.Collections.ObjectModel.KeyedCollection(Of String, Field)
        Public Sub New()
            MyBase.New(StringComparer.OrdinalIgnoreCase)
        End Sub
        Protected Overrides Function GetKeyForItem(item As Field) As String
            Return item.Name
        End Function
        Public Overloads Function Add(name As String) As Field
            Dim f As New Field(name)
            Add(f)
            Return f
        End Function
    End Class

End Namespace
