Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Net
Imports System.Text

Module Module2
    ''' <summary>
    ''' The Win32 constants below go with the user32 declarations: GWL_HWNDPARENT is the window-long
    ''' index of the owner window, WM_GETICON and WM_SETICON are the icon messages, and ICON_SMALL
    ''' and ICON_BIG are the wParam values that pick which of the two icons a message reads or sets.
    ''' </summary>
    Public Const GWL_HWNDPARENT As Short = (-8)
    Public Const WM_GETICON As Integer = &H7F
    Public Const WM_SETICON As Integer = &H80
    Public Const ICON_SMALL As Short = 0
    Public Const ICON_BIG As Short = 1

    ''' <summary>
    ''' These are the ANSI entry points of user32. GetWindowLong passes the window handle as an
    ''' Integer, while SendMessage takes an IntPtr handle and Integer wParam and lParam values.
    ''' </summary>
    Public Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hWnd As Integer, ByVal nIndex As Integer) As Integer
    Public Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal Hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' Hands a page or a file to the desktop. Mono on Linux cannot shell-execute them, so there the
    ''' desktop's own opener (xdg-open) gets it, with the file's path in its own separators.
    ''' </summary>
    Public Sub openWithDesktop(ByVal target As String)
        Try
            ' The first attempt lets the platform's shell association open the page or file. Only
            ' a Win32Exception reaches the fallback; any other exception goes back to the caller.
            Process.Start(target)
        Catch ex As System.ComponentModel.Win32Exception
            ' Anything that contains "://" is treated as a URL and passed on as it is. Local paths
            ' get their backslashes turned into slashes. The surrounding quotes keep a path with
            ' spaces as one argument.
            If InStr(target, "://") = 0 Then target = target.Replace("\", "/")
            Process.Start("xdg-open", """" & target & """")
        End Try
    End Sub

    ''' <summary>
    ''' Builds an HTML table of student id, name and score for one exam. The roster comes from
    ''' exam_rule_user when the exam's auth value is positive, otherwise from the distinct uids in
    ''' exam_add. Scores are read from exam_result. The table goes to array2html and then opens
    ''' through openWithDesktop.
    ''' </summary>
    Public Sub quickViewExamResult(ByVal examid As String, ByVal eName As String)
        Dim ecmd As New MySqlClient.MySqlCommand
        Dim ds As MySqlClient.MySqlDataReader
        Dim sid As String
        Dim auth As String
        Dim score As String
        Dim arrCount As Integer

        ' The `date` column of exam_info is the key that examid is matched against, both here and
        ' in exam2html.
        ecmd.CommandText = "select `auth` from `exam_info` where `date`=@examid;"
        ecmd.Parameters.AddWithValue("@examid", examid)
        ' openDB opens both con and ucon. The roster queries run on con; the exam_add and
        ' exam_result queries run on ucon.
        openDB()
        ecmd.Connection = con
        ds = ecmd.ExecuteReader
        If ds.Read Then
            ' Val reads only the leading digits, so an empty or non-numeric auth counts as 0 and
            ' sends control to the exam_add branch.
            If Val(ds("auth")) > 0 Then
                auth = ds("auth").ToString()
                ' The reader has to be closed before the same command and connection run another
                ' query, because a MySQL connection allows only one open reader at a time.
                ds.Close()
                ecmd.CommandText = "select count(*) from `exam_rule_user`  where `id`=@auth;"
                ' The command keeps @examid from the first query and gains @auth beside it. Each
                ' later CommandText on this command can use either parameter.
                ecmd.Parameters.AddWithValue("@auth", auth)
                ' The roster count decides the size of tmparr before any rows are read.
                arrCount = CInt(ecmd.ExecuteScalar)


                ' An empty roster closes everything and leaves without writing a report.
                If arrCount = 0 Then
                    '沒有學生的話，要中斷程式
                    ecmd.Dispose()
                    closeDB()
                    MsgBox("抱歉!學生名單中沒有學生資料", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If


                ' The left join keeps roster entries that have no user_info row. Their name comes
                ' back as DBNull, which the fill loop shows as "not yet registered".
                ecmd.CommandText = "select `exam_rule_user`.`sid`,`user_info`.`name` from `exam_rule_user` left join `user_info` on `exam_rule_user`.`sid`=`user_info`.`sid` where `exam_rule_user`.`id`=@auth order by `exam_rule_user`.`sid` asc;"
                ds = ecmd.ExecuteReader
            Else
                ds.Close()
                ' This branch moves to ucon. @examid is still attached, so both the count and the
                ' row query reuse it without adding it again.
                ecmd.Connection = ucon
                ecmd.CommandText = "select count(distinct `uid`) from `exam_add` where `eid`=@examid;"
                arrCount = CInt(ecmd.ExecuteScalar)

                ' The name column is the literal '-', never DBNull, so every row in this branch
                ' shows '-' as its name.
                ecmd.CommandText = "select DISTINCT `uid` as sid, '-' as name from `exam_add` where `eid`=@examid ;"
                ds = ecmd.ExecuteReader
            End If
        Else
            ' When no exam_info row matches examid, the connections close, an error box is shown,
            ' and no file is written.
            ds.Close()
            ecmd.Dispose()
            closeDB()
            MsgBox("資料存取錯誤!", MsgBoxStyle.Exclamation, "錯誤")
            Exit Sub
        End If

        'We know the size of array now
        Dim tmparr(arrCount + 1, 3) As String
        ' tmparr has rows 0 to arrCount+1 and columns 0 to 3. Row 0 holds the headings, row 1
        ' holds the cell alignments that array2html reads, rows 2 to arrCount+1 hold one student
        ' each, and column 0 is never used. For arrCount = 3 the rows run 0 to 4 and students fill
        ' rows 2, 3 and 4.
        Dim i As Integer
        tmparr(0, 1) = "學 號"
        tmparr(0, 2) = "姓 名"
        tmparr(0, 3) = "考試成績"

        tmparr(1, 1) = "center"
        tmparr(1, 2) = "center"
        tmparr(1, 3) = "right"

        ' i starts at 2 so that the students come after the heading row and the alignment row.
        i = 2
        Do While ds.Read
            tmparr(i, 1) = CType(ds(0), String)
            If IsDBNull(ds(1)) Then
                tmparr(i, 2) = "尚未註冊"
            Else
                tmparr(i, 2) = CType(ds(1), String)
            End If
            i = i + 1
        Loop
        ds.Close()

        ' exlist maps each uid to its score. Dictionary.Add throws when the same uid appears twice
        ' in exam_result for this exam.
        Dim exlist As New Dictionary(Of String, Byte)
        ' A fresh command is used so that only @examid is attached to this query.
        ecmd = New MySqlClient.MySqlCommand
        ecmd.Connection = ucon
        ecmd.CommandText = "select `uid`,`order` from `exam_result` where `examid`=@examid order by `uid` asc;"
        ecmd.Parameters.AddWithValue("@examid", examid)
        ds = ecmd.ExecuteReader
        While ds.Read
            ' Each score is converted to Byte, so the stored value must lie between 0 and 255.
            exlist.Add(CType(ds("uid"), String), CType(ds("order"), Byte))
        End While


        ds.Close()
        ecmd.Dispose()
        ' After this point all work happens in memory, so both connections can be closed.
        closeDB()

        Dim score2 As Byte
        ' Every student row starts as "-" and keeps it when the student has no result. A result
        ' below 60 is wrapped in a red span, so 45 shows in red and 60 shows plainly. array2html
        ' writes cells without encoding, which lets the span take effect.
        For i = 2 To arrCount + 1
            tmparr(i, 3) = "-"
            If exlist.TryGetValue(tmparr(i, 1), score2) Then
                If score2 < 60 Then
                    tmparr(i, 3) = "<span style='color:red'>" & score2.ToString & "</span>"
                Else
                    tmparr(i, 3) = score2.ToString
                End If
            End If
        Next i

        ' subroutine defined in this module
        ' Generate an HTM file descript current exam status
        array2html("「" & eName & "」考試現況", "exam_check.htm", tmparr)
        '  Process the htm file
        openWithDesktop(tmpdir & "exam_check.htm")

    End Sub


    ''' <summary>
    ''' When m is 1, the pic column of row pid in table Tname is cleared first. The removal request
    ''' to the web script and the deletion of the cached local copy happen for any m. The function
    ''' returns True whenever it finishes.
    ''' </summary>
    Public Function RmImgV2(ByVal Tname As String, ByVal pid As Short, ByVal itype As String, ByVal m As Integer) As Boolean
        'Remove online image file

        If m = 1 Then
            Dim cmd As New MySqlClient.MySqlCommand
            openDB1()
            cmd.Connection = con
            '將檔案清為空白
            cmd.CommandText = "UPDATE `" & Tname & "` set `pic`='' WHERE `pid` = '" & pid & "' LIMIT 1;"
            ' The table name and pid are joined straight into the statement text, so Tname must be
            ' a plain table name.
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            closeDB1()
        End If

        ' DownloadString sits outside the Try, so a failed web request throws to the caller before
        ' the local file is touched.
        Dim wb As New System.Net.WebClient
        wb.DownloadString("https://exam.school.example/rmimg.php?tid=" & Tname & "&m=d&pid=" & pid & "&t=" & itype)
        Try
            ' The cached file is named tmpdir/Tname + pid + "." + itype. A failure to delete it is
            ' ignored.
            If System.IO.File.Exists(tmpdir & "/" & Tname & pid & "." & itype) Then System.IO.File.Delete(tmpdir & "/" & Tname & pid & "." & itype)
        Catch ex As Exception

        End Try
        Return True
    End Function

    ''' <summary>
    ''' Sums the question counts of the chosen units from dictScoreCount, which getScoreCount fills.
    ''' For "3, 5,,7" it looks up keys 3, 5 and 7, skips the empty entry, and adds 0 for any key
    ''' that is not in the dictionary.
    ''' </summary>
    Public Function GetDBnumberV2(ByVal ScoreString As String) As Integer
        'This will replace the old function soon, the old one will search databse twice to get total database question number.
        'The new one will query the DB once, and calculate the number from the ScoreString descripting the selected scope.
        'It is your responsibility to make sure the global varaible dictScoreCount has been correctly filled.

        Dim multiScore() As String
        Dim sum As Integer
        Dim scoreCount As Integer
        Dim i As Integer

        'Split the string by comma
        multiScore = ScoreString.Split(","c)
        sum = 0

        ' Walking the list backwards does not change the sum.
        For i = multiScore.Length - 1 To 0 Step -1
            If multiScore(i).Trim.Length = 0 Then Continue For

            ' CInt throws on an entry that is not numeric, such as "a". Entries that are only
            ' spaces have already been skipped above.
            If dictScoreCount.TryGetValue(CInt(multiScore(i).Trim), scoreCount) Then
                sum += scoreCount
            End If
        Next i

        GetDBnumberV2 = sum

    End Function

    ''' <summary>
    ''' Builds a SQL OR-chain over `score` from the checked units, and sets sidKey to a comma list
    ''' and LocalScoreString to a "sid=" OR-chain. Item 0 is the select-all entry, which
    ''' GetScoreList_List_v2 inserts with key "0". Items whose key is -1 are always left out.
    ''' </summary>
    Public Function getScoreString(ByRef lbox As CheckedListBox) As String
        Dim i As Integer
        Dim sstr As String = ""
        sidKey = "" 'Keep " or sid=xxx or ..." string, do not reset, other data can be added.
        ' GetItemChecked(0) needs at least one item in the list. When item 0 is not checked and no
        ' other item is checked either, all three strings come out empty.
        If lbox.GetItemChecked(0) Then
            'Select all, 1st styles (all checked)
            For i = lbox.Items.Count - 1 To 1 Step -1
                If lbox.Items(i).key <> -1 Then
                    sstr = sstr & "or `score`='" & lbox.Items(i).key & "' "
                    sidKey = sidKey & "," & lbox.Items(i).key
                    'we create another String for later candidate question random selection
                    LocalScoreString = LocalScoreString & "or sid=" & lbox.Items(i).key & " "
                End If
            Next i
        Else
            'Select specific item only. 2nd styles (some checked)
            For i = lbox.Items.Count - 1 To 1 Step -1
                If lbox.GetItemChecked(i) And lbox.Items(i).key <> -1 Then
                    sstr = sstr & "or `score`='" & lbox.Items(i).key & "' "
                    sidKey = sidKey & "," & lbox.Items(i).key
                    'we create another String for later candidate question random selection
                    LocalScoreString = LocalScoreString & "or sid=" & lbox.Items(i).key & " "
                End If
            Next i
        End If

        ' Mid(sstr, 3) removes the leading "or", leaving " `score`='7' or `score`='5' ".
        ' Mid(sidKey, 2) removes the leading comma, giving "7,5".
        sstr = Mid(sstr, 3) 'Trip the 1st "or"
        sidKey = Mid(sidKey, 2)
        ' LocalScoreString is appended to rather than cleared, and it then loses its first two
        ' characters. Callers must empty it first to get "sid=7 or sid=5 ".
        LocalScoreString = Mid(LocalScoreString, 3)


        getScoreString = sstr
    End Function

    ''' <summary>
    ''' Runs one grouped query on its own connection and refills dictScoreCount as unit id mapped to
    ''' number of questions in table "&lt;cid&gt;t". It returns the total. For grouped rows (3, 10)
    ''' and (5, 4), the dictionary becomes {3:10, 5:4} and the function returns 14. GetDBnumberV2
    ''' relies on this having run for the current subject.
    ''' </summary>
    Public Function getScoreCount(ByVal cid As Integer) As Integer
        Dim tcount As Integer = 0
        Dim mycmd As New MySqlClient.MySqlCommand
        Dim sds As MySqlClient.MySqlDataReader
        'open Mysql connection
        Dim mycon As MySqlClient.MySqlConnection
        mycon = openMysql1()
        mycmd.Connection = mycon

        mycmd.CommandText = "SELECT `score`,count(*) as tt FROM `" & cid & "t` group by `score`;"
        sds = mycmd.ExecuteReader
        ' Clearing first removes the counts of a subject loaded earlier. A duplicate score group
        ' would make Add throw, but the GROUP BY does not produce one.
        dictScoreCount.Clear()
        Do While sds.Read

            dictScoreCount.Add(CInt(sds(0)), CInt(sds(1)))
            tcount = tcount + sds(1)
        Loop

        sds.Close()
        mycmd.Dispose()
        closeMysql(mycon)
        getScoreCount = tcount

    End Function

    ''' <summary>
    ''' Writes one student's exam report to tmpdir as "LoginId-examid.html" and opens it. The header
    ''' shows the exam, the teacher, the student, the score and the rank. allInfo adds a class
    ''' summary. allPaper adds every question with marking, optional record and answer tables, and a
    ''' per-unit success chart. The shared arrays question, examrec and answer hold the per-unit and
    ''' per-question state.
    ''' </summary>
    Public Sub exam2html(ByRef scoreChart As DataVisualization.Charting.Chart, ByVal examid As String, ByVal uid As String, ByVal allInfo As Boolean, ByVal allPaper As Boolean, _
                         ByVal hasRec As Boolean, ByVal RecInBody As Boolean, ByVal hasAns As Boolean, ByVal AnsInBody As Boolean)

        frm_busy.Show()
        Dim cmd As MySqlClient.MySqlCommand
        Dim tcmd As MySqlClient.MySqlCommand
        Dim dss As MySqlClient.MySqlDataReader
        Dim dst As MySqlClient.MySqlDataReader
        Dim examhead As String
        Dim studenthead As String
        Dim subject As String
        Dim uname As String
        Dim ScoreString As String
        Dim score As String
        Dim totalpage As Short
        Dim rank As Integer
        Dim datapoint As Integer

        Dim tmps As Short
        Dim tmpc As Short
        Dim qnum As Short
        Dim recno As String
        Dim qnumber As Short
        Dim mtmp As Short
        Dim Order As Integer

        Dim sb As New StringBuilder()
        sb.Clear()
        sb.AppendLine("<html><head><meta http-equiv='Content-Type' content='text/html; charset=utf-8'><link rel='stylesheet' href='https://exam.school.example/css/html.css' type='text/css' /></head>")
        sb.AppendLine("<body><div style='width:95%;margin: 0px auto;text-align:left;font-size:16px;'>")


        cmd = New MySqlClient.MySqlCommand
        tcmd = New MySqlClient.MySqlCommand
        ' Both commands get @examid and @uid once and keep them through every later change of
        ' CommandText.
        cmd.Parameters.AddWithValue("@examid", examid)
        cmd.Parameters.AddWithValue("@uid", uid)
        tcmd.Parameters.AddWithValue("@examid", examid)
        tcmd.Parameters.AddWithValue("@uid", uid)

        openDB()

        cmd.Connection = con
        ' This needs an exam_info row for examid whose uid joins to user_info. The Read result
        ' below is not checked, so the field access fails when no row matches.
        cmd.CommandText = "select e.`info`,u.`name` from `exam_info` as e inner join `user_info` as u on e.`uid`=u.`id` where e.`date`=@examid;"

        dss = cmd.ExecuteReader
        dss.Read()
        examhead = "試卷名稱：" & dss("info").ToString() & vbCrLf & "命題老師：" & dss("name").ToString() & " 老師"
        dss.Close()

        frm_busy.wait()

        cmd.CommandText = "select `name` from `user_info` where `id`=@uid;"
        ' ExecuteScalar returns Nothing for an unknown uid, so the uid must exist in user_info.
        studenthead = "應試者：" & cmd.ExecuteScalar.ToString() & vbTab & "得分："

        frm_busy.wait()

        tcmd.Connection = ucon
        tcmd.CommandText = "select `order` from `exam_result` where `uid`=@uid and `examid`=@examid;"
        ' The `order` column holds the score. CInt turns a missing result row into 0.
        Order = CInt(tcmd.ExecuteScalar)
        studenthead = studenthead & CStr(Order) & " 分"


        ' The rank is the number of results with a score at or above the student's own, so tied
        ' students all get the lowest rank of their group. With scores 90, 85, 85 and 70, a
        ' student with 85 is ranked 3rd.
        tcmd.CommandText = "select count(*) as Sorder from `exam_result` where `examid`=@examid and `order`>=" & Order & ";"
        studenthead = studenthead & vbTab & "名次：第 " & tcmd.ExecuteScalar & " 名"
        ' Both connections close here. Each section below reopens the connection it needs.
        closeDB()

        frm_busy.wait()

        If allInfo Then
            sb.AppendLine("<div style='font-size:20px'>" & examhead & "</div>")
            sb.AppendLine("<div style='font-size:18px'>" & studenthead & "</div>")
            sb.AppendLine("<div style='font-size:18px;color:white;background-color:blue;width:100%;text-align:center;'>全 班 成 績 概 要</div>")

            'Find the ok user
            i = CShort(examOKUser(examid))

            frm_busy.wait()


            ' i holds the number of submitted results that examOKUser returned.
            sb.AppendLine("交卷人數：" & CStr(i) & "人<br/>")
            tcmd.CommandText = "select max(`order`) as max_order , min(`order`) as min_order, avg(`order`) as avg_order from `exam_result` where `examid`=@examid;"

            ' ucon was closed at the end of the header queries, so it has to be reopened before
            ' tcmd runs on it.
            openDB2()
            dst = tcmd.ExecuteReader
            dst.Read()
            sb.AppendLine("最高分：" & dst("max_order") & "分<br/>")
            sb.AppendLine("最低分：" & dst("min_order") & "分<br/>")
            ' The format "###.0" keeps one decimal place, so an average of 78.456 prints as 78.5.
            sb.AppendLine("平均分數：" & Format(dst("avg_order"), "###.0") & "分<br/><br/>")
            dst.Close()
            closeDB2()

            frm_busy.wait()

            sb.AppendLine("<div style='font-size:18px;color:white;background-color:blue;width:100%;text-align:center;'>全 班 成 績 排 序 概 要</div>")
            tmps = CShort(i \ 5 + 1)
            If i Mod 5 > 0 Then tmps = tmps + 1
            sb.AppendLine("<table class='line'>")
            sb.AppendLine("<tr><th>名 次</th><th>成 績</th></tr>")


            frm_busy.wait()

            ' One row is printed for every fifth rank (1, 6, 11, ...), each showing the score held
            ' at that rank in descending order. With 12 submissions the rows are ranks 1, 6 and
            ' 11. Each getIthScore call opens and closes ucon itself.
            For rank = 1 To i Step 5
                sb.AppendLine("<tr><td>第" & CStr(rank) & "名</td><td>" & CStr(getIthScore(examid, CShort(rank), "DESC")) & " 分</td></tr>")
            Next rank
            sb.AppendLine("</table>")

            frm_busy.wait()

            ' The completion message is shown here only when no paper section follows.
            If allPaper = False Then MsgBox("全班成績概要已經匯出完成!!", MsgBoxStyle.Information, "電子試卷成績")
        End If

        If allPaper Then
            ' testnum is the number of answer rows for this student. It later sets how many cells
            ' the record and answer tables fill.
            tcmd.CommandText = "select count(*) from `exam_data` where `uid`=@uid and `eid`=@examid;"
            openDB()
            testnum = CShort(tcmd.ExecuteScalar)

            ' Without answer rows the method leaves before writing any file, so a class summary
            ' built above is dropped as well.
            If testnum = 0 Then
                '該考生沒有考過這份試卷，
                cmd.Dispose()
                tcmd.Dispose()
                closeDB()
                frm_busy.Close()
                '中斷程式
                MsgBox("抱歉! 本試卷沒有你的作答記錄!", MsgBoxStyle.Critical, "電子試卷成績")
                Exit Sub
            End If

            frm_busy.wait()

            'Find the exam,sid, questin, ans in exam_data
            tcmd.CommandText = "select `sid`,`pid`,`ans` from `exam_data` where `uid`=@uid and `eid`=@examid;"

            ' dst stays open on ucon through the whole loop while cmd reads question rows on con.
            ' The two readers can only be open together because they use different connections.
            dst = tcmd.ExecuteReader


            sb.AppendLine("<br/><br/><hr style='width:100%'/><br/><br/>")
            sb.AppendLine("<div style='font-size:18px;'>" & examhead & "</div>")
            sb.AppendLine("<div style='font-size:16px;'>" & studenthead & "</div>")

            ' This note explains the marking: the student's answer in brackets, underlining for
            ' wrong answers, and yellow for the reference answer.
            If RecInBody Or AnsInBody Then sb.AppendLine("<div style='font-size:12px;'>說明：個人作答記錄顯示在題號前的括號中，答錯題目標底線顯示；<span style:'background-color:yellow'>黃色標示的選項為參考解答。</span></div><br/><br/>")

            sb.AppendLine("<div>")


            'Prepare sub database connection
            Dim scoreConnection As MySqlClient.MySqlConnection = openMysql1()
            ' The unit descriptions are read while dss is still open on con and dst on ucon, so
            ' they need a third connection of their own.
            Dim scoreCmd As MySqlClient.MySqlCommand = New MySqlClient.MySqlCommand()
            scoreCmd.Connection = scoreConnection

            ' qnum starts at 0, so the search loop below checks no slots at first and the first
            ' unit found overwrites slot (1,1).
            question(1, 1) = "-99"
            ' question(1,k) holds unit k's score id and question(2,k) its description.
            ' examrec(1,k) counts correct answers and examrec(2,k) counts questions in unit k.
            ' answer(1,i) and answer(0,i) hold the student's and the reference answer for question
            ' order i.
            qnum = 0                            ' loop control
            i = 1                               ' loop control
            ' Question order from 1

            sb.AppendLine("<ol>")
            Dim sds As MySqlClient.MySqlDataReader
            Dim scorestr As String
            Dim sp As Short
            Dim tmpstr As String

            ' Each row names a subject sid, whose questions live in table "<sid>t", together with
            ' a question pid and the student's stored answer.
            Do While dst.Read            ' for each student record from exam_record
                frm_busy.wait()

                'Retriev each question record
                cmd.CommandText = "select `score`,`question`,`op1`,`op2`,`op3`,`op4`,`op5`,`pic`,`ans`  from `" & dst("sid") & "t" & "` where `pid`='" & dst("pid") & "';"

                ' The Read result is not checked, so every pid in exam_data must still exist in
                ' its subject table.
                dss = cmd.ExecuteReader
                dss.Read()

                ' The question's `score` value is its unit id, and per-unit statistics are grouped
                ' by it.
                score = CStr(dss("score"))

                'Find if the same score has been answerd for 1st time
                For sp = 1 To qnum
                    If question(1, sp) = score Then
                        Exit For
                    End If
                Next

                If sp > qnum Then
                    '1st time answer user by score, create a new score record
                    qnum = qnum + 1
                    question(1, qnum) = score

                    'check what kind or question is it
                    If dss("ans").StartsWith("f") Then
                        If LCase(dss("op1")) = LCase(Mid(CType(dst("ans"), String), 2)) Then
                            examrec(1, qnum) = 1 'student's mark
                        Else
                            examrec(1, qnum) = 0
                        End If
                    Else
                        'multi-selection question
                        If dss("ans") = dst("ans") Then
                            examrec(1, qnum) = 1 'student's mark
                        Else
                            examrec(1, qnum) = 0
                        End If
                    End If
                    ' The first question seen in a unit starts that unit's question count at 1.
                    examrec(2, qnum) = 1
                    'Get studied point by score
                    scoreCmd.CommandText = "select `descript` from `score` where `pcid`='" & dst("sid") & "' and `sid`='" & score & "' limit 1;"
                    ' When no `score` row matches, the unit is labelled "unknown unit".
                    sds = scoreCmd.ExecuteReader
                    If sds.Read Then
                        question(2, qnum) = CStr(sds("descript"))
                    Else
                        question(2, qnum) = "未知單元"
                    End If
                    sds.Close()

                Else
                    'This score has been marked
                    If dss("ans").StartsWith("f") Then
                        If LCase(dss("op1")) = LCase(Mid(CType(dst("ans"), String), 2)) Then
                            examrec(1, sp) = examrec(1, sp) + 1
                        End If
                    Else
                        'multi-selection question
                        If String.Equals(dss("ans").ToString(), dst("ans").ToString(), StringComparison.OrdinalIgnoreCase) Then
                            examrec(1, sp) = examrec(1, sp) + 1
                        End If
                    End If
                    examrec(2, sp) = examrec(2, sp) + 1
                End If 'for 2nd seeing the same score in multi-question condition


                'add the HTML
                sb.Append("<li>")
                ' With RecInBody the student's answer appears in brackets before the question.
                ' Otherwise it is kept in answer(1,i) for the record table.
                If RecInBody Then
                    sb.Append("【" & Mid(dst("ans").ToString(), 2) & "】") 'Add user's answer instead
                Else
                    answer(1, i) = Mid(dst("ans").ToString(), 2)
                End If

                If dss("ans").StartsWith("f") Then
                    'This is a fill in blankns question
                    If String.Equals(dss("op1").ToString(), Mid(dst("ans").ToString(), 2), StringComparison.OrdinalIgnoreCase) Then
                        sb.Append("<span>")
                    Else
                        sb.Append("<span style='text-decoration: underline;'>")
                    End If
                Else  'Else prepare answer of choice questions
                    If String.Equals(CStr(dss("ans")), CStr(dst("ans")), StringComparison.OrdinalIgnoreCase) Then
                        sb.Append("<span>")
                    Else
                        sb.Append("<span style='text-decoration: underline;'>")
                    End If
                End If
                ' Line breaks and tabs are removed before encoding, so the question text stays on
                ' one line.
                sb.Append(WebUtility.HtmlEncode(stripCRLF(CType(dss("question"), String))) & "<br/>")


                ' pic holds the file extension. For sid 12, pid 34 and pic "jpg", showpicid is
                ' "12t34.jpg". The first dot is at position 6, which gives bid "12t34" and type
                ' "jpg". An "mp3" extension produces an audio player instead of an image.
                If dss("pic").Length > 0 Then
                    showpicid = dst("sid") & "t" & dst("pid").ToString() & "." & dss("pic").ToString()
                    If dss("pic") = "mp3" Then
                        'It is a music file
                        sb.AppendLine("<audio controls><source src='https://exam.school.example/~oesupload/show.php?bid=" & Trim(Mid(showpicid, 1, InStr(showpicid, ".") - 1)) & "&type=" & Trim(Mid(showpicid, InStr(showpicid, ".") + 1)) & "' type='audio/mpeg'>你的瀏覽器不支援MP3檔</audio><br/>")
                    Else
                        'Else, expend the image
                        sb.AppendLine("<img src='https://exam.school.example/~oesupload/show.php?bid=" & Trim(Mid(showpicid, 1, InStr(showpicid, ".") - 1)) & "&type=" & Trim(Mid(showpicid, InStr(showpicid, ".") + 1)) & "'></img><br/>")

                    End If
                End If

                'Update answer or show options
                If AnsInBody = True Then
                    'show answer in question
                    If dss("ans").StartsWith("f") Then
                        'Here is a simple answer of fill in blanks question
                        sb.AppendLine("<span style='background-color:yellow'>填充題答案：" & WebUtility.HtmlEncode(stripCRLF(dss("op1").ToString())) & "</span><br/> ")
                    Else
                        ' Not a filling question
                        If dss("op1").ToString().Length > 0 Then
                            ' Every option whose digit appears anywhere in the answer key is
                            ' highlighted, so a key that contains "1" and "3" marks options 1 and
                            ' 3. Options with empty text are skipped.
                            If dss("ans").ToString().Contains("1") Then
                                sb.Append("<span style='background-color:yellow'>(1)" & WebUtility.HtmlEncode(stripCRLF(CType(dss("op1"), String))) & "</span> ")
                            Else
                                sb.Append("(1)" & WebUtility.HtmlEncode(stripCRLF(CType(dss("op1"), String))) & " ")
                            End If
                        End If

                        '2 
                        If dss("op2").ToString().Length > 0 Then
                            If dss("ans").ToString().Contains("2") Then
                                sb.Append("<span style='background-color:yellow'>(2)" & WebUtility.HtmlEncode(stripCRLF(CType(dss("op2"), String))) & "</span> ")
                            Else
                                sb.Append("(2)" & WebUtility.HtmlEncode(stripCRLF(CType(dss("op2"), String))) & " ")
                            End If
                        End If

                        '3
                        If dss("op3").ToString().Length > 0 Then
                            If dss("ans").ToString().Contains("3") Then
                                sb.Append("<span style='background-color:yellow'>(3)" & WebUtility.HtmlEncode(stripCRLF(CType(dss("op3"), String))) & "</span> ")
                            Else
                                sb.Append("(3)" & WebUtility.HtmlEncode(stripCRLF(CType(dss("op3"), String))) & " ")
                            End If
                        End If

                        '4
                        If dss("op4").ToString().Length > 0 Then
                            If dss("ans").ToString().Contains("4") Then
                                sb.Append("<span style='background-color:yellow'>(4)" & WebUtility.HtmlEncode(stripCRLF(CType(dss("op4"), String))) & "</span> ")
                            Else
                                sb.Append("(4)" & WebUtility.HtmlEncode(stripCRLF(CType(dss("op4"), String))) & " ")
                            End If
                        End If

                        '5
                        If dss("op5").ToString().Length > 0 Then
                            If dss("ans").ToString().Contains("5") Then
                                sb.Append("<span style='background-color:yellow'>(5)" & WebUtility.HtmlEncode(stripCRLF(CType(dss("op5"), String))) & "</span> ")
                            Else
                                sb.Append("(5)" & WebUtility.HtmlEncode(stripCRLF(CType(dss("op5"), String))) & " ")
                            End If
                        End If
                    End If
                    sb.AppendLine("<br/>")
                Else
                    'Show options only when AnsInBody is false
                    answer(0, i) = Mid(dss("ans").ToString(), 2)
                    ' For choice questions the reference answer kept for the answer table is the
                    ' key without its first character. Fill-in questions replace it with the op1
                    ' text.
                    If dss("ans").StartsWith("f") Then
                        'This is a fill in blanks question, no option list
                        sb.Append("填充題：_______________________________")
                        answer(0, i) = CType(dss("op1"), String)
                    Else
                        ' Print option list if not a filling blank question
                        If dss("op1").Length > 0 Then sb.Append("(1)" & WebUtility.HtmlEncode(stripCRLF(CType(dss("op1"), String))))
                        If dss("op2").Length > 0 Then sb.Append(" (2)" & WebUtility.HtmlEncode(stripCRLF(CType(dss("op2"), String))))
                        If dss("op3").Length > 0 Then sb.Append(" (3)" & WebUtility.HtmlEncode(stripCRLF(CType(dss("op3"), String))))
                        If dss("op4").Length > 0 Then sb.Append(" (4)" & WebUtility.HtmlEncode(stripCRLF(CType(dss("op4"), String))))
                        If dss("op5").Length > 0 Then sb.Append(" (5)" & WebUtility.HtmlEncode(stripCRLF(CType(dss("op5"), String))))
                    End If
                End If

                sb.AppendLine("</span><br/>")

                ' dss must be closed before cmd runs the next question query on con.
                dss.Close()
                ' i counts questions in reading order and indexes both answer arrays.
                i = CShort(i + 1)   ' i is for recording the question order	
            Loop

            ' The extra unit connection, the exam_data reader and then the shared connections are
            ' released before any table is drawn from the arrays.
            scoreCmd.Dispose()
            closeMysql(scoreConnection)
            dst.Close()
            closeDB()

            ' The record table is printed only when it is wanted and the answers were not already
            ' shown inside the question list.
            If hasRec And Not (RecInBody) Then
                sb.AppendLine("<br/><br/><hr style='width:100%'/><br/><br/>")
                sb.AppendLine("<div style='font-size:18px;color:white;background-color:blue;width:100%;text-align:center;'>作 答 記 錄</div>")
                ' Generate question reference table
                ' HTML table for record
                sb.AppendLine("<table class='grid'>")

                ' Calculate the loop frequency
                tmps = CShort(testnum \ 5)           ' How many lines needed exactly
                ' The number of rows is testnum divided by 5, rounded up, so a testnum of 12 gives
                ' 2 + 1 = 3 rows.
                If testnum Mod 5 > 0 Then
                    tmps = tmps + 1
                End If

                ' tmpc keeps the row count because tmps is reused as the column counter inside the
                ' loop.
                tmpc = tmps                          ' loop control


                i = 1                                ' Temp loop control

                While i <= tmpc
                    'check abort
                    frm_busy.wait()
                    ' Generate first (question) row - 5 columns
                    sb.Append("<tr>")
                    ' The heading row always has five cells, so for testnum 12 the last block
                    ' names questions 13 to 15 as well.
                    For tmps = 1 To 5
                        'compute qnumber
                        qnumber = CShort(((i - 1) * 5) + tmps)
                        sb.Append("<th>第" & CStr(qnumber) & "題</th>")
                    Next tmps
                    sb.AppendLine("</tr>")

                    ' Generate 2nd row
                    sb.Append("<tr>")
                    For tmps = 1 To 5
                        'Compute qnumber
                        qnumber = CShort(((i - 1) * 5) + tmps)

                        ' Only questions up to testnum get a cell. An empty or blank answer prints
                        ' as "not answered".
                        If qnumber <= testnum And Len(Trim(answer(1, qnumber))) > 0 Then
                            sb.Append("<td>" & WebUtility.HtmlEncode(answer(1, qnumber)) & "</td>")
                        ElseIf qnumber <= testnum Then
                            sb.Append("<td>未作答</td>")
                        End If
                    Next tmps
                    sb.AppendLine("</tr>")
                    i = CShort(i + 1)
                End While
                sb.AppendLine("</table>")
            End If

            'if hasAns is true
            If hasAns And Not (AnsInBody) Then
                ' The full separator is used only when no record table was printed just before.
                ' Otherwise a single break is enough.
                If Not (hasRec And Not (RecInBody)) Then
                    sb.AppendLine("<br/><br/><hr style='width:100%'/><br/><br/>")
                Else
                    sb.AppendLine("<br/>")
                End If
                sb.AppendLine("<div style='font-size:18px;color:white;background-color:blue;width:100%;text-align:center;'>參 考 解 答</div>")
                ' Generate question reference table
                ' HTML table for record
                sb.AppendLine("<table class='grid'>")

                ' Calculate the loop frequency
                tmps = CShort(testnum \ 5)           ' How many lines needed exactly
                If testnum Mod 5 > 0 Then
                    tmps = tmps + 1
                End If

                tmpc = tmps                          ' loop control


                i = 1                                ' Temp loop control

                While i <= tmpc
                    'check abort
                    frm_busy.wait()
                    ' Generate first (question) row - 5 columns
                    sb.Append("<tr>")
                    For tmps = 1 To 5
                        qnumber = CShort(((i - 1) * 5) + tmps)
                        sb.Append("<th>第" & CStr(qnumber) & "題</th>")
                    Next tmps
                    sb.AppendLine("</tr>")

                    ' Generate 2nd row
                    sb.Append("<tr>")
                    For tmps = 1 To 5
                        qnumber = CShort(((i - 1) * 5) + tmps)
                        ' Questions past testnum get empty cells, so every answer row stays five
                        ' cells wide.
                        sb.Append("<td>" & WebUtility.HtmlEncode(If(qnumber <= testnum, answer(0, qnumber), "")) & "</td>")
                    Next tmps
                    sb.AppendLine("</tr>")
                    i = CShort(i + 1)
                End While
                sb.AppendLine("</table>")
            End If


            'Generate learn data by subject
            scoreChart.Series.Clear()
            ' The chart is rebuilt for this report with a single series and string X values, one
            ' point per unit.
            scoreChart.Series.Add("x")
            scoreChart.Series(0).IsVisibleInLegend = False
            scoreChart.Series(0).XAxisType = DataVisualization.Charting.AxisType.Primary
            scoreChart.Series(0).XValueType = DataVisualization.Charting.ChartValueType.String

            scoreChart.Width = 640


            For i = 1 To qnum
                ' Each unit's success rate is its correct answers divided by its questions, times
                ' 100, rounded half to even. Three of four correct gives 75, and one of eight
                ' gives 12.5, which becomes 12.
                datapoint = scoreChart.Series(0).Points.AddXY(question(2, i), Math.Round((examrec(1, i) / examrec(2, i)) * 100))
                scoreChart.Series(0).Points(datapoint).LegendText = question(2, i)
            Next i


            sb.AppendLine("<br/><br/><hr style='width:100%'/><br/><br/>")
            sb.AppendLine("<div style='font-size:18px;color:white;background-color:blue;width:100%;text-align:center;'>單 元 學 習 成 效 成 析</div>")
            ' The chart is saved as score.jpg in tmpdir, and the HTML refers to that local path,
            ' so the image only shows on this machine.
            scoreChart.SaveImage(tmpdir & "score.jpg", Drawing.Imaging.ImageFormat.Jpeg)
            sb.AppendLine("<img src='" & tmpdir & "score.jpg' style='display:block; margin:auto;'></img>")
            sb.AppendLine("<table class='line'>")
            sb.AppendLine("<tr><th>單元名稱</th><th>題目數量</th><th>學習成效</th></tr>")

            For i = 1 To qnum
                frm_busy.wait()
                ' Point i-1 belongs to unit i, because the points were added in unit order.
                sb.AppendLine("<tr><td>" & scoreChart.Series(0).Points(i - 1).LegendText & "</td><td>" & examrec(2, i) & " 題</td><td>" & CType(scoreChart.Series(0).Points(i - 1).YValues(0), String) & "%</td></tr>")
            Next i

            sb.AppendLine("</table>")

            sb.AppendLine("</div></div></body></html>")

            ' The file name uses LoginId, not uid, so each export by the same login for the same
            ' exam overwrites the earlier one.
            Dim fn As String = tmpdir & LoginId & "-" & examid & ".html"
            System.IO.File.WriteAllText(fn, sb.ToString(), System.Text.Encoding.UTF8)

            frm_busy.Close()
            MsgBox("電子試卷匯出完成!", MsgBoxStyle.Information, "匯出試卷")
            openWithDesktop(fn)
        Else
            frm_busy.Close()
            If allInfo Then
                sb.AppendLine("</div></body></html>")
                Dim fn As String = tmpdir & LoginId & "-" & examid & ".html"
                System.IO.File.WriteAllText(fn, sb.ToString(), System.Text.Encoding.UTF8)
                openWithDesktop(fn)
            End If
        End If

        ' Both commands are disposed at the end of the normal path. The early-exit path disposes
        ' them itself.
        cmd.Dispose()
        tcmd.Dispose()

    End Sub


    ''' <summary>
    ''' Counts the questions in table "&lt;cid&gt;t" that match a condition such as the one
    ''' getScoreString builds. A cid of -1, the key given to closed subjects, returns 0 without a
    ''' query. Any failure also returns 0, including a count above 32767, which does not fit in a
    ''' Short.
    ''' </summary>
    Public Function GetDBnumber(ByVal cid As Short, ByVal ScoreString As String) As Short
        If cid = -1 Then
            Return 0
        End If

        Try
            Dim cmd As New MySqlClient.MySqlCommand

            openDB1()
            cmd.Connection = con
            cmd.CommandText = "SELECT count(*) from `" & cid & "t` WHERE " & ScoreString
            GetDBnumber = CType(cmd.ExecuteScalar, Short)
            cmd.Dispose()
            closeDB1()
        Catch ex As Exception
            closeDB1()
            GetDBnumber = 0
        End Try

    End Function


    ''' <summary>
    ''' Returns "s" followed by the number, so an Index of 3 gives "s3".
    ''' </summary>
    Public Function sa2v(ByRef Index As Byte) As String
        'Convert byte (A,B,C...) into question options
        sa2v = "s" & CStr(Index)

    End Function

    ''' <summary>
    ''' Fills a combo box with subjects. Item 0 is the prompt with key 0. onlyme limits the list to
    ''' the TA's teacher or to the login as owner. showall = False keeps only permit 1. Hidden and
    ''' closed subjects are labelled, and are shown or keyed -1 depending on LoginLevel and TA
    ''' ownership.
    ''' </summary>
    Public Sub GetSubjectList_v3(ByRef cb As ComboBox, ByVal prompt As String, ByVal dept As Short, ByVal showall As Boolean, ByVal onlyme As Boolean)
        Dim tmpStr As String

        If onlyme Then
            If isTA Then
                tmpStr = "and `owner`='" & TA_Teacher & "'"
            Else
                tmpStr = "and `owner`='" & LoginId & "'"
            End If
        Else
            tmpStr = ""
        End If

        ' When showall is False the query returns permit 1 only, so the branches for permit 2 and
        ' other values below matter only when showall is True.
        If showall = False Then tmpStr = "and `permit`='1' " & tmpStr

        cb.Items.Clear()
        cb.DisplayMember = "Text"
        cb.ValueMember = "key"
        cb.Items.Add(New ComboboxItem(prompt, 0))

        If Len(tmpStr) = 0 Then
            If dept = 0 Then
                ' get kind = 0 database
                strSql = "SELECT * FROM `pclass` where 1 order by `pcname`;"
            Else
                strSql = "SELECT * FROM `pclass` where `dept`='" & dept & "' order by `pcname`;"
            End If
        Else
            If dept = 0 Then
                ' Mid(tmpStr, 4) drops the leading "and". For example "and `permit`='1' " becomes
                ' " `permit`='1' " after WHERE.
                strSql = "SELECT * FROM `pclass` where " & Mid(tmpStr, 4) & " order by `pcname`;"
            Else
                strSql = "SELECT * FROM `pclass` where `dept`='" & dept & "' " & tmpStr & " order by `pcname`;"
            End If
        End If


        Dim cmd As New MySqlClient.MySqlCommand
        Dim ds As MySqlClient.MySqlDataReader

        openDB1()
        cmd.Connection = con
        cmd.CommandText = strSql
        ds = cmd.ExecuteReader


        With ds
            Do While .Read
                'Check auth same to the script in form load
                If ds("permit").ToString = "2" Then
                    If LoginLevel < 3 Then

                        cb.Items.Add(New ComboboxItem(ds("pcname").ToString & "→※暫時隱藏※", .GetInt32("pcid")))
                    ElseIf isTA Then
                        'is teach's assitant
                        If ds("owner") = TA_Teacher Then
                            cb.Items.Add(New ComboboxItem(ds("pcname").ToString & "→※暫時隱藏※", .GetInt32("pcid")))
                        End If
                    End If
                ElseIf ds("permit").ToString = "1" Then
                    cb.Items.Add(New ComboboxItem(ds("pcname").ToString, .GetInt32("pcid")))

                Else
                    ' Other permit values keep their real pcid for a LoginLevel below 3 or the
                    ' owning TA. Everyone else gets key -1, for which GetDBnumber returns 0.
                    If LoginLevel < 3 Then
                        'Exclude students in case somebody change permiss to 3
                        cb.Items.Add(New ComboboxItem(ds("pcname").ToString & "→※暫不對學生開放※", .GetInt32("pcid")))
                    ElseIf isTA And ds("owner") = TA_Teacher Then
                        cb.Items.Add(New ComboboxItem(ds("pcname") & "→※暫不對學生開放※", .GetInt32("pcid")))
                    Else
                        'Select all will not included this, everr!
                        cb.Items.Add(New ComboboxItem(ds("pcname").ToString & "→※暫不開放※", -1))
                    End If
                End If
            Loop
            .Close()
            cmd.Dispose()
            closeDB1()
            ' Selecting index 0 leaves the prompt selected after each reload.
            cb.SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Lists a subject's units by description under a prompt item with key 0. Each item's key is
    ''' the unit's sid.
    ''' </summary>
    Public Sub GetScoreList_v2(ByRef cb As ComboBox, ByVal cid As Short, ByVal prompt As String)
        'New version of get scorelist

        cb.Items.Clear()
        cb.Items.Add(New ComboboxItem(prompt, 0))


        Dim cmd As New MySqlClient.MySqlCommand
        Dim ds As MySqlClient.MySqlDataReader
        openDB1()
        cmd.Connection = con

        cmd.CommandText = "SELECT `sid`,`descript` FROM `score` where `pcid`=" & cid & " order by `descript`;"

        ds = cmd.ExecuteReader

        With ds
            Do While .Read
                cb.Items.Add(New ComboboxItem(CType(ds("descript"), String), .GetInt32("sid")))
            Loop
            .Close()
            cmd.Dispose()
            closeDB1()
            cb.SelectedIndex = 0
        End With

    End Sub


    Public Function GetSysDate() As String
        Dim cmd As New MySqlClient.MySqlCommand

        openDB1()
        cmd.Connection = con
        ' Adding 0 makes MySQL return NOW() as a number, whose digits run from year to seconds in
        ' the layout that ConvertDate slices.
        cmd.CommandText = "SELECT NOW() + 0;"
        GetSysDate = CType(cmd.ExecuteScalar, String)
        cmd.Dispose()
        closeDB1()

    End Function


    Public Function GetLevelTime(ByRef Level As Byte) As Byte
        Dim cmd As New MySqlClient.MySqlCommand
        Dim ds As MySqlClient.MySqlDataReader

        openDB1()
        cmd.Connection = con

        ' 50 is the default if the level has no row.
        GetLevelTime = 50
        cmd.CommandText = "SELECT `time` from `level` WHERE `level`='" & Level & "' LIMIT 1;"

        ds = cmd.ExecuteReader
        If ds.Read Then
            GetLevelTime = ds.GetByte(0)
            ds.Close()
            cmd.Dispose()
            closeDB1()
        Else
            ' Application.Exit returns to this code, so the function still ends and returns 50.
            MsgBox("程式出錯, 請協助反應[GetLevelTime:1]", MsgBoxStyle.Critical, "錯誤")
            ds.Close()
            cmd.Dispose()
            closeDB1()
            Application.Exit()
        End If

    End Function

    ''' <summary>
    ''' Reads the question count for a level from the `level` table. With the sample table, level 2
    ''' gives 25. A missing level shows an error, asks the application to exit, and still returns
    ''' the default 50.
    ''' </summary>
    Public Function GetLevelQuantity(ByRef Level As Byte) As Byte
        'Level table example
        '+-------+------+---------+----------+
        '| level | time | quatity | percent  |
        '+-------+------+---------+----------+
        '|     1 |   50 |      20 |       25 |
        '|     2 |   45 |      25 |       30 |
        '|     3 |   45 |      25 |       35 |
        '|     4 |   40 |      30 |       40 |
        '|     5 |   40 |      30 |       50 |

        Dim cmd As New MySqlClient.MySqlCommand
        Dim ds As MySqlClient.MySqlDataReader

        GetLevelQuantity = 50
        openDB1()
        cmd.Connection = con

        cmd.CommandText = "SELECT `quantity` from `level` WHERE `level`='" & Level & "' LIMIT 1;"
        ds = cmd.ExecuteReader

        If ds.Read Then
            GetLevelQuantity = CType(ds(0), Byte)
            ds.Close()
            cmd.Dispose()
            closeDB1()
        Else
            MsgBox("程式出錯, 請協助反應[GetLevelQuantity:1]", MsgBoxStyle.Critical, "錯誤")
            ds.Close()
            cmd.Dispose()
            closeDB1()
            Application.Exit()
        End If
    End Function

    ''' <summary>
    ''' Reads the `permits` value of a level. With no row it asks the application to exit and
    ''' returns 0, the default Short value.
    ''' </summary>
    Public Function GetLevelpermits(ByRef Level As Byte) As Short
        Dim cmd As New MySqlClient.MySqlCommand
        Dim ds As MySqlClient.MySqlDataReader

        openDB1()
        cmd.Connection = con
        cmd.CommandText = "SELECT `permits` from `level` WHERE `level`='" & Level & "' LIMIT 1;"

        ds = cmd.ExecuteReader

        If ds.Read = False Then
            MsgBox("程式出錯, 請協助反應[GetLevelQuantity:1]", MsgBoxStyle.Critical, "錯誤")
            ds.Close()
            cmd.Dispose()
            closeDB1()
            Application.Exit()
            Exit Function
        End If
        GetLevelpermits = CType(ds(0), Short)
        ds.Close()
        cmd.Dispose()
        closeDB1()
    End Function

    ''' <summary>
    ''' Lowers the user's stored permits by 10. GetPermits divides the stored value by 10, so each
    ''' call takes away one unit as GetPermits reports it.
    ''' </summary>
    Public Sub disPermits(ByVal uid As String)
        Dim cmd As New MySqlClient.MySqlCommand
        openDB2()
        cmd.Connection = ucon
        cmd.CommandText = "UPDATE `user` SET `permits` = `permits` - 10 WHERE `id` = @uid LIMIT 1;"
        cmd.Parameters.AddWithValue("@uid", uid)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        closeDB2()
    End Sub


    ''' <summary>
    ''' Writes one log row stamped with the server time for the current LoginId. Any error jumps to
    ''' exitpoint, so logging failures are silent and the connection is still closed.
    ''' </summary>
    Public Sub addlog(ByVal logtype As String, ByVal descript As String)
        Dim cmd As New MySqlClient.MySqlCommand

        On Error GoTo exitpoint

        openDB2()
        cmd.Connection = ucon
        cmd.CommandText = "insert `logs` (`id`,`date`,`type`,`descript`) values(@id,now()+0,@type,@des);"
        cmd.Parameters.AddWithValue("@id", LoginId)
        cmd.Parameters.AddWithValue("@type", logtype)
        cmd.Parameters.AddWithValue("@des", descript)
        cmd.ExecuteNonQuery()
exitpoint:
        cmd.Dispose()
        closeDB2()
    End Sub


    ''' <summary>
    ''' Returns the stored permits divided by 10, rounded half to even by CShort. 30 gives 3, 35
    ''' gives 4 and 25 gives 2. An unknown uid shows a message and returns 0.
    ''' </summary>
    Public Function GetPermits(ByVal uid As String) As Short
        Dim cmd As New MySqlClient.MySqlCommand
        Dim ds As MySqlClient.MySqlDataReader

        openDB2()
        cmd.Connection = ucon
        cmd.CommandText = "SELECT `permits` FROM `user` WHERE `id` = @uid LIMIT 1;"
        cmd.Parameters.AddWithValue("@uid", uid)

        ds = cmd.ExecuteReader

        If ds.Read Then
            GetPermits = CShort(Val(ds(0)) / 10)
        Else
            MsgBox("抱歉~ 無法取得使用者 " & uid & " 的權限資料, 請跟志明反應!", MsgBoxStyle.Critical, "預設權限")
            GetPermits = 0
        End If
        ds.Close()
        cmd.Dispose()
        closeDB2()
    End Function

    ''' <summary>
    ''' The pid's ASCII bytes are Base64-encoded and one random digit from 0 to 9 is put in front. A
    ''' pid of "12" becomes "MTI=" and then something like "7MTI=". mode 0 opens the viewing page
    ''' and any other mode opens the admin page.
    ''' </summary>
    Public Sub add2talk(ByVal pid As String, ByVal mode As Byte)
        'Encode the pid and add randam number to fool the dected spy
        Dim en64pid As String
        Dim eusronpid As String

        en64pid = Convert.ToBase64String(System.Text.Encoding.ASCII.GetBytes(pid))
        eusronpid = CStr(Int(Rnd() * 10)) & en64pid
        If mode = 0 Then
            openWithDesktop("https://exam.school.example/~oesupload/showp.php?t=" & eusronpid)
        Else
            openWithDesktop("https://exam.school.example/~oesupload/showpadm.php?t=" & eusronpid)
        End If

    End Sub

    ''' <summary>
    ''' Any imgfilename other than "del" is uploaded for tid and pid. An upload failure shows a
    ''' message and returns False. "del" asks the server to remove the image and returns True, but a
    ''' failed request throws instead.
    ''' </summary>
    Public Function uploadimgV2(ByVal tid As String, ByVal pid As String, ByVal imgfilename As String) As Boolean
        Dim wb As New System.Net.WebClient

        If imgfilename <> "del" Then
            'We shoud upload the image again anytime (while saving)
            Try
                wb.UploadFile("https://exam.school.example/upimg.php?tid=" & tid & "&pid=" & pid, imgfilename)
            Catch ex As Exception
                MessageBox.Show("Upload failed")
                Return False
            End Try
        Else
            'Delete online remaining image
            wb.DownloadString("https://exam.school.example/rmimg.php?tid=" & tid & "&pid=" & pid)
        End If
        Return True
    End Function


    ''' <summary>
    ''' Looks up the question's owner in table "&lt;SubjectID&gt;t", then inserts a feedback row on
    ''' ucon. Unless descript is "#sys#", it reads the new row id and sends it to the mail script so
    ''' the owner is notified.
    ''' </summary>
    Public Sub feedback(ByVal uid As String, ByVal SubjectID As Short, ByVal pid As Short, ByRef descript As String, ByRef email As String)
        Dim cmd As New MySqlClient.MySqlCommand
        Dim ds As MySqlClient.MySqlDataReader
        Dim owner As String

        openDB1()
        cmd.Connection = con
        cmd.CommandText = "select `uid` from `" & SubjectID & "t` where `pid`='" & pid & "' limit 1;"
        ds = cmd.ExecuteReader
        ' The Read result is not checked, so pid must exist in the subject table.
        ds.Read()
        owner = ds(0).ToString()
        ds.Close()
        closeDB1()

        openDB2()
        cmd.Connection = ucon
        cmd.CommandText = "INSERT INTO `feedback` (`id`,`sid`,`pid`,`descript`,`date`,`Tid`,`email`)VALUES (@uid, '" & SubjectID & "', '" & pid & "', @des, now()+0,@owner, @email);"
        cmd.Parameters.Add("@des", MySqlClient.MySqlDbType.VarChar).Value = descript
        cmd.Parameters.Add("@email", MySqlClient.MySqlDbType.VarChar).Value = email
        cmd.Parameters.AddWithValue("@uid", uid)
        cmd.Parameters.AddWithValue("@owner", owner)
        cmd.ExecuteNonQuery()

        If descript = "#sys#" Then
            'This is a system feedback. Create no mail server request
            cmd.Dispose()
            closeDB2()
            Exit Sub
        End If



        ' Generate http request to send mail
        cmd.CommandText = "select LAST_INSERT_ID() as fid;"
        ' LAST_INSERT_ID is kept per connection, so it has to run on ucon before that connection
        ' closes. owner is reused here to hold the new feedback id.
        owner = CStr(CInt(cmd.ExecuteScalar))

        cmd.Dispose()
        closeDB2()

        'After the record was insert, A http request was send to OES server, wake up it to notifycation the teacher who owner the question
        Dim wb As New System.Net.WebClient
        wb.DownloadString("http://exam.school.example/~oesupload/fbmail.php?f=" & owner)

    End Sub


    ''' <summary>
    ''' Fills a list box with a subject's units keyed by sid as a string. Units with spermit 2
    ''' appear only for a LoginLevel below 3, and other closed units get key "-1". With addall, "all
    ''' ranges" with key "0" is inserted at index 0, the item getScoreString treats as select-all.
    ''' </summary>
    Public Sub GetScoreList_List_v2(ByRef cb As ListBox, ByVal cid As Short, ByVal addall As Boolean)


        Dim score As MySqlClient.MySqlDataReader
        Dim cmd As New MySqlClient.MySqlCommand

        ' BeginUpdate and EndUpdate hold back redrawing while items are added. EndUpdate has to
        ' follow even after the insert at index 0.
        cb.BeginUpdate()
        cb.Items.Clear()
        cb.DisplayMember = "Text"

        openDB1()
        cmd.Connection = con
        cmd.CommandText = "SELECT `sid`,`descript`,`spermit` FROM `score` where `pcid`=" & cid & " order by `descript` asc;"
        score = cmd.ExecuteReader()
        With score
            Do While .Read
                'All score user can write any score to the question! the system will check!
                If score("spermit").ToString = "2" Then
                    If LoginLevel < 3 Then
                        cb.Items.Add(New listboxitem(score("descript").ToString & "→※本單元暫時隱藏※", CStr(score("sid"))))
                    End If
                ElseIf score("spermit").ToString = "1" Then
                    cb.Items.Add(New listboxitem(score("descript").ToString, CStr(CInt(score("sid")))))
                Else
                    If LoginLevel < 3 Then
                        'Exclude students in case somebody change permiss to 3
                        cb.Items.Add(New listboxitem(score("descript").ToString & "→※暫不對學生開放※", CStr(CInt(score("sid")))))
                    Else
                        cb.Items.Add(New listboxitem(score("descript").ToString & "→※暫不開放※", "-1"))
                    End If
                End If
            Loop
            .Close()
            cmd.Dispose()
            closeDB1()
            If addall Then cb.Items.Insert(0, New listboxitem("全部範圍", "0"))
            cb.EndUpdate()
        End With
    End Sub


    ''' <summary>
    ''' Opens con and then ucon. closeDB closes them in the same order.
    ''' </summary>
    Public Sub openDB()
        openDB1()
        openDB2()
    End Sub

    Public Sub closeDB()
        closeDB1()
        closeDB2()
    End Sub

    ''' <summary>
    ''' Counts the result rows for an exam, which is the number of submissions used for the class
    ''' summary.
    ''' </summary>
    Public Function examOKUser(ByVal examid As String) As Integer
        Dim eCmd As MySqlClient.MySqlCommand
        Dim id_count As Integer


        ecmd = New MySqlClient.MySqlCommand
        openDB2()
        ecmd.Connection = ucon

        ecmd.CommandText = "select count(*) as total from `exam_result` where `examid`=@examid; "
        ecmd.Parameters.AddWithValue("@examid", examid)

        id_count = CInt(ecmd.ExecuteScalar)

        ecmd.Dispose()
        closeDB2()

        Return id_count
    End Function

    ''' <summary>
    ''' Counts distinct uids in exam_add, so a student added more than once is counted once.
    ''' </summary>
    Public Function examAddUser(ByVal examid As String) As Short
        'They may have the same student
        Dim eCmd As MySqlClient.MySqlCommand
        Dim ecount As Short


        'Exam
        examAddUser = 0
        eCmd = New MySqlClient.MySqlCommand
        openDB2()
        ecmd.Connection = ucon

        ecmd.CommandText = "select count(DISTINCT `uid`) as total from `exam_add` where `eid`=@examid ;"
        ecmd.Parameters.AddWithValue("@examid", examid)
        ecount = CShort(ecmd.ExecuteScalar)

        ecmd.Dispose()
        closeDB2()

        Return ecount
    End Function

    ''' <summary>
    ''' Returns the score at position Ith, counted from 1. Any order other than "DESC" (case
    ''' ignored) becomes "ASC", so only those two words reach the query. Ith 6 with DESC gives LIMIT
    ''' 5,1, the sixth highest score. A position past the last row returns 0.
    ''' </summary>
    Public Function getIthScore(ByVal examid As String, ByVal Ith As Short, ByVal order As String) As Short
        Dim ecmd As MySqlClient.MySqlCommand

        'There are only two desides to get score in descrested query
        'ASC fom first object
        'DESC from last object
        If UCase(order) <> "DESC" Then order = "ASC"
        ecmd = New MySqlClient.MySqlCommand
        openDB2()
        ecmd.Connection = ucon
        ecmd.CommandText = "select `order` from `exam_result` where `examid`=@examid order by `order` " & order & " LIMIT " & (Ith - 1) & ",1;"
        ecmd.Parameters.AddWithValue("@examid", examid)
        getIthScore = CShort(ecmd.ExecuteScalar)

        ecmd.Dispose()
        closeDB2()
    End Function
    ''' <summary>
    ''' Returns the student's score for the exam, or 255 when no result exists. The score must fit
    ''' in a Byte.
    ''' </summary>
    Public Function getExamScore(ByVal examid As String, ByVal id As String) As Byte
        Dim cCmd As MySqlClient.MySqlCommand
        Dim ds As MySqlClient.MySqlDataReader

        cCmd = New MySqlClient.MySqlCommand
        openDB2()
        cCmd.Connection = ucon
        getExamScore = 255
        cCmd.CommandText = "select `order` from `exam_result` where `uid`=@id and `examid`=@examid limit 1;"
        cCmd.Parameters.AddWithValue("@id", id)
        cCmd.Parameters.AddWithValue("@examid", examid)
        ds = cCmd.ExecuteReader

        If ds.Read Then
            getExamScore = CInt(ds(0))
        End If
        ds.Close()
        cCmd.Dispose()
        closeDB2()

    End Function

    ''' <summary>
    ''' Downloads a remote image into tmpdir unless a file with that name is already there. fname
    ''' must contain a dot: the part before the first dot becomes bid and the rest becomes type, so
    ''' "12t34.jpg" gives "12t34" and "jpg".
    ''' </summary>
    Public Sub fetchImage(ByRef fname As String)
        'fetch remote image to temp dir
        Dim imgUrl As String
        Dim localimg As String
        Dim wb As System.Net.WebClient

        imgUrl = "https://exam.school.example/~oesupload/show.php?bid=" & Trim(Mid(fname, 1, InStr(fname, ".") - 1)) & "&type=" & Trim(Mid(fname, InStr(fname, ".") + 1))

        localimg = tmpdir & fname

        If My.Computer.FileSystem.FileExists(localimg) = False Then
            localimg = tmpdir & fname
            wb = New System.Net.WebClient()
            wb.DownloadFile(imgUrl, localimg)
        Else
            'image vas cached
        End If
    End Sub


    Public Function read_open_ans(ByRef cid As Short) As Short
        ' 1 = open
        ' 0 = close
        ' -1 = get error, default right ans can not be modified

        Dim cmd As New MySqlClient.MySqlCommand
        Dim ds As MySqlClient.MySqlDataReader

        openDB1()
        cmd.Connection = con
        ' Returns open_ans for the subject, or -1 when the subject has no row.
        cmd.CommandText = "select `open_ans` from `pclass` where `pcid`='" & cid & "' limit 1;"
        ds = cmd.ExecuteReader
        If ds.Read Then
            read_open_ans = CShort(ds(0))
        Else
            'error
            read_open_ans = -1
        End If
        ds.Close()
        closeDB1()
    End Function

    ''' <summary>
    ''' In VB, Nothing compares equal to an empty string, so both return "". Carriage returns, line
    ''' feeds and tabs are all removed, so "a", CR, LF, "b", tab, "c" becomes "abc".
    ''' </summary>
    Public Function stripCRLF(ByRef tmps As String) As String
        ' Strip return charactors from string

        If tmps = Nothing Then
            Return ""
        End If

        stripCRLF = tmps
        stripCRLF = Replace(stripCRLF, vbCrLf, "", 1, -1)
        stripCRLF = Replace(stripCRLF, Chr(13), "", 1, -1)
        stripCRLF = Replace(stripCRLF, Chr(10), "", 1, -1)
        stripCRLF = Replace(stripCRLF, Chr(9), "", 1, -1)

    End Function

    ''' <summary>
    ''' Returns False if the text contains an apostrophe, a backslash or "→", the arrow that the
    ''' list loaders use in front of status labels.
    ''' </summary>
    Public Function isOkString(ByVal tmps As String) As Boolean
        If InStr(tmps, Chr(39)) + InStr(tmps, Chr(92)) + InStr(tmps, "→") > 0 Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' On a MySqlException, asks the user to retry or cancel. Cancel ends the program with End.
    ''' Retry calls openDB1 again, so every failed attempt adds another stack frame until con opens.
    ''' </summary>
    Public Sub openDB1()

        Try
            con.Open()

        Catch myerror As MySqlException
            If con.State = ConnectionState.Open Then
                con.Close()
            End If

            ret = MsgBox("資枓庫連線失敗，請先確定網路連線正常後，再按下【重試】鈕!!" & vbCrLf & "或按下【取消鈕】結束程式!!", MsgBoxStyle.RetryCancel Or MsgBoxStyle.Critical, "連線")

            If ret = MsgBoxResult.Cancel Then
                End
            End If
            openDB1()

        End Try

    End Sub

    ''' <summary>
    ''' A failed close reopens con if it already reports Closed, then offers retry or cancel. Retry
    ''' only returns and does not try the close again.
    ''' </summary>
    Public Sub closeDB1()

        Try
            con.Close()
        Catch myerror As MySqlException
            If con.State = ConnectionState.Closed Then
                con.Open()
            End If

            ret = MsgBox("資枓庫連線失敗，請先確定網路連線正常後，再按下【重試】鈕!!" & vbCrLf & "或按下【取消鈕】結束程式!!", MsgBoxStyle.RetryCancel Or MsgBoxStyle.Critical, "連線")

            If ret = MsgBoxResult.Cancel Then
                End
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Works like openDB1, for the ucon connection.
    ''' </summary>
    Public Sub openDB2()

        Try
            ucon.Open()
        Catch myerror As MySqlException
            If ucon.State = ConnectionState.Open Then
                ucon.Close()
            End If
            ret = MsgBox("資枓庫連線失敗，請先確定網路連線正常後，再按下【重試】鈕!!" & vbCrLf & "或按下【取消鈕】結束程式!!", MsgBoxStyle.RetryCancel Or MsgBoxStyle.Critical, "連線")
            If ret = MsgBoxResult.Cancel Then
                End
            End If
            openDB2()
        End Try
    End Sub

    ''' <summary>
    ''' Works like closeDB1, for the ucon connection.
    ''' </summary>
    Public Sub closeDB2()

        Try
            ucon.Close()
        Catch myerror As MySqlException
            If ucon.State = ConnectionState.Closed Then
                ucon.Open()
            End If
            ret = MsgBox("資枓庫連線失敗，請先確定網路連線正常後，再按下【重試】鈕!!" & vbCrLf & "或按下【取消鈕】結束程式!!", MsgBoxStyle.RetryCancel Or MsgBoxStyle.Critical, "連線")
            If ret = MsgBoxResult.Cancel Then
                End
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Expects digits laid out as YYYYMMDDhhmmss. "l" gives a long form with 年, 月, 日, 點, 分 and 秒.
    ''' "s" gives "YYYY/MM/DD hh:mm:ss". "t" gives "hh:mm:ss". An empty "t" input or an unknown mode
    ''' gives "--:--:--". The mode letter is not case-sensitive.
    ''' </summary>
    Public Function ConvertDate(ByVal ds As String, ByVal mode As String) As String
        'Convert db stype date to human readeble format
        Dim tmpStr As String

        ds = Trim(ds)
        mode = LCase(mode)

        Select Case mode
            Case "l"
                tmpStr = Left(ds, 4) & " 年 " & Mid(ds, 5, 2) & " 月 " & Mid(ds, 7, 2) & " 日 " & Mid(ds, 9, 2) & " 點 " & Mid(ds, 11, 2) & " 分 " & _
                    Mid(ds, 13, 2) & " 秒"
            Case "s"
                tmpStr = Left(ds, 4) & "/" & Mid(ds, 5, 2) & "/" & Mid(ds, 7, 2) & " " & Mid(ds, 9, 2) & ":" & Mid(ds, 11, 2) & ":" & _
                    Mid(ds, 13, 2)
            Case "t"
                If Len(ds) > 0 Then
                    tmpStr = Mid(ds, 9, 2) & ":" & Mid(ds, 11, 2) & ":" & _
                       Mid(ds, 13, 2)
                Else
                    tmpStr = "--:--:--"
                End If
            Case Else
                tmpStr = "--:--:--"

        End Select

        ConvertDate = tmpStr
    End Function

    ''' <summary>
    ''' Each character counts with its Val digit value, and non-digits count as 0. The key is
    ''' doubled and the digit added for each character, then reduced Mod 1000 only at the end. "123"
    ''' goes 1, 2×1+2 = 4, 2×4+3 = 11, giving 11. Because the reduction happens only at the end,
    ''' twelve 9s reach 36855, beyond the Short range.
    ''' </summary>
    Public Function getPidKey(ByRef examid As String) As Short
        Dim itmp As Short
        getPidKey = 0
        For itmp = 1 To Len(examid)
            getPidKey = 2 * getPidKey + Val(Mid(examid, itmp, 1))
        Next itmp
        getPidKey = getPidKey Mod 1000
    End Function


    ''' <summary>
    ''' Returns the subject's name, or the string "-1" when pcid is not found. It uses its own
    ''' connection.
    ''' </summary>
    Public Function getSubjectDes(ByRef cid As Short) As String
        Dim mycmd As New MySqlClient.MySqlCommand
        Dim sds As MySqlClient.MySqlDataReader
        'open Mysql connection
        Dim mycon As MySqlClient.MySqlConnection
        mycon = openMysql1()
        mycmd.Connection = mycon
        mycmd.CommandText = "select `pcname` from `pclass` where `pcid`='" & cid & "' limit 1;"
        sds = mycmd.ExecuteReader
        If sds.Read Then
            getSubjectDes = sds(0).ToString()
        Else
            getSubjectDes = "-1"
        End If
        sds.Close()
        mycmd.Dispose()
        closeMysql(mycon)
    End Function

    ''' <summary>
    ''' A begin value of "0" deletes all of the user's history for the subject. Any other value
    ''' deletes only rows dated at or after begin.
    ''' </summary>
    Public Sub subDeleteRemoteUserHistory(ByRef id As String, ByRef sid As Short, ByVal begin As String)
        openDB2()
        Dim cmd As New MySqlClient.MySqlCommand
        cmd.Connection = ucon

        If begin = "0" Then
            cmd.CommandText = "delete from `user_history`  where `id`=@id and `sid`='" & sid & "';"
        Else
            cmd.CommandText = "delete from `user_history`  where `id`=@id and `sid`='" & sid & "' and `date`>=@begin;"
        End If
        cmd.Parameters.AddWithValue("@id", id)
        cmd.Parameters.AddWithValue("@begin", begin)

        cmd.ExecuteNonQuery()
        cmd.Dispose()
        closeDB2()
    End Sub

    ''' <summary>
    ''' Uses the local lcon connection, which must already be open. A begin value of "0" clears the
    ''' whole subject.
    ''' </summary>
    Public Sub subDeleteLocalUserHistory(ByRef sid As Short, ByVal begin As String)
        'Subsystem delete local history w/o open DB connection
        Dim cmd As New SqlServerCe.SqlCeCommand
        cmd.Connection = lcon

        If begin = "0" Then
            cmd.CommandText = "delete from history  where subject=" & sid & ";"
        Else
            cmd.CommandText = "delete from history  where subject=" & sid & " and date>=@begin;"
            cmd.Parameters.AddWithValue("@begin", begin)
        End If

        cmd.ExecuteNonQuery()
        cmd.Dispose()
    End Sub

    ''' <summary>
    ''' Uses its own connection opened with umysqlConString and updates the row for the current
    ''' LoginId.
    ''' </summary>
    Public Sub setRemoteSyncStamp(ByRef stamp As String)
        Dim tcmd As New MySqlClient.MySqlCommand
        Dim tconn As MySqlClient.MySqlConnection

        tconn = openMysql2()
        tcmd.Connection = tconn
        tcmd.CommandText = "update `db_sync` set `serial`=@stamp where `id`=@id;"
        tcmd.Parameters.AddWithValue("@stamp", stamp)
        tcmd.Parameters.AddWithValue("@id", LoginId)
        tcmd.ExecuteNonQuery()
        tcmd.Dispose()
        closeMysql(tconn)
    End Sub

    Public Sub setLocalSyncStamp(ByRef stamp As String)

        Dim tcmd As New SqlServerCe.SqlCeCommand
        tcmd.Connection = lcon
        tcmd.CommandText = "update config set svalue=@stamp where sname='sync_timestamp';"
        tcmd.Parameters.AddWithValue("@stamp", stamp)
        tcmd.ExecuteNonQuery()
        tcmd.Dispose()
    End Sub


    ''' <summary>
    ''' Returns "" in lite mode or when the local read fails, and "0" when the key has no row.
    ''' Callers can therefore tell a missing key from an unavailable database.
    ''' </summary>
    Public Function readConfigValue(ByVal ckey As String) As String
        Dim lcmd As SqlServerCe.SqlCeCommand
        Dim lds As SqlServerCe.SqlCeDataReader

        readConfigValue = ""
        
        
        If RunMode = runmodeType.lite Then Exit Function

        lcmd = New SqlServerCe.SqlCeCommand

        Try
            lcmd.Connection = lcon
            lcmd.CommandText = "select Svalue from config where Sname=@ckey;"
            lcmd.Parameters.AddWithValue("@ckey", ckey)
            lds = lcmd.ExecuteReader
            If lds.Read Then
                readConfigValue = lds(0).ToString()
            Else
                readConfigValue = "0"
            End If
            lds.Close()
            lcmd.Dispose()
        Catch ex As Exception
            'Only the first time, the db is unavailable
            ' Can't access local db first time to change DB_revision, DB_timestamp... etc
            MessageBox.Show(ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' With checkBeforeWrite, the key is looked up first and then updated or inserted. Without it,
    ''' only an update runs, which changes nothing when the key is missing. The reader is closed
    ''' before the write because both use the same command.
    ''' </summary>
    Public Sub writeConfigValue(ByVal ckey As String, ByVal cvalue As String, ByVal checkBeforeWrite As Boolean)
        Dim lcmd As New SqlServerCe.SqlCeCommand
        Dim lds As SqlServerCe.SqlCeDataReader

        lcmd.Connection = lcon
        lcmd.Parameters.AddWithValue("@ckey", ckey)

        If checkBeforeWrite Then
            lcmd.CommandText = "select Svalue from config where Sname=@ckey;"
            lds = lcmd.ExecuteReader
            If lds.Read Then
                lcmd.CommandText = "update config set Svalue=@cvalue where Sname=@ckey;"
            Else
                lcmd.CommandText = "insert into config (Sname,Svalue) values (@ckey,@cvalue);"
            End If
            lds.Close()
        Else
            lcmd.CommandText = "update config set Svalue=@cvalue where Sname=@ckey;"
        End If

        lcmd.Parameters.AddWithValue("@cvalue", cvalue)
        lcmd.ExecuteNonQuery()

        lcmd.Dispose()

    End Sub


    ''' <summary>
    ''' Each item's key is a local table_name under a prompt with key "0". A SQL CE error leaves
    ''' only the prompt in the list.
    ''' </summary>
    Public Sub GetLocalSubjectList(ByRef cb As ComboBox, ByVal prompt As String)
        ' Fetch subject list from subsystems table_info

        Dim s_cmd As New SqlServerCe.SqlCeCommand
        Dim s_ds As SqlServerCe.SqlCeDataReader

        cb.Items.Clear()
        cb.Items.Add(New listboxitem(prompt, "0"))


        s_cmd.Connection = lcon
        s_cmd.CommandText = "SELECT description,table_name FROM table_info where 1=1 order by description;"


        Try
            s_ds = s_cmd.ExecuteReader
            Do While s_ds.Read
                cb.Items.Add(New listboxitem(CStr(s_ds(0)), CStr(s_ds(1))))
            Loop
            s_ds.Close()

        Catch ex As SqlServerCe.SqlCeException
        End Try

        cb.SelectedIndex = 0
    End Sub


    ''' <summary>
    ''' Row 0 of arrdata gives the headings, row 1 gives each column's alignment, and rows 2 up to
    ''' the upper bound are the data. Column 0 is ignored. Cells are written without encoding, so
    ''' markup in them is rendered. tableStyle supplies the opening table tag.
    ''' </summary>
    Public Sub array2html(ByVal txtTitle As String, ByVal fname As String, ByRef arrdata As String(,))
        Dim msg As String
        Dim i As Short
        Dim j As Short
        Dim msgLine As String
        Dim maxRow As Short
        Dim maxCol As Short

        Dim sb As New StringBuilder()

        maxRow = CShort(UBound(arrdata, 1))
        maxCol = CShort(UBound(arrdata, 2))
        sb.Append("<HTML><HEAD><meta http-equiv='Content-Type' content='text/html; charset=utf-8'></head><BODY><CENTER>")

        'Write headings to file
        sb.AppendLine("<h4>" & txtTitle & "</h4>")

        'Write table heading
        sb.Append(tableStyle & vbCrLf & "<tr align='center' bgcolor='#A0A0A0'>")


        For i = 1 To maxCol
            sb.Append("<th align='center'>" & arrdata(0, i) & "</th>")
        Next i
        sb.AppendLine("</tr>")

        For i = 2 To maxRow
            sb.Append("<tr>")
            For j = 1 To maxCol
                sb.Append("<td align='" & arrdata(1, j) & "'>" & arrdata(i, j) & "</td>")
            Next j
            sb.AppendLine("</tr>")
        Next i

        sb.AppendLine("</table>")

        sb.Append("</body></html>")
        System.IO.File.WriteAllText(tmpdir & fname, sb.ToString, System.Text.Encoding.UTF8)


    End Sub

    ''' <summary>
    ''' Returns the student ids on an exam's roster in ascending order, or an empty list when there
    ''' are none. It uses its own connection.
    ''' </summary>
    Public Function getExamUserList(ByVal eid As String) As List(Of String)
        Dim rlst As List(Of String)
        Dim tcon As MySqlClient.MySqlConnection
        Dim tcmd As New MySqlClient.MySqlCommand
        Dim ds As MySqlClient.MySqlDataReader


        rlst = New List(Of String)
        tcon = openMysql1()
        tcmd.Connection = tcon
        tcmd.CommandText = "select `sid` from `exam_rule_user` where `id`=@eid order by `sid` asc;"
        tcmd.Parameters.AddWithValue("@eid", eid)
        ds = tcmd.ExecuteReader
        If ds.HasRows Then
            While ds.Read
                rlst.Add(CType(ds(0), String))
            End While
        End If
        ds.Close()
        tcmd.Dispose()
        closeMysql(tcon)
        getExamUserList = rlst
    End Function

    ''' <summary>
    ''' True when the roster of exam eid contains sid.
    ''' </summary>
    Public Function isInExamUserList(ByRef sid As String, ByVal eid As String) As Boolean
        Dim tcon As MySqlClient.MySqlConnection
        Dim tcmd As New MySqlClient.MySqlCommand

        tcon = openMysql1()
        tcmd.Connection = tcon

        tcmd.CommandText = "select count(*) from `exam_rule_user` where `id`=@eid and `sid`=@sid;"
        tcmd.Parameters.AddWithValue("@eid", eid)
        tcmd.Parameters.AddWithValue("@sid", sid)
        If CInt(tcmd.ExecuteScalar) > 0 Then
            isInExamUserList = True
        Else
            isInExamUserList = False
        End If

        tcmd.Dispose()
        closeMysql(tcon)
    End Function


    ''' <summary>
    ''' Each call returns a new open connection, which the caller closes with closeMysql. After a
    ''' retry, the connection returned is the one from the successful recursive call.
    ''' </summary>
    Public Function openMysql1() As MySqlClient.MySqlConnection

        Dim mysqlcon As New MySqlClient.MySqlConnection
        mysqlcon.ConnectionString = mysqlConString

        Try
            mysqlcon.Open()
        Catch myerror As MySqlException
            If mysqlcon.State = ConnectionState.Open Then
                mysqlcon.Close()
            End If

            ret = MsgBox("資枓庫連線失敗，請先確定網路連線正常後，再按下【重試】鈕!!" & vbCrLf & "或按下【取消鈕】結束程式!!", MsgBoxStyle.RetryCancel Or MsgBoxStyle.Critical, "連線")

            If ret = MsgBoxResult.Cancel Then
                End
            End If
            Return openMysql1()
        End Try

        Return (mysqlcon)

    End Function

    ''' <summary>
    ''' The parameter con hides the shared con connection inside this method, so only the connection
    ''' passed in is closed.
    ''' </summary>
    Public Sub closeMysql(ByRef con As MySqlClient.MySqlConnection)

        Try
            con.Close()
        Catch myerror As MySqlException
            If con.State = ConnectionState.Closed Then
                con.Open()
            End If

            ret = MsgBox("資枓庫連線失敗，請先確定網路連線正常後，再按下【重試】鈕!!" & vbCrLf & "或按下【取消鈕】結束程式!!", MsgBoxStyle.RetryCancel Or MsgBoxStyle.Critical, "連線")

            If ret = MsgBoxResult.Cancel Then
                End
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Works like openMysql1 but uses umysqlConString.
    ''' </summary>
    Public Function openMysql2() As MySqlClient.MySqlConnection

        Dim mysqlcon As New MySqlClient.MySqlConnection
        mysqlcon.ConnectionString = umysqlConString

        Try
            mysqlcon.Open()
        Catch myerror As MySqlException
            If mysqlcon.State = ConnectionState.Open Then
                mysqlcon.Close()
            End If

            ret = MsgBox("資枓庫連線失敗，請先確定網路連線正常後，再按下【重試】鈕!!" & vbCrLf & "或按下【取消鈕】結束程式!!", MsgBoxStyle.RetryCancel Or MsgBoxStyle.Critical, "連線")

            If ret = MsgBoxResult.Cancel Then
                End
            End If
            Return openMysql2()
        End Try

        Return (mysqlcon)

    End Function


End Module
