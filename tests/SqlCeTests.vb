' Tests of stubs/SqlServerCe, the working replacement of the SQL Server Compact members this
' program calls, handing on to SQLite: only the rules the program's local-database code relies on.
Imports System.Data.SqlServerCe

Public Class SqlCeTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own database file, which
    ''' Dispose deletes.
    ''' </summary>
    Private ReadOnly file As String = IO.Path.Combine(IO.Path.GetTempPath(), "SqlCeTests-" & Guid.NewGuid().ToString("N") & ".sdf")
    Private ReadOnly lcon As SqlCeConnection

    Public Sub New()
        lcon = New SqlCeConnection("Data Source=" & file & ";Max Database Size=256;Persist Security Info=False")
        lcon.Open()
        Run("create table config (Sname nvarchar(50), Svalue nvarchar(255));")
        Run("create table history (date nvarchar(14), subject int, pid int, access int, failure int);")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        lcon.Close()
        IO.File.Delete(file)
    End Sub

    ''' <summary>
    ''' Runs a statement on the shared open connection, without parameters.
    ''' </summary>
    Private Sub Run(ByVal sql As String)
        Dim cmd As New SqlCeCommand With {.Connection = lcon, .CommandText = sql}
        cmd.ExecuteNonQuery()
    End Sub

    ''' <summary>writeConfigValue: the text changes while the select's reader is open, a parameter is added later.</summary>
    <Fact>
    Public Sub ParametersAsTheCodeAddsThem()
        ' The table starts empty, so the insert branch is taken. @cvalue is added only after the
        ' reader is closed and the text has changed.
        Dim lcmd As New SqlCeCommand
        lcmd.Connection = lcon
        lcmd.Parameters.AddWithValue("@ckey", "usage")
        lcmd.CommandText = "select Svalue from config where Sname=@ckey;"
        Dim lds As SqlCeDataReader = lcmd.ExecuteReader
        If lds.Read Then
            lcmd.CommandText = "update config set Svalue=@cvalue where Sname=@ckey;"
        Else
            lcmd.CommandText = "insert into config (Sname,Svalue) values (@ckey,@cvalue);"
        End If
        lds.Close()
        lcmd.Parameters.AddWithValue("@cvalue", "9")
        lcmd.ExecuteNonQuery()

        lcmd.Parameters.Clear()
        ' Bracket-quoted names must also work; the value is stored as text and read back as "9".
        lcmd.CommandText = "select * from [config] where [Sname]='usage';"
        lds = lcmd.ExecuteReader
        Assert.True(lds.Read)
        Assert.Equal(9, CInt(lds("Svalue")))
        lds.Close()
    End Sub

    <Fact>
    Public Sub HasRowsIsFalseForNoRows()
        Dim Cmd As New SqlCeCommand With {.Connection = lcon, .CommandText = "select * from history where date>= @d;"}
        Cmd.Parameters.AddWithValue("@d", "20240101")
        ' The scrollable result set is used as a reader: on no rows both HasRows and Read are
        ' False.
        Dim LDr As SqlCeDataReader = Cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
        Assert.False(LDr.HasRows)
        Assert.False(LDr.Read())
        LDr.Close()
    End Sub

    ''' <summary>sync_DB: a result set read while tables are created, then the same command read again
    ''' while a second command (pid given as Val's Double) reads and writes.</summary>
    <Fact>
    Public Sub ResultSetThenReaderReadTheSameRows()
        Run("insert into history values ('20240105', 5, 7, 4, 1);")
        ' Dates compare as text: '20231231' < '20240101', so only the first row is read.
        Run("insert into history values ('20231231', 5, 8, 1, 1);")
        Dim Cmd As New SqlCeCommand With {.Connection = lcon, .CommandText = "select * from history where date>= @d;"}
        Cmd.Parameters.AddWithValue("@d", "20240101")
        Dim LDr As SqlCeDataReader = Cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
        Assert.True(LDr.HasRows)
        Dim subjects As New List(Of Double)
        While LDr.Read()
            subjects.Add(Val(LDr("subject")))
            ' A table is created and written while the result set is still open; the single row
            ' makes it t5t, and the insert runs once.
            Run("create table t" & LDr("subject") & "t (pid int, sid int, total int, failure int, frate float);")
            Run("insert into t5t values (7, 1, 10, 3, 30);")
        End While
        LDr.Close()
        ' Val returns Double, so subject 5 is collected as 5.0.
        Assert.Equal({5.0}, subjects)

        LDr = Cmd.ExecuteReader
        Dim Cmd2 As New SqlCeCommand With {.Connection = lcon}
        Assert.True(LDr.Read())
        Cmd2.Parameters.Clear()
        Cmd2.CommandText = "select total,failure  from t5t where pid=@pid;"
        ' The pid is passed as the Double 7.0 from Val and must still match the int column.
        Cmd2.Parameters.AddWithValue("@pid", Val(LDr("pid")))
        Dim ldr2 As SqlCeDataReader = Cmd2.ExecuteReader
        Assert.True(ldr2.Read())
        ' The new total is 10 − 4 = 6, written as text into the command before ldr2 is closed.
        Cmd2.CommandText = "update t5t set total='" & (Val(ldr2("total")) - Val(LDr("access"))) & "' where pid=@pid;"
        ldr2.Close()
        Assert.Equal(1, Cmd2.ExecuteNonQuery())
        Assert.False(LDr.Read())
        LDr.Close()
    End Sub

    ''' <summary>GetLocalSubjectList catches SqlCeException when table_info is not there.</summary>
    <Fact>
    Public Sub BadSqlRaisesSqlCeException()
        Dim s_cmd As New SqlCeCommand With {.Connection = lcon}
        ' Backquoted names and "where 1" must parse. The missing table surfaces as SqlCeException,
        ' and once the table exists the same command runs.
        s_cmd.CommandText = "SELECT description,table_name FROM `table_info` where 1 order by `description`;"
        Assert.Throws(Of SqlCeException)(Sub() s_cmd.ExecuteReader())
        Run("create table table_info (table_name nvarchar(20), description nvarchar(100));")
        s_cmd.ExecuteReader().Close()
    End Sub

End Class
