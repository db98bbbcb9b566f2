Imports norbelor

Public Class StartTests

    ''' <summary>
    ''' Reads the usage counter through its own connection to the local database file rather than
    ''' through lcon, because the test reads it again after the main window has closed lcon. Read
    ''' must return a row, so a missing 'usage' row fails the test instead of counting as zero.
    ''' </summary>
    Private Shared Function LocalUsage() As Integer
        Dim c As New System.Data.SqlServerCe.SqlCeConnection(sdfConString)
        c.Open()
        Dim cmd As New System.Data.SqlServerCe.SqlCeCommand With {.Connection = c, .CommandText = "select Svalue from config where Sname='usage';"}
        Dim r = cmd.ExecuteReader()
        Assert.True(r.Read())
        LocalUsage = CInt(r("Svalue"))
        r.Close()
        c.Close()
    End Function

    ''' <summary>The program's start: the main window joins both databases and the local one and
    ''' opens as the guest; closing it counts one more use.</summary>
    <Fact>
    Public Sub MainWindowOpensAsTheGuestAndCountsTheClose()
        UI.Run(
            Sub()
                Dim main As main_Renamed = Global.norbelor.My.MyProject.Forms.main_Renamed
                main.Show()
                Assert.Equal("智慧型自我學習評量系統(教師版)(2021-12-22版)", main.Text)
                Assert.Equal(runmodeType.teacher, RunMode)
                ' Both MySQL connections are only opened and closed here to show that their
                ' connection strings work. The local lcon, by contrast, is expected to stay open
                ' once the window is shown.
                For Each c As MySql.Data.MySqlClient.MySqlConnection In {con, ucon}
                    c.Open()
                    Assert.Equal(ConnectionState.Open, c.State)
                    c.Close()
                Next
                Assert.Equal(ConnectionState.Open, lcon.State)
                Dim lcmd As New System.Data.SqlServerCe.SqlCeCommand With {.Connection = lcon}
                ' Each reader is closed without being read. The queries only need to succeed,
                ' because ExecuteReader throws if a table is absent.
                For Each table In {"config", "history", "table_info", "exam_gen", "exam_info"}
                    lcmd.CommandText = "select count(*) from " & table & ";"
                    lcmd.ExecuteReader().Close()
                Next
                Assert.Equal("神祕訪客", LoginId)
                Assert.True(main.Mlogin.Enabled And main.Mregister.Enabled And main.Mexit.Enabled And main.Mhelp.Enabled)
                Assert.False(main.Mlogout.Enabled Or main.Mop.Enabled Or main.Mperson.Enabled Or main.Madm.Enabled Or
                             main.menuEpaper.Enabled Or main.menu_course.Enabled Or main.menuQuery.Enabled)
                Assert.False(main.Command1.Enabled)
                ' The counter is read before Close, so the comparison measures only the step that
                ' the close performs.
                Dim before = LocalUsage()
                main.Close()
                Assert.Equal(ConnectionState.Closed, lcon.State)
                ' The counter wraps at 11: a value of 3 before closing expects 4, and a value of
                ' 10 expects 0.
                Assert.Equal((before + 1) Mod 11, LocalUsage())
            End Sub)
    End Sub
End Class
