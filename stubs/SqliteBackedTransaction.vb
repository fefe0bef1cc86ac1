' Stands in for a SQL Server transaction: wraps the SQLite transaction and answers with the
' wrapper connection, which LINQ to SQL's SubmitChanges checks against its own.
Public Class SqliteBackedTransaction
    Inherits DbTransaction

    Private ReadOnly _Connection As SqliteBackedConnection

    Friend ReadOnly Inner As SqliteTransaction

    Friend Sub New(ByVal connection As SqliteBackedConnection, ByVal inner As SqliteTransaction)
        _Connection = connection
        Me.Inner = inner
    End Sub

    Protected Overrides ReadOnly Property DbConnection As DbConnection
        Get
            Return _Connection
        End Get
    End Property

    Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
        Get
            Return Inner.IsolationLevel
        End Get
    End Property

    Public Overrides Sub Commit()
        Inner.Commit()
    End Sub

    Public Overrides Sub Rollback()
        Inner.Rollback()
    End Sub
End Class
