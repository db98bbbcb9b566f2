Imports System.Data.Odbc
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports MySql.Data.MySqlClient
Imports System.Data.SqlServerCe
Imports System.Windows.Forms.DataVisualization.Charting

Partial Friend Class ExamResult
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When checked, this box turns on Timer1 and disables Command3. When unchecked, it does the
    ''' reverse.
    ''' </summary>
    Public WithEvents Check1 As System.Windows.Forms.CheckBox
    Public WithEvents Command3 As System.Windows.Forms.Button
    ''' <summary>
    ''' Each tick reruns Command3's click handler. The timer only runs while Check1 is checked.
    ''' </summary>
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents MSChart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Its Tag records the chart's state. "空白" or Nothing means the class unit chart still has to
    ''' be drawn. After a draw that produced points, it holds the exam id.
    ''' </summary>
    Friend WithEvents scoreChart As System.Windows.Forms.DataVisualization.Charting.Chart
    Private WithEvents TabStrip1 As System.Windows.Forms.TabControl
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbWord As System.Windows.Forms.RadioButton
    Friend WithEvents rbHtml As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbWord2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbHTML2 As System.Windows.Forms.RadioButton
    Public WithEvents Command10 As System.Windows.Forms.Button
    Public WithEvents Command9 As System.Windows.Forms.Button
    Public WithEvents Command6 As System.Windows.Forms.Button
    Public WithEvents Command2 As System.Windows.Forms.Button
    Public WithEvents Check7 As System.Windows.Forms.CheckBox
    Public WithEvents Command13 As System.Windows.Forms.Button
    Public WithEvents Check5 As System.Windows.Forms.CheckBox
    Public WithEvents Command4 As System.Windows.Forms.Button
    Public WithEvents Command8 As System.Windows.Forms.Button
    Public WithEvents Command7 As System.Windows.Forms.Button
    ''' <summary>
    ''' Holds the student number. studentId turns it into an account before any per-student query,
    ''' delete or export.
    ''' </summary>
    Public WithEvents Text1 As System.Windows.Forms.TextBox
    Public WithEvents Check4 As System.Windows.Forms.CheckBox
    Public WithEvents Check3 As System.Windows.Forms.CheckBox
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' The Tag of each of the three option buttons is read as a Byte and copied into teststatus
    ''' when that button becomes checked.
    ''' </summary>
    Public WithEvents _Option1_2 As System.Windows.Forms.RadioButton
    Public WithEvents _Option1_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Option1_0 As System.Windows.Forms.RadioButton
    Public WithEvents Command11 As System.Windows.Forms.Button
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Check2 As System.Windows.Forms.CheckBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents Frame4 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Shows the roster rule description loaded in ExamResult_Load, or the unrestricted wording.
    ''' </summary>
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Label15 As System.Windows.Forms.Label
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Keeps the timer and the manual command button mutually exclusive: automatic refreshing on
    ''' means the button is disabled, and off means the button is enabled.
    ''' </summary>
    Private Sub Check1_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check1.CheckedChanged
        ' A check change made before the checkbox's handle exists is ignored, so it neither starts
        ' the timer nor disables the button.
        If Check1.IsHandleCreated = True Then
            If Check1.Checked = True Then
                Timer1.Enabled = True
                Command3.Enabled = False
            Else
                ' Both branches must stay mirror images.
                Timer1.Enabled = False
                Command3.Enabled = True
            End If
        End If
    End Sub

    Private Sub ExamResult_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The state starts as "N", so an exam with no exam_info row is shown as in progress.
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim rs As MySql.Data.MySqlClient.MySqlDataReader
        Dim state As String = "N"

        cmd.CommandText = "select e.`info`,e.`finished`,r.`des` from `exam_info` as e left join `exam_rule_table` as r on e.`auth`=r.`id` where e.`date`=@eid;"
        ' The exam is identified by the `date` column of exam_info. chTestState uses the same key.
        cmd.Parameters.AddWithValue("@eid", examid)
        openDB1()
        cmd.Connection = con
        rs = cmd.ExecuteReader
        If rs.Read Then
            Label3.Text = rs("info").ToString
            state = rs("finished").ToString
            ' A NULL `des` can come from the left join when no rule row matches `auth`. Either
            ' way, the label shows the unrestricted roster text.
            If IsDBNull(rs("des")) Then
                Label16.Text = "考生名單：不限"
            Else
                Label16.Text = "考生名單：" & rs("des").ToString
            End If
        End If
        ' The reader is closed before closeDB1 so the shared connection is not released while a
        ' reader is still open on it.
        rs.Close()
        cmd.Dispose()
        closeDB1()
        ' Calling this checks one of the option buttons, which raises _Option1_CheckedChanged. As
        ' a result, teststatus matches the loaded state before the user touches anything.
        chDisplayState(state)
        ' Marking the chart as not drawn means the first switch to the unit tab will draw it.
        scoreChart.Tag = "空白"
        ' Runs the same handler the timer repeats, once, so the form does not wait for the first
        ' tick.
        Command3_Click(Command3, EventArgs.Empty)
    End Sub

    Private Sub ExamResult_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Unchecking raises Check1_CheckStateChanged, which turns Timer1 off so no more ticks
        ' arrive after the form has closed.
        Check1.Checked = False
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Command3_Click(Command3, EventArgs.Empty)
    End Sub

    '單元分析頁才可重新分析，第一次切到該頁時畫圖
    Private Sub TabStrip1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabStrip1.SelectedIndexChanged
        ' Index 1 is the unit analysis tab. Command5 is enabled only while that tab is showing.
        If TabStrip1.SelectedIndex = 1 Then
            Command5.Enabled = True
            ' Example: if exam_scan has no rows, paint_scorechart adds no points and leaves the
            ' Tag as "空白". exam_analysis then fills exam_scan, and the second paint draws the
            ' chart and stores the exam id. A Tag of Nothing that stays Nothing after painting is
            ' read by CStr as an empty string, so the analysis step is skipped.
            If scoreChart.Tag Is Nothing OrElse CStr(scoreChart.Tag) = "空白" Then
                paint_scorechart(examid, scoreChart)
                '還沒有分析結果時，先分析再畫 (如同全班分析)
                If CStr(scoreChart.Tag) = "空白" AndAlso exam_analysis(examid) Then paint_scorechart(examid, scoreChart)
            End If
        Else
            Command5.Enabled = False
        End If
    End Sub

    Private Sub _Option1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Option1_0.CheckedChanged, _Option1_1.CheckedChanged, _Option1_2.CheckedChanged
        ' The sender is late-bound. The button losing its check also raises this event, but only
        ' the newly checked one writes teststatus.
        If sender.Checked Then
            teststatus = CByte(sender.Tag)
        End If
    End Sub

    'Text1 的學號換成帳號，查無此人時傳回空字串
    Private Function studentId(ByVal title As String) As String
        ' sid2id reports a missing student with the text "NotFound". This method turns that into
        ' an empty string, which every caller tests.
        studentId = sid2id(Text1.Text)
        If studentId = "NotFound" Then
            MsgBox("查無學號「" & Text1.Text & "」的學生!", MsgBoxStyle.Exclamation, title)
            studentId = ""
        End If
    End Function

    '查詢學生分數
    Private Sub Command7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command7.Click
        Dim id As String = studentId("查詢學生分數")
        Dim score As Byte
        If id = "" Then Return
        ' getExamScore uses 255 to mean the student has no score for this exam, so 255 can never
        ' be shown as a real score.
        score = getExamScore(examid, id)
        If score = 255 Then
            MsgBox("學號「" & Text1.Text & "」沒有本試卷的成績!", MsgBoxStyle.Exclamation, "查詢學生分數")
        Else
            MsgBox("學號「" & Text1.Text & "」的成績：" & score & " 分", MsgBoxStyle.Information, "查詢學生分數")
        End If
    End Sub

    '匯出學生考卷
    Private Sub Command8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command8.Click
        Dim id As String = studentId("匯出學生考卷")
        If id = "" Then Return
        ' The export leaves its HTML in tmpdir as "<LoginId>-<examid>.html" and a picture as
        ' score.jpg. The Word conversion on the next line reads both files.
        exam2html(scoreChart, examid, id, True, True, True, True, True, True)
        If rbWord.Checked Then html2word(tmpdir & LoginId & "-" & examid & ".html", tmpdir & "score.jpg")
        'exam2html 把該生的單元成效畫在 scoreChart 上，全班的圖要重畫
        scoreChart.Tag = "空白"
        ' If the unit tab is showing, the class chart is redrawn at once. Otherwise the "空白" Tag
        ' delays the redraw until the tab is next selected.
        TabStrip1_SelectedIndexChanged(TabStrip1, EventArgs.Empty)
    End Sub

    '刪除學生考卷，讓學生可以重新應考
    Private Sub Command9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command9.Click
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim id As String = studentId("刪除學生考卷")
        If id = "" Then Return
        If MsgBox("確定要刪除學號「" & Text1.Text & "」的考卷嗎?" & vbCrLf & "刪除後該生的成績及作答記錄都會消失，並可重新應考!", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "刪除學生考卷") = MsgBoxResult.No Then Return
        ' One command sends five delete statements, one per table that holds the student's
        ' answers, result, add record, rights and unit scan for this exam. All of them share the
        ' @eid and @uid parameters.
        cmd.CommandText = "delete from `exam_data` where `eid`=@eid and `uid`=@uid; delete from `exam_result` where `examid`=@eid and `uid`=@uid; delete from `exam_add` where `eid`=@eid and `uid`=@uid; " &
            "delete from `exam_right` where `eid`=@eid and `uid`=@uid; delete from `exam_scan` where `examid`=@eid and `uid`=@uid;"
        cmd.Parameters.AddWithValue("@eid", examid)
        cmd.Parameters.AddWithValue("@uid", id)
        openDB2()
        cmd.Connection = ucon
        ' `i` is not declared in this method. A result of 0 means the command reported no affected
        ' rows, so the student had nothing stored for this exam.
        i = cmd.ExecuteNonQuery()
        cmd.Dispose()
        closeDB2()
        If i = 0 Then
            MsgBox("學號「" & Text1.Text & "」沒有本試卷的考卷!", MsgBoxStyle.Exclamation, "刪除學生考卷")
        Else
            MsgBox("已刪除學號「" & Text1.Text & "」的考卷!", MsgBoxStyle.Information, "刪除學生考卷")
            ' The refresh runs only when something was actually deleted.
            Command3_Click(Command3, EventArgs.Empty)
        End If
    End Sub

    Private Sub Label15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label15.Click
        openWithDesktop("https://help.example/html/examresult.html")
    End Sub

    '修改試卷設定 (exam_info 的一個欄位)
    Private Sub chTestState(ByVal field As String, ByVal value As String, ByVal eid As String)
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        ' Only the value and the exam id are parameters. The field name becomes part of the SQL
        ' text, so `field` must be an exact column name of exam_info.
        cmd.CommandText = "update `exam_info` set `" & field & "`=@value where `date`=@eid;"
        cmd.Parameters.AddWithValue("@value", value)
        cmd.Parameters.AddWithValue("@eid", eid)
        openDB1()
        cmd.Connection = con
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        closeDB1()
    End Sub

    '顯示試卷狀態：N 考試進行中、H 開放成績查詢(仍可交卷)、Y 考試結束
    Private Sub chDisplayState(ByVal state As String)
        ' Any state other than "H" or "Y", including "N" and an empty string, falls to the
        ' in-progress display and the first option button.
        Select Case state
            Case "H"
                Label8.Text = "可交卷，可查詢成績"
                Label8.BackColor = Color.Yellow
                _Option1_1.Checked = True
            Case "Y"
                Label8.Text = "考試結束，學生可看到標準答案"
                Label8.BackColor = Color.Red
                _Option1_2.Checked = True
            Case Else
                Label8.Text = "可交卷"
                Label8.BackColor = Color.FromArgb(0, 128, 0)
                _Option1_0.Checked = True
        End Select
    End Sub

    '試卷的標準答案，每題 {cid, pid(已去除 exampwd), 答案, 單元, 單元名稱}
    Private Function examKey(ByVal eid As String) As List(Of String())
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim rs As MySql.Data.MySqlClient.MySqlDataReader
        Dim items As New List(Of String())

        ' exampwd is shared state outside this method. It is set here to the last digit of
        ' getPidKey, and pids are stored with that offset added. Example: a key of 37 gives an
        ' offset of 7, so stored pid 12 becomes question 5.
        exampwd = getPidKey(eid) Mod 10
        ' Ordering by pid and then cid fixes the question order. examResultTables uses this order
        ' for question numbers, and unitNames uses it for unit order.
        cmd.CommandText = "select `cid`,`pid` from `exam_data` where `eid`=@eid order by `pid`,`cid`;"
        cmd.Parameters.AddWithValue("@eid", eid)
        openDB1()
        cmd.Connection = con
        rs = cmd.ExecuteReader
        While rs.Read
            ' The answer, unit and unit-name slots start with default values. These stay in place
            ' when the question table has no matching row.
            items.Add(New String() {rs("cid").ToString, CStr(CInt(rs("pid")) - exampwd), "NULL", "0", "未知單元"})
        End While
        rs.Close()
        For Each item As String() In items
            ' Called once for each question, as the other long per-item loops do.
            frm_busy.wait()
            ' The question table name is the cid followed by "t". The unit name comes from
            ' `score`, matched on both the course id and the unit number.
            cmd.CommandText = "select t.`ans`,t.`op1`,t.`score`,s.`descript` from `" & item(0) & "t` as t left join `score` as s on s.`pcid`=@cid and s.`sid`=t.`score` where t.`pid`=@pid;"
            ' The same command object is reused for every question, so the parameters from the
            ' previous query must be cleared first.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@cid", item(0))
            cmd.Parameters.AddWithValue("@pid", item(1))
            rs = cmd.ExecuteReader
            If rs.Read Then
                ' An answer stored as "f1" is replaced by "f" followed by the op1 column. Every
                ' other answer is kept as stored.
                item(2) = If(rs("ans").ToString = "f1", "f" & rs("op1").ToString, rs("ans").ToString)
                item(3) = rs("score").ToString
                If Not IsDBNull(rs("descript")) Then item(4) = rs("descript").ToString
            End If
            rs.Close()
        Next
        cmd.Dispose()
        closeDB1()
        Return items
    End Function

    '全部考生的作答，key 為 "帳號|cid|pid"
    Private Function examAnswers(ByVal eid As String) As Dictionary(Of String, String)
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim rs As MySql.Data.MySqlClient.MySqlDataReader
        Dim answers As New Dictionary(Of String, String)
        cmd.CommandText = "select `uid`,`sid`,`pid`,`ans` from `exam_data` where `eid`=@eid;"
        cmd.Parameters.AddWithValue("@eid", eid)
        openDB2()
        cmd.Connection = ucon
        rs = cmd.ExecuteReader
        While rs.Read
            ' Assigning through the indexer means a repeated uid|sid|pid row overwrites the
            ' earlier answer instead of throwing.
            answers(rs("uid").ToString & "|" & rs("sid").ToString & "|" & rs("pid").ToString) = rs("ans").ToString
        End While
        rs.Close()
        cmd.Dispose()
        closeDB2()
        Return answers
    End Function

    Private Function isRight(ByVal answers As Dictionary(Of String, String), ByVal uid As String, ByVal item As String()) As Boolean
        Dim ans As String = ""
        answers.TryGetValue(uid & "|" & item(0) & "|" & item(1), ans)
        ' The comparison ignores case, so an answer of "b" matches a key of "B".
        Return LCase(ans) = LCase(item(2))
    End Function

    '交卷考生 {帳號, 學號, 姓名, 成績}，依成績由高到低
    Friend Shared Function examStudents(ByVal eid As String) As List(Of String())
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim rs As MySql.Data.MySqlClient.MySqlDataReader
        Dim students As New List(Of String())
        ' The `order` column is read as the score. Students are sorted from high to low score, and
        ' tied scores are ordered by uid.
        cmd.CommandText = "select `uid`,`order` from `exam_result` where `examid`=@eid order by `order` desc,`uid`;"
        cmd.Parameters.AddWithValue("@eid", eid)
        ' Both ucon and con are used below after this single open, so this method depends on
        ' openDB making both connections available.
        openDB()
        cmd.Connection = ucon
        rs = cmd.ExecuteReader
        While rs.Read
            ' Until user_info is checked, the student number defaults to the account and the name
            ' to the unregistered placeholder.
            students.Add(New String() {rs("uid").ToString, rs("uid").ToString, "尚未註冊", rs("order").ToString})
        End While
        rs.Close()
        cmd.Connection = con
        cmd.CommandText = "select `sid`,`name` from `user_info` where `id`=@uid;"
        ' The parameter is added once with a placeholder value. Each loop pass then only reassigns
        ' its Value.
        cmd.Parameters.AddWithValue("@uid", "")
        ' The student arrays are filled in place. This is allowed because the list itself is not
        ' changed during the For Each.
        For Each s As String() In students
            cmd.Parameters("@uid").Value = s(0)
            rs = cmd.ExecuteReader
            If rs.Read Then
                s(1) = rs("sid").ToString
                s(2) = rs("name").ToString
            End If
            rs.Close()
        Next
        cmd.Dispose()
        closeDB()
        Return students
    End Function

    '逐一分析交卷考生各單元的題數及答對題數，存入 exam_scan；放棄分析時傳回 False
    Private Function exam_analysis(ByVal eid As String) As Boolean
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim key As List(Of String())
        Dim answers As Dictionary(Of String, String)
        Dim students As List(Of String())
        Dim units As Dictionary(Of String, Integer())

        ' `i` holds the number of students who submitted. Comparing it with examAddUser detects an
        ' exam that is still running.
        i = examOKUser(eid)
        If i = 0 Then
            ' The busy window is closed before each message box, and on every path that returns
            ' False.
            frm_busy.Close()
            MsgBox("目前沒有任何同學交卷!", MsgBoxStyle.Critical, "單元分析")
            Return False
        ElseIf i < examAddUser(eid) Then
            If MsgBox("目前尚未全部交卷, 建議待全部交卷後再進行分析!!" & vbCrLf & "是否要繼續分析?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "單元分析") = MsgBoxResult.No Then
                frm_busy.Close()
                Return False
            End If
        End If
        key = examKey(eid)
        answers = examAnswers(eid)
        students = examStudents(eid)

        cmd.Parameters.AddWithValue("@eid", eid)
        openDB2()
        cmd.Connection = ucon
        ' All earlier scan rows for the exam are deleted first, so rerunning the analysis replaces
        ' the results rather than adding duplicates.
        cmd.CommandText = "delete from `exam_scan` where `examid`=@eid;"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "insert into `exam_scan` (`examid`,`uid`,`sid`,`score`,`total`,`correct`) values (@eid,@uid,@sid,@score,@total,@correct);"
        For Each s As String() In students
            frm_busy.wait()
            units = New Dictionary(Of String, Integer())
            For Each item As String() In key
                ' Units are keyed by cid and unit number. Example: three questions in cid 5, unit
                ' 2, with two answered correctly, give total 3 and correct 2.
                If Not units.ContainsKey(item(0) & "|" & item(3)) Then units.Add(item(0) & "|" & item(3), {0, 0})
                units(item(0) & "|" & item(3))(0) += 1
                If isRight(answers, s(0), item) Then units(item(0) & "|" & item(3))(1) += 1
            Next
            For Each u As KeyValuePair(Of String, Integer()) In units
                ' Clear also removes @eid, so all six parameters are added again for every insert.
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@eid", eid)
                cmd.Parameters.AddWithValue("@uid", s(0))
                ' The `sid` and `score` columns of exam_scan hold the cid and the unit number
                ' taken from the key.
                cmd.Parameters.AddWithValue("@sid", Split(u.Key, "|")(0))
                cmd.Parameters.AddWithValue("@score", Split(u.Key, "|")(1))
                cmd.Parameters.AddWithValue("@total", u.Value(0))
                cmd.Parameters.AddWithValue("@correct", u.Value(1))
                cmd.ExecuteNonQuery()
            Next
        Next
        cmd.Dispose()
        closeDB2()
        Return True
    End Function

    '單元名稱，key 為 "cid|單元"，依試卷順序
    Private Function unitNames(ByVal eid As String) As Dictionary(Of String, String)
        Dim names As New Dictionary(Of String, String)
        ' examKey runs its queries again and resets exampwd.
        For Each item As String() In examKey(eid)
            ' Several questions share a unit, so later questions overwrite the entry with that
            ' unit's same name.
            names(item(0) & "|" & item(3)) = item(4)
        Next
        Return names
    End Function

    '全班各單元的答對率 (exam_scan)
    Private Sub paint_scorechart(ByVal eid As String, ByRef chart As System.Windows.Forms.DataVisualization.Charting.Chart)
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim rs As MySql.Data.MySqlClient.MySqlDataReader
        Dim names As Dictionary(Of String, String) = unitNames(eid)
        Dim n As Integer = -1

        ' The single series is rebuilt on every call, so repainting never stacks old points.
        chart.Series.Clear()
        chart.Series.Add("x")
        chart.Series(0).IsVisibleInLegend = False
        chart.Series(0).XAxisType = DataVisualization.Charting.AxisType.Primary
        chart.Series(0).XValueType = DataVisualization.Charting.ChartValueType.String
        ' Totals are summed across all students, so each bar shows the class rate as correct
        ' answers over attempts for that unit.
        cmd.CommandText = "select `sid`,`score`,sum(`total`) as t,sum(`correct`) as c from `exam_scan` where `examid`=@eid group by `sid`,`score` order by `sid`,`score`;"
        cmd.Parameters.AddWithValue("@eid", eid)
        openDB2()
        cmd.Connection = ucon
        rs = cmd.ExecuteReader
        While rs.Read
            Dim name As String = "未知單元"
            names.TryGetValue(rs("sid").ToString & "|" & rs("score").ToString, name)
            ' AddXY returns the new point's index. The rate is rounded to a whole percent.
            ' Example: 45 correct out of 60 gives 75.
            n = chart.Series(0).Points.AddXY(name, Math.Round(100 * CDbl(rs("c")) / CDbl(rs("t"))))
            chart.Series(0).Points(n).LegendText = name
        End While
        rs.Close()
        cmd.Dispose()
        closeDB2()
        '還沒有分析結果時維持空白，待分析後再畫
        If n >= 0 Then chart.Tag = eid
    End Sub

    '表格 (第 0 列標題、第 1 列對齊方式，欄從 1 起) 轉成以 Tab 分隔的文字
    Private Function table2text(ByVal arr As String(,)) As String
        Dim sb As New System.Text.StringBuilder()
        ' Row 1 holds the alignment words and column 0 holds the table title, so neither is
        ' written out.
        For r As Integer = 0 To UBound(arr, 1)
            If r = 1 Then Continue For
            For c As Integer = 1 To UBound(arr, 2)
                ' Cells are joined with tabs and each row ends with CRLF. Example: three columns
                ' produce "a<Tab>b<Tab>c" followed by a line break.
                sb.Append(arr(r, c) & If(c < UBound(arr, 2), vbTab, vbCrLf))
            Next
        Next
        Return sb.ToString
    End Function

    '全班分析：每位考生及全班各單元的答對率 (Check5 勾選時為純文字)
    Private Sub all_exam_analysis(ByVal eid As String)
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim rs As MySql.Data.MySqlClient.MySqlDataReader
        Dim names As Dictionary(Of String, String) = unitNames(eid)
        Dim units As New List(Of String)(names.Keys)
        Dim students As List(Of String()) = examStudents(eid)
        Dim rates As New Dictionary(Of String, String)
        Dim sums As New Dictionary(Of String, Integer())
        ' Row 0 is the header, row 1 the alignments, rows 2 to Count+1 the students, and the last
        ' row the class. Column 0 is unused, columns 1 to 3 are fixed, and the units follow.
        ' Example: two students and three units give arr(4, 6).
        Dim arr(students.Count + 2, units.Count + 3) As String
        Dim total As Integer = 0

        cmd.CommandText = "select `uid`,`sid`,`score`,`total`,`correct` from `exam_scan` where `examid`=@eid;"
        cmd.Parameters.AddWithValue("@eid", eid)
        openDB2()
        cmd.Connection = ucon
        rs = cmd.ExecuteReader
        While rs.Read
            Dim u As String = rs("sid").ToString & "|" & rs("score").ToString
            ' The per-student rate is stored as text, such as "75%". It is keyed by account, cid
            ' and unit.
            rates(rs("uid").ToString & "|" & u) = Math.Round(100 * CDbl(rs("correct")) / CDbl(rs("total"))) & "%"
            ' Totals are pooled across students. Example: 3 of 4 and 1 of 2 give a class figure of
            ' 4 of 6, which is 67%, not the 63% average of the two rates.
            If Not sums.ContainsKey(u) Then sums.Add(u, {0, 0})
            sums(u)(0) += CInt(rs("total"))
            sums(u)(1) += CInt(rs("correct"))
        End While
        rs.Close()
        cmd.Dispose()
        closeDB2()

        arr(0, 1) = "學號" : arr(0, 2) = "姓名" : arr(0, 3) = "成績"
        arr(1, 1) = "center" : arr(1, 2) = "center" : arr(1, 3) = "right"
        For c As Integer = 0 To units.Count - 1
            arr(0, c + 4) = names(units(c))
            arr(1, c + 4) = "right"
        Next
        For r As Integer = 0 To students.Count - 1
            frm_busy.wait()
            arr(r + 2, 1) = students(r)(1) : arr(r + 2, 2) = students(r)(2) : arr(r + 2, 3) = students(r)(3)
            ' The score text must be numeric, because it is summed here for the class average.
            total += CInt(students(r)(3))
            For c As Integer = 0 To units.Count - 1
                arr(r + 2, c + 4) = "-"
                rates.TryGetValue(students(r)(0) & "|" & units(c), arr(r + 2, c + 4))
            Next
        Next
        arr(students.Count + 2, 1) = "全班"
        arr(students.Count + 2, 2) = students.Count & " 人"
        ' The class average is shown to one decimal place. With no students, a dash is shown
        ' instead of dividing by zero.
        arr(students.Count + 2, 3) = If(students.Count > 0, Format(total / students.Count, "0.0"), "-")
        For c As Integer = 0 To units.Count - 1
            arr(students.Count + 2, c + 4) = If(sums.ContainsKey(units(c)), Math.Round(100 * sums(units(c))(1) / sums(units(c))(0)) & "%", "-")
        Next

        ' Check5 selects plain tab-separated text. Otherwise the same array is rendered as HTML.
        If Check5.Checked Then
            System.IO.File.WriteAllText(tmpdir & "exam_analysis.txt", Label3.Text & " 全班分析" & vbCrLf & table2text(arr), System.Text.Encoding.UTF8)
            openWithDesktop(tmpdir & "exam_analysis.txt")
        Else
            array2html(Label3.Text & " 全班分析", "exam_analysis.htm", arr)
            openWithDesktop(tmpdir & "exam_analysis.htm")
        End If
    End Sub

    '測驗結果分析的各個表格 (arr(0,0) 為表格名稱)：成績概要，及 Check2/3/4/7 選的部分；沒有人交卷時傳回 Nothing
    Private Function examResultTables() As List(Of String(,))
        Dim tables As New List(Of String(,))
        Dim students As List(Of String())
        Dim key As List(Of String())
        Dim answers As Dictionary(Of String, String)
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim labels As Label() = {Label1, Label2, Label4, Label5, Label6, Label7, Label11, Label13, Label10, Label12}
        Dim cols As New List(Of String)
        Dim N As Short
        Dim H As String = "", L As String = ""

        ' Command3's handler runs before the label texts are read below.
        Command3_Click(Command3, EventArgs.Empty)
        students = examStudents(examid)
        If students.Count = 0 Then
            MsgBox("目前沒有任何同學交卷!", MsgBoxStyle.Critical, "匯出測驗結果分析")
            Return Nothing
        End If

        Dim summary(labels.Length + 1, 2) As String
        summary(0, 0) = "成績概要"
        summary(0, 1) = "項目" : summary(0, 2) = "內容"
        summary(1, 1) = "left" : summary(1, 2) = "right"
        For r As Integer = 0 To labels.Length - 1
            ' Each label is split at the full-width colon. Example: "平均：75" gives the item "平均",
            ' and Mid starting at position 4 gives "75".
            summary(r + 2, 1) = Split(labels(r).Text, "：")(0)
            summary(r + 2, 2) = Mid(labels(r).Text, Len(summary(r + 2, 1)) + 2)
        Next
        tables.Add(summary)

        If Check4.Checked Or Check2.Checked Then
            If Check4.Checked Then cols.AddRange({"名次", "成績"})
            cols.AddRange({"學號", "姓名"})
            If Check2.Checked Then cols.Add("上機考試位址")
            ' The column count depends on which of Check4 and Check2 are checked. Row 0 is the
            ' header and row 1 holds the alignments.
            Dim list(students.Count + 1, cols.Count) As String
            list(0, 0) = If(Check4.Checked, "成績比序", "上機考試位址")
            ' group_concat returns one row even when the student has no rows. In that case the
            ' NULL becomes an empty string through ToString.
            cmd.CommandText = "select group_concat(distinct `ip`) from `exam_add` where `eid`=@eid and `uid`=@uid;"
            cmd.Parameters.AddWithValue("@eid", examid)
            cmd.Parameters.AddWithValue("@uid", "")
            openDB2()
            cmd.Connection = ucon
            For c As Integer = 1 To cols.Count
                list(0, c) = cols(c - 1)
                list(1, c) = If(cols(c - 1) = "姓名", "center", "right")
            Next
            For r As Integer = 0 To students.Count - 1
                Dim score As Integer = CInt(students(r)(3))
                For c As Integer = 1 To cols.Count
                    Select Case cols(c - 1)
                        Case "名次"
                            ' The rank is 1 plus the number of strictly higher scores, so tied
                            ' students share a rank. Example: scores 90, 85, 85, 70 give ranks 1,
                            ' 2, 2, 4.
                            list(r + 2, c) = CStr(1 + students.FindAll(Function(s) CInt(s(3)) > score).Count)
                        Case "成績"
                            list(r + 2, c) = students(r)(3)
                        Case "學號"
                            list(r + 2, c) = students(r)(1)
                        Case "姓名"
                            list(r + 2, c) = students(r)(2)
                        Case Else
                            ' Every column name not listed above is the address column.
                            cmd.Parameters("@uid").Value = students(r)(0)
                            list(r + 2, c) = cmd.ExecuteScalar.ToString
                    End Select
                Next
            Next
            cmd.Dispose()
            closeDB2()
            tables.Add(list)
        End If

        If Check3.Checked Or Check7.Checked Then
            If Check7.Checked Then
                itemIndexCalculate()
                '高分組及低分組各取交卷人數的 27%
                N = Math.Max(1, CShort(Math.Round(students.Count * 0.27)))
                For r As Integer = 0 To N - 1
                    ' The students are sorted by descending score. H therefore takes the first N
                    ' quoted accounts and L the last N, each separated by commas.
                    H = H & If(r > 0, ",", "") & "'" & students(r)(0) & "'"
                    L = L & If(r > 0, ",", "") & "'" & students(students.Count - 1 - r)(0) & "'"
                Next
            End If
            key = examKey(examid)
            answers = examAnswers(examid)
            ' The table has four data columns, or six when the difficulty and discrimination
            ' columns are requested.
            Dim items(key.Count + 1, If(Check7.Checked, 6, 4)) As String
            items(0, 0) = "試題分析"
            items(0, 1) = "題號" : items(0, 2) = "單元" : items(0, 3) = "答對人數" : items(0, 4) = "答對率"
            items(1, 1) = "right" : items(1, 2) = "left" : items(1, 3) = "right" : items(1, 4) = "right"
            If Check7.Checked Then
                items(0, 5) = "難度" : items(0, 6) = "鑑別度"
                items(1, 5) = "right" : items(1, 6) = "right"
            End If
            For r As Integer = 0 To key.Count - 1
                frm_busy.wait()
                Dim item As String() = key(r)
                Dim right As Integer = students.FindAll(Function(s) isRight(answers, s(0), item)).Count
                items(r + 2, 1) = CStr(r + 1)
                items(r + 2, 2) = item(4)
                items(r + 2, 3) = CStr(right)
                ' students.Count is at least 1 here because of the earlier return. Example: 18
                ' right out of 30 gives 60%.
                items(r + 2, 4) = Math.Round(100 * right / students.Count) & "%"
                If Check7.Checked Then
                    ' getItemIndex returns two values joined by "|". The first goes to the
                    ' discrimination column and the second to the difficulty column. The cid and
                    ' pid must fit in a Short.
                    Dim index As String() = Split(getItemIndex(examid, CShort(item(0)), CShort(item(1)), N, H, L), "|")
                    items(r + 2, 5) = index(1)
                    items(r + 2, 6) = index(0)
                End If
            Next
            tables.Add(items)
        End If
        Return tables
    End Function

    '測驗結果分析的網頁，傳回檔名；沒有人交卷時傳回空字串
    Private Function examResultPage() As String
        Dim sb As New System.Text.StringBuilder()
        Dim tables As List(Of String(,)) = examResultTables()
        If tables Is Nothing Then Return ""
        sb.AppendLine("<HTML><HEAD><title>電子試卷測驗結果分析</title><meta http-equiv='Content-Type' content='text/html; charset=utf-8'></head><body><center><h3>" & Label3.Text & " 測驗結果分析</h3>")
        For Each arr As String(,) In tables
            ' tableStyle must contain the opening table tag, because only the closing tag is
            ' written below.
            sb.AppendLine("<h4>" & arr(0, 0) & "</h4>" & tableStyle)
            For r As Integer = 0 To UBound(arr, 1)
                If r = 1 Then Continue For
                ' Row 1 is used only for the align attribute of every cell in its column. The
                ' header row gets a colored background.
                sb.Append(If(r = 0, "<tr bgcolor=#C8C8FF>", "<tr>"))
                For c As Integer = 1 To UBound(arr, 2)
                    sb.Append("<td align='" & arr(1, c) & "'>" & arr(r, c) & "</td>")
                Next
                sb.AppendLine("</tr>")
            Next
            sb.AppendLine("</table>")
        Next
        sb.AppendLine("</center></body></html>")
        ' The file is written as UTF-8 to match the charset declared in the page's meta tag.
        System.IO.File.WriteAllText(tmpdir & "exam_result.html", sb.ToString, System.Text.Encoding.UTF8)
        Return tmpdir & "exam_result.html"
    End Function

    Private Sub examResult2html()
        Dim fn As String = examResultPage()
        ' An empty name means nobody has submitted, and that message has already been shown.
        If fn <> "" Then openWithDesktop(fn)
    End Sub

    Private Sub examResult2word()
        Dim fn As String = examResultPage()
        If fn <> "" Then html2word(fn, "")
    End Sub

    '網頁的文字 (表格的欄以 Tab 分隔) 及圖片 picture 經由 Word 存成同名的 .doc 並開啟
    Private Sub html2word(ByVal fn As String, ByVal picture As String)
        ' Word is driven by late binding through COM, so no Word interop types are needed at
        ' compile time.
        Dim word As Object = CreateObject("Word.Application")
        Dim doc As Object = word.Documents.Add()
        ' Line breaks are removed first so that only the tags decide where lines end in the Word
        ' text.
        Dim text As String = System.Text.RegularExpressions.Regex.Replace(System.IO.File.ReadAllText(fn), "\r?\n", " ")
        ' Example: "<tr><td>A</td><td>B</td></tr>" becomes "A", tab, "B", tab, followed by a line
        ' break.
        text = System.Text.RegularExpressions.Regex.Replace(text, "</td>|</th>", vbTab)
        text = System.Text.RegularExpressions.Regex.Replace(text, "<br/>|</h\d>|</div>|</tr>|</li>", vbCrLf)
        ' Entities are decoded only after the tags are stripped, so a decoded "<" in the text is
        ' never removed as a tag.
        text = System.Text.RegularExpressions.Regex.Replace(text, "<[^>]*>", "")
        word.Selection.TypeText(System.Net.WebUtility.HtmlDecode(text))
        ' The picture is inserted at the cursor, after all of the text.
        If picture <> "" Then word.Selection.InlineShapes.AddPicture(picture)
        ' The document is saved next to the source with the extension changed. Example: "x.html"
        ' becomes "x.doc".
        fn = System.IO.Path.ChangeExtension(fn, ".doc")
        doc.SaveAs(fn)
        doc.Close()
        ' Word is closed before the saved file is opened.
        word.Quit()
        openWithDesktop(fn)
    End Sub
End Class
