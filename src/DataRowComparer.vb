''' <summary>
''' Orders rows ascending by their "CriteriaOrder" field, read through late binding.
''' </summary>
Friend Class DataRowComparer
    Implements Collections.IComparer

    Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare

        ' A negative difference puts x first, and zero ranks both rows equal.
        Compare = x("CriteriaOrder") - y("CriteriaOrder")

    End Function

End Class
