Option Strict Off
Option Explicit On
Imports MySql.Data.MySqlClient
Friend Class Form4
	Inherits System.Windows.Forms.Form
	
	' The test that Command1_Click on the main window sets up in the globals (testkind, testnum,
	' testmin, cid/cidtable/cidname, ScoreString/LocalScoreString/sidKey, AnsMode, autorandorder,
	' autorndshowopt, open_ans_level, examid/examuid). Question k (1 to n) is held in the shared
	' arrays: question(0, k) its text and question(1..5, k) its options, answer(0, k) the right
	' answer and answer(1, k) the one given, both in the stored form (s2, d13, f<text>), qid(k, 0..2)
	' its subject, pid and unit, pic(k) the type of its attachment.
	
	Private xOpt(5) As System.Windows.Forms.CheckBox
	Private optOrder(,) As Short 'optOrder(k, p): the option number shown at place p
	Private locked() As Boolean 'one chance: the questions already answered
	''' <summary>
	''' n is the number of questions loaded (1 to n), and cur is the one shown.
	''' </summary>
	Private n, cur As Short
	''' <summary>
	''' Seconds left. The label shows it as mm:ss.
	''' </summary>
	Private leftSec As Integer
	''' <summary>
	''' handedIn is set once the test is graded and freezes every answer. showing marks changes made
	''' by code, so Check1_CheckedChanged ignores them.
	''' </summary>
	Private handedIn, showing As Boolean
	
	Private Sub Form4_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		xOpt(1) = _Check1_1
		xOpt(2) = _Check1_2
		xOpt(3) = _Check1_3
		xOpt(4) = _Check1_4
		xOpt(5) = _Check1_5
		' The shared arrays are rebuilt for up to maxq questions and used from index 1.
		ReDim qid(maxq, 2)
		ReDim pic(maxq)
		ReDim optOrder(maxq, 5)
		ReDim locked(maxq)
		n = 0
		handedIn = False
		Me.Text = cidname & " - " & testmode
		loadQuestions()
		' Closing here when nothing loaded also guarantees that n > 0 for the division in handIn.
		If n = 0 Then
			MsgBox("抱歉, 找不到可以作答的題目!", MsgBoxStyle.Exclamation, "線上測驗")
			Me.Close()
			Exit Sub
		End If
		' testmin is given in minutes; 30 becomes 1800 seconds, shown as "30:00".
		leftSec = testmin * 60
		Label3.Text = "剩餘時間 " & Format(leftSec \ 60, "00") & ":" & Format(leftSec Mod 60, "00")
		cur = 1
		showQuestion()
		Timer1.Enabled = True
	End Sub
	
	''' <summary>
	''' Kinds 0 and 2 build a single query on cidtable and read its rows directly. Kinds 1 and 3
	''' first collect (subject, pid) pairs, then fetch each question by its pid.
	''' </summary>
	Private Sub loadQuestions()
		Dim cmd As New MySqlCommand
		Dim lcmd As New SqlServerCe.SqlCeCommand
		Dim reader As MySqlDataReader
		Dim lreader As SqlServerCe.SqlCeDataReader
		Dim picks As New List(Of KeyValuePair(Of Integer, Integer)) 'subject and pid, kinds 1 and 3
		Dim practised As String = ""
		Dim k, r As Integer
		Dim t As KeyValuePair(Of Integer, Integer)
		
		lcmd.Connection = lcon
		openDB1()
		cmd.Connection = con
		Select Case testkind
			Case 0
				cmd.CommandText = "select * from `" & cidtable & "` where " & main_Renamed.okScope() & " order by rand() limit " & testnum & ";"
			Case 1
				' error-first: the practised questions of the scope, the highest failure rate first
				lcmd.CommandText = "select pid from t" & cid & "t where (" & LocalScoreString & ") order by frate desc, total desc limit " & testnum & ";"
				lreader = lcmd.ExecuteReader
				While lreader.Read
					picks.Add(New KeyValuePair(Of Integer, Integer)(cid, CInt(lreader(0))))
				End While
				lreader.Close()
			Case 2
				' remaining-first: only questions with no local record yet
				lcmd.CommandText = "select pid from t" & cid & "t;"
				lreader = lcmd.ExecuteReader
				While lreader.Read
					' The list is built with a leading comma, such as ",12,15"; Mid(practised, 2)
					' drops it to "12,15" for the not in clause.
					practised = practised & "," & CInt(lreader(0))
				End While
				lreader.Close()
				cmd.CommandText = "select * from `" & cidtable & "` where " & main_Renamed.okScope() & _
					IIf(practised = "", "", " and `pid` not in (" & Mid(practised, 2) & ")") & _
					" order by " & IIf(autorandorder = 1, "rand()", "`pid`") & " limit " & testnum & ";"
			Case 3
				' a paper stores each pid plus its offset (getPidKey Mod 10, as ExamResult reads it)
				exampwd = getPidKey(examid) Mod 10
				cmd.CommandText = "select `cid`,`pid` from `exam_data` where `eid`=@eid;"
				cmd.Parameters.AddWithValue("@eid", examid)
				reader = cmd.ExecuteReader
				While reader.Read
					' This undoes Form2's offset: a stored 127 with an offset of 7 gives pid 120.
					picks.Add(New KeyValuePair(Of Integer, Integer)(CInt(reader("cid")), CInt(reader("pid")) - exampwd))
				End While
				reader.Close()
		End Select
		If testkind = 0 Or testkind = 2 Then
			reader = cmd.ExecuteReader
			' Loading stops once maxq questions are held.
			While reader.Read And n < maxq
				addQuestion(reader, cid)
			End While
			reader.Close()
		Else
			If autorandorder = 1 Then
				' Fisher-Yates shuffle: each place k, from the end down, swaps with a random place
				' r in 0..k, so every order is equally likely.
				For k = picks.Count - 1 To 1 Step -1
					r = Int(Rnd() * (k + 1))
					t = picks(k)
					picks(k) = picks(r)
					picks(r) = t
				Next
			End If
			' a question deleted from its table since is left out
			For Each t In picks
				cmd.Parameters.Clear()
				' A subject's questions are in the table named by its number plus "t".
				cmd.CommandText = "select * from `" & t.Key & "t` where `pid`=@pid;"
				cmd.Parameters.AddWithValue("@pid", t.Value)
				reader = cmd.ExecuteReader
				' When no row is found, nothing is added, so n can end below picks.Count.
				If reader.Read And n < maxq Then addQuestion(reader, t.Key)
				reader.Close()
			Next
		End If
		cmd.Dispose()
		lcmd.Dispose()
		closeDB1()
	End Sub
	
	''' <summary>
	''' Appends the row as question n + 1 and fills every shared array at that index.
	''' </summary>
	Private Sub addQuestion(ByVal reader As MySqlDataReader, ByVal subject As Integer)
		Dim p, q, m, t As Short
		n = n + 1
		qid(n, 0) = subject
		qid(n, 1) = reader("pid")
		qid(n, 2) = reader("score")
		pic(n) = Trim(reader("pic").ToString)
		question(0, n) = reader("question").ToString
		m = 0
		For p = 1 To 5
			question(p, n) = reader("op" & p).ToString
			optOrder(n, p) = p
			' m ends as the number of the last non-empty option. With options 1 to 3 filled, m =
			' 3, so the shuffle below only permutes places 1..3 and empty options stay at the end.
			If question(p, n) <> "" Then m = p
		Next
		' a fill-in question's answer is the text of its op1, kept as ExamResult keeps it
		If reader("ans").ToString.StartsWith("f") Then
			answer(0, n) = "f" & reader("op1").ToString
		Else
			answer(0, n) = reader("ans").ToString
		End If
		answer(1, n) = ""
		locked(n) = False
		' the options are shown shuffled; answers are still stored by option number
		If autorndshowopt = 1 Then
			For p = m To 2 Step -1
				' q falls in 1..p, so this is Fisher-Yates over places 1..m.
				q = Int(Rnd() * p) + 1
				t = optOrder(n, p)
				optOrder(n, p) = optOrder(n, q)
				optOrder(n, q) = t
			Next
		End If
	End Sub
	
	Private Sub showQuestion()
		Dim p As Short
		' The key's first letter gives the kind: "s" single choice, "d" multiple choice, "f"
		' fill-in.
		Dim kind As String = Mid(answer(0, cur), 1, 1)
		showing = True
		Label2.Text = "第 " & cur & " 題 / 共 " & n & " 題　" & IIf(kind = "d", "(複選題)", IIf(kind = "f", "(填充題)", "(單選題)"))
		Text1.Text = question(0, cur)
		' The old image is disposed before it is replaced, so its memory is released on every
		' move.
		If Not Picture1.Image Is Nothing Then Picture1.Image.Dispose()
		Picture1.Image = Nothing
		Command4.Visible = False
		If pic(cur) <> "" Then
			' The attachment file is named subject + "t" + pid + "." + type, the same naming
			' QuploadAdm uses.
			showpicid = qid(cur, 0) & "t" & qid(cur, 1) & "." & pic(cur)
			fetchImage(showpicid)
			If pic(cur) = "mp3" Then
				Command4.Visible = True
			Else
				' read through the file API the code's own paths go by; the picture keeps no file open
				Picture1.Image = System.Drawing.Image.FromStream(New System.IO.MemoryStream(My.Computer.FileSystem.ReadAllBytes(tmpdir & showpicid)))
			End If
		End If
		Text2.Visible = (kind = "f")
		' The saved answer without its kind letter; an empty answer stays empty.
		Text2.Text = Mid(answer(1, cur), 2)
		Text2.ReadOnly = locked(cur) Or handedIn
		For p = 1 To 5
			' The number on the box is the place; the text comes from option optOrder(cur, p).
			xOpt(p).Text = "(" & p & ") " & question(optOrder(cur, p), cur)
			xOpt(p).Visible = kind <> "f" And question(optOrder(cur, p), cur) <> ""
			' A box is checked when its option number occurs in the saved digits. With "d13" and
			' places showing options 3, 1, 2, places 1 and 2 are checked.
			xOpt(p).Checked = InStr(Mid(answer(1, cur), 2), CStr(optOrder(cur, p))) > 0 And kind <> "f"
			xOpt(p).Enabled = Not (locked(cur) Or handedIn)
		Next
		Command1.Enabled = cur > 1
		Command2.Enabled = cur < n
		Label4.Visible = handedIn
		' After hand-in, each question shows the key and the given answer, both translated to
		' place numbers.
		If handedIn Then Label4.Text = "正確答案：" & shownAnswer(answer(0, cur)) & "　　您的答案：" & shownAnswer(answer(1, cur))
		showing = False
	End Sub
	
	' An answer as the places its options are shown at, or the text of a fill-in.
	Private Function shownAnswer(ByVal ans As String) As String
		Dim p As Short
		shownAnswer = ""
		If ans = "" Then
			shownAnswer = "未作答"
		ElseIf ans.StartsWith("f") Then
			shownAnswer = Mid(ans, 2)
		Else
			For p = 1 To 5
				If InStr(Mid(ans, 2), CStr(optOrder(cur, p))) > 0 Then shownAnswer = shownAnswer & "(" & p & ")"
			Next
		End If
	End Function
	
	Private Sub saveAnswer()
		Dim p, q As Short
		Dim digits As String = ""
		Dim kind As String = Mid(answer(0, cur), 1, 1)
		' A locked or graded question keeps its stored answer whatever the boxes show.
		If locked(cur) Or handedIn Then Exit Sub
		If kind = "f" Then
			answer(1, cur) = IIf(Trim(Text2.Text) = "", "", "f" & Trim(Text2.Text))
		Else
			' option numbers in ascending order, the form of the key (d13)
			For q = 1 To 5
				For p = 1 To 5
					If optOrder(cur, p) = q And xOpt(p).Checked Then digits = digits & q
				Next
			Next
			' The kind letter comes from the key, so a saved answer has the same form as the key.
			' With nothing checked, the answer stays "", which counts as blank.
			answer(1, cur) = IIf(digits = "", "", kind & digits)
		End If
		' In one-chance mode the question locks as soon as a non-empty answer is saved.
		If AnsMode = answerType.onechance And answer(1, cur) <> "" Then locked(cur) = True
	End Sub
	
	' A fill-in is compared with op1 without regard to case, as exam2html compares it.
	Private Function isRight(ByVal k As Short) As Boolean
		' A blank answer "" never equals a key, since every key carries at least its kind letter.
		If answer(0, k).StartsWith("f") Then
			isRight = LCase(Mid(answer(0, k), 2)) = LCase(Mid(answer(1, k), 2))
		Else
			isRight = String.Equals(answer(0, k), answer(1, k), StringComparison.OrdinalIgnoreCase)
		End If
	End Function
	
	Private Sub Check1_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _Check1_1.CheckedChanged, _Check1_2.CheckedChanged, _Check1_3.CheckedChanged, _Check1_4.CheckedChanged, _Check1_5.CheckedChanged
		Dim p As Short
		' a single choice keeps one option checked
		If showing Or Not eventSender.Checked Or Mid(answer(0, cur), 1, 1) <> "s" Then Exit Sub
		' showing is set so that the boxes unchecked below do not re-enter this handler.
		showing = True
		For p = 1 To 5
			If Not xOpt(p) Is eventSender Then xOpt(p).Checked = False
		Next
		showing = False
	End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		' The answer is saved before cur changes, because saveAnswer reads the boxes of question
		' cur. Command1 and Command2 are disabled at the ends, which keeps cur in 1..n.
		saveAnswer()
		cur = cur - 1
		showQuestion()
	End Sub
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		saveAnswer()
		cur = cur + 1
		showQuestion()
	End Sub
	
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		Dim k, blank As Short
		' After hand-in this button reads 結束 and only closes the form.
		If handedIn Then
			Me.Close()
			Exit Sub
		End If
		saveAnswer()
		For k = 1 To n
			If answer(1, k) = "" Then blank = blank + 1
		Next
		If MsgBox(IIf(blank > 0, "還有 " & blank & " 題未作答，", "") & "確定要交卷嗎?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "交卷") = MsgBoxResult.No Then Exit Sub
		handIn()
	End Sub
	
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		openWithDesktop(tmpdir & showpicid)
	End Sub
	
	Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
		leftSec = leftSec - 1
		Label3.Text = "剩餘時間 " & Format(leftSec \ 60, "00") & ":" & Format(leftSec Mod 60, "00")
		' When time runs out, the open question is saved and the test is handed in without asking.
		If leftSec <= 0 Then
			Timer1.Enabled = False
			MsgBox("作答時間到! 系統將自動交卷。", MsgBoxStyle.Exclamation, "線上測驗")
			saveAnswer()
			handIn()
		End If
	End Sub
	
	Private Sub handIn()
		Dim k, right, score As Short
		' The guard keeps the timer and the hand-in button from grading the test twice.
		If handedIn Then Exit Sub
		Timer1.Enabled = False
		handedIn = True
		right = 0
		For k = 1 To n
			If isRight(k) Then right = right + 1
		Next
		' Math.Round rounds halves to even: 7 of 9 gives 77.8, so 78, but 1 of 8 gives 12.5, so
		' 12.
		score = Math.Round(100 * right / n)
		If testkind = 3 Then
			saveExam(score)
		Else
			savePractice(score)
		End If
		MsgBox("您的成績：" & score & " 分 (共 " & n & " 題，答對 " & right & " 題)", MsgBoxStyle.Information, "成績")
		' Review is offered only outside a paper exam, and only when open_ans_level is 1 or
		' LoginLevel is 2 or lower.
		If testkind <> 3 And (open_ans_level = 1 Or LoginLevel <= 2) Then
			Command3.Text = "結束"
			showQuestion()
		Else
			Me.Close()
		End If
	End Sub
	
	Private Sub savePractice(ByVal score As Short)
		Dim k As Short
		Dim cmd As New MySqlCommand
		Dim lcmd As New SqlServerCe.SqlCeCommand
		Dim stamp As String = Format(Now, "yyyyMMddHHmmss")
		' The local record is skipped in lite mode; the server rows below are written in every
		' mode.
		If RunMode <> runmodeType.lite Then
			lcmd.Connection = lcon
			For k = 1 To n
				lcmd.Parameters.Clear()
				lcmd.Parameters.AddWithValue("@d", stamp)
				lcmd.Parameters.AddWithValue("@s", cid)
				lcmd.Parameters.AddWithValue("@pid", qid(k, 1))
				lcmd.Parameters.AddWithValue("@sid", qid(k, 2))
				lcmd.Parameters.AddWithValue("@f", IIf(isRight(k), 0, 1))
				lcmd.CommandText = "insert into history (date,subject,pid,access,failure) values (@d,@s,@pid,1,@f);"
				lcmd.ExecuteNonQuery()
				' The update runs first. When it changes no row, the question has no local record
				' yet and one is inserted. For example, total 3 with 1 failure, answered wrong
				' again, becomes total 4, failure 2, frate 50.
				lcmd.CommandText = "update t" & cid & "t set total=total+1, failure=failure+@f, frate=(failure+@f)*100.0/(total+1) where pid=@pid;"
				If lcmd.ExecuteNonQuery() = 0 Then
					lcmd.CommandText = "insert into t" & cid & "t (pid,sid,total,failure,frate) values (@pid,@sid,1,@f,@f*100);"
					lcmd.ExecuteNonQuery()
				End If
			Next
		End If
		lcmd.Dispose()
		openDB2()
		cmd.Connection = ucon
		cmd.CommandText = "insert into `usage` (`sid`,`pid`,`score`,`access`,`failure`) values (@s,@pid,@sid,1,@f);"
		For k = 1 To n
			cmd.Parameters.Clear()
			cmd.Parameters.AddWithValue("@s", cid)
			cmd.Parameters.AddWithValue("@pid", qid(k, 1))
			cmd.Parameters.AddWithValue("@sid", qid(k, 2))
			cmd.Parameters.AddWithValue("@f", IIf(isRight(k), 0, 1))
			cmd.ExecuteNonQuery()
		Next
		cmd.Parameters.Clear()
		cmd.CommandText = "insert into `history` (`id`,`date`,`subject`,`score`,`quantity`,`degree`,`mode`) values (@id,NOW()+0,@s,@units,@n,@degree,@mode);"
		cmd.Parameters.AddWithValue("@id", LoginId)
		cmd.Parameters.AddWithValue("@s", cid)
		cmd.Parameters.AddWithValue("@units", sidKey)
		cmd.Parameters.AddWithValue("@n", n)
		cmd.Parameters.AddWithValue("@degree", score)
		cmd.Parameters.AddWithValue("@mode", testmode)
		cmd.ExecuteNonQuery()
		cmd.Dispose()
		closeDB2()
	End Sub
	
	Private Sub saveExam(ByVal score As Short)
		Dim k As Short
		Dim cmd As New MySqlCommand
		openDB2()
		cmd.Connection = ucon
		cmd.CommandText = "insert into `exam_data` (`eid`,`uid`,`sid`,`pid`,`ans`) values (@eid,@uid,@sid,@pid,@ans);"
		For k = 1 To n
			cmd.Parameters.Clear()
			cmd.Parameters.AddWithValue("@eid", examid)
			cmd.Parameters.AddWithValue("@uid", LoginId)
			cmd.Parameters.AddWithValue("@sid", qid(k, 0))
			cmd.Parameters.AddWithValue("@pid", qid(k, 1))
			cmd.Parameters.AddWithValue("@ans", answer(1, k))
			cmd.ExecuteNonQuery()
		Next
		' The loop's last Clear left @eid, @uid, @sid, @pid and @ans in place. The two statements
		' below reuse @eid and @uid, and the `order` column receives the score.
		cmd.Parameters.AddWithValue("@score", score)
		cmd.CommandText = "insert into `exam_result` (`uid`,`examid`,`order`) values (@uid,@eid,@score);"
		cmd.ExecuteNonQuery()
		cmd.CommandText = "update `exam_add` set `finished`='Y' where `uid`=@uid and `eid`=@eid;"
		cmd.ExecuteNonQuery()
		cmd.Dispose()
		closeDB2()
	End Sub
	
	''' <summary>
	''' However the form closes, the timer stops and the main window is shown again.
	''' </summary>
	Private Sub Form4_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		Timer1.Enabled = False
		main_Renamed.Visible = True
	End Sub
End Class
