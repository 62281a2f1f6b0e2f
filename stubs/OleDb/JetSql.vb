' Stands in for the Jet SQL dialect and value types of System.Data.OleDb: turns the Access SQL the program sends into SQLite SQL and reads SQLite values back as Jet would give them.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Partial Friend Module JetSql

        Private ReadOnly Tokens As New Regex("'(?:[^']|'')*'|#[^#]*#|\[[^\]]*\]|[A-Za-z_][A-Za-z0-9_]*|\s+|.", RegexOptions.Singleline)
        Private Const Iso As String = "yyyy-MM-dd HH:mm:ss"

        ' Rewrites only what SQLite would refuse or read differently: #date# literals and quoted
        ' m/d/y dates (Jet stores them as dates), True/False, bare Default and Primary columns,
        ' DISTINCTROW, UCase/LCase, Len, Left/Right/Mid, CStr, CDate('...'), and & or + joining
        ' strings. Table definitions pass unchanged.
        Public Function ToSqlite(ByVal S As String) As String
            If Regex.IsMatch(S, "^\s*(--|/\*|create\b)", RegexOptions.IgnoreCase) Then Return S
            Dim T As New List(Of String)
            For Each M As Match In Tokens.Matches(S)
                T.Add(M.Value)
            Next
            Return Emit(T, 0, T.Count)
        End Function

        Private Function Emit(ByVal T As List(Of String), ByVal A As Integer, ByVal B As Integer) As String
            Dim O As New StringBuilder
            Dim I As Integer = A
            While I < B
                Dim W As String = T(I), U As String = W.ToUpperInvariant
                Dim Nx As Integer = NextToken(T, I + 1, B)
                If W.Length > 1 AndAlso W.StartsWith("#") Then
                    O.Append(DateLiteral(W.Substring(1, W.Length - 2)))
                ElseIf W.StartsWith("'") AndAlso Regex.IsMatch(W, "^'\d{1,2}/\d{1,2}/\d{2,4}( \d{1,2}:\d\d(:\d\d)?( ?[AaPp][Mm])?)?'$") Then
                    O.Append(DateLiteral(W.Trim("'"c)))
                ElseIf Nx < B AndAlso T(Nx) = "(" AndAlso (U = "LEFT" OrElse U = "RIGHT" OrElse U = "MID" OrElse U = "CDATE" OrElse U = "CSTR") Then
                    Dim Args As New List(Of String), Depth As Integer = 0, St As Integer = Nx + 1, J As Integer = Nx + 1
                    While J < B
                        If T(J) = "(" Then Depth += 1
                        If T(J) = ")" Then
                            If Depth = 0 Then Exit While
                            Depth -= 1
                        End If
                        If T(J) = "," AndAlso Depth = 0 Then
                            Args.Add(Emit(T, St, J))
                            St = J + 1
                        End If
                        J += 1
                    End While
                    Args.Add(Emit(T, St, J))
                    Select Case U
                        Case "LEFT" : O.Append("substr(" & Args(0) & ", 1, " & Args(1) & ")")
                        Case "RIGHT" : O.Append("substr(" & Args(0) & ", length(" & Args(0) & ") - (" & Args(1) & ") + 1)")
                        Case "MID" : O.Append("substr(" & String.Join(", ", Args) & ")")
                        Case "CSTR" : O.Append("CAST(" & Args(0) & " AS TEXT)")
                        ' CDate of anything but a quoted literal is passed through as it is, with
                        ' none of the conversion to a date that Jet's CDate makes.
                        Case Else : O.Append(If(Args(0).Trim.StartsWith("'"), DateLiteral(Args(0).Trim.Trim("'"c)), Args(0)))
                    End Select
                    I = J
                Else
                    Select Case U
                        Case "TRUE" : W = "-1"
                        Case "FALSE" : W = "0"
                        Case "DEFAULT" : W = "[Default]"
                        Case "PRIMARY" : W = "[Primary]"
                        Case "DISTINCTROW" : W = "DISTINCT"
                        Case "UCASE" : W = "upper"
                        Case "LCASE" : W = "lower"
                        Case "LEN" : W = "length"
                        ' Jet's & treats Null as an empty string, but SQLite's || gives NULL when
                        ' either side is NULL, so joining a Null field gives Null here.
                        Case "&" : W = "||"
                        Case "+"
                            Dim Pv As Integer = I - 1
                            While Pv >= A AndAlso T(Pv).Trim = ""
                                Pv -= 1
                            End While
                            ' Only a + next to a quoted literal or CStr becomes ||, so + between
                            ' two text columns stays SQLite addition, whereas Jet joins them as
                            ' strings.
                            If (Pv >= A AndAlso T(Pv).StartsWith("'")) OrElse (Nx < B AndAlso (T(Nx).StartsWith("'") OrElse T(Nx).ToUpperInvariant = "CSTR")) Then W = "||"
                    End Select
                    O.Append(W)
                End If
                I += 1
            End While
            Return O.ToString
        End Function

        Private Function NextToken(ByVal T As List(Of String), ByVal I As Integer, ByVal B As Integer) As Integer
            While I < B AndAlso T(I).Trim = ""
                I += 1
            End While
            Return I
        End Function

        ' Jet reads #...# in US order first; the program also writes dates in the current culture.
        Private Function DateLiteral(ByVal S As String) As String
            Dim D As DateTime
            If Not DateTime.TryParse(S, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, D) AndAlso Not DateTime.TryParse(S, D) Then Throw New OleDbException("Syntax error in date in query expression '#" & S & "#'.")
            Return "'" & D.ToString(Iso, CultureInfo.InvariantCulture) & "'"
        End Function

        ' Values bound to parameters: Yes/No as -1/0 as Jet stores them, dates as ISO text.
        Public Function ToDb(ByVal V As Object) As Object
            If V Is Nothing Then Return DBNull.Value
            If TypeOf V Is Boolean Then Return If(CBool(V), -1, 0)
            If TypeOf V Is DateTime Then Return CDate(V).ToString(Iso, CultureInfo.InvariantCulture)
            ' A Decimal is bound as a Double, so digits beyond a Double's precision are rounded,
            ' unlike Jet's Currency and Decimal columns, which keep them exactly.
            If TypeOf V Is Decimal Then Return CDbl(V)
            If TypeOf V Is Guid Then Return V.ToString
            Return V
        End Function

        ' The .NET type Jet would give the column: from the declared type in the schema, or for an
        ' expression from the value in the first row (ISO date text reads as a date).
        Public Function FieldType(ByVal R As SqliteDataReader, ByVal I As Integer, ByVal HasRow As Boolean) As Type
            Dim D As String = ""
            Try
                D = R.GetDataTypeName(I).ToUpperInvariant
            Catch
            End Try
            If D Like "*BOOL*" OrElse D = "BIT" OrElse D = "YESNO" OrElse D = "LOGICAL" Then Return GetType(Boolean)
            If D Like "*DATE*" OrElse D Like "*TIME*" Then Return GetType(DateTime)
            If D Like "*CHAR*" OrElse D Like "*TEXT*" OrElse D Like "*MEMO*" OrElse D Like "*CLOB*" OrElse D = "GUID" Then Return GetType(String)
            If D = "SMALLINT" OrElse D = "SHORT" Then Return GetType(Short)
            If D = "BIGINT" Then Return GetType(Long)
            If D Like "*INT*" OrElse D = "LONG" OrElse D = "COUNTER" Then Return GetType(Integer)
            ' Currency, decimal and numeric columns read as Double here, where OleDb gives Decimal
            ' for them.
            If D Like "*REAL*" OrElse D Like "*FLOA*" OrElse D Like "*DOUB*" OrElse D Like "*NUM*" OrElse D Like "*DEC*" OrElse D Like "*MONEY*" OrElse D Like "*CURRENCY*" OrElse D = "SINGLE" Then Return GetType(Double)
            If D Like "*BLOB*" OrElse D Like "*BINARY*" OrElse D = "IMAGE" OrElse D Like "OLE*" Then Return GetType(Byte())
            ' A column declared BYTE matches none of the rules above and is typed from its value,
            ' as Integer or Object, where OleDb gives Byte for Jet's Byte type.
            If Not HasRow OrElse R.IsDBNull(I) Then Return GetType(Object)
            Dim V As Object = R.GetValue(I)
            If TypeOf V Is Long Then Return If(CLng(V) >= Integer.MinValue AndAlso CLng(V) <= Integer.MaxValue, GetType(Integer), GetType(Long))
            If TypeOf V Is String AndAlso Regex.IsMatch(CStr(V), "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d$") Then Return GetType(DateTime)
            Return V.GetType
        End Function

        ' A Yes/No column never reads as Null in Jet; dates stored in other text forms are parsed.
        Public Function ReadValue(ByVal R As SqliteDataReader, ByVal I As Integer, ByVal T As Type) As Object
            If R.IsDBNull(I) Then Return If(T Is GetType(Boolean), CObj(False), DBNull.Value)
            Dim V As Object
            Try
                V = R.GetValue(I)
            Catch
                Try
                    V = R.GetString(I)
                Catch
                    Return DBNull.Value
                End Try
            End Try
            If T Is GetType(Object) OrElse T Is V.GetType Then Return V
            If T Is GetType(DateTime) AndAlso TypeOf V Is String Then
                Dim D As DateTime
                If DateTime.TryParseExact(CStr(V), Iso, CultureInfo.InvariantCulture, DateTimeStyles.None, D) OrElse DateTime.TryParse(CStr(V), CultureInfo.InvariantCulture, DateTimeStyles.None, D) OrElse DateTime.TryParse(CStr(V), D) Then Return D
                Return DBNull.Value
            End If
            If T Is GetType(Boolean) AndAlso TypeOf V Is String Then Return CBool(V)
            Try
                Return Convert.ChangeType(V, T, CultureInfo.InvariantCulture)
            Catch
                Return DBNull.Value
            End Try
        End Function

    End Module

End Namespace
