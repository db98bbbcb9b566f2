Option Strict Off
Option Explicit On
Imports MySql.Data.MySqlClient
Imports System.IO
Friend Class toExcel2
	Inherits System.Windows.Forms.Form
	
	' 匯出結果到成績冊: for each student of the list chosen in exam_user_manage, the average of the
	' N best practice scores within its period, subject, unit and minimum question count (the
	' figures 查看統計結果 gives), written as a grade-book file (CSV in tmpdir) and opened.
	
	Private Sub toExcel2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		With exam_user_manage
			' A Combo5 index of 0 counts as no unit, so no unit text is added.
			Label1.Text = "名單：" & .List1.Text & vbCrLf & "科目：" & .Combo4.Text & "　" & If(.Combo5.SelectedIndex > 0, .Combo5.Text, "") & vbCrLf
			' The first option means a relative period taken from Combo3; otherwise the two date
			' pickers give an explicit range.
			If ._Option1_0.Checked Then
				Label1.Text = Label1.Text & "期間：" & .Combo3.Text & vbCrLf
			Else
				Label1.Text = Label1.Text & "期間：" & .DTPicker1.Value.ToString("yyyy-MM-dd") & " 至 " & .DTPicker2.Value.ToString("yyyy-MM-dd") & vbCrLf
			End If
			Label1.Text = Label1.Text & "成績：題數 " & .Combo1.Text & "(含)以上，分數最高的 " & .Combo2.Text & "之平均"
		End With
	End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim ucmd As New MySqlCommand
		Dim sw As StreamWriter
		Dim fname, sid As String
		Dim n As Integer
		With exam_user_manage
			' Val reads the leading number of the text, e.g. "5 次" gives 5; n is both the LIMIT of
			' the inner query and the divisor of the sum.
			n = Val(.Combo2.Text)
			' The inner select takes one student's qualifying scores and the outer one adds them;
			' ifnull turns a student with no rows into 0.
			ucmd.CommandText = "select ifnull(sum(`degree`),0) from (select `degree` from `history` where `id`=@sid and `subject`=@subject and `score` LIKE @unit and `quantity`>=@quantity and "
			If ._Option1_0.Checked Then
				' Both sides are yyyymmdd numbers: today minus @days against the first 8
				' characters of `date`, so the whole first day is included.
				ucmd.CommandText = ucmd.CommandText & "DATE_SUB(CURDATE(),INTERVAL @days DAY)+0 <= left(`date`,8)"
				ucmd.Parameters.AddWithValue("@days", .Combo3.SelectedItem.key)
			Else
				ucmd.CommandText = ucmd.CommandText & "@from <= `date` and @to >= `date`"
				' The start keeps the picker's hour and minute with seconds 00, and the end runs
				' to 235959, so the range includes the entire last day.
				ucmd.Parameters.AddWithValue("@from", Format(.DTPicker1.Value, "yyyyMMddHHmm00"))
				ucmd.Parameters.AddWithValue("@to", Format(.DTPicker2.Value, "yyyyMMdd235959"))
			End If
			ucmd.CommandText = ucmd.CommandText & " order by `degree` DESC limit @n) as t;"
			ucmd.Parameters.AddWithValue("@subject", .Combo4.SelectedItem.key)
			' The unit is matched as a substring of `score`; "%" alone matches every unit.
			ucmd.Parameters.AddWithValue("@unit", If(.Combo5.SelectedIndex > 0, "%" & .Combo5.SelectedItem.key & "%", "%"))
			ucmd.Parameters.AddWithValue("@quantity", Val(.Combo1.Text))
			ucmd.Parameters.AddWithValue("@n", n)
			' The parameter is added once and its value is replaced for each student, so one
			' command serves the whole loop.
			ucmd.Parameters.AddWithValue("@sid", "")
			' The file is named after the list key and is overwritten on each export (append
			' False).
			fname = tmpdir & "score-" & .List1.SelectedItem.key & ".csv"
			sw = New StreamWriter(fname, False, System.Text.Encoding.UTF8)
			sw.WriteLine("學號,最高 " & n & " 次平均")
			openDB2()
			ucmd.Connection = ucon
			For Each sid In getExamUserList(.List1.SelectedItem.key)
				' The sum is always divided by n, even when fewer rows exist: a student with three
				' scores of 90 and n = 5 gets 270 / 5 = 54.
				ucmd.Parameters("@sid").Value = sid
				' as 查看統計結果 averages them: the sum of the best N over N
				sw.WriteLine(sid & "," & Math.Round(CInt(ucmd.ExecuteScalar()) / n))
			Next
			' The connection is opened once before the loop and closed after every student has
			' been written.
			closeDB2()
			ucmd.Dispose()
			sw.Close()
		End With
		' Opened only after sw.Close, so the file's whole content is written out before the file
		' opens.
		openWithDesktop(fname)
		Me.Close()
	End Sub
	
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Me.Close()
	End Sub
End Class
