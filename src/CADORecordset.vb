' Keeps a query result in one reusable DataTable with an integer cursor, and offers
' recordset-style navigation and field access over it. Open, OpenStoredProc and Exists each
' replace the adapter DA and refill the table. Requery refills through that same adapter. Insert,
' Update and Delete attach an OleDbCommandBuilder to the adapter to write pending table changes
' back. Most failures are printed and logged rather than raised, so after a failed Open the table
' is empty and EOF is true. Field reads, GetRow and the write methods act on the cursor row or on
' the whole table, so one of the open methods must run first.
Imports System.Data.OleDb
Public Class CADORecordset

    ''' <summary>
    ''' Cursor into Ds.Rows. Every open method except Exists sets it to 0, and the Move methods
    ''' change it with no bounds check, so it can reach -1 (BOF) or Rows.Count (EOF).
    ''' </summary>
    Private Row As Integer
    ''' <summary>
    ''' One table is reused for every query; Reset drops its rows and columns, so each Fill builds
    ''' the schema afresh.
    ''' </summary>
    Private Ds As New System.Data.DataTable
    ''' <summary>
    ''' The statement text after any conversion; it is used in log messages.
    ''' </summary>
    Private SQLQ As String
    Private Connection As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' The adapter of the last open; Requery, Insert, Update and Delete reuse it and its select
    ''' command.
    ''' </summary>
    Private DA As OleDb.OleDbDataAdapter


    ReadOnly Property DataTable() As DataTable
        Get
            Return Ds
        End Get
    End Property

    ReadOnly Property EOF() As Boolean
        Get
            ' With an empty result, Row 0 already equals Count 0, so a Do While EOF = False loop
            ' runs no times.
            If Row >= Ds.Rows.Count Then

                Return True

            Else

                Return False

            End If
        End Get
    End Property

    ReadOnly Property BOF() As Boolean
        Get
            If Row < 0 Then

                Return True

            Else

                Return False

            End If
        End Get
    End Property

    ReadOnly Property RowValue() As Integer
        Get
            Return Row
        End Get
    End Property

    ReadOnly Property RecordCount() As Integer
        Get
            Return Ds.Rows.Count
        End Get
    End Property

    ''' <summary>
    ''' Plain text replacements, case-sensitive, applied anywhere in the string, including inside
    ''' quoted literals, so each spelling needs its own line. Order matters: "= True" becomes
    ''' "&lt;&gt; 0" before bare "True" becomes "-1". For example, "Active = True" gives "Active
    ''' &lt;&gt; 0", while "IIf(X, True, False)" gives "IIf(X, -1, 0)". CADOCommand.ConvertToSQL
    ''' maps "= True" to "= -1" instead.
    ''' </summary>
    Function ConvertToSQL(ByVal S As String) As String

        S = Replace(S, "#", "'")
        S = Replace(S, "= True", "<> 0")
        S = Replace(S, "= true", "<> 0")
        S = Replace(S, "=True", "<> 0")
        S = Replace(S, "=true", "<> 0")
        S = Replace(S, "=False", "= 0")
        S = Replace(S, "=false", "= 0")
        S = Replace(S, "= False", "= 0")
        S = Replace(S, "= false", "= 0")
        S = Replace(S, "True", "-1")
        S = Replace(S, "true", "-1")
        S = Replace(S, "False", "0")
        S = Replace(S, "false", "0")
        ' DEFAULT is reserved in SQL Server, so a column named Default followed by a space or a
        ' comma is bracketed.
        S = Replace(S, "Default ", "[Default] ")
        S = Replace(S, "Default,", "[Default],")
        ' Turns UNION into UNION ALL, which keeps duplicate rows; UCase then becomes the SQL
        ' Server function Upper.
        S = Replace(S, "Union S", "Union All S")
        S = Replace(S, "UCase", "Upper")
        S = Replace(S, "Ucase", "Upper")

        ConvertToSQL = S

    End Function

    ''' <summary>
    ''' Runs without SQL conversion. OLE DB binds parameters by position, so the collection's order
    ''' must match the procedure's, whatever the names.
    ''' </summary>
    Public Sub OpenStoredProc(ByVal StoredName As String, ByRef DC As OleDbConnection, ByRef ADOParameters As CADOParameters)

        Dim Parameter As CADOParameter
        Dim Command As OleDbCommand

        Command = New OleDbCommand

        SQLQ = StoredName

        Connection = DC

        Try

            DA = New OleDb.OleDbDataAdapter

            Command.CommandType = CommandType.StoredProcedure
            Command.CommandText = StoredName

            For Each Parameter In ADOParameters

                Command.Parameters.AddWithValue(Parameter.Name, Parameter.Value)

            Next

            Command.Connection = DC
            DA.SelectCommand = Command
            ' Clears the old schema before Fill, so columns of an earlier query don't remain.
            Ds.Reset()
            DA.Fill(Ds)

        Catch ex As Exception

            Console.WriteLine(ex.Message)

            WriteEvent("CADORecordset - " & SQLQ & " Open: " & ex.Message)

            If DebugFlag = True Then MsgBox(ex.Message)

        End Try

        ' Resets to the first row even when the Fill failed.
        Row = 0

    End Sub

    ''' <summary>
    ''' NoSQLServer = True skips ConvertToSQL for text already written for the server.
    ''' </summary>
    Public Sub Open(ByVal SQL As String, ByRef DC As OleDbConnection, Optional ByVal NoSQLServer As Boolean = False)

        Dim S As DateTime
        Dim T As Double
        Dim StartTime As DateTime

        If DebugFlag = True Then StartTime = Now

        SQLQ = SQL

        Connection = DC

        Try

            If NoSQLServer = False And GetReg("SQLServer", "False") = "True" Then

                SQLQ = ConvertToSQL(SQLQ)

            End If

            DA = New OleDb.OleDbDataAdapter(SQLQ, DC)

            Ds.Reset()

            DA.Fill(Ds)

        Catch ex As Exception

            ' On that exact provider message, the adapter's select command gets the shared DTrans
            ' and Fill runs again. This retry sits inside the Catch, so if it fails the exception
            ' reaches the caller.
            If ex.Message = "ExecuteReader requires the command to have a transaction when the connection assigned to the command is in a pending local transaction.  The Transaction property of the command has not been initialized." Then

                DA.SelectCommand.Transaction = DTrans
                DA.Fill(Ds)

            Else
                Console.WriteLine(ex.Message)
                WriteEvent("CADORecordset.Open: " & ex.Message & " SQL = " & SQLQ)
                If DebugFlag = True Then MsgBox(ex.Message)
            End If

        End Try

        Row = 0

        ' Timing statistics are kept only under DebugFlag, and DebugMinTime 0 means unset. For
        ' example, queries of 12 ms and then 5 ms leave total 17, count 2, max 12 and min 5.
        If DebugFlag = True Then

            S = Now
            T = S.Subtract(StartTime).TotalMilliseconds
            DebugTotalTime = DebugTotalTime + T
            DebugQueryCount += 1
            If T > DebugMaxTime Then DebugMaxTime = T
            If T < DebugMinTime Or DebugMinTime = 0 Then DebugMinTime = T

        End If


    End Sub


    ''' <summary>
    ''' Builds the select command explicitly so Trans is attached before Fill. If Trans is Nothing
    ''' on a connection with a pending transaction, the fallback below uses DTrans instead.
    ''' </summary>
    Public Sub Open(ByVal SQL As String, ByRef DC As OleDbConnection, ByRef Trans As OleDbTransaction)

        Dim S As DateTime
        Dim T As Double
        Dim StartTime As DateTime


        If DebugFlag = True Then StartTime = Now

        SQLQ = SQL

        Connection = DC


        Try

            If GetReg("SQLServer", "False") = "True" Then

                SQLQ = ConvertToSQL(SQLQ)

            End If

            DA = New OleDb.OleDbDataAdapter
            DA.SelectCommand = New OleDbCommand(SQLQ)
            DA.SelectCommand.Connection = DC
            DA.SelectCommand.Transaction = Trans

            Ds.Reset()

            DA.Fill(Ds)

        Catch ex As Exception

            If ex.Message = "ExecuteReader requires the command to have a transaction when the connection assigned to the command is in a pending local transaction.  The Transaction property of the command has not been initialized." Then

                DA.SelectCommand.Transaction = DTrans
                DA.Fill(Ds)

            Else

                Console.WriteLine(ex.Message)
                WriteEvent("CADORecorset.OpenTrans: " & ex.Message & " SQL: " & SQLQ)
                If DebugFlag = True Then MsgBox(ex.Message)

            End If

        End Try

        Row = 0

        If DebugFlag = True Then

            S = Now
            T = S.Subtract(StartTime).TotalMilliseconds
            DebugTotalTime = DebugTotalTime + T
            DebugQueryCount += 1
            If T > DebugMaxTime Then DebugMaxTime = T
            If T < DebugMinTime Or DebugMinTime = 0 Then DebugMinTime = T

        End If

    End Sub

    ''' <summary>
    ''' No bounds check; moving past either end shows only in EOF and BOF.
    ''' </summary>
    Public Sub MoveNext()

        Row = Row + 1

    End Sub

    Public Sub MovePrevious()

        Row = Row - 1

    End Sub

    Public Sub MoveFirst()

        Row = 0

    End Sub

    ''' <summary>
    ''' On an empty table this sets Row to -1, so BOF is true.
    ''' </summary>
    Public Sub MoveLast()

        Row = Ds.Rows.Count - 1

    End Sub

    ''' <summary>
    ''' Reset empties the table and its columns but keeps DA, so Requery can refill it afterwards.
    ''' </summary>
    Public Sub Close()

        Ds.Reset()

    End Sub


    ''' <summary>
    ''' Returns the CFields from Fields boxed as Object, not the raw value, so reading rs("Name")
    ''' needs .Value, as CAudit does.
    ''' </summary>
    Default ReadOnly Property Item(ByVal ColName As String) As Object
        Get
            Return Fields(ColName)
        End Get
    End Property


    Default ReadOnly Property Item(ByVal Col As Integer) As CFields
        Get
            Return Fields(Col)
        End Get
    End Property

    ''' <summary>
    ''' Reads column Col of the cursor row. An out-of-range column, or a cursor at EOF or BOF,
    ''' throws inside the Try; the error is only printed, and a CFields with no members set is
    ''' returned.
    ''' </summary>
    Public Function Fields(ByVal Col As Integer) As CFields

        Dim V As Integer
        Dim D As New CFields

        Try

            D.Value = Ds.Rows(Row)(Col)
            D.Name = Ds.Columns(Col).ColumnName
            D.FieldType = Ds.Columns(Col).DataType
            D.AllowDBNull = Ds.Columns(Col).AllowDBNull

        Catch ex As Exception

            Console.WriteLine(ex.Message)

        End Try

        Return D

    End Function

    Public Function Fields(ByVal ColName As String) As Object

        Dim V As Integer
        Dim D As New CFields

        Try

            D.Value = Ds.Rows(Row)(ColName)
            D.Name = Ds.Columns(ColName).ColumnName
            D.FieldType = Ds.Columns(ColName).DataType
            D.AllowDBNull = Ds.Columns(ColName).AllowDBNull

        Catch ex As Exception

            Console.WriteLine(ex.Message)

        End Try

        Return D

    End Function

    ''' <summary>
    ''' Only Count is filled, with the column count of the current table.
    ''' </summary>
    Public Function Fields() As CFields

        Dim V As Integer
        Dim D As New CFields

        Try

            D.Count = Ds.Columns.Count

        Catch ex As Exception

            Console.WriteLine(ex.Message)

        End Try

        Return D

    End Function

    ''' <summary>
    ''' Reruns the last select command on the same connection, with its parameters and transaction.
    ''' </summary>
    Public Sub Requery()

        ' Close resets the table so Fill rebuilds the schema; if no open has run, DA is Nothing
        ' and the failure is logged.
        Close()

        Try

            DA.Fill(Ds)

        Catch ex As Exception

            Console.WriteLine(ex.Message)
            WriteEvent("CADORecordset.Requery: " & ex.Message & " SQL = " & SQLQ)
            If DebugFlag = True Then MsgBox(ex.Message)

        End Try

        Row = 0

    End Sub

    ''' <summary>
    ''' The row has the current schema but stays detached until Insert adds it.
    ''' </summary>
    Public Function NewRow() As DataRow

        Return Ds.NewRow

    End Function

    Public Sub Insert(ByRef DsRow As DataRow, ByVal TName As String)

        Dim CommandB As OleDbCommandBuilder

        Try

            ' The OleDbCommandBuilder hooks onto DA and generates commands from the select's
            ' schema when Update needs them. The brackets quote names such as Default, and
            ' RefreshSchema makes it reread that schema.
            If DA.InsertCommand Is Nothing = True Then

                CommandB = New OleDbCommandBuilder(DA)
                CommandB.QuotePrefix = "["
                CommandB.QuoteSuffix = "]"
                CommandB.RefreshSchema()
                CommandB.GetInsertCommand()

            End If

            ' The row must come from this recordset's NewRow; a row that belongs to another table
            ' fails here and is logged.
            Ds.Rows.Add(DsRow)

            ' Update sends every pending change in the table, not only this row, so edits made
            ' through GetRow are saved too.
            DA.Update(Ds)

        Catch ex As Exception

            Console.WriteLine(ex.Message)
            WriteEvent("CADORecordset.Insert: " & ex.Message)
            If DebugFlag = True Then MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Writes every modified, added or deleted row in Ds, so edit rows from GetRow beforehand.
    ''' Updates need the select to return a primary key or a unique column for the builder.
    ''' </summary>
    Public Sub Update(ByRef Dsrow As DataRow, ByVal TName As String)

        Dim CommandB As OleDbCommandBuilder

        Try

            If DA.UpdateCommand Is Nothing = True Then

                CommandB = New OleDbCommandBuilder(DA)
                CommandB.QuotePrefix = "["
                CommandB.QuoteSuffix = "]"
                CommandB.RefreshSchema()
                CommandB.GetUpdateCommand()

            End If

            DA.Update(Ds)

        Catch ex As Exception

            Console.WriteLine(ex.Message)
            WriteEvent("CADORecordset.Update: " & ex.Message)
            If DebugFlag = True Then MsgBox(ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Returns the live row at the cursor, so edits to it are saved by Update. There is no Try
    ''' here, so at EOF the error reaches the caller.
    ''' </summary>
    Public Function GetRow() As DataRow

        Dim RTurn As DataRow

        RTurn = Ds.Rows(Row)

        Return RTurn

    End Function


    Public Sub Delete()

        Dim CommandB As OleDbCommandBuilder

        ' The builder step is outside the Try, so a missing adapter or a schema error reaches the
        ' caller.
        If DA.DeleteCommand Is Nothing = True Then

            CommandB = New OleDbCommandBuilder(DA)
            CommandB.QuotePrefix = "["
            CommandB.QuoteSuffix = "]"
            CommandB.RefreshSchema()
            CommandB.GetDeleteCommand()

        End If

        Try

            ' After Update succeeds, the deleted row leaves Rows and later rows shift down. With 3
            ' rows and Row 1, the former third row now sits at index 1, so calling MoveNext next
            ' skips it.
            Ds.Rows(Row).Delete()
            DA.Update(Ds)

        Catch ex As Exception

            Console.WriteLine(ex.Message)
            WriteEvent("CADORecordset.Delete: " & ex.Message)
            If DebugFlag = True Then MsgBox(ex.Message)

        End Try

    End Sub

    Public Function Find(ByVal S As String) As DataRow

        Dim Rows() As DataRow


        Try

            ' S is a DataTable filter expression such as "Id = 5", not SQL; the cursor does not
            ' move.
            Rows = Ds.Select(S)

            If Rows.Length = 0 Then

                Return Nothing

            Else

                Return Rows(0)

            End If

        Catch ex As Exception

            Console.WriteLine(ex.Message)
            WriteEvent("CADORecordset.Find: " & ex.Message)
            If DebugFlag = True Then MsgBox(ex.Message)

            Return Nothing

        End Try

    End Function

    ''' <summary>
    ''' Returns True whenever Fill raises no error, even with zero rows, and False on any exception.
    ''' The query runs unconverted and replaces DA and the table without resetting Row, so a later
    ''' Requery reruns this query.
    ''' </summary>
    Public Function Exists(ByVal SQLQ As String, ByRef DC As OleDbConnection) As Boolean

        Dim S As DateTime
        Dim T As Double

        Try

            DA = New OleDb.OleDbDataAdapter(SQLQ, DC)

            Ds.Reset()

            DA.Fill(Ds)

        Catch ex As Exception

            Return False

        End Try

        Return True

    End Function



End Class
