Imports SqlServerOnSqlite

' A fresh SQLite file with the library's schema, opened as the program would open SQL Server.
Friend Class TestDatabase
    Implements IDisposable

    Public ReadOnly Path As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".db")

    Public Sub New()
        Using context As SoilMate_LinqDataContext = Open()
            context.CreateDatabase()
        End Using
    End Sub

    Public Function Open() As SoilMate_LinqDataContext
        Return New SoilMate_LinqDataContext(New SqliteBackedConnection(Path))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(Path)
    End Sub
End Class
