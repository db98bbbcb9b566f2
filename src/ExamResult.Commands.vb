' Handles the exam-result form's command buttons: regrading, rebuilding per-question correctness,
' listing students who have not submitted, switching the exam's display state, and drawing the
' score histogram and summary labels. Regrading and item analysis follow the same steps. They read
' the exam's question list and subtract a per-exam key from each stored pid. They then fetch each
' question's correct answer from a table named after its cid. Finally they walk each submitted
' student's answer rows, ordered by pid then sid, against that list. Each handler opens the
' connections it uses and closes them again. Regrading clicks Command3 to redraw the chart after
' real score changes.
Partial Class ExamResult
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read only by Command11_Click, where the values 0, 1 and 2 select the finished values N, H
    ''' and Y (Y only after confirmation).
    ''' </summary>
    Dim teststatus As Byte
    Public WithEvents Command12 As System.Windows.Forms.Button
    Public WithEvents Check6 As System.Windows.Forms.CheckBox
    Public WithEvents Command5 As System.Windows.Forms.Button
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label

    Private Sub Command1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command1.Click
        Me.Close()
    End Sub
    '傳入考試(eid)、試卷(pid)及題號(sid)，傳回該題的難度及鑑別度
    Private Function getItemIndex(ByRef eid As String, ByRef sid As Short, ByRef pid As Short, ByRef N As Short, ByRef H As String, ByRef L As String) As String
        Dim PH As Single, PL As Single
        Dim dbcon As MySql.Data.MySqlClient.MySqlConnection
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim rs As MySql.Data.MySqlClient.MySqlDataReader
        dbcon = openMysql2()
        cmd.Connection = dbcon
        '開始計DISCRIMINATION (公式：D=(p1-p1)/n)
        cmd.CommandText = "select count(`uid`) as R1 from `exam_right` where `eid`=@eid and `sid`=@sid and `pid`=@pid and `uid` in (" & H & "); select count(`uid`) as R2 from `exam_right` where `eid`=@eid and `sid`=@sid and `pid`=@pid and `uid` in (" & L & ");"
        cmd.Parameters.AddWithValue("@eid", eid)
        cmd.Parameters.AddWithValue("@sid", CStr(sid))
        cmd.Parameters.AddWithValue("@pid", CStr(pid))
        rs = cmd.ExecuteReader
        rs.Read()
        PH = CShort(rs(0)) / N
        ' The command holds two statements, so the second count is reached through NextResult
        ' rather than through a second query.
        rs.NextResult()
        rs.Read()
        PL = CShort(rs(0)) / N
        rs.Close()
        cmd.Dispose()
        closeMysql(dbcon)
        Return Format(PH - PL, "0.00") & "|" & Format((PH + PL) / 2, "0.00")
    End Function
    '重新計算鑑別度、難度
    Private Sub itemIndexCalculate()
        Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim rs As MySql.Data.MySqlClient.MySqlDataReader, rs2 As MySql.Data.MySqlClient.MySqlDataReader
        Dim myRecords(,) As String
        Dim record_n As Integer 'MAX
        Dim sql As String
        Dim data_list As List(Of KeyValuePair(Of Integer, Integer))

        Dim user_list As List(Of KeyValuePair(Of String, Integer))

        ' Check1 is cleared before work starts, as in several other handlers here.
        If Check1.Checked Then
            Check1.Checked = False
        End If

        ' i holds the number of submitted students. Zero stops the run, and fewer than the number
        ' of registered students asks whether to continue.
        i = examOKUser(examid)
        If i = 0 Then
            MsgBox("目前沒有任何同學交卷!", MsgBoxStyle.Critical, "計算鑑別度")
            Return
        ElseIf i < examAddUser(examid) Then
            If MsgBox("目前尚未全部交卷, 建議待全部交卷後再進行鑑別度計算!!" & vbCrLf & "是否要繼續鑑別度分析?", MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, "計算鑑別度") = MsgBoxResult.No Then
                Return
            End If
        End If

        frm_busy.Show()

        ' The last digit of the exam's pid key is subtracted from every stored pid to get the pid
        ' used in the answer tables.
        exampwd = getPidKey(examid) Mod 10
        frm_busy.wait()

        cmd.CommandText = "select count(*) from `exam_data` where `eid`=@eid;"
        cmd.Parameters.AddWithValue("@eid", examid)
        openDB()
        cmd.Connection = con
        record_n = cmd.ExecuteScalar
        ' Rows 1..record_n hold the question list in pid, cid order: column 1 is cid, column 2 is
        ' the decoded pid and column 3 is the correct answer.
        ReDim myRecords(record_n, 3)
        myRecords(0, 1) = record_n
        data_list = New List(Of KeyValuePair(Of Integer, Integer)) '清空準備放次數的LIST
        cmd.CommandText = "select `cid`,`pid` from `exam_data` where `eid`=@eid order by `pid`,`cid`;"
        rs = cmd.ExecuteReader
        While rs.Read
            data_list.Add(New KeyValuePair(Of Integer, Integer)(rs(0), rs(1)))
        End While
        rs.Close()

        i = 0
        For Each item As KeyValuePair(Of Integer, Integer) In data_list
            frm_busy.wait()
            i = i + 1
            myRecords(i, 1) = item.Key.ToString
            ' Example: a stored pid of 17 with exampwd 7 is looked up as pid 10.
            myRecords(i, 2) = (item.Value - exampwd)
            cmd.CommandText = "select `ans`,`op1` from `" & myRecords(i, 1) & "t` where `pid`=@pid;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@pid", myRecords(i, 2))
            rs = cmd.ExecuteReader
            If rs.Read Then
                ' An answer of "f1" means the real answer lives in op1, so it is stored as "f"
                ' plus op1. A missing row stores the text "NULL", which matches a student's answer
                ' only if the answer is that same text.
                If rs("ans").ToString <> "f1" Then
                    myRecords(i, 3) = rs("ans").ToString
                Else
                    myRecords(i, 3) = "f" & rs("op1").ToString
                End If
            Else
                myRecords(i, 3) = "NULL"
            End If
            rs.Close()
        Next
        rs.Close()
        cmd.Dispose()
        closeDB()
        data_list.Clear()
        '取得所有交卷學生的ID及試卷編號
        cmd2.CommandText = "select `uid`,`order` from `exam_result` where `examid`=@eid;"
        cmd2.Parameters.AddWithValue("@eid", examid)
        openDB2()
        cmd2.Connection = ucon
        user_list = New List(Of KeyValuePair(Of String, Integer))
        rs2 = cmd2.ExecuteReader
        While rs2.Read
            user_list.Add(New KeyValuePair(Of String, Integer)(rs2(0), rs2(1)))
        End While
        rs2.Close()
        ' Clearing the exam's rows first keeps reruns from duplicating entries, since the loop
        ' below only inserts.
        cmd2.CommandText = "delete from `exam_right` where `eid`=@eid;"
        cmd2.ExecuteNonQuery()

        For Each user_item As KeyValuePair(Of String, Integer) In user_list
            sql = ""
            cmd2.CommandText = "select `sid`,`pid`,`ans` from `exam_data` where `eid`=@eid and `uid`=@uid order by `pid`,`sid`;"
            cmd2.Parameters.Clear()
            cmd2.Parameters.AddWithValue("@eid", examid)
            cmd2.Parameters.AddWithValue("@uid", user_item.Key)
            rs2 = cmd2.ExecuteReader
            ' i restarts at the first key row for each student. The inner loop skips key rows the
            ' student has no row for, so a student's rows must follow the key's order.
            i = 1
            While rs2.Read
                frm_busy.wait()
                While myRecords(i, 2) <> rs2("pid").ToString Or myRecords(i, 1) <> rs2("sid").ToString '解題序
                    i = i + 1
                End While

                If myRecords(i, 2) = rs2.GetString("pid") And myRecords(i, 1) = rs2.GetString("sid") Then
                    If LCase(myRecords(i, 3)) = LCase(rs2.GetString("ans")) Then
                        ' Each correct answer adds a value tuple with parameters suffixed by i,
                        ' keeping the names unique within one multi-row insert. @eid and @uid are
                        ' shared by every tuple.
                        sql = sql & ",(@eid,@uid,@sid" & i & ",@pid" & i & ")"
                        cmd2.Parameters.AddWithValue("@sid" & i, myRecords(i, 1))
                        cmd2.Parameters.AddWithValue("@pid" & i, myRecords(i, 2))
                    End If
                Else
                    MsgBox("抱歉!! 重閱卷時發生問題!!, 暫停重新閱卷程序!!", MsgBoxStyle.OkOnly)
                    rs2.Close()
                    cmd2.Dispose()
                    closeDB2()
                    Return
                End If
                i = i + 1
            End While
            rs2.Close()
            If Len(sql) > 0 Then '組好sql開始更新資料庫
                ' Mid drops the leading comma, so ",(a),(b)" becomes "(a),(b)". Students with no
                ' correct answer get no insert.
                cmd2.CommandText = "insert into `exam_right` (`eid`,`uid`,`sid`,`pid`) values " & Mid(sql, 2) & ";"
                cmd2.ExecuteNonQuery()
            End If
        Next
        rs2.Close()
        cmd2.Dispose()
        closeDB2()
        frm_busy.Close()
    End Sub
    ''' <summary>
    ''' Recomputes every submitted student's score from the current answer key and writes changed
    ''' scores to exam_result. When Check6 is ticked it only reports the changes and writes nothing.
    ''' In both cases the changes are listed in an HTML report.
    ''' </summary>
    Private Sub Command10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command10.Click
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand '所有人共用一個
        Dim rs As MySql.Data.MySqlClient.MySqlDataReader
        Dim myRecords(,) As String
        Dim cnt As Short
        Dim bankScore As Byte
        Dim right_count As Short
        Dim changeMSG As String
        Dim user_list As List(Of String()) '儲存考生的ID及成績
        '先計算此次考試的人數

        If Check1.Checked Then
            Check1.Checked = False
        End If

        ' Unlike item analysis, regrading refuses to run until every registered student has
        ' submitted.
        i = examOKUser(examid)
        If i = 0 Then
            MsgBox("目前沒有任何同學交卷!", MsgBoxStyle.Critical, "重新評分")
            Return
        ElseIf i < examAddUser(examid) Then
            MsgBox(i & ":" & examAddUser(examid) & "目前尚未全部交卷, 建議待全部交卷後再進行重新評分!!", MsgBoxStyle.Exclamation, "重新評分")
            Return
        End If

        '解密
        frm_busy.Show()

        exampwd = getPidKey(examid) Mod 10 '傳回密碼
        frm_busy.wait()

        '查考試的題目清單
        cmd.CommandText = "select count(*) from `exam_data` where `eid`=@eid;"
        cmd.Parameters.AddWithValue("@eid", examid)
        openDB()
        cmd.Connection = con
        i = CInt(cmd.ExecuteScalar) '記錄總題數 
        ReDim myRecords(i, 3)
        myRecords(0, 1) = i.ToString 'myRecords(0,1)用來記錄總題數
        cmd.CommandText = "select `cid`,`pid` from `exam_data` where `eid`=@eid order by `pid`,`cid`;"
        rs = cmd.ExecuteReader
        Dim exam_data_list As New List(Of Integer())
        While rs.Read
            exam_data_list.Add({CInt(rs("cid")), CInt(rs("pid"))})
        End While
        rs.Close()
        i = 0
        For i2 As Integer = 0 To exam_data_list.Count - 1
            frm_busy.wait()
            i = i + 1
            myRecords(i, 1) = exam_data_list(i2)(0)
            myRecords(i, 2) = (exam_data_list(i2)(1) - exampwd) '刪除密碼
            cmd.CommandText = "select `ans`,`op1` from `" & myRecords(i, 1) & "t` where `pid`=@pid;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@pid", myRecords(i, 2))
            rs = cmd.ExecuteReader
            If rs.Read Then
                If rs("ans").ToString <> "f1" Then
                    myRecords(i, 3) = rs("ans").ToString
                Else
                    myRecords(i, 3) = "f" & rs("op1").ToString
                End If
            Else
                myRecords(i, 3) = "NULL"
            End If
            rs.Close()
        Next
        cmd.Dispose()
        closeDB()
        exam_data_list.Clear()

        '取得所有交卷學生的ID及試卷編號
        cnt = 0 '重改分數的人數s
        changeMSG = ""
        user_list = New List(Of String())
        '開始重新改考卷!
        cmd.CommandText = "select `uid`,`order` from `exam_result` where `examid`=@eid;" '準備要改考捲的人
        cmd.Parameters.Clear()
        cmd.Parameters.AddWithValue("@eid", examid)
        openDB2()
        cmd.Connection = ucon
        rs = cmd.ExecuteReader
        While rs.Read
            user_list.Add(New String() {rs(0), rs(1)})
        End While
        rs.Close()
        '將人員一個一個抓出來閱卷

        For i3 As Integer = user_list.Count - 1 To 0 Step -1
            cmd.CommandText = "select `sid`,`pid`,`ans` from `exam_data` where `eid`=@eid and `uid`=@uid order by `pid`,`sid`;"
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@eid", examid)
            cmd.Parameters.AddWithValue("@uid", user_list(i3)(0))
            rs = cmd.ExecuteReader
            ' There is no skipping here: the nth answer row must match the nth key row, so a
            ' student missing any row triggers the abort.
            i = 1
            right_count = 0
            While rs.Read
                frm_busy.wait()
                If myRecords(i, 2) = rs("pid").ToString And myRecords(i, 1) = rs("sid").ToString Then
                    If LCase(myRecords(i, 3)) = LCase(rs("ans").ToString) Then
                        right_count = right_count + 1
                    End If
                Else
                    frm_busy.Close()
                    MsgBox("抱歉!! 重閱卷時發生問題!!, 暫停重新閱卷程序!!", MsgBoxStyle.OkOnly)
                    rs.Close()
                    cmd.Dispose()
                    closeDB2()
                    Return
                End If
                i = i + 1
            End While
            rs.Close()
            ' Example: 17 of 23 correct gives 73.9, stored as 74. Math.Round rounds halves to
            ' even, so 1 of 8 gives 12.5 and then 12.
            bankScore = Math.Round(100 * right_count / Val(myRecords(0, 1)))
            ' Val makes the comparison numeric, so a stored "074" equals 74 and is not counted as
            ' a change.
            If Val(user_list(i3)(1)) <> bankScore Then
                cnt = cnt + 1
                If Check6.Checked = False Then
                    ' The update reuses this student's @eid and @uid, and the next student's
                    ' Parameters.Clear removes the added @order.
                    cmd.CommandText = "update `exam_result` set `order`=@order where `examid`=@eid and `uid`=@uid;"
                    cmd.Parameters.AddWithValue("@order", CStr(bankScore))
                    cmd.ExecuteNonQuery()
                End If
                ' Each changed student adds a table row with uid, old score and new score, whether
                ' or not the database was updated.
                changeMSG = changeMSG & "<tr><td>" & user_list(i3)(0) & "</td><td align='right'>" & user_list(i3)(1) & "</td><td align='right'>" & bankScore & "</td></tr>" & vbCrLf
            End If
        Next
        rs.Close()
        cmd.Dispose()
        closeDB2()
        frm_busy.wait()
        ' The report is built only when something changed. The two branches differ only in the
        ' page title. It is saved as review.html in tmpdir in UTF-8 and opened with the desktop's
        ' default program.
        If cnt > 0 Then
            If Check6.Checked = False Then
                changeMSG = "<HTML><HEAD><title>電子試卷重新評分結果</title><meta http-equiv='Content-Type' content='text/html; charset=utf-8'></head>" & vbCrLf & "<body><center><h3>" & Label3.Text & ",共有 " & cnt & " 位同學成績異動</h3>" & tableStyle & vbCrLf & "<tr  bgcolor=#C8C8FF><td>學號</td><td>原始成績</td><td>異動後成績</td>" & vbCrLf & changeMSG & "</center></body></html>"
            Else
                changeMSG = "<HTML><HEAD><title>電子試卷重新評分結果(試評，不修改系統分數)</title><meta http-equiv='Content-Type' content='text/html; charset=utf-8'></head>" & vbCrLf & "<body><center><h3>" & Label3.Text & ",共有 " & cnt & " 位同學成績異動</h3>" & tableStyle & vbCrLf & "<tr  bgcolor=#C8C8FF><td>學號</td><td>原始成績</td><td>異動後成績</td>" & vbCrLf & changeMSG & "</center></body></html>"
            End If
            System.IO.File.WriteAllText(tmpdir & "review.html", changeMSG, System.Text.Encoding.UTF8)
            openWithDesktop(tmpdir & "review.html")
        End If
        frm_busy.Close()

        If Check6.Checked = True Then
            MsgBox("試卷已試評完成，共有 " & cnt & " 位同學成績異動!(未更新系統分數)", MsgBoxStyle.Information, "重新試評")
        Else
            MsgBox("試卷已重新評分完成，共有 " & cnt & " 位同學成績異動!", MsgBoxStyle.Information, "重新評分")
            If cnt > 0 Then
                ' Redraws the histogram and statistics, but only after real score changes.
                Command3.PerformClick() '更新成績圖表
            End If
        End If
    End Sub
    '開放或關閉試題
    Private Sub Command11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command11.Click
        Select Case teststatus
            Case 0 '原是終止考試，則當終止考試設定就開放試題
                chTestState("finished", "N", examid)
                chDisplayState("N")
            Case 1 '原是隱藏試題，則變隱藏試題
                chTestState("finished", "H", examid)
                chDisplayState("H")
            Case 2 '----原是開啟試題，則當結束考試設定就關閉試題
                ' Only the move to Y asks for confirmation. Answering No leaves the state as it
                ' was.
                ret = MsgBox("開放試卷後，就無法再交卷。學生可立刻看到標準答案" & vbCrLf & "是否要開放試卷呢?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "開放試卷")
                If ret = MsgBoxResult.Yes Then
                    chTestState("finished", "Y", examid)
                    chDisplayState("Y")
                End If
        End Select
    End Sub
    '查看未交卷同學名單
    Private Sub Command12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command12.Click
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand, cmd2 As New MySql.Data.MySqlClient.MySqlCommand
        Dim rs As MySql.Data.MySqlClient.MySqlDataReader, rs2 As MySql.Data.MySqlClient.MySqlDataReader
        Dim ret As String = ""
        Dim total As Integer

        If Check1.Checked Then
            Check1.Checked = False
        End If
        ' Rows of exam_add whose finished field is empty count as not yet submitted.
        cmd2.CommandText = "select `uid` from `exam_add` where `eid`=@eid and `finished`='';"
        cmd2.Parameters.AddWithValue("@eid", examid)
        openDB2()
        cmd2.Connection = ucon
        ' Names are looked up on the con connection while this reader stays open on ucon, because
        ' a MySQL connection can serve only one open reader at a time.
        rs = cmd2.ExecuteReader

        If rs.HasRows Then
            total = 0
            ' Command12.Tag counts names on the current line. Names are joined with "、", and a
            ' line break follows every third name: Tag goes 0, 1, 2, then the break resets it to
            ' 0.
            Command12.Tag = 0
            ret = ""
            openDB1()
            cmd.Connection = con
            While rs.Read
                cmd.CommandText = "select `name` from `user_info` where `id`=@id"
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@id", rs("uid").ToString)
                rs2 = cmd.ExecuteReader
                If rs2.Read Then
                    If CType(Command12.Tag, Integer) > 0 Then
                        ret = ret & "、"

                    End If
                    ret = ret & rs2(0).ToString
                    ' A uid with no user_info row is neither listed nor counted. In that case the
                    ' header can still report 0 students.
                    total = total + 1
                    If CType(Command12.Tag, Integer) = 2 Then
                        ret = ret & vbCrLf
                        Command12.Tag = 0
                    Else
                        Command12.Tag = CType(Command12.Tag, Integer) + 1
                    End If
                End If
                rs2.Close()

            End While
            ret = "目前尚有 " & total.ToString & " 位同學未交卷!!" & vbCrLf & "-----------------------------------" & vbCrLf & ret
            closeDB1()
        End If
        rs.Close()
        cmd.Dispose()
        cmd2.Dispose()
        closeDB2()

        ' ret stays empty only when exam_add had no unsubmitted rows at all.
        If ret = "" Then
            MsgBox("所有同學都已經交卷了!!", MsgBoxStyle.Information, "未交卷名單")

        Else
            MsgBox(ret, MsgBoxStyle.Information, "未交卷名單")
        End If
    End Sub

    Private Sub Command13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command13.Click
        If Check1.Checked Then
            Check1.Checked = False
        End If
        quickViewExamResult(examid, cidname)
    End Sub
    Private Sub Command2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command2.Click
        ' rbHTML2 chooses HTML export, and anything else exports to Word.
        If rbHTML2.Checked Then
            examResult2html()
        Else
            examResult2word()
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the score summary: registered and submitted counts, 5th and 10th best and worst
    ''' scores, highest, lowest, average and pass count, and an 11-bar histogram.
    ''' </summary>
    Private Sub Command3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command3.Click
        ' Slots 0 to 9 count scores in steps of ten, and slot 10 counts exactly 100.
        Dim bar(10) As Integer
        Dim rs As MySql.Data.MySqlClient.MySqlDataReader
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim n As Integer

        MSChart1.Series.Clear()
        MSChart1.Series.Add("x")
        MSChart1.Series(0).XAxisType = DataVisualization.Charting.AxisType.Primary
        MSChart1.Series(0).XValueType = DataVisualization.Charting.ChartValueType.String

        MSChart1.Series(0).YValueType = DataVisualization.Charting.ChartValueType.Int32
        MSChart1.Series(0).IsVisibleInLegend = False
        MSChart1.ChartAreas(0).RecalculateAxesScale()

        For i2 As Integer = 0 To 10
            bar(i2) = 0
        Next
        '顯示考試人數

        cmd.CommandText = "select count(*) as total, count(DISTINCT `uid`) as total2 from `exam_add` where `eid`=@eid ;"
        cmd.Parameters.AddWithValue("@eid", examid)
        openDB2()
        cmd.Connection = ucon
        rs = cmd.ExecuteReader
        If rs.Read() = False Then
            Label1.Text = "考試人數：0"
        Else
            ' total2 counts distinct students and total counts exam_add rows, which are shown as
            ' attempts.
            Label1.Text = "考試人數：" & rs("total2") & " ( " & rs("total") & " 人次)"
        End If
        rs.Close()
        closeDB2()

        '顯示交卷人數
        i = examOKUser(examid)
        Label2.Text = "交卷人數：" & i
        ' With no submissions the handler stops after clearing the chart, leaving the statistics
        ' and rank labels as they were.
        If i = 0 Then
            cmd.Dispose()

            Return
        End If
        ' The rank labels are filled only when more than 5, or more than 10, students have
        ' submitted; otherwise they show the designer's blanks again.
        Label10.Text = "第十名：---" : Label11.Text = "第五名：---" : Label12.Text = "倒十名：---" : Label13.Text = "倒五名：---"
        If i > 5 Then
            Label11.Text = "第五名：" & getIthScore(examid, 5, "Desc") & " 分"
            Label13.Text = "倒五名：" & getIthScore(examid, 5, "Asc") & " 分"
        End If
        If i > 10 Then
            Label10.Text = "第十名：" & getIthScore(examid, 10, "Desc") & " 分"
            Label12.Text = "倒十名：" & getIthScore(examid, 10, "Asc") & " 分"
        End If

        openDB2()
        cmd.Connection = ucon
        '開始製作分數圖表...
        cmd.CommandText = "select `order` from `exam_result` where `examid`=@eid;"

        rs = cmd.ExecuteReader

        While rs.Read
            ' Integer division picks the slot: 87 goes to slot 8 ("80~89") and 100 to slot 10, so
            ' scores must lie between 0 and 109.
            i = CType(rs("order"), Integer) \ 10
            bar(i) += 1
        End While

        rs.Close()

        cmd.CommandText = "select max(`order`) as max_order , min(`order`) as min_order, avg(`order`) as avg_order from `exam_result` where `examid`=@eid;"

        rs = cmd.ExecuteReader
        rs.Read()
        Label4.Text = "最高分：" & rs.GetString("max_order") & " 分"
        Label5.Text = "最低分：" & rs.GetString("min_order") & " 分"
        Label6.Text = "平均：" & Format(rs.GetFloat("avg_order"), "###.0") & " 分"
        rs.Close()

        cmd.CommandText = "select count(*) as total from `exam_result` where `examid`=@eid and `order`>=60;"
        ' A score of 60 or more counts as a pass.
        Label7.Text = "及格：" & CInt(cmd.ExecuteScalar) & " 人"

        cmd.Dispose()
        closeDB2()

        For i2 As Integer = 0 To 9
            ' Bar labels run "0~9" through "90~99", with the last bar labelled "100".
            n = MSChart1.Series(0).Points.AddXY(i2 * 10 & "~" & (i2 + 1) * 10 - 1, bar(i2))
            MSChart1.Series(0).Points(n).LegendText = i2 * 10 & "~" & (i2 + 1) * 10 - 1
        Next
        n = MSChart1.Series(0).Points.AddXY("100", bar(10))
        MSChart1.Series(0).Points(n).LegendText = "100"
    End Sub

    Private Sub Command4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command4.Click
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        If Check1.Checked Then
            Check1.Checked = False
        End If

        frm_busy.Show()
        ret = MsgBoxResult.No
        cmd.CommandText = "select count(*) as total from `exam_scan` where `examid`=@eid;"
        cmd.Parameters.AddWithValue("@eid", examid)
        openDB2()
        cmd.Connection = ucon
        ' exam_analysis runs only when the exam has no exam_scan rows; all_exam_analysis runs
        ' unless that analysis was abandoned.
        If CInt(cmd.ExecuteScalar) = 0 Then
            cmd.Dispose()
            closeDB2()
            If Not exam_analysis(examid) Then Return
        Else
            cmd.Dispose()
            closeDB2()
        End If
        all_exam_analysis(examid)

        frm_busy.Close()
    End Sub

    Private Sub Command5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command5.Click
        If Check1.Checked Then
            Check1.Checked = False
        End If

        ' The button stays disabled while analysis runs so it cannot be started twice, and it is
        ' re-enabled on both outcomes.
        Command5.Enabled = False
        frm_busy.Show()
        If exam_analysis(examid) = False Then
            MsgBox("放棄考試結果分析結果!", MsgBoxStyle.Exclamation)
            Command5.Enabled = True
        Else
            scoreChart.Tag = "空白"
            paint_scorechart(examid, scoreChart)
            Command5.Enabled = True
            frm_busy.Close()
            MsgBox("已重新分析完成!!", MsgBoxStyle.Information)
        End If

    End Sub

    Private Sub Command6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Command6.Click
        If Check1.Checked Then
            Check1.Checked = False
        End If
        ' Opens Form5 modally, so this form waits until it closes.
        Form5.ShowDialog()
    End Sub


End Class
