' A working replacement of the SQL Server Compact members this program calls, handing on to
' SQLite: SqlCeEngine creates the local database file and compacts it with SQLite's VACUUM.
Namespace System.Data.SqlServerCe

    Public Class SqlCeEngine

        Private ReadOnly connectionString As String

        Public Sub New(ByVal connectionString As String)
            Me.connectionString = connectionString
        End Sub

        ''' <summary>An empty database file; like SQL CE, refuses a file that is already there.</summary>
        Public Sub CreateDatabase()
            Dim path As String = SqlCeConnection.DataSource(connectionString)
            If File.Exists(path) Then Throw New SqlCeException("The database file already exists: " & path)
            SqliteConnection.CreateFile(path)
        End Sub

        ''' <summary>
        ''' VACUUM of the (closed) database file in place, or, given a destination connection
        ''' string, VACUUM INTO that file.
        ''' </summary>
        Public Sub Compact(Optional ByVal destConnection As String = Nothing)
            Dim sql As String = "VACUUM"
            If Not String.IsNullOrEmpty(destConnection) Then
                sql = "VACUUM INTO '" & SqlCeConnection.DataSource(destConnection).Replace("'", "''") & "'"
            End If
            Using lite As New SqliteConnection(SqlCeConnection.ToSqlite(connectionString))
                Try
                    lite.Open()
                    Using cmd As New SqliteCommand(sql, lite)
                        cmd.ExecuteNonQuery()
                    End Using
                Catch ex As SqliteException
                    Throw New SqlCeException(ex)
                End Try
            End Using
        End Sub

    End Class

End Namespace
