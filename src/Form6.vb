Option Strict Off
Option Explicit On
Imports MySql.Data.MySqlClient
Friend Class Form6
	Inherits System.Windows.Forms.Form
	
	' The login dialog. Mlogin_Click reads LoginLevel, isTA, UseLimit and LoginId after it
	' closes; LoginLevel is only changed once the password has been accepted, so a cancel or a
	' wrong password leaves the guest level (255).
	
	Private Sub Form6_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		txtUserName.Text = ""
		txtPassword.Text = ""
		Me.ActiveControl = txtUserName
	End Sub
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		Dim uid As String
		Dim sqlCmd As MySqlCommand
		Dim sqlReader As MySqlDataReader
		
		isTA = False
		
		' account and password, on ucon
		uid = ""
		sqlCmd = New MySqlCommand
		openDB2()
		sqlCmd.Connection = ucon
		sqlCmd.CommandText = "SELECT `id` FROM `user` WHERE `id`=@id AND `passwd2`=PASSWORD(@pw) LIMIT 1;"
		sqlCmd.Parameters.AddWithValue("@id", Trim(txtUserName.Text))
		sqlCmd.Parameters.AddWithValue("@pw", txtPassword.Text)
		sqlReader = sqlCmd.ExecuteReader()
		If sqlReader.Read() Then uid = sqlReader.GetString("id")
		sqlReader.Close()
		sqlCmd.Dispose()
		closeDB2()
		
		If Len(uid) = 0 Then
			MsgBox("帳號或密碼錯誤，請重新輸入!", MsgBoxStyle.Critical, "登入")
			txtPassword.Focus()
			Exit Sub
		End If
		
		' the user's profile, on con
		sqlCmd = New MySqlCommand
		openDB1()
		sqlCmd.Connection = con
		sqlCmd.CommandText = "SELECT `id`,`sid`,`name`,`level`,`dept` FROM `user_info` WHERE `id`=@id LIMIT 1;"
		sqlCmd.Parameters.AddWithValue("@id", uid)
		sqlReader = sqlCmd.ExecuteReader()
		If Not sqlReader.Read() Then
			sqlReader.Close()
			sqlCmd.Dispose()
			closeDB1()
			MsgBox("抱歉~ 找不到帳號 " & uid & " 的個人資料，無法登入，請跟老師反應!", MsgBoxStyle.Critical, "登入")
			txtUserName.Focus()
			Exit Sub
		End If
		LoginId = uid
		LoginSid = sqlReader("sid").ToString
		loginName = sqlReader("name").ToString
		LoginDid = sqlReader("dept")
		LoginLevel = sqlReader("level")
		sqlReader.Close()
		sqlCmd.Dispose()
		closeDB1()
		
		UseLimit = GetPermits(LoginId)
		
		' a teaching assistant of some course may log in as that course's TA
		Dim nCourse As Integer
		sqlCmd = New MySqlCommand
		openDB1()
		sqlCmd.Connection = con
		sqlCmd.CommandText = "SELECT COUNT(*) FROM `course` WHERE `co_sid`=@id;"
		sqlCmd.Parameters.AddWithValue("@id", LoginId)
		nCourse = CInt(sqlCmd.ExecuteScalar())
		sqlCmd.Dispose()
		closeDB1()
		If nCourse > 0 Then
			selTA.ShowDialog()
		End If
		
		txtPassword.Text = ""
		Me.Close()
	End Sub
	
End Class
