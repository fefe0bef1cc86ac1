Imports System.Text.RegularExpressions

' Stands in for a SQL Server command: takes the T-SQL that LINQ to SQL writes, rewrites what
' SQLite lacks, and runs it on the SQLite file of its connection. Parameters are kept here, since
' Mono.Data.Sqlite refuses output parameters; their input values are handed on.
Public Class SqliteBackedCommand
    Inherits DbCommand

    Private _Connection As SqliteBackedConnection

    Private _Transaction As SqliteBackedTransaction

    ' Only its parameter collection is used: it holds parameters of every direction.
    Private ReadOnly _ParameterHolder As New SqlClient.SqlCommand()

    ' The one stored procedure the library calls, as a query over the library's own tables: one
    ' row per lab for the samples prelogged under the purchase order.
    Private Const PoListStatus As String =
        "SELECT p.[PurchaseOrderNo] AS [PurchaseOrderNo], l.[LabName] AS [LabName], COUNT(*) AS [OrderQty], " &
        "MIN(p.[DateCreated]) AS [poDate], COUNT(p.[LabTestID]) AS [FillQty] " &
        "FROM [LabTestPrelogged] AS p INNER JOIN [Ref_Lab] AS l ON l.[LabID] = p.[LabID] " &
        "WHERE p.[PurchaseOrderNo] = $1 GROUP BY p.[PurchaseOrderNo], l.[LabID], l.[LabName] ORDER BY l.[LabName]"

    Friend Sub New(ByVal connection As SqliteBackedConnection)
        _Connection = connection
    End Sub

    Public Overrides Property CommandText As String

    Public Overrides Property CommandTimeout As Integer

    Public Overrides Property CommandType As CommandType

    Public Overrides Property DesignTimeVisible As Boolean

    Public Overrides Property UpdatedRowSource As UpdateRowSource

    Protected Overrides Property DbConnection As DbConnection
        Get
            Return _Connection
        End Get
        Set(ByVal value As DbConnection)
            _Connection = CType(value, SqliteBackedConnection)
        End Set
    End Property

    Protected Overrides Property DbTransaction As DbTransaction
        Get
            Return _Transaction
        End Get
        Set(ByVal value As DbTransaction)
            _Transaction = CType(value, SqliteBackedTransaction)
        End Set
    End Property

    Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
        Get
            Return _ParameterHolder.Parameters
        End Get
    End Property

    Protected Overrides Function CreateDbParameter() As DbParameter
        Return New SqlClient.SqlParameter()
    End Function

    Public Overrides Sub Cancel()
    End Sub

    Public Overrides Sub Prepare()
    End Sub

    Public Overrides Function ExecuteNonQuery() As Integer
        Using command As SqliteCommand = ToSqlite()
            Return If(command Is Nothing, 0, command.ExecuteNonQuery())
        End Using
    End Function

    Public Overrides Function ExecuteScalar() As Object
        Using command As SqliteCommand = ToSqlite()
            Return If(command Is Nothing, Nothing, command.ExecuteScalar())
        End Using
    End Function

    Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
        Return ToSqlite().ExecuteReader(behavior)
    End Function

    ' The SQLite command for this T-SQL, or Nothing where there is nothing for SQLite to do.
    Private Function ToSqlite() As SqliteCommand
        Dim sql As String = ToSqliteText(CommandText.Replace("[dbo].", ""))
        If sql.Trim().Length = 0 Then Return Nothing
        Dim command As New SqliteCommand(sql, _Connection.Inner)
        If _Transaction IsNot Nothing Then command.Transaction = _Transaction.Inner
        For Each parameter As DbParameter In Parameters
            If parameter.Direction = ParameterDirection.Input OrElse parameter.Direction = ParameterDirection.InputOutput Then
                command.Parameters.Add(New SqliteParameter(parameter.ParameterName, If(parameter.Value, DBNull.Value)))
            Else
                ' The only output parameter LINQ to SQL sends is the procedure's @RETURN_VALUE: 0.
                parameter.Value = 0
            End If
        Next
        Return command
    End Function

    ' One T-SQL batch to SQLite statements. The statements of a batch begin at the start of a line.
    Private Shared Function ToSqliteText(ByVal sql As String) As String
        Dim procedure As Match = Regex.Match(sql, "^EXEC @RETURN_VALUE = \[SP_PO_List_Status\] @pPoNo = (@\w+)\s*$")
        If procedure.Success Then Return procedure.Result(PoListStatus)
        Dim statements As New List(Of String)
        For Each statement As String In Regex.Split(sql, "(?m)^(?=(?:SET ARITHABORT|CREATE|ALTER|INSERT|UPDATE|DELETE|SELECT|EXEC|DECLARE)\b)")
            statements.AddRange(ToSqliteStatements(statement.Trim()))
        Next
        Return String.Join(";" & vbLf, statements)
    End Function

    Private Shared Function ToSqliteStatements(ByVal statement As String) As IEnumerable(Of String)
        If statement.Length = 0 OrElse statement.StartsWith("SET ") OrElse statement.StartsWith("CREATE DATABASE ") _
            OrElse (statement.StartsWith("ALTER TABLE ") AndAlso statement.Contains(" FOREIGN KEY ")) Then
            Return New String() {}
        End If
        If statement.StartsWith("CREATE TABLE ") Then Return CreateTable(statement)
        Dim top As Match = Regex.Match(statement, "^SELECT TOP \((\d+)\) ")
        If top.Success Then statement = "SELECT " & statement.Substring(top.Length) & " LIMIT " & top.Groups(1).Value
        statement = statement.Replace("CONVERT(Int,SCOPE_IDENTITY())", "last_insert_rowid()")
        Return New String() {statement.Replace("SCOPE_IDENTITY()", "last_insert_rowid()").Replace("@@ROWCOUNT", "changes()")}
    End Function

    ' An IDENTITY key becomes SQLite's rowid key; a rowversion column gets a new random value on
    ' insert and, through a trigger, on every update.
    Private Shared Function CreateTable(ByVal statement As String) As IEnumerable(Of String)
        Dim result As New List(Of String)
        Dim table As String = Regex.Match(statement, "^CREATE TABLE (\[[^\]]+\])").Groups(1).Value
        If statement.Contains(" NOT NULL IDENTITY") Then
            statement = Regex.Replace(statement, "Int NOT NULL IDENTITY", "INTEGER PRIMARY KEY AUTOINCREMENT")
            statement = Regex.Replace(statement, ",\s*CONSTRAINT \[[^\]]+\] PRIMARY KEY \([^)]*\)", "")
        End If
        Dim version As Match = Regex.Match(statement, "(\[[^\]]+\]) rowversion NOT NULL")
        result.Add(If(version.Success, statement.Replace(version.Value, version.Value & " DEFAULT (randomblob(8))"), statement))
        If version.Success Then
            result.Add(String.Format("CREATE TRIGGER [{0}_rowversion] AFTER UPDATE ON {1} FOR EACH ROW BEGIN " &
                "UPDATE {1} SET {2} = randomblob(8) WHERE rowid = NEW.rowid; END", table.Trim("["c, "]"c), table, version.Groups(1).Value))
        End If
        Return result
    End Function
End Class
