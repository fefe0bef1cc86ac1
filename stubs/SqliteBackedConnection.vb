' Stands in for SQL Server, which cannot run here: a DbConnection that LINQ to SQL talks to as if
' it were SQL Server, while the data lives in one SQLite file reached through Mono.Data.Sqlite.
Public Class SqliteBackedConnection
    Inherits DbConnection

    Friend ReadOnly Inner As SqliteConnection

    Private _ConnectionString As String

    Public Sub New(ByVal databaseFile As String)
        ' SQLite runs several readers on one connection; saying so lets LINQ to SQL navigate while it reads.
        _ConnectionString = "Data Source=" & databaseFile & ";MultipleActiveResultSets=True"
        Inner = New SqliteConnection(_ConnectionString)
    End Sub

    ' LINQ to SQL rewrites this string on its way to CREATE DATABASE; the SQLite file stays the same.
    Public Overrides Property ConnectionString As String
        Get
            Return _ConnectionString
        End Get
        Set(ByVal value As String)
            _ConnectionString = value
        End Set
    End Property

    Public Overrides ReadOnly Property Database As String
        Get
            Return Inner.Database
        End Get
    End Property

    Public Overrides ReadOnly Property DataSource As String
        Get
            Return Inner.DataSource
        End Get
    End Property

    ' A SQL Server 2008 version string, so that LINQ to SQL writes the T-SQL of that server.
    Public Overrides ReadOnly Property ServerVersion As String
        Get
            Return "10.00.1600"
        End Get
    End Property

    Public Overrides ReadOnly Property State As ConnectionState
        Get
            Return Inner.State
        End Get
    End Property

    Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
    End Sub

    Public Overrides Sub Open()
        Inner.Open()
    End Sub

    Public Overrides Sub Close()
        Inner.Close()
    End Sub

    Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
        Return New SqliteBackedTransaction(Me, Inner.BeginTransaction(isolationLevel))
    End Function

    Protected Overrides Function CreateDbCommand() As DbCommand
        Return New SqliteBackedCommand(Me)
    End Function

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then Inner.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
