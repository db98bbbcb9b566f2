''' <summary>
''' Database and UI helpers for a question bank. They look up users, rename subjects (pclass) and
''' their units (score) and set their permits, check ownership, create subjects with their own
''' question table, create units, validate question input and attachments, and export a chosen list
''' of questions to HTML or Word. Most methods open the shared connection con with openDB1, run one
''' or more statements through a single MySqlCommand, and release it with closeDB1; isPidInExam
''' opens its own connection instead. New rows are owned by TA_Teacher when isTA is set and by
''' LoginId otherwise, the same choice fnGetRealTid makes. Both exporters read a 2-D array where
''' (0,0) holds the count, (0,s) a table name and (1,s) a pid, and they overwrite (0,s) with the
''' answer string so the answer grid can be written afterwards.
''' </summary>
Module Module3
    '查詢學號對應的系統輸入編號（input_id)
    Public Function sid2id(ByVal sid As String) As String
        ' Returns the id of the first user_info row whose sid matches, or the literal text
        ' "NotFound" when there is none, so callers must test for that sentinel rather than for an
        ' empty string.
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim dr1 As MySql.Data.MySqlClient.MySqlDataReader
        openDB1()
        cmd1.Connection = con     '設定查詢資料
        cmd1.CommandText = "select `id` from `user_info` where `sid`=@sid limit 1;"
        cmd1.Parameters.AddWithValue("@sid", sid)
        dr1 = cmd1.ExecuteReader
        If dr1.Read Then
            sid2id = dr1.Item(0).ToString
        Else
            sid2id = "NotFound"
        End If
        ' The reader is closed before closeDB1 so the shared connection is not handed back with an
        ' open reader on it.
        dr1.Close()
        cmd1.Dispose()
        closeDB1()
    End Function

    ''' <summary>
    ''' 設定科目名稱
    ''' </summary>
    ''' <param name="cid">科目編號</param>
    ''' <param name="name">科目名稱</param>
    Public Sub setSubjectName(ByVal cid As Short, ByVal name As String)
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        openDB1()
        cmd1.Connection = con     '設定查詢資料
        ' The Short cid is embedded as text in the WHERE clause while the free-text name is bound
        ' as @x1; LIMIT 1 means at most one pclass row changes.
        cmd1.CommandText = "UPDATE `pclass` SET `pcname` = @x1 WHERE `pcid` = '" + CStr(cid) + "' LIMIT 1 ;"
        cmd1.Parameters.AddWithValue("@x1", name)
        cmd1.ExecuteNonQuery()
        cmd1.Dispose()
        closeDB1()
    End Sub

    ''' <summary>
    ''' 設定子科目名稱
    ''' </summary>
    ''' <param name="cid">科目編號</param>
    ''' <param name="sid">子科目編號</param>
    ''' <param name="name">子科目名稱</param>
    Public Sub setScoreName(ByVal cid As Short, ByVal sid As Short, ByVal name As String)
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        openDB1()
        cmd1.Connection = con     '設定查詢資料
        ' A unit row needs both pcid and sid to pick it out, because CreateRemoteScore numbers sid
        ' separately inside each subject, so sid 1 exists once per subject.
        cmd1.CommandText = "UPDATE `score` SET `descript` = @x1 WHERE `pcid` = '" + CStr(cid) + "' AND `sid` = '" + CStr(sid) + "' LIMIT 1 ;"
        cmd1.Parameters.AddWithValue("@x1", name)
        cmd1.ExecuteNonQuery()
        cmd1.Dispose()
        closeDB1()
    End Sub
    Public Sub setScorePermit(ByVal cid As Short, ByVal sid As Short, ByVal permit As String)
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        openDB1()
        cmd1.Connection = con     '設定查詢資料
        ' Uses the same two-part key as setScoreName; the permit text is stored in spermit exactly
        ' as given.
        cmd1.CommandText = "UPDATE `score` SET `spermit` = @x1 WHERE `pcid` = '" + CStr(cid) + "' AND `sid` = '" + CStr(sid) + "' LIMIT 1 ;"
        cmd1.Parameters.AddWithValue("@x1", permit)
        cmd1.ExecuteNonQuery()
        cmd1.Dispose()
        closeDB1()
    End Sub
    '檢查是否為科目的擁有者
    Public Function isSubjectOwner(ByVal cid As Short, ByVal uid As String) As Boolean
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim dr1 As MySql.Data.MySqlClient.MySqlDataReader
        openDB1()
        cmd1.Connection = con     '設定查詢資料
        ' The result is True only when the subject row exists and its owner text equals uid; a
        ' missing subject and a different owner both give False.
        cmd1.CommandText = "select `owner` from `pclass` where `pcid`='" + CStr(cid) + "' limit 1;"
        dr1 = cmd1.ExecuteReader
        If dr1.Read Then
            If uid = dr1.Item(0).ToString Then
                isSubjectOwner = True
            Else
                isSubjectOwner = False
            End If
        Else
            isSubjectOwner = False
        End If
        dr1.Close()
        cmd1.Dispose()
        closeDB1()
    End Function

    Public Sub setSubjectPermit(ByVal cid As Short, ByVal permit As String)
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        openDB1()
        cmd1.Connection = con     '設定查詢資料
        ' Same single-row pclass update as setSubjectName, but writing the permit column.
        cmd1.CommandText = "UPDATE `pclass` SET `permit` = @x1 WHERE `pcid` = '" + CStr(cid) + "' LIMIT 1 ;"
        cmd1.Parameters.AddWithValue("@x1", permit)
        cmd1.ExecuteNonQuery()
        cmd1.Dispose()
        closeDB1()
    End Sub
    '檢查是否為子科目的擁有者
    Public Function isScoreOwner(ByVal cid As Short, ByVal sid As Short, ByVal uid As String) As Boolean
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim dr1 As MySql.Data.MySqlClient.MySqlDataReader
        openDB1()
        cmd1.Connection = con     '設定查詢資料
        ' Same ownership test as isSubjectOwner, applied to the score row keyed by both pcid and
        ' sid.
        cmd1.CommandText = "select `owner` from `score` where `pcid`='" + CStr(cid) + "' and `sid`='" + CStr(sid) + "' limit 1;"
        dr1 = cmd1.ExecuteReader
        If dr1.Read Then
            If uid = dr1.Item(0).ToString Then
                isScoreOwner = True
            Else
                isScoreOwner = False
            End If
        Else
            isScoreOwner = False
        End If
        dr1.Close()
        cmd1.Dispose()
        closeDB1()
    End Function

    ''' <summary>
    ''' 新增題庫
    ''' </summary>
    ''' <param name="strSubjectName">題庫名稱</param>
    ''' <returns>新增結果</returns>
    Public Function CreateRemoteTable(ByVal strSubjectName As String) As Boolean
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim dr1 As MySql.Data.MySqlClient.MySqlDataReader
        Dim intLastDBid As Short
        Dim depart As String
        openDB1()
        cmd1.Connection = con     '設定查詢資料
        ' The duplicate check is an exact match on pcname. On a match every resource is released
        ' and False is returned before anything is written.
        cmd1.CommandText = "SELECT `pcid` FROM `pclass` WHERE `pcname`=@x1 LIMIT 1;"     'SQL
        cmd1.Parameters.AddWithValue("@x1", strSubjectName)
        dr1 = cmd1.ExecuteReader()
        If dr1.HasRows Then
            dr1.Close()
            cmd1.Dispose()
            closeDB1()
            MsgBox("本科目名稱已經存在，請由左方下拉式選單選取即可!!", MsgBoxStyle.Critical, "新增科目")
            Return False '離開本sub
        End If
        dr1.Close()
        ' Both branches run the same SQL and differ only in the value bound to @tid. That
        ' parameter, like @x1, stays in the collection and is reused later as the owner and name
        ' in the INSERT.
        If isTA Then
            cmd1.CommandText = "select `dept` from `default_depart` where `id`=@tid;"
            cmd1.Parameters.AddWithValue("@tid", TA_Teacher)
        Else
            cmd1.CommandText = "select `dept` from `default_depart` where `id`=@tid;"
            cmd1.Parameters.AddWithValue("@tid", LoginId)
        End If
        dr1 = cmd1.ExecuteReader
        If dr1.Read Then
            depart = dr1.Item(0).ToString
        Else
            ' A user with no default_depart row gets department "1".
            depart = "1"
        End If
        dr1.Close()
        ' The new pcid is the current maximum plus one. An empty table yields NULL, which becomes
        ' 0, so the first subject gets 1; with a maximum of 41 the new subject is 42.
        cmd1.CommandText = "SELECT max(`pcid`) as newid FROM `pclass` WHERE 1;"     '計算最後的編號
        dr1 = cmd1.ExecuteReader
        dr1.Read()
        If IsDBNull(dr1.Item(0)) Then
            intLastDBid = 0
        Else
            intLastDBid = CShort(dr1.GetInt32(0))
        End If
        dr1.Close()
        ' Only @dept is added here; @x1 (the name) and @tid (the owner) are still bound from the
        ' earlier queries.
        cmd1.Parameters.AddWithValue("@dept", depart)
        If isTA Then
            cmd1.CommandText = "INSERT INTO `pclass` (`pcid`, `pcname`,`owner`,`dept`) VALUES ('" + CStr(intLastDBid + 1) + "',@x1,@tid,@dept);"     'SQL
        Else
            cmd1.CommandText = "INSERT INTO `pclass` (`pcid`, `pcname`,`owner`,`dept`) VALUES ('" + CStr(intLastDBid + 1) + "',@x1,@tid,@dept);"     'SQL
        End If
        cmd1.ExecuteNonQuery() 'End 新增到資料庫
        ' Creates the subject's own question table, named by the new pcid followed by "t", for
        ' example "42t". ans is char(6), enough for a type letter and up to five option digits as
        ' built by makeAnswer, and pic holds the attachment's extension.
        cmd1.CommandText = "CREATE TABLE `" + CStr(intLastDBid + 1) + "t` (`pid` mediumint(8) unsigned NOT NULL auto_increment, `score` tinyint(3) unsigned NOT NULL default '0', `question` varchar(255) NOT NULL default '', `op1` varchar(255) NOT NULL default '', `op2` varchar(255) NOT NULL default '', `op3` varchar(255) NOT NULL default '', `op4` varchar(255) NOT NULL default '', `op5` varchar(255) NOT NULL default '', `ans` char(6) NOT NULL default '', `uid` char(10) NOT NULL default '', `s_permit` tinyint(1) unsigned NOT NULL default '1', `t_permit` tinyint(1) unsigned NOT NULL default '1', `pic` char(5) NOT NULL default '', PRIMARY KEY (`pid`), INDEX (`score`)) ENGINE = MyISAM DEFAULT CHARSET=utf8;" 'SQL
        cmd1.ExecuteNonQuery()
        cmd1.Dispose()
        closeDB1()
        ' This is the only path that returns True; a failed insert or CREATE TABLE raises instead
        ' of returning False.
        Return True
    End Function

    ''' <summary>
    ''' 新增子科目
    ''' </summary>
    ''' <param name="strScoreName">子科目名稱</param>
    ''' <param name="intCid">科目編號</param>
    ''' <returns>新增結果</returns>
    Public Function CreateRemoteScore(ByRef strScoreName As String, ByVal intCid As Short) As Boolean
        Dim intLastSid As Short
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim dr1 As MySql.Data.MySqlClient.MySqlDataReader

        openDB1()
        cmd1.Connection = con     '設定查詢資料
        ' Duplicates are looked for only inside the given subject, so the same unit name may exist
        ' under other subjects.
        cmd1.CommandText = "SELECT `sid` FROM `score` WHERE `pcid`='" + CStr(intCid) + "' and `descript`=@x1 LIMIT 1;"     'SQL
        cmd1.Parameters.AddWithValue("@x1", strScoreName)
        dr1 = cmd1.ExecuteReader()
        If dr1.HasRows Then
            dr1.Close()
            cmd1.Dispose()
            closeDB1()
            MsgBox("本科目範圍已經存在，請由左方下拉式選單選取即可!", MsgBoxStyle.Critical, "新增單元")
            Return False '離開本sub
        End If
        dr1.Close()
        ' Unit ids are numbered per subject as the maximum plus one, starting at 1 when the
        ' subject has no units yet.
        cmd1.CommandText = "SELECT max(`sid`) as intLastSid FROM `score` WHERE `pcid`='" + CStr(intCid) + "';"     '計算最後的編號
        dr1 = cmd1.ExecuteReader
        dr1.Read()
        If IsDBNull(dr1.Item(0)) Then  '最後編號
            intLastSid = 0
        Else
            intLastSid = CInt(dr1.Item(0))
        End If
        dr1.Close()
        ' The owner is chosen as in CreateRemoteTable, and @x1 from the duplicate check is reused
        ' as the description.
        If isTA Then
            cmd1.CommandText = "INSERT INTO `score` (`pcid`, `sid`,`descript`,`owner` ) VALUES ('" + CStr(intCid) + "','" + CStr(intLastSid + 1) + "' ,@x1,@owner);"     'SQL
            cmd1.Parameters.AddWithValue("@owner", TA_Teacher)
        Else
            cmd1.CommandText = "INSERT INTO `score` (`pcid`, `sid`,`descript`,`owner` ) VALUES ('" + CStr(intCid) + "','" + CStr(intLastSid + 1) + "' ,@x1,@owner);"     'SQL
            cmd1.Parameters.AddWithValue("@owner", LoginId)
        End If
        cmd1.ExecuteNonQuery() 'End 新增到資料庫
        CreateRemoteScore = True
        cmd1.Dispose()
        closeDB1()
    End Function

    ''' <summary>
    ''' 匯出題目
    ''' </summary>
    ''' <param name="question">題目setting data format</param>
    ''' <param name="withAns">是否包含答案</param>
    Public Sub question2HTML(ByRef question(,) As String, ByVal withAns As Boolean)
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim dr1 As MySql.Data.MySqlClient.MySqlDataReader
        Dim fname As String
        Dim s As Byte, p As Short
        Dim n1 As Integer
        Dim mediaPath As String
        ' The file name carries month, day, hour, minute and second and is written into tmpdir,
        ' which is joined to it by plain concatenation.
        fname = "examQ-" + Now.ToString("MMddHHmmss") + ".html"
        frm_busy.Show()
        Dim SW1 As System.IO.StreamWriter = System.IO.File.CreateText(tmpdir + fname)
        SW1.WriteLine("<!DOCTYPE html><html lang='zh-Hant-TW'><head><meta charset='utf-8'><link rel='stylesheet' href='https://oes2.example/css/html.css' type='text/css' /></head>")
        SW1.WriteLine("<body><div style='width:95%;margin: 0px auto;text-align:left;font-size:16px;'>")
        openDB1()
        cmd1.Connection = con     '設定查詢資料
        ' The heading uses LoginId's name even when the exporting user is a TA.
        cmd1.CommandText = "select `name` from `user_info` where `id`=@id;"
        cmd1.Parameters.AddWithValue("@id", LoginId)
        dr1 = cmd1.ExecuteReader
        If dr1.Read Then
            SW1.WriteLine("<h2>範例學院       部      班      考       命題老師：" & dr1.Item(0) & " 老師</h2><br/>")
        Else
            SW1.WriteLine("<h2>範例學院       部      班      考       命題老師：</h2><br/>")
        End If
        dr1.Close()
        SW1.WriteLine("<ol>")
        ' The count in question(0,0) is text converted with Val and then CByte, so more than 255
        ' questions raises an overflow here; s is a Byte.
        For s = 1 To CByte(Val(question(0, 0)))
            frm_busy.wait()
            ' Each slot names its own question table, with backticks doubled so the name stays one
            ' quoted identifier; Parameters.Clear drops @id and the previous @pid.
            cmd1.CommandText = "SELECT * FROM `" + Replace(question(0, s), "`", "``") + "` WHERE `pid`=@pid;"
            cmd1.Parameters.Clear()
            cmd1.Parameters.AddWithValue("@pid", question(1, s))
            dr1 = cmd1.ExecuteReader
            If Not dr1.Read() Then
                SW1.WriteLine("<li>本題目已被刪除!!!")
                ' A missing question sets its slot to "0", and Mid("0", 2) later gives an empty
                ' answer cell.
                question(0, s) = "0"
            Else
                SW1.WriteLine("<li>【&nbsp;&nbsp;&nbsp;&nbsp;】" + System.Net.WebUtility.HtmlEncode(Replace(dr1("question"), vbCrLf, "")) + "<br/>")
                If dr1("pic").ToString.Length > 0 Then
                    ' The media name is table name plus pid plus "." plus the stored extension.
                    ' For example table "42t", pid "7" and pic "jpg" give "42t7.jpg", which is
                    ' fetched and then referenced from tmpdir.
                    showpicid = question(0, s) + question(1, s) + "." + dr1("pic").ToString
                    fetchImage(showpicid)
                    mediaPath = tmpdir + showpicid
                    ' Only the "mp3" extension becomes an audio element; every other stored
                    ' extension is written as an image.
                    If dr1("pic").ToString = "mp3" Then
                        SW1.Write("<audio controls><source src='" + mediaPath + "' type='audio/mpeg'>你的瀏覽器不支援MP3檔</audio><br/>")
                    Else
                        SW1.WriteLine("<img src='" + mediaPath + "'/>")
                    End If
                End If
                ' From here the slot holds the answer string instead of the table name; its first
                ' character is the type letter from makeAnswer.
                question(0, s) = dr1("ans")
                If Left(question(0, s), 1) = "f" Then
                    SW1.WriteLine("填充題：______________________")
                    ' For a fill-in question the key becomes "f" plus the op1 text, so the answer
                    ' grid shows the expected words rather than an option number.
                    question(0, s) = "f" & Replace(dr1("op1").ToString, vbCrLf, "")
                Else
                    ' Empty options are skipped; makeAnswer only accepts contiguous options, so
                    ' the printed numbers have no gaps.
                    If dr1.Item("op1").Length > 0 Then SW1.WriteLine("(1)." + System.Net.WebUtility.HtmlEncode(Replace(dr1("op1"), vbCrLf, "")))
                    If dr1.Item("op2").Length > 0 Then SW1.WriteLine(" (2)." + System.Net.WebUtility.HtmlEncode(Replace(dr1("op2"), vbCrLf, "")))
                    If dr1.Item("op3").Length > 0 Then SW1.WriteLine(" (3)." + System.Net.WebUtility.HtmlEncode(Replace(dr1("op3"), vbCrLf, "")))
                    If dr1.Item("op4").Length > 0 Then SW1.WriteLine(" (4)." + System.Net.WebUtility.HtmlEncode(Replace(dr1("op4"), vbCrLf, "")))
                    If dr1.Item("op5").Length > 0 Then SW1.WriteLine(" (5)." + System.Net.WebUtility.HtmlEncode(Replace(dr1("op5"), vbCrLf, "")))
                End If
            End If
            SW1.WriteLine("</li>")
            dr1.Close()
        Next
        SW1.WriteLine("</ol><br/><br/>")
        cmd1.Dispose()
        closeDB1()
        SW1.WriteLine("<br/><br/><br/><hr></br/><div style='font-size:18px;color:white;background-color:blue;width:100%;text-align:center;'>作  答  區</div><br/>")
        '列出作答表
        n1 = CInt(Val(question(0, 0)) \ 10)
        If Val(question(0, 0)) Mod 10 > 0 Then n1 += 1
        SW1.WriteLine("<table class='grid'>")
        For s = 1 To CByte(n1)
            frm_busy.wait()
            SW1.WriteLine("<tr>")
            For j = 1 To 10
                p = CShort((s - 1) * 10 + j)
                SW1.WriteLine("<th>第" & p & "題</th>")
            Next
            SW1.WriteLine("</tr>")
            SW1.WriteLine("<tr>")
            For j = 1 To 10
                p = CShort((s - 1) * 10 + j)
                SW1.WriteLine("<td>&nbsp;</td>")
            Next
            SW1.WriteLine("</tr>")
        Next
        SW1.WriteLine("</table><br/>")
        If withAns Then
            '列出參考解答
            SW1.WriteLine("<br/><br/><br/><hr></br/><div style='font-size:18px;color:white;background-color:blue;width:100%;text-align:center;'>參 考 解 答</div><br/>")
            SW1.WriteLine("<table class='grid'>")
            For s = 1 To CByte(n1)
                frm_busy.wait()
                SW1.WriteLine("<tr>")
                For j = 1 To 10
                    p = CShort((s - 1) * 10 + j)
                    SW1.WriteLine("<th>第" & p & "題</th>")
                Next
                SW1.WriteLine("</tr>")
                SW1.WriteLine("<tr style='text-align:center;'>")
                For j = 1 To 10
                    p = CShort((s - 1) * 10 + j)
                    ' Mid(...,2) drops the type letter: "s3" shows 3, "d124" shows 124, and "f"
                    ' plus text shows the text. Cells go up to n1*10, so the array must be at
                    ' least that wide in its second dimension.
                    SW1.WriteLine("<td>" & System.Net.WebUtility.HtmlEncode(Mid(question(0, p), 2)) & "</td>")
                Next
                SW1.WriteLine("</tr>")
            Next
            SW1.WriteLine("</table><br/>")
        End If
        ' The writer is flushed and closed before openWithDesktop so the viewer opens a complete
        ' file.
        frm_busy.Close()
        SW1.Flush()
        SW1.Close()
        SW1.Dispose()
        openWithDesktop(tmpdir + fname)
        MsgBox("成功匯出題目!", MsgBoxStyle.Information, "匯出題目")
    End Sub

    ''' <summary>
    ''' 取得所有老師的清單
    ''' </summary>
    ''' <param name="ltbox">listbox資料</param>
    Public Sub getTrList(ByRef ltbox As ListBox)
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim dr1 As MySql.Data.MySqlClient.MySqlDataReader
        ltbox.Items.Clear()
        openDB1()
        cmd1.Connection = con     '設定查詢資料
        ' Lists user_info rows with level below 3; each list item shows the name and carries the
        ' id.
        cmd1.CommandText = "select `id`,`name` from `user_info` where `level`<3;"
        dr1 = cmd1.ExecuteReader
        While dr1.Read
            ltbox.Items.Add(New listboxitem(dr1("name").ToString, dr1("id").ToString))
        End While
        dr1.Close()
        cmd1.Dispose()
        closeDB1()
    End Sub

    ''' <summary>
    ''' 取得所有科系資料清單
    ''' </summary>
    ''' <param name="ltbox">listdbox</param>
    Public Sub getDepartList(ByRef ltbox As ListBox)
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim dr1 As MySql.Data.MySqlClient.MySqlDataReader
        ltbox.Items.Clear()
        openDB1()
        cmd1.Connection = con     '設定查詢資料
        cmd1.CommandText = "select `id`,`depart` from `depart` where 1;"
        dr1 = cmd1.ExecuteReader
        While dr1.Read
            ' GetString(1) reads the department name, and the id column goes into the item
            ' unconverted.
            ltbox.Items.Add(New listboxitem(dr1.GetString(1), dr1.Item(0)))
        End While
        dr1.Close()
        cmd1.Dispose()
        closeDB1()
    End Sub

    ''' <summary>
    ''' 檢查本題目是否有被引用於任何試卷中
    ''' </summary>
    ''' <returns>是or否</returns>
    Public Function isPidInExam(ByRef cid As Short, ByRef pid As Short, ByVal key As Boolean) As Boolean
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim dr1 As MySql.Data.MySqlClient.MySqlDataReader
        Dim myCon2 As MySql.Data.MySqlClient.MySqlConnection
        Dim s1 As String
        ' Uses its own connection from openMysql1, closed through closeMysql at the end, rather
        ' than the shared con.
        myCon2 = openMysql1()
        cmd1.Connection = myCon2     '設定查詢資料
        ' A paper stores each pid plus its offset (getPidKey Mod 10, as ExamResult reads it).
        cmd1.CommandText = "select `eid`,`pid` from `exam_data` where `cid`='" + CStr(cid) + "' and `pid` between @pid and @pid+9;"
        ' Candidates are stored pids from pid to pid+9. A row matches when its stored pid minus
        ' its paper's offset equals pid; with pid 50 and getPidKey Mod 10 = 3, a stored 53 gives
        ' 53 - 3 = 50. Mod binds before the subtraction.
        cmd1.Parameters.AddWithValue("@pid", pid)
        dr1 = cmd1.ExecuteReader
        Dim found As Boolean = False
        ' The loop stops on the first match and leaves the reader on that row, so its eid is read
        ' before the reader is closed.
        While Not found AndAlso dr1.Read
            found = (CInt(dr1("pid")) - getPidKey(dr1("eid").ToString) Mod 10 = pid)
        End While
        If Not found Then
            isPidInExam = False
            dr1.Close()
        Else
            ' The paper is found by matching exam_info.date to the eid, and only the first paper's
            ' teacher name and info are added to the message.
            cmd1.CommandText = "select `exam_info`.`info`,`user_info`.`name` from `exam_info` inner join `user_info` on `exam_info`.`uid`=`user_info`.`id` where `exam_info`.`date`=@eid;"
            cmd1.Parameters.AddWithValue("@eid", dr1("eid").ToString)
            dr1.Close()
            dr1 = cmd1.ExecuteReader
            s1 = "抱歉, 本試題被部份試卷引用中, 無法刪除!!"
            If dr1.Read() Then s1 = s1 + vbCrLf + "使用試卷：" + dr1("name").ToString + " - " + dr1("info").ToString
            dr1.Close()
            MsgBox(s1, MsgBoxStyle.Exclamation, "刪除題目")
            ' True means the question is in use and the warning has already been shown to the
            ' user.
            isPidInExam = True
        End If
        cmd1.Dispose()
        closeMysql(myCon2)
    End Function
    Public Function fnGetRealTid() As String
        ' Gives the same owner choice that CreateRemoteTable and CreateRemoteScore use when
        ' inserting rows.
        If isTA Then
            fnGetRealTid = TA_Teacher
        Else
            fnGetRealTid = LoginId
        End If
    End Function
    ''' <summary>
    ''' 檢查題目與答案選項 (題庫管理與新增題目共用), 傳回答案字串: s 單選, d 複選, f 填充 + 正確選項
    ''' </summary>
    ''' <returns>不合格時傳回 ""</returns>
    Public Function makeAnswer(ByVal Qbody As TextBox, ByVal xOptBody() As TextBox, ByVal xAnsOpt() As CheckBox, ByVal multi As Boolean) As String
        Dim Myans As String

        'Check if anything is wrong.
        Qbody.Text = Trim(Qbody.Text)
        If Len(Qbody.Text) = 0 Then
            MsgBox("請先輸入題目本文!", MsgBoxStyle.Critical, "題庫管理")
            Return ""
        End If

        Dim Myoptmost As Byte '有資料的最後選項
        Myans = "" '正確答案
        ' The option and checkbox arrays are read at indexes 1 to 5. Checked indexes are appended
        ' in ascending order, so checking 1 and 3 gives "13".
        For i = 1 To 5
            xOptBody(i).Text = Trim(xOptBody(i).Text)
            If xAnsOpt(i).Checked = True Then
                Myans = Myans & CStr(i)
                If xOptBody(i).Text.Length = 0 Then
                    MsgBox("抱歉! 本題所勾選的答案選項內沒有資料!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "錯誤")
                    Return ""
                End If
            End If
            ' Myoptmost ends as the highest option index that has text, or 0 when no option has
            ' any.
            If xOptBody(i).Text.Length > 0 Then Myoptmost = i
        Next

        ' Every option up to the last filled one must have text; options 1, 2 and 5 filled fail at
        ' 3, while 1 to 3 filled pass.
        For i = 1 To Myoptmost
            If (xOptBody(i).Text.Length = 0) Then
                MsgBox("抱歉! 答案選項必須連續!!" & Chr(13) & Chr(10) & "例如: 可以前三項有資料, 但不能前二項跟最後一項有資料!", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "錯誤")
                Return ""
            End If
        Next

        If Myans.Length = 0 Then
            MsgBox("抱歉，沒有圈選正確答案，請圈選正確答案後再重試一次！", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "警告")
            Return ""
        Else
            ' More than one checked option always makes a multiple-answer "d" string.
            If Myans.Length > 1 Then
                Myans = "d" & Myans '一定是複選題的 check buzz
            Else
                ' With one checked option and an empty option 2, contiguity means the answer is
                ' option 1. It becomes "f1", and op1 is converted to narrow characters.
                If xOptBody(2).Text.Length = 0 Then  'give default answer if there is no option 2.
                    Myans = "f" & Myans
                    xOptBody(1).Text = StrConv(xOptBody(1).Text, VbStrConv.Narrow, 1028)
                Else
                    ' The multi flag marks a single checked option as "d" instead of "s"; results
                    ' look like "s2", "d2", "d13" or "f1".
                    If multi = True Then  'it's a hidden feature.
                        Myans = "d" & Myans
                    Else
                        Myans = "s" & Myans
                    End If
                End If
            End If
        End If
        Return Myans
    End Function
    ''' <summary>
    ''' 選取附檔 (gif, jpg, mp3; 檔名不可有空格; 不超過 1000000 位元組)
    ''' </summary>
    ''' <returns>檔名; 取消或不合格時傳回 ""</returns>
    Public Function pickAttachment(ByVal OpenFileDialog1 As OpenFileDialog) As String
        OpenFileDialog1.Filter = "附檔 (*.gif;*.jpg;*.mp3)|*.gif;*.jpg;*.mp3"
        OpenFileDialog1.InitialDirectory = tmpdir
        OpenFileDialog1.Multiselect = False
        OpenFileDialog1.ReadOnlyChecked = True
        ' A cancelled dialog clears FileName, so the empty check below returns "".
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then OpenFileDialog1.FileName = ""
        OpenFileDialog1.FileName = OpenFileDialog1.FileName.Trim()
        If OpenFileDialog1.FileName.Length = 0 Then
            Return ""
        End If
        If Not System.IO.File.Exists(OpenFileDialog1.FileName) Then
            MsgBox("抱歉~ 檔案不存在!", MsgBoxStyle.Critical, "檔名錯誤")
            Return ""
        End If
        ' A space anywhere in the full path is rejected, not only in the file name.
        If InStr(OpenFileDialog1.FileName, " ") > 0 Then
            MsgBox("抱歉~ 附檔的檔名及路徑不能有空格字元!", MsgBoxStyle.Critical, "檔名錯誤")
            Return ""
        End If
        ' Files larger than MaxImgSize bytes are rejected; a file of exactly that size passes.
        If FileLen(OpenFileDialog1.FileName) > MaxImgSize Then
            MsgBox("抱歉~ 附加檔超過 " & MaxImgSize & " 位元組, 超過限制!", MsgBoxStyle.Critical, "檔案太大")
            Return ""
        End If
        Return OpenFileDialog1.FileName
    End Function

    ''' <summary>
    ''' 上傳附檔並記錄在題目的 pic 欄 (副檔名)
    ''' </summary>
    Public Function setAttachment(ByVal tablename As String, ByVal pid As Short, ByVal fname As String) As Boolean
        ' The upload happens first, and on failure no database change is made.
        If uploadimgV2(tablename, CStr(pid), fname) = False Then Return False
        Dim objCommand2 As New MySql.Data.MySqlClient.MySqlCommand
        openDB1()
        objCommand2.Connection = con
        objCommand2.CommandText = "UPDATE `" & tablename & "` set `pic`=@pic WHERE `pid` = '" & pid & "' LIMIT 1;"
        ' pic stores the last three characters of the file name, for example "jpg" from "a.jpg";
        ' the exporters use it to build the media name and to detect "mp3".
        objCommand2.Parameters.AddWithValue("@pic", Strings.Right(fname, 3))
        objCommand2.ExecuteNonQuery()
        objCommand2.Dispose()
        closeDB1()
        Return True
    End Function

    ''' <summary>
    ''' 匯出題目 through Word: what question2HTML writes, typed into a new Word document that is
    ''' saved in tmpdir and opened.
    ''' </summary>
    ''' <param name="question">題目setting data format</param>
    ''' <param name="withAns">是否包含答案</param>
    Public Sub question2word(ByRef question(,) As String, ByVal withAns As Boolean)
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim dr1 As MySql.Data.MySqlClient.MySqlDataReader
        Dim fname As String
        Dim wApp, wDoc, sel As Object
        Dim s, n1 As Integer
        Dim row As String

        fname = "examQ-" + Now.ToString("MMddHHmmss") + ".doc"
        frm_busy.Show()
        ' Word is driven through late-bound COM objects, and text is typed at the Selection cursor
        ' in order.
        wApp = CreateObject("Word.Application")
        wDoc = wApp.Documents.Add()
        sel = wApp.Selection
        openDB1()
        cmd1.Connection = con
        cmd1.CommandText = "select `name` from `user_info` where `id`=@id;"
        cmd1.Parameters.AddWithValue("@id", LoginId)
        ' ExecuteScalar returns the teacher name; with no matching row it gives Nothing, which
        ' concatenates as an empty name.
        sel.TypeText("範例學院       部      班      考       命題老師：" & cmd1.ExecuteScalar & " 老師")
        sel.TypeParagraph()
        ' Here s is an Integer, so the count is not limited to 255 as in question2HTML.
        For s = 1 To CInt(Val(question(0, 0)))
            frm_busy.wait()
            cmd1.CommandText = "SELECT * FROM `" + Replace(question(0, s), "`", "``") + "` WHERE `pid`=@pid;"
            cmd1.Parameters.Clear()
            cmd1.Parameters.AddWithValue("@pid", question(1, s))
            dr1 = cmd1.ExecuteReader
            If Not dr1.Read() Then
                sel.TypeText(s & ". 本題目已被刪除!!!")
                question(0, s) = "0"
            Else
                sel.TypeText(s & ".【    】" + Replace(dr1("question"), vbCrLf, ""))
                sel.TypeParagraph()
                ' A picture goes into the document; a sound file cannot.
                If dr1("pic").ToString.Length > 0 And dr1("pic").ToString <> "mp3" Then
                    showpicid = question(0, s) + question(1, s) + "." + dr1("pic").ToString
                    fetchImage(showpicid)
                    sel.InlineShapes.AddPicture(tmpdir + showpicid)
                End If
                ' The slot is replaced by the answer string exactly as in question2HTML, with
                ' fill-in keys becoming "f" plus the op1 text.
                question(0, s) = dr1("ans")
                If Left(question(0, s), 1) = "f" Then
                    sel.TypeText("填充題：______________________")
                    question(0, s) = "f" & Replace(dr1("op1").ToString, vbCrLf, "")
                Else
                    For n As Integer = 1 To 5
                        If dr1("op" & n).ToString.Length > 0 Then sel.TypeText(" (" & n & ")." + Replace(dr1("op" & n), vbCrLf, ""))
                    Next
                End If
            End If
            sel.TypeParagraph()
            dr1.Close()
        Next
        cmd1.Dispose()
        closeDB1()
        n1 = CInt(Val(question(0, 0)) \ 10)
        If Val(question(0, 0)) Mod 10 > 0 Then n1 += 1
        ' The answer sheet, then the answers: rows of ten, cells split by tabs.
        For Each part As String In If(withAns, {"作  答  區", "參 考 解 答"}, {"作  答  區"})
            sel.TypeParagraph()
            sel.TypeText(part)
            sel.TypeParagraph()
            For s = 1 To n1
                frm_busy.wait()
                row = ""
                For j = 1 To 10
                    row = row & "第" & ((s - 1) * 10 + j) & "題" & vbTab
                Next
                sel.TypeText(row)
                sel.TypeParagraph()
                row = ""
                For j = 1 To 10
                    ' In the answer sheet the cells are empty but the tabs keep the columns; in
                    ' the answer section Mid drops the type letter, as in the HTML grid.
                    If part <> "作  答  區" Then row = row & Mid(question(0, (s - 1) * 10 + j), 2)
                    row = row & vbTab
                Next
                sel.TypeText(row)
                sel.TypeParagraph()
            Next
        Next
        ' The document is saved as tmpdir plus the .doc name, then closed and Word quit before the
        ' file is opened through the desktop.
        wDoc.SaveAs(tmpdir + fname)
        wDoc.Close()
        wApp.Quit()
        frm_busy.Close()
        openWithDesktop(tmpdir + fname)
        MsgBox("成功匯出題目!", MsgBoxStyle.Information, "匯出題目")
    End Sub
End Module
