Imports System.Data.OleDb

''' <summary>
''' Runs statements and stored procedures on an OLE DB connection, rewriting Access-style SQL when
''' the SQLServer setting is "True". Errors are logged and not rethrown, so callers cannot see a
''' failure; only ExecuteOrThrow passes one on.
''' </summary>
Public Class CADOCommand


    Private Command As OleDbCommand


    ''' <summary>
    ''' The specific "= True"/"= False" forms are handled before bare True/False. Access "#" date
    ''' delimiters become single quotes.
    ''' </summary>
    Public Function ConvertToSQL(ByVal S As String) As String

        S = Replace(S, "#", "'")
        S = Replace(S, "= True", "= -1")
        S = Replace(S, "=True", "= -1")
        S = Replace(S, "=False", "= 0")
        S = Replace(S, "= False", "= 0")
        S = Replace(S, "True", "-1")
        S = Replace(S, "False", "0")

        ConvertToSQL = S

    End Function

    Public Sub Execute(ByVal SQLQ As String)

        Try

            If GetReg("SQLServer", "False") = "True" Then

                SQLQ = ConvertToSQL(SQLQ)

            End If

            Command = New OleDbCommand(SQLQ, DB)

            Command.ExecuteNonQuery()

        Catch ex As Exception

            ' This matches the provider's exact message text. Only then is the statement run again
            ' inside the pending shared DTrans, whose work is kept; any other error is only logged.
            If ex.Message = "ExecuteNonQuery requires the command to have a transaction when the connection assigned to the command is in a pending local transaction.  The Transaction property of the command has not been initialized." Then

                Execute(SQLQ, DTrans, True)

            Else

                Console.WriteLine(ex.Message)
                WriteEvent("CADOCommand.Execute: " & ex.Message & " SQL: " & SQLQ)
                If DebugFlag = True Then MsgBox(ex.Message)

            End If

        End Try

    End Sub

    ''' <summary>
    ''' ForceNoConvert lets callers pass SQL that is already in SQL Server syntax.
    ''' </summary>
    Public Sub Execute(ByVal SQLQ As String, ByRef Tran As OleDbTransaction, Optional ByVal ForceNoConvert As Boolean = False)

        Try

            If GetReg("SQLServer", "False") = "True" And ForceNoConvert = False Then

                SQLQ = ConvertToSQL(SQLQ)

            End If

            Command = New OleDbCommand(SQLQ, DB, Tran)

            Command.ExecuteNonQuery()

        Catch eo As OleDbException

            ' This error code is logged and the transaction is rolled back as well.
            If eo.ErrorCode = -2147467259 Then
                Tran.Rollback()
                Console.WriteLine(eo.Message)

                WriteEvent("CADOCommand.Execute: " & eo.Message & " SQL: " & SQLQ)
            Else
                ' The rollback undoes every earlier statement the caller ran in Tran, not just
                ' this one.
                Tran.Rollback()
                Console.WriteLine(eo.Message)

                WriteEvent("CADOCommand.Execute: " & eo.Message & " SQL: " & SQLQ)

            End If

        Catch ex As Exception

            Tran.Rollback()
            Console.WriteLine(ex.Message)

            WriteEvent("CADOCommand.Execute: " & ex.Message & " SQL: " & SQLQ)
            If DebugFlag = True Then MsgBox(ex.Message)


        End Try

    End Sub

    ''' <summary>
    ''' Runs a statement on DB like Execute, but leaves a failure to the caller and rolls nothing back.
    ''' </summary>
    Public Sub ExecuteOrThrow(ByVal SQLQ As String, Optional ByVal Tran As OleDbTransaction = Nothing)

        If GetReg("SQLServer", "False") = "True" Then

            SQLQ = ConvertToSQL(SQLQ)

        End If

        Command = New OleDbCommand(SQLQ, DB, Tran)

        Command.ExecuteNonQuery()

    End Sub

    Public Sub Execute(ByVal SQLQ As String, ByRef DB2 As OleDbConnection)

        Try

            If GetReg("SQLServer", "False") = "True" Then

                SQLQ = ConvertToSQL(SQLQ)

            End If

            Command = New OleDbCommand(SQLQ, DB2)

            Command.ExecuteNonQuery()

        Catch ex As Exception

            If ex.Message = "ExecuteNonQuery requires the command to have a transaction when the connection assigned to the command is in a pending local transaction.  The Transaction property of the command has not been initialized." Then

                Execute(SQLQ, DTrans, True)

            Else

                Console.WriteLine(ex.Message)
                WriteEvent("CADOCommand.Execute: " & ex.Message & " SQL: " & SQLQ)
                If DebugFlag = True Then MsgBox(ex.Message)

            End If

        End Try

    End Sub

    ''' <summary>
    ''' OLE DB binds parameters by position, so ADOParameters must follow the procedure's parameter
    ''' order. Names do not match them up, and no SQL conversion is applied.
    ''' </summary>
    Public Sub ExecuteStoredProcedure(ByVal StoredName As String, ByRef DC As OleDbConnection, ByRef ADOParameters As CADOParameters)

        Dim Parameter As CADOParameter

        Try

            Command = New OleDbCommand

            Command.CommandType = CommandType.StoredProcedure
            Command.CommandText = StoredName

            For Each Parameter In ADOParameters

                Command.Parameters.AddWithValue(Parameter.Name, Parameter.Value)

            Next

            Command.Connection = DC
            Command.ExecuteNonQuery()

        Catch ex As Exception

            Console.WriteLine(ex.Message)
            WriteEvent("CADORecordset - " & StoredName & " Open: " & ex.Message)
            If DebugFlag = True Then MsgBox(ex.Message)

        End Try

    End Sub

End Class
