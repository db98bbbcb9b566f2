' A working replacement of the SQL Server Compact members this program calls, handing on to
' SQLite: SqlCeConnection (the program's lcon) is a Mono.Data.Sqlite connection to the local
' database file.
Namespace System.Data.SqlServerCe

    Public Class SqlCeConnection

        Friend ReadOnly Inner As SqliteConnection

        Public Sub New(ByVal connectionString As String)
            Inner = New SqliteConnection(ToSqlite(connectionString))
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Try
                Inner.Open()
            Catch ex As SqliteException
                Throw New SqlCeException(ex)
            End Try
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub

        ''' <summary>
        ''' The file named by SQL CE's "Data Source=path.sdf;..." key. SQLite, unlike the program's
        ''' own file calls, gets no path mapping from Mono, so on Linux the "\" of paths built as
        ''' folder &amp; "\" &amp; name become "/".
        ''' </summary>
        Friend Shared Function DataSource(ByVal connectionString As String) As String
            Dim ce As New DbConnectionStringBuilder With {.ConnectionString = connectionString}
            Dim path As Object = Nothing
            If Not ce.TryGetValue("Data Source", path) Then
                Throw New ArgumentException("The connection string names no Data Source.", NameOf(connectionString))
            End If
            If IO.Path.DirectorySeparatorChar = "/"c Then Return CStr(path).Replace("\"c, "/"c)
            Return CStr(path)
        End Function

        ''' <summary>
        ''' SQL CE's "Data Source=path.sdf;Password=...;Max Database Size=..." as SQLite's
        ''' "Data Source=path;Version=3": only the file is kept, SQLite knows none of the other keys.
        ''' </summary>
        Friend Shared Function ToSqlite(ByVal connectionString As String) As String
            Dim lite As New DbConnectionStringBuilder()
            lite("Data Source") = DataSource(connectionString)
            lite("Version") = 3
            Return lite.ConnectionString
        End Function

    End Class

End Namespace
