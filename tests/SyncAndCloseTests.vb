Imports norbelor

''' <summary>
''' Each test runs its body through UI.Run and ends by deleting the local history and config rows it
''' wrote, reopening lcon before those statements.
''' </summary>
Public Class SyncAndCloseTests

    ''' <summary>
    ''' Makes the local database look freshly installed for one subject: no history, no sync
    ''' timestamp, auto sync switched on, and no record table t&lt;subject&gt;t (for 906, t906t).
    ''' </summary>
    Private Shared Sub AsNewMachine(ByVal subject As Integer)
        Local("delete from history;")
        Local("delete from config where Sname in ('sync_timestamp','optAutoSync');")
        Local("insert into config (Sname,Svalue) values ('optAutoSync','1');")
        Local("drop table if exists t" & subject & "t;")
    End Sub

    ''' <summary>With auto sync on, the local practice history reaches user_history at login, and a
    ''' machine whose local database is empty gets it back, with the subject's record table; closing
    ''' right after the sync does not ask to sync.</summary>
    <Fact>
    Public Sub AutoSyncSendsHistoryAndAnEmptyMachineGetsItBack()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("s906", "pw", 3)
                AddSubject(906, "測試科目丙", 1)
                Sql(umysqlConString, "delete from `user_history` where `id`='s906';")
                Sql(umysqlConString, "delete from `db_sync` where `id`='s906';")
                AsNewMachine(906)
                ' The stamp is the current time as yyyyMMddHHmmss, so both rows share one date;
                ' they are pids 1 and 4 of subject 906.
                Dim stamp As String = Format(Now, "yyyyMMddHHmmss")
                Local("insert into history (date,subject,pid,access,failure) values (@p0,906,1,2,1),(@p0,906,4,1,0);", stamp)

                Login(main, "s906", "pw")
                ' Two rows on the server show that the login sync sent each local history row
                ' once.
                Assert.Equal(2, CInt(Sql(umysqlConString, "select count(*) from `user_history` where `id`='s906' and `sid`=906;")))
                ' Logging out before AsNewMachine wipes local state, so the second login must pull
                ' the data back from the server.
                main.Mlogout_Click(main.Mlogout, EventArgs.Empty)

                AsNewMachine(906)
                Login(main, "s906", "pw")
                Assert.Equal(2, CInt(Local("select count(*) from history where subject=906;")))
                ' t906t is rebuilt from the two history rows, one record per pid.
                Assert.Equal(2, CInt(Local("select count(*) from t906t;")))
                Assert.Equal("測試科目丙", Local("select description from table_info where table_name='906t';"))
                main.Close()
                Assert.False(main.Visible)
                ' No message containing 同步 shows that the close found nothing left to sync.
                Assert.DoesNotContain(UI.Messages, Function(m) m.Contains("同步"))
                lcon.Open()
                Local("delete from config where Sname='optAutoSync';")
                Local("delete from history;")
                lcon.Close()
            End Sub)
    End Sub

    ''' <summary>Closing with local history the server has not got (no sync serial yet) asks first,
    ''' and Cancel keeps the window open; every eleventh close compacts the local database.</summary>
    <Fact>
    Public Sub ClosingAsksToSyncFirstAndEveryEleventhCompacts()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("s907", "pw", 3)
                Login(main, "s907", "pw")
                ' With no db_sync row the user has no sync serial, so the history row inserted
                ' next counts as unsent.
                Sql(umysqlConString, "delete from `db_sync` where `id`='s907';")
                Local("insert into history (date,subject,pid,access,failure) values (@p0,1,1,1,0);", Format(Now, "yyyyMMddHHmmss"))
                ' Cancel on the sync prompt must stop the close, which keeps the window visible.
                UI.Answer = DialogResult.Cancel
                main.Close()
                Assert.True(main.Visible)
                Assert.Contains("同步", UI.Messages.Last())

                ' With usage at 9, the next completed close stores 10 and compacts the file.
                Local("update config set Svalue='9' where Sname='usage';")
                ' 300 rows of 250 characters grow the file, and dropping the table frees that
                ' space, so only compaction can make the file smaller than before.
                Local("create table bulk (t nvarchar(255));")
                For n As Integer = 1 To 300
                    Local("insert into bulk values (@p0);", New String("x"c, 250))
                Next
                Local("drop table bulk;")
                ' The file path is the connection string with its leading "Data Source=" removed.
                Dim file As String = sdfConString.Substring("Data Source=".Length)
                Dim before As Long = New IO.FileInfo(file).Length
                ' No declines the sync prompt, so this close goes through.
                UI.Answer = DialogResult.No
                main.Close()
                Assert.False(main.Visible)
                Assert.True(New IO.FileInfo(file).Length < before)
                lcon.Open()
                Assert.Equal("10", Local("select Svalue from config where Sname='usage';"))
                Local("delete from history;")
                lcon.Close()
            End Sub)
    End Sub
End Class
