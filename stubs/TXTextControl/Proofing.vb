' Stand-in for TX Text Control's spell checker (TXTextControl.Proofing). No served package does spell checking here: it reports no misspelling.
Namespace TXTextControl.Proofing

    Public Class TXSpellChecker
        Inherits System.ComponentModel.Component
        Public ReadOnly Property Dictionaries As New DictionaryCollection
        Public Sub New()
            Dictionaries.Add(New SpellDictionary) ' the checker's own built-in dictionary
        End Sub
    End Class

    Public Class SpellDictionary
        Public Property IsSpellCheckingEnabled As Boolean = True
    End Class

    Public Class OpenOfficeDictionary
        Inherits SpellDictionary
        Public ReadOnly Property DictionaryPath As String
        Public Sub New(path As String)
            DictionaryPath = path
        End Sub
    End Class

    Public Class DictionaryCollection
        Private ReadOnly list As New List(Of SpellDictionary)
        Default Public ReadOnly Property Item(index As Integer) As SpellDictionary
            Get
                Return list(index)
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property
        Public Sub Add(d As SpellDictionary)
            list.Add(d)
        End Sub
    End Class

End Namespace

Namespace TXTextControl.DocumentServer
    ' Imported by the program; nothing from it is used.
    Friend Module DocumentServerNamespace
    End Module
End Namespace
