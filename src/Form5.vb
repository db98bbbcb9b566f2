Option Strict Off
Option Explicit On
Friend Class Form5
	Inherits System.Windows.Forms.Form
	
	' 匯出分數到成績冊 (ExamResult Command6): the scores of the paper examid (student number,
	' name, score) as a grade-book file in tmpdir, opened by the desktop.
	
	Private Sub Form5_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Label1.Text = "試卷：" & cidname & vbCrLf & "交卷人數：" & examOKUser(examid) & vbCrLf & vbCrLf & "成績冊檔案：" & examid & ".csv"
	End Sub
	
	Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
		Dim sb As New System.Text.StringBuilder()
		sb.AppendLine("學號,姓名,成績")
		For Each s As String() In ExamResult.examStudents(examid)
			sb.AppendLine(s(1) & "," & s(2) & "," & s(3))
		Next
		System.IO.File.WriteAllText(tmpdir & examid & ".csv", sb.ToString, System.Text.Encoding.UTF8)
		Me.Close()
		openWithDesktop(tmpdir & examid & ".csv")
	End Sub
End Class
