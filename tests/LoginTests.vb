Imports norbelor

Public Class LoginTests

    Private Shared Function LoginTimes(ByVal id As String) As Integer
        Return CInt(Sql(umysqlConString, "select `logintimes` from `user` where `id`=@p0;", id))
    End Function

    ''' <summary>A wrong password is refused and the window stays the guest's; the teacher logs in
    ''' with the staff menus and the login counted, 變更密碼 refuses unequal or empty new passwords,
    ''' 登出 returns to the guest's menus, and closing the window disposes the dialogs.</summary>
    <Fact>
    Public Sub TeacherLogsInAndOut()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t901", "pw901", 1)
                Dim times = LoginTimes("t901")
                Login(main, "t901", "wrong")
                Assert.Equal(255, CInt(LoginLevel))
                Assert.Single(UI.Messages)
                Assert.False(main.Mlogout.Enabled Or main.Command1.Enabled)

                Login(main, "t901", "pw901")
                Assert.Equal("t901", LoginId)
                Assert.Equal(1, CInt(LoginLevel))
                Assert.Equal(25, CInt(UseLimit))
                Assert.Equal(times + 1, LoginTimes("t901"))
                Assert.True(main.Mlogout.Enabled And main.Madm.Enabled And main.Mquestionadm.Enabled And main.MSS.Enabled And
                            main.feedback.Enabled And main.mAddEpaper.Enabled And main.MEpaper_admin.Enabled And main.menu_course.Enabled And
                            main.Command1.Enabled)
                Assert.False(main.Mlogin.Enabled Or main.Museradm.Enabled)

                UI.OnShown(Of changpwd)(
                    Sub(f)
                        f.newpwd.Text = "a"
                        f.cmdOK.PerformClick()
                        f.Close()
                    End Sub)
                main.Mchpw_Click(main.Mchpw, EventArgs.Empty)
                Assert.Contains("不一致", UI.Messages.Last())
                UI.OnShown(Of changpwd)(
                    Sub(f)
                        f.oldpwd.Text = "pw901"
                        f.newpwd.Text = ""
                        f.newpwd2.Text = ""
                        f.cmdOK.PerformClick()
                        f.Close()
                    End Sub)
                main.Mchpw_Click(main.Mchpw, EventArgs.Empty)
                Assert.DoesNotContain("成功變更密碼", UI.Messages.Last())
                Assert.Equal(1L, CLng(Sql(umysqlConString, "select count(*) from `user` where `id`='t901' and `passwd2`=PASSWORD('pw901');")))

                main.Mlogout_Click(main.Mlogout, EventArgs.Empty)
                Assert.Equal(255, CInt(LoginLevel))
                Assert.True(main.Mlogin.Enabled)
                Assert.False(main.Mlogout.Enabled Or main.Madm.Enabled Or main.menuEpaper.Enabled Or main.Command1.Enabled)
                main.Close()
                ' The dialogs go with the window: one left to the finalizer at exit would lay itself
                ' out with finalized fonts to let go of the message box it showed, and end the process.
                Assert.True(Global.norbelor.My.MyProject.Forms.m_changpwd.IsDisposed)
            End Sub)
    End Sub

    ''' <summary>Menus follow the level: the administrator alone manages users, a student gets
    ''' practice, exams, personal data and queries, and a student acting as a course's TA gets the
    ''' title's note and what the course's flags allow, both gone after 登出.</summary>
    <Fact>
    Public Sub MenusFollowLevelAndTeachingAssistantFlags()
        UI.Run(
            Sub()
                Dim main = StartMain()
                Dim title As String = main.Text
                AddUser("a901", "pw", 0)
                AddUser("s901", "pw", 3)
                Sql(mysqlConString, "delete from `course` where `co_sid`='s901';")

                Login(main, "a901", "pw")
                Assert.True(main.Museradm.Enabled)
                main.Mlogout_Click(main.Mlogout, EventArgs.Empty)

                Login(main, "s901", "pw")
                Assert.True(main.Mperson.Enabled And main.Mop.Enabled And main.menuEpaper.Enabled And main.MrunTest.Enabled And
                            main.menuQuery.Enabled And main.Command1.Enabled)
                Assert.False(main.Madm.Enabled Or main.mAddEpaper.Enabled Or main.MEpaper_admin.Enabled Or main.menu_course.Enabled)
                Assert.DoesNotContain("教學助理", main.Text)
                main.Mlogout_Click(main.Mlogout, EventArgs.Empty)

                Sql(mysqlConString, "insert into `course` (`tid`,`tname`,`cos_name`,`co_sid`,`create`,`query`,`ManStu`,`upload`) " &
                    "values ('t901','王','程式設計','s901',1,0,1,0);")
                UI.OnShown(Of selTA)(
                    Sub(f)
                        f.ListBox1.SelectedIndex = 0
                        f.Command1.PerformClick()
                    End Sub)
                Login(main, "s901", "pw")
                Sql(mysqlConString, "delete from `course` where `co_sid`='s901';")
                Assert.True(isTA)
                Assert.Contains("(啟用教學助理功能)", main.Text)
                Assert.True(main.Madm.Enabled And main.MstuManager.Enabled And main.mAddEpaper.Enabled)
                Assert.False(main.Mdupload.Enabled Or main.MEpaper_admin.Enabled Or main.Mquestionadm.Enabled Or main.Museradm.Enabled)
                main.Mlogout_Click(main.Mlogout, EventArgs.Empty)
                Assert.Equal(title, main.Text)
                Assert.False(isTA)
                main.Close()
            End Sub)
    End Sub

    ''' <summary>關於本程式 shows the version; 檢查最新版本 says the program is the latest, and
    ''' announces the server's newer version.</summary>
    <Fact>
    Public Sub AboutAndVersionCheck()
        UI.Run(
            Sub()
                Dim main = StartMain()
                Dim about As String = ""
                UI.OnShown(Of frmAbout)(
                    Sub(f)
                        about = String.Join(" ", AllControls(f).Select(Function(c) c.Text))
                        f.Close()
                    End Sub)
                main.Mabout_Click(main.Mabout, EventArgs.Empty)
                Assert.Contains(version, about)

                main.Mcheckupdate_Click(main.Mcheckupdate, EventArgs.Empty)
                Assert.Contains("最新版本", UI.Messages.Last())
                Sql(mysqlConString, "update `app_version` set `version`='T991231' where `id`=1;")
                Try
                    main.Mcheckupdate_Click(main.Mcheckupdate, EventArgs.Empty)
                Finally
                    Sql(mysqlConString, "update `app_version` set `version`=@p0 where `id`=1;", version)
                End Try
                Assert.Contains("T991231", UI.Messages.Last())
                main.Close()
            End Sub)
    End Sub
End Class
