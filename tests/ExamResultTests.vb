Imports norbelor

Public Class ExamResultTests

    ''' <summary>Paper eid of teacher t1001 on subject 1001 (key s1 s2 s1 s2 s1, units 1 and 2), sat by
    ''' the students given as "account score a1 a2 a3 a4 a5": each entered once and handed in.</summary>
    Friend Shared Sub AddPaper(ByVal eid As String, ByVal finished As String, ParamArray students() As String)
        ' The paper's own question rows start at pid 1 + offset, so they run from 1 + offset to 5
        ' + offset. Students' answers are always stored as pids 1 to 5.
        Dim offset As Integer = getPidKey(eid) Mod 10
        AddUser("t1001", "pw", 1)
        AddSubject(1001, "成績科目", 1)
        ' Rows of this eid are cleared on both servers first, so a rerun with the same eid starts
        ' from nothing.
        Sql(mysqlConString, "delete from `exam_info` where `date`=@p0; delete from `exam_data` where `eid`=@p0;", eid)
        Sql(mysqlConString, "insert into `exam_info` (`date`,`uid`,`info`,`finished`) values (@p0,'t1001',@p1,@p2);", eid, "試卷" & eid, finished)
        Sql(mysqlConString, "insert into `exam_data` (`eid`,`cid`,`pid`) values (@p0,1001,@p1),(@p0,1001,@p1+1),(@p0,1001,@p1+2),(@p0,1001,@p1+3),(@p0,1001,@p1+4);", eid, 1 + offset)
        Sql(umysqlConString, "delete from `exam_add` where `eid`=@p0; delete from `exam_result` where `examid`=@p0; delete from `exam_data` where `eid`=@p0; " &
            "delete from `exam_right` where `eid`=@p0; delete from `exam_scan` where `examid`=@p0;", eid)
        For Each s As String In students
            ' A spec such as "s1002 80 s1 s2 s1 s2 s2" splits on spaces: account s1002, score 80
            ' (stored as exam_result.order), then answers to questions 1 to 5. Every student is
            ' marked finished from 10.0.0.1.
            Dim f() As String = s.Split(" "c)
            AddUser(f(0), "pw", 3)
            Sql(umysqlConString, "insert into `exam_add` (`uid`,`eid`,`date`,`ip`,`finished`) values (@p0,@p1,NOW()+0,'10.0.0.1','Y'); " &
                "insert into `exam_result` (`uid`,`examid`,`order`) values (@p0,@p1,@p2); " &
                "insert into `exam_data` (`eid`,`uid`,`sid`,`pid`,`ans`) values (@p1,@p0,1001,1,@p3),(@p1,@p0,1001,2,@p4),(@p1,@p0,1001,3,@p5),(@p1,@p0,1001,4,@p6),(@p1,@p0,1001,5,@p7);",
                f(0), eid, f(1), f(2), f(3), f(4), f(5), f(6))
        Next
    End Sub

    ''' <summary>Six students: 100, 80, 60, 40, 20 and 0 points.</summary>
    Friend Shared Sub AddSixStudentPaper(ByVal eid As String, Optional ByVal finished As String = "N")
        ' Against the key s1 s2 s1 s2 s1 each student has one fewer right answer than the one
        ' before (5, 4, 3, 2, 1, 0), so the stored scores agree with the answers.
        AddPaper(eid, finished, "s1001 100 s1 s2 s1 s2 s1", "s1002 80 s1 s2 s1 s2 s2", "s1003 60 s1 s2 s1 s1 s2",
                 "s1004 40 s1 s2 s2 s1 s2", "s1005 20 s1 s1 s2 s1 s2", "s1006 0 s2 s1 s2 s1 s2")
    End Sub

    ''' <summary>The results window of paper eid, opened with what the paper manager sets.</summary>
    Private Shared Function OpenResults(ByVal eid As String) As ExamResult
        ' These are set before the window is constructed, as the paper manager sets them.
        epaperMode = epaperBrowserType.epaperExamResult
        examid = eid
        cidname = "試卷" & eid
        OpenResults = New ExamResult()
        OpenResults.Show()
    End Function

    Private Shared Function Ucount(ByVal table As String, ByVal eid As String, Optional ByVal uid As String = "%") As Integer
        ' exam_result and exam_scan name the paper column examid, and the other tables eid. uid
        ' defaults to %, so the LIKE counts every student.
        Return CInt(Sql(umysqlConString, "select count(*) from `" & table & "` where `" & If(table = "exam_result" Or table = "exam_scan", "examid", "eid") & "`=@p0 and `uid` like @p1;", eid, uid))
    End Function

    ''' <summary>From 試卷管理 the chosen paper's results open with its title, summary figures and
    ''' score bands, and the next paper chosen shows its own.</summary>
    <Fact>
    Public Sub ResultsOpenFromThePaperManager()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddSixStudentPaper("20250110101008")
                AddPaper("20250110101009", "N", "s1001 100 s1 s2 s1 s2 s1")
                Login(main, "t1001", "pw")
                Dim seen As New List(Of String)
                For Each eid In {"20250110101008", "20250110101009"}
                    ' Each pass registers the Form1 handler before the menu click shows it. Inside
                    ' it, the ExamResult handler is registered before Command1 opens the results.
                    UI.OnShown(Of Form1)(
                        Sub(f)
                            f.List1.SelectedIndex = f.List1.Items.Cast(Of listboxitem).ToList().FindIndex(Function(it) it.Key = eid)
                            UI.OnShown(Of ExamResult)(
                                Sub(r)
                                    ' The labels and the 11 chart points are joined into one
                                    ' string per paper, so both papers compare in a single
                                    ' assertion.
                                    seen.Add(String.Join("/", r.Label3.Text, r.Label16.Text, r.Label1.Text, r.Label2.Text, r.Label4.Text, r.Label5.Text,
                                                         r.Label6.Text, r.Label7.Text, r.Label11.Text, r.Label13.Text,
                                                         String.Concat(Enumerable.Range(0, 11).Select(Function(n) r.MSChart1.Series(0).Points(n).YValues(0)))))
                                    r.Close()
                                End Sub)
                            f.Command1.PerformClick()
                            f.Close()
                        End Sub)
                    main.Mepaper_admin_Click(main.MEpaper_admin, EventArgs.Empty)
                Next
                ' Scores of 100 down to 0 average 50.0, and 3 of them are at 60 or above. The
                ' fifth from the top is 20 and the fifth from the bottom is 80, and the bands give
                ' 10101010101. The one-student paper fills only the last band and shows --- for
                ' both ranks.
                Assert.Equal({"試卷20250110101008/考生名單：不限/考試人數：6 ( 6 人次)/交卷人數：6/最高分：100 分/最低分：0 分/平均：50.0 分/及格：3 人/第五名：20 分/倒五名：80 分/10101010101",
                              "試卷20250110101009/考生名單：不限/考試人數：1 ( 1 人次)/交卷人數：1/最高分：100 分/最低分：100 分/平均：100.0 分/及格：1 人/第五名：---/倒五名：---/00000000001"}, seen.ToArray())
                main.Close()
            End Sub)
    End Sub

    ''' <summary>A trial regrade (自動更新 stopped) with the key unchanged changes nothing, a fill-in
    ''' answered in other case being right; after a key change it lists the changed scores and
    ''' keeps them; the real one writes them.</summary>
    <Fact>
    Public Sub RegradeTrialKeepsScoresAndRealOneWritesThem()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddSixStudentPaper("20250110101002")
                ' item 5 a fill-in, which only s1001 got right, in other case
                Sql(mysqlConString, "update `1001t` set `ans`='f1',`op1`='cat' where `pid`=5;")
                Sql(umysqlConString, "update `exam_data` set `ans`='fCat' where `eid`='20250110101002' and `uid`='s1001' and `pid`=5;")
                Dim f = OpenResults("20250110101002")
                ' Check1 starts Timer1 and disables Command3. Command10 later stops the timer.
                f.Check1.Checked = True
                Assert.True(f.Timer1.Enabled And Not f.Command3.Enabled)
                ' With Check6 ticked, Command10 is a trial: changes are reported and written to
                ' review.html, but exam_result keeps its scores.
                f.Check6.Checked = True
                f.Command10.PerformClick()
                Assert.Contains("共有 0 位同學成績異動!(未更新系統分數)", UI.Messages.Last())
                ' Key 1 becomes s2, which flips question 1 for everyone: all six change, and s1006
                ' goes from 0 to 20 while the others lose 20.
                Sql(mysqlConString, "update `1001t` set `ans`='s2' where `pid`=1;")
                f.Command10.PerformClick()
                Assert.False(f.Timer1.Enabled)
                Assert.Contains("共有 6 位同學成績異動!(未更新系統分數)", UI.Messages.Last())
                Assert.Contains("<tr><td>s1006</td><td align='right'>0</td><td align='right'>20</td></tr>", IO.File.ReadAllText(tmpdir & "review.html"))
                Assert.Equal(0, CInt(Sql(umysqlConString, "select `order` from `exam_result` where `examid`='20250110101002' and `uid`='s1006';")))
                ' Without Check6 the same regrade writes the scores. s1006 now holds 20, and the
                ' top score drops from 100 to 80.
                f.Check6.Checked = False
                f.Command10.PerformClick()
                Assert.Equal(20, CInt(Sql(umysqlConString, "select `order` from `exam_result` where `examid`='20250110101002' and `uid`='s1006';")))
                Assert.Equal("最高分：80 分", f.Label4.Text)
                f.Close()
                main.Close()
            End Sub)
    End Sub

    ''' <summary>設定 moves the paper through 考試進行中, 開放成績查詢 and (confirmed) 考試結束; the
    ''' student's own records offer the answers only once the paper has ended. A paper exported
    ''' after a longer one shows no record or answer past its own questions.</summary>
    <Fact>
    Public Sub StateMovesAndTheStudentSeesAnswersOnlyAtTheEnd()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddSixStudentPaper("20250110101003")
                Dim state = Function() CStr(Sql(mysqlConString, "select `finished` from `exam_info` where `date`='20250110101003';"))
                Dim f = OpenResults("20250110101003")
                ' Option1_1 with Command11 sets finished to H.
                f._Option1_1.Checked = True
                f.Command11.PerformClick()
                Assert.Equal("H", state())
                f._Option1_2.Checked = True
                ' UI.Answer replies to the confirm box. No leaves the state at H, and Yes moves it
                ' to Y.
                UI.Answer = DialogResult.No
                f.Command11.PerformClick()
                Assert.Equal("H", state())
                Assert.Equal("可交卷，可查詢成績", f.Label8.Text)
                UI.Answer = DialogResult.Yes
                f.Command11.PerformClick()
                Assert.Equal("Y", state())
                f.Close()

                Login(main, "s1001", "pw")
                Dim items As String() = Nothing, offered As Boolean
                ' This is registered before menuPaper opens Sexam. It records the list texts and
                ' whether Check3 is offered, then exports the paper.
                UI.OnShown(Of Sexam)(
                    Sub(s)
                        items = s.List1.Items.Cast(Of listboxitem).Select(Function(it) it.Text).ToArray()
                        s.List1.SelectedIndex = Array.FindIndex(items, Function(t) t.Contains("試卷20250110101003"))
                        offered = s.Check3.Enabled
                        s.Check3.Checked = True
                        s.Command1.PerformClick()
                        s.Close()
                    End Sub)
                main.menuPaper_Click(main.menuPaper, EventArgs.Empty)
                Assert.Contains(items, Function(t) t.EndsWith("試卷20250110101003  100 分"))
                Assert.True(offered)
                ' With the paper at Y and Check3 ticked, the export includes the reference
                ' answers.
                Assert.Contains("參 考 解 答", IO.File.ReadAllText(tmpdir & "s1001-20250110101003.html"))

                ' The paper is put back to H and s1001's answers past question 3 are removed.
                ' Check3 is no longer offered, and the answer row has three cells.
                Sql(mysqlConString, "update `exam_info` set `finished`='H' where `date`='20250110101003';")
                Sql(umysqlConString, "delete from `exam_data` where `eid`='20250110101003' and `uid`='s1001' and `pid`>3;")
                UI.OnShown(Of Sexam)(
                    Sub(s)
                        s.List1.SelectedIndex = Array.FindIndex(items, Function(t) t.Contains("試卷20250110101003"))
                        offered = s.Check3.Enabled
                        s.Command1.PerformClick()
                        s.Close()
                    End Sub)
                main.Mrecall_Click(main.Mrecall, EventArgs.Empty)
                Assert.False(offered)
                Assert.DoesNotContain("參 考 解 答", IO.File.ReadAllText(tmpdir & "s1001-20250110101003.html"))
                Assert.Contains("<tr><td>1</td><td>2</td><td>1</td></tr>", IO.File.ReadAllText(tmpdir & "s1001-20250110101003.html"))

                ' three questions now, after the paper of five: no cell past the third
                Sql(mysqlConString, "update `exam_info` set `finished`='Y' where `date`='20250110101003';")
                UI.OnShown(Of Sexam)(
                    Sub(s)
                        s.List1.SelectedIndex = Array.FindIndex(items, Function(t) t.Contains("試卷20250110101003"))
                        s.Check3.Checked = True
                        s.Command1.PerformClick()
                        s.Close()
                    End Sub)
                main.Mrecall_Click(main.Mrecall, EventArgs.Empty)
                ' Back at Y, the row has five cells, and the last two are empty because s1001's
                ' answers stop at question 3.
                Assert.Contains("<tr><td>1</td><td>2</td><td>1</td><td></td><td></td></tr>", IO.File.ReadAllText(tmpdir & "s1001-20250110101003.html"))
                main.Close()
            End Sub, DialogResult.Yes)
    End Sub

    ''' <summary>Unit analysis: the 單元分析 tab analyses and shows the class's rate per unit, 單元重新分析
    ''' puts each student's right answers per unit in exam_scan again, and 全班分析 reports both.</summary>
    <Fact>
    Public Sub UnitAnalysisPerStudentAndForTheClass()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddSixStudentPaper("20250110101004")
                Dim f = OpenResults("20250110101004")
                ' The tab control is reached through TabPage2's parent.
                Dim tabs = CType(f.TabPage2.Parent, TabControl)
                tabs.SelectedIndex = 1
                Assert.True(f.Command5.Enabled)
                ' Unit 1 holds questions 1 to 3 and unit 2 holds questions 4 and 5. Across six
                ' students, unit 1 has 12 of 18 right (67%) and unit 2 has 3 of 12 (25%).
                Assert.Equal({"第一單元", "第二單元"}, {f.scoreChart.Series(0).Points(0).LegendText, f.scoreChart.Series(0).Points(1).LegendText})
                Assert.Equal({67.0, 25.0}, {f.scoreChart.Series(0).Points(0).YValues(0), f.scoreChart.Series(0).Points(1).YValues(0)})
                ' s1004's exam_scan rows are removed, then Command5 rebuilds them: 2 of 3 in unit
                ' 1 and 0 of 2 in unit 2. The class rate stays 67.
                Sql(umysqlConString, "delete from `exam_scan` where `examid`='20250110101004' and `uid`='s1004';")
                f.Command5.PerformClick()
                Assert.Equal("2 3", CStr(Sql(umysqlConString, "select concat(`correct`,' ',`total`) from `exam_scan` where `examid`='20250110101004' and `uid`='s1004' and `score`=1;")))
                Assert.Equal("0 2", CStr(Sql(umysqlConString, "select concat(`correct`,' ',`total`) from `exam_scan` where `examid`='20250110101004' and `uid`='s1004' and `score`=2;")))
                Assert.Equal(67.0, f.scoreChart.Series(0).Points(0).YValues(0))
                tabs.SelectedIndex = 0
                ' Command5 is enabled only while the unit tab is selected.
                Assert.False(f.Command5.Enabled)

                f.Command4.PerformClick()
                Dim report = IO.File.ReadAllLines(tmpdir & "exam_analysis.txt")
                ' s1004 scored 40, with 67% in unit 1 and 0% in unit 2. The class line gives 6
                ' students, an average of 50.0 and the two unit rates.
                Assert.Contains("s1004" & vbTab & "測試s1004" & vbTab & "40" & vbTab & "67%" & vbTab & "0%", report)
                Assert.Contains("全班" & vbTab & "6 人" & vbTab & "50.0" & vbTab & "67%" & vbTab & "25%", report)
                f.Close()
                main.Close()
            End Sub)
    End Sub

    ''' <summary>A student number that isn't there is said so; a found one gives the score, the
    ''' student's paper with its unit chart, and (confirmed) its deletion from every table the paper is in.</summary>
    <Fact>
    Public Sub StudentNumberScorePaperAndDeletion()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddSixStudentPaper("20250110101005")
                Login(main, "t1001", "pw")
                Dim f = OpenResults("20250110101005")
                f.Text1.Text = "s1099"
                ' An unknown number and a known one each leave their message as the last shown.
                f.Command7.PerformClick()
                Assert.Equal("查詢學生分數: 查無學號「s1099」的學生!", UI.Messages.Last())
                f.Text1.Text = "s1002"
                f.Command7.PerformClick()
                Assert.Equal("查詢學生分數: 學號「s1002」的成績：80 分", UI.Messages.Last())
                ' score.jpg is deleted first, so finding it proves Command8 wrote it.
                IO.File.Delete(tmpdir & "score.jpg")
                f.Command8.PerformClick()
                Assert.True(IO.File.Exists(tmpdir & "score.jpg"))
                Dim paper = IO.File.ReadAllText(tmpdir & "t1001-20250110101005.html")
                Assert.Contains("應試者：測試s1002", paper)
                ' s1002 got question 4 right and question 5 wrong, so unit 2 shows 2 questions at
                ' 50%.
                Assert.Contains("<tr><td>第二單元</td><td>2 題</td><td>50%</td></tr>", paper)
                ' With rbWord set, the same paper goes to a .doc file with tab-separated cells and
                ' a reference to score.jpg.
                f.rbWord.Checked = True
                f.Command8.PerformClick()
                Dim doc = IO.File.ReadAllText(tmpdir & "t1001-20250110101005.doc")
                Assert.Contains("應試者：測試s1002", doc)
                Assert.Contains("第二單元" & vbTab & "2 題" & vbTab & "50%", doc)
                Assert.Contains("score.jpg]", doc)

                ' Command5 is enabled by hand to fill exam_scan, and an exam_right row is added,
                ' so each of the five tables holds rows of s1002 before the delete.
                f.Command5.Enabled = True
                f.Command5.PerformClick()
                Sql(umysqlConString, "insert into `exam_right` (`eid`,`uid`,`sid`,`pid`) values ('20250110101005','s1002',1001,1);")
                ' Command9 deletes once the confirmation is answered Yes. s1002 drops to 0 in
                ' every table and 5 results remain.
                f.Command9.PerformClick()
                For Each table In {"exam_add", "exam_result", "exam_data", "exam_right", "exam_scan"}
                    Assert.Equal(0, Ucount(table, "20250110101005", "s1002"))
                Next
                Assert.Equal(5, Ucount("exam_result", "20250110101005"))
                Assert.Equal("交卷人數：5", f.Label2.Text)
                ' With five students left, the rank label shows ---, as it does for the
                ' one-student paper.
                Assert.Equal("第五名：---", f.Label11.Text)
                f.Close()
                main.Close()
            End Sub, DialogResult.Yes)
    End Sub

    ''' <summary>The result analysis as a web page and through Word, with ranking, addresses and item analysis
    ''' (discrimination counted once however often it is run), and the grade-book file.</summary>
    <Fact>
    Public Sub AnalysisPageAndGradeBook()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddSixStudentPaper("20250110101006")
                Dim f = OpenResults("20250110101006")
                f.Check2.Checked = True
                f.Check7.Checked = True
                ' The analysis is run twice, yet exam_right holds 15 rows, one per right answer
                ' (5+4+3+2+1), so a second run adds none.
                f.Command2.PerformClick()
                f.Command2.PerformClick()
                Assert.Equal(15, Ucount("exam_right", "20250110101006"))
                Dim page = IO.File.ReadAllText(tmpdir & "exam_result.html")
                ' Rank 3 is s1003 with 60, shown with the IP stored for every student.
                Assert.Contains("<tr><td align='right'>3</td><td align='right'>60</td><td align='right'>s1003</td><td align='center'>測試s1003</td><td align='right'>10.0.0.1</td></tr>", page)
                ' item 5: right by s1001 only (top group s1001,s1002; bottom s1005,s1006)
                Assert.Contains("<tr><td align='right'>5</td><td align='left'>第二單元</td><td align='right'>1</td><td align='right'>17%</td><td align='right'>0.25</td><td align='right'>0.50</td></tr>", page)

                ' The Word export carries the same ranking row as tab-separated text.
                f.rbWord2.Checked = True
                f.Command2.PerformClick()
                Assert.Contains("3" & vbTab & "60" & vbTab & "s1003" & vbTab & "測試s1003" & vbTab & "10.0.0.1", IO.File.ReadAllText(tmpdir & "exam_result.doc"))

                ' Form5's handler is registered before Command6 shows it.
                UI.OnShown(Of Form5)(Sub(g) g.Command1.PerformClick())
                f.Command6.PerformClick()
                ' The grade book holds a header and one line per student, 7 lines in all, with
                ' s1001 first.
                Dim book = IO.File.ReadAllLines(tmpdir & "20250110101006.csv")
                Assert.Equal({"學號,姓名,成績", "s1001,測試s1001,100"}, book.Take(2).ToArray())
                Assert.Equal(7, book.Length)
                f.Close()
                main.Close()
            End Sub, DialogResult.Yes)
    End Sub

    ''' <summary>The class summary exported without the paper is written to the export file.</summary>
    <Fact>
    Public Sub ClassSummaryAloneIsWritten()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddSixStudentPaper("20250110101050")
                Login(main, "t1001", "pw")
                Dim fn As String = tmpdir & "t1001-20250110101050.html"
                IO.File.Delete(fn)
                ' exam2html is called directly with a new Chart and only the first flag true. The
                ' file checked is named after the logged-in teacher and the eid.
                exam2html(New System.Windows.Forms.DataVisualization.Charting.Chart(), "20250110101050", "s1002", True, False, False, False, False, False)
                Assert.Contains("全班成績概要已經匯出完成", UI.Messages.Last())
                ' The six scores 100 down to 0 give an average of 50.0.
                Assert.Contains("平均分數：50.0分", IO.File.ReadAllText(fn))
                main.Close()
            End Sub)
    End Sub
End Class
