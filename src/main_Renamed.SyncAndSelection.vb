' Keeps a user's practice history in step between the local SQL Server Compact database (lcon) and
' the remote MySQL database, and drives the test-kind, subject and range controls on the form.
' sync_DB compares a remote serial with a local stamp and then calls syncLocal2Remote or
' syncRemote2Local. In that flow, per-subject record tables hold total, failure and frate counts
' per question, and each pulled history row adjusts them. The selection handlers share cid,
' cidtable, ScoreString and LocalScoreString with the rest of the class, and they also use control
' Tags to hold values.
Imports System
Imports System.Math
Imports System.Data.SqlServerCe
Imports Microsoft.VisualBasic.FileIO
Imports System.Text
Imports MySql.Data.MySqlClient


Partial Class main_Renamed

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a subject's local record table name. Val takes the leading number and CLng rounds it,
    ''' so "12" gives "t12t" and only a number is placed between the two t's in the concatenated
    ''' SQL.
    ''' </summary>
    Private Shared Function recTable(ByVal sid As Object) As String
        Return "t" & CLng(Val(sid)) & "t"
    End Function
    Private Shared Function historyRowValues(ByVal cmd As MySqlCommand, ByVal rdr As SqlCeDataReader, ByVal n As Integer) As String
        Dim p As String = "@r" & n
        cmd.Parameters.AddWithValue(p & "d", CStr(rdr("date")))
        cmd.Parameters.AddWithValue(p & "s", CStr(rdr("subject")))
        cmd.Parameters.AddWithValue(p & "p", CStr(rdr("pid")))
        cmd.Parameters.AddWithValue(p & "a", CStr(rdr("access")))
        cmd.Parameters.AddWithValue(p & "f", CStr(rdr("failure")))
        Return "(" & p & "d,@uid," & p & "s," & p & "p," & p & "a," & p & "f)"
    End Function
    ''' <summary>
    ''' Reconciles the two sides using the remote db_sync serial and the local sync_timestamp. A
    ''' missing stamp is created as '00000000' and treated as "NULL" for this run. If only the
    ''' remote stamp is missing, local rows are pushed; if only the local one is missing, remote
    ''' rows are pulled. Differing stamps undo the local counts from the remote serial's day and
    ''' then pull that range back. Equal stamps do nothing.
    ''' </summary>
    Private Sub sync_DB()
        Dim localSyncStamp, remoteSerial, eDate, syncDate, tmpCidTable As String
        Dim Cmd As New System.Data.SqlServerCe.SqlCeCommand
        Dim Cmd2 As New System.Data.SqlServerCe.SqlCeCommand
        Dim LDr, ldr2 As System.Data.SqlServerCe.SqlCeDataReader
        Dim DbCmd As New MySqlCommand

        frm_busy.Show()

        DbCmd.CommandText = "SELECT SUBDATE(now(), INTERVAL 120 DAY) as eday;"
        openDB2()
        DbCmd.Connection = ucon

        Dim DbReader As MySqlDataReader = DbCmd.ExecuteReader

        DbReader.Read()
        ' The 120-day cutoff comes from the MySQL server clock. eDate keeps the full
        ' yyyyMMddHHmmss form for the stamps, and syncDate keeps its yyyyMMdd prefix for string
        ' comparison against history dates.
        eDate = Format(DbReader(0), "yyyyMMddHHmmss")
        syncDate = eDate.Substring(0, 8)
        DbReader.Close()

        frm_busy.wait()

        DbCmd.CommandText = "select `serial` from `db_sync` where `id`=@uid;"
        DbCmd.Parameters.AddWithValue("@uid", LoginId)
        DbReader = DbCmd.ExecuteReader
        frm_busy.wait()
        ' No remote sync row yet: a '00000000' row is stored and "NULL" marks the serial as
        ' missing for the branch below.
        If Not DbReader.Read Then
            DbReader.Close()
            DbCmd.CommandText = "insert into `db_sync` (`id`,`serial`) values (@uid,'00000000');"
            DbCmd.ExecuteNonQuery()
            remoteSerial = "NULL"
        Else
            remoteSerial = DbReader(0).ToString
            DbReader.Close()
        End If
        closeDB2()

        frm_busy.wait()


        Cmd.CommandText = "select svalue from config where sname='sync_timestamp';"
        Cmd.Connection = lcon
        LDr = Cmd.ExecuteReader
        If Not LDr.Read() Then
            LDr.Close()
            Cmd.CommandText = "insert into config (sname,svalue) values('sync_timestamp','00000000');"
            Cmd.ExecuteNonQuery()
            localSyncStamp = "NULL"
        Else
            localSyncStamp = LDr(0).ToString
            LDr.Close()
        End If
        frm_busy.wait()

        If remoteSerial = "NULL" Then
            If localSyncStamp = "NULL" Then
                ' Both stamps are missing, so the last 120 days are pushed and both sides receive
                ' the same eDate stamp; the next run then finds them equal.
                syncLocal2Remote(syncDate)
                setRemoteSyncStamp(eDate)
                setLocalSyncStamp(eDate)
            Else
                ' Only the remote stamp is missing, so the local stamp is copied up after the push
                ' to make the two match.
                syncLocal2Remote(syncDate)
                setRemoteSyncStamp(localSyncStamp)
            End If
        Else
            If Not localSyncStamp = "NULL" Then
                If remoteSerial = localSyncStamp Then
                Else
                    ' The serial needs at least 8 characters, and the '00000000' placeholder meets
                    ' that. Its first 8 characters become the cutoff, so every history row dated
                    ' on or after that day is undone and pulled again.
                    syncDate = remoteSerial.Substring(0, 8)
                    Cmd.CommandText = "select * from history where date>= @d;"
                    Cmd.Parameters.AddWithValue("@d", syncDate)
                    ' Scrollable result set, read once to create each subject's table and then
                    ' again below for the count updates.
                    LDr = Cmd.ExecuteResultSet(ResultSetOptions.Scrollable)
                    If LDr.HasRows Then
                        ' i holds the previous row's subject, so a table call happens only when
                        ' the subject changes from one row to the next.
                        i = 0
                        While LDr.Read()
                            frm_busy.wait()
                            If Not i = Val(LDr("subject")) Then
                                i = Val(LDr("subject"))
                                tmpCidTable = i & "t"
                                CreateRecTable_v2(tmpCidTable, getSubjectDes(i), True)
                            End If
                        End While
                        LDr.Close()
                        LDr = Cmd.ExecuteReader
                        Cmd2.Connection = lcon
                        While LDr.Read()
                            frm_busy.wait()
                            ' The @pid added below stays bound for the delete or update that
                            ' reuses Cmd2 on this row.
                            Cmd2.Parameters.Clear()
                            Cmd2.CommandText = "select total,failure  from " & recTable(LDr("subject")) & " where pid=@pid;"
                            Cmd2.Parameters.AddWithValue("@pid", Val(LDr("pid")))
                            ldr2 = Cmd2.ExecuteReader
                            If ldr2.Read() Then
                                frm_busy.wait()
                                ' This step subtracts the history row's counts from the record.
                                ' For example, total 10, failure 4 minus access 3, failure 1 gives
                                ' total 7, failure 3 and frate 3/7*100 ≈ 42.86. When access is at
                                ' least total, the record is deleted instead, so the frate
                                ' division never sees a zero or negative total.
                                If Val(LDr("access")) >= Val(ldr2("total")) Then
                                    Cmd2.CommandText = "delete from " & recTable(LDr("subject")) & " where pid=@pid;"
                                    ' The new CommandText is built from ldr2's values before the
                                    ' reader is closed, and the close comes before Cmd2 is
                                    ' executed again.
                                    ldr2.Close()
                                    Cmd2.ExecuteNonQuery()
                                Else
                                    ' When the row's failures reach or exceed the stored failures,
                                    ' failure and frate are reset to 0 rather than going negative.
                                    If Val(LDr("failure")) >= Val(ldr2("failure")) Then
                                        Cmd2.CommandText = "update " & recTable(LDr("subject")) & " set total='" & (Val(ldr2("total")) - Val(LDr("access"))) &
                                            "', failure='0', frate='0' where pid=@pid;"
                                        ldr2.Close()
                                        Cmd2.ExecuteNonQuery()
                                    Else
                                        Cmd2.CommandText = "update " & recTable(LDr("subject")) & " set total='" & (Val(ldr2("total")) - Val(LDr("access"))) &
                                            "', failure='" & (Val(ldr2("failure")) - Val(LDr("failure"))) & "', frate='" &
                                            ((Val(ldr2("failure")) - Val(LDr("failure"))) / (Val(ldr2("total")) - Val(LDr("access"))) * 100) &
                                            "' where pid=@pid;"
                                        ldr2.Close()
                                        Cmd2.ExecuteNonQuery()
                                    End If
                                End If
                            Else
                                ' With no record for this pid, there is nothing to undo.
                                ldr2.Close()
                            End If
                        End While
                    End If
                    LDr.Close()
                    ' @d is still bound from the select above, so the same cutoff removes the
                    ' local rows that were just undone. syncRemote2Local then re-adds the remote
                    ' rows for that range.
                    Cmd.CommandText = "delete from history where date>=@d;"
                    Cmd.ExecuteNonQuery()
                    syncRemote2Local(syncDate)
                    ' The local stamp takes the remote serial, so the next run finds them equal.
                    setLocalSyncStamp(remoteSerial)
                End If
            Else
                ' Only the local stamp is missing, so remote rows are pulled from the 120-day
                ' cutoff.
                syncRemote2Local(syncDate)
                setLocalSyncStamp(remoteSerial)
            End If
        End If

        DbCmd.Dispose()
        Cmd.Dispose()
        Cmd2.Dispose()
        frm_busy.Close()
    End Sub
    ''' <summary>
    ''' The remote range for this user is deleted first, so running this again replaces rows instead
    ''' of adding duplicates.
    ''' </summary>
    Private Sub syncLocal2Remote(ByRef fromDate As String)
        'copies the rows of the local 'history' from fromDate on to the remote 'user_history'
        Dim tmpCmd As New MySqlCommand, tmpConn As MySqlConnection, lcmd As New System.Data.SqlServerCe.SqlCeCommand
        tmpCmd.CommandText = "delete from `user_history` where `date` >=@d and `id`=@uid;"
        tmpCmd.Parameters.AddWithValue("@d", fromDate)
        tmpCmd.Parameters.AddWithValue("@uid", LoginId)
        tmpConn = openMysql2()
        tmpCmd.Connection = tmpConn
        tmpCmd.ExecuteNonQuery()

        Dim Ldr As SqlCeDataReader, cnt As Integer = 0
        Dim sBuilder As New StringBuilder

        lcmd.Connection = lcon
        lcmd.CommandText = "select * from history where date>= @d;"
        lcmd.Parameters.AddWithValue("@d", fromDate)
        Ldr = lcmd.ExecuteReader
        cnt = 0
        While (Ldr.Read())
            frm_busy.wait()
            cnt = cnt + 1

            ' Rows 1 to 49 are appended as ",(…)". Row 50 is then put in front with the INSERT
            ' header, so the statement reads values (r50),(r1),…,(r49): 50 rows with parameters
            ' @r1 to @r50.
            If cnt = 50 Then
                sBuilder.Insert(0, "insert into `user_history` (`date`,`id`,`sid`,`pid`,`access`,`failure`) values " &
                                           historyRowValues(tmpCmd, Ldr, cnt))
                tmpCmd.CommandText = sBuilder.ToString
                tmpCmd.ExecuteNonQuery()
                sBuilder.Clear()
                tmpCmd.Parameters.Clear()
                ' Parameters.Clear also removed @uid, so it is added back, and the next batch
                ' reuses the names @r1 onward.
                tmpCmd.Parameters.AddWithValue("@uid", LoginId)
                cnt = 0
            Else
                sBuilder.Append("," & historyRowValues(tmpCmd, Ldr, cnt))
            End If
        End While
        ' With 120 rows, two full batches are sent and ",(r1),…,(r20)" remains; the leading comma
        ' is removed and the header is prepended. With no rows, or an exact multiple of 50, the
        ' builder is empty and nothing more is sent.
        If sBuilder.Length > 0 Then
            sBuilder.Remove(0, 1)
            sBuilder.Insert(0, "insert into `user_history` (`date`,`id`,`sid`,`pid`,`access`,`failure`) values ")
            tmpCmd.CommandText = sBuilder.ToString
            tmpCmd.ExecuteNonQuery()
        End If

        lcmd.Dispose()
        tmpCmd.Dispose()
        Ldr.Close()
        closeMysql(tmpConn)
    End Sub
    ''' <summary>
    ''' Replaces the local history from fromDate with this user's remote rows and adds each row's
    ''' counts into its subject's record table, mirroring the subtraction in sync_DB.
    ''' </summary>
    Private Sub syncRemote2Local(ByRef fromDate As String)
        Dim i As Short, tmpCidTable As String
        Dim RcmdAns As New MySqlCommand, RcmdUp As New MySqlCommand
        Dim RdrAns, Rdr2 As MySqlDataReader
        Dim rconnAns, rconnUP As MySqlConnection
        Dim Lrdr As SqlCeDataReader
        Dim lcmd As New System.Data.SqlServerCe.SqlCeCommand

        lcmd.Connection = lcon
        lcmd.CommandText = "delete from history where date>=@d;"
        lcmd.Parameters.AddWithValue("@d", fromDate)
        lcmd.ExecuteNonQuery()

        rconnUP = openMysql2()
        RcmdUp.Connection = rconnUP
        RcmdUp.CommandText = "select * from `user_history` where `id` =@uid and `date`>= @d;"
        RcmdUp.Parameters.AddWithValue("@uid", LoginId)
        RcmdUp.Parameters.AddWithValue("@d", fromDate)
        Rdr2 = RcmdUp.ExecuteReader

        i = 0
        If Rdr2.HasRows Then
            While (Rdr2.Read())
                frm_busy.wait()
                ' The first pass creates a table only when sid differs from the previous row's
                ' sid; the reader is then re-executed for the second pass.
                If Not i = Val(Rdr2("sid")) Then
                    i = Val(Rdr2("sid"))
                    tmpCidTable = i & "t"
                    CreateRecTable_v2(tmpCidTable, getSubjectDes(i), True)
                End If
            End While

            Rdr2.Close()
            Rdr2 = RcmdUp.ExecuteReader
            Do While Rdr2.Read()
                frm_busy.wait()
                lcmd.Parameters.Clear()
                lcmd.CommandText = "insert into history (date,subject,pid,access,failure) values (@date,@sid,@pid,@access,@failure);"
                lcmd.Parameters.AddWithValue("@date", CStr(Rdr2("date")))
                lcmd.Parameters.AddWithValue("@sid", CStr(Rdr2("sid")))
                lcmd.Parameters.AddWithValue("@pid", CStr(Rdr2("pid")))
                lcmd.Parameters.AddWithValue("@access", CStr(Rdr2("access")))
                lcmd.Parameters.AddWithValue("@failure", CStr(Rdr2("failure")))
                lcmd.ExecuteNonQuery()

                lcmd.Parameters.Clear()
                lcmd.CommandText = "select total,failure from " & recTable(Rdr2("sid")) & " where pid=@pid;"
                lcmd.Parameters.AddWithValue("@pid", Val(Rdr2("pid")))

                ' lcmd is reused on every row, so its parameters are cleared and rebuilt before
                ' each statement.
                Lrdr = lcmd.ExecuteReader
                If Not Lrdr.Read Then
                    Lrdr.Close()
                    ' With no local record, the score is read from the remote table "<sid>t" over
                    ' a separate connection from openMysql1, because Rdr2 still holds an open
                    ' reader on rconnUP.
                    RcmdAns.CommandText = "select `score` from  `" & CLng(Val(Rdr2("sid"))) & "t` where `pid`=@pid;"
                    RcmdAns.Parameters.Clear()
                    RcmdAns.Parameters.AddWithValue("@pid", CStr(Rdr2("pid")))
                    rconnAns = openMysql1()
                    RcmdAns.Connection = rconnAns
                    RdrAns = RcmdAns.ExecuteReader
                    If RdrAns.Read Then
                        lcmd.Parameters.Clear()
                        ' A new record starts with total 1 whatever access is, and with frate
                        ' failure*100; for example, failure 1 gives 100. The score goes into the
                        ' sid column. If the remote table has no row for the pid, no record is
                        ' created.
                        lcmd.CommandText = "INSERT INTO " & recTable(Rdr2("sid")) & " (pid,sid,total,failure,frate) VALUES (@pid ,@score" &
                            ",'1',@failure,'" & (Val(Rdr2("failure")) * 100) & "');"
                        lcmd.Parameters.AddWithValue("@pid", CStr(Rdr2("pid")))
                        lcmd.Parameters.AddWithValue("@score", CStr(RdrAns("score")))
                        lcmd.Parameters.AddWithValue("@failure", CStr(Rdr2("failure")))
                        lcmd.ExecuteNonQuery()
                    End If

                    RdrAns.Close()
                    closeMysql(rconnAns)

                Else
                    ' Adds the remote counts: total 7, failure 3 plus access 3, failure 1 gives
                    ' total 10, failure 4, frate 40. Lrdr's values are read into the text before
                    ' it is closed, and @pid remains bound from the select.
                    lcmd.CommandText = "UPDATE " & recTable(Rdr2("sid")) & " SET total = '" & (Val(Lrdr("total")) + Val(Rdr2("access"))) & "', failure='" & (Val(Lrdr("failure")) + Val(Rdr2("failure"))) & "',frate='" &
                         ((Val(Lrdr("failure")) + Val(Rdr2("failure"))) / (Val(Lrdr("total")) + Val(Rdr2("access")))) * 100 & "'  WHERE pid = @pid ;"
                    Lrdr.Close()
                    lcmd.ExecuteNonQuery()
                End If
            Loop

        End If

        lcmd.Dispose()
        RcmdAns.Dispose()
        Rdr2.Close()
        RcmdUp.Dispose()
        closeMysql(rconnUP)
    End Sub
    Private Sub checkPost()
        Dim DbCmd As New MySqlCommand
        Dim DbReader As MySqlDataReader

        openDB2()
        DbCmd.Connection = ucon
        DbCmd.CommandText = "select `sid` from `view_post` where `uid`=@x1;"
        DbCmd.Parameters.AddWithValue("@x1", LoginId)
        DbReader = DbCmd.ExecuteReader
        ' Only the first matching row is used; its sid is put into the notice page opened after
        ' the message.
        If DbReader.Read Then
            MsgBox("系統有老師的留言通告，請仔細閱讀!!", vbInformation, "留言通告")
            openWithDesktop("https://exam.example/view_post.php?u=" & LoginId & "&s=" & DbReader("sid").ToString)
        End If
        DbReader.Close()
        DbCmd.Dispose()
        closeDB2()
    End Sub
    Private Sub setTestKind(ByVal _testkind As Integer)
        If RunMode = runmodeType.lite Then
            ' In lite mode, kinds 1 and 2 are refused. Checking Option1_0 raises its handler,
            ' which sets testkind to 0 and calls this method again; this call then continues into
            ' the Else branch with the original kind.
            If _testkind = 1 Or _testkind = 2 Then
                MsgBox("抱歉!! 請安裝【完整版】才能使用本功能!!", MsgBoxStyle.Exclamation, "操作提示")
                Option1_1.Enabled = False
                Option1_2.Enabled = False
                Option1_0.Checked = True
                openWithDesktop("http://downloads.example/html/down-oes.html")
            End If
        End If

        ' Kind 3 keeps the current cid in modeselect.Tag and clears cid. Leaving kind 3 gives it
        ' back below. An empty Tag converts to 0, so there is nothing to give back.
        If _testkind = 3 Then
            modeselect.Tag = cid
            rand_q.Enabled = False
            rndopt.Enabled = False
            MsgBox("請直接按下「開始測驗」按鈕即可，不用選擇「科目」或「範圍」！!", Microsoft.VisualBasic.MsgBoxStyle.Information, "電子試卷測驗")
            courseselect.Visible = False
            Frame2.Visible = False
            Frame1.Visible = False
            cid = 0
        Else
            ' Leaving kind 3 puts the saved cid back and resets the Tag, so a second switch does
            ' not restore it again.
            If CInt(modeselect.Tag) <> 0 Then
                cid = Val(modeselect.Tag)
                modeselect.Tag = 0
            End If
            rand_q.Enabled = True
            rndopt.Enabled = True
            courseselect.Visible = True
            Frame2.Visible = True
            Frame1.Visible = True
        End If
    End Sub
    Private Sub Option1_3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option1_3.CheckedChanged
        ' CheckedChanged also fires for the option that loses its check, so only the newly checked
        ' option updates testkind; the other three handlers follow the same pattern.
        If Not Option1_3.Checked Then Exit Sub
        testkind = 3
        setTestKind(testkind)
    End Sub

    Private Sub Option1_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option1_2.CheckedChanged
        If Not Option1_2.Checked Then Exit Sub
        testkind = 2
        setTestKind(testkind)
    End Sub

    Private Sub Option1_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option1_1.CheckedChanged
        If Not Option1_1.Checked Then Exit Sub
        testkind = 1
        setTestKind(testkind)
    End Sub

    Private Sub Option1_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option1_0.CheckedChanged
        If Not Option1_0.Checked Then Exit Sub
        testkind = 0
        setTestKind(testkind)
    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged

        If List1.Items.Count = 0 Then Exit Sub

        ' Items whose key is "-1" are unchecked at once and leave the current selection values as
        ' they are.
        If List1.SelectedItem.key = "-1" Then
            MsgBox("抱歉! 本單元目前不開放練習!", MsgBoxStyle.Exclamation)
            List1.SetItemChecked(List1.SelectedIndex, False)
            Exit Sub
        End If

        ' LocalScoreString is cleared before getScoreString runs and is later passed to chhadrec.
        LocalScoreString = ""
        ' Entry 0 cannot be checked together with any other entry: checking it clears the rest,
        ' and checking any other entry clears entry 0.
        If List1.SelectedIndex = 0 Then
            For idx As Integer = 1 To (List1.Items.Count - 1)
                List1.SetItemChecked(idx, False)
            Next idx
        Else
            List1.SetItemChecked(0, False)
        End If
        If List1.CheckedIndices.Count > 0 Then
            ScoreString = getScoreString(List1)

            Label3.Text = "目前選取範圍題目總數：" & GetDBnumberV2(sidKey)
            ' Lite mode shows only the question count and skips the practiced count.
            If RunMode = runmodeType.lite Then Exit Sub

            i = chhadrec(cidtable, LocalScoreString)
            If i > 0 Then
                Label5.Text = "本範圍內已練習過的題目數：" & i
            Else
                Label5.Text = "本範圍內已練習過的題目數：0"
            End If
        Else
            ' With nothing checked, every range-dependent value and label is cleared.
            ScoreString = ""
            LocalScoreString = ""
            sidKey = ""
            Label3.Text = ""
            Label5.Text = ""
        End If
    End Sub

    Private Sub Combo1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.SelectionChangeCommitted
        If Combo1.SelectedIndex = 0 Then
            List1.Items.Clear()
            Label2.Text = ""
            Exit Sub
        End If


        ' cidtable has the form "12t" for cid 12, unlike recTable's "t12t".
        cid = Combo1.SelectedItem.key
        cidtable = cid & "t"
        cidname = Combo1.Text
        ScoreString = ""
        ' A key of -1 leaves the list empty and disabled.
        If cid = -1 Then
            List1.Items.Clear()
            Label2.Text = ""
            List1.Enabled = False
        Else
            GetScoreList_List_v2(List1, cid, True)
            ' Label10.Tag holds the question count and Combo1.Tag the update info, and both are
            ' shown in Label2. The list is enabled only when the count is above zero.
            Label10.Tag = getScoreCount(cid)
            Combo1.Tag = getQDBinfo(cidtable)
            Label2.Text = "本科目最後更新時間： " & Combo1.Tag & vbCrLf & "本科目所有題目數量：" & Label10.Tag
            If CInt(Label10.Tag) > 0 Then
                List1.Enabled = True
                List1.Focus()
            Else
                List1.Enabled = False
            End If
        End If
        Label3.Text = ""
        Label5.Text = ""

    End Sub

    Private Sub 設定科別(ByVal userDeptID As Integer)
        ' Mid is 1-based, so characters 3 to 5 of LoginId are used. An id like "AB534x" checks
        ' Option2_1, "512" checks _Option2_2, and any other value changes neither option.
        Dim klass As String = Mid(LoginId, 3, 3)
        Select Case klass
            Case "534"
                Option2_1.Checked = True
            Case "512"
                Me._Option2_2.Checked = True
        End Select
    End Sub
End Class
