Imports norbelor

Public Class FeedbackTests

    ''' <summary>Answers the file dialog once shown: the file chosen, or Cancel for Nothing.</summary>
    Private Shared Sub ChooseFile(ByVal dlg As FileDialog, ByVal path As String)
        ' The lookup runs only when called inside choose, after the dialog has been shown, so it
        ' reads the controls of the live dialog held in dlg's non-public instance fields.
        Dim field = Function(n As String) GetType(FileDialog).GetField(n, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dlg)
        Dim choose As Action(Of Form) =
            Sub(f)
                ' A Nothing path stands for the user cancelling, so the test can check that a
                ' cancelled choice leaves the attachment as it was.
                If path Is Nothing Then
                    CType(field("cancelButton"), Button).PerformClick()
                Else
                    ' Typing the path into the name box and pressing the open button behaves like
                    ' a user picking that file.
                    CType(field("fileNameComboBox"), ComboBox).Text = path
                    CType(field("openSaveButton"), Button).PerformClick()
                End If
            End Sub
        ' The form the dialog shows is a non-public type nested in CommonDialog, so it can be
        ' reached only by reflection.
        Dim dialogForm = GetType(CommonDialog).GetNestedType("DialogForm", Reflection.BindingFlags.NonPublic)
        ' OnShown is generic over the form type, and this form type can't be named in source, so
        ' the generic method is built for it and invoked through reflection, with choose as its
        ' only argument.
        GetType(UI).GetMethod("OnShown").MakeGenericMethod(dialogForm).Invoke(Nothing, {choose})
    End Sub

    ''' <summary>
    ''' Picture writes a blank GIF that is 4 pixels high and the given width into the temp folder
    ''' and returns its path. The width marks which file was uploaded, so Shown can tell the
    ''' pictures apart by size.
    ''' </summary>
    Private Shared Function Picture(ByVal name As String, ByVal width As Integer) As String
        Picture = IO.Path.Combine(IO.Path.GetTempPath(), name)
        Using b As New Drawing.Bitmap(width, 4)
            b.Save(Picture, Drawing.Imaging.ImageFormat.Gif)
        End Using
    End Function

    ''' <summary>
    ''' Shown records the image size in showpic, closes that window, and clicks Command3 to view the
    ''' attachment. If showpic never appears, the returned size stays empty (0, 0).
    ''' </summary>
    Private Shared Function Shown(ByVal f As FeedBackAdm) As Drawing.Size
        Dim size As Drawing.Size
        UI.OnShown(Of showpic)(
            Sub(p)
                size = p.PictureBox1.Image.Size
                p.Close()
            End Sub)
        f.Command3.PerformClick()
        Return size
    End Function

    Private Shared Sub AddFeedback(ByVal tid As String, ByVal sid As Integer, ByVal pid As Integer, ByVal text As String)
        ' The row is written directly with the student s1110, a fixed date and an empty e-mail.
        ' The reply test depends on that empty address.
        Sql(umysqlConString, "insert into `feedback` (`id`,`sid`,`pid`,`descript`,`date`,`Tid`,`email`) values ('s1110',@p0,@p1,@p2,'20260101101010',@p3,'');", sid, pid, text, tid)
    End Sub

    ''' <summary>學生問題回應: the owner's students' questions (標記本題) are read newest first and
    ''' paged; a question fixed in the bank; its attachment viewed, kept when choosing a new one is
    ''' cancelled or its upload fails, replaced and deleted; the feedback deleted, the other one
    ''' shown; leaving shows the main window again.</summary>
    <Fact>
    Public Sub FeedbackIsReadFixedAndDeleted()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t1104", "pw", 1)
                AddSubject(1103, "回應科目", 3)
                ' The subject's questions are given to t1104 so that feedback on them counts as
                ' feedback to this teacher.
                Sql(mysqlConString, "update `1103t` set `uid`='t1104';")
                ' Earlier runs' feedback is cleared so paging and the final count see only the two
                ' rows added here.
                Sql(umysqlConString, "delete from `feedback` where `Tid`='t1104';")
                feedback("s1110", 1103, 1, "第一題答案錯了", "")
                feedback("s1110", 1103, 2, "第二題看不懂", "")
                ' Question 1 gets the 12-pixel-wide picture as its attachment, with its type
                ' recorded in `pic`, so a size of 12×4 later proves this file was shown.
                uploadimgV2("1103t", "1", Picture("s1110a.gif", 12))
                Sql(mysqlConString, "update `1103t` set `pic`='gif' where `pid`=1;")
                Login(main, "t1104", "pw")
                main.feedback_Click(main.feedback, EventArgs.Empty)
                Dim f = Global.norbelor.My.MyProject.Forms.FeedBackAdm
                Assert.False(main.Visible)
                ' Newest first: the question 2 feedback, added last, is read before the question 1
                ' feedback.
                Assert.Equal("第二題看不懂", f.Label1.Text)
                Assert.Equal("q2", f.Qbody.Text)
                f.Command2.PerformClick()
                Assert.Equal("第一題答案錯了", f.Label1.Text)
                Assert.Equal("q1", f.Qbody.Text)
                Assert.Equal(New Drawing.Size(12, 4), Shown(f))

                ' Answers Yes to the confirmation prompts raised by the clicks that follow.
                UI.Answer = DialogResult.Yes
                f.Qbody.Text = "q1 修正"
                f.addthis.PerformClick()
                Assert.Equal("q1 修正", CStr(Sql(mysqlConString, "select `question` from `1103t` where `pid`=1;")))

                ' Cancelling the file choice must leave `pic` as "gif".
                ChooseFile(f.OpenFileDialog1, Nothing)
                f.Command7.PerformClick()
                Assert.Equal("gif", CStr(Sql(mysqlConString, "select `pic` from `1103t` where `pid`=1;")))
                ' The web server unreachable: the upload fails and the attachment is kept.
                Dim proxy = Net.WebRequest.DefaultWebProxy
                Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9")
                Try
                    ChooseFile(f.OpenFileDialog1, Picture("s1110c.gif", 8))
                    f.Command7.PerformClick()
                Finally
                    ' The default proxy is shared by the whole process, so it is restored in
                    ' Finally even if the click throws, keeping later web requests in working
                    ' order.
                    Net.WebRequest.DefaultWebProxy = proxy
                End Try
                Assert.Contains("上傳檔案失敗", UI.Messages.Last())
                Assert.Equal("gif", CStr(Sql(mysqlConString, "select `pic` from `1103t` where `pid`=1;")))
                ' After the failed upload, the old attachment file must still be on disk.
                Assert.True(IO.File.Exists("/srv/exam.school.example/files/1103t1.gif"))
                ChooseFile(f.OpenFileDialog1, Picture("s1110b.gif", 6))
                f.Command7.PerformClick()
                ' The 6-pixel width shows that the new picture replaced the first one.
                Assert.Equal(New Drawing.Size(6, 4), Shown(f))
                f.Command4.PerformClick()
                Assert.Equal("", CStr(Sql(mysqlConString, "select `pic` from `1103t` where `pid`=1;")))
                ' With the attachment deleted, `pic` is empty, the view button is disabled and the
                ' served file is gone.
                Assert.False(f.Command3.Enabled)
                Assert.False(IO.File.Exists("/srv/exam.school.example/files/1103t1.gif"))
                f.rmfeedback.PerformClick()
                Assert.Equal("第二題看不懂", f.Label1.Text)
                ' Deleting the shown feedback leaves one row for t1104, and the window moves on to
                ' the other feedback.
                Assert.Equal(1L, CLng(Sql(umysqlConString, "select count(*) from `feedback` where `Tid`='t1104';")))
                f.quit_this_form.PerformClick()
                Assert.True(main.Visible)
                main.Close()
            End Sub)
    End Sub

    ''' <summary>回覆 a student who wrote no e-mail with the feedback goes to the reply page when the
    ''' student has an account; a feedback deleted elsewhere while the window is open is not read
    ''' when paged to.</summary>
    <Fact>
    Public Sub FeedbackIsRepliedAndOneDeletedElsewhereIsSkipped()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t1106", "pw", 1)
                ' The student named in AddFeedback is given an account, which is the condition for
                ' the reply to go to the reply page instead of warning that there is no e-mail.
                AddUser("s1110", "pw", 3)
                AddSubject(1105, "回應科目丙", 3)
                Sql(umysqlConString, "delete from `feedback` where `Tid`='t1106';")
                AddFeedback("t1106", 1105, 1, "甲")
                AddFeedback("t1106", 1105, 2, "乙")
                Login(main, "t1106", "pw")
                main.feedback_Click(main.feedback, EventArgs.Empty)
                Dim f = Global.norbelor.My.MyProject.Forms.FeedBackAdm
                Assert.Equal("乙", f.Label1.Text)
                f.Command5.PerformClick()
                Assert.DoesNotContain(UI.Messages, Function(m) m.Contains("沒有連絡 email"))

                ' The older feedback is deleted behind the open window's back, so paging to it
                ' must report the deletion and keep showing 乙.
                Sql(umysqlConString, "delete from `feedback` where `Tid`='t1106' and `descript`='甲';")
                f.Command2.PerformClick()
                Assert.Contains("已經被刪除", UI.Messages.Last())
                Assert.Equal("乙", f.Label1.Text)
                Assert.True(f.Visible)
                f.quit_this_form.PerformClick()
                main.Close()
            End Sub)
    End Sub

    ''' <summary>A feedback whose question is gone, opened from the login's offer, is deleted when
    ''' the teacher agrees; with none left the window closes and the main window is back.</summary>
    <Fact>
    Public Sub FeedbackWhoseQuestionIsGoneIsDeleted()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t1105", "pw", 1)
                AddSubject(1104, "回應科目乙", 3)
                Sql(umysqlConString, "delete from `feedback` where `Tid`='t1105';")
                ' Question 99 is one the subject does not hold, so the feedback points at a
                ' question that is gone.
                AddFeedback("t1105", 1104, 99, "這題呢")
                Login(main, "t1105", "pw")
                ' The login offers the one feedback, and the Yes passed to UI.Run accepts both
                ' that offer and its deletion, leaving no rows.
                Assert.Contains(UI.Messages, Function(m) m.Contains("1 道與您有關的學生提問"))
                Assert.Equal(0L, CLng(Sql(umysqlConString, "select count(*) from `feedback` where `Tid`='t1105';")))
                Assert.Contains(UI.Messages, Function(m) m.Contains("這道試題可能已經被刪除了"))
                Assert.True(main.Visible)
                main.Close()
            End Sub, DialogResult.Yes)
    End Sub

    ''' <summary>A question on a paper, which keeps it as its pid plus the paper's offset, is not
    ''' deleted: the teacher is told which paper uses it.</summary>
    <Fact>
    Public Sub QuestionOnAPaperIsNotDeleted()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t1150", "pw", 1)
                AddSubject(1150, "引用科目", 3)
                Sql(mysqlConString, "update `1150t` set `uid`='t1150';")
                Sql(umysqlConString, "delete from `feedback` where `Tid`='t1150';")
                ' offset 8
                Dim eid As String = "20250110101150"
                Sql(mysqlConString, "delete from `exam_info` where `date`=@p0; delete from `exam_data` where `eid`=@p0;", eid)
                Sql(mysqlConString, "insert into `exam_info` (`date`,`uid`,`info`) values (@p0,'t1150','引用試卷');", eid)
                ' The paper stores the question as pid 3 plus getPidKey(eid) Mod 10, which is how
                ' the deletion check finds that question 3 is in use.
                Sql(mysqlConString, "insert into `exam_data` (`eid`,`cid`,`pid`) values (@p0,1150,@p1);", eid, 3 + getPidKey(eid) Mod 10)
                feedback("s1110", 1150, 3, "第三題", "")
                Login(main, "t1150", "pw")
                main.feedback_Click(main.feedback, EventArgs.Empty)
                Dim f = Global.norbelor.My.MyProject.Forms.FeedBackAdm
                Assert.Equal("q3", f.Qbody.Text)
                UI.Answer = DialogResult.Yes
                f.rmthis.PerformClick()
                Assert.Contains("使用試卷：測試t1150 - 引用試卷", UI.Messages.Last())
                ' The refused deletion leaves question 3 in the bank.
                Assert.Equal(1L, CLng(Sql(mysqlConString, "select count(*) from `1150t` where `pid`=3;")))
                f.quit_this_form.PerformClick()
                main.Close()
            End Sub)
    End Sub
End Class
