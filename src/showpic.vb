Option Strict Off
Option Explicit On

''' <summary>
''' The attachment named by showpicid ("&lt;cid&gt;t&lt;pid&gt;.&lt;ext&gt;"), fetched from the
''' attachment server into tmpdir: a picture is shown, an mp3 goes to the desktop's player.
''' </summary>
Partial Friend Class showpic
    Inherits System.Windows.Forms.Form

    Private Sub showpic_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        PictureBox1.Image = Nothing
        Label1.Text = showpicid
        fetchImage(showpicid)
        If LCase(Mid(showpicid, InStr(showpicid, ".") + 1)) = "mp3" Then
            openWithDesktop(tmpdir & showpicid)
        Else
            PictureBox1.Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(tmpdir & showpicid)))
        End If
    End Sub
End Class
