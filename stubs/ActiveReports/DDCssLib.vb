' Stand-in for the report style sheet classes: named CSS-like rules, kept as text.
Namespace DDCssLib

    Public Class StyleSheetRule
        Public Property Text As String
        Public Property Name As String
        Public Property BaseName As String
        Public Sub New(text As String, name As String, Optional baseName As String = "")
            Me.Text = text : Me.Name = name : Me.BaseName = baseName
        End Sub
    End Class

    Public Class StyleSheet
        Inherits System.Collections.ObjectModel.Collection(Of StyleSheetRule)

        ''' <summary>A rule's text with its base rules' text before it ("" when absent).</summary>
        Friend Function RuleText(name As String) As String
            Dim r = Me.FirstOrDefault(Function(x) String.Equals(x.Name, name, StringComparison.OrdinalIgnoreCase))
            If r Is Nothing Then Return ""
            Return If(r.BaseName <> "" AndAlso r.BaseName <> name, RuleText(r.BaseName) & ";", "") & r.Text
        End Function
    End Class

End Namespace
