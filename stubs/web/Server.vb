' A working replacement of the school's attachment web server (exam.school.example), which can't be had here.
' It answers the four pages the program calls, https on 443 and http on 80, and keeps its files in
' /srv/exam.school.example (setup.sh makes the certificate there and starts this program):
'   upimg.php?tid=<cid>t&pid=<pid>           stores the uploaded file as files/<cid>t<pid>.<extension of the upload>
'   ~oesupload/show.php?bid=<cid>t<pid>&type=<ext>   serves files/<cid>t<pid>.<ext> (404 when it isn't there)
'   rmimg.php?tid=<cid>t&pid=<pid>[&t=<ext>]  deletes it (without t: every extension)
'   ~oesupload/fbmail.php?f=<feedback id>     instead of mailing the question's owner, adds a line to fbmail.log:
'                                             time, feedback id, owner's id and e-mail, sender's id and e-mail
Imports System.Net
Imports System.Net.Security
Imports System.Net.Sockets
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Threading
Imports MySql.Data.MySqlClient

''' <summary>
''' Main creates the files folder and loads the certificate before it starts the two listeners, so
''' cert is set before any secure request is served; each listener's background thread hands every
''' accepted connection to the thread pool. Serve wraps the stream in TLS on the secure port and
''' reads the header lines up to the blank line. It answers an Expect header with 100 Continue,
''' reads the body by Content-Length or by chunks, and splits the query string before it picks a
''' page by its path. Each reply is written through Send, one request a connection, and any failure
''' is only written to standard error. logLock keeps concurrent feedback requests from interleaving
''' their appends to fbmail.log.
''' </summary>
Module Server
    Public Const Home As String = "/srv/exam.school.example"
    ' The user database, as the program reaches it (Module1's dbhost, admuserid and admuserpwd from its App.config).
    Const umysqlConString As String = "server=examserver.example;user id=adminuser;password=<ADMIN_PASSWORD>;database=exam_u;charset=utf8mb4"

    Dim cert As X509Certificate2
    ReadOnly files As String = Path.Combine(Home, "files")
    ReadOnly logLock As New Object

    Sub Main()
        Directory.CreateDirectory(files)
        cert = New X509Certificate2(Path.Combine(Home, "server.pfx"), "")
        Listen(443, True)
        Listen(80, False)
        Console.WriteLine("examweb: answering on 443 and 80, files in " & files)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Sub Listen(ByVal port As Integer, ByVal secure As Boolean)
        Dim l As New TcpListener(IPAddress.Any, port)
        l.Start()
        Dim t As New Thread(Sub()
                                Do
                                    Dim c = l.AcceptTcpClient()
                                    ThreadPool.QueueUserWorkItem(Sub() Serve(c, secure))
                                Loop
                            End Sub)
        t.IsBackground = True
        t.Start()
    End Sub

    ''' <summary>One request a connection: reads it, answers, closes.</summary>
    Sub Serve(ByVal c As TcpClient, ByVal secure As Boolean)
        Try
            Using c
                Dim s As Stream = c.GetStream()
                If secure Then
                    Dim ssl As New SslStream(s)
                    ssl.AuthenticateAsServer(cert)
                    s = ssl
                End If
                Dim head = Encoding.ASCII.GetString(ReadUntil(s, Encoding.ASCII.GetBytes(vbCrLf & vbCrLf))).Split({vbCrLf}, StringSplitOptions.None)
                Dim headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                For Each line In head.Skip(1)
                    If line.Contains(":") Then headers(line.Substring(0, line.IndexOf(":"))) = line.Substring(line.IndexOf(":") + 1).Trim()
                Next
                If headers.ContainsKey("Expect") Then Send(s, "100 Continue", Nothing, Nothing)
                Dim body = ReadBody(s, headers)
                Dim target = head(0).Split(" "c)(1)
                Dim q As New Dictionary(Of String, String)
                If target.Contains("?") Then
                    For Each p In target.Substring(target.IndexOf("?") + 1).Split("&"c)
                        q(Uri.UnescapeDataString(p.Split("="c)(0))) = Uri.UnescapeDataString(p.Substring(p.IndexOf("=") + 1).Replace("+", " "))
                    Next
                    target = target.Substring(0, target.IndexOf("?"))
                End If
                Select Case target
                    Case "/upimg.php"
                        Upload(s, q, headers, body)
                    Case "/~oesupload/show.php"
                        Dim f = Path.Combine(files, Path.GetFileName(q("bid") & "." & q("type")))
                        If File.Exists(f) Then
                            Send(s, "200 OK", If(q("type") = "mp3", "audio/mpeg", "image/" & q("type")), File.ReadAllBytes(f))
                        Else
                            Send(s, "404 Not Found", "text/plain", Encoding.ASCII.GetBytes("no such attachment"))
                        End If
                    Case "/rmimg.php"
                        Dim name = Path.GetFileName(q("tid") & q("pid"))
                        For Each f In Directory.GetFiles(files, name & "." & If(q.ContainsKey("t"), Path.GetFileName(q("t")), "*"))
                            File.Delete(f)
                        Next
                        Send(s, "200 OK", "text/plain", Encoding.ASCII.GetBytes("ok"))
                    Case "/~oesupload/fbmail.php"
                        FbMail(q("f"))
                        Send(s, "200 OK", "text/plain", Encoding.ASCII.GetBytes("ok"))
                    Case Else
                        Send(s, "404 Not Found", "text/plain", Encoding.ASCII.GetBytes("not here"))
                End Select
            End Using
        Catch ex As Exception
            Console.Error.WriteLine("examweb: " & ex.Message)
        End Try
    End Sub

    ''' <summary>upimg.php: the multipart body's file part, kept as tid &amp; pid &amp; its extension.</summary>
    Sub Upload(ByVal s As Stream, ByVal q As Dictionary(Of String, String), ByVal headers As Dictionary(Of String, String), ByVal body As Byte())
        Dim boundary = Encoding.ASCII.GetBytes(vbCrLf & "--" & headers("Content-Type").Split({"boundary="}, StringSplitOptions.None)(1).Trim(""""c))
        Dim start = IndexOf(body, Encoding.ASCII.GetBytes(vbCrLf & vbCrLf), 0) + 4
        Dim partHead = Encoding.UTF8.GetString(body, 0, start)
        Dim fname = partHead.Substring(partHead.IndexOf("filename=""") + 10)
        fname = fname.Substring(0, fname.IndexOf(""""))
        Dim data = body.Skip(start).Take(IndexOf(body, boundary, start) - start).ToArray()
        File.WriteAllBytes(Path.Combine(files, Path.GetFileName(q("tid") & q("pid")) & Path.GetExtension(fname)), data)
        Send(s, "200 OK", "text/plain", Encoding.ASCII.GetBytes("ok"))
    End Sub

    ''' <summary>fbmail.php: the mail about feedback f to its question's owner, written to fbmail.log.</summary>
    Sub FbMail(ByVal fid As String)
        Dim line As String = Nothing
        Using c As New MySqlConnection(umysqlConString)
            c.Open()
            Dim cmd As New MySqlCommand("select f.`fid`, f.`Tid`, ifnull(u.`email`,''), f.`id`, f.`email` from `feedback` f left join `user` u on u.`id`=f.`Tid` where f.`fid`=@f;", c)
            cmd.Parameters.AddWithValue("@f", fid)
            Dim r = cmd.ExecuteReader()
            If r.Read() Then line = Format(Now, "yyyy-MM-dd HH:mm:ss") & vbTab & r(0) & vbTab & r(1) & vbTab & r(2) & vbTab & r(3) & vbTab & r(4)
            r.Close()
        End Using
        If line IsNot Nothing Then
            SyncLock logLock
                File.AppendAllText(Path.Combine(Home, "fbmail.log"), line & vbLf)
            End SyncLock
        End If
    End Sub

    Sub Send(ByVal s As Stream, ByVal status As String, ByVal type As String, ByVal data As Byte())
        Dim head = "HTTP/1.1 " & status & vbCrLf
        If data IsNot Nothing Then head &= "Content-Type: " & type & vbCrLf & "Content-Length: " & data.Length & vbCrLf & "Connection: close" & vbCrLf
        Dim b = Encoding.ASCII.GetBytes(head & vbCrLf)
        s.Write(b, 0, b.Length)
        If data IsNot Nothing Then s.Write(data, 0, data.Length)
        s.Flush()
    End Sub

    Function ReadBody(ByVal s As Stream, ByVal headers As Dictionary(Of String, String)) As Byte()
        If headers.ContainsKey("Content-Length") Then Return ReadCount(s, CInt(headers("Content-Length")))
        Dim body As New MemoryStream
        If headers.ContainsKey("Transfer-Encoding") Then
            Do
                Dim size = Convert.ToInt32(Encoding.ASCII.GetString(ReadUntil(s, Encoding.ASCII.GetBytes(vbCrLf))).Split(";"c)(0).Trim(), 16)
                Dim chunk = ReadCount(s, size)
                body.Write(chunk, 0, size)
                ReadUntil(s, Encoding.ASCII.GetBytes(vbCrLf))
                If size = 0 Then Exit Do
            Loop
        End If
        Return body.ToArray()
    End Function

    Function ReadCount(ByVal s As Stream, ByVal n As Integer) As Byte()
        Dim b(n - 1) As Byte, got = 0
        While got < n
            Dim k = s.Read(b, got, n - got)
            If k = 0 Then Throw New EndOfStreamException()
            got += k
        End While
        Return b
    End Function

    ''' <summary>Bytes up to (not with) the mark, read one at a time.</summary>
    Function ReadUntil(ByVal s As Stream, ByVal mark As Byte()) As Byte()
        Dim b As New List(Of Byte)
        Do
            Dim k = s.ReadByte()
            If k < 0 Then Throw New EndOfStreamException()
            b.Add(CByte(k))
            If b.Count >= mark.Length AndAlso IndexOf(b.ToArray(), mark, b.Count - mark.Length) >= 0 Then Return b.Take(b.Count - mark.Length).ToArray()
        Loop
    End Function

    Function IndexOf(ByVal data As Byte(), ByVal mark As Byte(), ByVal from As Integer) As Integer
        For i = from To data.Length - mark.Length
            Dim n = 0
            While n < mark.Length AndAlso data(i + n) = mark(n)
                n += 1
            End While
            If n = mark.Length Then Return i
        Next
        Return -1
    End Function
End Module
