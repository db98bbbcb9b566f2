Option Strict Off
Option Explicit On
Imports MySql.Data.MySqlClient
Friend Class Subject_manager
	Inherits System.Windows.Forms.Form

	' 科目 (pclass) 與單元 (score) 的新增, 更名與權限. Combo1 is filled here, before the callers set
	' its SelectedIndex to the one of their own list (the same GetSubjectList_v3 list).

	Public Sub New()
		MyBase.New()
		InitializeComponent()
		' This runs after InitializeComponent, so Combo1 and Check1 already exist. The list is
		' built with Check1's current state.
		Call GetSubjectList_v3(Combo1, "請選擇想管理的科目...", 0, True, Check1.Checked)
	End Sub

	Private Sub Check1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Check1.CheckStateChanged
		Call GetSubjectList_v3(Combo1, "請選擇想管理的科目...", 0, True, Check1.Checked)
	End Sub

	'選取科目: 顯示名稱, 權限及單元
	Private Sub Combo1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Combo1.SelectedIndexChanged
		Dim cmd1 As New MySqlCommand
		Dim dr1 As MySqlDataReader
		List1.Items.Clear()
		Text2.Text = ""
		' List1 and Text2 are cleared before these checks, so the unit pane stays empty when no
		' subject is chosen. A key of 0 or below also blanks the subject name.
		If Combo1.SelectedIndex < 0 Then Exit Sub
		If Combo1.SelectedItem.key <= 0 Then
			Text1.Text = ""
			Exit Sub
		End If
		openDB1()
		cmd1.Connection = con
		cmd1.CommandText = "select `pcname`,`permit`,`open_ans` from `pclass` where `pcid`=@pcid limit 1;"
		cmd1.Parameters.AddWithValue("@pcid", Combo1.SelectedItem.key)
		dr1 = cmd1.ExecuteReader
		If dr1.Read Then
			Text1.Text = dr1("pcname").ToString
			showPermit(dr1("permit").ToString, _Option1_0, _Option1_1, _Option1_2)
			' Val turns an empty or non-numeric open_ans into 0, which leaves Check2 unticked.
			Check2.Checked = (Val(dr1("open_ans").ToString) = 1)
		End If
		dr1.Close()
		cmd1.Dispose()
		closeDB1()
		' The unit list is loaded only after closeDB1.
		Call GetScoreList_List_v2(List1, Combo1.SelectedItem.key, False)
	End Sub

	'選取單元: 顯示名稱及權限
	Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
		Dim cmd1 As New MySqlCommand
		Dim dr1 As MySqlDataReader
		If List1.SelectedIndex < 0 Then Exit Sub
		openDB1()
		cmd1.Connection = con
		cmd1.CommandText = "select `descript`,`spermit` from `score` where `pcid`=@pcid and `sid`=@sid limit 1;"
		cmd1.Parameters.AddWithValue("@pcid", Combo1.SelectedItem.key)
		cmd1.Parameters.AddWithValue("@sid", List1.SelectedItem.key)
		dr1 = cmd1.ExecuteReader
		If dr1.Read Then
			Text2.Text = dr1("descript").ToString
			showPermit(dr1("spermit").ToString, _Option2_0, _Option2_1, _Option2_2)
		End If
		dr1.Close()
		cmd1.Dispose()
		closeDB1()
	End Sub

	''' <summary>
	''' Radio buttons are passed in open, closed, hidden order. "1" checks open and "2" checks
	''' hidden, and any other text, empty included, checks closed.
	''' </summary>
	Private Sub showPermit(ByVal permit As String, ByVal open As RadioButton, ByVal closed As RadioButton, ByVal hidden As RadioButton)
		If permit = "1" Then
			open.Checked = True
		ElseIf permit = "2" Then
			hidden.Checked = True
		Else
			closed.Checked = True
		End If
	End Sub

	''' <summary>
	''' Returns the Tag of the last checked button among opts. If none is checked, it returns "".
	''' </summary>
	Private Function checkedPermit(ByVal ParamArray opts() As RadioButton) As String
		checkedPermit = ""
		For Each o As RadioButton In opts
			If o.Checked Then checkedPermit = o.Tag
		Next
	End Function

	'目前選取的科目編號, 未選取時提示並傳回 0
	Private Function selectedCid() As Short
		' Index 0 is rejected whatever its key. A real subject must also have a key above 0. The
		' key is narrowed to Short on return.
		If Combo1.SelectedIndex <= 0 OrElse Combo1.SelectedItem.key <= 0 Then
			MsgBox("請先選擇科目!", MsgBoxStyle.Exclamation, "科目單元管理")
			Return 0
		End If
		Return Combo1.SelectedItem.key
	End Function

	'目前選取的科目編號, 不是擁有者時提示並傳回 0
	Private Function ownedCid() As Short
		' The ownership check is skipped when no subject is chosen, so only selectedCid's message
		' is shown.
		Dim cid As Short = selectedCid()
		If cid = 0 Then Return 0
		If Not isSubjectOwner(cid, fnGetRealTid()) Then
			MsgBox("抱歉! 您不是本科目的擁有者, 無法變更!", MsgBoxStyle.Critical, "科目單元管理")
			Return 0
		End If
		Return cid
	End Function

	'重新列出科目並選回指定的科目
	Private Sub reloadSubjects(ByVal key As Integer)
		Dim i As Integer
		Call GetSubjectList_v3(Combo1, "請選擇想管理的科目...", 0, True, Check1.Checked)
		' The loop starts at 1 to skip the prompt item, and the last matching key wins. Setting
		' SelectedIndex raises Combo1_SelectedIndexChanged, which reloads the name, permissions
		' and units. If nothing matches, the selection is left as GetSubjectList_v3 set it.
		For i = 1 To Combo1.Items.Count - 1
			If Combo1.Items(i).key = key Then Combo1.SelectedIndex = i
		Next
	End Sub

	'新增科目
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim cmd1 As New MySqlCommand
		Text1.Text = Trim(Text1.Text)
		If Text1.Text.Length = 0 Then
			MsgBox("請先輸入科目名稱!", MsgBoxStyle.Exclamation, "新增科目")
			Exit Sub
		End If
		' The new subject's pcid is looked up by name only after CreateRemoteTable reports
		' success. LIMIT 1 picks a single row when names repeat. A missing row gives Nothing,
		' which CInt turns into 0.
		If Not CreateRemoteTable(Text1.Text) Then Exit Sub
		openDB1()
		cmd1.Connection = con
		cmd1.CommandText = "SELECT `pcid` FROM `pclass` WHERE `pcname`=@x1 LIMIT 1;"
		cmd1.Parameters.AddWithValue("@x1", Text1.Text)
		Dim pcid As Integer = CInt(cmd1.ExecuteScalar)
		cmd1.Dispose()
		closeDB1()
		reloadSubjects(pcid)
		MsgBox("新增科目成功!", MsgBoxStyle.Information, "新增科目")
	End Sub

	'修改科目名稱
	Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
		Dim cid As Short = ownedCid()
		If cid = 0 Then Exit Sub
		Text1.Text = Trim(Text1.Text)
		' An empty name after trimming is dropped without a message.
		If Text1.Text.Length = 0 Then Exit Sub
		setSubjectName(cid, Text1.Text)
		reloadSubjects(cid)
	End Sub

	'設定科目權限 (學生練習, 公布答案)
	Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
		Dim cmd1 As New MySqlCommand
		Dim cid As Short = ownedCid()
		If cid = 0 Then Exit Sub
		' The permit and open_ans are written in two steps. The reload that follows reads both
		' back from the database.
		setSubjectPermit(cid, checkedPermit(_Option1_0, _Option1_1, _Option1_2))
		openDB1()
		cmd1.Connection = con
		cmd1.CommandText = "UPDATE `pclass` SET `open_ans` = @x1 WHERE `pcid` = @pcid LIMIT 1 ;"
		cmd1.Parameters.AddWithValue("@x1", IIf(Check2.Checked, 1, 0))
		cmd1.Parameters.AddWithValue("@pcid", cid)
		cmd1.ExecuteNonQuery()
		cmd1.Dispose()
		closeDB1()
		reloadSubjects(cid)
	End Sub

	'新增單元
	Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
		' Adding a unit needs only a chosen subject. Ownership is checked only for renaming and
		' for setting permissions.
		Dim cid As Short = selectedCid()
		If cid = 0 Then Exit Sub
		Text2.Text = Trim(Text2.Text)
		If Text2.Text.Length = 0 Then
			MsgBox("請先輸入單元名稱!", MsgBoxStyle.Exclamation, "新增單元")
			Exit Sub
		End If
		' The unit list is refreshed only when CreateRemoteScore reports success.
		If CreateRemoteScore(Text2.Text, cid) Then Call GetScoreList_List_v2(List1, cid, False)
	End Sub

	'目前選取的單元編號, 不是擁有者時提示並傳回 0
	Private Function ownedSid(ByVal cid As Short) As Short
		If cid = 0 Then Return 0
		' Val turns a non-numeric key into 0, so such items and keys of 0 or below are refused.
		If List1.SelectedIndex < 0 OrElse Val(List1.SelectedItem.key) <= 0 Then
			MsgBox("請先選擇單元!", MsgBoxStyle.Exclamation, "科目單元管理")
			Return 0
		End If
		' The key must fit in a Short, or CShort throws.
		If Not isScoreOwner(cid, CShort(List1.SelectedItem.key), fnGetRealTid()) Then
			MsgBox("抱歉! 您不是本單元的擁有者, 無法變更!", MsgBoxStyle.Critical, "科目單元管理")
			Return 0
		End If
		Return CShort(List1.SelectedItem.key)
	End Function

	'修改單元名稱
	Private Sub Command5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command5.Click
		Dim cid As Short = selectedCid()
		' With cid 0, ownedSid returns 0 without a message, so the user sees only selectedCid's
		' message.
		Dim sid As Short = ownedSid(cid)
		Text2.Text = Trim(Text2.Text)
		If sid = 0 Or Text2.Text.Length = 0 Then Exit Sub
		setScoreName(cid, sid, Text2.Text)
		Call GetScoreList_List_v2(List1, cid, False)
	End Sub

	'設定單元權限
	Private Sub Command6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command6.Click
		Dim cid As Short = selectedCid()
		Dim sid As Short = ownedSid(cid)
		If sid = 0 Then Exit Sub
		' Unit permissions come from the Option2 buttons, and subject permissions from the Option1
		' buttons.
		setScorePermit(cid, sid, checkedPermit(_Option2_0, _Option2_1, _Option2_2))
		Call GetScoreList_List_v2(List1, cid, False)
	End Sub

	Private Sub Command7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command7.Click
		Me.Close()
	End Sub
End Class
