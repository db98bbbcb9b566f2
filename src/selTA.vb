' Lets the logged-in user choose a course in which they act as assistant. On load it lists every
' course whose co_sid equals LoginId. Confirming stores the chosen teacher, course and login id in
' shared TA_ variables, marks isTA, copies the course's four permission columns, and closes the
' form. Cancelling only closes the form and leaves those shared values as they were.
Option Strict Off
Option Explicit On

Imports MySql.Data.MySqlClient
Imports System.Math
Partial Friend Class selTA
    Inherits System.Windows.Forms.Form


    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command1.Click
        ' With nothing selected, no shared value changes and the form stays open.
        If ListBox1.SelectedIndex < 0 Then
            MsgBox("請先挑選合適課程，或直接按取消以個人身份登入", MsgBoxStyle.Exclamation, "教學助理")
            Exit Sub
        End If
        isTA = True
        ' Key is "tid:cid" as built in selTA_Load, so "T01:5" gives teacher "T01" and course 5.
        Dim tmp() As String = ListBox1.SelectedItem.key.ToString.Split(":")
        TA_Teacher = tmp(0)
        TA_Course = tmp(1)
        ' The assistant's own login id is kept alongside the teacher it works for.
        TA_Sid = LoginId
        Dim cmd As New MySqlCommand
        Dim mycon As MySqlConnection
        cmd.CommandText = "select `create`,`query`,`ManStu`,`upload` from `course` where `cid`=@cid;"
        cmd.Parameters.AddWithValue("@cid", CStr(TA_Course))
        mycon = openMysql1()
        cmd.Connection = mycon
        Dim rst As MySqlDataReader = cmd.ExecuteReader
        rst.Read()
        TA_ExamCreate = rst.Item("create")
        TA_ExamMan = rst.Item("query")
        TA_ManStu = rst.Item("ManStu")
        TA_upload = rst.Item("upload")
        rst.Close()
        cmd.Dispose()
        closeMysql(mycon)
        ' Calls the cancel handler only to close the form, so both buttons end the same way.
        Command2_Click(Command2, New System.EventArgs())
    End Sub
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        Me.Close()
    End Sub

    Private Sub selTA_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim cmd As New MySqlCommand
        ListBox1.Items.Clear()
        Dim mycon As MySqlConnection
        mycon = openMysql1()
        cmd.Connection = mycon
        cmd.CommandText = "select `cid`,`tid`,`tname`,`cos_name` from `course` where `co_sid`=@id;"
        cmd.Parameters.AddWithValue("@id", LoginId)
        Dim rst As MySqlDataReader = cmd.ExecuteReader
        While rst.Read()
            ' Each course row's display text joins teacher name and course name, and its key
            ' carries tid and cid for Command1_Click.
            Me.ListBox1.Items.Add(New listboxitem(rst.GetString("tname") + "老師 - 課程：" + rst.GetString("cos_name"), rst.GetString("tid") & ":" & rst.GetString("cid")))
        End While
        rst.Close()
        cmd.Dispose()
        closeMysql(mycon)
    End Sub
End Class
