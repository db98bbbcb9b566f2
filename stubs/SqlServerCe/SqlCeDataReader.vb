' A working replacement of the SQL Server Compact members this program calls, handing on to
' SQLite: SqlCeDataReader reads the rows of a Mono.Data.Sqlite reader.
Namespace System.Data.SqlServerCe

    Public Class SqlCeDataReader

        Private ReadOnly reader As SqliteDataReader
        Private ReadOnly command As SqliteCommand

        Friend Sub New(ByVal reader As SqliteDataReader, ByVal command As SqliteCommand)
            Me.reader = reader
            Me.command = command
        End Sub

        ''' <summary>For SqlCeResultSet, which holds its rows itself.</summary>
        Friend Sub New()
        End Sub

        Public Overridable Function Read() As Boolean
            Try
                Return reader.Read()
            Catch ex As SqliteException
                Throw New SqlCeException(ex)
            End Try
        End Function

        Public Overridable ReadOnly Property HasRows As Boolean
            Get
                Return reader.HasRows
            End Get
        End Property

        Default Public Overridable ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return reader(name)
            End Get
        End Property

        Default Public Overridable ReadOnly Property Item(ByVal index As Integer) As Object
            Get
                Return reader(index)
            End Get
        End Property

        Public Overridable Sub Close()
            reader.Close()
            command.Dispose()
        End Sub

    End Class

End Namespace
