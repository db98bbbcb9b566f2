Option Strict Off
Option Explicit On
Imports MySql.Data.MySqlClient
Friend Class changpwd
	Inherits System.Windows.Forms.Form
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		
		' When all three boxes are empty the click acts like Cancel and closes the form with no
		' message or database access.
		If Len(oldpwd.Text) = 0 And Len(newpwd.Text) = 0 And Len(newpwd2.Text) = 0 Then
			cmdCancel_Click(cmdCancel, New System.EventArgs())
			Exit Sub
		End If
		
		
		
		' The mismatch check runs first, so two empty new-password boxes pass it and are caught by
		' the blank check below.
		If newpwd.Text <> newpwd2.Text Then
			MsgBox("新密碼不一致，請再重新輸入一次", MsgBoxStyle.Critical)
			newpwd.Focus()
			Exit Sub
		End If
		If Len(newpwd.Text) = 0 Then
			MsgBox("新密碼不能空白，請再重新輸入一次", MsgBoxStyle.Critical)
			newpwd.Focus()
			Exit Sub
		End If
		
		'add for lost '\' special characters in sql statement
		If Not (isOkString(oldpwd.Text)) Or Not (isOkString(newpwd.Text)) Then MsgBox("抱歉~~密碼不能使用特殊字元。如：' (單引號)或 \ (反斜線)!", MsgBoxStyle.Exclamation) : Exit Sub
		' One command serves both the old-password lookup and the update, sharing the @x1
		' (LoginId) and @x2 parameters.
		Dim sqlCmd As New MySqlCommand
		openDB2()
		sqlCmd.Connection = ucon
		' The old password is verified by matching its MySQL password() hash against the stored
		' passwd2 of the logged-in user's row.
		sqlCmd.CommandText = "SELECT * FROM `user` WHERE `id` = @x1  and `passwd2`= password(@x2) LIMIT 1;"
		sqlCmd.Parameters.AddWithValue("@x1", LoginId)
		sqlCmd.Parameters.AddWithValue("@x2", oldpwd.Text)
		Dim sqlReader As MySqlDataReader = sqlCmd.ExecuteReader()
		If sqlReader.HasRows() Then
			' The reader must be closed before the same connection can run the update.
			sqlReader.Close()
			sqlCmd.CommandText = "update `user` set `passwd2`= password(@x2) WHERE `id`=@x1 LIMIT 1;"
			' Only @x2 is swapped to the new password, so @x1 still targets the same user.
			sqlCmd.Parameters("@x2").Value = newpwd.Text
			sqlCmd.ExecuteNonQuery()
			sqlCmd.Dispose()
			closeDB2()
			MsgBox("成功變更密碼，下次請改用新密碼登入系統", MsgBoxStyle.Information)
			addlog("密碼", "變更密碼成功")
			Me.Close()
			Exit Sub
		Else
			' On a wrong old password the form stays open with focus back on the old-password box,
			' and the failure is logged.
			MsgBox("原密碼錯誤，請重新輸入!", MsgBoxStyle.Critical, "登入")
			oldpwd.Focus()
			sqlReader.Close()
			sqlCmd.Dispose()
			closeDB2()
			addlog("密碼", "變更密碼失敗")


		End If
		
	End Sub
	
	Private Sub newpwd_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles newpwd.Enter
		
		' Selecting all existing text on entry lets typing replace it; the other two boxes do the
		' same.
		newpwd.SelectionStart = 0
		newpwd.SelectionLength = Len(newpwd.Text)
	End Sub
	
	Private Sub newpwd2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles newpwd2.Enter
		newpwd2.SelectionStart = 0
		newpwd2.SelectionLength = Len(newpwd2.Text)
	End Sub
	
	Private Sub oldpwd_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles oldpwd.Enter
		
		oldpwd.SelectionStart = 0
		oldpwd.SelectionLength = Len(oldpwd.Text)
	End Sub
End Class
