' A working replacement of the SQL Server Compact members this program calls, handing on to
' SQLite: SqlCeResultSet holds in memory the rows a Mono.Data.Sqlite reader gave it.
Namespace System.Data.SqlServerCe

    Public Enum ResultSetOptions
        None = 0
        Scrollable = 4
    End Enum

    Public Class SqlCeResultSet
        Inherits SqlCeDataReader

        Private ReadOnly names As New List(Of String)()
        Private ReadOnly rows As New List(Of Object())()
        Private current As Integer = -1

        Friend Sub New(ByVal reader As SqliteDataReader)
            For i As Integer = 0 To reader.FieldCount - 1
                names.Add(reader.GetName(i))
            Next
            While reader.Read()
                Dim row(reader.FieldCount - 1) As Object
                reader.GetValues(row)
                rows.Add(row)
            End While
        End Sub

        Public Overrides Function Read() As Boolean
            If current < rows.Count Then current += 1
            Return current < rows.Count
        End Function

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return rows.Count > 0
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return rows(current)(names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase)))
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal index As Integer) As Object
            Get
                Return rows(current)(index)
            End Get
        End Property

        ''' <summary>
        ''' After Close, Read here just returns False, where the library's reader throws an
        ''' InvalidOperationException.
        ''' </summary>
        Public Overrides Sub Close()
            rows.Clear()
            current = 0
        End Sub

    End Class

End Namespace
