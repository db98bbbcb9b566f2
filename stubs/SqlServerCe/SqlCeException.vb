' A working replacement of the SQL Server Compact members this program calls, handing on to
' SQLite: SqlCeException carries a Mono.Data.Sqlite failure (its InnerException) to the code's
' Catch ex As SqlCeException.
Namespace System.Data.SqlServerCe

    Public Class SqlCeException
        Inherits DbException

        Friend Sub New(ByVal inner As SqliteException)
            MyBase.New(inner.Message, inner)
        End Sub

        Friend Sub New(ByVal message As String)
            MyBase.New(message)
        End Sub

    End Class

End Namespace
