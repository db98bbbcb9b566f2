Option Strict Off
Option Explicit On
Imports MySql.Data.MySqlClient
Friend Class self_statisitc
	Inherits System.Windows.Forms.Form
	
	' 查詢自我練習成績: the logged-in user's practice sessions (ucon `history`, newest first; the
	' e-paper rows are not self practice) and their average score.
	
	Private Sub self_statisitc_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim qcmd As New MySqlCommand
		Dim dr As MySqlDataReader
		' Running sum of every listed `degree`; an Integer starts at 0, so an empty result leaves
		' it at 0.
		Dim total As Integer
		ListView1.Items.Clear()
		qcmd.CommandText = "select `date`,`subject`,`quantity`,`degree`,`mode` from `history` where `id`=@id and `mode`!='電子試卷' order by `date` DESC;"
		qcmd.Parameters.AddWithValue("@id", LoginId)
		openDB2()
		qcmd.Connection = ucon
		dr = qcmd.ExecuteReader()
		Do While dr.Read()
			' Each row shows the date as ConvertDate renders it with "s", the subject code mapped
			' to its description, and the question count and score with their units added.
			ListView1.Items.Add(New ListViewItem(New String() {ConvertDate(dr("date").ToString, "s"), getSubjectDes(CShort(dr("subject"))), dr("quantity") & " 題", dr("degree") & " 分", dr("mode").ToString}))
			total = total + CInt(dr("degree"))
		Loop
		dr.Close()
		qcmd.Dispose()
		closeDB2()
		' With no rows the average would divide by zero, so this message takes its place.
		If ListView1.Items.Count = 0 Then
			Label1.Text = "目前沒有自我練習的記錄"
		Else
			' The average is total over the row count, rounded by Math.Round, which rounds a .5 to
			' the even neighbour: scores 80 and 85 give 165 / 2 = 82.5, shown as 82.
			Label1.Text = "共練習 " & ListView1.Items.Count & " 次，平均得分 " & Math.Round(total / ListView1.Items.Count) & " 分"
		End If
	End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Me.Close()
	End Sub
End Class
