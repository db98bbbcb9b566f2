' Lets the user pick one of the exams open at the database's current time, then returns the choice
' through the shared examid and examuid values and closes. Load fills List2 with one caption per
' open exam and stores that exam's date, uid, auth and allow_ip in examlist, under the row number
' kept as the list item's key. Choosing an exam first checks the allowed IP range, then the
' examinee list when auth is positive.
Imports MySql.Data.MySqlClient
Partial Friend Class exam2
	Inherits System.Windows.Forms.Form

	Private tmps As String
	''' <summary>
	''' Data rows start at 1, and columns 1 to 4 hold date, uid, auth and allow_ip.
	''' </summary>
	Private examlist(,) As String
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        ' Clearing examid tells the caller that no exam was chosen.
        examid = ""
		Me.Close()
	End Sub
	
	Private Sub List2_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List2.DoubleClick
		Command4.PerformClick()
	End Sub
	
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		Dim n As Integer
		If List2.SelectedIndex < 0 Then Exit Sub
		' The key is the examlist row number as text, so the third list entry maps to row 3.
		n = CInt(CType(List2.SelectedItem, norbelor.listboxitem).Key)
		' A refused paper leaves examid empty, as the caller expects.
		If Not funCheckInIP(examlist(n, 4)) Then
			MsgBox("抱歉! 本電子試卷只開放給指定的電腦教室(IP範圍)作答，您目前的電腦無法進入考試!!", MsgBoxStyle.Exclamation, "電子試卷測驗")
			Exit Sub
		End If
		If Val(examlist(n, 3)) > 0 Then
			If Not isInExamUserList(LoginSid, examlist(n, 3)) Then
				MsgBox("抱歉! 您不在本電子試卷的考生名單中，無法進入考試!!", MsgBoxStyle.Exclamation, "電子試卷測驗")
				Exit Sub
			End If
		End If
		examid = examlist(n, 1)
		examuid = examlist(n, 2)
		Me.Close()
	End Sub
	
	Private Function funCheckInIP(ByRef allow_ip As String) As Boolean
		Dim cmd As New MySqlCommand
		' An allow_ip of 0 places no IP restriction on the exam.
		If CInt(allow_ip) = 0 Then
			funCheckInIP = True
		Else
			funCheckInIP = False
			cmd.CommandText = "select `ip` from `ip_range` where `id`=@id;"
			cmd.Parameters.AddWithValue("@id", allow_ip)

            openDB1()
            cmd.Connection = con

			Dim reader As MySqlDataReader = cmd.ExecuteReader
			Do While reader.Read()
                If LocalIP.StartsWith((reader.Item("ip")).ToString, StringComparison.Ordinal) Then
                    funCheckInIP = True
                End If
			Loop
			reader.Close()
			cmd.Dispose()
            closeDB1()
		End If
	End Function
	
	Private Sub exam2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
		Dim cmd As New MySqlCommand
		Dim reader As MySqlDataReader
		With Me
			List2.Items.Clear()

            cmd.CommandText = "SELECT NOW() + 0;"

            openDB1()
            cmd.Connection = con

			' NOW()+0 gives digits in the form YYYYMMDDhhmmss, so the first 12 keep the time down
			' to the minute.
			tmps = cmd.ExecuteScalar.ToString.Substring(0, 12)
			cmd.CommandText = "SELECT count(*) from `exam_info` inner join `user_info` on `exam_info`.`uid`=`user_info`.`id`" & " where `stime`<=@now and `etime` >@now and `del`='0';"
			cmd.Parameters.AddWithValue("@now", tmps)

            ' The count is used to size examlist before the rows are read.
            i = CInt(cmd.ExecuteScalar)

            If i = 0 Then
                MsgBox("抱歉, 目前沒有任何可考試的電子試卷!!", MsgBoxStyle.Critical, "電子試卷測驗")
                cmd.Dispose()
                closeDB1()
                .Close()
                Exit Sub
            End If

            cmd.CommandText = "SELECT `date`,`info`,`name`,`exam_info`.`uid`,`auth`,`exam_info`.`allow_ip` from `exam_info` inner join `user_info` on `exam_info`.`uid`=`user_info`.`id` where `stime`<=@now and `etime` >@now and `del`='0'" & " order by `name`,`info` DESC;"
            reader = cmd.ExecuteReader
            ReDim examlist(i, 4)
            ' Numbering starts at 1 so each list key equals its examlist row.
            i = 1

            While reader.Read
                List2.Items.Add(New norbelor.listboxitem((reader.Item("name")).ToString & "老師 的 " & (reader.Item("info")).ToString, CStr(i)))

                examlist(i, 1) = CStr(reader.Item("date"))
                examlist(i, 2) = CStr(reader.Item("uid"))
                examlist(i, 3) = CStr(reader.Item("auth"))
                examlist(i, 4) = CStr(reader.Item("allow_ip"))
                i = i + 1
            End While

			reader.Close()
			cmd.Dispose()
            closeDB1()
			' The first exam is selected beforehand, so Command4 works without a click.
			List2.SelectedIndex = 0

        End With
	End Sub


End Class
