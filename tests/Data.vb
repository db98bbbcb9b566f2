' Test data put on the two servers the way the program's tables hold it: accounts, subjects with
' their units and questions. The connection strings are the program's own, set when the main
' window starts.
Imports MySql.Data.MySqlClient
Imports norbelor

Friend Module Data

    Public Function Sql(ByVal conString As String, ByVal text As String, ParamArray values() As Object) As Object
        Using c As New MySqlConnection(conString)
            c.Open()
            Dim cmd As New MySqlCommand(text, c)
            For n As Integer = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & n, values(n))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Function Local(ByVal text As String, ParamArray values() As Object) As Object
        Dim cmd As New System.Data.SqlServerCe.SqlCeCommand With {.Connection = lcon, .CommandText = text}
        For n As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & n, values(n))
        Next
        Dim r = cmd.ExecuteReader()
        Local = If(r.Read(), r(0), Nothing)
        r.Close()
    End Function

    Public Sub AddUser(ByVal id As String, ByVal pw As String, ByVal level As Byte, Optional ByVal permits As Integer = 250)
        Sql(umysqlConString, "replace into `user` (`id`,`passwd2`,`permits`) values (@p0,PASSWORD(@p1),@p2);", id, pw, permits)
        Sql(mysqlConString, "replace into `user_info` (`id`,`sid`,`name`,`level`) values (@p0,@p0,@p1,@p2);", id, "測試" & id, level)
    End Sub

    ''' <summary>A subject (pcid) of a department with units 1 and 2, holding 3 and 2 questions.</summary>
    Public Sub AddSubject(ByVal pcid As Integer, ByVal name As String, ByVal dept As Integer)
        Sql(mysqlConString, "replace into `pclass` (`pcid`,`pcname`,`permit`,`dept`) values (@p0,@p1,'1',@p2);", pcid, name, dept)
        Sql(mysqlConString, "delete from `score` where `pcid`=@p0;", pcid)
        Sql(mysqlConString, "insert into `score` (`pcid`,`sid`,`descript`) values (@p0,1,'第一單元'),(@p0,2,'第二單元');", pcid)
        Sql(mysqlConString, "drop table if exists `" & pcid & "t`;")
        Sql(mysqlConString, "create table `" & pcid & "t` " & DBdef)
        Sql(mysqlConString, "insert into `" & pcid & "t` (`score`,`question`,`op1`,`op2`,`ans`) values " &
            "(1,'q1','a','b','s1'),(1,'q2','a','b','s2'),(1,'q3','a','b','s1'),(2,'q4','a','b','s2'),(2,'q5','a','b','s1');")
    End Sub

    ''' <summary>Logs in through the menu, as a person does in the login dialog.</summary>
    Public Sub Login(ByVal main As main_Renamed, ByVal id As String, ByVal pw As String)
        UI.OnShown(Of Form6)(
            Sub(f)
                Dim boxes = AllControls(f).OfType(Of TextBox)().ToList()
                boxes.First(Function(b) b.PasswordChar = Nothing).Text = id
                boxes.First(Function(b) b.PasswordChar <> Nothing).Text = pw
                CType(f.AcceptButton, Button).PerformClick()
                If f.Visible Then f.Close()
            End Sub)
        main.Mlogin_Click(main.Mlogin, EventArgs.Empty)
    End Sub

    Public Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    ''' <summary>The main window as the program starts it, shown.</summary>
    Public Function StartMain() As main_Renamed
        StartMain = Global.norbelor.My.MyProject.Forms.main_Renamed
        StartMain.Show()
    End Function
End Module
