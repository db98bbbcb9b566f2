' A working replacement of the SQL Server Compact members this program calls, handing on to
' SQLite: SqlCeCommand runs its text on lcon through a Mono.Data.Sqlite command.
Namespace System.Data.SqlServerCe

    Public Class SqlCeCommand
        Implements IDisposable

        Public Property Connection As SqlCeConnection
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New SqlCeParameterCollection()

        Public Function ExecuteNonQuery() As Integer
            Using lite As SqliteCommand = NewSqliteCommand()
                Try
                    Return lite.ExecuteNonQuery()
                Catch ex As SqliteException
                    Throw New SqlCeException(ex)
                End Try
            End Using
        End Function

        ''' <summary>The reader owns its SQLite command and releases it when closed.</summary>
        Public Function ExecuteReader() As SqlCeDataReader
            Dim lite As SqliteCommand = NewSqliteCommand()
            Try
                Return New SqlCeDataReader(lite.ExecuteReader(), lite)
            Catch ex As SqliteException
                lite.Dispose()
                Throw New SqlCeException(ex)
            End Try
        End Function

        ''' <summary>
        ''' The rows are read into memory at once, so every result set is scrollable whatever the
        ''' options, and the code may change the database (sync_DB creates tables) while reading it.
        ''' </summary>
        Public Function ExecuteResultSet(ByVal options As ResultSetOptions) As SqlCeResultSet
            Using lite As SqliteCommand = NewSqliteCommand()
                Try
                    Using reader As SqliteDataReader = lite.ExecuteReader()
                        Return New SqlCeResultSet(reader)
                    End Using
                Catch ex As SqliteException
                    Throw New SqlCeException(ex)
                End Try
            End Using
        End Function

        ''' <summary>
        ''' Each run gets its own SQLite command: the code sets CommandText and clears Parameters
        ''' while a reader of the same command is still open (writeConfigValue, sync_DB,
        ''' syncRemote2Local, QDBbrowser.Command9_Click), which a SqliteCommand refuses.
        ''' </summary>
        Private Function NewSqliteCommand() As SqliteCommand
            Dim lite As New SqliteCommand(CommandText, Connection.Inner)
            Parameters.CopyTo(lite)
            Return lite
        End Function

        ''' <summary>Nothing is held here: each run's SQLite command is released by the run or its reader.</summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

    End Class

    Public Class SqlCeParameterCollection

        Private ReadOnly values As New List(Of KeyValuePair(Of String, Object))()

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            values.Add(New KeyValuePair(Of String, Object)(parameterName, value))
        End Sub

        Public Sub Clear()
            values.Clear()
        End Sub

        Friend Sub CopyTo(ByVal lite As SqliteCommand)
            For Each p As KeyValuePair(Of String, Object) In values
                lite.Parameters.AddWithValue(p.Key, p.Value)
            Next
        End Sub

    End Class

End Namespace
