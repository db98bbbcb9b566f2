Option Strict Off
Option Explicit On
Friend Class Sexam
	Inherits System.Windows.Forms.Form
	
	' The logged-in user's online exams (查詢線上考試成績, 測驗記錄): each paper sat with its score;
	' the chosen one is exported with exam2html, its units drawn on scoreChart. The reference
	' answers may be asked for only once the paper has ended (exam_info.finished = "Y").
	
	Dim finished As New Dictionary(Of String, String)
	
	''' <summary>
	''' Results are read from ucon newest exam first and buffered in records, so the reader is
	''' closed before the same command is pointed at con. Each result is then matched to its
	''' exam_info row, and a result with no such row appears neither in List1 nor in finished.
	''' </summary>
	Private Sub Sexam_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim cmd As New MySql.Data.MySqlClient.MySqlCommand
		Dim rs As MySql.Data.MySqlClient.MySqlDataReader
		Dim records As New List(Of String())
		
		List1.Items.Clear()
		List1.DisplayMember = "Text"
		finished.Clear()
		cmd.CommandText = "select `examid`,`order` from `exam_result` where `uid`=@uid order by `examid` desc;"
		cmd.Parameters.AddWithValue("@uid", LoginId)
		openDB()
		cmd.Connection = ucon
		rs = cmd.ExecuteReader
		While rs.Read
			records.Add(New String() {rs("examid").ToString, rs("order").ToString})
		End While
		rs.Close()
		cmd.Connection = con
		cmd.CommandText = "select `info`,`finished` from `exam_info` where `date`=@eid;"
		' The parameter is added once with an empty value, and each pass of the loop below only
		' swaps in that result's examid.
		cmd.Parameters.AddWithValue("@eid", "")
		For Each r As String() In records
			cmd.Parameters("@eid").Value = r(0)
			rs = cmd.ExecuteReader
			If rs.Read Then
				' The text shows the date, the exam info and the score. An order of 85 ends the
				' item with "  85 分". The examid is kept as the item's key for the other handlers.
				List1.Items.Add(New listboxitem(ConvertDate(r(0), "s") & "  " & rs("info").ToString & "  " & r(1) & " 分", r(0)))
				finished(r(0)) = rs("finished").ToString
			End If
			rs.Close()
		Next
		cmd.Dispose()
		closeDB()
		Label1.Text = "線上考試成績：共 " & List1.Items.Count & " 次考試記錄"
		' Setting the index raises SelectedIndexChanged, so Check3 is enabled or disabled for the
		' first paper at once.
		If List1.Items.Count > 0 Then List1.SelectedIndex = 0
	End Sub
	
	Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
		Dim state As String = ""
		' The state stays "" when nothing is selected or the key has no entry. Only "Y" then
		' enables Check3.
		If List1.SelectedIndex >= 0 Then finished.TryGetValue(List1.SelectedItem.Key, state)
		Check3.Enabled = (state = "Y")
		' Unchecking stops a tick made for an ended paper from being carried over to one that has
		' not ended.
		If Not Check3.Enabled Then Check3.Checked = False
	End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		If List1.SelectedIndex < 0 Then
			MsgBox("請先選擇要匯出的考試!", MsgBoxStyle.Exclamation, "匯出試卷")
			Exit Sub
		End If
		' The last argument is true only when both Check3 and Check4 are ticked.
		exam2html(scoreChart, List1.SelectedItem.Key, LoginId, Check1.Checked, True, Check2.Checked, Check4.Checked, Check3.Checked, Check3.Checked And Check4.Checked)
	End Sub
End Class
