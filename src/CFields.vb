''' <summary>
''' Builds the SQL literal text for one field's Value based on FieldType: numbers and booleans go in
''' bare, dates go between # marks, and other types go in single quotes through DBQuote. DBNull
''' gives Null, but a field of another type with AllowDBNull False gets a quoted space, and so does
''' its empty value.
''' </summary>
Public Class CFields

    Public Value As Object
    Public Count As Short
    Public Name As String

    Public FieldType As Type
    Public AllowDBNull As Boolean

    Public Function ValueType() As String
        Select Case FieldType.ToString
            Case "System.Double", "System.Int32", "System.Int16", "System.Boolean"
                If IsDBNull(Value) Then
                    Return "Null"
                Else
                    Return CStr(Value)
                End If

            Case "System.DateTime"
                If IsDBNull(Value) Then
                    Return "Null"
                Else
                    Return "#" & GetProperDate(CStr(Value), False) & "#"
                End If

            Case Else
                If IsDBNull(Value) And AllowDBNull = False Then
                    Return "' '"
                ElseIf IsDBNull(Value) And AllowDBNull = True Then
                    Return "Null"
                Else
                    If Len(Value) = 0 And AllowDBNull = False Then
                        Return "' '"
                    Else
                        ValueType = "'" & DBQuote(CStr(Value)) & "'"

                        ' When the SQLServer setting is True, every # in the quoted text becomes
                        ' "Number ", so 'Apt #4' turns into 'Apt Number 4'.
                        If GetReg("SQLServer", "False") = "True" Then
                            ValueType = Replace(ValueType, "#", "Number ")
                        End If
                        Exit Function
                    End If
                End If

        End Select
    End Function

End Class
