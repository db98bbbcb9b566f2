Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient

''' <summary>
''' Shows one student feedback row at a time from the `feedback` table together with the question it
''' refers to. The question's owner can edit that question, delete it, replace or remove its
''' attachment, and delete the feedback row. Anyone else gets a read-only view.
''' </summary>
Friend Class FeedBackAdm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Zero-based offset of the displayed feedback row, used as the LIMIT offset in
    ''' Get_New_Question. Command1 and Command2 keep it within 0 to totalupload-1.
    ''' </summary>
    Dim viewno As Short
    ''' <summary>
    ''' Row count taken in FeedBackAdm_Load. rmfeedback_Click lowers it by one after each delete in
    ''' fb mode.
    ''' </summary>
    Dim totalupload As Short
    ''' <summary>
    ''' pid of the question row read from the subject table. Editing, deleting and attachment
    ''' changes all target this pid.
    ''' </summary>
    Dim thispid As Short
    ''' <summary>
    ''' Raw `ans` column. ShowAnswer reads option digits from the second character on, and a leading
    ''' "d" turns _permits_3 on.
    ''' </summary>
    Dim thisans$
    Dim owner_Renamed$
    Dim filter$
    ''' <summary>
    ''' Indexed 1 to 5 to match the option numbers; element 0 is never filled. FeedBackAdm_Load
    ''' wires them, so it must run before any Get_New_Question.
    ''' </summary>
    Dim xAnsOpt(5) As CheckBox
    Dim xOptBody(5) As TextBox

    Private Sub addthis_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles addthis.Click
        Dim Myans As String

        ' The fastadd box skips the confirmation prompt.
        If fastadd.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            If MsgBox("確定要變更題目資料嗎? 題目變更會立即生效!!", MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.Question, "修正題目") = MsgBoxResult.No Then Exit Sub
        End If

        Myans = makeAnswer(Qbody, xOptBody, xAnsOpt, _permits_3.Checked)
        ' An empty result from makeAnswer stops the save with nothing written.
        If Myans.Length = 0 Then Exit Sub

        ' Label3.Tag holds the subject table name (pclass id plus "t") that Get_New_Question
        ' built.
        ModifyDB(Label3.Tag, thispid, (Qbody.Text), _optbody_1.Text, _optbody_2.Text, _optbody_3.Text, _optbody_4.Text, _optbody_5.Text, Myans, _permits_0.CheckState, _permits_2.CheckState)

        ' "pass" makes the next rmfeedback_Click delete without asking. Get_New_Question resets it
        ' to "" on every load.
        rmfeedback.Tag = "pass"   '因為新增題庫時，會自動刪除該問題
        addlog("密碼", "" & LoginId & " 依使用者回應變更題目 " & ToolTip1.GetToolTip(Qbody) & " 內容")
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Rows are ordered by fid descending, so stepping back moves to a newer row. The value is
        ' clamped at 0.
        viewno = viewno - 1
        If viewno < 0 Then
            MsgBox("這是第一道提問!", MsgBoxStyle.Exclamation, "提示")
            viewno = 0
            Exit Sub
        End If
        Get_New_Question(viewno)
    End Sub

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' Moves to an older row. The upper bound is totalupload-1.
        viewno = viewno + 1
        If viewno >= totalupload Then
            MsgBox("這是最後一道提問!", MsgBoxStyle.Exclamation, "提示")
            viewno = viewno - 1
            Exit Sub
        End If
        Get_New_Question(viewno)
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        ' The tooltip holds the table name, the pid and, when an attachment exists, "." plus its
        ' extension, as built in Get_New_Question.
        showpicid = ToolTip1.GetToolTip(Qbody)
        showpic.ShowDialog()
    End Sub

    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        If MsgBox("確定要刪除本試題之附檔嗎?", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "刪除附檔") = MsgBoxResult.No Then Exit Sub

        ' Command4.Tag holds the attachment's extension. Both attachment buttons are disabled once
        ' the file is removed.
        Command4.Enabled = False
        RmImgV2(Label3.Tag, thispid, Command4.Tag, 1)
        Command3.Enabled = False
        MsgBox("成功刪除附檔!", MsgBoxStyle.Information, "刪除附檔")
    End Sub

    Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
        'Handle Link to the answer / reply.
        Dim objCommand2 As New MySql.Data.MySqlClient.MySqlCommand
        Dim objReader As MySql.Data.MySqlClient.MySqlDataReader
        Dim encodedData, auth As String

        ' Label6.Tag is the email stored with the feedback row. Only when it is empty is user_info
        ' checked. A missing row there stops the link and passes the table name plus pid to
        ' add2talk.
        If Label6.Tag = "" Then
            openDB1()
            objCommand2.Connection = con
            objCommand2.CommandText = "select `sid`,`email` from `user_info` where `id`=@id LIMIT 1;"
            ' Get_New_Question appends " -- name" to the id, so the text before the separator is
            ' the user id.
            objCommand2.Parameters.AddWithValue("@id", Split(Luploadid.Text, " -- ")(0))
            objReader = objCommand2.ExecuteReader
            If objReader.HasRows = False Then
                MsgBox("抱歉! 此使用者沒有連絡 email 信箱!", MsgBoxStyle.Exclamation)
                objReader.Close()
                objCommand2.Dispose()
                closeDB1()
                add2talk(Label3.Tag & thispid, 1)
                Exit Sub
            End If
            objReader.Close()
            objCommand2.Dispose()
            closeDB1()
        End If
        ' The table name plus pid is Base64-encoded. For example, table "12t" with pid 5 gives
        ' "12t5", which becomes "MTJ0NQ==".
        encodedData = System.Convert.ToBase64String(System.Text.Encoding.ASCII.GetBytes(Label3.Tag & thispid))
        ' Int(Rnd()*10) is a single digit from 0 to 9. With 7 drawn, the example becomes
        ' "7MTJ0NQ==".
        auth = Int(Rnd() * 10) & encodedData
        openWithDesktop("https://exam.example/feedback.php?f=" & Luploadid.Tag & "&t=" & LoginId & "&u=" & auth)
    End Sub

    Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
        'Change Pic here.
        Command7.Enabled = False
        Dim fname As String = pickAttachment(OpenFileDialog1)
        If fname.Length = 0 Then
            Command7.Enabled = True
            Exit Sub
        End If
        If setAttachment(Label3.Tag, thispid, fname) = False Then
            MsgBox("上傳檔案失敗!!", MsgBoxStyle.Critical, "更換附檔")
            Command7.Enabled = True
            Exit Sub
        End If
        'The old file goes only once the new one is stored; one of the same type was written over, and only its cached copy goes.
        If Command3.Enabled = True Then
            ' Command3 being enabled means an attachment already existed. The check compares the
            ' last three characters of the new name, ignoring case. An old "jpg" replaced by
            ' "photo.JPG" counts as the same type, while "photo.png" removes the old file with
            ' flag 0. A four-letter extension such as "jpeg" compares as "peg".
            If LCase(Command4.Tag) <> LCase(Strings.Right(fname, 3)) Then RmImgV2(Label3.Tag, thispid, Command4.Tag, 0) Else System.IO.File.Delete(tmpdir & Label3.Tag & thispid & "." & Command4.Tag)
        End If
        MsgBox("更換附檔成功!", MsgBoxStyle.Information, "更換附檔")
        Command7.Enabled = True
        ' Reloading the same row refreshes the tooltip, the attachment buttons and Command4.Tag.
        Call Get_New_Question(viewno)
    End Sub

    Private Sub FeedBackAdm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim objCommand1 As New MySql.Data.MySqlClient.MySqlCommand

        ' With no valid mode, the form stays open with nothing loaded. readAll_CheckStateChanged
        ' also re-enters here.
        If feedbackMode = EditfeedbackType.fbunKnown Then
            MsgBox("操作模式不正確!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        '== assign dend object ==
        xAnsOpt(1) = _ansopt_1
        xAnsOpt(2) = _ansopt_2
        xAnsOpt(3) = _ansopt_3
        xAnsOpt(4) = _ansopt_4
        xAnsOpt(5) = _ansopt_5
        xOptBody(1) = _optbody_1
        xOptBody(2) = _optbody_2
        xOptBody(3) = _optbody_3
        xOptBody(4) = _optbody_4
        xOptBody(5) = _optbody_5

        '== set the defined filter ==
        If readAll.CheckState = System.Windows.Forms.CheckState.Checked Then
            filter = "1"
        Else
            filter = "`Tid`=@tid"
        End If

        ' Label4 becomes visible only through isOwner(False).
        Label4.Text = "非本題目擁有者" & Chr(13) & Chr(10) & "僅可唯讀查看"
        viewno = 0 '初始為顯示最新資料且為第一筆
        openDB2()
        objCommand1.Connection = ucon
        objCommand1.CommandText = "SELECT COUNT(*) FROM `feedback` WHERE " & filter & ";"
        objCommand1.Parameters.AddWithValue("@tid", LoginId)
        ' COUNT(*) is converted implicitly to Short under Option Strict Off.
        totalupload = objCommand1.ExecuteScalar
        objCommand1.Dispose()
        closeDB2()
        ' Edit mode shows only the newest matching row, so navigation, the read-all switch and
        ' feedback deletion are disabled here.
        If feedbackMode = EditfeedbackType.fbEdit Then   '只要顯示一筆就好
            readAll.Enabled = False
            Command1.Enabled = False
            Command2.Enabled = False
            rmfeedback.Enabled = False
            Call Get_New_Question(viewno)
        Else
            If totalupload > 0 Then
                ToolStripStatusLabel1.Text = "目前共有 " & totalupload & " 組題目問題反應尚未處理!"
                Call Get_New_Question(viewno)
            Else
                MsgBox("沒有任何與您相關的學生提問資料!", MsgBoxStyle.Exclamation, "提示")
                ' Checking readAll fires CheckStateChanged, which reloads with filter "1". If the
                ' box is already checked, no event fires and the form stays empty.
                readAll.CheckState = System.Windows.Forms.CheckState.Checked
            End If
        End If
    End Sub

    Private Sub Label15_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label15.Click
        openWithDesktop("https://help.example/html/feedback-adm.html")
    End Sub
    Private Sub Qbody_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Qbody.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Negative key codes pass through unchanged.
        If KeyAscii < 0 Then
            Exit Sub
        End If
        ' Enter is dropped so the question text stays on a single line, which matches ModifyDB
        ' stripping line breaks before saving.
        If KeyAscii = 13 Then
            KeyAscii = 0
        End If

        eventArgs.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            '== 這行程式不可缺，若有缺少，已正確完成鍵的動作，會發生不正確聲響
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub quit_this_form_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles quit_this_form.Click
        ' In edit mode, closing also deletes the current feedback row without a prompt. Other
        ' modes show main_Renamed again.
        If feedbackMode = EditfeedbackType.fbEdit Then
            rmfeedback.Tag = "pass"
            Call rmfeedback_Click(rmfeedback, New System.EventArgs())
        Else
            main_Renamed.Visible = True
        End If
        Me.Close()
        ' The mode is reset after closing, so the next opening must set it again, or
        ' FeedBackAdm_Load stops.
        feedbackMode = EditfeedbackType.fbunKnown
    End Sub

    ''' <summary>
    ''' Reads the feedback row over ucon, then the asker's name, the subject and the question over
    ''' con. Label3.Tag goes from the feedback sid, to the pclass id, to the table name. Each failed
    ''' lookup leaves the earlier fields already filled.
    ''' </summary>
    Private Sub Get_New_Question(ByVal no As Short)
        Dim objCommand2 As New MySql.Data.MySqlClient.MySqlCommand
        Dim objReader2 As MySql.Data.MySqlClient.MySqlDataReader
        openDB2()
        objCommand2.Connection = ucon
        ' Offset "no" with count 1 picks a single row. No=0 is the newest and no=2 is the third
        ' newest.
        objCommand2.CommandText = "SELECT * FROM `feedback` where " & filter & " Order By `fid` DESC LIMIT " & no & ",1;"
        objCommand2.Parameters.AddWithValue("@tid", LoginId)
        objReader2 = objCommand2.ExecuteReader()
        ' A row deleted since the count leaves the previous display in place.
        If Not objReader2.Read() Then
            objReader2.Close()
            objCommand2.Dispose()
            closeDB2()
            MsgBox("抱歉! 這道學生提問可能已經被刪除了!", MsgBoxStyle.Exclamation, "問題反應")
            Exit Sub
        End If
        Label3.Tag = Trim(objReader2("sid")) '科目代號
        Label1.Tag = Trim(objReader2("pid")) '題目代號
        Label6.Tag = objReader2("email") '提問者 email
        Label5.Text = "提問時間：" & Module2.ConvertDate(objReader2("date"), "l")
        Luploadid.Text = objReader2("id")
        ' fid is the key that rmfeedback_Click deletes by.
        Luploadid.Tag = objReader2("fid")   '代表資料記錄的唯一鍵值
        Label1.Text = objReader2("descript")
        objReader2.Close()   '### 重要 關閉finish workspace
        closeDB2()

        ' The same command object is reused and its parameters are never cleared. Each query uses
        ' its own parameter name (@id, @pcid, @pid), so the leftover ones do no harm.
        openDB1()
        objCommand2.Connection = con
        objCommand2.CommandText = "select `name` from `user_info` where `id`=@id;"
        objCommand2.Parameters.AddWithValue("@id", Luploadid.Text)
        objReader2 = objCommand2.ExecuteReader
        If objReader2.Read Then
            Luploadid.Text = Luploadid.Text & " -- " & objReader2(0).ToString
        Else
            Luploadid.Text = Luploadid.Text & " -- 沒有姓名資料"
        End If
        objReader2.Close()

        objCommand2.CommandText = "SELECT `pcname`, `pcid` FROM `pclass` where `pcid`=@pcid LIMIT 1;"
        objCommand2.Parameters.AddWithValue("@pcid", Label3.Tag)
        objReader2 = objCommand2.ExecuteReader
        ' A missing subject offers to delete the orphaned feedback row, and display stops there.
        If Not objReader2.Read() Then
            objReader2.Close()
            objCommand2.Dispose()
            closeDB1()
            If MsgBox("抱歉! 相關科目可能已經被刪除了, 是否直接刪除此學生提問?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "問題反應") = MsgBoxResult.Yes Then
                Call rmfeedback_Click(rmfeedback, New System.EventArgs())
            End If
            Exit Sub '## If there is no pcname then quit question display.
        End If
        Label3.Text = objReader2(0)
        Label3.Tag = Trim(objReader2(1).ToString)
        objReader2.Close()
        ' For example, pcid "12" becomes table "12t" and tooltip "12t" plus pid, such as "12t5".
        ' An attachment "jpg" makes the tooltip "12t5.jpg".
        Label3.Tag = Label3.Tag & "t" '一定是 table 科目名稱
        ToolTip1.SetToolTip(Qbody, Trim(Label3.Tag & Label1.Tag))

        objCommand2.CommandText = "SELECT * FROM `" & Label3.Tag & "` where `pid`=@pid LIMIT 1;" '一定是 table 科目名稱
        objCommand2.Parameters.AddWithValue("@pid", Label1.Tag)
        objReader2 = objCommand2.ExecuteReader
        If Not objReader2.Read() Then
            objReader2.Close()
            objCommand2.Dispose()
            closeDB1()
            If MsgBox("抱歉! 這道試題可能已經被刪除了, 是否直接刪除此學生提問?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "問題反應") = MsgBoxResult.Yes Then
                Call rmfeedback_Click(rmfeedback, New System.EventArgs())
            End If
            Exit Sub
        End If
        Qbody.Text = objReader2("question")
        thispid = objReader2("pid")
        _optbody_1.Text = objReader2("op1")
        _optbody_2.Text = objReader2("op2")
        _optbody_3.Text = objReader2("op3")
        _optbody_4.Text = objReader2("op4")
        _optbody_5.Text = objReader2("op5")
        ' An empty `pic` means no attachment, so the view and delete buttons are disabled.
        If Len(objReader2("pic")) = 0 Then
            Command3.Enabled = False
            Command4.Enabled = False
        Else
            ToolTip1.SetToolTip(Qbody, ToolTip1.GetToolTip(Qbody) & "." & objReader2("pic"))
            Command4.Tag = objReader2("pic")
            Command3.Enabled = True
            Command4.Enabled = True
        End If
        thisans = objReader2("ans")

        '== the uid is the id of the teacher ==
        If LoginId = objReader2.GetString("uid") Then
            Call isOwner(True)
        Else
            Call isOwner(False)
        End If
        objReader2.Close()
        objCommand2.Dispose()
        closeDB1()
        ' This order matters: setdefaultpermit clears _permits_3, so the "d" prefix has to be
        ' applied after it.
        Call ShowAnswer()
        Call setdefaultpermit()
        If thisans.StartsWith("d") Then
            _permits_3.Checked = True
        Else
            _permits_3.Checked = False
        End If
        ' Clearing the tag makes a manual delete ask for confirmation again.
        rmfeedback.Tag = ""  '因為新增題庫時，會自動刪除該問題
    End Sub

    Private Sub readAll_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles readAll.CheckStateChanged
        If readAll.CheckState = System.Windows.Forms.CheckState.Checked Then
            filter = "1"
        Else
            filter = "`Tid`=@tid"
        End If
        ' Reloading recounts the rows and restarts from the newest one.
        Call FeedBackAdm_Load(Me, New System.EventArgs())
    End Sub

    Private Sub rmfeedback_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rmfeedback.Click
        Dim objCommand2 As New MySql.Data.MySqlClient.MySqlCommand
        ' Any non-empty tag, which callers set to "pass", skips the confirmation.
        If rmfeedback.Tag = "" Then
            If MsgBox("確定要刪除此【提問資料】嗎？", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "刪除") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If

        objCommand2.CommandText = "DELETE FROM `feedback` WHERE `fid` = @fid LIMIT 1;"   '是 auto incr
        objCommand2.Parameters.AddWithValue("@fid", Luploadid.Tag)
        openDB2()
        objCommand2.Connection = ucon
        objCommand2.ExecuteNonQuery()
        objCommand2.Dispose()
        closeDB2()
        ' Only fb mode steps through rows. Viewing row 2 of 3 and deleting it leaves 2 rows and
        ' clamps viewno to 1. Deleting row 0 keeps viewno at 0, which now shows the next row.
        If feedbackMode = EditfeedbackType.fb Then
            totalupload = totalupload - 1
            ToolStripStatusLabel1.Text = "目前共有 " & totalupload & " 組題目問題反應尚未處理!"
            If totalupload > 0 Then
                If viewno > totalupload - 1 Then viewno = totalupload - 1
                Call Get_New_Question(viewno)
            Else
                MsgBox("系統中已經沒有學生提問資料，將結束本管理介面!", MsgBoxStyle.Information, "審查題目")
                Call quit_this_form_Click(quit_this_form, New System.EventArgs())
            End If
        End If
    End Sub

    Private Sub rmthis_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rmthis.Click
        '== delete this message ==

        If MsgBox("確定要刪除本【試題】嗎? 刪除後無法再救回，請確定!!", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "刪除") = MsgBoxResult.No Then
            Exit Sub
        End If
        '##break; 刪除題目最後步驟要 set rmfedback.tag = "pass" 否則會詢問是否刪除反應，但已經刪除了題目
        rmthis.Tag = Val(Label3.Tag)
        ' When isPidInExam returns True, nothing is deleted.
        If isPidInExam(CShort(rmthis.Tag), thispid, True) Then Exit Sub
        ' RmQuestion removes the question and its attachment. The feedback row is then deleted
        ' without a prompt.
        RmQuestion(thispid, Command4.Tag)
        rmfeedback.Tag = "pass"
        Call rmfeedback.PerformClick()
    End Sub

    Private Sub setdefaultpermit()
        ' Only _permits_0 starts checked, and the answer prefix may set _permits_3 afterwards.
        _permits_0.Checked = True '預設可讓學生自由練習
        _permits_1.Checked = False
        _permits_2.Checked = False
        _permits_3.Checked = False
    End Sub

    Public Sub ShowAnswer()
        Dim i As Byte
        Dim MyAns As Short
        For i = 1 To 5
            xAnsOpt(i).Checked = False
        Next
        ' Every box is cleared first, so an empty answer leaves none checked.
        If Len(thisans) = 0 Then Exit Sub
        ' The first character is skipped. "d135" checks boxes 1, 3 and 5. A non-digit or a digit
        ' outside 1 to 5 shows the message once per such character. A one-character answer checks
        ' nothing.
        For i = 1 To Len(thisans) - 1
            MyAns = CShort(Val(Mid(thisans, 1 + i, 1)))
            If MyAns < 1 Or MyAns > 5 Then
                'message for teacher query.
                MsgBox("抱歉!! 本題沒有答案，請指定答案!!", MsgBoxStyle.Critical, "學生回應管理")
            Else
                xAnsOpt(Val(Mid(thisans, 1 + i, 1))).Checked = True
            End If
        Next
    End Sub

    Private Sub ModifyDB(ByVal tablename As String, ByVal pid As Short, ByRef question As String, ByVal op1 As String, ByVal op2 As String, ByVal op3 As String, ByVal op4 As String, ByVal op5 As String, ByRef ans As String, ByRef s_permit As Byte, ByRef t_permit As Byte)
        '獨立之資料庫子程式
        Dim objCommand As New MySql.Data.MySqlClient.MySqlCommand
        ' Line breaks are removed from the question and every option before saving.
        question = stripCRLF(question)
        op1 = stripCRLF(op1)
        op2 = stripCRLF(op2)
        op3 = stripCRLF(op3)
        op4 = stripCRLF(op4)
        op5 = stripCRLF(op5)
        openDB1()
        objCommand.Connection = con

        ' The question and options are bound as parameters, while `ans` and pid are written into
        ' the statement text. The row is matched by pid within the given table.
        objCommand.CommandText = "update `" & tablename & "` set `question`=@x1, `ans`='" & ans & "',`op1`=@x2,`op2`=@x3,`op3`=@x4,`op4`=@x5,`op5`=@x6 where `pid`='" & pid & "';"
        objCommand.Parameters.AddWithValue("@x1", question)
        objCommand.Parameters.AddWithValue("@x2", op1)
        objCommand.Parameters.AddWithValue("@x3", op2)
        objCommand.Parameters.AddWithValue("@x4", op3)
        objCommand.Parameters.AddWithValue("@x5", op4)
        objCommand.Parameters.AddWithValue("@x6", op5)
        objCommand.ExecuteNonQuery()
        objCommand.Dispose()

        closeDB1()
    End Sub

    Private Function RmQuestion(ByVal pid As Short, ByVal itype As String) As Boolean
        Dim objCommand As New MySql.Data.MySqlClient.MySqlCommand
        ' `usage` rows are removed over ucon, keyed by the numeric prefix of the table name plus
        ' the pid. Then the question row is removed over con, and finally the attachment with flag
        ' 1. The function always returns True.
        objCommand.CommandText = "delete from `usage` where `sid`='" & Val(Label3.Tag) & "' and `pid`='" & pid & "';"   '會刪除相關的 usage
        openDB2()
        objCommand.Connection = ucon
        objCommand.ExecuteNonQuery()
        closeDB2()

        openDB1()
        objCommand.Connection = con
        objCommand.CommandText = "DELETE FROM `" & Label3.Tag & "` WHERE `pid` = '" & pid & "' LIMIT 1;"
        objCommand.ExecuteNonQuery()
        objCommand.Dispose()
        closeDB1()
        RmImgV2(Label3.Tag, pid, itype, 1)
        Return True
    End Function

    ''' <summary>
    ''' Owners get the edit and delete buttons. Non-owners lose them and see Label4. Only the
    ''' non-owner branch touches Command4, so owners keep the state Get_New_Question set from `pic`.
    ''' </summary>
    Private Sub isOwner(ByVal S As Boolean)
        If S Then
            rmthis.Enabled = True
            rmfeedback.Enabled = True
            addthis.Enabled = True
            Command7.Enabled = True
            Label4.Visible = False
        Else
            rmthis.Enabled = False
            rmfeedback.Enabled = False
            addthis.Enabled = False
            Command7.Enabled = False
            Command4.Enabled = False
            Label4.Visible = True
        End If
    End Sub

End Class
