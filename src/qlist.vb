Option Strict Off
Option Explicit On
Imports MySql.Data.MySqlClient

''' <summary>
''' The details (question, options, answer, attachment) of the questions put in List1 (key = pid
''' of table cid &amp; "t"); List1 is emptied on closing, as its callers only add to it.
''' </summary>
Partial Friend Class qlist
    Inherits System.Windows.Forms.Form

    Private Sub qlist_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        If List1.Items.Count > 0 Then List1.SelectedIndex = 0
    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
        Dim cmd As New MySqlCommand
        Dim rst As MySqlDataReader

        If List1.SelectedIndex < 0 Then Exit Sub
        cmd.CommandText = "select * from `" & cid & "t` where `pid`=@pid;"
        cmd.Parameters.AddWithValue("@pid", List1.SelectedItem.key)
        openDB1()
        cmd.Connection = con
        rst = cmd.ExecuteReader
        If rst.Read Then
            Text1.Text = "題號：" & cid & "t" & rst("pid") & vbCrLf & "題目：" & rst("question") & vbCrLf
            For n As Integer = 1 To 5
                If rst("op" & n).ToString.Length > 0 Then Text1.Text &= "(" & n & ") " & rst("op" & n) & vbCrLf
            Next
            Text1.Text &= "答案：" & rst("ans") & vbCrLf & "附檔：" & rst("pic")
        Else
            Text1.Text = "本題目已被刪除!!!"
        End If
        rst.Close()
        cmd.Dispose()
        closeDB1()
    End Sub

    Private Sub qlist_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        List1.Items.Clear()
        Text1.Text = ""
    End Sub
End Class
