Imports norbelor

Public Class TestRunTests

    ''' <summary>A subject of 13 questions (pids 1 to 13) in units 1 and 2: single, multiple and
    ''' fill-in. Right options read 對 and wrong ones 錯; every fill-in's answer is Apple.</summary>
    Private Shared Sub AddBank(ByVal pcid As Integer, ByVal name As String)
        AddSubject(pcid, name, 1)
        Sql(mysqlConString, "truncate table `" & pcid & "t`;")
        Sql(mysqlConString, "insert into `" & pcid & "t` (`score`,`question`,`op1`,`op2`,`op3`,`ans`) values " &
            "(1,'q1','對','錯','','s1'),(1,'q2','錯','對','','s2'),(1,'q3','對','錯','','s1'),(1,'m1','對','錯','對','d13')," &
            "(1,'m2','錯','對','對','d23'),(1,'f1','Apple','','','f1'),(1,'f2','Apple','','','f1'),(2,'q4','錯','對','','s2')," &
            "(2,'q5','對','錯','','s1'),(2,'q6','錯','錯','對','s3'),(2,'m3','對','對','錯','d12'),(2,'f3','Apple','','','f1'),(2,'q7','對','錯','','s1');")
        Sql(umysqlConString, "delete from `usage` where `sid`=@p0;", pcid)
        Sql(umysqlConString, "delete from `history` where `subject`=@p0;", pcid)
        Local("delete from history where subject=@p0;", pcid)
        Local("drop table if exists t" & pcid & "t;")
    End Sub

    ''' <summary>A local record table as practice leaves it: pid, unit, total, failure, frate.</summary>
    Private Shared Sub AddRecords(ByVal pcid As Integer, ByVal rows As String)
        Local("create table t" & pcid & "t (pid int not null primary key, sid int, total int, failure int, frate float);")
        Local("insert into t" & pcid & "t values " & rows & ";")
    End Sub

    ''' <summary>Picks the subject with both units, 10 questions and the kind, and presses 開始測驗.</summary>
    Private Shared Function StartRun(ByVal main As main_Renamed, ByVal subject As String, ByVal kind As RadioButton) As Form4
        MainWindowTests.Commit(main.Combo1, subject)
        main.List1.SetItemChecked(1, True)
        main.List1.SelectedIndex = 1
        main.List1.SetItemChecked(2, True)
        main.List1.SelectedIndex = 2
        main.Combo3.SelectedIndex = 0
        kind.Checked = True
        UI.OnShown(Of msg)(Sub(m) m.Close())
        main.Command1.PerformClick()
        Return Global.norbelor.My.MyProject.Forms.Form4
    End Function

    ''' <summary>Answers the question shown: right checks the options reading 對 or types apple,
    ''' wrong checks those reading 錯 or types pear.</summary>
    Private Shared Sub AnswerShown(ByVal f As Form4, ByVal right As Boolean)
        If f.Text2.Visible Then
            f.Text2.Text = If(right, "apple", "pear")
        Else
            For Each box In {f._Check1_1, f._Check1_2, f._Check1_3, f._Check1_4, f._Check1_5}
                box.Checked = box.Visible And box.Text.EndsWith("對") = right
            Next
        End If
    End Sub

    ''' <summary>Goes through the run with 下一題, the first questions answered wrong and the rest
    ''' right; gives the questions in the order shown.</summary>
    Private Shared Function AnswerAll(ByVal f As Form4, ByVal wrongFirst As Integer) As List(Of String)
        AnswerAll = New List(Of String)
        Do
            AnswerShown(f, AnswerAll.Count >= wrongFirst)
            AnswerAll.Add(f.Text1.Text)
            If Not f.Command2.Enabled Then Exit Do
            f.Command2.PerformClick()
        Loop
    End Function

    Private Shared Function Scores() As String()
        Return UI.Messages.Where(Function(m) m.StartsWith("成績")).ToArray()
    End Function

    ''' <summary>Random practice of 10 questions in two units leaves the questions closed to
    ''' students out, scores the answers given and writes the server's history and usage and the
    ''' local records; the main window comes back.</summary>
    <Fact>
    Public Sub RandomPracticeIsScoredAndRecorded()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("s701", "pw", 4)
                AddBank(701, "測試科目七〇一")
                Sql(mysqlConString, "update `701t` set `s_permit`=0 where `pid` in (2,9);")
                Login(main, "s701", "pw")
                Dim f = StartRun(main, "測試科目七〇一", main.Option1_0)
                Dim seen = AnswerAll(f, 3)
                Assert.Equal(10, seen.Count)
                Assert.DoesNotContain("q2", seen)
                Assert.DoesNotContain("q5", seen)
                f.Command3.PerformClick()
                Assert.Equal({"成績: 您的成績：70 分 (共 10 題，答對 7 題)"}, Scores())
                Assert.Equal("2,1|10|70|隨機出題", Sql(umysqlConString, "select concat(`score`,'|',`quantity`,'|',`degree`,'|',`mode`) from `history` where `id`='s701' and `subject`=701;"))
                Assert.Equal("10|3", Sql(umysqlConString, "select concat(count(*),'|',sum(`failure`)) from `usage` where `sid`=701;"))
                Assert.Equal(10L, CLng(Local("select count(*) from history where subject=701;")))
                Assert.Equal(3L, CLng(Local("select sum(failure) from t701t;")))
                Assert.True(main.Visible)
                UI.Answer = DialogResult.No
                main.Close()
            End Sub, DialogResult.Yes)
    End Sub

    ''' <summary>Error-first offers the practised questions of the highest failure rate, in that
    ''' order; the record of each is updated, and with the subject's answers open the right
    ''' answers are shown after handing in.</summary>
    <Fact>
    Public Sub ErrorFirstOffersTheWorstQuestionsFirst()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("s702", "pw", 4)
                AddBank(702, "測試科目七〇二")
                Sql(mysqlConString, "update `pclass` set `open_ans`=1 where `pcid`=702;")
                AddRecords(702, String.Join(",", Enumerable.Range(1, 11).Select(Function(p) "(" & p & "," & If(p <= 7, 1, 2) & ",20," & p & "," & p * 5 & ")")))
                Login(main, "s702", "pw")
                Dim f = StartRun(main, "測試科目七〇二", main.Option1_1)
                Dim seen = AnswerAll(f, 0)
                Assert.Equal({"m3", "q6", "q5", "q4", "f2", "f1", "m2", "m1", "q3", "q2"}, seen)
                f.Command3.PerformClick()
                Assert.Equal({"成績: 您的成績：100 分 (共 10 題，答對 10 題)"}, Scores())
                Assert.Equal(52.38, Math.Round(CDbl(Local("select frate from t702t where pid=11;")), 2))
                Assert.Equal("結束", f.Command3.Text)
                Assert.Matches("^正確答案：(.+)　　您的答案：\1$", f.Label4.Text)
                f.Command3.PerformClick()
                Assert.True(main.Visible)
                UI.Answer = DialogResult.No
                main.Close()
            End Sub, DialogResult.Yes)
    End Sub

    ''' <summary>Remaining-first first drops the records of questions the server no longer has,
    ''' then offers only questions not yet practised; once all are practised it says so.</summary>
    <Fact>
    Public Sub RemainingFirstOffersOnlyQuestionsNotYetPractised()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("s706", "pw", 4)
                AddBank(706, "測試科目七〇六")
                AddRecords(706, "(1,1,1,0,0),(2,1,1,1,100),(99,1,1,1,100)")
                Login(main, "s706", "pw")
                Dim f = StartRun(main, "測試科目七〇六", main.Option1_2)
                Assert.Null(Local("select pid from t706t where pid=99;"))
                Dim seen = AnswerAll(f, 0)
                Assert.Equal(10, seen.Count)
                Assert.DoesNotContain("q1", seen)
                Assert.DoesNotContain("q2", seen)
                f.Command3.PerformClick()
                Assert.Equal(12L, CLng(Local("select count(*) from t706t;")))

                Local("insert or ignore into t706t values (12,2,1,0,0),(13,2,1,0,0);")
                main.Command1.PerformClick()
                Assert.Contains("說明: 您已經練習完本科目所有題目，請改選其它練習模式", UI.Messages)
                UI.Answer = DialogResult.No
                main.Close()
            End Sub, DialogResult.Yes)
    End Sub

    ''' <summary>A paper open now, of teacher t790, on questions 1 (s1), 4 (d13) and 6 (f1) of the
    ''' subject, stored with the paper's pid offset; options shown shuffled, one chance.</summary>
    Private Shared Sub AddPaper(ByVal eid As String, ByVal info As String, ByVal pcid As Integer, ByVal auth As Integer, ByVal allowIp As Integer)
        AddUser("t790", "pw", 1)
        Sql(mysqlConString, "delete from `exam_info` where `date`=@p0 or `info`=@p1;", eid, info)
        Sql(mysqlConString, "delete from `exam_data` where `eid`=@p0;", eid)
        Sql(umysqlConString, "delete from `exam_data` where `eid`=@p0;", eid)
        Sql(umysqlConString, "delete from `exam_add` where `eid`=@p0;", eid)
        Sql(umysqlConString, "delete from `exam_result` where `examid`=@p0;", eid)
        Sql(mysqlConString, "insert into `exam_info` (`date`,`uid`,`info`,`time`,`stime`,`etime`,`rand_o`,`amode`,`auth`,`allow_ip`) " &
            "values (@p0,'t790',@p1,10,'200001010000','999912312359',1,1,@p2,@p3);", eid, info, auth, allowIp)
        Dim offset = getPidKey(eid) Mod 10
        Sql(mysqlConString, "insert into `exam_data` (`eid`,`cid`,`pid`) values (@p0,@p1,@p2),(@p0,@p1,@p3),(@p0,@p1,@p4);", eid, pcid, 1 + offset, 4 + offset, 6 + offset)
    End Sub

    ''' <summary>電子試卷線上測驗 with 開始測驗 on the paper named info in the paper list.</summary>
    Private Shared Sub EnterPaper(ByVal main As main_Renamed, ByVal info As String)
        main.Option1_3.Checked = True
        UI.OnShown(Of exam2)(
            Sub(f)
                f.List2.SelectedIndex = f.List2.Items.Cast(Of listboxitem).ToList().FindIndex(Function(p) p.Text.EndsWith(info))
                f.Command4.PerformClick()
                If f.Visible Then f.Close()
            End Sub)
        main.Command1.PerformClick()
    End Sub

    ''' <summary>An online exam shows a question's picture and writes each answer in the stored form with the real pid, whatever
    ''' order the options were shown in, a fill-in counting right in any case; one chance keeps an
    ''' answered question from changing; the score and the sitting are recorded.</summary>
    <Fact>
    Public Sub OnlineExamRecordsAnswersWithRealPids()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("s703", "pw", 4)
                AddBank(703, "測試科目七〇三")
                AddPaper("77031", "期中考七〇三", 703, 0, 0)
                Dim pic As String = IO.Path.Combine(IO.Path.GetTempPath(), "s703pic.png")
                Using b As New Drawing.Bitmap(12, 8)
                    b.Save(pic, Drawing.Imaging.ImageFormat.Png)
                End Using
                IO.File.Delete(tmpdir & "703t1.png")
                uploadimgV2("703t", "1", pic)
                Sql(mysqlConString, "update `703t` set `pic`='png' where `pid`=1;")
                Login(main, "s703", "pw")
                EnterPaper(main, "期中考七〇三")
                Dim f = Global.norbelor.My.MyProject.Forms.Form4
                Assert.Equal(12, f.Picture1.Image.Width)
                Assert.Equal({"q1", "m1", "f1"}, AnswerAll(f, 1))
                f.Command1.PerformClick()
                f.Command1.PerformClick()
                Assert.False(f._Check1_1.Enabled Or f._Check1_2.Enabled)
                f.Command3.PerformClick()
                Assert.Equal({"成績: 您的成績：67 分 (共 3 題，答對 2 題)"}, Scores())
                Assert.Equal("1:s2,4:d13,6:fapple", Sql(umysqlConString, "select group_concat(`pid`,':',`ans` order by `pid`) from `exam_data` where `eid`='77031' and `uid`='s703';"))
                Assert.Equal(67, CInt(Sql(umysqlConString, "select `order` from `exam_result` where `examid`='77031' and `uid`='s703';")))
                Assert.Equal("Y", Sql(umysqlConString, "select `finished` from `exam_add` where `eid`='77031' and `uid`='s703';"))
                Assert.True(main.Visible)
                UI.Answer = DialogResult.No
                main.Close()
            End Sub, DialogResult.Yes)
    End Sub

    ''' <summary>A paper is refused outside its IP range, to a student not on its list, and to a
    ''' student who has sat it already.</summary>
    <Fact>
    Public Sub PapersAreRefused()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("s704", "pw", 4)
                AddBank(704, "測試科目七〇四")
                Sql(mysqlConString, "delete from `ip_range` where `id`=704;")
                Sql(mysqlConString, "insert into `ip_range` (`id`,`ip`) values (704,'198.51.100.');")
                Sql(mysqlConString, "delete from `exam_rule_user` where `id`=704;")
                Sql(mysqlConString, "insert into `exam_rule_user` (`id`,`sid`) values (704,'s799');")
                AddPaper("77041", "IP考七〇四", 704, 0, 704)
                AddPaper("77042", "名單考七〇四", 704, 704, 0)
                AddPaper("77043", "補考七〇四", 704, 0, 0)
                Sql(umysqlConString, "insert into `exam_result` (`uid`,`examid`,`order`) values ('s704','77043',80);")
                Login(main, "s704", "pw")
                For Each paper In {"IP考七〇四", "名單考七〇四", "補考七〇四"}
                    EnterPaper(main, paper)
                Next
                Assert.Equal(3, UI.Messages.Where(Function(m) m.Contains("抱歉!")).Count())
                Assert.Contains(UI.Messages, Function(m) m.Contains("IP範圍"))
                Assert.Contains(UI.Messages, Function(m) m.Contains("考生名單"))
                Assert.Contains(UI.Messages, Function(m) m.Contains("已經有本考卷的考試記錄"))
                Assert.Equal(0, CInt(Sql(umysqlConString, "select count(*) from `exam_add` where `uid`='s704';")))
                Assert.True(main.Visible)
                UI.Answer = DialogResult.No
                main.Close()
            End Sub)
    End Sub

    ''' <summary>At the end of the time limit the run hands itself in with what was answered.</summary>
    <Fact>
    Public Sub TheTimeLimitHandsIn()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("s705", "pw", 4)
                AddBank(705, "測試科目七〇五")
                Login(main, "s705", "pw")
                Dim f = StartRun(main, "測試科目七〇五", main.Option1_0)
                AnswerShown(f, True)
                GetType(Form4).GetField("leftSec", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(f, 1)
                GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.Timer1, {EventArgs.Empty})
                Assert.Contains("線上測驗: 作答時間到! 系統將自動交卷。", UI.Messages)
                Assert.Equal({"成績: 您的成績：10 分 (共 10 題，答對 1 題)"}, Scores())
                Assert.Equal(10, CInt(Sql(umysqlConString, "select `degree` from `history` where `id`='s705' and `subject`=705;")))
                Assert.True(main.Visible)
                UI.Answer = DialogResult.No
                main.Close()
            End Sub)
    End Sub
End Class
