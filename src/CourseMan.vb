Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient
Partial Friend Class CourseMan
    Inherits System.Windows.Forms.Form

    ' The teacher's courses in con `course` (tid = LoginId), each with its teaching assistant's
    ' account (co_sid) and the flags selTA hands to that assistant at login. Each check box's Tag
    ' names its flag column.

    Private Sub CourseMan_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim cmd As New MySqlCommand
        Dim mycon As MySqlConnection
        List1.Items.Clear()
        mycon = openMysql1()
        cmd.Connection = mycon
        cmd.CommandText = "select `cid`,`cos_name`,`co_sid` from `course` where `tid`=@tid order by `cid`;"
        cmd.Parameters.AddWithValue("@tid", LoginId)
        Dim rst As MySqlDataReader = cmd.ExecuteReader
        While rst.Read()
            List1.Items.Add(New listboxitem(rst.GetString("cos_name") & " - 助理：" & rst.GetString("co_sid"), rst.GetString("cid")))
        End While
        rst.Close()
        cmd.Dispose()
        closeMysql(mycon)
    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles List1.SelectedIndexChanged
        If List1.SelectedIndex < 0 Then Exit Sub
        Dim cmd As New MySqlCommand
        Dim mycon As MySqlConnection
        mycon = openMysql1()
        cmd.Connection = mycon
        cmd.CommandText = "select * from `course` where `cid`=@cid;"
        cmd.Parameters.AddWithValue("@cid", List1.SelectedItem.key)
        Dim rst As MySqlDataReader = cmd.ExecuteReader
        If rst.Read() Then
            Text1.Text = rst.GetString("cos_name")
            Text2.Text = rst.GetString("co_sid")
            For Each box As CheckBox In Frame1.Controls
                box.Checked = rst.Item(box.Tag)
            Next
        End If
        rst.Close()
        cmd.Dispose()
        closeMysql(mycon)
    End Sub

    ''' <summary>
    ''' Writes the boxes as a new course (cid empty) or over the teacher's course cid.
    ''' </summary>
    Private Sub SaveCourse(ByVal cid As String)
        If Len(Trim(Text1.Text)) = 0 Or Len(Trim(Text2.Text)) = 0 Then
            MsgBox("請輸入課程名稱及助理帳號!", MsgBoxStyle.Exclamation, "課程管理")
            Exit Sub
        End If
        Dim cmd As New MySqlCommand
        If Len(cid) = 0 Then
            cmd.CommandText = "insert into `course` (`tid`,`tname`,`cos_name`,`co_sid`,`create`,`query`,`ManStu`,`upload`) values (@tid,@tname,@name,@sid,@create,@query,@ManStu,@upload);"
        Else
            cmd.CommandText = "update `course` set `cos_name`=@name,`co_sid`=@sid,`create`=@create,`query`=@query,`ManStu`=@ManStu,`upload`=@upload where `cid`=@cid and `tid`=@tid;"
        End If
        cmd.Parameters.AddWithValue("@cid", cid)
        cmd.Parameters.AddWithValue("@tid", LoginId)
        cmd.Parameters.AddWithValue("@tname", loginName)
        cmd.Parameters.AddWithValue("@name", Trim(Text1.Text))
        cmd.Parameters.AddWithValue("@sid", Trim(Text2.Text))
        For Each box As CheckBox In Frame1.Controls
            cmd.Parameters.AddWithValue("@" & box.Tag, box.Checked)
        Next
        RunAndList(cmd)
    End Sub

    Private Sub RunAndList(ByVal cmd As MySqlCommand)
        Dim mycon As MySqlConnection
        mycon = openMysql1()
        cmd.Connection = mycon
        cmd.ExecuteNonQuery()
        cmd.Dispose()
        closeMysql(mycon)
        CourseMan_Load(Me, New System.EventArgs())
    End Sub

    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        SaveCourse("")
    End Sub

    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        If List1.SelectedIndex < 0 Then
            MsgBox("請先選取要修改的課程!", MsgBoxStyle.Exclamation, "課程管理")
            Exit Sub
        End If
        SaveCourse(List1.SelectedItem.key)
    End Sub

    Private Sub Command3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command3.Click
        If List1.SelectedIndex < 0 Then
            MsgBox("請先選取要刪除的課程!", MsgBoxStyle.Exclamation, "課程管理")
            Exit Sub
        End If
        If MsgBox("確定要刪除「" & List1.Text & "」?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "課程管理") = MsgBoxResult.No Then Exit Sub
        Dim cmd As New MySqlCommand
        cmd.CommandText = "delete from `course` where `cid`=@cid and `tid`=@tid;"
        cmd.Parameters.AddWithValue("@cid", List1.SelectedItem.key)
        cmd.Parameters.AddWithValue("@tid", LoginId)
        RunAndList(cmd)
    End Sub

    Private Sub Command4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command4.Click
        Me.Close()
    End Sub

    Private Sub CourseMan_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        main_Renamed.Visible = True
    End Sub
End Class
