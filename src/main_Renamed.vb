' The main window of a self-study practice and exam program, with the menus, the subject and scope
' choices, the question-count and time lists, and the start button. At load it builds the server
' connection strings, opens or creates the local database (falling back to lite mode without it)
' and starts as the guest level 255. Logging in loads the subject list, time limits and
' preferences, checks for a newer version and records the login. The start button checks the
' chosen mode against the server and local records, fills shared module-level settings such as
' testnum, testmin, AnsMode and testmode, then shows Form4 and hides this window. Closing may
' offer a sync, disposes the other forms, advances a usage counter that compacts the local
' database when it reaches 10, and deletes the day's temp folder.
Option Strict Off
Option Explicit On
Imports MySql.Data.MySqlClient

Partial Friend Class main_Renamed
    Inherits System.Windows.Forms.Form
#Region "Windows 框體設計工具產生的程式碼 "
	
	
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
#End Region

    ''' <summary>
    ''' The handle check ignores state changes raised before the control's window exists, such as
    ''' initial values set while the form is built, so the shared AnsMode is not overwritten during
    ''' setup.
    ''' </summary>
    Private Sub Check2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check2.CheckStateChanged
        If Check2.IsHandleCreated = False Then Exit Sub
        AnsMode = Check2.CheckState
    End Sub

    Private Sub Check3_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check3.CheckStateChanged
        If Check3.IsHandleCreated = False Then Exit Sub
        ' Reloads the subject list for the department held in Frame4.Tag, passing this box's state
        ' as the fourth argument.
        GetSubjectList_v3(Combo1, "請選擇想複習的科目...", Frame4.Tag, Check3.Checked, False)
    End Sub

    Private Sub Combo3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo3.SelectedIndexChanged
        ' Keeps the time list on the same index as the question-count list; for example, index 5
        ' with only 4 time entries selects index 3, the last one.
        If Combo3.SelectedIndex < Combo2.Items.Count Then
            Combo2.SelectedIndex = Combo3.SelectedIndex
        Else
            Combo2.SelectedIndex = Combo2.Items.Count - 1
        End If
    End Sub

    Private Sub main_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Click
        ' While no one is logged in, a click on the form's background opens the login dialog.
        If LoginLevel = 255 Then
            Mlogin_Click(Mlogin, New System.EventArgs())
        End If
    End Sub

    Private Sub Label4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label4.Click
        openWithDesktop("https://elearn.example/html/oes-usage.html")
        openWithDesktop("https://elearn.example/html/oes-adm.html")
    End Sub

    Public Sub mAddEpaper_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mAddEpaper.Click
        ' The question browser opens modeless in browse-all mode, and this window is hidden while
        ' it is in use.
        QDBmode = browserType.browserall
        QDBbrowser.Show()
        Me.Visible = False
    End Sub

    Public Sub Mchmail_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mchmail.Click
        chmail.ShowDialog()
    End Sub

    Public Sub mEffect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mEffect.Click
        effect_analysis.ShowDialog()
    End Sub

    Public Sub menu2Course_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menu2Course.Click
        CourseMan.Show()
        Me.Visible = False
    End Sub

    Public Sub menuPaper_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menuPaper.Click
        ' examid is cleared first so that an id from an earlier selection cannot survive a
        ' cancelled dialog.
        examid = ""
        Sexam.ShowDialog()
    End Sub

    Public Sub menuSelf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menuSelf.Click
        self_statisitc.ShowDialog()
    End Sub

    Public Sub Mepaper_admin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MEpaper_admin.Click
        Form1.ShowDialog()
    End Sub

    Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
        ' Index 0 is the prompt entry, so choosing it clears the unit list and the label instead
        ' of loading a subject.
        If Combo1.SelectedIndex = 0 Then
            List1.Items.Clear()
            Label2.Text = ""
        End If
    End Sub

    Private Sub Combo2_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo2.SelectedIndexChanged
        testmin = Combo2.Text
    End Sub

    ''' <summary>
    ''' Checks run in a fixed order: remaining uses, subject, scope, then subject availability, and
    ''' the exam kind (3) skips the last three because an exam carries its own questions. Each
    ''' failed check shows a message and returns with Form4 not shown.
    ''' </summary>
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        testnum = Val(Combo3.Text)
        ' The guest name is exempt from the use limit; anyone else at zero or below also has the
        ' button disabled.
        If UseLimit <= 0 And LoginId <> "神祕訪客" Then
            MsgBox("抱歉, 您已經沒有使用本系統的權限, 請跟老師反映", MsgBoxStyle.Exclamation)
            Command1.Enabled = False
            Exit Sub
        End If
        If Combo1.SelectedIndex = 0 And testkind <> 3 Then
            MsgBox("您尚未勾選要練習的科目，請重新勾選!", MsgBoxStyle.Critical, "錯誤")
            Combo1.Focus()
            Exit Sub
        End If
        If Len(ScoreString) = 0 And testkind <> 3 Then
            MsgBox("您尚未勾選要練習的範圍，請重新勾選!", MsgBoxStyle.Critical, "錯誤")
            Exit Sub
        End If
        If cid <= 0 And testkind <> 3 Then
            MsgBox("抱歉, 目前本科目的資料庫正在維護中, 請改選其它科目", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If testkind <> 3 Then
            ' The notice dialog is shown only on the first start of a session: the load handler
            ' sets Me.Tag to 0, and it becomes 1 here.
            Call disPermits(LoginId)
            If CInt(Me.Tag) = 0 Then msg.ShowDialog()
            Me.Tag = 1
        End If
        ' Students (levels above 2) get the subject's answer-visibility level from read_open_ans;
        ' staff get 0.
        If LoginLevel > 2 Then
            open_ans_level = read_open_ans(cid)
        Else
            open_ans_level = 0
        End If
        AnsMode = Check2.CheckState
        autorandorder = rand_q.CheckState
        Select Case testkind
            Case 0
                ' Random mode needs strictly more permitted questions than requested, so 20
                ' available against 20 requested is refused.
                oknumber = GetOkNumber_v2()
                testmode = "隨機出題"
                If oknumber <= testnum Then
                    MsgBox("抱歉, 目前本科目的題庫數量不足您的要求" + vbCrLf + "請再更改您練習的題目量", MsgBoxStyle.Exclamation, "錯誤")
                    Exit Sub
                End If
                ' The local record table is made only when a local database exists; checkExists
                ' True leaves an existing table and its history untouched.
                If RunMode <> runmodeType.lite Then
                    CreateRecTable_v2(cidtable, cidname, True)
                End If
                addlog("隨機練習", RunMode & "-" & Combo1.Text)
            Case 1
                testmode = "錯誤率優先"
                ' Error-rate mode draws on local records: i is their count within the scope, or -1
                ' when the subject has no table. With 15 records and 20 requested the user may
                ' shrink the request to 15; with fewer than 10 records the request is refused.
                i = chhadrec(cidtable, LocalScoreString)
                If i = -1 Then
                    MsgBox("您沒有此科目(範圍)的練習記錄，請改選其它科目!", MsgBoxStyle.Exclamation, "錯誤")
                    Exit Sub
                End If
                If i <= testnum Then
                    If i >= 10 Then
                        ret = MsgBox("本科目(範圍)您練習過的題目太少,無法達到本次指定的題目數量" + vbCrLf + "是否讓系統自動減少本次複習的題目數量?", MsgBoxStyle.Critical + MsgBoxStyle.YesNo, "警告")
                        If ret = MsgBoxResult.Yes Then testnum = i
                    Else
                        MsgBox("本科目(範圍)您練習過的題目太少,無法達到本次指定的題目數量" + vbCrLf + "請調整本次複習的題目數量", MsgBoxStyle.Exclamation, "錯誤")
                        Exit Sub
                    End If
                End If
                addlog("錯誤率優先", RunMode & "-" & Combo1.Text)
            Case 2
                ' Remaining-first mode first removes local records of questions the server no
                ' longer has, so that the remaining count oknumber − i below is not skewed by
                ' them.
                If chhadrec(cidtable, LocalScoreString) > 0 Then
                    If isSync(cidtable) = False Then
                        dbCleaning()
                    End If
                End If
                oknumber = GetOkNumber_v2()
                testmode = "剩餘優先"
                If oknumber <= testnum Then
                    MsgBox("抱歉, 目前本科目的題庫數量不足您的要求" + vbCrLf + "請再更改您練習的題目量", MsgBoxStyle.Exclamation, "錯誤")
                    Exit Sub
                End If
                ' Counted again after cleaning; with no record table yet, one is created and the
                ' run falls back to random mode, since nothing has been practised.
                i = chhadrec(cidtable, LocalScoreString)
                If i = -1 Then
                    CreateRecTable_v2(cidtable, cidname, False)
                    testkind = 0
                Else
                    If oknumber - i <= 0 Then
                        MsgBox("您已經練習完本科目所有題目，請改選其它練習模式", MsgBoxStyle.Information, "說明")
                        Exit Sub
                    Else
                        ' When fewer questions remain than requested, the user is only told;
                        ' testnum itself is not changed here.
                        If oknumber - i < testnum Then
                            MsgBox("因為您幾乎已經練習完本科目所有題目，系統將自動減少練習題目數，以符合實際情況", MsgBoxStyle.Information, "提示")
                        End If
                    End If
                End If
                addlog("剩餘優先", RunMode & "-" & Combo1.Text)
            Case 3
                ' Exams require a primary screen of at least 800 by 600.
                If Not isMonitorOk() Then
                    MsgBox("注意! 你的螢幕解析度不正確!!" + vbCrLf + "請關閉所有線上遊戲程式或重新開機後再重試一次!!", vbCritical, "錯誤")
                    Exit Sub
                End If
                testmode = "電子試卷"
                examid = ""
                exam2.ShowDialog()
                ' exam2 sets examid; an empty id means no exam was chosen.
                If Len(examid) = 0 Then Exit Sub
                Dim tcmd As New MySqlCommand
                Dim ucmd As New MySqlCommand
                ' The exam is looked up by its `date` column, which holds the exam id, and
                ' `finished` = "Y" marks a closed exam.
                tcmd.CommandText = "select `finished` from `exam_info` where `date`=@examid;"
                tcmd.Parameters.AddWithValue("@examid", examid)
                openDB()
                tcmd.Connection = con
                Dim treader As MySqlDataReader = tcmd.ExecuteReader()
                treader.Read()
                If treader(0).ToString = "Y" Then
                    treader.Close()
                    MsgBox("抱歉! 本評量已結束，無法進入考試!!", MsgBoxStyle.Exclamation, "線上測驗")
                    tcmd.Dispose()
                    ucmd.Dispose()
                    closeDB()
                    Exit Sub
                End If
                treader.Close()

                ucmd.Connection = ucon
                ucmd.CommandText = "select `order` from `exam_result` where `uid`=@uid and `examid`=@examid LIMIT 1;"
                ucmd.Parameters.AddWithValue("@uid", LoginId)
                ucmd.Parameters.AddWithValue("@examid", examid)
                treader = ucmd.ExecuteReader()
                ' Any existing result row for this user and exam blocks a second attempt.
                If treader.HasRows Then
                    '檢查看看學生有無已經參與一次本考試
                    treader.Close()
                    MsgBox("抱歉! 您已經有本考卷的考試記錄及成績，無法重新考試!!", MsgBoxStyle.Exclamation, "線上測驗")
                    tcmd.Dispose()
                    ucmd.Dispose()
                    closeDB()
                    Exit Sub
                End If
                treader.Close()

                ' tcmd keeps its @examid parameter from the first query; only @examuid is added.
                ' The row's values replace the shared time, shuffle, answer-mode and title
                ' settings for this exam.
                tcmd.CommandText = "select * from `exam_info` where `uid`=@examuid and `date`=@examid LIMIT 1;"
                tcmd.Parameters.AddWithValue("@examuid", examuid)
                treader = tcmd.ExecuteReader()
                treader.Read()
                testmin = Val(treader("time"))
                autorndshowopt = Val(treader("rand_o"))
                autorandorder = Val(treader("rand_q"))
                all_d = Val(treader("all_d"))
                AnsMode = treader("amode")
                cidname = treader("info").ToString

                treader.Close()

                tcmd.CommandText = "select count(*) as tnum from `exam_data` where `eid`=@examid;"
                ' The question count of an exam is the number of its exam_data rows, not the value
                ' chosen in the list.
                testnum = Val(tcmd.ExecuteScalar)
                ' ucmd still holds @uid and @examid from the previous query, so only @ip is added.
                ' The row logs this entry with a numeric server timestamp (NOW()+0).
                ucmd.CommandText = "insert into `exam_add` (`uid`,`eid`,`date`,`ip`) values (@uid,@examid,NOW()+0,@ip);"
                ucmd.Parameters.AddWithValue("@ip", LocalIP)
                ucmd.ExecuteNonQuery()
                ucmd.Dispose()
                tcmd.Dispose()
                closeDB()
                If AnsMode = answerType.onechance Then MsgBox("注意!! 注意!!!" + vbCrLf + "本測驗【作答後無法更改答案】，請謹慎作答!!", MsgBoxStyle.Exclamation, "線上測驗")
                addlog("電子試卷", RunMode & "-" & examid)
        End Select
        ' Both labels are cleared before this window hides and Form4 takes over.
        Label2.Text = ""
        Label3.Text = ""

        Form4.Show()
        Me.Hide()
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        ' Fewer than 5 remaining uses brings up a reminder before closing, except at the guest
        ' level; Me.Close then runs the FormClosing handler.
        If UseLimit < 5 And LoginLevel < 255 Then
            MsgBox("請注意! 您的使用權只剩 " & UseLimit & " 次，請跟老師反應增加系統使用權。", MsgBoxStyle.Information, "注意")
        End If
        Me.Close()
    End Sub

    Public Sub feedback_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles feedback.Click
        feedbackMode = EditfeedbackType.fb
        Me.Visible = False
        FeedBackAdm.Show()
    End Sub
    Private Sub main_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The thread culture is fixed to en-US so that culture-dependent formatting and parsing do
        ' not change with the machine's regional settings.
        Dim culture As New System.Globalization.CultureInfo("en-US")
        System.Threading.Thread.CurrentThread.CurrentCulture = culture
        System.Threading.Thread.CurrentThread.CurrentUICulture = culture
        Randomize()
        modeselect.Tag = 0
        ' The window starts at the guest level, 255, under the guest name used elsewhere to exempt
        ' that account.
        LoginDid = 1
        LoginId = "神祕訪客"
        LoginLevel = 255
        ' Order matters: the connection strings must exist before ckRemotedriver opens them, and
        ' ckLocaldriver may switch RunMode to lite before it is tested below.
        checkMyODBC()
        ckRemotedriver()
        ckLocaldriver()
        chopstate(LoginLevel)
        testkind = 0
        ' Lite mode hides the administrative menus; any other mode is set to teacher.
        If RunMode = runmodeType.lite Then
            Me.Text = "智慧型自我學習評量系統[精簡模式](2021-12-22版)"
            MEpaper_admin.Visible = False
            Mdupload.Visible = False
            Mquestionadm.Visible = False
            feedback.Visible = False
            Museradm.Visible = False

        Else
            Me.Text = "智慧型自我學習評量系統(教師版)(2021-12-22版)"
            RunMode = runmodeType.teacher
        End If
        ' Only a warning; the program continues whichever button is pressed.
        If Screen.PrimaryScreen.Bounds.Width < 800 Then
            MsgBox("注意!!螢幕解析度太低!!" + vbCrLf + "為了順利執行本程式，螢幕解析度至少設定成 800 X 600 後再執行本程式", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel, "啟始設定")
        End If
        AnsMode = answerType.multiplechance
        Form2Mode = EditPaperType.unKnown
        feedbackMode = EditfeedbackType.fbunKnown
        ' 0 means the start notice has not yet been shown in this session.
        Me.Tag = 0
        ' Follows the GWL_HWNDPARENT chain until it yields 0, leaving nMainhWnd at the topmost
        ' owner; with no owner at all the loop never runs and nMainhWnd keeps its earlier value.
        nRet = GetWindowLong(Me.Handle.ToInt32, GWL_HWNDPARENT)
        Do Until nRet = 0
            nMainhWnd = nRet
            nRet = GetWindowLong(nMainhWnd, GWL_HWNDPARENT)
        Loop
        Dim i As Integer
        ' This form's large icon is copied onto that top owner window.
        i = SendMessage(Me.Handle.ToInt32, WM_GETICON, ICON_BIG, 0)
        SendMessage(nMainhWnd, WM_SETICON, ICON_BIG, i)
        ' The temp folder is %tmp% (or c:\ when that is empty) plus a subfolder named by today's
        ' two-digit year, month and day, created if missing.
        If Environ("tmp").Length = 0 Then
            tmpdir = "c:\"
        Else
            tmpdir = Environ("tmp") & "\"
        End If
        tmpdir = tmpdir + Format(Today, "yyMMdd")
        If My.Computer.FileSystem.DirectoryExists(tmpdir) = False Then
            MkDir(tmpdir)
        End If
        ' The trailing backslash is added after the existence check so that callers can append
        ' file names directly.
        tmpdir = tmpdir + "\"
    End Sub

    Private Sub main_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel starts from whatever the event already holds; CoherenceCheck returns False at
        ' once for the guest level or lite mode.
        Dim Cancel As Boolean = eventArgs.Cancel
        If Len(LoginId) > 0 Then
            Cancel = CoherenceCheck()
            If Cancel Then eventArgs.Cancel = Cancel : Exit Sub
        Else
            Cancel = False
        End If

        ' The two modeless helper windows are closed explicitly before the general dispose pass.
        showpic.Close()
        qlist.Close()
        ' Dialogs are closed, not disposed; left to the finalizer at exit, one would lay itself out
        ' with fonts already finalized to let go of the message boxes it showed.
        For Each f In My.Forms.GetType().GetFields()
            ' Reading the My.Forms backing fields rather than its properties yields Nothing for
            ' forms never opened, so the loop does not create forms just to dispose them.
            Dim dialog As Form = f.GetValue(My.Forms)
            If dialog IsNot Nothing AndAlso dialog IsNot Me Then dialog.Dispose()
        Next

        i = 0
        If RunMode <> runmodeType.lite Then
            Dim lcmd As New System.Data.SqlServerCe.SqlCeCommand
            lcmd.Connection = lcon
            lcmd.CommandText = "select * from [config] where [Sname]='usage';"

            Dim lreader As System.Data.SqlServerCe.SqlCeDataReader = lcmd.ExecuteReader
            If lreader.Read Then
                ' The usage counter cycles 0 to 10: a stored 9 becomes 10 and triggers compaction,
                ' and a stored 10 wraps to 0.
                i = (CInt(lreader("Svalue")) + 1) Mod (11)
                lreader.Close()
                lcmd.CommandText = "update [config] set [Svalue]='" & i & "' where [Sname]='usage';"
                lcmd.ExecuteNonQuery()
            Else
                lreader.Close()
            End If
            lcmd.Dispose()
        End If

        ' The local connection must be closed before maintainDB, which works on the closed file.
        If lcon.State = ConnectionState.Open Then lcon.Close()
        ' i stays 0 unless RunMode is not lite and a usage row exists.
        If i = 10 Then
            maintainDB()
        End If

        ' Errors while deleting the day's temp folder, such as a file still in use, are swallowed
        ' so closing is not blocked.
        Try
            If tmpdir.Length > 0 Then
                My.Computer.FileSystem.DeleteDirectory(tmpdir, FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
        Catch ex2 As Exception
        End Try
        eventArgs.Cancel = Cancel
    End Sub

    Public Sub Mabout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mabout.Click
        frmAbout.ShowDialog()
    End Sub

    Public Sub Mcheckupdate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mcheckupdate.Click
        ' True asks for a message even when the program is up to date.
        HasNewVersion(True)
    End Sub

    Public Sub Mchpw_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mchpw.Click
        changpwd.ShowDialog()
    End Sub

    Public Sub Mdupload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mdupload.Click
        uploadMode = upmode.isDirect
        QuploadAdm.Show()
        Me.Visible = False
    End Sub

    Public Sub Mexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mexit.Click
        ' The Exit menu shares the start window's remaining-use reminder and closing path.
        Command3_Click(Command3, New System.EventArgs())
    End Sub

    Public Sub Mhelpdoc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mhelpdoc.Click
        openWithDesktop("https://elearn.example/html/document.html")
    End Sub

    Public Sub Mlogin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mlogin.Click
        ' Form6 is the login dialog; a level still at 255 afterwards means no one logged in, and
        ' nothing else changes.
        Form6.ShowDialog()
        If LoginLevel = 255 Then Exit Sub
        ' The assistant marker appended to the title is removed again by Mlogout_Click.
        If isTA Then Me.Text = Me.Text & "(啟用教學助理功能)"
        If UseLimit <= 0 Then
            Command1.Enabled = False
        End If
        ' Only a named account loads subjects, limits, preferences and notices; logging in as the
        ' guest name just resets the menus.
        If LoginId <> "神祕訪客" Then
            GetSubjectList_v3(Combo1, "請選擇想複習的科目...", Frame4.Tag, False, False)
            SetExamConstrain()
            chopstate(LoginLevel)
            addlog("登入", RunMode & "-" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Revision)
            LocalUpdate()
            getsetup()
            rndopt.CheckState = autorndshowopt
            Call checkPost()

            ' A newer version on the server ends the program after its download page is opened.
            If HasNewVersion(False) Then
                Application.Exit()
                Exit Sub
            End If
        Else
            chopstate(LoginLevel)
            Exit Sub
        End If
        ' This check must follow chopstate, which re-enables the start button for every non-guest
        ' level.
        If UseLimit <= 0 And LoginId <> "神祕訪客" Then
            MsgBox("抱歉, 您已經沒有使用本系統的權限, 請告知老師處理!", MsgBoxStyle.Exclamation)
            Command1.Enabled = False
        End If
        testkind = 0
        ' Each login starts in random practice mode.
        Option1_0.Checked = True
        If optAutoSync Then
            sync_DB()
        End If
        ' Staff are told how many feedback items addressed to them are waiting and may go straight
        ' to that screen.
        If LoginLevel <= 2 Then
            Dim msgcmd As New MySqlCommand
            Dim nofb As Integer

            msgcmd.CommandText = "select count(*) from `feedback` where `Tid`=@tid;"
            msgcmd.Parameters.AddWithValue("@tid", LoginId)
            openDB2()
            msgcmd.Connection = ucon
            nofb = msgcmd.ExecuteScalar
            ' Defaults to No so that with no waiting items the feedback screen is not opened.
            ret = MsgBoxResult.No
            If nofb > 0 Then
                ret = MsgBox("目前系統中有 " & nofb & " 道與您有關的學生提問，是否現在先行處理?", vbQuestion + vbYesNo, "系統提示")
            End If
            msgcmd.Dispose()
            closeDB2()
            If ret = MsgBoxResult.Yes Then
                Call feedback_Click(feedback, New System.EventArgs())
            End If

        End If

        ' The login is counted on the server account last, after every earlier step has finished.
        Call updateDB()
    End Sub

    Public Sub Mlogout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mlogout.Click
        ' Logging out returns to the guest state set at load and strips the assistant marker from
        ' the title.
        LoginId = "神祕訪客"
        LoginLevel = 255
        isTA = False
        Me.Text = Replace(Me.Text, "(啟用教學助理功能)", "")
        chopstate(LoginLevel)
    End Sub

    Public Sub Mquestionadm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mquestionadm.Click
        QDBmode = browserType.browserall
        QDBbrowser.Show()
        Me.Visible = False
    End Sub

    Public Sub MrunTest_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MrunTest.Click
        ' Selects the exam option before running the start handler, so the menu item follows the
        ' same checks as the button.
        Option1_3.Checked = True
        Command1_Click(Command1, New System.EventArgs())
    End Sub

    Public Sub MSS_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MSS.Click
        Subject_manager.ShowDialog()
        ' The manager form is disposed after it closes so the next open starts fresh, and the
        ' subject list is reloaded to show any changes.
        Subject_manager.Dispose()
        GetSubjectList_v3(Combo1, "請選擇想複習的科目...", Frame4.Tag, Check3.Checked, False)
    End Sub

    Public Sub Mrecall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mrecall.Click
        examid = ""
        Sexam.ShowDialog()
    End Sub

    Public Sub Mregister_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mregister.Click
        openWithDesktop("https://dept.example/files/13-1010-17452.php?Lang=zh-tw")
    End Sub

    Public Sub MstuManager_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MstuManager.Click
        exam_user_manage.ShowDialog()
    End Sub

    Public Sub Museradm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Museradm.Click
        useradm.Show()
        Me.Visible = False
    End Sub

    Public Sub Mvisit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Mvisit.Click
        openWithDesktop("https://dept.example/files/11-1010-3485.php?Lang=zh-tw")
    End Sub

    Public Sub op1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles op1.Click
        frmOptions.ShowDialog()
    End Sub

    ''' <summary>
    ''' Connection strings of the question database (con) and the user database (ucon), from the
    ''' host and accounts in Module1.
    ''' </summary>
    Private Sub checkMyODBC()
        ' The question database (exam_q) uses the ordinary account and the user database (exam_u)
        ' the administrative one, both with the utf8mb4 character set.
        mysqlConString = "server=" & dbhost & ";user id=" & userid & ";password=" & userpwd & ";database=exam_q;charset=utf8mb4"
        umysqlConString = "server=" & dbhost & ";user id=" & admuserid & ";password=" & admuserpwd & ";database=exam_u;charset=utf8mb4"
    End Sub

    ''' <summary>
    ''' Creates con and ucon, finds this machine's IPv4 address and checks that the server answers;
    ''' openDB1 asks to retry or end the program when it does not.
    ''' </summary>
    Private Sub ckRemotedriver()
        con = New MySqlConnection(mysqlConString)
        ucon = New MySqlConnection(umysqlConString)
        LocalIP = "127.0.0.1"
        ' Takes the first non-loopback IPv4 address of this host; with none, LocalIP stays
        ' 127.0.0.1.
        For Each ip As System.Net.IPAddress In System.Net.Dns.GetHostAddresses(System.Net.Dns.GetHostName())
            If ip.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork AndAlso Not System.Net.IPAddress.IsLoopback(ip) Then
                LocalIP = ip.ToString()
                Exit For
            End If
        Next
        openDB1()
        closeDB1()
    End Sub

    ''' <summary>
    ''' Opens the local database and, when its file is new, creates the local tables with the usage
    ''' counter; the sync stamp is left to the first sync, which then fetches the server's records.
    ''' Without a local engine the program runs in lite mode.
    ''' </summary>
    Private Sub ckLocaldriver()
        ' The local database file sits in a fixed folder under the user's local application data.
        Dim sdfFile As String = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "norbelor", "local.sdf")
        sdfConString = "Data Source=" & sdfFile
        Try
            ' isNew is taken before the file is created, so the tables and the usage row are made
            ' only for a fresh file.
            Dim isNew As Boolean = Not System.IO.File.Exists(sdfFile)
            If isNew Then
                System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(sdfFile))
                Call New SqlServerCe.SqlCeEngine(sdfConString).CreateDatabase()
            End If
            lcon = New SqlServerCe.SqlCeConnection(sdfConString)
            lcon.Open()
            If isNew Then
                Dim lcmd As New SqlServerCe.SqlCeCommand
                lcmd.Connection = lcon
                For Each ddl As String In {"create table config (Sname nvarchar(50) not null primary key, Svalue nvarchar(255));",
                        "create table history (date nvarchar(14), subject int, pid int, access int, failure int);",
                        "create table table_info (table_name nvarchar(20) not null primary key, description nvarchar(255));",
                        "create table exam_gen (date nvarchar(14), subject int, pid int);",
                        "create table exam_info (date nvarchar(14) not null primary key, info nvarchar(255));",
                        "insert into config (Sname,Svalue) values ('usage','0');"}
                    lcmd.CommandText = ddl
                    lcmd.ExecuteNonQuery()
                Next
                lcmd.Dispose()
            End If
        Catch ex As Exception
            ' Any failure here, from a missing engine to a failed statement, switches to lite
            ' mode, so no local features are used later.
            RunMode = runmodeType.lite
        End Try
    End Sub

    ''' <summary>
    ''' Enables the menus and the start button for a login level: 255 is the guest (login,
    ''' register, help and exit only), 0 to 2 staff (user management for 0 only), 3 and above
    ''' students; a TA also gets what its course allows. Lite mode's hidden menus stay hidden.
    ''' </summary>
    Private Sub chopstate(ByVal level As Byte)
        ' Level is a Byte: 255 is the guest, 0 to 2 staff, and the assistant flags count only for
        ' a logged-in user.
        Dim guest As Boolean = (level = 255)
        Dim staff As Boolean = (level <= 2)
        Dim ta As Boolean = isTA And Not guest
        Mlogin.Enabled = guest
        Mlogout.Enabled = Not guest
        Mop.Enabled = Not guest
        Mperson.Enabled = Not guest
        menuEpaper.Enabled = Not guest
        menuQuery.Enabled = Not guest
        Command1.Enabled = Not guest
        ' The administration menu is enabled when any of its items would be, for staff or for an
        ' assistant with upload or student-management rights.
        Madm.Enabled = staff Or (ta And (TA_upload Or TA_ManStu))
        Mdupload.Enabled = staff Or (ta And TA_upload)
        Mquestionadm.Enabled = staff
        MstuManager.Enabled = staff Or (ta And TA_ManStu)
        MSS.Enabled = staff
        feedback.Enabled = staff
        Museradm.Enabled = (level = 0)
        mAddEpaper.Enabled = staff Or (ta And TA_ExamCreate)
        MEpaper_admin.Enabled = staff Or (ta And TA_ExamMan)
        menu_course.Enabled = staff
    End Sub

    ''' <summary>
    ''' Fills the time list with one entry per question-count entry, each the level's time scaled to
    ''' that many questions, and selects the largest count within the level's quantity.
    ''' </summary>
    Private Sub SetExamConstrain()
        ' Example: a level time of 30 and a quantity of 20 with counts 10, 20 and 30 give times
        ' 15, 30 and 45 (rounded up) and select 20. When no count fits the quantity, the first
        ' entry is selected.
        Dim levelTime As Byte = GetLevelTime(LoginLevel)
        Dim levelQuantity As Byte = GetLevelQuantity(LoginLevel)
        Dim pick As Integer = 0
        Combo2.Items.Clear()
        For idx As Integer = 0 To Combo3.Items.Count - 1
            Combo2.Items.Add(CStr(Math.Ceiling(levelTime * Val(Combo3.Items(idx)) / levelQuantity)))
            If Val(Combo3.Items(idx)) <= levelQuantity Then pick = idx
        Next
        Combo3.SelectedIndex = pick
        Combo2.SelectedIndex = pick
        testnum = Val(Combo3.Text)
    End Sub

    ''' <summary>
    ''' Refreshes the subject names of the local record tables from the server.
    ''' </summary>
    Private Sub LocalUpdate()
        If RunMode = runmodeType.lite Then Exit Sub
        ' Table names are collected and the reader closed before the updates reuse the same
        ' command.
        Dim tables As New List(Of String)
        Dim lcmd As New SqlServerCe.SqlCeCommand
        lcmd.Connection = lcon
        lcmd.CommandText = "select table_name from table_info;"
        Dim lreader As SqlServerCe.SqlCeDataReader = lcmd.ExecuteReader
        While lreader.Read
            tables.Add(lreader(0).ToString)
        End While
        lreader.Close()
        lcmd.CommandText = "update table_info set description=@des where table_name=@t;"
        For Each t As String In tables
            ' The table name is read as the subject number; a result of "-1" leaves that row's
            ' description unchanged.
            Dim des As String = getSubjectDes(Val(t))
            If des <> "-1" Then
                lcmd.Parameters.Clear()
                lcmd.Parameters.AddWithValue("@des", des)
                lcmd.Parameters.AddWithValue("@t", t)
                lcmd.ExecuteNonQuery()
            End If
        Next
        lcmd.Dispose()
    End Sub

    ''' <summary>
    ''' Reads the preferences that frmOptions saves in the local config table.
    ''' </summary>
    Private Sub getsetup()
        autorndshowopt = Val(readConfigValue("autorndshowopt"))
        optAutoSync = Val(readConfigValue("optAutoSync"))
    End Sub

    ''' <summary>
    ''' Compares this version with the newest one the server publishes. A newer one is announced and
    ''' its download page opened; asked from the menu, an up-to-date program says so.
    ''' </summary>
    Private Function HasNewVersion(ByVal show As Boolean) As Boolean
        Dim cmd As New MySqlCommand
        Dim newest As String = "", url As String = ""
        openDB1()
        cmd.Connection = con
        cmd.CommandText = "select `version`,`url` from `app_version` where `id`=1;"
        Dim reader As MySqlDataReader = cmd.ExecuteReader
        If reader.Read Then
            newest = reader("version").ToString
            url = reader("url").ToString
        End If
        reader.Close()
        cmd.Dispose()
        closeDB1()
        ' The strings are compared ordinally, character by character; an empty newest, as when no
        ' row was read, never counts as newer.
        HasNewVersion = String.CompareOrdinal(newest, version) > 0
        If HasNewVersion Then
            MsgBox("已有新版本 " & newest & " 可供下載，請先安裝新版本後再使用本系統!", MsgBoxStyle.Information, "檢查最新版本")
            openWithDesktop(url)
        ElseIf show Then
            MsgBox("您使用的已是最新版本 (" & version & ")", MsgBoxStyle.Information, "檢查最新版本")
        End If
    End Function

    ''' <summary>
    ''' Records this login on the user's account: one more login and the time of this use.
    ''' </summary>
    Private Sub updateDB()
        Dim cmd As New MySqlCommand
        openDB2()
        cmd.Connection = ucon
        ' Adds one to the login count and stores the server time in numeric form for this account.
        cmd.CommandText = "update `user` set `logintimes`=`logintimes`+1, `lastuse`=now()+0 where `id`=@id LIMIT 1;"
        cmd.Parameters.AddWithValue("@id", LoginId)
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        closeDB2()
    End Sub

    ''' <summary>
    ''' True keeps the window open. When there is local practice history sync_DB would send (the
    ''' server holds no sync serial for the user yet; the rows from the start of its window on),
    ''' the user is asked to sync first: Yes syncs and closes, No closes, Cancel stays.
    ''' </summary>
    Private Function CoherenceCheck() As Boolean
        ' False lets the window close; only a Cancel answer below changes it.
        CoherenceCheck = False
        If LoginLevel = 255 Or RunMode = runmodeType.lite Then Exit Function
        Dim cmd As New MySqlCommand
        openDB2()
        cmd.Connection = ucon
        ' The query returns the date 120 days back as yyyymmdd only when the user has no db_sync
        ' row; otherwise it returns nothing, Convert.ToString gives an empty string, and the
        ' function returns False.
        cmd.CommandText = "select DATE_FORMAT(SUBDATE(now(), INTERVAL 120 DAY),'%Y%m%d') from dual where not exists (select * from `db_sync` where `id`=@uid);"
        cmd.Parameters.AddWithValue("@uid", LoginId)
        Dim syncDate As String = Convert.ToString(cmd.ExecuteScalar)
        cmd.Dispose()
        closeDB2()
        If syncDate = "" Then Exit Function
        Dim lcmd As New SqlServerCe.SqlCeCommand
        lcmd.Connection = lcon
        ' History dates are text, so the comparison is by string: a 14-character stamp that begins
        ' with the same eight digits as @d sorts after it and is counted.
        lcmd.CommandText = "select count(*) from history where date>=@d;"
        lcmd.Parameters.AddWithValue("@d", syncDate)
        Dim lreader As SqlServerCe.SqlCeDataReader = lcmd.ExecuteReader
        lreader.Read()
        Dim newer As Integer = CInt(lreader(0))
        lreader.Close()
        lcmd.Dispose()
        If newer > 0 Then
            ret = MsgBox("本機有 " & newer & " 筆練習記錄尚未同步到伺服器，是否先同步再結束?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "同步")
            If ret = MsgBoxResult.Yes Then sync_DB()
            ' Yes syncs and then closes, No closes without syncing, and Cancel returns True to
            ' keep the window open.
            CoherenceCheck = (ret = MsgBoxResult.Cancel)
        End If
    End Function

    ''' <summary>
    ''' Compacts the local database file; it runs with the file closed.
    ''' </summary>
    Private Sub maintainDB()
        Call New SqlServerCe.SqlCeEngine(sdfConString).Compact(Nothing)
    End Sub

    Private Function isMonitorOk() As Boolean
        Return Screen.PrimaryScreen.Bounds.Width >= 800 And Screen.PrimaryScreen.Bounds.Height >= 600
    End Function
    ''' <summary>
    ''' The number of questions of the subject within the chosen units that this level may use.
    ''' </summary>
    Private Function GetOkNumber_v2() As Short
        Dim cmd As New MySqlCommand
        openDB1()
        cmd.Connection = con
        ' Counts the subject's questions that lie within the chosen scope and are permitted for
        ' this level; the count is converted to a Short.
        cmd.CommandText = "select count(*) from `" & cidtable & "` where " & okScope() & ";"
        GetOkNumber_v2 = CShort(cmd.ExecuteScalar)
        cmd.Dispose()
        closeDB1()
    End Function

    ''' <summary>
    ''' The questions within ScoreString that are open to this level: s_permit for students,
    ''' t_permit for staff.
    ''' </summary>
    Friend Shared Function okScope() As String
        ' ScoreString is wrapped in parentheses so the permit test applies to the whole condition:
        ' a scope "A or B" becomes "(A or B) and permit=1", not "A or (B and permit=1)".
        Return "(" & ScoreString & ") and `" & IIf(LoginLevel > 2, "s_permit", "t_permit") & "`=1"
    End Function
    ''' <summary>
    ''' Creates the local record table t&lt;cid&gt;t of a subject ("&lt;cid&gt;t") and its table_info
    ''' row. With checkExists an existing table is left as it is.
    ''' </summary>
    Public Sub CreateRecTable_v2(ByVal table As String, ByVal description As String, ByVal checkExists As Boolean)
        ' Counting with an empty scope returns -1 only when the table is missing, so any result of
        ' 0 or more means it already exists.
        If checkExists AndAlso chhadrec(table, "") >= 0 Then Exit Sub
        Dim lcmd As New SqlServerCe.SqlCeCommand
        lcmd.Connection = lcon
        lcmd.CommandText = "create table " & recTable(table) & " (pid int not null primary key, sid int, total int, failure int, frate float);"
        lcmd.ExecuteNonQuery()
        ' The old table_info row is removed before the insert so the primary key on table_name
        ' cannot clash; @t stays bound for the insert, and only @des is added.
        lcmd.CommandText = "delete from table_info where table_name=@t;"
        lcmd.Parameters.AddWithValue("@t", table)
        lcmd.ExecuteNonQuery()
        lcmd.CommandText = "insert into table_info (table_name,description) values (@t,@des);"
        lcmd.Parameters.AddWithValue("@des", description)
        lcmd.ExecuteNonQuery()
        lcmd.Dispose()
    End Sub

    ''' <summary>
    ''' -1 when the subject's local record table does not exist, else its rows within the scope
    ''' (LocalScoreString, "sid=1 or sid=2"; empty for all).
    ''' </summary>
    Public Function chhadrec(ByVal table As String, ByVal scope As String) As Short
        Dim lcmd As New SqlServerCe.SqlCeCommand
        lcmd.Connection = lcon
        ' An empty scope counts every row, with no where clause.
        lcmd.CommandText = "select count(*) from " & recTable(table) & If(scope = "", "", " where " & scope) & ";"
        Try
            Dim lreader As SqlServerCe.SqlCeDataReader = lcmd.ExecuteReader
            lreader.Read()
            chhadrec = CShort(lreader(0))
            lreader.Close()
        Catch ex As SqlServerCe.SqlCeException
            chhadrec = -1
        End Try
        lcmd.Dispose()
    End Function
    ''' <summary>
    ''' False when the subject's local record table holds a question the server no longer has.
    ''' </summary>
    Private Function isSync(ByVal table As String) As Boolean
        Return lostPids(table).Count = 0
    End Function

    ''' <summary>
    ''' Deletes the local records of the subject's questions that the server no longer has.
    ''' </summary>
    Private Sub dbCleaning()
        Dim lcmd As New SqlServerCe.SqlCeCommand
        lcmd.Connection = lcon
        lcmd.CommandText = "delete from " & recTable(cidtable) & " where pid=@pid;"
        ' One delete runs for each lost question id, with the parameters cleared each time.
        For Each pid As Integer In lostPids(cidtable)
            lcmd.Parameters.Clear()
            lcmd.Parameters.AddWithValue("@pid", pid)
            lcmd.ExecuteNonQuery()
        Next
        lcmd.Dispose()
    End Sub

    ''' <summary>
    ''' Returns the local record ids that the server table lacks: local {1, 2, 5} against server {1,
    ''' 2, 3} gives {5}.
    ''' </summary>
    Private Function lostPids(ByVal table As String) As List(Of Integer)
        Dim lcmd As New SqlServerCe.SqlCeCommand
        Dim cmd As New MySqlCommand
        Dim kept As New HashSet(Of Integer)
        lostPids = New List(Of Integer)
        lcmd.Connection = lcon
        lcmd.CommandText = "select pid from " & recTable(table) & ";"
        Dim lreader As SqlServerCe.SqlCeDataReader = lcmd.ExecuteReader
        While lreader.Read
            lostPids.Add(CInt(lreader(0)))
        End While
        lreader.Close()
        lcmd.Dispose()
        openDB1()
        cmd.Connection = con
        cmd.CommandText = "select `pid` from `" & table & "`;"
        Dim reader As MySqlDataReader = cmd.ExecuteReader
        While reader.Read
            kept.Add(CInt(reader(0)))
        End While
        reader.Close()
        cmd.Dispose()
        closeDB1()
        ' The server ids are loaded into a HashSet so that each local id is checked with a single
        ' lookup.
        lostPids.RemoveAll(Function(pid) kept.Contains(pid))
    End Function
    ''' <summary>
    ''' The last update time of the subject's question table on the server.
    ''' </summary>
    Private Function getQDBinfo(ByVal table As String) As String
        Dim cmd As New MySqlCommand
        openDB1()
        cmd.Connection = con
        ' Reads the table's UPDATE_TIME from information_schema; when no row or a NULL comes back,
        ' Convert.ToString gives an empty string.
        cmd.CommandText = "select `UPDATE_TIME` from information_schema.`TABLES` where `TABLE_SCHEMA`=database() and `TABLE_NAME`=@t;"
        cmd.Parameters.AddWithValue("@t", table)
        getQDBinfo = Convert.ToString(cmd.ExecuteScalar)
        cmd.Dispose()
        closeDB1()
    End Function

    Private Sub Option2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _Option2_0.CheckedChanged, Option2_1.CheckedChanged, _Option2_2.CheckedChanged, _Option2_3.CheckedChanged, _Option2_4.CheckedChanged, _Option2_5.CheckedChanged, _Option2_6.CheckedChanged, _Option2_7.CheckedChanged, _Option2_8.CheckedChanged
        ' Only the newly checked department, once its window exists, reloads the subject list.
        If Not sender.Checked Or Not sender.IsHandleCreated Then Exit Sub
        ' The department is kept in Frame4.Tag so that other reloads of the subject list use the
        ' same one.
        Frame4.Tag = sender.Tag
        GetSubjectList_v3(Combo1, "請選擇想複習的科目...", Frame4.Tag, Check3.Checked, False)
    End Sub

    Private Sub rand_q_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rand_q.CheckStateChanged
        ' Same guard as the other check boxes: changes made before the handle exists leave the
        ' shared setting alone.
        If rand_q.IsHandleCreated = False Then Exit Sub
        autorandorder = rand_q.CheckState
    End Sub

    Private Sub rndopt_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles rndopt.CheckStateChanged
        ' The option-shuffle setting follows this box after setup, and login sets the box from the
        ' saved preference.
        If rndopt.IsHandleCreated = False Then Exit Sub
        autorndshowopt = rndopt.CheckState
    End Sub
End Class
