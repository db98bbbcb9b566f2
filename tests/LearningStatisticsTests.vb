Imports norbelor

Public Class LearningStatisticsTests

    ''' <summary>學習成效趨勢分析 draws the single, daily and monthly curves of the user's practice
    ''' in a subject practised on this machine, the window staying open after each; with no
    ''' practice in the period the curves are empty.</summary>
    <Fact>
    Public Sub LearningCurvesAreDrawn()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("s1107", "pw", 3)
                AddSubject(1102, "成效科目", 3)
                ' The three scores belong to today, yesterday and the day before, in that order,
                ' matching the index n used just below.
                Practised("s1107", 1102, 80, 60, 90)
                ' The expected monthly counts are derived here from the same dates. For example,
                ' on the 1st of a month, 80 falls in that month while 60 and 90 fall in the
                ' previous one, giving [[1,2],[2,1]].
                Dim months = {80, 60, 90}.Select(Function(d, n) New With {.m = Today.AddDays(-n).ToString("yyyyMM"), .d = d}).
                    GroupBy(Function(x) x.m).OrderBy(Function(g) g.Key).ToList()
                Login(main, "s1107", "pw")
                ' The subject is registered in the local table_info so that Combo4 can list it as
                ' practised on this machine.
                Local("delete from table_info where table_name='1102t';")
                Local("insert into table_info (table_name, description) values ('1102t','成效科目');")
                InDialog(Of effect_analysis)(
                    Sub() main.mEffect_Click(main.mEffect, EventArgs.Empty),
                    Sub(f)
                        f.Combo4.SelectedIndex = f.Combo4.FindStringExact("成效科目")
                        f.Combo3.SelectedIndex = f.Combo3.FindStringExact("最近七天")
                        f.Combo1.SelectedIndex = f.Combo1.FindStringExact("10 題")
                        f.Command5.PerformClick()
                        Assert.True(f.Visible)
                        Assert.Contains("var data1 = [[1,80],[2,60],[3,90]]", TmpFile("usage.htm"))
                        f.Command4.PerformClick()
                        ' The daily curve runs oldest day first, so the order of the scores is
                        ' reversed; data2 holds one session per day.
                        Assert.Contains("var data1 = [[1,90],[2,60],[3,80]]", TmpFile("usage.htm"))
                        Assert.Contains("var data2 = [[1,1],[2,1],[3,1]]", TmpFile("usage.htm"))
                        f.Command3.PerformClick()
                        Assert.Contains("var data2 = [" & String.Join(",", months.Select(Function(g, k) "[" & (k + 1) & "," & g.Count() & "]")) & "]", TmpFile("usage.htm"))
                        Assert.True(f.Visible)

                        ' Choosing a date range makes the DTPicker values set the period. A span
                        ' from 30 to 20 days ago contains no practice, so the curve is empty.
                        f._Option1_1.Checked = True
                        f.DTPicker1.Value = Today.AddDays(-30)
                        f.DTPicker2.Value = Today.AddDays(-20)
                        f.Command5.PerformClick()
                        Assert.Contains("var data1 = []", TmpFile("usage.htm"))
                        f.DTPicker1.Value = Today.AddDays(-1)
                        f.DTPicker2.Value = Today
                        f.Command5.PerformClick()
                        ' A range ending today includes today's sessions up to 23:59, so
                        ' yesterday's and today's scores both appear.
                        Assert.Contains("var data1 = [[1,80],[2,60]]", TmpFile("usage.htm"))
                        Assert.Contains(" 至 " & Today.ToString("yyyy-MM-dd") & " 23:59 間", TmpFile("usage.htm"))
                    End Sub)
                InDialog(Of effect_analysis)(
                    Sub() main.mEffect_Click(main.mEffect, EventArgs.Empty),
                    Sub(f) Assert.Equal(9, f.Combo3.Items.Count))
                Local("delete from table_info where table_name='1102t';")
                main.Close()
            End Sub)
    End Sub

    ''' <summary>查詢自我練習成績 lists the user's practice sessions newest first, without the
    ''' e-paper ones, with their average; a user who has not practised is told so.</summary>
    <Fact>
    Public Sub SelfStatisticsListTheSessionsAndAverage()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("s1108", "pw", 3)
                AddUser("s1109", "pw", 3)
                AddSubject(1102, "成效科目", 3)
                Practised("s1108", 1102, 80, 60, 90)
                ' An 電子試卷 session is added for the same user; it must be left out, so only the
                ' three practice sessions are listed and averaged.
                Sql(umysqlConString, "insert into `history` (`id`,`date`,`subject`,`quantity`,`degree`,`mode`) values ('s1108','20200101000000',1102,10,0,'電子試卷');")
                ' Given no scores, s1109 has no sessions, so the list is empty.
                Practised("s1109", 1102)
                Login(main, "s1108", "pw")
                InDialog(Of self_statisitc)(
                    Sub() main.menuSelf_Click(main.menuSelf, EventArgs.Empty),
                    Sub(f)
                        Assert.Equal(3, f.ListView1.Items.Count)
                        ' The newest session, today's 80, is listed first.
                        Assert.Equal({"成效科目", "10 題", "80 分"}, f.ListView1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(1).Take(3).Select(Function(x) x.Text).ToArray())
                        ' The average (80 + 60 + 90) / 3 is 76.67, which is shown rounded to 77.
                        Assert.Equal("共練習 3 次，平均得分 77 分", f.Label1.Text)
                    End Sub)
                main.Mlogout_Click(main.Mlogout, EventArgs.Empty)
                Login(main, "s1109", "pw")
                InDialog(Of self_statisitc)(
                    Sub() main.menuSelf_Click(main.menuSelf, EventArgs.Empty),
                    Sub(f) Assert.Equal(0, f.ListView1.Items.Count))
                main.Close()
            End Sub)
    End Sub
End Class
