' Filled by the issue that names it in GAPS.md.
Friend Class frm_busy
    Inherits System.Windows.Forms.Form

    Public Sub wait()
    End Sub
End Class
