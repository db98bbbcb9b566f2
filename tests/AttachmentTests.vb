Imports norbelor

Public Class AttachmentTests

    ''' <summary>
    ''' The log is read as a local file, so the mail assertions below hold only where this path is
    ''' visible to the test run.
    ''' </summary>
    Private Const MailLog As String = "/srv/exam.school.example/fbmail.log"

    Private Shared Function MailLines() As String()
        ' A missing log counts as empty, so the before and after line counts in the feedback test
        ' still compare when nothing has been logged yet.
        Return If(IO.File.Exists(MailLog), IO.File.ReadAllLines(MailLog), New String() {})
    End Function

    ''' <summary>A question's picture uploaded by uploadimgV2 comes back byte for byte through
    ''' fetchImage; after the delete, fetching it fails.</summary>
    <Fact>
    Public Sub UploadedPictureIsFetchedBackAndGoneAfterDelete()
        UI.Run(
            Sub()
                Dim main = StartMain()
                Dim pic As String = IO.Path.Combine(IO.Path.GetTempPath(), "s600pic.png")
                Using b As New Drawing.Bitmap(12, 8)
                    b.SetPixel(3, 4, Drawing.Color.Red)
                    b.Save(pic, Drawing.Imaging.ImageFormat.Png)
                End Using
                ' This clears any copy left by an earlier run, so the byte comparison below can
                ' only pass on the file fetchImage writes now.
                IO.File.Delete(tmpdir & "600t1.png")

                ' The test expects the stored name to join the table, the question number and the
                ' extension: "600t" and "1" give 600t1.png.
                Assert.True(uploadimgV2("600t", "1", pic))
                fetchImage("600t1.png")
                Assert.Equal(IO.File.ReadAllBytes(pic), IO.File.ReadAllBytes(tmpdir & "600t1.png"))

                ' The local copy is removed again so the later fetch cannot be answered from disk,
                ' and "del" in place of a path asks for the delete.
                IO.File.Delete(tmpdir & "600t1.png")
                uploadimgV2("600t", "1", "del")
                ' After the delete the fetch must raise WebException with a 404 response.
                Dim ex = Assert.Throws(Of Net.WebException)(Sub() fetchImage("600t1.png"))
                Assert.Equal(Net.HttpStatusCode.NotFound, CType(ex.Response, Net.HttpWebResponse).StatusCode)
                IO.File.Delete(pic)
                main.Close()
            End Sub)
    End Sub

    ''' <summary>A feedback with a description asks the web server to mail the question's owner
    ''' (one line in its mail log naming the feedback and the owner); a #sys# feedback asks nothing.</summary>
    <Fact>
    Public Sub FeedbackMailsTheOwnerAndSystemFeedbackDoesNot()
        UI.Run(
            Sub()
                Dim main = StartMain()
                AddUser("t600", "pw", 1)
                Sql(umysqlConString, "update `user` set `email`='t600@school.example' where `id`='t600';")
                AddSubject(600, "測試科目六", 1)
                Sql(mysqlConString, "update `600t` set `uid`='t600' where `pid`=2;")
                Sql(umysqlConString, "delete from `feedback` where `id`='s600';")
                ' Counting lines first limits the checks to what this feedback appends, whatever
                ' earlier runs left in the log.
                Dim before = MailLines().Length

                feedback("s600", 600, 2, "答案有誤", "s600@school.example")
                Dim fid = Sql(umysqlConString, "select max(`fid`) from `feedback` where `id`='s600';").ToString()
                Dim added = MailLines().Skip(before).ToArray()
                Assert.Single(added)
                ' Field 0 of the log line is skipped. Fields 1 to 5 must be the new fid, the
                ' owner's account and email, then the sender's account and email, all tab
                ' separated.
                Assert.Equal({fid, "t600", "t600@school.example", "s600", "s600@school.example"}, added(0).Split(vbTab).Skip(1))

                feedback("s600", 600, 2, "#sys#", "s600@school.example")
                ' The #sys# feedback is still stored, giving two rows, but the log length stays at
                ' before + 1.
                Assert.Equal(2, CInt(Sql(umysqlConString, "select count(*) from `feedback` where `id`='s600';")))
                Assert.Equal(before + 1, MailLines().Length)
                main.Close()
            End Sub)
    End Sub
End Class
