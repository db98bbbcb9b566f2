Option Strict Off
Option Explicit On
Friend Class msg
	Inherits System.Windows.Forms.Form
	
	' Shown once before the first practice run of the session (Command1_Click): what this run
	' will be, filled from the globals Command1_Click has just set.
	
	Private Sub msg_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Label1.Text = "練習科目：" & cidname & vbCrLf & _
			"題目數量：" & testnum & " 題" & vbCrLf & _
			"作答時間：" & testmin & " 分鐘" & vbCrLf & _
			"剩餘使用次數：" & UseLimit & " 次" & vbCrLf & vbCrLf & _
			"按「確定」開始練習。"
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Me.Close()
	End Sub
End Class
