Imports norbelor

Public Class MainWindowTests

    ''' <summary>
    ''' Pushes the selection through the path a user's pick takes. Setting SelectedIndex in code
    ''' raises SelectedIndexChanged but not SelectionChangeCommitted, so the protected
    ''' OnSelectionChangeCommitted is called through reflection. If the text is not in the list,
    ''' FindStringExact gives -1, the selection is cleared and the commit still fires.
    ''' </summary>
    Friend Shared Sub Commit(ByVal combo As ComboBox, ByVal text As String)
        combo.SelectedIndex = combo.FindStringExact(text)
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(combo, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Items are read late-bound through a Text member and turned to strings, so every item in the
    ''' list must have one.
    ''' </summary>
    Private Shared Function Items(ByVal combo As ComboBox) As List(Of String)
        Return combo.Items.Cast(Of Object).Select(Function(o) CStr(o.Text)).ToList()
    End Function

    ''' <summary>Department radios reload the subject list (所有科目 lists all); a subject fills its
    ''' units, last update time and question count; ticking units shows the scope's question count
    ''' and the practised count.</summary>
    <Fact>
    Public Sub DepartmentSubjectAndUnitsFillTheLists()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t902", "pw", 1)
                ' The third argument decides which department radio lists a subject: with
                ' _Option2_3 only the subject added with 3 is listed, while _Option2_0 lists both.
                AddSubject(901, "測試科目甲", 3)
                AddSubject(902, "測試科目乙", 4)
                Login(main, "t902", "pw")

                main._Option2_3.Checked = True
                Assert.Contains("測試科目甲", Items(main.Combo1))
                Assert.DoesNotContain("測試科目乙", Items(main.Combo1))
                main._Option2_0.Checked = True
                Assert.Contains("測試科目甲", Items(main.Combo1))
                Assert.Contains("測試科目乙", Items(main.Combo1))

                ' Committing fills List1 with the subject's units, puts the question count in
                ' Label2 and leaves a non-empty Combo1.Tag.
                Commit(main.Combo1, "測試科目甲")
                Assert.Equal(3, main.List1.Items.Count)
                Assert.Contains("本科目所有題目數量：5", main.Label2.Text)
                Assert.NotEqual("", CStr(main.Combo1.Tag))

                ' Per-question practice records in the local database. Pids 1 and 2 are in sid 1
                ' and pid 4 is in sid 2, and the table is dropped afterwards so it does not carry
                ' into other tests.
                Local("drop table if exists t901t;")
                Local("create table t901t (pid int not null primary key, sid int, total int, failure int, frate float);")
                Local("insert into t901t values (1,1,2,1,50),(2,1,1,0,0),(4,2,1,1,100);")
                ' The unit is ticked and then selected, as a click does. The labels are read only
                ' after both steps, so either event may drive the refresh. The expected practised
                ' count of 2 matches the two sid 1 rows.
                main.List1.SetItemChecked(1, True)
                main.List1.SelectedIndex = 1
                Assert.Equal("目前選取範圍題目總數：3", main.Label3.Text)
                Assert.Equal("本範圍內已練習過的題目數：2", main.Label5.Text)
                Local("drop table t901t;")
                main.Close()
            End Sub)
    End Sub

    ''' <summary>The time and question-count lists follow the level table: level 1 (50 minutes, 20
    ''' questions) and level 4 (40 minutes, 30 questions).</summary>
    <Fact>
    Public Sub TimeAndQuestionCountFollowTheLevel()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t903", "pw", 1)
                AddUser("s904", "pw", 4)
                Login(main, "t903", "pw")
                ' Level 1 starts at 20 questions and 50 minutes. testmin is checked as well as the
                ' box text.
                Assert.Equal("20", main.Combo3.Text)
                Assert.Equal("50", main.Combo2.Text)
                Assert.Equal(50, CInt(testmin))
                Assert.Equal({"25", "50", "63", "125", "250"}, main.Combo2.Items.Cast(Of String).ToArray())
                ' Logging out before the next Login lets the second user's level refill both
                ' boxes.
                main.Mlogout_Click(main.Mlogout, EventArgs.Empty)

                Login(main, "s904", "pw")
                ' The expected figures agree with scaling the level time by the chosen count,
                ' rounded up: 40 × 25 ÷ 30 = 33.3 gives 34. Index 0 then gives 14.
                Assert.Equal("25", main.Combo3.Text)
                Assert.Equal("34", main.Combo2.Text)
                main.Combo3.SelectedIndex = 0
                Assert.Equal(14, CInt(testmin))
                main.Close()
            End Sub)
    End Sub

    ''' <summary>偏好設定 saves option order and auto sync, and the next login reads them back;
    ''' the question-order box sets its own preference.</summary>
    <Fact>
    Public Sub PreferencesAreReadBackAtTheNextLogin()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t905", "pw", 1)
                Login(main, "t905", "pw")
                ' The handler is set up before op1_Click opens the options form. It ticks every
                ' check box and confirms through the form's AcceptButton.
                UI.OnShown(Of frmOptions)(
                    Sub(f)
                        For Each box In AllControls(f).OfType(Of CheckBox)()
                            box.Checked = True
                        Next
                        CType(f.AcceptButton, Button).PerformClick()
                    End Sub)
                main.op1_Click(main.op1, EventArgs.Empty)
                main.Mlogout_Click(main.Mlogout, EventArgs.Empty)
                ' The globals and rndopt are reset after logout, so only what the next login reads
                ' back can set them to 1 again.
                autorndshowopt = 0
                optAutoSync = 0
                main.rndopt.CheckState = CheckState.Unchecked
                Local("delete from history;")
                Login(main, "t905", "pw")
                ' The saved rows are removed only after the login has read them, so they do not
                ' leak into other tests.
                Local("delete from config where Sname in ('autorndshowopt','optAutoSync');")
                Assert.Equal(1, CInt(autorndshowopt))
                Assert.Equal(1, CInt(optAutoSync))
                Assert.True(main.rndopt.Checked)
                main.rand_q.CheckState = CheckState.Checked
                Assert.Equal(1, CInt(autorandorder))
                main.Close()
            End Sub)
    End Sub

    ''' <summary>A connection that fails is tried again on Retry until the server answers: the
    ''' shared and the private connections of both databases.</summary>
    <Fact>
    Public Sub RetryOpensTheConnectionOnceTheServerAnswers()
        UI.Run(
            Sub()
                Dim main = StartMain()
                Dim good1 As String = mysqlConString, good2 As String = umysqlConString
                ' Same connection string with the port changed to 1, so every open attempt fails
                ' and raises the Retry box.
                Dim bad = Function(s As String) New MySql.Data.MySqlClient.MySqlConnectionStringBuilder(s) With {.Port = 1}.ConnectionString
                ' the server answers again while the Retry box is up
                Dim fix As New System.Windows.Forms.Timer With {.Interval = 20}
                Dim answers As Action =
                    Sub()
                        mysqlConString = good1
                        umysqlConString = good2
                        con.ConnectionString = good1
                        ucon.ConnectionString = good2
                    End Sub
                AddHandler fix.Tick, Sub() If Application.OpenForms.Cast(Of Form).Any(Function(f) f.GetType().Name = "MessageBoxForm") Then answers()
                UI.Answer = DialogResult.Retry
                fix.Start()
                ' Each case breaks only its own string again. openDB1 and openDB2 open con and
                ' ucon as they stand, while openMysql1 and openMysql2 build from mysqlConString
                ' and umysqlConString, so those two globals are broken for the last pair.
                Try
                    con.ConnectionString = bad(good1)
                    openDB1()
                    Assert.Equal(ConnectionState.Open, con.State)
                    closeDB1()
                    ucon.ConnectionString = bad(good2)
                    openDB2()
                    Assert.Equal(ConnectionState.Open, ucon.State)
                    closeDB2()
                    mysqlConString = bad(good1)
                    Dim c = openMysql1()
                    Assert.Equal(ConnectionState.Open, c.State)
                    closeMysql(c)
                    umysqlConString = bad(good2)
                    c = openMysql2()
                    Assert.Equal(ConnectionState.Open, c.State)
                    closeMysql(c)
                Finally
                    fix.Stop()
                    answers()
                End Try
                ' There is at least one failure message per connection; the count uses >= because
                ' a tick may miss the first box and leave time for another Retry.
                Assert.True(UI.Messages.Count >= 4)
                Assert.All(UI.Messages, Sub(m) Assert.Contains("資枓庫連線失敗", m))
                main.Close()
            End Sub)
    End Sub
End Class
