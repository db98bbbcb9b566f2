Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Net
Imports MySql.Data.MySqlClient
Partial Class useradm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Student-number prefix for the usage statistics (Command8); "*" means all students.
    ''' </summary>
    Friend WithEvents Text1 As System.Windows.Forms.TextBox
    Friend WithEvents SSTab1 As System.Windows.Forms.TabControl
    Friend WithEvents _SSTab1_TabPage0 As System.Windows.Forms.TabPage
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents Tname As System.Windows.Forms.TextBox
    Friend WithEvents Tid As System.Windows.Forms.TextBox
    Friend WithEvents Ttel As System.Windows.Forms.TextBox
    Friend WithEvents Temail As System.Windows.Forms.TextBox
    Friend WithEvents Tsid As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents regdate As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Level given to a registration when it is passed; each item's key is the level value.
    ''' </summary>
    Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Frame7 As System.Windows.Forms.GroupBox
    Friend WithEvents Command1 As System.Windows.Forms.Button
    Friend WithEvents Command2 As System.Windows.Forms.Button
    Friend WithEvents Command4 As System.Windows.Forms.Button
    Friend WithEvents Command5 As System.Windows.Forms.Button
    Friend WithEvents Command6 As System.Windows.Forms.Button
    Friend WithEvents _SSTab1_TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents logintimes As System.Windows.Forms.Label
    Friend WithEvents lastuses As System.Windows.Forms.Label
    Friend WithEvents permits As System.Windows.Forms.Label
    Friend WithEvents Frame8 As System.Windows.Forms.GroupBox
    Friend WithEvents _opswitch_4 As System.Windows.Forms.RadioButton
    Friend WithEvents _opswitch_0 As System.Windows.Forms.RadioButton
    Friend WithEvents SearchKeyword As System.Windows.Forms.TextBox
    Friend WithEvents FindThis As System.Windows.Forms.Button
    Friend WithEvents _opswitch_1 As System.Windows.Forms.RadioButton
    Friend WithEvents _opswitch_2 As System.Windows.Forms.RadioButton
    Friend WithEvents _opswitch_3 As System.Windows.Forms.RadioButton
    Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
    Friend WithEvents Command16 As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Frame9 As System.Windows.Forms.GroupBox
    Friend WithEvents Command12 As System.Windows.Forms.Button
    Friend WithEvents Command10 As System.Windows.Forms.Button
    Friend WithEvents Command13 As System.Windows.Forms.Button
    Friend WithEvents Command7 As System.Windows.Forms.Button
    Friend WithEvents Command11 As System.Windows.Forms.Button
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Shows search results, or departments after Command16; List1.Tag = "depart" tells the two
    ''' modes apart.
    ''' </summary>
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents _SSTab1_TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Command9 As System.Windows.Forms.Button
    Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Subject filter for the usage statistics; index 0 means no subject condition.
    ''' </summary>
    Friend WithEvents Combo3 As System.Windows.Forms.ComboBox
    Friend WithEvents Command8 As System.Windows.Forms.Button
    ''' <summary>
    ''' Period filter for the usage statistics; each key is a number of days back, and 0 means no
    ''' date condition.
    ''' </summary>
    Friend WithEvents Combo4 As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' When checked, the usage report adds the two e-paper columns and their queries.
    ''' </summary>
    Friend WithEvents Check1 As System.Windows.Forms.CheckBox
    Friend WithEvents Command14 As System.Windows.Forms.Button
    Friend WithEvents Command15 As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents StatusBar1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Command3 As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label

    ' Registrations waiting for review (con `user_info` rows at level 255) and the one shown.
    Dim regIds As New List(Of String)
    ''' <summary>
    ''' Index into regIds, kept between 0 and Count-1 (0 when the list is empty) by
    ''' LoadRegistrations and the two browse buttons.
    ''' </summary>
    Dim regNo As Integer
    ' The account picked in 查詢結果瀏覽 (its user_info row), which the 操作功能 act on.
    Dim picked As DataRow

    ''' <summary>
    ''' Runs one statement with @p0, @p1... on the user database (onUser) or on con and returns
    ''' its rows.
    ''' </summary>
    Private Function Rows(ByVal onUser As Boolean, ByVal text As String, ParamArray values() As Object) As DataTable
        ' onUser picks openMysql2, otherwise openMysql1; every call uses its own connection and
        ' hands it to closeMysql after the fill.
        Dim mycon As MySqlConnection = If(onUser, openMysql2(), openMysql1())
        Dim cmd As New MySqlCommand(text, mycon)
        ' Values bind by position: the first is @p0, the second @p1, and so on; statements must
        ' name them that way.
        For n As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & n, values(n))
        Next
        ' Assigning the function name sets the return value. Fill also runs update and delete
        ' statements, which return no rows, so writes go through Rows too and their empty table is
        ' ignored.
        Rows = New DataTable
        Dim da As New MySqlDataAdapter(cmd)
        da.Fill(Rows)
        cmd.Dispose()
        closeMysql(mycon)
    End Function

    Private Sub useradm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Both lists show each item's Text member.
        List1.DisplayMember = "Text"
        Combo4.DisplayMember = "Text"
        ToolStripStatusLabel1.Text = ""
        ' Combo2 gets every level in the `level` table, in ascending order.
        For Each r As DataRow In Rows(False, "select `level` from `level` order by `level`;").Rows
            Combo2.Items.Add(New ComboboxItem(r(0).ToString, r(0)))
        Next
        ' Level "3" is preselected. FindStringExact gives -1 if it is missing, and the
        ' SelectedIndexChanged handler then exits early.
        Combo2.SelectedIndex = Combo2.FindStringExact("3")
        ' Index 0 of Combo3 is the 所有科目 entry, which Command8 treats as no subject filter.
        GetSubjectList_v3(Combo3, "所有科目", 0, True, False)
        Combo4.Items.Add(New ComboboxItem("所有期間", 0))
        Combo4.Items.Add(New ComboboxItem("最近七天", 7))
        Combo4.Items.Add(New ComboboxItem("最近一個月", 30))
        Combo4.Items.Add(New ComboboxItem("最近三個月", 90))
        Combo4.Items.Add(New ComboboxItem("最近半年", 180))
        Combo4.Items.Add(New ComboboxItem("最近一年", 365))
        Combo4.SelectedIndex = 0
        ' Starts with the oldest waiting registration.
        LoadRegistrations(0)
    End Sub

    ''' <summary>
    ''' Reads the waiting registrations again and shows the no-th (or the last one).
    ''' </summary>
    Private Sub LoadRegistrations(ByVal no As Integer)
        ' The list is rebuilt from the database each time, so passed or deleted registrations drop
        ' out.
        regIds.Clear()
        ' Level 255 marks a waiting registration; ordering by regdate, then id, puts the oldest
        ' first with a stable order.
        For Each r As DataRow In Rows(False, "select `id` from `user_info` where `level`=255 order by `regdate`,`id`;").Rows
            regIds.Add(r(0).ToString)
        Next
        ' Clamps the index: with 3 waiting, showing the last (index 2), and that one passed, 2 are
        ' left and min(2, 1) = 1 shows the new last one; an empty list gives max(0, -1) = 0.
        regNo = Math.Max(0, Math.Min(no, regIds.Count - 1))
        ShowRegistration()
    End Sub

    Private Sub ShowRegistration()
        Dim t As DataTable
        If regIds.Count = 0 Then
            ' A one-row table of empty strings lets the block below always read row 0, clearing
            ' the boxes.
            t = Rows(False, "select '' as `id`,'' as `sid`,'' as `name`,'' as `email`,'' as `tel`,'' as `regdate`;")
            ToolStripStatusLabel1.Text = "目前沒有等待審核的註冊資料"
        Else
            t = Rows(False, "select * from `user_info` where `id`=@p0;", regIds(regNo))
            ToolStripStatusLabel1.Text = "等待審核的註冊資料：第 " & regNo + 1 & " 筆，共 " & regIds.Count & " 筆"
        End If
        With t.Rows(0)
            Tid.Text = .Item("id")
            Tsid.Text = .Item("sid")
            Tname.Text = .Item("name")
            Temail.Text = .Item("email")
            Ttel.Text = .Item("tel")
            regdate.Text = "註冊時間：" & ConvertDate(.Item("regdate"), "s")
        End With
        ' Frame7's actions are enabled only while something is waiting.
        Frame7.Enabled = regIds.Count > 0
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' Stops at the first registration instead of wrapping around.
        If regNo > 0 Then regNo = regNo - 1
        ShowRegistration()
    End Sub

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        ' Stops at the last registration instead of wrapping around.
        If regNo < regIds.Count - 1 Then regNo = regNo + 1
        ShowRegistration()
    End Sub

    Private Sub Combo2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo2.SelectedIndexChanged
        If Combo2.SelectedIndex < 0 Then Exit Sub
        ' The key is the level value; as a Byte it ranges from 0 to 255.
        Dim lv As Byte = Combo2.SelectedItem.Key
        ' Shows what the chosen level grants, so the reviewer sees it before passing.
        Label9.Text = "允許最大題目數：" & GetLevelQuantity(lv)
        Label10.Text = "允許最大考試時間：" & GetLevelTime(lv)
        Label11.Text = "預設剩餘使用次數：" & GetLevelpermits(lv)
    End Sub

    ''' <summary>
    ''' Saves the boxes and the chosen level, and gives the account that level's uses.
    ''' </summary>
    Private Sub PassRegistration()
        ' Trimmed box values are saved while the id is used as typed. Setting the level moves the
        ' row off 255, out of the waiting list.
        Dim lv As Byte = Combo2.SelectedItem.Key
        Rows(False, "update `user_info` set `sid`=@p1,`name`=@p2,`email`=@p3,`tel`=@p4,`level`=@p5 where `id`=@p0;", Tid.Text, Trim(Tsid.Text), Trim(Tname.Text), Trim(Temail.Text), Trim(Ttel.Text), lv)
        ' user permits are kept in tenths of a use
        Rows(True, "update `user` set `permits`=@p1,`email`=@p2 where `id`=@p0;", Tid.Text, GetLevelpermits(lv) * 10, Trim(Temail.Text))
        MsgBox("帳號 " & Tid.Text & " 已通過註冊!", MsgBoxStyle.Information, "審核註冊資料")
        ' Reloading at the same index shows the next registration, since the passed one has
        ' dropped out (or the new last one, via the clamp).
        LoadRegistrations(regNo)
    End Sub

    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        PassRegistration()
    End Sub

    Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
        Dim sid As String = Trim(Tsid.Text)
        ' The automatic match needs the student number to appear in at least one teacher's list
        ' (`exam_rule_user`).
        If Rows(False, "select `sid` from `exam_rule_user` where `sid`=@p0 limit 1;", sid).Rows.Count = 0 Then
            MsgBox("學號 " & sid & " 不在任何老師的學生名單中，請改用人工比對!", MsgBoxStyle.Exclamation, "自動比對")
            Exit Sub
        End If
        ' It also needs no other account (`id`<>@p1) to hold the same student number; otherwise a
        ' manual match is required.
        Dim t As DataTable = Rows(False, "select `id` from `user_info` where `sid`=@p0 and `id`<>@p1 limit 1;", sid, Tid.Text)
        If t.Rows.Count > 0 Then
            MsgBox("學號 " & sid & " 已經由帳號 " & t.Rows(0)(0) & " 使用，請改用人工比對!", MsgBoxStyle.Exclamation, "自動比對")
            Exit Sub
        End If
        PassRegistration()
    End Sub

    Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
        ' Only a No answer cancels; Yes goes on to delete.
        If MsgBox("確定要刪除帳號 " & Tid.Text & " 的註冊申請資料?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "審核註冊資料") = MsgBoxResult.No Then Exit Sub
        ' The same routine deletes full accounts, so a registration loses every row under its id.
        DeleteAccount(Tid.Text)
        LoadRegistrations(regNo)
    End Sub

    ''' <summary>
    ''' Deletes an account: its server history, its `user` and `user_info` rows.
    ''' </summary>
    Private Sub DeleteAccount(ByVal id As String)
        ' Server-side history is removed per distinct student number before the local rows. The
        ' order is history, then `user`, then `user_info`.
        For Each r As DataRow In Rows(True, "select distinct `sid` from `user_history` where `id`=@p0;", id).Rows
            subDeleteRemoteUserHistory(id, r(0), "0")
        Next
        Rows(True, "delete from `history` where `id`=@p0;", id)
        Rows(True, "delete from `user` where `id`=@p0;", id)
        Rows(False, "delete from `user_info` where `id`=@p0;", id)
    End Sub

    ' 所有教師 and 所有可用次數不足 need no keyword: choosing them lists at once.
    Private Sub opswitch_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _opswitch_0.CheckedChanged, _opswitch_1.CheckedChanged, _opswitch_2.CheckedChanged, _opswitch_3.CheckedChanged, _opswitch_4.CheckedChanged
        ' CheckedChanged fires for the button losing its check too; only the newly checked one
        ' acts. Late binding reads Checked from the Object sender.
        If Not eventSender.Checked Then Exit Sub
        ' Or on two Booleans acts as a logical or here.
        SearchKeyword.Enabled = Not (eventSender Is _opswitch_0 Or eventSender Is _opswitch_4)
        If Not SearchKeyword.Enabled Then FindThis_Click(FindThis, New System.EventArgs())
    End Sub

    Private Sub FindThis_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles FindThis.Click
        Dim t As DataTable
        ' Resets the state: clicks go back to showing users, the previous pick is dropped, and the
        ' account actions stay hidden until ShowUser loads someone.
        List1.Tag = ""
        Frame9.Enabled = False
        Command16.Visible = False
        picked = Nothing
        If _opswitch_0.Checked Then
            ' The teacher list is filled by getTrList rather than by the query below.
            getTrList(List1)
        Else
            List1.Items.Clear()
            If _opswitch_4.Checked Then
                ' less than one use left
                Dim ids As New List(Of String)
                ' permits counts tenths of a use, so under 10 means less than one use, e.g. 9 is
                ' 0.9.
                For Each r As DataRow In Rows(True, "select `id` from `user` where `permits`<10;").Rows
                    ids.Add(r(0).ToString)
                Next
                ' Ids from the user database are joined with commas and matched in `user_info`
                ' with find_in_set.
                t = Rows(False, "select `id`,`name` from `user_info` where find_in_set(`id`,@p0) order by `id`;", String.Join(",", ids))
            Else
                ' The Tag of the checked radio in Frame8 picks the column: 1 gives id, 2 name, 3
                ' sid. The column name comes from this fixed list, while the keyword is bound as
                ' @p0 and matched as a substring.
                Dim col As String = Choose(Val(Frame8.Controls.OfType(Of RadioButton)().First(Function(o) o.Checked).Tag), "id", "name", "sid")
                t = Rows(False, "select `id`,`name` from `user_info` where `" & col & "` like @p0 order by `id`;", "%" & Trim(SearchKeyword.Text) & "%")
            End If
            For Each r As DataRow In t.Rows
                ' Shows the name and keeps the id as the item key.
                List1.Items.Add(New listboxitem(r("name").ToString, r("id").ToString))
            Next
        End If
        ' The delete-all button is hidden for the teacher list and for empty results.
        Button1.Visible = List1.Items.Count > 0 And Not _opswitch_0.Checked
        ToolStripStatusLabel1.Text = "共找到 " & List1.Items.Count & " 筆資料"
    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
        If List1.SelectedIndex < 0 Then Exit Sub
        ' In department mode a click changes the picked account's department instead of showing
        ' another account.
        If List1.Tag = "depart" Then
            ' 變更所屬科別 listed the departments here: the one chosen becomes the account's
            Dim id As String = picked("id")
            Rows(False, "update `user_info` set `dept`=@p1 where `id`=@p0;", id, List1.SelectedItem.Key)
            ' Re-running the search resets Tag and List1 to results; ShowUser then loads the
            ' account again with its new department.
            FindThis_Click(FindThis, New System.EventArgs())
            ShowUser(id)
        Else
            ShowUser(List1.SelectedItem.Key)
        End If
    End Sub

    Private Sub ShowUser(ByVal id As String)
        ' The left join keeps accounts without a department; their `depart` is DBNull, hence the
        ' ToString below.
        Dim t As DataTable = Rows(False, "select a.*,b.`depart` from `user_info` as a left join `depart` as b on a.`dept`=b.`id` where a.`id`=@p0;", id)
        ' An id with no row leaves the display and picked unchanged.
        If t.Rows.Count = 0 Then Exit Sub
        picked = t.Rows(0)
        Label6.Text = "帳號：" & id
        Label12.Text = "學號：" & picked("sid")
        Label13.Text = "姓名：" & picked("name")
        Label14.Text = "電子郵件：" & picked("email")
        Label16.Text = "申請時間：" & ConvertDate(picked("regdate"), "s")
        Label17.Text = "連絡電話：" & picked("tel")
        Label18.Text = "使用等級：" & picked("level")
        Label22.Text = "所屬科別：" & picked("depart").ToString
        ' Login figures come from the user database; with no `user` row these three labels keep
        ' their earlier text.
        t = Rows(True, "select `logintimes`,`lastuse` from `user` where `id`=@p0;", id)
        If t.Rows.Count > 0 Then
            logintimes.Text = "使用次數：" & t.Rows(0)("logintimes")
            lastuses.Text = "最後一次使用時間：" & ConvertDate(t.Rows(0)("lastuse"), "s")
            permits.Text = "尚可使用次數：" & GetPermits(id)
        End If
        ' The account actions are enabled only after an account has loaded.
        Frame9.Enabled = True
        Command16.Visible = True
    End Sub

    ''' <summary>
    ''' Asks for a new value of the picked account's field and saves it; False when cancelled.
    ''' </summary>
    Private Function ChangeField(ByVal caption As String, ByVal onUser As Boolean, ByVal text As String, Optional ByVal current As String = "", Optional ByVal number As Boolean = False) As Boolean
        ' Mid(caption, 3) drops the first two characters, so "修改姓名" prompts for "姓名". current
        ' fills the box beforehand.
        Dim s As String = Trim(InputBox("請輸入帳號 " & picked("id") & " 新的" & Mid(caption, 3), caption, current))
        ' Cancel and a blank entry both leave InputBox with an empty result, so nothing is saved.
        If Len(s) = 0 Then Return False
        ' Val keeps the leading number: "3次" gives 3, and "abc" gives 0.
        If number Then s = CStr(Val(s))
        ' The statement must take the id as @p0 and the new value as @p1.
        Rows(onUser, text, picked("id"), s)
        ShowUser(picked("id"))
        Return True
    End Function

    Private Sub Command12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command12.Click
        ChangeField("修改姓名", False, "update `user_info` set `name`=@p1 where `id`=@p0;", picked("name"))
    End Sub

    Private Sub Command10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command10.Click
        ChangeField("修改學號", False, "update `user_info` set `sid`=@p1 where `id`=@p0;", picked("sid"))
    End Sub

    ''' <summary>
    ''' Entering 2 adds 20 tenths, i.e. two uses.
    ''' </summary>
    Private Sub Command13_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command13.Click
        ' user permits are kept in tenths of a use
        ChangeField("補充可用次數", True, "update `user` set `permits`=`permits`+10*@p1 where `id`=@p0;", "", True)
    End Sub

    Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
        ' The message appears only when a value was entered and saved.
        If ChangeField("變更使用者密碼", True, "update `user` set `passwd2`=PASSWORD(@p1) where `id`=@p0;") Then
            MsgBox("密碼已變更!", MsgBoxStyle.Information, "變更使用者密碼")
        End If
    End Sub

    Private Sub Command16_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command16.Click
        ' Lists departments in List1; Tag "depart" makes the next click set the picked account's
        ' department.
        getDepartList(List1)
        List1.Tag = "depart"
        ' Hidden so the delete-all button cannot act on the department list.
        Button1.Visible = False
        ToolStripStatusLabel1.Text = "請在查詢結果瀏覽中點選帳號 " & picked("id") & " 新的所屬科別"
    End Sub

    Private Sub Command11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command11.Click
        If MsgBox("確定要刪除帳號 " & picked("id") & " 及其所有使用記錄?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "刪除使用者帳號") = MsgBoxResult.No Then Exit Sub
        DeleteAccount(picked("id"))
        ' The search runs again, which also clears picked and the shown account's actions.
        FindThis_Click(FindThis, New System.EventArgs())
    End Sub

    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        Dim ids As New List(Of String)
        ' Collects the key (account id) of every listed result.
        For Each itm As listboxitem In List1.Items
            ids.Add(itm.Key)
        Next
        ' staff (level below 3) are never deleted here
        Dim t As DataTable = Rows(False, "select `id` from `user_info` where find_in_set(`id`,@p0) and `level`>=3;", String.Join(",", ids))
        If t.Rows.Count = 0 Then
            MsgBox("查詢結果中沒有學生帳號!", MsgBoxStyle.Exclamation, "刪除多位帳號")
            Exit Sub
        End If
        If MsgBox("確定要刪除查詢結果中的 " & t.Rows.Count & " 位學生帳號及其所有使用記錄?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "刪除多位帳號") = MsgBoxResult.No Then Exit Sub
        ' Each account goes through DeleteAccount, including its server history.
        For Each r As DataRow In t.Rows
            DeleteAccount(r(0))
        Next
        FindThis_Click(FindThis, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Writes the rows as a table page in tmpdir and opens it, as the other reports do.
    ''' </summary>
    Private Sub ShowReport(ByVal fname As String, ByVal title As String, ByVal t As DataTable)
        ' append False overwrites the previous report with the same name.
        Dim sw As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(tmpdir & fname, False)
        sw.WriteLine("<HTML><HEAD><title>" & WebUtility.HtmlEncode(title) & "</title><meta http-equiv='Content-Type' content='text/html; charset=utf-8'></head><BODY>")
        sw.WriteLine("<h3>" & WebUtility.HtmlEncode(title) & "</h3>")
        sw.WriteLine("<table border=2 style='border-collapse: collapse' cellpadding=2 cellspacing=1 bordercolorlight=#FF0000>")
        ' Column names go out as they are, while cell values are HtmlEncoded so characters like <
        ' and & in data keep the table intact.
        sw.WriteLine("<tr bgcolor=#A0A0A0 align='center'><td>" & String.Join("</td><td>", t.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)) & "</td></tr>")
        For Each r As DataRow In t.Rows
            ' A DBNull cell prints as an empty string.
            sw.WriteLine("<tr><td>" & String.Join("</td><td>", r.ItemArray.Select(Function(v) WebUtility.HtmlEncode(v.ToString))) & "</td></tr>")
        Next
        sw.WriteLine("</table></BODY></HTML>")
        sw.Close()
        openWithDesktop(tmpdir & fname)
    End Sub

    ''' <summary>
    ''' Warns and returns an empty id when no account has been picked; callers stop on empty.
    ''' </summary>
    Private Function PickedId() As String
        If picked Is Nothing Then
            MsgBox("請先在「檢視/更改使用者資料」查詢並點選一位使用者!", MsgBoxStyle.Exclamation, "查詢使用記錄")
            Return ""
        End If
        Return picked("id")
    End Function

    Private Sub Command9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command9.Click
        Dim id As String = PickedId()
        If Len(id) = 0 Then Exit Sub
        ' `date` is stored as yyyyMMddHHmmss text and shown as yyyy/mm/dd hh:mm:ss; only the 30
        ' most recent rows are listed.
        ShowReport("userlogs.htm", id & " 最後30次使用記錄", Rows(True, "select date_format(str_to_date(`date`,'%Y%m%d%H%i%s'),'%Y/%m/%d %T') as `時間`,`type` as `類別`,`descript` as `說明` from `logs` where `id`=@p0 order by `date` desc limit 30;", id))
    End Sub

    Private Sub Command15_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command15.Click
        Dim id As String = PickedId()
        If Len(id) = 0 Then Exit Sub
        ' The subject is cast to char so the column holds strings and can take the description
        ' written below.
        Dim t As DataTable = Rows(True, "select date_format(str_to_date(`date`,'%Y%m%d%H%i%s'),'%Y/%m/%d %T') as `時間`,cast(`subject` as char) as `科目`,`score` as `單元`,`quantity` as `題數`,`degree` as `得分`,`mode` as `模式` from `history` where `id`=@p0 order by `ser`;", id)
        For Each r As DataRow In t.Rows
            ' Replaces each subject code in place with its description.
            r("科目") = getSubjectDes(r("科目"))
        Next
        ShowReport("userhistory.htm", id & " 個人使用記錄", t)
    End Sub

    Private Sub Command8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command8.Click
        Dim key As String = Trim(Text1.Text)
        ' "*" lists all students, any other text is a prefix; levels 3 to 254 are students, which
        ' leaves out staff and waiting registrations.
        Dim stu As DataTable = Rows(False, "select `id`,`sid`,`name` from `user_info` where `level`>=3 and `level`<255 and `sid` like @p0 order by `sid`;", If(key = "*", "%", key & "%"))
        If stu.Rows.Count = 0 Then
            MsgBox("沒有學號以 " & key & " 開頭的學生!", MsgBoxStyle.Exclamation, "使用量統計")
            Exit Sub
        End If
        ' the subject and the period chosen narrow both kinds of record
        Dim cond As String = ""
        ' cond is built once and used for every student; @p1 and @p2 are always passed, but cond
        ' refers to them only when a filter is chosen.
        If Combo3.SelectedIndex > 0 Then cond = " and `subject`=@p1"
        If Combo4.SelectedItem.Key > 0 Then cond = cond & " and DATE_SUB(CURDATE(),INTERVAL @p2 DAY)+0 <= left(`date`,8)"
        Dim t As New DataTable
        ' Columns are added in this order because later rows are set by index.
        For Each c As String In {"學號", "姓名", "練習次數", "練習題數", "電子試卷次數", "電子試卷題數"}
            t.Columns.Add(c)
        Next
        If Not Check1.Checked Then
            ' Only the last two columns are removed, so indexes 0 to 3 stay valid.
            t.Columns.Remove("電子試卷次數")
            t.Columns.Remove("電子試卷題數")
        End If
        For Each s As DataRow In stu.Rows
            ' Rows.Add with two values fills the first two columns; the counts are set below.
            Dim r As DataRow = t.Rows.Add(s("sid"), s("name"))
            ' Session count and total questions; ifnull gives 0 for a student with no history.
            Dim u As DataRow = Rows(True, "select count(*),ifnull(sum(`quantity`),0) from `history` where `id`=@p0" & cond & ";", s("id"), Combo3.SelectedItem.Key, Combo4.SelectedItem.Key).Rows(0)
            r(2) = u(0)
            r(3) = u(1)
            If Check1.Checked Then
                ' e-paper sessions (exam_add) and the answers given in them (exam_data)
                u = Rows(True, "select count(distinct a.`eid`),count(d.`pid`) from `exam_add` as a left join `exam_data` as d on d.`eid`=a.`eid` and d.`uid`=a.`uid` where a.`uid`=@p0" & cond.Replace("`subject`", "d.`sid`").Replace("`date`", "a.`date`") & ";", s("id"), Combo3.SelectedItem.Key, Combo4.SelectedItem.Key).Rows(0)
                r(4) = u(0)
                r(5) = u(1)
            End If
        Next
        ' The title carries the prefix and both filter texts.
        ShowReport("usage.htm", "學號以 " & key & " 開頭的學生線上系統使用量統計（" & Combo3.Text & "，" & Combo4.Text & "）", t)
    End Sub

    Private Sub Label15_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label15.Click
        openWithDesktop("https://help.example/html/useradm.html")
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        Me.Close()
    End Sub

    Private Sub useradm_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Makes main_Renamed visible again when this form closes.
        main_Renamed.Visible = True
    End Sub
End Class
