''' <summary>
''' Checks a pasted list of student IDs, writes a problem report to a text file, and unless a
''' blocking error is found, stores the list in MySQL as one new exam_rule_table row plus one
''' exam_rule_user row per ID. Button1 runs the whole flow and Button2 only closes the form. The
''' report file is closed before it is passed to openWithDesktop or the upload starts. Blocking
''' errors stop the import, while warnings show the report but still upload.
''' </summary>
Public Class add_stu_list

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fn As Integer
        Dim strArray() As String
        Dim s As String
        Dim i As Integer
        Dim error_flag As Integer
        Dim conn As MySql.Data.MySqlClient.MySqlConnection
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim strSQL As String
        Dim listId As Integer
        ' FreeFile returns an unused file number, and Output mode overwrites any earlier report at
        ' the same path.
        fn = FreeFile()
        FileOpen(fn, tmpdir + "toStuList.txt", OpenMode.Output)
        PrintLine(fn, Today & "==== 考生名單錯誤檢查回報 ====")
        ' Splits on CR and LF separately; RemoveEmptyEntries drops the empty pieces between them
        ' and any blank lines, so report row numbers count only non-empty entries. Each number is
        ' kept trimmed and once.
        strArray = TextBox1.Text.Split(vbCrLf.ToCharArray, StringSplitOptions.RemoveEmptyEntries).Select(Function(x) x.Trim).Distinct.ToArray
        ' 0 means clean, 1 is a blocking error and 2 is only a warning; a 1 is never lowered to 2,
        ' so an 11-character ID containing letters ends as 1.
        error_flag = 0
        For i = 0 To strArray.Length - 1
            ' The status bar shows the zero-based index, while report lines use i + 1.
            StatusBar1.Text = "檢查第 " & i & " 列資料中..."
            s = strArray(i).Trim
            If s.Length = 0 Then
                error_flag = 1
                PrintLine(fn, "第 " & i + 1 & " 列: 學號欄空白!")
            End If
            If s.Length > 10 Then
                error_flag = 1
                PrintLine(fn, "第 " & i + 1 & " 列: 學號欄太長，超過 10 個字!")
            End If
            If isOkString(s) = False Then
                error_flag = 1
                PrintLine(fn, "第 " & i + 1 & " 列: 學號欄內有不合法字元(如單引號或反斜線)!")
            End If
            ' A failed IsNumeric check alone only warns, so IDs containing letters are still
            ' uploaded after the report is shown.
            If IsNumeric(s) = False Then
                If error_flag <> 1 Then error_flag = 2
                PrintLine(fn, "第 " & i + 1 & " 列: 「學號欄」格式可能有問題!")
            End If
        Next
        ' A box that is empty or holds only blank lines yields no entries, which counts as a
        ' blocking error.
        If strArray.Length = 0 Then
            error_flag = 1
            PrintLine(fn, "無學號資料!!")
        End If
        FileClose(fn)
        StatusBar1.Text = "學號格式檢查完成!"
        If error_flag = 1 Then
            MsgBox("抱歉!! 部份學號資料有誤, 請詳閱檢查報告修正後，再行匯入!!", MsgBoxStyle.Critical, "匯入考生學號")
            openWithDesktop(tmpdir + "toStuList.txt")
            Me.Close()
        Else
            If error_flag = 2 Then
                MsgBox("請注意!! 部份學號資料格式可能有誤, 請詳閱檢查報告!!", MsgBoxStyle.Critical, "匯入考生學號")
                openWithDesktop(tmpdir + "toStuList.txt")
            End If
            cmd = New MySql.Data.MySqlClient.MySqlCommand
            conn = openMysql1()
            cmd.Connection = conn
            ' One transaction: an insert that fails leaves no part of the list.
            cmd.Transaction = conn.BeginTransaction()
            cmd.CommandText = "insert into `exam_rule_table` (`uid`,`des`) values(@uid,@des);"
            cmd.Parameters.AddWithValue("@uid", LoginId)
            cmd.Parameters.Add("@des", MySql.Data.MySqlClient.MySqlDbType.String).Value = Text3.Text
            cmd.ExecuteNonQuery()
            ' LAST_INSERT_ID is kept per connection, so it returns the id of the rule row just
            ' inserted here, which then links every user row.
            cmd.CommandText = "select LAST_INSERT_ID() as lid;"
            listId = cmd.ExecuteScalar
            cmd.CommandText = "insert into `exam_rule_user` (`id`, `sid`) values (@lid, @sid);"
            ' The old parameters are removed because the next statement uses different names; @sid
            ' starts at "1" and is overwritten for each ID, so one command is reused.
            cmd.Parameters.Clear()
            cmd.Parameters.Add("@lid", MySql.Data.MySqlClient.MySqlDbType.Int32).Value = listId
            cmd.Parameters.Add("@sid", MySql.Data.MySqlClient.MySqlDbType.String).Value = "1"
            For i = 0 To strArray.Length - 1
                StatusBar1.Text = "上傳第 " & i & " 列資料中..."
                cmd.Parameters("@sid").Value = strArray(i)
                cmd.ExecuteNonQuery()
            Next
            cmd.Transaction.Commit()
            cmd.Dispose()
            closeMysql(conn)
            StatusBar1.Text = "學號資料上傳完成!!"
            MsgBox("考生學號已經成功匯入，共匯入「" & strArray.Length & " 筆」學號資料!", MsgBoxStyle.Information, "考生學號匯入")
            Me.Close()
        End If
    End Sub

End Class
