' Stand-in for SQL Server Compact's SqlCeTransaction (System.Data.SqlServerCe), holding a SQLite
' transaction (Mono.Data.Sqlite). The table adapters only pass it on to their commands.
Public Class SqlCeTransaction

    ' The SQLite transaction that does the work.
    Friend ReadOnly Inner As Mono.Data.Sqlite.SqliteTransaction

    Friend Sub New(ByVal inner As Mono.Data.Sqlite.SqliteTransaction)
        Me.Inner = inner
    End Sub

End Class
