Option Strict Off
Option Explicit On
Imports MySql.Data.MySqlClient

''' <summary>
''' 電子試卷設定: the settings of paper examid, saved with its questions exam1(1..examtotal) on
''' con: Create adds exam_info, Edit updates it; either way exam_data gets the questions anew, each
''' pid + (getPidKey(examid) Mod 10). Cancel leaves examid empty.
''' </summary>
Partial Friend Class Form2
    Inherits System.Windows.Forms.Form

    Private Sub Form2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim cmd As New MySqlCommand
        Dim rst As MySqlDataReader

        Me.DialogResult = System.Windows.Forms.DialogResult.None
        Combo1.Items.Clear()
        Combo1.Items.Add(New ComboboxItem("不限定學生", 0))
        Combo2.Items.Clear()
        Combo2.Items.Add(New ComboboxItem("不限定IP", 0))
        openDB1()
        cmd.Connection = con
        cmd.CommandText = "select `id`,`des` from `exam_rule_table` where `uid`=@uid order by `id`;"
        ' The commands below reuse this cmd, so @uid stays attached to it when the ip_range and
        ' exam_info queries run.
        cmd.Parameters.AddWithValue("@uid", fnGetRealTid())
        rst = cmd.ExecuteReader
        While rst.Read
            ' Each restriction rule of the current teacher becomes an entry keyed by its id, after
            ' the fixed entry keyed 0, so a stored auth of 0 selects "不限定學生".
            Combo1.Items.Add(New ComboboxItem(rst("des").ToString, rst("id")))
        End While
        rst.Close()
        ' group_concat joins every ip row of one id with commas, so an id 3 with two rows shows as
        ' "3: ipA,ipB" and is keyed 3.
        cmd.CommandText = "select `id`,group_concat(`ip`) from `ip_range` group by `id` order by `id`;"
        rst = cmd.ExecuteReader
        While rst.Read
            Combo2.Items.Add(New ComboboxItem(rst(0) & ": " & rst(1).ToString, rst(0)))
        End While
        rst.Close()

        Text1.Text = ""
        Text2.Text = "50"
        DTPicker1.Value = Now
        DTPicker2.Value = Now.AddDays(7)
        Check1.Checked = False
        Check2.Checked = False
        Check3.Checked = False
        Check4.Checked = False
        Combo1.SelectedIndex = 0
        Combo2.SelectedIndex = 0
        ' In Edit mode the defaults set just above are overwritten from the exam_info row whose
        ' date equals examid; if no row is found, the defaults stay.
        If Form2Mode = EditPaperType.Edit Then
            cmd.CommandText = "select * from `exam_info` where `date`=@date;"
            cmd.Parameters.AddWithValue("@date", examid)
            rst = cmd.ExecuteReader
            If rst.Read Then
                Text1.Text = rst("info").ToString
                Text2.Text = rst("time").ToString
                ' stime and etime are stored as 12-digit yyyyMMddHHmm text, the same format
                ' Command1_Click writes; ParseExact throws if the stored text has any other form.
                DTPicker1.Value = DateTime.ParseExact(rst("stime").ToString, "yyyyMMddHHmm", Nothing)
                DTPicker2.Value = DateTime.ParseExact(rst("etime").ToString, "yyyyMMddHHmm", Nothing)
                Check1.Checked = rst("rand_q") = 1
                Check2.Checked = rst("rand_o") = 1
                Check3.Checked = rst("all_d") = 1
                Check4.Checked = rst("amode") = answerType.onechance
                ' If no entry's key equals the stored auth or allow_ip, the selection stays at
                ' index 0, the unrestricted entry.
                For n As Integer = 0 To Combo1.Items.Count - 1
                    If Combo1.Items(n).key = rst("auth") Then Combo1.SelectedIndex = n
                Next
                For n As Integer = 0 To Combo2.Items.Count - 1
                    If Combo2.Items(n).key = rst("allow_ip") Then Combo2.SelectedIndex = n
                Next
            End If
            rst.Close()
        End If
        cmd.Dispose()
        closeDB1()
        Me.Text = "電子試卷設定(卷號：" & examid & "，共 " & examtotal & " 題)"
    End Sub

    ''' <summary>
    ''' In Create mode a row holding only date and uid is inserted first, so that one update
    ''' statement can fill every setting in both modes; the paper's question list is then rebuilt.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        Dim cmd As New MySqlCommand
        ' This remainder is added to every stored pid. Form4 subtracts getPidKey(examid) Mod 10
        ' when it reads the paper, so pid 120 with a key of 37 is stored as 127 and read back as
        ' 120.
        Dim key As Short = getPidKey(examid) Mod 10

        If Trim(Text1.Text) = "" Then
            MsgBox("請輸入試卷名稱!", MsgBoxStyle.Exclamation, "電子試卷")
            Exit Sub
        End If
        openDB1()
        cmd.Connection = con
        ' @date is added once and serves the insert, the update and the delete.
        cmd.Parameters.AddWithValue("@date", examid)
        If Form2Mode = EditPaperType.Create Then
            cmd.CommandText = "insert into `exam_info` (`date`,`uid`) values (@date,@uid);"
            cmd.Parameters.AddWithValue("@uid", fnGetRealTid())
            cmd.ExecuteNonQuery()
        End If
        cmd.CommandText = "update `exam_info` set `info`=@info,`time`=@time,`stime`=@stime,`etime`=@etime,`rand_q`=@rand_q,`rand_o`=@rand_o,`all_d`=@all_d,`amode`=@amode,`auth`=@auth,`allow_ip`=@allow_ip where `date`=@date;"
        cmd.Parameters.AddWithValue("@info", Trim(Text1.Text))
        ' Val reads only leading digits, so "45分" gives 45 and text with no leading digits gives
        ' 0.
        cmd.Parameters.AddWithValue("@time", CInt(Val(Text2.Text)))
        cmd.Parameters.AddWithValue("@stime", DTPicker1.Value.ToString("yyyyMMddHHmm"))
        cmd.Parameters.AddWithValue("@etime", DTPicker2.Value.ToString("yyyyMMddHHmm"))
        cmd.Parameters.AddWithValue("@rand_q", If(Check1.Checked, 1, 0))
        cmd.Parameters.AddWithValue("@rand_o", If(Check2.Checked, 1, 0))
        cmd.Parameters.AddWithValue("@all_d", If(Check3.Checked, 1, 0))
        cmd.Parameters.AddWithValue("@amode", If(Check4.Checked, answerType.onechance, answerType.multiplechance))
        cmd.Parameters.AddWithValue("@auth", Combo1.SelectedItem.key)
        cmd.Parameters.AddWithValue("@allow_ip", Combo2.SelectedItem.key)
        cmd.ExecuteNonQuery()
        ' All rows of this paper are removed before exam1 is written, so exam_data holds exactly
        ' the current list even when questions were dropped.
        cmd.CommandText = "delete from `exam_data` where `eid`=@date;"
        cmd.ExecuteNonQuery()
        cmd.CommandText = "insert into `exam_data` (`eid`,`cid`,`pid`) values (@date,@cid,@pid);"
        For i As Integer = 1 To examtotal
            ' Clear removes the update's parameters, so @date has to be added again on each pass.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@date", examid)
            cmd.Parameters.AddWithValue("@cid", exam1(i, 0))
            cmd.Parameters.AddWithValue("@pid", exam1(i, 1) + key)
            cmd.ExecuteNonQuery()
        Next
        cmd.Dispose()
        closeDB1()
        ' OK is the only result FormClosing treats as saved; any other close clears examid.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub Form2_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' A cancel, the window's close box or a stopped save all leave examid empty, which is how
        ' the caller learns that nothing was saved.
        If Me.DialogResult <> System.Windows.Forms.DialogResult.OK Then examid = ""
    End Sub
End Class
