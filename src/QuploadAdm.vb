Option Strict Off
Option Explicit On
Imports MySql.Data.MySqlClient
Friend Class QuploadAdm
	Inherits System.Windows.Forms.Form

	' 新增題目 (uploadMode = isDirect, from the main window) or 本題另存成... (isSaveAs, from
	' QDBbrowser: question saveAsPid of subject cidbackup as the starting text). The question goes
	' into `<cid>t` of the chosen subject and unit, owned by fnGetRealTid().

	Dim xAnsOpt(5) As CheckBox
	Dim xOptBody(5) As TextBox
	Dim picfile As String = ""   '附檔 (本機檔名), 新增題目時上傳

	Private Sub QuploadAdm_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim cmd1 As New MySqlCommand
		Dim dr1 As MySqlDataReader
		Dim ans As String
		Dim pic As String = ""
		' Slot 0 is Nothing, so an array index equals its option number.
		xAnsOpt = New CheckBox() {Nothing, _ansopt_1, _ansopt_2, _ansopt_3, _ansopt_4, _ansopt_5}
		xOptBody = New TextBox() {Nothing, _optbody_1, _optbody_2, _optbody_3, _optbody_4, _optbody_5}
		Call GetSubjectList_v3(Combo1, "請選擇題目的科目...", 0, True, False)
		If uploadMode <> upmode.isSaveAs Then Exit Sub

		Me.Text = "本題另存成..."
		openDB1()
		cmd1.Connection = con
		cmd1.CommandText = "select * from `" & cidbackup & "t` where `pid`=@pid limit 1;"
		cmd1.Parameters.AddWithValue("@pid", QDBbrowser.saveAsPid)
		dr1 = cmd1.ExecuteReader
		If dr1.Read Then
			Qbody.Text = dr1("question").ToString
			For i = 1 To 5
				xOptBody(i).Text = dr1("op" & i).ToString
			Next
			ans = dr1("ans").ToString
			' Option digits start at the key's second character: "d13" checks options 1 and 3.
			' Characters that are not 1 to 5 are skipped.
			For i = 2 To Len(ans)
				If Val(Mid(ans, i, 1)) >= 1 And Val(Mid(ans, i, 1)) <= 5 Then xAnsOpt(Val(Mid(ans, i, 1))).Checked = True
			Next
			' A key starting with "d" marks the question as multiple choice.
			_permits_3.Checked = ans.StartsWith("d")
			_permits_0.Checked = (Val(dr1("s_permit").ToString) = 1)
			pic = dr1("pic").ToString
		End If
		dr1.Close()
		cmd1.Dispose()
		closeDB1()
		If pic.Length > 0 Then
			'原題的附檔也一併存到新題目
			showpicid = cidbackup & "t" & QDBbrowser.saveAsPid & "." & pic
			fetchImage(showpicid)
			' The original attachment is fetched to tmpdir, so addthis uploads that copy to the
			' new question.
			picfile = tmpdir & showpicid
			Label3.Text = showpicid
		End If
		' The loop starts at 1 to skip the prompt entry. Selecting the subject raises
		' Combo1_SelectedIndexChanged, which loads that subject's units.
		For i = 1 To Combo1.Items.Count - 1
			If Combo1.Items(i).key = cidbackup Then Combo1.SelectedIndex = i
		Next
	End Sub

	Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
		Combo2.Items.Clear()
		If Combo1.SelectedIndex <= 0 OrElse Combo1.SelectedItem.key <= 0 Then Exit Sub
		' The global cid is set here, and addthis builds its table name from it.
		cid = Combo1.SelectedItem.key
		Call GetScoreList_v2(Combo2, cid, "請選擇題目的單元...")
		Combo2.SelectedIndex = 0
	End Sub

	'新增附檔
	Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
		picfile = pickAttachment(OpenFileDialog1)
		Label3.Text = System.IO.Path.GetFileName(picfile)
	End Sub

	'新增題目
	Private Sub addthis_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles addthis.Click
		Dim cmd1 As New MySqlCommand
		Dim Myans As String
		Dim pid As Short
		' Index 0 of each list is the prompt entry, so a real subject and unit must both be
		' chosen.
		If Combo1.SelectedIndex <= 0 OrElse Combo1.SelectedItem.key <= 0 OrElse Combo2.SelectedIndex <= 0 Then
			MsgBox("請先選擇題目的科目及單元!", MsgBoxStyle.Exclamation, "新增題目")
			Exit Sub
		End If
		Myans = makeAnswer(Qbody, xOptBody, xAnsOpt, _permits_3.Checked)
		' An empty result means makeAnswer did not accept the input, so nothing is inserted.
		If Myans.Length = 0 Then Exit Sub

		openDB1()
		cmd1.Connection = con
		cmd1.CommandText = "INSERT INTO `" & cid & "t` (`score`,`question`,`op1`,`op2`,`op3`,`op4`,`op5`,`ans`,`uid`,`s_permit`) VALUES (@score,@x1,@x2,@x3,@x4,@x5,@x6,@ans,@uid,@sp);"
		cmd1.Parameters.AddWithValue("@score", Combo2.SelectedItem.key)
		cmd1.Parameters.AddWithValue("@x1", stripCRLF(Qbody.Text))
		For i = 1 To 5
			cmd1.Parameters.AddWithValue("@x" & (i + 1), stripCRLF(xOptBody(i).Text))
		Next
		cmd1.Parameters.AddWithValue("@ans", Myans)
		cmd1.Parameters.AddWithValue("@uid", fnGetRealTid())
		cmd1.Parameters.AddWithValue("@sp", IIf(_permits_0.Checked, 1, 0))
		cmd1.ExecuteNonQuery()
		cmd1.CommandText = "select LAST_INSERT_ID();"
		' LAST_INSERT_ID is read on the same connection, so it returns the pid this insert just
		' created, which names the attachment.
		pid = CShort(cmd1.ExecuteScalar)
		cmd1.Dispose()
		closeDB1()
		If picfile.Length > 0 Then
			If setAttachment(cid & "t", pid, picfile) = False Then MsgBox("上傳檔案失敗!!", MsgBoxStyle.Critical, "新增題目")
		End If
		MsgBox("新增題目成功!", MsgBoxStyle.Information, "新增題目")

		' Only the text, options and attachment are cleared; the chosen subject and unit stay for
		' the next question.
		Qbody.Text = ""
		For i = 1 To 5
			xOptBody(i).Text = ""
			xAnsOpt(i).Checked = False
		Next
		picfile = ""
		Label3.Text = ""
	End Sub

	Private Sub quit_this_form_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles quit_this_form.Click
		Me.Close()
	End Sub

	Private Sub QuploadAdm_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		If uploadMode = upmode.isSaveAs Then
			' cid is restored from cidbackup, because choosing a subject here overwrote it.
			cid = cidbackup
			QDBbrowser.Show()
		Else
			main_Renamed.Visible = True
		End If
	End Sub
End Class
