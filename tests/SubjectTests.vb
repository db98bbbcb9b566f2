Imports norbelor

Public Class SubjectTests

    Private Shared Sub Pick(ByVal combo As ComboBox, ByVal text As String)
        ' Unlike Commit, this only sets the selection, so no SelectionChangeCommitted handler
        ' runs.
        combo.SelectedIndex = combo.FindStringExact(text)
    End Sub

    Private Shared Function Items(ByVal combo As ComboBox) As List(Of String)
        ' Text is read late-bound on each Object item, so every item must expose a Text member.
        Return combo.Items.Cast(Of Object).Select(Function(o) CStr(o.Text)).ToList()
    End Function

    ''' <summary>Removes the subjects of these names with their question tables and units.</summary>
    Private Shared Sub DropSubjects(ByVal ParamArray names() As String)
        For Each name In names
            ' A name with no pclass row comes back as Nothing and is skipped. CInt ensures that
            ' only a number is spliced into the question table's name.
            Dim pcid = Sql(mysqlConString, "select `pcid` from `pclass` where `pcname`=@p0;", name)
            If pcid Is Nothing Then Continue For
            ' The question table is dropped first, then the units in score, and the pclass row
            ' last.
            Sql(mysqlConString, "drop table if exists `" & CInt(pcid) & "t`;")
            Sql(mysqlConString, "delete from `score` where `pcid`=@p0;", pcid)
            Sql(mysqlConString, "delete from `pclass` where `pcid`=@p0;", pcid)
        Next
    End Sub

    ''' <summary>
    ''' Shared by Steps and Check, so each Check reports the failure from the most recent Steps.
    ''' </summary>
    Private Shared failure As Exception

    ''' <summary>UI.OnShown, but a failing step closes its window and fails the test (see Check).</summary>
    Private Shared Sub Steps(Of T As Form)(ByVal act As Action(Of T))
        ' Reset here so that a failure left from an earlier Steps cannot fail this one.
        failure = Nothing
        UI.OnShown(Of T)(
            Sub(f)
                Try
                    act(f)
                Catch ex As Exception
                    failure = ex
                    ' Closing on failure lets the call that opened the window return, so Check can
                    ' throw. On success the steps themselves must close the window.
                    f.Close()
                End Try
            End Sub)
    End Sub

    Private Shared Sub Check()
        If failure IsNot Nothing Then Throw New Exception("step failed", failure)
    End Sub

    ''' <summary>Runs the window's events until the condition holds (a minute at most).</summary>
    Private Shared Sub WaitFor(ByVal condition As Func(Of Boolean))
        ' Messages are pumped while waiting so the awaited window can act. After a minute the loop
        ' simply returns and leaves the verdict to the assertions that follow.
        Dim deadline = Now.AddMinutes(1)
        While Not condition() And Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Types a question into 新增題目's boxes, ticks the right options and adds it.</summary>
    Private Shared Sub AddQuestion(ByVal f As QuploadAdm, ByVal question As String, ByVal options() As String, ByVal ticks() As Integer)
        f.Qbody.Text = question
        ' Options map to boxes 1 to 5, and ticks are 1-based. For options {"甲","乙","丙"} and ticks
        ' {1,3}, boxes 1–3 are filled, boxes 4–5 are emptied of any earlier question, and answers
        ' 1 and 3 are ticked.
        Dim boxes = {f._optbody_1, f._optbody_2, f._optbody_3, f._optbody_4, f._optbody_5}
        Dim opts = {f._ansopt_1, f._ansopt_2, f._ansopt_3, f._ansopt_4, f._ansopt_5}
        For n = 0 To 4
            boxes(n).Text = If(n < options.Length, options(n), "")
            opts(n).Checked = ticks.Contains(n + 1)
        Next
        f.addthis.PerformClick()
    End Sub

    ''' <summary>科目單元管理 from the menu: a new subject (its question table made, filed under the
    ''' teacher's department) gets a unit; both are renamed and their permits changed, and the main
    ''' window lists the subject for its department.</summary>
    <Fact>
    Public Sub TeacherCreatesSubjectWithUnit()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t1901", "pw", 1)
                ' Both names are removed first, so the create step makes a new subject and the
                ' rename target is free.
                DropSubjects("測試科目19新", "測試科目19改")
                Sql(mysqlConString, "replace into `pclass` (`pcid`,`pcname`,`owner`) values (1950,'測試科目19底','t1999');")
                ' Department 3 is set as the teacher's default, which the final query expects the
                ' new subject to be filed under.
                Sql(mysqlConString, "replace into `default_depart` (`id`,`dept`) values ('t1901',3);")
                Login(main, "t1901", "pw")
                Dim chosen As String = ""
                Steps(Of Subject_manager)(
                    Sub(f)
                        f.Text1.Text = "測試科目19新"
                        f.Command1.PerformClick()
                        ' Read right after creation, to show that Combo1 has moved to the new
                        ' subject.
                        chosen = f.Combo1.Text
                        f.Text2.Text = "單元甲"
                        f.Command4.PerformClick()
                        f.List1.SelectedIndex = 0
                        f.Text2.Text = "單元乙"
                        f.Command5.PerformClick()
                        f.List1.SelectedIndex = 0
                        f._Option2_1.Checked = True
                        f.Command6.PerformClick()
                        f.Text1.Text = "測試科目19改"
                        f.Command2.PerformClick()
                        f._Option1_1.Checked = True
                        f.Check2.Checked = True
                        f.Command3.PerformClick()
                        f.Close()
                    End Sub)
                main.MSS_Click(main.MSS, EventArgs.Empty)
                Check()
                Assert.Equal("測試科目19新", chosen)
                ' This subject is added straight to the table after the first window closed.
                ' Seeing it in the reopened window shows that the list is read again when the
                ' window opens.
                Sql(mysqlConString, "replace into `pclass` (`pcid`,`pcname`,`owner`) values (1949,'測試科目19後','t1901');")
                Dim listed As List(Of String) = Nothing
                Steps(Of Subject_manager)(
                    Sub(f)
                        listed = Items(f.Combo1)
                        f.Close()
                    End Sub)
                main.MSS_Click(main.MSS, EventArgs.Empty)
                Check()
                Assert.Contains(listed, Function(t) t.StartsWith("測試科目19後"))

                ' One query checks the name, owner, dept, permit '0' and open_ans 1 together.
                ' Nothing here means at least one of them differs.
                Dim pcid = Sql(mysqlConString, "select `pcid` from `pclass` where `pcname`='測試科目19改' and `owner`='t1901' and `dept`=3 and `permit`='0' and `open_ans`=1;")
                Assert.NotNull(pcid)
                ' The count query fails if the subject's question table was not created. A count
                ' of 0 shows it exists and is empty.
                Assert.Equal(0L, CLng(Sql(mysqlConString, "select count(*) from `" & CInt(pcid) & "t`;")))
                Assert.Equal("單元乙", Sql(mysqlConString, "select `descript` from `score` where `pcid`=@p0 and `sid`=1 and `owner`='t1901' and `spermit`='0';", pcid))
                ' These two settings make main's Combo1 list subjects that are closed to students,
                ' with the suffix shown.
                main.Check3.Checked = True
                main._Option2_3.Checked = True
                Assert.Contains("測試科目19改→※暫不對學生開放※", Items(main.Combo1))
                ' Everything up to ": " is cut from each message, so "x: 新增科目成功!" becomes
                ' "新增科目成功!". The whole run must have shown only that one message.
                Assert.Equal({"新增科目成功!"}, UI.Messages.Select(Function(m) m.Substring(m.IndexOf(": ") + 2)).ToArray())
                main.Close()
            End Sub)
    End Sub

    ''' <summary>From QDBbrowser's 科目單元管理 the teacher's own subject chosen there comes along
    ''' (only own subjects listed); another teacher's unit in it, and another teacher's subject,
    ''' can be neither renamed nor have their permits changed; a name already taken makes no
    ''' second subject.</summary>
    <Fact>
    Public Sub AnotherTeachersSubjectAndUnitAreRefused()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t1902", "pw", 1)
                ' Both subjects are in department 3, but only 1910 is handed to t1902. 1911 keeps
                ' the owner AddSubject gave it.
                AddSubject(1910, "測試科目19乙", 3)
                AddSubject(1911, "測試科目19丙", 3)
                Sql(mysqlConString, "update `pclass` set `owner`='t1902' where `pcid`=1910;")
                Login(main, "t1902", "pw")
                main.Mquestionadm_Click(main.Mquestionadm, EventArgs.Empty)
                Dim q = Global.norbelor.My.MyProject.Forms.QDBbrowser
                ' The subject picked here is expected to be preselected in Subject_manager. Check1
                ' is expected to be ticked, limiting the list to the teacher's own subjects.
                Pick(q.Combo1, "測試科目19乙")
                Dim shown As String = ""
                Steps(Of Subject_manager)(
                    Sub(f)
                        shown = f.Text1.Text & "," & f.Check1.Checked
                        ' The test expects both the rename and the permit change of this first
                        ' unit to be refused, each with the unit-owner message.
                        f.List1.SelectedIndex = 0
                        f.Text2.Text = "單元丙"
                        f.Command5.PerformClick()
                        f._Option2_2.Checked = True
                        f.Command6.PerformClick()
                        ' Unticking Check1 lets the other teacher's subject be picked. Its rename
                        ' and permit change are then expected to be refused with the subject-owner
                        ' message.
                        f.Check1.CheckState = CheckState.Unchecked
                        Pick(f.Combo1, "測試科目19丙")
                        f.Text1.Text = "測試科目19丁"
                        f.Command2.PerformClick()
                        f._Option1_2.Checked = True
                        f.Command3.PerformClick()
                        ' Creating a subject under an existing name is expected to be refused,
                        ' which leaves a count of 1.
                        f.Text1.Text = "測試科目19乙"
                        f.Command1.PerformClick()
                        f.Close()
                    End Sub)
                q.Command18.PerformClick()
                Check()
                Assert.Equal("測試科目19乙,True", shown)

                Assert.Equal(2, UI.Messages.Where(Function(m) m.Contains("不是本單元的擁有者")).Count())
                Assert.Equal(2, UI.Messages.Where(Function(m) m.Contains("不是本科目的擁有者")).Count())
                Assert.Contains(UI.Messages, Function(m) m.Contains("本科目名稱已經存在"))
                Assert.Equal(1L, CLng(Sql(mysqlConString, "select count(*) from `pclass` where `pcname`='測試科目19乙';")))
                ' 1911 keeps its name and permit '1', and 1910's first unit keeps its name and
                ' spermit '1'.
                Assert.Equal("測試科目19丙", Sql(mysqlConString, "select `pcname` from `pclass` where `pcid`=1911 and `permit`='1';"))
                Assert.Equal("第一單元", Sql(mysqlConString, "select `descript` from `score` where `pcid`=1910 and `sid`=1 and `spermit`='1';"))
                q.Close()
                main.Close()
            End Sub)
    End Sub

    ''' <summary>新增題目 adds a single, a multiple, a fill-in and a single shown as multiple
    ''' question to the chosen unit, owned by the teacher, and closing shows the main window.</summary>
    <Fact>
    Public Sub TeacherAddsQuestionOfEachKind()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t1903", "pw", 1)
                AddSubject(1920, "測試科目19丁", 3)
                Login(main, "t1903", "pw")
                Steps(Of QuploadAdm)(
                    Sub(f)
                        Pick(f.Combo1, "測試科目19丁")
                        Pick(f.Combo2, "第二單元")
                        AddQuestion(f, "單選", {"甲", "乙", "丙"}, {2})
                        AddQuestion(f, "複選", {"甲", "乙", "丙"}, {1, 3})
                        ' The answer is typed in full-width letters, and the stored op1 is
                        ' expected in half-width as "AB".
                        AddQuestion(f, "填充", {"ＡＢ"}, {1})
                        ' With _permits_3 ticked, one right option is stored as "d2" rather than
                        ' "s2".
                        f._permits_3.Checked = True
                        AddQuestion(f, "單選複選呈現", {"甲", "乙"}, {2})
                        f.quit_this_form.PerformClick()
                    End Sub)
                main.Mdupload_Click(main.Mdupload, EventArgs.Empty)
                ' The main window is expected to show again once the question window is closed.
                WaitFor(Function() main.Visible)
                Check()

                Assert.Equal(4, UI.Messages.Where(Function(m) m.Contains("新增題目成功")).Count())
                ' Each question is found by its text, in unit 2 (score 2) and owned by t1903.
                ' Ticks {2} give "s2", ticks {1,3} give "d13", and the fill-in gives "f1".
                Dim ans = Function(q As String) Sql(mysqlConString, "select `ans` from `1920t` where `question`=@p0 and `score`=2 and `uid`='t1903';", q)
                Assert.Equal("s2", ans("單選"))
                Assert.Equal("d13", ans("複選"))
                Assert.Equal("f1", ans("填充"))
                Assert.Equal("d2", ans("單選複選呈現"))
                Assert.Equal("AB", Sql(mysqlConString, "select `op1` from `1920t` where `question`='填充';"))
                Assert.True(main.Visible)
                main.Close()
            End Sub)
    End Sub

    ''' <summary>The checks FeedBackAdm's question editing makes: a question without text, no right
    ''' answer ticked, a ticked option left empty and options not in a row are refused, as is a
    ''' question with no unit chosen; nothing is stored.</summary>
    <Fact>
    Public Sub QuestionsFeedBackAdmWouldRefuseAreRefused()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t1904", "pw", 1)
                AddSubject(1921, "測試科目19戊", 3)
                Login(main, "t1904", "pw")
                Steps(Of QuploadAdm)(
                    Sub(f)
                        Pick(f.Combo1, "測試科目19戊")
                        ' No unit is picked yet, so this first attempt meets the unit check.
                        AddQuestion(f, "未選單元", {"甲", "乙"}, {1})
                        Pick(f.Combo2, "第一單元")
                        ' A question of only a space counts as having no text.
                        AddQuestion(f, " ", {"甲", "乙"}, {1})
                        AddQuestion(f, "沒有答案", {"甲", "乙"}, {})
                        ' Option 3 is ticked, but only two options are filled.
                        AddQuestion(f, "空白選項", {"甲", "乙"}, {3})
                        ' The empty option 2 breaks the run of options.
                        AddQuestion(f, "不連續", {"甲", "", "丙"}, {1})
                        f.Close()
                    End Sub)
                main.Mdupload_Click(main.Mdupload, EventArgs.Empty)
                WaitFor(Function() main.Visible)
                Check()

                ' Exactly five messages, one per attempt in this order, so no attempt showed a
                ' success message.
                Assert.Equal(5, UI.Messages.Count)
                Assert.Contains("請先選擇題目的科目及單元", UI.Messages(0))
                Assert.Contains("請先輸入題目本文", UI.Messages(1))
                Assert.Contains("沒有圈選正確答案", UI.Messages(2))
                Assert.Contains("勾選的答案選項內沒有資料", UI.Messages(3))
                Assert.Contains("答案選項必須連續", UI.Messages(4))
                ' The table still holds the five rows the test expects the subject to start with,
                ' so none of the attempts stored a row.
                Assert.Equal(5L, CLng(Sql(mysqlConString, "select count(*) from `1921t`;")))
                main.Close()
            End Sub)
    End Sub

    ''' <summary>QDBbrowser's 本題另存成... copies the chosen question, its attachment too, into
    ''' another unit, owned by the teacher; closing returns to QDBbrowser on its subject.</summary>
    <Fact>
    Public Sub QuestionIsSavedAsCopyInAnotherUnit()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t1905", "pw", 1)
                AddSubject(1930, "測試科目19己", 3)
                Sql(mysqlConString, "update `pclass` set `owner`='t1905' where `pcid`=1930;")
                Login(main, "t1905", "pw")
                Dim pic = IO.Path.Combine(IO.Path.GetTempPath(), "t1905.jpg")
                ' A few bytes are written to a temp file and uploaded as the picture of question
                ' 4.
                IO.File.WriteAllBytes(pic, {&HFF, &HD8, &HFF, &HE0, 19, 5})
                Assert.True(uploadimgV2("1930t", "4", pic))
                Sql(mysqlConString, "update `1930t` set `pic`='jpg' where `pid`=4;")
                ' A local copy named after the table and pid is deleted, so one left from an
                ' earlier run cannot be used.
                If IO.File.Exists(tmpdir & "1930t4.jpg") Then IO.File.Delete(tmpdir & "1930t4.jpg")

                main.Mquestionadm_Click(main.Mquestionadm, EventArgs.Empty)
                Dim q = Global.norbelor.My.MyProject.Forms.QDBbrowser
                Pick(q.Combo1, "測試科目19己")
                ' Pick alone does not raise SelectionChangeCommitted, so the protected handler is
                ' invoked here to make QDBbrowser load the subject.
                GetType(ComboBox).GetMethod("OnSelectionChangeCommitted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(q.Combo1, {EventArgs.Empty})
                Steps(Of frmScoreSelection)(
                    Sub(f)
                        ' Unit 2 is ticked in the unit choice dialog, which btnUnitSel opens
                        ' below.
                        f.List1.SetItemChecked(f.List1.FindStringExact("第二單元"), True)
                        f.Command1.PerformClick()
                    End Sub)
                q.btnUnitSel.PerformClick()
                Check()
                q.Command1.PerformClick()
                ' FindIndex gives -1 when no item ends with "[單]q4", which leaves nothing
                ' selected.
                q.List1.SelectedIndex = q.List1.Items.Cast(Of Object).ToList().FindIndex(Function(o) CStr(o.Text).EndsWith("[單]q4"))
                Steps(Of QuploadAdm)(
                    Sub(f)
                        Pick(f.Combo2, "第一單元")
                        f.addthis.PerformClick()
                        f.quit_this_form.PerformClick()
                    End Sub)
                ' QDBbrowser is expected to hide while QuploadAdm edits the copy and to show again
                ' after the copy is saved and closed.
                q.Command15.PerformClick()
                Assert.False(q.Visible)
                WaitFor(Function() q.Visible)
                Check()

                ' cid, a global, is expected to still hold the subject's id once QDBbrowser
                ' returns.
                Assert.Equal(1930, CInt(cid))
                Assert.Equal("測試科目19己", q.Combo1.Text)
                ' The copy is found by its text, option, answer, unit 1 (score 1), owner and
                ' picture type.
                Dim pid = Sql(mysqlConString, "select `pid` from `1930t` where `question`='q4' and `op2`='b' and `ans`='s2' and `score`=1 and `uid`='t1905' and `pic`='jpg';")
                Assert.NotNull(pid)
                ' The copy's picture, fetched from the upload server under its table-and-pid name,
                ' must match the uploaded bytes.
                Assert.Equal(IO.File.ReadAllBytes(pic), New Net.WebClient().DownloadData("https://exam.school.example/~oesupload/show.php?bid=1930t" & pid & "&type=jpg"))
                q.Close()
                main.Close()
            End Sub)
    End Sub
End Class
