Option Strict Off
Option Explicit On
Imports MySql.Data.MySqlClient
Imports System.IO
''' <summary>
''' Form for a teacher's student lists: each list is an `exam_rule_table` row owned by the login id,
''' and its student ids sit in `exam_rule_user` under the list's id. Most buttons act on the list
''' selected in List1. The form also posts notices to a list's students, reports which members have
''' registered, and builds usage statistics from `history` into a temporary HTML page.
''' </summary>
Friend Class exam_user_manage
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Choosing a period here switches the statistics to the "recent days" mode, and the radio
    ''' button's handler enables Combo3 accordingly.
    ''' </summary>
    Private Sub Combo3_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo3.SelectionChangeCommitted
        '勾選統計週期選項
        _Option1_0.Checked = True
    End Sub

    ''' <summary>
    ''' Index 0 is the placeholder entry, so no subject is chosen and no units are loaded.
    ''' </summary>
    Private Sub Combo4_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Combo4.SelectionChangeCommitted
        '讀取科目單元
        If Combo4.SelectedIndex = 0 Then Exit Sub
        ' Fills Combo5 with the units of the chosen subject, keyed by the subject's item key, with
        ' the given text as the first entry.
        GetScoreList_v2(Combo5, CShort(Combo4.SelectedItem.key()), "不分單元(或請選擇想統計的單元...)")
    End Sub

    ''' <summary>
    ''' The dialog is modal, so the load handler runs only after it closes; rerunning it rebuilds
    ''' List1 and resets every statistics combo, so lists added in the dialog appear.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        add_stu_list.ShowDialog()
        exam_user_manage_Load(Me, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Adds one student id to the selected list after checking membership, so the same id is never
    ''' inserted twice into one list.
    ''' </summary>
    Private Sub Command11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command11.Click
        '手動新增一個學號list
        If List1.SelectedIndex < 0 Then Exit Sub
        Dim stuId As String
        stuId = Trim(InputBox("請輸入想要加入名單的學號", "學生名單管理"))
        ' An empty or cancelled InputBox returns an empty string, which ends the action without
        ' touching the database.
        If Len(stuId) = 0 Then Exit Sub
        If isInExamUserList(stuId, List1.SelectedItem.key()) Then
            MsgBox("學號 " & stuId & " 已存在本學生名單中，不可重覆加入!!", MsgBoxStyle.Exclamation, "學生名單管理")
            Exit Sub
        End If
        Dim qcmd As New MySqlCommand
        openDB1()
        qcmd.Connection = con
        qcmd.CommandText = "insert into `exam_rule_user` (`id`,`sid`) values (@id,@sid);"
        ' The list's id comes from the selected List1 item's key, the same key used by every query
        ' on `exam_rule_user`.
        qcmd.Parameters.AddWithValue("@id", List1.SelectedItem.key())
        qcmd.Parameters.AddWithValue("@sid", stuId)
        qcmd.ExecuteNonQuery()
        MsgBox("學號 " & stuId & " 已加入本學生名單中!!", MsgBoxStyle.Information, "學生名單管理")
        qcmd.Dispose()
        closeDB1()
    End Sub

    ''' <summary>
    ''' Removes one student id from the selected list, but only after confirming the id is a member,
    ''' so the user is told when nothing would be deleted.
    ''' </summary>
    Private Sub Command12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command12.Click
        '手動刪除一個學號list
        If List1.SelectedIndex < 0 Then Exit Sub
        Dim stuId As String
        stuId = Trim(InputBox("請輸入想要從本學生名單中移除的學號", "學生名單管理"))
        If Len(stuId) = 0 Then Exit Sub
        If Not isInExamUserList(stuId, List1.SelectedItem.key()) Then
            MsgBox("學號 " & stuId & " 不在本學生名單中，無法移除!!", MsgBoxStyle.Exclamation, "學生名單管理")
            Exit Sub
        End If
        Dim qcmd As New MySqlCommand
        openDB1()
        qcmd.Connection = con
        ' Both id and sid are matched, so only that student's row in this list is removed and
        ' other lists keep the student.
        qcmd.CommandText = "delete from `exam_rule_user` where `id`=@id and `sid`=@sid;"
        qcmd.Parameters.AddWithValue("@id", List1.SelectedItem.key())
        qcmd.Parameters.AddWithValue("@sid", stuId)
        qcmd.ExecuteNonQuery()
        MsgBox("學號 " & stuId & " 已從本學生名單中移除!!", MsgBoxStyle.Information, "學生名單管理")
        qcmd.Dispose()
        closeDB1()
    End Sub

    Private Sub Command13_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command13.Click
        '關閉統計頁面
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sends the notice typed in Text1 to every member of the selected list: one `BBS` row holds
    ''' the message, then one `view_post` row per student links that student to it.
    ''' </summary>
    Private Sub Command14_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command14.Click
        '送出通告
        Dim bid As String
        Dim cmd As New MySqlCommand
        Dim scmd As New MySqlCommand
        Dim dr As MySqlDataReader
        Text1.Text = Trim(Text1.Text)
        ' The 250-character limit is checked on the trimmed text before CR and LF are removed.
        If Len(Text1.Text) > 250 Then
            MsgBox("抱歉! 留言長度超過250個字", MsgBoxStyle.Exclamation, "學生通告")
            Exit Sub

        End If
        Text1.Text = stripCRLF(Text1.Text) '過濾 CR LF 字元
        ' Send and cancel are disabled while the inserts run, so a second click cannot post the
        ' same notice twice.
        Command14.Enabled = False
        Command15.Enabled = False
        cmd.CommandText = "insert into `BBS` (`oid`,`oname`,`list`,`post`,`date`) values (@x0,@x1,@x2,@x3,now());"
        cmd.Parameters.AddWithValue("@x0", LoginId)
        cmd.Parameters.AddWithValue("@x1", loginName)
        ' The `list` column stores the list's display name, not its id.
        cmd.Parameters.AddWithValue("@x2", List1.SelectedItem.Text)
        cmd.Parameters.AddWithValue("@x3", Text1.Text)
        openDB2()
        cmd.Connection = ucon
        cmd.ExecuteNonQuery()
        ' LAST_INSERT_ID is per connection in MySQL, so it must run on the same `ucon` connection
        ' right after the `BBS` insert to return that row's id.
        cmd.CommandText = "select LAST_INSERT_ID() as bid;"
        bid = cmd.ExecuteScalar.ToString
        scmd.CommandText = "select `sid` from `exam_rule_user` where `id`=@id;"
        scmd.Parameters.AddWithValue("@id", List1.SelectedItem.key())
        ' Members are read on the second connection `con` while `cmd` keeps inserting on `ucon`;
        ' an open MySqlDataReader occupies its connection, so the inserts could not share it.
        openDB1()
        scmd.Connection = con
        dr = scmd.ExecuteReader
        Do While dr.Read()
            cmd.CommandText = "insert into `view_post` (`uid`,`bid`) values (@uid,@bid);"
            ' Parameters are cleared on each pass because `cmd` still holds the four `BBS`
            ' parameters, and the previous student's values after the first row.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@uid", dr(0).ToString)
            cmd.Parameters.AddWithValue("@bid", bid)
            cmd.ExecuteNonQuery()
        Loop
        dr.Close()
        scmd.Dispose()
        cmd.Dispose()
        closeDB2()
        closeDB1()
        MsgBox("已成功送出學生通告!!", MsgBoxStyle.Information, "學生通告")
        Command14.Enabled = True
        Command15.Enabled = True
        ' Calling the cancel handler hides the compose frame and turns the other controls back on,
        ' the same as pressing cancel.
        Command15_Click(Command15, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Undoes Command6: it hides Frame2 and re-enables exactly the set of controls that Command6
    ''' disabled.
    ''' </summary>
    Private Sub Command15_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command15.Click
        '取消submit
        Frame2.Visible = False
        Command1.Enabled = True
        Command2.Enabled = True
        Command3.Enabled = True
        Command4.Enabled = True
        Command5.Enabled = True
        Command6.Enabled = True
        Command16.Enabled = True
        Command7.Enabled = True
        Command11.Enabled = True
        Command12.Enabled = True
        Frame1.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens a page showing the status of this user's notices, but only if at least one `BBS` row
    ''' exists for the login id.
    ''' </summary>
    Private Sub Command16_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command16.Click
        '檢視過去通告
        Dim oid As String
        Dim rstr As String
        Dim scmd As New MySqlCommand
        Dim dr As MySqlDataReader
        scmd.CommandText = "select `bid` from `BBS` where `oid`=@oid;"
        scmd.Parameters.AddWithValue("@oid", LoginId)
        openDB2()
        scmd.Connection = ucon
        dr = scmd.ExecuteReader()
        ' Only the first returned bid is used to build the token.
        If dr.Read() Then
            rstr = "958d47r5s4d5g8e4ty7hf4d2as"
            ' The token is one random character of rstr, then the bid, then two more. Rnd()*10
            ' lies in [0,10), and CInt rounds it to an index from 0 to 10, so only the first
            ' eleven characters of rstr can be picked.
            oid = rstr(CInt(Rnd() * 10)) & dr(0).ToString & rstr(CInt(Rnd() * 10)) & rstr(CInt(Rnd() * 10))
            openWithDesktop("https://exam.example/view_post_status.php?u=" & _
                 LoginId & "&s=" & _
                 oid)
        Else
            MsgBox("抱歉，系統中沒有您所發佈的通告資料!", MsgBoxStyle.Exclamation, "管理通告")
        End If
        dr.Close()
        scmd.Dispose()
        closeDB2()
    End Sub

    ''' <summary>
    ''' Deletes the selected list after two confirmations. Exams that use the list get their `auth`
    ''' reset first, then the member rows and the list row are removed.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        '刪除整份名單
        If List1.SelectedIndex < 0 Then Exit Sub
        Dim qcmd As New MySqlCommand
        Dim dr As MySqlDataReader
        If MsgBox("確定要刪除本份學生名單嗎?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "刪除名單") = MsgBoxResult.No Then Exit Sub

        ' Command2.Tag serves as a text buffer: the warning header comes first, and each affected
        ' exam's `info` is appended as a line.
        Command2.Tag = "請注意! 目前尚有以下試卷使用本名單。" & vbCrLf & _
            "如果刪除本名單將會把以下試卷轉成使用認證碼方式進行考試，確定要刪除嗎?" & vbCrLf & _
            "----------------------------" & vbCrLf
        ' `exam_info`.`auth` holds the id of the list an exam uses, so this finds every exam that
        ' depends on the list being deleted.
        qcmd.CommandText = "select `info` from `exam_info` where `auth`=@id;"
        qcmd.Parameters.AddWithValue("@id", List1.SelectedItem.key())
        openDB1()
        qcmd.Connection = con
        dr = qcmd.ExecuteReader()
        If dr.HasRows() Then
            Do While dr.Read
                Command2.Tag = Command2.Tag & dr("info").ToString & vbCrLf
            Loop
            dr.Close()
            If Len(Command2.Tag) > 0 Then
                ' Answering No here closes the connection and leaves the exams, the members and
                ' the list untouched.
                If MsgBox(Command2.Tag, MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "刪除名單") = MsgBoxResult.No Then closeDB1() : Exit Sub
                ' Per the warning text, setting `auth` to '0' turns those exams over to
                ' authorization-code mode; the @id parameter added above is reused by this and the
                ' later deletes.
                qcmd.CommandText = "update `exam_info` set `auth`='0' where `auth`=@id;"
                qcmd.ExecuteNonQuery()
            End If
        Else
            dr.Close()
        End If

        ' Members are deleted before the list row, both matched by the same @id.
        qcmd.CommandText = "delete from `exam_rule_user` where `id`=@id;"
        qcmd.ExecuteNonQuery()
        qcmd.CommandText = "delete from `exam_rule_table` where `id`=@id;"
        qcmd.ExecuteNonQuery()
        qcmd.Dispose()
        closeDB1()
        MsgBox("成功刪除學生名單!", MsgBoxStyle.Information, "刪除名單")
        ' The entry is removed from List1 only after the database deletes have run.
        List1.Items.RemoveAt(List1.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Renames the selected list; the InputBox starts with the current name, and an unchanged or
    ''' empty answer exits without a query.
    ''' </summary>
    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        '修改名單標題
        If List1.SelectedIndex < 0 Then Exit Sub
        Command3.Tag = Trim(InputBox("請輸入新名單列表名稱", "更改名稱", List1.Text))
        If Command3.Tag = List1.Text Or Len(Command3.Tag) = 0 Then Exit Sub

        Dim qcmd As New MySqlCommand

        qcmd.CommandText = "update `exam_rule_table` set `des`=@x1 where `id`=@id;"
        qcmd.Parameters.AddWithValue("@x1", Command3.Tag.ToString)
        qcmd.Parameters.AddWithValue("@id", List1.SelectedItem.key())
        openDB1()
        qcmd.Connection = con
        qcmd.ExecuteNonQuery()
        qcmd.Dispose()
        closeDB1()
        ' Changing the item's text alone does not make a ListBox repaint. Inserting the same
        ' object again and removing one copy forces a redraw, and since both entries are the same
        ' object, one entry with the new name remains.
        List1.SelectedItem.text = Command3.Tag.ToString
        List1.Items.Insert(List1.SelectedIndex, List1.SelectedItem)
        List1.Items.RemoveAt(List1.SelectedIndex)
    End Sub

    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        '關閉名單管理頁面
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes the registration report for the selected list and opens it. The form stays hidden
    ''' while the file is being written.
    ''' </summary>
    Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
        '檢視學生註冊帳號
        If List1.SelectedIndex < 0 Then Exit Sub
        Me.Hide()
        checkUserStatus("sid-reg-list.htm")
        MsgBox("學生註冊情況已成功匯出!", MsgBoxStyle.Information, "學生註冊情況")
        openWithDesktop(tmpdir & "sid-reg-list.htm")
        Me.Show()
    End Sub

    ''' <summary>
    ''' Opens the notice composer for the selected list and disables every other action, so the
    ''' target list cannot change while a message is written.
    ''' </summary>
    Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
        '送出學生通告留言
        If List1.SelectedIndex < 0 Then Exit Sub
        Frame2.Visible = True
        Command1.Enabled = False
        Command2.Enabled = False
        Command3.Enabled = False
        Command4.Enabled = False
        Command5.Enabled = False
        Command6.Enabled = False
        Command16.Enabled = False
        Command7.Enabled = False
        Command11.Enabled = False
        Command12.Enabled = False
        Frame1.Enabled = False
        Label8.Text = "留言給 " & List1.SelectedItem.Text & " 的學生"

    End Sub

    ''' <summary>
    ''' Toggles the window between a short height that stops just above Frame1 and a tall height
    ''' that shows the whole statistics frame. The current height against Frame1.Bottom tells which
    ''' state applies.
    ''' </summary>
    Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
        '顯示使用統計父視窗
        ' the window's height is the statistics frame's, as the fonts scale it
        If Me.ClientSize.Height < Frame1.Bottom Then
            Me.ClientSize = New Size(Me.ClientSize.Width, Frame1.Bottom + 4)
            Command7.Text = "隱藏統計<"
        Else
            Me.ClientSize = New Size(Me.ClientSize.Width, Frame1.Top - 1)
            Command7.Text = "使用統計>"
        End If
    End Sub

    ''' <summary>
    ''' Builds the usage report. It checks the inputs, reads the list's student ids, builds two
    ''' WHERE fragments from the options, then runs one summary query and one detail query per
    ''' student and writes the results to usage.htm.
    ''' </summary>
    Private Sub Command8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command8.Click
        '檢查是否有選取科目
        If _Option1_0.Checked = True Then
            If Combo3.SelectedIndex = 0 Then
                MsgBox("請指定合適的「統計週期」!", MsgBoxStyle.Exclamation, "錯誤")
                Combo3.Focus()
                Exit Sub
            End If
        Else
            If DTPicker1.Value >= DTPicker2.Value Then
                MsgBox("抱歉~~查詢開始時間必須小於截止時間!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        If Combo4.SelectedIndex = 0 Then
            MsgBox("請指定欲統計的「科目名稱」!", MsgBoxStyle.Exclamation, "錯誤")
            Combo4.Focus()
            Exit Sub
        End If
        '檢查是否有練習題目數量下限
        If Combo1.SelectedIndex = 0 Then
            MsgBox("請指定「題目數量下限」!", MsgBoxStyle.Exclamation, "錯誤")
            Combo1.Focus()
            Exit Sub
        End If
        '分析資料
        Dim sitm() As String
        Dim scnt, i As Integer
        Dim qcmd As New MySqlCommand
        Dim ucmd As New MySqlCommand
        Dim usr, ur As MySqlDataReader
        Dim sw As StreamWriter
        Dim smin As Int16
        Me.Hide()
        frm_busy.Show()
        qcmd.CommandText = "select count(*) from `exam_rule_user` where `id`=@id ;"
        qcmd.Parameters.AddWithValue("@id", List1.SelectedItem.key())
        openDB1()
        qcmd.Connection = con
        scnt = qcmd.ExecuteScalar()
        ' With an empty list the busy form is closed and this form is shown again before exiting,
        ' so the screen is restored.
        If scnt = 0 Then
            qcmd.Dispose()
            closeDB1()
            MsgBox("該名單內沒有學生資料", MsgBoxStyle.Exclamation, "錯誤")
            frm_busy.Close()
            Me.Show()
            Exit Sub
        End If
        ' The array gets indexes 0 to scnt. Ids are stored from index 1 on, matching the 1-based
        ' loop further down, so index 0 is not used.
        ReDim sitm(scnt)
        qcmd.CommandText = "select `sid` from `exam_rule_user` where `id`=@id order by `sid` asc;"
        usr = qcmd.ExecuteReader
        ' Command8.Tag is the write index while ids are read, then holds the student count that
        ' bounds the report loop.
        Command8.Tag = 1
        Do While usr.Read()
            frm_busy.wait()
            sitm(CInt(Command8.Tag)) = usr(0).ToString
            Command8.Tag = CInt(Command8.Tag) + 1
        Loop
        Command8.Tag = scnt
        usr.Close()

        closeDB1()
        sw = My.Computer.FileSystem.OpenTextFileWriter(tmpdir & "usage.htm", False)
        sw.WriteLine("<HTML><HEAD><meta http-equiv='Content-Type' content='text/html; charset=utf-8'></head><BODY>")
        frm_busy.wait()
        If _Option1_0.Checked = True Then

            If Combo2.SelectedIndex > 0 Then
                sw.WriteLine("<h3>" & Combo3.Text & " 內，練習 " & Combo4.Text & "，題數 " & _
                              Combo1.Text & "(含)以上，分數最高的 " & _
                              Combo2.Text & "</h3>")
            Else
                sw.WriteLine("<h3>" & Combo3.Text & " 內，練習 " & Combo4.Text & "，題數 " & _
                              Combo1.Text & "(含)以上的使用記錄</h3>")
            End If
        Else
            If Combo2.SelectedIndex > 0 Then
                sw.WriteLine("<h3>" & DTPicker1.Value.ToString("yyyy-MM-dd 00:00") & " 至 " & _
                             DTPicker2.Value.ToString("yyyy-MM-dd 23:59") & " 間，練習 " & _
                             Combo4.Text & "，題數 " & Combo1.Text & "(含)以上，分數最高的 " & _
                             Combo2.Text & "</h3>")
            Else
                sw.WriteLine("<h3>" & DTPicker1.Value.ToString("yyyy-MM-dd 00:00") & " 至 " & _
                             DTPicker2.Value.ToString("yyyy-MM-dd 23:59") & " 間，練習 " & _
                             Combo4.Text & "，題數 " & Combo1.Text & "(含)以上的使用記錄</h3>")
            End If
        End If
        If Combo5.SelectedIndex > 0 Then
            sw.WriteLine("<h4>練習包含單元「" & Combo5.Text & " 」的使用記錄</h4>")
        Else
            sw.WriteLine("<h4>練習包含任一單元的使用記錄</h4>")
        End If
        sw.WriteLine("<ul type=number>")
        ' Combo4.Tag holds the subject condition. When a unit is chosen, the condition also keeps
        ' only rows whose `score` text contains the unit key.
        If Combo5.SelectedIndex = 0 Then
            Combo4.Tag = "`history`.`subject`='" & Combo4.SelectedItem.key & "'"
        Else
            Combo4.Tag = "`history`.`subject`='" & _
                Combo4.SelectedItem.key & "' and `history`.`score` LIKE '%" & _
                Combo5.SelectedItem.key & "%'"

        End If
        ' Combo3.Tag becomes the condition for the summary query and Combo2.Tag the condition for
        ' the detail query. Both share the date, subject and minimum-quantity tests.
        If _Option1_0.Checked = True Then
            ' DATE_SUB on CURDATE gives a date, and +0 turns it into an eight-digit year-month-day
            ' number, which is compared with the first eight characters of `date`. With key 7,
            ' rows from the last seven days up to today are kept.
            Combo3.Tag = "DATE_SUB(CURDATE(),INTERVAL " & _
                Combo3.SelectedItem.key & " DAY)+0 <= left(`history`.`date`,8) and " & _
                 Combo4.Tag & _
                " and `quantity` >=" & Val(Combo1.Text) & ";"
            ' With a top-N choice, the detail rows are the N highest `degree` values. Otherwise
            ' all matching rows are listed in `ser` order.
            If Combo2.SelectedIndex > 0 Then
                Combo2.Tag = "DATE_SUB(CURDATE(),INTERVAL " & _
                    Combo3.SelectedItem.key & " DAY)+0 <= left(`date`,8) and " & _
                     Combo4.Tag & _
                    " and `quantity` >=" & Val(Combo1.Text) & _
                     " order by `degree` DESC limit " & Val(Combo2.Text) & ";"
            Else
                Combo2.Tag = "DATE_SUB(CURDATE(),INTERVAL " & _
                    Combo3.SelectedItem.key & " DAY)+0 <= left(`date`,8) and " & _
                     Combo4.Tag & _
                    " and `quantity` >=" & Val(Combo1.Text) & " order by `ser` ASC;"
            End If
        Else
            ' In range mode `date` is compared as a 14-digit number. The start uses the picked
            ' hour and minute with seconds 00, and the end is always 23:59:59 of the end day.
            Combo3.Tag = Format(DTPicker1.Value, "yyyyMMddHHmm00") & " <= `date` and " & _
                Format(DTPicker2.Value, "yyyyMMdd235959") & ">= `date` and " & _
                Combo4.Tag & _
                " and `quantity` >=" & Val(Combo1.Text) & ";"
            If Combo2.SelectedIndex > 0 Then
                Combo2.Tag = Format(DTPicker1.Value, "yyyyMMddHHmm00") & " <= `date` and " & _
                   Format(DTPicker2.Value, "yyyyMMdd235959") & ">= `date` and " & _
                  Combo4.Tag & _
                    " and `quantity` >=" & Val(Combo1.Text) & _
                     " order by `degree` DESC limit " & Val(Combo2.Text) & ";"
            Else
                Combo2.Tag = Format(DTPicker1.Value, "yyyyMMddHHmm00") & " <= `date` and " & _
                    Format(DTPicker2.Value, "yyyyMMdd235959") & ">= `date` and " & _
                    Combo4.Tag & _
                    " and `quantity` >=" & Val(Combo1.Text) & " order by `ser` ASC;"
            End If
        End If

        openDB2()
        ucmd.Connection = ucon
        ' Runs once per stored student id, with index 1 up to the count saved in Command8.Tag.
        For i = 1 To CInt(Command8.Tag)
            frm_busy.wait()
            ucmd.CommandText = "select count(*) as total, avg(`quantity`) as quan, avg(`degree`) as deg from `history`  where `id`=@sid and " & Combo3.Tag
            ' `ucmd` is reused for every student, so the old @sid is cleared before the new one is
            ' added. The detail query below then uses the same parameter.
            ucmd.Parameters.Clear()
            ucmd.Parameters.AddWithValue("@sid", sitm(i))
            ur = ucmd.ExecuteReader
            ur.Read()
            ' count(*) always returns one row, so Read succeeds. A total of 0 means no practice
            ' met the conditions, and the student gets a one-line "no records" item.
            If CInt(ur("total")) > 0 Then
                sw.WriteLine("<li>" & System.Net.WebUtility.HtmlEncode(sitm(i)) & " 期間單次練習 " & Combo1.Text & "(含)以上共 " & ur("total").ToString & " 次，平均題目數量 " & Math.Round(CInt(ur("quan"))) & " 題，平均得分 " & Math.Round(CInt(ur("deg"))) & " 分</li>")
                ur.Close()
                ucmd.CommandText = "select `date`,`mode`,`quantity`, `degree` from `history` where `id`=@sid and " & Combo2.Tag
                ur = ucmd.ExecuteReader
                sw.WriteLine(tableStyle)
                sw.WriteLine("<tr BGCOLOR='#CCCCCC' align='center'><td>日　期</td><td>使用模式</td><td>題數</td><td>得分</td></tr>")
                smin = 0
                Do While ur.Read
                    sw.WriteLine("<tr align=center><td>" & ConvertDate(ur("date").ToString, "s") & "</td><td>" & ur("mode") & "</td><td align=right>" & ur("quantity") & " 題</td><td align=right>" & Math.Round(CInt(ur("degree"))) & " 分</td></tr>")
                    ' smin adds up the rounded scores of the rows listed in the table.
                    smin = smin + Math.Round(CInt(ur("degree")))
                Loop
                If Combo2.SelectedIndex > 0 Then
                    ' The sum is divided by N from Combo2 to give the top-N average. For example,
                    ' N=3 with scores 90, 80 and 70 gives 240/3 = 80.
                    smin = smin / Val(Combo2.Text)
                    sw.WriteLine("<tr align=center><td BGCOLOR=#CCCCCC colspan=3>分數最高 " & _
                                 Val(Combo2.Text) & " 次之平均</td><td align=right>" & _
                                 Math.Round(smin) & " 分</td></tr>")

                End If
                sw.WriteLine("</table>")
            Else
                sw.WriteLine("<li>" & System.Net.WebUtility.HtmlEncode(sitm(i)) & " 期間內沒有單次練習 " & Combo1.Text & "(含)以上的記錄</li>")
            End If
            ' This one Close serves both branches: the summary reader in the no-records case and
            ' the detail reader otherwise.
            ur.Close()
        Next
        sw.WriteLine("</ul>")
        sw.WriteLine("</body></html>")
        sw.Close()
        qcmd.Dispose()
        ucmd.Dispose()
        closeDB2()


        frm_busy.Close()
        openWithDesktop(tmpdir & "usage.htm")
        Me.Show()
    End Sub

    ''' <summary>
    ''' Runs the same checks as Command8 and also requires a top-N choice, then opens toExcel2 as a
    ''' modal dialog.
    ''' </summary>
    Private Sub Command9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command9.Click
        '檢查是否有選取科目
        If _Option1_0.Checked = True Then
            If Combo3.SelectedIndex = 0 Then
                MsgBox("請指定合適的「統計週期」!", MsgBoxStyle.Exclamation, "錯誤")
                Combo3.Focus()
                Exit Sub
            End If
        Else
            If DTPicker1.Value >= DTPicker2.Value Then
                MsgBox("抱歉~~查詢開始時間必須小於截止時間!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        End If
        If Combo4.SelectedIndex = 0 Then
            MsgBox("請指定欲統計的「科目名稱」!", MsgBoxStyle.Exclamation, "錯誤")
            Combo4.Focus()
            Exit Sub
        End If
        '檢查是否有練習題目數量下限
        If Combo1.SelectedIndex = 0 Then
            MsgBox("請指定「題目數量下限」!", MsgBoxStyle.Exclamation, "錯誤")
            Combo1.Focus()
            Exit Sub
        End If
        If Combo2.SelectedIndex = 0 Then
            MsgBox("要匯出使用統計到成績冊，須指定「最高分之 N 次成績」!", MsgBoxStyle.Exclamation, "錯誤")
            Exit Sub
        End If

        toExcel2.ShowDialog() '呼叫匯出分數視窗
    End Sub

    ''' <summary>
    ''' Picking a date switches the statistics to custom-range mode, matching how choosing a period
    ''' in Combo3 selects period mode.
    ''' </summary>
    Private Sub DTPicker1_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DTPicker1.ValueChanged
        _Option1_1.Checked = True
    End Sub

    Private Sub DTPicker2_Change(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles DTPicker2.ValueChanged
        _Option1_1.Checked = True
    End Sub

    ''' <summary>
    ''' Rebuilds List1 from the lists owned by the login id, newest id first, and resets every
    ''' statistics input to its placeholder. Command1 calls this again after adding lists.
    ''' </summary>
    Private Sub exam_user_manage_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim qcmd As New MySqlCommand
        Dim dr As MySqlDataReader
        List1.Items.Clear()
        qcmd.CommandText = "select `id`,`des` from `exam_rule_table` where `uid`=@uid order by `id` DESC;"
        qcmd.Parameters.AddWithValue("@uid", LoginId)
        openDB1()
        qcmd.Connection = con
        dr = qcmd.ExecuteReader()
        Do While dr.Read()
            List1.Items.Add(New listboxitem(dr("des").ToString, dr("id").ToString))
        Loop
        dr.Close()
        qcmd.Dispose()
        closeDB1()
        ' The first list is selected when any exist. Statistics stay unavailable for a user with
        ' no lists.
        If List1.Items.Count > 0 Then
            List1.SelectedIndex = 0
            Command7.Enabled = True
        Else
            Command7.Enabled = False
        End If
        GetSubjectList_v3(Combo4, "請選擇欲統計的科目...", 0, True, False)

        Combo5.Items.Clear()
        Combo5.Items.Add(New ComboboxItem("請選擇想統計的單元...", 0))

        Combo3.Items.Clear()
        ' Each period item's value is a day count, used as the INTERVAL in Command8's date
        ' condition. Index 0 is the placeholder that the checks reject.
        Combo3.Items.Add(New ComboboxItem("請選擇統計範圍...", 0))
        Combo3.Items.Add(New ComboboxItem("最近一天", 1))
        Combo3.Items.Add(New ComboboxItem("最近三天", 3))
        Combo3.Items.Add(New ComboboxItem("最近七天", 7))
        Combo3.Items.Add(New ComboboxItem("最近十五天", 15))
        Combo3.Items.Add(New ComboboxItem("最近一個月", 30))
        Combo3.Items.Add(New ComboboxItem("最近二個月", 60))
        Combo3.Items.Add(New ComboboxItem("最近三個月", 90))
        Combo3.Items.Add(New ComboboxItem("最近四個月", 120))

        Combo5.SelectedIndex = 0
        Combo1.SelectedIndex = 0
        Combo2.SelectedIndex = 0
        Combo3.SelectedIndex = 0
        ' Both pickers start at today, so range mode fails its start-before-end check until the
        ' user changes one of them.
        DTPicker1.Value = Today
        DTPicker2.Value = Today
    End Sub

    Private Sub Label6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label6.Click
        '顯示幫助頁面
        openWithDesktop("https://help.example/html/manstulist.html")
    End Sub
    ''' <summary>
    ''' Writes an HTML table of the selected list's members to tmpdir plus fname. A left join on
    ''' `user_info` keeps students who have no account, and their name comes back as DBNull.
    ''' </summary>
    Private Sub checkUserStatus(ByVal fname As String)
        Dim qcmd As New MySqlCommand
        Dim usr As MySqlDataReader
        Dim sw As StreamWriter
        frm_busy.Show()
        sw = My.Computer.FileSystem.OpenTextFileWriter(tmpdir & fname, False)
        qcmd.CommandText = "select count(*) from `exam_rule_user` where `id`=@id;"
        qcmd.Parameters.AddWithValue("@id", List1.SelectedItem.key())
        openDB1()
        qcmd.Connection = con
        frm_busy.wait()
        sw.WriteLine("<HTML><HEAD><title>" & System.Net.WebUtility.HtmlEncode(List1.Text) & "帳號註冊情況</title><meta http-equiv='Content-Type' content='text/html; charset=utf-8'></head><BODY>")
        ' The member count is taken with ExecuteScalar before the reader opens, since the same
        ' command and connection serve both queries.
        sw.WriteLine("「" & System.Net.WebUtility.HtmlEncode(List1.Text) & "」名單註冊狀況如下(名單共有 " & CInt(qcmd.ExecuteScalar()) & " 筆資料)<P>")

        ' Command5.Tag holds the serial number shown in the first column and goes up by one per
        ' member.
        Command5.Tag = 1
        sw.WriteLine("<table border=2 style='border-collapse: collapse' cellpadding=2 cellspacing=1 bordercolorlight=#FF0000>")
        sw.WriteLine("<tr bgcolor=#A0A0A0 align='center'><td>序號</td><td>學號</td><td>註冊姓名</td><td>帳號建立時間</td><td>最後使用時間</td></tr>")
        qcmd.CommandText = "select a.`sid`,b.`name`,b.`regdate` from `exam_rule_user` as a left join `user_info` as b on a.`sid`=b.`sid` where a.`id`=@id order by a.`sid` asc;"
        usr = qcmd.ExecuteReader
        Do While usr.Read
            frm_busy.wait()
            ' A null name means no `user_info` row matched the sid, so the row is shown red and
            ' marked unregistered with blank dates.
            If IsDBNull(usr("name")) Then
                sw.WriteLine("<tr bgcolor=#FF0000><td align='right'>" & Command5.Tag & "</td><td>" & System.Net.WebUtility.HtmlEncode(usr("sid").ToString) & "</td><td>未註冊</td><td> </td><td> </td></tr>")
            Else
                sw.WriteLine("<tr><td align='right'>" & Command5.Tag & "</td><td>" & System.Net.WebUtility.HtmlEncode(usr("sid").ToString) & "</td><td>" & System.Net.WebUtility.HtmlEncode(usr("name").ToString) & "</td><td>" & ConvertDate(CStr(usr("regdate")), "L") & "</td><td> </td></tr>")
            End If
            Command5.Tag = CDbl(Command5.Tag) + 1
        Loop
        usr.Close()
        qcmd.Dispose()
        closeDB1()
        frm_busy.wait()
        sw.WriteLine("</table></body></html>")
        sw.Close()
        frm_busy.Close()
    End Sub

    ''' <summary>
    ''' Enables Combo3 in period mode and the two pickers in range mode.
    ''' </summary>
    Private Sub _Option1_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Option1_0.CheckedChanged
        ' Exits until the control's handle exists, so changes to Checked made during form setup do
        ' not toggle the other controls.
        If Not _Option1_0.IsHandleCreated Then Exit Sub
        If _Option1_0.Checked Then
            Combo3.Enabled = True
            DTPicker1.Enabled = False
            DTPicker2.Enabled = False
        Else
            Combo3.Enabled = False
            DTPicker1.Enabled = True
            DTPicker2.Enabled = True
        End If
    End Sub
End Class
