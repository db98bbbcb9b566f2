Imports norbelor

Public Class CourseAndUserAdmTests

    ''' <summary>A registration waiting for review: a user_info row at level 255 with its account.</summary>
    Private Shared Sub AddRegistration(ByVal id As String, ByVal sid As String)
        ' Level 255 marks the registration as waiting, and permits start at 0 until a review sets
        ' them. replace into lets reruns overwrite rows left by earlier runs.
        Sql(umysqlConString, "replace into `user` (`id`,`passwd2`,`permits`) values (@p0,PASSWORD('pw'),0);", id)
        Sql(mysqlConString, "replace into `user_info` (`id`,`sid`,`name`,`level`,`regdate`) values (@p0,@p1,'註冊者',255,'20240101080000');", id, sid)
    End Sub

    ''' <summary>
    ''' This opens the form through the admin menu handler, as a person would, and returns the
    ''' default instance that the tests then drive.
    ''' </summary>
    Private Shared Function OpenUserAdm(ByVal main As main_Renamed) As useradm
        main.Museradm_Click(main.Museradm, EventArgs.Empty)
        Return Global.norbelor.My.MyProject.Forms.useradm
    End Function

    ''' <summary>Pages through the waiting registrations, from the first, to the account's.</summary>
    Private Shared Sub ShowRegistration(ByVal f As useradm, ByVal id As String)
        Dim shown As String
        ' Command1 is pressed until the shown account stops changing, which the helper takes as
        ' having reached the first waiting registration.
        Do
            shown = f.Tid.Text
            f.Command1.PerformClick()
        Loop Until f.Tid.Text = shown
        ' Command2 then steps forward one registration at a time. A press that leaves the same
        ' account shown means the end was reached without finding id, so the helper throws instead
        ' of looping for ever.
        Do Until f.Tid.Text = id
            shown = f.Tid.Text
            f.Command2.PerformClick()
            If f.Tid.Text = shown Then Throw New Exception(id & " is not waiting for review")
        Loop
    End Sub

    ''' <summary>Answers the next input box with the text.</summary>
    Private Shared Sub Enter(ByVal text As String)
        ' The handler must be registered before the click that opens the input box. It fills the
        ' box's first TextBox and presses the button whose DialogResult is OK.
        UI.OnShown(Of Form)(
            Sub(f)
                AllControls(f).OfType(Of TextBox)().First().Text = text
                AllControls(f).OfType(Of Button)().First(Function(b) b.DialogResult = DialogResult.OK).PerformClick()
            End Sub)
    End Sub

    Private Shared Function Keys(ByVal list As ListBox) As List(Of String)
        ' The assertions compare each listboxitem's Key, which holds the account id, not the text
        ' shown in the list.
        Return list.Items.Cast(Of listboxitem)().Select(Function(i) i.Key).ToList()
    End Function

    ''' <summary>A teacher adds a course with a student as its TA; the student's next login offers
    ''' it and gets the menus its flags allow; another teacher's course is not listed; deleting the
    ''' course ends it.</summary>
    <Fact>
    Public Sub CourseWithTeachingAssistant()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t1201", "pw", 1)
                AddUser("s1201", "pw", 3)
                ' Courses from earlier runs are removed first. Then another teacher's course
                ' naming s1201 as TA is added, and t1201's own list must not show it.
                Sql(mysqlConString, "delete from `course` where `tid` in ('t1201','t1202') or `co_sid`='s1201';")
                Sql(mysqlConString, "insert into `course` (`tid`,`tname`,`cos_name`,`co_sid`) values ('t1202','別人','他人課程','s1201');")
                Login(main, "t1201", "pw")
                main.menu2Course_Click(main.menu2Course, EventArgs.Empty)
                Dim f = Global.norbelor.My.MyProject.Forms.CourseMan
                ' The course window hides main while it is open, and Command4 closes it and shows
                ' main again.
                Assert.False(main.Visible)
                Assert.Empty(f.List1.Items)
                f.Text1.Text = "程式設計"
                f.Text2.Text = "s1201"
                ' Check1 and Check3 are set and Check2 is left clear. After the TA logs in,
                ' mAddEpaper and MstuManager are enabled and MEpaper_admin and Mdupload are not.
                f.Check1.Checked = True
                f.Check3.Checked = True
                f.Command1.PerformClick()
                ' The list entry joins the course name with the TA's account.
                Assert.Equal("程式設計 - 助理：s1201", Assert.Single(f.List1.Items).Text)
                f.Command4.PerformClick()
                Assert.True(main.Visible)
                main.Mlogout_Click(main.Mlogout, EventArgs.Empty)

                ' This is registered before the login, so the selTA dialog that the TA's login
                ' brings up picks t1201's course by its exact text.
                UI.OnShown(Of selTA)(
                    Sub(s)
                        s.ListBox1.SelectedIndex = s.ListBox1.FindStringExact("測試t1201老師 - 課程：程式設計")
                        s.Command1.PerformClick()
                    End Sub)
                Login(main, "s1201", "pw")
                Assert.True(isTA)
                Assert.True(main.mAddEpaper.Enabled And main.MstuManager.Enabled)
                Assert.False(main.MEpaper_admin.Enabled Or main.Mdupload.Enabled)
                main.Mlogout_Click(main.Mlogout, EventArgs.Empty)

                Login(main, "t1201", "pw")
                main.menu2Course_Click(main.menu2Course, EventArgs.Empty)
                f = Global.norbelor.My.MyProject.Forms.CourseMan
                ' Selecting the stored course loads its flags back into the check boxes, which
                ' must match what was saved.
                f.List1.SelectedIndex = 0
                Assert.True(f.Check1.Checked And f.Check3.Checked And Not f.Check2.Checked)
                f.Command3.PerformClick()
                Assert.Empty(f.List1.Items)
                ' Command3 removes the row from the table, not only from the list.
                Assert.Equal(0, CInt(Sql(mysqlConString, "select count(*) from `course` where `tid`='t1201';")))
                f.Command4.PerformClick()
                ' The other teacher's course is cleaned up here because the delete above covers
                ' only t1201.
                Sql(mysqlConString, "delete from `course` where `tid`='t1202';")
                main.Close()
            End Sub)
    End Sub

    ''' <summary>One registration passes the automatic check (its number is on a teacher's list),
    ''' another is corrected and passed by hand; both get the chosen level and its uses and can log
    ''' in.</summary>
    <Fact>
    Public Sub RegistrationsReviewedBothWays()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("a1201", "pw", 0)
                AddRegistration("s1202", "Z120201")
                AddRegistration("s1203", "Z120399")
                ' Z120201 is put on a list under teacher id 0, so the automatic check passes
                ' s1202. Z120399 of s1203 is on no list and needs the hand pass.
                Sql(mysqlConString, "delete from `exam_rule_user` where `sid` like 'Z1202%';")
                Sql(mysqlConString, "insert into `exam_rule_user` (`id`,`sid`) values (0,'Z120201');")
                Login(main, "a1201", "pw")
                Dim f = OpenUserAdm(main)

                ShowRegistration(f, "s1202")
                Assert.Equal("Z120201", f.Tsid.Text)
                ' Choosing level 4 shows a default of 40 uses. The pass stores permits as 400, ten
                ' times the shown figure, and the later login reads UseLimit as 40.
                f.Combo2.SelectedIndex = f.Combo2.FindStringExact("4")
                Assert.Equal("預設剩餘使用次數：40", f.Label11.Text)
                f.Command6.PerformClick()
                Assert.Equal(4, CInt(Sql(mysqlConString, "select `level` from `user_info` where `id`='s1202';")))
                Assert.Equal(400, CInt(Sql(umysqlConString, "select `permits` from `user` where `id`='s1202';")))

                ShowRegistration(f, "s1203")
                ' The hand pass (Command4) saves the corrected number and name together with level
                ' 4, still chosen in Combo2, and the form then moves off s1203.
                f.Tsid.Text = "Z120301"
                f.Tname.Text = "王小明"
                f.Command4.PerformClick()
                Assert.Equal("王小明", Sql(mysqlConString, "select `name` from `user_info` where `id`='s1203' and `sid`='Z120301' and `level`=4;"))
                Assert.NotEqual("s1203", f.Tid.Text)
                ' Command3 closes the review window, after which main must be visible again.
                f.Command3.PerformClick()
                Assert.True(main.Visible)
                main.Mlogout_Click(main.Mlogout, EventArgs.Empty)

                ' Both accounts passed with level 4, so each login must give LoginLevel 4 and
                ' UseLimit 40.
                For Each id In {"s1202", "s1203"}
                    Login(main, id, "pw")
                    Assert.Equal(4, CInt(LoginLevel))
                    Assert.Equal(40, CInt(UseLimit))
                    main.Mlogout_Click(main.Mlogout, EventArgs.Empty)
                Next
                main.Close()
            End Sub)
    End Sub

    ''' <summary>The automatic check leaves a registration waiting, saying why, when its number is
    ''' on no teacher's list or another account holds it; deleting the request removes it.</summary>
    <Fact>
    Public Sub AutomaticCheckRefusesUnlistedAndTakenNumbers()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("a1201", "pw", 0)
                ' s1205 already holds Z120401, which is also put on a list. Once the number is
                ' changed, the second check can fail only on the taken number.
                AddUser("s1205", "pw", 3)
                Sql(mysqlConString, "update `user_info` set `sid`='Z120401' where `id`='s1205';")
                AddRegistration("s1204", "Z120499")
                Sql(mysqlConString, "delete from `exam_rule_user` where `sid` like 'Z1204%';")
                Sql(mysqlConString, "insert into `exam_rule_user` (`id`,`sid`) values (0,'Z120401');")
                Login(main, "a1201", "pw")
                Dim f = OpenUserAdm(main)
                ShowRegistration(f, "s1204")

                ' Z120499 is on no list, so the first check must refuse with the unlisted message.
                f.Command6.PerformClick()
                Assert.Contains("不在任何老師的學生名單中", UI.Messages.Last())
                f.Tsid.Text = "Z120401"
                f.Command6.PerformClick()
                Assert.Contains("已經由帳號 s1205 使用", UI.Messages.Last())
                ' After both refusals the registration stays at level 255 and the form stays on
                ' s1204.
                Assert.Equal(255, CInt(Sql(mysqlConString, "select `level` from `user_info` where `id`='s1204';")))
                Assert.Equal("s1204", f.Tid.Text)

                ' Command5 deletes the request from user_info and the account from user, on both
                ' servers.
                f.Command5.PerformClick()
                Assert.Equal(0, CInt(Sql(mysqlConString, "select count(*) from `user_info` where `id`='s1204';")))
                Assert.Equal(0, CInt(Sql(umysqlConString, "select count(*) from `user` where `id`='s1204';")))
                f.Close()
                main.Close()
            End Sub)
    End Sub

    ''' <summary>A student found by number has name, number, uses, password and department changed,
    ''' which the next login sees, and is deleted with the history; 所有可用次數不足 lists only
    ''' accounts with less than one use.</summary>
    <Fact>
    Public Sub UserFoundChangedAndDeleted()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("a1201", "pw", 0)
                AddUser("s1206", "pw", 3)
                ' s1209 has 5 permits and s1206 the default 250. 250 shows as 25 uses, while 5 is
                ' half a use, so only s1209 falls under one use.
                AddUser("s1209", "pw", 3, 5)
                ' History rows are added so the later delete has history of s1206 to remove from
                ' both tables.
                Sql(umysqlConString, "insert into `history` (`id`,`date`,`subject`,`quantity`) values ('s1206','20240101080000',1200,10);")
                Sql(umysqlConString, "insert into `user_history` (`id`,`date`,`sid`,`pid`) values ('s1206','20240101080000',1200,1);")
                Login(main, "a1201", "pw")
                Dim f = OpenUserAdm(main)
                f.SSTab1.SelectedIndex = 1
                ' Ticking _opswitch_4 fills the list by itself, without FindThis.
                f._opswitch_4.Checked = True
                Assert.Contains("s1209", Keys(f.List1))
                Assert.DoesNotContain("s1206", Keys(f.List1))

                ' _opswitch_3 with FindThis searches by account, and the list must hold exactly
                ' s1206.
                f._opswitch_3.Checked = True
                f.SearchKeyword.Text = "s1206"
                f.FindThis.PerformClick()
                Assert.Equal({"s1206"}, Keys(f.List1))
                f.List1.SelectedIndex = 0
                Assert.Equal("尚可使用次數：25", f.permits.Text)
                ' Each Enter call answers the input box that the next button opens: Command12 for
                ' the name, Command10 for the number, Command13 for uses and Command7 for the
                ' password.
                Enter("陳大文")
                f.Command12.PerformClick()
                Enter("Z120601")
                f.Command10.PerformClick()
                ' Entering 5 adds five uses, taking 25 to 30. The non-numeric abc is then refused
                ' and the label stays at 30.
                Enter("5")
                f.Command13.PerformClick()
                Assert.Equal("尚可使用次數：30", f.permits.Text)
                Enter("abc")
                f.Command13.PerformClick()
                Assert.Equal("尚可使用次數：30", f.permits.Text)
                Enter("newpw")
                f.Command7.PerformClick()
                ' Command16 switches List1 to departments, and choosing 護理科 sets it. The next
                ' login reads this department as LoginDid 2.
                f.Command16.PerformClick()
                f.List1.SelectedIndex = f.List1.FindStringExact("護理科")
                Assert.Equal("所屬科別：護理科", f.Label22.Text)
                Assert.Equal("姓名：陳大文", f.Label13.Text)
                ' Command3 closes the window before logout, so the changes are checked through a
                ' fresh login.
                f.Command3.PerformClick()
                main.Mlogout_Click(main.Mlogout, EventArgs.Empty)

                Login(main, "s1206", "newpw")
                Assert.Equal("s1206", LoginId)
                Assert.Equal("Z120601", LoginSid)
                Assert.Equal("陳大文", loginName)
                Assert.Equal(2, CInt(LoginDid))
                Assert.Equal(30, CInt(UseLimit))
                main.Mlogout_Click(main.Mlogout, EventArgs.Empty)

                Login(main, "a1201", "pw")
                f = OpenUserAdm(main)
                f.SSTab1.SelectedIndex = 1
                ' _opswitch_1 also finds the account by its id.
                f._opswitch_1.Checked = True
                f.SearchKeyword.Text = "s1206"
                f.FindThis.PerformClick()
                f.List1.SelectedIndex = 0
                ' Command11 removes the account from user_info and user and its rows in history
                ' and user_history.
                f.Command11.PerformClick()
                Assert.Empty(f.List1.Items)
                Assert.Equal(0, CInt(Sql(mysqlConString, "select count(*) from `user_info` where `id`='s1206';")))
                Assert.Equal(0, CInt(Sql(umysqlConString, "select count(*) from `user` where `id`='s1206';")))
                Assert.Equal(0, CInt(Sql(umysqlConString, "select (select count(*) from `history` where `id`='s1206')+(select count(*) from `user_history` where `id`='s1206');")))
                f.Close()
                main.Close()
            End Sub)
    End Sub

    ''' <summary>刪除多位帳號 deletes the students listed and spares the staff among them.</summary>
    <Fact>
    Public Sub DeletingListedAccountsSparesStaff()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("a1201", "pw", 0)
                ' All three names share one prefix, so one name search finds them. t1280 gets
                ' level 1 and the students get level 3.
                For Each id In {"t1280", "s1281", "s1282"}
                    AddUser(id, "pw", If(id = "t1280", 1, 3))
                    Sql(mysqlConString, "update `user_info` set `name`=@p1 where `id`=@p0;", id, "群刪一二八" & id)
                Next
                Login(main, "a1201", "pw")
                Dim f = OpenUserAdm(main)
                f.SSTab1.SelectedIndex = 1
                f._opswitch_2.Checked = True
                f.SearchKeyword.Text = "群刪一二八"
                f.FindThis.PerformClick()
                Assert.Equal(3, f.List1.Items.Count)
                ' Button1 acts on every listed account but removes only the level 3 ones. The
                ' message counts 2, and t1280 alone stays listed.
                f.Button1.PerformClick()
                Assert.Contains(" 2 位學生帳號", UI.Messages.Last())
                Assert.Equal({"t1280"}, Keys(f.List1))
                Assert.Equal(0, CInt(Sql(umysqlConString, "select count(*) from `user` where `id` in ('s1281','s1282');")))
                f.Close()
                main.Close()
            End Sub)
    End Sub

    ''' <summary>Sessions and questions per student of a number prefix, e-paper ones only when ticked,
    ''' narrowed by subject; a prefix matching nobody is said so; the picked account's logs and
    ''' history are shown.</summary>
    <Fact>
    Public Sub UsageFigures()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("a1201", "pw", 0)
                AddUser("s1271", "pw", 3)
                AddUser("s1272", "pw", 3)
                AddSubject(1201, "測試科目一二", 1)
                ' The numbers become Z127s1271 and Z127s1272, so the prefix Z127 matches both.
                Sql(mysqlConString, "update `user_info` set `sid`=concat('Z127',`id`) where `id` in ('s1271','s1272');")
                Sql(umysqlConString, "delete from `history` where `id` in ('s1271','s1272');")
                Sql(umysqlConString, "delete from `exam_add` where `uid`='s1271';")
                Sql(umysqlConString, "delete from `exam_data` where `uid`='s1271';")
                ' s1271 gets two recent sessions on 1201 (10 and 20 questions) and an old one on
                ' 1202 (5). The plain report gives 3 sessions and 35 questions, and s1272 gives 0
                ' and 0.
                Sql(umysqlConString, "insert into `history` (`id`,`date`,`subject`,`quantity`,`mode`) values " &
                    "('s1271',NOW()+0,1201,10,'隨機出題'),('s1271',NOW()+0,1201,20,'錯誤率優先'),('s1271','20000101080000',1202,5,'隨機出題');")
                ' There is one e-paper entry with two question rows, which the report counts as 1
                ' and 2 once e-papers are ticked.
                Sql(umysqlConString, "insert into `exam_add` (`uid`,`eid`,`date`) values ('s1271','20240101120000',NOW()+0);")
                Sql(umysqlConString, "insert into `exam_data` (`eid`,`uid`,`sid`,`pid`) values ('20240101120000','s1271',1201,1),('20240101120000','s1271',1201,2);")
                Sql(umysqlConString, "insert into `logs` (`id`,`date`,`type`,`descript`) values ('s1271',NOW()+0,'登入','lite');")
                Login(main, "a1201", "pw")
                Dim f = OpenUserAdm(main)
                ' Reports are HTML-decoded before the checks, so entity-encoded characters compare
                ' as plain text.
                Dim report = Function(name As String) Net.WebUtility.HtmlDecode(IO.File.ReadAllText(tmpdir & name))

                f.SSTab1.SelectedIndex = 2
                f.Text1.Text = "Z127"
                f.Command8.PerformClick()
                Assert.Contains("<tr><td>Z127s1271</td><td>測試s1271</td><td>3</td><td>35</td></tr>", report("usage.htm"))
                Assert.Contains("<tr><td>Z127s1272</td><td>測試s1272</td><td>0</td><td>0</td></tr>", report("usage.htm"))
                ' Check1 adds the e-paper columns. With subject 測試科目一二 and Combo4 at index 1, the
                ' 1202 session drops out, leaving 2 sessions and 30 questions.
                f.Check1.Checked = True
                f.Combo3.SelectedIndex = f.Combo3.FindStringExact("測試科目一二")
                f.Combo4.SelectedIndex = 1
                f.Command8.PerformClick()
                Assert.Contains("<tr><td>Z127s1271</td><td>測試s1271</td><td>2</td><td>30</td><td>1</td><td>2</td></tr>", report("usage.htm"))
                ' A prefix that matches no number gives a message instead of a report row.
                f.Text1.Text = "Z12999"
                f.Command8.PerformClick()
                Assert.Contains("沒有學號以 Z12999 開頭的學生", UI.Messages.Last())

                f.SSTab1.SelectedIndex = 1
                f._opswitch_1.Checked = True
                f.SearchKeyword.Text = "s1271"
                f.FindThis.PerformClick()
                ' The account picked on tab 1 stays selected when tab 2's Command15 and Command9
                ' write its history and logs pages.
                f.List1.SelectedIndex = 0
                f.SSTab1.SelectedIndex = 2
                f.Command15.PerformClick()
                Assert.Contains("<td>測試科目一二</td><td></td><td>20</td>", report("userhistory.htm"))
                f.Command9.PerformClick()
                Assert.Contains("<td>登入</td>", report("userlogs.htm"))
                f.Close()
                main.Close()
            End Sub)
    End Sub
End Class
