Imports norbelor

Public Class QuestionBankTests

    ''' <summary>Subject pcid owned by owner: units 1 (q1-q15), 2 (q16-q28) and 3 (q29, q30), each
    ''' question qN with pid N and answer s1; q2 carries a picture on the attachment server.</summary>
    Private Shared Sub AddBank(ByVal pcid As Integer, ByVal owner As String)
        ' The subject's units 1 and 2 come from AddSubject or the score table as it stands; unit 3
        ' is added here by hand.
        AddSubject(pcid, "題庫" & pcid, 1)
        Sql(mysqlConString, "update `pclass` set `owner`=@p1 where `pcid`=@p0;", pcid, owner)
        Sql(mysqlConString, "insert into `score` (`pcid`,`sid`,`descript`) values (@p0,3,'第三單元');", pcid)
        ' The question table is emptied first, so a rerun starts from the same 30 rows.
        Sql(mysqlConString, "delete from `" & pcid & "t`;")
        ' Unit from the position: n ≤ 15 goes to unit 1, n ≤ 28 to unit 2, and the rest to unit 3.
        ' For example, n = 16 goes to unit 2 and n = 29 to unit 3.
        For n As Integer = 1 To 30
            Sql(mysqlConString, "insert into `" & pcid & "t` (`pid`,`score`,`question`,`op1`,`op2`,`ans`,`uid`) values (@p0,@p1,@p2,'a','b','s1',@p3);",
                n, If(n <= 15, 1, If(n <= 28, 2, 3)), "q" & n, owner)
        Next
        Sql(mysqlConString, "update `" & pcid & "t` set `pic`='png' where `pid`=2;")
        ' A blank 6 × 4 PNG is written to the temp folder and uploaded for question 2. The 6 × 4
        ' size is what the picture viewer test later checks.
        Dim pic As String = IO.Path.Combine(IO.Path.GetTempPath(), pcid & "pic.png")
        Using b As New Drawing.Bitmap(6, 4)
            b.Save(pic, Drawing.Imaging.ImageFormat.Png)
        End Using
        uploadimgV2(pcid & "t", "2", pic)
        ' Usage rows of the subject are cleared, so every question starts with the "(0-0%)" prefix
        ' unless a test inserts usage.
        Sql(umysqlConString, "delete from `usage` where `sid`=@p0;", pcid)
    End Sub

    ''' <summary>題庫管理 from the menu, the subject committed and units picked in 單元選擇.</summary>
    Private Shared Function OpenBank(ByVal main As main_Renamed, ByVal pcid As Integer, ByVal units() As Integer) As QDBbrowser
        main.mAddEpaper_Click(main.mAddEpaper, EventArgs.Empty)
        ' The form is reached through the My.Forms default instance that the menu click has just
        ' shown.
        OpenBank = Global.norbelor.My.MyProject.Forms.QDBbrowser
        OpenBank.Combo1.SelectedIndex = OpenBank.Combo1.FindStringExact("題庫" & pcid)
        ' Same reflection call as Commit, so the subject change runs as if the user had picked it.
        GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(OpenBank.Combo1, {EventArgs.Empty})
        PickUnits(OpenBank, units)
    End Function

    Private Shared Sub PickUnits(ByVal q As QDBbrowser, ByVal units() As Integer)
        ' The handler is registered before btnUnitSel opens frmScoreSelection. Index 0 is left
        ' alone. Every other unit is set to whether its Key is in units, so units picked earlier
        ' are unticked when picking anew.
        UI.OnShown(Of frmScoreSelection)(
            Sub(f)
                For n As Integer = 1 To f.List1.Items.Count - 1
                    f.List1.SetItemChecked(n, units.Contains(CInt(f.List1.Items(n).Key)))
                Next
                f.Command1.PerformClick()
            End Sub)
        q.btnUnitSel.PerformClick()
    End Sub

    Private Shared Sub Tick(ByVal q As QDBbrowser, ByVal index As Integer, Optional ByVal value As Boolean = True)
        ' The row is selected before the check is set, in the order a user's click gives.
        q.List1.SelectedIndex = index
        q.List1.SetItemChecked(index, value)
    End Sub

    Private Shared Function Texts(ByVal list As ListBox) As List(Of String)
        Return list.Items.Cast(Of Object).Select(Function(o) CStr(o.Text)).ToList()
    End Function

    ''' <summary>存成試卷 with Form2's title; returns the paper id.</summary>
    Private Shared Function SavePaper(ByVal q As QDBbrowser, ByVal title As String) As String
        ' The handler fills Form2's title and confirms. Command2 then opens Form2, and the id of
        ' the saved paper is read from the global examid.
        UI.OnShown(Of Form2)(
            Sub(f)
                f.Text1.Text = title
                f.Command1.PerformClick()
            End Sub)
        q.Command2.PerformClick()
        Return examid
    End Function

    ''' <summary>
    ''' Stored pids of one paper, in ascending order, still carrying the getPidKey offset.
    ''' </summary>
    Private Shared Function PaperPids(ByVal eid As String) As List(Of Integer)
        PaperPids = New List(Of Integer)
        Using c As New MySql.Data.MySqlClient.MySqlConnection(mysqlConString)
            c.Open()
            Dim r = New MySql.Data.MySqlClient.MySqlCommand("select `pid` from `exam_data` where `eid`='" & eid & "' order by `pid`;", c).ExecuteReader()
            While r.Read()
                PaperPids.Add(CInt(r(0)))
            End While
        End Using
    End Function

    ''' <summary>Connections the program has taken from the pool and not given back.</summary>
    Private Shared Function InUse() As Integer
        ' This relies on non-public members of MySql.Data: the static Pools dictionary of
        ' MySqlPoolManager and each pool's _inUsePool collection. It sums the checked-out
        ' connections over all pools.
        Dim pools = CType(GetType(MySql.Data.MySqlClient.MySqlConnection).Assembly.GetType("MySql.Data.MySqlClient.MySqlPoolManager").GetField("Pools", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).GetValue(Nothing), IDictionary)
        Return pools.Values.Cast(Of Object).Sum(Function(p) CType(p.GetType().GetField("_inUsePool", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(p), ICollection).Count)
    End Function

    ''' <summary>Two units picked: the count follows; the list pages 25 at a time both ways in the
    ''' sequential order, and follows the wrong-rate and usage orders, each list made without
    ''' keeping a connection; units picked anew (as many as before) are listed anew.</summary>
    <Fact>
    Public Sub PickedUnitsAreListedInEachOrderAndPaged()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t801", "pw", 1)
                AddBank(801, "t801")
                ' Usage for pid 3 is 10 uses and 9 failures, shown as "(10-90%)". Pid 5 is 20 uses
                ' and 2 failures, shown as "(20-10%)".
                Sql(umysqlConString, "insert into `usage` (`sid`,`pid`,`score`,`access`,`failure`) values (801,3,1,10,9),(801,5,1,20,2);")
                Login(main, "t801", "pw")
                Dim q = OpenBank(main, 801, {1, 2})
                ' 28 = 15 questions of unit 1 + 13 of unit 2.
                Assert.Equal("本範圍題目數：28", q.Label6.Text)
                Assert.Equal("目前選擇 2 個單元", q.Label12.Text)
                ' Pool baseline, so any connection the listings leave checked out shows as a
                ' difference at the end.
                Dim used = InUse()

                q.Command1.PerformClick()
                Assert.Equal(25, q.List1.Items.Count)
                Assert.Equal("(0-0%)[單]q1", Texts(q.List1)(0))
                ' The second page holds 28 − 25 = 3 questions: q26, q27 and q28.
                q.Command5.PerformClick()
                Assert.Equal({"(0-0%)[單]q26", "(0-0%)[單]q27", "(0-0%)[單]q28"}, Texts(q.List1))
                q.Command5.PerformClick()
                Assert.Contains("提示: 這是最後一頁了!", UI.Messages)
                ' Command6 pages back, so page 1 starts again at q1.
                q.Command6.PerformClick()
                Assert.Equal("(0-0%)[單]q1", Texts(q.List1)(0))

                ' Option1_2 puts the 90% failure rate first. Option1_1 puts the 20 uses before the
                ' 10.
                q.Option1_2.Checked = True
                q.Command1.PerformClick()
                Assert.Equal({"(10-90%)[單]q3", "(20-10%)[單]q5"}, Texts(q.List1).Take(2))
                q.Option1_1.Checked = True
                q.Command1.PerformClick()
                Assert.Equal({"(20-10%)[單]q5", "(10-90%)[單]q3"}, Texts(q.List1).Take(2))
                Assert.Equal(used, InUse())

                ' Again two units, with 13 + 2 = 15 questions. The list must follow which units
                ' are picked, not how many.
                PickUnits(q, {2, 3})
                Assert.Equal("本範圍題目數：15", q.Label6.Text)
                q.Command1.PerformClick()
                Assert.Equal("(0-0%)[單]q16", Texts(q.List1)(0))
                q.Close()
                main.Close()
            End Sub)
    End Sub

    ''' <summary>Ticked questions count, with the predicted score from the questions used at least 5
    ''' times, also after 下載題目 is pressed with no subject chosen; cancelling 存成試卷 writes
    ''' nothing; saving writes the paper with each pid offset by getPidKey, which students then
    ''' find among the open papers.</summary>
    <Fact>
    Public Sub TickedQuestionsAreSavedAsAPaperStudentsSee()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t802", "pw", 1)
                AddBank(802, "t802")
                Sql(umysqlConString, "insert into `usage` (`sid`,`pid`,`score`,`access`,`failure`) values (802,3,1,10,9),(802,5,1,20,2);")
                Login(main, "t802", "pw")
                Dim q = OpenBank(main, 802, {1})
                q.Command10.PerformClick()
                ' With sequential order, indexes 0, 2 and 4 are q1, q3 and q5; the third tick
                ' comes after Command1 has listed again.
                Tick(q, 0)
                Tick(q, 2)
                q.Check2.CheckState = CheckState.Unchecked
                q.Command1.PerformClick()
                Tick(q, 4)
                Assert.Equal("3 題", q.Label4.Text)
                ' Only q3 (10 uses) and q5 (20 uses) reach 5 uses. The 50.0 agrees with the mean
                ' success of the two: (10% + 90%) ÷ 2.
                Assert.Equal("2 題", q.Label10.Text)
                Assert.Equal("50.0 分", q.Label9.Text)
                ' Command8 lists only the ticked questions, shown without the usage prefix.
                q.Command8.PerformClick()
                Assert.Equal({"q1", "q3", "q5"}, Texts(q.List1))

                ' Command2 on Form2 is the cancel path: examid stays empty and no exam_info row is
                ' written.
                UI.OnShown(Of Form2)(Sub(f) f.Command2.PerformClick())
                q.Command2.PerformClick()
                Assert.Equal("", examid)
                ' Frame2 reads "試卷資訊(卷號：<id>)". Splitting on the full-width colon and trimming ")"
                ' leaves the id.
                Dim eid = q.Frame2.Text.Split("："c)(1).TrimEnd(")"c)
                Assert.Equal(0, CInt(Sql(mysqlConString, "select count(*) from `exam_info` where `date`=@p0;", eid)))

                Assert.Equal(eid, SavePaper(q, "期中考802"))
                Assert.Contains("電子試卷: 電子試卷儲存成功!", UI.Messages)
                Assert.Equal("t802", Sql(mysqlConString, "select `uid` from `exam_info` where `date`=@p0 and `info`='期中考802' and `del`='0';", eid))
                ' Stored pids are the bank pids plus this key. With a key of 7, for example, q1,
                ' q3 and q5 are stored as 8, 10 and 12.
                Dim key = getPidKey(eid) Mod 10
                Assert.Equal({1 + key, 3 + key, 5 + key}, PaperPids(eid))

                Dim open As List(Of String) = Nothing
                ' The handler reads the open papers and closes exam2, so the ShowDialog below
                ' returns.
                UI.OnShown(Of exam2)(
                    Sub(f)
                        open = Texts(f.List2)
                        f.Close()
                    End Sub)
                Global.norbelor.My.MyProject.Forms.exam2.ShowDialog()
                Assert.Contains("測試t802老師 的 期中考802", open)
                q.Close()
                main.Close()
            End Sub)
    End Sub
    Private Shared Function Newest(ByVal pattern As String) As String
        ' Reads the file in tmpdir most recently written that matches the pattern. Last throws if
        ' none matches.
        Return IO.File.ReadAllText(New IO.DirectoryInfo(tmpdir).GetFiles(pattern).OrderBy(Function(f) f.LastWriteTime).Last().FullName)
    End Function

    ''' <summary>匯出到檔案 writes the chosen questions, the picture fetched from the attachment
    ''' server, and the answers: as a web page, and through Word as a Word file; without answers
    ''' the answer part is left out.</summary>
    <Fact>
    Public Sub ChosenQuestionsAreExportedAsPageAndWordFile()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t803", "pw", 1)
                AddBank(803, "t803")
                Login(main, "t803", "pw")
                Dim q = OpenBank(main, 803, {1})
                q.Command10.PerformClick()
                ' Indexes 1 and 3 are q2 and q4.
                Tick(q, 1)
                Tick(q, 3)
                ' The cached picture is deleted, so its presence after the export shows it was
                ' fetched from the attachment server again.
                IO.File.Delete(tmpdir & "803t2.png")

                q.Command3.PerformClick()
                Dim page = Newest("examQ-*.html")
                Assert.Contains("q2<br/>", page)
                Assert.Contains("803t2.png'/>", page)
                Assert.Contains("q4<br/>", page)
                Assert.Contains("參 考 解 答", page)
                Assert.True(IO.File.Exists(tmpdir & "803t2.png"))

                q.RadioButton2.Checked = True
                q.Command3.PerformClick()
                Dim doc = Newest("examQ-*.doc")
                ' In the Word file the picture appears as its path in brackets on the line after
                ' the question text.
                Assert.Contains("1.【    】q2" & vbLf & "[" & tmpdir & "803t2.png]", doc)
                Assert.Contains("2.【    】q4", doc)
                ' The answer table has a tab-separated header 第1題 … 第10題, then the answers, each
                ' "1" for the stored answer s1.
                Assert.Contains("參 考 解 答" & vbLf & String.Join(vbTab, Enumerable.Range(1, 10).Select(Function(n) "第" & n & "題")) & vbTab & vbLf & "1" & vbTab & "1" & vbTab, doc)
                Assert.Equal({"匯出題目: 成功匯出題目!", "匯出題目: 成功匯出題目!"}, UI.Messages)

                ' A hand-built exam array naming table 803t and pid 4, passed with False for no
                ' answers.
                Dim exam(1, 100) As String
                exam(0, 0) = "1" : exam(0, 1) = "803t" : exam(1, 1) = "4"
                question2word(exam, False)
                Assert.DoesNotContain("參 考 解 答", Newest("examQ-*.doc"))
                q.Close()
                main.Close()
            End Sub)
    End Sub

    ''' <summary>試卷管理: a paper opened for editing comes back in QDBbrowser with its questions
    ''' (the pid offset taken off), its number and export, 指定新單元 asking for a unit first, and
    ''' 儲存變更 replaces them; from QDBbrowser's button a paper becomes the template of a new one;
    ''' a deleted paper leaves the list.</summary>
    <Fact>
    Public Sub PapersAreEditedUsedAsTemplateAndDeleted()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t804", "pw", 1)
                AddBank(804, "t804")
                Dim eid = "20261201080000"
                ' The fixed id's key offsets the stored pids, so q1, q3 and q16 are stored as 1, 3
                ' and 16 plus key.
                Dim key = getPidKey(eid) Mod 10
                ' Earlier papers of t804 are removed, so the list below holds only the ones this
                ' test makes.
                Sql(mysqlConString, "delete from `exam_info` where `uid`='t804';")
                Sql(mysqlConString, "insert into `exam_info` (`date`,`uid`,`info`,`stime`,`etime`) values (@p0,'t804','小考804','202601010000','209901010000');", eid)
                Sql(mysqlConString, "delete from `exam_data` where `eid`=@p0;", eid)
                Sql(mysqlConString, "insert into `exam_data` (`eid`,`cid`,`pid`) values (@p0,804,@p1),(@p0,804,@p2),(@p0,804,@p3);", eid, 1 + key, 3 + key, 16 + key)
                Login(main, "t804", "pw")

                UI.OnShown(Of Form1)(
                    Sub(f)
                        f.List1.SelectedIndex = Texts(f.List1).FindIndex(Function(t) t.EndsWith("小考804"))
                        f.Command2.PerformClick()
                    End Sub)
                ' The Form1 handler above picks the paper and presses Command2 to edit it.
                main.Mepaper_admin_Click(main.MEpaper_admin, EventArgs.Empty)
                Dim q = Global.norbelor.My.MyProject.Forms.QDBbrowser
                Assert.Equal({"q1", "q3", "q16"}, Texts(q.List1))
                ' The main window stays hidden while the paper is edited and is shown again once
                ' QDBbrowser closes.
                Assert.False(main.Visible)
                ' An edited paper has no unit picked, yet the unit prompt must not appear.
                Assert.DoesNotContain(UI.Messages, Function(m) m.Contains("還沒有選擇單元"))
                Assert.Equal("試卷資訊(卷號：" & eid & ")", q.Frame2.Text)
                Assert.True(q.Command3.Enabled)
                q.List1.SelectedIndex = 0
                ' With no new unit in Combo4, Command12 only reports the error.
                q.Command12.PerformClick()
                Assert.Contains("更換單元錯誤: 請先選擇合適的新單元!!", UI.Messages)
                ' Unticking index 1 drops q3 from the paper.
                Tick(q, 1, False)
                Dim title As String = Nothing
                UI.OnShown(Of Form2)(
                    Sub(f)
                        ' Form2 comes up filled with the paper's title.
                        title = f.Text1.Text
                        f.Command1.PerformClick()
                    End Sub)
                q.Command2.PerformClick()
                Assert.Equal("小考804", title)
                Assert.Contains("修改試卷題目: 電子試卷題目變更成功!", UI.Messages)
                Assert.Equal({1 + key, 16 + key}, PaperPids(eid))
                q.Close()
                Assert.True(main.Visible)

                q = OpenBank(main, 804, {1})
                q.Command10.PerformClick()
                ' Command4 on Form1 takes the chosen paper as the template; Command9 opens Form1
                ' from QDBbrowser.
                UI.OnShown(Of Form1)(
                    Sub(f)
                        f.List1.SelectedIndex = Texts(f.List1).FindIndex(Function(t) t.EndsWith("小考804"))
                        f.Command4.PerformClick()
                    End Sub)
                q.Command9.PerformClick()
                Assert.Equal({"q1", "q16"}, Texts(q.List1))
                Dim copy = SavePaper(q, "範本卷804")
                ' The copy gets its own id and so its own key.
                Assert.NotEqual(eid, copy)
                Dim copyKey = getPidKey(copy) Mod 10
                Assert.Equal({1 + copyKey, 16 + copyKey}, PaperPids(copy))
                q.Close()

                Dim listed As List(Of String) = Nothing
                UI.OnShown(Of Form1)(
                    Sub(f)
                        f.List1.SelectedIndex = Texts(f.List1).FindIndex(Function(t) t.EndsWith("小考804"))
                        ' Yes answers the delete confirmation; the list is read after the
                        ' deletion, before Form1 closes.
                        UI.Answer = DialogResult.Yes
                        f.Command3.PerformClick()
                        listed = Texts(f.List1)
                        f.Close()
                    End Sub)
                main.Mepaper_admin_Click(main.MEpaper_admin, EventArgs.Empty)
                ' Entries read as ConvertDate(id, "s"), two spaces, and the title; only the copy
                ' is left.
                Assert.Equal({ConvertDate(copy, "s") & "  範本卷804"}, listed)
                ' Deletion only sets del to 1; the exam_info row stays.
                Assert.Equal("1", Sql(mysqlConString, "select `del` from `exam_info` where `date`=@p0;", eid))
                main.Close()
            End Sub)
    End Sub
    ''' <summary>The tools on a listed question: right click shows its details, 查看附檔 its
    ''' picture, 指定新單元 moves it to another unit (its usage too), 編輯本題 saves a change made in
    ''' FeedBackAdm, 標記本題 stores a feedback for its owner.</summary>
    <Fact>
    Public Sub ListedQuestionIsShownMovedEditedAndMarked()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t805", "pw", 1)
                AddBank(805, "t805")
                ' Usage for pid 1 in unit 1, so the move below can be checked in the usage table
                ' as well.
                Sql(umysqlConString, "insert into `usage` (`sid`,`pid`,`score`,`access`,`failure`) values (805,1,1,1,0);")
                Sql(umysqlConString, "delete from `feedback` where `id`='t805';")
                Login(main, "t805", "pw")
                Dim q = OpenBank(main, 805, {1})
                q.Command1.PerformClick()

                Dim details As String = Nothing
                UI.OnShown(Of qlist)(
                    Sub(f)
                        details = f.Text1.Text
                        f.Close()
                    End Sub)
                q.List1.SelectedIndex = 1
                ' A right-button MouseUp on q2, raised through reflection because OnMouseUp is
                ' protected.
                GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(q.List1, {New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)})
                Assert.Equal("題號：805t2" & vbCrLf & "題目：q2" & vbCrLf & "(1) a" & vbCrLf & "(2) b" & vbCrLf & "答案：s1" & vbCrLf & "附檔：png", details)
                Assert.Empty(Global.norbelor.My.MyProject.Forms.qlist.List1.Items)

                Dim size As Drawing.Size
                UI.OnShown(Of showpic)(
                    Sub(f)
                        size = f.PictureBox1.Image.Size
                        f.Close()
                    End Sub)
                ' q2, still selected, is the question carrying the picture uploaded in AddBank.
                q.Command13.PerformClick()
                Assert.Equal(New Drawing.Size(6, 4), size)

                q.List1.SelectedIndex = 0
                ' Moving q1 to unit 3 updates both the question table and its usage row.
                q.Combo4.SelectedIndex = q.Combo4.FindStringExact("第三單元")
                q.Command12.PerformClick()
                Assert.Equal(3, CInt(Sql(mysqlConString, "select `score` from `805t` where `pid`=1;")))
                Assert.Equal(3, CInt(Sql(umysqlConString, "select `score` from `usage` where `sid`=805 and `pid`=1;")))
                ' Only unit 1 is picked, so q1 leaves the list and q2 is first.
                Assert.Equal("(0-0%)[單]q2", Texts(q.List1)(0))

                q.List1.SelectedIndex = 0
                ' FeedBackAdm is set to save the edited text through fastadd and addthis, then
                ' quit; Command14 opens it.
                UI.OnShown(Of FeedBackAdm)(
                    Sub(f)
                        f.Qbody.Text = "q2改"
                        f.fastadd.Checked = True
                        f.addthis.PerformClick()
                        f.quit_this_form.PerformClick()
                    End Sub)
                q.Command14.PerformClick()
                Assert.Equal("q2改", Sql(mysqlConString, "select `question` from `805t` where `pid`=2;"))

                q.List1.SelectedIndex = 0
                q.Command4.PerformClick()
                Assert.Equal("系統標記", Sql(umysqlConString, "select `descript` from `feedback` where `id`='t805' and `sid`=805 and `pid`=2 and `Tid`='t805';"))
                q.Close()
                main.Close()
            End Sub)
    End Sub

    ''' <summary>A paper takes at most 100 questions: the 101st tick is refused and stays unticked;
    ''' listed alone, a question far down is unticked and ticked again.</summary>
    <Fact>
    Public Sub PaperStopsAtOneHundredQuestions()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t806", "pw", 1)
                AddBank(806, "t806")
                ' Pids 31 to 116 join unit 1, making 15 + 86 = 101 questions there.
                For n As Integer = 31 To 116
                    Sql(mysqlConString, "insert into `806t` (`pid`,`score`,`question`,`ans`) values (@p0,1,@p1,'s1');", n, "q" & n)
                Next
                Login(main, "t806", "pw")
                Dim q = OpenBank(main, 806, {1})
                q.Command10.PerformClick()
                ' Each pass ticks a page of 25 with Command17 and moves on with Command5. Four
                ' passes give 100 ticks and leave the page holding only q116.
                For page As Integer = 1 To 4
                    q.Command17.PerformClick()
                    q.Command5.PerformClick()
                Next
                Assert.Equal("100 題", q.Label4.Text)
                Assert.Equal(100, examtotal)
                Tick(q, 0)
                Assert.False(q.List1.GetItemChecked(0))
                Assert.Equal("100 題", q.Label4.Text)
                Assert.Contains("錯誤: 請注意! 電子試卷題目數量已達上限(100題)!!", UI.Messages)
                ' Unticking and ticking again at 100 must be allowed, and the count must stay at
                ' 100.
                q.Command8.PerformClick()
                Tick(q, 40, False)
                Tick(q, 40)
                Assert.Equal("100 題", q.Label4.Text)
                Assert.Equal(100, examtotal)
                ' Yes is set as the dialog answer before the window with 100 ticked questions is
                ' closed.
                UI.Answer = DialogResult.Yes
                q.Close()
                main.Close()
            End Sub)
    End Sub

    ''' <summary>A TA listing every subject picks another teacher's closed one: it is not opened,
    ''' and its units cannot be picked.</summary>
    <Fact>
    Public Sub AssistantPicksAClosedSubject()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t807", "pw", 1)
                ' Level 3 user, linked below as an assistant of t807 through course.
                AddUser("s807", "pw", 3)
                AddSubject(808, "題庫808", 1)
                ' The subject is closed (permit '0') and owned by another teacher, t808.
                Sql(mysqlConString, "update `pclass` set `permit`='0',`owner`='t808' where `pcid`=808;")
                Sql(mysqlConString, "delete from `course` where `co_sid`='s807';")
                Sql(mysqlConString, "insert into `course` (`tid`,`tname`,`cos_name`,`co_sid`,`create`) values ('t807','測試t807','課程807','s807',1);")
                ' Registered before login, which shows selTA; the first course is picked.
                UI.OnShown(Of selTA)(
                    Sub(s)
                        s.ListBox1.SelectedIndex = 0
                        s.Command1.PerformClick()
                    End Sub)
                Login(main, "s807", "pw")
                main.mAddEpaper_Click(main.mAddEpaper, EventArgs.Empty)
                Dim q = Global.norbelor.My.MyProject.Forms.QDBbrowser
                ' With Check2 unchecked every subject is listed; the closed one carries the
                ' "→※暫不開放※" suffix.
                q.Check2.CheckState = CheckState.Unchecked
                q.Combo1.SelectedIndex = q.Combo1.FindStringExact("題庫808→※暫不開放※")
                GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(q.Combo1, {EventArgs.Empty})
                Assert.False(q.btnUnitSel.Enabled)
                q.Close()
                main.Close()
            End Sub)
    End Sub
End Class
