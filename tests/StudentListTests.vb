Imports norbelor

''' <summary>Test data of student lists and practice records, and steps for the dialogs of
''' 學生名單管理.</summary>
Friend Module Lists

    ''' <summary>
    ''' Member rows are found through a join on the list's uid, so they must be deleted while their
    ''' list rows still exist. Deleting the lists first would leave members that this join can no
    ''' longer reach.
    ''' </summary>
    Public Sub ClearLists(ByVal uid As String)
        Sql(mysqlConString, "delete u from `exam_rule_user` u join `exam_rule_table` t on u.`id`=t.`id` where t.`uid`=@p0;", uid)
        Sql(mysqlConString, "delete from `exam_rule_table` where `uid`=@p0;", uid)
    End Sub

    ''' <summary>The teacher's only list, holding the student numbers; returns its id.</summary>
    Public Function AddList(ByVal uid As String, ByVal des As String, ParamArray sids() As String) As String
        ' Clearing first leaves this teacher with exactly one list, so max(id) for the uid picks
        ' the row just inserted.
        ClearLists(uid)
        Sql(mysqlConString, "insert into `exam_rule_table` (`uid`,`des`) values (@p0,@p1);", uid, des)
        ' The id is held as a string so it can be passed as @p0 below and compared with
        ' listboxitem.Key in the tests.
        AddList = CStr(Sql(mysqlConString, "select max(`id`) from `exam_rule_table` where `uid`=@p0;", uid))
        For Each s In sids
            Sql(mysqlConString, "insert into `exam_rule_user` (`id`,`sid`) values (@p0,@p1);", AddList, s)
        Next
    End Function

    Public Function ListSids(ByVal id As String) As String
        ' Sorting inside group_concat gives a stable string such as "s1101,s1103". ifnull turns
        ' the Null of an empty list into "", so a list whose members were removed compares equal
        ' to "".
        Return CStr(Sql(mysqlConString, "select ifnull(group_concat(`sid` order by `sid`),'') from `exam_rule_user` where `id`=@p0;", id))
    End Function

    ''' <summary>The practice records of a user: one session a score, a day apart back from today
    ''' (10 questions of units 1 and 2 of the subject).</summary>
    Public Sub Practised(ByVal id As String, ByVal subject As Integer, ParamArray degrees() As Integer)
        ' Earlier history is removed first, so a call with no degrees leaves the user with no
        ' practice at all.
        Sql(umysqlConString, "delete from `history` where `id`=@p0;", id)
        ' Session n is dated n days before today, at 0930 followed by n as two digits. With
        ' degrees 80, 60, 90, the 80 falls today, the 60 falls yesterday with the suffix 093001,
        ' and the 90 falls two days back with 093002.
        For n As Integer = 0 To degrees.Length - 1
            Sql(umysqlConString, "insert into `history` (`id`,`date`,`subject`,`score`,`quantity`,`degree`,`mode`) values (@p0,@p1,@p2,'1,2',10,@p3,'練習');",
                id, Today.AddDays(-n).ToString("yyyyMMdd") & "0930" & n.ToString("00"), subject, degrees(n))
        Next
    End Sub

    ''' <summary>Opens a dialog, runs the steps on it once shown and closes it; a failed step
    ''' fails the test.</summary>
    Public Sub InDialog(Of T As Form)(ByVal open As Action, ByVal act As Action(Of T))
        ' A failed step is caught inside the handler so that the dialog still gets closed. The
        ' exception is kept here and thrown only after open returns.
        Dim failure As Exception = Nothing
        UI.OnShown(Of T)(
            Sub(f)
                Try
                    act(f)
                Catch ex As Exception
                    failure = ex
                End Try
                ' The steps may already have closed the window, so Close runs only while it is
                ' still visible. Closing it lets the call that opened it finish.
                If f.Visible Then f.Close()
            End Sub)
        open()
        ' The inner exception's full text becomes the message, so its stack trace inside the
        ' dialog shows in the test output.
        If failure IsNot Nothing Then Throw New Exception(failure.ToString(), failure)
    End Sub

    ''' <summary>Answers the next input box with the text.</summary>
    Public Sub InputAnswer(ByVal text As String)
        ' The handler must be registered before the click that opens the box. First throws if the
        ' box has no TextBox, and CType fails if its AcceptButton is not a Button.
        UI.OnShown(Of Form)(
            Sub(f)
                f.Controls.OfType(Of TextBox)().First().Text = text
                CType(f.AcceptButton, Button).PerformClick()
            End Sub)
    End Sub

    Public Sub Commit(ByVal combo As ComboBox, ByVal text As String)
        ' FindStringExact gives -1 for unknown text, which clears the selection. Setting
        ' SelectedIndex alone does not raise SelectionChangeCommitted, so the protected
        ' OnSelectionChangeCommitted is invoked by reflection to run the handlers bound to that
        ' event.
        combo.SelectedIndex = combo.FindStringExact(text)
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(combo, {EventArgs.Empty})
    End Sub

    Public Function TmpFile(ByVal name As String) As String
        ' The name is appended straight to tmpdir, so tmpdir has to end with a path separator.
        Return IO.File.ReadAllText(tmpdir & name)
    End Function
End Module

Public Class StudentListTests

    ''' <summary>新增名單 from pasted student numbers (blanks around them, a blank line and a
    ''' repeat: each stored trimmed and once), 修改名稱, a student added (one already on the list
    ''' refused) and deleted, 檢查帳號 showing who has an account, and the list deleted: kept when
    ''' the teacher declines for the paper that uses it, and the paper turned to 認證碼 after.</summary>
    <Fact>
    Public Sub ListIsMadeChangedAndDeleted()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t1101", "pw", 1)
                AddUser("s1101", "pw", 3)
                Sql(mysqlConString, "delete from `user_info` where `id` in ('s1102','s1103');")
                ClearLists("t1101")
                Login(main, "t1101", "pw")
                InDialog(Of exam_user_manage)(
                    Sub() main.MstuManager_Click(main.MstuManager, EventArgs.Empty),
                    Sub(f)
                        UI.OnShown(Of add_stu_list)(
                            Sub(a)
                                ' This paste includes a line of only spaces, which the test
                                ' expects to be refused: a message is shown and no list is added.
                                a.TextBox1.Text = " s1101 " & vbCrLf & vbTab & "s1102" & vbCrLf & "   " & vbCrLf & "s1101" & vbCrLf
                                a.Text3.Text = "名單甲"
                                a.Button1.PerformClick()
                            End Sub)
                        f.Command1.PerformClick()
                        Assert.Equal(0, f.List1.Items.Count)
                        Assert.Contains("學號資料有誤", UI.Messages.Last())

                        UI.OnShown(Of add_stu_list)(
                            Sub(a)
                                ' The same paste with an empty line in place of the spaces is
                                ' accepted. ListSids then shows s1101 once and trimmed, next to
                                ' s1102.
                                a.TextBox1.Text = " s1101 " & vbCrLf & vbTab & "s1102" & vbCrLf & vbCrLf & "s1101" & vbCrLf
                                a.Text3.Text = "名單甲"
                                a.Button1.PerformClick()
                            End Sub)
                        f.Command1.PerformClick()
                        Assert.Equal({"名單甲"}, f.List1.Items.Cast(Of listboxitem).Select(Function(x) x.Text).ToArray())
                        Assert.Equal(9, f.Combo3.Items.Count)
                        Dim id = CType(f.List1.SelectedItem, listboxitem).Key
                        Assert.Equal("s1101,s1102", ListSids(id))

                        ' Every InputAnswer is queued before the button click that opens its input
                        ' box.
                        InputAnswer("名單乙")
                        f.Command3.PerformClick()
                        Assert.Equal("名單乙", CType(f.List1.Items(0), listboxitem).Text)
                        f.List1.SelectedIndex = 0
                        Assert.Equal("名單乙", CStr(Sql(mysqlConString, "select `des` from `exam_rule_table` where `id`=@p0;", id)))

                        ' s1103 has no account but is still added. The repeated s1101 is refused,
                        ' and removing s1102 leaves "s1101,s1103".
                        InputAnswer("s1103")
                        f.Command11.PerformClick()
                        InputAnswer("s1101")
                        f.Command11.PerformClick()
                        Assert.Contains("不可重覆加入", UI.Messages.Last())
                        InputAnswer("s1102")
                        f.Command12.PerformClick()
                        Assert.Equal("s1101,s1103", ListSids(id))

                        f.Command5.PerformClick()
                        ' The report is HTML-decoded before matching, so the asserted table cells
                        ' are compared as plain text. Each cell pairs a student number with a name
                        ' or with the not-registered text.
                        Dim report = Net.WebUtility.HtmlDecode(TmpFile("sid-reg-list.htm"))
                        Assert.Contains("s1101</td><td>測試s1101</td>", report)
                        Assert.Contains("s1103</td><td>未註冊</td>", report)

                        ' A paper whose auth holds this list's id puts the list in use, so
                        ' deleting it goes through the extra prompt about that paper.
                        Sql(mysqlConString, "replace into `exam_info` (`date`,`uid`,`info`,`auth`) values ('11010000000001','t1101','期中考',@p0);", id)
                        ' Queued answers are taken in order: Yes confirms the deletion and No
                        ' declines for the paper, so the list stays.
                        UI.Answers.Enqueue(DialogResult.Yes)
                        UI.Answers.Enqueue(DialogResult.No)
                        f.Command2.PerformClick()
                        Assert.Contains("期中考", UI.Messages.Last())
                        Assert.Equal(1, f.List1.Items.Count)
                        ' A fixed answer of Yes for every later prompt lets the deletion go
                        ' through. It removes the members and sets the paper's auth to "0".
                        UI.Answer = DialogResult.Yes
                        f.Command2.PerformClick()
                        Assert.Equal(0, f.List1.Items.Count)
                        Assert.Equal("", ListSids(id))
                        Assert.Equal("0", CStr(Sql(mysqlConString, "select `auth` from `exam_info` where `date`='11010000000001';")))
                        ' The paper row is removed so that it cannot affect later runs.
                        Sql(mysqlConString, "delete from `exam_info` where `date`='11010000000001';")
                    End Sub)
                main.Close()
            End Sub)
    End Sub

    ''' <summary>新增通告 to a list reaches its students at their next login; 管理通告 finds the
    ''' teacher's notices.</summary>
    <Fact>
    Public Sub NoticeReachesTheStudentsAtTheirNextLogin()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t1102", "pw", 1)
                AddUser("s1104", "pw", 3)
                ' Old read marks for the student and the teacher's earlier posts are cleared. That
                ' way the new notice is unread, and the latest post by bid is this one.
                Sql(umysqlConString, "delete from `view_post` where `uid`='s1104';")
                Sql(umysqlConString, "delete from `BBS` where `oid`='t1102';")
                AddList("t1102", "通告名單", "s1104")
                Login(main, "t1102", "pw")
                InDialog(Of exam_user_manage)(
                    Sub() main.MstuManager_Click(main.MstuManager, EventArgs.Empty),
                    Sub(f)
                        ' Command6 shows Frame2 for typing the notice, and Command14 sends it and
                        ' hides the frame. Command16 is expected to find the notice, so its
                        ' no-notice message must not appear.
                        f.Command6.PerformClick()
                        Assert.True(f.Frame2.Visible)
                        f.Text1.Text = "明天考試"
                        f.Command14.PerformClick()
                        Assert.False(f.Frame2.Visible)
                        f.Command16.PerformClick()
                    End Sub)
                Assert.DoesNotContain(UI.Messages, Function(m) m.Contains("沒有您所發佈的通告"))
                Assert.Equal("明天考試", CStr(Sql(umysqlConString, "select `post` from `BBS` where `oid`='t1102' order by `bid` desc limit 1;")))
                ' The teacher logs out before the student logs in on the same main window.
                main.Mlogout_Click(main.Mlogout, EventArgs.Empty)

                Login(main, "s1104", "pw")
                Assert.Contains(UI.Messages, Function(m) m.StartsWith("留言通告"))
                main.Close()
            End Sub)
    End Sub

    ''' <summary>使用統計 for the last seven days and for a date range ending today (its sessions
    ''' counted) give each student's count, average and best-two average, or that there was no
    ''' practice; 匯出結果到成績冊 writes the best-two averages to the grade book. The window
    ''' stays open after each report.</summary>
    <Fact>
    Public Sub UsageFiguresAndGradeBook()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t1103", "pw", 1)
                AddSubject(1101, "統計科目", 3)
                ' s1105 practised 80 today, 60 yesterday and 90 two days back. s1106 has no
                ' sessions.
                Practised("s1105", 1101, 80, 60, 90)
                Practised("s1106", 1101)
                Dim id = AddList("t1103", "統計名單", "s1105", "s1106")
                Login(main, "t1103", "pw")
                Dim book As String = ""
                InDialog(Of exam_user_manage)(
                    Sub() main.MstuManager_Click(main.MstuManager, EventArgs.Empty),
                    Sub(f)
                        f.Command7.PerformClick()
                        ' Command7 is expected to enlarge the window far enough to show Frame1's
                        ' options below it.
                        Assert.True(f.ClientSize.Height > f.Frame1.Bottom)
                        ' Commit is used for these combos so that their committed-selection
                        ' handlers run. Combo1 and Combo2 below are only selected.
                        Commit(f.Combo3, "最近七天")
                        Commit(f.Combo4, "統計科目")
                        f.Combo1.SelectedIndex = f.Combo1.FindStringExact("10 題")
                        f.Combo2.SelectedIndex = f.Combo2.FindStringExact("2 次")
                        f.Command8.PerformClick()
                        Assert.True(f.Visible)
                        Dim report = TmpFile("usage.htm")
                        ' (80+60+90)/3 is 76.67, shown as 77. The best two, 90 and 80, average 85.
                        Assert.Contains("s1105 期間單次練習 10 題(含)以上共 3 次，平均題目數量 10 題，平均得分 77 分", report)
                        Assert.Contains("分數最高 2 次之平均</td><td align=right>85 分", report)
                        Assert.Contains("s1106 期間內沒有單次練習", report)

                        ' The range from yesterday to today covers only 80 and 60, giving two
                        ' sessions with an average of 70.
                        f.DTPicker1.Value = Today.AddDays(-1)
                        f.DTPicker2.Value = Today
                        f.Command8.PerformClick()
                        Assert.Contains("共 2 次，平均題目數量 10 題，平均得分 70 分", TmpFile("usage.htm"))

                        f._Option1_0.Checked = True
                        ' toExcel2 is confirmed with its Command1 as soon as it appears. The grade
                        ' book file is named after the list id.
                        UI.OnShown(Of toExcel2)(Sub(x) x.Command1.PerformClick())
                        f.Command9.PerformClick()
                        book = TmpFile("score-" & id & ".csv")
                    End Sub)
                ' Splitting on both CRLF and LF and dropping empty entries makes the check
                ' independent of line endings and of a trailing newline. s1106, with no practice,
                ' gets 0.
                Assert.Equal({"學號,最高 2 次平均", "s1105,85", "s1106,0"}, book.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries))
                main.Close()
            End Sub)
    End Sub
End Class
