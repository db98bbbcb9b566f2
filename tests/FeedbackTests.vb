Imports norbelor

Public Class FeedbackTests

    Private Shared Sub AddFeedback(ByVal tid As String, ByVal sid As Integer, ByVal pid As Integer, ByVal text As String)
        Sql(umysqlConString, "insert into `feedback` (`id`,`sid`,`pid`,`descript`,`date`,`Tid`,`email`) values ('s1110',@p0,@p1,@p2,'20260101101010',@p3,'');", sid, pid, text, tid)
    End Sub

    ''' <summary>學生問題回應: the owner's students' questions are read newest first and paged, a
    ''' question fixed in the bank, and the feedback deleted, the other one shown; leaving shows the
    ''' main window again.</summary>
    <Fact>
    Public Sub FeedbackIsReadFixedAndDeleted()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t1104", "pw", 1)
                AddSubject(1103, "回應科目", 3)
                Sql(mysqlConString, "update `1103t` set `uid`='t1104';")
                Sql(umysqlConString, "delete from `feedback` where `Tid`='t1104';")
                AddFeedback("t1104", 1103, 1, "第一題答案錯了")
                AddFeedback("t1104", 1103, 2, "第二題看不懂")
                Login(main, "t1104", "pw")
                main.feedback_Click(main.feedback, EventArgs.Empty)
                Dim f = Global.norbelor.My.MyProject.Forms.FeedBackAdm
                Assert.False(main.Visible)
                Assert.Equal("第二題看不懂", f.Label1.Text)
                Assert.Equal("q2", f.Qbody.Text)
                f.Command2.PerformClick()
                Assert.Equal("第一題答案錯了", f.Label1.Text)
                Assert.Equal("q1", f.Qbody.Text)

                UI.Answer = DialogResult.Yes
                f.Qbody.Text = "q1 修正"
                f.addthis.PerformClick()
                Assert.Equal("q1 修正", CStr(Sql(mysqlConString, "select `question` from `1103t` where `pid`=1;")))
                f.rmfeedback.PerformClick()
                Assert.Equal("第二題看不懂", f.Label1.Text)
                Assert.Equal(1L, CLng(Sql(umysqlConString, "select count(*) from `feedback` where `Tid`='t1104';")))
                f.quit_this_form.PerformClick()
                Assert.True(main.Visible)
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
                AddFeedback("t1105", 1104, 99, "這題呢")
                Login(main, "t1105", "pw")
                Assert.Contains(UI.Messages, Function(m) m.Contains("1 道與您有關的學生提問"))
                Assert.Equal(0L, CLng(Sql(umysqlConString, "select count(*) from `feedback` where `Tid`='t1105';")))
                Assert.Contains(UI.Messages, Function(m) m.Contains("這道試題可能已經被刪除了"))
                Assert.True(main.Visible)
                main.Close()
            End Sub, DialogResult.Yes)
    End Sub
End Class
