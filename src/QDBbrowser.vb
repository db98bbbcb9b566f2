Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports MySql.Data.MySqlClient
Imports System.Data.SqlServerCe
Imports System.Text.RegularExpressions

Friend Class QDBbrowser
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Zero-based position in list題號列表 of the first question on the current page; paging moves it
    ''' by pgsize, and each range or order change resets it to 0.
    ''' </summary>
    Dim viewno As Short
    Dim dateid As String
    ''' <summary>
    ''' Count of rows written into hit while a page loads; it equals the list position of the next
    ''' row, so hit is indexed the same way as List1.
    ''' </summary>
    Dim rsize As Byte
    ''' <summary>
    ''' True while code fills the list, so List1_ItemCheck ignores checks that only mirror questions
    ''' already in the exam.
    ''' </summary>
    Dim recall As Boolean
    ''' <summary>
    ''' Questions per page; pgsize * 4 (100) is also the cap on questions in one exam.
    ''' </summary>
    Const pgsize As Short = 25
    ''' <summary>
    ''' Per list row, indexed by list position: column 1 is the question's total access count,
    ''' column 2 its total failure count, both copied from list題號列表.
    ''' </summary>
    Dim hit(101, 2) As Short
    ''' <summary>
    ''' Minimum access count for a question's correct rate to count in the exam average; below it
    ''' exam_add_v2 stores -1.
    ''' </summary>
    Const hlevel As Short = 5
    Dim tmps As String
    Dim eff_num As Short
    Dim sqlp1 As String
    ''' <summary>
    ''' Indexed by each list item's key, which starts at 1: column 1 is the subject number, column 2
    ''' the question pid. Lookups go through SelectedItem.key, not the list index.
    ''' </summary>
    Dim cpid(101, 2) As Short
    ''' <summary>
    ''' Set by Command15 to the pid of the selected question before the upload form opens.
    ''' </summary>
    Public saveAsPid As Short 'used by saveAs
    ''' <summary>
    ''' Number of units in the current selection, counted from sidKey; 0 blocks browsing and sheet
    ''' creation.
    ''' </summary>
    Private unitCount As Integer = 0
    Private listUnused As New List(Of Integer)
    Private listrow As List(Of Integer())
    Private row(3) As Integer
    ''' <summary>
    ''' Ranked question list for the selected units; each entry is {pid, failure total, access
    ''' total, failure rate × 100}, with zeros for questions never answered.
    ''' </summary>
    Private list題號列表 As New List(Of Integer())
    ''' <summary>
    ''' Nonzero means the units, time window or ranking changed, so the next Command1 click must
    ''' rebuild list題號列表 and restart at page one.
    ''' </summary>
    Private int範圍條件是否異動 As Int16 = 0

    ''' <summary>
    ''' Builds list題號列表 ranked by failure rate. The first query sums usage per pid on the second
    ''' connection, keeping rows whose sid is the numeric part of table (Val("12t") is 12) and whose
    ''' score is in the comma list sidkey; answered questions are appended highest rate first, ties
    ''' going to more accesses. The second query, on the first connection, appends every other pid
    ''' of those units with zero totals, so unanswered questions come last.
    ''' </summary>
    Private Sub get錯誤率列表(ByVal table As String, ByVal sidkey As String, ByVal timeInterval As Integer)

        Dim con1 As MySql.Data.MySqlClient.MySqlConnection
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim reader As MySqlDataReader
        Dim list已答過題目 As New Dictionary(Of Integer, Integer)
        list題號列表.Clear()

        '先列出所有已答過題目
        con1 = openMysql2()
        cmd1.Connection = con1
        ' Index 0 means no time limit; otherwise DATE_SUB(...)+0 turns the cutoff day into a
        ' yyyymmdd number compared with `date`, so an interval of 15 keeps only the last 15 days.
        If Combo3.SelectedIndex = 0 Then    '不限定時間
            cmd1.CommandText = "select `pid`,sum(`failure`) as fkey,sum(`access`) As skey,sum(`failure`)/sum(`access`) As askey from `usage` WHERE `sid`='" & Val(table) & "' and `score` in (" & sidkey & ") GROUP By `pid` ORDER BY askey desc, skey desc;"
        Else
            cmd1.CommandText = "select `pid`,sum(`failure`) as fkey,sum(`access`) As skey,sum(`failure`)/sum(`access`) As askey from `usage` WHERE `sid`='" & Val(table) & "' and `score` in (" & sidkey & ") and DATE_SUB(CURDATE(),INTERVAL " & timeInterval & " DAY)+0 <= `date` GROUP By `pid` ORDER BY askey desc, skey desc;"
        End If

        reader = cmd1.ExecuteReader()
        While reader.Read()
            ' The rate is scaled to a whole percent, e.g. 3 failures in 8 accesses gives 0.375,
            ' then 37.5, stored as 38.
            list題號列表.Add({CType(reader.Item(0), Int32), CType(reader.Item(1), Int32), CType(reader.Item(2), Int32), CType(reader.Item(3) * 100, Int32)})
            ' The dictionary only records which pids already have totals; GROUP BY pid keeps each
            ' key unique, so Add meets no duplicates.
            list已答過題目.Add(CType(reader.Item(0), Int32), 1)
        End While
        reader.Close()
        cmd1.Dispose()
        closeMysql(con1)

        '再來列出沒答過題目
        con1 = openMysql1()
        cmd1.Connection = con1
        cmd1.CommandText = "select `pid` from `" & table & "` WHERE `score` in (" & sidkey & ") ;"
        reader = cmd1.ExecuteReader()
        While reader.Read()
            ' Answered pids are skipped here because they were already added with their totals.
            If Not list已答過題目.ContainsKey(CType(reader.Item(0), Int32)) Then
                list題號列表.Add({CType(reader.Item(0), Int32), 0, 0, 0})
            End If

        End While
        reader.Close()
        closeMysql(con1)
        con1 = openMysql2()
        cmd1.Connection = con1
        closeMysql(con1)

        list已答過題目.Clear()

    End Sub

    ''' <summary>
    ''' Builds list題號列表 in ascending pid order for the "循序" ranking. Usage totals are first gathered
    ''' into a dictionary keyed by pid, so the first query's ORDER BY does not affect the result;
    ''' the question table then sets the order, and each pid takes its totals from the dictionary or
    ''' zeros. Usage rows for pids not found in the selected units are dropped.
    ''' </summary>
    Private Sub get循序列表(ByVal table As String, ByVal sidkey As String, ByVal timeInterval As Integer)

        Dim con1 As MySql.Data.MySqlClient.MySqlConnection
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim reader As MySqlDataReader
        Dim list已答過題目 As New Dictionary(Of Integer, Integer())
        list題號列表.Clear()

        '先列出所有已答過題目
        con1 = openMysql2()
        cmd1.Connection = con1
        If Combo3.SelectedIndex = 0 Then    '不限定時間
            cmd1.CommandText = "select `pid`,sum(`failure`) as fkey,sum(`access`) As skey,sum(`failure`)/sum(`access`) As askey from `usage` WHERE `sid`='" & Val(table) & "' and `score` in (" & sidkey & ") GROUP By `pid` ORDER BY skey desc, `pid` asc;"
        Else
            cmd1.CommandText = "select `pid`,sum(`failure`) as fkey,sum(`access`) As skey,sum(`failure`)/sum(`access`) As askey from `usage` WHERE `sid`='" & Val(table) & "' and `score` in (" & sidkey & ") and DATE_SUB(CURDATE(),INTERVAL " & timeInterval & " DAY)+0 <= `date` GROUP By `pid` ORDER BY skey desc, `pid` asc;"
        End If


        reader = cmd1.ExecuteReader()
        While reader.Read()
            list已答過題目.Add(CType(reader.Item(0), Int32), {CType(reader.Item(1), Int32), CType(reader.Item(2), Int32), CType(reader.Item(3) * 100, Int32)})
        End While
        reader.Close()
        cmd1.Dispose()
        closeMysql(con1)

        '再來列出沒答過題目
        con1 = openMysql1()
        cmd1.Connection = con1
        cmd1.CommandText = "select `pid` from `" & table & "` WHERE `score` in (" & sidkey & ") order by `pid` asc;"
        reader = cmd1.ExecuteReader()

        Dim tempRow As Int32() = {0, 0, 0}
        While reader.Read()
            tempRow = Nothing
            ' On a hit tempRow holds {failures, accesses, rate × 100} for that pid.
            If list已答過題目.TryGetValue(CType(reader.Item(0), Int32), tempRow) Then
                list題號列表.Add({CType(reader.Item(0), Int32), tempRow(0), tempRow(1), tempRow(2)})
            Else
                list題號列表.Add({CType(reader.Item(0), Int32), 0, 0, 0})
            End If
        End While
        reader.Close()
        closeMysql(con1)
        con1 = openMysql2()
        cmd1.Connection = con1
        closeMysql(con1)

        list已答過題目.Clear()

    End Sub

    ''' <summary>
    ''' Returns the shared mode to the selection state and clears examid before closing; FormClosing
    ''' then deals with any unsaved picks.
    ''' </summary>
    Private Sub CbExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CbExit.Click
        QDBmode = browserType.browserselected
        examid = ""
        Me.Close()
    End Sub


    ''' <summary>
    ''' Same two-pass build as get錯誤率列表, but answered questions are ranked by access count, most
    ''' used first, with ties going to the higher failure rate; unanswered questions follow with
    ''' zero totals.
    ''' </summary>
    Private Sub get使用次數列表(ByVal table As String, ByVal sidkey As String, ByVal timeInterval As Integer)

        Dim con1 As MySql.Data.MySqlClient.MySqlConnection
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim reader As MySqlDataReader
        Dim list已答過題目 As New Dictionary(Of Integer, Integer)
        list題號列表.Clear()

        '先列出所有已答過題目
        con1 = openMysql2()
        cmd1.Connection = con1
        If Combo3.SelectedIndex = 0 Then    '不限定時間
            cmd1.CommandText = "select `pid`,sum(`failure`) as fkey,sum(`access`) As skey,sum(`failure`)/sum(`access`) As askey from `usage` WHERE `sid`='" & Val(table) & "' and `score` in (" & sidkey & ") GROUP By `pid` ORDER BY skey desc, askey desc;"
        Else
            cmd1.CommandText = "select `pid`,sum(`failure`) as fkey,sum(`access`) As skey,sum(`failure`)/sum(`access`) As askey from `usage` WHERE `sid`='" & Val(table) & "' and `score` in (" & sidkey & ") and DATE_SUB(CURDATE(),INTERVAL " & timeInterval & " DAY)+0 <= `date` GROUP By `pid` ORDER BY skey desc, askey desc;"
        End If


        reader = cmd1.ExecuteReader()
        While reader.Read()
            list題號列表.Add({CType(reader.Item(0), Int32), CType(reader.Item(1), Int32), CType(reader.Item(2), Int32), CType(reader.Item(3) * 100, Int32)})
            list已答過題目.Add(CType(reader.Item(0), Int32), 1)
        End While
        reader.Close()
        cmd1.Dispose()
        closeMysql(con1)

        '再來列出沒答過題目
        con1 = openMysql1()
        cmd1.Connection = con1
        cmd1.CommandText = "select `pid` from `" & table & "` WHERE `score` in (" & sidkey & ") ;"
        reader = cmd1.ExecuteReader()
        While reader.Read()
            If Not list已答過題目.ContainsKey(CType(reader.Item(0), Int32)) Then
                list題號列表.Add({CType(reader.Item(0), Int32), 0, 0, 0})
            End If

        End While
        reader.Close()
        closeMysql(con1)
        con1 = openMysql2()
        cmd1.Connection = con1
        closeMysql(con1)

        list已答過題目.Clear()
    End Sub


    ''' <summary>
    ''' Also fires when Command8 clears Check2, which reloads the subject list with the new filter;
    ''' the handle check skips changes made before the form exists.
    ''' </summary>
    Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
        '重新選單主題列表
        If Me.Check2.IsHandleCreated = False Then Exit Sub
        Call GetSubjectList_v3(Me.Combo1, "請選擇想瀏覽的科目...", 0, True, Me.Check2.CheckState)
    End Sub

    ''' <summary>
    ''' Loads one page of up to pgsize questions into List1 from list題號列表, rebuilding that list
    ''' first when int範圍條件是否異動 is set. Each row fetches its text and answer type with its own query,
    ''' stores subject and pid in cpid under the item key, stores usage in hit under the list index,
    ''' and is pre-checked if already picked. recall stays True throughout so those pre-checks leave
    ''' the exam counts alone.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click

        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim reader As MySqlDataReader
        Dim kindMark As String
        Dim kk As Short


        If Combo1.SelectedIndex = 0 Then Exit Sub

        If cidtable = "0t" Then
            MsgBox("請先選擇考題的科目和範圍後，再按下「下載題目」鈕", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' A subject key of 0 or less marks a subject under maintenance.
        If Val(Combo1.SelectedItem.key) <= 0 Then
            MsgBox("抱歉, 目前本科目的資料庫正在維護中, 請改選其它科目", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        recall = True
        Me.Command1.Enabled = False

        ' Command1.Tag "W" makes the read-only notice appear once after load or a subject or unit
        ' change, while List1 is still disabled because no sheet exists yet.
        If List1.Enabled = False And Me.Command1.Tag = "W" Then
            MsgBox("目前僅能以唯讀模式瀏覽題庫，如果您想要建立試卷，請選擇「建立試卷」功能", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "注意")
            Me.Command1.Tag = ""
        End If

        ' Frame3.Tag holds the text of the checked ranking option, and the time-window item's key
        ' is its length in days.
        If int範圍條件是否異動 <> 0 Then
            '如果範圍條件異動，必須重新取得題目列表
            If Me.Frame3.Tag = "循序" Then
                Call get循序列表(cidtable, sidKey, Me.Combo3.SelectedItem.key)
            End If
            If Me.Frame3.Tag = "使用次數" Then
                Call get使用次數列表(cidtable, sidKey, Me.Combo3.SelectedItem.key)
            End If
            If Me.Frame3.Tag = "答錯率" Then
                Call get錯誤率列表(cidtable, sidKey, Me.Combo3.SelectedItem.key)
            End If
            int範圍條件是否異動 = 0
            viewno = 0 '重新從頭開始讀取
        End If

        ' + binds tighter than &, so the label shows a numeric range, e.g. viewno 25 gives "26 ~
        ' 50"; the upper number is not trimmed on the last page.
        Me.Label7.Text = "目前瀏覽：" & viewno + 1 & " ~ " & viewno + pgsize '標示目前頁數

        Me.List1.Items.Clear()
        List1.BeginUpdate()

        ' "ASC" reverses the ranking by walking list題號列表 from its end, so changing only the
        ' direction needs no rebuild.
        If Me.Frame4.Tag = "ASC" Then
            Dim lastOnPage As Short '每頁最後一題題號
            If list題號列表.Count > viewno + pgsize Then
                lastOnPage = viewno + pgsize
            Else
                lastOnPage = list題號列表.Count
            End If


            ' Example: 60 entries and viewno 25 give lastOnPage 50, start 34 and last 10, so
            ' positions 34 down to 10 (25 rows) are shown; with 30 entries and viewno 25,
            ' lastOnPage is 30 and positions 4 down to 0 are shown.
            Dim start As Integer = list題號列表.Count - viewno - 1
            Dim last As Integer = list題號列表.Count - lastOnPage
            Dim cchoice As Int16 = 0

            '調整cpid陣列內容
            '初始化陣列內容
            rsize = 0

            con = openMysql1()
            cmd1.Connection = con

            For j As Integer = start To last Step -1
                cmd1.CommandText = "select `question`,`ans` from `" & cidtable & "` WHERE `pid`='" & list題號列表(j)(0) & "' LIMIT 1;"
                reader = cmd1.ExecuteReader()
                reader.Read()


                ' The first letter of ans sets the type mark (s single, d multiple, f fill-in);
                ' any other letter keeps the previous row's mark because kindMark is not reset.
                Select Case LCase(reader.Item("ans").ToString.Substring(0, 1))
                    Case "s"
                        kindMark = "[單]"
                    Case "d"
                        kindMark = "[複]"
                    Case "f"
                        kindMark = "[填]"
                End Select

                cchoice += 1

                ' With Check1 checked each row is prefixed by "(accesses-rate%)", e.g. "(8-38%)".
                If Me.Check1.CheckState = CheckState.Checked Then
                    kk = List1.Items.Add(New listboxitem("(" & list題號列表(j)(2) & "-" & list題號列表(j)(3) & "%)" & kindMark & reader.Item("question"), cchoice))
                Else
                    kk = List1.Items.Add(New listboxitem(kindMark & reader.Item("question"), cchoice))
                End If

                cpid(cchoice, 1) = Val(cidtable)
                cpid(cchoice, 2) = list題號列表(j)(0)

                ' exam_selected_v2 compares against the current cidtable, so only picks from this
                ' subject are pre-checked.
                If exam_selected_v2(list題號列表(j)(0)) = True Then
                    Me.List1.SetItemChecked(kk, True)
                End If

                ' hit is filled by list position while cpid uses the key; exam_add_v2 later reads
                ' hit with List1.SelectedIndex.
                hit(rsize, 1) = list題號列表(j)(2)
                hit(rsize, 2) = list題號列表(j)(1)
                rsize = rsize + 1

                reader.Close()

            Next

            cmd1.Dispose()
            closeDB()

        Else

            ' In descending order the page covers positions viewno through lastOnPage inclusive,
            ' e.g. 60 entries and viewno 50 give positions 50 to 59.
            Dim lastOnPage As Short '每頁最後一題題號
            If list題號列表.Count > viewno + pgsize Then
                lastOnPage = viewno + pgsize - 1
            Else
                lastOnPage = list題號列表.Count - 1
            End If


            Dim cchoice As Int16 = 0

            '調整cpid陣列內容
            '初始化陣列內容
            rsize = 0

            con = openMysql1()
            cmd1.Connection = con


            For j As Integer = viewno To lastOnPage
                cmd1.CommandText = "select `question`,`ans` from `" & cidtable & "` WHERE `pid`='" & list題號列表(j)(0) & "' LIMIT 1;"
                reader = cmd1.ExecuteReader()
                reader.Read()


                Select Case LCase(reader.Item("ans").ToString.Substring(0, 1))
                    Case "s"
                        kindMark = "[單]"
                    Case "d"
                        kindMark = "[複]"
                    Case "f"
                        kindMark = "[填]"
                End Select

                cchoice += 1

                If Me.Check1.CheckState = CheckState.Checked Then
                    kk = List1.Items.Add(New listboxitem("(" & list題號列表(j)(2) & "-" & list題號列表(j)(3) & "%)" & kindMark & reader.Item("question"), cchoice))
                Else
                    kk = List1.Items.Add(New listboxitem(kindMark & reader.Item("question"), cchoice))
                End If

                cpid(cchoice, 1) = Val(cidtable)
                cpid(cchoice, 2) = list題號列表(j)(0)

                If exam_selected_v2(list題號列表(j)(0)) = True Then
                    Me.List1.SetItemChecked(kk, True)
                End If

                hit(rsize, 1) = list題號列表(j)(2)
                hit(rsize, 2) = list題號列表(j)(1)
                rsize = rsize + 1

                reader.Close()

            Next

            cmd1.Dispose()
            closeDB()
        End If

        recall = False
        Me.Command1.Enabled = True
        List1.EndUpdate()

    End Sub

    ''' <summary>
    ''' Starts a new exam sheet. Outside restore mode it needs at least one unit, offers to save
    ''' unsaved picks through Command2, takes a new sheet id from GetSysDate and reloads the page
    ''' with List1 enabled. In restore mode it only resets buttons and labels, keeping the dateid
    ''' Load copied from examid.
    ''' </summary>
    Private Sub Command10_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command10.Click

        If unitCount = 0 And QDBmode <> browserType.restore2DB Then
            MsgBox("還沒有選擇單元，請先選擇單元再建立新試卷", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If QDBmode <> browserType.restore2DB Then
            If Command2.Tag = "M" Then
                ret = MsgBox("剛剛選取的題目未存檔!" & vbCrLf & "是否先存成電子試卷?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "離開")
                If ret = MsgBoxResult.Yes Then
                    Me.Command2.PerformClick()
                Else
                    ' Declining the save drops the old picks by zeroing both counters; exam1
                    ' entries beyond examtotal are ignored.
                    examtotal = 0
                    examtotal2 = 0
                End If
            End If

            Me.dateid = GetSysDate()

            List1.Items.Clear()
            List1.Enabled = True
            Me.Command1.PerformClick()

        End If

        Me.Command2.Tag = ""
        Me.Frame2.Text = "試卷資訊(卷號：" & Me.dateid & ")"
        Me.Command2.Enabled = True
        Me.Command3.Enabled = True
        Me.Command8.Enabled = True
        Me.Label4.Text = "0 題"
        Me.Label10.Text = "0 題"
        Me.Label9.Text = "0 分"
    End Sub

    Private Sub Command11_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command11.Click

        If List1.SelectedIndex = -1 Then Exit Sub
        ' The key has the form "<subject>t<pid>", the question table name followed by the pid.
        Call add2talk(cpid(List1.SelectedItem.key, 1) & "t" & cpid(List1.SelectedItem.key, 2), 1) '詳細解說
    End Sub

    ''' <summary>
    ''' Moves the selected question to the unit chosen in Combo4: after the owner check it rewrites
    ''' score both in the question table and in the usage rows for the current cid, so later
    ''' unit-filtered rankings see the move, then drops the row from the page.
    ''' </summary>
    Private Sub Command12_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command12.Click
        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim questionTable, pid As String

        If List1.SelectedIndex = -1 Then Exit Sub

        If Combo4.SelectedIndex <= 0 Then
            MsgBox("請先選擇合適的新單元!!", MsgBoxStyle.Exclamation, "更換單元錯誤")
            Combo4.Focus()
            Exit Sub
        End If

        questionTable = cpid(List1.SelectedItem.key, 1) & "t"
        pid = cpid(List1.SelectedItem.key, 2) '檢查題目擁有者
        If checkQowner(questionTable, pid, LoginId) = False Then
            MsgBox("抱歉, 您不是本題目擁有者, 無法變更題目屬性!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        cmd1 = New MySql.Data.MySqlClient.MySqlCommand
        cmd1.CommandText = "UPDATE `" & cidtable & "` SET `score`='" & Combo4.SelectedItem.key & "' WHERE `pid`='" & cpid(List1.SelectedItem.key, 2) & "';"
        openDB1()
        cmd1.Connection = con
        cmd1.ExecuteNonQuery()
        closeDB1()

        cmd1.CommandText = "UPDATE `usage` SET `score`='" & Combo4.SelectedItem.key & "' WHERE `sid`='" & cid & "' and `pid`='" & cpid(List1.SelectedItem.key, 2) & "';"
        openDB2()
        cmd1.Connection = ucon
        cmd1.ExecuteNonQuery()
        cmd1.Dispose()
        closeDB2()

        With Me.List1
            ' Only the list row is removed; the remaining rows still find their cpid entries
            ' through their own keys.
            .Items.RemoveAt(.SelectedIndex)
        End With

    End Sub

    Private Sub Command13_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command13.Click

        If List1.SelectedIndex = -1 Then Exit Sub
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim reader2 As MySqlDataReader

        cmd = New MySql.Data.MySqlClient.MySqlCommand
        ' pic holds the attachment's extension; when present, showpicid becomes
        ' "<subject>t<pid>.<ext>" for the showpic dialog, and an empty value means no attachment.
        cmd.CommandText = "select `pic` from `" & cpid(List1.SelectedItem.key, 1) & "t` WHERE `pid`='" & cpid(List1.SelectedItem.key, 2) & "';"
        openDB1()
        cmd.Connection = con
        reader2 = cmd.ExecuteReader()
        reader2.Read()
        If reader2.Item("pic").ToString.Length > 0 Then
            showpicid = cpid(List1.SelectedItem.key, 1) & "t" & cpid(List1.SelectedItem.key, 2) & "." & reader2.Item("pic").ToString
        Else
            showpicid = ""
        End If
        reader2.Close()
        cmd.Dispose()
        closeDB1()


        If Len(showpicid) = 0 Then
            MsgBox("本題沒附檔!", MsgBoxStyle.Information)
            Exit Sub
        End If
        showpic.ShowDialog()
    End Sub

    Private Sub Command14_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command14.Click
        Dim ZiMU As String
        Dim x_cpid As Int16
        Dim x_pid As Int16
        Dim email As String
        Dim cname As String

        If List1.SelectedIndex = -1 Then Exit Sub
        ' The button stays disabled while the owner check and edit dialog run, and is re-enabled
        ' on each exit path.
        Command14.Enabled = False

        ZiMU = cpid(List1.SelectedItem.key, 1) & "t" '檢查題目擁有者
        x_pid = cpid(List1.SelectedItem.key, 2)
        If checkQowner(ZiMU, x_pid, LoginId) = False Then
            MsgBox("抱歉, 您不是本題目擁有者, 無法編輯題目資料!", MsgBoxStyle.Exclamation)
            Command14.Enabled = True
            Exit Sub
        End If

        '題目交易標準化
        cname = LoginId
        x_cpid = cpid(List1.SelectedItem.key, 1)
        x_pid = cpid(List1.SelectedItem.key, 2)
        ' "#sys#" is passed as the description to feedback, and feedbackMode is set to edit before
        ' FeedBackAdm opens.
        ZiMU = "#sys#"
        email = "admin@qbank.example"
        feedback(cname, x_cpid, x_pid, ZiMU, email)
        feedbackMode = EditfeedbackType.fbEdit

        FeedBackAdm.ShowDialog()
        Command14.Enabled = True
    End Sub

    ''' <summary>
    ''' Prepares a save-as copy of the selected question: cid is kept in cidbackup, the upload form
    ''' is put in save-as mode with saveAsPid, and it opens non-modally while this form hides.
    ''' </summary>
    Private Sub Command15_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command15.Click
        If List1.SelectedIndex = -1 Then Exit Sub
        cidbackup = cid
        uploadMode = upmode.isSaveAs
        saveAsPid = cpid(List1.SelectedItem.key, 2)
        QuploadAdm.Show()
        Me.Hide()
    End Sub

    Private Sub Command17_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command17.Click
        Dim i As Integer
        List1.BeginUpdate()

        ' Checks every row of the page; SelectedIndex is set first because List1_ItemCheck acts on
        ' the selected row, and the loop stops once Label4 reaches pgsize * 4.
        For i = 0 To List1.Items.Count - 1
            Me.List1.SelectedIndex = i
            Me.List1.SetItemChecked(i, True)
            If Val(Me.Label4.Text) >= pgsize * 4 Then Exit For
        Next
        List1.EndUpdate()


    End Sub

    Private Sub Command18_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command18.Click

        ' Hands the current filter and subject to the subject manager, shows it modally, then
        ' disposes it and rebuilds the subject list so its edits appear.
        With Subject_manager
            '傳遞目前 combo1 選項到 subject_manager
            .Check1.CheckState = Me.Check2.CheckState
            .Combo1.SelectedIndex = Me.Combo1.SelectedIndex

            .ShowDialog()
            .Dispose()
        End With


        '重新選單主題列表
        Call GetSubjectList_v3(Me.Combo1, "請選擇想瀏覽的科目...", 0, True, Me.Check2.CheckState)
    End Sub

    ''' <summary>
    ''' Saves the exam through Form2, in Edit mode when restoring a sheet and Create mode otherwise.
    ''' Form2 signals a cancel by leaving examid empty; on success Command2.Tag becomes "S", which
    ''' stops the unsaved-picks prompts.
    ''' </summary>
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click

        ' "temp" is the id Load sets until Command10 creates a sheet, so nothing can be saved
        ' before that.
        If dateid = "temp" Then
            Exit Sub
        End If

        ' Label4 holds the pick count as "N 題"; Val reads the leading number.
        If Val(Me.Label4.Text) = 0 Then
            MsgBox("目前未選擇任何試題!!", MsgBoxStyle.Critical, "錯誤")
            Exit Sub
        End If

        If Val(Me.Label4.Text) > pgsize * 4 Then
            MsgBox("抱歉! 電子試卷題目數量超過上限(" & pgsize * 4 & "題)!!", MsgBoxStyle.Exclamation, "錯誤")
            Exit Sub

        Else
            If QDBmode = browserType.restore2DB Then
                examid = dateid
                Form2Mode = EditPaperType.Edit
                Form2.ShowDialog()
                Form2Mode = EditPaperType.unKnown
                If Len(examid) = 0 Then
                    Exit Sub
                Else
                    MsgBox("電子試卷題目變更成功!", MsgBoxStyle.Information, "修改試卷題目")
                    Command2.Tag = "S"
                End If

            Else
                examid = dateid
                Form2Mode = EditPaperType.Create
                Form2.ShowDialog()
                Form2Mode = EditPaperType.unKnown
                If Len(examid) = 0 Then
                    Exit Sub
                Else
                    MsgBox("電子試卷儲存成功!", MsgBoxStyle.Information, "電子試卷")
                    Command2.Tag = "S"
                End If
            End If
        End If
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        If Val(Label4.Text) = 0 Then
            MsgBox("目前尚未選擇任何題目", vbCritical, "匯出題目")
            Exit Sub
        End If

        If Val(Label4.Text) > pgsize * 4 Then
            MsgBox("題目數量超出限制(上限：" & pgsize * 4 & "題)", vbCritical, "匯出題目")
            Exit Sub
        End If

        ' Column i (from 1) holds the table name "<subject>t" in row 0 and the pid in row 1;
        ' exam(0, 0) carries the count. RadioButton1 selects HTML output, otherwise Word.
        Dim exam(1, pgsize * 4) As String

        For i As Integer = 1 To examtotal
            exam(0, i) = exam1(i, 0) & "t"
            exam(1, i) = exam1(i, 1)
        Next

        exam(0, 0) = examtotal

        If RadioButton1.Checked Then
            question2HTML(exam, True)
        Else
            question2word(exam, True)
        End If

    End Sub

    ''' <summary>
    ''' Sends a feedback entry for the selected question with the fixed description "系統標記" and the
    ''' login id; the button is disabled while it runs.
    ''' </summary>
    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        If List1.SelectedIndex = -1 Then Exit Sub
        Command4.Enabled = False

        Dim cname As String = LoginId
        Dim x_cpid As Int16 = cpid(List1.SelectedItem.key, 1)
        Dim x_pid As Int16 = cpid(List1.SelectedItem.key, 2)
        Dim descript As String = "系統標記"
        Dim email As String = "admin@qbank.example"
        feedback(cname, x_cpid, x_pid, descript, email)
        Command4.Enabled = True
    End Sub

    Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click

        ' Label6.Tag holds the number of questions in range; with 60, viewno goes 0, 25, 50, and
        ' at 50 the test 75 >= 60 stops further paging.
        If viewno + pgsize >= Val(Me.Label6.Tag) Then
            MsgBox("這是最後一頁了!", MsgBoxStyle.Exclamation, "提示")
        Else
            Me.Command5.Enabled = False '避免重覆點擊, 強迫 freeze

            viewno = viewno + pgsize
            Me.Command1.PerformClick()

            Me.Command5.Enabled = True
        End If


    End Sub

    Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
        ' viewno only takes multiples of pgsize, so stepping back after this check never goes
        ' below 0.
        If viewno = 0 Then
            MsgBox("這是第一頁了!", MsgBoxStyle.Exclamation, "提示")

        Else
            Me.Command6.Enabled = False '避免重覆點擊, 強迫 freeze

            viewno = viewno - pgsize
            Me.Command1.PerformClick()

            Me.Command6.Enabled = True

        End If


    End Sub

    ''' <summary>
    ''' Toggles between every question of the range and only the picked questions. Tag "all" means
    ''' the full range is showing, so a click switches to list_exam with paging off; otherwise
    ''' paging returns and Command1 reloads a page.
    ''' </summary>
    Private Sub Command8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command8.Click

        If Val(Label4.Text) = 0 Then
            MsgBox("目前尚未選擇任何題目", vbCritical, "切換顯示模式")
            Exit Sub
        End If

        If Command8.Tag = "all" Then
            Command8.Tag = ""
            Command8.Text = "列出所有題目"
            Frame1.Enabled = False
            Command5.Enabled = False '取消跳頁功能
            Command6.Enabled = False '取消跳頁功能

            list_exam()

        Else
            Command8.Tag = "all"
            Command8.Text = "僅列出選擇題目"
            Frame1.Enabled = True
            Command5.Enabled = True '啟用跳頁功能
            Command6.Enabled = True '啟用跳頁功能

            If QDBmode = browserType.restore2DB And Val(Label4.Text) > 0 Then

                Dim j As Short
                ' In restore mode the view jumps to the subject of the first pick; if Combo1 lacks
                ' it, Check2 is cleared so its handler reloads the subject list, the search
                ' repeats, and index 1 is the fallback.
                cidtable = exam1(1, 0) & "t"
                j = exam1(1, 1)
                cid = exam1(1, 0)

                For i = 0 To Combo1.Items.Count - 1
                    If Combo1.Items(i).key = cid Then Exit For
                Next

                If i = Combo1.Items.Count Then
                    Check2.CheckState = CheckState.Unchecked

                    For i = 0 To Combo1.Items.Count - 1
                        If Combo1.Items(i).key = cid Then Exit For
                    Next

                    If i = Combo1.Items.Count Then
                        i = 1
                    End If
                End If

                Combo1.SelectedIndex = i
                ' Integer division rounds the pid down to a page start, e.g. pid 57 gives viewno
                ' 50.
                viewno = (j \ pgsize) * pgsize
                btnUnitSel.Enabled = True
            End If

            Me.Command1.PerformClick()

        End If

    End Sub

    ''' <summary>
    ''' Opens exam management. Me.Tag records dateid first; if Form1 changes it, the sheet named by
    ''' the new Tag is copied in the local database under a fresh dateid, every exam_gen row and
    ''' then its exam_info text. The copy counts as saved and the view switches to the picked
    ''' questions.
    ''' </summary>
    Private Sub Command9_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command9.Click

        If Command2.Tag = "M" Then

            ret = MsgBox("部份資料未存檔，進入「試卷管理」功能可能會覆寫目前選取的題目資料" & vbCrLf & "是否確定要離開不存檔?", MsgBoxStyle.OkCancel + MsgBoxStyle.Question, "離開")
            If ret = MsgBoxResult.Cancel Then Exit Sub

        End If

        Me.Tag = dateid
        Form1.ShowDialog()

        If Me.Tag <> dateid Then 'Me.tag 有改變, 視為有新試卷要新建立 2007/7/16
            dateid = GetSysDate()
            Dim cmd1 As SqlCeCommand = New SqlCeCommand
            Dim cmd2 As SqlCeCommand = New SqlCeCommand
            cmd1.CommandText = "SELECT subject,pid FROM exam_gen WHERE date=@date;"
            cmd1.Parameters.AddWithValue("@date", CStr(Me.Tag))
            cmd1.Connection = lcon
            cmd2.Connection = lcon
            Dim reader As SqlCeDataReader = cmd1.ExecuteReader

            While reader.Read

                cmd2.Parameters.Clear()
                cmd2.CommandText = "INSERT INTO exam_gen (date,subject,pid) VALUES (@date,@subject,@pid);"
                cmd2.Parameters.AddWithValue("@date", dateid)
                cmd2.Parameters.AddWithValue("@subject", reader.Item("subject").ToString)
                cmd2.Parameters.AddWithValue("@pid", reader.Item("pid").ToString)
                cmd2.ExecuteNonQuery()

            End While
            reader.Close()
            ' cmd1 keeps its @date parameter for this query; the info value is read before the
            ' reader closes, and only then is the command reused for the insert with new
            ' parameters.
            cmd1.CommandText = "SELECT info FROM exam_info WHERE date=@date;"
            reader = cmd1.ExecuteReader
            reader.Read()
            cmd1.CommandText = "INSERT INTO exam_info (date,info) VALUES (@newdate,@info);"
            cmd1.Parameters.Clear()
            cmd1.Parameters.AddWithValue("@newdate", dateid)
            cmd1.Parameters.AddWithValue("@info", reader.Item("info").ToString)
            reader.Close()
            cmd1.ExecuteNonQuery()
            cmd1.Dispose()
            cmd2.Dispose()

            Me.Command2.Tag = "S"
            Me.Label4.Text = reload_exam_no()

            ' Presetting Tag to "all" makes Command8 switch to the picked-questions view.
            Me.Command8.Tag = "all"
            Me.Command8.PerformClick()
            Me.List1.Enabled = True
            Me.Command8.Enabled = True
        End If

    End Sub

    Private Sub QDBbrowser_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Call GetSubjectList_v3(Me.Combo1, "請選擇想瀏覽的科目...", 0, True, Me.Check2.CheckState)

        Me.Command1.Tag = "W"   '設定可以瀏覽題庫, 但不一定可以建立新試卷
        Me.viewno = 0
        Me.List1.Enabled = False
        Me.List1.DisplayMember = "text"
        Me.Command2.Enabled = False
        ' Descending order is the default; Option2_0 switches to "ASC".
        Me.Frame4.Tag = "DESC"

        Me.Combo3.Items.Clear()
        ' Each time-window item's key is its length in days, passed to the list builders; key 0
        ' means no limit.
        Me.Combo3.Items.Add(New ComboboxItem("不限定時間", 0))
        Me.Combo3.Items.Add(New ComboboxItem("最近一天", 1))
        Me.Combo3.Items.Add(New ComboboxItem("最近三天", 3))
        Me.Combo3.Items.Add(New ComboboxItem("最近七天", 7))
        Me.Combo3.Items.Add(New ComboboxItem("最近十五天", 15))
        Me.Combo3.Items.Add(New ComboboxItem("最近一個月", 30))
        Me.Combo3.Items.Add(New ComboboxItem("最近二個月", 60))
        Me.Combo3.Items.Add(New ComboboxItem("最近三個月", 90))
        Me.Combo3.Items.Add(New ComboboxItem("最近四個月", 120))
        ' Index 4 makes the 15-day window the default.
        Me.Combo3.SelectedIndex = 4

        ' In restore mode the sheet id comes from examid, Command10's reset runs, and Command8
        ' switches to the picked-questions view; otherwise the "temp" id and zeroed counters block
        ' saving until a sheet is created.
        If QDBmode = browserType.restore2DB Then
            dateid = examid
            Call Command10_Click(Command10, New System.EventArgs())
            Me.Command8.Tag = "all"
            Me.Label4.Text = examtotal & " 題"
            Me.Command2.Text = "儲存變更"
            Me.Command2.Enabled = True
            Me.Command8.PerformClick()
            Me.List1.Enabled = True
            Me.Command10.Enabled = False
        Else
            Me.viewno = 0
            dateid = "temp"
            Me.Frame2.Text = "試卷資訊(請先建立新試卷才能存檔)"
            Me.Command8.Tag = "all"
            Me.Command8.Text = "僅列出選擇題目"
            Me.Command8.Enabled = False
            examtotal = 0
            examtotal2 = 0
        End If

        '編製TA能夠使用的功能列表 2013/1/31
        If isTA = True Then
            Me.Command18.Enabled = False '禁止 TA 管理「科目」
            If TA_ExamMan = True Then
                Me.Command9.Enabled = True 'TA能夠進入試卷管理單元
            Else
                Me.Command9.Enabled = False
            End If
            If TA_upload = False Then
                Me.Command14.Enabled = False 'TA 禁止編輯考題
                Me.Command12.Enabled = False 'TA 禁止更換單元
                Me.Command15.Enabled = False 'TA 禁止將考題另存成新考題
            End If
        Else
            Me.Command18.Enabled = True
            Me.Command9.Enabled = True
        End If

        ' The notice appears only in restore mode after that switch, when Tag is no longer "all".
        If QDBmode <> browserType.restore2DB Or Me.Command8.Tag = "all" Then Exit Sub
        MsgBox("目前顯示的是試卷中的原始題目," & vbCrLf & "若要查看其他題庫中的題目, 請按左下方【列出所有題目】按鈕.", MsgBoxStyle.Information, "修改試卷題目")

    End Sub

    ''' <summary>
    ''' With unsaved picks (Command2.Tag "M") the user may cancel the close; otherwise the main form
    ''' is shown again and both exam counters reset, so the next browser starts with an empty exam.
    ''' </summary>
    Private Sub QDBbrowser_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        Dim Cancel As Boolean = eventArgs.Cancel

        If Command2.Tag = "M" Then '使用者曾挑選題目, 提示離開此表單前, 先儲存電子試卷

            ret = MsgBox("您曾選擇部份題目尚未存檔，確定要離開?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "離開")
            If ret = MsgBoxResult.No Then
                Cancel = True
            Else
                Cancel = False
                main_Renamed.Visible = True
                examtotal = 0
                examtotal2 = 0
            End If
        Else
            Cancel = False
            main_Renamed.Visible = True
            examtotal = 0
            examtotal2 = 0
        End If

        eventArgs.Cancel = Cancel
    End Sub

    Private Sub Label15_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label15.Click
        openWithDesktop("https://help.qbank.example/html/qdbbrowser.html")
    End Sub

    ''' <summary>
    ''' Keeps the exam in step with the check boxes. ItemCheck fires before the state changes, so a
    ''' checked row is being unchecked and is removed, and an unchecked row is added unless 100 are
    ''' picked, in which case NewValue restores the old state. Label10 then shows how many picks
    ''' have enough usage and Label9 their mean correct rate.
    ''' </summary>
    Private Sub List1_ItemCheck(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ItemCheckEventArgs) Handles List1.ItemCheck

        Dim i As Single

        ' The handler uses List1.SelectedIndex, not eventArgs.Index, so code that checks rows must
        ' select them first, as Command17 does.
        If List1.SelectedIndex = -1 Then Exit Sub
        If recall = True Then Exit Sub

        Command2.Tag = "M"

        If List1.GetItemChecked(List1.SelectedIndex) = True Then
            'Exam_rm, 目的在於刪掉exam 多餘題目
            Label4.Text = Val(Label4.Text) - 1 & " 題"

            'exam_rm
            exam_rm_v2(cpid(List1.SelectedItem.key, 1), cpid(List1.SelectedItem.key, 2))

        Else

            If Val(Label4.Text) >= pgsize * 4 Then
                MsgBox("請注意! 電子試卷題目數量已達上限(" & pgsize * 4 & "題)!!", MsgBoxStyle.Exclamation, "錯誤")
                eventArgs.NewValue = eventArgs.CurrentValue
            Else
                Label4.Text = Val(Label4.Text) + 1 & " 題"
                'exam_add
                exam_add_v2(cpid(List1.SelectedItem.key, 1), cpid(List1.SelectedItem.key, 2), List1.SelectedIndex)
            End If
        End If

        Label10.Text = examtotal2.ToString.PadLeft(0) & " 題"
        i = 0

        ' Entries of -1 are skipped; e.g. rates 0.8 and 0.5 with examtotal2 2 give 1.3 / 2 * 100 =
        ' 65.0.
        For t As Integer = 1 To examtotal
            If Module1.exam2(t) > 0 Then i = i + Module1.exam2(t)
        Next t

        If examtotal2 > 0 Then
            Label9.Text = (i / examtotal2 * 100).ToString("#0.0 分")
        Else
            Label9.Text = "0.0 分"
        End If

    End Sub

    ''' <summary>
    ''' Appends a pick at exam1(examtotal); exam2 gets its correct rate (accesses - failures) /
    ''' accesses, e.g. 8 accesses and 2 failures give 0.75, or -1 when accesses are below hlevel,
    ''' and only rated picks raise examtotal2.
    ''' </summary>
    Private Sub exam_add_v2(ByRef sid As Short, ByRef pid As Short, ByRef listIndex As Byte)

        examtotal += 1
        exam1(examtotal, 0) = sid
        exam1(examtotal, 1) = pid

        If hit(listIndex, 1) < hlevel Then
            Module1.exam2(examtotal) = -1
        Else
            Module1.exam2(examtotal) = (hit(listIndex, 1) - hit(listIndex, 2)) / hit(listIndex, 1)
            examtotal2 = examtotal2 + 1
        End If

    End Sub

    ''' <summary>
    ''' Removes a pick by moving the last entry into its slot, so order is not kept; examtotal2
    ''' drops only when the removed pick had a rate. Example: removing slot 2 of 4 copies slot 4
    ''' into slot 2 and leaves 3.
    ''' </summary>
    Private Sub exam_rm_v2(ByRef sid As Short, ByRef pid As Short)
        For i As Integer = 1 To examtotal

            If exam1(i, 0) = sid And exam1(i, 1) = pid Then
                If Module1.exam2(i) >= 0 Then examtotal2 = examtotal2 - 1
                If i = examtotal Then
                    examtotal = examtotal - 1
                Else
                    exam1(i, 0) = exam1(examtotal, 0)
                    exam1(i, 1) = exam1(examtotal, 1)
                    Module1.exam2(i) = Module1.exam2(examtotal)
                    examtotal = examtotal - 1
                    Exit For
                End If
            End If
        Next i
    End Sub

    ''' <summary>
    ''' Slot 0 of exam1 is scratch space for the lookup key; picks start at slot 1, so writing it
    ''' leaves the exam unchanged.
    ''' </summary>
    Private Function exam_selected_v2(ByVal pid As String) As Boolean
        exam_selected_v2 = False

        exam1(0, 0) = Val(cidtable)
        exam1(0, 1) = Val(pid)

        For i As Integer = 1 To examtotal
            If exam1(i, 0) = exam1(0, 0) And exam1(i, 1) = exam1(0, 1) Then
                exam_selected_v2 = True
                Exit For
            End If
        Next i

    End Function

    ''' <summary>
    ''' Lists the picked questions in exam order, keying each row by its slot so cpid mirrors exam1,
    ''' and checks them all while recall blocks ItemCheck.
    ''' </summary>
    Private Sub list_exam()
        Dim i, z As Short
        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
        Dim reader2 As MySqlDataReader

        recall = True

        List1.Items.Clear()
        openDB1()
        cmd.Connection = con

        For i = 1 To examtotal
            cmd.CommandText = "select `question` from `" & exam1(i, 0) & "t` WHERE `pid`='" & exam1(i, 1) & "';"
            reader2 = cmd.ExecuteReader()
            reader2.Read()

            z = List1.Items.Add(New listboxitem(reader2.Item("question").ToString, i))

            cpid(i, 1) = exam1(i, 0)
            cpid(i, 2) = exam1(i, 1)
            ' Zero accesses in hit means a pick unchecked and re-checked in this view is re-added
            ' with rate -1.
            hit(z, 1) = 0

            List1.SetItemChecked(z, True)
            reader2.Close()
        Next i
        cmd.Dispose()
        closeDB1()
        recall = False
    End Sub

    ''' <summary>
    ''' Supplies the current pick count for Label4.
    ''' </summary>
    Private Function reload_exam_no() As Short

        reload_exam_no = examtotal

    End Function

    ''' <summary>
    ''' A right click opens qlist with the selected question; the shared cid is switched to that
    ''' question's subject for the dialog and restored afterwards.
    ''' </summary>
    Private Sub List1_MouseUp(ByVal eventSender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles List1.MouseUp

        If List1.SelectedIndex < 0 Then Exit Sub

        If e.Button = Windows.Forms.MouseButtons.Right Then
            '開啟列表視窗
            qlist.Text = "題目詳細資料"
            qlist.List1.Items.Add(New listboxitem(List1.SelectedItem.text, cpid(List1.SelectedItem.key, 2)))
            Dim tcid As Int16 = cid
            cid = cpid(List1.SelectedItem.key, 1)
            qlist.ShowDialog()
            cid = tcid
        End If

    End Sub

    ''' <summary>
    ''' Shared by the three ranking options; only the newly checked one acts. Its text goes into
    ''' Frame3.Tag, which Command1 matches to choose the list builder, and the order frame is
    ''' disabled for "循序" since that list is always by pid.
    ''' </summary>
    Private Sub Option1_CheckedChanged(ByVal Sender As System.Windows.Forms.RadioButton, ByVal e As System.EventArgs) Handles Option1_0.CheckedChanged, Option1_1.CheckedChanged, Option1_2.CheckedChanged

        If Sender.IsHandleCreated = False Then Exit Sub

        If Sender.Checked Then
            If Sender.Text = "循序" Then
                Me.Frame4.Enabled = False
                Me.Frame3.Text = "排序條件(顯示格式：使用次數--答錯率)"
            Else
                If Sender.Text = "使用次數" Then Me.Frame3.Text = "排序條件(顯示格式：使用次數--答錯率)" _
                Else Me.Frame3.Text = "排序條件(顯示格式：答錯率--使用次數)"
                Me.Frame4.Enabled = True
            End If
            Me.Frame3.Tag = Sender.Text
            int範圍條件是否異動 = 1
        End If

    End Sub
    ''' <summary>
    ''' Reads the uid stored with the question and compares it with uid; only an exact string match
    ''' counts as the owner.
    ''' </summary>
    Private Function checkQowner(ByRef table As String, ByRef pid As String, ByRef uid As String) As Boolean

        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand

        cmd.CommandText = "select `uid` from `" & table & "` WHERE `pid`='" & pid & "';"
        openDB1()
        cmd.Connection = con

        If uid <> cmd.ExecuteScalar.ToString() Then
            checkQowner = False
        Else
            checkQowner = True
        End If
        cmd.Dispose()
        closeDB1()
    End Function

    Private Sub List1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Index 0 is the prompt and a key of 0 or less a subject under maintenance; both disable unit
    ''' selection. A valid choice sets cid and the table name "&lt;cid&gt;t", shows the subject
    ''' total, fills Combo4 with its units, and clears the unit selection.
    ''' </summary>
    Private Sub Combo1_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo1.SelectionChangeCommitted
        If Combo1.SelectedIndex = 0 Or Val(Combo1.SelectedItem.key) <= 0 Then
            btnUnitSel.Enabled = False
            Exit Sub
        Else
            btnUnitSel.Enabled = True
        End If

        cid = Combo1.SelectedItem.key
        cidtable = cid & "t"
        Command1.Tag = "W" '切換科目時,應重設可使用功能
        '新增顯示科目目前總題數及範圍內題數 20100209
        Label5.Tag = getScoreCount(cid) '全科目
        Label5.Text = "本科目題目總數：" & Label5.Tag
        '填入單元資訊
        GetScoreList_v2(Combo4, cid, "請選擇合適的新單元...")
        viewno = 0
        Label6.Tag = 0
        Label6.Text = "本範圍題目數：" & Label6.Tag
        unitCount = 0
        sidKey = ""
        Label12.Text = "目前選擇 " & unitCount & " 個單元"
    End Sub

    Private Sub QDBbrowser_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub


    ''' <summary>
    ''' frmScoreSelection leaves the chosen units in sidKey as a comma list; on cancel the previous
    ''' sidKey and count are put back.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnitSel.Click
        Dim oldunitCount As Integer = unitCount
        Dim oldsidKey As String = sidKey
        Dim res As DialogResult
        res = frmScoreSelection.ShowDialog()


        If res = DialogResult.OK Then
            If sidKey.Length > 0 Then
                '計數數字的方式不能用from sidKey.length 來計算，因為數字不一定是兩個字。
                Label6.Tag = GetDBnumberV2(sidKey)
                ' Units are counted by commas, e.g. "3,7,12" has two commas and gives 3.
                unitCount = Regex.Matches(sidKey, ",").Count + 1
            Else
                Label6.Tag = 0
                unitCount = 0
            End If

            Label6.Text = "本範圍題目數：" & Label6.Tag
            Label12.Text = "目前選擇 " & unitCount & " 個單元"

            Command1.Tag = "W"
            viewno = 0
            int範圍條件是否異動 = 1
            ' Browsing and sheet creation are enabled only when the range holds at least one
            ' question.
            If Label6.Tag > 0 Then
                Command1.Enabled = True
                Command10.Enabled = True '只有選完單元題目時才按「建立新試卷」
            Else
                Command1.Enabled = False
                Command10.Enabled = False '只有選完單元題目時才按「建立新試卷」
            End If

        Else
            sidKey = oldsidKey
            unitCount = oldunitCount
        End If


    End Sub

    ''' <summary>
    ''' Switches between "ASC" and "DESC" and returns to page one; no rebuild is flagged, since
    ''' Command1 just walks the same list the other way.
    ''' </summary>
    Private Sub Option2_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Option2_0.CheckedChanged
        If Option2_0.Checked Then
            Frame4.Tag = "ASC"
        Else
            Frame4.Tag = "DESC"
            listUnused.Clear()
        End If
        viewno = 0
    End Sub

    ''' <summary>
    ''' Runs whenever the unit label text changes, so setting it also switches browsing and paging;
    ''' a nonzero unit count also flags the list for rebuild.
    ''' </summary>
    Private Sub Label12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label12.TextChanged
        If unitCount = 0 Then
            Command1.Enabled = False '被選單元數是0，所以不可以瀏覽
            Command5.Enabled = False '下一頁按鈕disable
            Command6.Enabled = False '上一頁按鈕disable
        Else
            Command1.Enabled = True
            Command5.Enabled = True '下一頁按鈕enable
            Command6.Enabled = True '上一頁按鈕enable
            int範圍條件是否異動 = 1
        End If

    End Sub

    Private Sub Combo3_SelectionChangeCommitted(ByVal sender As Object, ByVal e As System.EventArgs) Handles Combo3.SelectionChangeCommitted
        ' The new window takes effect on the next Command1 click.
        int範圍條件是否異動 = 1 '必須重新取得題目列表
    End Sub

End Class
