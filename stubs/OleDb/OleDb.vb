' Stands in for System.Data.OleDb (Jet and SQL Server providers): the work runs on SQLite files through Mono.Data.Sqlite.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Enum OleDbType
        [Date] = 7
        [Boolean] = 11
    End Enum

    ''' <summary>
    ''' Derives straight from ExternalException, so a Catch of DbException does not catch it, unlike
    ''' System.Data.OleDb's OleDbException, which derives from DbException.
    ''' </summary>
    Public Class OleDbException
        Inherits Global.System.Runtime.InteropServices.ExternalException

        Public Sub New(ByVal Message As String, Optional ByVal Inner As Exception = Nothing)
            MyBase.New(Message, Inner)
            HResult = -2147467259
        End Sub
    End Class

    Public Class OleDbConnection
        Implements IDisposable

        Friend Lite As SqliteConnection
        Friend Trans As OleDbTransaction
        Public Property ConnectionString As String = ""

        Public Sub New()
        End Sub

        Public Sub New(ByVal ConnectionString As String)
            Me.ConnectionString = ConnectionString
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return If(Lite Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        ' The Data Source of the connection string names the SQLite file.
        Public Sub Open()
            If Lite IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            Dim F As String = ""
            ' Only Data Source is read here; Provider and every other keyword are ignored, whereas
            ' System.Data.OleDb's OleDbConnection throws when no Provider is given.
            For Each P As String In ConnectionString.Split(";"c)
                Dim I As Integer = P.IndexOf("="c)
                If I > 0 AndAlso P.Substring(0, I).Trim.ToLower = "data source" Then F = P.Substring(I + 1).Trim.Trim(""""c, "'"c).Replace("\", "/")
            Next
            If F = "" OrElse Not IO.File.Exists(F) Then Throw New OleDbException("Could not find file '" & F & "'.")
            Dim C As New SqliteConnection("Data Source=" & F & ";Version=3;Default Timeout=30")
            Try
                C.Open()
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            End Try
            Lite = C
        End Sub

        Public Sub Close()
            If Lite Is Nothing Then Return
            Lite.Dispose()
            Lite = Nothing
            Trans = Nothing
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub

        Public Function BeginTransaction() As OleDbTransaction
            If Lite Is Nothing Then Throw New InvalidOperationException("BeginTransaction requires an open and available Connection.")
            If Trans IsNot Nothing AndAlso Trans.Lite IsNot Nothing Then Throw New InvalidOperationException("OleDbConnection does not support parallel transactions.")
            Trans = New OleDbTransaction With {.Connection = Me, .Lite = Lite.BeginTransaction()}
            Return Trans
        End Function
    End Class

    Public Class OleDbTransaction
        Implements IDisposable

        Friend Lite As SqliteTransaction
        Public Property Connection As OleDbConnection

        Public Sub Commit()
            Done().Commit()
        End Sub

        Public Sub Rollback()
            Done().Rollback()
        End Sub

        Private Function Done() As SqliteTransaction
            If Lite Is Nothing Then Throw New InvalidOperationException("This OleDbTransaction has completed; it is no longer usable.")
            Done = Lite
            Lite = Nothing
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If Lite IsNot Nothing Then Rollback()
        End Sub
    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object
        Public Property OleDbType As OleDbType
        Public Property SourceColumn As String = ""
        Public Property SourceVersion As DataRowVersion = DataRowVersion.Current
    End Class

    Public Class OleDbParameterCollection
        Inherits List(Of OleDbParameter)

        ''' <summary>
        ''' The type given here is never read when the command binds its parameters, so the value
        ''' alone decides what is bound, unlike OLE DB, which converts the value to this type.
        ''' </summary>
        Public Overloads Function Add(ByVal Name As String, ByVal Type As OleDbType) As OleDbParameter
            Add = New OleDbParameter With {.ParameterName = Name, .OleDbType = Type}
            MyBase.Add(Add)
        End Function

        Public Function AddWithValue(ByVal Name As String, ByVal Value As Object) As OleDbParameter
            AddWithValue = New OleDbParameter With {.ParameterName = Name, .Value = Value}
            MyBase.Add(AddWithValue)
        End Function
    End Class

    Public Class OleDbCommand
        Implements IDisposable

        Public Property CommandText As String = ""
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Connection As OleDbConnection
        Public Property Transaction As OleDbTransaction
        Public ReadOnly Property Parameters As New OleDbParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(ByVal Text As String, Optional ByVal Conn As OleDbConnection = Nothing, Optional ByVal Tran As OleDbTransaction = Nothing)
            CommandText = Text
            Connection = Conn
            Transaction = Tran
        End Sub

        Public Function ExecuteNonQuery() As Integer
            ' A closed connection is opened for this call only, whereas System.Data.OleDb's
            ' ExecuteNonQuery throws InvalidOperationException when the connection is not open.
            Return Run(Function(C) C.ExecuteNonQuery())
        End Function

        ' Runs F on a SQLite command holding the translated text and the bound parameters, opening
        ' a closed connection for the call only, as the OLE DB adapter does.
        Friend Function Run(Of T)(ByVal F As Func(Of SqliteCommand, T)) As T
            If Connection Is Nothing Then Throw New InvalidOperationException("The Connection property has not been initialized.")
            Dim WasOpen As Boolean = Connection.Lite IsNot Nothing
            If Not WasOpen Then Connection.Open()
            Try
                ' The Transaction property is never read and the command simply runs on the
                ' connection, whereas System.Data.OleDb's OleDbCommand throws when its connection
                ' has a pending transaction that the command does not carry.
                Using C As New SqliteCommand(If(CommandType = CommandType.StoredProcedure, JetSql.Procedure(CommandText), JetSql.ToSqlite(CommandText)), Connection.Lite)
                    For Each P As OleDbParameter In Parameters
                        ' A stored procedure's parameters are bound by name to the SQL of that
                        ' procedure and a text command's by position, while OLE DB ignores the
                        ' names and binds both by position.
                        C.Parameters.Add(New SqliteParameter(If(CommandType = CommandType.StoredProcedure, P.ParameterName, Nothing), JetSql.ToDb(P.Value)))
                    Next
                    Return F(C)
                End Using
            Catch ex As SqliteException
                Throw New OleDbException(ex.Message, ex)
            Finally
                If Not WasOpen Then Connection.Close()
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Implements IDisposable

        Public Property SelectCommand As OleDbCommand
        Public Property InsertCommand As OleDbCommand
        Public Property UpdateCommand As OleDbCommand
        Public Property DeleteCommand As OleDbCommand
        Public Property ContinueUpdateOnError As Boolean
        Friend Builder As OleDbCommandBuilder

        Public Sub New()
        End Sub

        Public Sub New(ByVal Sql As String, ByVal Conn As OleDbConnection)
            SelectCommand = New OleDbCommand(Sql, Conn)
        End Sub

        Public Sub New(ByVal Sql As String, ByVal ConnectionString As String)
            SelectCommand = New OleDbCommand(Sql, New OleDbConnection(ConnectionString))
        End Sub

        Public Function Fill(ByVal DS As DataSet, ByVal Name As String) As Integer
            Return Fill(If(DS.Tables.Contains(Name), DS.Tables(Name), DS.Tables.Add(Name)))
        End Function

        ' Columns are matched by name, and new ones are added (a repeated name gets 1, 2... as
        ' DbDataAdapter does); loaded rows are accepted.
        Public Function Fill(ByVal T As DataTable) As Integer
            Return SelectCommand.Run(
                Function(C)
                    Dim N As Integer
                    Using R As SqliteDataReader = C.ExecuteReader()
                        Dim More As Boolean = R.Read()
                        Dim Fresh As Boolean = T.Columns.Count = 0
                        Dim Map(R.FieldCount - 1) As Integer, Types(R.FieldCount - 1) As Type
                        For I As Integer = 0 To R.FieldCount - 1
                            Types(I) = JetSql.FieldType(R, I, More)
                            Dim Name As String = R.GetName(I), K As Integer = 0
                            If Fresh Then
                                While T.Columns.Contains(Name & If(K = 0, "", K.ToString))
                                    K += 1
                                End While
                                Name &= If(K = 0, "", K.ToString)
                            End If
                            If Not T.Columns.Contains(Name) Then T.Columns.Add(Name, Types(I))
                            Map(I) = T.Columns.IndexOf(Name)
                        Next
                        T.BeginLoadData()
                        While More
                            Dim V(T.Columns.Count - 1) As Object
                            For I As Integer = 0 To R.FieldCount - 1
                                V(Map(I)) = JetSql.ReadValue(R, I, Types(I))
                            Next
                            T.LoadDataRow(V, True)
                            N += 1
                            More = R.Read()
                        End While
                        T.EndLoadData()
                    End Using
                    Return N
                End Function)
        End Function

        Public Function Update(ByVal DS As DataSet, ByVal Name As String) As Integer
            ' A name the DataSet lacks gives Nothing here and a NullReferenceException in the next
            ' call, whereas the System.Data.OleDb adapter throws InvalidOperationException for a
            ' missing table.
            Return Update(DS.Tables(Name))
        End Function

        ' Each added, changed or deleted row runs its command, with the parameters taken from the
        ' row's SourceColumn values; the builder supplies commands that were not set.
        Public Function Update(ByVal T As DataTable) As Integer
            Dim N As Integer
            For Each Row As DataRow In T.Select("", "", DataViewRowState.Added Or DataViewRowState.ModifiedCurrent Or DataViewRowState.Deleted)
                Dim Cmd As OleDbCommand, State As DataRowState = Row.RowState
                If State = DataRowState.Added Then
                    Cmd = If(InsertCommand, Builder?.GetInsertCommand)
                ElseIf State = DataRowState.Modified Then
                    Cmd = If(UpdateCommand, Builder?.GetUpdateCommand)
                Else
                    Cmd = If(DeleteCommand, Builder?.GetDeleteCommand)
                End If
                If Cmd Is Nothing Then Throw New InvalidOperationException("Update requires a valid " & State.ToString & " command when passed DataRow collection with " & State.ToString & " rows.")
                For Each P As OleDbParameter In Cmd.Parameters
                    If P.SourceColumn <> "" Then P.Value = Row(P.SourceColumn, If(State = DataRowState.Deleted, DataRowVersion.Original, P.SourceVersion))
                Next
                Try
                    If Cmd.ExecuteNonQuery() = 0 AndAlso State <> DataRowState.Added Then Throw New DBConcurrencyException("Concurrency violation: the " & If(State = DataRowState.Deleted, "DeleteCommand", "UpdateCommand") & " affected 0 of the expected 1 records.")
                Catch ex As Exception When ContinueUpdateOnError
                    ' The row keeps its error and its state, and the next row goes on.
                    Row.RowError = ex.Message
                    Continue For
                End Try
                Row.AcceptChanges()
                N += 1
            Next
            Return N
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    ' Builds the INSERT, UPDATE and DELETE of a single-table SELECT; rows are found by the table's
    ' primary key when the SELECT returns it, otherwise by every selected column.
    Public Class OleDbCommandBuilder
        Implements IDisposable

        Public Property QuotePrefix As String = ""
        Public Property QuoteSuffix As String = ""
        Private DA As OleDbDataAdapter
        Private Table As String, Cols As List(Of String), Keys As List(Of String)

        Public Sub New(ByVal Adapter As OleDbDataAdapter)
            DA = Adapter
            DA.Builder = Me
        End Sub

        Public Sub RefreshSchema()
            Cols = Nothing
        End Sub

        Public Function GetInsertCommand() As OleDbCommand
            Schema()
            Return Make("INSERT INTO " & Q(Table) & " (" & String.Join(", ", Cols.ConvertAll(AddressOf Q)) & ") VALUES (" & String.Join(", ", Cols.ConvertAll(Function(C) "?")) & ")", Cols, Nothing)
        End Function

        Public Function GetUpdateCommand() As OleDbCommand
            Schema()
            Return Make("UPDATE " & Q(Table) & " SET " & String.Join(", ", Cols.ConvertAll(Function(C) Q(C) & " = ?")) & Where(), Cols, Keys)
        End Function

        Public Function GetDeleteCommand() As OleDbCommand
            Schema()
            Return Make("DELETE FROM " & Q(Table) & Where(), New List(Of String), Keys)
        End Function

        Private Function Q(ByVal Name As String) As String
            Return If(QuotePrefix = "", "[", QuotePrefix) & Name & If(QuoteSuffix = "", "]", QuoteSuffix)
        End Function

        Private Function Where() As String
            Return " WHERE " & String.Join(" AND ", Keys.ConvertAll(Function(C) Q(C) & " IS ?"))
        End Function

        Private Function Make(ByVal Sql As String, ByVal Current As List(Of String), ByVal Original As List(Of String)) As OleDbCommand
            Dim Cmd As New OleDbCommand(Sql, DA.SelectCommand.Connection, DA.SelectCommand.Transaction)
            For Each C As String In Current
                Cmd.Parameters.Add(New OleDbParameter With {.ParameterName = "?", .SourceColumn = C})
            Next
            If Original IsNot Nothing Then
                For Each C As String In Original
                    Cmd.Parameters.Add(New OleDbParameter With {.ParameterName = "?", .SourceColumn = C, .SourceVersion = DataRowVersion.Original})
                Next
            End If
            Return Cmd
        End Function

        Private Sub Schema()
            If Cols IsNot Nothing Then Return
            Dim M As Text.RegularExpressions.Match = Text.RegularExpressions.Regex.Match(DA.SelectCommand.CommandText, "\bfrom\s+\[?(\w+)\]?\s*($|where\b|order\b|;)", Text.RegularExpressions.RegexOptions.IgnoreCase)
            If Not M.Success Then Throw New InvalidOperationException("Dynamic SQL generation is not supported against multiple base tables.")
            Table = M.Groups(1).Value
            Dim Names As New List(Of String), Pk As New List(Of String)
            DA.SelectCommand.Run(
                Function(C)
                    Using R As SqliteDataReader = C.ExecuteReader(CommandBehavior.SchemaOnly)
                        For I As Integer = 0 To R.FieldCount - 1
                            Names.Add(R.GetName(I))
                        Next
                    End Using
                    C.CommandText = "PRAGMA table_info(" & Q(Table) & ")"
                    C.Parameters.Clear()
                    Using R As SqliteDataReader = C.ExecuteReader()
                        While R.Read()
                            If Convert.ToInt32(R("pk")) > 0 Then Pk.Add(R("name").ToString)
                        End While
                    End Using
                    Return 0
                End Function)
            Cols = Names
            Keys = Pk.FindAll(Function(K) Names.Exists(Function(C) String.Equals(C, K, StringComparison.OrdinalIgnoreCase)))
            ' With no key column in the SELECT, every selected column serves as the key, whereas
            ' the System.Data.OleDb builder refuses to build UPDATE and DELETE without key
            ' information; with a key, only key columns are compared, not every original value as
            ' its default does.
            If Keys.Count = 0 Then Keys = Names
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
