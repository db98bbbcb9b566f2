' Shows the logged-in user's current contact email and lets them replace it. On load, the form
' reads the `email` column of the `user` row whose id is LoginId and shows it in a label. OK
' validates the two entries and writes the new value to the same row, then closes. Each handler
' opens its own connection with openMysql2 and releases it with closeMysql.
Option Strict Off
Option Explicit On
Imports MySql.Data
Imports MySql.Data.MySqlClient

Friend Class chmail
	Inherits System.Windows.Forms.Form
	
    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
    Me.Close()
	End Sub
	
	
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
        Dim conn As MySql.Data.MySqlClient.MySqlConnection

        newpwd.Text = Trim(newpwd.Text)
        newpwd2.Text = Trim(newpwd2.Text)
        ' If either box is blank after trimming, this acts like Cancel and closes the form without
        ' saving.
        If Len(newpwd.Text) = 0 Or Len(newpwd2.Text) = 0 Then
            cmdCancel.PerformClick()
            Exit Sub
        End If

        If newpwd.Text <> newpwd2.Text Then
            MsgBox("新 Email 不一致，請再重新輸入一次", MsgBoxStyle.Critical)

            newpwd.Focus()

            Exit Sub
        End If
        If Len(newpwd.Text) = 0 Then Exit Sub

        ' InStr returns 0 when "@" is absent, and 0 equals False, so "abc" is rejected while "a@b"
        ' (position 2) passes.
        If InStr(newpwd.Text, "@") = False Then
            MsgBox("抱歉~~郵件帳號格式不符!!", MsgBoxStyle.Exclamation)

            Exit Sub
        End If

        ' Rejects the text if isOkString fails or if it contains a double quote or an angle
        ' bracket.
        If Not isOkString(newpwd.Text) Or InStr(newpwd.Text, """") > 0 Or InStr(newpwd.Text, ">") Or InStr(newpwd.Text, "<") > 0 Then
            MsgBox("抱歉~~郵件帳號不能使用特殊字元。如：' (單引號)或 \ (反斜線)!", MsgBoxStyle.Exclamation)

            Exit Sub
        End If


        cmd = New MySql.Data.MySqlClient.MySqlCommand

        conn = openMysql2()
        cmd.Connection = conn

        ' LIMIT 1 caps the update at a single row, and the parameters keep the user's text out of
        ' the SQL string.
        cmd.CommandText = "update `user` set `email`=@x1 WHERE `id`=@x2 LIMIT 1;"

        cmd.Parameters.AddWithValue("@x1", newpwd.Text)
        cmd.Parameters.AddWithValue("@x2", LoginId)
        cmd.ExecuteNonQuery()

        MsgBox("變更連絡信箱成功!!", MsgBoxStyle.Information, "變更資料")

        cmd.Dispose()
        closeMysql(conn)
        Me.Close()
    End Sub

    Private Sub chmail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim cmd As MySql.Data.MySqlClient.MySqlCommand
 
        Dim rs As MySql.Data.MySqlClient.MySqlDataReader

        Dim conn As MySql.Data.MySqlClient.MySqlConnection

        cmd = New MySql.Data.MySqlClient.MySqlCommand
        conn = openMysql2()
        cmd.Connection = conn

        cmd.CommandText = ("SELECT `email` FROM `user` WHERE `id` = @x1 LIMIT 1;")
        cmd.Parameters.AddWithValue("@x1", LoginId)
        rs = cmd.ExecuteReader()

        ' With no row for LoginId, the label says no email is on record instead of showing a
        ' value.
        If rs.Read Then
            _lblLabels_0.Text = "原始 Email 資料：" + rs.Item(0).ToString()
        Else
            _lblLabels_0.Text = ("目前系統中沒有您的連絡 Email 資料!!")
        End If
        ' The reader is closed before its connection is handed to closeMysql.
        rs.Close()

        cmd.Dispose()
        closeMysql(conn)

        newpwd.Focus()
    End Sub
End Class
